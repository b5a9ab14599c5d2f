// Stand-in for ASCOM.Com.DriverAccess (outside library and devices, not available here): a
// simulated mount, camera, focuser and filter wheel whose state follows the clock, with the members
// the program calls. Each takes a device id; an empty id fails as an unknown driver does.
using System;
using System.Threading.Tasks;
using ASCOM.Common.DeviceInterfaces;

namespace ASCOM.Com.DriverAccess
{
    public abstract class Device : IDisposable
    {
        protected Device(string pProgId)
        {
            if (string.IsNullOrEmpty(pProgId))
                throw new ArgumentException("No ASCOM driver for an empty device id");
            Name = pProgId;
        }

        public bool Connected { get; set; }
        public string Name { get; }
        public string Description => "Simulated " + GetType().Name.ToLowerInvariant();
        public string DriverInfo => "Stand-in driver for " + Name;
        public string DriverVersion => "1.0";
        public short InterfaceVersion => 2;

        public void Dispose()
        {
            Connected = false;
        }
    }

    public class TrackingRates
    {
    }

    /// <summary>
    /// A simulated mount. A slew moves RA and Dec from where the mount was toward the target over
    /// a few seconds (one second plus one more per 30 degrees); the position, Slewing, the
    /// sidereal time and Altitude/Azimuth are worked out from the clock each time they are read,
    /// so a caller that waits on the UI thread without pumping messages sees the slew progress.
    /// With tracking off the mount stays still against the ground, so its RA grows with the
    /// sidereal time.
    /// </summary>
    public class Telescope : Device
    {
        private const double SiderealPerSolar = 1.00273790935;
        private double fromRA, fromDec, toRA, toDec;
        private DateTime slewStart, trackingStoppedAt;
        private double slewSeconds;
        private bool tracking = true;

        public Telescope(string pProgId) : base(pProgId)
        {
        }

        public bool AtPark { get; private set; }
        public bool AtHome => false;
        public bool CanSlew => true;
        public bool CanSlewAsync => true;
        public bool CanSync => true;
        public bool CanUnpark => true;
        public double TargetRightAscension { get; set; }
        public double TargetDeclination { get; set; }
        public double SiteLatitude { get; set; }
        /// <summary>Degrees, east positive.</summary>
        public double SiteLongitude { get; set; }
        public DateTime UTCDate => DateTime.UtcNow;

        public bool Slewing => slewSeconds > 0 && (DateTime.UtcNow - slewStart).TotalSeconds < slewSeconds;

        public bool Tracking
        {
            get => tracking;
            set
            {
                if (value == tracking)
                    return;
                Hold(RightAscension, Declination);
                tracking = value;
                trackingStoppedAt = DateTime.UtcNow;
            }
        }

        /// <summary>Hours.</summary>
        public double RightAscension
        {
            get
            {
                double ra = toRA;
                if (Slewing)
                {
                    double part = (DateTime.UtcNow - slewStart).TotalSeconds / slewSeconds;
                    double delta = toRA - fromRA;
                    if (delta > 12.0) delta -= 24.0;
                    if (delta < -12.0) delta += 24.0;
                    ra = fromRA + delta * part;
                }
                if (!tracking)
                    ra += (DateTime.UtcNow - trackingStoppedAt).TotalHours * SiderealPerSolar;
                return Hours(ra);
            }
        }

        /// <summary>Degrees.</summary>
        public double Declination => Slewing ? fromDec + (toDec - fromDec) * (DateTime.UtcNow - slewStart).TotalSeconds / slewSeconds : toDec;

        public double Altitude => Horizon(out _);

        public double Azimuth
        {
            get
            {
                Horizon(out double azimuth);
                return azimuth;
            }
        }

        public void SlewToTargetAsync()
        {
            if (AtPark)
                throw new InvalidOperationException("SlewToTargetAsync: the mount is parked");
            if (TargetRightAscension < 0.0 || TargetRightAscension >= 24.0 || TargetDeclination < -90.0 || TargetDeclination > 90.0)
                throw new ArgumentOutOfRangeException(nameof(TargetRightAscension), "SlewToTargetAsync: target RA " + TargetRightAscension + " h, Dec " + TargetDeclination + " deg is out of range");
            double ra = RightAscension, dec = Declination;
            const double rad = Math.PI / 180.0;
            double cosDistance = Math.Sin(dec * rad) * Math.Sin(TargetDeclination * rad) + Math.Cos(dec * rad) * Math.Cos(TargetDeclination * rad) * Math.Cos((ra - TargetRightAscension) * 15.0 * rad);
            double degrees = Math.Acos(Math.Max(-1.0, Math.Min(1.0, cosDistance))) / rad;
            Hold(ra, dec);
            fromRA = ra;
            fromDec = dec;
            toRA = TargetRightAscension;
            toDec = TargetDeclination;
            slewStart = DateTime.UtcNow;
            slewSeconds = 1.0 + degrees / 30.0;
        }

        /// <summary>Stops where the slew has got to.</summary>
        public void AbortSlew()
        {
            Hold(RightAscension, Declination);
        }

        public void SyncToCoordinates(double pRAHours, double pDecDeg)
        {
            if (pRAHours < 0.0 || pRAHours >= 24.0 || pDecDeg < -90.0 || pDecDeg > 90.0)
                throw new ArgumentOutOfRangeException(nameof(pRAHours), "SyncToCoordinates: RA " + pRAHours + " h, Dec " + pDecDeg + " deg is out of range");
            Hold(pRAHours, pDecDeg);
        }

        public void Unpark()
        {
            AtPark = false;
        }

        /// <summary>Ends any slew and keeps the mount at RA/Dec from now on.</summary>
        private void Hold(double pRA, double pDec)
        {
            slewSeconds = 0;
            toRA = pRA;
            toDec = pDec;
            trackingStoppedAt = DateTime.UtcNow;
        }

        private static double Hours(double pHours)
        {
            pHours %= 24.0;
            return pHours < 0 ? pHours + 24.0 : pHours;
        }

        /// <summary>Altitude (returned) and azimuth from north through east, degrees, now at the site.</summary>
        private double Horizon(out double pAzimuth)
        {
            const double rad = Math.PI / 180.0;
            // Local sidereal time from the mean sidereal time at Greenwich (degrees since J2000.0).
            double days = (DateTime.UtcNow - new DateTime(2000, 1, 1, 12, 0, 0, DateTimeKind.Utc)).TotalDays;
            double hourAngle = (280.46061837 + 360.98564736629 * days + SiteLongitude - RightAscension * 15.0) * rad;
            double lat = SiteLatitude * rad, dec = Declination * rad;
            double sinAlt = Math.Sin(lat) * Math.Sin(dec) + Math.Cos(lat) * Math.Cos(dec) * Math.Cos(hourAngle);
            double az = Math.Atan2(-Math.Sin(hourAngle) * Math.Cos(dec), Math.Sin(dec) * Math.Cos(lat) - Math.Cos(dec) * Math.Sin(lat) * Math.Cos(hourAngle)) / rad;
            pAzimuth = az < 0 ? az + 360.0 : az;
            return Math.Asin(sinAlt) / rad;
        }
    }


    /// <summary>
    /// A small monochrome camera looking at a fixed star field. An exposure lasts its length and
    /// then reads out for half a second; the state and ImageReady are worked out from the clock
    /// when read, so a caller that waits on the UI thread sees the exposure end. The image is
    /// computed for the exposure: sky and stars collect light in proportion to its length and the
    /// gain, over the bias and noise, and clip at MaxADU.
    /// </summary>
    public class Camera : Device
    {
        private const double ReadoutSeconds = 0.5, Bias = 300.0, SkyPerSecond = 40.0;
        private DateTime exposureStart;
        private bool started;
        private readonly Random noise = new Random();

        /// <summary>The stars: x and y in sensor pixels, and the ADU per second at their centre at gain 100.</summary>
        private static readonly double[][] stars = StarPattern();

        public Camera(string pProgId) : base(pProgId)
        {
            NumX = CameraXSize;
            NumY = CameraYSize;
        }

        public CameraState CameraState
        {
            get
            {
                if (!started)
                    return CameraState.Idle;
                double elapsed = Elapsed;
                return elapsed < LastExposureDuration ? CameraState.Exposing : elapsed < LastExposureDuration + ReadoutSeconds ? CameraState.Download : CameraState.Idle;
            }
        }

        public SensorType SensorType => SensorType.Monochrome;
        /// <summary>Only colour sensors have a Bayer offset.</summary>
        public short BayerOffsetX => throw new NotSupportedException("BayerOffsetX: the sensor is monochrome");
        public bool CanAbortExposure => true;
        public bool CanStopExposure => true;
        public bool CanAsymmetricBin => true;
        public bool CanFastReadout => false;
        public bool CanSetCCDTemperature => false;
        public double ExposureMin => 0.001;
        public double ExposureMax => 3600.0;
        public short MaxBinX => 4;
        public short MaxBinY => 4;
        public short Gain { get; set; } = 100;
        public short GainMin => 0;
        public short GainMax => 500;
        public int CameraXSize => 640;
        public int CameraYSize => 480;
        /// <summary>The subframe's size; it starts at the sensor's corner.</summary>
        public int NumX { get; set; }
        public int NumY { get; set; }
        public int MaxADU => 65535;
        public double LastExposureDuration { get; private set; }

        public bool ImageReady => started && Elapsed >= LastExposureDuration + ReadoutSeconds;

        private double Elapsed => (DateTime.UtcNow - exposureStart).TotalSeconds;

        public void StartExposure(double pSeconds, bool pLight)
        {
            if (pSeconds < ExposureMin || pSeconds > ExposureMax)
                throw new ArgumentOutOfRangeException(nameof(pSeconds), "StartExposure: " + pSeconds + " s is outside " + ExposureMin + " to " + ExposureMax + " s");
            LastExposureDuration = pSeconds;
            exposureStart = DateTime.UtcNow;
            started = true;
        }

        public void AbortExposure()
        {
            started = false;
        }

        /// <summary>The last exposure's pixels [x, y].</summary>
        public object ImageArray
        {
            get
            {
                if (!ImageReady)
                    throw new InvalidOperationException("ImageArray: no image is ready");
                double scale = LastExposureDuration * Gain / 100.0;
                var light = new double[NumX, NumY];
                foreach (double[] star in stars)
                {
                    // Each star is a round spot two pixels across (a Gaussian of sigma 1.2 px).
                    for (int x = Math.Max(0, (int)star[0] - 5); x <= Math.Min(NumX - 1, (int)star[0] + 5); x++)
                        for (int y = Math.Max(0, (int)star[1] - 5); y <= Math.Min(NumY - 1, (int)star[1] + 5); y++)
                        {
                            double dx = x - star[0], dy = y - star[1];
                            light[x, y] += star[2] * Math.Exp(-(dx * dx + dy * dy) / (2 * 1.2 * 1.2));
                        }
                }
                var pixels = new int[NumX, NumY];
                for (int x = 0; x < NumX; x++)
                    for (int y = 0; y < NumY; y++)
                    {
                        double signal = (light[x, y] + SkyPerSecond) * scale;
                        // Photon noise (the square root of the signal) and read noise of 10 ADU, from a normal deviate.
                        double normal = Math.Sqrt(-2.0 * Math.Log(1.0 - noise.NextDouble())) * Math.Cos(2.0 * Math.PI * noise.NextDouble());
                        double value = Bias + signal + normal * Math.Sqrt(signal + 100.0);
                        pixels[x, y] = (int)Math.Max(0.0, Math.Min(MaxADU, value));
                    }
                return pixels;
            }
        }

        /// <summary>Sixty stars spread over the sensor, from magnitude 0 (60000 ADU/s) to 4.5 (950 ADU/s).</summary>
        private static double[][] StarPattern()
        {
            var place = new Random(27);
            var pattern = new double[60][];
            for (int i = 0; i < pattern.Length; i++)
                pattern[i] = new[] { place.NextDouble() * 640.0, place.NextDouble() * 480.0, 60000.0 * Math.Pow(10.0, -0.4 * place.NextDouble() * 4.5) };
            return pattern;
        }
    }

    /// <summary>
    /// An absolute focuser with 20000 steps that moves at 1000 steps a second. Its position and
    /// IsMoving are worked out from the clock when read; a target outside 0 to MaxStep is refused.
    /// </summary>
    public class Focuser : Device
    {
        private const double StepsPerSecond = 1000.0;
        private int from = 5000, to = 5000;
        private DateTime moveStart;

        public Focuser(string pProgId) : base(pProgId)
        {
        }

        public bool Absolute => true;
        public int MaxStep => 20000;
        public double Temperature => 12.3;

        private double Elapsed => (DateTime.UtcNow - moveStart).TotalSeconds;

        public bool IsMoving => Elapsed < Math.Abs(to - from) / StepsPerSecond;

        public int Position => IsMoving ? from + Math.Sign(to - from) * (int)(Elapsed * StepsPerSecond) : to;

        public void Move(int pPosition)
        {
            if (pPosition < 0 || pPosition > MaxStep)
                throw new ArgumentOutOfRangeException(nameof(pPosition), "Move: position " + pPosition + " is outside the focuser's range 0 to " + MaxStep);
            from = Position;
            to = pPosition;
            moveStart = DateTime.UtcNow;
        }

        /// <summary>Stops where the move has got to.</summary>
        public void Halt()
        {
            from = to = Position;
        }

        /// <summary>Starts the move; the task ends when the focuser stops.</summary>
        public async Task MoveAsync(int pPosition)
        {
            Move(pPosition);
            while (IsMoving)
                await Task.Delay(50).ConfigureAwait(false);
        }

        public Task HaltAsync()
        {
            Halt();
            return Task.CompletedTask;
        }
    }

    /// <summary>
    /// An eight-slot filter wheel. Asked for a slot it turns the shorter way round, a quarter of a
    /// second per slot, and Position reads -1 until it is there (worked out from the clock when
    /// read). Slots are numbered from 0.
    /// </summary>
    public class FilterWheel : Device
    {
        private const double SecondsPerSlot = 0.25;
        private short from, to;
        private DateTime moveStart;

        public FilterWheel(string pProgId) : base(pProgId)
        {
        }

        public string[] Names => new[] { "L", "Red", "Green", "Blue", "Ha", "OIII", "SII", "Dark" };

        public short Position
        {
            get
            {
                int slots = Math.Abs(to - from);
                slots = Math.Min(slots, Names.Length - slots);
                return (DateTime.UtcNow - moveStart).TotalSeconds < slots * SecondsPerSlot ? (short)-1 : to;
            }
            set
            {
                if (value < 0 || value >= Names.Length)
                    throw new ArgumentOutOfRangeException(nameof(value), "Position: slot " + value + " is outside 0 to " + (Names.Length - 1));
                from = to;
                to = value;
                moveStart = DateTime.UtcNow;
            }
        }
    }
}
