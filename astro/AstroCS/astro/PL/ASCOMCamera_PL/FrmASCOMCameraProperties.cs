/*
 * Lists the connected ASCOM camera's driver, sensor, exposure, binning, gain and ability
 * properties as labelled rows in the list view of the shared properties form. The Load handler
 * clears the list, then adds one row per property, each passed to Add as a delegate that reads the
 * camera connection held by ASCOMcameraCtl. Any exception thrown in the handler goes to
 * AwbMsg.MsgFatal with the handler's name.
 */
using System;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;

namespace astro.PL.ASCOMCamera_PL;

/// <summary>
/// FrmASCOMCameraMain's "ASCOM Properties": what the connected camera's driver reports about itself
/// and the camera (sensor, exposure range, binning, gain and abilities), shown modally.
/// </summary>
public class FrmASCOMCameraProperties : astroSharedLibrary.FrmASCOMProperties
{

	public FrmASCOMCameraProperties() : base("ASCOM Camera Properties", 380)
	{
		Load += FrmASCOMCameraProperties_Load;
	}

	private void FrmASCOMCameraProperties_Load(object sender, EventArgs e)
	{
		try
		{
			// Clearing first leaves the list holding only the rows added below.
			lvProperties.Items.Clear();
			// The caller opens this only with the camera connected.
			var cam = ASCOMcameraCtl.gASCOMCameraConn;
			// Each value is handed over as a delegate rather than read here, so the property is
			// read inside Add.
			Add("Driver name", () => cam.Name);
			Add("Description", () => cam.Description);
			Add("Driver information", () => cam.DriverInfo);
			Add("Driver version", () => cam.DriverVersion);
			Add("Interface version", () => cam.InterfaceVersion);
			Add("State", () => cam.CameraState);
			Add("Sensor type", () => cam.SensorType);
			Add("Sensor size (pixels)", () => cam.CameraXSize + " x " + cam.CameraYSize);
			Add("Frame size (pixels)", () => cam.NumX + " x " + cam.NumY);
			Add("Maximum ADU", () => cam.MaxADU);
			// The invariant culture writes the decimal point as "." whatever the machine's locale.
			Add("Exposure (s)", () => cam.ExposureMin.ToString(CultureInfo.InvariantCulture) + " to " + cam.ExposureMax.ToString(CultureInfo.InvariantCulture));
			Add("Last exposure (s)", () => cam.LastExposureDuration);
			Add("Maximum bin X / Y", () => cam.MaxBinX + " / " + cam.MaxBinY);
			Add("Gain (range)", () => cam.Gain + " (" + cam.GainMin + " to " + cam.GainMax + ")");
			Add("Can abort exposure", () => cam.CanAbortExposure);
			Add("Can stop exposure", () => cam.CanStopExposure);
			Add("Can bin asymmetrically", () => cam.CanAsymmetricBin);
			Add("Can read out fast", () => cam.CanFastReadout);
			Add("Can set the temperature", () => cam.CanSetCCDTemperature);
		}
		catch (Exception ex)
		{
			AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
		}
	}
}
