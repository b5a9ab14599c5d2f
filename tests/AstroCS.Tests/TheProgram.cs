using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace AstroCS.Tests
{
    /// <summary>
    /// Starts the real program once, as a user starts it (Sub Main on its own thread), on a clean
    /// machine: the user's folder is a new empty one. Steps run on the program's window thread.
    /// </summary>
    public sealed class TheProgram : IDisposable
    {
        public readonly Form Main;
        public readonly string UserFolder;
        private readonly string configHome;

        public TheProgram()
        {
            configHome = Path.Combine(Path.GetTempPath(), "AstroCS.Tests." + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(configHome);
            // Mono finds the user's application data folder through XDG_CONFIG_HOME.
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", configHome);
            UserFolder = Path.Combine(configHome, "AstroWorkBench");
            var t = new Thread(() => typeof(astro.frmMDI).Assembly.EntryPoint.Invoke(null, null));
            t.SetApartmentState(ApartmentState.STA);
            t.IsBackground = true;
            t.Start();
            DateTime until = DateTime.Now.AddSeconds(60);
            while (Main == null && DateTime.Now < until)
            {
                Thread.Sleep(200);
                Main = Application.OpenForms["frmMDI"];
            }
            Assert.NotNull(Main);
            while (!(Main.IsHandleCreated && Main.Visible))
                Thread.Sleep(100);
        }

        /// <summary>
        /// Runs pStep on the program's window thread and waits for it. A message box the step
        /// shows fails it with the box's text.
        /// </summary>
        public void OnUI(Action pStep)
        {
            List<string> said = Driving(pStep).Said;
            if (said.Count > 0)
                throw new Exception("Unexpected message: " + string.Join(" | ", said));
        }

        /// <summary>Clicks the main window's menu entry of that name.</summary>
        public void ClickMenu(string pName)
        {
            MenuStrip menu = Main.Controls.OfType<MenuStrip>().Single();
            ToolStripMenuItem item = menu.Items.OfType<ToolStripMenuItem>().SelectMany(m => m.DropDownItems.OfType<ToolStripMenuItem>()).Single(m => m.Name == pName);
            item.PerformClick();
        }

        /// <summary>
        /// Runs pStep on the window thread; every message box it shows is read and closed with OK.
        /// Returns the boxes' texts in the order shown.
        /// </summary>
        public List<string> Answering(Action pStep) => Driving(pStep).Said;

        /// <summary>
        /// Runs pStep on the window thread (pMinutes at most) while a watcher deals with what it
        /// shows: message boxes are read and answered with pBoxAnswer; any other form (not the main
        /// window or one of its children) is handed to pAnswer, posted to the window thread since
        /// it may open a box of its own, until pAnswer returns true. Returns the boxes' texts and
        /// the other forms' type names in the order shown.
        /// </summary>
        public (List<string> Said, List<string> Shown) Driving(Action pStep, Func<Form, bool> pAnswer = null, DialogResult pBoxAnswer = DialogResult.OK, int pMinutes = 5)
        {
            var texts = new List<string>();
            var shown = new List<string>();
            var seen = new HashSet<Form>();
            var handled = new HashSet<Form>();
            var pending = new HashSet<Form>();
            Exception failure = null;
            bool done = false;
            var watcher = new Thread(() =>
            {
                while (!done)
                {
                    Thread.Sleep(100);
                    try
                    {
                        List<Form> open = Application.OpenForms.Cast<Form>().Where(f => f.Visible).ToList();
                        Form box = open.FirstOrDefault(f => f.GetType().Name == "MessageBoxForm");
                        if (box != null)
                        {
                            FieldInfo field = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                            string text = field == null ? box.Text : (string)field.GetValue(box);
                            box.Invoke((Action)(() => box.DialogResult = pBoxAnswer));
                            texts.Add(text);
                            continue;
                        }
                        if (pAnswer == null)
                            continue;
                        lock (handled)
                        {
                            foreach (Form f in open.Where(f => !handled.Contains(f) && !pending.Contains(f) && f != Main && !f.IsMdiChild))
                            {
                                if (seen.Add(f))
                                    shown.Add(f.GetType().Name);
                                pending.Add(f);
                                f.BeginInvoke((Action)(() =>
                                {
                                    bool answered = true;
                                    try
                                    {
                                        answered = pAnswer(f);
                                    }
                                    catch (Exception ex)
                                    {
                                        failure = failure ?? ex;
                                    }
                                    lock (handled)
                                    {
                                        pending.Remove(f);
                                        if (answered)
                                            handled.Add(f);
                                    }
                                }));
                            }
                        }
                    }
                    catch (Exception)
                    {
                        // A form closed while it was being read.
                    }
                }
            });
            watcher.IsBackground = true;
            watcher.Start();
            try
            {
                IAsyncResult r = Main.BeginInvoke((Action)(() =>
                {
                    try { pStep(); }
                    catch (Exception ex) { failure = failure ?? ex; }
                }));
                if (!r.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(pMinutes)))
                    throw new TimeoutException($"The step did not finish within {pMinutes} minutes");
            }
            finally
            {
                done = true;
                watcher.Join();
            }
            if (failure != null)
                throw new Exception(failure.Message, failure);
            return (texts, shown);
        }

        /// <summary>
        /// Turns ASCOM on as the user does: Setup - Preferences, tick "Enable ASCOM device control"
        /// (unticked first if it is ticked), answer the program's question with pAnswer, Save. The
        /// question must be asked. The dialog is filled in once its Load has run (Mono raises Shown
        /// after Load).
        /// </summary>
        public void EnableASCOM(DialogResult pAnswer = DialogResult.Yes)
        {
            FieldInfo shown = typeof(Form).GetField("shown_raised", BindingFlags.NonPublic | BindingFlags.Instance);
            List<string> said = Driving(() => ClickMenu("mnuSetupPreferences"), f =>
            {
                if (!(f is astro.frmPreferences pref) || !(bool)shown.GetValue(pref))
                    return false;
                pref.chkEnableMountASCOM.Checked = false;
                pref.chkEnableMountASCOM.Checked = true;
                // A zone the list lacks (the machine's own, Etc/UTC here, set by another test)
                // shows as none and would be saved as none: one is picked, as the user would.
                if (pref.cbTimeZones.SelectedValue == null)
                    pref.cbTimeZones.SelectedValue = "Europe/London";
                pref.btnSave.PerformClick();
                pref.Close();
                return true;
            }, pAnswer).Said;
            Assert.StartsWith("WARNING: You have requested the ASCOM based telescope connection", said[0]);
        }

        public void Dispose()
        {
            try
            {
                Main.BeginInvoke((Action)(() => Main.Close())).AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(30));
                Directory.Delete(configHome, true);
            }
            catch
            {
            }
        }
    }

    /// <summary>A form's control by name, clicked or read (on the thread the caller is on), and the local sidereal time in London.</summary>
    internal static class Screens
    {
        public static Control Find(Form pForm, string pName) => pForm.Controls.Find(pName, true).Single();

        public static void Click(Form pForm, string pName) => ((Button)Find(pForm, pName)).PerformClick();

        public static string Text(Form pForm, string pName) => Find(pForm, pName).Text;

        /// <summary>Hours: the mean sidereal time at Greenwich (Meeus, Astronomical Algorithms, 12.4) plus London's longitude, 0.1278 W.</summary>
        public static double LocalSiderealTime()
        {
            double days = (DateTime.UtcNow - new DateTime(2000, 1, 1, 12, 0, 0, DateTimeKind.Utc)).TotalDays;
            double degrees = (280.46061837 + 360.98564736629 * days - 0.1278) % 360.0;
            return (degrees < 0 ? degrees + 360.0 : degrees) / 15.0;
        }
    }

    [CollectionDefinition("The program")]
    public class TheProgramCollection : ICollectionFixture<TheProgram>
    {
    }
}
