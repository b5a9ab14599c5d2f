/*
 * Shows the title and trailer settings from astro.globalSettings for editing and previews both
 * frames. OK writes back only the two texts and the two second counts; fonts, colours and margins
 * are read for the previews and never written here. Load fills the controls, then ShowPreviews
 * draws each frame through DrawFrame into its picture box, disposing the bitmap it replaces. The
 * caller has to set mFrameImageWidthTarget and mFrameImageHeightTarget before the form loads,
 * because at their default of zero no preview is drawn. Cancel closes without writing anything.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;

namespace AWB_Time_Lapse_Video
{
    /// <summary>
    /// The title and trailer frames of the time-lapse video: their text and how many seconds each
    /// shows, with a preview of each frame drawn as the video draws it, at the first image's size
    /// (mFrameImageWidthTarget x mFrameImageHeightTarget; no preview before images are loaded).
    /// Fonts, colours and margins are set in Preferences.
    /// </summary>
    public partial class FrmTitleTrailer : Form
    {
        /// <summary>
        /// Both are zero until the caller sets them, and ShowPreviews draws nothing unless both are
        /// above zero.
        /// </summary>
        public int mFrameImageWidthTarget;
        public int mFrameImageHeightTarget;

        public FrmTitleTrailer()
        {
            InitializeComponent();
        }

        private void FrmTitleTrailer_Load(object sender, EventArgs e)
        {
            try
            {
                txtTitleText.Text = astro.globalSettings.AllSkyCameraTitleText;
                // Assigning an int outside the control's Minimum..Maximum throws. The catch then
                // reports it, and the lines after it, including the previews, are skipped.
                nudTitleSeconds.Value = astro.globalSettings.AllSkyCameraTitleSeconds;
                txtTrailerText.Text = astro.globalSettings.AllSkyCameraTrailerText;
                nudTrailerSeconds.Value = astro.globalSettings.AllSkyCameraTrailerSeconds;
                ShowPreviews(sender, e);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void ShowPreviews(object sender, EventArgs e)
        {
            try
            {
                if (mFrameImageWidthTarget <= 0 || mFrameImageHeightTarget <= 0)
                {
                    return;
                }
                // The box holds the previous preview, so that bitmap is disposed before it is
                // replaced; the next call disposes this one in turn.
                picTitle.Image?.Dispose();
                picTitle.Image = DrawFrame(txtTitleText.Text, astro.globalSettings.AllSkyCameraTitleFont, astro.globalSettings.AllSkyCameraTitleFontColour, astro.globalSettings.AllSkyCameraTitleBackColour, astro.globalSettings.AllSkyCameraTitleFrameLeftMargin, astro.globalSettings.AllSkyCameraTitleFrameTopMargin);
                picTrailer.Image?.Dispose();
                picTrailer.Image = DrawFrame(txtTrailerText.Text, astro.globalSettings.AllSkyCameraTrailerFont, astro.globalSettings.AllSkyCameraTrailerFontColour, astro.globalSettings.AllSkyCameraTrailerBackColour, astro.globalSettings.AllSkyCameraTrailerFrameLeftMargin, astro.globalSettings.AllSkyCameraTrailerFrameTopMargin);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private Bitmap DrawFrame(string pText, Font pFont, Color pFontColour, Color pBackColour, int pLeft, int pTop)
        {
            // The text is drawn at a point, so it is not wrapped: a line longer than the width
            // left after pLeft is cut off at the frame's edge.
            Bitmap frame = new(mFrameImageWidthTarget, mFrameImageHeightTarget);
            using (Graphics graphics = Graphics.FromImage(frame))
            using (SolidBrush back = new(pBackColour))
            using (SolidBrush fore = new(pFontColour))
            {
                graphics.FillRectangle(back, 0, 0, mFrameImageWidthTarget, mFrameImageHeightTarget);
                graphics.DrawString(pText, pFont, fore, pLeft, pTop);
            }
            return frame;
        }

        private void BtnOK_Click(object sender, EventArgs e)
        {
            try
            {
                astro.globalSettings.AllSkyCameraTitleText = txtTitleText.Text;
                // The cast drops any fractional part of the control's decimal Value.
                astro.globalSettings.AllSkyCameraTitleSeconds = (int)nudTitleSeconds.Value;
                astro.globalSettings.AllSkyCameraTrailerText = txtTrailerText.Text;
                astro.globalSettings.AllSkyCameraTrailerSeconds = (int)nudTrailerSeconds.Value;
                Close();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
