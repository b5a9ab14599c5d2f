/*
 * Builds a CurrDateTimeLatLong snapshot from two sources: the calendar date from one DateTime and
 * the time of day from another. It adds the user's saved time zone, daylight-saving state and
 * latitude/longitude, all taken from globalSettings. The time is also kept as decimal hours, the
 * coordinates in both degrees and radians, and the combined local time is converted to UTC through
 * the user's TimeZoneInfo. On an exception the message goes to AwbMsg.MsgFatal and a default
 * struct is returned.
 */
using System;
using System.Reflection;
using EvroRio;
using static astro.DSODataForPlotting;

namespace astro
{
	public sealed class GetDateTimeLocation
	{
		public struct CurrDateTimeLatLong
		{
			public DateTime localDate;
			public DateTime localDateTime;
			public double localTime;
			public int localDay;
			public int localMonth;
			public int localYear;
			public int localHr;
			public int localMin;
			public int localSecs;
			public DateTime UTCdateTime;
			public int timeZoneHrs;
			public int daylightSaving;
			public string UserTZID;
			public double latitudeDegrees;
			public double latitudeRads;
			public double longitudeDegrees;
			public double longitudeRads;
		}
		
		static Calculatiions calc = new Calculatiions();

		public static CurrDateTimeLatLong GetCurrentDateTimeLatLong(DateTime pdate, DateTime pTime)
		{
			CurrDateTimeLatLong time = default;
			try {
			// Get current system date and time and convert to local time zone
				time.localDate = pdate.Date;
				time.localDay = pdate.Day;
				time.localMonth = pdate.Month;
				time.localYear = pdate.Year;
			
				time.localHr = pTime.Hour;
				time.localMin = pTime.Minute;
				time.localSecs = pTime.Second;
				time.localTime = calc.HmsToDecimal(time.localHr, time.localMin, time.localSecs);
			// Get current user settings and store here for use elsewhere
				time.UserTZID = globalSettings.UserTZID;
				time.timeZoneHrs = globalSettings.UserTZ.Hours;
				// Stored as 1 or 0, judged at midnight of the given date.
				if (globalSettings.UserTZInfo.IsDaylightSavingTime(pdate.Date)) {
					time.daylightSaving = 1;
				}
				else {
					time.daylightSaving = 0;
				}
				time.latitudeDegrees = globalSettings.UserLatitude;
				time.latitudeRads = calc.DegreesToRads(globalSettings.UserLatitude);
				time.longitudeDegrees = globalSettings.UserLongitude;
				time.longitudeRads = calc.DegreesToRads(globalSettings.UserLongitude);
	
				// The year-1 date only serves to format the time of day as HH:mm:ss.
				var timePlot = new DateTime(1, 1, 1, time.localHr, time.localMin, time.localSecs);

				var userTimeZoneInfo = TimeZoneInfo.FindSystemTimeZoneById(globalSettings.UserTZInfo.Id);
				
				// Formatting and re-parsing with the invariant culture joins the date and time
				// into one DateTime of Unspecified kind, which ConvertTimeToUtc then reads as a
				// time in userTimeZoneInfo; a local time that does not exist in that zone makes it
				// throw, so the default struct is returned.
				var dttmPlot = time.localDate.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) + " " + timePlot.ToString("HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture);
				time.localDateTime = DateTime.ParseExact(dttmPlot, "dd/MM/yyyy HH:mm:ss", System.Globalization.CultureInfo
					.InvariantCulture);
				time.UTCdateTime = TimeZoneInfo.ConvertTimeToUtc(time.localDateTime, userTimeZoneInfo);
				return time;
			}
			catch (Exception ex) {
				AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}

			return default;
		}
	}
}
