/*
 * Event handlers for the preferences form that copy values chosen in other dialogs into its
 * controls, plus the form's startup. Choosing a city turns the returned decimal latitude and
 * longitude into degree, minute and second boxes, a hemisphere choice and a signed decimal text.
 * The G2V dialog supplies a chart magnitude limit. Colour and font pickers store their choice on a
 * button's BackColor or a text box's Font and then call drawColourFontDemo. Load keeps gStartup
 * true only while startup() runs, and each handler reports exceptions through AwbMsg.MsgFatal with
 * its own method name.
 */
using Microsoft.VisualBasic;
using global::System;
using global::System.IO;
using global::System.Text;
using global::System.Data;
using EvroRio;
using ObneFen;

using global::System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

using System.Runtime.CompilerServices;


using AWBDALLib;

using System.Globalization;

using AWBSunLib;
using AWBMoonLib;
using AWBPlanetsLib;
using AWBPlanetsVSOP87Lib;

namespace astro
{
    public partial class frmPreferences : Form
    {
        private void btnSelectLatLongByCity_Click(object sender, EventArgs e)
        {
            try
            {
                using (frmCities f = new frmCities())
                {
                    f.ShowDialog();
                    // The boxes are filled only when the city dialog reports exitOK; otherwise the
                    // coordinates already entered stay as they were.
                    if (f.exitOK)
                    {
                        int hh = 0;
                        int mm = 0;
                        double ss = 0;

                        // DecimalToHMS fills hh, mm and ss by reference. The same three variables
                        // are reused for latitude below, so every longitude value must be written
                        // to the form before that second call.
                        calc.DecimalToHMS(f.longitude, ref hh, ref mm, ref ss);

                        // Degrees are shown without a sign because the East/West combo carries it.
                        // The "00" format rounds seconds to a whole number, so 12.6 becomes "13".
                        txtLongitudeDegs.Text = Math.Abs(hh).ToString(CultureInfo.InvariantCulture);
                        txtLongitudeMins.Text = mm.ToString(CultureInfo.InvariantCulture);
                        txtLongitudeSecs.Text = ss.ToString("00", CultureInfo.InvariantCulture);
                        // A longitude of exactly zero is labelled East.
                        if (f.longitude < 0D)
                        {
                            cbLongEastWest.Text = "West";
                        }
                        else
                        {
                            cbLongEastWest.Text = "East";
                        }

                        calc.DecimalToHMS(f.latitude, ref hh, ref mm, ref ss);

                        txtLatitudeDegs.Text = Math.Abs(hh).ToString(CultureInfo.InvariantCulture);
                        txtLatitudeMins.Text = mm.ToString(CultureInfo.InvariantCulture);
                        txtLatitudeSecs.Text = ss.ToString("00", CultureInfo.InvariantCulture);
                        // A latitude of exactly zero, the equator, is labelled North.
                        if (f.latitude < 0D)
                        {
                            cbLatNorthSouth.Text = "South";
                        }
                        else
                        {
                            cbLatNorthSouth.Text = "North";
                        }

                        // The two-section format writes an explicit sign and at most four
                        // decimals. For example, latitude 51.47791 gives "+51.4779", and longitude
                        // -0.0015 gives "-000.0015".
                        txtCalcLatitude.Text = f.latitude.ToString("+00.0###;-00.0###", CultureInfo.InvariantCulture);
                        txtCalcLongitude.Text = f.longitude.ToString("+000.0###;-000.0###", CultureInfo.InvariantCulture);
                    }
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod()!.Name);
            }
        }

        private void chkDeepSkyShowSize_CheckedChanged(object? sender, EventArgs e)
        {
        }

        private void CheckBox1_CheckedChanged(object? sender, EventArgs e)
        {
        }

        private void chkASCOMAltWarning_CheckedChanged(object? sender, EventArgs e)
        {
        }

        

        private void chkDeepSkyShowSize_CheckedChanged_1(object? sender, EventArgs e)
        {
        }

        private void btnG2VFilter_Click(object sender, EventArgs e)
        {
            try
            {
                using (frmG2vStars f = new frmG2vStars())
                {
                    // The magnitude limit is copied once the dialog closes, whichever button
                    // closed it.
                    f.ShowDialog();

                    txtChartG2StarMagLimit.Text = f.ChartG2StarMagLimit.ToString(CultureInfo.InvariantCulture);
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod()!.Name);
            }
        }


        private void cmdGridLinesRADecColour_Click(object sender, EventArgs e)
        {
            try
            {
                // The button's BackColor is where the chosen colour is kept. Cancel leaves it
                // unchanged, but the demo is redrawn either way.
                if (ColorDialog1.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    cmdGridLinesRADecColour.BackColor = ColorDialog1.Color;
                }

                drawColourFontDemo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod()!.Name);
            }
        }

        private void cmdGridLinesAltAzColour_Click(object sender, EventArgs e)
        {
            try
            {
                if (ColorDialog1.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    cmdGridLinesAltAzColour.BackColor = ColorDialog1.Color;
                }

                drawColourFontDemo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod()!.Name);
            }
        }

        private void CmdFontGridLineRADecLabels_Click(object sender, EventArgs e)
        {
            try
            {
                // Loading the text box's current font into the dialog makes it open on the present
                // choice. The text box's Font property is where the selection is stored.
                FontDialog1.Font = txtFontGridLineRADecLabels.Font;
                if (FontDialog1.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    txtFontGridLineRADecLabels.Font = FontDialog1.Font;
                }

                drawColourFontDemo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod()!.Name);
            }
        }

        private void CmdFontGridLineAltAzLabels_Click(object sender, EventArgs e)
        {
            try
            {
                FontDialog1.Font = txtFontGridLineAltAzLabels.Font;
                if (FontDialog1.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    txtFontGridLineAltAzLabels.Font = FontDialog1.Font;
                }

                drawColourFontDemo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod()!.Name);
            }
        }

        private void cmdCelestialEquatorLineColour_Click(object sender, EventArgs e)
        {
            try
            {
                if (ColorDialog1.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    cmdCelestialEquatorLineColour.BackColor = ColorDialog1.Color;
                }

                drawColourFontDemo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod()!.Name);
            }
        }


        private void Label54_Click(object? sender, EventArgs e)
        {
        }

        private void Label62_Click(object? sender, EventArgs e)
        {
        }

        private void frmPreferences_Load(object? sender, EventArgs e)
        {
            try 
            {
                // The camera page is removed before startup() runs, so it is never shown on this
                // form.
                tabControlASCOM.TabPages.Remove(tabASCOMCamera);

                // gStartup is set before centring and startup() and cleared straight after, so it
                // is true only while the form is being filled during load.
                gStartup = true;

                My.MyProject.Forms.frmMDI.utlCenterForm(this, true);

                startup();

                gStartup = false;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod()!.Name);
                return;
            }


            finally
            {
                // The finally block clears gStartup even when startup() throws and the catch
                // returns early, so a failed load cannot leave the flag set.
                gStartup = false;
            }
        }
    }
}
