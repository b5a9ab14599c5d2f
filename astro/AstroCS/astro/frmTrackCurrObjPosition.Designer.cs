using System.Drawing;
using System.Windows.Forms;

namespace astro
{
    partial class frmTrackCurrObjPosition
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

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            lblObject = new Label();
            lblTime = new Label();
            lblAlt = new Label();
            lblAz = new Label();
            tmrTrack = new Timer(components);
            SuspendLayout();
            // 
            // lblObject
            // 
            lblObject.AutoSize = true;
            lblObject.Location = new Point(12, 12);
            lblObject.Name = "lblObject";
            // 
            // lblTime
            // 
            lblTime.AutoSize = true;
            lblTime.Location = new Point(12, 40);
            lblTime.Name = "lblTime";
            // 
            // lblAlt
            // 
            lblAlt.AutoSize = true;
            lblAlt.Font = new Font(Font.FontFamily, 12f, FontStyle.Bold);
            lblAlt.Location = new Point(12, 66);
            lblAlt.Name = "lblAlt";
            // 
            // lblAz
            // 
            lblAz.AutoSize = true;
            lblAz.Font = new Font(Font.FontFamily, 12f, FontStyle.Bold);
            lblAz.Location = new Point(12, 94);
            lblAz.Name = "lblAz";
            // 
            // tmrTrack
            // 
            tmrTrack.Interval = 1000;
            tmrTrack.Tick += tmrTrack_Tick;
            // 
            // frmTrackCurrObjPosition
            // 
            ClientSize = new Size(380, 130);
            Controls.Add(lblObject);
            Controls.Add(lblTime);
            Controls.Add(lblAlt);
            Controls.Add(lblAz);
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            Name = "frmTrackCurrObjPosition";
            StartPosition = FormStartPosition.CenterScreen;
            Load += frmTrackCurrObjPosition_Load;
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private Label lblObject;
        private Label lblTime;
        private Label lblAlt;
        private Label lblAz;
        private Timer tmrTrack;
    }
}
