using System;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;

namespace AstroCS.Tests
{
    /// <summary>
    /// Steps on a modal form (a dialog or the file chooser) the program opens while a step runs
    /// on the window thread: the step waits there inside ShowDialog, so the form is filled in from
    /// another thread, through the form's own window thread.
    /// </summary>
    internal sealed class ModalSteps
    {
        private readonly Thread worker;
        private Exception failure;

        private ModalSteps(Func<Form, bool> pMatch, Action<Form> pStep, bool pUntilClosed = false)
        {
            worker = new Thread(() =>
            {
                try
                {
                    DateTime until = DateTime.Now.AddSeconds(240);
                    Form form = null;
                    while (form == null && DateTime.Now < until)
                    {
                        Thread.Sleep(100);
                        // Under Mono a form is Visible while its Load still runs, and Invoke from here would
                        // then run on this thread; InvokeRequired is true once the form is ready.
                        form = Application.OpenForms.Cast<Form>().ToList().FirstOrDefault(f => f.Visible && f.InvokeRequired && pMatch(f));
                    }
                    if (form == null)
                        throw new TimeoutException("the program did not open the expected window");
                    // A step that fails closes its form, so that the step waiting in ShowDialog returns.
                    form.Invoke((Action)(() =>
                    {
                        try { pStep(form); }
                        catch (Exception ex) { failure = ex; form.Close(); }
                    }));
                    // Mono's file chooser may still be filling its list when first answered, and
                    // then stays open: answer it again until it closes.
                    for (int i = 0; pUntilClosed && i < 10 && !form.IsDisposed && form.Visible; i++)
                    {
                        Thread.Sleep(3000);
                        try
                        {
                            if (!form.IsDisposed && form.Visible)
                                form.Invoke((Action)(() => pStep(form)));
                        }
                        catch (Exception ex) when (ex is ObjectDisposedException || ex is InvalidOperationException)
                        {
                            // It closed meanwhile.
                        }
                    }
                }
                catch (Exception ex)
                {
                    failure = ex;
                }
            });
            worker.IsBackground = true;
            worker.Start();
        }

        /// <summary>Runs pStep on the first form of type T that the program shows.</summary>
        public static ModalSteps When<T>(Action<T> pStep) where T : Form
        {
            return new ModalSteps(f => f is T, f => pStep((T)f));
        }

        /// <summary>Answers the program's file chooser with pPath, as typed in its file name box.</summary>
        public static ModalSteps ChooseFile(string pPath)
        {
            return new ModalSteps(f => f.GetType().Name == "DialogForm", f =>
            {
                object chooser = f.GetType().GetField("owner", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f);
                Type type = typeof(FileDialog);
                var name = (ComboBox)type.GetField("fileNameComboBox", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(chooser);
                var open = (Button)type.GetField("openSaveButton", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(chooser);
                name.Text = pPath;
                open.PerformClick();
            }, true);
        }

        /// <summary>Waits for the step and passes on its failure.</summary>
        public void Done()
        {
            worker.Join(TimeSpan.FromSeconds(300));
            if (failure != null)
                throw new Exception(failure.Message, failure);
        }
    }
}
