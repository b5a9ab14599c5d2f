/*
 * Shows the chosen video file and plays it in an external ffplay process, one player at a time per
 * form. Each play first stops any player this form started. Closing the form kills a running
 * player and copies the edited file name back into mVideoFilename, whichever button closed it.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;

namespace AWB_Time_Lapse_Video.PL
{
    /// <summary>
    /// Plays the video file mVideoFilename in the player ffplay (from the ffmpeg package), in a
    /// window of its own. The file name can be changed here; the caller reads mVideoFilename back.
    /// </summary>
    public partial class FrmPlayVideo : Form
    {
        public string mVideoFilename = "";
        private Process mPlayer;

        public FrmPlayVideo()
        {
            InitializeComponent();
        }

        private void FrmPlayVideo_Load(object sender, EventArgs e)
        {
            try
            {
                txtVideoFile.Text = mVideoFilename;
                PlayVideo();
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
                PlayVideo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void PlayVideo()
        {
            // Stopping first keeps at most one player per form, so pressing Play again restarts
            // the video instead of opening a second window.
            StopVideo();
            // A missing file is reported and nothing is started. With UseShellExecute off, ffplay
            // is started directly and has to be found on the search path; if it cannot start, the
            // exception goes to the calling handler's catch.
            if (!File.Exists(txtVideoFile.Text))
            {
                AwbMsg.MsgOK("The specified file " + txtVideoFile.Text + " does not exist", "");
                return;
            }
            // The player closes its window at the end of the video.
            mPlayer = Process.Start(new ProcessStartInfo
            {
                FileName = "ffplay",
                Arguments = $"-autoexit -loglevel error -window_title \"{Path.GetFileName(txtVideoFile.Text)}\" \"{txtVideoFile.Text}\"",
                UseShellExecute = false
            });
        }

        private void StopVideo()
        {
            // HasExited keeps Kill from running on a player that has already ended on its own. The
            // reference is then disposed and cleared, so a second call does nothing.
            if (mPlayer != null && !mPlayer.HasExited)
            {
                mPlayer.Kill();
            }
            mPlayer?.Dispose();
            mPlayer = null;
        }

        private void BtnClose_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void FrmPlayVideo_FormClosing(object sender, FormClosingEventArgs e)
        {
            try
            {
                // The name is read back before stopping, so the caller sees the last name typed
                // even when the form is closed with Close or Escape.
                mVideoFilename = txtVideoFile.Text;
                StopVideo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
