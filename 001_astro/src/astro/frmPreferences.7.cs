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
        /// Reads the six degree/minute/second boxes, applies the hemisphere signs and range-checks
        /// the result. The global latitude and longitude change only when both checks pass. Returns
        /// false on a range failure or on any parse error.
        /// </summary>
        private bool ValidateAllfields()
        {
            bool retval = default;
            try
            {
                // Blank boxes are written back as "0" so Convert.ToInt32 does not throw on an
                // empty string. The rewrite stays in the text boxes, so a later save reads "0"
                // rather than blank.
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
                // Non-numeric or out-of-Int32 text throws a FormatException or OverflowException
                // here. The catch below reports it and returns false, and the globals are left
                // untouched.
                int longd = Convert.ToInt32(txtLongitudeDegs.Text, CultureInfo.InvariantCulture);
                int longm = Convert.ToInt32(txtLongitudeMins.Text, CultureInfo.InvariantCulture);
                int longs = Convert.ToInt32(txtLongitudeSecs.Text, CultureInfo.InvariantCulture);
                int latd = Convert.ToInt32(txtLatitudeDegs.Text, CultureInfo.InvariantCulture);
                int latm = Convert.ToInt32(txtLatitudeMins.Text, CultureInfo.InvariantCulture);
                int lats = Convert.ToInt32(txtLatitudeSecs.Text, CultureInfo.InvariantCulture);
                double lat;
                lat = calc.HmsToDecimal(latd, latm, lats);
                double longitude;
                longitude = calc.HmsToDecimal(longd, longm, longs);
                // The boxes hold magnitudes only. The sign comes from the combo boxes and is
                // applied before the range checks, so both hemispheres are checked against the
                // same limits.
                if (cbLongEastWest.Text == "West")
                    longitude = -longitude;
                if (cbLatNorthSouth.Text == "South")
                    lat = -lat;
                // The limits are inclusive, so exactly 180 or -180 is accepted. Because the minute
                // and second parts add to the degrees, a reading just over 180 degrees is rejected
                // here.
                if (longitude > 180 | longitude < -180)
                {
                    AwbMsg.MsgOK("Invalid Longitude of " + longitude.ToString(CultureInfo.InvariantCulture) + " - must be between -180 to +180 - please reenter", "");
                    return false;
                }
                // Inclusive limits, so a pole at exactly 90 or -90 is accepted.
                if (lat < -90 | lat > 90)
                {
                    AwbMsg.MsgOK("Invalid Latitude of " + lat.ToString(CultureInfo.InvariantCulture) + " - must be betwen -90 and +90 - please reenter", "");
                    return false;
                }

                // update globals with new values
                globalSettings.UserLatitude = lat;
                // These globals are written only after both range checks pass. A rejected entry
                // never reaches them.
                globalSettings.UserLongitude = longitude;
                txtCalcLatitude.Text = (globalSettings.UserLatitude).ToString("+00.0###;-00.0###", CultureInfo.InvariantCulture);
                txtCalcLongitude.Text = (globalSettings.UserLongitude).ToString("+000.0###;-000.0###", CultureInfo.InvariantCulture);
                retval = true;
            }
            catch (Exception ex)
            {
                retval = false;
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }

            return retval;
        }

        #endregion

        #region "Save Settings"

        /// <summary>
        /// Writes every control on the form into the settings file, then reloads the globals from
        /// that file. When pSilent is true the final confirmation message is suppressed. The save
        /// and reload messages are still shown.
        /// </summary>
        private void SaveApplicationSettings(bool pSilent)
        {
            try
            {
                // Loads the existing file first. Any property not assigned below keeps its stored
                // value instead of falling back to a default.
                BAL.MyAppSettings myself = astro.BAL.MyAppSettings.Load(MySettingsFile);
                // Colours are stored as strings produced by the Color TypeConverter, so they must
                // be read back with the same converter.
                TypeConverter converter = TypeDescriptor.GetConverter(typeof(Color));

                myself.StarChartAutoIncreaseGridOnHighZoom = chkAutoIncreaseGridOnHighZoom.Checked;
                myself.StartupShowPlanisphereScreen = chkShowPlanisphereScreen.Checked;
                myself.StartupShowAltitudeAzimuthScreen = chkShowAzimuthAltitudeScreen.Checked;
                myself.StartupMDIMaximised = chkMDIMaximisedAtStartup.Checked;
                myself.StartupMDIGradient = rgGradiant.Checked;
                myself.StartupMDISolidColour = converter.ConvertToString(CmdMDIBackgroundColour.BackColor);
                myself.StartupColourMDIGradientStart = converter.ConvertToString(btnColourMDIGradientStart.BackColor);
                myself.StartupColourMDIGradientEnd = converter.ConvertToString(btnColourMDIGradientEnd.BackColor);
                myself.StartupPlanisphereMaximised = chkPlanisphereMaximisedAtStartup.Checked;
                myself.StartupAltAzMaximised = chkAltAzMaximisedAtStartup.Checked;
                myself.StartupConstViewMaximised = chkConstViewMaximisedAtStartup.Checked;
                myself.StarsDrawUsingSpectralTYpe = chkUseSpectralColour.Checked;
                myself.SolarSystemShowPlanetsandSunBelowHorizon = chkShowSunPlanetsBelowHorizon.Checked;
                // Math.Round on a decimal uses banker's rounding by default, so 2.5 becomes 2 and
                // 3.5 becomes 4. The plain (int) casts used elsewhere truncate instead.
                myself.StarChartAutoRefreshSecs = (int)Math.Round(nudStarChartsRefreshSecs.Value);
                myself.StarChartStarTimeButtonMinuteIncrement = (int)Math.Round(nudStarChartMinuteIncrement.Value);
                myself.StarChartShowClocks = chkShowClocksOnStarCharts.Checked;
                myself.SyncToSystemStarCharts = chkSyncToSystemStarCharts.Checked;
                myself.StarChartShowClocksRefreshSecs = (int)Math.Round(nudStarChartClockRefresh.Value);
                myself.StarChartsShowStarNamesAndBayer = chkShowStarNamesAndBayer.Checked;

                myself.StarChartSlewAlignMinAlt = (int)Math.Round(nudStarChartSlewAlignMinAlt.Value);
                myself.StarChartSlewDSOMinAlt = (int)Math.Round(nudStarChartSlewDSOMinAlt.Value);
                myself.StarChartSlewSolarSystemMinAlt = (int)Math.Round(nudStarChartSlewSolarSystemMinAlt.Value);

                myself.StarsZoomFactor = tbZoomStepSize.Value;

                // Reads the location boxes directly, without re-checking the range. If
                // ValidateAllfields ran first, blanks are already "0". Otherwise an empty box
                // throws, and the catch stops the save before the file is written.
                myself.UserLongitudeDegs = Convert.ToInt32(txtLongitudeDegs.Text, CultureInfo.InvariantCulture);
                myself.UserLongitudeMins = Convert.ToInt32(txtLongitudeMins.Text, CultureInfo.InvariantCulture);
                myself.UserLongitudeSecs = Convert.ToInt32(txtLongitudeSecs.Text, CultureInfo.InvariantCulture);
                myself.UserLongitudeEastWest = cbLongEastWest.Text;
                myself.UserLatitudeDegs = Convert.ToInt32(txtLatitudeDegs.Text, CultureInfo.InvariantCulture);
                myself.UserLatitudeMins = Convert.ToInt32(txtLatitudeMins.Text, CultureInfo.InvariantCulture);
                myself.UserLatitudeSecs = Convert.ToInt32(txtLatitudeSecs.Text, CultureInfo.InvariantCulture);
                myself.UserLatitudeNorthSouth = cbLatNorthSouth.Text;
                // An empty string is stored when no time zone is selected, because SelectedValue
                // is then null.
                myself.UserTZID = Convert.ToString(cbTimeZones.SelectedValue, CultureInfo.InvariantCulture);

                // Colours ---------------------------------
                myself.ColourChartConstShapesColour = converter.ConvertToString(CmdBackgroundColourConstShapes.BackColor);
                myself.ColourChartConstBorderColour = converter.ConvertToString(cmdColourConstBorder.BackColor);
                myself.ColourChartObjectTextColour = converter.ConvertToString(CmdBackgroundColourObjectNames.BackColor);
                myself.ColourChartConstNamesColour = converter.ConvertToString(CmdBackgroundColourConstNames.BackColor);
                myself.ColourChartEclipticLine = converter.ConvertToString(cmdEclipticLineColour.BackColor);
                myself.ColourChartCelestialEquator = converter.ConvertToString(cmdCelestialEquatorLineColour.BackColor);
                myself.ColourChartGridAxisLineColour = converter.ConvertToString(cmdGridLinesAxisColour.BackColor);
                myself.ColourChartGridRADecLineColour = converter.ConvertToString(cmdGridLinesRADecColour.BackColor);
                myself.ColourChartGridAltAzLineColour = converter.ConvertToString(cmdGridLinesAltAzColour.BackColor);

                // background colours are always saved as fixed values
                myself.ColourChartBackgroundColour = converter.ConvertToString(Color.Black);
                myself.ColourChartBelowHorizon = converter.ConvertToString(Color.Navy);

                myself.ColourChartUserHorizonLineColour = converter.ConvertToString(cmdUserHorzonLineColour.BackColor);
                myself.ColourChartUserHorizonLineSize = (int)nudUserHorizonLineThickness.Value;
                myself.ColourChartUserHorizonFill = chkUserHorizonLineFill.Checked;
                myself.ColourChartUserHorizonFillColour = converter.ConvertToString(cmdUserHorizonLineFillColour.BackColor);

                // for the Alt Az graph
                myself.ColourAltAzGph3DBorder = converter.ConvertToString(btnAltAzColour3DBorder.BackColor);
                myself.ColourAltAzGphBackground = converter.ConvertToString(btnAltAzColourBackground.BackColor);
                myself.ColourAltAzGraphBorderLine = converter.ConvertToString(btnAltAzColourBorderLine.BackColor);
                myself.ColourAltAzGraphDataLines = converter.ConvertToString(btnAltAzColourDataLines.BackColor);
                myself.ColourAltAzGraphContainerBackgroundStart = converter.ConvertToString(btnAltAzColourGradientStart.BackColor);
                myself.ColourAltAzGraphContainerBackgroundEnd = converter.ConvertToString(btnAltAzColourGradientEnd.BackColor);
                myself.ColourAltAzAltGraphLabel = converter.ConvertToString(btnAltAzColourLabels.BackColor);
                myself.ColourAltAzGraphNight = converter.ConvertToString(btnAltAzColourNight.BackColor);

                // persist Milkyway settings
                myself.MilkyWayInnerRegionColour = converter.ConvertToString(cmdMilkyWayInnerColour.BackColor);
                myself.MilkyWayOuterRegionColour = converter.ConvertToString(cmdMilkyWayOuterColour.BackColor);
                myself.MilkyWayDrawAsLine = rbMilkyWayDrawAsLine.Checked;
                myself.MilkyWayShowInnerRegion = cbDrawMilkyWayInnerRegion.Checked;
                myself.MilkyWayShowOuterRegion = cbDrawMilkyWayOuterRegion.Checked;

                // The loaded flag is cleared before the NGC filter settings are replaced.
                ChartObjectsDataSets.NGC2021.NGC2021Loaded = false;
                if (RgNGCFilterOn.Checked)
                    myself.NGCFilterActive = "Y";
                else
                    myself.NGCFilterActive = "N";
                // These checks are independent, so the last checked option wins. If none is
                // checked, the value loaded from the file is kept.
                if (rgNGCFilterShownNGCOnly.Checked)
                    myself.NGCShowNGCorICorBoth = "NGC";
                if (rgNGCFilterShownICOnly.Checked)
                    myself.NGCShowNGCorICorBoth = "IC";
                if (rgNGCFilterShownNGCandIC.Checked)
                    myself.NGCShowNGCorICorBoth = "BOTH";
                myself.NGCBrightnessThreshold = sldNGCBrightness.Value;
                myself.NGCSizeThreshold = SldNGCSize.Value;
                myself.NGCBrightnessExclude = ChkNGCExcludeUnknownBrightness.Checked;
                myself.NGCSizeExclude = ChkNGCExcludeUnknownSize.Checked;
                myself.NGCShowIfDimmerThan = cbNGCExcludeIfDimmerThan.Checked;
                myself.NGCShowIfSmallerThan = cbNGCExcludeIfSmallerThan.Checked;
                myself.NGCShowGalaxies = chkNGCFilterShowGalaxies.Checked;
                myself.NGCShowGlobs = chkNGCFilterShowGC.Checked;
                myself.NGCShowOther = chkNGCFilterShowOther.Checked;
                myself.NGCShowOpen = chkNGCFilterShowOC.Checked;
                myself.NGCShowPnebs = chkNGCFilterShowPN.Checked;
                myself.NGCShowNebs = chkNGCFilterShowNeb.Checked;
                myself.NGCShowStars = chkNGCFilterShowStars.Checked;
                myself.NGCBestDisplayMessier = chkNGCBestDisplayMessier.Checked;
                myself.NGCBestDisplayCaldwell = chkNGCBestDisplayCaldwell.Checked;

                myself.HyperLedaShowGalaxies = chkHyperLedaShowGalaxies.Checked;
                myself.HyperLedaShowGalaxyVariations = chkHyperLedaShowGalaxyVariations.Checked;
                myself.HyperLedaShowQuasars = chkHyperLedaShowQuasars.Checked;
                myself.HyperLedaShowStars = chkHyperLedaShowStars.Checked;
                myself.HyperLedaShowOtherDSO = chkHyperLedaShowOtherDSO.Checked;
                myself.HyperLedaExcludeOther = chkHyperLedaExcludeOther.Checked;

                TypeConverter converterFont = TypeDescriptor.GetConverter(typeof(Font));
                myself.FontChartConstellationName = converterFont.ConvertToString(txtFontConstNames.Font);
                myself.FontChartConstellationObject = converterFont.ConvertToString(txtFontObjectNames.Font);
                myself.FontChartGridAxisLabels = converterFont.ConvertToString(txtFontGridLineAxisLabels.Font);
                myself.FontChartGridRADecLabels = converterFont.ConvertToString(txtFontGridLineRADecLabels.Font);
                myself.FontChartGridAltAzLabels = converterFont.ConvertToString(txtFontGridLineAltAzLabels.Font);

                //---- UCAC4
                myself.UCAC4DataPath = txtUCAC4DataPath.Text;
                // The X and Y fields of view both take the single degree control, so the stored
                // field is always square.
                myself.UCAC4FOVXdegrees = (float)nudUCAC4FOVDegrees.Value;
                myself.UCAC4FOVYdegrees = (float)nudUCAC4FOVDegrees.Value;
                myself.UCAC4Enabled = chkUseUCAC4Stars.Checked;
                myself.UCAC4ShowCCDFOV = chkShowCCDFOVinUCAC4.Checked;
                myself.UCAC4CCDFOVX = (int)Math.Round(nudCCDFOVUCAC4X.Value);
                myself.UCAC4CCDFOVY = (int)Math.Round(nudCCDFOVUCAC4Y.Value);

                // Mount
                myself.ASCOMEnabled = chkEnableMountASCOM.Checked;
                myself.ASCOMShowMountPosition = chkASCOMDisplayScopePosOnCharts.Checked;
                myself.ASCOMChartDtmComparisonWarning = chkASCOMChartDtmComparisonWarning.Checked;
                myself.ASCOMAltWarning = chkASCOMAltWarning.Checked;
                myself.ASCOMZeroAltStop = chkASCOMZeroAltStop.Checked;
                myself.ASCOMmountSlewAltitudeWarningDegrees = (int)Math.Round(nudMountSlewAltitudeWarning.Value);
                myself.ASCOMDisplayMountRefreshSecs = (int)Math.Round(nudMountPositionRefreshSecs.Value);
                // Any state other than the first two buttons, including none checked, is stored as
                // type 3.
                if (rbScopeCross.Checked)
                    myself.ASCOMmountDisplayType = 1;
                else if (rbScopeBullsEye1.Checked)
                    myself.ASCOMmountDisplayType = 2;
                else
                    myself.ASCOMmountDisplayType = 3;

                myself.ASCOMmountDisplaySize = (int)Math.Round(nudScopePosSize.Value);
                myself.ASCOMmountDisplayLineSize = (int)Math.Round(nudScopeLineThickness.Value);
                myself.ASCOMmountDisplayColour = converter.ConvertToString(btnScopePosColour.BackColor);

                //---- Focuser
                myself.FocuserLargeMoveSteps = (int)nudLargeMoveSteps.Value;
                myself.FocuserSmallMoveSteps = (int)nudSmallMoveSteps.Value;
                myself.FocuserTinyMoveSteps = (int)nudTinyMoveSteps.Value;
                myself.FocuserMoveToWarning = chkIssueMoveOK.Checked;
                myself.FocuserMoveToWarningAmount = (int)nudMoveToWarningAmount.Value;

                // DSO/Solar System ---

                myself.DSOQuasarsToMag = (int)Math.Round(nudShowQuasarToMag.Value);
                myself.DSOGalaxySize = (int)Math.Round(nudGalaxySize.Value);
                myself.DSOGlobClusterSize = (int)Math.Round(nudGlobClusterSize.Value);
                myself.DSOOpenClutsreSize = (int)Math.Round(nudOpenClusterSize.Value);
                myself.DSOPlanetaryNebSize = (int)Math.Round(nudPlanetaryNebSize.Value);
                myself.DSONebulaeSize = (int)Math.Round(nudNebulaeSize.Value);
                myself.DSOQuasarSize = (int)Math.Round(NudQuasarSize.Value);
                myself.SolarSystemPlanetSize = (int)Math.Round(NudPlanetSize.Value);
                myself.DSOCometSize = (int)Math.Round(nudCometSize.Value);
                myself.DSONGCSize = (int)Math.Round(nudNGCSize.Value);
                myself.DSOMeteorRadiantSize = (int)Math.Round(nudMeteorRadiantSize.Value);

                // Stars ---
                myself.StarsVarStarBrighterMag5Size = (int)Math.Round(nudSizeVarStarBrighterMag5.Value);
                myself.StarsVarStarDimmerMag5Size = (int)Math.Round(nudSizeVarStarDimmerMag5.Value);
                myself.StarsVarStarDimmerMag8Size = (int)Math.Round(nudSizeVarStarDimmerMag8.Value);
                myself.StarsVarDisplayLimit = (int)nudGCVSmaglimit.Value;
                myself.StarsDelayGCVSloading = cbDelayGCVSloading.Checked;

                myself.StarsDblStarDimmerMag3Size = (int)Math.Round(nudSizeDblStarDimmerMag3.Value);
                myself.StarsDblStarBrighterMag3Size = (int)Math.Round(nudSizeDblStarBrighterMag3.Value);
                myself.StarsDelayWDSloading = cbDelayWDSloading.Checked;

                myself.StarsG2StarSize = (int)Math.Round(nudG2StarSize.Value);
                // This value is parsed from free text. A non-integer entry throws, and the catch
                // skips everything after this point, including the file save.
                myself.StarsG2StarMagLimit = Convert.ToInt32(txtChartG2StarMagLimit.Text, CultureInfo.InvariantCulture);

                // images/solving ---
                myself.FITSPSastapExeLocation = txtASTAPexeLocation.Text;
                myself.FITSPSPreferenceImgFlipHoriz = cbPreferenceFlipHorizontal.Checked;
                myself.FITSPSPreferenceImgFlipVertical = cbPreferenceFlipVertical.Checked;
                myself.FITSPSPreferenceShowAtikCaptureButton = cbPreferenceShowAtikCaptureButton.Checked;

                myself.FITSPSastapParamDoRadiusOfSearch = cbFITSPSastapParamDoRadiusOfSearch.Checked;
                myself.FITSPSastapParamRadiusOfSearch = (int)nudFITSPSastapParamRadiusOfSearch.Value;
                myself.FITSPSastapParamDoRA = cbFITSPSastapParamDoRA.Checked;
                myself.FITSPSastapParamRA = (double)nudFITSPSastapParamRA.Value;
                myself.FITSPSastapParamDoDec = cbFITSPSastapParamDoDec.Checked;
                myself.FITSPSastapParamDec = (double)nudFITSPSastapParamDec.Value;
                myself.FITSPSastapParamDoFOV = cbFITSPSastapParamDoFOV.Checked;
                myself.FITSPSastapParamFOV = (double)nudFITSPSastapParamFOV.Value;
                myself.FITSPSastapParamDoBinning = cbFITSPSastapParamDoBinning.Checked;
                myself.FITSPSastapParamBinning = (int)nudFITSPSastapParamBinning.Value;
                myself.FITSPSastapParamDoMaxNbrStars = cbFITSPSastapParamDoMaxNbrStars.Checked;
                myself.FITSPSastapParamMaxNbrStars = (int)nudFITSPSastapParamMaxNbrStars.Value;
                myself.FITSPSastapParamDoLog = cbFITSPSastapParamDoLog.Checked;
                myself.FITSPSastapParamDoUpdate = cbFITSPSastapParamDoUpdate.Checked;
                myself.FITSPSastapParamDoAnnotatedJpeg = cbFITSPSastapParamDoAnnotatedJpeg.Checked;

                // All Sky
                myself.AllSkyCameraShowFilePathInGridView = cbAllSkyCameraShowFilepathInGridView.Checked;
                myself.AllSkyCameraShowImagePreviewWindow = cbAllSkyCameraShowPreview.Checked;
                myself.AllSkyCameraSkipImageValidityCheckOnLoad = cbAllSkyCameraSkipImageValidityCheckOnLoad.Checked;

                // All Sky - Video Titles/Trailers
                myself.AllSkyCameraTitleText = txtAllSkyTitleText.Text;
                myself.AllSkyCameraTitleFontColour = converter.ConvertToString(txtAllSkyTitleFontColour.BackColor);
                myself.AllSkyCameraTitleBackColour = converter.ConvertToString(txtAllSkyTitleFontBackColour.BackColor);
                myself.AllSkyCameraTitleFont = txtAllSkyTitleTextFont.Text;
                myself.AllSkyCameraTitleFrameLeftMargin = (int)nudAllSkyTitleLeftMArgin.Value;
                myself.AllSkyCameraTitleFrameTopMargin = (int)nudAllSkyTitleTopMargin.Value;
                myself.AllSkyCameraTitleSeconds = (int)nudAllSkyTitleRunTime.Value;
                myself.AllSkyCameraTrailerText = txtAllSkyTrailerText.Text;
                myself.AllSkyCameraTrailerFontColour = converter.ConvertToString(txtAllSkyTrailerFontColour.BackColor);
                myself.AllSkyCameraTrailerBackColour = converter.ConvertToString(txtAllSkyTrailerFontBackColour.BackColor);
                myself.AllSkyCameraTrailerFont = txtAllSkyTrailerTextFont.Text;
                myself.AllSkyCameraTrailerFrameLeftMargin = (int)nudAllSkyTrailerLeftMargin.Value;
                myself.AllSkyCameraTrailerFrameTopMargin = (int)nudAllSkyTrailerTopMargin.Value;
                myself.AllSkyCameraTrailerSeconds = (int)nudAllSkyTrailerRunTime.Value;
                // These values are not taken from the form. Every save resets the destination file
                // to empty and the preview window to 800 by 600.
                myself.AllSkyCameraDestinationVideoFile = "";
                myself.AllSkyCameraFrameByFramePreviewWindowWidth = 800;
                myself.AllSkyCameraFrameByFramePreviewWindowHeight = 600;
                myself.AllSkyCameraframeByFramePreviewTime = (double)nudAllSkyFramePreviewTime.Value;
                myself.AllSkyCameraFPS = (int)nudAllSkyFPS.Value;

                // Collimation
                myself.CollimationAdjuster1Label = txtAdjuster1Label.Text;
                myself.CollimationAdjuster2Label = txtAdjuster2Label.Text;
                myself.CollimationAdjuster3Label = txtAdjuster3Label.Text;
                myself.CollimationDrawColour = converter.ConvertToString(btnCollimationAidDrawColur.BackColor);
                // If no reticle button is checked, the reticle type loaded from the file is kept.
                if (rbCollimationReticleType1.Checked)
                    myself.CollimationRecticleType = 1;
                if (rbCollimationReticleType2.Checked)
                    myself.CollimationRecticleType = 2;
                if (rbCollimationReticleType3.Checked)
                    myself.CollimationRecticleType = 3;
                myself.CollimationTransparentColour = converter.ConvertToString(btnCollimationAidTransparancyColour.BackColor);

                // Filter wheel
                myself.FWAutoFilterColourDisplayEnabled = chkFilterWheelUseAutoColours.Checked;

                myself.FWAutoFilterColourName1 = txtFilterName1.Text;
                myself.FWAutoFilterColourName2 = txtFilterName2.Text;
                myself.FWAutoFilterColourName3 = txtFilterName3.Text;
                myself.FWAutoFilterColourName4 = txtFilterName4.Text;
                myself.FWAutoFilterColourName5 = txtFilterName5.Text;
                myself.FWAutoFilterColourName6 = txtFilterName6.Text;
                myself.FWAutoFilterColourName7 = txtFilterName7.Text;
                myself.FWAutoFilterColourName8 = txtFilterName8.Text;

                myself.FWAutoFilterColour1 = converter.ConvertToString(txtFilterColour1.BackColor);
                myself.FWAutoFilterColour2 = converter.ConvertToString(txtFilterColour2.BackColor);
                myself.FWAutoFilterColour3 = converter.ConvertToString(txtFilterColour3.BackColor);
                myself.FWAutoFilterColour4 = converter.ConvertToString(txtFilterColour4.BackColor);
                myself.FWAutoFilterColour5 = converter.ConvertToString(txtFilterColour5.BackColor);
                myself.FWAutoFilterColour6 = converter.ConvertToString(txtFilterColour6.BackColor);
                myself.FWAutoFilterColour7 = converter.ConvertToString(txtFilterColour7.BackColor);
                myself.FWAutoFilterColour8 = converter.ConvertToString(txtFilterColour8.BackColor);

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
                // Removes the trailing comma left by the last appended entry. The length check
                // keeps Substring from being called with -1 when every box is blank.
                if (retval.Length > 0)
                    retval = retval.Substring(0, retval.Length - 1);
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
                myself.USBRelayBytesOFF = retval1;
                myself.USBRelayBytesON = retval;
                // This is only a warning. The empty lists are still saved and the save carries on.
                if (retval.Length == 0 || retval1.Length == 0)
                    AwbMsg.MsgOK("There are no byte values entered for USB Relay Control On or Off", "");

                // The file must be written before InitGlobals runs, because the globals are
                // rebuilt from the file rather than copied from the form.
                myself.Save(MySettingsFile);

                // Now copy into the globals file so that it takes effect
                // We just saved to the file so init globals will pick them up
                globalSettings.InitGlobals();

                // Redrawn after the reload so the demo reflects the saved colours and fonts.
                drawColourFontDemo();

                if (!pSilent)
                AwbMsg.MsgOK("All preferences have been saved", "");
            }
            catch (Exception ex)
            {
                // Any exception before the Save call means nothing is written. The file keeps its
                // previous contents, and the globals are not reloaded.
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }



        #endregion

    }
}
