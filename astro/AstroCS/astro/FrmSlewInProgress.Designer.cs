using System.Drawing;
using System.Windows.Forms;

namespace astro
{
    partial class FrmSlewInProgress
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            lblFrom = new Label();
            lblTo = new Label();
            lblNow = new Label();
            lblRA = new Label();
            lblDec = new Label();
            txtStartRA = new TextBox();
            txtStartDec = new TextBox();
            txtTargetRA = new TextBox();
            txtTargetDec = new TextBox();
            txtCurrentRA = new TextBox();
            txtCurrentDec = new TextBox();
            lblDistanceLeft = new Label();
            txtDistanceLeft = new TextBox();
            pbSlew = new ProgressBar();
            BtnAbortSlew = new Button();
            tmrSlew = new Timer(components);
            SuspendLayout();
            // 
            // lblFrom
            // 
            lblFrom.AutoSize = true;
            lblFrom.Location = new Point(60, 9);
            lblFrom.Name = "lblFrom";
            lblFrom.Size = new Size(38, 17);
            lblFrom.TabIndex = 0;
            lblFrom.Text = "From";
            // 
            // lblTo
            // 
            lblTo.AutoSize = true;
            lblTo.Location = new Point(166, 9);
            lblTo.Name = "lblTo";
            lblTo.Size = new Size(22, 17);
            lblTo.TabIndex = 1;
            lblTo.Text = "To";
            // 
            // lblNow
            // 
            lblNow.AutoSize = true;
            lblNow.Location = new Point(272, 9);
            lblNow.Name = "lblNow";
            lblNow.Size = new Size(35, 17);
            lblNow.TabIndex = 2;
            lblNow.Text = "Now";
            // 
            // lblRA
            // 
            lblRA.AutoSize = true;
            lblRA.Location = new Point(12, 33);
            lblRA.Name = "lblRA";
            lblRA.Size = new Size(27, 17);
            lblRA.TabIndex = 3;
            lblRA.Text = "RA:";
            // 
            // lblDec
            // 
            lblDec.AutoSize = true;
            lblDec.Location = new Point(12, 62);
            lblDec.Name = "lblDec";
            lblDec.Size = new Size(33, 17);
            lblDec.TabIndex = 4;
            lblDec.Text = "Dec:";
            // 
            // txtStartRA
            // 
            txtStartRA.Location = new Point(60, 30);
            txtStartRA.Name = "txtStartRA";
            txtStartRA.ReadOnly = true;
            txtStartRA.Size = new Size(100, 25);
            txtStartRA.TabIndex = 5;
            // 
            // txtStartDec
            // 
            txtStartDec.Location = new Point(60, 59);
            txtStartDec.Name = "txtStartDec";
            txtStartDec.ReadOnly = true;
            txtStartDec.Size = new Size(100, 25);
            txtStartDec.TabIndex = 6;
            // 
            // txtTargetRA
            // 
            txtTargetRA.Location = new Point(166, 30);
            txtTargetRA.Name = "txtTargetRA";
            txtTargetRA.ReadOnly = true;
            txtTargetRA.Size = new Size(100, 25);
            txtTargetRA.TabIndex = 7;
            // 
            // txtTargetDec
            // 
            txtTargetDec.Location = new Point(166, 59);
            txtTargetDec.Name = "txtTargetDec";
            txtTargetDec.ReadOnly = true;
            txtTargetDec.Size = new Size(100, 25);
            txtTargetDec.TabIndex = 8;
            // 
            // txtCurrentRA
            // 
            txtCurrentRA.Location = new Point(272, 30);
            txtCurrentRA.Name = "txtCurrentRA";
            txtCurrentRA.ReadOnly = true;
            txtCurrentRA.Size = new Size(100, 25);
            txtCurrentRA.TabIndex = 9;
            // 
            // txtCurrentDec
            // 
            txtCurrentDec.Location = new Point(272, 59);
            txtCurrentDec.Name = "txtCurrentDec";
            txtCurrentDec.ReadOnly = true;
            txtCurrentDec.Size = new Size(100, 25);
            txtCurrentDec.TabIndex = 10;
            // 
            // lblDistanceLeft
            // 
            lblDistanceLeft.AutoSize = true;
            lblDistanceLeft.Location = new Point(12, 96);
            lblDistanceLeft.Name = "lblDistanceLeft";
            lblDistanceLeft.Size = new Size(118, 17);
            lblDistanceLeft.TabIndex = 11;
            lblDistanceLeft.Text = "Distance to target:";
            // 
            // txtDistanceLeft
            // 
            txtDistanceLeft.Location = new Point(166, 93);
            txtDistanceLeft.Name = "txtDistanceLeft";
            txtDistanceLeft.ReadOnly = true;
            txtDistanceLeft.Size = new Size(100, 25);
            txtDistanceLeft.TabIndex = 12;
            // 
            // pbSlew
            // 
            pbSlew.Location = new Point(12, 127);
            pbSlew.Name = "pbSlew";
            pbSlew.Size = new Size(360, 20);
            pbSlew.TabIndex = 13;
            // 
            // BtnAbortSlew
            // 
            BtnAbortSlew.Location = new Point(272, 155);
            BtnAbortSlew.Name = "BtnAbortSlew";
            BtnAbortSlew.Size = new Size(100, 28);
            BtnAbortSlew.TabIndex = 14;
            BtnAbortSlew.Text = "Abort Slew";
            BtnAbortSlew.UseVisualStyleBackColor = true;
            BtnAbortSlew.Click += BtnAbortSlew_Click;
            // 
            // tmrSlew
            // 
            tmrSlew.Interval = 250;
            tmrSlew.Tick += TmrSlew_Tick;
            // 
            // FrmSlewInProgress
            // 
            AutoScaleDimensions = new SizeF(7F, 17F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(384, 193);
            Controls.Add(BtnAbortSlew);
            Controls.Add(pbSlew);
            Controls.Add(txtDistanceLeft);
            Controls.Add(lblDistanceLeft);
            Controls.Add(txtCurrentDec);
            Controls.Add(txtCurrentRA);
            Controls.Add(txtTargetDec);
            Controls.Add(txtTargetRA);
            Controls.Add(txtStartDec);
            Controls.Add(txtStartRA);
            Controls.Add(lblDec);
            Controls.Add(lblRA);
            Controls.Add(lblNow);
            Controls.Add(lblTo);
            Controls.Add(lblFrom);
            Font = new Font("Segoe UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, 0);
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmSlewInProgress";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Slew in progress";
            TopMost = true;
            FormClosing += FrmSlewInProgress_FormClosing;
            Load += FrmSlewInProgress_Load;
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private Label lblFrom;
        private Label lblTo;
        private Label lblNow;
        private Label lblRA;
        private Label lblDec;
        private TextBox txtStartRA;
        private TextBox txtStartDec;
        private TextBox txtTargetRA;
        private TextBox txtTargetDec;
        private TextBox txtCurrentRA;
        private TextBox txtCurrentDec;
        private Label lblDistanceLeft;
        private TextBox txtDistanceLeft;
        private ProgressBar pbSlew;
        private Button BtnAbortSlew;
        private Timer tmrSlew;
    }
}
