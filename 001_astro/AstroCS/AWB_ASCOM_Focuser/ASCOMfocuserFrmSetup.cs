using System;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;

namespace AWB_ASCOM_Focuser;

/// <summary>
/// ASCOMfocuserFrmMain's "ASCOM Properties": what the connected focuser's driver reports about
/// itself and the focuser (its range, position and temperature), shown modally.
/// </summary>
public class ASCOMfocuserFrmSetup : Form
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

	public ASCOMfocuserFrmSetup()
	{
		InitializeComponent();
	}

	private void ASCOMfocuserFrmSetup_Load(object sender, EventArgs e)
	{
		try
		{
			lvProperties.Items.Clear();
			if (!Focusers.isConnected())
			{
				Add("Status", () => "The focuser is not connected");
				return;
			}
			var foc = Focusers.foc;
			Add("Driver name", () => foc.Name);
			Add("Description", () => foc.Description);
			Add("Driver information", () => foc.DriverInfo);
			Add("Driver version", () => foc.DriverVersion);
			Add("Interface version", () => foc.InterfaceVersion);
			Add("Absolute positions", () => foc.Absolute);
			Add("Maximum step", () => foc.MaxStep);
			Add("Position", () => foc.Position);
			Add("Temperature (°C)", () => foc.Temperature.ToString("##.#", CultureInfo.InvariantCulture));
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
		lvProperties.Size = new System.Drawing.Size(438, 240);
		lvProperties.TabIndex = 1;
		lvProperties.View = View.Details;
		// 
		// btnClose
		// 
		btnClose.Location = new System.Drawing.Point(350, 262);
		btnClose.Name = "btnClose";
		btnClose.Size = new System.Drawing.Size(100, 28);
		btnClose.TabIndex = 0;
		btnClose.Text = "Close";
		btnClose.UseVisualStyleBackColor = true;
		// 
		// ASCOMfocuserFrmSetup
		// 
		AcceptButton = btnClose;
		CancelButton = btnClose;
		AutoScaleDimensions = new System.Drawing.SizeF(8f, 16f);
		AutoScaleMode = AutoScaleMode.Font;
		ClientSize = new System.Drawing.Size(462, 302);
		Controls.Add(lvProperties);
		Controls.Add(btnClose);
		Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, (byte)0);
		FormBorderStyle = FormBorderStyle.FixedDialog;
		MaximizeBox = false;
		MinimizeBox = false;
		Name = "ASCOMfocuserFrmSetup";
		ShowIcon = false;
		ShowInTaskbar = false;
		StartPosition = FormStartPosition.CenterParent;
		Text = "ASCOM Focuser Properties";
		Load += ASCOMfocuserFrmSetup_Load;
		ResumeLayout(false);
	}
}
