using System.Drawing;
using System.Drawing.Drawing2D;

namespace AWBCelestialSphere.BL;

/// <summary>
/// Static utility functions to implement Basic Line objects
/// to be called by specific drawing methods
/// </summary>
static internal class DrawGlobeUtils
{
	/// <summary>
	/// Draws the points requested via the global mGraphics graphics object, which must be initialised elsewhere)
	/// </summary>
	/// <param name="lpoints"></param>
	/// <param name="colour"></param>
	/// <param name="pPointsCt"></param>
	public static void AwbDrawCurve(Point[] lpoints, Color colour, int pPointsCt, int pLineWidth = 1, float pTension = 0.5f, bool pDashed = false)
	{
		// A new pen is made per call and disposed below, so the shared colour settings are never
		// altered.
		var pen = new Pen(colour, pLineWidth);
		// Dash lengths are multiples of the line width: 2 on, 4 off.
		var pattern = new float[] { 2.0F, 4.0F };
		if (pDashed)
		{
			pen.DashPattern = pattern;
		}
		// draw curves without end anchors
		pen.StartCap = LineCap.NoAnchor;
		pen.EndCap = LineCap.NoAnchor;

		// Draw the curve on the Graphics object. Only the points in use are handed on: Mono's
		// DrawCurve draws the whole array whatever the segment count.
		var points = new Point[pPointsCt + 1];
		System.Array.Copy(lpoints, points, pPointsCt + 1);
		GlobeStaticGlobals.mGraphics.DrawCurve(pen, points, 0, pPointsCt, pTension);
		pen.Dispose();
	}
}
