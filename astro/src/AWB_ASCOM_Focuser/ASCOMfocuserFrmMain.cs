/*
 * Windows Forms window for picking an ASCOM focuser with the Chooser, connecting or disconnecting
 * it, and moving it by configured step sizes or to a typed position. The connected driver is kept
 * in Focusers.foc, a static holder outside the form, so a connection made before the form opened
 * is picked up on load. Every move button goes through MoveInOutAsync, which checks the
 * connection, asks GetMoveConfirmation when a move reaches the warning amount, and then picks an
 * absolute or relative move. The cancel button halts the driver and raises focusCancelled, which a
 * pending move reads after its await to choose its status text. On closing, a non-empty selected
 * ProgID is saved to settings.
 */
using ASCOM.Com;
using ASCOM.Com.DriverAccess;
using ASCOM.Common;
using ASCOM.Common.DeviceInterfaces;
using ASCOM.Common.Interfaces;
using EvroRio;
using astro;
using System;
using System.Globalization;
using System.Reflection;
using System.Threading.Tasks;
using System.Windows.Forms;
using static System.Math;
using static astro.Resources;

namespace AWB_ASCOM_Focuser
{
	public partial class ASCOMfocuserFrmMain : Form
	{
		/// <summary>
		/// Reset to false at the start of each MoveInOutAsync and set true by BtnCancelMove_Click.
		/// The move handler yields to the UI thread while awaiting, so a cancel click can land
		/// mid-move; the flag is read after the await so the status line reports a cancelled move
		/// rather than success.
		/// </summary>
		bool focusCancelled;
        
		#region Initialization

		public ASCOMfocuserFrmMain()
		{
			InitializeComponent();
		}
		#endregion

		#region Handlers

		/// <summary>
		/// The Chooser returns the chosen driver's ProgID. The text box then holds it, and
		/// btnConnectFocuser_Click builds the driver from it.
		/// </summary>
		private void btnSelectFocuser_Click(object sender, EventArgs e)
		{
			try
			{
				Chooser ascomChooser = new Chooser();

				// ask chooser to offer us focuser devices only
				ascomChooser.DeviceType = DeviceTypes.Focuser;

				// An empty id means the Chooser opens with no device preselected.
				string deviceId = string.Empty;  // to be driver ProgID if specified

				// present the chooser to them and get back the one that was selected
				string focuserProgId = ascomChooser.Choose(deviceId);

				// assign new driver's name to text box
				txtFocuserName.Text = focuserProgId;
				// The text box was already overwritten above, so dismissing the Chooser clears an
				// earlier selection and Connect will then refuse.
				if (string.IsNullOrEmpty(focuserProgId))
				{
					CmdStatus("No focuser selected");
				}
				else
				{
					CmdStatus("Focuser selected: " + focuserProgId);
				}
			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
				CmdStatus("Select focuser wheel failed");
			}
		}
		/// <summary>
		/// Restores the saved ProgID and, if a driver is already connected, shows the same state a
		/// fresh connect would.
		/// </summary>
		private void FrmMain_Load(object sender, EventArgs e)
		{
			try
			{
				SetMoveButtonsToolTips();
				if (globalSettings.FocuserASCOMname.Length > 0) txtFocuserName.Text = globalSettings.FocuserASCOMname;
				if (Focusers.isConnected())    // If focuser connection exist already
				{
					txtFocuserStatus.Text = "Connected";
					btnConnectFocuser.Text = "Disconnect";
					CmdStatus("Focuser connected");
					txtCurrentPos.Text = Focusers.foc.Position.ToString(CultureInfo.InvariantCulture);
					// The "##.#" format keeps one decimal, so 12.34 shows as "12.3".
					txtCurrentTemp.Text = Focusers.foc.Temperature.ToString("##.#", CultureInfo.InvariantCulture);
				}
			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
				CmdStatus("Select focuser wheel failed");
			}
		}

		/// <summary>
		/// Tooltips are built from the current step settings, e.g. a large step of 500 shows "Large
		/// move (by 500 steps)". Called at load and again after the ASCOM properties dialog closes.
		/// </summary>
		private void SetMoveButtonsToolTips()
		{
			try
			{
				toolTip.SetToolTip(BtnLargeMoveIn, "Large move (by " + globalSettings.FocuserLargeMoveSteps.ToString(CultureInfo.InvariantCulture) + " steps)");
				toolTip.SetToolTip(BtnSmallMoveIn, "Small move (by " + globalSettings.FocuserSmallMoveSteps.ToString(CultureInfo.InvariantCulture) + " steps)");
				toolTip.SetToolTip(BtnTinyMoveIn, "Tiny move (by " + globalSettings.FocuserTinyMoveSteps.ToString(CultureInfo.InvariantCulture) + " steps)");
				toolTip.SetToolTip(BtnLargeMoveOut, "Large move (by " + globalSettings.FocuserLargeMoveSteps.ToString(CultureInfo.InvariantCulture) + " steps)");
				toolTip.SetToolTip(BtnSmallMoveOut, "Small move (by " + globalSettings.FocuserSmallMoveSteps.ToString(CultureInfo.InvariantCulture) + " steps)");
				toolTip.SetToolTip(BtnTinyMoveOut, "Tiny move (by " + globalSettings.FocuserTinyMoveSteps.ToString(CultureInfo.InvariantCulture) + " steps)");
			}
			catch (Exception ex)
			{
				AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}

		/// <summary>
		/// Empty or omitted text shows a default label instead of a blank one.
		/// </summary>
		private void CmdStatus(string pText = "")
		{
			if (string.IsNullOrEmpty(pText))
			{
				StatusLabel.Text = "Current command status";
			}
			else
			{
				StatusLabel.Text = pText;
			}
		}

		/// <summary>
		/// The button caption doubles as connection state: "Connect" means not connected, anything
		/// else means connected.
		/// </summary>
		private void btnConnectFocuser_Click(object sender, EventArgs e)
		{
			try
			{
				if (string.IsNullOrEmpty(txtFocuserName.Text))
				{
					CmdStatus("Select a focuser before attempting to connect");
					AwbMsg.MsgOK("No focuser selected", "AWB ASCOM Focuser");
					return;
				}
				if (btnConnectFocuser.Text == "Connect")
				{
					this.Cursor = Cursors.WaitCursor;
					// With an object initializer, Connected is set before the new object is
					// assigned, so if construction or connecting throws, Focusers.foc keeps its
					// previous value and the catch shows the error.
					Focusers.foc = new Focuser(txtFocuserName.Text) { Connected = true };
					txtFocuserStatus.Text = "Connected";
					btnConnectFocuser.Text = "Disconnect";
					CmdStatus("Focuser connected");
					txtCurrentPos.Text = Focusers.foc.Position.ToString(CultureInfo.InvariantCulture);
					txtCurrentTemp.Text = Focusers.foc.Temperature.ToString("##.#", CultureInfo.InvariantCulture);
					this.Cursor = Cursors.Default;

				}
				else
				{
					this.Cursor = Cursors.WaitCursor;
					// Disconnects before disposing the driver, then resets the captions and clears
					// the readouts.
					Focusers.foc.Connected = false;
					Focusers.foc.Dispose();
					btnConnectFocuser.Text = "Connect";
					txtFocuserStatus.Text = "Not connected";
					txtCurrentPos.Clear();
					txtCurrentTemp.Clear();
					CmdStatus("Focuser disconnected");
					this.Cursor = Cursors.Default;
				}
			}
			catch (Exception eError)
			{
				// Restores the cursor that the try block may have left as a wait cursor.
				this.Cursor = Cursors.Default;
				AwbMsg.MsgOK("Focuser connection failed with error: " + eError.Message, "AWB ASCOM Focuser");
				CmdStatus("Focuserl connection failed");

			}
		}

		private void BtnLargeMoveOut_Click(object sender, EventArgs e)
		{
			try
			{
				// The returned task is not awaited; errors during the move are caught and reported
				// inside MoveInOutAsync.
				MoveInOutAsync(moveDirection.moveOut, globalSettings.FocuserLargeMoveSteps);
			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
				CmdStatus("Move failed");
			}
		}

		/// <summary>
		/// Returns true without asking when the warning is off or the move is below the threshold.
		/// With a threshold of 1000, an amount of -1500 gives Abs 1500, which is at least 1000, so
		/// the user is asked; exactly 1000 also asks.
		/// </summary>
		private bool GetMoveConfirmation(int pMoveAmount)
		{

			if (globalSettings.FocuserMoveToWarning && Abs(pMoveAmount) >= globalSettings.FocuserMoveToWarningAmount)
			{
				// ask if they really want to proceed

				if (AwbMsg.MsgYesNo("Move is greater than " + globalSettings.FocuserMoveToWarningAmount.ToString(CultureInfo.InvariantCulture) + " (see settings), please confirm move.", "") == DialogResult.Yes) // Set in settings dialog
				{
					return true;
				}
				else
				{
					return false;
				}
			}
			else
			{
				return true;
			}

		}

		enum moveDirection { 
			moveIn, 
			moveOut, 
			moveSpecified };
		/// <summary>
		/// Returns false only when the focuser is not connected or an exception is caught; a
		/// declined or cancelled move still returns true. For moveSpecified, pAmount is the target
		/// position; for the other two directions it is a step count.
		/// </summary>
		private async Task<bool> MoveInOutAsync(moveDirection pDirection, int pAmount)
		{
			try
			{
				// make sure we are not going to move to far, set in settings
				focusCancelled = false;
				if (!Focusers.isConnected())
				{
					CmdStatus("The focuser is not connected");
					AwbMsg.MsgOK("The focuser is not connected", "AWB ASCOM Focuser");
					return false;
				}
				CmdStatus("Moving...");
				Cursor = Cursors.WaitCursor;

				if (pDirection == moveDirection.moveSpecified)  // move to a specified position
				{
					// Current position minus target. For example, at 5000 with a target of 3000
					// this gives 2000. It is the amount checked for confirmation, and its
					// negation is the step delta sent to a relative focuser.
					var requestedPosition = Focusers.foc.Position - pAmount;		// delta needs to be reverted due to the way 
					if (GetMoveConfirmation(requestedPosition))         // confirm large move
					{
						// An absolute driver is sent the target position itself; a relative one
						// gets the step delta.
						if (Focusers.foc.Absolute)
						{
							await Focusers.foc.MoveAsync(pAmount);
						}
						else
						{
							await Focusers.foc.MoveAsync(-requestedPosition);
						}
						// Read after the await, so it reflects a cancel clicked while the move
						// ran.
						if (focusCancelled)
						{
							CmdStatus("Move cancelled");
						}
						else
						{
							CmdStatus("Moved to specified position (" + pAmount.ToString(CultureInfo.InvariantCulture) + ")");
						}
					}
					else
					{
						CmdStatus("Move cancelled");
					}
				}
				else
				{
					// Here pAmount is only the step size, so the check compares the step count,
					// not a target position.
					if (GetMoveConfirmation(pAmount)) 			// confirm not exceeding max move
					{
						if (Focusers.foc.Absolute)
						{
							// Absolute focusers are given a target built from the current
							// position: at 5000, moveIn by 100 targets 5100 and moveOut by 100
							// targets 4900.
							int newPos = Focusers.foc.Position;
							if (pDirection == moveDirection.moveIn) 
							{
								newPos += pAmount;
							} 
							else
							{
								newPos -= pAmount;
							}
							await Focusers.foc.MoveAsync(newPos);
						}
						else
						{ 
							// Relative focusers get a signed delta with the same sense as the
							// absolute branch: positive for moveIn, negative for moveOut.
							if (pDirection == moveDirection.moveIn)
							{
								await Focusers.foc.MoveAsync(pAmount);  // +/- is reversed in ASCOM drivers or confused by something, don't want to revert delta for small TIME or TINR moves for now
							}
							else
							{
								await Focusers.foc.MoveAsync(pAmount * -1);  // +/- is reversed in ASCOM drivers or confused by something, don't want to revert delta for small TIME or TINR moves for now
							}
						}
						if (focusCancelled)
						{
							CmdStatus("Move cancelled");
						}
						else
						{
							CmdStatus("Moved by " + pAmount.ToString(CultureInfo.InvariantCulture) + " steps.");
						}
					}
					else
					{
						CmdStatus("Move cancelled");
					}

				}
				// Position is reread after every path, including a declined or cancelled move, so
				// the readout matches the driver.
				txtCurrentPos.Text = Focusers.foc.Position.ToString(CultureInfo.InvariantCulture);
				Cursor = Cursors.Default;
				return true;
			}
			catch (Exception eError)
			{
				Cursor = Cursors.Default;
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
				CmdStatus("Move failed");
				return false;
			}
		}

		private void menuSetup_Click(object sender, EventArgs e)
		{
			try
			{
				// The dialog is disposed on leaving the using block; tooltips are rebuilt after it
				// closes so they show whatever step settings are stored then.
				using (AWB_ASCOM_Focuser.ASCOMfocuserFrmSetup f = new ASCOMfocuserFrmSetup())
				{
					f.ShowDialog();
					SetMoveButtonsToolTips();
				}
			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
			}
		}

		private void BtnSmallMoveOut_Click(object sender, EventArgs e)
		{
			try
			{
				MoveInOutAsync(moveDirection.moveOut, globalSettings.FocuserSmallMoveSteps);
			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
				CmdStatus("Move failed");
			}
		}

		private void BtnTinyMoveOut_Click(object sender, EventArgs e)
		{
			try
			{
				MoveInOutAsync(moveDirection.moveOut, globalSettings.FocuserTinyMoveSteps);
			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
				CmdStatus("Move failed");
			}
		}

		private void BtnTinyMoveIn_Click(object sender, EventArgs e)
		{
			try
			{
				MoveInOutAsync(moveDirection.moveIn, globalSettings.FocuserTinyMoveSteps);
			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
				CmdStatus("Move failed");
			}
		}

		private void BtnSmallMoveIn_Click(object sender, EventArgs e)
		{
			try
			{
				MoveInOutAsync(moveDirection.moveIn, globalSettings.FocuserSmallMoveSteps);
			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
				CmdStatus("Move failed");
			}
		}

		private void BtnLargeMoveIn_Click(object sender, EventArgs e)
		{
			try
			{
				MoveInOutAsync(moveDirection.moveIn, globalSettings.FocuserLargeMoveSteps);
			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
				CmdStatus("Move failed");
			}
		}
		/// <summary>
		/// Requires a connected focuser. The position is read right after halting, and
		/// focusCancelled is set last so a pending MoveInOutAsync reports the cancel when its await
		/// resumes.
		/// </summary>
		private void BtnCancelMove_Click(object sender, EventArgs e)
		{

			try
			{
				if (!Focusers.isConnected())
				{
					CmdStatus("The focuser is not connected");
					AwbMsg.MsgOK("The focuser is not connected", "AWB ASCOM Focuser");
				}
				else
				{
					Focusers.foc.Halt();
					// The task from HaltAsync is not awaited.
					Focusers.foc.HaltAsync();
					txtCurrentPos.Text = Focusers.foc.Position.ToString(CultureInfo.InvariantCulture);
					CmdStatus("Focus move cancelled");
					focusCancelled = true;
				}

			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
				CmdStatus("Move failed");
			}
		}

		private void btnMoveToPosition_Click(object sender, EventArgs e)
		{
			try
			{
				// The designer limits this control to 1 through 10000000, so the cast to int
				// cannot overflow.
				MoveInOutAsync(moveDirection.moveSpecified, (int)nudMoveToPosition.Value);
			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
				CmdStatus("Move failed");
			}
		}

		private void TmrMoving_Tick(object sender, EventArgs e)
		{
		}

		/// <summary>
		/// The menu caption doubles as view state.
		/// </summary>
		private void MenuItemMinMax_Click(object sender, EventArgs e)
		{
			try
			{
				if (MenuItemMinMax.Text == "Minimize View")
				{
					// Hide control/Connect group
					MenuItemMinMax.Text = "Maximize View";
					gbConnect.Visible = false;
					// Moves the focus group up to where the hidden connect group sat and shrinks
					// the window by that group's height (100 in the designer).
					gbFocus.Top = 27;
					Height -= gbConnect.Height;
				}
				else
				{
					MenuItemMinMax.Text = "Minimize View";
					gbConnect.Visible = true;
					// Restores the designer placement of the focus group and a fixed window
					// height.
					gbFocus.Top = 133;
					Height = 332;
				}
			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
				CmdStatus("Move failed");
			}
		}

		private void MenuItemSetup_Click(object sender, EventArgs e)
		{
			try
			{
				// Opens preferences straight on the ASCOM focuser tab, with the button that leads
				// back to this form disabled.
				using (frmPreferences oPreferences = new frmPreferences())
				{
					oPreferences.BtnASCOMFocuser.Enabled = false;	// disable this button
					oPreferences.tabPreferences.SelectedIndex = globalConsts.gUSBASCOMTabIndex;
					oPreferences.tabControlASCOM.SelectedIndex = globalConsts.gASCOMFocuserTabIndex; // ASCOM hardware tab
					oPreferences.ShowDialog();
				}
			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
			}
		}

		private void ASCOMfocuserFrmMain_FormClosed(object sender, FormClosedEventArgs e)
		{
			try
			{
				My.MyProject.Forms.frmMDI.RestablishMDILogo();
			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
			}
		}

		private void ASCOMfocuserFrmMain_FormClosing(object sender, FormClosingEventArgs e)
		{
			try
			{
				// Saves only a non-empty name, so closing with nothing selected leaves the stored
				// focuser unchanged.
				if (txtFocuserName.Text.Length > 0)
				{
					globalSettings.SaveUserSelectedASCOMFocuser(txtFocuserName.Text);
				}
			}
			catch (Exception eError)
			{
				AwbMsg.MsgFatal(eError.Message, MethodBase.GetCurrentMethod().Name);
			}
		}
		#endregion
	}
}
