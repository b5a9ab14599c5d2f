/*
 * Works out video frame dimensions from size text and checks whether image files can be loaded,
 * returning results through ref parameters. SetTargetWidthHeight compares the target size text
 * with the keep-original constant to choose which string to parse. CheckImageFileIsValid reads
 * file metadata and, unless validation is skipped, opens the file as a bitmap to read its size,
 * resolution and pixel format. Both reset their outputs first.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Globalization;
using System.IO;
using System.Reflection;
using EvroRio;

namespace AWB_Time_Lapse_Video.BL
{
    class CreateVideo
    {
        /// <summary>
        /// Size text is split on single spaces into width, a separator token that is ignored, then
        /// height, so "1920 x 1080" yields 1920 and 1080.
        /// </summary>
        public void SetTargetWidthHeight(string pOriginalFrameSize, string pTargetFrameSize,
                                                                                    ref int pTargetWidth, ref int pTargetHeight)
        {
            try
            {
                pTargetWidth = 0;
                pTargetHeight = 0;

                // Keeping the original size when no original size is known leaves both outputs at
                // zero.
                if (pOriginalFrameSize.Length == 0 && pTargetFrameSize == Constants.originalImageSizeText)
                {
                    return;
                }

                if (pOriginalFrameSize.Length > 0 && pTargetFrameSize == Constants.originalImageSizeText)
                {
                    string[] strTmp = pOriginalFrameSize.Split(' ');
                    pTargetWidth = Convert.ToInt32(strTmp[0], CultureInfo.InvariantCulture);
                    pTargetHeight = Convert.ToInt32(strTmp[2], CultureInfo.InvariantCulture);
                }
                // An explicit target size wins over the original, e.g. "640 x 480" gives 640 and
                // 480 whatever pOriginalFrameSize holds.
                if (pTargetFrameSize != Constants.originalImageSizeText)
                {
                    string[] strTmp = pTargetFrameSize.Split(' ');
                    pTargetWidth = Convert.ToInt32(strTmp[0], CultureInfo.InvariantCulture);
                    pTargetHeight = Convert.ToInt32(strTmp[2], CultureInfo.InvariantCulture);
                }
            }
            catch (Exception ex)
            {
                // Malformed text, such as too few tokens or a non-number, lands here, and an
                // output parsed before the failure keeps its value.
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }


        /// <summary>
        /// Returns false only when an exception occurs, with pfileStatusMsg holding the failure
        /// text; otherwise it returns true, whether or not the image was decoded.
        /// </summary>
        public Boolean CheckImageFileIsValid(string pImgfile, Boolean pSkipImageFileValidation,
                                             ref string pfileStatusMsg, ref DateTime pFileCreationDtTime, ref long pFileSize, ref Int32 pImgHeight,
                                             ref Int32 PimageWidth, ref string pImageResolution, ref  PixelFormat pPixelFormat)
        {

            try
            {
                pfileStatusMsg = "";
                pFileCreationDtTime = DateTime.Now;
                pFileSize = 0;
                pImgHeight = 0;
                PimageWidth = 0;
                pImageResolution = "";
                pPixelFormat = PixelFormat.DontCare;
                float horRes, vertRes;
                horRes = 0; vertRes = 0;

                // Creation time and length are read before the skip check, so a file whose length
                // cannot be read still returns false when validation is skipped.
                pFileCreationDtTime = File.GetCreationTime(pImgfile);
                FileInfo fi = new FileInfo(pImgfile);
                pFileSize = fi.Length;

                if (pSkipImageFileValidation == true)
                {
                    pfileStatusMsg = "Image file validity not checked (see preferences)";
                    return true;
                }

                // Decoding the whole image is the validity test; a non-bitmap image makes the cast
                // null and fails on Height, and the using block releases the file.
                using (Bitmap imgTmp = Image.FromFile(pImgfile) as Bitmap)
                {
                    pImgHeight = imgTmp.Height;
                    PimageWidth = imgTmp.Width;
                    horRes = imgTmp.HorizontalResolution;
                    vertRes = imgTmp.VerticalResolution;
                    // Uses invariant culture, e.g. 72 and 96 give "72 x 96".
                    pImageResolution = horRes.ToString(CultureInfo.InvariantCulture) + " x " + vertRes.ToString(CultureInfo.InvariantCulture);
                    pPixelFormat = imgTmp.PixelFormat;
                }
                pfileStatusMsg = "Image OK (" + PimageWidth.ToString(CultureInfo.InvariantCulture) + " x " + pImgHeight.ToString(CultureInfo.InvariantCulture) + ")";
                return true;

            }
            catch (Exception)
            {
                // Outputs set before the failure keep their values, so date and size may still be
                // filled.
                pfileStatusMsg = "Invalid image file or format";
                return false;
            }
        }

    }
}
