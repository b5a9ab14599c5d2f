// Stand-in for ASCOM.Com.DriverAccess (outside library and devices, not available here): a
// simulated mount whose state follows the clock, and a plain camera, focuser and filter wheel,
// with the members the program calls. Each takes a device id; an empty id fails as an unknown
// driver does.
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

    /// <summary>A small monochrome camera whose exposures finish when their time has passed.</summary>
    public class Camera : Device
    {
        private DateTime exposureStart;
        private bool exposing;
        private readonly Random noise = new Random();

        public Camera(string pProgId) : base(pProgId)
        {
            NumX = CameraXSize;
            NumY = CameraYSize;
        }

        public CameraState CameraState => exposing && !ImageReady ? CameraState.Exposing : CameraState.Idle;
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
        public int CameraXSize => 320;
        public int CameraYSize => 240;
        public int NumX { get; set; }
        public int NumY { get; set; }
        public int MaxADU => 65535;
        public double LastExposureDuration { get; private set; }

        public bool ImageReady => exposing && (DateTime.UtcNow - exposureStart).TotalSeconds >= LastExposureDuration;

        public void StartExposure(double pSeconds, bool pLight)
        {
            LastExposureDuration = pSeconds;
            exposureStart = DateTime.UtcNow;
            exposing = true;
        }

        public void AbortExposure()
        {
            exposing = false;
        }

        /// <summary>The exposure's pixels [x, y]: sky background with read noise.</summary>
        public object ImageArray
        {
            get
            {
                var pixels = new int[NumX, NumY];
                for (int x = 0; x < NumX; x++)
                    for (int y = 0; y < NumY; y++)
                        pixels[x, y] = 1000 + noise.Next(0, 50);
                return pixels;
            }
        }
    }

    /// <summary>An absolute focuser that reaches each position as it is asked.</summary>
    public class Focuser : Device
    {
        public Focuser(string pProgId) : base(pProgId)
        {
        }

        public bool Absolute => true;
        public bool IsMoving => false;
        public int Position { get; private set; } = 5000;
        public double Temperature => 12.3;

        public void Move(int pPosition)
        {
            Position = pPosition;
        }

        public void Halt()
        {
        }

        public Task MoveAsync(int pPosition)
        {
            Move(pPosition);
            return Task.FromResult(0);
        }

        public Task HaltAsync()
        {
            Halt();
            return Task.FromResult(0);
        }
    }

    /// <summary>An eight-slot filter wheel that is at each slot as it is asked.</summary>
    public class FilterWheel : Device
    {
        public FilterWheel(string pProgId) : base(pProgId)
        {
        }

        public short Position { get; set; }
        public string[] Names => new[] { "L", "R", "G", "B", "Ha", "OIII", "SII", "Dark" };
    }
}
