// Stand-in for two structs of the Atik camera SDK (Artemis). The program's copy of the SDK's .NET
// interface, DotNetExample/ArtemisSimpleInterface.cs, names them only as the out-parameters of two
// native calls into the Windows-only camera DLL (ArtemisCapabilities, ArtemisTemperatureSensorInfo).
// Nothing in the program makes those calls or reads a field of either struct, so their layout is not
// known here and they are declared empty: enough to compile, not to call the DLL with.
namespace DotNetExample
{
    public struct ArtemisDeviceCapabilities
    {
    }

    public struct ArtemisTemperatureSensorInfo
    {
    }
}
