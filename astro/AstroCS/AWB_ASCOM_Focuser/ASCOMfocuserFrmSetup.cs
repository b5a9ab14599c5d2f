/*
 * On load, the focuser's driver is read through Focusers.foc and each value is added as a labelled
 * row to the base form's list, or a single status row is added when no focuser is connected.
 */
using System;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;

namespace AWB_ASCOM_Focuser;

/// <summary>
/// ASCOMfocuserFrmMain's "ASCOM Properties": what the connected focuser's driver reports about
/// itself and the focuser (its range, position and temperature), shown modally.
/// </summary>
public class ASCOMfocuserFrmSetup : astroSharedLibrary.FrmASCOMProperties
{

	public ASCOMfocuserFrmSetup() : base("ASCOM Focuser Properties", 240)
	{
		Load += ASCOMfocuserFrmSetup_Load;
	}

	private void ASCOMfocuserFrmSetup_Load(object sender, EventArgs e)
	{
		try
		{
			// Starts the list empty so that rows are never added on top of earlier ones.
			lvProperties.Items.Clear();
			if (!Focusers.isConnected())
			{
				Add("Status", () => "The focuser is not connected");
				return;
			}
			var foc = Focusers.foc;
			Add("Driver name", () => foc.Name);
			Add("Description", () => foc.Description);
			Add("Driver information", () => foc.DriverInfo);
			Add("Driver version", () => foc.DriverVersion);
			Add("Interface version", () => foc.InterfaceVersion);
			Add("Absolute positions", () => foc.Absolute);
			Add("Maximum step", () => foc.MaxStep);
			Add("Position", () => foc.Position);
			// Uses invariant culture, so the decimal separator is always a point. For example,
			// 21.46 is shown as "21.5".
			Add("Temperature (°C)", () => foc.Temperature.ToString("##.#", CultureInfo.InvariantCulture));
		}
		catch (Exception ex)
		{
			// An exception thrown while the rows are being added stops the remaining rows and is
			// reported with this handler's name.
			AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
		}
	}
}
