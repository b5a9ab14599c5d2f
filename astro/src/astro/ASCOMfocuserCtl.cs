using System;
using ASCOM.Com.DriverAccess;

namespace astro
{
    /// <summary>
    /// Holds the one shared focuser connection; this class only checks it and never sets it.
    /// </summary>
    public static class ASCOMfocuserCtl
    {
        public static Focuser gASCOMFocuserConn;

    /// <summary>
    /// Return true if connection to focuser is active and able to receive command 
    /// false otherwise
    /// </summary>

    public static bool isConnected()
        {
            // Any exception from the driver while reading Connected is turned into false, so an
            // unreachable focuser looks the same as one that was never connected.
            try
            {
                if (gASCOMFocuserConn == null)
                {
                    return false;
                }

                if (!gASCOMFocuserConn.Connected)
                {
                    return false;
                }

                // Connected test...
                if (gASCOMFocuserConn.Connected)
                {
                    // Focuser is connected and responded
                    return true;
                }
                return false;
            }
            /// In case of "ObjectReferenceNotSetError" means that gASCOMFocuserConn object is my last parameter of the property
            /// So it means focuser ASCOM conn object null, then ask for re-connexcion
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
