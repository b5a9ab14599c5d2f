using System;
using System.Drawing;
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
    /// Setup - Preferences: what is changed and saved there is what the program uses and what the
    /// dialog shows when it is opened again; a place out of range is refused.
    /// </summary>
    [Collection("The program")]
    public class PreferencesTests
    {
        private readonly TheProgram app;

        public PreferencesTests(TheProgram pApp)
        {
            app = pApp;
        }

        [Fact]
        public void SavedPlaceTimeZoneColourAndNGCFilterAreUsedAndShownWhenOpenedAgain()
        {
            byte[] before = File.ReadAllBytes(globalConsts.MySettingsFile);
            try
            {
                frmPreferences pref = OpenFromTheMenu();
                Answering<frmCities>(() => pref._btnSelectLatLongByCity.PerformClick(), cities =>
                {
                    // Places less than a degree west of Greenwich or south of the equator keep their sign.
                    string Shown(string pCity, string pColumn) => cities.grdCities.Rows.Cast<DataGridViewRow>().Single(r => ((cityList)r.DataBoundItem).city == pCity).Cells[pColumn].FormattedValue.ToString();
                    cities.cbCountry.SelectedItem = "United Kingdom";
                    Assert.StartsWith("-000", Shown("London", "longitudeStr"));
                    cities.cbCountry.SelectedItem = "Ecuador";
                    Assert.StartsWith("-00", Shown("Quito", "latitudeStr"));
                    cities.cbCountry.SelectedItem = "Australia";
                    DataGridViewRow row = cities.grdCities.Rows.Cast<DataGridViewRow>().Single(r => ((cityList)r.DataBoundItem).city == "Brisbane");
                    cities.grdCities.CurrentCell = row.Cells[0];
                    cities.btnOK.PerformClick();
                });
                var said = app.Answering(() =>
                {
                    // Brisbane keeps no summer time, so the copy for the VB screens is the same all year.
                    pref.cbTimeZones.SelectedValue = "Australia/Brisbane";
                    pref.cmdEclipticLineColour.BackColor = Color.Red;
                    pref.rgNGCFilterShownICOnly.Checked = true;
                    pref.RgNGCFilterOff.Checked = true;
                    pref.btnSave.PerformClick();
                });
                Assert.Equal(new[] { "All preferences have been saved" }, said);
                Close(pref);

                app.OnUI(() =>
                {
                    // The city list gives Brisbane as 27.4997 S 153.1667 E; the boxes keep whole seconds.
                    Assert.InRange(globalSettings.UserLatitude, -27.4997 - 0.0003, -27.4997 + 0.0003);
                    Assert.InRange(globalSettings.UserLongitude, 153.1667 - 0.0003, 153.1667 + 0.0003);
                    Assert.Equal("Australia/Brisbane", globalSettings.UserTZInfo.Id);
                    Assert.Equal(Color.Red.ToArgb(), globalSettings.ColourChartEclipticLine.ToArgb());
                    Assert.Equal("IC", globalSettings.NGCShowNGCorICorBoth);
                    Assert.Equal("N", globalSettings.NGCFilterActive);
                    // The VB screens' copy: degrees north and east positive, zone hours east of UT.
                    object vb = VBSettings();
                    Assert.InRange(Convert.ToDouble(VB(vb, "latitude")), -27.4997 - 0.0003, -27.4997 + 0.0003);
                    Assert.InRange(Convert.ToDouble(VB(vb, "longitude")), 153.1667 - 0.0003, 153.1667 + 0.0003);
                    Assert.Equal(10, VB(vb, "TimeZone"));
                    Assert.Equal(0, VB(vb, "DayLightSaving"));
                });

                // Opened again as the VB screens open it, on the NGC filter tab.
                frmPreferences again = null;
                Answering<frmPreferences>(() =>
                {
                    using (var f = new frmPreferences())
                    {
                        f.tabPreferences.SelectedIndex = globalConsts.gNGCFilterTabIndex;
                        f.ShowDialog();
                    }
                }, f =>
                {
                    again = f;
                    Assert.Same(f._TabNGCFilter, f.tabPreferences.SelectedTab);
                    Assert.True(f.rgNGCFilterShownICOnly.Checked);
                    Assert.True(f.RgNGCFilterOff.Checked);
                    Assert.Equal("27", f.txtLatitudeDegs.Text);
                    Assert.Equal("South", f.cbLatNorthSouth.Text);
                    Assert.Equal("153", f.txtLongitudeDegs.Text);
                    Assert.Equal("East", f.cbLongEastWest.Text);
                    Assert.Equal("Australia/Brisbane", f.cbTimeZones.SelectedValue);
                    Assert.Equal(Color.Red.ToArgb(), f.cmdEclipticLineColour.BackColor.ToArgb());
                    f.Close();
                });
                Assert.NotNull(again);
            }
            finally
            {
                Restore(before);
            }
        }

        [Fact]
        public void APlaceOutOfRangeIsRefusedWithItsOwnMessageAndThePolesAndDateLineAreTaken()
        {
            byte[] before = File.ReadAllBytes(globalConsts.MySettingsFile);
            try
            {
                frmPreferences pref = OpenFromTheMenu();
                var said = app.Answering(() => { Place(pref, "95", "0", "0", "North", "0", "0", "0", "East"); pref.btnSave.PerformClick(); });
                Assert.Equal(new[] { "Invalid Latitude of 95 - must be betwen -90 and +90 - please reenter" }, said);
                Assert.Equal(before, File.ReadAllBytes(globalConsts.MySettingsFile));

                // 180 degrees and one second west: the sign is put on before the check.
                said = app.Answering(() => { Place(pref, "0", "0", "0", "North", "180", "0", "1", "West"); pref.btnSave.PerformClick(); });
                Assert.Single(said);
                Assert.StartsWith("Invalid Longitude of -180.0002", said[0]);
                Assert.Equal(before, File.ReadAllBytes(globalConsts.MySettingsFile));

                // A box that holds no number stops the save too.
                said = app.Answering(() => { Place(pref, "4x", "0", "0", "North", "0", "0", "0", "East"); pref.btnSave.PerformClick(); });
                Assert.DoesNotContain("All preferences have been saved", said);
                Assert.Equal(before, File.ReadAllBytes(globalConsts.MySettingsFile));

                // The limits themselves are places: the south pole on the date line.
                said = app.Answering(() => { Place(pref, "90", "0", "0", "South", "180", "0", "0", "West"); pref.btnSave.PerformClick(); });
                Assert.Equal(new[] { "All preferences have been saved" }, said);
                app.OnUI(() =>
                {
                    Assert.Equal(-90.0, globalSettings.UserLatitude, 6);
                    Assert.Equal(-180.0, globalSettings.UserLongitude, 6);
                    Assert.Equal("-90.0", pref.txtCalcLatitude.Text);
                    Assert.Equal("-180.0", pref.txtCalcLongitude.Text);
                });
                Close(pref);
            }
            finally
            {
                Restore(before);
            }
        }

        private static void Place(frmPreferences pForm, string pLatD, string pLatM, string pLatS, string pNS, string pLongD, string pLongM, string pLongS, string pEW)
        {
            pForm.txtLatitudeDegs.Text = pLatD;
            pForm.txtLatitudeMins.Text = pLatM;
            pForm.txtLatitudeSecs.Text = pLatS;
            pForm.cbLatNorthSouth.Text = pNS;
            pForm.txtLongitudeDegs.Text = pLongD;
            pForm.txtLongitudeMins.Text = pLongM;
            pForm.txtLongitudeSecs.Text = pLongS;
            pForm.cbLongEastWest.Text = pEW;
        }

        /// <summary>Setup - Preferences is a dialog: clicks the entry and waits for it to show.</summary>
        private frmPreferences OpenFromTheMenu()
        {
            app.Main.BeginInvoke((Action)(() => app.ClickMenu("mnuSetupPreferences")));
            frmPreferences pref = WaitFor<frmPreferences>();
            Assert.NotNull(pref);
            return pref;
        }

        /// <summary>Closes the dialog and waits until the menu entry's handler has finished.</summary>
        private void Close(Form pForm)
        {
            app.OnUI(() => pForm.Close());
            app.OnUI(() => { });
        }

        /// <summary>The shown dialog of type T, once its Load has run (Mono raises Shown after Load).</summary>
        private static T WaitFor<T>() where T : Form
        {
            FieldInfo shown = typeof(Form).GetField("shown_raised", BindingFlags.NonPublic | BindingFlags.Instance);
            DateTime until = DateTime.Now.AddSeconds(30);
            while (DateTime.Now < until)
            {
                T f = Application.OpenForms.OfType<T>().FirstOrDefault(x => x.Visible && x.IsHandleCreated && (shown == null || (bool)shown.GetValue(x)));
                if (f != null)
                    return f;
                Thread.Sleep(100);
            }
            return null;
        }

        /// <summary>Runs pStep on the window thread; pAnswer runs on the dialog of type T that it shows.</summary>
        private void Answering<T>(Action pStep, Action<T> pAnswer) where T : Form
        {
            ModalSteps dialog = ModalSteps.When(pAnswer);
            app.OnUI(pStep);
            dialog.Done();
        }

        private static object VBSettings() => typeof(frmMDI).Assembly.GetType("My.MySettings").GetProperty("Default").GetValue(null);

        private static object VB(object pSettings, string pName) => pSettings.GetType().GetProperty(pName).GetValue(pSettings);

        /// <summary>Puts back the settings the program had before the test, on both sides.</summary>
        private void Restore(byte[] pSettingsFile)
        {
            foreach (Form f in Application.OpenForms.OfType<frmPreferences>().ToList())
                app.OnUI(() => f.Close());
            File.WriteAllBytes(globalConsts.MySettingsFile, pSettingsFile);
            app.OnUI(() =>
            {
                globalSettings.InitGlobals();
                typeof(frmMDI).Assembly.GetType("astro.StartUp").GetMethod("CopyPlaceToMySettings", BindingFlags.Static | BindingFlags.NonPublic | BindingFlags.Public).Invoke(null, null);
            });
        }
    }
}
