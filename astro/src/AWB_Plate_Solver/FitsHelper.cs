/*
 * Loads FITS images into memory and turns them into a displayable grayscale bitmap and a
 * log-scaled histogram, and writes a 16-bit FITS image from a bitmap. ReadFITSfile reads all
 * bytes. GetAndValidateHeaderRecords then walks the 80-byte header records into headerRecords,
 * leaves fptr at the first data block, and rejects unsupported layouts through
 * CheckPrimaryMandatoryHeaderRecs. GetImageAndHistogram decodes big-endian pixels into
 * ImageData16, fills ImgStats, and calls RenderImage and RenderHistogram, which read those shared
 * fields. RenderImage can be called again later to restretch without rereading. Most errors
 * surface as message boxes or AwbMsg.MsgFatal and as a false or empty result.
 */
using EvroRio;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Security.Cryptography;
using System.Text;
using System.Windows.Forms;


/*
 *
 References 
Good FITS description with a table of interpreted keywords. It even has a C code example. http://tigra.mao.kiev.ua/article/how_to_get_fits_data/
https://www.tutorialspoint.com/computer_graphics/shading_models.htm

 */



namespace AWB_Plate_Solver
{
    public partial class FitsHelper
    {
        /// <summary>
        /// One parsed header record: the keyword, the value text between '=' and any '/', and the
        /// comment text. COMMENT and HISTORY records carry only a name and a comment, and END only
        /// a name.
        /// </summary>
        public struct HeaderRecord
        {
            public string name;
            public string value;
            public string comment;

            public HeaderRecord(string pName, string pValue, string pComment)
            {
                name = pName;
                value = pValue;
                comment = pComment;
            }
        }

        /// <summary>
        /// Image dimensions and statistics shared by the decode, statistics and render steps.
        /// GetImageAndHistogram fills the size and scaling fields, CheckMinus32BITPIX the two
        /// BITPIX -32 fields, and CalcIRemainingImageStats the rest.
        /// </summary>
        public struct Stats
        {
            public long width, height;
            public long npixels;
            public long nbytesPerPixel;        // BITPIX / 8
            public bool bitpixMinus32All0to1;
            public int bitpixMinus32NegRescale;  // offset added to BITPIX -32 values when min < 0 and max < 65535 - abs(min)
            public int bzero, bscale;
            public int min, max;
            public double mean, median, stddev, range, variance;
            public long sum;
            /// <summary>
            /// One count per bin, histoTotalBins entries, sized to the histogram picture width so
            /// each bin maps to one pixel column.
            /// </summary>
            public int[] histo;
            public int histoTotalBins;
            /// <summary>
            /// The clip points RenderImage uses when the caller passes -99.
            /// </summary>
            public double black, white;
            public int histoMax;
            public int contrast;
            public int brightness;
        }

        /// <summary>
        /// Filled in header order by GetAndValidateHeaderRecords and searched linearly by
        /// IsKeyPresent and GetKeyvalue, which return the first match.
        /// </summary>
        public List<HeaderRecord> headerRecords = new List<HeaderRecord>();

        /// <summary>
        /// Disposed and replaced on each RenderImage call, so a reference taken before a re-render
        /// points to a disposed bitmap.
        /// </summary>
        public Bitmap Imagebitmap;
        public Bitmap Histogrambitmap;

        private const int HDUsize = 2880;     // the size of a FITS block in bytes, in which HDU and imaging data is stored
        private const int HeaderRecSize = 80; // bytes

        private readonly FileHelper fh = new();

        private byte[] fitsFileContents; // all bytes in the FITS file
        private long fptr;              // pointer to a byte in fitsFileContents[] following reading of the last secotr of the header

        public Stats ImgStats;
        /// <summary>
        /// One int per pixel in file order, after BZERO and BSCALE are applied; for BITPIX 32
        /// values span the full int range despite the name.
        /// </summary>
        public int[] ImageData16;

        /// <summary>
        /// Resets parse state, reads the header and, unless pReadHeaderOnly is set, decodes pixels
        /// and renders both bitmaps. Returns true when the header passes validation, also in
        /// header-only mode. Any exception, including the image-size check in GetImageAndHistogram,
        /// is reported through AwbMsg.MsgFatal and gives false.
        /// </summary>
        public bool ReadFITSfile(string pFilename, bool pReadHeaderOnly, int picHistogramWidth, int picHistogramHeight,
             int pContrast, int pBrightness, double pGamma, bool pAlwaysFlipHoriz = false, bool pAlwaysFlipVert = false,
             bool pIsCurrentImageFlippedVert = false, bool pIsCurrentImageFlippedHoriz = false)
        {
            try
            {
                // fptr must start at 0 because GetAndValidateHeaderRecords reads records from fptr
                // onward.
                fptr = 0;
                headerRecords.Clear();

                bool isValidFITSfile = false;
                // Nothing is read unless the FileHelper check passes; otherwise false is returned
                // with no message from this method.
                if (fh.CheckFITSFile(pFilename))
                {
                    Cursor.Current = Cursors.WaitCursor;
                    // The old histogram is released before the new file is read; the old image is
                    // released by RenderImage once a new one is made, so a failed load leaves it intact.
                    Histogrambitmap?.Dispose();

                    // The whole file is held in memory; header parsing and pixel decoding both
                    // index into this array.
                    fitsFileContents = File.ReadAllBytes(pFilename);
                    if (GetAndValidateHeaderRecords())
                    {
                        isValidFITSfile = true;
                        // GetImageAndHistogram combines each "always" flip flag with the matching
                        // "current" flag.
                        if (!pReadHeaderOnly) GetImageAndHistogram(picHistogramWidth, picHistogramHeight, pContrast, pBrightness, pGamma,
                                               pAlwaysFlipHoriz, pAlwaysFlipVert, pIsCurrentImageFlippedVert, pIsCurrentImageFlippedHoriz);
                    }
                    Cursor.Current = Cursors.Default;
                }
                return isValidFITSfile;
            }
            catch (Exception ex)
            {
                // The cursor is restored on the failure path too.
                Cursor.Current = Cursors.Default;
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }

        /// <summary>
        /// Walks 80-byte records from offset 0 until the END keyword and stores each named record.
        /// It then moves fptr to the start of the data and runs the mandatory-keyword checks.
        /// Returns false after showing a message on any format error.
        /// </summary>
        private bool GetAndValidateHeaderRecords()
        {
            try
            {
                bool foundENDrec = false;
                string name;
                string value;
                string comment;
                name = "";
                value = "";
                comment = "";

                headerRecords.Clear();    // delete any existing

                // A FITS header fills at least one 2880-byte block, so anything shorter is
                // rejected before any record is read.
                if (fitsFileContents.Length < HDUsize)
                {
                    MessageBox.Show("Invalid FITS file format: The file size (" +
                                     fitsFileContents.Length.ToString(CultureInfo.InvariantCulture) +
                                    " bytes) is less than a FITS block size of " +
                                    HDUsize.ToString(CultureInfo.InvariantCulture) + " bytes.");
                    return false;
                }
                if (!FirstMustBeSIMPLE())
                {
                    MessageBox.Show("Invalid FITS file format: The first header record is not SIMPLE=T");
                    return false;
                }
                // fptr is still 0, so the SIMPLE record checked above is also parsed and stored by
                // this loop.
                while (!foundENDrec)    // check all remaing records prior to HDU
                {
                    // get 80 byte record at fptr
                    char[] headerRecord = new char[HeaderRecSize];
                    // Each byte is widened one to one into a char, matching the ASCII text of FITS
                    // headers.
                    for (int i = 0; i < headerRecord.Length; i++) headerRecord[i] = (char)fitsFileContents[fptr + i];

                    string record = new(headerRecord);

                    if (ParseHeaderRecord(record, ref name, ref value, ref comment))
                    {
                        // Records with blank keyword columns are dropped and never appear in
                        // headerRecords.
                        if (name.Length > 0) headerRecords.Add(new HeaderRecord(name, value, comment));
                    }
                    else
                    {
                        MessageBox.Show("Invalid FITS file format.");
                        return false;
                    }
                    // fptr still advances past the END record below, so after the loop it points
                    // just beyond END.
                    if (name == "END") foundENDrec = true;

                    if (fitsFileContents.Length < fptr + HeaderRecSize)
                    {
                        MessageBox.Show("Invalid FITS file format: The file does contain an END header record.");
                        return false;
                    }

                    fptr += HeaderRecSize;   // point to start of next header record
                }

                // point fptr to 1st byte in the first HDU, which is an integral multiple of the 2880 HDU block size;
                // a header that fills its last block exactly is followed by the data at once
                fptr = HDUsize * ((fptr + HDUsize - 1) / HDUsize);

                // The rounding above turns fptr 800 (10 records) into 2880, and 2960 (37 records)
                // into 5760.
                return CheckPrimaryMandatoryHeaderRecs();   // false if invalid FITS file format
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }

        private bool FirstMustBeSIMPLE()
        {
            // FITS standard 4.0 requirement; the very first record must be SIMPLE=T.
            // This is used as a test for whether the file is a FITS file.
            try
            {
                char[] headerRecord = new char[HeaderRecSize];
                for (int i = 0; i < headerRecord.Length; i++) headerRecord[i] = (char)fitsFileContents[i];
                string record = new(headerRecord);
                // Removing every space lets any spacing between SIMPLE, '=' and T match. If the
                // text without spaces is shorter than 8 characters, Substring throws, which is
                // reported and gives false.
                if (record.Trim().Replace(" ", "").Substring(0, 8) == "SIMPLE=T") return true;
                return false;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }

        /// <summary>
        /// Returns true for a usable record, or false after a message when '=' is misplaced. The
        /// three outputs are reset first, so the caller never sees text from the previous record.
        /// Example: "BITPIX  =   16 / bits per pixel" gives name BITPIX, value "16" and comment
        /// "bits per pixel".
        /// </summary>
        private bool ParseHeaderRecord(string lRecord, ref string lName, ref string lValue, ref string lComment)
        {
            // https://archive.stsci.edu/fits/fits_standard/node43.html#SECTION00720000000000000000
            // extracts the keyword, value and commect if they exist from a 80 character FITS header record string
            // Keywords and comments are trimmed of whitespace, but value whitespace is just the whitepsace in the FITS record.

            lName = "";
            lValue = "";
            lComment = "";
            try
            {
                // get the name, always in characters 0-7
                lName = lRecord.Substring(0, 8).Trim();
                // A blank keyword returns true with an empty name, which the caller skips.
                if (lName.Length == 0) return true; // ignore blank names
                if (lName == "END") return true;    // only a name
                // COMMENT and HISTORY text may contain '=' anywhere, so these records are handled
                // before the position check.
                if (lName == "COMMENT")
                {
                    lComment = lRecord.Substring(8, HeaderRecSize - 8 - 1).Trim();
                    return true;
                }
                if (lName == "HISTORY")
                {
                    lComment = lRecord.Substring(8, HeaderRecSize - 8 - 1).Trim();
                    return true;
                }
                // Only the first '=' is found; index 8 or 9 is column 9 or 10 in the 1-based terms
                // of the message.
                int eqPos = lRecord.IndexOf('=');
                if (eqPos != 8 && eqPos != 9)
                {
                    MessageBox.Show("FITS Header structure error: The \'=\' character must appear in position 9 or 10 but is at position " +
                                    (eqPos + 1).ToString(CultureInfo.InvariantCulture) + "\n\n" +
                                    lRecord);
                    return false;
                }
                // If a slash character (/) appears between the value and column 80, then everything after the slash is interpreted as a comment
                int slashPos = lRecord.IndexOf('/');
                // The first '/' anywhere in the record splits value from comment.
                if (slashPos != -1)
                {
                    // The value is trimmed too, so a quoted string keeps its quotes but loses the
                    // padding around them.
                    lValue = lRecord.Substring(eqPos + 1, slashPos - eqPos - 1).Trim();
                    lComment = lRecord.Substring(slashPos + 1, HeaderRecSize - slashPos - 1).Trim();
                }
                else
                {
                    // Without a slash the value runs to the end of the 80 characters.
                    lValue = lRecord.Substring(eqPos + 1, HeaderRecSize - eqPos - 1).Trim(); // whole 80 chars in record
                    lComment = "";
                }

                return true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }

        /// <summary>
        /// Requires SIMPLE = T, END as the last stored record, a supported BITPIX, NAXIS = 2 and
        /// both axis lengths. The first failed check shows a message and returns false. A
        /// non-numeric BITPIX or NAXIS makes Convert.ToInt32 throw, which is reported and also
        /// gives false.
        /// </summary>
        private bool CheckPrimaryMandatoryHeaderRecs()
        {
            // https://archive.stsci.edu/fits/fits_standard/node39.html#SECTION00941000000000000000

            try
            {
                if (IsKeyPresent("SIMPLE"))
                {
                    // Stored values are trimmed, so only a bare T passes.
                    if (GetKeyvalue("SIMPLE") != "T")
                    {
                        MessageBox.Show("Invalid FITS file format: The mandatory SIMPLE header record must equal 'T'.");
                        return false;
                    }
                }
                else
                {
                    MessageBox.Show("Invalid FITS file format: The mandatory SIMPLE header record is not present.");
                    return false;
                }
                // END must be last rec    
                if (headerRecords[headerRecords.Count - 1].name != "END")
                {
                    MessageBox.Show("Invalid FITS file format: The last header record must be END, but this is missing.");
                    return false;
                }
                // BITPIX
                if (!IsKeyPresent("BITPIX"))
                {
                    MessageBox.Show("The primary header record BITPIX is missing.");
                    return false;
                }
                else
                {
                    // -32 is 32-bit IEEE float; 8, 16 and 32 are big-endian integers.
                    int bitpix = Convert.ToInt32(GetKeyvalue("BITPIX"), CultureInfo.InvariantCulture);
                    if (bitpix != 8 && bitpix != 16 && bitpix != 32 && bitpix != -32)
                    {
                        MessageBox.Show("This application only supports FITS files where BITPIX = 8, 16, 32 or -32. " +
                                        "This FITS file has BITPIX=" + bitpix.ToString(CultureInfo.InvariantCulture));
                        return false;
                    }
                }
                if (!IsKeyPresent("NAXIS"))
                {
                    MessageBox.Show("The primary header record NAXIS is missing.");
                    return false;
                }
                else
                {
                    if (Convert.ToInt32(GetKeyvalue("NAXIS"), CultureInfo.InvariantCulture) != 2)
                    {
                        MessageBox.Show("This application only supports FITS files where NAXIS = 2");
                        return false;
                    }
                }
                if (!IsKeyPresent("NAXIS1"))
                {
                    MessageBox.Show("The primary header record NAXIS1 is missing, This application only supports " +
                         "FITS files where NAXIS = 2 and NAXIS1 and NAXIS2 are present.");
                    return false;
                }
                if (!IsKeyPresent("NAXIS2"))
                {
                    MessageBox.Show("The primary header record NAXIS2 is missing, This application only supports " +
                         "FITS files where NAXIS = 2 and NAXIS1 and NAXIS2 are present.");
                    return false;
                }
                return true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }

        /// <summary>
        /// Exact, case-sensitive match on the keyword.
        /// </summary>
        public bool IsKeyPresent(string pKeyValue)
        {
            try
            {
                foreach (HeaderRecord rec in headerRecords)
                    if (rec.name == pKeyValue) return true;
                return false;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }
        /// <summary>
        /// Returns the value of the first record with this keyword, or an empty string when none
        /// matches, which Convert.ToInt32 would reject.
        /// </summary>
        public string GetKeyvalue(string pKeyValue)
        {
            try
            {
                foreach (HeaderRecord rec in headerRecords)
                    if (rec.name == pKeyValue) return rec.value;
                return string.Empty;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return "";
            }
        }


        /// <summary>
        /// Needs GetAndValidateHeaderRecords to have succeeded, since it reads NAXIS1, NAXIS2 and
        /// BITPIX and decodes from fptr. It fills ImgStats and ImageData16, then computes
        /// statistics, renders the image and draws the histogram. That order matters because each
        /// step reads what the previous one stored.
        /// </summary>
        private void GetImageAndHistogram(int picHistogramWidth, int picHistogramHeight,
             int pContrast, int pBrightness, double pGamma, bool pAlwaysFlipHoriz = false,
             bool pAlwaysFlipVert = false, bool pIsCurrentImageFlippedVert = false, bool pIsCurrentImageFlippedHoriz = false)
        {
            int naxis1 = Convert.ToInt32(GetKeyvalue("NAXIS1"), CultureInfo.InvariantCulture);
            int naxis2 = Convert.ToInt32(GetKeyvalue("NAXIS2"), CultureInfo.InvariantCulture);
            int bitpix = Convert.ToInt32(GetKeyvalue("BITPIX"), CultureInfo.InvariantCulture);
            // Example: 1000 x 800 pixels at BITPIX 16 need 1,600,000 bytes after fptr, worked out
            // in long.
            long dataBytes = (long)naxis1 * naxis2 * Math.Abs(bitpix / 8);
            if (naxis1 < 0 || naxis2 < 0 || fptr + dataBytes > fitsFileContents.Length)
                throw new InvalidDataException("Invalid FITS file format: The image size given by NAXIS1, NAXIS2 and BITPIX (" +
                                               dataBytes.ToString(CultureInfo.InvariantCulture) +
                                               " bytes) exceeds the image data in the file.");
            int bzero = 0;
            if (IsKeyPresent("BZERO"))
            {
                string s = GetKeyvalue("BZERO");
                // BZERO and BSCALE are cut at the decimal point, so "32768.0" becomes 32768 and
                // "1.5" becomes 1.
                if (s.IndexOf('.') > -1) s = s.Substring(0, s.IndexOf('.'));
                bzero = Convert.ToInt32(s, CultureInfo.InvariantCulture);
            }
            int bscale = 1;
            if (IsKeyPresent("BSCALE"))
            {
                string s = GetKeyvalue("BSCALE");
                if (s.IndexOf('.') > -1) s = s.Substring(0, s.IndexOf('.'));
                bscale = Convert.ToInt32(s, CultureInfo.InvariantCulture);
            }

            ImgStats.histoTotalBins = picHistogramWidth;
            ImgStats.histo = new int[ImgStats.histoTotalBins];
            ImgStats.width = naxis1;
            ImgStats.height = naxis2;
            ImgStats.npixels = naxis1 * naxis2;
            // BITPIX -32 gives -4 here; the sign selects the float branch below, while Math.Abs
            // gives the 4-byte stride.
            ImgStats.nbytesPerPixel = bitpix / 8;
            ImgStats.bzero = bzero;
            ImgStats.bscale = bscale;
            ImgStats.contrast = pContrast;
            ImgStats.brightness = pBrightness;

            ImageData16 = new int[ImgStats.npixels];

            // Float data is scanned first so the decode loop knows the offset and whether to scale
            // by 65535.
            if (ImgStats.nbytesPerPixel == -4L) CheckMinus32BITPIX();

            int ImageData16ctr = 0;

            int p;
            for (int i = 0; i < ImgStats.npixels; i++)
            {
                // Byte offset of pixel i; pixels are read in file order, row by row.
                p = (int)(fptr + i * Math.Abs(ImgStats.nbytesPerPixel));

                switch (ImgStats.nbytesPerPixel)
                {
                    case 1: // 8 Bit, MSB to LSB
                        byte b = fitsFileContents[p];
                        ImageData16[ImageData16ctr++] = bzero + bscale * b;
                        break;
                    case 2: // 16 Bit, signed MSB to LSB
                        // Example: bytes 0x80 0x00 give -32768, and with BZERO 32768 the stored
                        // value is 0.
                        Int16 s = (short)(fitsFileContents[p] << 8 | fitsFileContents[p + 1]);
                        ImageData16[ImageData16ctr++] = bzero + bscale * s;
                        break;
                    case 4: // 32 Bit, twos complement integer, MSB to LSB;
                        // Four bytes assembled most significant first form a two's complement int
                        // directly.
                        int ii = fitsFileContents[p] << 24 | fitsFileContents[p + 1] << 16 |
                                      fitsFileContents[p + 2] << 8 | fitsFileContents[p + 3];
                        ImageData16[ImageData16ctr++] = bzero + bscale * ii;
                        break;
                    case -4: // 32 Bit IEEE floating point - 4 bytes stored in reverse order in Intel CPU byte order
                        // BitConverter uses host byte order, so the big-endian FITS bytes are
                        // passed reversed.
                        float value = BitConverter.ToSingle(new byte[] { fitsFileContents[p + 3],
                                                                     fitsFileContents[p + 2],
                                                                     fitsFileContents[p + 1],
                                                                     fitsFileContents[p+0] }
                                     , 0);

                        // The offset from CheckMinus32BITPIX lifts negative data; anything still
                        // below 0 is clipped.
                        value += ImgStats.bitpixMinus32NegRescale;
                        if (value < 0) value = 0;

                        // Example: with BZERO 0 and BSCALE 1, 0.25 becomes 16383.75 and is stored
                        // as 16383 by the int cast.
                        if (ImgStats.bitpixMinus32All0to1)    // min and max are in the range 0 to 1 as per norm for this BITPIX
                            value = (float)(value * 65535d);
                        if (value > 65535) value = 65535;
                        ImageData16[ImageData16ctr++] = (int)(bzero + bscale * value);
                        break;
                    default:
                        ImageData16[ImageData16ctr++] = 0;  // can't handle any other bit types
                        break;
                }
            }

            // Statistics must exist before rendering, since RenderImage reads black, white and max
            // from ImgStats.
            CalcIRemainingImageStats();

            // A flip applies when either the always setting or the current image's state asks for
            // it.
            bool flipV = false; bool flipH = false;
            if (pAlwaysFlipHoriz || pIsCurrentImageFlippedHoriz) flipH = true;
            if (pAlwaysFlipVert || pIsCurrentImageFlippedVert) flipV = true;

            RenderImage(pContrast, pBrightness, pGamma, flipH, flipV);

            RenderHistogram(picHistogramWidth, picHistogramHeight);

        }
        /// <summary>
        /// Scans every float pixel after BZERO and BSCALE to decide whether all values lie in 0 to
        /// 1 and what offset to add to negative data. The variable named max tracks the smallest
        /// value seen, and min the largest. Example: smallest -100 and largest 1000 give an offset
        /// of 100, as 1000 is below 65535 - 100.
        /// </summary>
        private void CheckMinus32BITPIX()
        {
            long p = 0;
            int i;
            ImgStats.bitpixMinus32All0to1 = true;
            ImgStats.bitpixMinus32NegRescale = 0;
            float max = float.MaxValue;
            float min = float.MinValue;

            for (int ii = 0; ii < ImgStats.height; ii++)
            {
                // Rows are visited from the last back to the first; only extremes and a flag are
                // kept, so the order does not change the result.
                p = (ImgStats.height - 1 - ii) * ImgStats.width;
                for (int jj = 0; jj < ImgStats.width; jj++)
                {
                    i = (int)(fptr + 4 * p++);
                    float value = BitConverter.ToSingle(new byte[] { fitsFileContents[i + 3],
                                                                     fitsFileContents[i + 2],
                                                                     fitsFileContents[i + 1],
                                                                     fitsFileContents[i+0] }
                                     , 0);
                    value = ImgStats.bzero + ImgStats.bscale * value;
                    if (value < 0 || value > 1) ImgStats.bitpixMinus32All0to1 = false;
                    if (value < max) max = value;
                    if (value > min) min = value;
                }
            }
            // The offset is set only when the smallest value is negative and the shifted largest
            // stays below 65535; otherwise it stays 0 and negatives are clipped during decoding.
            if (max < 0 && min < (65535 - Math.Abs(max)))
                ImgStats.bitpixMinus32NegRescale = (int)Math.Abs(max);
        }

        /// <summary>
        /// Computes min, max, sum, mean, variance and standard deviation over ImageData16. It then
        /// derives the display clip points, the histogram and a median estimated from the
        /// histogram. histo must already hold histoTotalBins entries.
        /// </summary>
        private void CalcIRemainingImageStats()
        {
            ImgStats.min = Int32.MaxValue;
            ImgStats.max = Int32.MinValue;
            ImgStats.sum = 0;
            ImgStats.histoMax = 0;
            ImgStats.variance = 0;
            ImgStats.stddev = 0;
            ImgStats.mean = 0;
            ImgStats.range = 0;

            int i;
            int v;
            for (i = 0; i < ImageData16.Length; i++)
            {
                v = ImageData16[i];
                if (v < ImgStats.min) ImgStats.min = v;
                if (v > ImgStats.max) ImgStats.max = v;
                ImgStats.sum += v;
            }
            // With no pixels this division gives NaN.
            ImgStats.mean = ImgStats.sum / (double)ImageData16.Length;
            double SAvalue = 0.0;
            for (i = 0; i < ImageData16.Length; i++)
                SAvalue = SAvalue + Math.Pow((ImageData16[i] - ImgStats.mean), 2);

            // Dividing by the count rather than count minus one gives the population variance.
            ImgStats.variance = SAvalue / ImageData16.Length;
            ImgStats.stddev = Math.Sqrt(ImgStats.variance);

            // Example: mean 1000 and stddev 100 give black max(min, 400) and white min(max, 1600),
            // so values beyond six standard deviations are clipped on display.
            ImgStats.black = Math.Max(ImgStats.min, ImgStats.mean - 6 * ImgStats.stddev);
            ImgStats.white = Math.Min(ImgStats.max, ImgStats.mean + 6 * ImgStats.stddev);

            // At least 1, so a flat image with max equal to min does not divide by zero below.
            ImgStats.range = Math.Max(1, ImgStats.max - ImgStats.min);
            for (i = 0; i < ImgStats.histoTotalBins; i++)
                ImgStats.histo[i] = 0;

            ImgStats.histoMax = Int32.MinValue;
            int value;
            int p;
            for (i = 0; i < ImgStats.npixels; i++)
            {
                value = ImageData16[i];
                // Example: 256 bins, min 0 and range 65535 put value 32768 in bin floor(255 *
                // 32768 / 65535) = 127. When max exceeds min, the maximum lands in the last bin.
                p = (int)Math.Floor((ImgStats.histoTotalBins - 1) * (value - ImgStats.min) / ImgStats.range);
                ImgStats.histo[p]++;
                if (ImgStats.histo[p] > ImgStats.histoMax) ImgStats.histoMax = ImgStats.histo[p];
            }

            // Find the median
            int lastBin = 0;
            int pixelCount = 0;
            // Bins are added until at least half the pixels are counted, so lastBin ends one past
            // the bin that crossed the halfway mark.
            while (pixelCount < ImgStats.npixels / 2)
            {
                pixelCount += ImgStats.histo[lastBin];
                lastBin++;
            }
            // Example: min 0, range 65535, 256 bins and lastBin 100 give floor(65535 * 100 / 256)
            // = 25599.
            ImgStats.median = Math.Floor(ImgStats.min + ImgStats.range * lastBin / ImgStats.histo.Length);
        }

        /// <summary>
        /// Draws the histogram as a white polyline on black, one point per bin with x equal to the
        /// bin index. A log scale lets both sparse and dense bins show.
        /// </summary>
        private void RenderHistogram(int pHistogramWidth, int pHistogramHeight)
        {
            Histogrambitmap?.Dispose();
            Histogrambitmap = new Bitmap(pHistogramWidth, pHistogramHeight);
            Graphics g = Graphics.FromImage(Histogrambitmap);
            g.Clear(Color.Black);

            g.SmoothingMode = SmoothingMode.AntiAlias;

            Pen currPen = new(Color.White);
            Point[] points = new Point[ImgStats.histoTotalBins];
            for (int j = 0; j < ImgStats.histoTotalBins; j++)
            {
                // Example: height 100, histoMax 1000 and a bin of 10 give 1 - 1/3 = 0.667 and y =
                // 66; the fullest bin gets y 0 at the top.
                double temp = 1.0 - (Math.Log10(ImgStats.histo[j]) / Math.Log10(ImgStats.histoMax));
                // Counts of 0 or 1 go on the bottom edge, and the value computed above is
                // discarded for them, including the log of 0.
                int tempy = (int)(ImgStats.histo[j] > 1 ? pHistogramHeight * (temp) : pHistogramHeight);
                points[j] = new Point(j, tempy);
            }
            // GDI+ DrawLines needs at least two points, so the histogram needs at least two bins.
            g.DrawLines(currPen, points);
        }

        /// <summary>
        /// Selects the tone curve RenderImage uses to map clipped values to 0-255 gray.
        /// </summary>
        public enum StretchModeType
        {
            linear = 1,
            square = 2,
            squareRoot = 3,
            log = 4,
            gamma = 5
        }

        /// <summary>
        /// A field never assigned holds 0, which matches no member, so RenderImage takes its
        /// default branch, the same linear mapping.
        /// </summary>
        public StretchModeType stretchMode;
        /// <summary>
        /// Maps ImageData16 to an 8-bit gray 24bpp bitmap with the stretchMode curve between the
        /// black and white points, then applies contrast, brightness and flips. It reads only
        /// ImageData16, ImgStats and stretchMode, so it can be called alone after
        /// GetImageAndHistogram to restretch.
        /// </summary>
        public void RenderImage(int pContrast, int pBrightness, double pGamma, bool pFlipH = false, bool pFlipV = false,
            int pBlack = -99, int pWhite = -99)
        {
            // pass -99 for pBlack or pWhite to use the calculated black and white points
            ImgStats.contrast = pContrast;
            ImgStats.brightness = pBrightness;

            Imagebitmap?.Dispose();
            // Caller values override the computed points; pBlack 200 and pWhite 3000 give a range
            // of 2800.
            double black = pBlack == -99 ? ImgStats.black : pBlack;
            double white = pWhite == -99 ? ImgStats.white : pWhite;
            // At least 1, so white equal to black does not divide by zero.
            double range = Math.Max(1, white - black);

            Imagebitmap = new Bitmap((int)ImgStats.width, (int)ImgStats.height, PixelFormat.Format24bppRgb);

            byte imgByte;
            // Packed rows of width * 3 bytes with no row padding.
            byte[] RGBbytes = new byte[ImgStats.width * ImgStats.height * 3];
            long p = 0;
            for (int j = 0; j < ImgStats.height; j++)             // in FITS, image bottom left is 0,0
                for (int i = 0; i < ImgStats.width; i++)
                {
                    int imgVal = ImageData16[p++];
                    if (imgVal > white) imgVal = (int)white;  // clamp to the black and white points
                    if (imgVal < black) imgVal = (int)black;

                    switch (stretchMode)
                    {
                        case StretchModeType.linear:
                            // Example: black 400, range 1200 and value 1000 give 255 * 600 / 1200
                            // = 127.
                            imgByte = (byte)(255d * (imgVal - black) / range);
                            break;

                        case StretchModeType.square:
                            // Squaring darkens midtones: a value halfway between the points gives
                            // 255 * 0.25 = 63.
                            double i2 = (imgVal - black) / range;
                            imgByte = (byte)(255 * i2 * i2);
                            break;

                        case StretchModeType.squareRoot:
                            // Square root brightens midtones: halfway gives 255 * 0.707 = 180.
                            imgByte = (byte)(255d * Math.Sqrt((imgVal - black) / range));
                            break;

                        case StretchModeType.log:
                            // This curve ignores the black point and divides by the log of max +
                            // 1, so a value equal to max would map to 255. Example: max 65535 and
                            // value 255 give 255 * 2.41 / 4.82 = 127.
                            imgByte = (byte)(255d / Math.Log10(1 + ImgStats.max) * Math.Log10(1 + imgVal));
                            break;

                        case StretchModeType.gamma:
                            imgByte = (byte)(255d * (imgVal - black) / range);
                            // The linear byte is reshaped by the exponent; with pGamma 0.5 a
                            // linear 64 becomes 127.
                            imgByte = (byte)(Math.Pow(imgByte / 255d, pGamma) * 255d);
                            break;

                        default: imgByte = (byte)(255d * (imgVal - black) / range); break;
                    }

                    // write it to image - done one pixel at a time
                    int img_p = (int)(j * ImgStats.width * 3 + i * 3);
                    // All three channels get the same byte, so the blue-green-red order in memory
                    // does not matter.
                    RGBbytes[img_p++] = imgByte; RGBbytes[img_p++] = imgByte; RGBbytes[img_p] = imgByte;
                }

            // no method like setPx in c# so byte transfer. Similar solution but Bitmap has no indexer so setpx not possible,
            // so implemented a method suggested by documentation of Locking and Unloacking Bits
            //https://www.codeproject.com/Articles/652871/Image-rotation-with-LockBits-in-Csharp

            BitmapData ImgBMPdata = Imagebitmap.LockBits(new Rectangle(0, 0, (int)ImgStats.width, (int)ImgStats.height), ImageLockMode.WriteOnly, Imagebitmap.PixelFormat);
            // Stride can exceed width * 3 because GDI+ pads each row to a multiple of 4 bytes, so
            // rows are copied one at a time.
            int Stride = ImgBMPdata.Stride;
            long Scan0 = ImgBMPdata.Scan0.ToInt64();
            for (long j = 0; j < ImgStats.height; j++)
            {
                Marshal.Copy(RGBbytes, (int)(j * ImgStats.width * 3), new IntPtr(Scan0 + j * Stride), (int)ImgStats.width * 3);
            }
            // Must be unlocked before Graphics draws on the bitmap below.
            Imagebitmap.UnlockBits(ImgBMPdata);

            // apply brightness and cotrast
            if (pContrast != 100 || pBrightness != 0)
            {
                // Example: pContrast 150 and pBrightness 20 give a channel scale of 1.5 and an
                // added 0.2 of full scale.
                float brightness = (float)(pBrightness / 100.0);
                float contrast = (float)(pContrast / 100.0);
                using (Graphics gfx_scaled = Graphics.FromImage(Imagebitmap))
                {
                    using ImageAttributes ia = new ImageAttributes();
                    // The diagonal scales red, green and blue, the last row adds brightness to
                    // each, and alpha passes through.
                    ColorMatrix cm = new ColorMatrix(new float[][]{new float[]{contrast, 0.0f, 0.0f, 0.0f, 0.0f},
                                                                   new float[]{0.0f, contrast, 0.0f, 0.0f, 0.0f},
                                                                   new float[]{0.0f, 0.0f, contrast, 0.0f, 0.0f},
                                                                   new float[]{0.0f, 0.0f, 0.0f, 1.0f, 0.0f},
                                                                   new float[]{brightness, brightness, brightness, 1.0f, 1.0f}
                                                                  });
                    ia.SetColorMatrix(cm);
                    // The bitmap is drawn onto itself through the matrix, replacing its pixels
                    // with the adjusted ones.
                    gfx_scaled.DrawImage(Imagebitmap,
                                          new Rectangle(0, 0, Imagebitmap.Width, Imagebitmap.Height),
                                          0, 0, Imagebitmap.Width, Imagebitmap.Height, GraphicsUnit.Pixel, ia);
                }
            }

            // Rotate180FlipY equals a horizontal mirror and Rotate180FlipX a vertical one; both
            // can apply together.
            if (pFlipH) Imagebitmap.RotateFlip(RotateFlipType.Rotate180FlipY);
            if (pFlipV) Imagebitmap.RotateFlip(RotateFlipType.Rotate180FlipX);
        }

        /// <summary>
        /// Writes a bitmap as a 16-bit FITS image: one 2880-byte header block of fixed records,
        /// then big-endian pixels from each bitmap pixel's luminance, padded to whole blocks.
        /// Returns the saved path, or an empty string after reporting any exception.
        /// </summary>
        public string CreateFITSfile(Bitmap pImg, string pFITSFileLocation, string pFileName, string pBin)
        {
            try
            {
                int width = pImg.Width;
                int height = pImg.Height;
                long npixels = width * height;
                // Holds the BITPIX value written below rather than a byte count; nBytesPerWord
                // gives 2 bytes.
                int nbytesPerPixel = 16;
                int nBytesPerWord = nbytesPerPixel / 8;
                // With BZERO 32768, the signed 16-bit values written below read back as unsigned 0
                // to 65535.
                int bzero = 32768;
                int bscale = 1;

                // Example: 100 x 100 gives 2880 + 20000 = 22880 bytes, and the remainder 2720 adds
                // 160 for 23040, eight full blocks. Unwritten tail bytes stay 0.
                int fileBytes = (int)(HDUsize + npixels * 2);
                int ExtraBytes = fileBytes % HDUsize;
                if (ExtraBytes > 0)
                    fileBytes = fileBytes + HDUsize - (ExtraBytes);
                byte[] fitsbin = new byte[fileBytes];

                string s = "SIMPLE  = T";
                char[] charArr = new char[HeaderRecSize];
                charArr = s.PadRight(HeaderRecSize).ToCharArray();
                // Each record is 80 ASCII characters, so UTF-8 gives exactly 80 bytes.
                byte[] bytes = Encoding.UTF8.GetBytes(charArr);
                // Write position shared by all header records that follow.
                int p = 0;
                for (int i = 0; i < bytes.Length; i++)
                    fitsbin[p] = bytes[p++];

                charArr = ("BITPIX  = " + nbytesPerPixel.ToString(CultureInfo.InvariantCulture)).PadRight(HeaderRecSize).ToCharArray();
                bytes = Encoding.UTF8.GetBytes(charArr);
                for (int i = 0; i < bytes.Length; i++)
                    fitsbin[p++] = bytes[i];

                charArr = "NAXIS   = 2".PadRight(HeaderRecSize).ToCharArray();
                bytes = Encoding.UTF8.GetBytes(charArr);
                for (int i = 0; i < bytes.Length; i++)
                    fitsbin[p++] = bytes[i];

                charArr = ("NAXIS1  = " + pImg.Width.ToString(CultureInfo.InvariantCulture)).PadRight(HeaderRecSize).ToCharArray();
                bytes = Encoding.UTF8.GetBytes(charArr);
                for (int i = 0; i < bytes.Length; i++)
                    fitsbin[p++] = bytes[i];

                charArr = ("NAXIS2  = " + pImg.Height.ToString(CultureInfo.InvariantCulture)).PadRight(HeaderRecSize).ToCharArray();
                bytes = Encoding.UTF8.GetBytes(charArr);
                for (int i = 0; i < bytes.Length; i++)
                    fitsbin[p++] = bytes[i];

                charArr = ("BZERO   = " + bzero.ToString(CultureInfo.InvariantCulture)).PadRight(HeaderRecSize).ToCharArray();
                bytes = Encoding.UTF8.GetBytes(charArr);
                for (int i = 0; i < bytes.Length; i++)
                    fitsbin[p++] = bytes[i];

                // The '=' lands at index 9 here, which ParseHeaderRecord still accepts.
                charArr = ("BSCALE   = " + bscale.ToString(CultureInfo.InvariantCulture)).PadRight(HeaderRecSize).ToCharArray();
                bytes = Encoding.UTF8.GetBytes(charArr);
                for (int i = 0; i < bytes.Length; i++)
                    fitsbin[p++] = bytes[i];

                // binning
                int bin = 1;
                // Only the first character of pBin is used, so "2x2" gives 2; an empty string
                // leaves 1.
                if (pBin.Length == 1)
                    bin = Convert.ToInt32(pBin, CultureInfo.InvariantCulture);
                if (pBin.Length > 1)
                    bin = Convert.ToInt32(pBin.Substring(0, 1), CultureInfo.InvariantCulture);
                charArr = ("XBINNING= " + bin.ToString(CultureInfo.InvariantCulture)).PadRight(HeaderRecSize).ToCharArray();
                bytes = Encoding.UTF8.GetBytes(charArr);
                for (int i = 0; i < bytes.Length; i++)
                    fitsbin[p++] = bytes[i];

                charArr = ("YBINNING= " + bin.ToString(CultureInfo.InvariantCulture)).PadRight(HeaderRecSize).ToCharArray();
                bytes = Encoding.UTF8.GetBytes(charArr);
                for (int i = 0; i < bytes.Length; i++)
                    fitsbin[p++] = bytes[i];

                // The value is in single quotes, as FITS string values are written.
                charArr = "SWCREATE= 'AstroWorkBench'".PadRight(HeaderRecSize).ToCharArray();
                bytes = Encoding.UTF8.GetBytes(charArr);
                for (int i = 0; i < bytes.Length; i++)
                    fitsbin[p++] = bytes[i];

                // END must be the last record; ParseHeaderRecord treats it as a bare keyword.
                charArr = "END".PadRight(HeaderRecSize).ToCharArray();
                bytes = Encoding.UTF8.GetBytes(charArr);
                for (int i = 0; i < bytes.Length; i++)
                    fitsbin[p++] = bytes[i];

                // fill remaining bytes in header block with spaces
                while (p < HDUsize)
                {
                    // FITS header blocks are padded with spaces; the 11 records here fill 880
                    // bytes, and the rest of the block is spaces.
                    fitsbin[p] = 32;    // ascii space
                    p++;
                }

                // copy the image to the bin as an array of MSB to LSB rows
                byte[] pixelValues = new byte[npixels * nBytesPerWord];
                // Pixels go top bitmap row first, two bytes each.
                long i2 = 0;
                for (int i = 0; i < pImg.Height; i++)
                    for (int j = 0; j < pImg.Width; j++)
                    {
                        System.Drawing.Color pixel = pImg.GetPixel(j, i);
                        // The weights 0.3, 0.59 and 0.11 give a gray level of 0 to 255, shifted by
                        // -BZERO into the signed range. Example: black gives -32768, written as
                        // 0x80 0x00, which reads back as 0.
                        short value = (short)(pixel.R * 0.3 + pixel.G * 0.59 + pixel.B * 0.11 - bzero);
                        byte valuelow = (byte)(value & 255);
                        // The arithmetic shift keeps the sign, and the byte cast keeps the low 8
                        // bits of the high half.
                        byte valuehigh = (byte)(value >> 8);
                        pixelValues[i2++] = valuehigh;
                        pixelValues[i2++] = valuelow;
                    }

                // put the image into the fitsbin passed back to the requesting module
                for (int i = HDUsize; i < (HDUsize + i2); i++)
                    fitsbin[i] = pixelValues[i - HDUsize];

                string savepath = Path.Combine(pFITSFileLocation, pFileName);
                // File.WriteAllBytes replaces any file already at this path.
                File.WriteAllBytes(savepath, fitsbin);

                return savepath;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return "";
            }
        }
    }
}
