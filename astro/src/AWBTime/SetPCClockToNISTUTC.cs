using EvroRio;
using System;
using System.Reflection;
using System.Runtime.InteropServices;

// This library adjusts the local PC's clock by calling the Kernel DLL.

namespace AWBTime
{
    public static class SetPCClockToNISTUTC
    {
        /// <summary>
        /// Field order and the 16-bit width must match the Win32 SYSTEMTIME layout, because the
        /// struct is passed by reference to Kernel32; reordering fields would set the wrong parts
        /// of the clock.
        /// </summary>
        private struct SYSTEMTIME
        {
            public short year;
            public short month;
            public short dayOfWeek;
            public short day;
            public short hour;
            public short minute;
            public short second;
            public short milliseconds;
        };

        [DllImport("Kernel32.dll")]
        private static extern bool SetSystemTime(ref SYSTEMTIME time);

        public static bool SetPCDateTimeUTC (DateTime pNISTDateTimeUTC)
            {
                try
                {
                    // Note that the pNISTDateTimeUTC argument passed to this function contains a DateTime struct which knows nothing
                    // about UTC or any other time zone. In fact, it is just a quantity of hours, minutes, seconds, years, etc. 

                    SYSTEMTIME dt;
                    // Every DateTime component fits in a short; for example, a year of at most
                    // 9999 and milliseconds from 0 to 999.
                    dt.year = (short)pNISTDateTimeUTC.Year;
                    dt.month = (short)pNISTDateTimeUTC.Month;
                    // DayOfWeek numbers Sunday as 0, which is the same numbering SYSTEMTIME uses,
                    // so a plain cast is enough.
                    dt.dayOfWeek = (short)pNISTDateTimeUTC.DayOfWeek;
                    dt.day = (short)pNISTDateTimeUTC.Day;
                    dt.hour = (short)pNISTDateTimeUTC.Hour;
                    dt.minute = (short)pNISTDateTimeUTC.Minute;
                    dt.second = (short)pNISTDateTimeUTC.Second;
                    dt.milliseconds = (short)pNISTDateTimeUTC.Millisecond;

                    // attempt to set computer clock

                    bool lSetTime = SetSystemTime(ref dt);     // normally returns true ONLY if run as Administrator.

                    bool lRetVal;
                    // A false result means the OS refused the change, so the user is told and
                    // false is returned.
                    if (!lSetTime)
                    {
                        AwbMsg.MsgOK("Attempt to set the PC clock failed.", "");
                        lRetVal = false;
                    }
                    else
                        lRetVal = true;

                    return lRetVal;
                }

                catch (Exception exc)
                {
                    // Any exception is reported and turned into false, so callers only ever see a
                    // bool.
                    AwbMsg.MsgFatal("Error while attempting to set PC clock in function " + MethodBase.GetCurrentMethod().Name + "\r\n\r\n" + exc.Message,
                                     MethodBase.GetCurrentMethod().Name);
                    return false;
                }
            }
        }
}
