/*
 * Runs the external plate-solver executable on a FITS image, waits for it to exit, then reads the
 * .log and .ini files it leaves beside the image. RunASTAP clears the four public result fields
 * first and fills them last, so callers read them after it returns. ReadINIFile finds the .ini
 * file, GetINIResults checks its first line, and GetINIEntryValue pulls named values from it.
 */
using EvroRio;
using System;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;

namespace AWB_Plate_Solver
{
    class PlateSolverHelper
    {
        /// <summary>
        /// Result fields stay false and zero when the solve fails, when the .ini file is missing,
        /// or when an exception is caught.
        /// </summary>
        public bool plateSolveSuccess = false;
        public float successRADegs = 0f;
        public float successDec = 0f;
        public string debugOutput = string.Empty;

        public void RunASTAP(string pASTAPexeLocation, string pFITSfileLocation, string pAstapParams)
        {
            try
            {
                debugOutput = string.Empty;
                this.plateSolveSuccess = false;
                this.successRADegs = 0f;
                this.successDec = 0f;
                // The extra parameters are appended with no separator, so they must begin with a
                // space, e.g. C:\img\m31.fits with " -r 30 -log" gives -f "C:\img\m31.fits" -r 30
                // -log.
                string arguments = "-f \"" + pFITSfileLocation + "\"" + pAstapParams;
                ProcessStartInfo processInfo = new ProcessStartInfo(pASTAPexeLocation)
                {
                    Arguments = arguments,
                    RedirectStandardOutput = true,
                    UseShellExecute = false,
                    WindowStyle = ProcessWindowStyle.Normal
                };
                using (Process process = Process.Start(processInfo))
                {
                    // The redirected output is drained before WaitForExit so the child cannot
                    // block on a full output pipe.
                    process.StandardOutput.ReadToEnd();
                    process.WaitForExit();
                }
                // The log file is only read when the parameter text contains -log; otherwise a
                // note takes its place.
                if (pAstapParams.Contains("-log"))
                    this.debugOutput = this.ReadLogFile(pFITSfileLocation);
                else
                    this.debugOutput = "-log option was not specified\r\n";
                string iniErrMsg = string.Empty;
                float plateRA = 0f;
                float plateDec = 0f;
                if (this.ReadINIFile(pFITSfileLocation, ref iniErrMsg, ref plateRA, ref plateDec))
                {
                    this.plateSolveSuccess = true;
                    this.successRADegs = plateRA;
                    this.successDec = plateDec;
                    // The success text is appended after the log text, so debugOutput holds both.
                    this.debugOutput += "Plate solve successful";
                }
                else
                {
                    this.debugOutput += iniErrMsg;
                    this.plateSolveSuccess = false;
                    this.successRADegs = 0f;
                    this.successDec = 0f;
                }
            }
            catch (Exception ex)
            {
                // The exception message and the method name are passed to AwbMsg.MsgFatal.
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private string ReadLogFile(string pImagePath)
        {
            string logData = string.Empty;
            // The path swaps the image's extension for .log in the same folder, e.g.
            // C:\img\m31.fits gives C:\img\m31.log.
            string logFilePath = Path.GetDirectoryName(pImagePath) + "\\" + Path.GetFileNameWithoutExtension(pImagePath) + ".log";
            if (File.Exists(logFilePath))
                logData = File.ReadAllText(logFilePath);
            else
                logData = "Could not find log file: " + logFilePath;
            return logData;
        }

        private bool ReadINIFile(string pImagePath, ref string errMsg, ref float pRA, ref float pDec)
        {
            errMsg = string.Empty;
            pRA = 0f;
            pDec = 0f;
            string iniFilePath = Path.GetDirectoryName(pImagePath) + "\\" + Path.GetFileNameWithoutExtension(pImagePath) + ".ini";
            if (!File.Exists(iniFilePath))
            {
                errMsg = "Could not find ini file: " + iniFilePath;
                return false;
            }
            return this.GetINIResults(iniFilePath, ref errMsg, ref pRA, ref pDec);
        }

        private bool GetINIResults(string pIniFile, ref string errMsg, ref float pRA, ref float pDec)
        {
            pRA = 0f;
            pDec = 0f;
            errMsg = string.Empty;
            string[] lines = File.ReadAllLines(pIniFile);
            if (lines.Length == 0)
            {
                errMsg = "The .ini file looks corrupt - first line must be PLTSOLVD=T or F.";
                return false;
            }
            else if (lines[0].Length == 10 && lines[0].Substring(0, 9) == "PLTSOLVD=")
            {
                if (lines[0].Substring(9, 1) == "T")
                {
                    // CRVAL1 and CRVAL2 are parsed with the invariant culture, so a '.' decimal
                    // point is expected whatever the local settings.
                    pRA = (float)Convert.ToDouble(this.GetINIEntryValue("CRVAL1", lines), CultureInfo.InvariantCulture);
                    pDec = (float)Convert.ToDouble(this.GetINIEntryValue("CRVAL2", lines), CultureInfo.InvariantCulture);
                    return true;
                }
                // The solver's ERROR text follows the prefix; it is empty when the file has no
                // ERROR line.
                errMsg = "Plate solve failed. " + this.GetINIEntryValue("ERROR", lines);
                return false;
            }
            else
            {
                errMsg = "The .ini file looks corrupt - first line must be PLTSOLVD=T or F.";
                return false;
            }
        }

        /// <summary>
        /// The first line that starts with the name wins, and the value is everything after the
        /// name and one more character, e.g. "CRVAL1=10.68" gives "10.68". An empty string is
        /// returned when no line matches.
        /// </summary>
        private string GetINIEntryValue(string pEntryName, string[] pINIrecords)
        {
            string iniEntryValue = string.Empty;
            for (int i = 0; i < pINIrecords.Length; ++i)
            {
                if (pINIrecords[i].StartsWith(pEntryName, StringComparison.Ordinal))
                {
                    iniEntryValue = pINIrecords[i].Substring(pEntryName.Length + 1);
                    break;
                }
            }
            return iniEntryValue;
        }
    }
}
