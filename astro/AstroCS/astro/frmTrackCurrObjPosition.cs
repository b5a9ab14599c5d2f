/*
 * Shows a chart object's fixed RA and Dec once at load, then converts them each second to altitude
 * and azimuth for the current local time and place. The caller must set the public fields before
 * showing the form, because Load reads them. Load calls the tick handler once directly and then
 * starts the timer. Each tick fetches the date, time and place again, so the labels follow the
 * clock.
 */
using System;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;

namespace astro
{
    /// <summary>
    /// Follows one chart object across the sky: its altitude and azimuth now at the settings' place,
    /// worked out again every second. The caller sets objectName, ObjectRA (hours) and ObjectDec
    /// (degrees) and shows it; several may be open at once.
    /// </summary>
    public partial class frmTrackCurrObjPosition : Form
    {
        public string objectName = "";
        public double ObjectRA;
        public double ObjectDec;
        private readonly RADecToAltAzType radec = new RADecToAltAzType();
        private readonly Calculatiions calc = new Calculatiions();

        public frmTrackCurrObjPosition()
        {
            InitializeComponent();
        }

        private void frmTrackCurrObjPosition_Load(object sender, EventArgs e)
        {
            try
            {
                Text = "Track " + objectName;
                // DecimalToHMS fills these through ref; the seconds are computed but not shown.
                int h = 0, m = 0, dd = 0, dm = 0;
                double s = 0, ds = 0;
                calc.DecimalToHMS(ObjectRA, ref h, ref m, ref s);
                // The absolute value is split and the sign is added from ObjectDec, so a
                // declination between 0 and -1 degree still shows its minus sign.
                calc.DecimalToHMS(Math.Abs(ObjectDec), ref dd, ref dm, ref ds);
                lblObject.Text = objectName + "   RA " + h.ToString("00", CultureInfo.InvariantCulture) + "h " + m.ToString("00", CultureInfo.InvariantCulture) + "m"
                    + "  Dec " + (ObjectDec < 0 ? "-" : "+") + dd.ToString("00", CultureInfo.InvariantCulture) + "° " + dm.ToString("00", CultureInfo.InvariantCulture) + "'";
                // A direct call fills the labels at once; the timer's first tick comes only after
                // its one-second interval.
                tmrTrack_Tick(sender, e);
                tmrTrack.Enabled = true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void tmrTrack_Tick(object sender, EventArgs e)
        {
            try
            {
                DateTime now = DateTime.Now;
                GetDateTimeLocation.CurrDateTimeLatLong here = GetDateTimeLocation.GetCurrentDateTimeLatLong(now, now);
                RADecToAltAzType.RADecResult pos = radec.RADecToAltAz(ObjectRA, ObjectDec, here.longitudeDegrees, here.latitudeRads, here.localDay, here.localMonth, here.localYear, here.localTime, here.daylightSaving, here.timeZoneHrs);
                lblTime.Text = "Local time " + now.ToString("HH:mm:ss", CultureInfo.InvariantCulture);
                // A negative altitude is flagged so an object that has set is plain to see.
                lblAlt.Text = "Altitude " + pos.Alt.ToString("0.00", CultureInfo.InvariantCulture) + "°" + (pos.Alt < 0 ? " (below the horizon)" : "");
                lblAz.Text = "Azimuth " + pos.Az.ToString("0.00", CultureInfo.InvariantCulture) + "°";
            }
            catch (Exception ex)
            {
                // The timer is stopped before the message, so a failure that repeats does not
                // raise a new message every second.
                tmrTrack.Enabled = false;
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
