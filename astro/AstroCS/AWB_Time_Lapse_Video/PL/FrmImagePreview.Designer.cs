namespace AWB_Time_Lapse_Video.PL
{
    partial class FrmImagePreview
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
            this.picPreview = new System.Windows.Forms.PictureBox();
            ((System.ComponentModel.ISupportInitialize)(this.picPreview)).BeginInit();
            this.SuspendLayout();
            // 
            // picPreview
            // 
            this.picPreview.BackColor = System.Drawing.Color.Black;
            this.picPreview.Dock = System.Windows.Forms.DockStyle.Fill;
            this.picPreview.Name = "picPreview";
            this.picPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.picPreview.TabStop = false;
            // 
            // FrmImagePreview
            // 
            this.ClientSize = new System.Drawing.Size(360, 270);
            this.Location = new System.Drawing.Point(870, 0);
            this.Controls.Add(this.picPreview);
            this.Name = "FrmImagePreview";
            this.StartPosition = System.Windows.Forms.FormStartPosition.Manual;
            this.Text = "Image Preview";
            ((System.ComponentModel.ISupportInitialize)(this.picPreview)).EndInit();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.PictureBox picPreview;
    }
}
