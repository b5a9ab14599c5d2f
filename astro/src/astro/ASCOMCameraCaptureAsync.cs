/*
 * Runs one exposure on a background task through the connection held in ASCOMcameraCtl, polling
 * every 100 ms until the camera reports the image ready, then returns the image array cast to
 * int[,]. ASCOMcameraCtl.Connect must have set that connection first.
 */
using System.Threading;
using System.Threading.Tasks;
using EvroRio;

namespace astro
{
    public class ASCOMCameraCaptureAsync
    {
        public async Task<int[,]> CaptureAsync(double exposureSeconds, bool lightFrame, CancellationToken token = default)
        {
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;

            return await Task.Run(() =>
            {
                // Start exposure on camera
                ASCOMcameraCtl.gASCOMCameraConn.StartExposure(exposureSeconds, lightFrame);

                // Wait until exposure is finished
                while (!ASCOMcameraCtl.gASCOMCameraConn.ImageReady)
                {
                    // Cancellation is noticed only between polls, so it can lag by about 100 ms.
                    token.ThrowIfCancellationRequested(); // respond to cancellation
                    Thread.Sleep(100); // wait a bit before checking again
                }

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
                return (int[,])ASCOMcameraCtl.gASCOMCameraConn.ImageArray;
            }, token);
        }
    }
}
