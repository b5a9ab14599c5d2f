/*
 * Turns a chosen set of JPEG sky images into one video. The user picks files, a BackgroundWorker
 * checks each one and fills the grid, the user ticks which frames to keep, and ffmpeg renders the
 * kept frames with optional title and trailer frames. The worker posts every grid, text and
 * progress change back through BeginInvoke, and its completion handler runs on the UI thread to
 * hide the progress panel and handle a cancel or an error. The array gImageFileList ties the steps
 * together: the worker builds it, the grid binds to it, the frame-by-frame review may replace it,
 * and CreateVideo reads its include flags. The first image that passes the check sets the target
 * frame size used for title and trailer frames, while frame rate, destination file and title text
 * come from astro.globalSettings.
 */
using astroSharedLibrary;
using EvroRio;
using AWB_Time_Lapse_Video.PL;
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows;
using System.Windows.Forms;
using Image = System.Drawing.Image;

namespace AWB_Time_Lapse_Video
{
    public partial class FrmAllSkyCameraReviewMain : Form
    {
        /// <summary>
        /// Wires the file-checking worker once, so every Browse reuses the same BackgroundWorker.
        /// Progress reporting and cancellation are switched on because the progress panel's Cancel
        /// button calls CancelAsync and the load loop polls CancellationPending.
        /// </summary>
        public FrmAllSkyCameraReviewMain()
        {
            InitializeComponent();

            gWorkerCheckAllImageFiles = new BackgroundWorker()
            {
                WorkerReportsProgress = true,
                WorkerSupportsCancellation = true
            };

            // DoWork runs LoadImageFiles on a thread-pool thread. ProgressChanged and
            // RunWorkerCompleted are raised back on the UI thread that started the worker, which
            // lets the completion handler set controls directly.
            gWorkerCheckAllImageFiles.DoWork += new DoWorkEventHandler(LoadImageFiles);
            gWorkerCheckAllImageFiles.ProgressChanged += new ProgressChangedEventHandler(Worker_loadImageFilesProgressChanged);
            gWorkerCheckAllImageFiles.RunWorkerCompleted += new RunWorkerCompletedEventHandler(Worker_loadImageFilesRunWorkerCompleted);
        }

        /// <summary>
        /// Only one load can run at a time: RunWorkerAsync on a busy worker throws
        /// InvalidOperationException, which the Browse handler's catch reports.
        /// </summary>
        private readonly BackgroundWorker gWorkerCheckAllImageFiles;

        /// <summary>
        /// Non-modal preview window. ShowFileImagePreviewWindow replaces it with a new instance
        /// each time it must be shown again.
        /// </summary>
        PL.FrmImagePreview frmImgPreview = new PL.FrmImagePreview();
        readonly BL.CreateVideo crtVideo = new BL.CreateVideo();
        /// <summary>
        /// One ImageFile per selected file, in selection order, whether valid or not. It is null
        /// until the first load and again after a cancelled load, and the Create and Preview
        /// buttons test for that.
        /// </summary>
        ImageFile[] gImageFileList;
        /// <summary>
        /// The image currently shown in the preview window. It is owned here and disposed before
        /// the next one is loaded.
        /// </summary>
        Image gImgPreview;
        /// <summary>
        /// Pixel size of the first image that passed the check. It sizes the title and trailer
        /// bitmaps and is handed to the title dialog. Both values are zero until a load finds a
        /// valid file.
        /// </summary>
        int gFrameImageWidthTarget;
        int gFrameImageHeightTarget;


        #region "Form Events"

        private void FrmMain_Load(object sender, EventArgs e)
        {
            try
            {
                InitDatagrid();

                txtVideoDestinationFolder.Text = "No file specified";

                // TrackBar throws if the stored rate is outside its 1 to 50 range, and the catch
                // below reports that. The text is also set directly because ValueChanged does not
                // fire when the stored rate equals the slider's current value of 10.
                trackBarFps.Value = astro.globalSettings.AllSkyCameraFPS;
                txtFps.Text = astro.globalSettings.AllSkyCameraFPS.ToString(System.Globalization.CultureInfo.InvariantCulture);

                txtProgressBar.BorderStyle = BorderStyle.None;

                // Show the file image preview window if required
                if (astro.globalSettings.AllSkyCameraShowImagePreviewWindow && !CheckOpened("FrmImagePreview"))
                {
                    ShowFileImagePreviewWindow();
                }

                // Close the preview window if opened but the setting says no
                if (astro.globalSettings.AllSkyCameraShowImagePreviewWindow == false && CheckOpened("FrmImagePreview"))
                {
                    frmImgPreview.Close();
                }
            }
            catch (Exception ex)
            {
                // Every handler reports exceptions through AwbMsg.MsgFatal with its own method
                // name, so the exception is not rethrown to the event caller.
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void FrmMain_FormClosed(object sender, FormClosedEventArgs e)
        {
            try
            {
                // Show the all sky software logo in the MDI as no image in preview
                My.MyProject.Forms.frmMDI.RestablishMDILogo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        #endregion

        /// <summary>
        /// Sets the grid's look and behaviour once at load. Columns are not defined here: they are
        /// generated from the ImageFile properties when LoadImageFiles binds the array, which is
        /// why any existing columns are cleared first.
        /// </summary>
        private void InitDatagrid()
        {
            try
            {
                dgvImageFiles.ReadOnly = true;
                dgvImageFiles.AutoGenerateColumns = true;
                dgvImageFiles.AllowUserToAddRows = false;
                dgvImageFiles.AllowUserToDeleteRows = false;
                dgvImageFiles.AllowUserToOrderColumns = true; // Columns can be re-ordered
                dgvImageFiles.AllowUserToResizeColumns = true; // Columns can be resized
                dgvImageFiles.AllowUserToResizeRows = false; // Rows cannot be resized
                dgvImageFiles.SelectionMode = DataGridViewSelectionMode.FullRowSelect; // Select entire rows
                dgvImageFiles.RowHeadersVisible = false;
                dgvImageFiles.BorderStyle = BorderStyle.Fixed3D;
                dgvImageFiles.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised;
                dgvImageFiles.AlternatingRowsDefaultCellStyle.BackColor = Color.Aquamarine;
                dgvImageFiles.ScrollBars = ScrollBars.Both;

                // Clear any existing rows and columns
                dgvImageFiles.Rows.Clear();
                dgvImageFiles.Columns.Clear();

                // Set the font of the whole control to a smaller size
                System.Drawing.Font smaller = new(dgvImageFiles.DefaultCellStyle.Font.FontFamily, 8, System.Drawing.FontStyle.Regular);
                // One font object is shared by the three styles, so cell, row-header and row text
                // all use 8 point in the grid's own font family.
                dgvImageFiles.DefaultCellStyle.Font = smaller;
                dgvImageFiles.RowHeadersDefaultCellStyle.Font = smaller;
                dgvImageFiles.RowsDefaultCellStyle.Font = smaller;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Starts a load. The dialog's selection sets the progress range and is passed to the
        /// worker, which rebuilds gImageFileList from scratch. If the dialog is cancelled, the
        /// previous list and grid contents are left as they were.
        /// </summary>
        private void BtnBrowseImageFiles_Click(object sender, EventArgs e)
        {
            try
            {
                txtOriginalFrameWidthHeight.Text = "";

                // File names match case by case on Linux: both spellings of the extension are listed.
                openImageFileDialog.Filter = "Images (*.JPG)|*.JPG;*.jpg";
                openImageFileDialog.Multiselect = true;
                openImageFileDialog.Title = "Select Images";
                
                if (openImageFileDialog.ShowDialog() == DialogResult.OK)
                {
                    txtSourceFolder.Clear();

                    // Show the selected path in the text box but not the name of the file
                    txtSourceFolder.Text = Path.GetDirectoryName(openImageFileDialog.FileNames[0]);

                    // Show progress status
                    panelProgress.Visible = true;
                    txtFileSummary.Text = "Processing files...";

                    // Init progress bar to file count
                    progressBar.Maximum = openImageFileDialog.FileNames.Length;
                    progressBar.Value = 0;

                    // The worker expects the file names as element 0 and the frame-size text as
                    // element 1, in this order, matching its casts. The text box was just cleared,
                    // so element 1 is an empty string.
                    List<object> imageObjects = [openImageFileDialog.FileNames, txtOriginalFrameWidthHeight.Text];

                    // Load the images in the directory into a list for the datagrid
                    gWorkerCheckAllImageFiles.RunWorkerAsync(imageObjects);
                }
                else
                {
                    txtFileSummary.Text = "No files selected";
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Builds an ordered list of frame paths (title copies, ticked images, trailer copies),
        /// copies them into a temp folder under sequential names, and runs ffmpeg over that folder.
        /// All of this runs on the UI thread, which stays blocked until encoding ends. On a
        /// non-zero exit it returns false with pErr set to ffmpeg's error output; after an
        /// exception it reports the error itself and returns false with pErr empty.
        /// </summary>
        private bool CreateVideo(string pSourceFolder, ref string pErr)
        {
            try
            {
                pErr = "";

                // Create a list to hold the image filenames
                List<string> imageSet = [];

                string lFullPathToOptionalTitleFramePreview = "";
                string lFullPathToOptionalTrailerFramePreview = "";

                // If including a title/header, then for each second of show, create the specific images and add their
                // file paths to the list
                if (vbIncludeTitle.Checked)
                {
                    // The title frame is drawn once at the first valid image's pixel size and
                    // saved to one file. The list then repeats that single path.
                    Bitmap titleImage = new(gFrameImageWidthTarget, gFrameImageHeightTarget);
                    Graphics graphics = Graphics.FromImage(titleImage);

                    // Draw a coloured background of the same size as the frame
                    using (SolidBrush brush = new(astro.globalSettings.AllSkyCameraTitleBackColour))
                    {
                        graphics.FillRectangle(brush, 0, 0, gFrameImageWidthTarget, gFrameImageHeightTarget);
                    }

                    // Specify font colour
                    SolidBrush fontBrush = new(astro.globalSettings.AllSkyCameraTitleFontColour);

                    // Text is drawn from the top-left margins given in the settings, over the
                    // filled background, with no wrapping set.
                    graphics.DrawString(astro.globalSettings.AllSkyCameraTitleText, astro.globalSettings.AllSkyCameraTitleFont, fontBrush, astro.globalSettings.AllSkyCameraTitleFrameLeftMargin, astro.globalSettings.AllSkyCameraTitleFrameTopMargin);
                    graphics.Save();

                    // Fixed temp name, so each run overwrites the previous title file.
                    lFullPathToOptionalTitleFramePreview = Path.Combine(Path.GetTempPath(), "AWBheader.jpg");

                    // Write the file
                    titleImage.Save(lFullPathToOptionalTitleFramePreview, System.Drawing.Imaging.ImageFormat.Jpeg);

                    // One list entry per output frame of title time. For example, 3 title seconds
                    // at 10 fps add 30 entries of the same path, which the copy loop turns into 30
                    // numbered files.
                    for (int i = 0; i < astro.globalSettings.AllSkyCameraTitleSeconds * trackBarFps.Value; i++)
                    {
                        imageSet.Add(lFullPathToOptionalTitleFramePreview);
                    }
                }

                // Add the folder as a filepath to the list. Linux lists a folder in no set order and
                // tells case apart, so the names are taken in name order whatever their case.
                Directory
                    .EnumerateFiles(pSourceFolder).Where(f => f.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase)).OrderBy(f => f, StringComparer.OrdinalIgnoreCase)
                    .ToList()
                    .ForEach(file => {

                        // Cycle through the image array, and confirm the images has been marked by the user as "to be included"
                        foreach (ImageFile lImg in gImageFileList)
                        {
                            // A folder file enters the video only if its full path exactly equals,
                            // by ordinal comparison, an entry whose IncludeFile is true. Files in
                            // the folder that were not selected, or were unticked, are skipped.
                            // Frame order follows the name sort above, not the order of selection.
                            if ((lImg.FilePathAndName == file) && (lImg.IncludeFile == true))
                            {
                                imageSet.Add(file);
                            }
                        }
                    });

                // If including a trailer, then for each second of show, create the specific images and add their
                // file paths to the list
                if (cbIncludeTrailer.Checked)
                {

                    // Same steps as the title frame but with the trailer settings. Trailer entries
                    // go after the last image.
                    Bitmap trailerImage = new(gFrameImageWidthTarget, gFrameImageHeightTarget);
                    Graphics graphics = Graphics.FromImage(trailerImage);

                    // Draw a coloured background of the same size as the frame
                    using (SolidBrush brush = new(astro.globalSettings.AllSkyCameraTrailerBackColour))
                    {
                        graphics.FillRectangle(brush, 0, 0, gFrameImageWidthTarget, gFrameImageHeightTarget);
                    }

                    // Specify trailer font colour
                    SolidBrush fontBrush = new(astro.globalSettings.AllSkyCameraTrailerFontColour);

                    graphics.DrawString(astro.globalSettings.AllSkyCameraTrailerText, astro.globalSettings.AllSkyCameraTrailerFont, fontBrush, astro.globalSettings.AllSkyCameraTrailerFrameLeftMargin, astro.globalSettings.AllSkyCameraTrailerFrameTopMargin);
                    graphics.Save();

                    lFullPathToOptionalTrailerFramePreview = Path.Combine(Path.GetTempPath(), "AWBTrailer.jpg");

                    // Write the file
                    trailerImage.Save(lFullPathToOptionalTrailerFramePreview, System.Drawing.Imaging.ImageFormat.Jpeg);

                    // For example, 2 trailer seconds at 25 fps add 50 entries of the trailer path.
                    for (int i = 0; i < astro.globalSettings.AllSkyCameraTrailerSeconds * trackBarFps.Value; i++)
                    {
                        imageSet.Add(lFullPathToOptionalTrailerFramePreview);
                    }
                }


                // Video destination file
                string lVideoFile = astro.globalSettings.AllSkyCameraDestinationVideoFile;

                // Shown and repainted now because the UI thread is blocked until ffmpeg ends, so
                // no normal repaint would happen in between.
                btnCancelVideoCreation.Visible = true;
                Refresh();

                // Calculate frame rate
                int frameRate = trackBarFps.Value;

                // ffmpeg cannot process a list of images from different source files
                // and therefore first copy them to a temp folder and then pass that in to ffmpeg

                // Create temporary directory
                string tempDir = Path.Combine(Path.GetTempPath(), "AWBAllSkyJpegsTemp");
                // CreateDirectory does nothing if the folder already exists.
                Directory.CreateDirectory(tempDir);

                int i2 = 1;
                // Each list entry, including every repeated title or trailer path, becomes its own
                // file. Its six-digit number rises by one per entry, because ffmpeg's img%06d
                // input pattern reads an unbroken numbered sequence.
                foreach (string src in imageSet)
                {
                    string dest = Path.Combine(tempDir, $"img{i2+1:D6}.jpg"); // Example naming: img000001.jpg
                    i2++;

                    // Overwrite avoids a failure if the folder still holds files from a run that
                    // did not reach its cleanup.
                    File.Copy(src, dest, overwrite: true);
                }
                
                // Delete the destination file first so that ffmpeg does not query overwriting it
                File.Delete(lVideoFile);

                // Build the ffmpeg command
                string args = $"-framerate {frameRate.ToString(System.Globalization.CultureInfo.InvariantCulture)} -i \"{Path.Combine(tempDir, "img%06d.jpg")}\" -c:v libx264 -pix_fmt yuv420p -crf 18 -vf \"scale=1920:1080:force_original_aspect_ratio=decrease,pad=1920:1080:(ow-iw)/2:(oh-ih)/2,fps=30\" \"{lVideoFile}\"";

                // Create and start process
                using var lProcess = Process.Start(new ProcessStartInfo
                {
                    FileName = "ffmpeg.exe",
                    Arguments = args,
                    UseShellExecute = false,
                    RedirectStandardError = true,
                    CreateNoWindow = true
                });

                // The command started above reads the numbered frames at frameRate per second. It
                // scales each frame to fit inside 1920x1080 keeping its aspect ratio, pads it
                // centred to that size, and writes H.264 at 30 fps; for example, a 1280x960 frame
                // scales by min(1.5, 1.125) to 1440x1080 and gets 240-pixel side bars. Standard
                // error is read to the end before waiting so that ffmpeg cannot stall on a full
                // pipe.
                string lError = lProcess.StandardError.ReadToEnd();
                lProcess.WaitForExit();
                // The temp frames are removed before the exit code is checked, so they go on
                // failure too. The recursive delete also removes the folder itself.
                Directory.Delete(tempDir, true);
                btnCancelVideoCreation.Visible = false;

                // Delete temporary files if created
                if (vbIncludeTitle.Checked)
                {
                    // The UI thread is blocked during encoding, so the checkbox still has the
                    // value that created the title file.
                    File.Delete(lFullPathToOptionalTitleFramePreview);
                }
                if (cbIncludeTrailer.Checked)
                {
                    File.Delete(lFullPathToOptionalTrailerFramePreview);
                }

                btnCancelVideoCreation.Visible = false;

                // Check result
                if (lProcess.ExitCode != 0)
                {
                    // ffmpeg writes its log and errors to standard error, so the whole captured
                    // log becomes the message.
                    pErr = $"Video creation failed: {lError}";
                    return false;
                }

                return true;
            }
            catch (Exception ex)
            {
                btnCancelVideoCreation.Visible = false;
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                return false;
            }

        }

        private void BtnCreateVideo_Click(object sender, EventArgs e)
        {
            try
            {
                // Checks, in order, that a load has run, that at least one file is ticked and that
                // a destination is set, and only then renders.
                if (gImageFileList == null)
                {
                    AwbMsg.MsgOK("No image files have been selected; use the Browse button.", "");
                    return;
                }

                // Check that there are files to include in the video
                bool lNoIncludedFilesFound = true;
                foreach (ImageFile lFile in gImageFileList)
                {
                    if (lFile.IncludeFile == true)
                    {
                        lNoIncludedFilesFound = false;
                        break;
                    }
                }

                if (lNoIncludedFilesFound == true)
                {
                    AwbMsg.MsgOK("No image files have been selected for inclusion in the video.", "");
                    return;
                }

                // Check destination video filename has been specified
                if (astro.globalSettings.AllSkyCameraDestinationVideoFile.Length == 0)
                {
                    AwbMsg.MsgOK("You must specify a video destination file.", "");
                    return;
                }

                // The wait cursor and summary text are set before the blocking CreateVideo call.
                // Refresh paints the text now, since the form does not repaint until the call
                // returns.
                Cursor.Current = Cursors.WaitCursor;

                txtVideoSummary.Text = "Video rendering in progress (this may take a while)...";
                Refresh();

                string lMsg = "";
                // The source is the folder of the first selected file, as shown in
                // txtSourceFolder. After an exception inside CreateVideo, lMsg is still empty, so
                // the summary box is cleared once the error has been shown.
                if (CreateVideo(txtSourceFolder.Text, ref lMsg))
                {
                    txtVideoSummary.Text = "Video successfully created: " + astro.globalSettings.AllSkyCameraDestinationVideoFile;
                }
                else
                {
                    txtVideoSummary.Text = lMsg;
                }

                Cursor.Current = Cursors.Default;
            }
            catch (Exception ex)
            {
                Cursor.Current = Cursors.Default;
                panelProgress.Visible = false;
                progressBar.Value = 0;

                txtVideoSummary.Text = "Video rendering failed: " + ex.Message;

                AwbMsg.MsgFatal("Video rendering failed: " + ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// The grid is read-only, so ticking the Include column is done here by writing the cell
        /// value directly. A row counts as invalid when its creation text is empty or its width or
        /// height reads 0, as in the rows LoadImageFiles makes for failed files. Such a row may be
        /// unticked but not ticked again.
        /// </summary>
        private void DgvImageFiles_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            // Click to invert content in a data cell
            if (e.ColumnIndex == 0)
            {
                if (Convert.ToString(dgvImageFiles.Rows[e.RowIndex].Cells[3].EditedFormattedValue, System.Globalization.CultureInfo.InvariantCulture).Length == 0 || Convert.ToString(dgvImageFiles.Rows[e.RowIndex].Cells[4].EditedFormattedValue, System.Globalization.CultureInfo.InvariantCulture) == "0" || Convert.ToString(dgvImageFiles.Rows[e.RowIndex].Cells[5].EditedFormattedValue, System.Globalization.CultureInfo.InvariantCulture) == "0")
                {
                    if (!Convert.ToBoolean(dgvImageFiles.Rows[e.RowIndex].Cells[0].EditedFormattedValue, System.Globalization.CultureInfo.InvariantCulture))
                    {
                        AwbMsg.MsgOK("The image in this file is invalid and therefore cannot be included in the final video.", "");
                        return;
                    }
                }
                // EditedFormattedValue gives the tick state as currently shown, and that state is
                // inverted below.
                bool lDefaultState = Convert.ToBoolean(dgvImageFiles.Rows[e.RowIndex].Cells[0].EditedFormattedValue, System.Globalization.CultureInfo.InvariantCulture);
                if (lDefaultState)
                {
                    dgvImageFiles.Rows[e.RowIndex].Cells[0].Value = false;
                }
                else
                {
                    dgvImageFiles.Rows[e.RowIndex].Cells[0].Value = true;
                }
            }
        }

        /// <summary>
        /// A new dialog is made each time, so its FileName is empty when the user cancels.
        /// Cancelling therefore clears the destination setting rather than keeping the old one.
        /// </summary>
        private void BtnBroseVideoDestination_Click(object sender, EventArgs e)
        {
            try
            {
                // Show dialog for user to enter a path and filename
                SaveFileDialog browse = new SaveFileDialog
                {
                    Filter = "Video|*.mp4",
                    Title = "Save video file"
                };
                browse.ShowDialog();

                // Get the selected path and file name
                if (browse.FileName.Length > 0)
                {
                    txtVideoDestinationFolder.Text = browse.FileName;
                    // Stored in the global settings, which CreateVideo and the Play button read
                    // instead of the text box.
                    astro.globalSettings.AllSkyCameraDestinationVideoFile = txtVideoDestinationFolder.Text;
                }
                else
                {
                    txtVideoDestinationFolder.Text = "No file specified";
                    astro.globalSettings.AllSkyCameraDestinationVideoFile = "";
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void TxtVideoDestinationFolder_TextChanged(object sender, EventArgs e)
        {

        }

        private void TrackBarFps_Scroll(object sender, EventArgs e)
        {

        }

        private void TrackBarFps_ValueChanged(object sender, EventArgs e)
        {
            try
            {
                // Keeps the read-only fps box in step with the slider, whether it is moved by the
                // user or set in code.
                txtFps.Text = trackBarFps.Value.ToString(System.Globalization.CultureInfo.InvariantCulture);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void OptionsToolStripMenuItem_Click(object sender, EventArgs e)
        {

        }

        private void MenuItemPreferences_Click(object sender, EventArgs e)
        {

        }

        private void MenuItemHelpAbout_Click(object sender, EventArgs e)
        {

        }

        private void MenuShowFileImagePreviewWindow_Click(object sender, EventArgs e)
        {
            try
            {
                ShowFileImagePreviewWindow();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Opens the preview only when no form named FrmImagePreview is open. It creates a new
        /// instance because Close disposes a non-modal form and a disposed form cannot be shown
        /// again. The new window becomes a child of this form's MDI parent.
        /// </summary>
        private void ShowFileImagePreviewWindow()
        {
            try
            {
                if (!CheckOpened("FrmImagePreview"))
                {
                    frmImgPreview = new PL.FrmImagePreview();
                    frmImgPreview.MdiParent = this.MdiParent;
                    frmImgPreview.Show();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }

        }

        /// <summary>
        /// Determine if the form with the specified name is open
        /// </summary>
        /// <param name="name"></param>
        /// <returns></returns>
        /// <remarks></remarks>
        private bool CheckOpened(string name)
        {
            try
            {
                // Matches on the Name property of every open form in the application, not on a
                // particular instance, so any open form with that name counts.
                foreach (Form form in Application.OpenForms)
                {
                    if (form.Name == name)
                        return true;
                }
                return false;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }

        private void DgvImageFiles_RowEnter(object sender, DataGridViewCellEventArgs e)
        {
            try
            {
                // Acts only while the preview window is open. Cell 1 holds the full path,
                // whichever of the path or name columns is visible.
                if (CheckOpened("FrmImagePreview"))
                {
                    // Display the associated image in the preview window. Use the full file path and name, not the one displayed
                    string lFileName = dgvImageFiles.Rows[e.RowIndex].Cells[1].Value.ToString() ?? "";
                    // The previous image is disposed before the next is loaded because
                    // Image.FromFile keeps its file open until disposal. This way only one preview
                    // image is held at a time.
                    if (lFileName.Length > 0)
                    {
                        // Dispose any existing image
                        gImgPreview?.Dispose();

                        frmImgPreview.Text = "Image Preview - " + lFileName;
                        
                        try
                        { 
                            // Display the new one                        
                            gImgPreview = Image.FromFile(lFileName);
                            frmImgPreview.DisplayImage(gImgPreview);
                        }
                        catch (Exception)
                        {
                            // A file that cannot be decoded only changes the window title and
                            // clears the picture; the grid row is left unchanged.
                            frmImgPreview.Text = "Image Preview - " + lFileName + " INVALID IMAGE FORMAT";
                            // The window still held the image disposed above; painting it would fail.
                            frmImgPreview.DisplayImage(null);
                            return;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Checks that the setting is non-empty and the file exists before opening the modal
        /// player. The name is read back afterwards, so any change the player makes to it is kept.
        /// </summary>
        private void BtnPlayBackVideo_Click(object sender, EventArgs e)
        {
            try
            {
                if (astro.globalSettings.AllSkyCameraDestinationVideoFile.Length == 0)
                {
                    AwbMsg.MsgOK("You have not specified a file", "");
                    return;
                }

                // Check the file exists
                if (File.Exists(astro.globalSettings.AllSkyCameraDestinationVideoFile) == false)
                {
                    AwbMsg.MsgOK("The specified file " + astro.globalSettings.AllSkyCameraDestinationVideoFile + " does not exist", "");
                    return;
                }

                // Display the video
                using (PL.FrmPlayVideo lVideo = new())
                {
                    lVideo.mVideoFilename = astro.globalSettings.AllSkyCameraDestinationVideoFile;
                    lVideo.ShowDialog();
                    astro.globalSettings.AllSkyCameraDestinationVideoFile = lVideo.mVideoFilename;
                }

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void VbIncludeTitle_CheckedChanged(object sender, EventArgs e)
        {
            try
            {
                // Only warns and leaves the box ticked. A title with empty text still yields
                // frames filled with the background colour.
                if (vbIncludeTitle.Checked && astro.globalSettings.AllSkyCameraTitleText.Length == 0)
                {
                    AwbMsg.MsgOK("No title text has been defined, use menu option Title and trailer to define.", "");
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void CbIncludeTrailer_CheckedChanged(object sender, EventArgs e)
        {
            try
            {
                if (cbIncludeTrailer.Checked && astro.globalSettings.AllSkyCameraTrailerText.Length == 0)
                {
                    AwbMsg.MsgOK("No trailer text has been defined, use menu option Title and trailer to define.", "");
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnCancelProgress_Click(object sender, EventArgs e)
        {
            // Only requests cancellation. The worker sees it at the top of its next file, so the
            // file being checked finishes first, and RunWorkerCompleted then reports Cancelled.
            gWorkerCheckAllImageFiles.CancelAsync();
        }

        /// <summary>
        /// Runs on the worker thread, so every control change is posted with BeginInvoke. By
        /// contrast, gImageFileList and the target size fields are written directly and read later
        /// on the UI thread.
        /// </summary>
        private void LoadImageFiles(object sender, DoWorkEventArgs e)
        {
            BackgroundWorker worker = sender as BackgroundWorker;
            // Raises ProgressChanged once. That handler is empty; the bar is driven through
            // BeginInvoke in the loop instead.
            worker.ReportProgress(1);

            // Read once, so a change made in Setup during the load does not affect this run.
            bool lskipValidityCheck = astro.globalSettings.AllSkyCameraSkipImageValidityCheckOnLoad;

            // Retrieve the passed arguments
            List<object> passedArgs = e.Argument as List<object>;
            // The casts follow the order in which the Browse handler built the list. A mismatch
            // would throw on the worker and arrive in the completion handler as e.Error.
            string[] InputImageFilesList = (string[])passedArgs[0];
            string lOriginalWidthHeight = (string)passedArgs[1];

            // Populate datagrid and collect data for summary statistics
            int FrameImageWidthFirstImage = 0;
            int FrameImageHeightFirstImage = 0;
            string FrameImageFileExtensionFirstImage = "";
            System.Drawing.Imaging.PixelFormat FrameImagePixelFormatFirstImage = new System.Drawing.Imaging.PixelFormat();
            int i = 0;
            int numInvalidFiles = 0;
            // Start values chosen so the first passing file sets both the minimum and the maximum.
            // Only files that pass the check count toward these sizes.
            long lMinFileSize = long.MaxValue;
            long lMaxFileSize = 0;
            // Note the images are always going to be the same size, but just checking here in any event
            bool lAllFilesHaveSameWidthAndHeight = true;

            // Clear the file list
            gImageFileList = new ImageFile[InputImageFilesList.Length];

            // i advances in both branches, so slot i always holds the i-th selected file and the
            // array ends full, whether each file is valid or not.
            foreach (string fileName in InputImageFilesList)
            {
                if (worker.CancellationPending)
                {
                    // A cancelled run leaves gImageFileList with empty trailing slots, and the
                    // completion handler then sets it to null.
                    e.Cancel = true;
                    return;
                }

                // Declare file info
                string lComment = "";
                long lFileSize = 0;
                DateTime creationTime = DateTime.Now;
                int FrameImageWidth = 0;
                int FrameImageHeight = 0;
                string FrameImageFileExtension = "";
                System.Drawing.Imaging.PixelFormat FrameImagePixelFormat = new System.Drawing.Imaging.PixelFormat();

                progressBar.BeginInvoke(() =>
                {
                    progressBar.Value = i;
                });

                // Check each image file is a supported format
                txtProgressBar.BeginInvoke(() =>
                {
                    txtProgressBar.Text = "Checking file " + i.ToString(System.Globalization.CultureInfo.InvariantCulture) + " of " + gImageFileList.Length.ToString(System.Globalization.CultureInfo.InvariantCulture);
                });

                // Files are fully checked, even when checks are skipped, until one passes. Its size,
                // extension and pixel format are then copied to every later file.
                if (crtVideo.CheckImageFileIsValid(fileName, FrameImageWidthFirstImage != 0 && lskipValidityCheck, ref lComment, ref creationTime, ref lFileSize, ref FrameImageHeight, ref FrameImageWidth, ref FrameImageFileExtension, ref FrameImagePixelFormat))
                {
                    // Determine largest and smallest images
                    if (lFileSize < lMinFileSize)
                    {
                        lMinFileSize = lFileSize;
                    }
                    if (lFileSize > lMaxFileSize)
                    {
                        lMaxFileSize = lFileSize;
                    }

                    // Store the first resolution details
                    if (FrameImageWidthFirstImage == 0)
                    {
                        // These values and the video target size are taken from the first file
                        // in the list that passes the check.
                        FrameImageHeightFirstImage = FrameImageHeight;
                        FrameImageWidthFirstImage = FrameImageWidth;
                        FrameImageFileExtensionFirstImage = FrameImageFileExtension;
                        FrameImagePixelFormatFirstImage = FrameImagePixelFormat;

                        // *** Special case - store the frame width and heights as the target size for the video
                        gFrameImageWidthTarget = FrameImageWidth;
                        gFrameImageHeightTarget = FrameImageHeight;

                        // Filled from the first passing file only; later files never change it.
                        txtOriginalFrameWidthHeight.BeginInvoke(() =>
                        {
                            txtOriginalFrameWidthHeight.Text = FrameImageWidthFirstImage.ToString(System.Globalization.CultureInfo.InvariantCulture) + " x " + FrameImageHeightFirstImage.ToString(System.Globalization.CultureInfo.InvariantCulture);
                        });
                    }

                    // Assume all file meta data is the same as the first image
                    if (i != 0 && lskipValidityCheck)
                    {
                        // With checks skipped, later files take the first passing file's metadata.
                        // If earlier files failed, the first passing file also enters here and
                        // copies its own values back; for example, files 0 and 1 fail and file 2
                        // passes with i equal to 2.
                        FrameImageHeight = FrameImageHeightFirstImage;
                        FrameImageWidth = FrameImageWidthFirstImage;
                        FrameImageFileExtension = FrameImageFileExtensionFirstImage;
                        FrameImagePixelFormat = FrameImagePixelFormatFirstImage;
                    }

                    // Determine whether the other images are the same resolution
                    if (i != 0 && lskipValidityCheck == false)
                    {
                        // Sizes are compared only under full checks. With checks skipped, the flag
                        // stays true and the summary reports a single size.
                        if (FrameImageHeightFirstImage != FrameImageHeight || FrameImageWidthFirstImage != FrameImageWidth)
                        {
                            lAllFilesHaveSameWidthAndHeight = false;
                        }
                    }

                    // The creation text joins the short date and the long time in the current
                    // culture. Note that ImageFile takes height before width in its arguments.
                    gImageFileList[i++] = new ImageFile(true, fileName, FrameImageHeight, FrameImageWidth, creationTime.ToShortDateString() + " " + creationTime.ToLongTimeString(), lFileSize, lComment);

                }

                else
                {
                    // Add element with default values; means every image even if invalid is displayed
                    numInvalidFiles++;
                    // Failed files get an empty creation text and whatever size the check left.
                    // The grid's click handler later uses this to tell them apart.
                    gImageFileList[i++] = new ImageFile(false, fileName, FrameImageHeight, FrameImageWidth, "", lFileSize, lComment);
                }

            }

            // Set the data source for the DataGridView
            dgvImageFiles.BeginInvoke(() =>
            {
                // Messages posted by BeginInvoke run in the order sent. The binding here, which
                // generates the columns, therefore runs before the column edits below index into
                // them.
                dgvImageFiles.DataSource = gImageFileList;
            });

            // Rename the column headers
            // Where the path is showing still use file; when the path is in the second row change
            // to show the path. Note the order of column indices altered by user is retained
            if (astro.globalSettings.AllSkyCameraShowFilePathInGridView == true)
            {
                // Column 1 holds the full path and column 2 the file name. Exactly one of them is
                // shown, and both are headed File below.
                dgvImageFiles.BeginInvoke(() =>
                {
                    dgvImageFiles.Columns[1].Visible = true; // Show Path
                });
                dgvImageFiles.BeginInvoke(() =>
                {
                    dgvImageFiles.Columns[2].Visible = false; // Hide File
                });
            }
            else
            {
                dgvImageFiles.BeginInvoke(() =>
                {
                    dgvImageFiles.Columns[1].Visible = false; // Hide Path
                });
                dgvImageFiles.BeginInvoke(() =>
                {
                    dgvImageFiles.Columns[2].Visible = true; // Show File
                });
            }

            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[0].HeaderText = "Include?";
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[1].HeaderText = "File";
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[2].HeaderText = "File";
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[3].HeaderText = "Creation";
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[4].HeaderText = "Width";
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[5].HeaderText = "Height";
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[6].HeaderText = "Size";
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                // N0 shows byte counts with group separators and no decimals; for example, 2345678
                // becomes 2,345,678 in an English culture.
                dgvImageFiles.Columns[6].DefaultCellStyle.Format = "N0";
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[7].HeaderText = "Comments";
            });

            dgvImageFiles.BeginInvoke(() =>
            {
                // Every column is set to Fill, so all columns share the grid's width.
                dgvImageFiles.Columns[0].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[1].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[2].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[3].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[4].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[5].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[6].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            });
            dgvImageFiles.BeginInvoke(() =>
            {
                dgvImageFiles.Columns[7].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            });


            // Populate text box summary
            string lMsg = "";

            // Print warning of validity check omitted
            if (astro.globalSettings.AllSkyCameraSkipImageValidityCheckOnLoad)
            {
                lMsg = "WARNING: Image file validation skipped (via Setup menu option). Any invalid image file may cause a runtime error when read." + Environment.NewLine;
            }

            // Add common info
            lMsg = lMsg + "Image files selected: " + gImageFileList.Length.ToString(System.Globalization.CultureInfo.InvariantCulture) + "  (" + numInvalidFiles.ToString(System.Globalization.CultureInfo.InvariantCulture) + " invalid files excluded)" + Environment.NewLine + "Min file size: " +  lMinFileSize.ToString("N0", System.Globalization.CultureInfo.InvariantCulture) + Environment.NewLine +  "Max file size: " +  lMaxFileSize.ToString("N0", System.Globalization.CultureInfo.InvariantCulture) + Environment.NewLine;

            // Specifc message about image size
            if (lAllFilesHaveSameWidthAndHeight)
            {
                // One size is printed when all files matched, marked as not validated if checks
                // were skipped. Otherwise the first passing file's size is given with a note that
                // others vary.
                lMsg = lMsg + "Image w x h: " + FrameImageWidthFirstImage.ToString(System.Globalization.CultureInfo.InvariantCulture) + " x " + FrameImageHeightFirstImage.ToString(System.Globalization.CultureInfo.InvariantCulture);
                if (astro.globalSettings.AllSkyCameraSkipImageValidityCheckOnLoad)
                {
                    lMsg += " (not validated).";
                }
            }
            else
            {
                lMsg = lMsg + "First image w x h: " + FrameImageWidthFirstImage.ToString(System.Globalization.CultureInfo.InvariantCulture) + " x " + FrameImageHeightFirstImage.ToString(System.Globalization.CultureInfo.InvariantCulture) + " but others vary";
            }

            // Posted like the grid edits, so the summary appears after the changes queued above.
            txtFileSummary.BeginInvoke(() =>
            {
                txtFileSummary.Text = lMsg;
            });

            if (lAllFilesHaveSameWidthAndHeight == false)
            {
                // Shown only when full checks found a file whose size differs from the first
                // passing file.
                AwbMsg.MsgOK("The selected images vary in their width and height." + Environment.NewLine + Environment.NewLine + "Select a video output frame size from the drop list so as to resize the images, otherwise video production will fail as all video frames must be the same size.", "");
            }
        }

        private void Worker_loadImageFilesProgressChanged(object sender, ProgressChangedEventArgs e)
        {

        }

        private void Worker_loadImageFilesRunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            // Runs on the UI thread after LoadImageFiles returns or throws, so controls are set
            // directly here.
            panelProgress.Visible = false;

            if (e.Cancelled)
            {
                // Cleared here on the UI thread, after the progress texts the worker queued, which
                // read the list's length.
                gImageFileList = null;
                txtFileSummary.Text = "File checking was cancelled.";
                progressBar.Value = 0;

                AwbMsg.MsgOK("File checking was cancelled", "");
            }
            else if (e.Error != null)
            {
                // An exception thrown inside LoadImageFiles arrives here as e.Error.
                // gImageFileList keeps whatever the worker had filled so far.
                string lMsg = "Video creation failed: " + e.Error.Message;
                AwbMsg.MsgOK(lMsg, "");

                txtFileSummary.Text = lMsg;
            }
        }

        /// <summary>
        /// Hands the list to a modal review form and rebinds whatever list it returns. Include
        /// flags changed there thus reach both the grid and CreateVideo.
        /// </summary>
        private void BtnFramePreview_Click(object sender, EventArgs e)
        {
            try
            {

                if (gImageFileList == null)
                {
                    AwbMsg.MsgOK("No images to preview - select some image files via the Browse button. ", "");
                    return;
                }

                using(FrmFrameByFramePreview lFrm= new())
                {
                    lFrm.imageFileList = gImageFileList;
                    lFrm.WindowState = FormWindowState.Normal;

                    // The review window opens at the width and height stored in the settings.
                    lFrm.Width = astro.globalSettings.AllSkyCameraFrameByFramePreviewWindowWidth;
                    lFrm.Height = astro.globalSettings.AllSkyCameraFrameByFramePreviewWindowHeight;
                    
                    lFrm.ShowDialog();

                    gImageFileList = lFrm.imageFileList;
                    dgvImageFiles.DataSource = gImageFileList;                    
                    dgvImageFiles.Refresh();

                }

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void MenuItemTitlesTrailers_Click(object sender, EventArgs e)
        {
            try
            {
                using (FrmTitleTrailer lFrm = new())
                {
                    // Passes the current target frame size so the title dialog works at the size
                    // at which the title frames will be drawn. Before any load this is 0 x 0.
                    lFrm.mFrameImageWidthTarget = gFrameImageWidthTarget;
                    lFrm.mFrameImageHeightTarget = gFrameImageHeightTarget;
                    lFrm.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void MenuItemHelpWebSite_Click(object sender, EventArgs e)
        {
            try
            {
                using (Process lProcess = new())
                {
                    // UseShellExecute lets the system open the address with its default handler.
                    ProcessStartInfo lInfo = new("www.skyvideo-help.example")
                    {
                        UseShellExecute = true,
                        Verb = "open"
                    };
                    lProcess.StartInfo = lInfo;
                    lProcess.Start();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void MenuItemHelpHelp_Click(object sender, EventArgs e)
        {
            try
            {
                using (Process lProcess = new())
                {
                    // Display help file - need to add to output folder during publish, not just copy
                    ProcessStartInfo lInfo = new("AWBTimeLapseVideoHelp.pdf")
                    {
                        UseShellExecute = true,
                        Verb = "open"
                    };
                    lProcess.StartInfo = lInfo;
                    lProcess.Start();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void trackBarBitRateMbps_Scroll(object sender, EventArgs e)
        {            

        }

        private void MenuItemSetup_Click(object sender, EventArgs e)
        {
            try
            {
                using(astro.frmPreferences lPreferences = new())
                {
                    // Opens the preferences dialog on the tab index that astro.globalConsts
                    // defines for this tool.
                    lPreferences.tabPreferences.SelectedIndex = astro.globalConsts.gAllSkyCameraImageReviewTabIndex;
                    lPreferences.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
