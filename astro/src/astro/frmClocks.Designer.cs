namespace astro
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    partial class frmClocks : global::System.Windows.Forms.Form
    {
        private global::System.ComponentModel.IContainer components;
        internal global::System.Windows.Forms.Label label4;
        internal global::System.Windows.Forms.Label label3;
        internal global::System.Windows.Forms.Label label2;
        internal global::System.Windows.Forms.Label label1;
        internal global::System.Windows.Forms.Timer tmrClocks;
        internal global::System.Windows.Forms.ImageList ImageList1;
        private global::System.Windows.Forms.TextBox txtLocalTime;
        private global::System.Windows.Forms.TextBox txtUT;
        private global::System.Windows.Forms.TextBox txtLST;
        private global::System.Windows.Forms.TextBox txtGST;
        private global::System.Windows.Forms.TextBox txtJD;
        internal global::System.Windows.Forms.Label label5;
        [global::System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is not null)
                    components.Dispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        [global::System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new global::System.ComponentModel.Container();
            var resources = new global::System.ComponentModel.ComponentResourceManager(typeof(frmClocks));
            label4 = new global::System.Windows.Forms.Label();
            label3 = new global::System.Windows.Forms.Label();
            label2 = new global::System.Windows.Forms.Label();
            label1 = new global::System.Windows.Forms.Label();
            tmrClocks = new global::System.Windows.Forms.Timer(components);
            ImageList1 = new global::System.Windows.Forms.ImageList(components);
            txtLocalTime = new global::System.Windows.Forms.TextBox();
            txtUT = new global::System.Windows.Forms.TextBox();
            txtLST = new global::System.Windows.Forms.TextBox();
            txtGST = new global::System.Windows.Forms.TextBox();
            txtJD = new global::System.Windows.Forms.TextBox();
            label5 = new global::System.Windows.Forms.Label();
            SuspendLayout();
            // 
            // label4
            // 
            label4.BackColor = global::System.Drawing.Color.FromArgb(0, 0, 0);
            label4.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 9.75f, global::System.Drawing.FontStyle.Bold);
            label4.ForeColor = global::System.Drawing.Color.White;
            label4.Location = new global::System.Drawing.Point(8, 90);
            label4.Margin = new global::System.Windows.Forms.Padding(4, 0, 4, 0);
            label4.Name = "label4";
            label4.Size = new global::System.Drawing.Size(44, 21);
            label4.TabIndex = 46;
            label4.Text = "GST:";
            label4.TextAlign = global::System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label3
            // 
            label3.BackColor = global::System.Drawing.Color.FromArgb(0, 0, 0);
            label3.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 9.75f, global::System.Drawing.FontStyle.Bold);
            label3.ForeColor = global::System.Drawing.Color.White;
            label3.Location = new global::System.Drawing.Point(-5, 62);
            label3.Margin = new global::System.Windows.Forms.Padding(4, 0, 4, 0);
            label3.Name = "label3";
            label3.Size = new global::System.Drawing.Size(57, 21);
            label3.TabIndex = 45;
            label3.Text = "LST:";
            label3.TextAlign = global::System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label2
            // 
            label2.BackColor = global::System.Drawing.Color.FromArgb(0, 0, 0);
            label2.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 9.75f, global::System.Drawing.FontStyle.Bold);
            label2.ForeColor = global::System.Drawing.Color.White;
            label2.Location = new global::System.Drawing.Point(8, 34);
            label2.Margin = new global::System.Windows.Forms.Padding(4, 0, 4, 0);
            label2.Name = "label2";
            label2.Size = new global::System.Drawing.Size(44, 23);
            label2.TabIndex = 43;
            label2.Text = "UT:";
            label2.TextAlign = global::System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label1
            // 
            label1.BackColor = global::System.Drawing.Color.FromArgb(0, 0, 0);
            label1.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 9.75f, global::System.Drawing.FontStyle.Bold);
            label1.ForeColor = global::System.Drawing.Color.White;
            label1.Location = new global::System.Drawing.Point(-8, 7);
            label1.Margin = new global::System.Windows.Forms.Padding(4, 0, 4, 0);
            label1.Name = "label1";
            label1.Size = new global::System.Drawing.Size(60, 24);
            label1.TabIndex = 41;
            label1.Text = "Local:";
            label1.TextAlign = global::System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // tmrClocks
            // 
            tmrClocks.Enabled = true;
            tmrClocks.Interval = 1000;
            tmrClocks.Tick += new global::System.EventHandler(tmrClocks_Tick);
            // 
            // ImageList1
            // 
            ImageList1.ColorDepth = global::System.Windows.Forms.ColorDepth.Depth8Bit;
            ImageList1.ImageStream = (global::System.Windows.Forms.ImageListStreamer)resources.GetObject("ImageList1.ImageStream");
            ImageList1.TransparentColor = global::System.Drawing.Color.FromArgb(192, 192, 192);
            ImageList1.Images.SetKeyName(0, "");
            ImageList1.Images.SetKeyName(1, "");
            ImageList1.Images.SetKeyName(2, "");
            ImageList1.Images.SetKeyName(3, "");
            ImageList1.Images.SetKeyName(4, "");
            ImageList1.Images.SetKeyName(5, "");
            ImageList1.Images.SetKeyName(6, "");
            ImageList1.Images.SetKeyName(7, "");
            ImageList1.Images.SetKeyName(8, "");
            ImageList1.Images.SetKeyName(9, "");
            // 
            // txtLocalTime
            // 
            txtLocalTime.BackColor = global::System.Drawing.Color.Black;
            txtLocalTime.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            txtLocalTime.Font = new global::System.Drawing.Font("Courier New", 12f);
            txtLocalTime.ForeColor = global::System.Drawing.Color.White;
            txtLocalTime.Location = new global::System.Drawing.Point(58, 6);
            txtLocalTime.Name = "txtLocalTime";
            txtLocalTime.ReadOnly = true;
            txtLocalTime.Size = new global::System.Drawing.Size(108, 26);
            txtLocalTime.TabIndex = 47;
            txtLocalTime.Text = "00:00:00";
            // 
            // txtUT
            // 
            txtUT.BackColor = global::System.Drawing.Color.Black;
            txtUT.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            txtUT.Font = new global::System.Drawing.Font("Courier New", 12f);
            txtUT.ForeColor = global::System.Drawing.Color.White;
            txtUT.Location = new global::System.Drawing.Point(58, 33);
            txtUT.Name = "txtUT";
            txtUT.ReadOnly = true;
            txtUT.Size = new global::System.Drawing.Size(108, 26);
            txtUT.TabIndex = 48;
            txtUT.Text = "00:00:00";
            // 
            // txtLST
            // 
            txtLST.BackColor = global::System.Drawing.Color.Black;
            txtLST.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            txtLST.Font = new global::System.Drawing.Font("Courier New", 12f);
            txtLST.ForeColor = global::System.Drawing.Color.White;
            txtLST.Location = new global::System.Drawing.Point(58, 60);
            txtLST.Name = "txtLST";
            txtLST.ReadOnly = true;
            txtLST.Size = new global::System.Drawing.Size(108, 26);
            txtLST.TabIndex = 49;
            txtLST.Text = "00:00:00";
            // 
            // txtGST
            // 
            txtGST.BackColor = global::System.Drawing.Color.Black;
            txtGST.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            txtGST.Font = new global::System.Drawing.Font("Courier New", 12f);
            txtGST.ForeColor = global::System.Drawing.Color.White;
            txtGST.Location = new global::System.Drawing.Point(58, 87);
            txtGST.Name = "txtGST";
            txtGST.ReadOnly = true;
            txtGST.Size = new global::System.Drawing.Size(108, 26);
            txtGST.TabIndex = 50;
            txtGST.Text = "00:00:00";
            // 
            // txtJD
            // 
            txtJD.BackColor = global::System.Drawing.Color.Black;
            txtJD.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            txtJD.Font = new global::System.Drawing.Font("Courier New", 9.75f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            txtJD.ForeColor = global::System.Drawing.Color.White;
            txtJD.Location = new global::System.Drawing.Point(58, 119);
            txtJD.Name = "txtJD";
            txtJD.ReadOnly = true;
            txtJD.Size = new global::System.Drawing.Size(108, 22);
            txtJD.TabIndex = 52;
            // 
            // label5
            // 
            label5.BackColor = global::System.Drawing.Color.FromArgb(0, 0, 0);
            label5.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 9.75f, global::System.Drawing.FontStyle.Bold);
            label5.ForeColor = global::System.Drawing.Color.White;
            label5.Location = new global::System.Drawing.Point(1, 119);
            label5.Margin = new global::System.Windows.Forms.Padding(4, 0, 4, 0);
            label5.Name = "label5";
            label5.Size = new global::System.Drawing.Size(57, 21);
            label5.TabIndex = 51;
            label5.Text = "JD UT:";
            label5.TextAlign = global::System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // frmClocks
            // 
            AutoScaleDimensions = new global::System.Drawing.SizeF(7f, 15f);
            AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
            BackColor = global::System.Drawing.Color.Black;
            ClientSize = new global::System.Drawing.Size(172, 153);
            Controls.Add(txtJD);
            Controls.Add(label5);
            Controls.Add(txtGST);
            Controls.Add(txtLST);
            Controls.Add(txtUT);
            Controls.Add(txtLocalTime);
            Controls.Add(label1);
            Controls.Add(label2);
            Controls.Add(label3);
            Controls.Add(label4);
            FormBorderStyle = global::System.Windows.Forms.FormBorderStyle.Fixed3D;
            Icon = (global::System.Drawing.Icon)resources.GetObject("$this.Icon");
            Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
            MaximizeBox = false;
            Name = "frmClocks";
            Text = "Clocks";
            FormClosed += new global::System.Windows.Forms.FormClosedEventHandler(frmClocks_FormClosed);
            Load += new global::System.EventHandler(frmClocks_Load);
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
