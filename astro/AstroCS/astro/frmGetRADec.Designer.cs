using System.Drawing;
using System.Windows.Forms;

namespace astro
{
    partial class frmGetRADec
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
            lblRA = new Label();
            lblDec = new Label();
            txtRA = new TextBox();
            txtDec = new TextBox();
            BtnOK = new Button();
            BtnCancel = new Button();
            SuspendLayout();
            // 
            // lblRA
            // 
            lblRA.AutoSize = true;
            lblRA.Location = new Point(12, 15);
            lblRA.Name = "lblRA";
            lblRA.Size = new Size(105, 17);
            lblRA.TabIndex = 0;
            lblRA.Text = "RA (HH:MM:SS):";
            // 
            // lblDec
            // 
            lblDec.AutoSize = true;
            lblDec.Location = new Point(12, 46);
            lblDec.Name = "lblDec";
            lblDec.Size = new Size(118, 17);
            lblDec.TabIndex = 2;
            lblDec.Text = "Dec (±DD:MM:SS):";
            // 
            // txtRA
            // 
            txtRA.Location = new Point(140, 12);
            txtRA.MaxLength = 12;
            txtRA.Name = "txtRA";
            txtRA.Size = new Size(100, 25);
            txtRA.TabIndex = 1;
            // 
            // txtDec
            // 
            txtDec.Location = new Point(140, 43);
            txtDec.MaxLength = 13;
            txtDec.Name = "txtDec";
            txtDec.Size = new Size(100, 25);
            txtDec.TabIndex = 3;
            // 
            // BtnOK
            // 
            BtnOK.Location = new Point(84, 80);
            BtnOK.Name = "BtnOK";
            BtnOK.Size = new Size(75, 28);
            BtnOK.TabIndex = 4;
            BtnOK.Text = "&OK";
            BtnOK.UseVisualStyleBackColor = true;
            BtnOK.Click += BtnOK_Click;
            // 
            // BtnCancel
            // 
            BtnCancel.DialogResult = DialogResult.Cancel;
            BtnCancel.Location = new Point(165, 80);
            BtnCancel.Name = "BtnCancel";
            BtnCancel.Size = new Size(75, 28);
            BtnCancel.TabIndex = 5;
            BtnCancel.Text = "&Cancel";
            BtnCancel.UseVisualStyleBackColor = true;
            BtnCancel.Click += BtnCancel_Click;
            // 
            // frmGetRADec
            // 
            AcceptButton = BtnOK;
            AutoScaleDimensions = new SizeF(7F, 17F);
            AutoScaleMode = AutoScaleMode.Font;
            CancelButton = BtnCancel;
            ClientSize = new Size(254, 120);
            Controls.Add(BtnCancel);
            Controls.Add(BtnOK);
            Controls.Add(txtDec);
            Controls.Add(txtRA);
            Controls.Add(lblDec);
            Controls.Add(lblRA);
            Font = new Font("Segoe UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, 0);
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmGetRADec";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Enter RA and Dec";
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private Label lblRA;
        private Label lblDec;
        private TextBox txtRA;
        private TextBox txtDec;
        private Button BtnOK;
        private Button BtnCancel;
    }
}
