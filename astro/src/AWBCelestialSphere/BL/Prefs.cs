/*
 * Holds the pens, brushes, colours, font and label switches that the globe drawing code shares,
 * all as public static fields filled from astro.globalSettings. Static initializers run once, when
 * the type is first used, so a setting changed later reaches these fields only if a field is
 * reassigned. DrawEarthView and DrawObserverView read them on each draw call.
 */
using System.Drawing;
using astro;
using EvroRio;

namespace AWBCelestialSphere.BL;
public sealed class Prefs
{
	public Prefs()
	{
	}

	/// <summary>
	/// The drawing calls use these Pen and SolidBrush instances directly, so one object is shared
	/// by every caller.
	/// </summary>
	public static Pen CountryBorderColourPen = new(astro.globalSettings.GlobeCountryBorderColour, 1);

	public static Pen ObserverPlaneLinePen = new(astro.globalSettings.GlobeObserverPlaneLineColour,
																																					 astro.globalSettings.GlobeObserverPlaneLineWidth);

	public static Pen ObserverPlaneAltAzPen = new(astro.globalSettings.GlobeObserverAltAzLineColour,
																																					astro.globalSettings.GlobeObserverAltAzLineWidth);

	public static Pen HorizonEllipsePen = new(Color.Green, 2.0F);

	/// <summary>
	/// Colours and widths are kept apart, not as a Pen, because AwbDrawCurve builds its own pen
	/// from them and adds a dash pattern for the hidden side.
	/// </summary>
	public static Color LongLatColourHemisphereFacing =
		astro.globalSettings.GlobeLongLatFacingLineColour;

	public static int LongLatHemisphereFacingLineWidth = astro.globalSettings.GlobeLongLatFacingLineWidth;

	public static Color LongLatColourHemisphereHidden = astro.globalSettings.GlobeLongLatHiddenLineColour;

	public static int LongLatHemisphereHiddenLineWidth = astro.globalSettings.GlobeLongLatHiddenLineWidth;
	public static Pen EarthCirclePen = new(astro.globalSettings.GlobeEarthCircleColour,
																																	astro.globalSettings.GlobeEarthCircleLineWidth);
	public static int CountryPenLineWidth = 1;

	public static SolidBrush CountryVisibleFillBrush = new(astro.globalSettings.GlobeCountryFacingColour);

	public static SolidBrush CountryNonVisibleFillBrush = new(astro.globalSettings.GlobeCountryHiddenColour);

	public static SolidBrush ObserverPlaneFillBrush = new(astro.globalSettings.GlobeObserverPlaneFillColour);

	public static SolidBrush LabelBrush = new(astro.globalSettings.GlobeLabelTextColour);

	public static System.Drawing.Font LabelFont = astro.globalSettings.GlobeLabelFont;

	public static bool ShowLatitudeLabels = astro.globalSettings.GlobeShowLatitudeLabels;
	public static bool ShowLongitudeLabels = astro.globalSettings.GlobeShowLongitudeLabels;
	public static bool ShowEarthAxisTilt = astro.globalSettings.GlobeShowEarthAxisTilt;
}
