using System.Drawing;
using System.Windows.Forms;

namespace astro
{
    partial class frmScopeConnection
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
            lblScopeName = new Label();
            txtScopeName = new TextBox();
            BtnSelectScope = new Button();
            lblScopeStatus = new Label();
            txtScopeStatus = new TextBox();
            lblScopeRA = new Label();
            txtScopeRA = new TextBox();
            lblScopeDec = new Label();
            txtScopeDec = new TextBox();
            BtnConnectScope = new Button();
            BtnUnpark = new Button();
            BtnTrackingOn = new Button();
            BtnClose = new Button();
            SuspendLayout();
            // 
            // lblScopeName
            // 
            lblScopeName.AutoSize = true;
            lblScopeName.Location = new Point(12, 15);
            lblScopeName.Name = "lblScopeName";
            lblScopeName.Size = new Size(47, 17);
            lblScopeName.TabIndex = 0;
            lblScopeName.Text = "Mount:";
            // 
            // txtScopeName
            // 
            txtScopeName.Location = new Point(70, 12);
            txtScopeName.Name = "txtScopeName";
            txtScopeName.ReadOnly = true;
            txtScopeName.Size = new Size(220, 25);
            txtScopeName.TabIndex = 1;
            // 
            // BtnSelectScope
            // 
            BtnSelectScope.Location = new Point(296, 10);
            BtnSelectScope.Name = "BtnSelectScope";
            BtnSelectScope.Size = new Size(85, 28);
            BtnSelectScope.TabIndex = 2;
            BtnSelectScope.Text = "&Select...";
            BtnSelectScope.UseVisualStyleBackColor = true;
            BtnSelectScope.Click += BtnSelectScope_Click;
            // 
            // lblScopeStatus
            // 
            lblScopeStatus.AutoSize = true;
            lblScopeStatus.Location = new Point(12, 47);
            lblScopeStatus.Name = "lblScopeStatus";
            lblScopeStatus.Size = new Size(46, 17);
            lblScopeStatus.TabIndex = 3;
            lblScopeStatus.Text = "Status:";
            // 
            // txtScopeStatus
            // 
            txtScopeStatus.Location = new Point(70, 44);
            txtScopeStatus.Name = "txtScopeStatus";
            txtScopeStatus.ReadOnly = true;
            txtScopeStatus.Size = new Size(220, 25);
            txtScopeStatus.TabIndex = 4;
            // 
            // lblScopeRA
            // 
            lblScopeRA.AutoSize = true;
            lblScopeRA.Location = new Point(12, 79);
            lblScopeRA.Name = "lblScopeRA";
            lblScopeRA.Size = new Size(27, 17);
            lblScopeRA.TabIndex = 5;
            lblScopeRA.Text = "RA:";
            // 
            // txtScopeRA
            // 
            txtScopeRA.Location = new Point(70, 76);
            txtScopeRA.Name = "txtScopeRA";
            txtScopeRA.ReadOnly = true;
            txtScopeRA.Size = new Size(85, 25);
            txtScopeRA.TabIndex = 6;
            // 
            // lblScopeDec
            // 
            lblScopeDec.AutoSize = true;
            lblScopeDec.Location = new Point(160, 79);
            lblScopeDec.Name = "lblScopeDec";
            lblScopeDec.Size = new Size(33, 17);
            lblScopeDec.TabIndex = 7;
            lblScopeDec.Text = "Dec:";
            // 
            // txtScopeDec
            // 
            txtScopeDec.Location = new Point(196, 76);
            txtScopeDec.Name = "txtScopeDec";
            txtScopeDec.ReadOnly = true;
            txtScopeDec.Size = new Size(94, 25);
            txtScopeDec.TabIndex = 8;
            // 
            // BtnConnectScope
            // 
            BtnConnectScope.Location = new Point(296, 42);
            BtnConnectScope.Name = "BtnConnectScope";
            BtnConnectScope.Size = new Size(85, 28);
            BtnConnectScope.TabIndex = 9;
            BtnConnectScope.Text = "Connect";
            BtnConnectScope.UseVisualStyleBackColor = true;
            BtnConnectScope.Click += BtnConnectScope_Click;
            // 
            // BtnUnpark
            // 
            BtnUnpark.Location = new Point(12, 113);
            BtnUnpark.Name = "BtnUnpark";
            BtnUnpark.Size = new Size(85, 28);
            BtnUnpark.TabIndex = 10;
            BtnUnpark.Text = "&Unpark";
            BtnUnpark.UseVisualStyleBackColor = true;
            BtnUnpark.Click += BtnUnpark_Click;
            // 
            // BtnTrackingOn
            // 
            BtnTrackingOn.Location = new Point(103, 113);
            BtnTrackingOn.Name = "BtnTrackingOn";
            BtnTrackingOn.Size = new Size(95, 28);
            BtnTrackingOn.TabIndex = 11;
            BtnTrackingOn.Text = "&Tracking On";
            BtnTrackingOn.UseVisualStyleBackColor = true;
            BtnTrackingOn.Click += BtnTrackingOn_Click;
            // 
            // BtnClose
            // 
            BtnClose.DialogResult = DialogResult.Cancel;
            BtnClose.Location = new Point(296, 113);
            BtnClose.Name = "BtnClose";
            BtnClose.Size = new Size(85, 28);
            BtnClose.TabIndex = 12;
            BtnClose.Text = "&Close";
            BtnClose.UseVisualStyleBackColor = true;
            BtnClose.Click += BtnClose_Click;
            // 
            // frmScopeConnection
            // 
            AutoScaleDimensions = new SizeF(7F, 17F);
            AutoScaleMode = AutoScaleMode.Font;
            CancelButton = BtnClose;
            ClientSize = new Size(393, 153);
            Controls.Add(BtnClose);
            Controls.Add(BtnTrackingOn);
            Controls.Add(BtnUnpark);
            Controls.Add(BtnConnectScope);
            Controls.Add(txtScopeDec);
            Controls.Add(lblScopeDec);
            Controls.Add(txtScopeRA);
            Controls.Add(lblScopeRA);
            Controls.Add(txtScopeStatus);
            Controls.Add(lblScopeStatus);
            Controls.Add(BtnSelectScope);
            Controls.Add(txtScopeName);
            Controls.Add(lblScopeName);
            Font = new Font("Segoe UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, 0);
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmScopeConnection";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Mount connection (ASCOM)";
            Load += frmScopeConnection_Load;
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private Label lblScopeName;
        private TextBox txtScopeName;
        private Button BtnSelectScope;
        private Label lblScopeStatus;
        private TextBox txtScopeStatus;
        private Label lblScopeRA;
        private TextBox txtScopeRA;
        private Label lblScopeDec;
        private TextBox txtScopeDec;
        private Button BtnConnectScope;
        private Button BtnUnpark;
        private Button BtnTrackingOn;
        private Button BtnClose;
    }
}
