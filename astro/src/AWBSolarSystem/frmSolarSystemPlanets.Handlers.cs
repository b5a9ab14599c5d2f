/*
 * Event handlers turn user actions and timer ticks into recalculations of the shown date, planet
 * positions, moon data and Jupiter's satellites. Two animation timers step dtpDateLocal by a
 * chosen number of days per tick and redraw either the heliocentric ecliptic or the celestial
 * view. Each timer is started and stopped by a button whose Tag holds "Start" or "Stop". The
 * monthly moon controls parse a day index from their control Name and copy that row of
 * _MoonMonthlyData into the detail fields. The Jupiter handlers copy or shift a separate Jupiter
 * date pair, compute positions and events, then fill the event grid and redraw the system.
 */
using EvroRio;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace AWBSolarSystem
{
    public partial class frmSolarSystemPlanets: Form
    {
        // Event calls

        private void btnEclipticAnimate_Click(object sender, EventArgs e)
        {
            try
            {
                // The button's Tag is the toggle state. Any Tag other than exactly "Start", null
                // included, takes the stop branch, so the first click starts the animation only if
                // the Tag was set to "Start" beforehand.
                if (Conversions.ToString(btnEclipticAnimate.Tag) == "Start")
                {
                    // The track bar value is scaled by 100 into milliseconds, so a value of 5
                    // gives a 500 ms tick. A value of 0 gives an interval of 0, which the Timer
                    // rejects with an exception that the catch below reports.
                    TmrAnimateHelioEcliptic.Interval = TbEclipticAnimationSpeed.Value * 100;
                    TmrAnimateHelioEcliptic.Enabled = true;
                    TmrAnimateHelioEcliptic.Start();

                    // Tag and Text change together, so the next click takes the other branch and
                    // the caption names the action that click will perform.
                    btnEclipticAnimate.Tag = "Stop";
                    btnEclipticAnimate.Text = "Stop Animation";
                }
                else
                {
                    // In this file, only this branch and its celestial twin stop a timer. The tick
                    // handlers' year check returns early but leaves the timer enabled.
                    TmrAnimateHelioEcliptic.Stop();
                    TmrAnimateHelioEcliptic.Enabled = false;

                    btnEclipticAnimate.Tag = "Start";
                    btnEclipticAnimate.Text = "Start Animation";
                }
            }
            catch (Exception ex)
            {
                // Every handler ends in the same way. MsgFatal gets the message and the method
                // name from reflection, the handler returns normally, and any steps that had
                // already run stay applied.
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void TmrAnimateHelioEcliptic_Tick(object sender, EventArgs e)
        {
            try
            {
                // The tick does nothing once the year is 1900 or earlier, or 2100 or later. A step
                // that lands in 2100 makes every later tick return here, while the timer keeps
                // firing until the button stops it.
                if (dtpDateLocal.Value.Year <= gMinYear | dtpDateLocal.Value.Year >= gMaxYear)
                    return;

                // The interval is read again on every tick, so moving the speed bar changes the
                // pace while the animation runs, at the same 100 ms per unit.
                TmrAnimateHelioEcliptic.Interval = TbEclipticAnimationSpeed.Value * 100;
                // The decimal day step is converted to double, so a fractional value moves the
                // picker by part of a day. A date outside the picker's MinDate or MaxDate throws,
                // and the catch reports it.
                dtpDateLocal.Value = dtpDateLocal.Value.AddDays((double)nudHelioEclipticAnimationDays.Value);
                // CalculateTimes runs after the picker has moved. The rise and set displays read
                // gLocalDateTime only after the position pass. The flag pair (true, false) selects
                // the heliocentric ecliptic redraw, and the celestial tick passes the reverse
                // pair.
                CalculateTimes();
                CalculateAllPlanetPositions(true, false);
                ShowSunRiseSet(gLocalDateTime);
                showMoonRiseSet(gLocalDateTime);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void Button1_Click(object sender, EventArgs e)
        {
            try
            {
                // The using block creates the dialog on each click and disposes it when ShowDialog
                // returns. The dialog gets the same Image object that pbCelestial holds, not a
                // copy.
                using (frmEclipticModal modal = new frmEclipticModal())
                {
                    modal.gimage = pbCelestial.Image;
                    modal.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnCelestialEclipticAnimate_Click(object sender, EventArgs e)
        {
            try
            {
                // The toggle works like the ecliptic button but on its own timer and speed bar.
                // Both animations can run at once, and both advance dtpDateLocal.
                if (Conversions.ToString(btnCelestialEclipticAnimate.Tag) == "Start")
                {
                    TmrAnimateCelestialEcliptic.Interval = tbCelestialEclipticAnimSpeed.Value * 100;
                    TmrAnimateCelestialEcliptic.Enabled = true;
                    TmrAnimateCelestialEcliptic.Start();

                    btnCelestialEclipticAnimate.Tag = "Stop";
                    btnCelestialEclipticAnimate.Text = "Stop Animation";
                }
                else
                {
                    TmrAnimateCelestialEcliptic.Stop();
                    TmrAnimateCelestialEcliptic.Enabled = false;

                    btnCelestialEclipticAnimate.Tag = "Start";
                    btnCelestialEclipticAnimate.Text = "Start Animation";
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void TimerAnimateCelestialEcliptic_Tick(object sender, EventArgs e)
        {
            try
            {
                if (dtpDateLocal.Value.Year <= gMinYear | dtpDateLocal.Value.Year >= gMaxYear)
                    return;

                TmrAnimateCelestialEcliptic.Interval = tbCelestialEclipticAnimSpeed.Value * 100;
                dtpDateLocal.Value = dtpDateLocal.Value.AddDays((double)nudCelestialEclipticAnimationDays.Value);
                CalculateTimes();
                // The picture goes back to the celestial resource image before positions are
                // recomputed, so this tick's plot starts from that image and not from the previous
                // frame.
                pbCelestial.Image = astro.Resources.celestial;
                CalculateAllPlanetPositions(false, true);
                ShowSunRiseSet(gLocalDateTime);
                showMoonRiseSet(gLocalDateTime);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void txtLabel_0_TextChanged(object sender, EventArgs e)
        {
        }
        
        private void txtLabel_0_Enter(object sender, EventArgs e)
        {
            try
            {
                // The search for "_" starts at index 2, so an underscore at position 0 or 1 is
                // skipped. For "txtLabel_12" the underscore is at 8, the substring is "12", and
                // row 12 is shown. "_txtLabel_3" gives 3 in the same way. A tail that is not
                // numeric makes Conversions.ToInteger throw.
                string strName = ((TextBox)sender).Name;
                int intIndex = strName.IndexOf("_", 2, StringComparison.InvariantCulture);
                int intDay = Conversions.ToInteger(strName.Substring(intIndex + 1));

                // Columns 0 to 3 are copied straight into the detail boxes, and column 5 gets a
                // unit suffix. Column 4 holds a status code, not display text.
                txtMonthlyMoonRiseSet.Text = _MoonMonthlyData[intDay, 0];
                txtMonthlyMoonRiseSetAz.Text = _MoonMonthlyData[intDay, 1];
                txtMonthlyMoonAge.Text = _MoonMonthlyData[intDay, 2];
                txtMonthlyMoonPhase.Text = _MoonMonthlyData[intDay, 3];
                txtMonthlyMoonDistance.Text = _MoonMonthlyData[intDay, 5] + " km at midday UTC";
                // Codes 0 to 4 each pick a message. Any other integer matches no case and leaves
                // the previous message in place.
                int UpDownMsg = Conversions.ToInteger(_MoonMonthlyData[intDay, 4]);
                switch (UpDownMsg)
                {
                    case 3:
                        {
                            txtMonthlyMoonMsg.Text = "Down all day";
                            break;
                        }

                    case 1:
                        {
                            txtMonthlyMoonMsg.Text = "No moon rise";
                            break;
                        }

                    case 2:
                        {
                            txtMonthlyMoonMsg.Text = "No moon set";
                            break;
                        }

                    case 0:
                        {
                            txtMonthlyMoonMsg.Text = "Rises and sets today";
                            break;
                        }

                    case 4:
                        {
                            txtMonthlyMoonMsg.Text = "Up all day";
                            break;
                        }
                }

                // The title shows intDay + 1, so txtLabel_12 is titled day 13. Day and month are
                // zero-padded with the invariant culture, and the year uses the default ToString.
                // intDay 4 in month 3 gives "05/03/" followed by the year.
                FrameMoon.Text = "Moon Data for " +
                                      (intDay + 1).ToString("00", System.Globalization.CultureInfo.InvariantCulture)
                                      + "/" + dtpDateLocal.Value.Month.ToString("00", System.Globalization.CultureInfo.InvariantCulture)
                                      + "/" + dtpDateLocal.Value.Year.ToString() + " (click on a date field above)";
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void imgLabel_0_Enter(object sender, EventArgs e)
        {
            try
            {
                // The search starts at index 0 here, so the first underscore in the name must be
                // the one before the number: "imgPhase_7" yields 7.
                string strName = ((PictureBox)sender).Name;
                int intIndex = strName.IndexOf("_", StringComparison.InvariantCulture);
                int intDay = Conversions.ToInteger(strName.Substring(intIndex + 1));

                txtMonthlyMoonRiseSet.Text = _MoonMonthlyData[intDay, 0];
                txtMonthlyMoonRiseSetAz.Text = _MoonMonthlyData[intDay, 1];
                txtMonthlyMoonAge.Text = _MoonMonthlyData[intDay, 2];
                txtMonthlyMoonPhase.Text = _MoonMonthlyData[intDay, 3];
                txtMonthlyMoonDistance.Text = _MoonMonthlyData[intDay, 5] + " km at midday UTC";
                int UpDownMsg = Conversions.ToInteger(_MoonMonthlyData[intDay, 4]);
                // This code-to-message mapping repeats the one in the text box handler, so a
                // change to either must be made in both.
                switch (UpDownMsg)
                {
                    case 3:
                        {
                            txtMonthlyMoonMsg.Text = "Down all day";
                            break;
                        }

                    case 1:
                        {
                            txtMonthlyMoonMsg.Text = "No moon rise";
                            break;
                        }

                    case 2:
                        {
                            txtMonthlyMoonMsg.Text = "No moon set";
                            break;
                        }

                    case 0:
                        {
                            txtMonthlyMoonMsg.Text = "Rises and sets today";
                            break;
                        }

                    case 4:
                        {
                            txtMonthlyMoonMsg.Text = "Up all day";
                            break;
                        }
                }

                FrameMoon.Text = "Moon Data for " +
                                      (intDay + 1).ToString("00", System.Globalization.CultureInfo.InvariantCulture)
                                      + "/" + dtpDateLocal.Value.Month.ToString("00", System.Globalization.CultureInfo.InvariantCulture)
                                      + "/" + dtpDateLocal.Value.Year.ToString() + " (click on a date field above)";
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void txtRiseAz_TextChanged(object sender, EventArgs e)
        {
        }

        private void btnDayPlusOne_Click(object sender, EventArgs e)
        {
            try
            {
                dtpDateLocal.Value = dtpDateLocal.Value.AddDays(1);
                // PerformClick raises Click on the Calculate button, which is wired to
                // btnCalculate_Click, so the full recalculation runs for the new date. It does
                // nothing when the button cannot be selected, for example when it is disabled or
                // hidden, and then the picker moves without a recalculation.
                btnCalculate.PerformClick();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnDayMinusOne_Click(object sender, EventArgs e)
        {
            try
            {
                // This mirrors the plus-one handler, one day back, with the same PerformClick
                // condition and the same MinDate limit on the picker.
                dtpDateLocal.Value = dtpDateLocal.Value.AddDays(-1);
                btnCalculate.PerformClick();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void txtLabel_6_GotFocus(object sender, EventArgs e)
        {
            try
            {
                string strName = ((TextBox)sender).Name;
                int intIndex = strName.IndexOf("_", 2, StringComparison.InvariantCulture);
                // The name is parsed as in the Enter handler, but the number indexes
                // _MoonMonthlytxtLabels. The highlight lands on the focused box only if list index
                // n holds txtLabel_n.
                int intDay = Conversions.ToInteger(strName.Substring(intIndex + 1));

                // Yellow marks the focused day, and the LostFocus handlers set it back to white.
                _MoonMonthlytxtLabels[intDay].BackColor = Color.Yellow;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void imgLabel_6_GotFocus(object sender, EventArgs e)
        {
            try
            {
                string strName = ((PictureBox)sender).Name;
                int intIndex = strName.IndexOf("_", StringComparison.InvariantCulture);
                int intDay = Conversions.ToInteger(strName.Substring(intIndex + 1));

                // A picture box that gains focus highlights the text box at the same index, not
                // itself.
                _MoonMonthlytxtLabels[intDay].BackColor = Color.Yellow;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void txtLabelMoon_LostFocus(object sender, EventArgs e)
        {
            try
            {
                string strName = ((TextBox)sender).Name;
                int intIndex = strName.IndexOf("_", 2, StringComparison.InvariantCulture);
                int intDay = Conversions.ToInteger(strName.Substring(intIndex + 1));
                _MoonMonthlytxtLabels[intDay].BackColor = Color.White;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void imgLabel_LostFocus(object sender, EventArgs e)
        {
            try
            {
                string strName = ((PictureBox)sender).Name;
                int intIndex = strName.IndexOf("_", StringComparison.InvariantCulture);
                int intDay = Conversions.ToInteger(strName.Substring(intIndex + 1));
                _MoonMonthlytxtLabels[intDay].BackColor = Color.White;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void tpMonthlyMoon_Click(object sender, EventArgs e)
        {
            try
            {
                // This runs on every SelectedIndexChanged of tcResults, so the check limits the
                // work to changes that land on the monthly moon page.
                if (tcResults.SelectedTab == tpMonthlyMoon)
                {
                    // Day d maps to list index d − 1, so day 1 is index 0 and day 31 is index 30.
                    // Moving focus raises that box's Enter and GotFocus events, as a user click
                    // would. A list with fewer entries than the day number throws.
                    _MoonMonthlytxtLabels[dtpDateLocal.Value.Day - 1].Select();
                    _MoonMonthlytxtLabels[dtpDateLocal.Value.Day - 1].Focus();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void CalcJupiterMoons()
        {
            try
            {
                // The Jupiter pair is reset to the main local and UTC times, which drops any
                // offset added with the step buttons.
                gLocalJupiterDateTime = gLocalDateTime;
                gUTCJupiterDateTime = gUTCDateTime;
                setAndShowJupiterDateTime(0);
                showJupiterSystem(0);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void showJupiterSystem(int pIncrementMins)
        {
            try
            {
                // The offset is applied first because the calculation below reads
                // gUTCJupiterDateTime.
                setAndShowJupiterDateTime(pIncrementMins);
                jupiterMoons jm = new jupiterMoons();

                // These start empty, and calcJupiterPoistionAndEvents fills them through the ref
                // parameters. The event list then goes to the grid, and the coordinates and daily
                // visibility go to the drawing.
                jupiterMoons.JovianDataAndCoordinates jdc = default;
                System.Collections.Generic.List<JupiterSatsEventList> jsel = null;
                jupiterMoons.gDailyVisibility[] dailyVis = null;
                jm.calcJupiterPoistionAndEvents(gUTCJupiterDateTime, ref jdc, ref jsel, ref dailyVis);
                displayJupiterMoonsEvents(jsel);
                drawJupiterAndMoons(jdc, dailyVis);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void drawJupiterAndMoons(jupiterMoons.JovianDataAndCoordinates pJdc,
                                                     jupiterMoons.gDailyVisibility[] pDailyVis)
        {
            try
            {
                // A property cannot be passed by ref, so the picture box goes through a local
                // variable and is written back afterwards, which keeps any PictureBox the drawing
                // code hands back.
                PictureBox picJup = picJupitersMoons;
                drawJupiterSystem.drawJupiterSystem(ref picJup, pJdc, pDailyVis, gUTCJupiterDateTime);
                picJupitersMoons = picJup;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void displayJupiterMoonsEvents(System.Collections.Generic.List<JupiterSatsEventList> pList)
        {
            try
            {
                // Clearing DataSource first detaches the old list before the grid is
                // reinitialised. Binding stays off until all four columns exist.
                GridJupiterEvents.DataSource = null;
                dataGridUtils.initReadOnlyDataViewGrid(GridJupiterEvents, true, (int)DataGridViewAutoSizeColumnsMode.DisplayedCells);

                // Each DataPropertyName must equal a public property of JupiterSatsEventList, or
                // that column gets no values from the list.
                int colnum = GridJupiterEvents.Columns.Add("date", "UTC");
                GridJupiterEvents.Columns[colnum].DataPropertyName = "eventDtm";
                colnum = GridJupiterEvents.Columns.Add("name", "Moon");
                GridJupiterEvents.Columns[colnum].DataPropertyName = "satelliteName";
                colnum = GridJupiterEvents.Columns.Add("type", "Type");
                GridJupiterEvents.Columns[colnum].DataPropertyName = "eventType";
                colnum = GridJupiterEvents.Columns.Add("description", "Description");
                GridJupiterEvents.Columns[colnum].DataPropertyName = "eventDescription";

                GridJupiterEvents.DataSource = pList;
                GridJupiterEvents.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells);
                // The column is looked up by the name "description" given at Add. If the two
                // strings differ, the indexer returns null and this assignment throws.
                GridJupiterEvents.Columns["description"].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                GridJupiterEvents.Focus();
                FieldValidation.UtlChangeCursor(1);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }


        private void btnJupiterMinus1Hr_Click(object sender, EventArgs e)
        {
            try
            {
                // Each step button passes a minute offset to showJupiterSystem: −60 here, −10 and
                // +10 for the two minute buttons, and +60 for the other hour button. These
                // handlers do not touch dtpDateLocal or the main date fields.
                showJupiterSystem(-60);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnJupiterMinus1Min_Click(object sender, EventArgs e)
        {
            try
            {
                showJupiterSystem(-10);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnJupiterAdd1Min_Click(object sender, EventArgs e)
        {
            try
            {
                showJupiterSystem(+10);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnJupiterAdd1Hr_Click(object sender, EventArgs e)
        {
            try
            {
                showJupiterSystem(+60);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void View_CheckedChanged(object sender, EventArgs e)
        {
            try
            {
                // The first checked button in this order sets the view. If none is checked,
                // gDrawingView keeps its previous value. CalcJupiterMoons then redraws from the
                // main date, so a view change also discards any step offset.
                if (rgJupiterMirrorView.Checked == true)
                {
                    drawJupiterSystem.gDrawingView = AWBSolarSystem.drawJupiterAndMoons.drawingViewType.mirror;
                }
                else if (rgJupiterInvertedView.Checked == true)
                {
                    drawJupiterSystem.gDrawingView = AWBSolarSystem.drawJupiterAndMoons.drawingViewType.inverted;
                }
                else if (rgJupiterTerrestrialView.Checked == true)
                {
                drawJupiterSystem.gDrawingView = AWBSolarSystem.drawJupiterAndMoons.drawingViewType.terrestrial;
                }

                CalcJupiterMoons();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void rbEclipticInnerPlanets_Click(object sender, EventArgs e)
        {
            try
            {
                // This calls btnCalculate_Click directly rather than through PerformClick, so the
                // recalculation runs even when the Calculate button is disabled. The outer-planets
                // and checkbox handlers below do the same.
                btnCalculate_Click(sender, e);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void rbEclipticOuterPlanets_CheckedChanged(object sender, EventArgs e)
        {
        }

        private void rbEclipticOuterPlanets_Click(object sender, EventArgs e)
        {
            try
            {
                btnCalculate_Click(sender, e);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void cbEclipticOuterPlanetsAndEarth_CheckedChanged(object sender, EventArgs e)
        {
        }

        private void cbEclipticOuterPlanetsAndEarth_Click(object sender, EventArgs e)
        {
            try
            {
                btnCalculate_Click(sender, e);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void ImgPhase_0_Click(object sender, EventArgs e)
        {
        }

        private void txtJulianDt_TextChanged(object sender, EventArgs e)
        {
        }

        private void _tbCelestialEclipticAnimSpeed_Scroll(object sender, EventArgs e)
        {
        }

        private void frmSolarSystemPlanets_FormClosed(object sender, FormClosedEventArgs e)
        {
            try
            {
                // The MDI form is reached through the shared My.MyProject.Forms instance, not
                // through this form's MdiParent, and is told to show its logo again.
                My.MyProject.Forms.frmMDI.RestablishMDILogo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void frmSolarSystemPlanets_Load(object sender, EventArgs e)
        {
        }

        private void _txtLabel_3_TextChanged(object sender, EventArgs e)
        {
        }
    }
}
