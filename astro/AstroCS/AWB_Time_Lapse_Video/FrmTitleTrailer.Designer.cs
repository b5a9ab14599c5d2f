namespace AWB_Time_Lapse_Video
{
    partial class FrmTitleTrailer
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.gbTitle = new System.Windows.Forms.GroupBox();
            this.txtTitleText = new System.Windows.Forms.TextBox();
            this.nudTitleSeconds = new System.Windows.Forms.NumericUpDown();
            this.lblTitleSeconds = new System.Windows.Forms.Label();
            this.picTitle = new System.Windows.Forms.PictureBox();
            this.gbTrailer = new System.Windows.Forms.GroupBox();
            this.txtTrailerText = new System.Windows.Forms.TextBox();
            this.nudTrailerSeconds = new System.Windows.Forms.NumericUpDown();
            this.lblTrailerSeconds = new System.Windows.Forms.Label();
            this.picTrailer = new System.Windows.Forms.PictureBox();
            this.btnOK = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.gbTitle.SuspendLayout();
            this.gbTrailer.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nudTitleSeconds)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudTrailerSeconds)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picTitle)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picTrailer)).BeginInit();
            this.SuspendLayout();
            // 
            // gbTitle
            // 
            this.gbTitle.Controls.Add(this.txtTitleText);
            this.gbTitle.Controls.Add(this.lblTitleSeconds);
            this.gbTitle.Controls.Add(this.nudTitleSeconds);
            this.gbTitle.Controls.Add(this.picTitle);
            this.gbTitle.Location = new System.Drawing.Point(12, 12);
            this.gbTitle.Name = "gbTitle";
            this.gbTitle.Size = new System.Drawing.Size(280, 230);
            this.gbTitle.Text = "Title";
            // 
            // txtTitleText
            // 
            this.txtTitleText.Location = new System.Drawing.Point(10, 22);
            this.txtTitleText.Name = "txtTitleText";
            this.txtTitleText.Size = new System.Drawing.Size(260, 20);
            this.txtTitleText.TabIndex = 0;
            this.txtTitleText.TextChanged += new System.EventHandler(this.ShowPreviews);
            // 
            // lblTitleSeconds
            // 
            this.lblTitleSeconds.AutoSize = true;
            this.lblTitleSeconds.Location = new System.Drawing.Point(10, 53);
            this.lblTitleSeconds.Name = "lblTitleSeconds";
            this.lblTitleSeconds.Text = "Seconds shown:";
            // 
            // nudTitleSeconds
            // 
            this.nudTitleSeconds.Location = new System.Drawing.Point(110, 50);
            this.nudTitleSeconds.Name = "nudTitleSeconds";
            this.nudTitleSeconds.Size = new System.Drawing.Size(60, 20);
            this.nudTitleSeconds.TabIndex = 1;
            // 
            // picTitle
            // 
            this.picTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picTitle.Location = new System.Drawing.Point(10, 80);
            this.picTitle.Name = "picTitle";
            this.picTitle.Size = new System.Drawing.Size(260, 140);
            this.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            // 
            // gbTrailer
            // 
            this.gbTrailer.Controls.Add(this.txtTrailerText);
            this.gbTrailer.Controls.Add(this.lblTrailerSeconds);
            this.gbTrailer.Controls.Add(this.nudTrailerSeconds);
            this.gbTrailer.Controls.Add(this.picTrailer);
            this.gbTrailer.Location = new System.Drawing.Point(302, 12);
            this.gbTrailer.Name = "gbTrailer";
            this.gbTrailer.Size = new System.Drawing.Size(280, 230);
            this.gbTrailer.Text = "Trailer";
            // 
            // txtTrailerText
            // 
            this.txtTrailerText.Location = new System.Drawing.Point(10, 22);
            this.txtTrailerText.Name = "txtTrailerText";
            this.txtTrailerText.Size = new System.Drawing.Size(260, 20);
            this.txtTrailerText.TabIndex = 2;
            this.txtTrailerText.TextChanged += new System.EventHandler(this.ShowPreviews);
            // 
            // lblTrailerSeconds
            // 
            this.lblTrailerSeconds.AutoSize = true;
            this.lblTrailerSeconds.Location = new System.Drawing.Point(10, 53);
            this.lblTrailerSeconds.Name = "lblTrailerSeconds";
            this.lblTrailerSeconds.Text = "Seconds shown:";
            // 
            // nudTrailerSeconds
            // 
            this.nudTrailerSeconds.Location = new System.Drawing.Point(110, 50);
            this.nudTrailerSeconds.Name = "nudTrailerSeconds";
            this.nudTrailerSeconds.Size = new System.Drawing.Size(60, 20);
            this.nudTrailerSeconds.TabIndex = 3;
            // 
            // picTrailer
            // 
            this.picTrailer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picTrailer.Location = new System.Drawing.Point(10, 80);
            this.picTrailer.Name = "picTrailer";
            this.picTrailer.Size = new System.Drawing.Size(260, 140);
            this.picTrailer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(426, 252);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 25);
            this.btnOK.TabIndex = 4;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.BtnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.Location = new System.Drawing.Point(507, 252);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 25);
            this.btnCancel.TabIndex = 5;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.Click += new System.EventHandler(this.BtnCancel_Click);
            // 
            // FrmTitleTrailer
            // 
            this.AcceptButton = this.btnOK;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(594, 289);
            this.Controls.Add(this.gbTitle);
            this.Controls.Add(this.gbTrailer);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.btnCancel);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmTitleTrailer";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Title and trailer";
            this.Load += new System.EventHandler(this.FrmTitleTrailer_Load);
            this.gbTitle.ResumeLayout(false);
            this.gbTitle.PerformLayout();
            this.gbTrailer.ResumeLayout(false);
            this.gbTrailer.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nudTitleSeconds)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudTrailerSeconds)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picTitle)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picTrailer)).EndInit();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.GroupBox gbTitle;
        private System.Windows.Forms.TextBox txtTitleText;
        private System.Windows.Forms.NumericUpDown nudTitleSeconds;
        private System.Windows.Forms.Label lblTitleSeconds;
        private System.Windows.Forms.PictureBox picTitle;
        private System.Windows.Forms.GroupBox gbTrailer;
        private System.Windows.Forms.TextBox txtTrailerText;
        private System.Windows.Forms.NumericUpDown nudTrailerSeconds;
        private System.Windows.Forms.Label lblTrailerSeconds;
        private System.Windows.Forms.PictureBox picTrailer;
        private System.Windows.Forms.Button btnOK;
        private System.Windows.Forms.Button btnCancel;
    }
}
