/*
 * Declares integer-valued state enums and a class of static extern methods. Each method forwards
 * to the native AWBAtikCapture.dll with the cdecl calling convention. Most calls take an IntPtr
 * handle that selects the camera. The device enumeration calls (status, type, name, serial,
 * properties) take an int device index instead, and ArtemisConnect takes both. Apart from
 * ArtemisProperties, every import returns void, so results come back through out or ref
 * parameters. Strings default to ANSI marshaling and bools to the 4-byte Win32 BOOL. The enum
 * members carry explicit integers because they cross the native boundary as plain ints.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Runtime.InteropServices;

namespace DotNetExample
{
    #region Types

    #region Enums
    /// <summary>
    /// Current state of connection to device.
    /// </summary>
    public enum ArtemisCameraConnectionState
    {
        /// <summary>
        /// Camera is disconnected.
        /// </summary>
        Disconnected = 0,

        /// <summary>
        /// Camera is connected.
        /// </summary>
        Connected = 1,

        /// <summary>
        /// Camera is in the process of connecting to underlying driver.
        /// </summary>
        Connecting = 2,

        /// <summary>
        /// Camera is in the process of disconnecting from underlying driver.
        /// </summary>
        Disconnecting = 3,

        /// <summary>
        /// Some other state.
        /// </summary>
        Unknown = 4,
    }

    /// <summary>
    /// State of camera sensor interface.
    /// </summary>
    public enum ArtemisCameraState
    {
        /// <summary>
        /// Camera sensor interface is idle.
        /// </summary>
        Idle = 0,

        /// <summary>
        /// Camera sensor interface is exposing an image.
        /// </summary>
        Exposing = 1,

        /// <summary>
        /// Camera sensor interface is downloading an image.
        /// </summary>
        Reading = 2,

        /// <summary>
        /// Camera sensor interface is flushing the sensor pixels.
        /// </summary>
        Flushing = 3,

        /// <summary>
        /// Camera sensor is downloading a preview image.
        /// </summary>
        Previewing = 4,

        /// <summary>
        /// Camera is in some other state.
        /// </summary>
        Unknown = 5,
    }

   
    /// <summary>
    /// State of Camera cooler.
    /// </summary>
    public enum ArtemisCoolerState
    {
        /// <summary>
        /// Camera cooler is Off.
        /// </summary>
        Off = 0,

        /// <summary>
        /// Camera cooler is On.
        /// </summary>
        On = 1,

        /// <summary>
        /// Camera cooler is holding the correct temperature.
        /// </summary>
        Regulating = 2,

        /// <summary>
        /// Camera cooler is busy warming.
        /// </summary>
        Warming = 3,

        /// <summary>
        /// Camera cooler is in some other state.
        /// </summary>
        Unknown = 4,
    }

   
    #endregion
    // Enums

    #endregion
    // Types

    #region Interfaces

    /// <summary>
    /// P/Invoke methods. The handle passed to the methods identifies the desired Camera.
    /// </summary>
    public class AtikPInvoke
    {
        /// <summary>
        /// Turns subframe mode on or off. The C# bool is marshaled as a 4-byte BOOL.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisSubFrame(
            IntPtr pHandle,
            bool enable);

        /// <summary>
        /// Takes a device index rather than a handle. It is the only import here with a return
        /// value, a BOOL. The wrapper struct's layout must match what the native side writes.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl, CharSet = CharSet.Ansi)]
        public static extern bool ArtemisProperties(
                int pDevice,
                out ArtemisPropertiesWrapper props);


        /// <summary>
        /// A static window handle slot that starts as IntPtr.Zero. None of the imports in this
        /// class take it as a parameter.
        /// </summary>
        public static IntPtr winhWnd = IntPtr.Zero;


        /// <summary>
        /// Sets the exposure time and a float region in top, left, width, height order. That
        /// differs from the left, top order used by ArtemisStartExposure.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisSetExposure(
            IntPtr pHandle,
           float exptime,
           int pLight,
           float top,
           float left,
           float width,
           float height);

        /// <summary>
        /// Passes the enable and power flags plus a setpoint and power level as ints, and returns
        /// nothing. Cooler status is exposed separately by ArtemisCooler, ArtemisCoolingInfo,
        /// ArtemisCoolerState and ArtemisCoolerActive.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisSetCooling(
            IntPtr pHandle,
            bool bEnable,
            bool bPower,
            int setPoint,
            int power);

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisCoolerWarmUp(
            IntPtr pHandle
            );

        /// <summary>
        /// X and Y binning are set independently; for example 2 and 2 gives 2x2 binning.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisBin(
            IntPtr pHandle,  int pBinX, int pBinY);


        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisRelease(
            IntPtr pHandle
            );

        // Connection handling
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisCameraConnectionState(
            IntPtr pHandle, 
            ref ArtemisCameraConnectionState pConnectionState);
        
        /// <summary>
        /// The native int is cast to the enum. Values 0 to 5 map to named members, and any other
        /// value still arrives but matches none.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisCameraState(
            IntPtr pHandle, out ArtemisCameraState pState);

        /// <summary>
        /// ArtemisCooler and ArtemisCoolingInfo below share one signature: two flags and two float
        /// temperatures, all written by the native side.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisCooler(
           IntPtr pHandle,
           out bool bCoolerEnabled,
           out bool bCoolerStatus,
           out float startTemp,
           out float currentTemp
           );

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisCoolingInfo(
           IntPtr pHandle,
           out bool bCoolerEnabled,
           out bool bCoolerStatus,
           out float startTemp,
           out float currentTemp
           );

        /// <summary>
        /// As with the camera state, values outside 0 to 4 arrive unnamed.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisCoolerState(
        IntPtr pHandle, out ArtemisCoolerState state);

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisCoolerActive(
        IntPtr pHandle, out bool active);

        /// <summary>
        /// A handle-based overload. The index-based ArtemisDeviceName further down binds to the
        /// same export name, and C# chooses between them by whether the first argument is an IntPtr
        /// or an int.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisDeviceName(
            IntPtr pHandle, out string Name);

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisWhichCamera(
            IntPtr pHandle,
            int WhichCamera
            );

        /// <summary>
        /// The only out string with explicit LPStr marshaling. It takes no handle, so it is not
        /// tied to any one camera.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisVersion([MarshalAs(UnmanagedType.LPStr)] out string version);

        /// <summary>
        /// The In and Bool attributes make the flag an input-only 4-byte BOOL.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisCache(IntPtr pHandle,
            [In] [MarshalAs(UnmanagedType.Bool)]
            bool cache);

        /// <summary>
        /// Number of camera devices.
        /// </summary>
        /// <param name="pCameraCount">Number of cameras connected.</param>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisDeviceCount(out int pCameraCount);

       

        /// <summary>
        /// Addresses a device by index, as do ArtemisDeviceIsCamera, ArtemisDeviceName and
        /// ArtemisDeviceSerial below.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisDeviceStatus(int pDevice, out bool pStatus);

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisDeviceIsCamera(int pDevice, out bool pStatus);

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisDeviceName(int pDevice,out string Name);

        /// <summary>
        /// The serial comes back as an ANSI string through the out parameter.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisDeviceSerial(int pDevice, out string serial);

            /// <summary>
            /// The capabilities struct is filled by the native side, so its layout must match.
            /// </summary>
            [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisCapabilities(
            IntPtr pHandle, out ArtemisDeviceCapabilities pDeviceCapabilities);

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisApi2Supported(IntPtr pHandle, [MarshalAs(UnmanagedType.Bool)] out bool supported);

        /// <summary>
        /// The only call that takes both a handle and a device index, linking the two ways of
        /// addressing a camera.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisConnect(IntPtr pHandle, int pDevice);

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisDisconnect(IntPtr pHandle);

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisAbortExposure(IntPtr pHandle);

        // Capture

        
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisStopExposure(IntPtr pHandle);

        /// <summary>
        /// All four arguments are passed by value. The call sends a bin mode and a minimum and
        /// maximum in microseconds, and nothing comes back.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisParameterLimits(
            IntPtr pHandle, 
            int pBinMode, 
           
          
            int pMinimumMicroSecond, 
            int pMaximumMicroSecond);

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisHasShutter(IntPtr pHandle, [MarshalAs(UnmanagedType.Bool)] out bool shutter);

        /// <summary>
        /// Fills a sensor info struct for the given sensor number.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisTemperatureSensorInfo(IntPtr pHandle, int pSensor, out ArtemisTemperatureSensorInfo pTemperatureInfo);

        /// <summary>
        /// Returns an int id for a sensor name through pID. The name string is marshaled as ANSI.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisGetTemperatureSensorIdByName(IntPtr pHandle,  string pTemperatureName, out int pID);

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisGetTemperatureSensorIdByType(IntPtr pHandle, int pTemperatureType, out int pID);

        /// <summary>
        /// Reads one float temperature for the given sensor number.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisTemperature(IntPtr pHandle, int pSensor, out float pData);

        /// <summary>
        /// Exposure length in seconds as a float, with an integer region in left, top, width,
        /// height order. For example, 1.5f with 0, 0, 1024, 768 requests 1.5 s over a 1024 by 768
        /// region starting at 0, 0.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisStartExposure(
            IntPtr pHandle,
            float pSeconds, int pLight, int pLeft, int pTop, int pWidth, int pHeight);

        /// <summary>
        /// Same region layout as ArtemisStartExposure, but the time is in whole milliseconds, so
        /// 1.5 s becomes 1500.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisStartExposureMS(
            IntPtr pHandle,
            int pMilliseconds, int pLight, int pLeft, int pTop, int pWidth, int pHeight);



       

        /// <summary>
        /// Width and height come back as separate floats.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisPixelSize(IntPtr pHandle, out float pPixelWidth, out float pPixelHeight);

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisTraceControl(
            IntPtr pHandle,
            int pWhat,
            int pValue
            );

        /// <summary>
        /// Sends an int selector and an ANSI message string for the given handle.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisTraceMessage(
            IntPtr pHandle,int pWhat,
            string message
            );

        // Camera Control
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisGetCamera(IntPtr pHandle);

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisPutCamera(IntPtr pHandle);

        /// <summary>
        /// Associates an int camera reference and a second native handle with this handle.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisSetCameraRef(IntPtr pHandle, int cameraRef, IntPtr pAtikHandle);

         // Image Access

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisGetRowMajorLut(IntPtr pHandle,out int width,out int height,ref Image lut);
        /// <summary>
        /// This call and ArtemisGetRowMajorLut above return the image size through out width and
        /// height and take a System.Drawing.Image by ref. The Lut and Int variants differ only in
        /// the native export they name.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        
        public static extern void ArtemisGetRowMajorInt(IntPtr pHandle, out int width, out int height, ref Image intTo);
     

      

        /// <summary>
        /// Column-major counterparts of the row-major calls, with the same signatures.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisGetColumnMajorLut(IntPtr pHandle, out int width, out int height, ref Image lut);


        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisGetColumnMajorInt(IntPtr pHandle, out int width, out int height, ref Image intTo );

      

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisClearImage(IntPtr pHandle);

        /// <summary>
        /// Adds a FITS header key from a label and a value, both marshaled as ANSI.
        /// ArtemisDelFITSKey removes one by label.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisAddFITSKey(IntPtr pHandle, string sLabel, string sNew);

        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisDelFITSKey(IntPtr pHandle, string sLabel);

        /// <summary>
        /// Takes no handle and no arguments, so it is not tied to any one camera.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisCopyDataToUShort();

        /// <summary>
        /// Takes a handle and a file name string, marshaled as ANSI.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisHeaderFITS(IntPtr pHandle, string fileName);

        /// <summary>
        /// Returns header text through a single out string.
        /// </summary>
        [DllImport("AWBAtikCapture.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void ArtemisHeaderGetAll(IntPtr pHandle, out string headerLine);

    }

    #endregion
    // Interfaces
}
