using System;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;
using ObneFen;
using static EvroRio.FieldValidation;

namespace astro
{
    // The handlers the designer parts wire and no piece holds, the drawing of the symbol keys and
    // of the mount marker that startup() calls, and the Save button.
    public partial class frmPreferences
    {
        #region Save

        /// <summary>
        /// Writes the dialog's settings once the place passes its checks; a refused place is
        /// reported by ValidateAllfields and nothing is written.
        /// </summary>
        private void btnSave_Click(object sender, EventArgs e)
        {
            try
            {
                if (ValidateAllfields())
                    SaveApplicationSettings(false);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        #endregion

        #region Location and time zone

        /// <summary>
        /// The degree, minute and second boxes hold the size of the angle only (the hemisphere
        /// comes from its list), so they take digits only.
        /// </summary>
        private void txtLongitudeDegs_KeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                e.Handled = UtlNumericOnly((short)e.KeyChar, false) == 0;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// The hemisphere and the time zone are picked from their lists: typed text would be taken
        /// as North or East (ValidateAllfields tests for "South" and "West") or name no zone.
        /// </summary>
        private void cbLatNorthSouth_KeyPress(object sender, KeyPressEventArgs e)
        {
            e.Handled = true;
        }

        private void cbLongEastWest_KeyPress(object sender, KeyPressEventArgs e)
        {
            e.Handled = true;
        }

        private void cbTimeZones_KeyPress(object sender, KeyPressEventArgs e)
        {
            e.Handled = true;
        }

        private void cbLatNorthSouth_SelectedIndexChanged(object sender, EventArgs e)
        {
            ShowSignedLatLong();
        }

        private void cbLongEastWest_SelectedIndexChanged(object sender, EventArgs e)
        {
            ShowSignedLatLong();
        }

        /// <summary>
        /// The zone is read from the list (SelectedValue) when the settings are saved.
        /// </summary>
        private void cbTimeZones_SelectedIndexChanged(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Shows the place as signed decimal degrees (north and east positive) beside the boxes
        /// when a hemisphere is changed; boxes that hold no number yet are left to the checks made
        /// on saving.
        /// </summary>
        private void ShowSignedLatLong()
        {
            try
            {
                if (gStartup)
                    return;
                if (int.TryParse(txtLatitudeDegs.Text, out int latd) && int.TryParse(txtLatitudeMins.Text, out int latm) && int.TryParse(txtLatitudeSecs.Text, out int lats))
                {
                    double lat = calc.HmsToDecimal(latd, latm, lats);
                    if (cbLatNorthSouth.Text == "South")
                        lat = -lat;
                    txtCalcLatitude.Text = lat.ToString("+00.0###;-00.0###", CultureInfo.InvariantCulture);
                }
                if (int.TryParse(txtLongitudeDegs.Text, out int longd) && int.TryParse(txtLongitudeMins.Text, out int longm) && int.TryParse(txtLongitudeSecs.Text, out int longs))
                {
                    double longitude = calc.HmsToDecimal(longd, longm, longs);
                    if (cbLongEastWest.Text == "West")
                        longitude = -longitude;
                    txtCalcLongitude.Text = longitude.ToString("+000.0###;-000.0###", CultureInfo.InvariantCulture);
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        #endregion

        #region Chart colours and fonts

        private void CmdColourConstBorder_Click(object sender, EventArgs e)
        {
            PickChartColour(cmdColourConstBorder);
        }

        private void CmdEclipticLineColour_Click(object sender, EventArgs e)
        {
            PickChartColour(cmdEclipticLineColour);
        }

        private void CmdGridLinesColour_Click(object sender, EventArgs e)
        {
            PickChartColour(cmdGridLinesAxisColour);
        }

        private void cmdMilkyWayInnerColour_Click(object sender, EventArgs e)
        {
            PickChartColour(cmdMilkyWayInnerColour);
        }

        private void cmdMilkyWayOuterColour_Click(object sender, EventArgs e)
        {
            PickChartColour(cmdMilkyWayOuterColour);
        }

        /// <summary>
        /// The colour buttons of the chart tab keep their colour as BackColor (saved from there);
        /// the demo is redrawn as the other chart colour buttons do.
        /// </summary>
        private void PickChartColour(Button pButton)
        {
            try
            {
                if (ColorDialog1.ShowDialog() == DialogResult.OK)
                    pButton.BackColor = ColorDialog1.Color;
                drawColourFontDemo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void CmdChangeFont_0_Click_1(object sender, EventArgs e)
        {
            PickChartFont(txtFontConstNames);
        }

        private void CmdChangeFont_1_Click_1(object sender, EventArgs e)
        {
            PickChartFont(txtFontObjectNames);
        }

        private void CmdChangeFont_3_Click_1(object sender, EventArgs e)
        {
            PickChartFont(txtFontGridLineAxisLabels);
        }

        /// <summary>
        /// The chart fonts are kept as the Font of their sample boxes (saved from there), as in
        /// CmdFontGridLineRADecLabels_Click.
        /// </summary>
        private void PickChartFont(TextBox pSample)
        {
            try
            {
                FontDialog1.Font = pSample.Font;
                if (FontDialog1.ShowDialog() == DialogResult.OK)
                    pSample.Font = FontDialog1.Font;
                drawColourFontDemo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void cbDrawMilkyWayInnerRegion_CheckedChanged(object sender, EventArgs e)
        {
            RedrawColourFontDemo();
        }

        private void cbDrawMilkyWayOuterRegion_CheckedChanged(object sender, EventArgs e)
        {
            RedrawColourFontDemo();
        }

        private void rbMilkyWayDrawAsArea_CheckedChanged(object sender, EventArgs e)
        {
            RedrawColourFontDemo();
        }

        private void rbMilkyWayDrawAsLine_CheckedChanged(object sender, EventArgs e)
        {
            RedrawColourFontDemo();
        }

        /// <summary>startup() draws the demo once all its values are set.</summary>
        private void RedrawColourFontDemo()
        {
            if (!gStartup)
                drawColourFontDemo();
        }

        #endregion

        #region Symbol sizes

        /// <summary>
        /// Every symbol size box of the Stars, Deep Sky and Solar System tabs: the key beside the
        /// boxes follows the sizes at once.
        /// </summary>
        private void nudGalaxySize_ValueChanged(object sender, EventArgs e)
        {
            if (!gStartup)
                DrawDeepSkyAndStarsKey();
        }

        /// <summary>
        /// Draws each symbol of the key at the size its box holds, on the charts' background
        /// colour, with the drawing code the charts use.
        /// </summary>
        private void DrawDeepSkyAndStarsKey()
        {
            try
            {
                DrawConstObject.DSOSizes sizes = globalSettings.getDSOdrawingSizes();
                sizes.galaxy = (int)nudGalaxySize.Value;
                sizes.globClutser = (int)nudGlobClusterSize.Value;
                sizes.openCluster = (int)nudOpenClusterSize.Value;
                sizes.planetNeb = (int)nudPlanetaryNebSize.Value;
                sizes.diffuseNeb = (int)nudNebulaeSize.Value;
                sizes.emissionNeb = (int)nudNebulaeSize.Value;
                sizes.planet = (int)NudPlanetSize.Value;
                sizes.quasar = (int)NudQuasarSize.Value;
                sizes.comet = (int)nudCometSize.Value;
                sizes.ngcObject = (int)nudNGCSize.Value;
                sizes.meteorShower = (int)nudMeteorRadiantSize.Value;
                sizes.varStarBrighterMag5 = (int)nudSizeVarStarBrighterMag5.Value;
                sizes.varStarDimmerMag5 = (int)nudSizeVarStarDimmerMag5.Value;
                sizes.varStarDimmerMag8 = (int)nudSizeVarStarDimmerMag8.Value;
                sizes.dblStarBrighterMag3 = (int)nudSizeDblStarBrighterMag3.Value;
                sizes.dblStarDimmerMag3 = (int)nudSizeDblStarDimmerMag3.Value;
                sizes.g2Star = (int)nudG2StarSize.Value;

                DrawKeySymbol(PicDSOGalaxy, sizes, DrawConstObject.DSOCatalogue.NGC_Galaxy, "GAL", -99F);
                DrawKeySymbol(PicDSOGlobCluster, sizes, DrawConstObject.DSOCatalogue.NGC2021, "GC", -99F);
                DrawKeySymbol(PicDSOOpenCluster, sizes, DrawConstObject.DSOCatalogue.NGC2021, "OC", -99F);
                DrawKeySymbol(PicDSOPlanetaryNeb, sizes, DrawConstObject.DSOCatalogue.NGC2021, "PN", -99F);
                DrawKeySymbol(PicDSONebulae, sizes, DrawConstObject.DSOCatalogue.NGC2021, "DN", -99F);
                DrawKeySymbol(PicDSOPlanet, sizes, DrawConstObject.DSOCatalogue.Planet, "", -99F);
                DrawKeySymbol(picDSOQuasar, sizes, DrawConstObject.DSOCatalogue.QSO, "", -99F);
                DrawKeySymbol(picDSOComet, sizes, DrawConstObject.DSOCatalogue.Comet, "", -99F);
                DrawKeySymbol(picDSOMeteorShowerRadiant, sizes, DrawConstObject.DSOCatalogue.MTS, "", -99F);
                DrawKeySymbol(picDSONGCOther, sizes, DrawConstObject.DSOCatalogue.NGC2021, "", -99F);
                DrawKeySymbol(picG2Star, sizes, DrawConstObject.DSOCatalogue.G2V, "", -99F);
                // The magnitudes pick the size class the boxes name (brighter than 5, 5 to 8,
                // dimmer than 8; brighter or dimmer than 3).
                DrawKeySymbol(picVarStarBrighterMag5, sizes, DrawConstObject.DSOCatalogue.NGC2021, "VS", 4F);
                DrawKeySymbol(picVarStarDimmerMag5, sizes, DrawConstObject.DSOCatalogue.NGC2021, "VS", 6F);
                DrawKeySymbol(picVarStarDimmerMag8, sizes, DrawConstObject.DSOCatalogue.NGC2021, "VS", 9F);
                DrawKeySymbol(picDblStarBrighterMag3, sizes, DrawConstObject.DSOCatalogue.NGC2021, "DS", 2F);
                DrawKeySymbol(picDblStarDimmerMag3, sizes, DrawConstObject.DSOCatalogue.NGC2021, "DS", 5F);

                // Star magnitudes -1 to 6 from left to right.
                var bmp = new Bitmap(picStars.Width, picStars.Height);
                dco.SetGraphicsObject(bmp, sizes);
                int step = picStars.Width / 8;
                for (int mag = -1; mag <= 6; mag++)
                    dco.DrawStar(mag, step / 2 + (mag + 1) * step, picStars.Height / 2);
                picStars.BackColor = globalSettings.ColourChartBackground;
                picStars.Image = bmp;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void DrawKeySymbol(PictureBox pBox, DrawConstObject.DSOSizes pSizes, DrawConstObject.DSOCatalogue pCatalogue, string pType, float pMag)
        {
            var bmp = new Bitmap(pBox.Width, pBox.Height);
            dco.SetGraphicsObject(bmp, pSizes);
            dco.DrawDSO(pCatalogue, pType, false, pBox.Width / 2, pBox.Height / 2, pMag);
            pBox.BackColor = globalSettings.ColourChartBackground;
            pBox.Image = bmp;
        }

        /// <summary>
        /// The hidden "Test Images" button: shows the key's deep sky symbols side by side on the
        /// hidden test picture beside it.
        /// </summary>
        private void Button1_Click(object sender, EventArgs e)
        {
            try
            {
                var bmp = new Bitmap(picBigTest.Width, picBigTest.Height);
                dco.SetGraphicsObject(bmp, globalSettings.getDSOdrawingSizes());
                string[] types = { "GAL", "GC", "OC", "PN", "DN" };
                int step = picBigTest.Width / types.Length;
                for (int i = 0; i < types.Length; i++)
                    dco.DrawDSO(DrawConstObject.DSOCatalogue.NGC2021, types[i], false, step / 2 + i * step, picBigTest.Height / 2, -99F);
                picBigTest.Image = bmp;
                picBigTest.Visible = true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>The key's pictures only show the symbols.</summary>
        private void picDSOMeteorShowerRadiant_Click(object sender, EventArgs e)
        {
        }

        #endregion

        #region NGC filter

        /// <summary>
        /// The filter's criteria (types, magnitude and size) apply only while it is on, so they can
        /// be changed only then; the NGC / IC / both choice applies either way.
        /// </summary>
        private void RgNGCFilterOn_CheckedChanged(object sender, EventArgs e)
        {
            try
            {
                bool on = RgNGCFilterOn.Checked;
                gbShowNGCTypes.Enabled = on;
                gbShowNGCMagThreshold.Enabled = on;
                gbShowNGCSizeThreshold.Enabled = on;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        #endregion

        #region UCAC4

        /// <summary>
        /// As startup() does when it loads the setting: the UCAC4 parameters can be changed only
        /// while UCAC4 stars are in use.
        /// </summary>
        private void chkUseUCAC4Stars_CheckedChanged(object sender, EventArgs e)
        {
            gbUCAC4.Enabled = chkUseUCAC4Stars.Checked;
        }

        private void btnUCAC4DataPathBrowse_Click(object sender, EventArgs e)
        {
            try
            {
                if (Directory.Exists(txtUCAC4DataPath.Text))
                    FolderBrowserDialog1.SelectedPath = txtUCAC4DataPath.Text;
                if (FolderBrowserDialog1.ShowDialog() == DialogResult.OK)
                    txtUCAC4DataPath.Text = FolderBrowserDialog1.SelectedPath;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Runs the installation checks of UCAC4Utils on the folder in the box (taken at once, as
        /// the ASTAP browse does) and shows each check's result.
        /// </summary>
        private void btnUCAC4Validate_Click(object sender, EventArgs e)
        {
            try
            {
                globalSettings.UCAC4DataPath = txtUCAC4DataPath.Text;
                string[] results = new string[6];
                UtlChangeCursor(0);
                bool ok = UCAC4Utils.validateInstallation(ref results);
                UtlChangeCursor(1);
                string[] checks =
                {
                    "Folder exists",
                    "Folder holds 901 files",
                    "900 zone files (z001 to z900)",
                    "Index file u4index.asc",
                    "Files can be read",
                    "Test search (RA 15h Dec +30, 0.5 degree) finds 367 stars",
                };
                string msg = ok ? "UCAC4 installation is valid" : "UCAC4 installation is not valid";
                for (int i = 0; i < checks.Length; i++)
                    msg += "\r\n" + checks[i] + ": " + results[i];
                AwbMsg.MsgOK(msg, "UCAC4");
            }
            catch (Exception ex)
            {
                UtlChangeCursor(1);
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        #endregion

        #region ASCOM mount

        /// <summary>
        /// As startup() does when it loads the setting: the mount, filter wheel and focuser panels
        /// can be used only while ASCOM is enabled. A tick by the user asks ASCOMwarning() first; any
        /// answer but Yes unticks the box.
        /// </summary>
        private void chkEnableMountASCOM_CheckedChanged(object sender, EventArgs e)
        {
            if (!gStartup && chkEnableMountASCOM.Checked && ASCOMscopeCtl.ASCOMwarning() != DialogResult.Yes)
                chkEnableMountASCOM.Checked = false;
            PanelASCOMMount.Enabled = chkEnableMountASCOM.Checked;
            PanelASCOMFilerWheel.Enabled = chkEnableMountASCOM.Checked;
            PanelASCOMFocuser.Enabled = chkEnableMountASCOM.Checked;
        }

        private void btnASCOMMountConnection_Click(object sender, EventArgs e)
        {
            try
            {
                using (var f = new frmScopeConnection())
                {
                    f.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnScopePosColour_Click(object sender, EventArgs e)
        {
            try
            {
                if (ColorDialog1.ShowDialog() == DialogResult.OK)
                    btnScopePosColour.BackColor = ColorDialog1.Color;
                drawMountRecticle();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>The marker's shape, size and line width: its preview follows them.</summary>
        private void rbScopeCross_CheckedChanged(object sender, EventArgs e)
        {
            if (!gStartup)
                drawMountRecticle();
        }

        /// <summary>
        /// Draws the mount's position marker as the charts draw it (type 1 cross, 2 cross and
        /// circle, 3 two circles) in the middle of its preview.
        /// </summary>
        private void drawMountRecticle()
        {
            try
            {
                int type = rbScopeCross.Checked ? 1 : rbScopeBullsEye1.Checked ? 2 : 3;
                var bmp = new Bitmap(pbScopePosDisplay.Width, pbScopePosDisplay.Height);
                var dg = new DrawGraphics();
                dg.SetGraphicsObject(bmp);
                ASCOMscopeCtl.drawScopePosition(dg, bmp.Width / 2, bmp.Height / 2, type, (int)nudScopePosSize.Value, (int)nudScopeLineThickness.Value, btnScopePosColour.BackColor);
                pbScopePosDisplay.BackColor = globalSettings.ColourChartBackground;
                pbScopePosDisplay.Image = bmp;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        #endregion
    }
}
