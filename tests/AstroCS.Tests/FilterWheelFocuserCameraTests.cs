/*
 * Tests the Telescope screens for the filter wheel, focuser and camera against the ASCOM
 * simulator's devices by clicking their controls on the window thread through app.OnUI. Helpers
 * reach the forms' private fields by reflection. Dialogs are started with BeginInvoke and then
 * looked for from the test thread by polling Application.OpenForms, because a modal dialog does
 * not return until it closes. The device connections are static and outlive the screens, so each
 * test starts by disconnecting any device left connected.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using astro;
using Xunit;

namespace AstroCS.Tests
{
    /// <summary>
    /// Telescope - the filter wheel, focuser and camera screens through ASCOM (here the ASCOM
    /// stand-in's simulated devices): each connects, moves or exposes as the user asks, and the
    /// rules they rest on (the focuser's move limits, a cancelled exposure, the FITS file written).
    /// </summary>
    [Collection("The program")]
    public class FilterWheelFocuserCameraTests
    {
        private readonly TheProgram app;

        public FilterWheelFocuserCameraTests(TheProgram pApp)
        {
            app = pApp;
            // xUnit builds a new instance for each test, so this setup runs before every test.
            app.EnableASCOM();
            app.OnUI(() =>
            {
                // The connections outlive the screens: each test connects afresh.
                if (AWBASCOMFilterWheelControl.FilterWheels.isConnected())
                    AWBASCOMFilterWheelControl.FilterWheels.Ftw.Connected = false;
                // The focuser is disconnected by clearing Connected on the device object directly,
                // as is the filter wheel above.
                if (AWB_ASCOM_Focuser.Focusers.isConnected())
                    AWB_ASCOM_Focuser.Focusers.foc.Connected = false;
                if (ASCOMcameraCtl.isConnected())
                    ASCOMcameraCtl.DisConnect();
            });
        }

        /// <summary>A control, menu entry or status label of the form, by its field name.</summary>
        private static T Part<T>(Form pForm, string pName) where T : class
        {
            // GetField with NonPublic does not return private fields declared in base classes, so
            // the search climbs BaseType until a type declares the name. If no type declares it,
            // field stays null and the GetValue call throws.
            Type type = pForm.GetType();
            FieldInfo field = null;
            while (field == null && type != null)
            {
                field = type.GetField(pName, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public);
                type = type.BaseType;
            }
            return (T)field.GetValue(pForm);
        }

        /// <summary>The program's open forms, read from a test thread while the window thread may be opening or closing one.</summary>
        private static List<Form> OpenForms()
        {
            // Enumerating Application.OpenForms throws InvalidOperationException when a form opens
            // or closes during the copy, so the copy is retried until one pass completes.
            while (true)
            {
                try
                {
                    return Application.OpenForms.Cast<Form>().ToList();
                }
                catch (InvalidOperationException)
                {
                }
            }
        }

        /// <summary>
        /// Button and ToolStripItem share no type that declares PerformClick, so the method is
        /// found by reflection on whatever the field holds; the field is looked up twice, once for
        /// the type and once for the target.
        /// </summary>
        private static void Click(Form pForm, string pName) => Part<object>(pForm, pName).GetType().GetMethod("PerformClick").Invoke(Part<object>(pForm, pName), null);

        /// <summary>Runs pStep (which shows a dialog) on the window thread without waiting, and returns the dialog of type T once it has loaded.</summary>
        private T Opening<T>(Action pStep) where T : Form
        {
            // Forms of type T that are already open are remembered, so a leftover dialog is not
            // taken for the new one.
            var before = new HashSet<Form>(OpenForms().OfType<T>());
            // BeginInvoke queues the step and returns at once. app.OnUI would wait for the step,
            // which does not end while its dialog is shown.
            app.Main.BeginInvoke(pStep);
            // shown_raised is a private Form field that may not exist; when GetField returns null,
            // the Shown check is dropped and a visible form with a handle is enough.
            FieldInfo shown = typeof(Form).GetField("shown_raised", BindingFlags.NonPublic | BindingFlags.Instance);
            DateTime until = DateTime.Now.AddSeconds(30);
            while (DateTime.Now < until)
            {
                T f = OpenForms().OfType<T>().FirstOrDefault(x => !before.Contains(x) && x.Visible && x.IsHandleCreated && (shown == null || (bool)shown.GetValue(x)));
                if (f != null)
                    return f;
                Thread.Sleep(100);
            }
            // After 30 seconds without a new, loaded form of type T, the test fails with the
            // dialog's type name.
            throw new TimeoutException(typeof(T).Name + " did not show");
        }

        /// <summary>Opens the Telescope menu's screen (a window inside the main one).</summary>
        private T FromTheMenu<T>(string pEntry) where T : Form
        {
            T screen = null;
            app.OnUI(() =>
            {
                // The Telescope menu must be available first, so a hidden menu fails here rather
                // than as a missing screen. Last() takes the newest open screen of type T.
                Assert.True(app.Main.Controls.OfType<MenuStrip>().Single().Items["mnuTelescope"].Available);
                app.ClickMenu(pEntry);
                screen = app.Main.MdiChildren.OfType<T>().Last();
            });
            return screen;
        }

        /// <summary>Waits for the focuser's move (awaited on the window thread) to end, and returns its status line.</summary>
        private string MoveEnded(Form pFocuser)
        {
            // Starting from "Moving..." makes the loop read the status at least once. On a
            // 30-second timeout the last text read is returned, so the caller's assertion shows
            // what the screen said.
            string status = "Moving...";
            DateTime until = DateTime.Now.AddSeconds(30);
            while (status == "Moving..." && DateTime.Now < until)
            {
                Thread.Sleep(100);
                app.OnUI(() => status = Part<ToolStripStatusLabel>(pFocuser, "StatusLabel").Text);
            }
            return status;
        }

        private string FocuserPosition(Form pFocuser)
        {
            string text = null;
            app.OnUI(() => text = Part<TextBox>(pFocuser, "txtCurrentPos").Text);
            return text;
        }

        [Fact]
        public void TheFilterWheelFromPreferencesConnectsMovesToTheFilterPickedAndShowsItsName()
        {
            frmPreferences pref = Opening<frmPreferences>(() => app.ClickMenu("mnuSetupPreferences"));
            app.OnUI(() =>
            {
                pref.tabPreferences.SelectedIndex = 10;
                pref.tabControlASCOM.SelectedIndex = 1;
            });
            // Opening is used instead of OnUI because the click shows the wheel screen as a dialog
            // and does not return while it is open.
            var wheel = Opening<AWBASCOMFilterWheelControl.ASCOMFilterWheelFrmMain>(() => pref.BtnASCOMFilterWheel.PerformClick());
            string[] seen = null;
            app.OnUI(() =>
            {
                Click(wheel, "btnSelectFilter");
                Click(wheel, "btnConnectFilter");
                Assert.Equal("Connected", Part<TextBox>(wheel, "txtFilterStatus").Text);
                Assert.Equal("L", Part<TextBox>(wheel, "txtCurrentFilterName").Text);
                Assert.Equal(8, Part<DataGridView>(wheel, "dgFilters").Rows.Count);
                // Next twice from the first filter; Previous from the first wraps round to the last.
                Click(wheel, "btnPreviousNext");
                Click(wheel, "btnPreviousNext");
                seen = new[] { Part<TextBox>(wheel, "txtCurrentFilterPos").Text, Part<TextBox>(wheel, "txtCurrentFilterName").Text };
                Assert.Equal(2, AWBASCOMFilterWheelControl.FilterWheels.Ftw.Position);
                Assert.Equal(2, Part<DataGridView>(wheel, "dgFilters").CurrentCell.RowIndex);
                // Previous from position 2 goes to 1, then to 0, then wraps round to the last of
                // the 8 filters, shown as "8".
                Click(wheel, "btnFilterPrevious");
                Click(wheel, "btnFilterPrevious");
                Click(wheel, "btnFilterPrevious");
            });
            // The texts were copied inside the window-thread step and are compared here, outside
            // it.
            Assert.Equal(new[] { "3", "Green" }, seen);
            app.OnUI(() =>
            {
                Assert.Equal("8", Part<TextBox>(wheel, "txtCurrentFilterPos").Text);
                Assert.Equal("Dark", Part<TextBox>(wheel, "txtCurrentFilterName").Text);
                Assert.Equal("Filter wheel move complete", Part<ToolStripStatusLabel>(wheel, "StatusLabel").Text);
            });
            var info = Opening<AWBASCOMFilterWheelControl.FrmASCOMInfo>(() => Click(wheel, "menuASCOMInfo"));
            app.OnUI(() =>
            {
                Assert.Equal("ASCOM.Simulator.FilterWheel", info.txtFWDriverName.Text);
                Assert.Equal("2", info.txtFWDriverInterfaceVersion.Text);
                info.Close();
            });
            app.OnUI(() => wheel.Close());
            // The wheel screen is closed before the preferences that opened it. The check that
            // follows shows that the simulator picked on it is kept in globalSettings.FWASCOMname.
            app.OnUI(() => pref.Close());
            app.OnUI(() => Assert.Equal("ASCOM.Simulator.FilterWheel", globalSettings.FWASCOMname));
        }

        [Fact]
        public void TheFocuserMovesInAndOutByTheStepsSetToAPositionAndHalts()
        {
            // The step sizes are shared settings, so the old values are kept and restored in
            // finally for the tests that run after this one.
            int large = globalSettings.FocuserLargeMoveSteps, tiny = globalSettings.FocuserTinyMoveSteps;
            var focuser = FromTheMenu<AWB_ASCOM_Focuser.ASCOMfocuserFrmMain>("mnuTelescopeFocuser");
            try
            {
                app.OnUI(() =>
                {
                    globalSettings.FocuserLargeMoveSteps = 120;
                    globalSettings.FocuserTinyMoveSteps = 7;
                    Click(focuser, "btnSelectFocuser");
                    Click(focuser, "btnConnectFocuser");
                    Assert.Equal("Connected", Part<TextBox>(focuser, "txtFocuserStatus").Text);
                    Assert.Equal("12.3", Part<TextBox>(focuser, "txtCurrentTemp").Text);
                });
                Assert.Equal("5000", FocuserPosition(focuser));
                // In adds to the absolute position, out takes away.
                app.OnUI(() => Click(focuser, "BtnLargeMoveIn"));
                Assert.Equal("Moved by 120 steps.", MoveEnded(focuser));
                app.OnUI(() => Click(focuser, "BtnTinyMoveOut"));
                Assert.Equal("Moved by 7 steps.", MoveEnded(focuser));
                Assert.Equal("5113", FocuserPosition(focuser));
                app.OnUI(() =>
                {
                    Part<NumericUpDown>(focuser, "nudMoveToPosition").Value = 7000;
                    Click(focuser, "btnMoveToPosition");
                });
                Assert.Equal("Moved to specified position (7000)", MoveEnded(focuser));
                Assert.Equal("7000", FocuserPosition(focuser));
                // Three seconds' travel, halted after half a second: it stops where it got to.
                app.OnUI(() =>
                {
                    Part<NumericUpDown>(focuser, "nudMoveToPosition").Value = 10000;
                    Click(focuser, "btnMoveToPosition");
                });
                // Half a second into the three-second travel from 7000 to 10000 the move is
                // halted, so the position must lie strictly between the two.
                Thread.Sleep(500);
                app.OnUI(() => Click(focuser, "BtnCancelMove"));
                Assert.Equal("Move cancelled", MoveEnded(focuser));
                int stopped = int.Parse(FocuserPosition(focuser), CultureInfo.InvariantCulture);
                Assert.InRange(stopped, 7001, 9999);
                // After a further pause, the device's own position must equal the one shown, so
                // the focuser has truly stopped rather than only the screen.
                Thread.Sleep(300);
                app.OnUI(() => Assert.Equal(stopped, AWB_ASCOM_Focuser.Focusers.foc.Position));
                // The properties dialog lists the device's values by name; Maximum step and
                // Position are read from its second column.
                var properties = Opening<AWB_ASCOM_Focuser.ASCOMfocuserFrmSetup>(() => Click(focuser, "menuASCOMproperties"));
                app.OnUI(() =>
                {
                    Dictionary<string, string> shown = properties.lvProperties.Items.Cast<ListViewItem>().ToDictionary(i => i.Text, i => i.SubItems[1].Text);
                    Assert.Equal("20000", shown["Maximum step"]);
                    Assert.Equal(stopped.ToString(CultureInfo.InvariantCulture), shown["Position"]);
                    properties.Close();
                });
            }
            finally
            {
                // The settings are restored and the screen closed even when an assertion failed.
                app.OnUI(() =>
                {
                    globalSettings.FocuserLargeMoveSteps = large;
                    globalSettings.FocuserTinyMoveSteps = tiny;
                    focuser.Close();
                });
            }
        }

        /// <summary>
        /// A move of the warning amount or more (settings: 5000) asks first, and declined it does not
        /// move; confirmed past the focuser's maximum (20000) the focuser refuses it.
        /// </summary>
        [Fact]
        public void ALargeMoveAsksFirstAndOnePastTheFocusersMaximumIsRefused()
        {
            var focuser = FromTheMenu<AWB_ASCOM_Focuser.ASCOMfocuserFrmMain>("mnuTelescopeFocuser");
            try
            {
                app.OnUI(() =>
                {
                    // The first move from 5000 to 10000 is 5000 steps, equal to the warning
                    // amount, so it asks first.
                    globalSettings.FocuserMoveToWarning = true;
                    globalSettings.FocuserMoveToWarningAmount = 5000;
                    Click(focuser, "btnSelectFocuser");
                    Click(focuser, "btnConnectFocuser");
                    Part<NumericUpDown>(focuser, "nudMoveToPosition").Value = 10000;
                });
                // Declined (the box's OK is not Yes): it does not move.
                List<string> said = app.Answering(() => Click(focuser, "btnMoveToPosition"));
                Assert.Equal("Move cancelled", MoveEnded(focuser));
                Assert.Equal("5000", FocuserPosition(focuser));
                // The move to 30000 is 25000 steps, so the same question comes again and is
                // answered Yes; the focuser's refusal follows and is answered OK. Each box is
                // found by its form type's name and its private text field, is closed by setting
                // DialogResult on its own thread, and is waited out until hidden, so the next pass
                // does not find it again.
                var boxes = new Thread(() =>
                {
                    // Confirmed; then the focuser's refusal is read and closed.
                    foreach (DialogResult answer in new[] { DialogResult.Yes, DialogResult.OK })
                    {
                        Form box = null;
                        while (box == null)
                        {
                            Thread.Sleep(100);
                            box = OpenForms().FirstOrDefault(f => f.GetType().Name == "MessageBoxForm" && f.Visible);
                        }
                        FieldInfo text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                        said.Add((string)text.GetValue(box));
                        box.Invoke((Action)(() => box.DialogResult = answer));
                        while (box.Visible)
                            Thread.Sleep(50);
                    }
                });
                // A background thread cannot keep the test process running if it never finds a
                // box.
                boxes.IsBackground = true;
                boxes.Start();
                // The click stays inside the modal boxes, so it is queued with BeginInvoke; the
                // answering thread closes them.
                app.Main.BeginInvoke((Action)(() =>
                {
                    Part<NumericUpDown>(focuser, "nudMoveToPosition").Value = 30000;
                    Click(focuser, "btnMoveToPosition");
                }));
                Assert.True(boxes.Join(TimeSpan.FromSeconds(30)));
                Assert.Equal("Move failed", MoveEnded(focuser));
                // said[0] is the declined question from Answering, said[1] the confirmed one and
                // said[2] the refusal, in the order the boxes appeared.
                Assert.Equal("Move is greater than 5000 (see settings), please confirm move.", said[0]);
                Assert.Equal(said[0], said[1]);
                Assert.Contains("Move: position 30000 is outside the focuser's range 0 to 20000", said[2]);
                // The refused move leaves the device where it was.
                app.OnUI(() => Assert.Equal(5000, AWB_ASCOM_Focuser.Focusers.foc.Position));
            }
            finally
            {
                app.OnUI(() => focuser.Close());
            }
        }

        /// <summary>
        /// Opens the camera screen and connects the simulator camera; both camera tests start from
        /// this.
        /// </summary>
        private astro.PL.ASCOMCamera_PL.FrmASCOMCameraMain ConnectedCamera()
        {
            var camera = FromTheMenu<astro.PL.ASCOMCamera_PL.FrmASCOMCameraMain>("mnuTelescopeCamera");
            app.OnUI(() =>
            {
                Click(camera, "btnSelectCamera");
                Click(camera, "btnConnectCamera");
                Assert.Equal("Connected", Part<TextBox>(camera, "txtCameraStatus").Text);
                // The stand-in camera cannot set its sensor's temperature.
                Assert.False(Part<GroupBox>(camera, "gbCooling").Enabled);
            });
            return camera;
        }

        [Fact]
        public void TheCameraTakesAnExposureOfTheLengthSetShowsItAndSavesItAsFITSAndJPG()
        {
            // A folder with a unique name holds the saved images and is deleted with them in
            // finally.
            string folder = Path.Combine(Path.GetTempPath(), "AstroCS.Tests.camera." + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(folder);
            var camera = ConnectedCamera();
            try
            {
                var clock = new Stopwatch();
                Bitmap shown = null;
                app.OnUI(() =>
                {
                    Part<NumericUpDown>(camera, "exposureLength").Value = 1.5m;
                    // The click does not return until the exposure ends and the image is shown, so
                    // the stopwatch around it measures at least the 1.5-second exposure.
                    clock.Start();
                    Click(camera, "StartSingleExposureButton");
                    clock.Stop();
                    shown = (Bitmap)Part<PictureBox>(camera, "pbImage").Image;
                    Assert.Equal("Idle", Part<TextBox>(camera, "txtExposureStatus").Text);
                    Assert.Contains("Exposure = 1.5.", Part<TextBox>(camera, "txtASCOMStatus").Text);
                    Assert.Equal(1.5, ASCOMcameraCtl.gASCOMCameraConn.LastExposureDuration);
                });
                Assert.True(clock.Elapsed.TotalSeconds >= 1.5, "the image came after " + clock.Elapsed.TotalSeconds + " s");
                Assert.Equal(new Size(640, 480), shown.Size);
                // Stars on a dark sky: the brightest pixel is white, most are dark.
                int brightest = 0, dark = 0;
                // The red channel stands for the grey level. At least 90% of the 307200 pixels,
                // that is more than 276480, must be below 10, and at least one must reach 255.
                for (int x = 0; x < 640; x++)
                    for (int y = 0; y < 480; y++)
                    {
                        int grey = shown.GetPixel(x, y).R;
                        brightest = Math.Max(brightest, grey);
                        dark += grey < 10 ? 1 : 0;
                    }
                Assert.Equal(255, brightest);
                Assert.True(dark > 640 * 480 * 0.9);

                var said = new List<string>();
                app.OnUI(() =>
                {
                    Part<TextBox>(camera, "txtFileSaveLocation").Text = folder;
                    Part<RadioButton>(camera, "rbSaveAsFITS").Checked = true;
                });
                // Each save's confirmation box is collected; FITS is saved first, then JPEG, into
                // the same folder.
                said.AddRange(app.Answering(() => Click(camera, "btnSaveImage")));
                app.OnUI(() => Part<RadioButton>(camera, "rbSaveAsJpeg").Checked = true);
                said.AddRange(app.Answering(() => Click(camera, "btnSaveImage")));
                string fits = Path.Combine(folder, "TempFITSFile.fit"), jpg = folder + "/TempFITSFile.jpg";
                Assert.Equal(new[] { "File saved " + fits, "File saved " + jpg }, said);

                // One header block and 640 x 480 16-bit values padded to whole blocks; the writer's
                // header and grey levels are read back by the plate-solving tests.
                Assert.Equal(2880 + 616320, new FileInfo(fits).Length);
                // The FITS data length checked just above is 640 x 480 x 2 = 614400 bytes, rounded
                // up to 214 blocks of 2880, or 616320 bytes.
                using (var saved = new Bitmap(jpg))
                    Assert.Equal(new Size(640, 480), saved.Size);
            }
            finally
            {
                app.OnUI(() => camera.Close());
                Directory.Delete(folder, true);
            }
        }

        /// <summary>
        /// A continuous run takes one exposure after another until Cancel, which aborts the
        /// exposure under way: no image comes from it, and the run stops.
        /// </summary>
        [Fact]
        public void CancelAbortsTheExposureUnderWayAndEndsAContinuousRun()
        {
            var camera = ConnectedCamera();
            try
            {
                app.OnUI(() =>
                {
                    Part<NumericUpDown>(camera, "exposureLength").Value = 1.0m;
                    Part<CheckBox>(camera, "cbContinuousExposures").Checked = true;
                });
                // The click keeps the window thread in the run, so after two seconds the cancel is
                // queued onto it with BeginInvoke.
                var canceller = new Thread(() =>
                {
                    // The first image is ready 1.5 s in (1 s and the readout); cancel half-way through the second exposure.
                    Thread.Sleep(2000);
                    app.Main.BeginInvoke((Action)(() => Click(camera, "btnCancelExposure")));
                });
                canceller.IsBackground = true;
                Image shown = null;
                List<string> said = app.Answering(() =>
                {
                    // The canceller is started inside the step, so its two seconds count from just
                    // before the run begins.
                    canceller.Start();
                    Click(camera, "btnTakeMultipleExposure");
                    shown = Part<PictureBox>(camera, "pbImage").Image;
                });
                Assert.Equal(new[] { "Exposure cancelled" }, said);
                app.OnUI(() =>
                {
                    Assert.Equal("Exposure cancelled.", Part<TextBox>(camera, "txtExposureStatus").Text);
                    // The status still names image #2, so the run stopped during the second
                    // exposure and took no third.
                    Assert.Equal("Taking image #2 of continuous sequence (click cancel to stop).", Part<TextBox>(camera, "txtASCOMStatus").Text);
                    Assert.Equal(ASCOM.Common.DeviceInterfaces.CameraState.Idle, ASCOMcameraCtl.gASCOMCameraConn.CameraState);
                    // The camera is idle with no image ready, so the aborted exposure gave
                    // nothing.
                    Assert.False(ASCOMcameraCtl.gASCOMCameraConn.ImageReady);
                });
                // The first exposure's image stays shown.
                Assert.NotNull(shown);
            }
            finally
            {
                // The camera screen is closed whether the test passed or failed.
                app.OnUI(() => camera.Close());
            }
        }
    }
}
