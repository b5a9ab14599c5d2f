// Stand-in for the external plate solver ASTAP (astap.exe), started by AWB_Plate_Solver/PlateSolverHelper.cs
// as   astap.exe -f "<image.fit>" -r <deg> -fov 0 -ra <hours> -spd <dec+90> -log
// It reads the FITS file it is given (2880-byte blocks of 80-character header cards) and writes beside it
// <image>.ini (PLTSOLVD=T with CRVAL1 = RA of the image centre in degrees and CRVAL2 = its Dec, or
// PLTSOLVD=F with ERROR=...) and, with -log, <image>.log. It has no star database: the solution is
// computed from the pointing the file's own header gives, in this order: a celestial WCS (CRVAL1/2 with
// CRPIX1/2 and CD1_1..CD2_2 or CDELT1/2 and CROTA2, projected to the image centre), RA/DEC, OBJCTRA/OBJCTDEC.
// As the caller's comments say, -ra/-spd are only hints and are not used when a file is given.
// Nothing is written to standard output (the caller redirects it and reads it to the end). Exit code 0 when
// solved, 1 when not.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;

namespace Astap
{
    public static class AstapStandIn
    {
        private const int BlockSize = 2880;
        private const int CardSize = 80;

        public static int Main(string[] args)
        {
            string fitsPath = null;
            bool writeLog = false;
            for (int i = 0; i < args.Length; i++)
            {
                if (args[i] == "-f" && i + 1 < args.Length) fitsPath = args[++i];
                else if (args[i] == "-log") writeLog = true;
            }
            if (fitsPath == null)
            {
                Console.Error.WriteLine("astap stand-in: no image given (-f \"file\")");
                return 2;
            }

            var log = new StringBuilder();
            log.AppendLine("Plate solver stand-in (no star database; the solution comes from the image header)");
            log.AppendLine("Arguments: " + string.Join(" ", args));
            log.AppendLine("Image: " + fitsPath);

            string error = null;
            double ra = 0, dec = 0;
            try
            {
                Dictionary<string, string> header = ReadHeader(fitsPath, out error);
                if (error == null && !Solve(header, log, out ra, out dec, out error))
                    error = error ?? "No pointing in the FITS header (no CRVAL1/CRVAL2, RA/DEC or OBJCTRA/OBJCTDEC)";
            }
            catch (Exception ex)
            {
                error = "Can not read the image: " + ex.Message;
            }

            string dir = Path.GetDirectoryName(Path.GetFullPath(fitsPath));
            string baseName = Path.Combine(dir, Path.GetFileNameWithoutExtension(fitsPath));
            var ini = new StringBuilder();
            if (error == null)
            {
                ini.AppendLine("PLTSOLVD=T");
                ini.AppendLine("CRVAL1=" + ra.ToString("0.000000", CultureInfo.InvariantCulture));
                ini.AppendLine("CRVAL2=" + dec.ToString("0.000000", CultureInfo.InvariantCulture));
                log.AppendLine("Solution: RA " + ra.ToString("0.000000", CultureInfo.InvariantCulture)
                               + " deg, Dec " + dec.ToString("0.000000", CultureInfo.InvariantCulture) + " deg");
            }
            else
            {
                ini.AppendLine("PLTSOLVD=F");
                ini.AppendLine("ERROR=" + error);
                log.AppendLine("No solution: " + error);
            }
            File.WriteAllText(baseName + ".ini", ini.ToString());
            if (writeLog) File.WriteAllText(baseName + ".log", log.ToString());
            return error == null ? 0 : 1;
        }

        /// <summary>
        /// The primary header's keyword values (string values without quotes), read card by card up to
        /// END; error is set when the file is not a FITS file.
        /// </summary>
        public static Dictionary<string, string> ReadHeader(string path, out string error)
        {
            var header = new Dictionary<string, string>(StringComparer.Ordinal);
            byte[] bytes = File.ReadAllBytes(path);
            error = null;
            if (bytes.Length < BlockSize || !Card(bytes, 0).Replace(" ", "").StartsWith("SIMPLE=T", StringComparison.Ordinal))
            {
                error = "Not a FITS file (the first card is not SIMPLE = T)";
                return header;
            }
            for (int pos = 0; pos + CardSize <= bytes.Length; pos += CardSize)
            {
                string card = Card(bytes, pos);
                string name = card.Substring(0, 8).Trim();
                if (name == "END") return header;
                // The value indicator is at column 9; the program's own writer puts BSCALE's one column later.
                int eq = card.IndexOf('=');
                if ((eq == 8 || eq == 9) && name != "COMMENT" && name != "HISTORY" && !header.ContainsKey(name))
                    header[name] = CardValue(card.Substring(eq + 1));
            }
            error = "Not a FITS file (the header has no END card)";
            return header;
        }

        private static string Card(byte[] bytes, int pos)
        {
            return Encoding.ASCII.GetString(bytes, pos, CardSize);
        }

        /// <summary>The value part of a card: a quoted string (with '' for a quote) or the text before a '/' comment.</summary>
        private static string CardValue(string s)
        {
            s = s.TrimStart();
            if (s.StartsWith("'", StringComparison.Ordinal))
            {
                var v = new StringBuilder();
                for (int i = 1; i < s.Length; i++)
                {
                    if (s[i] != '\'') v.Append(s[i]);
                    else if (i + 1 < s.Length && s[i + 1] == '\'') v.Append(s[++i]);
                    else break;
                }
                return v.ToString().Trim();
            }
            int slash = s.IndexOf('/');
            return (slash >= 0 ? s.Substring(0, slash) : s).Trim();
        }

        /// <summary>The RA and Dec (degrees) of the image centre from the header's pointing.</summary>
        public static bool Solve(Dictionary<string, string> h, StringBuilder log, out double ra, out double dec, out string error)
        {
            ra = dec = 0;
            error = null;
            if (Number(h, "CRVAL1", out double crval1) && Number(h, "CRVAL2", out double crval2))
            {
                log.AppendLine("Pointing from the WCS (CRVAL1/CRVAL2)");
                CentreFromWcs(h, crval1, crval2, out ra, out dec);
            }
            else if (h.ContainsKey("RA") && h.ContainsKey("DEC"))
            {
                // A plain number is in degrees; a sexagesimal text "HH MM SS" is in hours.
                log.AppendLine("Pointing from RA/DEC");
                if (!Angle(h["RA"], 15.0, out ra) || !Angle(h["DEC"], 1.0, out dec)) error = "RA/DEC in the FITS header can not be read";
            }
            else if (h.ContainsKey("OBJCTRA") && h.ContainsKey("OBJCTDEC"))
            {
                log.AppendLine("Pointing from OBJCTRA/OBJCTDEC");
                if (!Sexagesimal(h["OBJCTRA"], out double hours) || !Sexagesimal(h["OBJCTDEC"], out dec)) error = "OBJCTRA/OBJCTDEC in the FITS header can not be read";
                ra = hours * 15.0;
            }
            else return false;

            if (error != null) return false;
            ra = ((ra % 360.0) + 360.0) % 360.0;
            if (double.IsNaN(ra) || double.IsNaN(dec) || Math.Abs(dec) > 90.0)
            {
                error = "The pointing in the FITS header is out of range";
                return false;
            }
            return true;
        }

        /// <summary>
        /// Moves from the reference pixel to the image centre through the linear transform (CD matrix, or
        /// CDELT with CROTA2) and the inverse gnomonic (TAN) projection about CRVAL1/CRVAL2.
        /// </summary>
        private static void CentreFromWcs(Dictionary<string, string> h, double crval1, double crval2, out double ra, out double dec)
        {
            ra = crval1;
            dec = crval2;
            if (!Number(h, "NAXIS1", out double n1) || !Number(h, "NAXIS2", out double n2)
                || !Number(h, "CRPIX1", out double crpix1) || !Number(h, "CRPIX2", out double crpix2)) return;
            double dx = (n1 + 1) / 2 - crpix1;
            double dy = (n2 + 1) / 2 - crpix2;
            double x, y;
            if (Number(h, "CD1_1", out double cd11) && Number(h, "CD2_2", out double cd22))
            {
                Number(h, "CD1_2", out double cd12);
                Number(h, "CD2_1", out double cd21);
                x = cd11 * dx + cd12 * dy;
                y = cd21 * dx + cd22 * dy;
            }
            else if (Number(h, "CDELT1", out double cdelt1) && Number(h, "CDELT2", out double cdelt2))
            {
                Number(h, "CROTA2", out double rot);
                double c = Math.Cos(rot * Math.PI / 180), s = Math.Sin(rot * Math.PI / 180);
                x = cdelt1 * c * dx - cdelt2 * s * dy;
                y = cdelt1 * s * dx + cdelt2 * c * dy;
            }
            else return;

            double xi = x * Math.PI / 180, eta = y * Math.PI / 180;
            double a0 = crval1 * Math.PI / 180, d0 = crval2 * Math.PI / 180;
            double den = Math.Cos(d0) - eta * Math.Sin(d0);
            ra = (a0 + Math.Atan2(xi, den)) * 180 / Math.PI;
            dec = Math.Atan2(eta * Math.Cos(d0) + Math.Sin(d0), Math.Sqrt(xi * xi + den * den)) * 180 / Math.PI;
        }

        private static bool Number(Dictionary<string, string> h, string key, out double value)
        {
            value = 0;
            return h.TryGetValue(key, out string s) && double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out value);
        }

        /// <summary>A plain number as it is, or "HH MM SS" / "DD:MM:SS" text times unitsPerSexagesimal.</summary>
        private static bool Angle(string s, double unitsPerSexagesimal, out double value)
        {
            if (s.Trim().IndexOfAny(new[] { ' ', ':' }) < 0)
                return double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out value);
            bool ok = Sexagesimal(s, out value);
            value *= unitsPerSexagesimal;
            return ok;
        }

        /// <summary>"+DD MM SS.s", "HH:MM:SS" or "-DD MM" as a decimal value; the sign applies to the whole.</summary>
        private static bool Sexagesimal(string s, out double value)
        {
            value = 0;
            string[] parts = s.Trim().Split(new[] { ' ', ':' }, StringSplitOptions.RemoveEmptyEntries);
            if (parts.Length == 0 || parts.Length > 3) return false;
            bool negative = parts[0].StartsWith("-", StringComparison.Ordinal);
            double scale = 1;
            foreach (string p in parts)
            {
                if (!double.TryParse(p.TrimStart('+', '-'), NumberStyles.Float, CultureInfo.InvariantCulture, out double v)) return false;
                value += v / scale;
                scale *= 60;
            }
            if (negative) value = -value;
            return true;
        }
    }
}
