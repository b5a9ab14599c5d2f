using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;

namespace AWBSolarSystem
{
    /// <summary>Shows the celestial ecliptic picture (gimage) larger, in a window of its own.</summary>
    public partial class frmEclipticModal : Form
    {
        /// <summary>The picture to show; set before ShowDialog.</summary>
        public Image gimage;

        public frmEclipticModal()
        {
            InitializeComponent();
            Load += frmEclipticModal_Load;
        }

        private void frmEclipticModal_Load(object sender, EventArgs e)
        {
            try
            {
                if (gimage == null)
                    return;
                // A copy: the screen behind may replace and drop its own picture meanwhile.
                pbEcliptic.Image = new Bitmap(gimage);
                // Twice the size, or as large as the screen allows.
                Rectangle area = Screen.FromControl(this).WorkingArea;
                double scale = Math.Min(2.0, (area.Width - 40) / (double)gimage.Width);
                ClientSize = new Size((int)(gimage.Width * scale), (int)(gimage.Height * scale) + btnClose.Height + 12);
                CenterToScreen();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
