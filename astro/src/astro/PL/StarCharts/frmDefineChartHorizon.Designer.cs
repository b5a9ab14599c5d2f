using System;
using EvroRio;

namespace astro.PL.StarCharts;

[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
public partial class frmDefineChartHorizon : System.Windows.Forms.Form
{
    // Form overrides dispose to clean up the component list.
    [global::System.Diagnostics.DebuggerNonUserCode()]
    protected override void Dispose(bool disposing)
    {
        if (disposing && components is not null)
        {
            components.Dispose();
        }
        base.Dispose(disposing);
    }

    // Required by the Windows Form Designer
    private System.ComponentModel.IContainer components;

    // NOTE: The following procedure is required by the Windows Form Designer
    // It can be modified using the Windows Form Designer.  
    // Do not modify it using the code editor.
    [global::System.Diagnostics.DebuggerStepThrough()]
    private void InitializeComponent()
    {
        var resources = new System.ComponentModel.ComponentResourceManager(typeof(frmDefineChartHorizon));
        picBoxMain = new System.Windows.Forms.PictureBox();
        label1 = new System.Windows.Forms.Label();
        BtnCreateDefaultHorizon = new System.Windows.Forms.Button();
        chkFillHorizon = new System.Windows.Forms.CheckBox();
        chkConnectPOints = new System.Windows.Forms.CheckBox();
        BtnSave = new System.Windows.Forms.Button();
        rb36Points = new System.Windows.Forms.RadioButton();
        rb72Points = new System.Windows.Forms.RadioButton();
        txtDebug = new System.Windows.Forms.TextBox();
        nudDefaultAltitude = new System.Windows.Forms.NumericUpDown();
        label2 = new System.Windows.Forms.Label();
        ((System.ComponentModel.ISupportInitialize)picBoxMain).BeginInit();
        ((System.ComponentModel.ISupportInitialize)nudDefaultAltitude).BeginInit();
        SuspendLayout();
        // 
        // picBoxMain
        // 
        picBoxMain.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
        picBoxMain.BackColor = System.Drawing.Color.Black;
        picBoxMain.Location = new System.Drawing.Point(12, 37);
        picBoxMain.Name = "picBoxMain";
        picBoxMain.Size = new System.Drawing.Size(1142, 333);
        picBoxMain.TabIndex = 0;
        picBoxMain.TabStop = false;
        picBoxMain.MouseDown += new System.Windows.Forms.MouseEventHandler(picBoxMain_MouseDown);
        picBoxMain.MouseMove += new System.Windows.Forms.MouseEventHandler(picBoxMain_MouseMove);
        picBoxMain.MouseUp += new System.Windows.Forms.MouseEventHandler(picBoxMain_MouseUp);
        // 
        // label1
        // 
        label1.AutoSize = true;
        label1.Location = new System.Drawing.Point(139, 9);
        label1.Name = "label1";
        label1.Size = new System.Drawing.Size(859, 17);
        label1.TabIndex = 1;
        label1.Text = "To define your horizon profile create a default horizon and then use the mouse to drag the existing points in altitude to form your horizon profile.";
        label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
        // 
        // BtnCreateDefaultHorizon
        // 
        BtnCreateDefaultHorizon.Location = new System.Drawing.Point(12, 376);
        BtnCreateDefaultHorizon.Name = "BtnCreateDefaultHorizon";
        BtnCreateDefaultHorizon.Size = new System.Drawing.Size(201, 29);
        BtnCreateDefaultHorizon.TabIndex = 3;
        BtnCreateDefaultHorizon.Text = "Create Default Horizon";
        BtnCreateDefaultHorizon.UseVisualStyleBackColor = true;
        BtnCreateDefaultHorizon.Click += new System.EventHandler(BtnCreateDefaultHorizon_Click);
        // 
        // chkFillHorizon
        // 
        chkFillHorizon.AutoSize = true;
        chkFillHorizon.Checked = true;
        chkFillHorizon.CheckState = System.Windows.Forms.CheckState.Checked;
        chkFillHorizon.Location = new System.Drawing.Point(811, 381);
        chkFillHorizon.Name = "chkFillHorizon";
        chkFillHorizon.Size = new System.Drawing.Size(90, 21);
        chkFillHorizon.TabIndex = 4;
        chkFillHorizon.Text = "Fill horizon";
        chkFillHorizon.UseVisualStyleBackColor = true;
        chkFillHorizon.CheckedChanged += new System.EventHandler(chkFillHorizon_CheckedChanged);
        // 
        // chkConnectPOints
        // 
        chkConnectPOints.AutoSize = true;
        chkConnectPOints.Checked = true;
        chkConnectPOints.CheckState = System.Windows.Forms.CheckState.Checked;
        chkConnectPOints.Location = new System.Drawing.Point(691, 381);
        chkConnectPOints.Name = "chkConnectPOints";
        chkConnectPOints.Size = new System.Drawing.Size(114, 21);
        chkConnectPOints.TabIndex = 5;
        chkConnectPOints.Text = "Connect points";
        chkConnectPOints.UseVisualStyleBackColor = true;
        chkConnectPOints.CheckedChanged += new System.EventHandler(chkConnectPOints_CheckedChanged);
        // 
        // BtnSave
        // 
        BtnSave.Location = new System.Drawing.Point(993, 376);
        BtnSave.Name = "BtnSave";
        BtnSave.Size = new System.Drawing.Size(161, 29);
        BtnSave.TabIndex = 6;
        BtnSave.Text = "Save Horizon Changes";
        BtnSave.UseVisualStyleBackColor = true;
        BtnSave.Click += new System.EventHandler(BtnSave_Click);
        // 
        // rb36Points
        // 
        rb36Points.AutoSize = true;
        rb36Points.Checked = true;
        rb36Points.Location = new System.Drawing.Point(335, 378);
        rb36Points.Name = "rb36Points";
        rb36Points.Size = new System.Drawing.Size(144, 21);
        rb36Points.TabIndex = 7;
        rb36Points.TabStop = true;
        rb36Points.Text = "Every 10 degrees or";
        rb36Points.UseVisualStyleBackColor = true;
        // 
        // rb72Points
        // 
        rb72Points.AutoSize = true;
        rb72Points.Location = new System.Drawing.Point(476, 379);
        rb72Points.Name = "rb72Points";
        rb72Points.Size = new System.Drawing.Size(134, 21);
        rb72Points.TabIndex = 8;
        rb72Points.Text = "5 degrees azimuth";
        rb72Points.UseVisualStyleBackColor = true;
        // 
        // txtDebug
        // 
        txtDebug.BackColor = System.Drawing.Color.Black;
        txtDebug.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
        txtDebug.ForeColor = System.Drawing.Color.White;
        txtDebug.Location = new System.Drawing.Point(571, 43);
        txtDebug.Name = "txtDebug";
        txtDebug.ReadOnly = true;
        txtDebug.Size = new System.Drawing.Size(37, 25);
        txtDebug.TabIndex = 9;
        txtDebug.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
        // 
        // nudDefaultAltitude
        // 
        nudDefaultAltitude.Location = new System.Drawing.Point(277, 377);
        nudDefaultAltitude.Maximum = new decimal(new int[] { 90, 0, 0, 0 });
        nudDefaultAltitude.Name = "nudDefaultAltitude";
        nudDefaultAltitude.Size = new System.Drawing.Size(52, 25);
        nudDefaultAltitude.TabIndex = 10;
        nudDefaultAltitude.Value = new decimal(new int[] { 20, 0, 0, 0 });
        // 
        // label2
        // 
        label2.AutoSize = true;
        label2.Location = new System.Drawing.Point(219, 380);
        label2.Name = "label2";
        label2.Size = new System.Drawing.Size(52, 17);
        label2.TabIndex = 11;
        label2.Text = "Altitude";
        // 
        // frmDefineChartHorizon
        // 
        AutoScaleDimensions = new System.Drawing.SizeF(7F, 17F);
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        ClientSize = new System.Drawing.Size(1166, 408);
        Controls.Add(label2);
        Controls.Add(nudDefaultAltitude);
        Controls.Add(txtDebug);
        Controls.Add(rb72Points);
        Controls.Add(rb36Points);
        Controls.Add(BtnSave);
        Controls.Add(chkConnectPOints);
        Controls.Add(chkFillHorizon);
        Controls.Add(BtnCreateDefaultHorizon);
        Controls.Add(label1);
        Controls.Add(picBoxMain);
        Font = new System.Drawing.Font("Segoe UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
        Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
        MaximizeBox = false;
        Name = "frmDefineChartHorizon";
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
        Text = "Define Observers Horizon";
        FormClosed += new System.Windows.Forms.FormClosedEventHandler(frmDefineChartHorizon_FormClosed);
        Load += new System.EventHandler(frmDefineChartHorizon_Load);
        ((System.ComponentModel.ISupportInitialize)picBoxMain).EndInit();
        ((System.ComponentModel.ISupportInitialize)nudDefaultAltitude).EndInit();
        ResumeLayout(false);
        PerformLayout();
    }

    internal System.Windows.Forms.PictureBox picBoxMain;
    internal System.Windows.Forms.Label label1;
    internal System.Windows.Forms.Button BtnCreateDefaultHorizon;
    internal System.Windows.Forms.CheckBox chkFillHorizon;
    internal System.Windows.Forms.CheckBox chkConnectPOints;
    internal System.Windows.Forms.Button BtnSave;
    internal System.Windows.Forms.RadioButton rb36Points;
    internal System.Windows.Forms.RadioButton rb72Points;
    internal System.Windows.Forms.TextBox txtDebug;
    internal System.Windows.Forms.NumericUpDown nudDefaultAltitude;
    internal System.Windows.Forms.Label label2;
}
