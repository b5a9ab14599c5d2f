using System;
using EvroRio;

namespace astro
{
	// Form global variables and constants
	public sealed class globalConsts
	{
		
		/// <summary>
		/// Degree sign appended to formatted latitude and longitude text.
		/// </summary>
		public static readonly string gDeg = "°";
		/// <summary>
		/// Degrees to radians and back.
		/// </summary>
		public const double DEGTORAD = Math.PI / 180.0;
		public const double RADTODEG = 180.0 / Math.PI;
		/// <summary>
		/// Year range bounds held as whole years.
		/// </summary>
		public const int MINDATE = 1900;
		public const int MAXDATE = 2100;
		/// <summary>
		/// Dash then gap lengths for dotted pens.
		/// </summary>
		public static readonly float[] gDashPattern1 =  { 1, 5 };
		public static readonly float[] gDashPattern2 = { 1, 8 };
		/// <summary>
		/// These switches are constants, so the guarded features can only be turned on by
		/// rebuilding.
		/// </summary>
		public const bool gDisableASCOMSlew = true;
		public const bool gDisableAtikUsage = true;
		public const bool gDisableDevFeatures = true;
		
		// Logical tab index on form
		public const int gGVCSFilterTabIndex = 2;
		public const int gNGCFilterTabIndex = 6;
		public const int gNGCBestFilterTabIndex = 7;
		public const int gUCAC4FilterTabIndex = 8;
		public const int gUSBASCOMTabIndex = 10;
		public const int gFITSViewPlateSolveTabIndex = 11;
		public const int gAllSkyCameraImageReviewTabIndex = 12;
		public const int gUSBRelayControlTabIndex = 13;
		public const int gCollimationAidTabIndex = 14;
		/// <summary>
		/// ASCOM tab indexes restart at 0 because they belong to a separate tab set from the
		/// numbers above.
		/// </summary>
		public const int gASCOMMountTabIndex = 0;
		public const int gASCOMFilterWheelTabIndex = 1;
		public const int gASCOMFocuserTabIndex = 2;
		public const int gASCOMCameraTabIndex = 3;
		public const int gChartObjectSize = 16;
		public const int gZoomMax = 30;
		/// <summary>
		/// Negative marker passed in place of a real value to show a call came from a resize.
		/// </summary>
		public static readonly int gCalledFromResize = -9999;

		// Common error messages
		public const string gASCOMInstallError = "An error has been encountered attempting to access ASCOM components. Have you installed the ASCOM platform?";

		// Sortable datagrids global constants
		public const int SortIconWidth = 8; // The width of the icon, in pixels.
		public const int SortIconHeight = 12; // The hieght of the icon, in pixels.
		/// <summary>
		/// Settings file sits under the user's roaming application data folder.
		/// </summary>
		public static readonly string MySettingsFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\AstroWorkBench\MySettings.config";
	}
}
