using System.Windows.Forms;

namespace AWBSolarSystem
{
    public partial class frmEclipticModal
    {
        private PictureBox pbEcliptic;
        private Button btnClose;

        private void InitializeComponent()
        {
            pbEcliptic = new PictureBox();
            btnClose = new Button();
            ((System.ComponentModel.ISupportInitialize)pbEcliptic).BeginInit();
            SuspendLayout();
            // 
            // pbEcliptic
            // 
            pbEcliptic.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            pbEcliptic.BackColor = System.Drawing.Color.Black;
            pbEcliptic.Location = new System.Drawing.Point(0, 0);
            pbEcliptic.Name = "pbEcliptic";
            pbEcliptic.Size = new System.Drawing.Size(1536, 358);
            pbEcliptic.SizeMode = PictureBoxSizeMode.Zoom;
            pbEcliptic.TabStop = false;
            // 
            // btnClose
            // 
            btnClose.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            btnClose.DialogResult = DialogResult.Cancel;
            btnClose.Location = new System.Drawing.Point(1455, 364);
            btnClose.Name = "btnClose";
            btnClose.Size = new System.Drawing.Size(75, 26);
            btnClose.TabIndex = 0;
            btnClose.Text = "&Close";
            btnClose.Click += btnClose_Click;
            // 
            // frmEclipticModal
            // 
            AcceptButton = btnClose;
            CancelButton = btnClose;
            ClientSize = new System.Drawing.Size(1536, 396);
            Controls.Add(pbEcliptic);
            Controls.Add(btnClose);
            FormBorderStyle = FormBorderStyle.Sizable;
            MaximizeBox = true;
            MinimizeBox = false;
            Name = "frmEclipticModal";
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Celestial Ecliptic";
            ((System.ComponentModel.ISupportInitialize)pbEcliptic).EndInit();
            ResumeLayout(false);
        }
    }
}
