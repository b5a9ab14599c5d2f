using System;
using ASCOM.Com.DriverAccess;

namespace astro
{
    /// <summary>
    /// Holds the one shared filter wheel connection; this class only checks it and never sets it.
    /// </summary>
    public static class ASCOMfilterwheelCtl
    {
        public static FilterWheel gASCOMFilerWheelConn;


        /// <summary>
        /// Return true if connection to filterweeel is active and able to receive command 
        /// false otherwise
        /// </summary>

        public static bool isConnected()
        {
            // Any exception from the driver while reading Connected is turned into false, so an
            // unreachable wheel looks the same as one that was never connected.
            try
            {
                if (gASCOMFilerWheelConn == null)
                {
                    return false;
                }

                if (!gASCOMFilerWheelConn.Connected)
                {
                    return false;
                }

                // Connected test...
                if (gASCOMFilerWheelConn.Connected)
                {
                    // Filter wheel is connected and responded
                    return true;
                }
                return false;
            }
            /// In case of "ObjectReferenceNotSetError" means that gASCOMFilerWheelConn object is my last parameter of the property
            /// So it means filter wheel ASCOM conn object null, then ask for re-connexcion
            catch (NullReferenceException)
            {
                return false;
            }
            catch (Exception)
            {
                return false;
            }

        }



    }
}
