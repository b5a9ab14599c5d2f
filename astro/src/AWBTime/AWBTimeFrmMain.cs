/*
 * Fetches UTC from a NIST daytime server over TCP, keeps a copy of that time that advances every
 * second, and shows the device's own local time, UTC, zone offset, daylight saving state and local
 * sidereal time. BtnCallNIST_Click gets the reply from CallNISTServer, splits it into fields,
 * stores them in the mLastCall fields, parses the date and time into gNISTSyncdDateTime, sets
 * gNISTSuccessCalled and restarts TmrNISTClockTick, whose ClockTick_Tick adds one second per tick.
 * TmrLocalDeviceClock_Tick runs from start-up, redraws the device values and, once
 * gNISTSuccessCalled is set, also shows the NIST-based clock. The details pop-up and the
 * set-PC-clock button read the same shared fields, so they only show real values after a
 * successful call.
 */
using System;
using Microsoft.VisualBasic.CompilerServices;
using System.Runtime.CompilerServices;
using System.Net.Sockets;
using System.IO;
using EvroRio;
using System.Net.NetworkInformation;
using Microsoft.VisualBasic;
using System.Text;
using System.Windows.Forms;

namespace AWBTime;

[DesignerGenerated()]
public class AWBTimeFrmMain : System.Windows.Forms.Form
{

	// Form overrides dispose to clean up the component list.
	[System.Diagnostics.DebuggerNonUserCode()]
	protected override void Dispose(bool disposing)
	{
		try
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
		}
		finally
		{
			// Sits in finally so the base form releases its own resources even if disposing the
			// component container throws.
			base.Dispose(disposing);
		}
	}

	private readonly SiderialTime lst = new SiderialTime();
	/// <summary>
	/// Both helpers are used only by TmrLocalDeviceClock_Tick, lst for the sidereal conversion and
	/// calc for the decimal-hour conversions.
	/// </summary>
	private readonly Calculatiions calc = new Calculatiions();

	public AWBTimeFrmMain()
	{
		InitializeComponent();
	}

	private void BtnCallNIST_Click(object sender, EventArgs e)
	{
		try
		{
			// Call the NIST server and get the response
			string NISTResponse;
			// CallNISTServer reports its own errors and returns "" on failure, so a failed call
			// ends here as an empty string and the parsing below is skipped without a second
			// message.
			try
			{
				NISTResponse = CallNISTServer();
			}
			catch (Exception ex)
			{
				NISTResponse = "";
			}

			// Parse out the space delimited values and show them on the screen
			if ((NISTResponse.Length > 0))
			{

				// Save the raw response for later expansion if requested
				mLastCallNISTReposnseRaw = NISTResponse;

				// Split up the response
                const char SPACE = ' ';
                // The server frames its line with line feeds, which are trimmed so that they do not
                // stay on the first and last fields.
                string[] NISTResponseStringArray = NISTResponse.Trim().Split(SPACE);
                // The parse below reads fields 0 through 7, and any reply with fewer than nine
                // space-separated fields is rejected before any field is read.
                if (NISTResponseStringArray.Length < 9)
				{
					AwbMsg.MsgOK("ERROR: The String format received from NIST was not recognised, please wait a few seconds and try again.", "AWB Time");
				}
				else
				{
					// A valid string has been received
					try
					{
						// Extract out the date/time  and show
						gNISTSyncdDateTime = DateTime.ParseExact(string.Join(SPACE.ToString(), [NISTResponseStringArray[1], NISTResponseStringArray[2]]), "yy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture);
						// Fields 1 and 2 are joined and must match "yy-MM-dd HH:mm:ss" exactly
						// under the invariant culture. ParseExact throws on any mismatch, which
						// jumps to the catch below before the timer is enabled or
						// gNISTSuccessCalled is set, so the clock never ticks on an unparsed
						// value.
						TmrNISTClockTick.Enabled = true;

						// Show rest of the returned items in the detail boxes in par for format and precedence return from NIST server
						mLastCallFormattedNISTJD = Convert.ToString(NISTResponseStringArray[0]);
						// The same two fields are parsed again and turned into text for the main
						// display box and the details pop-up.
						mLastCallFormattedNISTDateTime = Conversions.ToString(DateTime.ParseExact(String.Join(SPACE.ToString(), [NISTResponseStringArray[1], NISTResponseStringArray[2]]), "yy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture));
						// Fields 3 to 7 are kept as raw text, and nothing after field 7 is stored.
						mLastCallFormattedNISTDS = Convert.ToString(NISTResponseStringArray[3]);
						mLastCallFormattedNISTLeapSecond = Convert.ToString(NISTResponseStringArray[4]);
						mLastCallFormattedNISTServerOK = Convert.ToString(NISTResponseStringArray[5]);
						mLastCallFormattedNISTNetworkMs = Convert.ToString(NISTResponseStringArray[6]);
						mLastCallFormattedNISTUTCConfirmation = Convert.ToString(NISTResponseStringArray[7]);
						{
							// A ref local to the field, so setting Text acts on the form's own
							// text box.
							ref var withBlock = ref txtFormattedNISTDateTime;
							withBlock.Text = mLastCallFormattedNISTDateTime;
						}

						// Set flag, indicating (UTC) that call to NIST service complete
						gNISTSuccessCalled = true;

						// Now restart the clock
						{
							// Stop followed by Start restarts the one-second interval from this
							// moment, so each added second is counted from the instant of the sync
							// rather than from an earlier tick.
							ref var withBlock1 = ref TmrNISTClockTick;
							withBlock1.Stop();
							withBlock1.Start();
						}
					}
					catch (Exception ex)
					{
						AwbMsg.MsgOK("ERROR: The String format received from NIST was not recognised, please wait a few seconds and try again.", "AWB Time");
					}
				}
			}
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

// Call the NIST daytime server and return its response
	private string CallNISTServer()
	{
		StringBuilder NISTResponse = new StringBuilder();
		// Failures from the TcpClient constructor, such as name lookup or refused connections, and
		// failures while reading all land in the catch below and yield "".
		try
		{
			// Setup client with the NIST address and port (settings NISTServerName/NISTServerPort, by default time.nist.gov and 13)
			using (TcpClient TCPClient = new TcpClient(astro.globalSettings.NISTServerName, astro.globalSettings.NISTServerPort))
			{
				// Connected to NIST, read all data into a string
				while (TCPClient.Connected)
				{
					// ReadToEnd blocks until the server closes its side, so the whole reply is
					// gathered in one call.
					using (StreamReader reader = new StreamReader(TCPClient.GetStream()))
					{
						NISTResponse.Append(reader.ReadToEnd());
					}
				}
			}

			// Return string of not empty
			if ((NISTResponse.Length > 0))
			{
				return NISTResponse.ToString();
			}
			else
			{
				// An empty reply is reported here and returned as "", the same value as a failure,
				// so the caller treats both as no reply.
				AwbMsg.MsgOK("ERROR: a zero length string was received from NIST, please wait a few seconds and try again.", "AWB Time");
				return "";
			}
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal("ERROR upon connection to NIST, please wait a few seconds and try again." + "\r\n" + "\r\n" + ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
			return "";
		}
	}

	private void AWBTimeFrmMain_Load(object sender, EventArgs e)
	{
		try
		{
			// Show the users longitude
			ShowLongitude();
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}



	private void ShowLongitude()
	{
		try
		{
			{
				ref var withBlock = ref txtLongitude;
				// The format pads to three integer digits and keeps one to four decimals, for
				// example 151.20934 shows as "151.2093" and -2.5 as "-002.5".
				withBlock.Text = astro.globalSettings.@UserLongitude.ToString("000.0###", System.Globalization.CultureInfo.InvariantCulture);
			}
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	private void ClockTick_Tick(object sender, EventArgs e)
	{
		try
		{
			// Runs once per 1000 ms tick. The timer is only enabled after a successful parse, so
			// this always advances a parsed value.
			gNISTSyncdDateTime = gNISTSyncdDateTime.AddSeconds(1);
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	private void TmrLocalDeviceClock_Tick(object sender, EventArgs e)
	{
		try
		{
			// Get device times and dates
			int LocalDevice_T = DateTime.Today.Day;
			int LocalDevice_M = DateTime.Today.Month;
			int LocalDevice_Y = DateTime.Today.Year;
			int LocalDevice_hh = DateTime.Now.Hour;
			int LocalDevice_mm = DateTime.Now.Minute;
			double LocalDevice_ss = DateTime.Now.Second;
			// DateTime.Second is an integer, so the decimal hour never carries fractions of a
			// second.
			double LocalDevice_decHr = calc.HmsToDecimal(LocalDevice_hh, LocalDevice_mm, LocalDevice_ss);

			// These are filled by ref in ConvertLocalTimeToLST, and only the LST result is
			// displayed.
			double LocalDevice_HA = 0.00000;
			double LocalDevice_UTCH = 0.00000;
			double LocalDevice_LST = 0.00000;
			double LocalDevice_RA = 0.00000;
			string LocalDevice_strLST = "";

			// Update displayed times
			txtClockLocalDeviceUTC.Text = DateTime.Now.ToUniversalTime().ToLongDateString() + " " + DateTime.Now.ToUniversalTime().ToLongTimeString();
			txtClockLocalDeviceLT.Text = DateTime.Now.ToLongDateString() + " " + DateTime.Now.ToLongTimeString();
			cbLocalDeviceDS.Checked = DateTime.Now.IsDaylightSavingTime();
			{
				var withBlock = TimeZoneInfo.Local;
				// BaseUtcOffset is the zone's standard offset and does not include daylight
				// saving, which the checkbox above shows on its own.
				txtClockLocalDeviceTZ.Text = withBlock.BaseUtcOffset.ToString();
			}

			// Get local data and time settings
			int LocalTZ = astro.globalSettings.@UserTZ.Hours;
			// get local Time Zone
			int localDST = 0;
			// get local DST flag, 1=DST, 0=no DST
			if (astro.globalSettings.@UserTZInfo.IsDaylightSavingTime(DateTime.Today))
			{
				// The flag comes from the configured zone astro.globalSettings.UserTZInfo for
				// today's date, which need not be the device zone shown above.
				localDST = 1;
			}
			else
			{
				localDST = 0;
			}


			// Use NIST drive clock if calc made for NIST service
			if (gNISTSuccessCalled == true)
			{
				// Until a successful call, the box keeps its initial prompt text.
				txtClockSyncdFromNist.Text = gNISTSyncdDateTime.ToLongDateString() + " " + gNISTSyncdDateTime.ToLongTimeString();
			}

			double LocalDevice_latitude = astro.globalSettings.@UserLatitude;
			double LocalDevice_longitude = astro.globalSettings.@UserLongitude;

			// Calculate the LST
			string LocalDevice_strUTC = DateTime.Now.ToUniversalTime().ToString("HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture);
			string LocalDevice_strST = DateTime.Now.ToUniversalTime().ToString("HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture);
			// The whole hours of the zone are passed as LocalTZ; the rest of the offset is taken off here.
			LocalDevice_decHr -= astro.globalSettings.@UserTZ.TotalHours - LocalTZ;
			// Example: for a zone of +05:30, TotalHours is 5.5 and Hours is 5, so 0.5 is taken off
			// and a local 12.0 becomes 11.5 with LocalTZ 5. For -03:30, Hours is -3, so 0.5 is
			// added instead.
			lst.ConvertLocalTimeToLST(localDST, LocalTZ, LocalDevice_longitude, LocalDevice_T, LocalDevice_M, LocalDevice_Y, LocalDevice_decHr, ref LocalDevice_HA, ref LocalDevice_UTCH, ref LocalDevice_LST);
			// The same hour, minute and second variables are reused to receive the LST broken into
			// parts.
			calc.DecimalToHMS(LocalDevice_LST, ref LocalDevice_hh, ref LocalDevice_mm, ref LocalDevice_ss);
			// Seconds are a double, so the "00" format rounds them to a whole number.
			LocalDevice_strLST = LocalDevice_hh.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + LocalDevice_mm.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + LocalDevice_ss.ToString("00", System.Globalization.CultureInfo.InvariantCulture);
			txtLocalSiderialTime.Text = LocalDevice_strLST;
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

		private void BtnShowNISTDetails_Click(object sender, EventArgs e)
	{
		// The mLastCall strings stay null until the first successful call, and assigning null to a
		// TextBox's Text leaves it empty.
		try
		{
			// Display the detailed response in a pop-up
			using (var _FrmNISTRawDataReturn = new frmNISTRawDataReturn())
			{
				{
					var withBlock = _FrmNISTRawDataReturn;
					withBlock.txtNISTReposnseRaw.Text = mLastCallNISTReposnseRaw;
					withBlock.txtNISTReposnseRaw.Text = mLastCallNISTReposnseRaw;
					withBlock.txtFormattedNISTJD.Text = mLastCallFormattedNISTJD;
					withBlock.txtFormattedNISTDateTime.Text = mLastCallFormattedNISTDateTime;
					withBlock.txtFormattedNISTDS.Text = mLastCallFormattedNISTDS;
					withBlock.txtFormattedNISTLeapSecond.Text = mLastCallFormattedNISTLeapSecond;
					withBlock.txtFormattedNISTServerOK.Text = mLastCallFormattedNISTServerOK;
					withBlock.txtFormattedNISTNetworkMs.Text = mLastCallFormattedNISTNetworkMs;
					withBlock.txtFormattedNISTUTCConfirmation.Text = mLastCallFormattedNISTUTCConfirmation;
					// ShowDialog is modal, so the using block disposes the pop-up only after the
					// user closes it.
					withBlock.ShowDialog();
				}
			}
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	private void MenuItemMinMax_Click(object sender, EventArgs e)
	{
	}

	/// <summary>
	/// The in-memory NIST clock, set by BtnCallNIST_Click and advanced one second per tick by
	/// ClockTick_Tick.
	/// </summary>
	private System.DateTime gNISTSyncdDateTime;
	/// <summary>
	/// Set only after a full successful parse and never cleared, and it gates both the NIST clock
	/// display and setting the PC clock.
	/// </summary>
	private bool gNISTSuccessCalled;
	/// <summary>
	/// Holds the reply as received, before trimming.
	/// </summary>
	private string mLastCallNISTReposnseRaw;
	private string mLastCallFormattedNISTJD;
	private string mLastCallFormattedNISTDateTime;
	private string mLastCallFormattedNISTDS;
	private string mLastCallFormattedNISTLeapSecond;
	private string mLastCallFormattedNISTServerOK;
	private string mLastCallFormattedNISTNetworkMs;
	private string mLastCallFormattedNISTUTCConfirmation;

	private void btnSetPCDateTime_Click(object sender, EventArgs e)
	{
		try
		{
			// Warn about what is to follow
			if (gNISTSuccessCalled == true)
			{
				// On Yes, the current value of the advancing NIST clock is passed to
				// SetPCClockToNISTUTC.SetPCDateTimeUTC. A success message appears only when it
				// returns true, and a false return shows nothing here.
				if ((System.Windows.Forms.MessageBox.Show("This will attempt to set your PC date and time to the NIST based UTC value displayed. " + "\r\n" + "\r\n" + "This will fail if you are not running this application with Administration privilege. Continue?", "AWB Time", MessageBoxButtons.YesNo) == System.Windows.Forms.DialogResult.Yes))
				{
					// Set the PC date and time
					if (SetPCClockToNISTUTC.SetPCDateTimeUTC(gNISTSyncdDateTime) == true)
					{
						// ok
						MessageBox.Show("PC clock successfully set at " + gNISTSyncdDateTime.ToLongDateString() + " " + gNISTSyncdDateTime.ToLongTimeString(), "AWB Time");
					}
				}
				else
				{
					MessageBox.Show("Setting of PC date And time cancelled", "AWB Time");
				}
			}
			else
			{
				MessageBox.Show("You must successfully call the NIST service first, click on the CALL NIST DAYTIME button.", "AWB Time");
			}
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	private void AWBTimeFrmMain_FormClosed(object sender, System.Windows.Forms.FormClosedEventArgs e)
	{
		// Runs after the form has closed, asking the frmMDI form to restore its logo.
		try
		{
			// Reload the mdi Logo
			My.MyProject.Forms.frmMDI.RestablishMDILogo();
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	// Required by the Windows Form Designer
	private System.ComponentModel.IContainer components;

	internal System.Windows.Forms.Button btnCallNIST;
	internal System.Windows.Forms.GroupBox gbNistResponse;
	internal System.Windows.Forms.GroupBox gbAppClock;
	internal System.Windows.Forms.TextBox txtClockSyncdFromNist;
	/// <summary>
	/// Not enabled at design time, and BtnCallNIST_Click enables it after the first successful
	/// parse.
	/// </summary>
	internal System.Windows.Forms.Timer TmrNISTClockTick;
	internal System.Windows.Forms.GroupBox gbDeviceTime;
	internal System.Windows.Forms.Label Label10;
	internal System.Windows.Forms.TextBox txtClockLocalDeviceUTC;
	internal System.Windows.Forms.Timer TmrLocalDeviceClock;
	internal System.Windows.Forms.Label Label11;
	internal System.Windows.Forms.TextBox txtClockLocalDeviceLT;
	internal System.Windows.Forms.CheckBox cbLocalDeviceDS;
	internal System.Windows.Forms.Label Label12;
	internal System.Windows.Forms.TextBox txtClockLocalDeviceTZ;
	internal System.Windows.Forms.Button btnShowNISTDetails;
	internal System.Windows.Forms.Label Label2;
	internal System.Windows.Forms.TextBox txtFormattedNISTDateTime;
	internal System.Windows.Forms.Label Label1;
	internal System.Windows.Forms.TextBox txtLocalSiderialTime;
	internal System.Windows.Forms.TextBox txtLongitude;
	internal System.Windows.Forms.Label Label3;
	internal System.Windows.Forms.Button btnSetPCDateTime;
	internal System.Windows.Forms.ToolTip ToolTip1;

	/// <summary>
	/// Both timers use a 1000 ms interval. TmrLocalDeviceClock is enabled here so the device values
	/// update from load, and btnSetPCDateTime is created hidden.
	/// </summary>
	[System.Diagnostics.DebuggerStepThrough()]
	private void InitializeComponent()
	{
		components = new System.ComponentModel.Container();
		System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(AWBTimeFrmMain));
		btnCallNIST = new System.Windows.Forms.Button();
		gbNistResponse = new System.Windows.Forms.GroupBox();
		Label2 = new System.Windows.Forms.Label();
		txtFormattedNISTDateTime = new System.Windows.Forms.TextBox();
		btnShowNISTDetails = new System.Windows.Forms.Button();
		gbAppClock = new System.Windows.Forms.GroupBox();
		btnSetPCDateTime = new System.Windows.Forms.Button();
		txtClockSyncdFromNist = new System.Windows.Forms.TextBox();
		TmrNISTClockTick = new System.Windows.Forms.Timer(components);
		gbDeviceTime = new System.Windows.Forms.GroupBox();
		Label3 = new System.Windows.Forms.Label();
		txtLongitude = new System.Windows.Forms.TextBox();
		Label1 = new System.Windows.Forms.Label();
		txtLocalSiderialTime = new System.Windows.Forms.TextBox();
		Label12 = new System.Windows.Forms.Label();
		txtClockLocalDeviceTZ = new System.Windows.Forms.TextBox();
		cbLocalDeviceDS = new System.Windows.Forms.CheckBox();
		Label11 = new System.Windows.Forms.Label();
		txtClockLocalDeviceLT = new System.Windows.Forms.TextBox();
		Label10 = new System.Windows.Forms.Label();
		txtClockLocalDeviceUTC = new System.Windows.Forms.TextBox();
		TmrLocalDeviceClock = new System.Windows.Forms.Timer(components);
		ToolTip1 = new System.Windows.Forms.ToolTip(components);
		gbNistResponse.SuspendLayout();
		gbAppClock.SuspendLayout();
		gbDeviceTime.SuspendLayout();
		SuspendLayout();
		// 
		// btnCallNIST
		// 
		btnCallNIST.Location = new System.Drawing.Point(9, 22);
		btnCallNIST.Margin = new System.Windows.Forms.Padding(4);
		btnCallNIST.Name = "btnCallNIST";
		btnCallNIST.Size = new System.Drawing.Size(393, 47);
		btnCallNIST.TabIndex = 0;
		btnCallNIST.Text = "Call NIST DAYTIME protocol @ time.nist.gov on port 13";
		ToolTip1.SetToolTip(btnCallNIST, "Call the NIST service to get the UTC");
		btnCallNIST.UseVisualStyleBackColor = true;
		btnCallNIST.Click += new System.EventHandler(BtnCallNIST_Click);
		// 
		// gbNistResponse
		// 
		gbNistResponse.Controls.Add(Label2);
		gbNistResponse.Controls.Add(txtFormattedNISTDateTime);
		gbNistResponse.Controls.Add(btnShowNISTDetails);
		gbNistResponse.Controls.Add(btnCallNIST);
		gbNistResponse.Location = new System.Drawing.Point(8, 12);
		gbNistResponse.Name = "gbNistResponse";
		gbNistResponse.Size = new System.Drawing.Size(414, 143);
		gbNistResponse.TabIndex = 17;
		gbNistResponse.TabStop = false;
		gbNistResponse.Text = "National Institute of Standards && Technology (NIST) Time";
		// 
		// Label2
		// 
		Label2.AutoSize = true;
		Label2.Location = new System.Drawing.Point(9, 84);
		Label2.Name = "Label2";
		Label2.Size = new System.Drawing.Size(190, 16);
		Label2.TabIndex = 20;
		Label2.Text = "UTC returned by last NIST call:\r\n";
		// 
		// txtFormattedNISTDateTime
		// 
		txtFormattedNISTDateTime.Location = new System.Drawing.Point(205, 81);
		txtFormattedNISTDateTime.Name = "txtFormattedNISTDateTime";
		txtFormattedNISTDateTime.ReadOnly = true;
		txtFormattedNISTDateTime.Size = new System.Drawing.Size(197, 22);
		txtFormattedNISTDateTime.TabIndex = 1;
		ToolTip1.SetToolTip(txtFormattedNISTDateTime, "UTC returned from last NIST call");
		// 
		// btnShowNISTDetails
		// 
		btnShowNISTDetails.Location = new System.Drawing.Point(241, 112);
		btnShowNISTDetails.Name = "btnShowNISTDetails";
		btnShowNISTDetails.Size = new System.Drawing.Size(161, 25);
		btnShowNISTDetails.TabIndex = 2;
		btnShowNISTDetails.Text = "Show Response Details";
		ToolTip1.SetToolTip(btnShowNISTDetails, "Show the last response from caling the NIST service");
		btnShowNISTDetails.UseVisualStyleBackColor = true;
		btnShowNISTDetails.Click += new System.EventHandler(BtnShowNISTDetails_Click);
		// 
		// gbAppClock
		// 
		gbAppClock.Controls.Add(btnSetPCDateTime);
		gbAppClock.Controls.Add(txtClockSyncdFromNist);
		gbAppClock.Location = new System.Drawing.Point(8, 168);
		gbAppClock.Name = "gbAppClock";
		gbAppClock.Size = new System.Drawing.Size(414, 58);
		gbAppClock.TabIndex = 18;
		gbAppClock.TabStop = false;
		gbAppClock.Text = "UTC based upon last NIST call";
		// 
		// btnSetPCDateTime
		// 
		btnSetPCDateTime.Image = (System.Drawing.Image)resources.GetObject("btnSetPCDateTime.Image");
		btnSetPCDateTime.Location = new System.Drawing.Point(333, 21);
		btnSetPCDateTime.Name = "btnSetPCDateTime";
		btnSetPCDateTime.Size = new System.Drawing.Size(39, 20);
		btnSetPCDateTime.TabIndex = 18;
		ToolTip1.SetToolTip(btnSetPCDateTime, "Set the PC date and time to the displayed NIST UTC");
		btnSetPCDateTime.UseVisualStyleBackColor = true;
		btnSetPCDateTime.Visible = false;
		btnSetPCDateTime.Click += new System.EventHandler(btnSetPCDateTime_Click);
		// 
		// txtClockSyncdFromNist
		// 
		txtClockSyncdFromNist.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f);
		txtClockSyncdFromNist.Location = new System.Drawing.Point(9, 21);
		txtClockSyncdFromNist.Name = "txtClockSyncdFromNist";
		txtClockSyncdFromNist.ReadOnly = true;
		txtClockSyncdFromNist.Size = new System.Drawing.Size(318, 22);
		txtClockSyncdFromNist.TabIndex = 0;
		txtClockSyncdFromNist.Text = "Click the 'Call NIST...' button above";
		ToolTip1.SetToolTip(txtClockSyncdFromNist, "Current UTC based uponm last NIST call");
		// 
		// TmrNISTClockTick
		// 
		TmrNISTClockTick.Interval = 1000;
		TmrNISTClockTick.Tick += new System.EventHandler(ClockTick_Tick);
		// 
		// gbDeviceTime
		// 
		gbDeviceTime.Controls.Add(Label3);
		gbDeviceTime.Controls.Add(txtLongitude);
		gbDeviceTime.Controls.Add(Label1);
		gbDeviceTime.Controls.Add(txtLocalSiderialTime);
		gbDeviceTime.Controls.Add(Label12);
		gbDeviceTime.Controls.Add(txtClockLocalDeviceTZ);
		gbDeviceTime.Controls.Add(cbLocalDeviceDS);
		gbDeviceTime.Controls.Add(Label11);
		gbDeviceTime.Controls.Add(txtClockLocalDeviceLT);
		gbDeviceTime.Controls.Add(Label10);
		gbDeviceTime.Controls.Add(txtClockLocalDeviceUTC);
		gbDeviceTime.Location = new System.Drawing.Point(5, 240);
		gbDeviceTime.Name = "gbDeviceTime";
		gbDeviceTime.Size = new System.Drawing.Size(417, 155);
		gbDeviceTime.TabIndex = 19;
		gbDeviceTime.TabStop = false;
		gbDeviceTime.Text = "Time metrics based upon this device's time and zone settings";
		// 
		// Label3
		// 
		Label3.AutoSize = true;
		Label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f);
		Label3.Location = new System.Drawing.Point(199, 119);
		Label3.Name = "Label3";
		Label3.Size = new System.Drawing.Size(54, 16);
		Label3.TabIndex = 33;
		Label3.Text = "@ Long";
		// 
		// txtLongitude
		// 
		txtLongitude.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f);
		txtLongitude.Location = new System.Drawing.Point(259, 116);
		txtLongitude.Name = "txtLongitude";
		txtLongitude.ReadOnly = true;
		txtLongitude.Size = new System.Drawing.Size(71, 22);
		txtLongitude.TabIndex = 5;
		ToolTip1.SetToolTip(txtLongitude, "You longitude (negative is West of zero)");
		// 
		// Label1
		// 
		Label1.AutoSize = true;
		Label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f);
		Label1.Location = new System.Drawing.Point(9, 118);
		Label1.Name = "Label1";
		Label1.Size = new System.Drawing.Size(35, 16);
		Label1.TabIndex = 25;
		Label1.Text = "LST:";
		// 
		// txtLocalSiderialTime
		// 
		txtLocalSiderialTime.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f);
		txtLocalSiderialTime.Location = new System.Drawing.Point(55, 118);
		txtLocalSiderialTime.Name = "txtLocalSiderialTime";
		txtLocalSiderialTime.ReadOnly = true;
		txtLocalSiderialTime.Size = new System.Drawing.Size(137, 22);
		txtLocalSiderialTime.TabIndex = 3;
		ToolTip1.SetToolTip(txtLocalSiderialTime, "Your siderial time");
		// 
		// Label12
		// 
		Label12.AutoSize = true;
		Label12.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f);
		Label12.Location = new System.Drawing.Point(9, 85);
		Label12.Name = "Label12";
		Label12.Size = new System.Drawing.Size(27, 16);
		Label12.TabIndex = 22;
		Label12.Text = "TZ:";
		// 
		// txtClockLocalDeviceTZ
		// 
		txtClockLocalDeviceTZ.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f);
		txtClockLocalDeviceTZ.Location = new System.Drawing.Point(55, 82);
		txtClockLocalDeviceTZ.Name = "txtClockLocalDeviceTZ";
		txtClockLocalDeviceTZ.ReadOnly = true;
		txtClockLocalDeviceTZ.Size = new System.Drawing.Size(137, 22);
		txtClockLocalDeviceTZ.TabIndex = 2;
		ToolTip1.SetToolTip(txtClockLocalDeviceTZ, "Your time zone");
		// 
		// cbLocalDeviceDS
		// 
		cbLocalDeviceDS.AutoSize = true;
		cbLocalDeviceDS.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f);
		cbLocalDeviceDS.Location = new System.Drawing.Point(198, 85);
		cbLocalDeviceDS.Name = "cbLocalDeviceDS";
		cbLocalDeviceDS.Size = new System.Drawing.Size(127, 20);
		cbLocalDeviceDS.TabIndex = 4;
		cbLocalDeviceDS.Text = "Daylight Saving?";
		ToolTip1.SetToolTip(cbLocalDeviceDS, "Is daylight saving active?");
		cbLocalDeviceDS.UseVisualStyleBackColor = true;
		// 
		// Label11
		// 
		Label11.AutoSize = true;
		Label11.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f);
		Label11.Location = new System.Drawing.Point(9, 29);
		Label11.Name = "Label11";
		Label11.Size = new System.Drawing.Size(26, 16);
		Label11.TabIndex = 19;
		Label11.Text = "LT:";
		// 
		// txtClockLocalDeviceLT
		// 
		txtClockLocalDeviceLT.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f);
		txtClockLocalDeviceLT.Location = new System.Drawing.Point(55, 26);
		txtClockLocalDeviceLT.Name = "txtClockLocalDeviceLT";
		txtClockLocalDeviceLT.ReadOnly = true;
		txtClockLocalDeviceLT.Size = new System.Drawing.Size(275, 22);
		txtClockLocalDeviceLT.TabIndex = 0;
		ToolTip1.SetToolTip(txtClockLocalDeviceLT, "Your local time");
		// 
		// Label10
		// 
		Label10.AutoSize = true;
		Label10.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f);
		Label10.Location = new System.Drawing.Point(9, 57);
		Label10.Name = "Label10";
		Label10.Size = new System.Drawing.Size(38, 16);
		Label10.TabIndex = 17;
		Label10.Text = "UTC:";
		// 
		// txtClockLocalDeviceUTC
		// 
		txtClockLocalDeviceUTC.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f);
		txtClockLocalDeviceUTC.Location = new System.Drawing.Point(55, 54);
		txtClockLocalDeviceUTC.Name = "txtClockLocalDeviceUTC";
		txtClockLocalDeviceUTC.ReadOnly = true;
		txtClockLocalDeviceUTC.Size = new System.Drawing.Size(275, 22);
		txtClockLocalDeviceUTC.TabIndex = 1;
		ToolTip1.SetToolTip(txtClockLocalDeviceUTC, "Your Universal Time");
		// 
		// TmrLocalDeviceClock
		// 
		TmrLocalDeviceClock.Enabled = true;
		TmrLocalDeviceClock.Interval = 1000;
		TmrLocalDeviceClock.Tick += new System.EventHandler(TmrLocalDeviceClock_Tick);
		// 
		// AWBTimeFrmMain
		// 
		AutoScaleDimensions = new System.Drawing.SizeF(8f, 16f);
		AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
		ClientSize = new System.Drawing.Size(430, 403);
		Controls.Add(gbDeviceTime);
		Controls.Add(gbAppClock);
		Controls.Add(gbNistResponse);
		Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
		FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
		Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
		Margin = new System.Windows.Forms.Padding(4);
		MaximizeBox = false;
		Name = "AWBTimeFrmMain";
		StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
		Text = "NIST Time";
		FormClosed += new System.Windows.Forms.FormClosedEventHandler(AWBTimeFrmMain_FormClosed);
		Load += new System.EventHandler(AWBTimeFrmMain_Load);
		gbNistResponse.ResumeLayout(false);
		gbNistResponse.PerformLayout();
		gbAppClock.ResumeLayout(false);
		gbAppClock.PerformLayout();
		gbDeviceTime.ResumeLayout(false);
		gbDeviceTime.PerformLayout();
		ResumeLayout(false);
	}
}
