/*
 * Holds the frame-size text that means keep each image's original size.
 */
namespace AWB_Time_Lapse_Video.BL
{

    static class Constants
    {
        public static string originalImageSizeText = "As Original";
    }
}
