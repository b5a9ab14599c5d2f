/*
 * The caller hands over an array of images. Load sets the play interval and shows the first image.
 * Every move, whether from the buttons or the timer, goes through ShowFrame. ShowFrame clamps the
 * index, swaps the picture and syncs the check box. Ticking the box writes straight into the
 * caller's array element, so choices are seen by the caller after the form closes.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using astroSharedLibrary;
using EvroRio;

namespace AWB_Time_Lapse_Video
{
    /// <summary>
    /// Steps through the images of imageFileList one at a time, or plays them with the delay set
    /// in Preferences (AllSkyCameraframeByFramePreviewTime seconds), and sets each one's include
    /// flag. Images the review found invalid (no creation time or a zero size) cannot be included.
    /// </summary>
    public partial class FrmFrameByFramePreview : Form
    {
        /// <summary>
        /// Must be set before the form loads, because Load and ShowFrame read it.
        /// </summary>
        public ImageFile[] imageFileList;
        /// <summary>
        /// Index of the image on show. Only ShowFrame sets it.
        /// </summary>
        private int mFrame;

        public FrmFrameByFramePreview()
        {
            InitializeComponent();
        }

        private void FrmFrameByFramePreview_Load(object sender, EventArgs e)
        {
            try
            {
                // Converts seconds to milliseconds, at least 1 because a Timer rejects smaller
                // intervals. For example, 0.5 s gives 500 and 0 gives 1.
                tmrPlay.Interval = Math.Max(1, (int)(astro.globalSettings.AllSkyCameraframeByFramePreviewTime * 1000));
                ShowFrame(0);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void ShowFrame(int pFrame)
        {
            if (imageFileList.Length == 0)
            {
                return;
            }
            // Clamps the index. With 10 images, a request for -1 shows image 0 and a request for
            // 12 shows image 9, so Previous and Next stop at the ends.
            mFrame = Math.Max(0, Math.Min(pFrame, imageFileList.Length - 1));
            ImageFile lImg = imageFileList[mFrame];
            bool lValid = lImg.Creation.Length > 0 && lImg.Width != 0 && lImg.Height != 0;

            // The old image is disposed before the next file is opened, which releases the file
            // Image.FromFile holds. The picture is then cleared so a failed load leaves no
            // disposed image on show.
            picFrame.Image?.Dispose();
            picFrame.Image = null;
            lblFrame.Text = "Image " + (mFrame + 1).ToString(System.Globalization.CultureInfo.InvariantCulture) + " of " + imageFileList.Length.ToString(System.Globalization.CultureInfo.InvariantCulture) + ": " + lImg.FileName;
            try
            {
                picFrame.Image = Image.FromFile(lImg.FilePathAndName);
            }
            catch (Exception)
            {
                lblFrame.Text += " INVALID IMAGE FORMAT";
            }
            // mFrame is already updated when Checked is set. The CheckedChanged it raises
            // therefore writes back to the element being shown.
            chkInclude.Enabled = lValid;
            chkInclude.Checked = lImg.IncludeFile;
        }

        private void ChkInclude_CheckedChanged(object sender, EventArgs e)
        {
            imageFileList[mFrame].IncludeFile = chkInclude.Checked;
        }

        private void BtnFirst_Click(object sender, EventArgs e) => Step(0);

        private void BtnPrevious_Click(object sender, EventArgs e) => Step(mFrame - 1);

        private void BtnNext_Click(object sender, EventArgs e) => Step(mFrame + 1);

        private void BtnLast_Click(object sender, EventArgs e) => Step(imageFileList.Length - 1);

        private void Step(int pFrame)
        {
            try
            {
                ShowFrame(pFrame);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnPlay_Click(object sender, EventArgs e)
        {
            try
            {
                tmrPlay.Enabled = !tmrPlay.Enabled;
                btnPlay.Text = tmrPlay.Enabled ? "Stop" : "Play";
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void TmrPlay_Tick(object sender, EventArgs e)
        {
            try
            {
                // Plays once from the current image to the last.
                if (mFrame >= imageFileList.Length - 1)
                {
                    // Stops through the Play handler so the button text returns to "Play".
                    // Pressing Play at the last image stops again on the first tick without
                    // moving.
                    BtnPlay_Click(sender, e);
                    return;
                }
                ShowFrame(mFrame + 1);
            }
            catch (Exception ex)
            {
                // The timer is stopped first so ticks do not keep failing after a fault.
                tmrPlay.Enabled = false;
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void FrmFrameByFramePreview_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Stops playback and releases the last image's file when the form closes.
            tmrPlay.Enabled = false;
            picFrame.Image?.Dispose();
        }
    }
}
