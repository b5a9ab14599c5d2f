/*
 * A modal dialog shows the server's reply exactly as received in one multiline read-only box, with
 * its parsed fields in seven single-line read-only boxes. The boxes are internal, so code in the
 * same assembly sets their text after construction and before showing the dialog.
 */
namespace AWBTime;

/// <summary>
/// Pop-up of AWBTimeFrmMain ("Show Response Details"): the last reply of the NIST daytime server as
/// received, and its fields one to a box. The caller fills the boxes and shows it modally.
/// </summary>
public class frmNISTRawDataReturn : System.Windows.Forms.Form
{

	// Form overrides dispose to clean up the component list.
	[System.Diagnostics.DebuggerNonUserCode()]
	protected override void Dispose(bool disposing)
	{
		// The finally block makes the base form release its resources even if disposing the
		// component container throws.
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

	public frmNISTRawDataReturn()
	{
		InitializeComponent();
	}

	// Required by the Windows Form Designer
	private System.ComponentModel.IContainer components;

	internal System.Windows.Forms.Label lblRaw;
	internal System.Windows.Forms.TextBox txtNISTReposnseRaw;
	internal System.Windows.Forms.Label lblJD;
	internal System.Windows.Forms.TextBox txtFormattedNISTJD;
	internal System.Windows.Forms.Label lblDateTime;
	internal System.Windows.Forms.TextBox txtFormattedNISTDateTime;
	internal System.Windows.Forms.Label lblDS;
	internal System.Windows.Forms.TextBox txtFormattedNISTDS;
	internal System.Windows.Forms.Label lblLeapSecond;
	internal System.Windows.Forms.TextBox txtFormattedNISTLeapSecond;
	internal System.Windows.Forms.Label lblServerOK;
	internal System.Windows.Forms.TextBox txtFormattedNISTServerOK;
	internal System.Windows.Forms.Label lblNetworkMs;
	internal System.Windows.Forms.TextBox txtFormattedNISTNetworkMs;
	internal System.Windows.Forms.Label lblUTCConfirmation;
	internal System.Windows.Forms.TextBox txtFormattedNISTUTCConfirmation;
	internal System.Windows.Forms.Button btnClose;

	/// <summary>
	/// btnClose returns DialogResult.OK and is both the accept and the cancel button, so Enter, Esc
	/// or a click all close the modal dialog with OK. Its TabIndex of 0 puts the first focus on it.
	/// </summary>
	[System.Diagnostics.DebuggerStepThrough()]
	private void InitializeComponent()
	{
		components = new System.ComponentModel.Container();
		lblRaw = new System.Windows.Forms.Label();
		txtNISTReposnseRaw = new System.Windows.Forms.TextBox();
		lblJD = new System.Windows.Forms.Label();
		txtFormattedNISTJD = new System.Windows.Forms.TextBox();
		lblDateTime = new System.Windows.Forms.Label();
		txtFormattedNISTDateTime = new System.Windows.Forms.TextBox();
		lblDS = new System.Windows.Forms.Label();
		txtFormattedNISTDS = new System.Windows.Forms.TextBox();
		lblLeapSecond = new System.Windows.Forms.Label();
		txtFormattedNISTLeapSecond = new System.Windows.Forms.TextBox();
		lblServerOK = new System.Windows.Forms.Label();
		txtFormattedNISTServerOK = new System.Windows.Forms.TextBox();
		lblNetworkMs = new System.Windows.Forms.Label();
		txtFormattedNISTNetworkMs = new System.Windows.Forms.TextBox();
		lblUTCConfirmation = new System.Windows.Forms.Label();
		txtFormattedNISTUTCConfirmation = new System.Windows.Forms.TextBox();
		btnClose = new System.Windows.Forms.Button();
		SuspendLayout();
		// 
		// lblRaw
		// 
		lblRaw.AutoSize = true;
		lblRaw.Location = new System.Drawing.Point(9, 9);
		lblRaw.Name = "lblRaw";
		lblRaw.Text = "Response received from NIST:";
		// 
		// txtNISTReposnseRaw
		// 
		txtNISTReposnseRaw.Location = new System.Drawing.Point(12, 29);
		txtNISTReposnseRaw.Multiline = true;
		txtNISTReposnseRaw.Name = "txtNISTReposnseRaw";
		txtNISTReposnseRaw.ReadOnly = true;
		txtNISTReposnseRaw.Size = new System.Drawing.Size(406, 58);
		txtNISTReposnseRaw.TabIndex = 1;
		// 
		// lblJD
		// 
		lblJD.AutoSize = true;
		lblJD.Location = new System.Drawing.Point(9, 101);
		lblJD.Name = "lblJD";
		lblJD.Text = "Modified Julian Date:";
		// 
		// txtFormattedNISTJD
		// 
		txtFormattedNISTJD.Location = new System.Drawing.Point(205, 98);
		txtFormattedNISTJD.Name = "txtFormattedNISTJD";
		txtFormattedNISTJD.ReadOnly = true;
		txtFormattedNISTJD.Size = new System.Drawing.Size(213, 22);
		txtFormattedNISTJD.TabIndex = 2;
		// 
		// lblDateTime
		// 
		lblDateTime.AutoSize = true;
		lblDateTime.Location = new System.Drawing.Point(9, 129);
		lblDateTime.Name = "lblDateTime";
		lblDateTime.Text = "UTC date and time:";
		// 
		// txtFormattedNISTDateTime
		// 
		txtFormattedNISTDateTime.Location = new System.Drawing.Point(205, 126);
		txtFormattedNISTDateTime.Name = "txtFormattedNISTDateTime";
		txtFormattedNISTDateTime.ReadOnly = true;
		txtFormattedNISTDateTime.Size = new System.Drawing.Size(213, 22);
		txtFormattedNISTDateTime.TabIndex = 3;
		// 
		// lblDS
		// 
		lblDS.AutoSize = true;
		lblDS.Location = new System.Drawing.Point(9, 157);
		lblDS.Name = "lblDS";
		lblDS.Text = "Daylight saving code:";
		// 
		// txtFormattedNISTDS
		// 
		txtFormattedNISTDS.Location = new System.Drawing.Point(205, 154);
		txtFormattedNISTDS.Name = "txtFormattedNISTDS";
		txtFormattedNISTDS.ReadOnly = true;
		txtFormattedNISTDS.Size = new System.Drawing.Size(213, 22);
		txtFormattedNISTDS.TabIndex = 4;
		// 
		// lblLeapSecond
		// 
		lblLeapSecond.AutoSize = true;
		lblLeapSecond.Location = new System.Drawing.Point(9, 185);
		lblLeapSecond.Name = "lblLeapSecond";
		lblLeapSecond.Text = "Leap second due:";
		// 
		// txtFormattedNISTLeapSecond
		// 
		txtFormattedNISTLeapSecond.Location = new System.Drawing.Point(205, 182);
		txtFormattedNISTLeapSecond.Name = "txtFormattedNISTLeapSecond";
		txtFormattedNISTLeapSecond.ReadOnly = true;
		txtFormattedNISTLeapSecond.Size = new System.Drawing.Size(213, 22);
		txtFormattedNISTLeapSecond.TabIndex = 5;
		// 
		// lblServerOK
		// 
		lblServerOK.AutoSize = true;
		lblServerOK.Location = new System.Drawing.Point(9, 213);
		lblServerOK.Name = "lblServerOK";
		lblServerOK.Text = "Server health (0 = OK):";
		// 
		// txtFormattedNISTServerOK
		// 
		txtFormattedNISTServerOK.Location = new System.Drawing.Point(205, 210);
		txtFormattedNISTServerOK.Name = "txtFormattedNISTServerOK";
		txtFormattedNISTServerOK.ReadOnly = true;
		txtFormattedNISTServerOK.Size = new System.Drawing.Size(213, 22);
		txtFormattedNISTServerOK.TabIndex = 6;
		// 
		// lblNetworkMs
		// 
		lblNetworkMs.AutoSize = true;
		lblNetworkMs.Location = new System.Drawing.Point(9, 241);
		lblNetworkMs.Name = "lblNetworkMs";
		lblNetworkMs.Text = "Advance for network (ms):";
		// 
		// txtFormattedNISTNetworkMs
		// 
		txtFormattedNISTNetworkMs.Location = new System.Drawing.Point(205, 238);
		txtFormattedNISTNetworkMs.Name = "txtFormattedNISTNetworkMs";
		txtFormattedNISTNetworkMs.ReadOnly = true;
		txtFormattedNISTNetworkMs.Size = new System.Drawing.Size(213, 22);
		txtFormattedNISTNetworkMs.TabIndex = 7;
		// 
		// lblUTCConfirmation
		// 
		lblUTCConfirmation.AutoSize = true;
		lblUTCConfirmation.Location = new System.Drawing.Point(9, 269);
		lblUTCConfirmation.Name = "lblUTCConfirmation";
		lblUTCConfirmation.Text = "Time scale:";
		// 
		// txtFormattedNISTUTCConfirmation
		// 
		txtFormattedNISTUTCConfirmation.Location = new System.Drawing.Point(205, 266);
		txtFormattedNISTUTCConfirmation.Name = "txtFormattedNISTUTCConfirmation";
		txtFormattedNISTUTCConfirmation.ReadOnly = true;
		txtFormattedNISTUTCConfirmation.Size = new System.Drawing.Size(213, 22);
		txtFormattedNISTUTCConfirmation.TabIndex = 8;
		// 
		// btnClose
		// 
		btnClose.DialogResult = System.Windows.Forms.DialogResult.OK;
		btnClose.Location = new System.Drawing.Point(318, 300);
		btnClose.Name = "btnClose";
		btnClose.Size = new System.Drawing.Size(100, 28);
		btnClose.TabIndex = 0;
		btnClose.Text = "Close";
		btnClose.UseVisualStyleBackColor = true;
		// 
		// frmNISTRawDataReturn
		// 
		AcceptButton = btnClose;
		CancelButton = btnClose;
		AutoScaleDimensions = new System.Drawing.SizeF(8f, 16f);
		AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
		ClientSize = new System.Drawing.Size(430, 340);
		Controls.Add(lblRaw);
		Controls.Add(txtNISTReposnseRaw);
		Controls.Add(lblJD);
		Controls.Add(txtFormattedNISTJD);
		Controls.Add(lblDateTime);
		Controls.Add(txtFormattedNISTDateTime);
		Controls.Add(lblDS);
		Controls.Add(txtFormattedNISTDS);
		Controls.Add(lblLeapSecond);
		Controls.Add(txtFormattedNISTLeapSecond);
		Controls.Add(lblServerOK);
		Controls.Add(txtFormattedNISTServerOK);
		Controls.Add(lblNetworkMs);
		Controls.Add(txtFormattedNISTNetworkMs);
		Controls.Add(lblUTCConfirmation);
		Controls.Add(txtFormattedNISTUTCConfirmation);
		Controls.Add(btnClose);
		Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
		FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
		MaximizeBox = false;
		MinimizeBox = false;
		Name = "frmNISTRawDataReturn";
		ShowIcon = false;
		ShowInTaskbar = false;
		StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
		Text = "NIST Response Details";
		ResumeLayout(false);
		PerformLayout();
	}
}
