/*
 * Process-wide static drawing state (a Graphics and a Bitmap), plus the axial tilt, a no-value
 * sentinel and the degree sign.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using EvroRio;

namespace AWBCelestialSphere {
	public sealed class GlobeStaticGlobals {
		public static Graphics mGraphics;
		public static Bitmap bmp = null;
		public static float EarthTiltDegrees = 23.5f;
		public const int NO_VAL = -999999;
		public static char DegreeChar = '°';
	}
}
