// Stand-in for ASCOM (outside library, not served here): device kinds, camera states and sensor
// types, the Chooser, and the namespaces the program's files import without using anything from.
using System;

namespace ASCOM.Common
{
    public enum DeviceTypes
    {
        Telescope,
        Camera,
        Focuser,
        FilterWheel,
    }
}

namespace ASCOM.Common.DeviceInterfaces
{
    public enum CameraState
    {
        Idle,
        Exposing,
        Download,
    }

    public enum SensorType
    {
        Monochrome = 0,
    }
}

namespace ASCOM.Com
{
    /// <summary>
    /// Picks a device without a dialog: the id in the environment variable
    /// ASCOM_CHOOSER_&lt;DeviceType&gt; (set to "" to cancel), else the stand-in's simulator.
    /// </summary>
    public class Chooser : IDisposable
    {
        public ASCOM.Common.DeviceTypes DeviceType { get; set; }

        public string Choose(string pCurrentId)
        {
            return Environment.GetEnvironmentVariable("ASCOM_CHOOSER_" + DeviceType) ?? "ASCOM.Simulator." + DeviceType;
        }

        public void Dispose()
        {
        }
    }
}

namespace ASCOM
{
    internal static class Names
    {
    }
}

namespace ASCOM.Common.Interfaces
{
    internal static class Names
    {
    }
}

namespace ASCOM.DeviceInterface
{
    internal static class Names
    {
    }
}

namespace ASCOM.Astrometry
{
    internal static class Names
    {
    }
}

namespace ASCOM.Astrometry.AstroTools
{
    internal static class Names
    {
    }
}
