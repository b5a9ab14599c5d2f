using System.Drawing;
using System.Resources;

namespace astro
{
    /// <summary>
    /// The C# screens' images (placeholders), from AstroCS/Resources/Resources.resx.
    /// </summary>
    internal static class Resources
    {
        private static readonly ResourceManager resourceMan = new ResourceManager("astro.Resources", typeof(Resources).Assembly);

        internal static Bitmap GlobeScope => (Bitmap)resourceMan.GetObject("GlobeScope");

        internal static Bitmap celestial => (Bitmap)resourceMan.GetObject("celestial");

        internal static Bitmap NoImageAvailable => (Bitmap)resourceMan.GetObject("NoImageAvailable");

        /// <summary>The moon's phase picture moon_N, N the step 0, 7, 10, 20 .. 190, 193 of the VB moon screen.</summary>
        internal static Bitmap MoonPhase(int pStep) => (Bitmap)resourceMan.GetObject("moon_" + pStep.ToString(System.Globalization.CultureInfo.InvariantCulture));
    }
}
