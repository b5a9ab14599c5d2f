/*
 * Holds the program's user settings as public static fields and moves them between those fields
 * and the settings store that MyAppSettings.Load and Save use with globalConsts.MySettingsFile.
 * InitGlobals is the main read path: it loads the store and copies its values into the statics.
 * Colour and font text become Color and Font objects through TypeDescriptor converters, and
 * degree, minute and second triples plus hemisphere text become signed decimal degrees. Most
 * setters follow one pattern: load the store afresh, change one or a few values, save, then call
 * InitGlobals so the statics match the store again. SaveGlobeSettings goes the other way, copying
 * the globe statics into the store, while setBWOrCurrentColours and getDSOdrawingSizes only swap
 * or read values in memory. Every method catches any exception and passes its message and the
 * method's name to AwbMsg.MsgFatal.
 */
using astro.BAL;

using ObneFen;
using EvroRio;

using System;
using System.Drawing;
using ComponentModel = System.ComponentModel;


namespace astro;

/// <summary>
/// Any code can read or overwrite these fields directly. A change made only in memory lasts until
/// the next InitGlobals call, which most of the setters below trigger, and that call replaces it
/// with what is in the store.
/// </summary>
public sealed class globalSettings
{
	/// <summary>
	/// Set by InitGlobals from the stored ID through FindSystemTimeZoneById. An ID the system does
	/// not know makes that call throw, so this field and everything InitGlobals assigns after it
	/// keep their previous values.
	/// </summary>
	public static TimeZoneInfo UserTZInfo;

	/// <summary>
	/// Assigned only after the lookup into UserTZInfo has succeeded, so it never names a zone that
	/// failed to resolve during the same InitGlobals call.
	/// </summary>
	public static string UserTZID;

	/// <summary>
	/// Taken from BaseUtcOffset, which is the zone's standard offset. It does not move with
	/// daylight saving, so a zone with a zero standard offset keeps a zero value here in summer as
	/// well.
	/// </summary>
	public static TimeSpan UserTZ;

	/// <summary>
	/// Signed decimal degrees: positive for North and negative for South. InitGlobals builds it
	/// from the stored triple, and setUsersLocation also sets it directly before reloading.
	/// </summary>
	public static double UserLatitude;

	/// <summary>
	/// Signed decimal degrees: positive for East and negative for West. With the reset defaults of
	/// 1, 30, 0 and "West", the value HmsToDecimal returns for that triple is negated, giving -1.5
	/// if that value is 1.5.
	/// </summary>
	public static double UserLongitude;

	/// <summary>
	/// Compared as exact text with "West". Any other value, such as "west" or an empty string,
	/// leaves the longitude positive. setUsersLocation writes only "West" or "East".
	/// </summary>
	public static string UserLongitudeEastWest;

	/// <summary>
	/// Compared as exact text with "South", which is the only value that makes the latitude
	/// negative. setUsersLocation writes only "South" or "North".
	/// </summary>
	public static string UserLatitudeNorthSouth;

	/// <summary>
	/// The only property in the class. It is loaded from the store by InitGlobals, and
	/// SetLastCometDataLoadDate changes it by writing the store and then reloading.
	/// </summary>
	public static DateTime CometLastDataLoadDate { get; set; }

	/// <summary>
	/// ResetAllToDefaultValues stores true here. ResetFirstUse stores whatever flag it is given and
	/// reloads.
	/// </summary>
	public static bool StartupFirstUse;

	public static bool StartupShowPlanisphereScreen;

	public static bool StartupShowAltitudeAzimuthScreen;

	public static bool StartupPlanisphereMaximised;

	public static bool StartupAltAzMaximised;

	public static bool StartupMDIMaximised;

	public static bool StartupConstViewMaximised;

	/// <summary>
	/// Built from converter text at load time. ResetAllToDefaultValues stores the text for blue
	/// here.
	/// </summary>
	public static Color StartupMDISolidColour;

	/// <summary>
	/// The reset stores true, with a gradient from blue to black.
	/// </summary>
	public static bool StartupMDIGradient;

	public static Color StartupColourMDIGradientStart;

	public static Color StartupColourMDIGradientEnd;

	public static bool StarChartAutoIncreaseGridOnHighZoom;

	/// <summary>
	/// Copied as stored. The reset value is 30.
	/// </summary>
	public static int StarChartAutoRefreshSecs;

	/// <summary>
	/// Loaded from the stored StarChartStarTimeButtonMinuteIncrement. The reset value is 5.
	/// </summary>
	public static int StarChartTimeButtonMinuteIncrement;

	/// <summary>
	/// Loaded from StarChartSlewAlignMinAlt. The reset value is 15, while the DSO and solar system
	/// limits below are reset to 30.
	/// </summary>
	public static int StarChartSlewAlignStarsMinAlt;

	public static int StarChartSlewDSOMinAlt;

	public static int StarChartSlewSolarSystemMinAlt;

	/// <summary>
	/// The initial false holds only until InitGlobals copies StarChartShowClocks over it.
	/// </summary>
	public static bool StarChartsShowClocks = false;

	/// <summary>
	/// The reset value is true.
	/// </summary>
	public static bool SyncToSystemStarCharts;
	public static bool StarChartsShowStarNamesAndBayer;

	/// <summary>
	/// Loaded from StarChartShowClocksRefreshSecs. The reset value is 5.
	/// </summary>
	public static int StarchartsShowClocksRefreshSecs;

	/// <summary>
	/// Loaded from the stored StarsDrawUsingSpectralTYpe flag. The reset value is true.
	/// </summary>
	public static bool StarsDrawUsingSpectralColour;

	/// <summary>
	/// Kept as a fraction of the stored percentage. The reset value of 25 becomes 0.25 here.
	/// </summary>
	public static double StarChartsZoomFactor;

	public static bool SolarSystemShowPlanetsAndSunBelowHorizon;

	/// <summary>
	/// Also used for the planet entry that getDSOdrawingSizes returns, so planets and the sun share
	/// this one size.
	/// </summary>
	public static int SolarSystemPlanetSize;

	/// <summary>
	/// Neither InitGlobals nor any other method here reads this from the store or writes it, so it
	/// stays 3 unless other code changes it.
	/// </summary>
	public static int chartCelestialEquatorDotSize = 3;

	/// <summary>
	/// This and the next two sizes feed the variable-star entries of getDSOdrawingSizes. They reset
	/// to 8, 6 and 4.
	/// </summary>
	public static int StarsVarStarBrighterMag5Size;

	public static int StarsVarStarDimmerMag5Size;

	public static int StarsVarStarDimmerMag8Size;

	/// <summary>
	/// Loaded from the stored StarsVarDisplayLimit. The reset value is 10.
	/// </summary>
	public static int StarsVarMagDisplayLimit;

	/// <summary>
	/// The reset value is true, as it is for the WDS flag below.
	/// </summary>
	public static bool StarsDelayGCVSloading;

	/// <summary>
	/// Loaded from StarsDblStarBrighterMag3Size. The two double-star sizes reset to 10 and 6.
	/// </summary>
	public static int StarsDblStarBrightestMag3Size;

	public static int StarsDblStarDimmerMag3Size;

	public static bool StarsDelayWDSloading;

	/// <summary>
	/// Feeds the g2Star entry of getDSOdrawingSizes. It resets to 6, and the magnitude limit below
	/// resets to 8.
	/// </summary>
	public static int StarsG2StarSize;

	public static int StarsG2StarMagLimit;

	/// <summary>
	/// Kept as text. The reset value is "Y".
	/// </summary>
	public static string NGCFilterActive;

	/// <summary>
	/// InitGlobals and ResetAllToDefaultValues never assign this field or the next one, so each
	/// holds null until other code sets it.
	/// </summary>
	public static string NGCBrightDirection;

	public static string NGCSizeDirection;

	/// <summary>
	/// Kept as text. The reset value is "NGC".
	/// </summary>
	public static string NGCShowNGCorICorBoth;

	/// <summary>
	/// Loaded from NGCBrightnessThreshold. The brightness and size thresholds reset to 11 and 4.
	/// </summary>
	public static int NGCBrightThreshold;

	public static int NGCSizeThreshold;

	/// <summary>
	/// Loaded from NGCBrightnessExclude, and the size flag from NGCSizeExclude. Both reset to
	/// false.
	/// </summary>
	public static bool NGCExcludeUnknownBrightness;

	public static bool NGCExcludeUnknownSize;

	/// <summary>
	/// Both "show if" flags reset to true.
	/// </summary>
	public static bool NGCShowIfDimmerThan;

	public static bool NGCShowIfSmallerThan;

	/// <summary>
	/// The object-type flags load from stored names that differ from these field names (Galaxies,
	/// Globs, Other, Open, Pnebs, Nebs, Stars). All of them reset to true.
	/// </summary>
	public static bool NGCShowGAL;

	public static bool NGCShowGC;

	public static bool NGCShowOther;

	public static bool NGCShowOC;

	public static bool NGCShowPN;

	public static bool NGCShowNEB;

	public static bool NGCShowStars;

	/// <summary>
	/// The Messier and Caldwell flags both reset to false.
	/// </summary>
	public static bool NGCBestDisplayMessier;

	public static bool NGCBestDisplayCaldwell;

	/// <summary>
	/// The reset turns galaxies, galaxy variations and quasars on and stars and other DSOs off, and
	/// sets the exclude-other flag to true.
	/// </summary>
	public static bool HyperLedaShowGalaxies;

	public static bool HyperLedaShowGalaxyVariations;

	public static bool HyperLedaShowQuasars;

	public static bool HyperLedaShowStars;

	public static bool HyperLedaShowOtherDSO;

	public static bool HyperLedaExcludeOther;

	/// <summary>
	/// These fonts are built by the font converter from stored text, so each InitGlobals call
	/// creates new Font instances and replaces the references. The reset stores the 12-point
	/// default here and the 9.75-point default for the other four chart fonts.
	/// </summary>
	public static Font FontChartConstellationName;

	public static Font FontChartConstellationObject;

	public static Font FontChartGridAxisLabels;

	public static Font FontChartGridRADecLabels;

	public static Font FontChartGridAltAzLabels;

	/// <summary>
	/// This field and the constellation shape, border, name, object text, grid axis and ecliptic
	/// colours are the seven values that setBWOrCurrentColours swaps.
	/// </summary>
	public static Color ColourChartBackground;

	/// <summary>
	/// setBWOrCurrentColours leaves this untouched, so a black-and-white chart keeps the stored
	/// below-horizon colour. The reset stores black.
	/// </summary>
	public static Color ColourChartBelowHorizon;

	public static Color ColourChartConstShapes;

	public static Color ColourChartConstBorderLine;

	public static Color ColourChartConstNames;

	public static Color ColourChartGridAxisLines;

	/// <summary>
	/// The RA/Dec and Alt/Az grid line colours are outside the set swapped by
	/// setBWOrCurrentColours. Both reset to white.
	/// </summary>
	public static Color ColourChartGridRADecLines;

	public static Color ColourChartGridAltAzLines;

	public static Color ColourChartObjectText;

	public static Color ColourChartEclipticLine;

	/// <summary>
	/// Not swapped by setBWOrCurrentColours. The reset stores white.
	/// </summary>
	public static Color ColourChartCelestialEquatorLine;

	public static Color ColourAltAzGraphBorderLine;

	/// <summary>
	/// The Alt/Az graph colours all come from converter text. The reset uses cornflower blue for
	/// this background, and two ARGB-built colours for the border line and the 3D border.
	/// </summary>
	public static Color ColourAltAzGphBackground;

	public static Color ColourAltAzGph3DBorder;

	public static Color ColourAltAzGraphDataLines;

	public static Color ColourAltAzGraphContainerBackgroundStart;

	public static Color ColourAltAzGraphContainerBackgroundEnd;

	public static Color ColourAltAzGraphNight;

	public static Color ColourAltAzAltGraphLabel;

	/// <summary>
	/// Loaded from ColourChartUserHorizonLineColour. The reset stores dark grey.
	/// </summary>
	public static Color UserHorizonLineColour;

	/// <summary>
	/// The reset value is 2.
	/// </summary>
	public static int UserHorizonLineSize;

	/// <summary>
	/// The reset value is false. The fill colour below resets to dark slate grey.
	/// </summary>
	public static bool UserHorizonFill;

	public static Color UserHorizonFillColour;

	/// <summary>
	/// The reset stores false for drawing as a line. The inner region is shown in blue, and the
	/// outer region is hidden but coloured grey.
	/// </summary>
	public static bool MilkyWayDrawAsLine;

	public static Color MilkyWayInnerRegionColour;

	public static Color MilkyWayOuterRegionColour;

	public static bool MilkyWayShowInnerRegion;

	public static bool MilkyWayShowOuterRegion;

	/// <summary>
	/// The reset value is false, with an empty data path.
	/// </summary>
	public static bool UCAC4Enabled;

	/// <summary>
	/// Loaded from the stored UCAC4FOVXdegrees, and the Y size from UCAC4FOVYdegrees. Both reset to
	/// 1.0.
	/// </summary>
	public static double UCAC4SearchBoxSizeXDegrees;

	public static double UCAC4SearchBoxSizeYDegrees;

	public static string UCAC4DataPath;

	public static bool UCAC4showCCDFOV;

	/// <summary>
	/// The CCD field sizes reset to 63 and 47, the same numbers the spiral-search CCD fields reset
	/// to.
	/// </summary>
	public static int UCAC4showCCDFOVX;

	public static int UCAC4showCCDFOVY;

	/// <summary>
	/// Written together with the Dec value through SetUCAC4MainMenuRADEC.
	/// </summary>
	public static double UCAC4mainMenuRA;

	public static double UCAC4mainMenuDec;

	/// <summary>
	/// Changed through setASCOMenabled, which saves and reloads. The reset value is false.
	/// </summary>
	public static bool ASCOMEnabled;

	public static bool ASCOMShowMountPosition;

	public static bool ASCOMChartDtmComparisonWarning;

	public static bool ASCOMSystemDtmComparisonWarning;

	public static bool ASCOMAltWarning;

	public static bool ASCOMZeroAltStop;

	/// <summary>
	/// Kept as a plain integer code. The reset value is 2, with size 20, line size 1 and the text
	/// for yellow as its colour.
	/// </summary>
	public static int ASCOMmountDisplayType;

	public static int ASCOMmountDisplaySize;

	public static int ASCOMmountDisplayLineSize;

	public static Color ASCOMmountDisplayColour;

	/// <summary>
	/// A double, so fractional seconds are kept. The reset value is 4.0.
	/// </summary>
	public static double ASCOMDisplayMountRefreshSecs;

	/// <summary>
	/// The reset value is 20.
	/// </summary>
	public static int ASCOMmountSlewAltitudeWarningDegrees;

	/// <summary>
	/// Written by SaveUserSelectedASCOMTelescope. The reset value is an empty string.
	/// </summary>
	public static string ASCOMUserSelectedTelescope;

	/// <summary>
	/// The reset value is 16.
	/// </summary>
	public static int DSOQuasarsToMag;

	/// <summary>
	/// All DSO sizes and the planet size reset to 12, except the meteor radiant size, which resets
	/// to 20.
	/// </summary>
	public static int DSOGalaxySize;

	public static int DSOGlobularSize;

	public static int DSOOpenClusterSize;

	public static int DSOPlanetaryNebSize;

	public static int DSONebulaeSize;

	public static int DSOQuasarSize;

	public static int DSOCometSize;

	public static int DSONGCSize;

	public static int DSOMeteorRadiantSize;

	/// <summary>
	/// Kept as text. The reset value is "Y".
	/// </summary>
	public static string AgendaAddMsgAcknowledge;

	/// <summary>
	/// The three names reset to "Location 1", "Location 2" and "Location 3".
	/// </summary>
	public static string customLocation1Name;

	public static string customLocation2Name;

	public static string customLocation3Name;

	/// <summary>
	/// The custom location parts are copied as whole-number degrees, minutes and seconds. Unlike
	/// the user location, InitGlobals does not turn them into decimal degrees. All of them reset to
	/// 0.
	/// </summary>
	public static int customLocation1LongDeg;

	public static int customLocation1LongMins;

	public static int customLocation1LongSecs;

	public static int customLocation1LatDeg;

	public static int customLocation1LatMins;

	public static int customLocation1LatSecs;

	public static int customLocation2LongDeg;

	public static int customLocation2LongMins;

	public static int customLocation2LongSecs;

	public static int customLocation2LatDeg;

	public static int customLocation2LatMins;

	public static int customLocation2LatSecs;

	public static int customLocation3LongDeg;

	public static int customLocation3LongMins;

	public static int customLocation3LongSecs;

	public static int customLocation3LatDeg;

	public static int customLocation3LatMins;

	public static int customLocation3LatSecs;

	/// <summary>
	/// Kept as an integer code. The reset value is 2.
	/// </summary>
	public static int CollimationRecticleType;

	/// <summary>
	/// The three circles reset to 100, 200 and 300. Circles 1 and 2 are shown and circle 3 is
	/// hidden.
	/// </summary>
	public static int CollimationCircle1Size;

	public static int CollimationCircle3Size;

	public static bool CollimationMultiSpacing;

	public static bool CollimationShowRecticle;

	public static int CollimationLineWidth;

	/// <summary>
	/// Built from converter text. The reset stores green for the transparent colour and red for the
	/// draw colour.
	/// </summary>
	public static Color CollimationTransparentColour;

	public static Color CollimationDrawColour;

	/// <summary>
	/// The reset value is 40, with multi-spacing itself turned off.
	/// </summary>
	public static int CollimationMultiSpacingSize;

	public static bool CollimationSolidLine;

	public static bool CollimationShowCircle1;

	public static bool CollimationShowCircle2;

	public static bool CollimationShowCircle3;

	public static int CollimationCircle2Size;

	public static bool CollimationShowAdjusters;

	/// <summary>
	/// The reset value is 0, and the three adjuster labels are reset to "1", "2" and "3".
	/// </summary>
	public static int CollimationAdjusterAngle;

	public static string CollimationAdjuster1Label;

	public static string CollimationAdjuster2Label;

	public static string CollimationAdjuster3Label;

	/// <summary>
	/// Written by SaveUserSelectedASCOMFilterWheel.
	/// </summary>
	public static string FWASCOMname;

	public static bool FWAutoFilterColourDisplayEnabled;

	/// <summary>
	/// The eight names reset to "L", "Red", "Green", "Blue", "Ha" and three empty strings.
	/// </summary>
	public static string FWAutoFilterColourName1;

	public static string FWAutoFilterColourName2;

	public static string FWAutoFilterColourName3;

	public static string FWAutoFilterColourName4;

	public static string FWAutoFilterColourName5;

	public static string FWAutoFilterColourName6;

	public static string FWAutoFilterColourName7;

	public static string FWAutoFilterColourName8;

	/// <summary>
	/// The filter colours stay as text and are not converted into Color values here. The reset
	/// stores converter text for red, green and blue in slots 2 to 4 and empty strings in the other
	/// slots.
	/// </summary>
	public static string FWAutoFilterColour1;

	public static string FWAutoFilterColour2;

	public static string FWAutoFilterColour3;

	public static string FWAutoFilterColour4;

	public static string FWAutoFilterColour5;

	public static string FWAutoFilterColour6;

	public static string FWAutoFilterColour7;

	public static string FWAutoFilterColour8;

	/// <summary>
	/// Written by SaveUserSelectedASCOMFocuser.
	/// </summary>
	public static string FocuserASCOMname;

	/// <summary>
	/// The large, small and tiny step counts reset to 50, 25 and 5.
	/// </summary>
	public static int FocuserLargeMoveSteps;

	public static int FocuserSmallMoveSteps;

	public static int FocuserTinyMoveSteps;

	/// <summary>
	/// The warning is on after a reset, with an amount of 5000.
	/// </summary>
	public static bool FocuserMoveToWarning;

	public static int FocuserMoveToWarningAmount;

	/// <summary>
	/// The path of an external executable. The reset stores a fixed Windows-style path.
	/// </summary>
	public static string FITSPSastapExeLocation;

	/// <summary>
	/// Each Do flag pairs with the value field of the same name further down. The reset turns on
	/// only the radius and FOV flags, together with the log and annotated-image flags.
	/// </summary>
	public static bool FITSPSastapParamDoRadiusOfSearch;

	public static bool FITSPSastapParamDoFOV;

	public static bool FITSPSastapParamDoRA;

	public static bool FITSPSastapParamDoDec;

	public static bool FITSPSastapParamDoBinning;

	public static bool FITSPSastapParamDoMaxNbrStars;

	public static bool FITSPSastapParamDoLog;

	public static bool FITSPSastapParamDoAnnotatedJpeg;

	/// <summary>
	/// The reset value is 180. FOV, RA and Dec reset to 0.0, and binning to 0.
	/// </summary>
	public static int FITSPSastapParamRadiusOfSearch;

	public static double FITSPSastapParamFOV;

	public static double FITSPSastapParamRA;

	public static double FITSPSastapParamDec;

	public static int FITSPSastapParamBinning;

	/// <summary>
	/// The reset value is 250.
	/// </summary>
	public static int FITSPSastapParamMaxNbrStars;

	/// <summary>
	/// The reset value is an empty string.
	/// </summary>
	public static string FITSPSfitsLastFile;

	public static bool FITSPSAutoCloseUponConnection;

	public static string FITSPSTelescope;

	public static bool FITSPSastapParamDoUpdate;

	public static bool FITSPSPreferenceImgFlipHoriz;

	public static bool FITSPSPreferenceImgFlipVertical;

	public static bool FITSPSPreferenceShowAtikCaptureButton;

	public static string FITSPSPreferenceAtikCaptureExeLocation;

	public static string FITSPSSaveTempFitsFileLocation;

	/// <summary>
	/// The reset value is 5.0.
	/// </summary>
	public static double FITSPSLastExposureSecs;

	/// <summary>
	/// The reset shows file paths in the grid, hides the preview window and keeps the validity
	/// check.
	/// </summary>
	public static bool AllSkyCameraShowFilePathInGridView;

	public static bool AllSkyCameraShowImagePreviewWindow;

	public static bool AllSkyCameraSkipImageValidityCheckOnLoad;

	/// <summary>
	/// The title and trailer texts reset to "Title" and "Trailer", in white on black using the
	/// 20.25-point default font.
	/// </summary>
	public static string AllSkyCameraTitleText;

	public static System.Drawing.Color AllSkyCameraTitleFontColour;

	public static System.Drawing.Color AllSkyCameraTitleBackColour;

	public static System.Drawing.Font AllSkyCameraTitleFont;

	/// <summary>
	/// The title and trailer margins all reset to 200, and their durations reset to 5.
	/// </summary>
	public static int AllSkyCameraTitleFrameLeftMargin;

	public static int AllSkyCameraTitleFrameTopMargin;

	public static int AllSkyCameraTitleSeconds;

	public static string AllSkyCameraTrailerText;

	public static System.Drawing.Color AllSkyCameraTrailerFontColour;

	public static System.Drawing.Color AllSkyCameraTrailerBackColour;

	public static System.Drawing.Font AllSkyCameraTrailerFont;

	public static int AllSkyCameraTrailerFrameLeftMargin;

	public static int AllSkyCameraTrailerFrameTopMargin;

	public static int AllSkyCameraTrailerSeconds;

	public static string AllSkyCameraDestinationVideoFile;

	/// <summary>
	/// The preview window resets to 800 by 600, with a preview time of 0.3 and 6 for FPS.
	/// </summary>
	public static int AllSkyCameraFrameByFramePreviewWindowWidth;

	public static int AllSkyCameraFrameByFramePreviewWindowHeight;

	public static double AllSkyCameraframeByFramePreviewTime;

	public static int AllSkyCameraFPS;

	/// <summary>
	/// Copied unchanged as text in both directions. This class does not parse it.
	/// </summary>
	public static string USBRelayBytesOFF;

	public static string USBRelayBytesON;

	/// <summary>
	/// The nine slew rates reset to an ascending series: 1, 8, 16, 32, 64, 300, 500, 600 and 800.
	/// </summary>
	public static int SpiralSearchSlewRate1;

	public static int SpiralSearchSlewRate2;

	public static int SpiralSearchSlewRate3;

	public static int SpiralSearchSlewRate4;

	public static int SpiralSearchSlewRate5;

	public static int SpiralSearchSlewRate6;

	public static int SpiralSearchSlewRate7;

	public static int SpiralSearchSlewRate8;

	public static int SpiralSearchSlewRate9;

	/// <summary>
	/// The eyepiece value resets to 40 and the CCD values to 63 and 47.
	/// </summary>
	public static int SpiralSearchFOVeyepiece;

	public static int SpiralSearchFOVCCDX;

	public static int SpiralSearchFOVCCDY;

	/// <summary>
	/// The reset value is 5.
	/// </summary>
	public static int SpiralSearchTimeBetweenSlewsSecs;

	public static bool SpiralSearchShowGridValuesAsDecimal;

	/// <summary>
	/// The globe group is the only one that SaveGlobeSettings copies from these fields back into
	/// the store.
	/// </summary>
	public static bool GlobeShowLatAndLongSliders;

	public static System.Drawing.Color GlobeLongLatFacingLineColour;

	public static System.Drawing.Color GlobeLongLatHiddenLineColour;

	public static int GlobeLongLatFacingLineWidth;

	public static int GlobeLongLatHiddenLineWidth;

	public static System.Drawing.Color GlobeCountryFacingColour;

	public static System.Drawing.Color GlobeCountryHiddenColour;

	public static System.Drawing.Color GlobeCountryBorderColour;

	public static int GlobeDefaultLongitudeOrigin;

	/// <summary>
	/// The reset value is -30. The observer plane tilt resets to -15.
	/// </summary>
	public static int GlobeDefaultTilt;

	public static System.Drawing.Color GlobeObserverPlaneFillColour;

	public static int GlobeObserverPlaneDefaultTilt;

	/// <summary>
	/// The reset value is true, so the plane is drawn without fill.
	/// </summary>
	public static bool GlobeObserverPlaneDoNotFill;

	public static System.Drawing.Color GlobeObserverPlaneLineColour;

	public static System.Drawing.Color GlobeObserverAltAzLineColour;

	public static int GlobeObserverAltAzLineWidth;

	public static int GlobeObserverPlaneLineWidth;

	/// <summary>
	/// The reset stores a literal font text for this field instead of converter output. That text
	/// must still parse with the font converter in InitGlobals.
	/// </summary>
	public static System.Drawing.Font GlobeLabelFont;

	public static System.Drawing.Color GlobeLabelTextColour;

	public static System.Drawing.Color GlobeEarthCircleColour;

	public static int GlobeEarthCircleLineWidth;

	public static bool GlobeShowLongitudeLabels;

	public static bool GlobeShowLatitudeLabels;

	public static bool GlobeShowEarthAxisTilt;

	/// <summary>
	/// The server name and port are loaded as stored. ResetAllToDefaultValues assigns neither, so
	/// after a reset they hold whatever a new MyAppSettings object gives.
	/// </summary>
	public static string NISTServerName;

	public static int NISTServerPort;

	/// <summary>
	/// Refreshes every field that it assigns from the store, in one try block. If a step throws,
	/// the fields assigned before it keep their new values, and the fields after it keep their old
	/// ones.
	/// </summary>
	public static void InitGlobals()
	{
		try
		{
			// Used only for the two HmsToDecimal calls below.
			Calculatiions calculatiions = new Calculatiions();
			// One colour converter serves all the colour fields. ConvertFromString throws on text
			// it cannot parse, and that ends the load at that field.
			ComponentModel.TypeConverter toC = ComponentModel.TypeDescriptor.GetConverter(typeof(Color));
			MyAppSettings mySettings = MyAppSettings.Load(globalConsts.MySettingsFile);
			StartupFirstUse = mySettings.StartupFirstUse;
			// An unknown ID throws here, before any location or colour field is set.
			UserTZInfo = TimeZoneInfo.FindSystemTimeZoneById(mySettings.UserTZID);
			UserTZ = UserTZInfo.BaseUtcOffset;
			UserTZID = mySettings.UserTZID;
			// The triples are converted without sign, and the hemisphere text below supplies the
			// sign.
			double latitude = calculatiions.HmsToDecimal(mySettings.UserLatitudeDegs, mySettings.UserLatitudeMins, mySettings.UserLatitudeSecs);
			double longitude = calculatiions.HmsToDecimal(mySettings.UserLongitudeDegs, mySettings.UserLongitudeMins, mySettings.UserLongitudeSecs);
			UserLongitudeEastWest = mySettings.UserLongitudeEastWest;
			UserLatitudeNorthSouth = mySettings.UserLatitudeNorthSouth;
			// Only the exact text "West" negates. For example, 1°30'0" West is stored as East/West
			// "West" and ends as a negative longitude.
			if (mySettings.UserLongitudeEastWest == "West")
			{
				longitude = 0.0 - longitude;
			}
			if (mySettings.UserLatitudeNorthSouth == "South")
			{
				latitude = 0.0 - latitude;
			}
			// Assigned only after both signs are applied, so readers never see an unsigned value
			// between steps.
			UserLatitude = latitude;
			UserLongitude = longitude;
			StartupMDIGradient = mySettings.StartupMDIGradient;
			StartupMDISolidColour = (Color)toC.ConvertFromString(mySettings.StartupMDISolidColour);
			StartupColourMDIGradientStart = (Color)toC.ConvertFromString(mySettings.StartupColourMDIGradientStart);
			StartupColourMDIGradientEnd = (Color)toC.ConvertFromString(mySettings.StartupColourMDIGradientEnd);
			StartupShowPlanisphereScreen = mySettings.StartupShowPlanisphereScreen;
			StartupShowAltitudeAzimuthScreen = mySettings.StartupShowAltitudeAzimuthScreen;
			StartupPlanisphereMaximised = mySettings.StartupPlanisphereMaximised;
			StartupAltAzMaximised = mySettings.StartupAltAzMaximised;
			StartupMDIMaximised = mySettings.StartupMDIMaximised;
			StartupConstViewMaximised = mySettings.StartupConstViewMaximised;
			StarChartAutoIncreaseGridOnHighZoom = mySettings.StarChartAutoIncreaseGridOnHighZoom;
			StarChartAutoRefreshSecs = mySettings.StarChartAutoRefreshSecs;
			StarChartTimeButtonMinuteIncrement = mySettings.StarChartStarTimeButtonMinuteIncrement;
			StarChartsShowClocks = mySettings.StarChartShowClocks;
			SyncToSystemStarCharts = mySettings.SyncToSystemStarCharts;
			StarchartsShowClocksRefreshSecs = mySettings.StarChartShowClocksRefreshSecs;
			StarChartsShowStarNamesAndBayer = mySettings.StarChartsShowStarNamesAndBayer;
			StarChartSlewAlignStarsMinAlt = mySettings.StarChartSlewAlignMinAlt;
			StarChartSlewDSOMinAlt = mySettings.StarChartSlewDSOMinAlt;
			StarChartSlewSolarSystemMinAlt = mySettings.StarChartSlewSolarSystemMinAlt;
			// Turns the stored percentage into a factor: 25 becomes 0.25.
			StarChartsZoomFactor = mySettings.StarsZoomFactor * 0.01;
			StarsVarStarBrighterMag5Size = mySettings.StarsVarStarBrighterMag5Size;
			StarsVarStarDimmerMag5Size = mySettings.StarsVarStarDimmerMag5Size;
			StarsVarStarDimmerMag8Size = mySettings.StarsVarStarDimmerMag8Size;
			StarsVarMagDisplayLimit = mySettings.StarsVarDisplayLimit;
			StarsDelayGCVSloading = mySettings.StarsDelayGCVSloading;
			StarsDblStarBrightestMag3Size = mySettings.StarsDblStarBrighterMag3Size;
			StarsDblStarDimmerMag3Size = mySettings.StarsDblStarDimmerMag3Size;
			StarsDelayWDSloading = mySettings.StarsDelayWDSloading;
			StarsG2StarSize = mySettings.StarsG2StarSize;
			StarsG2StarMagLimit = mySettings.StarsG2StarMagLimit;
			StarsDrawUsingSpectralColour = mySettings.StarsDrawUsingSpectralTYpe;
			DSOGalaxySize = mySettings.DSOGalaxySize;
			DSOGlobularSize = mySettings.DSOGlobClusterSize;
			DSOOpenClusterSize = mySettings.DSOOpenClutsreSize;
			DSOPlanetaryNebSize = mySettings.DSOPlanetaryNebSize;
			DSONebulaeSize = mySettings.DSONebulaeSize;
			DSOQuasarSize = mySettings.DSOQuasarSize;
			DSOCometSize = mySettings.DSOCometSize;
			DSONGCSize = mySettings.DSONGCSize;
			DSOMeteorRadiantSize = mySettings.DSOMeteorRadiantSize;
			DSOQuasarsToMag = mySettings.DSOQuasarsToMag;
			SolarSystemShowPlanetsAndSunBelowHorizon = mySettings.SolarSystemShowPlanetsandSunBelowHorizon;
			SolarSystemPlanetSize = mySettings.SolarSystemPlanetSize;
			ColourChartConstNames = (Color)toC.ConvertFromString(mySettings.ColourChartConstNamesColour);
			ColourChartObjectText = (Color)toC.ConvertFromString(mySettings.ColourChartObjectTextColour);
			ColourChartConstShapes = (Color)toC.ConvertFromString(mySettings.ColourChartConstShapesColour);
			ColourChartConstBorderLine = (Color)toC.ConvertFromString(mySettings.ColourChartConstBorderColour);
			ColourChartCelestialEquatorLine = (Color)toC.ConvertFromString(mySettings.ColourChartCelestialEquator);
			ColourChartEclipticLine = (Color)toC.ConvertFromString(mySettings.ColourChartEclipticLine);
			ColourChartGridAxisLines = (Color)toC.ConvertFromString(mySettings.ColourChartGridAxisLineColour);
			ColourChartGridRADecLines = (Color)toC.ConvertFromString(mySettings.ColourChartGridRADecLineColour);
			ColourChartGridAltAzLines = (Color)toC.ConvertFromString(mySettings.ColourChartGridAltAzLineColour);
			ColourChartBackground = (Color)toC.ConvertFromString(mySettings.ColourChartBackgroundColour);
			ColourChartBelowHorizon = (Color)toC.ConvertFromString(mySettings.ColourChartBelowHorizon);
			MilkyWayDrawAsLine = mySettings.MilkyWayDrawAsLine;
			MilkyWayInnerRegionColour = (Color)toC.ConvertFromString(mySettings.MilkyWayInnerRegionColour);
			MilkyWayOuterRegionColour = (Color)toC.ConvertFromString(mySettings.MilkyWayOuterRegionColour);
			MilkyWayShowInnerRegion = mySettings.MilkyWayShowInnerRegion;
			MilkyWayShowOuterRegion = mySettings.MilkyWayShowOuterRegion;
			ColourAltAzGraphBorderLine = (Color)toC.ConvertFromString(mySettings.ColourAltAzGraphBorderLine);
			ColourAltAzGphBackground = (Color)toC.ConvertFromString(mySettings.ColourAltAzGphBackground);
			ColourAltAzGph3DBorder = (Color)toC.ConvertFromString(mySettings.ColourAltAzGph3DBorder);
			ColourAltAzGraphDataLines = (Color)toC.ConvertFromString(mySettings.ColourAltAzGraphDataLines);
			ColourAltAzGraphContainerBackgroundStart = (Color)toC.ConvertFromString(mySettings.ColourAltAzGraphContainerBackgroundStart);
			ColourAltAzGraphContainerBackgroundEnd = (Color)toC.ConvertFromString(mySettings.ColourAltAzGraphContainerBackgroundEnd);
			ColourAltAzGraphNight = (Color)toC.ConvertFromString(mySettings.ColourAltAzGraphNight);
			ColourAltAzAltGraphLabel = (Color)toC.ConvertFromString(mySettings.ColourAltAzAltGraphLabel);
			UserHorizonLineColour = (Color)toC.ConvertFromString(mySettings.ColourChartUserHorizonLineColour);
			UserHorizonLineSize = mySettings.ColourChartUserHorizonLineSize;
			UserHorizonFill = mySettings.ColourChartUserHorizonFill;
			UserHorizonFillColour = (Color)toC.ConvertFromString(mySettings.ColourChartUserHorizonFillColour);
			// Obtained here, after the colour fields, and reused for the chart, all-sky camera and
			// globe fonts.
			ComponentModel.TypeConverter toF = ComponentModel.TypeDescriptor.GetConverter(typeof(Font));
			FontChartConstellationName = (Font)toF.ConvertFromString(mySettings.FontChartConstellationName);
			FontChartConstellationObject = (Font)toF.ConvertFromString(mySettings.FontChartConstellationObject);
			FontChartGridAxisLabels = (Font)toF.ConvertFromString(mySettings.FontChartGridAxisLabels);
			FontChartGridRADecLabels = (Font)toF.ConvertFromString(mySettings.FontChartGridRADecLabels);
			FontChartGridAltAzLabels = (Font)toF.ConvertFromString(mySettings.FontChartGridAltAzLabels);
			NGCFilterActive = mySettings.NGCFilterActive;
			NGCShowNGCorICorBoth = mySettings.NGCShowNGCorICorBoth;
			NGCBrightThreshold = mySettings.NGCBrightnessThreshold;
			NGCSizeThreshold = mySettings.NGCSizeThreshold;
			NGCExcludeUnknownBrightness = mySettings.NGCBrightnessExclude;
			NGCExcludeUnknownSize = mySettings.NGCSizeExclude;
			NGCShowIfDimmerThan = mySettings.NGCShowIfDimmerThan;
			NGCShowIfSmallerThan = mySettings.NGCShowIfSmallerThan;
			NGCShowGAL = mySettings.NGCShowGalaxies;
			NGCShowGC = mySettings.NGCShowGlobs;
			NGCShowOther = mySettings.NGCShowOther;
			NGCShowOC = mySettings.NGCShowOpen;
			NGCShowPN = mySettings.NGCShowPnebs;
			NGCShowNEB = mySettings.NGCShowNebs;
			NGCShowStars = mySettings.NGCShowStars;
			NGCBestDisplayCaldwell = mySettings.NGCBestDisplayCaldwell;
			NGCBestDisplayMessier = mySettings.NGCBestDisplayMessier;
			HyperLedaShowGalaxies = mySettings.HyperLedaShowGalaxies;
			HyperLedaShowGalaxyVariations = mySettings.HyperLedaShowGalaxyVariations;
			HyperLedaShowQuasars = mySettings.HyperLedaShowQuasars;
			HyperLedaShowStars = mySettings.HyperLedaShowStars;
			HyperLedaShowOtherDSO = mySettings.HyperLedaShowOtherDSO;
			HyperLedaExcludeOther = mySettings.HyperLedaExcludeOther;
			UCAC4Enabled = mySettings.UCAC4Enabled;
			UCAC4DataPath = mySettings.UCAC4DataPath;
			UCAC4SearchBoxSizeXDegrees = mySettings.UCAC4FOVXdegrees;
			UCAC4SearchBoxSizeYDegrees = mySettings.UCAC4FOVYdegrees;
			UCAC4showCCDFOV = mySettings.UCAC4ShowCCDFOV;
			UCAC4showCCDFOVX = mySettings.UCAC4CCDFOVX;
			UCAC4showCCDFOVY = mySettings.UCAC4CCDFOVY;
			UCAC4mainMenuRA = mySettings.UCAC4mainMenuRA;
			UCAC4mainMenuDec = mySettings.UCAC4mainMenuDec;
			ASCOMEnabled = mySettings.ASCOMEnabled;
			ASCOMShowMountPosition = mySettings.ASCOMShowMountPosition;
			ASCOMDisplayMountRefreshSecs = mySettings.ASCOMDisplayMountRefreshSecs;
			ASCOMChartDtmComparisonWarning = mySettings.ASCOMChartDtmComparisonWarning;
			ASCOMSystemDtmComparisonWarning = mySettings.ASCOMSystemDtmComparisonWarning;
			ASCOMAltWarning = mySettings.ASCOMAltWarning;
			ASCOMZeroAltStop = mySettings.ASCOMZeroAltStop;
			ASCOMmountDisplayType = mySettings.ASCOMmountDisplayType;
			ASCOMmountDisplaySize = mySettings.ASCOMmountDisplaySize;
			ASCOMmountDisplayLineSize = mySettings.ASCOMmountDisplayLineSize;
			ASCOMmountDisplayColour = (Color)toC.ConvertFromString(mySettings.ASCOMmountDisplayColour);
			ASCOMmountSlewAltitudeWarningDegrees = mySettings.ASCOMmountSlewAltitudeWarningDegrees;
			ASCOMUserSelectedTelescope = mySettings.ASCOMUserSelectedTelescope;
			customLocation1Name = mySettings.customLocation1Name;
			customLocation2Name = mySettings.customLocation2Name;
			customLocation3Name = mySettings.customLocation3Name;
			customLocation1LongDeg = mySettings.customLocation1LongDeg;
			customLocation1LongMins = mySettings.customLocation1LongMins;
			customLocation1LongSecs = mySettings.customLocation1LongSecs;
			customLocation1LatDeg = mySettings.customLocation1LatDeg;
			customLocation1LatMins = mySettings.customLocation1LatMins;
			customLocation1LatSecs = mySettings.customLocation1LatSecs;
			customLocation2LongDeg = mySettings.customLocation2LongDeg;
			customLocation2LongMins = mySettings.customLocation2LongMins;
			customLocation2LongSecs = mySettings.customLocation2LongSecs;
			customLocation2LatDeg = mySettings.customLocation2LatDeg;
			customLocation2LatMins = mySettings.customLocation2LatMins;
			customLocation2LatSecs = mySettings.customLocation2LatSecs;
			customLocation3LongDeg = mySettings.customLocation3LongDeg;
			customLocation3LongMins = mySettings.customLocation3LongMins;
			customLocation3LongSecs = mySettings.customLocation3LongSecs;
			customLocation3LatDeg = mySettings.customLocation3LatDeg;
			customLocation3LatMins = mySettings.customLocation3LatMins;
			customLocation3LatSecs = mySettings.customLocation3LatSecs;
			// Assigned through the property, the only member that is not a plain field.
			CometLastDataLoadDate = mySettings.CometLastDataLoadDate;
			AgendaAddMsgAcknowledge = mySettings.AgendaAddMsgAcknowledge;
			CollimationRecticleType = mySettings.CollimationRecticleType;
			CollimationCircle1Size = mySettings.CollimationCircle1Size;
			CollimationCircle3Size = mySettings.CollimationCircle3Size;
			CollimationMultiSpacing = mySettings.CollimationMultiSpacing;
			CollimationShowRecticle = mySettings.CollimationShowRecticle;
			CollimationLineWidth = mySettings.CollimationLineWidth;
			CollimationTransparentColour = (Color)toC.ConvertFromString(mySettings.CollimationTransparentColour);
			CollimationDrawColour = (Color)toC.ConvertFromString(mySettings.CollimationDrawColour);
			CollimationMultiSpacingSize = mySettings.CollimationMultiSpacingSize;
			CollimationSolidLine = mySettings.CollimationSolidLine;
			CollimationShowCircle1 = mySettings.CollimationShowCircle1;
			CollimationShowCircle2 = mySettings.CollimationShowCircle2;
			CollimationShowCircle3 = mySettings.CollimationShowCircle3;
			CollimationCircle2Size = mySettings.CollimationCircle2Size;
			CollimationShowAdjusters = mySettings.CollimationShowAdjusters;
			CollimationAdjusterAngle = mySettings.CollimationAdjusterAngle;
			CollimationAdjuster1Label = mySettings.CollimationAdjuster1Label;
			CollimationAdjuster2Label = mySettings.CollimationAdjuster2Label;
			CollimationAdjuster3Label = mySettings.CollimationAdjuster3Label;
			FWASCOMname = mySettings.FWASCOMname;
			FWAutoFilterColourDisplayEnabled = mySettings.FWAutoFilterColourDisplayEnabled;
			FWAutoFilterColourName1 = mySettings.FWAutoFilterColourName1;
			FWAutoFilterColourName2 = mySettings.FWAutoFilterColourName2;
			FWAutoFilterColourName3 = mySettings.FWAutoFilterColourName3;
			FWAutoFilterColourName4 = mySettings.FWAutoFilterColourName4;
			FWAutoFilterColourName5 = mySettings.FWAutoFilterColourName5;
			FWAutoFilterColourName6 = mySettings.FWAutoFilterColourName6;
			FWAutoFilterColourName7 = mySettings.FWAutoFilterColourName7;
			FWAutoFilterColourName8 = mySettings.FWAutoFilterColourName8;
			FWAutoFilterColour1 = mySettings.FWAutoFilterColour1;
			FWAutoFilterColour2 = mySettings.FWAutoFilterColour2;
			FWAutoFilterColour3 = mySettings.FWAutoFilterColour3;
			FWAutoFilterColour4 = mySettings.FWAutoFilterColour4;
			FWAutoFilterColour5 = mySettings.FWAutoFilterColour5;
			FWAutoFilterColour6 = mySettings.FWAutoFilterColour6;
			FWAutoFilterColour7 = mySettings.FWAutoFilterColour7;
			FWAutoFilterColour8 = mySettings.FWAutoFilterColour8;
			FocuserASCOMname = mySettings.FocuserASCOMname;
			FocuserLargeMoveSteps = mySettings.FocuserLargeMoveSteps;
			FocuserSmallMoveSteps = mySettings.FocuserSmallMoveSteps;
			FocuserTinyMoveSteps = mySettings.FocuserTinyMoveSteps;
			FocuserMoveToWarning = mySettings.FocuserMoveToWarning;
			FocuserMoveToWarningAmount = mySettings.FocuserMoveToWarningAmount;
			FITSPSastapExeLocation = mySettings.FITSPSastapExeLocation;
			FITSPSastapParamDoRadiusOfSearch = mySettings.FITSPSastapParamDoRadiusOfSearch;
			FITSPSastapParamDoFOV = mySettings.FITSPSastapParamDoFOV;
			FITSPSastapParamDoRA = mySettings.FITSPSastapParamDoRA;
			FITSPSastapParamDoDec = mySettings.FITSPSastapParamDoDec;
			FITSPSastapParamDoBinning = mySettings.FITSPSastapParamDoBinning;
			FITSPSastapParamDoMaxNbrStars = mySettings.FITSPSastapParamDoMaxNbrStars;
			FITSPSastapParamDoLog = mySettings.FITSPSastapParamDoLog;
			FITSPSastapParamDoAnnotatedJpeg = mySettings.FITSPSastapParamDoAnnotatedJpeg;
			FITSPSastapParamRadiusOfSearch = mySettings.FITSPSastapParamRadiusOfSearch;
			FITSPSastapParamFOV = mySettings.FITSPSastapParamFOV;
			FITSPSastapParamRA = mySettings.FITSPSastapParamRA;
			FITSPSastapParamDec = mySettings.FITSPSastapParamDec;
			FITSPSastapParamBinning = mySettings.FITSPSastapParamBinning;
			FITSPSastapParamMaxNbrStars = mySettings.FITSPSastapParamMaxNbrStars;
			FITSPSfitsLastFile = mySettings.FITSPSfitsLastFile;
			FITSPSAutoCloseUponConnection = mySettings.FITSPSAutoCloseUponConnection;
			FITSPSTelescope = mySettings.FITSPSTelescope;
			FITSPSastapParamDoUpdate = mySettings.FITSPSastapParamDoUpdate;
			FITSPSPreferenceImgFlipHoriz = mySettings.FITSPSPreferenceImgFlipHoriz;
			FITSPSPreferenceImgFlipVertical = mySettings.FITSPSPreferenceImgFlipVertical;
			FITSPSPreferenceShowAtikCaptureButton = mySettings.FITSPSPreferenceShowAtikCaptureButton;
			FITSPSPreferenceAtikCaptureExeLocation = mySettings.FITSPSPreferenceAtikCaptureExeLocation;
			FITSPSSaveTempFitsFileLocation = mySettings.FITSPSSaveTempFitsFileLocation;
			FITSPSLastExposureSecs = mySettings.FITSPSLastExposureSecs;
			AllSkyCameraShowFilePathInGridView = mySettings.AllSkyCameraShowFilePathInGridView;
			AllSkyCameraShowImagePreviewWindow = mySettings.AllSkyCameraShowImagePreviewWindow;
			AllSkyCameraSkipImageValidityCheckOnLoad = mySettings.AllSkyCameraSkipImageValidityCheckOnLoad;
			AllSkyCameraTitleText = mySettings.AllSkyCameraTitleText;
			AllSkyCameraTitleFontColour = (Color)toC.ConvertFromString(mySettings.AllSkyCameraTitleFontColour);
			AllSkyCameraTitleBackColour = (Color)toC.ConvertFromString(mySettings.AllSkyCameraTitleBackColour);
			AllSkyCameraTitleFont = (Font)toF.ConvertFromString(mySettings.AllSkyCameraTitleFont);
			AllSkyCameraTitleFrameLeftMargin = mySettings.AllSkyCameraTitleFrameLeftMargin;
			AllSkyCameraTitleFrameTopMargin = mySettings.AllSkyCameraTitleFrameTopMargin;
			AllSkyCameraTitleSeconds = mySettings.AllSkyCameraTitleSeconds;
			AllSkyCameraTrailerText = mySettings.AllSkyCameraTrailerText;
			AllSkyCameraTrailerFontColour = (Color)toC.ConvertFromString(mySettings.AllSkyCameraTrailerFontColour);
			AllSkyCameraTrailerBackColour = (Color)toC.ConvertFromString(mySettings.AllSkyCameraTrailerBackColour);
			AllSkyCameraTrailerFont = (Font)toF.ConvertFromString(mySettings.AllSkyCameraTrailerFont);
			AllSkyCameraTrailerFrameLeftMargin = mySettings.AllSkyCameraTrailerFrameLeftMargin;
			AllSkyCameraTrailerFrameTopMargin = mySettings.AllSkyCameraTrailerFrameTopMargin;
			AllSkyCameraTrailerSeconds = mySettings.AllSkyCameraTrailerSeconds;
			AllSkyCameraDestinationVideoFile = mySettings.AllSkyCameraDestinationVideoFile;
			AllSkyCameraFrameByFramePreviewWindowWidth = mySettings.AllSkyCameraFrameByFramePreviewWindowWidth;
			AllSkyCameraFrameByFramePreviewWindowHeight = mySettings.AllSkyCameraFrameByFramePreviewWindowHeight;
			AllSkyCameraframeByFramePreviewTime = mySettings.AllSkyCameraframeByFramePreviewTime;
			AllSkyCameraFPS = mySettings.AllSkyCameraFPS;
			USBRelayBytesOFF = mySettings.USBRelayBytesOFF;
			USBRelayBytesON = mySettings.USBRelayBytesON;
			SpiralSearchSlewRate1 = mySettings.SpiralSearchSlewRate1;
			SpiralSearchSlewRate2 = mySettings.SpiralSearchSlewRate2;
			SpiralSearchSlewRate3 = mySettings.SpiralSearchSlewRate3;
			SpiralSearchSlewRate4 = mySettings.SpiralSearchSlewRate4;
			SpiralSearchSlewRate5 = mySettings.SpiralSearchSlewRate5;
			SpiralSearchSlewRate6 = mySettings.SpiralSearchSlewRate6;
			SpiralSearchSlewRate7 = mySettings.SpiralSearchSlewRate7;
			SpiralSearchSlewRate8 = mySettings.SpiralSearchSlewRate8;
			SpiralSearchSlewRate9 = mySettings.SpiralSearchSlewRate9;
			SpiralSearchFOVeyepiece = mySettings.SpiralSearchFOVeyepiece;
			SpiralSearchFOVCCDX = mySettings.SpiralSearchFOVCCDX;
			SpiralSearchFOVCCDY = mySettings.SpiralSearchFOVCCDY;
			SpiralSearchTimeBetweenSlewsSecs = mySettings.SpiralSearchTimeBetweenSlewsSecs;
			SpiralSearchShowGridValuesAsDecimal = mySettings.SpiralSearchShowGridValuesAsDecimal;
			GlobeShowLatAndLongSliders = mySettings.GlobeShowLatAndLongSliders;
			GlobeLongLatFacingLineColour = (Color)toC.ConvertFromString(mySettings.GlobeLongLatFacingLineColour);
			GlobeLongLatHiddenLineColour = (Color)toC.ConvertFromString(mySettings.GlobeLongLatHiddenLineColour);
			GlobeLongLatFacingLineWidth = mySettings.GlobeLongLatFacingLineWidth;
			GlobeLongLatHiddenLineWidth = mySettings.GlobeLongLatHiddenLineWidth;
			GlobeCountryFacingColour = (Color)toC.ConvertFromString(mySettings.GlobeCountryFacingColour);
			GlobeCountryHiddenColour = (Color)toC.ConvertFromString(mySettings.GlobeCountryHiddenColour);
			GlobeCountryBorderColour = (Color)toC.ConvertFromString(mySettings.GlobeCountryBorderColour);
			GlobeDefaultLongitudeOrigin = mySettings.GlobeDefaultLongitudeOrigin;
			GlobeDefaultTilt = mySettings.GlobeDefaultTilt;
			GlobeObserverPlaneFillColour = (Color)toC.ConvertFromString(mySettings.GlobeObserverPlaneFillColour);
			GlobeObserverPlaneDefaultTilt = mySettings.GlobeObserverPlaneDefaultTilt;
			GlobeObserverPlaneDoNotFill = mySettings.GlobeObserverPlaneDoNotFill;
			GlobeObserverPlaneLineColour = (Color)toC.ConvertFromString(mySettings.GlobeObserverPlaneLineColour);
			GlobeObserverAltAzLineColour = (Color)toC.ConvertFromString(mySettings.GlobeObserverAltAzLineColour);
			GlobeObserverAltAzLineWidth = mySettings.GlobeObserverAltAzLineWidth;
			GlobeObserverPlaneLineWidth = mySettings.GlobeObserverPlaneLineWidth;
			GlobeLabelFont = (Font)toF.ConvertFromString(mySettings.GlobeLabelFont);
			GlobeLabelTextColour = (Color)toC.ConvertFromString(mySettings.GlobeLabelTextColour);
			GlobeEarthCircleColour = (Color)toC.ConvertFromString(mySettings.GlobeEarthCircleColour);
			GlobeEarthCircleLineWidth = mySettings.GlobeEarthCircleLineWidth;
			GlobeShowLongitudeLabels = mySettings.GlobeShowLongitudeLabels;
			GlobeShowLatitudeLabels = mySettings.GlobeShowLatitudeLabels;
			GlobeShowEarthAxisTilt = mySettings.GlobeShowEarthAxisTilt;
			NISTServerName = mySettings.NISTServerName;
			NISTServerPort = mySettings.NISTServerPort;
		}
		catch (Exception ex)
		{
			// MsgFatal receives the method name "InitGlobals" through reflection. Any fields not
			// reached keep their earlier values.
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// True swaps seven chart colours for fixed black on white. False reloads those seven from the
	/// store. Nothing is saved in either case, so the store keeps the user's colours.
	/// </summary>
	public static void setBWOrCurrentColours(bool pBlackWhite)
	{
		try
		{
			if (pBlackWhite)
			{
				// A white background with black drawing for the constellation shapes, borders,
				// names, object text, grid axis and ecliptic.
				ColourChartBackground = Color.White;
				ColourChartConstShapes = Color.Black;
				ColourChartConstBorderLine = Color.Black;
				ColourChartConstNames = Color.Black;
				ColourChartObjectText = Color.Black;
				ColourChartGridAxisLines = Color.Black;
				ColourChartEclipticLine = Color.Black;
			}
			else
			{
				// Reads the store, not saved fields, so a colour changed only in memory before
				// switching to black and white is not restored.
				MyAppSettings mySettings = MyAppSettings.Load(globalConsts.MySettingsFile);
				ComponentModel.TypeConverter toC = ComponentModel.TypeDescriptor.GetConverter(typeof(Color));
				ColourChartBackground = (Color)toC.ConvertFromString(mySettings.ColourChartBackgroundColour);
				ColourChartConstShapes = (Color)toC.ConvertFromString(mySettings.ColourChartConstShapesColour);
				ColourChartConstBorderLine = (Color)toC.ConvertFromString(mySettings.ColourChartConstBorderColour);
				ColourChartConstNames = (Color)toC.ConvertFromString(mySettings.ColourChartConstNamesColour);
				ColourChartObjectText = (Color)toC.ConvertFromString(mySettings.ColourChartObjectTextColour);
				ColourChartGridAxisLines = (Color)toC.ConvertFromString(mySettings.ColourChartGridAxisLineColour);
				ColourChartEclipticLine = (Color)toC.ConvertFromString(mySettings.ColourChartEclipticLine);
			}
		}
		catch (Exception ex)
		{
			// Passes the name "setBWOrCurrentColours" along with the message.
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// Packs the current size fields into the DSOSizes value that the drawing code takes. It reads
	/// only the statics, so InitGlobals must have run for the values to be meaningful.
	/// </summary>
	public static DrawConstObject.DSOSizes getDSOdrawingSizes()
	{
		try
		{
			DrawConstObject.DSOSizes result = default(DrawConstObject.DSOSizes);
			result.galaxy = DSOGalaxySize;
			result.globClutser = DSOGlobularSize;
			result.openCluster = DSOOpenClusterSize;
			result.planetNeb = DSOPlanetaryNebSize;
			result.diffuseNeb = DSONebulaeSize;
			// Diffuse and emission nebulae share DSONebulaeSize, so one setting sizes both.
			result.emissionNeb = DSONebulaeSize;
			// Planets take the solar-system size, not a DSO size.
			result.planet = SolarSystemPlanetSize;
			result.quasar = DSOQuasarSize;
			result.comet = DSOCometSize;
			result.ngcObject = DSONGCSize;
			result.meteorShower = DSOMeteorRadiantSize;
			result.varStarBrighterMag5 = StarsVarStarBrighterMag5Size;
			result.varStarDimmerMag5 = StarsVarStarDimmerMag5Size;
			result.varStarDimmerMag8 = StarsVarStarDimmerMag8Size;
			result.dblStarBrighterMag3 = StarsDblStarBrightestMag3Size;
			result.dblStarDimmerMag3 = StarsDblStarDimmerMag3Size;
			result.g2Star = StarsG2StarSize;
			// Fixed at 16. No setting controls it.
			result.lx200Star = 16;
			return result;
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
		// Reached only after the catch, and returns the struct's default value.
		return default(DrawConstObject.DSOSizes);
	}

	/// <summary>
	/// Builds a fresh MyAppSettings, fills it with default values, saves it over the store, then
	/// reloads the statics. Any stored value that this method does not assign takes whatever a new
	/// MyAppSettings object holds.
	/// </summary>
	public static void ResetAllToDefaultValues()
	{
		try
		{
			// A new object, not one loaded from the store, so none of the user's current values
			// survive a reset.
			MyAppSettings myAppSettings = new MyAppSettings();
			ComponentModel.TypeConverter fromFont = ComponentModel.TypeDescriptor.GetConverter(typeof(Font));
			ComponentModel.TypeConverter fromColour = ComponentModel.TypeDescriptor.GetConverter(typeof(Color));
			// The three default fonts are turned into converter text so that InitGlobals can parse
			// them back with ConvertFromString. They are 9.75, 12 and 20.25 points.
			Font f1 = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point);
			string defFont1Name = fromFont.ConvertToString(f1);
			Font f2 = new Font("Microsoft Sans Serif", 12f, FontStyle.Regular, GraphicsUnit.Point);
			string defFont2Name = fromFont.ConvertToString(f2);
			Font f3 = new Font("Microsoft Sans Serif", 20.25f, FontStyle.Regular, GraphicsUnit.Point);
			string defFont3Name = fromFont.ConvertToString(f3);
			// Each default colour is turned into converter text in the same way. Named colours
			// give their names, and the ARGB-built ones give component text.
			Color tC1 = Color.Green;
			string sC1 = fromColour.ConvertToString(tC1);
			Color tC2 = Color.Black;
			string sC2 = fromColour.ConvertToString(tC2);
			Color tC3 = Color.Blue;
			string sC3 = fromColour.ConvertToString(tC3);
			Color tC4 = Color.Gray;
			string sC4 = fromColour.ConvertToString(tC4);
			Color tC5 = Color.White;
			string sC5 = fromColour.ConvertToString(tC5);
			Color tC6 = Color.Moccasin;
			fromColour.ConvertToString(tC6);
			Color tC7 = Color.CornflowerBlue;
			string sC7 = fromColour.ConvertToString(tC7);
			Color tC8 = Color.DarkGray;
			string sC8 = fromColour.ConvertToString(tC8);
			Color tC9 = Color.DarkSlateGray;
			string sC9 = fromColour.ConvertToString(tC9);
			Color tC10 = Color.LightGray;
			fromColour.ConvertToString(tC10);
			Color tC11 = Color.LightBlue;
			fromColour.ConvertToString(tC11);
			Color tC12 = Color.DeepSkyBlue;
			string sC12 = fromColour.ConvertToString(tC12);
			Color tC13 = Color.SkyBlue;
			string sC13 = fromColour.ConvertToString(tC13);
			Color tC14 = Color.Navy;
			fromColour.ConvertToString(tC14);
			Color tC15 = Color.Red;
			string sC15 = fromColour.ConvertToString(tC15);
			Color tC16 = Color.LightPink;
			string sC16 = fromColour.ConvertToString(tC16);
			Color tC17 = Color.Yellow;
			string sC17 = fromColour.ConvertToString(tC17);
			Color tC18 = Color.Magenta;
			string sC18 = fromColour.ConvertToString(tC18);
			// Built from RGB components, not a named colour. It is used for the Alt/Az graph
			// border line.
			Color tC19 = Color.FromArgb(64, 64, 64);
			string sC19 = fromColour.ConvertToString(tC19);
			Color tC20 = Color.FromArgb(255, 224, 192);
			string sC20 = fromColour.ConvertToString(tC20);
			Color tC21 = Color.FromArgb(192, 255, 255);
			string sC21 = fromColour.ConvertToString(tC21);
			Color tC22 = Color.DarkSlateBlue;
			string sC22 = fromColour.ConvertToString(tC22);
			Color tC23 = Color.Teal;
			string sC23 = fromColour.ConvertToString(tC23);
			// Stored as true, so the next load treats the program as being used for the first
			// time.
			myAppSettings.StartupFirstUse = true;
			// This must be a time zone ID that FindSystemTimeZoneById can find on this machine
			// (the IANA names under Mono). If it cannot, InitGlobals fails at its first step after
			// a reset.
			myAppSettings.UserTZID = "Europe/London";
			// The default user location is 52°0'0" North and 1°30'0" West. InitGlobals turns it
			// into +52 latitude and a negative longitude.
			myAppSettings.UserLatitudeDegs = 52;
			myAppSettings.UserLatitudeMins = 0;
			myAppSettings.UserLatitudeSecs = 0;
			myAppSettings.UserLongitudeDegs = 1;
			myAppSettings.UserLongitudeMins = 30;
			myAppSettings.UserLongitudeSecs = 0;
			myAppSettings.UserLongitudeEastWest = "West";
			myAppSettings.UserLatitudeNorthSouth = "North";
			myAppSettings.StartupMDIGradient = true;
			myAppSettings.StartupMDISolidColour = sC3;
			myAppSettings.StartupColourMDIGradientStart = sC3;
			myAppSettings.StartupColourMDIGradientEnd = sC2;
			myAppSettings.StarChartAutoIncreaseGridOnHighZoom = true;
			myAppSettings.StartupShowPlanisphereScreen = false;
			myAppSettings.StartupShowAltitudeAzimuthScreen = false;
			myAppSettings.StartupPlanisphereMaximised = true;
			myAppSettings.StartupAltAzMaximised = true;
			myAppSettings.StartupMDIMaximised = true;
			myAppSettings.StartupConstViewMaximised = false;
			myAppSettings.StarsDrawUsingSpectralTYpe = true;
			myAppSettings.SolarSystemShowPlanetsandSunBelowHorizon = true;
			myAppSettings.StarChartAutoRefreshSecs = 30;
			myAppSettings.StarChartStarTimeButtonMinuteIncrement = 5;
			myAppSettings.StarChartSlewAlignMinAlt = 15;
			myAppSettings.StarChartSlewDSOMinAlt = 30;
			myAppSettings.StarChartSlewSolarSystemMinAlt = 30;
			myAppSettings.DSOQuasarsToMag = 16;
			// Stored as a percentage. InitGlobals multiplies it by 0.01.
			myAppSettings.StarsZoomFactor = 25;
			myAppSettings.ColourChartBackgroundColour = sC2;
			myAppSettings.ColourChartBelowHorizon = sC2;
			myAppSettings.ColourChartConstShapesColour = sC18;
			myAppSettings.ColourChartObjectTextColour = sC13;
			myAppSettings.ColourChartConstNamesColour = sC17;
			myAppSettings.ColourChartConstBorderColour = sC16;
			myAppSettings.ColourChartEclipticLine = sC3;
			myAppSettings.ColourChartCelestialEquator = sC5;
			myAppSettings.ColourChartGridAxisLineColour = sC8;
			myAppSettings.ColourChartGridRADecLineColour = sC5;
			myAppSettings.ColourChartGridAltAzLineColour = sC5;
			myAppSettings.ColourChartUserHorizonLineColour = sC8;
			myAppSettings.ColourChartUserHorizonLineSize = 2;
			myAppSettings.ColourChartUserHorizonFill = false;
			myAppSettings.ColourChartUserHorizonFillColour = sC9;
			myAppSettings.ColourAltAzGraphBorderLine = sC19;
			myAppSettings.ColourAltAzGphBackground = sC7;
			myAppSettings.ColourAltAzGph3DBorder = sC20;
			myAppSettings.ColourAltAzGraphDataLines = sC3;
			myAppSettings.ColourAltAzGraphContainerBackgroundStart = sC21;
			myAppSettings.ColourAltAzGraphContainerBackgroundEnd = sC12;
			myAppSettings.ColourAltAzGraphNight = sC4;
			myAppSettings.ColourAltAzAltGraphLabel = sC5;
			myAppSettings.MilkyWayDrawAsLine = false;
			myAppSettings.MilkyWayInnerRegionColour = sC3;
			myAppSettings.MilkyWayOuterRegionColour = sC4;
			myAppSettings.MilkyWayShowInnerRegion = true;
			myAppSettings.MilkyWayShowOuterRegion = false;
			myAppSettings.AgendaAddMsgAcknowledge = "Y";
			myAppSettings.NGCFilterActive = "Y";
			myAppSettings.NGCShowNGCorICorBoth = "NGC";
			myAppSettings.NGCBrightnessThreshold = 11;
			myAppSettings.NGCSizeThreshold = 4;
			myAppSettings.NGCBrightnessExclude = false;
			myAppSettings.NGCSizeExclude = false;
			myAppSettings.NGCShowIfDimmerThan = true;
			myAppSettings.NGCShowIfSmallerThan = true;
			myAppSettings.NGCShowGalaxies = true;
			myAppSettings.NGCShowGlobs = true;
			myAppSettings.NGCShowOther = true;
			myAppSettings.NGCShowOpen = true;
			myAppSettings.NGCShowPnebs = true;
			myAppSettings.NGCShowNebs = true;
			myAppSettings.NGCShowStars = true;
			myAppSettings.NGCBestDisplayCaldwell = false;
			myAppSettings.NGCBestDisplayMessier = false;
			myAppSettings.HyperLedaShowGalaxies = true;
			myAppSettings.HyperLedaShowGalaxyVariations = true;
			myAppSettings.HyperLedaShowQuasars = true;
			myAppSettings.HyperLedaShowStars = false;
			myAppSettings.HyperLedaShowOtherDSO = false;
			myAppSettings.HyperLedaExcludeOther = true;
			// The 12-point text is used for constellation names, and the 9.75-point text for the
			// other four chart fonts.
			myAppSettings.FontChartConstellationName = defFont2Name;
			myAppSettings.FontChartConstellationObject = defFont1Name;
			myAppSettings.FontChartGridAxisLabels = defFont1Name;
			myAppSettings.FontChartGridRADecLabels = defFont1Name;
			myAppSettings.FontChartGridAltAzLabels = defFont1Name;
			myAppSettings.UCAC4DataPath = "";
			myAppSettings.UCAC4Enabled = false;
			myAppSettings.UCAC4FOVXdegrees = 1.0;
			myAppSettings.UCAC4FOVYdegrees = 1.0;
			myAppSettings.UCAC4ShowCCDFOV = false;
			myAppSettings.UCAC4CCDFOVX = 63;
			myAppSettings.UCAC4CCDFOVY = 47;
			myAppSettings.UCAC4mainMenuRA = 16.694722;
			myAppSettings.UCAC4mainMenuDec = 36.459722;
			myAppSettings.ASCOMEnabled = false;
			myAppSettings.ASCOMShowMountPosition = true;
			myAppSettings.ASCOMChartDtmComparisonWarning = true;
			myAppSettings.ASCOMSystemDtmComparisonWarning = true;
			myAppSettings.ASCOMAltWarning = true;
			myAppSettings.ASCOMZeroAltStop = true;
			myAppSettings.ASCOMmountDisplayType = 2;
			myAppSettings.ASCOMmountDisplaySize = 20;
			myAppSettings.ASCOMmountDisplayLineSize = 1;
			myAppSettings.ASCOMmountDisplayColour = sC17;
			myAppSettings.ASCOMDisplayMountRefreshSecs = 4.0;
			myAppSettings.ASCOMmountSlewAltitudeWarningDegrees = 20;
			myAppSettings.ASCOMUserSelectedTelescope = "";
			myAppSettings.DSOGalaxySize = 12;
			myAppSettings.DSOGlobClusterSize = 12;
			myAppSettings.DSOOpenClutsreSize = 12;
			myAppSettings.DSOPlanetaryNebSize = 12;
			myAppSettings.DSONebulaeSize = 12;
			myAppSettings.DSOQuasarSize = 12;
			myAppSettings.SolarSystemPlanetSize = 12;
			myAppSettings.DSOCometSize = 12;
			myAppSettings.DSONGCSize = 12;
			myAppSettings.DSOMeteorRadiantSize = 20;
			myAppSettings.StarsVarStarBrighterMag5Size = 8;
			myAppSettings.StarsVarStarDimmerMag5Size = 6;
			myAppSettings.StarsVarStarDimmerMag8Size = 4;
			myAppSettings.StarsVarDisplayLimit = 10;
			myAppSettings.StarsDelayGCVSloading = true;
			myAppSettings.StarsDblStarBrighterMag3Size = 10;
			myAppSettings.StarsDblStarDimmerMag3Size = 6;
			myAppSettings.StarsDelayWDSloading = true;
			myAppSettings.StarsG2StarSize = 6;
			myAppSettings.StarsG2StarMagLimit = 8;
			myAppSettings.StarChartShowClocks = false;
			myAppSettings.SyncToSystemStarCharts = true;
			myAppSettings.StarChartShowClocksRefreshSecs = 5;
			myAppSettings.StarChartsShowStarNamesAndBayer = true;
			myAppSettings.customLocation1Name = "Location 1";
			myAppSettings.customLocation2Name = "Location 2";
			myAppSettings.customLocation3Name = "Location 3";
			myAppSettings.customLocation1LongDeg = 0;
			myAppSettings.customLocation1LongMins = 0;
			myAppSettings.customLocation1LongSecs = 0;
			myAppSettings.customLocation1LatDeg = 0;
			myAppSettings.customLocation1LatMins = 0;
			myAppSettings.customLocation1LatSecs = 0;
			myAppSettings.customLocation2LongDeg = 0;
			myAppSettings.customLocation2LongMins = 0;
			myAppSettings.customLocation2LongSecs = 0;
			myAppSettings.customLocation2LatDeg = 0;
			myAppSettings.customLocation2LatMins = 0;
			myAppSettings.customLocation2LatSecs = 0;
			myAppSettings.customLocation3LongDeg = 0;
			myAppSettings.customLocation3LongMins = 0;
			myAppSettings.customLocation3LongSecs = 0;
			myAppSettings.customLocation3LatDeg = 0;
			myAppSettings.customLocation3LatMins = 0;
			myAppSettings.customLocation3LatSecs = 0;
			CometLastDataLoadDate = DateTime.MinValue;
			myAppSettings.CollimationRecticleType = 2;
			myAppSettings.CollimationCircle1Size = 100;
			myAppSettings.CollimationCircle3Size = 300;
			myAppSettings.CollimationMultiSpacing = false;
			myAppSettings.CollimationShowRecticle = true;
			myAppSettings.CollimationLineWidth = 1;
			myAppSettings.CollimationTransparentColour = sC1;
			myAppSettings.CollimationDrawColour = sC15;
			myAppSettings.CollimationMultiSpacingSize = 40;
			myAppSettings.CollimationSolidLine = true;
			myAppSettings.CollimationShowCircle1 = true;
			myAppSettings.CollimationShowCircle2 = true;
			myAppSettings.CollimationShowCircle3 = false;
			myAppSettings.CollimationCircle2Size = 200;
			myAppSettings.CollimationShowAdjusters = true;
			myAppSettings.CollimationAdjusterAngle = 0;
			myAppSettings.CollimationAdjuster1Label = "1";
			myAppSettings.CollimationAdjuster2Label = "2";
			myAppSettings.CollimationAdjuster3Label = "3";
			myAppSettings.FWASCOMname = "";
			myAppSettings.FWAutoFilterColourDisplayEnabled = true;
			myAppSettings.FWAutoFilterColourName1 = "L";
			myAppSettings.FWAutoFilterColourName2 = "Red";
			myAppSettings.FWAutoFilterColourName3 = "Green";
			myAppSettings.FWAutoFilterColourName4 = "Blue";
			myAppSettings.FWAutoFilterColourName5 = "Ha";
			myAppSettings.FWAutoFilterColourName6 = string.Empty;
			myAppSettings.FWAutoFilterColourName7 = string.Empty;
			myAppSettings.FWAutoFilterColourName8 = string.Empty;
			myAppSettings.FWAutoFilterColour1 = string.Empty;
			myAppSettings.FWAutoFilterColour2 = sC15;
			myAppSettings.FWAutoFilterColour3 = sC1;
			myAppSettings.FWAutoFilterColour4 = sC3;
			myAppSettings.FWAutoFilterColour5 = string.Empty;
			myAppSettings.FWAutoFilterColour6 = string.Empty;
			myAppSettings.FWAutoFilterColour7 = string.Empty;
			myAppSettings.FWAutoFilterColour8 = string.Empty;
			myAppSettings.FocuserASCOMname = "";
			myAppSettings.FocuserLargeMoveSteps = 50;
			myAppSettings.FocuserSmallMoveSteps = 25;
			myAppSettings.FocuserTinyMoveSteps = 5;
			myAppSettings.FocuserMoveToWarning = true;
			myAppSettings.FocuserMoveToWarningAmount = 5000;
			myAppSettings.FITSPSastapExeLocation = "C:\\Program Files\\astap\\astap.exe";
			myAppSettings.FITSPSastapParamDoRadiusOfSearch = true;
			myAppSettings.FITSPSastapParamDoFOV = true;
			myAppSettings.FITSPSastapParamDoRA = false;
			myAppSettings.FITSPSastapParamDoDec = false;
			myAppSettings.FITSPSastapParamDoBinning = false;
			myAppSettings.FITSPSastapParamDoMaxNbrStars = false;
			myAppSettings.FITSPSastapParamDoLog = true;
			myAppSettings.FITSPSastapParamDoAnnotatedJpeg = true;
			myAppSettings.FITSPSastapParamRadiusOfSearch = 180;
			myAppSettings.FITSPSastapParamFOV = 0.0;
			myAppSettings.FITSPSastapParamRA = 0.0;
			myAppSettings.FITSPSastapParamDec = 0.0;
			myAppSettings.FITSPSastapParamBinning = 0;
			myAppSettings.FITSPSastapParamMaxNbrStars = 250;
			myAppSettings.FITSPSfitsLastFile = "";
			myAppSettings.FITSPSAutoCloseUponConnection = true;
			myAppSettings.FITSPSTelescope = "";
			myAppSettings.FITSPSastapParamDoUpdate = false;
			myAppSettings.FITSPSPreferenceImgFlipHoriz = false;
			myAppSettings.FITSPSPreferenceImgFlipVertical = false;
			myAppSettings.FITSPSPreferenceShowAtikCaptureButton = false;
			myAppSettings.FITSPSPreferenceAtikCaptureExeLocation = "";
			myAppSettings.FITSPSSaveTempFitsFileLocation = "";
			myAppSettings.FITSPSLastExposureSecs = 5.0;
			myAppSettings.AllSkyCameraShowFilePathInGridView = true;
			myAppSettings.AllSkyCameraShowImagePreviewWindow = false;
			myAppSettings.AllSkyCameraSkipImageValidityCheckOnLoad = false;
			myAppSettings.AllSkyCameraTitleText = "Title";
			myAppSettings.AllSkyCameraTitleFontColour = sC5;
			myAppSettings.AllSkyCameraTitleBackColour = sC2;
			myAppSettings.AllSkyCameraTitleFont = defFont3Name;
			myAppSettings.AllSkyCameraTitleFrameLeftMargin = 200;
			myAppSettings.AllSkyCameraTitleFrameTopMargin = 200;
			myAppSettings.AllSkyCameraTitleSeconds = 5;
			myAppSettings.AllSkyCameraTrailerText = "Trailer";
			myAppSettings.AllSkyCameraTrailerFontColour = sC5;
			myAppSettings.AllSkyCameraTrailerBackColour = sC2;
			myAppSettings.AllSkyCameraTrailerFont = defFont3Name;
			myAppSettings.AllSkyCameraTrailerFrameLeftMargin = 200;
			myAppSettings.AllSkyCameraTrailerFrameTopMargin = 200;
			myAppSettings.AllSkyCameraTrailerSeconds = 5;
			myAppSettings.AllSkyCameraDestinationVideoFile = "";
			myAppSettings.AllSkyCameraFrameByFramePreviewWindowWidth = 800;
			myAppSettings.AllSkyCameraFrameByFramePreviewWindowHeight = 600;
			myAppSettings.AllSkyCameraframeByFramePreviewTime = 0.3;
			myAppSettings.AllSkyCameraFPS = 6;
			myAppSettings.USBRelayBytesOFF = "A0, 01, 00, A1";
			myAppSettings.USBRelayBytesON = "A0, 01, 01, A2";
			myAppSettings.SpiralSearchSlewRate1 = 1;
			myAppSettings.SpiralSearchSlewRate2 = 8;
			myAppSettings.SpiralSearchSlewRate3 = 16;
			myAppSettings.SpiralSearchSlewRate4 = 32;
			myAppSettings.SpiralSearchSlewRate5 = 64;
			myAppSettings.SpiralSearchSlewRate6 = 300;
			myAppSettings.SpiralSearchSlewRate7 = 500;
			myAppSettings.SpiralSearchSlewRate8 = 600;
			myAppSettings.SpiralSearchSlewRate9 = 800;
			myAppSettings.SpiralSearchFOVeyepiece = 40;
			myAppSettings.SpiralSearchFOVCCDX = 63;
			myAppSettings.SpiralSearchFOVCCDY = 47;
			myAppSettings.SpiralSearchTimeBetweenSlewsSecs = 5;
			myAppSettings.SpiralSearchShowGridValuesAsDecimal = false;
			myAppSettings.GlobeShowLatAndLongSliders = true;
			myAppSettings.GlobeLongLatFacingLineColour = sC17;
			myAppSettings.GlobeLongLatHiddenLineColour = sC4;
			myAppSettings.GlobeLongLatFacingLineWidth = 1;
			myAppSettings.GlobeLongLatHiddenLineWidth = 1;
			myAppSettings.GlobeCountryFacingColour = sC23;
			myAppSettings.GlobeCountryHiddenColour = sC4;
			myAppSettings.GlobeCountryBorderColour = sC3;
			myAppSettings.GlobeDefaultLongitudeOrigin = 0;
			myAppSettings.GlobeDefaultTilt = -30;
			myAppSettings.GlobeObserverPlaneFillColour = sC22;
			myAppSettings.GlobeObserverPlaneDefaultTilt = -15;
			myAppSettings.GlobeObserverPlaneDoNotFill = true;
			myAppSettings.GlobeObserverPlaneLineColour = sC3;
			myAppSettings.GlobeObserverAltAzLineColour = sC15;
			myAppSettings.GlobeObserverAltAzLineWidth = 3;
			myAppSettings.GlobeObserverPlaneLineWidth = 3;
			myAppSettings.GlobeLabelFont = "Microsoft Sans Serif, 9pt";
			myAppSettings.GlobeLabelTextColour = sC5;
			myAppSettings.GlobeEarthCircleColour = sC5;
			myAppSettings.GlobeEarthCircleLineWidth = 2;
			myAppSettings.GlobeShowLongitudeLabels = true;
			myAppSettings.GlobeShowLatitudeLabels = true;
			myAppSettings.GlobeShowEarthAxisTilt = true;
			// Saving must come first, because InitGlobals reads the store. Calling it before the
			// save would reload the old values.
			myAppSettings.Save(globalConsts.MySettingsFile);
			// Refreshes every static from the defaults that were just written.
			InitGlobals();
		}
		catch (Exception ex)
		{
			// Passes the name "ResetAllToDefaultValues". If the save fails, InitGlobals is not
			// reached and the statics keep their earlier values.
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// Takes signed decimal degrees, stores them as unsigned whole degrees, minutes and seconds
	/// plus hemisphere text, saves, and reloads. A negative pLat means South and a negative pLong
	/// means West.
	/// </summary>
	public static void setUsersLocation(double pLat, double pLong)
	{
		try
		{
			MyAppSettings mySettings = MyAppSettings.Load(globalConsts.MySettingsFile);
			Calculatiions calculatiions = new Calculatiions();
			// Set at once, but the InitGlobals call at the end replaces both values with ones
			// rebuilt from the rounded triples.
			UserLongitude = pLong;
			UserLatitude = pLat;
			int pDeg = 0;
			int pMin = 0;
			double pSec = 0.0;
			// Abs is taken because the sign is kept as hemisphere text, not in the degrees.
			calculatiions.DecimalToHMS(Math.Abs(pLat), ref pDeg, ref pMin, ref pSec);
			mySettings.UserLatitudeDegs = pDeg;
			mySettings.UserLatitudeMins = pMin;
			// Seconds are rounded to whole numbers, so the reloaded value can differ from pLat by
			// up to half a second of arc. A fraction of 59.6 rounds to 60 and is not carried into
			// the minutes.
			mySettings.UserLatitudeSecs = (int)Math.Round(pSec);
			// The same ref variables are reused, and this call overwrites the latitude parts,
			// which have already been copied.
			calculatiions.DecimalToHMS(Math.Abs(pLong), ref pDeg, ref pMin, ref pSec);
			mySettings.UserLongitudeDegs = pDeg;
			mySettings.UserLongitudeMins = pMin;
			mySettings.UserLongitudeSecs = (int)Math.Round(pSec);
			// Zero counts as East, and a zero latitude below counts as North.
			if (pLong < 0.0)
			{
				mySettings.UserLongitudeEastWest = "West";
			}
			else
			{
				mySettings.UserLongitudeEastWest = "East";
			}
			if (pLat < 0.0)
			{
				mySettings.UserLatitudeNorthSouth = "South";
			}
			else
			{
				mySettings.UserLatitudeNorthSouth = "North";
			}
			mySettings.Save(globalConsts.MySettingsFile);
			// Recomputes UserLatitude and UserLongitude from the saved triples and texts, so
			// InitGlobals applies the sign back.
			InitGlobals();
		}
		catch (Exception ex)
		{
			// Passes the name "setUsersLocation".
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// Loads the store afresh so that only this flag changes, saves it, and reloads every static.
	/// </summary>
	public static void setASCOMenabled(bool pStatus)
	{
		try
		{
			MyAppSettings mySettings = MyAppSettings.Load(globalConsts.MySettingsFile);
			mySettings.ASCOMEnabled = pStatus;
			mySettings.Save(globalConsts.MySettingsFile);
			InitGlobals();
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// The RA and Dec are stored as given, with no conversion or range check, and then reloaded.
	/// </summary>
	public static void SetUCAC4MainMenuRADEC(double pRACentre, double pDecCentre)
	{
		try
		{
			MyAppSettings mySettings = MyAppSettings.Load(globalConsts.MySettingsFile);
			mySettings.UCAC4mainMenuDec = pDecCentre;
			mySettings.UCAC4mainMenuRA = pRACentre;
			mySettings.Save(globalConsts.MySettingsFile);
			InitGlobals();
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// Writes the date to the store and reloads. InitGlobals then sets the CometLastDataLoadDate
	/// property from it.
	/// </summary>
	public static void SetLastCometDataLoadDate(DateTime pDate)
	{
		try
		{
			MyAppSettings mySettings = MyAppSettings.Load(globalConsts.MySettingsFile);
			mySettings.CometLastDataLoadDate = pDate;
			mySettings.Save(globalConsts.MySettingsFile);
			InitGlobals();
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// An empty name does nothing. A null name throws at Length and ends in the catch.
	/// </summary>
	public static void SaveUserSelectedASCOMTelescope(string pScope)
	{
		try
		{
			// Only a non-empty name reaches the store, so an empty selection keeps the telescope
			// already saved.
			if (pScope.Length > 0)
			{
				MyAppSettings mySettings = MyAppSettings.Load(globalConsts.MySettingsFile);
				mySettings.ASCOMUserSelectedTelescope = pScope;
				mySettings.Save(globalConsts.MySettingsFile);
				InitGlobals();
			}
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// Uses the same guard as the telescope setter: an empty name leaves the stored filter wheel as
	/// it is, and null goes to the catch.
	/// </summary>
	public static void SaveUserSelectedASCOMFilterWheel(string pFilterWheelName)
	{
		try
		{
			if (pFilterWheelName.Length > 0)
			{
				MyAppSettings mySettings = MyAppSettings.Load(globalConsts.MySettingsFile);
				mySettings.FWASCOMname = pFilterWheelName;
				mySettings.Save(globalConsts.MySettingsFile);
				InitGlobals();
			}
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// Uses the same guard for the focuser: only a non-empty name is saved and reloaded.
	/// </summary>
	public static void SaveUserSelectedASCOMFocuser(string pFocuserName)
	{
		try
		{
			if (pFocuserName.Length > 0)
			{
				MyAppSettings mySettings = MyAppSettings.Load(globalConsts.MySettingsFile);
				mySettings.FocuserASCOMname = pFocuserName;
				mySettings.Save(globalConsts.MySettingsFile);
				InitGlobals();
			}
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// Writes whatever flag it is given, so this call can both set and clear first use.
	/// </summary>
	public static void ResetFirstUse(bool pState)
	{
		try
		{
			MyAppSettings mySettings = MyAppSettings.Load(globalConsts.MySettingsFile);
			mySettings.StartupFirstUse = pState;
			mySettings.Save(globalConsts.MySettingsFile);
			InitGlobals();
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// Writes the globe's settings, as the globe's preferences dialog leaves them, to the file so
	/// that they are kept after a restart. Colours and the font are stored as converter text, as
	/// InitGlobals reads them.
	/// </summary>
	public static void SaveGlobeSettings()
	{
		try
		{
			// Loads the store first so that every value outside the globe group is saved back
			// unchanged.
			MyAppSettings mySettings = MyAppSettings.Load(globalConsts.MySettingsFile);
			ComponentModel.TypeConverter toC = ComponentModel.TypeDescriptor.GetConverter(typeof(Color));
			mySettings.GlobeShowLatAndLongSliders = GlobeShowLatAndLongSliders;
			// Colours are written as converter text, the same form that InitGlobals parses with
			// ConvertFromString.
			mySettings.GlobeLongLatFacingLineColour = toC.ConvertToString(GlobeLongLatFacingLineColour);
			mySettings.GlobeLongLatHiddenLineColour = toC.ConvertToString(GlobeLongLatHiddenLineColour);
			mySettings.GlobeLongLatFacingLineWidth = GlobeLongLatFacingLineWidth;
			mySettings.GlobeLongLatHiddenLineWidth = GlobeLongLatHiddenLineWidth;
			mySettings.GlobeCountryFacingColour = toC.ConvertToString(GlobeCountryFacingColour);
			mySettings.GlobeCountryHiddenColour = toC.ConvertToString(GlobeCountryHiddenColour);
			mySettings.GlobeCountryBorderColour = toC.ConvertToString(GlobeCountryBorderColour);
			mySettings.GlobeDefaultLongitudeOrigin = GlobeDefaultLongitudeOrigin;
			mySettings.GlobeDefaultTilt = GlobeDefaultTilt;
			mySettings.GlobeObserverPlaneFillColour = toC.ConvertToString(GlobeObserverPlaneFillColour);
			mySettings.GlobeObserverPlaneDefaultTilt = GlobeObserverPlaneDefaultTilt;
			mySettings.GlobeObserverPlaneDoNotFill = GlobeObserverPlaneDoNotFill;
			mySettings.GlobeObserverPlaneLineColour = toC.ConvertToString(GlobeObserverPlaneLineColour);
			mySettings.GlobeObserverAltAzLineColour = toC.ConvertToString(GlobeObserverAltAzLineColour);
			mySettings.GlobeObserverAltAzLineWidth = GlobeObserverAltAzLineWidth;
			mySettings.GlobeObserverPlaneLineWidth = GlobeObserverPlaneLineWidth;
			// The font converter is obtained inline, since this is the only font in the group.
			mySettings.GlobeLabelFont = ComponentModel.TypeDescriptor.GetConverter(typeof(Font)).ConvertToString(GlobeLabelFont);
			mySettings.GlobeLabelTextColour = toC.ConvertToString(GlobeLabelTextColour);
			mySettings.GlobeEarthCircleColour = toC.ConvertToString(GlobeEarthCircleColour);
			mySettings.GlobeEarthCircleLineWidth = GlobeEarthCircleLineWidth;
			mySettings.GlobeShowLongitudeLabels = GlobeShowLongitudeLabels;
			mySettings.GlobeShowLatitudeLabels = GlobeShowLatitudeLabels;
			mySettings.GlobeShowEarthAxisTilt = GlobeShowEarthAxisTilt;
			// No InitGlobals call follows, because the statics are already the source of these
			// values.
			mySettings.Save(globalConsts.MySettingsFile);
		}
		catch (Exception ex)
		{
			// Passes the name "SaveGlobeSettings". A failed save leaves the store as it was, while
			// the statics keep the new values.
			AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
		}
	}
}
