using System.Drawing;
using System.Windows.Forms;

namespace astro.PL.Utils
{
    partial class FrmSlewConfirmationMsg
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
            txtSlewHeaderText = new TextBox();
            txtTargetRA = new TextBox();
            txtTargetDec = new TextBox();
            txtTargetAlt = new TextBox();
            txtTargetAz = new TextBox();
            label1 = new Label();
            label2 = new Label();
            label3 = new Label();
            label4 = new Label();
            BtnSlew = new Button();
            BtnSlewAndPlateSolve = new Button();
            SuspendLayout();
            // 
            // txtSlewHeaderText
            // 
            txtSlewHeaderText.BorderStyle = BorderStyle.None;
            txtSlewHeaderText.Location = new Point(6, 3);
            txtSlewHeaderText.Name = "txtSlewHeaderText";
            txtSlewHeaderText.ReadOnly = true;
            txtSlewHeaderText.Size = new Size(210, 18);
            txtSlewHeaderText.TabIndex = 0;
            txtSlewHeaderText.Text = "Slew to target [runtime]";
            txtSlewHeaderText.TextAlign = HorizontalAlignment.Center;
            // 
            // txtTargetRA
            // 
            txtTargetRA.Location = new Point(70, 30);
            txtTargetRA.Name = "txtTargetRA";
            txtTargetRA.ReadOnly = true;
            txtTargetRA.Size = new Size(100, 25);
            txtTargetRA.TabIndex = 1;
            // 
            // txtTargetDec
            // 
            txtTargetDec.Location = new Point(70, 55);
            txtTargetDec.Name = "txtTargetDec";
            txtTargetDec.ReadOnly = true;
            txtTargetDec.Size = new Size(100, 25);
            txtTargetDec.TabIndex = 2;
            // 
            // txtTargetAlt
            // 
            txtTargetAlt.Location = new Point(70, 91);
            txtTargetAlt.Name = "txtTargetAlt";
            txtTargetAlt.ReadOnly = true;
            txtTargetAlt.Size = new Size(100, 25);
            txtTargetAlt.TabIndex = 3;
            // 
            // txtTargetAz
            // 
            txtTargetAz.Location = new Point(70, 118);
            txtTargetAz.Name = "txtTargetAz";
            txtTargetAz.ReadOnly = true;
            txtTargetAz.Size = new Size(100, 25);
            txtTargetAz.TabIndex = 4;
            // 
            // label1
            // 
            label1.AutoSize = true;
            label1.Location = new Point(33, 34);
            label1.Name = "label1";
            label1.Size = new Size(27, 17);
            label1.TabIndex = 5;
            label1.Text = "RA:";
            // 
            // label2
            // 
            label2.AutoSize = true;
            label2.Location = new Point(33, 59);
            label2.Name = "label2";
            label2.Size = new Size(33, 17);
            label2.TabIndex = 6;
            label2.Text = "Dec:";
            // 
            // label3
            // 
            label3.AutoSize = true;
            label3.Location = new Point(33, 95);
            label3.Name = "label3";
            label3.Size = new Size(26, 17);
            label3.TabIndex = 7;
            label3.Text = "Alt:";
            // 
            // label4
            // 
            label4.AutoSize = true;
            label4.Location = new Point(33, 122);
            label4.Name = "label4";
            label4.Size = new Size(25, 17);
            label4.TabIndex = 8;
            label4.Text = "Az:";
            // 
            // BtnSlew
            // 
            BtnSlew.Location = new Point(6, 163);
            BtnSlew.Name = "BtnSlew";
            BtnSlew.Size = new Size(75, 25);
            BtnSlew.TabIndex = 9;
            BtnSlew.Text = "Slew";
            BtnSlew.UseVisualStyleBackColor = true;
            BtnSlew.Click += BtnSlew_Click;
            // 
            // BtnSlewAndPlateSolve
            // 
            BtnSlewAndPlateSolve.Location = new Point(87, 163);
            BtnSlewAndPlateSolve.Name = "BtnSlewAndPlateSolve";
            BtnSlewAndPlateSolve.Size = new Size(129, 25);
            BtnSlewAndPlateSolve.TabIndex = 10;
            BtnSlewAndPlateSolve.Text = "Slew && Plate Solve";
            BtnSlewAndPlateSolve.UseVisualStyleBackColor = true;
            BtnSlewAndPlateSolve.Click += BtnSlewAndPlateSolve_Click;
            // 
            // FrmSlewConfirmationMsg
            // 
            AutoScaleDimensions = new SizeF(7F, 17F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(221, 201);
            Controls.Add(BtnSlewAndPlateSolve);
            Controls.Add(BtnSlew);
            Controls.Add(label4);
            Controls.Add(label3);
            Controls.Add(label2);
            Controls.Add(label1);
            Controls.Add(txtTargetAz);
            Controls.Add(txtTargetAlt);
            Controls.Add(txtTargetDec);
            Controls.Add(txtTargetRA);
            Controls.Add(txtSlewHeaderText);
            Font = new Font("Segoe UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, 0);
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmSlewConfirmationMsg";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Slew to target";
            TopMost = true;
            Load += FrmSlewConfirmationMsg_Load;
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private TextBox txtSlewHeaderText;
        private TextBox txtTargetRA;
        private TextBox txtTargetDec;
        private TextBox txtTargetAlt;
        private TextBox txtTargetAz;
        private Label label1;
        private Label label2;
        private Label label3;
        private Label label4;
        private Button BtnSlew;
        private Button BtnSlewAndPlateSolve;
    }
}
