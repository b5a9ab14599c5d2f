using System;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using EvroRio;
namespace AWBCelestialSphere.BL;

public class DrawObserverView
{
	private readonly Bitmap scopeImg = new(astro.Resources.GlobeScope);
	private readonly OrthographicObliqueProjection op = new();

	// Draw ground-hugging horizon plane
	/// <summary>
	/// Draws the visible part of the flat Plane at the observer's local horizon
	/// </summary>
	/// <param name="pASCOMaz"></param>
	/// <param name="pGlobeCircleDiameter"></param>
	/// <param name="pGlobeTilt"></param>
	/// <param name="pGlobeLongitudeOrigin"></param>
	/// <param name="pImgWidth"></param>
	/// <param name="pImgHeight"></param>
	public void DrawHorizonLine(double pASCOMaz, int pGlobeCircleDiameter, int pGlobeTilt, double pGlobeLongitudeOrigin, int pImgWidth, int pImgHeight)
	{
		try
		{
			const double v = 1;

			// Since drawing a curve fails if the projected coords are outside the display area,
			// we need to calc a whole array of coords and then plot them series

			const int maxCount = 73; // one point per 5 degrees around the full circle
			var viewableCoOrdsArr = new Point[maxCount];
			var viewableArrayPointer = 0;

			for (var lng = -180; lng <= 180; lng += 5) // draw 5 degree segments around the ground plane
			{
				(PointF co, double _) = op.CalcObliqueProjectionXY(v, 0, pGlobeTilt, pGlobeLongitudeOrigin, lng);

				// for the horizon do not omit any points as we need the full circle
				co.X = co.X * (pGlobeCircleDiameter / 2) + (pImgWidth / 2);
				co.Y = co.Y * (pGlobeCircleDiameter / 2) + (pImgHeight / 2);
				viewableCoOrdsArr[viewableArrayPointer].X = (int)co.X;
				viewableCoOrdsArr[viewableArrayPointer++].Y = (int)co.Y;
			}

			if (astro.globalSettings.GlobeObserverPlaneDoNotFill)
			{
				// A closed curve joins the last point back to the first. Here those two points
				// coincide at ±180.
				GlobeStaticGlobals.mGraphics.DrawClosedCurve(Prefs.ObserverPlaneLinePen, viewableCoOrdsArr);
			}
			else
			{
				GlobeStaticGlobals.mGraphics.FillClosedCurve(Prefs.ObserverPlaneFillBrush, viewableCoOrdsArr);
			}
		}
		catch (Exception ex)
		{
			_ = AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// Draws the cardinal points on the observer's horizon plane and the observer marker
	/// </summary>
	/// <param name="pASCOMalt"></param>
	/// <param name="pASCOMaz"></param>
	/// <param name="pGlobeCircleDiameter"></param>
	/// <param name="pGlobeTilt"></param>
	/// <param name="pGlobeLongitudeOrigin"></param>
	/// <param name="pImgWidth"></param>
	/// <param name="pImgHeight"></param>
	public void DrawObserverPlane(double pASCOMalt, double pASCOMaz, int pGlobeCircleDiameter, int pGlobeTilt, double pGlobeLongitudeOrigin, int pImgWidth, int pImgHeight)
	{
		try
		{
			// Draw visible cardinal points on grid
			const double v = 1;
			// A tick every 15 degrees around the horizon. The projection longitude relates to
			// azimuth as 90 - az, so longitude 0 is east (az 90) and 90 is north (az 0).
			for (var lng = 0; lng < 360; lng += 15)
			{
				(PointF co, double zVal) = op.CalcObliqueProjectionXY(v, 0, pGlobeTilt, pGlobeLongitudeOrigin, lng);

				// project the point onto the image and draw a tick
				co.X = co.X * (pGlobeCircleDiameter / 2) + (pImgWidth / 2);
				co.Y = co.Y * (pGlobeCircleDiameter / 2) + (pImgHeight / 2);
				// The tick is a 5 pixel vertical stroke drawn below the projected point. It is
				// drawn whether or not the point faces the viewer.
				GlobeStaticGlobals.mGraphics.DrawLine(Prefs.ObserverPlaneLinePen, co.X, co.Y, co.X, co.Y + 5);

				// Label the cardinal points

				switch (lng)
				{
					// Label offsets are hand-tuned pixel shifts that keep each text clear of its
					// tick.
					case 0:
						GlobeStaticGlobals.mGraphics.DrawString("E (90" + GlobeStaticGlobals.DegreeChar + " az)", Prefs.LabelFont, Prefs.LabelBrush, co.X - 30, co.Y + 10);
						break;

					case 90:
						GlobeStaticGlobals.mGraphics.DrawString("N (0" + GlobeStaticGlobals.DegreeChar + " az)", Prefs.LabelFont, Prefs.LabelBrush, co.X + 10, co.Y - 8);
						break;

					case 180:
						GlobeStaticGlobals.mGraphics.DrawString("W (270" + GlobeStaticGlobals.DegreeChar + " az)", Prefs.LabelFont, Prefs.LabelBrush, co.X - 30, co.Y - 20);
						break;

					case 270:
						GlobeStaticGlobals.mGraphics.DrawString("S (180" + GlobeStaticGlobals.DegreeChar + " az)", Prefs.LabelFont, Prefs.LabelBrush, co.X - 65, co.Y - 8);
						break;
				}
			}
			// now draw the observer marker
			DrawObserverCross(pImgWidth, pImgHeight);
		}
		catch (Exception ex)
		{
			_ = AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// Draw the observer label and telescope image at the centre of the globe
	/// </summary>
	/// <param name="pImgWidth"></param>
	/// <param name="pImgHeight"></param>
	private void DrawObserverCross(int pImgWidth, int pImgHeight)
	{
		try
		{
			const int pixelsToAlignImageCentre = 5;
			var centrex = pImgWidth / 2;
			var centrey = pImgHeight / 2;

			using (var pen = new Pen(astro.globalSettings.GlobeObserverAltAzLineColour, astro.globalSettings.GlobeObserverAltAzLineWidth))
			{
				// The text sits below the scope image: half the image height plus a 5 pixel gap
				// under the centre.
				GlobeStaticGlobals.mGraphics.DrawString("Observer", Prefs.LabelFont, Prefs.LabelBrush, centrex - 30, centrey + (scopeImg.Height / 2) + pixelsToAlignImageCentre);
			}

			// The image is centred on the image centre, which is where the observer sits.
			GlobeStaticGlobals.mGraphics.DrawImage(scopeImg, centrex - (scopeImg.Width / 2), centrey - (scopeImg.Height / 2));
		}
		catch (Exception ex)
		{
			_ = AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
		}
	}

	/// <summary>
	/// Draw the telescope's Alt/Az lines and values on the globe
	/// </summary>
	/// <param name="pASCOMalt"></param>
	/// <param name="pASCOMaz"></param>
	/// <param name="pGlobeCircleDiameter"></param>
	/// <param name="pGlobeTilt"></param>
	/// <param name="pGlobeLongitudeOrigin"></param>
	/// <param name="pImgWidth"></param>
	/// <param name="pImgHeight"></param>
	public void DrawScopeDirection(double pASCOMalt, double pASCOMaz, int pGlobeCircleDiameter, int pGlobeTilt, double pGlobeLongitudeOrigin, int pImgWidth, int pImgHeight)
	{
		try
		{
			const double v = 1;
			var centrex = pImgWidth / 2;
			var centrey = pImgHeight / 2;

			// Draw ALT-Azimuth reference line

			(PointF co, double zVal) = op.CalcObliqueProjectionXY(v,
				0,
				pGlobeTilt,
				pGlobeLongitudeOrigin,
				90 - pASCOMaz);

			// draw a line from observer to point on globe's circumference
			co.X = co.X * (pGlobeCircleDiameter / 2) +
						 (pImgWidth / 2);
			co.Y = co.Y * (pGlobeCircleDiameter / 2) +
						 (pImgHeight / 2);
			GlobeStaticGlobals.mGraphics.DrawLine(Prefs.ObserverPlaneAltAzPen, centrex, centrey, co.X, co.Y);

			// Label the AZ point on the globe
			GlobeStaticGlobals.mGraphics.DrawString("Az = " +
				Math.Round(pASCOMaz, 1).ToString(CultureInfo.InvariantCulture) +
				GlobeStaticGlobals.DegreeChar,
				Prefs.LabelFont,
				Prefs.LabelBrush,
				co.X,
				co.Y);

			// Draw ALT reference line
			(PointF co2, double zVal2) = op.CalcObliqueProjectionXY(v,
				-pASCOMalt,
				pGlobeTilt,
				pGlobeLongitudeOrigin,
				90 - pASCOMaz);

			co2.X = co2.X * (pGlobeCircleDiameter / 2) + (pImgWidth / 2);
			co2.Y = co2.Y * (pGlobeCircleDiameter / 2) + (pImgHeight / 2);
			GlobeStaticGlobals.mGraphics.DrawLine(Prefs.ObserverPlaneAltAzPen, centrex, centrey, co2.X, co2.Y);

			// Label the ALT point on the globe
			GlobeStaticGlobals.mGraphics.DrawString("Alt = " +
				Math.Round(pASCOMalt, 1).ToString(CultureInfo.InvariantCulture) +
				GlobeStaticGlobals.DegreeChar,
				Prefs.LabelFont,
				Prefs.LabelBrush,
				co2.X,
				co2.Y);

			// Since drawing a curve fails if the projected coords are outside the display area,
			// we need to calc a whole array of coords and then plot them series
			var viewableCoOrdsArr = new Point[100];
			var viewableArrayPointer = 0;

			// One point per whole degree from the horizon up to the truncated altitude. Alt 45.7
			// gives 46 points. A negative altitude gives no points, so no curve is drawn. The
			// array holds altitudes up to 99.
			for (var alt = 0; alt <= (int)pASCOMalt; alt++) // one point per degree of altitude
			{
				(PointF co3, double _) = op.CalcObliqueProjectionXY(v,
					-alt,
					pGlobeTilt,
					pGlobeLongitudeOrigin,
					90 - pASCOMaz);

				// for the alt-az line do not omit any points as we need the full line
				co3.X = co3.X * (pGlobeCircleDiameter / 2) + (pImgWidth / 2);
				co3.Y = co3.Y * (pGlobeCircleDiameter / 2) + (pImgHeight / 2);
				viewableCoOrdsArr[viewableArrayPointer].X = (int)co3.X;
				viewableCoOrdsArr[viewableArrayPointer++].Y =
					(int)co3.Y;
			}

			// now draw the curve via the points
			if (viewableArrayPointer > 1) // must be at least two points to draw
			{
				DrawGlobeUtils.AwbDrawCurve(viewableCoOrdsArr,
							 astro.globalSettings.GlobeObserverAltAzLineColour,
							viewableArrayPointer - 1,
						astro.globalSettings.GlobeObserverAltAzLineWidth,
							0.0f,
							false);
			}
		}
		catch (Exception ex)
		{
			_ = AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
		}
	}
}
