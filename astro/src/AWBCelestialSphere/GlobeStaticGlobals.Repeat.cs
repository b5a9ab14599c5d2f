/*
 * Holds static state shared across the program: a Graphics, a Bitmap, a 23.5 degree axial tilt and
 * the degree-sign character.
 */
using System.Drawing;

namespace AWBCelestialSphere
{
    public sealed class GlobeStaticGlobals
    {
        public static Graphics mGraphics;
        public const int NO_VAL = -999999;

        public static Bitmap bmp = null;
        public static float EarthTiltDegrees = 23.5f;
        public static char DegreeChar = '°';

        public GlobeStaticGlobals()
        {
        }
    }
}
