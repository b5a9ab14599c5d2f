/*
 * Projects latitude/longitude points onto a tilted orthographic view of a sphere, and loads
 * country outlines from text files as polygons of points. OrthographicObliqueProjection keeps no
 * state: each call takes the radius, the view's centre latitude (the tilt) and its centre
 * longitude, and returns an offset from the disc centre plus a depth. GEO leaves its results in
 * public fields for callers to read after a load. CountryPolygonArray holds one ArrayList of
 * PointF per polygon, with X from the first number of each pair and Y from the second.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using EvroRio;
using AWBPlanetsLib;
using AWBPlanetsVSOP87Lib;
using AWBSunLib;

namespace AWBCelestialSphere
{
	public class OrthographicObliqueProjection
	{
		/// <summary>
		/// Rotates the sphere so the view centre (latitude = tilt, longitude = origin) lands at
		/// (0,0), then scales by the radius. Depth is the unscaled cosine of the angle from the
		/// view centre: 1 at the centre, 0 on the rim, -1 on the far side. Example, tilt 0:
		/// latitude 0 at 90° east of origin gives X = radius, Y = 0 and depth 0, a rim point.
		/// </summary>
		public (PointF pPointResult, double pDepth) CalcObliqueProjectionXY(double pCircleRadius, double pLatitudeInDegrees, double pLatitudeTiltInDegrees, double pLongitudeOriginInDegrees, double pLongitudeInDegrees)
		{
			try
			{
				PointF tPointResult = new PointF(0f, 0f);
				tPointResult.X = (float)(pCircleRadius * Math.Cos(DegToRads(pLatitudeInDegrees)) * Math.Sin(DegToRads(pLongitudeInDegrees - pLongitudeOriginInDegrees)));
				tPointResult.Y = (float)(pCircleRadius * (Math.Cos(DegToRads(pLatitudeTiltInDegrees)) * Math.Sin(DegToRads(pLatitudeInDegrees)) - Math.Sin(DegToRads(pLatitudeTiltInDegrees)) * Math.Cos(DegToRads(pLatitudeInDegrees)) * Math.Cos(DegToRads(pLongitudeInDegrees - pLongitudeOriginInDegrees))));

				double tDepth = Math.Sin(DegToRads(pLatitudeTiltInDegrees)) * Math.Sin(DegToRads(pLatitudeInDegrees)) + Math.Cos(DegToRads(pLatitudeTiltInDegrees)) * Math.Cos(DegToRads(pLatitudeInDegrees)) * Math.Cos(DegToRads(pLongitudeInDegrees - pLongitudeOriginInDegrees));
				return (tPointResult, tDepth);
				
			}
			catch (Exception ex)
			{
				AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
				return (new PointF(0f, 0f), 0d);
			}
		}

		private double DegToRads(double pDegs)
		{
			try
			{
				return pDegs * (Math.PI / 180);
			}
			catch (Exception ex)
			{
				AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
				return 0.0;
			}
		}
	}

	class GEO
	{
		public ArrayList CountryPolygonArray = new ArrayList();
		public ArrayList PolygonPointsArray = new ArrayList();
		/// <summary>
		/// Each loader clears the shared arrays, but each flag only stops its own loader from
		/// running again. A failed load leaves its flag false, so the next call clears the arrays
		/// and reads the file again.
		/// </summary>
		public bool CountryGEOFileLoaded;
		public bool WorldGEOFileLoaded;
		
		/// <summary>
		/// With all whitespace removed, each line holds a code before the first colon and the
		/// coordinates between the first and second colon. After the second colon comes a keyword,
		/// ending at any ';', that is Polygon or MultiPolygon.
		/// </summary>
		public void ReadWorldGEOfile(string pFile)
		{
			int lLineNo = 1;
			try
			{
				if (WorldGEOFileLoaded)
					return;
				CountryPolygonArray.Clear();
				PolygonPointsArray.Clear();
				var gTextLines = File.ReadAllLines(pFile);

				foreach (string gTextLine in gTextLines)
				{
					string lTextLine = Regex.Replace(gTextLine, @"\s+", "");
					int lLen = lTextLine.Length;
					int lPosFirstColon = lTextLine.IndexOf(':', System.StringComparison.InvariantCulture);
					string lCountryCode = lTextLine.Substring(0, lPosFirstColon);
					int lPosSecondColon = lTextLine.IndexOf(':', lPosFirstColon + 1);
					string lCountryPolygon = lTextLine.Substring(lPosSecondColon + 1);

					var lMultiPolygon = false;
					if (!(lCountryPolygon.Split(';')[0] == "Polygon"))
					{
						if (lCountryPolygon.Split(';')[0] == "MultiPolygon")
						{
							lMultiPolygon = true;
						}
						else
						{
							// An unknown keyword is only reported, and the line is then read as a
							// Polygon.
							AwbMsg.MsgOK("Missing 'Polygon' or 'MultiPolygon' key word in line " + lLineNo.ToString(CultureInfo.InvariantCulture), "");
						}
					}

					string lCountryArray0 = lTextLine.Substring(lPosFirstColon + 1, lPosSecondColon - lPosFirstColon - 1);
					string[] lCountryArray1;
					if (lMultiPolygon)
					{
						// Each piece after a "[[[" is one polygon whose numbers, with brackets
						// removed, pair up as X,Y. Example: "[[[[1,2],[3,4]]],[[[5,6]]]]" gives
						// pieces "[1,2],[3,4]]]," and "5,6]]]]", so polygons (1,2),(3,4) and
						// (5,6).
						lCountryArray1 = lCountryArray0.Split(new[] { "[[[" }, StringSplitOptions.None);
					}
					else
					{
						// Only the piece between the first and second "[[" is read, so a Polygon
						// line yields one point list.
						lCountryArray1 = lCountryArray0.Split(new[] { "[[" }, StringSplitOptions.None);
					}

					if (lMultiPolygon)
					{
						for (var ip = 1; ip < lCountryArray1.Length; ip++)
						{
							PolygonPointsArray = new ArrayList();
							var lPolygonPointsArray0 = lCountryArray1[ip].Trim().Replace("[", "", System.StringComparison.InvariantCulture).Replace("]", "", System.StringComparison.InvariantCulture).Split(',');
							// Stepping to Length - 2 drops an unpaired last value, such as the
							// empty string after a trailing comma; pairs with an empty side are
							// skipped.
							for (var k = 0; k <= lPolygonPointsArray0.Length - 2; k += 2)
							{
								if (lPolygonPointsArray0[k].Length > 0 & lPolygonPointsArray0[k + 1].Length > 0)
								{
									PointF point = new PointF(0f, 0f){
										X = Single.Parse(lPolygonPointsArray0[k], CultureInfo.InvariantCulture), 
										Y = Single.Parse(lPolygonPointsArray0[k + 1], CultureInfo.InvariantCulture)
									};

									PolygonPointsArray.Add(point);
								}
							}

							CountryPolygonArray.Add(PolygonPointsArray);
						}
					}
					else
					{
						PolygonPointsArray = new ArrayList();
						var lPolygonPointsArray0 = lCountryArray1[1].Trim().Replace("[", "", System.StringComparison.InvariantCulture).Replace("]", "", System.StringComparison.InvariantCulture).Split(',');
						for (var k = 0; k <= lPolygonPointsArray0.Length - 2; k += 2)
						{
							if (lPolygonPointsArray0[k].Length > 0 & lPolygonPointsArray0[k + 1].Length > 0)
							{
								PointF point = new PointF(0f, 0f){
									X = Single.Parse(lPolygonPointsArray0[k], CultureInfo.InvariantCulture), 
									Y = Single.Parse(lPolygonPointsArray0[k + 1], CultureInfo.InvariantCulture)
								};
								
								PolygonPointsArray.Add(point);
							}
						}

						CountryPolygonArray.Add(PolygonPointsArray);
					}

					// Counted only after a line is fully read, so the number in the failure
					// message is the line that threw.
					lLineNo += 1;
				}

				WorldGEOFileLoaded = true;
			}
			catch (Exception ex)
			{

				AwbMsg.MsgFatal(ex.Message + ". Line = " + lLineNo.ToString(CultureInfo.InvariantCulture), MethodBase.GetCurrentMethod().Name);
			}
		}

		/// <summary>
		/// Reads one "[longitude,latitude]" point per non-blank line; a blank line closes the
		/// current polygon, and end of file closes the last one. The ref bounds are reset and
		/// widened to the extremes read; if the file was already loaded they keep the caller's
		/// values.
		/// </summary>
		public void ReadSingleCountryGEOfile(string pFile, ref float pMaxLat, ref float pMinLat, ref float pMaxLong, ref float pMinLong)
		{

			try
			{
				if (CountryGEOFileLoaded)
					return;

				CountryPolygonArray.Clear();
				PolygonPointsArray.Clear();
				// Starting outside any valid coordinate lets the first point set all four bounds.
				pMinLat = 9999f;
				pMaxLat = -99999f;
				pMinLong = 9999f;
				pMaxLong = -99999f;

				var gTextLines = File.ReadAllLines(pFile);
				foreach (var line in gTextLines)
				{
					if (!string.IsNullOrWhiteSpace(line.Trim()))
					{
						var fields = line.Trim().Replace("[", "", System.StringComparison.InvariantCulture).Replace("]", "", System.StringComparison.InvariantCulture).Split(',');
						var pLong = Single.Parse(fields[0], CultureInfo.InvariantCulture);
						var pLat = Single.Parse(fields[1], CultureInfo.InvariantCulture);
						if (pLat < pMinLat)
						{
							pMinLat = pLat;
						}

						if (pLat > pMaxLat)
						{
							pMaxLat = pLat;
						}

						if (pLong < pMinLong)
						{
							pMinLong = pLong;
						}

						if (pLong > pMaxLong)
						{
							pMaxLong = pLong;
						}

						PointF p = new PointF(0f, 0f){ X = pLong, Y = pLat};
						PolygonPointsArray.Add( p);
					}
					else if (PolygonPointsArray.Count > 0)
					{
						CountryPolygonArray.Add( PolygonPointsArray);
						PolygonPointsArray = new ArrayList();
					}
				}

				if (PolygonPointsArray.Count > 0)
				{
					CountryPolygonArray.Add( PolygonPointsArray);
					PolygonPointsArray = new ArrayList();
				}

				CountryGEOFileLoaded = true;
			}
			catch (Exception ex)
			{
				AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}
	}
}
