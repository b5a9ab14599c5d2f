using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;

namespace AWB_Time_Lapse_Video.PL
{
    /// <summary>
    /// Modeless window beside the all sky camera review (a child of the same MDI window) that
    /// shows the image of the grid row the user is on.
    /// </summary>
    public partial class FrmImagePreview : Form
    {
        public FrmImagePreview()
        {
            InitializeComponent();
        }

        /// <summary>Shows pImage scaled to the window; the caller owns and disposes it.</summary>
        public void DisplayImage(Image pImage)
        {
            try
            {
                picPreview.Image = pImage;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
