/*
 * A fixed-size dialog of five read-only label-and-box rows and a Close button that is both accept
 * and cancel button, so Enter and Escape both press it.
 */
namespace AWBASCOMFilterWheelControl;

/// <summary>
/// ASCOMFilterWheelFrmMain's "ASCOM Properties": the connected filter wheel driver's name,
/// description, information and versions, one to a box. The caller fills the boxes and shows it
/// modally.
/// </summary>
public class FrmASCOMInfo : System.Windows.Forms.Form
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

	public FrmASCOMInfo()
	{
		InitializeComponent();
	}

	// Required by the Windows Form Designer
	private System.ComponentModel.IContainer components;

	internal System.Windows.Forms.TextBox txtFWDriverName;
	internal System.Windows.Forms.TextBox txtFWDriverDescription;
	internal System.Windows.Forms.TextBox txtFWDriverInfo;
	internal System.Windows.Forms.TextBox txtFWDriverVersion;
	internal System.Windows.Forms.TextBox txtFWDriverInterfaceVersion;
	internal System.Windows.Forms.Button btnClose;

	/// <summary>
	/// Rows sit 30 pixels apart: the fifth box spans y = 12 + 4 × 30 = 132 to 154, above Close at
	/// 165. The boxes take tab indexes 1 to 5, after Close's 0.
	/// </summary>
	[System.Diagnostics.DebuggerStepThrough()]
	private void InitializeComponent()
	{
		components = new System.ComponentModel.Container();
		txtFWDriverName = new System.Windows.Forms.TextBox();
		txtFWDriverDescription = new System.Windows.Forms.TextBox();
		txtFWDriverInfo = new System.Windows.Forms.TextBox();
		txtFWDriverVersion = new System.Windows.Forms.TextBox();
		txtFWDriverInterfaceVersion = new System.Windows.Forms.TextBox();
		btnClose = new System.Windows.Forms.Button();
		SuspendLayout();
		// 
		// one label and read-only box a row
		// 
		var rows = new (string label, System.Windows.Forms.TextBox box, string name)[]
		{
			("Driver name:", txtFWDriverName, "txtFWDriverName"),
			("Description:", txtFWDriverDescription, "txtFWDriverDescription"),
			("Driver information:", txtFWDriverInfo, "txtFWDriverInfo"),
			("Driver version:", txtFWDriverVersion, "txtFWDriverVersion"),
			("Interface version:", txtFWDriverInterfaceVersion, "txtFWDriverInterfaceVersion"),
		};
		for (int i = 0; i < rows.Length; i++)
		{
			var label = new System.Windows.Forms.Label();
			label.AutoSize = true;
			label.Location = new System.Drawing.Point(9, 15 + i * 30);
			label.Text = rows[i].label;
			Controls.Add(label);
			rows[i].box.Location = new System.Drawing.Point(150, 12 + i * 30);
			rows[i].box.Name = rows[i].name;
			rows[i].box.ReadOnly = true;
			rows[i].box.Size = new System.Drawing.Size(300, 22);
			rows[i].box.TabIndex = i + 1;
			Controls.Add(rows[i].box);
		}
		// 
		// btnClose
		// 
		btnClose.Location = new System.Drawing.Point(350, 165);
		btnClose.Name = "btnClose";
		btnClose.Size = new System.Drawing.Size(100, 28);
		btnClose.TabIndex = 0;
		btnClose.Text = "Close";
		btnClose.UseVisualStyleBackColor = true;
		// 
		// FrmASCOMInfo
		// 
		AcceptButton = btnClose;
		CancelButton = btnClose;
		AutoScaleDimensions = new System.Drawing.SizeF(8f, 16f);
		AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
		ClientSize = new System.Drawing.Size(462, 205);
		Controls.Add(btnClose);
		Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
		FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
		MaximizeBox = false;
		MinimizeBox = false;
		Name = "FrmASCOMInfo";
		ShowIcon = false;
		ShowInTaskbar = false;
		StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
		Text = "ASCOM Filter Wheel Driver";
		ResumeLayout(false);
		PerformLayout();
	}
}
