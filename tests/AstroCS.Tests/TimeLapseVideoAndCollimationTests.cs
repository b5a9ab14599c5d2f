using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using AWB_Collimation_Aid;
using AWB_Time_Lapse_Video;
using AWB_Time_Lapse_Video.PL;
using Xunit;

namespace AstroCS.Tests
{
    /// <summary>
    /// Tools - All Sky Camera Images Review lists a folder of camera images, previews them and
    /// makes a time-lapse MP4 of them with ffmpeg (run for real here), which it then plays; Tools -
    /// Collimation Aid draws a reticle that the nudge buttons move.
    /// </summary>
    [Collection("The program")]
    public class TimeLapseVideoAndCollimationTests
    {
        private readonly TheProgram app;
        private readonly string folder = Path.Combine(Path.GetTempPath(), "AllSky." + Guid.NewGuid().ToString("N"));

        public TimeLapseVideoAndCollimationTests(TheProgram pApp)
        {
            app = pApp;
            Directory.CreateDirectory(folder);
        }

        private static T Field<T>(object pForm, string pName) =>
            (T)pForm.GetType().GetField(pName, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).GetValue(pForm);

        /// <summary>Twelve 32 x 24 JPEGs, each of its own colour, in a folder of their own.</summary>
        private string[] MakeImages(string pFolder)
        {
            Directory.CreateDirectory(pFolder);
            var files = new List<string>();
            for (int i = 1; i <= 12; i++)
            {
                string file = Path.Combine(pFolder, "sky" + i.ToString("00") + ".jpg");
                using (var bmp = new Bitmap(32, 24))
                using (Graphics g = Graphics.FromImage(bmp))
                {
                    g.Clear(Color.FromArgb(i * 20, 60, 255 - i * 20));
                    bmp.Save(file, ImageFormat.Jpeg);
                }
                files.Add(file);
            }
            return files.ToArray();
        }

        private FrmAllSkyCameraReviewMain Open()
        {
            FrmAllSkyCameraReviewMain screen = null;
            app.OnUI(() =>
            {
                app.ClickMenu("mnuToolsAllSkyCamera");
                screen = app.Main.MdiChildren.OfType<FrmAllSkyCameraReviewMain>().Single();
            });
            return screen;
        }

        /// <summary>Browse, choosing pFiles in the file chooser; waits for the check of each file.</summary>
        private List<string> Browse(FrmAllSkyCameraReviewMain pScreen, IEnumerable<string> pFiles)
        {
            ModalSteps chooser = null;
            var said = app.Answering(() =>
            {
                chooser = ModalSteps.ChooseFile(string.Join(" ", pFiles.Select(f => "\"" + f + "\"")));
                Field<Button>(pScreen, "btnBrowseImageFiles").PerformClick();
            });
            chooser.Done();
            string summary = "";
            DateTime until = DateTime.Now.AddSeconds(60);
            while (!summary.StartsWith("Image files selected", StringComparison.Ordinal) && DateTime.Now < until)
            {
                Thread.Sleep(200);
                said.AddRange(app.Answering(() => summary = Field<TextBox>(pScreen, "txtFileSummary").Text));
            }
            return said;
        }

        /// <summary>Sets the destination file through the screen's save chooser.</summary>
        private void Destination(FrmAllSkyCameraReviewMain pScreen, string pFile)
        {
            ModalSteps chooser = null;
            app.OnUI(() =>
            {
                chooser = ModalSteps.ChooseFile(pFile);
                Field<Button>(pScreen, "btnBroseVideoDestination").PerformClick();
            });
            chooser.Done();
        }

        /// <summary>Title and trailer dialog: the seconds each is shown.</summary>
        private void TitleAndTrailer(FrmAllSkyCameraReviewMain pScreen, int pTitleSeconds, int pTrailerSeconds)
        {
            ModalSteps dialog = null;
            app.OnUI(() =>
            {
                dialog = ModalSteps.When<FrmTitleTrailer>(d =>
                {
                    Field<TextBox>(d, "txtTitleText").Text = "Night of 14 December";
                    Field<NumericUpDown>(d, "nudTitleSeconds").Value = pTitleSeconds;
                    Field<TextBox>(d, "txtTrailerText").Text = "Clear skies";
                    Field<NumericUpDown>(d, "nudTrailerSeconds").Value = pTrailerSeconds;
                    Field<Button>(d, "btnOK").PerformClick();
                });
                Field<ToolStripMenuItem>(pScreen, "MenuItemTitlesTrailers").PerformClick();
            });
            dialog.Done();
        }

        /// <summary>ffprobe's width, height and counted frames of the video's picture.</summary>
        private static string Probe(string pFile)
        {
            var info = new ProcessStartInfo("ffprobe", "-v error -count_frames -select_streams v:0 -show_entries stream=width,height,nb_read_frames -of csv=p=0 \"" + pFile + "\"")
            {
                UseShellExecute = false,
                RedirectStandardOutput = true
            };
            using (Process p = Process.Start(info))
            {
                string output = p.StandardOutput.ReadToEnd().Trim();
                p.WaitForExit();
                return output;
            }
        }

        /// <summary>The colour in the middle of frame pFrame (from 0) of the video.</summary>
        private static int FrameColour(string pFile, int pFrame)
        {
            var info = new ProcessStartInfo("ffmpeg", "-v error -i \"" + pFile + "\" -vf \"select=eq(n\\," + pFrame + "),crop=64:64,scale=1:1\" -frames:v 1 -f rawvideo -pix_fmt rgb24 -")
            {
                UseShellExecute = false,
                RedirectStandardOutput = true
            };
            using (Process p = Process.Start(info))
            {
                var rgb = new byte[3];
                int read = 0;
                while (read < 3)
                {
                    int n = p.StandardOutput.BaseStream.Read(rgb, read, 3 - read);
                    if (n == 0) break;
                    read += n;
                }
                p.WaitForExit();
                return Color.FromArgb(rgb[0], rgb[1], rgb[2]).ToArgb();
            }
        }

        [Fact]
        public void TwelveImagesAreListedPreviewedMadeIntoAVideoWithTitleFramesAndPlayed()
        {
            string[] files = MakeImages(Path.Combine(folder, "night"));
            string video = Path.Combine(folder, "my videos", "night.mp4");
            Directory.CreateDirectory(Path.GetDirectoryName(video));
            FrmAllSkyCameraReviewMain screen = Open();

            Assert.Empty(Browse(screen, files));
            app.OnUI(() =>
            {
                DataGridView grid = Field<DataGridView>(screen, "dgvImageFiles");
                Assert.Equal(12, grid.Rows.Count);
                Assert.All(grid.Rows.Cast<DataGridViewRow>(), r => Assert.Equal(true, r.Cells[0].Value));
                Assert.Equal(files, grid.Rows.Cast<DataGridViewRow>().Select(r => (string)r.Cells[1].Value));
                Assert.Equal("32 x 24", Field<TextBox>(screen, "txtOriginalFrameWidthHeight").Text);

                // The preview window opens beside the screen, inside the main window, and shows
                // the row the user moves to.
                Field<ToolStripMenuItem>(screen, "menuShowFileImagePreviewWindow").PerformClick();
                grid.CurrentCell = grid.Rows[4].Cells[3];
                FrmImagePreview preview = app.Main.MdiChildren.OfType<FrmImagePreview>().Single();
                Assert.Equal("Image Preview - " + files[4], preview.Text);
                using (var shown = new Bitmap(Field<PictureBox>(preview, "picPreview").Image))
                    Assert.Equal(Color.FromArgb(100, 60, 155).ToArgb(), shown.GetPixel(16, 12).ToArgb(), new ColourClose(4));
            });

            TitleAndTrailer(screen, 1, 0);
            Destination(screen, video);
            var said = app.Answering(() =>
            {
                Field<CheckBox>(screen, "vbIncludeTitle").Checked = true;
                Field<TrackBar>(screen, "trackBarFps").Value = 10;
                Field<Button>(screen, "btnCreateVideo").PerformClick();
            });
            Assert.Empty(said);
            app.OnUI(() => Assert.Equal("Video successfully created: " + video, Field<TextBox>(screen, "txtVideoSummary").Text));

            // 1 s of title at 10 frames a second, then the 12 images: 22 frames, 2.2 s; ffmpeg
            // fits them into 1920 x 1080 at 30 frames a second, so 66 frames.
            Assert.Equal("1920,1080,66", Probe(video));
            // In name order: the first image follows the title, the twelfth ends the video.
            Assert.Equal(Color.FromArgb(20, 60, 235).ToArgb(), FrameColour(video, 31), new ColourClose(12));
            Assert.Equal(Color.FromArgb(240, 60, 15).ToArgb(), FrameColour(video, 64), new ColourClose(12));

            // Play Video hands the file to the player, which plays it to the end.
            int exitCode = -1;
            ModalSteps player = null;
            app.OnUI(() =>
            {
                player = ModalSteps.When<FrmPlayVideo>(p =>
                {
                    Assert.Equal(video, p.mVideoFilename);
                    Process played = Field<Process>(p, "mPlayer");
                    played.WaitForExit(60000);
                    exitCode = played.ExitCode;
                    p.Close();
                });
                Field<Button>(screen, "BtnPlayVideo").PerformClick();
            });
            player.Done();
            Assert.Equal(0, exitCode);
            app.OnUI(() =>
            {
                app.Main.MdiChildren.OfType<FrmImagePreview>().Single().Close();
                screen.Close();
            });
        }

        /// <summary>
        /// The images left out (in the image by image review or in the grid) stay out of the
        /// video, the trailer closes it, and the destination may have spaces in its name.
        /// </summary>
        [Fact]
        public void ImagesLeftOutStayOutOfTheVideoAndTheTrailerFramesFollow()
        {
            string[] files = MakeImages(Path.Combine(folder, "second night"));
            // The first file is not an image: the frames take their size from the first that is.
            File.WriteAllText(files[0], "cloudy");
            string video = Path.Combine(folder, "second night", "time lapse.mp4");
            FrmAllSkyCameraReviewMain screen = Open();
            Assert.Empty(Browse(screen, files));
            TitleAndTrailer(screen, 0, 2);
            Destination(screen, video);

            // Step 2 reviews the images one by one: the eighth is left out there.
            ModalSteps review = null;
            app.OnUI(() =>
            {
                review = ModalSteps.When<FrmFrameByFramePreview>(f =>
                {
                    Field<Button>(f, "btnLast").PerformClick();
                    for (int i = 0; i < 4; i++) Field<Button>(f, "btnPrevious").PerformClick();
                    Assert.StartsWith("Image 8 of 12: sky08.jpg", Field<Label>(f, "lblFrame").Text);
                    Field<CheckBox>(f, "chkInclude").Checked = false;
                    f.Close();
                });
                Field<Button>(screen, "btnFramePreview").PerformClick();
            });
            review.Done();
            var said = app.Answering(() =>
            {
                // The fourth is left out in the grid, by a click on its include box.
                DataGridView grid = Field<DataGridView>(screen, "dgvImageFiles");
                Assert.Equal(false, grid.Rows[7].Cells[0].Value);
                screen.GetType().GetMethod("DgvImageFiles_CellContentClick", BindingFlags.NonPublic | BindingFlags.Instance)
                    .Invoke(screen, new object[] { null, new DataGridViewCellEventArgs(0, 3) });
                Field<CheckBox>(screen, "vbIncludeTitle").Checked = false;
                Field<CheckBox>(screen, "cbIncludeTrailer").Checked = true;
                Field<TrackBar>(screen, "trackBarFps").Value = 30;
                Field<Button>(screen, "btnCreateVideo").PerformClick();
            });
            Assert.Empty(said);
            // 9 images and 2 s of trailer at 30 frames a second: 9 + 60 frames, one output frame each.
            Assert.Equal("1920,1080,69", Probe(video));
            app.OnUI(() => screen.Close());
        }

        [Fact]
        public void AFolderWithNoImagesIsRefused()
        {
            string notAnImage = Path.Combine(folder, "notes.jpg");
            File.WriteAllText(notAnImage, "cloudy all night");
            FrmAllSkyCameraReviewMain screen = Open();
            Assert.Empty(Browse(screen, new[] { notAnImage }));
            var said = app.Answering(() =>
            {
                Assert.StartsWith("Image files selected: 1  (1 invalid files excluded)", Field<TextBox>(screen, "txtFileSummary").Text);
                DataGridView grid = Field<DataGridView>(screen, "dgvImageFiles");
                Assert.Equal(false, grid.Rows[0].Cells[0].Value);
                screen.GetType().GetMethod("DgvImageFiles_CellContentClick", BindingFlags.NonPublic | BindingFlags.Instance)
                    .Invoke(screen, new object[] { null, new DataGridViewCellEventArgs(0, 0) });
                Assert.Equal(false, grid.Rows[0].Cells[0].Value);
                Field<Button>(screen, "btnCreateVideo").PerformClick();
            });
            Assert.Equal(new[]
            {
                "The image in this file is invalid and therefore cannot be included in the final video.",
                "No image files have been selected for inclusion in the video."
            }, said);
            app.OnUI(() => screen.Close());
        }

        /// <summary>
        /// Moving from an image to a file that is not one marks the preview window and empties it;
        /// the window keeps painting.
        /// </summary>
        [Fact]
        public void AFileThatIsNotAnImageIsMarkedInThePreview()
        {
            string[] files = MakeImages(Path.Combine(folder, "mixed"));
            File.WriteAllText(files[1], "cloudy");
            FrmAllSkyCameraReviewMain screen = Open();
            Assert.Empty(Browse(screen, files.Take(2)));
            app.OnUI(() =>
            {
                Field<ToolStripMenuItem>(screen, "menuShowFileImagePreviewWindow").PerformClick();
                FrmImagePreview preview = app.Main.MdiChildren.OfType<FrmImagePreview>().Single();
                DataGridView grid = Field<DataGridView>(screen, "dgvImageFiles");
                grid.CurrentCell = grid.Rows[1].Cells[3];
                grid.CurrentCell = grid.Rows[0].Cells[3];
                Assert.Equal("Image Preview - " + files[0], preview.Text);
                grid.CurrentCell = grid.Rows[1].Cells[3];
                Assert.Equal("Image Preview - " + files[1] + " INVALID IMAGE FORMAT", preview.Text);
                preview.Refresh();
                Assert.Null(Field<PictureBox>(preview, "picPreview").Image);
                preview.Close();
                screen.Close();
            });
        }

        /// <summary>The pixels of the reticle's colour: their leftmost, topmost, rightmost and lowest.</summary>
        private static Rectangle Reticle(AWBCollimationFrmMain pAid)
        {
            int colour = astro.globalSettings.CollimationDrawColour.ToArgb();
            var bmp = (Bitmap)pAid.BackgroundImage;
            int left = int.MaxValue, top = int.MaxValue, right = -1, bottom = -1;
            for (int x = 0; x < bmp.Width; x++)
                for (int y = 0; y < bmp.Height; y++)
                    if (bmp.GetPixel(x, y).ToArgb() == colour)
                    {
                        left = Math.Min(left, x); right = Math.Max(right, x);
                        top = Math.Min(top, y); bottom = Math.Max(bottom, y);
                    }
            return Rectangle.FromLTRB(left, top, right, bottom);
        }

        [Fact]
        public void TheCollimationReticleIsDrawnAndMovesWithTheNudgeButtons()
        {
            app.OnUI(() =>
            {
                app.ClickMenu("mnuToolsCollimationAid");
                AWBCollimationFrmMain aid = Application.OpenForms.OfType<AWBCollimationFrmMain>().Single();
                Rectangle start = Reticle(aid);
                Assert.True(start.Width > 50 && start.Height > 50, "reticle " + start);
                // The centre: right of the control panel, 10 px left of the middle of what is left.
                int centreX = Field<Panel>(aid, "pnlControls").Width + (aid.Width - Field<Panel>(aid, "pnlControls").Width) / 2 - 10;
                int centreY = aid.Height / 2 - aid.MainMenuStrip.Height / 2 + 3;
                var bmp = (Bitmap)aid.BackgroundImage;
                Assert.Equal(astro.globalSettings.CollimationDrawColour.ToArgb(), bmp.GetPixel(centreX, centreY - 30).ToArgb());

                for (int i = 0; i < 5; i++) Field<Button>(aid, "btnNudgeRight").PerformClick();
                for (int i = 0; i < 3; i++) Field<Button>(aid, "btnNudgeUp").PerformClick();
                Field<Button>(aid, "btnNudgeLeft").PerformClick();
                Field<Button>(aid, "btnNudgeDown").PerformClick();
                Rectangle moved = Reticle(aid);
                Assert.Equal(new Point(start.X + 4, start.Y - 2), moved.Location);
                Assert.Equal(start.Size, moved.Size);

                Field<Button>(aid, "btnCenter").PerformClick();
                Assert.Equal(start, Reticle(aid));
                aid.Close();
            });
        }

        /// <summary>JPEG and the video keep a flat colour to within a few steps.</summary>
        private sealed class ColourClose : IEqualityComparer<int>
        {
            private readonly int steps;

            public ColourClose(int pSteps)
            {
                steps = pSteps;
            }

            public bool Equals(int a, int b)
            {
                Color x = Color.FromArgb(a), y = Color.FromArgb(b);
                return Math.Abs(x.R - y.R) <= steps && Math.Abs(x.G - y.G) <= steps && Math.Abs(x.B - y.B) <= steps;
            }

            public int GetHashCode(int a) => 0;
        }
    }
}
