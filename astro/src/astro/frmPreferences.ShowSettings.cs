/*
 * Fills the preferences form's controls from the persisted values held in globalSettings. It
 * builds a time-zone list for the combo box, calls globalSettings.InitGlobals, then sets
 * checkboxes, numeric boxes, sliders, colour buttons, fonts and text fields section by section.
 * After each group it calls a drawing helper so the on-screen examples match the loaded values.
 * The gStartup flag stays raised while controls are being filled and is cleared on every exit
 * path. Any exception stops the loading at that point, and the error is reported through
 * AwbMsg.MsgFatal.
 */
using EvroRio;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;

namespace astro;

public partial class frmPreferences : Form
{
    /// <summary>
    /// Order matters here. The time-zone table must be bound before SelectedValue is set, and
    /// InitGlobals must run before any globalSettings value is read. Each preview helper is called
    /// only after the values it depends on have been assigned.
    /// </summary>
    private void startup()
    {
        try
        {
            // Raised before any control is touched. It is cleared at the end of the try block and
            // again in finally, so the flag is false after both success and failure.
            gStartup = true;

            // Used further down to turn the all-sky title and trailer Font values into their
            // string form for the text boxes.
            TypeConverter converter = TypeDescriptor.GetConverter(typeof(Font));

            // These two member names must match the DataTable column names added below, or the
            // combo box cannot find the text and value of each row.
            cbTimeZones.DisplayMember = "DisplayName";
            cbTimeZones.ValueMember = "id";

            // Copies the system time zones in the order the system returns them. The combo box
            // keeps that order.
            System.Collections.Generic.List<TimeZoneInfo> TimeZoneslist = new System.Collections.Generic.List<TimeZoneInfo>(TimeZoneInfo.GetSystemTimeZones());

            DataTable table = new DataTable();

            table.Columns.Add("DisplayName");
            table.Columns.Add("id");

            foreach (TimeZoneInfo i in TimeZoneslist)
            {
                // Each row holds the display text shown to the user and the Id string used as the
                // selected value.
                table.Rows.Add(i.DisplayName, i.Id);
            }

            // Assigned after the columns and rows exist, so the combo box binds to a complete
            // table.
            cbTimeZones.DataSource = table;

            globalSettings.InitGlobals();

            // Selects the row whose id column equals the user's time-zone Id. If UserTZInfo is
            // null at this point, the resulting exception lands in the catch block and every later
            // control keeps its designer value.
            cbTimeZones.SelectedValue = globalSettings.UserTZInfo.Id;

            // screen 1

            chkShowPlanisphereScreen.Checked = globalSettings.StartupShowPlanisphereScreen;
            chkAutoIncreaseGridOnHighZoom.Checked = globalSettings.StarChartAutoIncreaseGridOnHighZoom;
            chkShowAzimuthAltitudeScreen.Checked = globalSettings.StartupShowAltitudeAzimuthScreen;
            chkPlanisphereMaximisedAtStartup.Checked = globalSettings.StartupPlanisphereMaximised;
            chkAltAzMaximisedAtStartup.Checked = globalSettings.StartupAltAzMaximised;
            chkMDIMaximisedAtStartup.Checked = globalSettings.StartupMDIMaximised;
            CmdMDIBackgroundColour.BackColor = globalSettings.StartupMDISolidColour;
            btnColourMDIGradientStart.BackColor = globalSettings.StartupColourMDIGradientStart;
            btnColourMDIGradientEnd.BackColor = globalSettings.StartupColourMDIGradientEnd;
            chkConstViewMaximisedAtStartup.Checked = globalSettings.StartupConstViewMaximised;
            chkUseSpectralColour.Checked = globalSettings.StarsDrawUsingSpectralColour;
          
            // NumericUpDown.Value throws ArgumentOutOfRangeException for a value outside the
            // control's Minimum to Maximum range. A stored setting outside that range therefore
            // aborts the rest of this method through the catch block. The same applies to every
            // numeric box and TrackBar below.
            nudStarChartsRefreshSecs.Value = globalSettings.StarChartAutoRefreshSecs;
            nudStarChartMinuteIncrement.Value = globalSettings.StarChartTimeButtonMinuteIncrement;
            nudShowQuasarToMag.Value = globalSettings.DSOQuasarsToMag;

            nudStarChartSlewAlignMinAlt.Value = globalSettings.StarChartSlewAlignStarsMinAlt;
            nudStarChartSlewDSOMinAlt.Value = globalSettings.StarChartSlewDSOMinAlt;
            nudStarChartSlewSolarSystemMinAlt.Value = globalSettings.StarChartSlewSolarSystemMinAlt;

            chkShowClocksOnStarCharts.Checked = globalSettings.StarChartsShowClocks;
            chkSyncToSystemStarCharts.Checked = globalSettings.SyncToSystemStarCharts;
            nudStarChartClockRefresh.Value = globalSettings.StarchartsShowClocksRefreshSecs;

            chkShowStarNamesAndBayer.Checked = globalSettings.StarChartsShowStarNamesAndBayer;

            // Zoom factor is scaled by 100 and truncated to an int for the trackbar. For example,
            // 1.25 gives 125 and 1.257 also gives 125. The size example is redrawn straight after,
            // once the new step is in place.
            tbZoomStepSize.Value = (int)(globalSettings.StarChartsZoomFactor * 100); 
            DrawDeepSkyShowSizeExample();

            chkShowSunPlanetsBelowHorizon.Checked = globalSettings.SolarSystemShowPlanetsAndSunBelowHorizon;

            //latitude
            int tmpdeg = 0, tmpmin = 0;
            double tmpsecs = 0;
            // Splits the decimal latitude into degree, minute and second parts through the ref
            // arguments.
            calc.DecimalToHMS(globalSettings.UserLatitude, ref tmpdeg, ref tmpmin, ref tmpsecs);

            // Any negative parts are made positive because the hemisphere is shown separately by
            // cbLatNorthSouth, which is filled from its own setting and not from the sign.
            tmpdeg = Math.Abs(tmpdeg);
            tmpmin = Math.Abs(tmpmin);
            tmpsecs = Math.Abs(tmpsecs);

            // Invariant culture keeps the decimal separator as '.' in these boxes whatever the
            // user's locale.
            txtLatitudeDegs.Text = tmpdeg.ToString(CultureInfo.InvariantCulture);
            txtLatitudeMins.Text = tmpmin.ToString(CultureInfo.InvariantCulture);
            txtLatitudeSecs.Text = tmpsecs.ToString(CultureInfo.InvariantCulture);
            cbLatNorthSouth.Text = globalSettings.UserLatitudeNorthSouth;

            //longitude
            tmpdeg = 0;
            // The three temporaries are reset before being reused for longitude, which follows the
            // same split-and-absolute pattern as latitude.
            tmpmin = 0;
            tmpsecs = 0;
            calc.DecimalToHMS(globalSettings.UserLongitude, ref tmpdeg, ref tmpmin, ref tmpsecs);

            tmpdeg = Math.Abs(tmpdeg);
            tmpmin = Math.Abs(tmpmin);
            tmpsecs = Math.Abs(tmpsecs);

            txtLongitudeDegs.Text = tmpdeg.ToString(CultureInfo.InvariantCulture);
            txtLongitudeMins.Text = tmpmin.ToString(CultureInfo.InvariantCulture);
            txtLongitudeSecs.Text = tmpsecs.ToString(CultureInfo.InvariantCulture);
            // The east/west text also comes from its own setting and not from the sign of
            // UserLongitude.
            cbLongEastWest.Text = globalSettings.UserLongitudeEastWest;

            // The format keeps at least two integer digits and between one and six decimals. For
            // example, 5.25 shows as "05.25" and -33.5 shows as "-33.5", with the sign kept here.
            txtCalcLatitude.Text = globalSettings.UserLatitude.ToString("00.0#####", CultureInfo.InvariantCulture);
            // Three integer digits for longitude. For example, 2.1 shows as "002.1" and 151.209
            // shows as "151.209".
            txtCalcLongitude.Text = globalSettings.UserLongitude.ToString("000.0#####", CultureInfo.InvariantCulture);

            // Only one of the two background-style radio buttons is set, chosen by the gradient
            // flag.
            if (globalSettings.StartupMDIGradient)
            {
                rgGradiant.Checked = true;
            }
            else
            {
                rgSolid.Checked = true;
            }

            // screen 2

            if (globalSettings.NGCFilterActive == "Y")
            {
                // Only the exact string "Y" turns the filter on. Any other value, including null,
                // an empty string or lower-case "y", selects Off.
                RgNGCFilterOn.Checked = true;
            }
            else
            {
                RgNGCFilterOff.Checked = true;
            }

            // A null setting becomes "" so the switch can run. A value matching none of the three
            // cases, such as "ngc" in lower case, leaves all three radio buttons unchanged.
            string tmpstring = globalSettings.NGCShowNGCorICorBoth ?? "";
            switch (tmpstring)
            {
                case "NGC":
                    rgNGCFilterShownNGCOnly.Checked = true;
                    break;
                case "IC":
                    rgNGCFilterShownICOnly.Checked = true;
                    break;
                case "BOTH":
                    rgNGCFilterShownNGCandIC.Checked = true;
                    break;
            }

            // TrackBar.Value also throws for a value outside Minimum to Maximum, ending the load
            // as described above.
            sldNGCBrightness.Value = globalSettings.NGCBrightThreshold;
            SldNGCSize.Value = globalSettings.NGCSizeThreshold;
            cbNGCExcludeIfDimmerThan.Checked = globalSettings.NGCShowIfDimmerThan;
            cbNGCExcludeIfSmallerThan.Checked = globalSettings.NGCShowIfSmallerThan;
            ChkNGCExcludeUnknownBrightness.Checked = globalSettings.NGCExcludeUnknownBrightness;
            ChkNGCExcludeUnknownSize.Checked = globalSettings.NGCExcludeUnknownSize;

            chkNGCFilterShowGalaxies.Checked = globalSettings.NGCShowGAL;
            chkNGCFilterShowGC.Checked = globalSettings.NGCShowGC;
            chkNGCFilterShowOther.Checked = globalSettings.NGCShowOther;
            chkNGCFilterShowOC.Checked = globalSettings.NGCShowOC;
            chkNGCFilterShowPN.Checked = globalSettings.NGCShowPN;
            chkNGCFilterShowNeb.Checked = globalSettings.NGCShowNEB;
            chkNGCFilterShowStars.Checked = globalSettings.NGCShowStars;
            chkNGCBestDisplayCaldwell.Checked = globalSettings.NGCBestDisplayCaldwell;
            chkNGCBestDisplayMessier.Checked = globalSettings.NGCBestDisplayMessier;

            chkHyperLedaShowGalaxies.Checked = globalSettings.HyperLedaShowGalaxies;
            chkHyperLedaShowGalaxyVariations.Checked = globalSettings.HyperLedaShowGalaxyVariations;
            chkHyperLedaShowQuasars.Checked = globalSettings.HyperLedaShowQuasars;
            chkHyperLedaShowStars.Checked = globalSettings.HyperLedaShowStars;
            chkHyperLedaShowOtherDSO.Checked = globalSettings.HyperLedaShowOtherDSO;
            chkHyperLedaExcludeOther.Checked = globalSettings.HyperLedaExcludeOther;

            //chart														

            txtFontConstNames.Text = "Taurus";
            // Fixed sample strings are placed in the font boxes so that each chosen font is shown
            // on representative text.
            txtFontObjectNames.Text = "Crab Nebula";
            txtFontGridLineAxisLabels.Text = "20";
            txtFontGridLineRADecLabels.Text = "23";
            txtFontGridLineAltAzLabels.Text = "345";

            // Fonts are applied after the sample text, so each box previews its font on the string
            // set just above.
            txtFontConstNames.Font = globalSettings.FontChartConstellationName;
            txtFontObjectNames.Font = globalSettings.FontChartConstellationObject;
            txtFontGridLineAxisLabels.Font = globalSettings.FontChartGridAxisLabels;
            txtFontGridLineRADecLabels.Font = globalSettings.FontChartGridRADecLabels;
            txtFontGridLineAltAzLabels.Font = globalSettings.FontChartGridAltAzLabels;

            CmdBackgroundColourConstShapes.BackColor = globalSettings.ColourChartConstShapes;
            CmdBackgroundColourConstNames.BackColor = globalSettings.ColourChartConstNames;
            CmdBackgroundColourObjectNames.BackColor = globalSettings.ColourChartObjectText;

            cmdColourConstBorder.BackColor = globalSettings.ColourChartConstBorderLine;
            cmdEclipticLineColour.BackColor = globalSettings.ColourChartEclipticLine;
            cmdCelestialEquatorLineColour.BackColor = globalSettings.ColourChartCelestialEquatorLine;
            cmdGridLinesAltAzColour.BackColor = globalSettings.ColourChartGridAltAzLines;
            cmdGridLinesAxisColour.BackColor = globalSettings.ColourChartGridAxisLines;
            cmdGridLinesRADecColour.BackColor = globalSettings.ColourChartGridRADecLines;

            cmdUserHorzonLineColour.BackColor = globalSettings.UserHorizonLineColour;
            nudUserHorizonLineThickness.Value = globalSettings.UserHorizonLineSize;

            chkUserHorizonLineFill.Checked = globalSettings.UserHorizonFill;
            cmdUserHorizonLineFillColour.BackColor = globalSettings.UserHorizonFillColour;

            // alt/az
            btnAltAzColour3DBorder.BackColor = globalSettings.ColourAltAzGph3DBorder;
            btnAltAzColourBackground.BackColor = globalSettings.ColourAltAzGphBackground;
            btnAltAzColourBorderLine.BackColor = globalSettings.ColourAltAzGraphBorderLine;
            btnAltAzColourDataLines.BackColor = globalSettings.ColourAltAzGraphDataLines;
            btnAltAzColourGradientStart.BackColor = globalSettings.ColourAltAzGraphContainerBackgroundStart;
            btnAltAzColourGradientEnd.BackColor = globalSettings.ColourAltAzGraphContainerBackgroundEnd;
            btnAltAzColourLabels.BackColor = globalSettings.ColourAltAzAltGraphLabel;
            btnAltAzColourNight.BackColor = globalSettings.ColourAltAzGraphNight;
            // Drawn after all eight alt/az colours have been assigned, because the example uses
            // them.
            DrawAltAzGraphExample();

            // milky way

            cmdMilkyWayInnerColour.BackColor = globalSettings.MilkyWayInnerRegionColour;
            cmdMilkyWayOuterColour.BackColor = globalSettings.MilkyWayOuterRegionColour;
            // Both radio buttons are set from the same bool, one of them negated, so exactly one
            // of them ends up checked.
            rbMilkyWayDrawAsLine.Checked = globalSettings.MilkyWayDrawAsLine;
            rbMilkyWayDrawAsArea.Checked = !globalSettings.MilkyWayDrawAsLine;

            cbDrawMilkyWayInnerRegion.Checked = globalSettings.MilkyWayShowInnerRegion;
            cbDrawMilkyWayOuterRegion.Checked = globalSettings.MilkyWayShowOuterRegion;

            // colours

            drawColourFontDemo();

            // screen 3

            nudGalaxySize.Value = globalSettings.DSOGalaxySize;
            // The sizes loaded from here down to the G2 star settings feed DrawDeepSkyAndStarsKey,
            // which runs only after all of them are set.
            nudGlobClusterSize.Value = globalSettings.DSOGlobularSize;
            nudOpenClusterSize.Value = globalSettings.DSOOpenClusterSize;
            nudPlanetaryNebSize.Value = globalSettings.DSOPlanetaryNebSize;
            nudNebulaeSize.Value = globalSettings.DSONebulaeSize;
            NudQuasarSize.Value = globalSettings.DSOQuasarSize;
            NudPlanetSize.Value = globalSettings.SolarSystemPlanetSize;
            nudCometSize.Value = globalSettings.DSOCometSize;
            nudNGCSize.Value = globalSettings.DSONGCSize;
            nudMeteorRadiantSize.Value = globalSettings.DSOMeteorRadiantSize;

            nudSizeVarStarBrighterMag5.Value = globalSettings.StarsVarStarBrighterMag5Size;
            nudSizeVarStarDimmerMag5.Value = globalSettings.StarsVarStarDimmerMag5Size;
            nudSizeVarStarDimmerMag8.Value = globalSettings.StarsVarStarDimmerMag8Size;
            nudGCVSmaglimit.Value = globalSettings.StarsVarMagDisplayLimit;
            cbDelayGCVSloading.Checked = globalSettings.StarsDelayGCVSloading;

            nudSizeDblStarBrighterMag3.Value = globalSettings.StarsDblStarBrightestMag3Size;
            nudSizeDblStarDimmerMag3.Value = globalSettings.StarsDblStarDimmerMag3Size;
            cbDelayWDSloading.Checked = globalSettings.StarsDelayWDSloading;

            nudG2StarSize.Value = globalSettings.StarsG2StarSize;
            // Written with invariant culture, so a limit of 9.5 shows as "9.5" even where the
            // locale uses a comma.
            txtChartG2StarMagLimit.Text = globalSettings.StarsG2StarMagLimit.ToString(CultureInfo.InvariantCulture);

            DrawDeepSkyAndStarsKey();

            // screen 4

            // ucac4

            txtUCAC4Description.Text = "The fourth U.S. Naval Observatory CCD Astrograph Catalog (UCAC4) contains aproximately 113 million stars in the 8 to 16 magnitude range. " +
                "These may be displayed from the main menu or from the star charts via a right mouse within a Field Of View as defined below. " +
                "A second FOV may also be displayed to match your CCD, Camera or Eyepiece FOV.\r\n\r\n" +
                "The 900 data files (z000 to z900) and the one index file (u4index.asc) must have been installed into the folder specified in the parameters below. " +
                "These files can be downloaded in a zip file from my website.";

            txtUCAC4DataPath.Text = globalSettings.UCAC4DataPath;

            chkUseUCAC4Stars.Checked = globalSettings.UCAC4Enabled;
            // The double setting is cast to decimal for the numeric box. A NaN or infinite value
            // would throw OverflowException during the cast.
            nudUCAC4FOVDegrees.Value = (decimal)globalSettings.UCAC4SearchBoxSizeXDegrees;

            // The UCAC4 group box is enabled or disabled to match the checkbox as it stands at
            // load time.
            if (chkUseUCAC4Stars.Checked)
                gbUCAC4.Enabled = true;
            else
                gbUCAC4.Enabled = false;

            chkShowCCDFOVinUCAC4.Checked = globalSettings.UCAC4showCCDFOV;
            nudCCDFOVUCAC4X.Value = globalSettings.UCAC4showCCDFOVX;
            nudCCDFOVUCAC4Y.Value = globalSettings.UCAC4showCCDFOVY;

            // mount

            chkEnableMountASCOM.Checked = globalSettings.ASCOMEnabled;
            chkASCOMDisplayScopePosOnCharts.Checked = globalSettings.ASCOMShowMountPosition;
            chkASCOMSystemDtmComparisonWarning.Checked = globalSettings.ASCOMSystemDtmComparisonWarning;
            chkASCOMChartDtmComparisonWarning.Checked = globalSettings.ASCOMChartDtmComparisonWarning;
            chkASCOMAltWarning.Checked = globalSettings.ASCOMAltWarning;
            chkASCOMZeroAltStop.Checked = globalSettings.ASCOMZeroAltStop;

            nudMountPositionRefreshSecs.Value = (decimal)globalSettings.ASCOMDisplayMountRefreshSecs;
            nudMountSlewAltitudeWarning.Value = globalSettings.ASCOMmountSlewAltitudeWarningDegrees;

            nudLargeMoveSteps.Value = globalSettings.FocuserLargeMoveSteps;
            nudSmallMoveSteps.Value = globalSettings.FocuserSmallMoveSteps;
            nudTinyMoveSteps.Value = globalSettings.FocuserTinyMoveSteps;
            chkIssueMoveOK.Checked = globalSettings.FocuserMoveToWarning;
            nudMoveToWarningAmount.Value = globalSettings.FocuserMoveToWarningAmount;

            // All three ASCOM panels (mount, filter wheel and focuser) follow the single mount
            // checkbox.
            if (chkEnableMountASCOM.Checked)
            {
                PanelASCOMMount.Enabled = true;
                PanelASCOMFilerWheel.Enabled = true;
                PanelASCOMFocuser.Enabled = true;
            }
            else
            {
                PanelASCOMMount.Enabled = false;
                PanelASCOMFilerWheel.Enabled = false;
                PanelASCOMFocuser.Enabled = false;
            }

            // A value of 1 selects the cross and 2 the first bullseye. Any other value, such as 0
            // or 3, falls to the second bullseye.
            switch (globalSettings.ASCOMmountDisplayType)
            {
                case 1:
                    rbScopeCross.Checked = true;
                    break;
                case 2:
                    rbScopeBullsEye1.Checked = true;
                    break;
                default:
                    rbScopeBullsEye2.Checked = true;
                    break;
            }

            nudScopePosSize.Value = globalSettings.ASCOMmountDisplaySize;
            nudScopeLineThickness.Value = globalSettings.ASCOMmountDisplayLineSize;
            btnScopePosColour.BackColor = globalSettings.ASCOMmountDisplayColour;
            // Drawn after size, line thickness and colour are set, since the reticle preview uses
            // all three.
            drawMountRecticle();

            // These slew and warning controls are hidden unconditionally. Their values were still
            // loaded above, so the hidden controls hold the current settings.
            lblASCOMSlew1.Visible = false;
            lblASCOMSlew2.Visible = false;
            lblASCOMSlew3.Visible = false;
            lblASCOMSlew4.Visible = false;
            chkASCOMChartDtmComparisonWarning.Visible = false;
            chkASCOMSystemDtmComparisonWarning.Visible = false;
            chkASCOMAltWarning.Visible = false;
            chkASCOMZeroAltStop.Visible = false;
            nudMountSlewAltitudeWarning.Visible = false;
            nudStarChartSlewAlignMinAlt.Visible = false;
            nudStarChartSlewDSOMinAlt.Visible = false;
            nudStarChartSlewSolarSystemMinAlt.Visible = false;
            lblChartsSlew1.Visible = false;
            lblChartsSlew2.Visible = false;
            lblChartsSlew3.Visible = false;
            lblChartsSlew4.Visible = false;
            lblChartsSlew5.Visible = false;
            lblChartsSlew6.Visible = false;

            // FITSTools

            cbPreferenceShowAtikCaptureButton.Visible = false;

            txtASTAPexeLocation.Text = globalSettings.FITSPSastapExeLocation;

            cbPreferenceFlipHorizontal.Checked = globalSettings.FITSPSPreferenceImgFlipHoriz;
            cbPreferenceFlipVertical.Checked = globalSettings.FITSPSPreferenceImgFlipVertical;
            // The Atik capture checkbox was hidden just above, but its checked state is still
            // loaded from the setting.
            cbPreferenceShowAtikCaptureButton.Checked = globalSettings.FITSPSPreferenceShowAtikCaptureButton;




            // --Look for Star--
            //R = Radius
            cbFITSPSastapParamDoRadiusOfSearch.Checked = globalSettings.FITSPSastapParamDoRadiusOfSearch;
            // Each ASTAP parameter is a pair: a checkbox for whether the parameter is used, and a
            // numeric box for its value.
            nudFITSPSastapParamRadiusOfSearch.Value = globalSettings.FITSPSastapParamRadiusOfSearch;
            //RA
            cbFITSPSastapParamDoRA.Checked = globalSettings.FITSPSastapParamDoRA;
            // RA, Dec and FOV are stored as doubles and cast to decimal. Out-of-range or NaN
            // values throw and end the load.
            nudFITSPSastapParamRA.Value = (decimal)globalSettings.FITSPSastapParamRA;
            //Spd
            cbFITSPSastapParamDoDec.Checked = globalSettings.FITSPSastapParamDoDec;
            nudFITSPSastapParamDec.Value = (decimal)globalSettings.FITSPSastapParamDec;
            //FOV
            cbFITSPSastapParamDoFOV.Checked = globalSettings.FITSPSastapParamDoFOV;
            nudFITSPSastapParamFOV.Value = (decimal)globalSettings.FITSPSastapParamFOV;
            //Binning
            cbFITSPSastapParamDoBinning.Checked = globalSettings.FITSPSastapParamDoBinning;
            nudFITSPSastapParamBinning.Value = globalSettings.FITSPSastapParamBinning;
            //Max_starts
            cbFITSPSastapParamDoMaxNbrStars.Checked = globalSettings.FITSPSastapParamDoMaxNbrStars;
            nudFITSPSastapParamMaxNbrStars.Value = globalSettings.FITSPSastapParamMaxNbrStars;
            //Log
            cbFITSPSastapParamDoLog.Checked = globalSettings.FITSPSastapParamDoLog;
            //Update FITS header
            cbFITSPSastapParamDoUpdate.Checked = globalSettings.FITSPSastapParamDoUpdate;
            //Create Annotated JPeg
            cbFITSPSastapParamDoAnnotatedJpeg.Checked = globalSettings.FITSPSastapParamDoAnnotatedJpeg;

            // CCD
            cbAllSkyCameraShowFilepathInGridView.Checked = globalSettings.AllSkyCameraShowFilePathInGridView;
            cbAllSkyCameraShowPreview.Checked = globalSettings.AllSkyCameraShowImagePreviewWindow;
            cbAllSkyCameraSkipImageValidityCheckOnLoad.Checked = globalSettings.AllSkyCameraSkipImageValidityCheckOnLoad;

            txtAllSkyTitleText.Text = globalSettings.AllSkyCameraTitleText;
            txtAllSkyTitleFontColour.BackColor = globalSettings.AllSkyCameraTitleFontColour;
            txtAllSkyTitleFontBackColour.BackColor = globalSettings.AllSkyCameraTitleBackColour;
            // The converter renders the Font as text, so the box shows a readable description of
            // the font rather than applying it.
            txtAllSkyTitleTextFont.Text = converter.ConvertToString(globalSettings.AllSkyCameraTitleFont);
            nudAllSkyTitleLeftMArgin.Value = globalSettings.AllSkyCameraTitleFrameLeftMargin;
            nudAllSkyTitleTopMargin.Value = globalSettings.AllSkyCameraTitleFrameTopMargin;
            nudAllSkyTitleRunTime.Value = globalSettings.AllSkyCameraTitleSeconds;

            txtAllSkyTrailerText.Text = globalSettings.AllSkyCameraTrailerText;
            txtAllSkyTrailerFontColour.BackColor = globalSettings.AllSkyCameraTrailerFontColour;
            txtAllSkyTrailerFontBackColour.BackColor = globalSettings.AllSkyCameraTrailerBackColour;
            txtAllSkyTrailerTextFont.Text = converter.ConvertToString(globalSettings.AllSkyCameraTrailerFont);
            nudAllSkyTrailerLeftMargin.Value = globalSettings.AllSkyCameraTrailerFrameLeftMargin;
            nudAllSkyTrailerTopMargin.Value = globalSettings.AllSkyCameraTrailerFrameTopMargin;
            nudAllSkyTrailerRunTime.Value = globalSettings.AllSkyCameraTrailerSeconds;


            // The preview time is cast from double to decimal, under the same range rules as the
            // other numeric boxes.
            nudAllSkyFramePreviewTime.Value = (decimal)globalSettings.AllSkyCameraframeByFramePreviewTime;
            nudAllSkyFPS.Value = globalSettings.AllSkyCameraFPS;

            // Collimation aid

            LoadCollimationAidSettings();

            // filter wheel

            chkFilterWheelUseAutoColours.Checked = globalSettings.FWAutoFilterColourDisplayEnabled;

            // The filter names and colour swatches are reset before loading. If a later step
            // throws, the fields it never reached keep these blank or neutral values rather than
            // stale ones.
            txtFilterName1.Clear();
            txtFilterName2.Clear();
            txtFilterName3.Clear();
            txtFilterName4.Clear();
            txtFilterName5.Clear();
            txtFilterName6.Clear();
            txtFilterName7.Clear();
            txtFilterName8.Clear();

            txtFilterColour1.BackColor = SystemColors.Control;
            txtFilterColour2.BackColor = SystemColors.Control;
            txtFilterColour3.BackColor = SystemColors.Control;
            txtFilterColour4.BackColor = SystemColors.Control;
            txtFilterColour5.BackColor = SystemColors.Control;
            txtFilterColour6.BackColor = SystemColors.Control;
            txtFilterColour7.BackColor = SystemColors.Control;
            txtFilterColour8.BackColor = SystemColors.Control;

            // Names are assigned before any colour conversion, so they are already shown even if a
            // colour string later fails to convert.
            txtFilterName1.Text = globalSettings.FWAutoFilterColourName1;
            txtFilterName2.Text = globalSettings.FWAutoFilterColourName2;
            txtFilterName3.Text = globalSettings.FWAutoFilterColourName3;
            txtFilterName4.Text = globalSettings.FWAutoFilterColourName4;
            txtFilterName5.Text = globalSettings.FWAutoFilterColourName5;
            txtFilterName6.Text = globalSettings.FWAutoFilterColourName6;
            txtFilterName7.Text = globalSettings.FWAutoFilterColourName7;
            txtFilterName8.Text = globalSettings.FWAutoFilterColourName8;

            // ColorConverter accepts forms such as a colour name or "#RRGGBB". An unparsable
            // string throws, which leaves this swatch and the later ones on SystemColors.Control.
            txtFilterColour1.BackColor = (Color)new ColorConverter().ConvertFromString(globalSettings.FWAutoFilterColour1);
            txtFilterColour2.BackColor = (Color)new ColorConverter().ConvertFromString(globalSettings.FWAutoFilterColour2);
            txtFilterColour3.BackColor = (Color)new ColorConverter().ConvertFromString(globalSettings.FWAutoFilterColour3);
            txtFilterColour4.BackColor = (Color)new ColorConverter().ConvertFromString(globalSettings.FWAutoFilterColour4);
            txtFilterColour5.BackColor = (Color)new ColorConverter().ConvertFromString(globalSettings.FWAutoFilterColour5);
            txtFilterColour6.BackColor = (Color)new ColorConverter().ConvertFromString(globalSettings.FWAutoFilterColour6);
            txtFilterColour7.BackColor = (Color)new ColorConverter().ConvertFromString(globalSettings.FWAutoFilterColour7);
            txtFilterColour8.BackColor = (Color)new ColorConverter().ConvertFromString(globalSettings.FWAutoFilterColour8);

            // USBRelay

            loadUSBRelayONOFFValues();

            // Cleared at the end of the success path. The finally block below clears it again and
            // also covers the exception path.
            gStartup = false;
        }
        catch (Exception Ex)
        {
            // Reports the exception message together with this method's name. Controls after the
            // failing assignment keep whatever values they held before.
            AwbMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
        finally
        {
            gStartup = false;
        }
    }
}
