/*
 * Reads the observer's location and every other preference control on the form, checks the
 * location, and writes it all back to the application settings file. ValidateAllfields parses the
 * degree, minute and second boxes for latitude and longitude, applies the hemisphere signs,
 * range-checks the results and only then stores them in globalSettings and in the read-only
 * decimal display boxes. SaveApplicationSettings loads the current settings object from
 * MySettingsFile, overwrites its fields from the controls, saves it, and calls
 * globalSettings.InitGlobals so the running program picks up what was just written. Both methods
 * report failures through AwbMsg rather than rethrowing.
 */
using EvroRio;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Xml.Serialization;
using System.Reflection;
using static astro.globalConsts;
using AWBDALLib;
using Microsoft.VisualBasic;
using System.Globalization;

namespace astro
{
    public partial class frmPreferences : Form
    {

        #region "Validations"

        /// <summary>
        /// Returns true only when all six location boxes parse as integers and the signed latitude
        /// and longitude fall inside their ranges; on success it also updates globalSettings and
        /// the two decimal display boxes. Blank boxes are rewritten as "0" on the form itself, so
        /// the user sees the default. SaveApplicationSettings parses the same six boxes with
        /// Convert.ToInt32 but fills no blanks, so an empty box only gets past that parse if this
        /// method has already filled it. A non-numeric entry such as "12a" throws here, lands in
        /// the catch and returns false.
        /// </summary>
        private bool ValidateAllfields()
        {
            // Starts as false, so the method reports failure unless the try block reaches its
            // final assignment.
            bool retval = default;
            try
            {
                // An empty box would make Convert.ToInt32 throw a FormatException. Filling it with
                // "0" lets a partly filled position work, e.g. degrees 51 with blank minutes and
                // seconds.
                if (string.IsNullOrEmpty(txtLongitudeDegs.Text))
                    txtLongitudeDegs.Text = "0";
                if (string.IsNullOrEmpty(txtLongitudeMins.Text))
                    txtLongitudeMins.Text = "0";
                if (string.IsNullOrEmpty(txtLongitudeSecs.Text))
                    txtLongitudeSecs.Text = "0";
                if (string.IsNullOrEmpty(txtLatitudeDegs.Text))
                    txtLatitudeDegs.Text = "0";
                if (string.IsNullOrEmpty(txtLatitudeMins.Text))
                    txtLatitudeMins.Text = "0";
                if (string.IsNullOrEmpty(txtLatitudeSecs.Text))
                    txtLatitudeSecs.Text = "0";
                // Invariant culture makes the parse independent of the user's regional settings. A
                // value outside the Int32 range throws an OverflowException and ends up in the
                // catch below.
                int longd = Convert.ToInt32(txtLongitudeDegs.Text, CultureInfo.InvariantCulture);
                int longm = Convert.ToInt32(txtLongitudeMins.Text, CultureInfo.InvariantCulture);
                int longs = Convert.ToInt32(txtLongitudeSecs.Text, CultureInfo.InvariantCulture);
                int latd = Convert.ToInt32(txtLatitudeDegs.Text, CultureInfo.InvariantCulture);
                int latm = Convert.ToInt32(txtLatitudeMins.Text, CultureInfo.InvariantCulture);
                int lats = Convert.ToInt32(txtLatitudeSecs.Text, CultureInfo.InvariantCulture);
                double lat;
                // calc.HmsToDecimal turns the three parts into one decimal value before any sign
                // is applied. The hemisphere combo then sets the sign, so the numbers typed in the
                // boxes are taken as unsigned parts.
                lat = calc.HmsToDecimal(latd, latm, lats);
                double longitude;
                longitude = calc.HmsToDecimal(longd, longm, longs);
                // The test is an exact, case-sensitive match on "West". Any other combo text,
                // including an empty one, leaves the longitude positive (east). Latitude works the
                // same way with "South".
                if (cbLongEastWest.Text == "West")
                    longitude = -longitude;
                if (cbLatNorthSouth.Text == "South")
                    lat = -lat;
                // The check runs on the signed value, so both ends are inclusive: -180 and +180
                // are accepted and 180.0001 is rejected. On failure the method returns before
                // globalSettings is touched, and the earlier values stay in force.
                if (longitude > 180 | longitude < -180)
                {
                    AwbMsg.MsgOK("Invalid Longitude of " + longitude.ToString(CultureInfo.InvariantCulture) + " - must be between -180 to +180 - please reenter", "");
                    return false;
                }
                // Latitude gets the same inclusive check, here on -90 to +90. Since it runs after
                // the longitude check, a bad longitude is reported first even when both values are
                // out of range.
                if (lat < -90 | lat > 90)
                {
                    AwbMsg.MsgOK("Invalid Latitude of " + lat.ToString(CultureInfo.InvariantCulture) + " - must be betwen -90 and +90 - please reenter", "");
                    return false;
                }

                // update globals with new values
                globalSettings.UserLatitude = lat;
                // Latitude and longitude are stored only after both checks pass, so globalSettings
                // never holds half of a new position.
                globalSettings.UserLongitude = longitude;
                // The two-section custom format puts an explicit sign on both sides, pads to at
                // least two integer digits and keeps one to four decimals. For example, 51.5
                // displays as "+51.5" and -0.1234567 as "-00.1235".
                txtCalcLatitude.Text = (globalSettings.UserLatitude).ToString("+00.0###;-00.0###", CultureInfo.InvariantCulture);
                // Longitude pads to three integer digits so east and west values line up. For
                // example, -0.5 displays as "-000.5" and 151.25 as "+151.25".
                txtCalcLongitude.Text = (globalSettings.UserLongitude).ToString("+000.0###;-000.0###", CultureInfo.InvariantCulture);
                retval = true;
            }
            catch (Exception ex)
            {
                // Any parse or conversion exception counts as a failed validation. The fatal
                // message passes the current method name as the second argument to
                // AwbMsg.MsgFatal.
                retval = false;
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }

            return retval;
        }

        #endregion

        #region "Save Settings"

        /// <summary>
        /// Writes every preference control into the settings file and then reloads the globals from
        /// it. pSilent suppresses only the final confirmation message; the USB relay warning and
        /// any fatal error message still appear. Because the file is loaded first and then
        /// modified, any setting not assigned here keeps its stored value. If an exception happens
        /// before the Save call, the catch reports it and the file on disk stays unchanged, even
        /// though some fields of the in-memory object were already assigned.
        /// </summary>
        private void SaveApplicationSettings(bool pSilent)
        {
            try
            {
                // Loading the existing settings gives a complete object to update, so the fields
                // this method does not set are preserved instead of reset.
                BAL.MyAppSettings mySettings = astro.BAL.MyAppSettings.Load(MySettingsFile);
                // For Color this returns the standard ColorConverter. Its ConvertToString gives
                // known colours by name and other colours as their component values, a text form
                // the same converter can parse back. The one converter is reused for every colour
                // below.
                TypeConverter converter = TypeDescriptor.GetConverter(typeof(Color));

                mySettings.StarChartAutoIncreaseGridOnHighZoom = chkAutoIncreaseGridOnHighZoom.Checked;
                mySettings.StartupShowPlanisphereScreen = chkShowPlanisphereScreen.Checked;
                mySettings.StartupShowAltitudeAzimuthScreen = chkShowAzimuthAltitudeScreen.Checked;
                mySettings.StartupMDIMaximised = chkMDIMaximisedAtStartup.Checked;
                mySettings.StartupMDIGradient = rgGradiant.Checked;
                // Each colour setting takes the BackColor of its picker button or box, so the
                // colour on screen is the one that gets saved.
                mySettings.StartupMDISolidColour = converter.ConvertToString(CmdMDIBackgroundColour.BackColor);
                mySettings.StartupColourMDIGradientStart = converter.ConvertToString(btnColourMDIGradientStart.BackColor);
                mySettings.StartupColourMDIGradientEnd = converter.ConvertToString(btnColourMDIGradientEnd.BackColor);
                mySettings.StartupPlanisphereMaximised = chkPlanisphereMaximisedAtStartup.Checked;
                mySettings.StartupAltAzMaximised = chkAltAzMaximisedAtStartup.Checked;
                mySettings.StartupConstViewMaximised = chkConstViewMaximisedAtStartup.Checked;
                mySettings.StarsDrawUsingSpectralTYpe = chkUseSpectralColour.Checked;
                mySettings.SolarSystemShowPlanetsandSunBelowHorizon = chkShowSunPlanetsBelowHorizon.Checked;
                // NumericUpDown.Value is a decimal. Math.Round uses round-half-to-even by default,
                // so 2.5 becomes 2 and 3.5 becomes 4 before the cast to int.
                mySettings.StarChartAutoRefreshSecs = (int)Math.Round(nudStarChartsRefreshSecs.Value);
                mySettings.StarChartStarTimeButtonMinuteIncrement = (int)Math.Round(nudStarChartMinuteIncrement.Value);
                mySettings.StarChartShowClocks = chkShowClocksOnStarCharts.Checked;
                mySettings.SyncToSystemStarCharts = chkSyncToSystemStarCharts.Checked;
                mySettings.StarChartShowClocksRefreshSecs = (int)Math.Round(nudStarChartClockRefresh.Value);
                mySettings.StarChartsShowStarNamesAndBayer = chkShowStarNamesAndBayer.Checked;

                mySettings.StarChartSlewAlignMinAlt = (int)Math.Round(nudStarChartSlewAlignMinAlt.Value);
                mySettings.StarChartSlewDSOMinAlt = (int)Math.Round(nudStarChartSlewDSOMinAlt.Value);
                mySettings.StarChartSlewSolarSystemMinAlt = (int)Math.Round(nudStarChartSlewSolarSystemMinAlt.Value);

                // A TrackBar value is already an int, so it is stored with no rounding.
                mySettings.StarsZoomFactor = tbZoomStepSize.Value;

                // These parses throw on an empty or non-numeric box and send control to the catch
                // before Save, so the location is only saved cleanly after the boxes hold
                // integers. The hemisphere is stored as the combo's text, the same text
                // ValidateAllfields compares against.
                mySettings.UserLongitudeDegs = Convert.ToInt32(txtLongitudeDegs.Text, CultureInfo.InvariantCulture);
                mySettings.UserLongitudeMins = Convert.ToInt32(txtLongitudeMins.Text, CultureInfo.InvariantCulture);
                mySettings.UserLongitudeSecs = Convert.ToInt32(txtLongitudeSecs.Text, CultureInfo.InvariantCulture);
                mySettings.UserLongitudeEastWest = cbLongEastWest.Text;
                mySettings.UserLatitudeDegs = Convert.ToInt32(txtLatitudeDegs.Text, CultureInfo.InvariantCulture);
                mySettings.UserLatitudeMins = Convert.ToInt32(txtLatitudeMins.Text, CultureInfo.InvariantCulture);
                mySettings.UserLatitudeSecs = Convert.ToInt32(txtLatitudeSecs.Text, CultureInfo.InvariantCulture);
                mySettings.UserLatitudeNorthSouth = cbLatNorthSouth.Text;
                // The selected value of the time zone combo is stored as text. If nothing is
                // selected, Convert.ToString of null yields an empty string.
                mySettings.UserTZID = Convert.ToString(cbTimeZones.SelectedValue, CultureInfo.InvariantCulture);

                // Colours ---------------------------------
                mySettings.ColourChartConstShapesColour = converter.ConvertToString(CmdBackgroundColourConstShapes.BackColor);
                mySettings.ColourChartConstBorderColour = converter.ConvertToString(cmdColourConstBorder.BackColor);
                mySettings.ColourChartObjectTextColour = converter.ConvertToString(CmdBackgroundColourObjectNames.BackColor);
                mySettings.ColourChartConstNamesColour = converter.ConvertToString(CmdBackgroundColourConstNames.BackColor);
                mySettings.ColourChartEclipticLine = converter.ConvertToString(cmdEclipticLineColour.BackColor);
                mySettings.ColourChartCelestialEquator = converter.ConvertToString(cmdCelestialEquatorLineColour.BackColor);
                mySettings.ColourChartGridAxisLineColour = converter.ConvertToString(cmdGridLinesAxisColour.BackColor);
                mySettings.ColourChartGridRADecLineColour = converter.ConvertToString(cmdGridLinesRADecColour.BackColor);
                mySettings.ColourChartGridAltAzLineColour = converter.ConvertToString(cmdGridLinesAltAzColour.BackColor);

                // background colours are always saved as fixed values
                mySettings.ColourChartBackgroundColour = converter.ConvertToString(Color.Black);
                // The below-horizon colour is also fixed here, so whatever the stored file held
                // for these two entries is overwritten on every save.
                mySettings.ColourChartBelowHorizon = converter.ConvertToString(Color.Navy);

                mySettings.ColourChartUserHorizonLineColour = converter.ConvertToString(cmdUserHorzonLineColour.BackColor);
                // A plain cast truncates toward zero instead of rounding, so 2.7 is stored as 2.
                // Other plain (int) casts further down behave the same way.
                mySettings.ColourChartUserHorizonLineSize = (int)nudUserHorizonLineThickness.Value;
                mySettings.ColourChartUserHorizonFill = chkUserHorizonLineFill.Checked;
                mySettings.ColourChartUserHorizonFillColour = converter.ConvertToString(cmdUserHorizonLineFillColour.BackColor);

                // for the Alt Az graph
                mySettings.ColourAltAzGph3DBorder = converter.ConvertToString(btnAltAzColour3DBorder.BackColor);
                mySettings.ColourAltAzGphBackground = converter.ConvertToString(btnAltAzColourBackground.BackColor);
                mySettings.ColourAltAzGraphBorderLine = converter.ConvertToString(btnAltAzColourBorderLine.BackColor);
                mySettings.ColourAltAzGraphDataLines = converter.ConvertToString(btnAltAzColourDataLines.BackColor);
                mySettings.ColourAltAzGraphContainerBackgroundStart = converter.ConvertToString(btnAltAzColourGradientStart.BackColor);
                mySettings.ColourAltAzGraphContainerBackgroundEnd = converter.ConvertToString(btnAltAzColourGradientEnd.BackColor);
                mySettings.ColourAltAzAltGraphLabel = converter.ConvertToString(btnAltAzColourLabels.BackColor);
                mySettings.ColourAltAzGraphNight = converter.ConvertToString(btnAltAzColourNight.BackColor);

                // persist Milkyway settings
                mySettings.MilkyWayInnerRegionColour = converter.ConvertToString(cmdMilkyWayInnerColour.BackColor);
                // The Milky Way settings combine two colours with one draw-as-line flag and two
                // show flags. Each comes from its own control.
                mySettings.MilkyWayOuterRegionColour = converter.ConvertToString(cmdMilkyWayOuterColour.BackColor);
                mySettings.MilkyWayDrawAsLine = rbMilkyWayDrawAsLine.Checked;
                mySettings.MilkyWayShowInnerRegion = cbDrawMilkyWayInnerRegion.Checked;
                mySettings.MilkyWayShowOuterRegion = cbDrawMilkyWayOuterRegion.Checked;

                // The NGC2021Loaded flag is cleared on every save, whether or not any NGC filter
                // value changed.
                ChartObjectsDataSets.NGC2021.NGC2021Loaded = false;
                // The filter flag is stored as "Y" or "N" text rather than a boolean.
                if (RgNGCFilterOn.Checked)
                    mySettings.NGCFilterActive = "Y";
                else
                    mySettings.NGCFilterActive = "N";
                // These are three separate ifs, not an else chain. If none of the radio buttons is
                // checked, the value loaded from the file is kept; if several were checked, the
                // last matching one ("BOTH") would win.
                if (rgNGCFilterShownNGCOnly.Checked)
                    mySettings.NGCShowNGCorICorBoth = "NGC";
                if (rgNGCFilterShownICOnly.Checked)
                    mySettings.NGCShowNGCorICorBoth = "IC";
                if (rgNGCFilterShownNGCandIC.Checked)
                    mySettings.NGCShowNGCorICorBoth = "BOTH";
                // Both slider thresholds are stored as the integer TrackBar values. The two
                // exclude-unknown checkboxes control whether objects with no brightness or no size
                // value are affected.
                mySettings.NGCBrightnessThreshold = sldNGCBrightness.Value;
                mySettings.NGCSizeThreshold = SldNGCSize.Value;
                mySettings.NGCBrightnessExclude = ChkNGCExcludeUnknownBrightness.Checked;
                mySettings.NGCSizeExclude = ChkNGCExcludeUnknownSize.Checked;
                mySettings.NGCShowIfDimmerThan = cbNGCExcludeIfDimmerThan.Checked;
                mySettings.NGCShowIfSmallerThan = cbNGCExcludeIfSmallerThan.Checked;
                mySettings.NGCShowGalaxies = chkNGCFilterShowGalaxies.Checked;
                mySettings.NGCShowGlobs = chkNGCFilterShowGC.Checked;
                mySettings.NGCShowOther = chkNGCFilterShowOther.Checked;
                mySettings.NGCShowOpen = chkNGCFilterShowOC.Checked;
                mySettings.NGCShowPnebs = chkNGCFilterShowPN.Checked;
                mySettings.NGCShowNebs = chkNGCFilterShowNeb.Checked;
                mySettings.NGCShowStars = chkNGCFilterShowStars.Checked;
                mySettings.NGCBestDisplayMessier = chkNGCBestDisplayMessier.Checked;
                mySettings.NGCBestDisplayCaldwell = chkNGCBestDisplayCaldwell.Checked;

                // The HyperLeda object-type flags are copied one for one from their checkboxes.
                mySettings.HyperLedaShowGalaxies = chkHyperLedaShowGalaxies.Checked;
                mySettings.HyperLedaShowGalaxyVariations = chkHyperLedaShowGalaxyVariations.Checked;
                mySettings.HyperLedaShowQuasars = chkHyperLedaShowQuasars.Checked;
                mySettings.HyperLedaShowStars = chkHyperLedaShowStars.Checked;
                mySettings.HyperLedaShowOtherDSO = chkHyperLedaShowOtherDSO.Checked;
                mySettings.HyperLedaExcludeOther = chkHyperLedaExcludeOther.Checked;

                // FontConverter turns each font into one string holding its family, size and
                // style. That string is stored, and the sample text boxes' Font properties are the
                // source.
                TypeConverter converterFont = TypeDescriptor.GetConverter(typeof(Font));
                mySettings.FontChartConstellationName = converterFont.ConvertToString(txtFontConstNames.Font);
                mySettings.FontChartConstellationObject = converterFont.ConvertToString(txtFontObjectNames.Font);
                mySettings.FontChartGridAxisLabels = converterFont.ConvertToString(txtFontGridLineAxisLabels.Font);
                mySettings.FontChartGridRADecLabels = converterFont.ConvertToString(txtFontGridLineRADecLabels.Font);
                mySettings.FontChartGridAltAzLabels = converterFont.ConvertToString(txtFontGridLineAltAzLabels.Font);

                //---- UCAC4
                mySettings.UCAC4DataPath = txtUCAC4DataPath.Text;
                // Both the X and the Y field of view come from the same single control, so they
                // are always saved with equal values.
                mySettings.UCAC4FOVXdegrees = (float)nudUCAC4FOVDegrees.Value;
                mySettings.UCAC4FOVYdegrees = (float)nudUCAC4FOVDegrees.Value;
                mySettings.UCAC4Enabled = chkUseUCAC4Stars.Checked;
                mySettings.UCAC4ShowCCDFOV = chkShowCCDFOVinUCAC4.Checked;
                // The CCD field of view has separate X and Y controls and rounds each one like the
                // other numeric settings.
                mySettings.UCAC4CCDFOVX = (int)Math.Round(nudCCDFOVUCAC4X.Value);
                mySettings.UCAC4CCDFOVY = (int)Math.Round(nudCCDFOVUCAC4Y.Value);

                // Mount
                mySettings.ASCOMEnabled = chkEnableMountASCOM.Checked;
                mySettings.ASCOMShowMountPosition = chkASCOMDisplayScopePosOnCharts.Checked;
                mySettings.ASCOMChartDtmComparisonWarning = chkASCOMChartDtmComparisonWarning.Checked;
                mySettings.ASCOMAltWarning = chkASCOMAltWarning.Checked;
                mySettings.ASCOMZeroAltStop = chkASCOMZeroAltStop.Checked;
                mySettings.ASCOMmountSlewAltitudeWarningDegrees = (int)Math.Round(nudMountSlewAltitudeWarning.Value);
                mySettings.ASCOMDisplayMountRefreshSecs = (int)Math.Round(nudMountPositionRefreshSecs.Value);
                // This if/else chain always sets a display type: 1 for the cross, 2 for the first
                // bulls-eye, and 3 whenever neither of those is checked.
                if (rbScopeCross.Checked)
                    mySettings.ASCOMmountDisplayType = 1;
                else if (rbScopeBullsEye1.Checked)
                    mySettings.ASCOMmountDisplayType = 2;
                else
                    mySettings.ASCOMmountDisplayType = 3;

                // Marker size and line thickness are rounded from their controls, and the marker
                // colour comes from its button.
                mySettings.ASCOMmountDisplaySize = (int)Math.Round(nudScopePosSize.Value);
                mySettings.ASCOMmountDisplayLineSize = (int)Math.Round(nudScopeLineThickness.Value);
                mySettings.ASCOMmountDisplayColour = converter.ConvertToString(btnScopePosColour.BackColor);

                //---- Focuser
                mySettings.FocuserLargeMoveSteps = (int)nudLargeMoveSteps.Value;
                mySettings.FocuserSmallMoveSteps = (int)nudSmallMoveSteps.Value;
                mySettings.FocuserTinyMoveSteps = (int)nudTinyMoveSteps.Value;
                mySettings.FocuserMoveToWarning = chkIssueMoveOK.Checked;
                mySettings.FocuserMoveToWarningAmount = (int)nudMoveToWarningAmount.Value;

                // DSO/Solar System ---

                mySettings.DSOQuasarsToMag = (int)Math.Round(nudShowQuasarToMag.Value);
                mySettings.DSOGalaxySize = (int)Math.Round(nudGalaxySize.Value);
                mySettings.DSOGlobClusterSize = (int)Math.Round(nudGlobClusterSize.Value);
                mySettings.DSOOpenClutsreSize = (int)Math.Round(nudOpenClusterSize.Value);
                mySettings.DSOPlanetaryNebSize = (int)Math.Round(nudPlanetaryNebSize.Value);
                mySettings.DSONebulaeSize = (int)Math.Round(nudNebulaeSize.Value);
                mySettings.DSOQuasarSize = (int)Math.Round(NudQuasarSize.Value);
                mySettings.SolarSystemPlanetSize = (int)Math.Round(NudPlanetSize.Value);
                mySettings.DSOCometSize = (int)Math.Round(nudCometSize.Value);
                mySettings.DSONGCSize = (int)Math.Round(nudNGCSize.Value);
                mySettings.DSOMeteorRadiantSize = (int)Math.Round(nudMeteorRadiantSize.Value);

                // Stars ---
                mySettings.StarsVarStarBrighterMag5Size = (int)Math.Round(nudSizeVarStarBrighterMag5.Value);
                mySettings.StarsVarStarDimmerMag5Size = (int)Math.Round(nudSizeVarStarDimmerMag5.Value);
                mySettings.StarsVarStarDimmerMag8Size = (int)Math.Round(nudSizeVarStarDimmerMag8.Value);
                mySettings.StarsVarDisplayLimit = (int)nudGCVSmaglimit.Value;
                mySettings.StarsDelayGCVSloading = cbDelayGCVSloading.Checked;

                // Double star sizes use two magnitude bands around magnitude 3.
                mySettings.StarsDblStarDimmerMag3Size = (int)Math.Round(nudSizeDblStarDimmerMag3.Value);
                mySettings.StarsDblStarBrighterMag3Size = (int)Math.Round(nudSizeDblStarBrighterMag3.Value);
                mySettings.StarsDelayWDSloading = cbDelayWDSloading.Checked;

                mySettings.StarsG2StarSize = (int)Math.Round(nudG2StarSize.Value);
                // The G2 magnitude limit comes from a text box, not a numeric control. An empty or
                // non-integer entry throws here and aborts the save before anything is written.
                mySettings.StarsG2StarMagLimit = Convert.ToInt32(txtChartG2StarMagLimit.Text, CultureInfo.InvariantCulture);

                // images/solving ---
                mySettings.FITSPSastapExeLocation = txtASTAPexeLocation.Text;
                mySettings.FITSPSPreferenceImgFlipHoriz = cbPreferenceFlipHorizontal.Checked;
                mySettings.FITSPSPreferenceImgFlipVertical = cbPreferenceFlipVertical.Checked;
                mySettings.FITSPSPreferenceShowAtikCaptureButton = cbPreferenceShowAtikCaptureButton.Checked;

                // Each solver parameter is stored as a pair: a Do flag from a checkbox and a value
                // from a numeric control. The value is saved even when its flag is off. RA, Dec
                // and FOV keep their fractions as doubles; the other values are truncated to int.
                mySettings.FITSPSastapParamDoRadiusOfSearch = cbFITSPSastapParamDoRadiusOfSearch.Checked;
                mySettings.FITSPSastapParamRadiusOfSearch = (int)nudFITSPSastapParamRadiusOfSearch.Value;
                mySettings.FITSPSastapParamDoRA = cbFITSPSastapParamDoRA.Checked;
                mySettings.FITSPSastapParamRA = (double)nudFITSPSastapParamRA.Value;
                mySettings.FITSPSastapParamDoDec = cbFITSPSastapParamDoDec.Checked;
                mySettings.FITSPSastapParamDec = (double)nudFITSPSastapParamDec.Value;
                mySettings.FITSPSastapParamDoFOV = cbFITSPSastapParamDoFOV.Checked;
                mySettings.FITSPSastapParamFOV = (double)nudFITSPSastapParamFOV.Value;
                mySettings.FITSPSastapParamDoBinning = cbFITSPSastapParamDoBinning.Checked;
                mySettings.FITSPSastapParamBinning = (int)nudFITSPSastapParamBinning.Value;
                mySettings.FITSPSastapParamDoMaxNbrStars = cbFITSPSastapParamDoMaxNbrStars.Checked;
                mySettings.FITSPSastapParamMaxNbrStars = (int)nudFITSPSastapParamMaxNbrStars.Value;
                mySettings.FITSPSastapParamDoLog = cbFITSPSastapParamDoLog.Checked;
                mySettings.FITSPSastapParamDoUpdate = cbFITSPSastapParamDoUpdate.Checked;
                mySettings.FITSPSastapParamDoAnnotatedJpeg = cbFITSPSastapParamDoAnnotatedJpeg.Checked;

                // All Sky
                mySettings.AllSkyCameraShowFilePathInGridView = cbAllSkyCameraShowFilepathInGridView.Checked;
                mySettings.AllSkyCameraShowImagePreviewWindow = cbAllSkyCameraShowPreview.Checked;
                mySettings.AllSkyCameraSkipImageValidityCheckOnLoad = cbAllSkyCameraSkipImageValidityCheckOnLoad.Checked;

                // All Sky - Video Titles/Trailers
                mySettings.AllSkyCameraTitleText = txtAllSkyTitleText.Text;
                mySettings.AllSkyCameraTitleFontColour = converter.ConvertToString(txtAllSkyTitleFontColour.BackColor);
                mySettings.AllSkyCameraTitleBackColour = converter.ConvertToString(txtAllSkyTitleFontBackColour.BackColor);
                mySettings.AllSkyCameraTitleFont = txtAllSkyTitleTextFont.Text;
                mySettings.AllSkyCameraTitleFrameLeftMargin = (int)nudAllSkyTitleLeftMArgin.Value;
                mySettings.AllSkyCameraTitleFrameTopMargin = (int)nudAllSkyTitleTopMargin.Value;
                mySettings.AllSkyCameraTitleSeconds = (int)nudAllSkyTitleRunTime.Value;
                mySettings.AllSkyCameraTrailerText = txtAllSkyTrailerText.Text;
                mySettings.AllSkyCameraTrailerFontColour = converter.ConvertToString(txtAllSkyTrailerFontColour.BackColor);
                mySettings.AllSkyCameraTrailerBackColour = converter.ConvertToString(txtAllSkyTrailerFontBackColour.BackColor);
                mySettings.AllSkyCameraTrailerFont = txtAllSkyTrailerTextFont.Text;
                mySettings.AllSkyCameraTrailerFrameLeftMargin = (int)nudAllSkyTrailerLeftMargin.Value;
                mySettings.AllSkyCameraTrailerFrameTopMargin = (int)nudAllSkyTrailerTopMargin.Value;
                mySettings.AllSkyCameraTrailerSeconds = (int)nudAllSkyTrailerRunTime.Value;
                // The destination file is cleared and the preview window size is fixed at 800 by
                // 600 on every save, whatever the stored file held.
                mySettings.AllSkyCameraDestinationVideoFile = "";
                mySettings.AllSkyCameraFrameByFramePreviewWindowWidth = 800;
                mySettings.AllSkyCameraFrameByFramePreviewWindowHeight = 600;
                // The frame preview time keeps its fraction as a double, while the
                // frames-per-second value is truncated to int.
                mySettings.AllSkyCameraframeByFramePreviewTime = (double)nudAllSkyFramePreviewTime.Value;
                mySettings.AllSkyCameraFPS = (int)nudAllSkyFPS.Value;

                // Collimation
                mySettings.CollimationAdjuster1Label = txtAdjuster1Label.Text;
                mySettings.CollimationAdjuster2Label = txtAdjuster2Label.Text;
                mySettings.CollimationAdjuster3Label = txtAdjuster3Label.Text;
                mySettings.CollimationDrawColour = converter.ConvertToString(btnCollimationAidDrawColur.BackColor);
                // As with the NGC choice, these are separate ifs. If no reticle button is checked,
                // the type loaded from the file is kept.
                if (rbCollimationReticleType1.Checked)
                    mySettings.CollimationRecticleType = 1;
                if (rbCollimationReticleType2.Checked)
                    mySettings.CollimationRecticleType = 2;
                if (rbCollimationReticleType3.Checked)
                    mySettings.CollimationRecticleType = 3;
                mySettings.CollimationTransparentColour = converter.ConvertToString(btnCollimationAidTransparancyColour.BackColor);

                // Filter wheel
                mySettings.FWAutoFilterColourDisplayEnabled = chkFilterWheelUseAutoColours.Checked;

                // Filter names are stored untrimmed and may be empty; name N pairs with colour N
                // below.
                mySettings.FWAutoFilterColourName1 = txtFilterName1.Text;
                mySettings.FWAutoFilterColourName2 = txtFilterName2.Text;
                mySettings.FWAutoFilterColourName3 = txtFilterName3.Text;
                mySettings.FWAutoFilterColourName4 = txtFilterName4.Text;
                mySettings.FWAutoFilterColourName5 = txtFilterName5.Text;
                mySettings.FWAutoFilterColourName6 = txtFilterName6.Text;
                mySettings.FWAutoFilterColourName7 = txtFilterName7.Text;
                mySettings.FWAutoFilterColourName8 = txtFilterName8.Text;

                mySettings.FWAutoFilterColour1 = converter.ConvertToString(txtFilterColour1.BackColor);
                mySettings.FWAutoFilterColour2 = converter.ConvertToString(txtFilterColour2.BackColor);
                mySettings.FWAutoFilterColour3 = converter.ConvertToString(txtFilterColour3.BackColor);
                mySettings.FWAutoFilterColour4 = converter.ConvertToString(txtFilterColour4.BackColor);
                mySettings.FWAutoFilterColour5 = converter.ConvertToString(txtFilterColour5.BackColor);
                mySettings.FWAutoFilterColour6 = converter.ConvertToString(txtFilterColour6.BackColor);
                mySettings.FWAutoFilterColour7 = converter.ConvertToString(txtFilterColour7.BackColor);
                mySettings.FWAutoFilterColour8 = converter.ConvertToString(txtFilterColour8.BackColor);

                // USB Relay
                string retval = "";
                string retval1 = "";
                if (txtOn1.Text.Trim().Length > 0)
                    retval = retval + txtOn1.Text.Trim() + ",";
                if (txtOn2.Text.Trim().Length > 0)
                    retval = retval + txtOn2.Text.Trim() + ",";
                if (txtOn3.Text.Trim().Length > 0)
                    retval = retval + txtOn3.Text.Trim() + ",";
                if (txtOn4.Text.Trim().Length > 0)
                    retval = retval + txtOn4.Text.Trim() + ",";
                if (txtOn5.Text.Trim().Length > 0)
                    retval = retval + txtOn5.Text.Trim() + ",";
                if (txtOn6.Text.Trim().Length > 0)
                    retval = retval + txtOn6.Text.Trim() + ",";
                if (txtOn7.Text.Trim().Length > 0)
                    retval = retval + txtOn7.Text.Trim() + ",";
                if (txtOn8.Text.Trim().Length > 0)
                    retval = retval + txtOn8.Text.Trim() + ",";
                // Dropping the last character removes the trailing comma. The length check keeps
                // Substring from being called on an empty string, where a length of -1 would
                // throw.
                if (retval.Length > 0)
                    retval = retval.Substring(0, retval.Length - 1);
                // The off list uses the same rules as the on list, working on the txtOff boxes.
                if (txtOff1.Text.Trim().Length > 0)
                    retval1 = retval1 + txtOff1.Text.Trim() + ",";
                if (txtOff2.Text.Trim().Length > 0)
                    retval1 = retval1 + txtOff2.Text.Trim() + ",";
                if (txtOff3.Text.Trim().Length > 0)
                    retval1 = retval1 + txtOff3.Text.Trim() + ",";
                if (txtOff4.Text.Trim().Length > 0)
                    retval1 = retval1 + txtOff4.Text.Trim() + ",";
                if (txtOff5.Text.Trim().Length > 0)
                    retval1 = retval1 + txtOff5.Text.Trim() + ",";
                if (txtOff6.Text.Trim().Length > 0)
                    retval1 = retval1 + txtOff6.Text.Trim() + ",";
                if (txtOff7.Text.Trim().Length > 0)
                    retval1 = retval1 + txtOff7.Text.Trim() + ",";
                if (txtOff8.Text.Trim().Length > 0)
                    retval1 = retval1 + txtOff8.Text.Trim() + ",";
                if (retval1.Length > 0)
                    retval1 = retval1.Substring(0, retval1.Length - 1);
                mySettings.USBRelayBytesOFF = retval1;
                mySettings.USBRelayBytesON = retval;
                // The warning shows when either list is empty, and it appears even when pSilent is
                // true. It does not stop the save: the empty strings were already assigned and are
                // written on the next step.
                if (retval.Length == 0 || retval1.Length == 0)
                    AwbMsg.MsgOK("There are no byte values entered for USB Relay Control On or Off", "");

                // This is the only place the file changes, so any exception thrown earlier leaves
                // the previous settings on disk.
                mySettings.Save(MySettingsFile);

                // Now copy into the globals file so that it takes effect
                // We just saved to the file so init globals will pick them up
                globalSettings.InitGlobals();

                // This runs only once the save and the globals reload have finished without
                // throwing.
                drawColourFontDemo();

                // Silent callers get no confirmation here. The earlier relay warning and the fatal
                // error message are not affected.
                if (!pSilent)
                AwbMsg.MsgOK("All preferences have been saved", "");
            }
            catch (Exception ex)
            {
                // All save errors end here and are reported with this method's name; the method
                // returns normally without telling the caller that the save failed.
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }



        #endregion

    }
}
