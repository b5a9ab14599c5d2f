using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using astro;
using astro.BAL;
using AWBTime;
using Xunit;
using static AstroCS.Tests.Screens;

namespace AstroCS.Tests
{
    /// <summary>
    /// Tools - NIST Time asks a daytime server for UTC, keeps a copy of it ticking beside the PC's
    /// clock, and shows the reply's fields in a pop-up. Every server here listens on 127.0.0.1.
    /// </summary>
    [Collection("The program")]
    public class NistTimeTests
    {
        private const string NotRecognised = "ERROR: The String format received from NIST was not recognised, please wait a few seconds and try again.";
        private readonly TheProgram app;

        public NistTimeTests(TheProgram pApp)
        {
            app = pApp;
        }

        [Fact]
        public void CallShowsTheServersUtcBesideThePCClock()
        {
            var server = new NistDaytime.DaytimeServer();
            PointAt(server.Start(0));
            try
            {
                AWBTimeFrmMain time = Open();
                DateTime before = DateTime.UtcNow;
                List<string> messages = app.Answering(() => Click(time, "btnCallNIST"));
                DateTime after = DateTime.UtcNow;
                Assert.Empty(messages);

                // The server read this machine's clock between the two readings (to the whole second).
                string shown = null;
                app.OnUI(() => shown = Text(time, "txtFormattedNISTDateTime"));
                DateTime nist = DateTime.Parse(shown, CultureInfo.CurrentCulture);
                Assert.InRange(nist, before.AddTicks(-(before.Ticks % TimeSpan.TicksPerSecond)), after);

                // After a tick the ticking NIST copy stands beside the PC's UTC: both show whole
                // seconds and step on their own one-second timers, so the copy may trail by the
                // fraction cut from the server's second and one step.
                Thread.Sleep(1500);
                string pattern = CultureInfo.CurrentCulture.DateTimeFormat.LongDatePattern + " " + CultureInfo.CurrentCulture.DateTimeFormat.LongTimePattern;
                string synced = null, device = null;
                app.OnUI(() => { synced = Text(time, "txtClockSyncdFromNist"); device = Text(time, "txtClockLocalDeviceUTC"); });
                double offset = (DateTime.ParseExact(device, pattern, CultureInfo.CurrentCulture) - DateTime.ParseExact(synced, pattern, CultureInfo.CurrentCulture)).TotalSeconds;
                Assert.InRange(offset, 0, 2);
                app.OnUI(() => time.Close());
            }
            finally
            {
                server.Stop();
            }
        }

        [Fact]
        public void DetailsShowEachFieldOfTheLineIncludingTheHealthFlag()
        {
            // NIST's format: MJD, YY-MM-DD, HH:MM:SS, daylight-saving code, leap-second flag,
            // health (2: the server's time may be more than 5 s off), ms advanced, UTC(NIST), mark.
            const string line = "\n61388 26-12-14 15:37:49 50 1 2 45.5 UTC(NIST) * \n";
            using (var server = new OneReplyServer(line))
            {
                PointAt(server.Port);
                AWBTimeFrmMain time = Open();
                Assert.Empty(app.Answering(() => Click(time, "btnCallNIST")));
                string shown = null;
                app.OnUI(() => shown = Text(time, "txtFormattedNISTDateTime"));
                Assert.Equal(new DateTime(2026, 12, 14, 15, 37, 49), DateTime.Parse(shown, CultureInfo.CurrentCulture));

                Dictionary<string, string> details = Details(time);
                app.OnUI(() => time.Close());
                Assert.Equal(line, details["txtNISTReposnseRaw"]);
                Assert.Equal("61388", details["txtFormattedNISTJD"]);
                Assert.Equal(new DateTime(2026, 12, 14, 15, 37, 49), DateTime.Parse(details["txtFormattedNISTDateTime"], CultureInfo.CurrentCulture));
                Assert.Equal("50", details["txtFormattedNISTDS"]);
                Assert.Equal("1", details["txtFormattedNISTLeapSecond"]);
                Assert.Equal("2", details["txtFormattedNISTServerOK"]);
                Assert.Equal("45.5", details["txtFormattedNISTNetworkMs"]);
                Assert.Equal("UTC(NIST)", details["txtFormattedNISTUTCConfirmation"]);
            }
        }

        [Fact]
        public void FailuresAreReportedWithTheCodesOwnMessageAndLeaveTheScreenAsItWas()
        {
            // A short line, a line of nine fields whose date can't be read, an empty reply.
            var replies = new[]
            {
                ("\n61388 26-12-14 15:37:49\n", NotRecognised),
                ("\n61388 26-13-14 15:37:49 00 0 0 0.0 UTC(NIST) *\n", NotRecognised),
                ("", "ERROR: a zero length string was received from NIST, please wait a few seconds and try again."),
            };
            foreach (var (reply, expected) in replies)
            {
                using (var server = new OneReplyServer(reply))
                {
                    PointAt(server.Port);
                    Assert.Equal(new[] { expected }, CallOnFreshScreen());
                }
            }

            // No server listening: the connection is refused at once.
            int closed;
            using (var gone = new OneReplyServer(""))
                closed = gone.Port;
            PointAt(closed);
            string message = Assert.Single(CallOnFreshScreen());
            Assert.Contains("ERROR upon connection to NIST, please wait a few seconds and try again.", message);
        }

        /// <summary>Opens the screen, calls the server, checks nothing was shown, and returns the messages.</summary>
        private List<string> CallOnFreshScreen()
        {
            AWBTimeFrmMain time = Open();
            List<string> messages = app.Answering(() => Click(time, "btnCallNIST"));
            app.OnUI(() =>
            {
                Assert.Equal("", Text(time, "txtFormattedNISTDateTime"));
                Assert.Equal("Click the 'Call NIST...' button above", Text(time, "txtClockSyncdFromNist"));
                time.Close();
            });
            return messages;
        }

        /// <summary>Points the screen's server setting at 127.0.0.1 and pPort, as a user does in MySettings.config.</summary>
        private static void PointAt(int pPort)
        {
            MyAppSettings settings = MyAppSettings.Load(globalConsts.MySettingsFile);
            settings.NISTServerName = "127.0.0.1";
            settings.NISTServerPort = pPort;
            settings.Save(globalConsts.MySettingsFile);
            globalSettings.InitGlobals();
        }

        private AWBTimeFrmMain Open()
        {
            AWBTimeFrmMain time = null;
            app.OnUI(() =>
            {
                app.ClickMenu("mnuToolsNISTTime");
                time = app.Main.MdiChildren.OfType<AWBTimeFrmMain>().Single();
            });
            return time;
        }

        /// <summary>Clicks "Show Response Details" and returns the pop-up's boxes by name, closing it.</summary>
        private Dictionary<string, string> Details(AWBTimeFrmMain pTime)
        {
            var texts = new Dictionary<string, string>();
            ModalSteps pop = ModalSteps.When<frmNISTRawDataReturn>(f =>
            {
                foreach (TextBox box in f.Controls.OfType<TextBox>())
                    texts[box.Name] = box.Text;
                f.DialogResult = DialogResult.OK;
            });
            app.OnUI(() => Click(pTime, "btnShowNISTDetails"));
            pop.Done();
            return texts;
        }

        /// <summary>A loopback server that answers every connection with the same text and closes it.</summary>
        private sealed class OneReplyServer : IDisposable
        {
            private readonly TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
            public readonly int Port;

            public OneReplyServer(string pReply)
            {
                listener.Start();
                Port = ((IPEndPoint)listener.LocalEndpoint).Port;
                var t = new Thread(() =>
                {
                    try
                    {
                        while (true)
                            using (TcpClient client = listener.AcceptTcpClient())
                                client.GetStream().Write(Encoding.ASCII.GetBytes(pReply), 0, pReply.Length);
                    }
                    catch (Exception)
                    {
                        // Dispose closes the listener, which ends the accept.
                    }
                });
                t.IsBackground = true;
                t.Start();
            }

            public void Dispose() => listener.Stop();
        }
    }
}
