/*
 * Holds one process-wide ASCOM focuser driver in a static field and reports whether it is present
 * and connected.
 */
using System;

namespace AWB_ASCOM_Focuser
{
    #region Focuser

    public sealed class Focusers
    {
        private static ASCOM.Com.DriverAccess.Focuser _foc;
        public static ASCOM.Com.DriverAccess.Focuser foc
        {
            get { return _foc; }
            set{_foc = value;}
        }

        /// <summary>
        /// Returns true only when a driver is set and its Connected property reads true; any
        /// exception while reading it counts as not connected.
        /// </summary>
        public static Boolean isConnected()
        {
            try
            {
                if (foc == null) { return false; }
                if (foc.Connected == false) { return false; }
                if (foc.Connected == true) { return true; }
                return false;
            }
            catch (NullReferenceException) { return false; } // foc == null
            catch (Exception) { return false; }
        }
    }
    #endregion
}
