/*
 * Handles the preferences form's colour, font, numeric-entry and estimate controls, and draws
 * preview pictures of the chart from the choices not yet saved. A chosen colour is stored only as
 * the BackColor of the button that picked it, and the demo drawing routines read those BackColors
 * together with the text boxes' fonts and a few globalSettings values. The shared dco drawing
 * object is bound to a new bitmap with SetGraphicsObject at the start of each demo, so every
 * routine must rebind it before drawing. Most handlers wrap their work in try/catch and report any
 * exception through AwbMsg.MsgFatal, tagged with the current method's name.
 */
using ObneFen;
using System;

using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using static EvroRio.FieldValidation;
using EvroRio;
using AWBDALLib;

namespace astro
{
    public partial class frmPreferences
    {

        #region Event Handlers

        /// <summary>
        /// Picks the constellation-name colour. On OK the choice is kept only as this button's
        /// BackColor, which drawColourFontDemo reads for the "Taurus" label. The preview is redrawn
        /// even when the dialog is cancelled.
        /// </summary>
        private void CmdBackgroundColour_4_Click(System.Object sender, System.EventArgs e)
            {
            try
                {

                if (this.ColorDialog1.ShowDialog() == DialogResult.OK)
                    this.CmdBackgroundColourConstNames.BackColor = ColorDialog1.Color;
                // The redraw is not limited to OK, so a cancelled dialog still re-renders the
                // preview. The Milky Way edges use fresh random jitter on each call, so they shift
                // slightly each time.
                drawColourFontDemo();

                }

            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }


            }

        /// <summary>
        /// Picks the constellation-shape colour. drawColourFontDemo uses it for the three stick
        /// lines that join the demo stars.
        /// </summary>
        private void CmdBackgroundColour_3_Click(System.Object sender, System.EventArgs e)
            {
            try
                {

                if (this.ColorDialog1.ShowDialog() == DialogResult.OK)
                    this.CmdBackgroundColourConstShapes.BackColor = ColorDialog1.Color;
                drawColourFontDemo();

                }
            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }

        /// <summary>
        /// Picks the MDI background colour. No preview is redrawn here because drawColourFontDemo
        /// never reads this button.
        /// </summary>
        private void CmdBackgroundColour_6_Click(System.Object sender, System.EventArgs e)
            {
            try
                {
                if (this.ColorDialog1.ShowDialog() == DialogResult.OK)
                    this.CmdMDIBackgroundColour.BackColor = ColorDialog1.Color;
                }
            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }

        /// <summary>
        /// Picks the object-name colour. The demo uses it for the Milky Way, Crab Nebula, Ecliptic
        /// and Celestial Equator labels.
        /// </summary>
        private void CmdBackgroundColour_7_Click(System.Object sender, System.EventArgs e)
            {
            try
                {
                if (this.ColorDialog1.ShowDialog() == DialogResult.OK)
                    this.CmdBackgroundColourObjectNames.BackColor = ColorDialog1.Color;
                drawColourFontDemo();

                }
            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }






        private void CmdChangeFont_3_Click(System.Object sender, System.EventArgs e)
            {

            }


        /// <summary>
        /// Counts how many NGC and IC catalogue objects the current deep-sky filter would let
        /// through. It fills the three total boxes and three percentage boxes, each rounded up to a
        /// whole percent.
        /// </summary>
        private void CmdEstimateNGCTotal_Click(System.Object sender, System.EventArgs e)
            {
            int nNGCTotal = 0;
            int nICTotal = 0;
            NGC2021 NGC2021Chk = new NGC2021();
            try
                {
                // Settings are saved only when every field validates. The filter test below takes
                // all its thresholds and switches from globalSettings.
                if (ValidateAllfields())
                    {
                    SaveApplicationSettings(true);
                    }

                // The cursor is switched with 0 here and switched back with 1 after the results
                // are written.
                UtlChangeCursor(0);
                // The loaded flag is cleared just before the catalogue is fetched into
                // ChartObjectsDataSets.NGC2021 for counting.
                ChartObjectsDataSets.NGC2021.NGC2021Loaded = false;
                dal.getAllNGC2021AsChartData();
                // The catalogue is indexed from 1 up to Total inclusive, so pos[0] is never read.
                for (int i = 1, loopTo = ChartObjectsDataSets.NGC2021.Total; i <= loopTo; i++)
                    {
                    // Passes each object's magnitude, X and Y size and type, together with every
                    // NGC filter setting. A true result means the object passes the filter and is
                    // counted.
                    if (NGC2021Chk.ChkNGC2021Filter(ChartObjectsDataSets.NGC2021.pos[i].VMAG, ChartObjectsDataSets.NGC2021.pos[i].Xsize, ChartObjectsDataSets.NGC2021.pos[i].Ysize, ChartObjectsDataSets.NGC2021.pos[i].chartObjectType, globalSettings.NGCFilterActive, globalSettings.NGCShowIfSmallerThan, globalSettings.NGCShowIfDimmerThan, globalSettings.NGCExcludeUnknownBrightness, globalSettings.NGCBrightThreshold, globalSettings.NGCExcludeUnknownSize, globalSettings.NGCSizeThreshold, globalSettings.NGCShowStars, globalSettings.NGCShowGC, globalSettings.NGCShowGAL, globalSettings.NGCShowNEB, globalSettings.NGCShowOC, globalSettings.NGCShowPN, globalSettings.NGCShowOther) == true)
                        {
                        // Only the code "N" counts as NGC. Any other value, including an empty
                        // one, is counted as IC.
                        if (ChartObjectsDataSets.NGC2021.pos[i].NGCorIC == "N")
                            {
                            nNGCTotal += 1;
                            }
                        else
                            {
                            nICTotal += 1;
                            }

                        }

                    }

                this.txtEstimateNGCTotal.Text = nNGCTotal.ToString(System.Globalization.CultureInfo.InvariantCulture);
                this.txtEstimateICTotal.Text = nICTotal.ToString(System.Globalization.CultureInfo.InvariantCulture);
                this.txtEstimateTotal.Text = (nNGCTotal + nICTotal).ToString(System.Globalization.CultureInfo.InvariantCulture);
                // Percentage of the whole catalogue that passes, rounded up. For example, 123 of
                // 1000 objects gives 12.3, shown as 13.
                this.txtEstimateTotalPcnt.Text = Convert.ToString(System.Math.Ceiling((double)(nNGCTotal + nICTotal) / ChartObjectsDataSets.NGC2021.Total * 100.0), System.Globalization.CultureInfo.InvariantCulture);
                // When the catalogue reports no NGC objects, the division is skipped and "0" is
                // shown. The IC branch below uses the same guard.
                if (ChartObjectsDataSets.NGC2021.totalNGC2021NGC > 0)
                    {
                    this.txtEstimateNGCPcnt.Text = Convert.ToString(System.Math.Ceiling((double)nNGCTotal / ChartObjectsDataSets.NGC2021.totalNGC2021NGC * 100.0), System.Globalization.CultureInfo.InvariantCulture);
                    }
                else
                    {
                    this.txtEstimateNGCPcnt.Text = "0";
                    }

                if (ChartObjectsDataSets.NGC2021.totalNGC2021IC > 0)
                    {
                    this.txtEstimateICPcnt.Text = Convert.ToString(System.Math.Ceiling((double)nICTotal / ChartObjectsDataSets.NGC2021.totalNGC2021IC * 100.0), System.Globalization.CultureInfo.InvariantCulture);
                    }
                else
                    {
                    this.txtEstimateICPcnt.Text = "0";
                    }

                UtlChangeCursor(1);
                }

            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }


            }

        /// <summary>
        /// Restricts this box to numeric keys. A zero result from UtlNumericOnly marks the key as
        /// handled, which stops the character from reaching the text box. The second argument is
        /// false here, as it is for the minutes boxes.
        /// </summary>
        private void f_ds_ini_KeyPress(Object sender, System.Windows.Forms.KeyPressEventArgs e)
            {
            int KeyAscii = Convert.ToInt32(e.KeyChar);
            try
                {
                if (UtlNumericOnly((short)KeyAscii, false) == 0)
                    {
                    e.Handled = true;
                    }

                else
                    {
                    e.Handled = false;
                    }
                }
            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }

        private void f_ds_ini_Enter(Object sender, System.EventArgs e)
            {
            }
        private void f_latitude_degs_ini_Enter(Object sender, System.EventArgs e)
            {
            }

        /// <summary>
        /// Same key filter as the other numeric boxes, but with the second argument true. The
        /// longitude-degrees and time-zone boxes also pass true.
        /// </summary>
        private void f_latitude_degs_ini_KeyPress(Object sender, System.Windows.Forms.KeyPressEventArgs e)
            {
            int KeyAscii = Convert.ToInt32(e.KeyChar);
            try
                {
                if (UtlNumericOnly((short)KeyAscii, true) == 0)
                    {
                    e.Handled = true;
                    }

                else
                    {
                    e.Handled = false;
                    }
                }
            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }

        private void f_latitude_mins_ini_Enter(Object sender, System.EventArgs e)
            {
            }

        /// <summary>
        /// Key filter for latitude minutes, with the second argument false.
        /// </summary>
        private void f_latitude_mins_ini_KeyPress(Object sender, System.Windows.Forms.KeyPressEventArgs e)
            {
            int KeyAscii = Convert.ToInt32(e.KeyChar);
            try
                {
                if (UtlNumericOnly((short)KeyAscii, false) == 0)
                    {
                    e.Handled = true;
                    }

                else
                    {
                    e.Handled = false;
                    }
                }
            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }

        private void f_longitude_degs_ini_Enter(Object sender, System.EventArgs e)
            {
            }

        /// <summary>
        /// Key filter for longitude degrees, with the second argument true.
        /// </summary>
        private void f_longitude_degs_ini_KeyPress(Object sender, System.Windows.Forms.KeyPressEventArgs e)
            {
            int KeyAscii = Convert.ToInt32(e.KeyChar);
            try
                {
                if (UtlNumericOnly((short)KeyAscii, true) == 0)
                    {
                    e.Handled = true;
                    }

                else
                    {
                    e.Handled = false;
                    }
                }
            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }

        private void f_longitude_mins_ini_Enter(Object sender, System.EventArgs e)
            {
            }

        /// <summary>
        /// Key filter for longitude minutes, with the second argument false.
        /// </summary>
        private void f_longitude_mins_ini_KeyPress(Object sender, System.Windows.Forms.KeyPressEventArgs e)
            {
            int KeyAscii = Convert.ToInt32(e.KeyChar);
            try
                {
                if (UtlNumericOnly((short)KeyAscii, false) == 0)
                    {
                    e.Handled = true;
                    }

                else
                    {
                    e.Handled = false;
                    }
                }
            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }





        private void f_tz_ini_Enter(Object sender, System.EventArgs e)
            {
            }

        /// <summary>
        /// Key filter for the time-zone box, with the second argument true.
        /// </summary>
        private void f_tz_ini_KeyPress(Object sender, System.Windows.Forms.KeyPressEventArgs e)
            {
            int KeyAscii = Convert.ToInt32(e.KeyChar);
            try
                {
                if (UtlNumericOnly((short)KeyAscii, true) == 0)
                    {
                    e.Handled = true;
                    }

                else
                    {
                    e.Handled = false;
                    }

                }
            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }

        /// <summary>
        /// When this form closes, the main MDI window is asked to restore its logo, through the
        /// project's default form instance.
        /// </summary>
        private void frmPreferences_FormClosed(object sender, System.Windows.Forms.FormClosedEventArgs e)
            {
            try
                {
                My.MyProject.Forms.frmMDI.RestablishMDILogo();
                }
            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }
        #endregion

        #region Functions and Subroutines

        /// <summary>
        /// Renders the colour and font preview into a new bitmap the size of picColourDemo, then
        /// builds the star spectral colour strip. Layers are painted in order, so the Milky Way
        /// bands lie under the frame, lines, stars and labels. Every pixel position is a fixed
        /// offset, from the box edges or from absolute coordinates.
        /// </summary>
        private void drawColourFontDemo()
            {

            try
                {
                // Chart colour and font demo picture box test
                Bitmap DemoBMP = new Bitmap(this.picColourDemo.Width, this.picColourDemo.Height);
                DrawGraphics DemoDG = new DrawGraphics();
                DemoDG.SetGraphicsObject(DemoBMP);
                // The box background comes from the saved globalSettings colour, not from a form
                // button.
                this.picColourDemo.BackColor = globalSettings.ColourChartBackground;

                // Builds a wavy band whose top edge sits near Height-70 and bottom edge near
                // Height-20. The top edge runs left to right and the bottom edge runs back right
                // to left. Each jitter value from rnd.Next(-5, 5) lies between -5 and 4.
                if (cbDrawMilkyWayOuterRegion.Checked == true)
                    {
                    int height = DemoBMP.Height - 70;
                    int heightchop = DemoBMP.Height - 20;
                    int xPoint = 0;
                    var rnd = new Random();
                    var polyOuter = new Point[81];
                    polyOuter[0] = new Point(0, height);
                    // Plots 38 top-edge points, stepping Width/40 each time. For a 400 px bitmap
                    // the step is 10, so xPoint ends at 380.
                    for (int n = 0; n <= 37; n++)
                        {
                        polyOuter[n] = new Point(xPoint, height + rnd.Next(-5, 5));
                        xPoint = (int)Math.Round(xPoint + DemoBMP.Width / 40.0);
                        }

                    // These two points fix the right side of the band at the exact bitmap width,
                    // joining the top edge to the bottom edge.
                    polyOuter[38] = new Point(DemoBMP.Width, height);
                    polyOuter[39] = new Point(DemoBMP.Width, heightchop);
                    // Walks back along the bottom edge from where the top loop stopped. For a 400
                    // px width, the 39 points run from 380 down to 0.
                    for (int n = 40; n <= 78; n++)
                        {
                        polyOuter[n] = new Point(xPoint, heightchop + rnd.Next(-5, 5));
                        xPoint = (int)Math.Round(xPoint - DemoBMP.Width / 40.0);
                        }

                    polyOuter[79] = new Point(0, DemoBMP.Height);
                    // The same radio button decides for both bands whether they are drawn as an
                    // outline or filled.
                    if (rbMilkyWayDrawAsLine.Checked == true)
                        {
                        DemoDG.AwbDrawPolygon(polyOuter, this.cmdMilkyWayOuterColour.BackColor);
                        }

                    else
                        {
                        DemoDG.AwbFillPolygon(polyOuter, this.cmdMilkyWayOuterColour.BackColor);
                        }
                    }

                // The inner band is narrower, near Height-50 to Height-30, and is built the same
                // way as the outer one. It is drawn after the outer band, so where they overlap it
                // lies on top.
                if (this.cbDrawMilkyWayInnerRegion.Checked == true)
                    {
                    int height = DemoBMP.Height - 50;
                    int heightchop = (DemoBMP.Height - 30);
                    var polyInner = new Point[81];
                    int xPoint = 0;
                    var rnd = new Random();
                    polyInner[0] = new Point(0, height);
                    for (int n = 0; (n <= 37); n++)
                        {
                        polyInner[n] = new Point(xPoint, height + rnd.Next(-5, 5));
                        xPoint = (int)Math.Round(xPoint + DemoBMP.Width / 40.0);
                        }

                    polyInner[38] = new Point(DemoBMP.Width, height);
                    polyInner[39] = new Point(DemoBMP.Width, heightchop);
                    for (int n = 40; n <= 78; n++)
                        {
                        polyInner[n] = new Point(xPoint, heightchop + rnd.Next(-5, 5));
                        xPoint = (int)Math.Round(xPoint - DemoBMP.Width / 40.0);
                        }

                    polyInner[79] = new Point(0, DemoBMP.Height);
                    if (this.rbMilkyWayDrawAsLine.Checked == true)
                        {
                        DemoDG.AwbDrawPolygon(polyInner, this.cmdMilkyWayInnerColour.BackColor);
                        }

                    else
                        {
                        DemoDG.AwbFillPolygon(polyInner, this.cmdMilkyWayInnerColour.BackColor);
                        }
                    }

                // The label is shown when either band is enabled.
                if ((this.cbDrawMilkyWayInnerRegion.Checked == true) | (this.cbDrawMilkyWayOuterRegion.Checked == true))
                    {
                    DemoDG.AwbPrintText("Milky Way", 12, DemoBMP.Height - 55, this.CmdBackgroundColourObjectNames.BackColor, this.txtFontObjectNames.Font);
                    }

                // Frame inset 10 px on every side. The two dotted axis lines through the centre
                // run from 7 px in, so they stick out 3 px past the frame.
                DemoDG.AwbEmptyRectangle(10, 10, this.picColourDemo.Width - 20, this.picColourDemo.Height - 20, this.cmdGridLinesAxisColour.BackColor);
                DemoDG.AwbDrawLine((int)Math.Round(this.picColourDemo.Width / 2.0), 7, (int)Math.Round(this.picColourDemo.Width / 2.0), this.picColourDemo.Height - 7, this.cmdGridLinesAxisColour.BackColor, 1, DashStyle.Dot);
                DemoDG.AwbDrawLine(7, (int)Math.Round(this.picColourDemo.Height / 2.0), this.picColourDemo.Width - 7, (int)Math.Round(this.picColourDemo.Height / 2.0), this.cmdGridLinesAxisColour.BackColor, 1, DashStyle.Dot);
                DemoDG.AwbPrintText("20", 11, (int)Math.Round(this.picColourDemo.Height / 2.0), this.cmdGridLinesAxisColour.BackColor, this.txtFontGridLineAxisLabels.Font);
                // The stick lines join star positions that are drawn next, with the stars painted
                // over the line ends. Endpoints and DrawStar coordinates must be changed together.
                DemoDG.AwbDrawLine(130, 94, 170, 150, this.CmdBackgroundColourConstShapes.BackColor);
                DemoDG.AwbDrawLine(130, 94, 190, 80, this.CmdBackgroundColourConstShapes.BackColor);
                DemoDG.AwbDrawLine(70, 80, 200, 110, this.CmdBackgroundColourConstShapes.BackColor);
                // Rebinds the shared dco to this bitmap, using the DSO drawing sizes from
                // globalSettings, so its stars land in the preview.
                this.dco.SetGraphicsObject(DemoBMP, globalSettings.getDSOdrawingSizes());
                this.dco.DrawStar(2, 130, 94);
                this.dco.DrawStar(3, 70, 80);
                this.dco.DrawStar(3, 200, 110);
                this.dco.DrawStar(4, 170, 150);
                this.dco.DrawStar(3, 190, 80);
                // The last point repeats the first, closing the border outline.
                var poly = new Point[] { new Point(50, 60), new Point(220, 60), new Point(220, 130), new Point(200, 130), new Point(200, 160), new Point(50, 160), new Point(50, 60) };
                DemoDG.AwbDrawPolygon(poly, this.cmdColourConstBorder.BackColor);
                DemoDG.AwbPrintText("Taurus", 10, 10, this.CmdBackgroundColourConstNames.BackColor, this.txtFontConstNames.Font);

                // Demo Objects
                DemoDG.AwbPrintText("Crab Nebula", 75, 67, this.CmdBackgroundColourObjectNames.BackColor, this.txtFontObjectNames.Font);
                // Demo ecliptic
                DemoDG.AwbDrawLine(10, this.picColourDemo.Height - 110, this.picColourDemo.Width - 10, this.picColourDemo.Height - 110, this.cmdEclipticLineColour.BackColor, 1, DashStyle.Dash);
                // Label placed one pixel below the dashed ecliptic line drawn at Height-110.
                DemoDG.AwbPrintText("Ecliptic", 12, this.picColourDemo.Height - 109, this.CmdBackgroundColourObjectNames.BackColor, this.txtFontObjectNames.Font);
                // Demo Celestial Equator
                for (int n = 10, loopTo = this.picColourDemo.Width - 10; n <= loopTo; n += 8)
                    DemoDG.AwbDrawPoint(n, this.picColourDemo.Height - 88, globalSettings.ColourChartCelestialEquatorLine, globalSettings.chartCelestialEquatorDotSize);
                // The equator dots above are spaced every 8 px from x = 10 to Width-10. They take
                // their colour and dot size from globalSettings, not from a form button.
                DemoDG.AwbPrintText("Celestial Equator (0 Dec)", 12, this.picColourDemo.Height - 85, this.CmdBackgroundColourObjectNames.BackColor, this.txtFontObjectNames.Font);

                // display star spectral colours
                this.picColourDemo.Image = DemoBMP;
                // Swatch width is the strip's width divided by the table's upper bound, rounded.
                // For example, a 300 px strip with an upper bound of 9 gives 33 px.
                int width = (int)Math.Round(this.picSpectralColour.Width / (double)(this.dco.starSpectralColour.GetUpperBound(0) - 0));
                var starBMP = new Bitmap(this.picSpectralColour.Width, this.picSpectralColour.Height);
                DrawGraphics StarDG = new DrawGraphics();
                StarDG.SetGraphicsObject(starBMP);
                for (int n = 0, loopTo1 = this.dco.starSpectralColour.GetUpperBound(0); n <= loopTo1; n++)
                    {
                    // Columns 2, 3 and 4 of each row are parsed as red, green and blue.
                    // Color.FromArgb throws for values outside 0–255, and that exception would be
                    // caught by MsgFatal.
                    Color color = Color.FromArgb(Convert.ToInt32(this.dco.starSpectralColour[n, 2], System.Globalization.CultureInfo.InvariantCulture), Convert.ToInt32(this.dco.starSpectralColour[n, 3], System.Globalization.CultureInfo.InvariantCulture), Convert.ToInt32(this.dco.starSpectralColour[n, 4], System.Globalization.CultureInfo.InvariantCulture));
                    StarDG.AwbFillRectangle(n * width, 0, width, this.picSpectralColour.Height, color);
                    }

                this.picSpectralColour.Image = starBMP;
                // Resizes the strip to the rounded swatch width multiplied by the upper bound.
                this.picSpectralColour.Width = width * (this.dco.starSpectralColour.GetUpperBound(0) - 0);

                }

            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }






        private void sldNGCBrightness_ValueChanged(System.Object sender, System.EventArgs e)
            {
            try
                {
                // Updates the brightness caption as the slider moves.
                this.txtNGCBrightness.Text = "Dimmer than Mag " + sldNGCBrightness.Value.ToString(System.Globalization.CultureInfo.InvariantCulture);
                }
            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }

        private void SldNGCSize_ValueChanged(System.Object sender, System.EventArgs e)
            {
            try
                {
                // Updates the size caption as the slider moves.
                this.txtNGCSize.Text = "Smaller than " + this.SldNGCSize.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) + " Arc Secs";
                }
            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }

        private void TabPreferences_Deselecting(object sender, System.Windows.Forms.TabControlCancelEventArgs e)
            {
            // Records which tab is being left. This handler has no try/catch, unlike its
            // neighbours.
            TabPreferences_PreviousTab = e.TabPageIndex;
            }




        private void TabPreferences_SelectedIndexChanged(object sender, System.EventArgs e)
            {



            }
        #endregion
        #region Chart Calibration Colour Subroutines



        /// <summary>
        /// Draws a sample altitude/azimuth chart in the form's chosen colours from 24 made-up
        /// points. Column 0 holds the index, column 1 the altitude, rising by 5 from 35 to 150, and
        /// column 2 the azimuth.
        /// </summary>
        private void DrawAltAzGraphExample()
            {

            try
                {

                var PlotAltAzGraphPoints = System.Array.CreateInstance(typeof(float), 24, 3);
                float Alt = 30;
                float Az = 0;
                for (int i = 0; i <= 23; i++)
                    {
                    Alt = Alt + 5;
                    // Azimuth climbs by 3 for the first 12 points, reaching 36, then falls by 3
                    // back to 0 at point 23.
                    if (i < 12)
                        {
                        Az = Az + 3;
                        }

                    else
                        {
                        Az = Az - 3;
                        }

                    PlotAltAzGraphPoints.SetValue(i, i, 0);
                    PlotAltAzGraphPoints.SetValue(Convert.ToSingle(Alt), i, 1);
                    PlotAltAzGraphPoints.SetValue(Convert.ToSingle(Az), i, 2);
                    }


                // Dump the existing picturebox on to a variable
                PictureBox picCB = picAltAzDemo;
                // Create an instance of the AltAzGraph class
                AltAzGraph AltAzGraph = new AltAzGraph(ref picCB, "Example Alt / Az Chart", btnAltAzColourBorderLine.BackColor, btnAltAzColourBackground.BackColor, btnAltAzColour3DBorder.BackColor, btnAltAzColourDataLines.BackColor, btnAltAzColourGradientStart.BackColor, btnAltAzColourGradientEnd.BackColor, btnAltAzColourNight.BackColor, btnAltAzColourLabels.BackColor);

                // Draw a 12 to 12 Alt / Az chart
                picAltAzDemo = picCB;
                // The chart is set up first, then given its points, then drawn. Both calls take
                // the same 6.0 and 20.0 first arguments.
                AltAzGraph.Init12to12AltAzChart(6.0, 20.0, false, false, false);
                AltAzGraph.PlotXYPoints = PlotAltAzGraphPoints;
                AltAzGraph.DrawAltAzChart(6.0, 20.0, false, false, true);

                }

            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }








        /// <summary>
        /// Previews a deep-sky object drawn at the centre of picStarChartDSOSizeCircle with labels
        /// beside it. The shared dco is rebound to this bitmap first, so it no longer draws into
        /// the colour demo.
        /// </summary>
        private void DrawDeepSkyShowSizeExample()
            {

            int CX;
            int CY;
            var DeepSkyGraphics = new DrawGraphics();
            try
                {
                var bmpTempCanvas = new Bitmap(picStarChartDSOSizeCircle.Width, picStarChartDSOSizeCircle.Height);
                this.dco.SetGraphicsObject(bmpTempCanvas, globalSettings.getDSOdrawingSizes());

                CX = (int)Math.Round(this.picStarChartDSOSizeCircle.Width / 2.0);
                CY = (int)Math.Round(this.picStarChartDSOSizeCircle.Height / 2.0);
                // NO_MAG is passed for both magnitude arguments.
                this.dco.DrawDSO(DrawConstObject.DSOCatalogue.NGC_Galaxy, "GAL", true, CX, CY, DrawConstObject.NO_MAG, DrawConstObject.NO_MAG);
                DeepSkyGraphics.SetGraphicsObject(bmpTempCanvas);
                // The name uses the saved object-text colour and font from globalSettings. The
                // size and magnitude text below uses fixed yellow, placed up and to the left of
                // the centre.
                DeepSkyGraphics.AwbPrintText("M 77", CX + 10, CY - 7, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                DeepSkyGraphics.AwbPrintText("sz:7' m:8.8", CX - 35, CY - 27, Color.Yellow);
                this.picStarChartDSOSizeCircle.Image = bmpTempCanvas;
                }

            catch (Exception exc)
                {
                AwbMsg.MsgFatal(exc.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
            }
        #endregion
        }
}
