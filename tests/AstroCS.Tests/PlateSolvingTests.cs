using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using astro;
using astro.BAL;
using astro.PL.Utils;
using AWB_Plate_Solver;
using Xunit;
using static AstroCS.Tests.Screens;

namespace AstroCS.Tests
{
    /// <summary>
    /// Plate solving: FITS files as the program writes and reads them, the solver's .ini read back,
    /// and the plate-solve screen a goto's "Slew &amp; Plate Solve" opens, solving through the ASTAP
    /// stand-in (stubs/Astap, copied beside the tests) and syncing the ASCOM stand-in's mount. The
    /// site is London (51.5074 N, 0.1278 W).
    /// </summary>
    [Collection("The program")]
    public class PlateSolvingTests : IDisposable
    {
        private readonly TheProgram app;
        private readonly string folder = Path.Combine(Path.GetTempPath(), "PlateSolvingTests." + Guid.NewGuid().ToString("N"));

        public PlateSolvingTests(TheProgram pApp)
        {
            app = pApp;
            Directory.CreateDirectory(folder);
        }

        /// <summary>
        /// The files go; the empty folder stays, as Mono's file dialogs (of every program and test)
        /// open next in the last folder used, and one that is gone leaves them unable to open a file.
        /// </summary>
        public void Dispose()
        {
            foreach (string file in Directory.GetFiles(folder))
                File.Delete(file);
        }

        /// <summary>A FITS file written by the program's own writer from a grey bitmap, with extra header cards put before END.</summary>
        private string WriteFits(string pName, Bitmap pImage, string pBin, params string[] pCards)
        {
            string path = new FitsHelper().CreateFITSfile(pImage, folder, pName, pBin);
            byte[] bytes = File.ReadAllBytes(path);
            int end = 0;
            while (Encoding.ASCII.GetString(bytes, end, 8) != "END     ")
                end += 80;
            foreach (string card in pCards.Concat(new[] { "END" }))
            {
                Encoding.ASCII.GetBytes(card.PadRight(80)).CopyTo(bytes, end);
                end += 80;
            }
            File.WriteAllBytes(path, bytes);
            return path;
        }

        private static Bitmap Greys(int pWidth, int pHeight, Func<int, int, int> pGrey)
        {
            var image = new Bitmap(pWidth, pHeight);
            for (int y = 0; y < pHeight; y++)
                for (int x = 0; x < pWidth; x++)
                    image.SetPixel(x, y, Color.FromArgb(pGrey(x, y), pGrey(x, y), pGrey(x, y)));
            return image;
        }

        [Fact]
        public void AFitsFileWrittenByTheProgramReadsBackWithItsHeaderAndGreyLevels()
        {
            // Grey levels over the whole 8-bit range, stored as signed 16-bit values less BZERO.
            Func<int, int, int> grey = (x, y) => (x * 37 + y * 101) % 256;
            string path = WriteFits("roundtrip.fits", Greys(7, 5, grey), "2x2");
            Assert.Equal(5760, new FileInfo(path).Length); // one header block and 70 bytes of data padded to a block
            var fits = new FitsHelper();
            app.OnUI(() => Assert.True(fits.ReadFITSfile(path, false, 256, 100, 100, 0, 1.0)));
            Assert.Equal("T", fits.GetKeyvalue("SIMPLE"));
            Assert.Equal("16", fits.GetKeyvalue("BITPIX"));
            Assert.Equal("7", fits.GetKeyvalue("NAXIS1"));
            Assert.Equal("5", fits.GetKeyvalue("NAXIS2"));
            Assert.Equal("32768", fits.GetKeyvalue("BZERO"));
            Assert.Equal("2", fits.GetKeyvalue("XBINNING"));
            Assert.Equal("'AstroWorkBench'", fits.GetKeyvalue("SWCREATE"));
            Assert.Equal("END", fits.headerRecords.Last().name);
            var expected = new List<int>();
            for (int y = 0; y < 5; y++)
                for (int x = 0; x < 7; x++)
                    expected.Add(grey(x, y));
            Assert.Equal(expected, fits.ImageData16);
            Assert.Equal(expected.Min(), fits.ImgStats.min);
            Assert.Equal(expected.Max(), fits.ImgStats.max);
            Assert.Equal(new Size(7, 5), fits.Imagebitmap.Size);

            // A header whose END card closes its block exactly (36 cards) is followed by the data at once.
            int cards = Enumerable.Range(0, 36).First(i => Encoding.ASCII.GetString(File.ReadAllBytes(path), i * 80, 8) == "END     ");
            path = WriteFits("roundtrip.fits", Greys(7, 5, grey), "2x2", Enumerable.Repeat("COMMENT", 35 - cards).ToArray());
            fits = new FitsHelper();
            bool read = false;
            Assert.Empty(app.Answering(() => read = fits.ReadFITSfile(path, false, 256, 100, 100, 0, 1.0)));
            Assert.True(read);
            Assert.Equal(expected, fits.ImageData16);
        }

        /// <summary>
        /// What the solver left beside the image, read back after it ends (here /bin/true stands for
        /// a solver that wrote these files): a solution, a failure with its reason, a first line that
        /// is not PLTSOLVD=T/F, and no .ini at all; the log only when -log was asked for.
        /// </summary>
        [Fact]
        public void TheSolversIniGivesTheSolutionOrTheReasonItFailed()
        {
            string image = Path.Combine(folder, "m42.fit");
            string ini = Path.Combine(folder, "m42.ini");
            File.WriteAllText(image, "");
            var solver = new PlateSolverHelper();

            File.WriteAllText(ini, "PLTSOLVD=T\nCRVAL1=83.8221\nCRVAL2=-5.3911\nCROTA2=1.5\n");
            File.WriteAllText(Path.Combine(folder, "m42.log"), "solved in 0.8 s\n");
            solver.RunASTAP("/bin/true", image, " -r 5 -log");
            Assert.True(solver.plateSolveSuccess);
            Assert.Equal(83.8221, solver.successRADegs, 4);
            Assert.Equal(-5.3911, solver.successDec, 4);
            Assert.Equal("solved in 0.8 s\nPlate solve successful", solver.debugOutput);

            File.WriteAllText(ini, "PLTSOLVD=F\nERROR=No stars detected\n");
            solver.RunASTAP("/bin/true", image, " -r 5");
            Assert.False(solver.plateSolveSuccess);
            Assert.Equal("-log option was not specified\r\nPlate solve failed. No stars detected", solver.debugOutput);

            File.WriteAllText(ini, "PLTSOLVD=TRUE\nCRVAL1=83.8221\n");
            solver.RunASTAP("/bin/true", image, " -r 5");
            Assert.False(solver.plateSolveSuccess);
            Assert.EndsWith("The .ini file looks corrupt - first line must be PLTSOLVD=T or F.", solver.debugOutput);

            File.Delete(ini);
            File.Delete(Path.Combine(folder, "m42.log"));
            solver.RunASTAP("/bin/true", image, " -r 5 -log");
            Assert.False(solver.plateSolveSuccess);
            Assert.StartsWith("Could not find log file: ", solver.debugOutput);
            Assert.Contains("Could not find ini file: ", solver.debugOutput);
        }

        /// <summary>The visible form of type T once its window is up (under Mono, Invoke during Load runs on the caller's thread).</summary>
        private static T Shown<T>() where T : Form
        {
            DateTime until = DateTime.Now.AddSeconds(60);
            while (DateTime.Now < until)
            {
                T form = Application.OpenForms.OfType<T>().FirstOrDefault(f => f.Visible && f.IsHandleCreated && f.InvokeRequired);
                if (form != null)
                {
                    Thread.Sleep(300);
                    return form;
                }
                Thread.Sleep(100);
            }
            throw new TimeoutException(typeof(T).Name + " was not shown");
        }

        private static void Click(Form pForm, string pName) => pForm.Invoke((Action)(() => ((Button)Find(pForm, pName)).PerformClick()));

        private static string Text(Form pForm, string pName) => (string)pForm.Invoke((Func<string>)(() => Find(pForm, pName).Text));

        /// <summary>
        /// Answers what the program shows while pRun goes on: every message box with Yes (a box with
        /// OK only just closes; its text is kept) and the file dialog, once it has been up a moment,
        /// with pFile[0].
        /// </summary>
        private static void Answering(List<string> pSaid, string[] pFile, Action pRun)
        {
            bool done = false;
            var watcher = new Thread(() =>
            {
                var seen = new HashSet<Form>();
                var answered = new HashSet<Form>();
                while (!done)
                {
                    Thread.Sleep(200);
                    foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Visible).ToList())
                    {
                        try
                        {
                            if (f.GetType().Name == "MessageBoxForm")
                            {
                                FieldInfo field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                                string text = (string)field.GetValue(f);
                                f.Invoke((Action)(() => f.DialogResult = DialogResult.Yes));
                                lock (pSaid)
                                    pSaid.Add(text);
                            }
                            else if (f.Text == "Locate FITS file" && !seen.Add(f) && answered.Add(f))
                            {
                                // Mono's file dialog: the file name box (the editable combo) and Open;
                                // first into the file's folder, as the folder it opens in (remembered
                                // in ~/.mono by every program's dialogs) may be gone.
                                string file = pFile[0];
                                f.BeginInvoke((Action)(() =>
                                {
                                    List<Control> all = All(f).ToList();
                                    foreach (string name in new[] { Path.GetDirectoryName(file), file })
                                    {
                                        all.OfType<ComboBox>().Single(c => c.DropDownStyle == ComboBoxStyle.DropDown).Text = name;
                                        all.OfType<Button>().Single(b => b.Text.Replace("&", "") == "Open").PerformClick();
                                    }
                                }));
                            }
                        }
                        catch (Exception)
                        {
                            // The form closed while it was being read.
                        }
                    }
                }
            });
            watcher.IsBackground = true;
            watcher.Start();
            try
            {
                pRun();
            }
            finally
            {
                done = true;
                watcher.Join();
            }
        }

        private static IEnumerable<Control> All(Control pParent) => pParent.Controls.Cast<Control>().SelectMany(c => new[] { c }.Concat(All(c)));

        [Fact]
        public void SlewAndPlateSolveSolvesTheChosenImageShowsHowFarOffItIsAndSyncsTheMount()
        {
            string astap = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "astap.exe");
            app.EnableASCOM();
            app.OnUI(() =>
            {
                MyAppSettings settings = MyAppSettings.Load(globalConsts.MySettingsFile);
                settings.UserTZID = "Europe/London";
                settings.FITSPSastapExeLocation = astap;
                settings.Save(globalConsts.MySettingsFile);
                globalSettings.setUsersLocation(51.5074, -0.1278);
                if (ASCOMscopeCtl.isConnected())
                    ASCOMscopeCtl.DisConnect();
            });
            var said = new List<string>();
            var file = new string[1];
            Answering(said, file, () =>
            {
                app.Main.BeginInvoke((Action)(() => ((ToolStripMenuItem)app.Main.Controls.OfType<MenuStrip>().Single().Items.Cast<ToolStripMenuItem>()
                    .SelectMany(m => m.DropDownItems.OfType<ToolStripMenuItem>()).Single(m => m.Name == "mnuTelescopeMountConnection")).PerformClick()));
                frmScopeConnection connection = Shown<frmScopeConnection>();
                Click(connection, "BtnSelectScope");
                Click(connection, "BtnConnectScope");
                Click(connection, "BtnClose");
            });

            // The target on the meridian at Dec +40 (78.5 degrees up), RA to the whole minute; the
            // image's own pointing card puts it half a degree north of the target (by hand: same RA,
            // so 0.50 degrees apart).
            double ra = Math.Round(LocalSiderealTime() * 60.0) / 60.0 % 24.0;
            int raMinutes = (int)Math.Round(ra * 60.0);
            string raText = (raMinutes / 60).ToString("00") + ":" + (raMinutes % 60).ToString("00") + ":00";
            string image = WriteFits("field.fit", Greys(60, 40, (x, y) => (x * y) % 7 == 0 ? 250 : 20), "1",
                "RA      = " + (ra * 15.0).ToString("0.00", CultureInfo.InvariantCulture), "DEC     = 40.5");
            string notFits = Path.Combine(folder, "notes.fit");
            File.WriteAllText(notFits, "Observing notes, not an image.".PadRight(3000, '.'));

            bool slewed = false;
            IAsyncResult goTo = null;
            string solvedRA = null, solvedDec = null, distance = null;
            Answering(said, file, () =>
            {
                goTo = app.Main.BeginInvoke((Action)(() =>
                {
                    DateTime local = TimeZoneInfo.ConvertTimeFromUtc(DateTime.UtcNow, globalSettings.UserTZInfo);
                    slewed = ASCOMscopeCtl.slewToRaDec("Target", ra, 40.0, local.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), local.ToString("HH:mm:ss", CultureInfo.InvariantCulture));
                }));
                Click(Shown<FrmSlewConfirmationMsg>(), "BtnSlewAndPlateSolve");
                FrmPlateSolveTarget solve = Shown<FrmPlateSolveTarget>();
                try
                {
                    Assert.Equal(raText, Text(solve, "txtTargetRA"));

                    // A file that is not FITS is refused with the reader's own message.
                    said.Clear();
                    file[0] = notFits;
                    Click(solve, "button1");
                    Assert.Equal(new[] { "Invalid FITS file format: The first header record is not SIMPLE=T" }, said);

                    said.Clear();
                    file[0] = image;
                    Click(solve, "button1");
                    Assert.Empty(said);
                    Assert.Equal(image, Text(solve, "txtFITSfilePath"));
                    Click(solve, "BtnPlateSolve");
                    DateTime until = DateTime.Now.AddSeconds(60);
                    while (said.Count < 2 && DateTime.Now < until)
                        Thread.Sleep(100);
                    Assert.Equal("ASTAP Sucessfully completed.", said[0]);
                    Assert.StartsWith("ASTAP log.", said[1]);
                    Assert.EndsWith("Plate solve successful", said[1]);
                    solvedRA = Text(solve, "txtSolvedRA");
                    solvedDec = Text(solve, "txtSolvedDec");
                    distance = Text(solve, "txtDistanceFromTarget");

                    said.Clear();
                    Click(solve, "BtnSync");
                    Assert.Equal(new[] { "Sync to RA " + solvedRA + " Dec 40:30:00?", "Sync successfull." }, said);

                    // A file that fails to read leaves the image shown.
                    file[0] = notFits;
                    Click(solve, "button1");
                    Assert.Equal(60, (int)solve.Invoke((Func<int>)(() => ((PictureBox)Find(solve, "picImage")).Image.Width)));
                }
                finally
                {
                    solve.Invoke((Action)(() => solve.Close()));
                }
                Assert.True(goTo.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(30)));
            });
            Assert.True(slewed);
            Assert.Equal(raText, solvedRA);
            Assert.Equal("40:30:00", solvedDec);
            Assert.Equal("0.50", distance);
            app.OnUI(() =>
            {
                Assert.Equal(ra, ASCOMscopeCtl.gASCOMScopeConn.RightAscension, 5);
                Assert.Equal(40.5, ASCOMscopeCtl.gASCOMScopeConn.Declination, 5);
            });
        }
    }
}

