// Stand-in for the UCAC4 star catalogue reader library that astro.UCAC4Utils (astro/supporting.cs) calls as
// new UCAC4.Ucac4Star.Ucac4Reader(path).QueryCone(raDeg, decDeg, radiusDeg, epoch); frmPlanisphere.Handlers.cs
// imports the type with "using static UCAC4". It reads the catalogue's own binary zone files: z001..z900,
// one per 0.2 degree band of declination from the south pole, each a run of 78-byte little-endian records
// sorted by RA, of which it uses RA and south pole distance at J2000.0 (mas), the model and aperture
// magnitudes (mmag) and the proper motions (0.1 mas/yr). Within a zone it finds the RA range by binary
// search over the RA-sorted records, so it does not need u4index.asc (which only speeds up the same lookup).
// Each result's ToString() is "ra dec mag" (degrees, invariant culture) at the epoch asked for.
// MakeCatalogue writes a tiny catalogue folder in the same format (all 900 zone files and u4index.asc)
// for tests and tries.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;

public static class UCAC4
{
    private const int RecordSize = 78;
    private const int Zones = 900;
    private const int ZoneMas = 720000;          // 0.2 degree in milliarcseconds
    private const int RaBins = 1440;             // index bins of 0.25 degree in RA
    private const int RaBinMas = 900000;
    private const double MasPerDegree = 3600000.0;
    private const short NoMagnitude = 20000;     // mmag value the catalogue uses for a missing magnitude
    private const short ProperMotionTooLarge = 32767; // such stars keep their motion in a separate file

    private static string ZoneFile(string folder, int zone)
    {
        return Path.Combine(folder, "z" + zone.ToString("000", CultureInfo.InvariantCulture));
    }

    public sealed class Ucac4Star
    {
        public double RA { get; }
        public double Dec { get; }
        public double Mag { get; }

        public Ucac4Star(double ra, double dec, double mag)
        {
            RA = ra;
            Dec = dec;
            Mag = mag;
        }

        public override string ToString()
        {
            return RA.ToString("0.0000000", CultureInfo.InvariantCulture) + " "
                 + Dec.ToString("0.0000000", CultureInfo.InvariantCulture) + " "
                 + Mag.ToString("0.000", CultureInfo.InvariantCulture);
        }

        public sealed class Ucac4Reader
        {
            private readonly string folder;

            public Ucac4Reader(string path)
            {
                folder = path;
            }

            /// <summary>
            /// The stars within radiusDeg of (raDeg, decDeg) at the given epoch (a year, e.g. 2025.0): the
            /// catalogue positions are for J2000.0 and are moved by their proper motions to the epoch.
            /// </summary>
            public List<Ucac4Star> QueryCone(double raDeg, double decDeg, double radiusDeg, double epoch)
            {
                var result = new List<Ucac4Star>();
                double years = epoch - 2000.0;
                // Search wider by the furthest a star can move in the catalogue, then keep the ones
                // inside the cone at the epoch.
                double search = radiusDeg + Math.Abs(years) * (ProperMotionTooLarge / 10.0) / MasPerDegree;
                double decLow = Math.Max(-90.0, decDeg - search);
                double decHigh = Math.Min(90.0, decDeg + search);
                int zoneLow = Math.Min(Zones, (int)((decLow + 90.0) * MasPerDegree) / ZoneMas + 1);
                int zoneHigh = Math.Min(Zones, (int)((decHigh + 90.0) * MasPerDegree) / ZoneMas + 1);

                var raRanges = new List<double[]>();
                double cosDec = Math.Cos(decDeg * Math.PI / 180.0);
                if (decLow <= -90.0 || decHigh >= 90.0 || Math.Sin(search * Math.PI / 180.0) >= cosDec)
                {
                    raRanges.Add(new[] { 0.0, 360.0 });
                }
                else
                {
                    double half = Math.Asin(Math.Sin(search * Math.PI / 180.0) / cosDec) * 180.0 / Math.PI;
                    double low = raDeg - half, high = raDeg + half;
                    if (low < 0) { raRanges.Add(new[] { low + 360.0, 360.0 }); low = 0; }
                    if (high >= 360.0) { raRanges.Add(new[] { 0.0, high - 360.0 }); high = 360.0; }
                    raRanges.Add(new[] { low, high });
                }

                byte[] rec = new byte[RecordSize];
                for (int zone = zoneLow; zone <= zoneHigh; zone++)
                {
                    using (var fs = new FileStream(ZoneFile(folder, zone), FileMode.Open, FileAccess.Read))
                    {
                        long count = fs.Length / RecordSize;
                        foreach (double[] range in raRanges)
                        {
                            long i = FirstAtOrAfter(fs, count, (long)(range[0] * MasPerDegree));
                            long highMas = (long)(range[1] * MasPerDegree);
                            fs.Seek(i * RecordSize, SeekOrigin.Begin);
                            for (; i < count; i++)
                            {
                                ReadRecord(fs, rec);
                                if (BitConverter.ToInt32(rec, 0) > highMas) break;
                                Ucac4Star star = AtEpoch(rec, years);
                                if (Separation(raDeg, decDeg, star.RA, star.Dec) <= radiusDeg) result.Add(star);
                            }
                        }
                    }
                }
                return result;
            }

            /// <summary>Index of the first record of a zone whose RA is at least raMas (records are sorted by RA).</summary>
            private static long FirstAtOrAfter(FileStream fs, long count, long raMas)
            {
                byte[] ra = new byte[4];
                long low = 0, high = count;
                while (low < high)
                {
                    long mid = (low + high) / 2;
                    fs.Seek(mid * RecordSize, SeekOrigin.Begin);
                    ReadRecord(fs, ra);
                    if (BitConverter.ToInt32(ra, 0) < raMas) low = mid + 1; else high = mid;
                }
                return low;
            }

            private static void ReadRecord(Stream s, byte[] buffer)
            {
                int done = 0;
                while (done < buffer.Length)
                {
                    int n = s.Read(buffer, done, buffer.Length - done);
                    if (n <= 0) throw new EndOfStreamException("UCAC4 zone file ends inside a record");
                    done += n;
                }
            }

            /// <summary>
            /// A record's position moved by its proper motion (RA motion is given times cos Dec) over the
            /// years from J2000.0, and its model magnitude (the aperture magnitude where there is none).
            /// </summary>
            private static Ucac4Star AtEpoch(byte[] rec, double years)
            {
                double ra = BitConverter.ToInt32(rec, 0) / MasPerDegree;
                double dec = BitConverter.ToInt32(rec, 4) / MasPerDegree - 90.0;
                short magm = BitConverter.ToInt16(rec, 8);
                short maga = BitConverter.ToInt16(rec, 10);
                short pmRa = BitConverter.ToInt16(rec, 24);
                short pmDec = BitConverter.ToInt16(rec, 26);
                if (pmRa != ProperMotionTooLarge && pmDec != ProperMotionTooLarge)
                {
                    double cosDec = Math.Cos(dec * Math.PI / 180.0);
                    if (cosDec > 1e-9) ra += pmRa / 10.0 * years / MasPerDegree / cosDec;
                    dec += pmDec / 10.0 * years / MasPerDegree;
                }
                ra = ((ra % 360.0) + 360.0) % 360.0;
                return new Ucac4Star(ra, dec, (magm != NoMagnitude ? magm : maga) / 1000.0);
            }

            private static double Separation(double ra1, double dec1, double ra2, double dec2)
            {
                double r = Math.PI / 180.0;
                double sdDec = Math.Sin((dec2 - dec1) * r / 2), sdRa = Math.Sin((ra2 - ra1) * r / 2);
                double h = sdDec * sdDec + Math.Cos(dec1 * r) * Math.Cos(dec2 * r) * sdRa * sdRa;
                return 2 * Math.Asin(Math.Min(1.0, Math.Sqrt(h))) / r;
            }
        }
    }

    /// <summary>
    /// Writes a small catalogue in the UCAC4 file layout into folder: z001..z900 (most of them empty) and
    /// u4index.asc (per zone and 0.25 degree RA bin: stars before the bin, stars in it, zone, bin). Each star
    /// is { RA deg, Dec deg, magnitude } at J2000.0, optionally followed by its proper motions in mas/yr
    /// (RA times cos Dec, then Dec).
    /// </summary>
    public static void MakeCatalogue(string folder, params double[][] stars)
    {
        Directory.CreateDirectory(folder);
        var zones = new List<double[]>[Zones + 1];
        for (int z = 1; z <= Zones; z++) zones[z] = new List<double[]>();
        foreach (double[] s in stars)
        {
            long spd = (long)Math.Round((s[1] + 90.0) * MasPerDegree);
            zones[(int)Math.Min(Zones, spd / ZoneMas + 1)].Add(s);
        }

        int runningNumber = 0;
        char[] line = new char[25];
        line[24] = '\n';
        using (var index = new StreamWriter(Path.Combine(folder, "u4index.asc"), false, Encoding.ASCII, 1 << 16))
        {
            for (int z = 1; z <= Zones; z++)
            {
                List<double[]> inZone = zones[z].OrderBy(s => RaMas(s[0])).ToList();
                var bytes = new List<byte>();
                foreach (double[] s in inZone)
                {
                    var rec = new byte[RecordSize];
                    short mag = (short)Math.Round(s[2] * 1000.0);
                    Put(rec, 0, BitConverter.GetBytes(RaMas(s[0])));
                    Put(rec, 4, BitConverter.GetBytes((int)Math.Round((s[1] + 90.0) * MasPerDegree)));
                    Put(rec, 8, BitConverter.GetBytes(mag));                                   // model magnitude
                    Put(rec, 10, BitConverter.GetBytes(mag));                                  // aperture magnitude
                    Put(rec, 20, BitConverter.GetBytes((short)10000));                         // central epochs 2000.00
                    Put(rec, 22, BitConverter.GetBytes((short)10000));
                    if (s.Length >= 5)
                    {
                        Put(rec, 24, BitConverter.GetBytes((short)Math.Round(s[3] * 10.0)));
                        Put(rec, 26, BitConverter.GetBytes((short)Math.Round(s[4] * 10.0)));
                    }
                    for (int k = 0; k < 5; k++) Put(rec, 46 + 2 * k, BitConverter.GetBytes(NoMagnitude)); // no APASS magnitudes
                    Put(rec, 68, BitConverter.GetBytes(++runningNumber));                      // unique star number
                    bytes.AddRange(rec);
                }
                File.WriteAllBytes(ZoneFile(folder, z), bytes.ToArray());

                var perBin = new int[RaBins + 1];
                foreach (double[] s in inZone) perBin[Math.Min(RaBins, RaMas(s[0]) / RaBinMas + 1)]++;
                int before = 0;
                for (int bin = 1; bin <= RaBins; bin++)
                {
                    int inBin = perBin[bin];
                    RightAligned(line, 0, 8, before);
                    RightAligned(line, 8, 7, inBin);
                    RightAligned(line, 15, 4, z);
                    RightAligned(line, 19, 5, bin);
                    index.Write(line);
                    before += inBin;
                }
            }
        }
    }

    /// <summary>Writes value right-aligned in line[start .. start+width-1], padded with spaces.</summary>
    private static void RightAligned(char[] line, int start, int width, int value)
    {
        for (int i = start + width - 1; i >= start; i--)
        {
            line[i] = i == start + width - 1 || value > 0 ? (char)('0' + value % 10) : ' ';
            value /= 10;
        }
    }

    private static int RaMas(double raDeg)
    {
        return (int)Math.Round((((raDeg % 360.0) + 360.0) % 360.0) * MasPerDegree);
    }

    private static void Put(byte[] rec, int offset, byte[] value)
    {
        // The files are little-endian, as BitConverter is on the machines Mono runs on here.
        Array.Copy(value, 0, rec, offset, value.Length);
    }
}
