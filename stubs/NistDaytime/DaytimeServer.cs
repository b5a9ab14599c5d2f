// Stand-in for the NIST DAYTIME server (RFC 867, time.nist.gov port 13) that AWBTime/AWBTimeFrmMain.cs
// asks for the time. It listens on 127.0.0.1 only and answers each connection with one line in the
// NIST format, computed from this machine's clock, then closes the connection:
//   JJJJJ YY-MM-DD HH:MM:SS TT L H msADV UTC(NIST) OTM
// JJJJJ = Modified Julian Date, TT = United States daylight-saving code, L = leap-second flag,
// H = health (0 = healthy), msADV = milliseconds the time is advanced for the network delay (none on
// loopback), OTM = on-time marker.
// Command line: mono NistDaytime.exe [port]   (port 13 by default; 0 takes a free port)
// From a test: var s = new NistDaytime.DaytimeServer(); int port = s.Start(0); ... s.Stop();
using System;
using System.Globalization;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace NistDaytime
{
    public sealed class DaytimeServer
    {
        private TcpListener listener;
        private Thread acceptThread;

        /// <summary>The port listened on once started.</summary>
        public int Port { get; private set; }

        /// <summary>Starts listening on 127.0.0.1 and returns the port (pass 0 for a free one).</summary>
        public int Start(int port)
        {
            listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            Port = ((IPEndPoint)listener.LocalEndpoint).Port;
            acceptThread = new Thread(AcceptLoop) { IsBackground = true, Name = "NIST daytime stand-in" };
            acceptThread.Start();
            return Port;
        }

        public void Stop()
        {
            listener?.Stop();
        }

        private void AcceptLoop()
        {
            try
            {
                while (true)
                {
                    using (TcpClient client = listener.AcceptTcpClient())
                    {
                        // The real server frames its line with a line feed before and after.
                        byte[] reply = Encoding.ASCII.GetBytes("\n" + Line(DateTime.UtcNow) + "\n");
                        client.GetStream().Write(reply, 0, reply.Length);
                    }
                }
            }
            catch (SocketException)
            {
                // Stop() closes the listener, which ends the blocking accept.
            }
            catch (ObjectDisposedException)
            {
            }
        }

        /// <summary>The daytime line for a UTC instant, e.g. "60000 23-02-25 12:34:56 00 0 0 0.0 UTC(NIST) *".</summary>
        public static string Line(DateTime utc)
        {
            int mjd = (utc.Date - new DateTime(1858, 11, 17)).Days;
            return mjd.ToString(CultureInfo.InvariantCulture) + " "
                + utc.ToString("yy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) + " "
                + DstCode(utc.Date).ToString("00", CultureInfo.InvariantCulture) + " "
                + LeapFlag(utc) + " 0 0.0 UTC(NIST) *";
        }

        /// <summary>
        /// 00 in standard time and 50 in daylight time (United States rules since 2007: from the second
        /// Sunday of March to the first Sunday of November). In the month of a change the code counts
        /// down the days to it: to 51 on the day daylight time starts, to 1 on the day it ends.
        /// </summary>
        public static int DstCode(DateTime date)
        {
            DateTime start = NthSunday(date.Year, 3, 2);
            DateTime end = NthSunday(date.Year, 11, 1);
            if (date.Month == 3 && date <= start) return 51 + (start - date).Days;
            if (date.Month == 11 && date <= end) return 1 + (end - date).Days;
            return date > start && date < end ? 50 : 0;
        }

        private static DateTime NthSunday(int year, int month, int n)
        {
            DateTime first = new DateTime(year, month, 1);
            return first.AddDays(((7 - (int)first.DayOfWeek) % 7) + 7 * (n - 1));
        }

        // Months (yyyymm) at whose end a positive leap second was inserted; none has been announced
        // since the one at the end of December 2016.
        private static readonly int[] LeapSecondMonths =
        {
            197206, 197212, 197312, 197412, 197512, 197612, 197712, 197812, 197912, 198106, 198206, 198306,
            198506, 198712, 198912, 199012, 199206, 199306, 199406, 199512, 199706, 199812, 200512, 200812,
            201206, 201506, 201612
        };

        /// <summary>1 during a month that ends with a leap second, else 0.</summary>
        public static int LeapFlag(DateTime utc)
        {
            return Array.IndexOf(LeapSecondMonths, utc.Year * 100 + utc.Month) >= 0 ? 1 : 0;
        }

        public static void Main(string[] args)
        {
            int port = args.Length > 0 ? int.Parse(args[0], CultureInfo.InvariantCulture) : 13;
            var server = new DaytimeServer();
            server.Start(port);
            Console.WriteLine("NIST daytime stand-in listening on 127.0.0.1:" + server.Port.ToString(CultureInfo.InvariantCulture));
            Thread.Sleep(Timeout.Infinite);
        }
    }
}
