/*
 * Shows live local time, UT, LST, GST and Julian date for the user's configured location. The
 * boxes are filled once on load, then refreshed on each tick of a one-second timer, and each
 * refresh goes through DisplayTimes. DisplayTimes turns the clock reading into decimal hours,
 * passes it with the zone, daylight flag and longitude to the sidereal-time helper, which returns
 * UT, GST and LST by ref, and formats each as hh:mm:ss. Closing the form restores the logo on the
 * main MDI form. Each handler reports exceptions through AwbMsg.MsgFatal with its method name.
 */
using System;
using EvroRio;
using System.Globalization;
using System.Reflection;

namespace astro
{
    public partial class frmClocks
    {
        /// <summary>
        /// The helpers are created once with the form and reused on every refresh.
        /// </summary>
        readonly Calculatiions calc = new();
        readonly SiderialTime lst = new();
        readonly EvroRio.Calendar cal = new();
        public frmClocks()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Filling the boxes on load replaces the designer's "00:00:00" placeholders without
        /// waiting a second for the first tick.
        /// </summary>
        private void frmClocks_Load(object sender, EventArgs e)
        {
            try
            {
                DisplayTimes();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }

        }
        /// <summary>
        /// Each tick recomputes every value from the system clock, so a late or skipped tick does
        /// not put the display behind.
        /// </summary>
        private void tmrClocks_Tick(System.Object sender, EventArgs e)
        {
            try
            {
                DisplayTimes();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void DisplayTimes()
        {
            try
            {
                // Get the local date and time.
                int day = DateTime.Today.Day;
                int month = DateTime.Today.Month;
                int year = DateTime.Today.Year;
                int hour = DateTime.Now.Hour;
                int minute = DateTime.Now.Minute;
                // Only whole seconds are read, so the decimal time carries no fraction of a
                // second.
                double second = DateTime.Now.Second;
                double LocalTime = 0;
                double UT = 0;
                double LST = 0;
                double GST = 0;
                string stLocalTime;
                string stUT;
                string stLST;
                string stGST;

                // Set the user location.    

                double userLat = globalSettings.UserLatitude;
                double userLong = globalSettings.UserLongitude;
                // For an offset of +05:30, Hours is 5 and TotalHours is 5.5, so the step below
                // takes 0.5 h off the local time.
                int userTZ = globalSettings.UserTZ.Hours;
                int DaylightSavings = 0;
                // The flag is 1 only when the user's zone is in daylight saving time on today's
                // date.
                if (globalSettings.UserTZInfo.IsDaylightSavingTime(DateTime.Today))
                {
                    DaylightSavings = 1;
                }

                // Get our local time as decimal.

                LocalTime = calc.HmsToDecimal(hour, minute, second);
                // The whole hours of the zone are passed as userTZ; the rest of the offset is taken off here.
                LocalTime -= globalSettings.UserTZ.TotalHours - userTZ;

                // UT, GST and LST come back through the ref arguments, replacing the zeros set
                // above.
                lst.ConvertLocalTimeToLST(DaylightSavings, userTZ, userLong, day, month, year, LocalTime, ref UT, ref GST, ref LST);

                // hour, minute and second are reused as outputs, so the local values read earlier
                // are overwritten here.
                calc.DecimalToHMS(UT, ref hour, ref minute, ref second);
                // Two-digit invariant padding keeps the layout fixed, e.g. 7, 5, 3 gives
                // "07:05:03"; the seconds are cut to whole ones, so 59.7 shows 59, not 60.
                stUT = hour.ToString("00", CultureInfo.InvariantCulture) + ":" + minute.ToString("00", CultureInfo.InvariantCulture) + ":" + ((int)second).ToString("00", CultureInfo.InvariantCulture);

                calc.DecimalToHMS(GST, ref hour, ref minute, ref second);
                stGST = hour.ToString("00", CultureInfo.InvariantCulture) + ":" + minute.ToString("00", CultureInfo.InvariantCulture) + ":" + ((int)second).ToString("00", CultureInfo.InvariantCulture);

                calc.DecimalToHMS(LST, ref hour, ref minute, ref second);
                stLST = hour.ToString("00", CultureInfo.InvariantCulture) + ":" + minute.ToString("00", CultureInfo.InvariantCulture) + ":" + ((int)second).ToString("00", CultureInfo.InvariantCulture);

                // Local time is formatted straight from the system clock, not from the decimal
                // value.
                txtLocalTime.Text = DateTime.Now.ToString("HH:mm:ss", CultureInfo.InvariantCulture);
                txtUT.Text = stUT.ToString(CultureInfo.InvariantCulture);
                txtLST.Text = stLST.ToString(CultureInfo.InvariantCulture);
                txtGST.Text = stGST.ToString(CultureInfo.InvariantCulture);

                // Julian Date.
                var current = GetDateTimeLocation.GetCurrentDateTimeLatLong(DateTime.Now, DateTime.Now);
                double decDate = current.UTCdateTime.Day;
                // The fractional day adds the UTC time to the day, e.g. day 15 at 18:00:00 gives
                // 15 + 18/24 = 15.75.
                decDate = decDate + (current.UTCdateTime.Hour + ((double)current.UTCdateTime.Minute / 60) + ((double)current.UTCdateTime.Second / 3600)) / 24.0;
                double DECIMAL_JD = cal.JulianIAUDate(decDate, current.UTCdateTime.Month, current.UTCdateTime.Year) + 2415020.0;

                // Four decimals resolve 0.0001 day, about 8.6 seconds, so this box changes less
                // often than the others.
                txtJD.Text = Math.Round(DECIMAL_JD, 4).ToString(CultureInfo.InvariantCulture);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void frmClocks_FormClosed(System.Object sender, System.Windows.Forms.FormClosedEventArgs e)
        {
            try
            {
                // Closing the clocks form restores the logo on the main MDI form.
                My.MyProject.Forms.frmMDI.RestablishMDILogo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
