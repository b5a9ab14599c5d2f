/*
 * Runs a Windows Forms front end for an ASCOM filter wheel. The user picks a driver with the ASCOM
 * Chooser, connects, and steps the wheel back and forth with wraparound, while a picture box draws
 * the wheel and a grid lists the filters, where a colour can be chosen for each slot. All wheel
 * state is shared through the static FilterWheels members: the driver object Ftw, NbrOfPositions,
 * the 1-based FilterMmatrix and the AutoColour table. drawConnectedFilterWheel must run after each
 * connect, because it builds the matrix that moving, the grid and drawing read. The driver numbers
 * slots from 0, while the text boxes and matrix number them from 1.
 */
using System;
using System.Drawing;
using System.Globalization;
using System.Threading;
using System.Windows.Forms;
using EvroRio;
using ASCOM.Com.DriverAccess;
using ASCOM.Common;
using Microsoft.VisualBasic.CompilerServices;

namespace AWBASCOMFilterWheelControl;

public partial class ASCOMFilterWheelFrmMain
{
    public ASCOMFilterWheelFrmMain()
    {
        InitializeComponent();
    }

    #region Local subroutines

    /// <summary>
    /// Writes to the status strip label; an omitted, null or empty argument puts back the default
    /// text instead of leaving the label blank.
    /// </summary>
    private void CmdStatus(string pText = "")
    {
        if (string.IsNullOrEmpty(pText))
        {
            StatusLabel.Text = "Current command status";
        }
        else
            StatusLabel.Text = pText;
    }

    /// <summary>
    /// The button caption doubles as the connection state, so "Connect" opens a new driver session
    /// and any other caption tears the current one down.
    /// </summary>
    private void BtnConnectFilter_Click(object sender, EventArgs e)
    {
        ASCOM.Com.DriverAccess.FilterWheel fw;

        try
        {
            // Connecting is refused while no driver ID is shown, which also covers the case where
            // the Chooser was cancelled and cleared the box.
            if (string.IsNullOrEmpty(txtFilterWheel.Text))
            {
                CmdStatus("Select a filter wheel before attempting to connect");
                AwbMsg.MsgOK("No filter wheel selected", "AWB ASCOM FW Control");
                return;
            }

            if (btnConnectFilter.Text == "Connect")
            {
                Cursor = System.Windows.Forms.Cursors.WaitCursor;
                // FilterWheels.Ftw is replaced only after Connected = true succeeds, so a driver
                // that fails to construct or connect leaves the previous reference in place and
                // drops into the catch.
                fw = new ASCOM.Com.DriverAccess.FilterWheel(txtFilterWheel.Text);
                fw.Connected = true;
                FilterWheels.Ftw = fw;
                // The wait cursor set here is reset to the default inside
                // drawConnectedFilterWheel.
                drawConnectedFilterWheel();
            }
            else
            {
                // Disconnects and disposes the shared driver, then puts the caption back so the
                // next click connects again.
                FilterWheels.Ftw.Connected = false;
                FilterWheels.Ftw.Dispose();
                btnConnectFilter.Text = "Connect";
                txtFilterStatus.Text = "Disconnected";
                CmdStatus("Filter wheel disconnected");
            }
        }
        catch (Exception ex)
        {
            // Any exception from creating, connecting or disconnecting lands here, with the cursor
            // restored and the error text shown to the user.
            Cursor = System.Windows.Forms.Cursors.Default;
            AwbMsg.MsgOK("Filter Wheel connection failed with error: " + ex.Message, "AWB ASCOM FW Control");
            CmdStatus("Filter wheel connection failed");
        }
    }

    /// <summary>
    /// Rebuilds every piece of screen state from the connected driver: status text, current slot,
    /// name matrix, wheel drawing and grid. It is called after a fresh connect and from
    /// FrmMain_Load when the wheel is already connected.
    /// </summary>
    private void drawConnectedFilterWheel()
    {
        try
        {
            Cursor = System.Windows.Forms.Cursors.WaitCursor;
            txtFilterStatus.Text = "Connected";
            CmdStatus("Filter wheel connected");

            // Store offset in text box so operator can use them to see filter current filter position
            txtCurrentFilterPos.Text = (FilterWheels.Ftw.Position + 1).ToString(CultureInfo.InvariantCulture);

            // Get name of each filter and how many filters are in the filter wheel
            string[] fwNames = FilterWheels.Ftw.Names;
            // The number of slots comes from the length of the driver's name list, so a wheel
            // reporting 5 names gives NbrOfPositions = 5.
            FilterWheels.NbrOfPositions = fwNames.Length;

            // Create filter positions matrix with dimension for number of filters in the filter wheel
            FilterWheels.FilterMmatrix = new FilterWheels.MatrixPoint[FilterWheels.NbrOfPositions + 1];

            // Populate name filters matrix
            for (int x = 0, loopTo1 = fwNames.Length - 1; x <= loopTo1; x++)
            {
                // Names are copied from driver index x to matrix index x + 1, so driver slot 0
                // becomes matrix entry 1. Every redraw also clears ColourFillYN, which drops any
                // colours picked earlier in the grid.
                FilterWheels.FilterMmatrix[x + 1].FilterPoisition = x + 1;
                FilterWheels.FilterMmatrix[x + 1].FilterName = fwNames[x];
                FilterWheels.FilterMmatrix[x + 1].ColourFillYN = false;
            }

            // The driver Position is converted to the 1-based matrix index, so a reported 2 shows
            // the name in entry 3.
            txtCurrentFilterName.Text = FilterWheels.FilterMmatrix[FilterWheels.Ftw.Position + 1].FilterName;
            int currentPos = FilterWheels.Ftw.Position + 1;
            // currentPos is a local copy because DrawFitlerState takes it by ref.
            FilterWheels.DrawFitlerState(ref picFilter, FilterWheels.NbrOfPositions, ref currentPos);
            // The grid is filled only after the matrix is built, since it reads its names from
            // there.
            PopulateFilterGrid(FilterWheels.NbrOfPositions);
            // Flipping the caption last means a failure earlier in this method leaves the button
            // on "Connect".
            btnConnectFilter.Text = "Disconnect";
            Cursor = System.Windows.Forms.Cursors.Default;
        }
        catch (Exception ex)
        {
            Cursor = System.Windows.Forms.Cursors.Default;
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Clears the rows first so that reconnecting does not duplicate them, then adds one row per
    /// matrix entry from 1 to pNbrOfFilters. Each row gets position and name, and the button column
    /// shows its fixed column text.
    /// </summary>
    private void PopulateFilterGrid(int pNbrOfFilters)
    {
        try
        {
            dgFilters.Rows.Clear();
            dgFilters.Refresh();

            // Populate the grid with filter names
            var loopTo = pNbrOfFilters;
            for (int x = 1, loopTo1 = loopTo; x <= loopTo1; x++)
            {
                var argvalues = new object[] { FilterWheels.FilterMmatrix[x].FilterPoisition, FilterWheels.FilterMmatrix[x].FilterName };
                dgFilters.Rows.Add(argvalues);
            }

            dgFilters.Refresh();
            // Moves the grid selection onto the wheel's current slot once the rows exist.
            HighlightCurrentFilterGridRow();
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            CmdStatus("populateFilterGrid failed");
        }
    }

    /// <summary>
    /// Grid rows are 0-based like the driver's Position, so the raw value is used as the row index
    /// with no adjustment. For example, Position 0 selects row 0, which shows filter 1.
    /// </summary>
    private void HighlightCurrentFilterGridRow()
    {
        try
        {
            int filterPos = FilterWheels.Ftw.Position;
            dgFilters.CurrentCell = dgFilters.Rows[filterPos].Cells[0];
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            CmdStatus("highlightCurrentFilterGridRow failed");
        }
    }

    /// <summary>
    /// Opens the ASCOM Chooser restricted to filter wheel drivers. The chosen driver ID is only
    /// displayed here; nothing connects until the Connect button is pressed.
    /// </summary>
    private void BtnSelectFilter_Click(object sender, EventArgs e)
    {
        try
        {
            var fwChooser = new ASCOM.Com.Chooser();
            fwChooser.DeviceType = DeviceTypes.FilterWheel;
            // An empty ID is passed to Choose, so the dialog opens without a driver preselected.
            string fwID = string.Empty;

            // Make the choice
            string chosenFw = fwChooser.Choose(fwID);
            // Choose returns empty when the dialog is cancelled, and the box is then cleared so
            // Connect will refuse to run.
            if (string.IsNullOrEmpty(chosenFw))
            {
                txtFilterWheel.Clear();
                CmdStatus("No filter wheel selected");
            }
            else
            {
                txtFilterWheel.Text = chosenFw;
                CmdStatus("Filter wheel selected: " + chosenFw);
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            CmdStatus("Select filter wheel failed");
        }
    }

    private void BtnFilterPrevious_Click(object sender, EventArgs e)
    {
        try
        {
            // The grid highlight moves only when the move reports success, so a refused or failed
            // move leaves the old row selected.
            if (MoveFWPrevious())
                HighlightCurrentFilterGridRow();
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            CmdStatus("moveFWPrevious failed");
        }
    }

    /// <summary>
    /// Moves one slot back, working from the 1-based number shown in txtCurrentFilterPos rather
    /// than reading the driver. It returns true only once the driver has left the moving state and
    /// the display has been updated.
    /// </summary>
    private bool MoveFWPrevious()
    {
        try
        {
            if (FilterWheels.isConnected() == false)
            {
                CmdStatus("The filter wheel is not connected");
                AwbMsg.MsgOK("The filter wheel is not connected", "AWB ASCOM FW Control");
                return false;
            }

            Cursor = System.Windows.Forms.Cursors.WaitCursor;
            int newPos = Conversions.ToInteger(txtCurrentFilterPos.Text);
            newPos -= 1;
            // Wraps below the first slot: shown "1" becomes 0, which is replaced by
            // NbrOfPositions, so a 5-slot wheel goes to 5 and the driver gets Position 4.
            if (newPos == 0)
            {
                newPos = FilterWheels.NbrOfPositions;
            }

            FilterWheels.Ftw.Position = (short)(newPos - 1);     // Need to subtract 1 because the filter wheel numbers positions 0-7 instead of 1-8
            // ASCOM filter wheels report Position -1 while the wheel is turning, so this polls
            // every 200 ms on the UI thread until the driver reports a real slot.
            while (FilterWheels.Ftw.Position == -1)
            {
                CmdStatus("Filter wheel moving...");
                Thread.Sleep(200);
            }

            CmdStatus("Filter wheel move complete");
            txtCurrentFilterPos.Text = newPos.ToString(CultureInfo.InvariantCulture);
            // The name lookup uses the 1-based newPos, while the redraw below uses the position
            // read back from the driver, plus 1.
            txtCurrentFilterName.Text = FilterWheels.FilterMmatrix[newPos].FilterName;
            int currentPos = FilterWheels.Ftw.Position + 1;
            FilterWheels.DrawFitlerState(ref picFilter, FilterWheels.NbrOfPositions, ref currentPos);
            Cursor = System.Windows.Forms.Cursors.Default;
            return true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            CmdStatus("Move to previous filter position failed");
            return false;
        }
    }

    private void BtnPreviousNext_Click(object sender, EventArgs e)
    {
        try
        {
            if (MoveFWNext())
                HighlightCurrentFilterGridRow();
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            CmdStatus("moveFWNext failed");
        }
    }

    /// <summary>
    /// Mirror image of MoveFWPrevious that moves one slot forward, with the same connection check,
    /// polling loop and display update.
    /// </summary>
    private bool MoveFWNext()
    {
        try
        {
            if (FilterWheels.isConnected() == false)
            {
                CmdStatus("The filter wheel is not connected");
                AwbMsg.MsgOK("The filter wheel is not connected", "AWB ASCOM FW Control");
                return false;
            }

            Cursor = System.Windows.Forms.Cursors.WaitCursor;
            int newPos = Conversions.ToInteger(txtCurrentFilterPos.Text);
            newPos += 1;        // Go to filter position next in the matrix
            // Wraps past the last slot: on a 5-slot wheel, shown "5" becomes 6, which is replaced
            // by 1, so the driver gets Position 0.
            if (newPos > FilterWheels.NbrOfPositions)
            {
                newPos = 1;    // Wrap the filters at last value back to first
            }

            FilterWheels.Ftw.Position = (short)(newPos - 1);     // Need to subtract 1 because the filter wheel numbers positions 0-7 instead of 1-8
            while (FilterWheels.Ftw.Position == -1)
            {
                CmdStatus("Filter wheel moving...");
                Thread.Sleep(200);
            }

            CmdStatus("Filter wheel move complete");
            txtCurrentFilterPos.Text = newPos.ToString(CultureInfo.InvariantCulture);
            txtCurrentFilterName.Text = FilterWheels.FilterMmatrix[newPos].FilterName;
            int currentPos = FilterWheels.Ftw.Position + 1;
            FilterWheels.DrawFitlerState(ref picFilter, FilterWheels.NbrOfPositions, ref currentPos);
            Cursor = System.Windows.Forms.Cursors.Default;
            return true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            CmdStatus("Move to next filter position failed");
            return false;
        }
    }

    private void DgFilters_CellContentClick(object sender, DataGridViewCellEventArgs e)
    {
        try
        {
            // A negative row index means the column header was clicked, which has no filter behind
            // it.
            if (e.RowIndex < 0)
                return;
            // Only clicks in the "Colour" button column open the colour picker; clicks on position
            // or name cells are ignored.
            if (((DataGridView)sender).Columns[e.ColumnIndex].Name != "Colour")
                return;

            // Individual filter colours only work when auto colour filters are OFF
            using (var colorDialog = new ColorDialog())
            {
                if (colorDialog.ShowDialog() == DialogResult.OK)
                {
                    // Grid row r maps to matrix entry r + 1, because the matrix leaves index 0
                    // unused.
                    FilterWheels.FilterMmatrix[e.RowIndex + 1].ColourFillYN = true;
                    FilterWheels.FilterMmatrix[e.RowIndex + 1].ColourFill = colorDialog.Color;
                    // The colour is stored even while disconnected, but the wheel picture is
                    // redrawn only when a driver is connected.
                    if (FilterWheels.isConnected())
                    {
                        int currentPos = FilterWheels.Ftw.Position + 1;
                        FilterWheels.DrawFitlerState(ref picFilter, FilterWheels.NbrOfPositions, ref currentPos);
                    }
                }
                else
                {
                    // Cancelling the dialog turns off the custom colour for that slot instead of
                    // keeping the earlier one.
                    FilterWheels.FilterMmatrix[e.RowIndex + 1].ColourFillYN = false;
                }
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            CmdStatus("Procedure dgFilters_CellContentClick failed");
        }
    }

    /// <summary>
    /// Toggles between the full window and a compact one that shows only the position group box.
    /// mFomrStateMax, which starts true, records which view is on screen.
    /// </summary>
    private void MenuItemMinMax_Click(object sender, EventArgs e)
    {
        if (mFomrStateMax)
        {
            // Form is maximized
            GbConnect.Visible = false;
            picFilter.Visible = false;
            dgFilters.Visible = false;
            // The group box position and window size are saved before anything moves, so the
            // standard view can put them back exactly.
            mGbTopPoistion = gbFilterPosition.Top;
            mGbLeftPoistion = gbFilterPosition.Left;
            mFrmHeight = Height;
            mFrmwidth = Width;
            gbFilterPosition.Top = GbConnect.Top;
            gbFilterPosition.Left = GbConnect.Left;
            // The compact window is sized from the group box: 272×88 gives a form of about 302×178
            // once the 30 and 90 pixel margins are added.
            Height = gbFilterPosition.Height + 90;
            Width = gbFilterPosition.Width + 30;
            mFomrStateMax = false;
            MenuItemMinMax.Text = "Standard View";
        }
        else
        {
            // form is minimized
            GbConnect.Visible = true;
            picFilter.Visible = true;
            dgFilters.Visible = true;
            // Restores the geometry saved when the compact view was entered.
            gbFilterPosition.Top = mGbTopPoistion;
            gbFilterPosition.Left = mGbLeftPoistion;
            Height = mFrmHeight;
            Width = mFrmwidth;
            mFomrStateMax = true;
            MenuItemMinMax.Text = "Minimize View";
        }
    }

    /// <summary>
    /// Shows the last used driver ID, loads the colour preferences and, when a driver is already
    /// connected, rebuilds the display from it.
    /// </summary>
    private void FrmMain_Load(object sender, EventArgs e)
    {
        // Display name of filter wheel driver last used by user
        if (astro.globalSettings.FWASCOMname.Length > 0)
        {
            txtFilterWheel.Text = astro.globalSettings.FWASCOMname;
        }
        // Startup runs before any drawing so that the auto colour table is filled first.
        Startup();
        if (FilterWheels.isConnected())
        {
            drawConnectedFilterWheel();
        }
    }

    /// <summary>
    /// Setting Checked raises ChkEnableAutoColour_CheckedChanged whenever the value actually
    /// changes, and that handler writes the setting back and redraws.
    /// </summary>
    private void Startup()
    {
        // Read in User Preferences for the chkEnableAutoColour and the auto colours
        chkEnableAutoColour.Checked = astro.globalSettings.FWAutoFilterColourDisplayEnabled;
        GetAutoColours();
    }

    /// <summary>
    /// Loads the eight auto colour slots, 0 to 7, from settings, one name and one colour each.
    /// ColorConverter parses colour strings, and this method has no catch of its own, so a parse
    /// exception reaches the caller.
    /// </summary>
    private void GetAutoColours()
    {
        FilterWheels.AutoColour[0].filterName = astro.globalSettings.FWAutoFilterColourName1;
        FilterWheels.AutoColour[0].filterColour = (Color)new ColorConverter().ConvertFromString(astro.globalSettings.FWAutoFilterColour1);
        FilterWheels.AutoColour[1].filterName = astro.globalSettings.FWAutoFilterColourName2;
        FilterWheels.AutoColour[1].filterColour = (Color)new ColorConverter().ConvertFromString(astro.globalSettings.FWAutoFilterColour2);
        FilterWheels.AutoColour[2].filterName = astro.globalSettings.FWAutoFilterColourName3;
        FilterWheels.AutoColour[2].filterColour = (Color)new ColorConverter().ConvertFromString(astro.globalSettings.FWAutoFilterColour3);
        FilterWheels.AutoColour[3].filterName = astro.globalSettings.FWAutoFilterColourName4;
        FilterWheels.AutoColour[3].filterColour = (Color)new ColorConverter().ConvertFromString(astro.globalSettings.FWAutoFilterColour4);
        FilterWheels.AutoColour[4].filterName = astro.globalSettings.FWAutoFilterColourName5;
        FilterWheels.AutoColour[4].filterColour = (Color)new ColorConverter().ConvertFromString(astro.globalSettings.FWAutoFilterColour5);
        FilterWheels.AutoColour[5].filterName = astro.globalSettings.FWAutoFilterColourName6;
        FilterWheels.AutoColour[5].filterColour = (Color)new ColorConverter().ConvertFromString(astro.globalSettings.FWAutoFilterColour6);
        FilterWheels.AutoColour[6].filterName = astro.globalSettings.FWAutoFilterColourName7;
        FilterWheels.AutoColour[6].filterColour = (Color)new ColorConverter().ConvertFromString(astro.globalSettings.FWAutoFilterColour7);
        FilterWheels.AutoColour[7].filterName = astro.globalSettings.FWAutoFilterColourName8;
        FilterWheels.AutoColour[7].filterColour = (Color)new ColorConverter().ConvertFromString(astro.globalSettings.FWAutoFilterColour8);
    }

    /// <summary>
    /// After the dialog closes, the auto colour table is reloaded, and the wheel is redrawn only if
    /// a driver is connected and auto colours are switched on.
    /// </summary>
    private void MenuAutoColours_Click(object sender, EventArgs e)
    {
        try
        {
            using (var frm = new FrmASCOMInfo())
            {
                frm.ShowDialog();
            }
            GetAutoColours();
            // The non-short-circuit & evaluates both operands, and the values are all bool.
            if (FilterWheels.isConnected() & chkEnableAutoColour.Checked)
            {
                int currentPos = FilterWheels.Ftw.Position + 1;
                FilterWheels.DrawFitlerState(ref picFilter, FilterWheels.NbrOfPositions, ref currentPos);
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Saves the checkbox state to settings immediately. While auto colours are on, the grid is
    /// disabled, so colours for single slots cannot be picked.
    /// </summary>
    private void ChkEnableAutoColour_CheckedChanged(object sender, EventArgs e)
    {
        try
        {
            astro.globalSettings.FWAutoFilterColourDisplayEnabled = chkEnableAutoColour.Checked;
            if (chkEnableAutoColour.Checked)
            {
                // Dectivate setting filter colours individually
                dgFilters.Enabled = false;
            }
            else
            {
                dgFilters.Enabled = true;
            }
            // The table is reloaded before redrawing so the picture uses the current settings.
            GetAutoColours();
            if (FilterWheels.isConnected())
            {
                int currentPos = FilterWheels.Ftw.Position + 1;
                FilterWheels.DrawFitlerState(ref picFilter, FilterWheels.NbrOfPositions, ref currentPos);
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    private void MenuASCOMInfo_Click(object sender, EventArgs e)
    {
    }

    /// <summary>
    /// Requires a connection, then copies the driver's description, info, name, version and
    /// interface version into the info form before showing it as a modal dialog.
    /// </summary>
    private void menuASCOMInfo_Click_1(object sender, EventArgs e)
    {
        try
        {
            if (FilterWheels.isConnected() == false)
            {
                CmdStatus("The filter wheel is not connected");
                AwbMsg.MsgOK("The filter wheel is not connected", "AWB ASCOM FW Control");
                return;
            }

            using (var frm = new FrmASCOMInfo())
            {
                frm.txtFWDriverDescription.Text = FilterWheels.Ftw.Description;
                frm.txtFWDriverInfo.Text = FilterWheels.Ftw.DriverInfo;
                frm.txtFWDriverName.Text = FilterWheels.Ftw.Name;
                frm.txtFWDriverVersion.Text = FilterWheels.Ftw.DriverVersion;
                // The interface version is a number, so it is formatted with the invariant
                // culture.
                frm.txtFWDriverInterfaceVersion.Text = FilterWheels.Ftw.InterfaceVersion.ToString(CultureInfo.InvariantCulture);

                frm.ShowDialog();
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Opens the preferences form straight at the ASCOM filter wheel tab inside the USB/ASCOM tab,
    /// with BtnASCOMFilterWheel disabled while it is open.
    /// </summary>
    private void menuSetupAutoColours_Click(object sender, EventArgs e)
    {
        try
        {

            // Open the Preferences Form directly at the ASCOM Filter Wheel tab
            using (var frmPreferences = new astro.frmPreferences())
            {
                frmPreferences.BtnASCOMFilterWheel.Enabled = false;
                frmPreferences.tabPreferences.SelectedIndex = astro.globalConsts.gUSBASCOMTabIndex;
                frmPreferences.tabControlASCOM.SelectedIndex = astro.globalConsts.gASCOMFilterWheelTabIndex;
                frmPreferences.ShowDialog();
            }
            // Startup reloads both the checkbox and the colour table, so changes saved in
            // preferences show up at once, followed by a redraw if a driver is connected.
            Startup();
            if (FilterWheels.isConnected())
            {
                int currentPos = FilterWheels.Ftw.Position + 1;
                FilterWheels.DrawFitlerState(ref picFilter, FilterWheels.NbrOfPositions, ref currentPos);
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Once the form has closed, calls back into the MDI parent form through RestablishMDILogo.
    /// </summary>
    private void ASCOMFilterWheelFrmMain_FormClosed(object sender, FormClosedEventArgs e)
    {
        try
        {
            My.MyProject.Forms.frmMDI.RestablishMDILogo();
        }

        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Stores the shown driver ID in settings before closing, so FrmMain_Load can display it next
    /// time. An empty box leaves the stored value unchanged.
    /// </summary>
    private void ASCOMFilterWheelFrmMain_FormClosing(object sender, FormClosingEventArgs e)
    {
        try
        {
            // Save last used filter wheel driver name for future sessions
            if (txtFilterWheel.Text.Length > 0)
            {
                astro.globalSettings.SaveUserSelectedASCOMFilterWheel(txtFilterWheel.Text);
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    #endregion
}
