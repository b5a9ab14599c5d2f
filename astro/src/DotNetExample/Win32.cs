using System;
using System.Runtime.InteropServices;

namespace DotNetExample
{
#if ARTEMIS_WIN32_ENUMS // repeats of ArtemisSimpleInterface.cs's enums (other values); that file's are built
    /// <summary>
    /// Numbering starts at 1, so default(ArtemisCameraConnectionState), which is 0, matches no
    /// named state.
    /// </summary>
    public enum ArtemisCameraConnectionState
    {
        Connecting = 1,
        Connected = 2,
        ConnectFailed = 3,
        Suspended = 4,
        Unknown = 5
    }

    public enum ArtemisCameraState
    {
        Error = -1,
        Idle = 0,
        Waiting = 1,
        Exposing = 2,
        Reading = 3,
        Downloading = 4,
        Flushing = 5
    }
#endif

    /// <summary>
    /// Only OK has an explicit value, and the rest follow as 1 to 8. Inserting a member renumbers
    /// every later one.
    /// </summary>
    public enum ArtemisError
    {
        OK = 0,
        InvalidParameters,
        NotConnected,
        NotImplemented,
        NoResponse,
        InvalidFunction,
        NotInitialized,
        OperationFailed,
        InvalidPassword
    }

    public enum ArtemisExternalFilterWheelType
    {
        None,
        EFW1,
        EFW2,
        IFW
    }

    /// <summary>
    /// These are flags, so Linearise | VBE is 3. Error is -1, which has every bit set, so test for
    /// it by equality before testing bits.
    /// </summary>
    [Flags]
    public enum ArtemisProcessing
    {
        Error = -1,
        None = 0,
        Linearise = 1,
        VBE = 2
    }

    public enum ArtemisPrechargeMode
    {
        None,
        ICPS,
        Full
    }

    public enum ArtemisCoolingStatus
    {
        Off,
        Cooling,
        WarmingUp,
        Error,
        Unknown
    }

    public enum ArtemisCoolingType
    {
        None,
        OnOff,
        Power,
        SetPoint,
        Unknown
    }

    public enum ArtemisColourType
    {
        ARTEMIS_COLOUR_UNKNOWN,
        ARTEMIS_COLOUR_NONE,
        ARTEMIS_COLOUR_RGGB
    }

    /// <summary>
    /// The field order and types form the memory layout with Sequential packing, so do not reorder
    /// or retype fields.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct ArtemisPropertiesWrapper
    {
        public int Protocol;
        public int NPixelsX;
        public int NPixelsY;
        public float PixelMicronsX;
        public float PixelMicronsY;
        public int CCDFlags;
        public int Cameraflags;

        /// <summary>
        /// ByValTStr holds a fixed 40-character inline buffer that includes the terminator, so at
        /// most 39 characters come through.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 40)]
        public string? Description;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 40)]
        public string? Manufacturer;
    }

    /// <summary>
    /// Keep a reference to any delegate handed to native code for as long as that code may call it.
    /// Otherwise the collector can free it.
    /// </summary>
    [UnmanagedFunctionPointer(CallingConvention.Cdecl)]
    public delegate void ArtemisSetFastCallback(IntPtr handle, int x, int y, int w, int h, int binx, int biny, IntPtr imageBuffer);

}
