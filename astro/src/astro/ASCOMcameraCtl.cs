using System;
using System.Reflection;
using ASCOM.Com.DriverAccess;
using EvroRio;

namespace astro
{
    /// <summary>
    /// Holds the one shared camera connection for the whole program, so every caller reads and
    /// replaces the same field.
    /// </summary>
    public static class ASCOMcameraCtl
    {
        public static ASCOM.Com.DriverAccess.Camera gASCOMCameraConn;

        /// <summary>
        /// Return true if connection to camera is active and able to receive command 
        /// false otherwise
        /// </summary>

        public static bool isConnected()
        {
            // Any failure while reading Connected, including a driver error, is reported as not
            // connected instead of being thrown.
            try
            {
                if (gASCOMCameraConn == null)
                {
                    return false;
                }

                if (!gASCOMCameraConn.Connected)
                {
                    return false;
                }

                // Connected test...
                if (gASCOMCameraConn.Connected)
                {
                    // Camera is connected and responded
                    return true;
                }
                return false;
            }
            /// In case of "ObjectReferenceNotSetError" means that gASCOMCameraConn object is my last parameter of the property
            /// So it means camera ASCOM conn object null, then ask for re-connexcion
            catch (NullReferenceException)
            {
                return false;
            }
            catch (Exception)
            {
                return false;
            }

        }

        public static bool Connect(string pCameraASCOMName)
        {
            try
            {
                // Assigned to the shared field only after Connected is set, so a constructor or
                // connect failure leaves any earlier connection in place.
                Camera lCameraConn = new Camera(pCameraASCOMName);

                lCameraConn.Connected = true;
                gASCOMCameraConn = lCameraConn;

                if (gASCOMCameraConn.Connected)
                {
                    return true;
                }
                return false;

            }
            catch (Exception Err)
            {
                // A failure is reported through the fatal message box and returns false; the
                // caller gets no exception.
                AwbMsg.MsgFatal("ASCOM connection failed: " + Err.Message,MethodBase.GetCurrentMethod().Name);
                return false;
            }

        }
        /// <summary>
        /// Throws into the catch below when no camera was ever connected, because the field is
        /// still null.
        /// </summary>
        public static bool DisConnect()
        {
            try
            {
                gASCOMCameraConn.Connected = false;
                // The field keeps pointing at the disposed object, so callers should reconnect
                // before using it again.
                gASCOMCameraConn.Dispose();
                return true;

            }
            catch (Exception Err)
            {
                AwbMsg.MsgFatal("ASCOM disconnect failed: " + Err.Message,MethodBase.GetCurrentMethod().Name);
                return false;
            }

        }
    }
}
