using System.Drawing;
using System.Windows.Forms;

namespace astro
{
    /// <summary>
    /// The star charts' clocks: frmClocks (local time, UT, local and Greenwich sidereal time, Julian
    /// date for the settings' place) shown inside the chart. init() fills them at once; tmrClocks
    /// keeps them going.
    /// </summary>
    public class UCclocks : UserControl
    {
        private readonly frmClocks clocks = new frmClocks { TopLevel = false, FormBorderStyle = FormBorderStyle.None, Location = Point.Empty };

        public UCclocks()
        {
            Size = clocks.ClientSize;
            Controls.Add(clocks);
        }

        /// <summary>The clocks' one-second timer (frmClocks' own).</summary>
        public Timer tmrClocks => clocks.tmrClocks;

        public void init()
        {
            clocks.Show();
        }
    }
}
