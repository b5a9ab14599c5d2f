using EvroRio;
using System;
using System.Collections;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;

namespace AWBCelestialSphere.BL;
/// <summary>
/// Methods to draw globe lines, visible and hidden
/// </summary>
internal class DrawEarthView
{

	/// <summary>
	/// One projection helper and one lazily loaded world outline set, both reused by every draw
	/// call on this instance.
	/// </summary>
	private OrthographicObliqueProjection op = new();
	GEO geoWorld = new();
	/// <summary>
	/// Draws the meridians. The outer loop steps the longitude every 15 degrees. The inner loop
	/// walks from pole to pole every 5 degrees, which gives 37 points per meridian.
	/// </summary>
	public void DrawLongitudeLines(int pGlobeCircleDiameter, int pGlobeTilt, double pGlobeLongitudeOrigin, int pImgWidth, int pImgHeight, bool pTransparent)
	{
		try
		{
			Point[] viewableCoOrdsArr;
			Point[] invisibleCoOrdsArr;
			PointF co;
			double zVal;
			const double v = 1;
			int viewableArrayPointer = 0;
			int invisibleArrayPointer = 0;

			// Since drawing a curve fails if the projected coords are outside the display area,
			// we need to calc a whole array of coords and then plot them series
			viewableCoOrdsArr = new Point[400];
			invisibleCoOrdsArr = new Point[400];

			for (int lat = -180; lat <= 180; lat += 15)
			{
				for (int lng = -90; lng <= 90; lng += 5)
				{
					(co, zVal) = op.CalcObliqueProjectionXY(v, lng, pGlobeTilt, pGlobeLongitudeOrigin, lat);
					// Maps the unit-sphere result onto the image: scale by the radius, then offset
					// to the image centre. For example, X 0.5 with diameter 400 and width 800
					// gives 0.5*200+400 = 500. Integer division means an odd diameter loses half a
					// pixel.
					co.X = co.X * (pGlobeCircleDiameter / 2) + (pImgWidth / 2);
					co.Y = co.Y * (pGlobeCircleDiameter / 2) + (pImgHeight / 2);
					// z >= 0 is the hemisphere facing the viewer. Hidden points are kept only when
					// the globe is drawn transparent.
					if (zVal >= 0)
					{
						viewableCoOrdsArr[viewableArrayPointer].X = (int)co.X;
						viewableCoOrdsArr[viewableArrayPointer++].Y = (int)co.Y;
					}
					if (zVal < 0 && pTransparent)
					{
						invisibleCoOrdsArr[invisibleArrayPointer].X = (int)co.X;
						invisibleCoOrdsArr[invisibleArrayPointer++].Y = (int)co.Y;
					}
					// Labels each meridian at the equator, but only once a few facing points
					// already exist. The label is offset up and left of the last stored point.
					if (lng == 0 && viewableArrayPointer > 3 && zVal > 0 && Prefs.ShowLongitudeLabels)
					{
						GlobeStaticGlobals.mGraphics.DrawString(lat.ToString("+#;-#;+0", CultureInfo.InvariantCulture), Prefs.LabelFont, Prefs.LabelBrush, viewableCoOrdsArr[viewableArrayPointer - 1].X - 8, viewableCoOrdsArr[viewableArrayPointer - 1].Y - 15);
					}
				}
				// DrawCurve takes a segment count, so n points give n-1 segments. Curves with too
				// few points are skipped.
				if (viewableArrayPointer > 3)
				{
					DrawGlobeUtils.AwbDrawCurve(viewableCoOrdsArr, Prefs.LongLatColourHemisphereFacing, viewableArrayPointer - 1, Prefs.LongLatHemisphereFacingLineWidth, 0, false);
				}
				if (invisibleArrayPointer > 3 && pTransparent)
				{
					DrawGlobeUtils.AwbDrawCurve(invisibleCoOrdsArr, Prefs.LongLatColourHemisphereHidden, invisibleArrayPointer - 1, Prefs.LongLatHemisphereHiddenLineWidth, 0, true);
				}
				// The counters are reset so each meridian starts with empty arrays. Old data
				// beyond the counters is ignored.
				viewableArrayPointer = 0;
				invisibleArrayPointer = 0;
			}
		}
		catch (Exception ex)
		{
			_ = AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// Draws the lat lines for the observer's position on the globe
	/// </summary>
	/// <param name="pGlobeCircleDiameter"></param>
	/// <param name="pGlobeTilt"></param>
	/// <param name="pGlobeLongitudeOrigin"></param>
	/// <param name="pImgWidth"></param>
	/// <param name="pImgHeight"></param>
	/// <param name="pTransparent"></param>
	public void DrawLatitudeLines(int pGlobeCircleDiameter, int pGlobeTilt, double pGlobeLongitudeOrigin, int pImgWidth, int pImgHeight, bool pTransparent)
	{
		try
		{
			Point[] viewableCoOrdsArray;
			Point[] viewableCoOrdsArray2;
			Point[] invisibleCoOrdsArray;
			PointF co;
			double zVal;
			const double v = 1;
			int viewableArrayPointer = 0;
			int viewable2ArrayPointer = 0;
			int invisibleArrayPointer = 0;
			// NO_VAL means no hidden point has been met yet on the current parallel.
			int discontinuities = GlobeStaticGlobals.NO_VAL;

			viewableCoOrdsArray = new Point[200];
			viewableCoOrdsArray2 = new Point[200];
			invisibleCoOrdsArray = new Point[200];

			for (int lat = -90; lat <= 90; lat += 10)
			{
				for (int lng = -180; lng <= 180; lng += 5)
				{
					(co, zVal) = op.CalcObliqueProjectionXY(v, lat, pGlobeTilt, pGlobeLongitudeOrigin, lng);
					co.X = co.X * (pGlobeCircleDiameter / 2) + (pImgWidth / 2);
					co.Y = co.Y * (pGlobeCircleDiameter / 2) + (pImgHeight / 2);
					if (zVal >= 0)
					{
						if (invisibleArrayPointer > 0 && pTransparent)
						{
							if (invisibleArrayPointer > 1)
							{
								DrawGlobeUtils.AwbDrawCurve(invisibleCoOrdsArray, Prefs.LongLatColourHemisphereHidden, invisibleArrayPointer - 1, Prefs.LongLatHemisphereHiddenLineWidth, 0f, true);
							}
							invisibleArrayPointer = 0;
						}
						// Facing points after the first hidden point go to the second array. A
						// parallel that passes behind the globe and comes back out is then drawn
						// as two curves, with no chord across the hidden side.
						if (discontinuities == GlobeStaticGlobals.NO_VAL) // first half of a great circle
						{
							viewableCoOrdsArray[viewableArrayPointer].X = (int)co.X;
							viewableCoOrdsArray[viewableArrayPointer++].Y = (int)co.Y;
						}
						else // second part of the great circle
						{
							viewableCoOrdsArray2[viewable2ArrayPointer].X = (int)co.X;
							viewableCoOrdsArray2[viewable2ArrayPointer++].Y = (int)co.Y;
						}
					}
					if (zVal < 0 && discontinuities == GlobeStaticGlobals.NO_VAL)
					{
						// Records where the first hidden point occurred. Only the fact that it was
						// set is used afterwards.
						discontinuities = viewableArrayPointer;
					}
					if (zVal < 0 && pTransparent)
					{
						invisibleCoOrdsArray[invisibleArrayPointer].X = (int)co.X;
						invisibleCoOrdsArray[invisibleArrayPointer].Y = (int)co.Y;
						invisibleArrayPointer++;
					}
				}
				// Non-short-circuit OR, so both counts are tested. Either part alone is enough to
				// draw.
				if ((viewableArrayPointer > 2) | (viewable2ArrayPointer > 1))
				{
					if (discontinuities != GlobeStaticGlobals.NO_VAL)
					{
						if (viewableArrayPointer > 1)
						{
							DrawGlobeUtils.AwbDrawCurve(viewableCoOrdsArray, Prefs.LongLatColourHemisphereFacing, viewableArrayPointer - 1, Prefs.LongLatHemisphereFacingLineWidth, 0f, false);
						}
						if (viewable2ArrayPointer > 1)
						{
							DrawGlobeUtils.AwbDrawCurve(viewableCoOrdsArray2, Prefs.LongLatColourHemisphereFacing, viewable2ArrayPointer - 1, Prefs.LongLatHemisphereFacingLineWidth, 0f, false);
						}
					}
					else
					{
						DrawGlobeUtils.AwbDrawCurve(viewableCoOrdsArray, Prefs.LongLatColourHemisphereFacing, viewableArrayPointer - 1, Prefs.LongLatHemisphereFacingLineWidth, 0f, false);
					}
				}

				// Label the latitudes along the origin meridian
				if (Prefs.ShowLatitudeLabels)
				{
					// Labels are placed along the meridian at the globe's longitude origin. The
					// value is negated because the projection takes north as negative; for
					// example, a label at projection latitude -50 reads +50.
					for (int labelLat = -90; labelLat <= 90; labelLat += 10)
					{
						(co, zVal) = op.CalcObliqueProjectionXY(v, labelLat, pGlobeTilt, pGlobeLongitudeOrigin, pGlobeLongitudeOrigin);
						co.X = co.X * (pGlobeCircleDiameter / 2) + (pImgWidth / 2);
						co.Y = co.Y * (pGlobeCircleDiameter / 2) + (pImgHeight / 2);
						if (zVal > 0)
						{
							GlobeStaticGlobals.mGraphics.DrawString((-labelLat).ToString("+#;-#;+0", CultureInfo.InvariantCulture), Prefs.LabelFont, Prefs.LabelBrush, co.X, co.Y);
						}
					}
				}
				// The last hidden run is drawn as one dashed curve.
				if (invisibleArrayPointer > 2 && pTransparent)
				{
					DrawGlobeUtils.AwbDrawCurve(invisibleCoOrdsArray, Prefs.LongLatColourHemisphereHidden, invisibleArrayPointer - 1, Prefs.LongLatHemisphereHiddenLineWidth, 0f, true);
				}
				viewableArrayPointer = 0;
				viewable2ArrayPointer = 0;
				invisibleArrayPointer = 0;
				discontinuities = GlobeStaticGlobals.NO_VAL;
			}
		}
		catch (Exception ex)
		{
			_ = AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// Generates the minimal country polygon set from the GEO file and then draws it.
	/// The GEO file data has already been reduced to a manageable number of line segments
	/// so this routine only calculates the X,Y point for each point in the polygon maps onto the screen
	/// Note that the basic GEO file has the Southern latitudes negative and the Northern LATs positive,
	/// in the oposite order to normal aircraft/ASCOM altitude values.
	/// </summary>
	/// <param name="pGlobeCircleDiameter"></param>
	/// <param name="pGlobeTilt"></param>
	/// <param name="pGlobeLongitudeOrigin"></param>
	/// <param name="pImgWidth"></param>
	/// <param name="pImgHeight"></param>
	/// <param name="pTransparent"></param>
	/// <param name="pShowCountries"></param>
	/// <param name="pShowBorders"></param>
	public void DrawWorld(int pGlobeCircleDiameter,
												int pGlobeTilt,
												double pGlobeLongitudeOrigin,
												int pImgWidth,
												int pImgHeight,
												bool pTransparent,
												bool pShowCountries,
												bool pShowBorders)
	{
		try
		{
			// The wait cursor covers the first call, which may read the outline file. Later calls
			// reuse the loaded data.
			Cursor.Current = Cursors.WaitCursor;
			if (!geoWorld.WorldGEOFileLoaded)
			{
				// A relative path, so it resolves against the current working directory.
				geoWorld.ReadWorldGEOfile(@"GEO/world_geo.txt");
			}
			DrawCountry(pGeoCountry: geoWorld,
									 pGlobeCircleDiameter: pGlobeCircleDiameter,
									 pGlobeTilt: pGlobeTilt,
									 pGlobeLongitudeOrigin: pGlobeLongitudeOrigin,
									 pImgWidth: pImgWidth,
									 pImgHeight: pImgHeight,
									 pTransparent: pTransparent,
									 pShowCountries: pShowCountries,
									 pShowBorders: pShowBorders);
			Cursor.Current = Cursors.Default;
		}
		catch (Exception ex)
		{
			_ = AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// Generates and draw a set of visible and hidden lines defining any country in the GEO file supplied.
	/// Works for either the World GEO file or the finer detail UK GEO file, either of which are loaded into the
	/// pGeoCountry object as a collection of polygons.
	/// </summary>
	/// <param name="pGeoCountry"></param>
	/// <param name="pGlobeCircleDiameter"></param>
	/// <param name="pGlobeTilt"></param>
	/// <param name="pGlobeLongitudeOrigin"></param>
	/// <param name="pImgWidth"></param>
	/// <param name="pImgHeight"></param>
	/// <param name="pTransparent"></param>
	/// <param name="pShowCountries"></param>
	/// <param name="pShowBorders"></param>
	private void DrawCountry(GEO pGeoCountry,
													 int pGlobeCircleDiameter,
													 int pGlobeTilt,
													 double pGlobeLongitudeOrigin,
													 int pImgWidth,
													 int pImgHeight,
													 bool pTransparent,
													 bool pShowCountries,
													 bool pShowBorders)
	{
		PointF co;
		const double v = 1;
		PointF pF;
		float latMult;
		double zVal;
		var count = 0;

		// Iterate over each polygon
		foreach (ArrayList polygon in pGeoCountry.CountryPolygonArray)
		{
			// One slot per vertex, so the array is always filled exactly.
			var pPoints = new Point[polygon.Count];
			var pArrayPointer = 0;
			// Becomes false once any vertex is strictly on the facing side (z > 0). A vertex
			// exactly on the limb counts as hidden.
			var allInvisible = true; // assume polygon is invisible

			ArrayList t = polygon;

			// get next polygon
			foreach (object tItem in t)
			{
				pF = (PointF)tItem;
				// Flips the sign of the file latitude in both branches, to match the projection's
				// north-negative convention. For example, 51.5 becomes -51.5, and -33.9 becomes
				// 33.9.
				latMult = pF.Y > 0 ? -pF.Y : Math.Abs(pF.Y);
				(co, zVal) = op.CalcObliqueProjectionXY(v, latMult, pGlobeTilt, pGlobeLongitudeOrigin, pF.X);

				if (zVal > 0) // check whether any segment of the curve is visible
				{
					allInvisible = false; // All Points need to be Invisible since the polygon is not visible at all if only one point is visible
				}
				co.X = co.X * (pGlobeCircleDiameter / 2) + (pImgWidth / 2);
				co.Y = co.Y * (pGlobeCircleDiameter / 2) + (pImgHeight / 2);
				pPoints[pArrayPointer].X = (int)co.X;
				pPoints[pArrayPointer++].Y = (int)co.Y;
			}
			// A polygon with any facing vertex is drawn. A wholly hidden one is drawn only in
			// transparent mode, using the hidden fill.
			if (!allInvisible || allInvisible && pTransparent)
			{
				if (pShowCountries)
				{
					if (allInvisible)
					{
						GlobeStaticGlobals.mGraphics.FillPolygon(Prefs.CountryNonVisibleFillBrush, pPoints);
					}
					else
					{
						GlobeStaticGlobals.mGraphics.FillPolygon(Prefs.CountryVisibleFillBrush, pPoints);
					}
				}
				if (pShowBorders)
				{
					GlobeStaticGlobals.mGraphics.DrawPolygon(Prefs.CountryBorderColourPen, pPoints);
				}
				count++;
			}
		}
		Cursor.Current = Cursors.Default;
	}
	private void DrawGB()
	{
	}
}
