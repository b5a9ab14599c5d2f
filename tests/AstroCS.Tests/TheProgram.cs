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
            List<string> said = Run(pStep);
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
        public List<string> Answering(Action pStep) => Run(pStep);

        /// <summary>
        /// Runs pStep on the window thread (five minutes at most), reading and closing with OK
        /// every message box it shows; returns their texts in the order shown.
        /// </summary>
        private List<string> Run(Action pStep)
        {
            var texts = new List<string>();
            bool done = false;
            var watcher = new Thread(() =>
            {
                while (!done)
                {
                    Thread.Sleep(100);
                    foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
                    {
                        if (f.GetType().Name == "MessageBoxForm" && f.Visible)
                        {
                            FieldInfo field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                            texts.Add(field == null ? f.Text : (string)field.GetValue(f));
                            f.Invoke((Action)(() => f.DialogResult = DialogResult.OK));
                        }
                    }
                }
            });
            watcher.IsBackground = true;
            watcher.Start();
            Exception failure = null;
            try
            {
                IAsyncResult r = Main.BeginInvoke((Action)(() =>
                {
                    try { pStep(); }
                    catch (Exception ex) { failure = ex; }
                }));
                if (!r.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(5)))
                    throw new TimeoutException("The step did not finish within five minutes");
            }
            finally
            {
                done = true;
                watcher.Join();
            }
            if (failure != null)
                throw new Exception(failure.Message, failure);
            return texts;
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

    [CollectionDefinition("The program")]
    public class TheProgramCollection : ICollectionFixture<TheProgram>
    {
    }
}
