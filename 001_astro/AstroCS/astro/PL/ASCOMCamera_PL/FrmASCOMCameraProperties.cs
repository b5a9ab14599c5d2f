using System;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;

namespace astro.PL.ASCOMCamera_PL;

/// <summary>
/// FrmASCOMCameraMain's "ASCOM Properties": what the connected camera's driver reports about itself
/// and the camera (sensor, exposure range, binning, gain and abilities), shown modally.
/// </summary>
public class FrmASCOMCameraProperties : Form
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
			base.Dispose(disposing);
		}
	}

	public FrmASCOMCameraProperties()
	{
		InitializeComponent();
	}

	private void FrmASCOMCameraProperties_Load(object sender, EventArgs e)
	{
		try
		{
			lvProperties.Items.Clear();
			// The caller opens this only with the camera connected.
			var cam = ASCOMcameraCtl.gASCOMCameraConn;
			Add("Driver name", () => cam.Name);
			Add("Description", () => cam.Description);
			Add("Driver information", () => cam.DriverInfo);
			Add("Driver version", () => cam.DriverVersion);
			Add("Interface version", () => cam.InterfaceVersion);
			Add("State", () => cam.CameraState);
			Add("Sensor type", () => cam.SensorType);
			Add("Sensor size (pixels)", () => cam.CameraXSize + " x " + cam.CameraYSize);
			Add("Frame size (pixels)", () => cam.NumX + " x " + cam.NumY);
			Add("Maximum ADU", () => cam.MaxADU);
			Add("Exposure (s)", () => cam.ExposureMin.ToString(CultureInfo.InvariantCulture) + " to " + cam.ExposureMax.ToString(CultureInfo.InvariantCulture));
			Add("Last exposure (s)", () => cam.LastExposureDuration);
			Add("Maximum bin X / Y", () => cam.MaxBinX + " / " + cam.MaxBinY);
			Add("Gain (range)", () => cam.Gain + " (" + cam.GainMin + " to " + cam.GainMax + ")");
			Add("Can abort exposure", () => cam.CanAbortExposure);
			Add("Can stop exposure", () => cam.CanStopExposure);
			Add("Can bin asymmetrically", () => cam.CanAsymmetricBin);
			Add("Can read out fast", () => cam.CanFastReadout);
			Add("Can set the temperature", () => cam.CanSetCCDTemperature);
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>One row; a property the driver does not give shows its error.</summary>
	private void Add(string pProperty, Func<object> pRead)
	{
		string value;
		try
		{
			value = Convert.ToString(pRead(), CultureInfo.InvariantCulture);
		}
		catch (Exception ex)
		{
			value = "Not available: " + ex.Message;
		}
		lvProperties.Items.Add(new ListViewItem(new[] { pProperty, value }));
	}

	// Required by the Windows Form Designer
	private System.ComponentModel.IContainer components;

	internal ListView lvProperties;
	internal Button btnClose;

	[System.Diagnostics.DebuggerStepThrough()]
	private void InitializeComponent()
	{
		components = new System.ComponentModel.Container();
		lvProperties = new ListView();
		btnClose = new Button();
		SuspendLayout();
		// 
		// lvProperties
		// 
		lvProperties.Columns.Add("Property", 160);
		lvProperties.Columns.Add("Value", 260);
		lvProperties.FullRowSelect = true;
		lvProperties.HeaderStyle = ColumnHeaderStyle.Nonclickable;
		lvProperties.Location = new System.Drawing.Point(12, 12);
		lvProperties.Name = "lvProperties";
		lvProperties.Size = new System.Drawing.Size(438, 380);
		lvProperties.TabIndex = 1;
		lvProperties.View = View.Details;
		// 
		// btnClose
		// 
		btnClose.Location = new System.Drawing.Point(350, 402);
		btnClose.Name = "btnClose";
		btnClose.Size = new System.Drawing.Size(100, 28);
		btnClose.TabIndex = 0;
		btnClose.Text = "Close";
		btnClose.UseVisualStyleBackColor = true;
		// 
		// FrmASCOMCameraProperties
		// 
		AcceptButton = btnClose;
		CancelButton = btnClose;
		AutoScaleDimensions = new System.Drawing.SizeF(8f, 16f);
		AutoScaleMode = AutoScaleMode.Font;
		ClientSize = new System.Drawing.Size(462, 442);
		Controls.Add(lvProperties);
		Controls.Add(btnClose);
		Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, (byte)0);
		FormBorderStyle = FormBorderStyle.FixedDialog;
		MaximizeBox = false;
		MinimizeBox = false;
		Name = "FrmASCOMCameraProperties";
		ShowIcon = false;
		ShowInTaskbar = false;
		StartPosition = FormStartPosition.CenterParent;
		Text = "ASCOM Camera Properties";
		Load += FrmASCOMCameraProperties_Load;
		ResumeLayout(false);
	}
}
