using System;
using System.Globalization;
using System.Windows.Forms;

namespace astroSharedLibrary;

/// <summary>
/// The "ASCOM Properties" dialog of the focuser and camera screens: a list of what the connected
/// device's driver reports, one property to a row, and a Close button. Each device's form fills
/// the rows when it loads.
/// </summary>
public class FrmASCOMProperties : Form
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

	protected FrmASCOMProperties(string pText, int pListHeight)
	{
		InitializeComponent(pText, pListHeight);
	}

	/// <summary>One row; a property the driver does not give shows its error.</summary>
	protected void Add(string pProperty, Func<object> pRead)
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
	private void InitializeComponent(string pText, int pListHeight)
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
		lvProperties.Size = new System.Drawing.Size(438, pListHeight);
		lvProperties.TabIndex = 1;
		lvProperties.View = View.Details;
		// 
		// btnClose
		// 
		btnClose.Location = new System.Drawing.Point(350, pListHeight + 22);
		btnClose.Name = "btnClose";
		btnClose.Size = new System.Drawing.Size(100, 28);
		btnClose.TabIndex = 0;
		btnClose.Text = "Close";
		btnClose.UseVisualStyleBackColor = true;
		// 
		// the form
		// 
		AcceptButton = btnClose;
		CancelButton = btnClose;
		AutoScaleDimensions = new System.Drawing.SizeF(8f, 16f);
		AutoScaleMode = AutoScaleMode.Font;
		ClientSize = new System.Drawing.Size(462, pListHeight + 62);
		Controls.Add(lvProperties);
		Controls.Add(btnClose);
		Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
		FormBorderStyle = FormBorderStyle.FixedDialog;
		MaximizeBox = false;
		MinimizeBox = false;
		Name = GetType().Name;
		ShowIcon = false;
		ShowInTaskbar = false;
		StartPosition = FormStartPosition.CenterParent;
		Text = pText;
		ResumeLayout(false);
	}
}
