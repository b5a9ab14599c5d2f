using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using astro;
using astro.BAL;
using Xunit;
using static AstroCS.Tests.Screens;

namespace AstroCS.Tests
{
    /// <summary>
    /// Telescope - the mount through ASCOM (here the ASCOM stand-in's simulated mount): connection,
    /// goto with confirmation and slew progress, the altitude limits, a typed RA/Dec, sync, and
    /// spiral search. The site is London (51.5074 N, 0.1278 W).
    /// </summary>
    [Collection("The program")]
    public class TelescopeMountTests
    {
        private const string Mount = "ASCOM.Simulator.Telescope";
        private readonly TheProgram app;

        public TelescopeMountTests(TheProgram pApp)
        {
            app = pApp;
        }

        /// <summary>London, ASCOM on with the settings' own warning rules, and the mount connected through the menu's dialog.</summary>
        private void AtLondonWithASCOM(bool pConnect = true)
        {
            app.EnableASCOM();
            app.OnUI(() =>
            {
                MyAppSettings settings = MyAppSettings.Load(globalConsts.MySettingsFile);
                settings.UserTZID = "Europe/London";
                settings.ASCOMZeroAltStop = true;
                settings.ASCOMAltWarning = true;
                settings.ASCOMmountSlewAltitudeWarningDegrees = 20;
                settings.Save(globalConsts.MySettingsFile);
                globalSettings.setUsersLocation(51.5074, -0.1278);
            });
            if (pConnect)
            {
                Disconnected();
                Driving(() => app.ClickMenu("mnuTelescopeMountConnection"), f =>
                {
                    if (!(f is frmScopeConnection))
                        return false;
                    Click(f, "BtnSelectScope");
                    Click(f, "BtnConnectScope");
                    Click(f, "BtnClose");
                    return true;
                });
            }
        }

        private void Disconnected() => app.OnUI(() =>
        {
            if (ASCOMscopeCtl.isConnected())
                ASCOMscopeCtl.DisConnect();
        });

        private ToolStripItem TelescopeMenu => app.Main.Controls.OfType<MenuStrip>().Single().Items["mnuTelescope"];

        /// <summary>
        /// Runs pStep on the window thread: message boxes are answered with pBoxAnswer, any other
        /// form is handed to pAnswer until it returns true. Returns the boxes' texts in order.
        /// </summary>
        private List<string> Driving(Action pStep, Func<Form, bool> pAnswer, DialogResult pBoxAnswer = DialogResult.OK) =>
            app.Driving(pStep, pAnswer, pBoxAnswer, 2).Said;

        /// <summary>Answers the find dialog with a catalogue and designation.</summary>
        private static bool Finding(Form pForm, string pType, string pNbr)
        {
            if (!(pForm is FrmChartFindOrGotoObj))
                return false;
            ((ComboBox)Find(pForm, "cmbObjectType")).SelectedItem = pType;
            Find(pForm, "txtObjectNbr").Text = pNbr;
            Click(pForm, "BtnOK");
            return true;
        }

        private static double Hours(double pHours) => (pHours % 24.0 + 24.0) % 24.0;

        private static bool Slew(string pName, double pRA, double pDec)
        {
            DateTime local = TimeZoneInfo.ConvertTimeFromUtc(DateTime.UtcNow, globalSettings.UserTZInfo);
            return ASCOMscopeCtl.slewToRaDec(pName, pRA, pDec, local.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), local.ToString("HH:mm:ss", CultureInfo.InvariantCulture));
        }

        [Fact]
        public void TheMountIsConnectedFromTheTelescopeMenuShownOnlyWithASCOMEnabled()
        {
            // Answered No, the question leaves ASCOM off.
            app.EnableASCOM(DialogResult.No);
            app.OnUI(() => Assert.False(globalSettings.ASCOMEnabled || TelescopeMenu.Available));
            AtLondonWithASCOM(pConnect: false);
            Disconnected();
            string status = null;
            Form dialog = null;
            Driving(() =>
            {
                Assert.True(TelescopeMenu.Available);
                app.ClickMenu("mnuTelescopeMountConnection");
            }, f =>
            {
                if (!(f is frmScopeConnection))
                    return false;
                dialog = f;
                Click(f, "BtnSelectScope");
                Click(f, "BtnConnectScope");
                status = Find(f, "txtScopeStatus").Text;
                Click(f, "BtnClose");
                return true;
            });
            Assert.Equal("Connected, tracking", status);
            app.OnUI(() =>
            {
                Assert.True(ASCOMscopeCtl.isConnected());
                // The mount is given the site of the settings, and the chosen driver is kept.
                Assert.Equal(51.5074, ASCOMscopeCtl.gASCOMScopeConn.SiteLatitude, 2);
                Assert.Equal(-0.1278, ASCOMscopeCtl.gASCOMScopeConn.SiteLongitude, 2);
                Assert.Equal(Mount, MyAppSettings.Load(globalConsts.MySettingsFile).ASCOMUserSelectedTelescope);
            });
            // The dialog is disposed when it closes, not later on the finalizer thread (which ended
            // the program under Mono): after a collection the program runs and the Alt/Az chart opens.
            Assert.True(dialog.IsDisposed);
            dialog = null;
            GC.Collect();
            GC.WaitForPendingFinalizers();
            app.OnUI(() =>
            {
                app.ClickMenu("mnuStarChartsAltAz");
                Assert.IsType<FrmChartAltAzView>(app.Main.ActiveMdiChild).Close();
            });
        }

        /// <summary>
        /// On the meridian at London an object at Dec d stands at 90 - (51.51 - d) degrees (by
        /// hand): Dec -30 at 8.5 degrees, below the warning altitude of 20; 12 hours away, Dec -60
        /// never rises.
        /// </summary>
        [Fact]
        public void ASlewBelowTheHorizonIsRefusedAndOneBelowTheWarningAltitudeIsWarnedOf()
        {
            AtLondonWithASCOM();
            double meridian = Hours(LocalSiderealTime());
            bool slewed = true;
            var shown = new List<string>();
            List<string> said = Driving(() =>
            {
                ASCOMscopeCtl.gASCOMScopeConn.SyncToCoordinates(meridian, 30.0);
                slewed = Slew("Below", Hours(meridian + 12.0), -60.0);
            }, f =>
            {
                shown.Add(f.GetType().Name);
                return true;
            });
            Assert.False(slewed);
            Assert.Empty(shown);
            Assert.StartsWith("The object is below the horizon based upon your system date and time (", Assert.Single(said));
            app.OnUI(() => Assert.Equal(30.0, ASCOMscopeCtl.gASCOMScopeConn.Declination, 6));

            said = Driving(() => slewed = Slew("Low", meridian, -30.0), f =>
            {
                shown.Add(f.GetType().Name);
                if (f is astro.PL.Utils.FrmSlewConfirmationMsg)
                    Click(f, "BtnSlew");
                return true;
            });
            Assert.StartsWith("The altitude of this object based upon your system date and time is ", Assert.Single(said));
            Assert.Contains(" degrees which is below your warning altitude of 20 degrees.", said[0]);
            Assert.Equal(new[] { "FrmSlewConfirmationMsg", "FrmSlewInProgress" }, shown);
            Assert.True(slewed);
            app.OnUI(() => Assert.Equal(-30.0, ASCOMscopeCtl.gASCOMScopeConn.Declination, 6));
        }

        [Fact]
        public void ATypedRADecIsCheckedAndAbortStopsTheMountShortOfIt()
        {
            AtLondonWithASCOM();
            double meridian = Hours(LocalSiderealTime());
            int tries = 0;
            var shown = new List<string>();
            List<string> said = Driving(() =>
            {
                ASCOMscopeCtl.gASCOMScopeConn.SyncToCoordinates(meridian, 80.0);
                ASCOMscopeCtl.GetAndSlewToUserEnteredRADec();
            }, f =>
            {
                shown.Add(f.GetType().Name);
                if (f is frmGetRADec)
                {
                    // First a minute of 75, then the meridian at Dec 0 (38.5 degrees up).
                    Find(f, "txtRA").Text = ++tries == 1 ? "10:75:00" : ASCOM.Tools.Utilities.HoursToHMS(meridian);
                    Find(f, "txtDec").Text = "+00:00:00";
                    Click(f, "BtnOK");
                    return tries == 2;
                }
                if (f is astro.PL.Utils.FrmSlewConfirmationMsg)
                    Click(f, "BtnSlew");
                if (f is FrmSlewInProgress)
                {
                    Thread.Sleep(500);
                    Click(f, "BtnAbortSlew");
                }
                return true;
            });
            Assert.Equal(new[] { "frmGetRADec", "frmGetRADec", "FrmSlewConfirmationMsg", "FrmSlewInProgress" }, shown);
            // Any later box is the program's warning that the PC's clock is not in the settings' time zone.
            Assert.StartsWith("Enter the RA as hours, minutes and seconds", said[0]);
            app.OnUI(() =>
            {
                Assert.False(ASCOMscopeCtl.gASCOMScopeConn.Slewing);
                double stoppedAt = ASCOMscopeCtl.gASCOMScopeConn.Declination;
                Assert.InRange(stoppedAt, 1.0, 79.0);
                Thread.Sleep(300);
                Assert.Equal(stoppedAt, ASCOMscopeCtl.gASCOMScopeConn.Declination);
            });
        }

        [Fact]
        public void SyncSetsTheMountToTheSelectedObject()
        {
            AtLondonWithASCOM();
            string name = "";
            List<string> said = Driving(() =>
            {
                ASCOMscopeCtl.gASCOMScopeConn.SyncToCoordinates(3.0, 80.0);
                Assert.True(ASCOMscopeCtl.GetUserSelectedDSO(ref name));
                ASCOMscopeCtl.syncCoordinates(scopeTargetObject.LastObjectSelected, true);
            }, f => Finding(f, "Star Name", "Polaris"), DialogResult.Yes);
            Assert.Equal(2, said.Count);
            Assert.StartsWith("Is telescope currently pointed at Star Polaris", said[0]);
            Assert.StartsWith("Sync to Star Polaris", said[1]);
            app.OnUI(() =>
            {
                // Polaris (J2000): RA 2h 31m 49s, Dec +89° 15' 51".
                Assert.Equal(2.5303, ASCOMscopeCtl.gASCOMScopeConn.RightAscension, 3);
                Assert.Equal(89.2641, ASCOMscopeCtl.gASCOMScopeConn.Declination, 3);
            });
        }

        /// <summary>
        /// A 40' eyepiece steps sqrt(40²/2) = 28' (by hand): 0.4667 degrees of Dec and
        /// 0.4667 / 15 = 0.0311 hours of RA. From the centre the spiral goes down, left, up twice,
        /// right twice, then down twice.
        /// </summary>
        [Fact]
        public void SpiralSearchStepsTheMountAroundItsPositionInTheGridSet()
        {
            AtLondonWithASCOM();
            const double centreRA = 10.0, centreDec = 40.0, dec = 28 / 60.0, ra = dec / 15.0;
            var expected = new[] { (0, 0), (0, -1), (-1, -1), (-1, 0), (-1, 1), (0, 1), (1, 1), (1, 0), (1, -1) };
            AWBASCOMSpiralSearch.frmSpiralSearchMain screen = null;
            DataGridView steps = null;
            Driving(() =>
            {
                ASCOMscopeCtl.gASCOMScopeConn.SyncToCoordinates(centreRA, centreDec);
                app.ClickMenu("mnuTelescopeSpiralSearch");
                screen = app.Main.MdiChildren.OfType<AWBASCOMSpiralSearch.frmSpiralSearchMain>().Single();
                ((RadioButton)screen.Controls.Find("rbSpiralEyepiece", true).Single()).Checked = true;
                screen.Controls.Find("txtSpiralEyepieceFOV", true).Single().Text = "40";
                ((NumericUpDown)screen.Controls.Find("UpDownSpiralGridSize", true).Single()).Value = 3;
                ((CheckBox)screen.Controls.Find("chkDisplayAsDecimal", true).Single()).Checked = true;
                ((Button)screen.Controls.Find("btnPrepareSpiralGrid", true).Single()).PerformClick();
            }, f => true);
            app.OnUI(() =>
            {
                steps = (DataGridView)screen.Controls.Find("dgSpiralSteps", true).Single();
                Assert.Equal(9, steps.Rows.Count);
                for (int i = 0; i < 9; i++)
                {
                    Assert.Equal(i, steps.Rows[i].Cells[0].Value);
                    Assert.Equal(centreRA + expected[i].Item1 * ra, double.Parse((string)steps.Rows[i].Cells[1].Value, CultureInfo.InvariantCulture), 3);
                    Assert.Equal(centreDec + expected[i].Item2 * dec, double.Parse((string)steps.Rows[i].Cells[2].Value, CultureInfo.InvariantCulture), 3);
                }
            });
            // The step counter starts at 1; Next slews to step 2 and waits for the mount.
            Driving(() => ((Button)screen.Controls.Find("btnSlewNextStep", true).Single()).PerformClick(), f => true);
            app.OnUI(() =>
            {
                Assert.False(ASCOMscopeCtl.gASCOMScopeConn.Slewing);
                Assert.Equal(centreRA - ra, ASCOMscopeCtl.gASCOMScopeConn.RightAscension, 6);
                Assert.Equal(centreDec - dec, ASCOMscopeCtl.gASCOMScopeConn.Declination, 6);
                screen.Close();
            });
        }
    }
}
