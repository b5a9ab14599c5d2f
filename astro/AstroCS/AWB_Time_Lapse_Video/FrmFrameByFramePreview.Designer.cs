namespace AWB_Time_Lapse_Video
{
    partial class FrmFrameByFramePreview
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
            this.components = new System.ComponentModel.Container();
            this.picFrame = new System.Windows.Forms.PictureBox();
            this.pnlButtons = new System.Windows.Forms.Panel();
            this.btnFirst = new System.Windows.Forms.Button();
            this.btnPrevious = new System.Windows.Forms.Button();
            this.btnPlay = new System.Windows.Forms.Button();
            this.btnNext = new System.Windows.Forms.Button();
            this.btnLast = new System.Windows.Forms.Button();
            this.chkInclude = new System.Windows.Forms.CheckBox();
            this.lblFrame = new System.Windows.Forms.Label();
            this.tmrPlay = new System.Windows.Forms.Timer(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.picFrame)).BeginInit();
            this.pnlButtons.SuspendLayout();
            this.SuspendLayout();
            // 
            // picFrame
            // 
            this.picFrame.BackColor = System.Drawing.Color.Black;
            this.picFrame.Dock = System.Windows.Forms.DockStyle.Fill;
            this.picFrame.Name = "picFrame";
            this.picFrame.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.picFrame.TabStop = false;
            // 
            // pnlButtons
            // 
            this.pnlButtons.Controls.Add(this.btnFirst);
            this.pnlButtons.Controls.Add(this.btnPrevious);
            this.pnlButtons.Controls.Add(this.btnPlay);
            this.pnlButtons.Controls.Add(this.btnNext);
            this.pnlButtons.Controls.Add(this.btnLast);
            this.pnlButtons.Controls.Add(this.chkInclude);
            this.pnlButtons.Controls.Add(this.lblFrame);
            this.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.pnlButtons.Name = "pnlButtons";
            this.pnlButtons.Size = new System.Drawing.Size(640, 60);
            // 
            // btnFirst
            // 
            this.btnFirst.Location = new System.Drawing.Point(8, 6);
            this.btnFirst.Name = "btnFirst";
            this.btnFirst.Size = new System.Drawing.Size(40, 25);
            this.btnFirst.TabIndex = 0;
            this.btnFirst.Text = "|<";
            this.btnFirst.Click += new System.EventHandler(this.BtnFirst_Click);
            // 
            // btnPrevious
            // 
            this.btnPrevious.Location = new System.Drawing.Point(52, 6);
            this.btnPrevious.Name = "btnPrevious";
            this.btnPrevious.Size = new System.Drawing.Size(40, 25);
            this.btnPrevious.TabIndex = 1;
            this.btnPrevious.Text = "<";
            this.btnPrevious.Click += new System.EventHandler(this.BtnPrevious_Click);
            // 
            // btnPlay
            // 
            this.btnPlay.Location = new System.Drawing.Point(96, 6);
            this.btnPlay.Name = "btnPlay";
            this.btnPlay.Size = new System.Drawing.Size(60, 25);
            this.btnPlay.TabIndex = 2;
            this.btnPlay.Text = "Play";
            this.btnPlay.Click += new System.EventHandler(this.BtnPlay_Click);
            // 
            // btnNext
            // 
            this.btnNext.Location = new System.Drawing.Point(160, 6);
            this.btnNext.Name = "btnNext";
            this.btnNext.Size = new System.Drawing.Size(40, 25);
            this.btnNext.TabIndex = 3;
            this.btnNext.Text = ">";
            this.btnNext.Click += new System.EventHandler(this.BtnNext_Click);
            // 
            // btnLast
            // 
            this.btnLast.Location = new System.Drawing.Point(204, 6);
            this.btnLast.Name = "btnLast";
            this.btnLast.Size = new System.Drawing.Size(40, 25);
            this.btnLast.TabIndex = 4;
            this.btnLast.Text = ">|";
            this.btnLast.Click += new System.EventHandler(this.BtnLast_Click);
            // 
            // chkInclude
            // 
            this.chkInclude.AutoSize = true;
            this.chkInclude.Location = new System.Drawing.Point(260, 10);
            this.chkInclude.Name = "chkInclude";
            this.chkInclude.TabIndex = 5;
            this.chkInclude.Text = "Include in video";
            this.chkInclude.CheckedChanged += new System.EventHandler(this.ChkInclude_CheckedChanged);
            // 
            // lblFrame
            // 
            this.lblFrame.AutoSize = true;
            this.lblFrame.Location = new System.Drawing.Point(8, 38);
            this.lblFrame.Name = "lblFrame";
            // 
            // tmrPlay
            // 
            this.tmrPlay.Tick += new System.EventHandler(this.TmrPlay_Tick);
            // 
            // FrmFrameByFramePreview
            // 
            this.ClientSize = new System.Drawing.Size(640, 480);
            this.Controls.Add(this.picFrame);
            this.Controls.Add(this.pnlButtons);
            this.Name = "FrmFrameByFramePreview";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Image by image review";
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.FrmFrameByFramePreview_FormClosed);
            this.Load += new System.EventHandler(this.FrmFrameByFramePreview_Load);
            ((System.ComponentModel.ISupportInitialize)(this.picFrame)).EndInit();
            this.pnlButtons.ResumeLayout(false);
            this.pnlButtons.PerformLayout();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.PictureBox picFrame;
        private System.Windows.Forms.Panel pnlButtons;
        private System.Windows.Forms.Button btnFirst;
        private System.Windows.Forms.Button btnPrevious;
        private System.Windows.Forms.Button btnPlay;
        private System.Windows.Forms.Button btnNext;
        private System.Windows.Forms.Button btnLast;
        private System.Windows.Forms.CheckBox chkInclude;
        private System.Windows.Forms.Label lblFrame;
        private System.Windows.Forms.Timer tmrPlay;
    }
}
