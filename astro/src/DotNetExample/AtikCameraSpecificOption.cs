namespace DotNetExample
{
    /// <summary>
    /// The values are explicit, so order does not matter but the numbers must not change. No member
    /// uses 7 to 11.
    /// </summary>
    public enum AtikCameraSpecificOption
    {
        // specific option numbers taken from Atik_Constants.cs

        ID_GOPresetMode = 1,
        ID_GOPresetLow = 2,
        ID_GOPresetMed = 3,
        ID_GOPresetHigh = 4,

        /// <summary>
        /// Custom gain and offset are 5 and 6, next to the presets.
        /// </summary>
        ID_GOCustomGain = 5,
        ID_GOCustomOffset = 6,
        ID_EvenIllumination = 12,   // Title: default false Help: The "Even Illumination" option forces the driver to expose for each of the binning sub-exposures rather than just once for all of them. It is only meaningful when actual binning is used. Most cameras only benefit from this option when using a 2x2 actual binning, and since 1x1 is the default in the driver, it is off by default. However, you may want to use it with higher binning, especially under unevenly illuminated images or lengthy exposure times. It will also have an effect with Non destructive readouts (see below). Note, that if you use 2x2 actual binning +Enhanced Imaging, then you would want to use this option in order to achieve least noise.
        ID_PadData = 13,   // Title: "Pad with Zeroes" Help: If checked the driver will pad the returned image with enough zeroes to fill the full sensor array. This maintains the original dimensions of the sensor even when using USB2 mode which otherwise returns a smaller image with the right aspect ratio, but with lower resolution. So, 640x480 when the full resolution is 652x500.
        ID_ExposureSpeed = 14,  // For InfinityHS only with values from  Artf_Normal (0) to Artf_Faster3 (3)
        ID_BitSendMode = 15,  // For InfinityHS Only

    }
}
