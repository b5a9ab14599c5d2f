/*
 * Draws a month's sunrise-to-sunset chart onto a caller-supplied bitmap, and maps a mouse X
 * position back to that day's rise and set times. SetGraphicsObject must be called first so that
 * both the local Graphics and the DrawGraphics helper target the bitmap. drawSunRiseSetGraph draws
 * the axes, computes each day's times through GetCurrentDateTimeLatLong and Sun.SunRiseSet, and
 * caches them together with the axis spacing. getMousePosSunRiseSet reads that cache, so it
 * returns a placeholder message until a chart has been drawn.
 */
using System;
using System.Drawing;
using System.Reflection;
using ObneFen;
using EvroRio;
using AWBSunLib;
using static astro.GetDateTimeLocation;

namespace astro
{
 public class DrawSunRiseSetGraph
	{
		private Graphics mGraphicsSun;
		readonly DrawGraphics drawSun = new DrawGraphics();
		readonly Calculatiions calc = new Calculatiions();
		
		/// <summary>
		/// Indexed by day of month 1 to 31; column 0 is sunrise and column 1 is sunset, in decimal
		/// hours, since the plot multiplies them by pixels per hour.
		/// </summary>
		private double[,] mSunRiseSetTimes = new double[33, 3];
		readonly Sun sun = new Sun();
		private bool mSunChartDrawn;
		/// <summary>
		/// Pixel border left on every side of the chart for the axis labels.
		/// </summary>
		private readonly int mMargin = 30;
		private int mLastDay;
		private int mSunDayXAxisSpacing;
		private int mSunHrYAxisSpacing;

		public void SetGraphicsObject(Bitmap pSunbmp)
		{
			try {
				mGraphicsSun = Graphics.FromImage(pSunbmp);
				mGraphicsSun.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed;
				mGraphicsSun.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.Low;
				mGraphicsSun.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed;
				mGraphicsSun.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighSpeed;
				drawSun.SetGraphicsObject(pSunbmp);
			}
			catch (Exception ex) {
				AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}

		public void drawSunRiseSetGraph(int pBmpWidth, int pBmpHeight, DateTime pDate)
		{
			try {
				drawSunGraph(pBmpWidth, pBmpHeight, pDate);
				mSunChartDrawn = true;
			}
			catch (Exception ex) {
				AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}

		private void drawSunGraph(int pBmpWidth, int pBmpHeight, DateTime pDate)
		{
			// Display the sun rise and set times for the selected date 
			try {
				CurrDateTimeLatLong time = new CurrDateTimeLatLong();
				mGraphicsSun.Clear(Color.Black);
				drawSun.AwbEmptyRectangle(mMargin, mMargin, pBmpWidth - (2 * mMargin), pBmpHeight - (2 * mMargin), Color.White, 2);
				mLastDay = DateTime.DaysInMonth(pDate.Year, pDate.Month);
				// Pixels per day across the plot width, with day 1 on the left edge and the last
				// day on the right edge; for example, a 600 px bitmap and a 31-day month give 540
				// / 30 = 18 px, placing day 31 at 30 + 30 * 18 = 570.
				mSunDayXAxisSpacing = (int)Math.Round((double)(pBmpWidth - (2 * mMargin)) / (mLastDay - 1));
				// Pixels per hour; for example, a 540 px height gives 480 / 24 = 20, so hour 0
				// sits at y = 510 and hour 24 at y = 30.
				mSunHrYAxisSpacing = (int)Math.Round((pBmpHeight - (2 * mMargin)) / 24d);
				// Days on the bottom axis
				for (int day = 1, loopTo = mLastDay; day <= loopTo; day++) {
					// Shifted 5 px left so the number sits roughly under its day's bar.
					drawSun.AwbPrintText(day.ToString(System.Globalization.CultureInfo.InvariantCulture), mMargin + ((day - 1) * mSunDayXAxisSpacing - 5), pBmpHeight - mMargin, Color.White, null);
				}

				// Time on the right hand side of the chart
				for (int time1 = 0, loopTo1 = 24; time1 <= loopTo1; time1 += 2) {
					// Screen y grows downward, so hours are measured up from the bottom margin.
					int hrY = pBmpHeight - (mMargin + (time1 * mSunHrYAxisSpacing));
					drawSun.AwbPrintText(time1.ToString("00", System.Globalization.CultureInfo.InvariantCulture), 2, hrY - 8, Color.White, null);
					drawSun.AwbPrintText(time1.ToString("00", System.Globalization.CultureInfo.InvariantCulture), pBmpWidth - mMargin + 5, hrY - 8, Color.White, null);
					drawSun.AwbDrawLine(mMargin, hrY, pBmpWidth - mMargin, hrY, Color.White, 1, System.Drawing.Drawing2D.DashStyle.Dot);
				}

				// Calc and display sun rise and set times
				for (int day = 1, loopTo2 = mLastDay; day <= loopTo2; day++) {
					var date = new DateTime(pDate.Year, pDate.Month, day);
					// The same date is passed as date and time, so the time of day is midnight;
					// only the location, time zone and daylight-saving fields are used here.
					time = GetCurrentDateTimeLatLong(date, date);
					sun.SunRiseSet(time.localDate, time.daylightSaving, time.timeZoneHrs, time.longitudeDegrees, time.latitudeDegrees);
					mSunRiseSetTimes[day, 0] = sun.HorizonSunRise.eventTimeDbl;
					mSunRiseSetTimes[day, 1] = sun.HorizonSunSet.eventTimeDbl;
				}

				// Plot the sun rise and set times for each day
				for (int day = 1, loopTo3 = mLastDay; day <= loopTo3; day++) {
					int x = mMargin + ((day - 1) * mSunDayXAxisSpacing);
					// Example: a rise at 6.5 h with 20 px per hour in a 540 px bitmap gives y =
					// 540 - (30 + 130) = 380.
					int y1 = (int)Math.Round(pBmpHeight - (mMargin + (mSunRiseSetTimes[day, 0] * mSunHrYAxisSpacing)));
					int y2 = (int)Math.Round(pBmpHeight - (mMargin + (mSunRiseSetTimes[day, 1] * mSunHrYAxisSpacing)));
					// For each day in the month draw a line from the rise time to the set time
					drawSun.AwbDrawLine(x, y1, x, y2, Color.Yellow, 6, System.Drawing.Drawing2D.DashStyle.Solid);
				}
			}
			catch (Exception ex) {
				AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}
		
		public string getMousePosSunRiseSet(int pX, DateTime pDate)
		{
			// Show the details of the rise and set times of the selected date
			try {
				if (!mSunChartDrawn) {
					return "No sun rise and set chart has been constructed";
				}
				
				// Inverts the x mapping to the nearest day; for example, pX = 100 with 18 px
				// spacing gives round(70 / 18) + 1 = 5, and the following clamps send clicks in
				// the margins to the first or last day.
				var day = (int)Math.Round((double)(pX - mMargin) / mSunDayXAxisSpacing) + 1;
			day = Convert.ToInt32((day < 1) ? 1 : day);
			day = Convert.ToInt32((day > mLastDay) ? mLastDay : day);
			
			var date = new DateTime(pDate.Year, pDate.Month, day);
			int ra1HrsInt = 0;
			int ra1MinsInt = 0;
			double ra1SecsDbl = 0;
			int ra2HrsInt = 0;
			int ra2MinsInt = 0;
			double ra2SecsDbl = 0;
			
			// Seconds are computed but left out of the returned text.
			calc.DecimalToHMS(mSunRiseSetTimes[day, 0], ref ra1HrsInt, ref ra1MinsInt, ref ra1SecsDbl);
			calc.DecimalToHMS(mSunRiseSetTimes[day, 1], ref ra2HrsInt, ref ra2MinsInt, ref ra2SecsDbl);
			
			return date.ToLongDateString() + "    Rise: " + ra1HrsInt.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + ra1MinsInt.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + "    Set: " + ra2HrsInt.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + ra2MinsInt.ToString("00", System.Globalization.CultureInfo.InvariantCulture);
			}
			catch (Exception ex) {
				AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
			// Reached only after an exception has been reported.
			return null;
			
		}
	}
}
