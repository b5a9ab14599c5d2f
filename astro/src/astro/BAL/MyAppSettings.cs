using System;
using System.IO;
using System.Xml.Serialization;

namespace astro.BAL {
   
    // This is our SCHEMA for the config file. It defines what settings we have.
    public class MyAppSettings {
        /// <summary>
        /// This is true on a new instance and for any file that lacks the element.
        /// </summary>
        public bool StartupFirstUse { get; set; } = true;
        /// <summary>
        /// The time zone id is text, and its default "0" is a string, not a number.
        /// </summary>
        public string? UserTZID { get; set; } = "0";
        /// <summary>
        /// Position is split into whole degrees, minutes and seconds, so the finest step is one
        /// arcsecond. The hemisphere is held in the separate strings below.
        /// </summary>
        public int UserLatitudeDegs { get; set; } = 0;
        public int UserLatitudeMins { get; set; } = 0;
        public int UserLatitudeSecs { get; set; } = 0;
        public int UserLongitudeDegs { get; set; } = 0;
        public int UserLongitudeMins { get; set; } = 0;
        public int UserLongitudeSecs { get; set; } = 0;
        /// <summary>
        /// There is no initializer, so this is null until set and survives a save and load as null.
        /// </summary>
        public string? UserLongitudeEastWest { get; set; }

        public string? UserLatitudeNorthSouth { get; set; }

        public bool StartupShowPlanisphereScreen { get; set; } = false;
        public bool StartupShowAltitudeAzimuthScreen { get; set; } = true;
        public bool StartupPlanisphereMaximised { get; set; } = false;
        public bool StartupAltAzMaximised { get; set; } = true;
        public bool StartupMDIMaximised { get; set; } = false;
        public bool StartupMDIGradient { get; set; } = true;
        /// <summary>
        /// Colours are stored by name as plain text. Nothing here checks that a name is a known
        /// colour.
        /// </summary>
        public string? StartupColourMDIGradientStart { get; set; } = "SlateBlue";
        public string? StartupColourMDIGradientEnd { get; set; } = "CornflowerBlue";
        public string? StartupMDISolidColour { get; set; } = "Blue";

        public bool StartupConstViewMaximised { get; set; } = false;

        public bool StarsDrawUsingSpectralTYpe { get; set; } = false;

        public bool StarChartAutoIncreaseGridOnHighZoom { get; set; } = false;
        public int StarChartAutoRefreshSecs { get; set; } = 0;




        // star chart Date time Controls
        public int StarChartStarTimeButtonMinuteIncrement { get; set; } = 120;
        public int StarChartSlewAlignMinAlt { get; set; } = 20;
        public int StarChartSlewDSOMinAlt { get; set; } = 30;
        public int StarChartSlewSolarSystemMinAlt { get; set; } = 20;
        public bool StarChartShowClocks { get; set; } = false;
        public bool SyncToSystemStarCharts { get; set; } = false;

        public bool StarChartsShowStarNamesAndBayer { get; set; } = false;
        public int StarChartShowClocksRefreshSecs { get; set; } = 10;



        // Star Charts... Drawing OPtions
        public int DSOQuasarsToMag { get; set; } = 4;
        public int StarsZoomFactor { get; set; } = 1;  // used to say multiply the convolution points in the chart by this amount
        public string? ColourChartBackgroundColour { get; set; } = "Black";
        public string? ColourChartBelowHorizon { get; set; } = "IndianRed";
        public string? ColourChartConstShapesColour { get; set; } = "DarkOrange";
        public string? ColourChartObjectTextColour { get; set; } = "Black";
        public string? ColourChartConstNamesColour { get; set; } = "LightGray";
        public string? ColourChartConstBorderColour { get; set; } = "RoyalBlue";
        public string? ColourChartEclipticLine { get; set; } = "Firebrick";
        public string? ColourChartCelestialEquator { get; set; } = "LightGray";
        public string? ColourChartGridAxisLineColour { get; set; } = "Red";
        public string? ColourChartGridRADecLineColour { get; set; } = "White";
        public string? ColourChartGridAltAzLineColour { get; set; } = "Lime";

        // these for user seting up horizon line
        public string? ColourChartUserHorizonLineColour { get; set; } = "White";
        public int ColourChartUserHorizonLineSize { get; set; } = 1;
        public bool ColourChartUserHorizonFill { get; set; } = false;
        public string? ColourChartUserHorizonFillColour { get; set; } = "White";

        // Display Graph Settings - Alt Az Graphs
        public string? ColourAltAzGraphBorderLine { get; set; } = "WhiteSmoke";
        public string? ColourAltAzGphBackground { get; set; } = "FloralWhite";
        public string? ColourAltAzGph3DBorder { get; set; } = "Azure";
        public string? ColourAltAzGraphDataLines { get; set; } = "LightBlue";
        public string? ColourAltAzGraphContainerBackgroundStart { get; set; } = "LightBlue";
        public string? ColourAltAzGraphContainerBackgroundEnd { get; set; } = "Lavender";
        public string? ColourAltAzGraphNight { get; set; } = "FloralWhite";
        public string? ColourAltAzAltGraphLabel { get; set; } = "Yellow";

        public bool MilkyWayDrawAsLine { get; set; } = false;
        public string? MilkyWayInnerRegionColour { get; set; } = "RoyalBlue";
        public string? MilkyWayOuterRegionColour { get; set; } = "SlateBlue";
        public bool MilkyWayShowInnerRegion { get; set; } = true;
        public bool MilkyWayShowOuterRegion { get; set; } = true;

        // Setting the Background of the Agenda display  - eplace "ScheduledItemAdd"
        public string? AgendaAddMsgAcknowledge { get; set; } = "Green";

        // NGC Options - Filter Settings
        public string? NGCFilterActive { get; set; } = "NONE";  //three values of Active all NGC's in filter in red  /  or NONE  
        public string? NGCShowNGCorICorBoth { get; set; } = "Both";  // can be NGC,IC, Both


        public int NGCBrightnessThreshold { get; set; } = 10;
        public int NGCSizeThreshold { get; set; } = 5;
        public bool NGCBrightnessExclude { get; set; } = true;
        public bool NGCSizeExclude { get; set; } = true;
        public bool NGCShowIfDimmerThan { get; set; } = true;
        public bool NGCShowIfSmallerThan { get; set; } = true;
        public bool NGCShowGalaxies { get; set; } = true;
        public bool NGCShowGlobs { get; set; } = true;
        public bool NGCShowOther { get; set; } = true;
        public bool NGCShowOpen { get; set; } = true;
        public bool NGCShowPnebs { get; set; } = true;
        public bool NGCShowNebs { get; set; } = true;
        public bool NGCShowStars { get; set; } = true;
        public bool NGCBestDisplayCaldwell { get; set; } = false;
        public bool NGCBestDisplayMessier { get; set; } = false;

        // hyperleda filter options

        public bool HyperLedaShowGalaxies { get; set; } = true;  // equates to types Ec, E, Er, Sd, Sa, Sa, S, S0-a S0, S0-a S0, S0+ S0p, Sab-Sb, Sab-Sbc, Sb Sc, Sbc, Sb-Sc, Sc, Sc-Id, Sc, SBbc, Sa-Sbc, Sb-Sd, Sab-Scd, SBa, SBab, SBb SBbc, SBb-SBc, SBb, SBc, Sc-Irr, Sd, SBc, Sbcd, Sc, SBc-Sd, SBc-Sm, SBd, SBdm, Sd,Sdm, Sdm, Sm, SBm, Slm SBb: SBcd
        public bool HyperLedaShowGalaxyVariations { get; set; } = true; // equates to types Ec, E, E-S0, S0o, E-S0, S0o,  S0o S0-a S0-a*, S0o? S0-+  S0-p S4, S
        public bool HyperLedaShowQuasars { get; set; } = false; // equates to System Variable  xQSO   
        public bool HyperLedaShowStars { get; set; } = true;
        public bool HyperLedaShowOtherDSO { get; set; } = true;
        public bool HyperLedaExcludeOther { get; set; } = true;

        // Ledas Chart  (RHS of Chart)  Colour Settings
        public string? FontChartConstellationName { get; set; } = "Red";
        public string? FontChartConstellationObject { get; set; } = "Red";
        public string? FontChartGridAxisLabels { get; set; } = "White";
        public string? FontChartGridRADecLabels { get; set; } = "White";
        public string? FontChartGridAltAzLabels { get; set; } = "White";


        // UCAC4 Catalogue Data Location
        public string? UCAC4DataPath { get; set; } = "C:\\UCAC4\\UCAC4_Double";



        // UCAC4 Catalogue  Display
        public bool UCAC4Enabled { get; set; } = false; // is it on or off
        /// <summary>
        /// The default of 0.5 degrees is 30 arcminutes on each axis.
        /// </summary>
        public double UCAC4FOVXdegrees { get; set; } = 0.5;
        public double UCAC4FOVYdegrees { get; set; } = 0.5;
        public bool UCAC4ShowCCDFOV { get; set; } = false; // does user want display of CCD FOV 
        /// <summary>
        /// The default of 1024 arcseconds is about 17 arcminutes.
        /// </summary>
        public int UCAC4CCDFOVX { get; set; } = 1024;      // size of CCD FOV in arcseconds
        public int UCAC4CCDFOVY { get; set; } = 1024;
        /// <summary>
        /// RA and Dec are doubles, and both start at zero.
        /// </summary>
        public double UCAC4mainMenuRA { get; set; } = 0.00;  // uCAC4 dynamic jump menu center RA
        public double UCAC4mainMenuDec { get; set; } = 0.00;  // uCAC4 dynamic jump menu center DEC 


        // ASCOM Mount Is Used For Displaying Mount Position (used by all star charts ..
        public bool ASCOMEnabled { get; set; } = false;  // is mount connected
        public bool ASCOMShowMountPosition { get; set; } = false; // show mount postion on charts
        public bool ASCOMChartDtmComparisonWarning { get; set; } = true;  // warn if chart dat and mount dt differ by more than a few seconds
        public bool ASCOMSystemDtmComparisonWarning { get; set; } = true; //warn if systen date and time not sync to mount for equatorial position
        public bool ASCOMAltWarning { get; set; } = true;   // show message when objet below or close to horizon when slew to button is used
        public bool ASCOMZeroAltStop { get; set; } = true; // do not allow mount to slew to target is target alt is zero or less
        public int ASCOMmountDisplayType { get; set; } = 1; // drawing options are Cross 1 and Circle is 2
        public int ASCOMmountDisplaySize { get; set; } = 16; // size in degrees to draw cross and circles
        public int ASCOMmountDisplayLineSize { get; set; } = 5; // thickness in pixels of line
        public string? ASCOMmountDisplayColour { get; set; } = "Red";
        /// <summary>
        /// This is a double, so fractional seconds are allowed. The default of 1.0 is once a
        /// second.
        /// </summary>
        public double ASCOMDisplayMountRefreshSecs { get; set; } = 1.0;
        public int ASCOMmountSlewAltitudeWarningDegrees { get; set; } = 20;
        /// <summary>
        /// "Not Selected" is a text value, not null. Any code comparing against it must use the
        /// same text exactly.
        /// </summary>
        public string? ASCOMUserSelectedTelescope { get; set; } = "Not Selected";



        // Ledas DSO Chart  (Right Hand Side) Display Options

        public int DSOGalaxySize { get; set; } = 5;
        public int DSOGlobClusterSize { get; set; } = 5;
        public int DSOOpenClutsreSize { get; set; } = 5;

        public int DSOPlanetaryNebSize { get; set; } = 5;
        public int DSONebulaeSize { get; set; } = 4;
        public int DSOQuasarSize { get; set; } = 8;
        public int DSOCometSize { get; set; } = 12;
        public int DSONGCSize { get; set; } = 3;
        public int DSOMeteorRadiantSize { get; set; } = 10;

        // Solar System Display Settings...
        public bool SolarSystemShowPlanetsandSunBelowHorizon { get; set; } = false;
        public int SolarSystemPlanetSize { get; set; } = 6;

        // STARS Display Settings - VARIABLE STARS
        public int StarsVarStarBrighterMag5Size { get; set; } = 7;
        public int StarsVarStarDimmerMag5Size { get; set; } = 5;
        public int StarsVarStarDimmerMag8Size { get; set; } = 3;
        public int StarsVarDisplayLimit { get; set; } = 5000;
        public bool StarsDelayGCVSloading { get; set; } = false;

        // STARS Display Settings - Double/Multiple Star

        public int StarsDblStarBrighterMag3Size { get; set; } = 5;
        public int StarsDblStarDimmerMag3Size { get; set; } = 3;


        // STARS Display Settings - G2StarSize


        public bool StarsDelayWDSloading { get; set; } = false;
        public int StarsG2StarSize { get; set; } = 5;

        public int StarsG2StarMagLimit { get; set; } = 7;

        // Location Settings
        public string? customLocation1Name { get; set; } = "_1_Not_Used";
        public string? customLocation2Name { get; set; } = "_2_Not_Used";
        public string? customLocation3Name { get; set; } = "_3_Not_Used";

        /// <summary>
        /// Each of the three custom locations has six whole-number fields and, unlike the main
        /// location, no hemisphere field.
        /// </summary>
        public int customLocation1LongDeg { get; set; } = 0;
        public int customLocation1LongMins { get; set; } = 0;
        public int customLocation1LongSecs { get; set; } = 0;
        public int customLocation1LatDeg { get; set; } = 0;
        public int customLocation1LatMins { get; set; } = 0;
        public int customLocation1LatSecs { get; set; } = 0;

        public int customLocation2LongDeg { get; set; } = 0;
        public int customLocation2LongMins { get; set; } = 0;
        public int customLocation2LongSecs { get; set; } = 0;
        public int customLocation2LatDeg { get; set; } = 0;
        public int customLocation2LatMins { get; set; } = 0;
        public int customLocation2LatSecs { get; set; } = 0;

        public int customLocation3LongDeg { get; set; } = 0;
        public int customLocation3LongMins { get; set; } = 0;
        public int customLocation3LongSecs { get; set; } = 0;
        public int customLocation3LatDeg { get; set; } = 0;
        public int customLocation3LatMins { get; set; } = 0;
        public int customLocation3LatSecs { get; set; } = 0;



        // Comet Data Settings  - for reload checking purposes
        public DateTime CometLastDataLoadDate { get; set; } = DateTime.Now.AddDays(-30);

        // Collimation Aid Settings


        public int CollimationRecticleType { get; set; } = 1;

        /// <summary>
        /// Circles 1 and 3 default to 80, while circle 2 defaults to 0.
        /// </summary>
        public int CollimationCircle1Size { get; set; } = 80;
        public int CollimationCircle3Size { get; set; } = 80;


        /// <summary>
        /// Boolean is the same type as bool and serializes the same way.
        /// </summary>
        public Boolean CollimationMultiSpacing { get; set; } = false;
        public Boolean CollimationShowRecticle { get; set; } = false;
        public int CollimationLineWidth { get; set; } = 1;
        public string? CollimationTransparentColour { get; set; } = "White";
        public string? CollimationDrawColour { get; set; } = "Red";

        public int CollimationMultiSpacingSize { get; set; } = 0;
        public Boolean CollimationSolidLine { get; set; } = false;
        public Boolean CollimationShowCircle1 { get; set; } = false;
        public Boolean CollimationShowCircle2 { get; set; } = false;
        public Boolean CollimationShowCircle3 { get; set; } = false;
        public int CollimationCircle2Size { get; set; } = 0;
        public Boolean CollimationShowAdjusters { get; set; } = false;
        public int CollimationAdjusterAngle { get; set; } = 0;
        public string? CollimationAdjuster1Label { get; set; } = "Adjuster 1";
        public string? CollimationAdjuster2Label { get; set; } = "Adjuster 2";
        public string? CollimationAdjuster3Label { get; set; } = "Adjuster 3";

        // Filter Wheel Settings
        public string? FWASCOMname { get; set; }
        public Boolean FWAutoFilterColourDisplayEnabled { get; set; } = false;
        /// <summary>
        /// There are eight name slots and eight colour slots, numbered 1 to 8. Names default to
        /// "None" and colours to "Transparent".
        /// </summary>
        public string? FWAutoFilterColourName1 { get; set; } = "None";
        public string? FWAutoFilterColourName2 { get; set; } = "None";
        public string? FWAutoFilterColourName3 { get; set; } = "None";
        public string? FWAutoFilterColourName4 { get; set; } = "None";
        public string? FWAutoFilterColourName5 { get; set; } = "None";
        public string? FWAutoFilterColourName6 { get; set; } = "None";
        public string? FWAutoFilterColourName7 { get; set; } = "None";
        public string? FWAutoFilterColourName8 { get; set; } = "None";

        public string? FWAutoFilterColour1 { get; set; } = "Transparent";
        public string? FWAutoFilterColour2 { get; set; } = "Transparent";
        public string? FWAutoFilterColour3 { get; set; } = "Transparent";
        public string? FWAutoFilterColour4 { get; set; } = "Transparent";
        public string? FWAutoFilterColour5 { get; set; } = "Transparent";
        public string? FWAutoFilterColour6 { get; set; } = "Transparent";
        public string? FWAutoFilterColour7 { get; set; } = "Transparent";
        public string? FWAutoFilterColour8 { get; set; } = "Transparent";


        // Focuser Screen Settings
        public string? FocuserASCOMname { get; set; }
        /// <summary>
        /// The default step sizes are 1000, 100 and 10, each ten times the next.
        /// </summary>
        public int FocuserLargeMoveSteps { get; set; } = 1000;
        public int FocuserSmallMoveSteps { get; set; } = 100;
        public int FocuserTinyMoveSteps { get; set; } = 10;
        public Boolean FocuserMoveToWarning { get; set; } = false;  // if have gt controller then warn of large swings in postion
        public int FocuserMoveToWarningAmount { get; set; } = 500; // threshold of steps - post only to make a not to check if goto being used

        // FITS Image Processing Settings (mostly used to control the command line used to execute astap...)
        public string? FITSPSastapExeLocation { get; set; } = "C:\\Program Files\\astap\\astap_command-line_version_win64.exe"; // asstap Command line tool file
        /// <summary>
        /// Each Do flag pairs with a value below. A value is kept and saved even when its flag is
        /// false.
        /// </summary>
        public Boolean FITSPSastapParamDoRadiusOfSearch { get; set; } = true; // for radius of search to be sent to astap during matching - depends upon knowlege of ra and dec plus FOV of lens
        public Boolean FITSPSastapParamDoFOV { get; set; } = true; // boolean to indicate if any FOV has been provided (depends upon Focal Length / Sensor width), if so send this FOV value to astap during image match
        public Boolean FITSPSastapParamDoRA { get; set; } = false; // boolean to tell if RA has been filled in - useful for searches
        public Boolean FITSPSastapParamDoDec { get; set; } = false; // boolean to tell if Dec has been filled in - useful for searches
        public Boolean FITSPSastapParamDoBinning { get; set; } = false; // boolean to tell if binning has been filled in  
        public Boolean FITSPSastapParamDoMaxNbrStars { get; set; } = false; // boolean to tell if a maximum nbr of stars has been specified
        public Boolean FITSPSastapParamDoLog { get; set; } = false; // boolean to say if a log file has been specified
        public Boolean FITSPSastapParamDoAnnotatedJpeg { get; set; } = true; // boolean to say if a annotated jpeg log file has been specified
        public int FITSPSastapParamRadiusOfSearch { get; set; } = 180; //  radius of search to be sent to astap during matching - depends upon knowlege of ra and dec plus FOV of lens
        /// <summary>
        /// An FOV of 0 is the default here.
        /// </summary>
        public double FITSPSastapParamFOV { get; set; } = 0;  // FOV to be sent to aap during matching process  
        public double FITSPSastapParamRA { get; set; } = 0.0;  //  RA number to be sent to aap during matching process  
        public double FITSPSastapParamDec { get; set; } = 0.0;  // Declination to be sent to aap during matching process  
        public int FITSPSastapParamBinning { get; set; } = 1;  //  binning number to be sent to aap during matching process  
        public int FITSPSastapParamMaxNbrStars { get; set; } = 500;  //  maximum number of stars number to be sent to aap during matching process  
      

        /// <summary>
        /// This is null until a file has been chosen.
        /// </summary>
        public string? FITSPSfitsLastFile { get; set; }  // place where last FITS image selected name was saved
        public bool FITSPSAutoCloseUponConnection { get; set; } = false;  // damn popup /message boxes in FITS goto Controll show as background window from FITS window itself
        public string? FITSPSTelescope { get; set; } // name of "telescope" used to take image...
        public bool FITSPSastapParamDoUpdate { get; set; } = true;

        public bool FITSPSPreferenceImgFlipHoriz { get; set; } = false;
        public bool FITSPSPreferenceImgFlipVertical { get; set; } = false;
        public bool FITSPSPreferenceShowAtikCaptureButton { get; set; } = false;
        public string? FITSPSPreferenceAtikCaptureExeLocation { get; set; } // exe location of snapshot64.exe

        public string? FITSPSSaveTempFitsFileLocation { get; set; }

        /// <summary>
        /// 0.250 seconds is 250 milliseconds.
        /// </summary>
        public double FITSPSLastExposureSecs { get; set; } = 0.250;

        // allsky camera settings  (used both for video capture (mp4/avi) and frame by frame capture (jpg or png etc and also for postion detection of sun and moon...)
        public bool AllSkyCameraShowFilePathInGridView { get; set; } = true; // show the file nam ei nthe grid view
        public bool AllSkyCameraShowImagePreviewWindow { get; set; } = false;
        public bool AllSkyCameraSkipImageValidityCheckOnLoad { get; set; } = true;
        public string? AllSkyCameraTitleText { get; set; } = "Title Text"; // the title text is used for both mp4 title or image (jpg/png) one
        public string? AllSkyCameraTitleFontColour { get; set; } = "Red";  // title font colour
        public string? AllSkyCameraTitleBackColour { get; set; } = "Black";  // title background bar colour 
        public string? AllSkyCameraTitleFont { get; set; } = "Calibri"; // font name used for the title
        public int AllSkyCameraTitleFrameLeftMargin { get; set; } = 5;
        public int AllSkyCameraTitleFrameTopMargin { get; set; } = 5;
        public int AllSkyCameraTitleSeconds { get; set; } = 2;
        public string? AllSkyCameraTrailerText { get; set; } = "Trailer Text"; // the Trailer text is used for both mp4 title or image (jpg/png) one
        public string? AllSkyCameraTrailerFontColour { get; set; } = "White";  // Trailer font colour
        public string? AllSkyCameraTrailerBackColour { get; set; } = "Black";  // Trailer background bar colour
        public string? AllSkyCameraTrailerFont { get; set; } = "Calibri"; // font name used for the title
        public int AllSkyCameraTrailerFrameLeftMargin { get; set; } = 5;
        public int AllSkyCameraTrailerFrameTopMargin { get; set; } = 5;
        public int AllSkyCameraTrailerSeconds { get; set; } = 2;
        public string? AllSkyCameraDestinationVideoFile { get; set; } = "C:\\Temp\\TestVideo.mp4";  // destination filename for created video file
        /// <summary>
        /// The defaults of 640 by 480 give a 4:3 window.
        /// </summary>
        public int AllSkyCameraFrameByFramePreviewWindowWidth { get; set; } = 640;  // width of an arbitray preview window for Frame by Frame captures...
        public int AllSkyCameraFrameByFramePreviewWindowHeight { get; set; } = 480;  // height of an arbitray preview window for Frame by Frame captures...
        public double AllSkyCameraframeByFramePreviewTime { get; set; } = 0.5; // used by frame by frame capture preview window for dealay between loadings  of single images - makes make shift video

        public int AllSkyCameraFPS { get; set; } = 25; // frams per second for output video... however, you cannot directly influnece source frame rate

        // USB Relay Settings


        public string? USBRelayBytesOFF { get; set; }
        public string? USBRelayBytesON { get; set; }



        // Spiral Search Screen Settings
        public int SpiralSearchSlewRate1 { get; set; } = 1;
        public int SpiralSearchSlewRate2 { get; set; } = 2;
        public int SpiralSearchSlewRate3 { get; set; } = 3;
        public int SpiralSearchSlewRate4 { get; set; } = 4;
        public int SpiralSearchSlewRate5 { get; set; } = 5;
        public int SpiralSearchSlewRate6 { get; set; } = 6;
        public int SpiralSearchSlewRate7 { get; set; } = 7;
        public int SpiralSearchSlewRate8 { get; set; } = 8;
        public int SpiralSearchSlewRate9 { get; set; } = 9;
        /// <summary>
        /// These are int properties, so only whole degrees or seconds can be stored.
        /// </summary>
        public int SpiralSearchFOVeyepiece { get; set; } = 1; // unit is degrees
        public int SpiralSearchFOVCCDX { get; set; } = 1; // unit is degrees
        public int SpiralSearchFOVCCDY { get; set; } = 1; // unit is degrees
        public int SpiralSearchTimeBetweenSlewsSecs { get; set; } = 1; // unit is seconds
        public bool SpiralSearchShowGridValuesAsDecimal { get; set; } = false; // show the x,y grid position in decimal or as hh:mm:ss

        // Globe Options
        public bool GlobeShowLatAndLongSliders { get; set; } = true;
        public string? GlobeLongLatFacingLineColour { get; set; } = "Lime";
        public string? GlobeLongLatHiddenLineColour { get; set; } = "Red";
        public int GlobeLongLatFacingLineWidth { get; set; } = 1;
        public int GlobeLongLatHiddenLineWidth { get; set; } = 1;
        public string? GlobeCountryFacingColour { get; set; } = "White";
        public string? GlobeCountryHiddenColour { get; set; } = "Red";
        public string? GlobeCountryBorderColour { get; set; } = "Black";
        /// <summary>
        /// The globe origin and tilts default to 0 and are whole numbers.
        /// </summary>
        public int GlobeDefaultLongitudeOrigin { get; set; } = 0;
        public int GlobeDefaultTilt { get; set; } = 0;
        public string? GlobeObserverPlaneFillColour { get; set; } = "Gray";
        public int GlobeObserverPlaneDefaultTilt { get; set; } = 0;
        public bool GlobeObserverPlaneDoNotFill { get; set; } = true;
        public string? GlobeObserverPlaneLineColour { get; set; } = "Black";
        public string? GlobeObserverAltAzLineColour { get; set; } = "Orange";
        public int GlobeObserverAltAzLineWidth { get; set; } = 1;
        public int GlobeObserverPlaneLineWidth { get; set; } = 1;
        public string? GlobeLabelFont { get; set; } = "Tahoma";
        public string? GlobeLabelTextColour { get; set; } = "White";
        public string? GlobeEarthCircleColour { get; set; } = "White";
        public int GlobeEarthCircleLineWidth { get; set; } = 1;
        public bool GlobeShowLongitudeLabels { get; set; } = true;
        public bool GlobeShowLatitudeLabels { get; set; } = true;
        public bool GlobeShowEarthAxisTilt { get; set; } = true;

        // Globe Options - End

        // NIST Time screen: the daytime server it asks for UTC
        public string? NISTServerName { get; set; } = "time.nist.gov";
        public int NISTServerPort { get; set; } = 13;

        // --- Helper methods for persistence ---
        // Method to LOAD settings from the file
        public static MyAppSettings? Load(string pConfigPath) {
            // The XmlSerializer(Type) constructor reuses its generated serializer, so building one
            // per call costs little after the first.
            XmlSerializer serializer = new XmlSerializer(typeof(MyAppSettings));
            // There is no catch here. A missing file throws FileNotFoundException and malformed
            // XML throws InvalidOperationException, both to the caller.
            using (StreamReader reader = new StreamReader(pConfigPath)) {

                // The deserializer runs the parameterless constructor first, so an element missing
                // from the file keeps its initializer value. Unknown elements are skipped. Element
                // names are the property names, so renaming a property sends a saved value back to
                // its default.
                return (MyAppSettings?)serializer.Deserialize(reader);
            }
        }

        // Method to SAVE settings to the file
        public void Save(string pConfigPath) {
            XmlSerializer serializer = new XmlSerializer(typeof(MyAppSettings));

            // Save the updated settings back to the config.xml file
            using (StreamWriter writer = new StreamWriter(pConfigPath)) {
                // Every public read/write property is written. Null strings get no element, so
                // they reload as null.
                serializer.Serialize(writer, this);
            }
        }
    }
}
