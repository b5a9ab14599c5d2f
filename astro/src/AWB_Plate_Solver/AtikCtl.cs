/*
 * Keeps process-wide camera state in static members: the native handle, the last connection and
 * image geometry, subframe settings and camera properties. isConnected asks the native library for
 * the connection state of that handle. When the camera is not connected it shows a message telling
 * the user to connect. Any exception is reported through AwbMsg.MsgFatal, and the method returns
 * false.
 */
using EvroRio;
using DotNetExample;
using System;

using System.Drawing.Imaging;
using System.Reflection;
using System.Security.Policy;

namespace AWB_Plate_Solver
     {
    public sealed class AtikCtl
    {
        /// <summary>
        /// Every call in isConnected uses this handle. It stays zero until something assigns it.
        /// </summary>
        public static  nint handle;

        public static bool isConnected()
        {
            try
            {
                // The state starts as Unknown and is passed by ref. If the native call writes
                // nothing, the check below fails rather than passes.
                ArtemisCameraConnectionState connectionState = ArtemisCameraConnectionState.Unknown;
                AtikPInvoke.ArtemisCameraConnectionState(handle, ref connectionState);
                if (connectionState != ArtemisCameraConnectionState.Connected)
                {
                    AwbMsg.MsgOK("There is no Atik camera connected.\r\n\r\nConnect via the Atik->Connection menu option.", "");
                    return false;
                }
                return true;
            }
            catch (Exception er)
            {
                AwbMsg.MsgFatal(er.Message, MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }

        public static string lastCameraNameConnected = "";
        public static string lastCameraSerialConnected = "";
        public static int lastImageStartX = 0;
        public static int lastImageStartY = 0;
        public static int lastImageWidth = 0;
        public static int lastImageHeight = 0;
        public static int lastImageBinX = 0;
        public static int lastImageBinY = 0;
        /// <summary>
        /// Whether a subframe has been set is tracked separately from the four float values below,
        /// because all of them start at 0.
        /// </summary>
        public static bool SubFrameSizeDefined = false;
        public static float CaptureSubFrameUserDefinedWidth = 0f;
        public static float CaptureSubFrameUserDefinedHeight = 0f;
        public static float CaptureSubFrameUserDefinedStartX = 0f;
        public static float CaptureSubFrameUserDefinedStartY = 0f;
        public static ArtemisPropertiesWrapper CameraProperties = default(ArtemisPropertiesWrapper);
    }
}
