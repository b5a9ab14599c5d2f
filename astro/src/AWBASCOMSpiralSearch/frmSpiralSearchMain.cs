/*
 * Slews a mount through a square spiral of RA/Dec positions centred on where it currently points.
 * A one-second timer caches the mount's RA, Dec, altitude and azimuth. Construct Grid checks the
 * field-of-view entries, then fills gMatrix with step numbers and sky coordinates through
 * PopulateMatrix, draws it with DrawSpiralGrid and lists it by step in the data grid. Manual
 * buttons and the auto-search timer pick a step, redraw with that cell highlighted and call
 * SlewToSpiralSearchStep, which starts an asynchronous slew and pumps UI messages until the mount
 * stops. Step sizes come from one eyepiece field of view or from CCD X/Y values less an overlap
 * fraction, and form-level fields keep them for later redraws. Settings are loaded from
 * globalSettings on load and saved on close.
 */
using global::System;
using global::System.ComponentModel;
using global::System.Drawing;
using global::System.Globalization;
using global::System.Reflection;
using global::System.Windows.Forms;
using global::Microsoft.VisualBasic;
using global::Microsoft.VisualBasic.CompilerServices;
using global::EvroRio;
using global::astro;
using global::ASCOM.Tools;

namespace AWBASCOMSpiralSearch;

[DesignerGenerated()]
public partial class frmSpiralSearchMain : Form
{
    /// <summary>
    /// Upper bound, in arc minutes, for the eyepiece value and for both CCD field-of-view values
    /// when a grid is constructed; values below 1 are rejected as well.
    /// </summary>
    private const int MAXFOV = 300;
    /// <summary>
    /// Spiral cells indexed [row, column]. It stays null until the first grid is built, and the !
    /// dereferences elsewhere assume Construct Grid has run. It is allocated one larger than the
    /// grid on each axis, but only indexes 0 to gGridSize − 1 are filled and read.
    /// </summary>
    private MatrixPoint[,]? gMatrix;
    /// <summary>
    /// Last mount position read from ASCOM: RA in hours; Dec, altitude and azimuth in degrees. The
    /// grid centre and the meridian warning use these cached values, so they are only as fresh as
    /// the last timer tick or slew poll.
    /// </summary>
    private double gCurrRA;
    private double gCurrDec;
    private double gCurrAlt;
    private double gCurrAz;
    /// <summary>
    /// Grid side length, copied from the grid-size control at construction. Later slews and redraws
    /// use this copy, so changing the control has no effect until the grid is rebuilt.
    /// </summary>
    private int gGridSize;
    /// <summary>
    /// Eyepiece drawing values in pixels. The diameter is the picture width divided by the grid
    /// size, and the spacing is that diameter over √2. For example, 426 / 3 gives a 142 px diameter
    /// and about 100.4 px spacing.
    /// </summary>
    private float gEyepieceArcMinsSpacing;
    private float gEyepieceDiameter;
    /// <summary>
    /// Eyepiece step between neighbouring cells in whole arc minutes. It is passed to
    /// PopulateMatrix and printed on the lower scale bar.
    /// </summary>
    private int gSpiralEyepieceSlewStepSizeArcMins;
    /// <summary>
    /// CCD field of view in arc minutes as typed, X then Y.
    /// </summary>
    private int gSpiralCCDFOVArcMInsX;
    private int gSpiralCCDFOVArcMinsY;
    /// <summary>
    /// Pixel size of one drawn CCD rectangle. The longer sky axis keeps the full cell size, and the
    /// shorter one is scaled by the arc-minute ratio.
    /// </summary>
    private int gSpiralCCDFOVPixelX;
    private int gSpiralCCDFOVPixelY;
    /// <summary>
    /// Pixel distance between neighbouring CCD rectangles: the rectangle size less the overlap
    /// fraction, so the drawn rectangles overlap as the sky footprints do.
    /// </summary>
    private int gCCDSpacingPixelsX;
    private int gCCDSpacingPixelsY;
    /// <summary>
    /// CCD steps in whole arc minutes used for the sky coordinates: each field of view less the
    /// overlap fraction, then rounded.
    /// </summary>
    private int gCCDSpacingArcMinsX;
    private int gCCDSpacingArcMinsY;
    /// <summary>Fraction of FOV by which CCD grid steps overlap (0.15 = 15% overlap).</summary>
    private const float gCCDFOVOverlapPcnt = 0.15f;

    /// <summary>
    /// One grid cell. It holds its spiral step number, the pixel centre where DrawSpiralGrid places
    /// it (PrintMatrix writes the number there), and the sky position the mount is sent to, with RA
    /// in hours and Dec in degrees.
    /// </summary>
    private struct MatrixPoint
    {
        public int searchPosition;
        public int pixelX;
        public int pixelY;
        public double RA;
        public double Dec;
    }

    public frmSpiralSearchMain()
    {
        // Builds the controls and wires the event handlers declared in the designer half of this
        // class.
        this.InitializeComponent();
    }

    /// <summary>
    /// Runs every 1000 ms once started by load or by the connection menu. On failure it stops
    /// itself so the error is reported once, then aborts any slew and auto search.
    /// </summary>
    private void scopePositionTimer_Tick(object sender, EventArgs e)
    {
        try
        {
            // Update the position display only when connected.
            if (!astro.ASCOMscopeCtl.isConnected())
                return;

            this.ShowCurrentPosition();
        }
        catch (Exception ex)
        {
            scopePositionTimer.Stop();
            cancelSearchAndSlew();
            AwbMsg.MsgFatal("Timer to read ASCOM properties failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Timer to read ASCOM properties failed");
        }
    }

    /// <summary>
    /// Reads the four axes into the cached fields and the read-only boxes. RA is shown as
    /// hours-minutes-seconds and the other three axes as degrees-minutes-seconds. Each text box
    /// reads its property from the mount again rather than from the cached field.
    /// </summary>
    private void ShowCurrentPosition()
    {
        try
        {
            // Read current RA/Dec and update textboxes only when connected.
            if (!astro.ASCOMscopeCtl.isConnected())
                return;

            gCurrRA = astro.ASCOMscopeCtl.gASCOMScopeConn.RightAscension;
            gCurrDec = astro.ASCOMscopeCtl.gASCOMScopeConn.Declination;
            gCurrAlt = astro.ASCOMscopeCtl.gASCOMScopeConn.Altitude;
            gCurrAz = astro.ASCOMscopeCtl.gASCOMScopeConn.Azimuth;
            this.txtSpiralSearchCurrentDec.Text = Utilities.DegreesToDMS(astro.ASCOMscopeCtl.gASCOMScopeConn.Declination);
            this.txtSpiralSearchCurrentRA.Text = Utilities.HoursToHMS(astro.ASCOMscopeCtl.gASCOMScopeConn.RightAscension);
            this.txtSpiralSearchCurrentAlt.Text = Utilities.DegreesToDMS(astro.ASCOMscopeCtl.gASCOMScopeConn.Altitude);
            this.txtSpiralSearchCurrentAzimuth.Text = Utilities.DegreesToDMS(astro.ASCOMscopeCtl.gASCOMScopeConn.Azimuth);
        }
        catch (Exception ex)
        {
            // Stopping the periodic timer here keeps a broken connection from raising the same
            // message every second.
            scopePositionTimer.Stop();
            cancelSearchAndSlew();
            AwbMsg.MsgFatal("Timer to read ASCOM properties failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Timer to read ASCOM properties failed");
        }
    }

    /// <summary>
    /// Stops polling once closing begins. FrmMain_Closing also stops this timer and the auto-search
    /// timer.
    /// </summary>
    private void FrmMain_FormClosing(object sender, FormClosingEventArgs e)
    {
        scopePositionTimer.Stop();
    }

    /// <summary>
    /// Builds a new grid centred on the last cached mount position. The checks run in order: mount
    /// connected, no auto search running, field-of-view entries present and within 1..MAXFOV. Any
    /// failed check shows a message and leaves the previous grid in place. After the checks it
    /// allocates gMatrix, computes step sizes for the chosen mode, fills the matrix, draws it,
    /// lists it and enables the slew controls.
    /// </summary>
    private void BtnPrepareSpiralGrid_Click_1(object sender, EventArgs e)
    {
        try
        {
            if (!astro.ASCOMscopeCtl.isConnected())
            {
                this.CmdStatus("The mount is not connected");
                AwbMsg.MsgOK("The mount is not connected. The current position of your mount is required from ASCOM to construct the grid. Select the menu item ASCOM->Connection to establish a connection to your mount.", "AWB ASCOM Spiral Search");
                return;
            }

            // The auto-search tick reads gMatrix and gGridSize at every step, so rebuilding while
            // that timer runs is refused.
            if (SpiralAutoTimer.Enabled)
            {
                AwbMsg.MsgOK("An auto search is currently in progress, complete or cancel before constructing a new search grid", "AWB ASCOM Spiral Search");
                return;
            }

            // Validate FOV inputs.
            if (rbSpiralEyepiece.Checked)
            {
                // An empty box is caught here because converting empty text would throw.
                if (this.txtSpiralEyepieceFOV.Text.Length == 0)
                {
                    AwbMsg.MsgOK("The Eyepiece FOV must be entered to construct the search grid", "AWB ASCOM Spiral Search");
                    return;
                }

                // Convert throws on text that is not an integer; the catch at the end reports that
                // as a failed grid preparation.
                int fov = Convert.ToInt32(this.txtSpiralEyepieceFOV.Text, CultureInfo.InvariantCulture);
                if (fov < 1 || fov > MAXFOV)
                {
                    AwbMsg.MsgOK("The Eyepiece FOV must be between 1 and " + MAXFOV.ToString(CultureInfo.InvariantCulture) + " arc minutes", "AWB ASCOM Spiral Search");
                    return;
                }
            }
            else
            {
                if (this.txtSpiralCCDX.Text.Length == 0 || this.txtSpiralCCDY.Text.Length == 0)
                {
                    AwbMsg.MsgOK("The CCD X and Y FOV must be entered to construct the search grid", "AWB ASCOM Spiral Search");
                    return;
                }

                int fovx = Convert.ToInt32(this.txtSpiralCCDX.Text, CultureInfo.InvariantCulture);
                int fovy = Convert.ToInt32(this.txtSpiralCCDY.Text, CultureInfo.InvariantCulture);
                if (fovx < 1 || fovx > MAXFOV)
                {
                    AwbMsg.MsgOK("The CCD X-axis FOV must be between 1 and " + MAXFOV.ToString(CultureInfo.InvariantCulture) + " arc minutes", "AWB ASCOM Spiral Search");
                    return;
                }
                if (fovy < 1 || fovy > MAXFOV)
                {
                    AwbMsg.MsgOK("The CCD Y-axis FOV must be between 1 and " + MAXFOV.ToString(CultureInfo.InvariantCulture) + " arc minutes", "AWB ASCOM Spiral Search");
                    return;
                }
            }

            // Warn if current azimuth is near the meridian.
            if (gCurrAz >= 160.0 & gCurrAz <= 180.0 | gCurrAz >= 340.0 | gCurrAz <= 20.0)
            {
                AwbMsg.MsgOK(
                    "The current azimuth is witin 20 degrees of the meridian line (a line intersecting 0 and 180 azimuth). Depending upon your mount settings it could either prevent slewing or do a meridian flip.\r\n\r\nCaution is advised; if you initiaite the search monitor the slewing carefully to avoid pier crash, cable snagging etc.",
                    "AWB ASCOM Spiral Search");
            }

            // The up-down runs from 3 to 9 in steps of 2 and is read-only, so the value is
            // normally 3, 5, 7 or 9. Math.Round turns the decimal into an int.
            gGridSize = (int)Math.Round(UpDownSpiralGridSize.Value);

            // Create the matrix.
            gMatrix = new MatrixPoint[gGridSize + 1, gGridSize + 1];
            pbSpiralGrid.Refresh();

            // Eyepiece circles of diameter FOV are placed FOV / √2 apart. The square inscribed in
            // each circle then has a side equal to the step, so those squares meet edge to edge
            // and leave no sky uncovered between neighbouring circles.
            if (rbSpiralEyepiece.Checked)
            {
                gSpiralEyepieceSlewStepSizeArcMins = (int)Math.Round(Conversions.ToDouble(this.txtSpiralEyepieceFOV.Text) * Math.Sqrt(2));
                lblStepSize.Text = "Step size (arc mins) :  " + gSpiralEyepieceSlewStepSizeArcMins.ToString(CultureInfo.InvariantCulture);
                // The pixel geometry mirrors the sky geometry: diameter = width / grid size, and
                // spacing = diameter / √2. For example, 426 / 3 = 142 and √(142² / 2) ≈ 100.4.
                gEyepieceDiameter = (float)(pbSpiralGrid.Size.Width / (double)gGridSize);
                gEyepieceArcMinsSpacing = (float)Math.Sqrt((double)(gEyepieceDiameter * gEyepieceDiameter / 2f));
                // Final eyepiece step in whole arc minutes. For example, FOV 40 gives √(1600 / 2)
                // ≈ 28.28, rounded to 28. This is the value shown on the label and passed to
                // PopulateMatrix.
                gSpiralEyepieceSlewStepSizeArcMins = (int)Math.Round(Math.Sqrt(Conversions.ToInteger(this.txtSpiralEyepieceFOV.Text) * Conversions.ToInteger(this.txtSpiralEyepieceFOV.Text) / 2.0));
                lblStepSize.Text = "Step size (arc mins): " + gSpiralEyepieceSlewStepSizeArcMins.ToString(CultureInfo.InvariantCulture);
                // Order matters here. PopulateMatrix sets step numbers and coordinates.
                // DrawSpiralGrid then reads the step numbers and writes pixel centres.
                // PopulateSpiralDataGrid lists the cells. Highlight step 0 marks the centre cell.
                PopulateMatrix(true, ref gMatrix, gGridSize, gCurrRA, gCurrDec, gSpiralEyepieceSlewStepSizeArcMins);
                DrawSpiralGrid(true, 0, gGridSize, gEyepieceArcMinsSpacing, gEyepieceDiameter);
                PopulateSpiralDataGrid();
                // SetSlewControls sizes the step selector from gGridSize, so it must come after
                // gGridSize is assigned above.
                SetSlewControls(true);
            }
            else
            {
                // CCD mode.
                gSpiralCCDFOVArcMInsX = Conversions.ToInteger(this.txtSpiralCCDX.Text);
                gSpiralCCDFOVArcMinsY = Conversions.ToInteger(this.txtSpiralCCDY.Text);
                // Each rectangle starts as one grid cell of the picture box before the aspect
                // ratio is applied. For example, 426 / 3 = 142 by round(421 / 3) = 140 pixels.
                gSpiralCCDFOVPixelX = (int)Math.Round(pbSpiralGrid.Size.Width / (double)gGridSize);
                gSpiralCCDFOVPixelY = (int)Math.Round(pbSpiralGrid.Size.Height / (double)gGridSize);

                // Adjust pixel dimensions to match aspect ratio.
                if (gSpiralCCDFOVArcMInsX > gSpiralCCDFOVArcMinsY)
                {
                    // The longer sky axis keeps its full size and the shorter one shrinks in
                    // proportion. With 17 by 11 arc minutes, the height becomes round(140 × 11 /
                    // 17) = 91 pixels and the width stays 142. Equal values take the else branch
                    // and leave both sizes unchanged.
                    gSpiralCCDFOVPixelY = (int)Math.Round(gSpiralCCDFOVPixelY * (gSpiralCCDFOVArcMinsY / (double)gSpiralCCDFOVArcMInsX));
                }
                else
                {
                    gSpiralCCDFOVPixelX = (int)Math.Round(gSpiralCCDFOVPixelX * (gSpiralCCDFOVArcMInsX / (double)gSpiralCCDFOVArcMinsY));
                }

                // Spacing is the size less 15%, so neighbouring rectangles overlap by that much.
                // For example, 142 → round(120.7) = 121 px and 91 → round(77.35) = 77 px.
                gCCDSpacingPixelsX = (int)Math.Round(gSpiralCCDFOVPixelX - gCCDFOVOverlapPcnt * gSpiralCCDFOVPixelX);
                gCCDSpacingPixelsY = (int)Math.Round(gSpiralCCDFOVPixelY - gCCDFOVOverlapPcnt * gSpiralCCDFOVPixelY);
                // Sky steps use the same reduction. For example, 17 → round(14.45) = 14 and 11 →
                // round(9.35) = 9 arc minutes, shown as "14 / 9". A 1 arc-minute field gives
                // round(0.85) = 1, so it still steps 1.
                gCCDSpacingArcMinsX = (int)Math.Round(gSpiralCCDFOVArcMInsX - gCCDFOVOverlapPcnt * gSpiralCCDFOVArcMInsX);
                gCCDSpacingArcMinsY = (int)Math.Round(gSpiralCCDFOVArcMinsY - gCCDFOVOverlapPcnt * gSpiralCCDFOVArcMinsY);
                lblStepSize.Text = "Step size (arc mins): " + gCCDSpacingArcMinsX.ToString(CultureInfo.InvariantCulture) + " / " + gCCDSpacingArcMinsY.ToString(CultureInfo.InvariantCulture);
                // The eyepiece step is passed as 0 because PopulateMatrix uses only the CCD X and
                // Y steps in this mode.
                PopulateMatrix(false, ref gMatrix, gGridSize, gCurrRA, gCurrDec, 0, gCCDSpacingArcMinsX, gCCDSpacingArcMinsY);
                DrawSpiralGrid(false, 0, gGridSize, 0f, 0f,
                               gCCDSpacingPixelsX, gCCDSpacingPixelsY,
                               gSpiralCCDFOVPixelX, gSpiralCCDFOVPixelY);
                PopulateSpiralDataGrid();
                SetSlewControls(true);
            }

            // Select the first row.
            dgSpiralSteps.Rows[0].Selected = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal("Prepare grid failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Prepare grid failed");
        }
    }

    /// <summary>
    /// Enables or disables all slew-related UI controls in one place.
    /// </summary>
    private void SetSlewControls(bool pEnable)
    {
        if (pEnable)
        {
            // Enable slew, auto-slew, navigation, and abort controls.
            btnSpiralSearchSlew.Enabled = true;
            this.UpDownSpiralSlewStep.Minimum = 0m;
            // Steps run from 0 to n² − 1, for example 0 to 8 on a 3 × 3 grid. The selector starts
            // on step 1, the first cell after the centre.
            this.UpDownSpiralSlewStep.Maximum = gGridSize * gGridSize - 1;
            this.UpDownSpiralSlewStep.Value = 1m;
            this.UpDownSpiralSlewStep.Enabled = true;
            btnSpiralAutoSlew.Enabled = true;
            btnSpiralAutoSlewPauseResume.Enabled = true;
            btnSpiralAutoSlewPauseResume.Text = "Pause";
            txtSpiralAutoSlewPauseSecs.Enabled = true;
            btnSpiralAutoCancel.Enabled = true;
            btnSpiralSlewAbort.Enabled = true;
            btnSlewPreviousStep.Enabled = true;
            btnSlewNextStep.Enabled = true;
        }
        else
        {
            // Disable all slew controls and reset step counter.
            btnSpiralSearchSlew.Enabled = false;
            // Maximum is set to 1 rather than 0 so the Value of 1 assigned next stays inside the
            // range; NumericUpDown rejects out-of-range values.
            this.UpDownSpiralSlewStep.Minimum = 0m;
            this.UpDownSpiralSlewStep.Maximum = 1m;
            this.UpDownSpiralSlewStep.Value = 1m;
            this.UpDownSpiralSlewStep.Enabled = false;
            btnSpiralAutoSlew.Enabled = false;
            btnSpiralAutoSlewPauseResume.Enabled = false;
            btnSpiralAutoSlewPauseResume.Text = "Pause";
            txtSpiralAutoSlewPauseSecs.Enabled = false;
            // Clearing leaves the counter empty rather than "0"; BtnSpiralAutoSlew_Click writes
            // "0" again before the auto timer starts.
            txtSpiralAutoSlewCurrentStep.Clear();
            btnSpiralAutoCancel.Enabled = false;
            btnSpiralSlewAbort.Enabled = false;
            btnSlewPreviousStep.Enabled = false;
            btnSlewNextStep.Enabled = false;
        }
    }

    // =========================================================================
    // Drawing
    // =========================================================================

    private void DrawSpiralGrid(bool pEyepiece, int pHighightStep, int pGridSize,
                                float pEyepieceSpacing = 0f, float pEyepieceDiameter = 0f,
                                int pCCDSpacingX = 0, int pCCDSpacingY = 0,
                                int pSpiralCCDFOVPixelX = 0, int pSpiralCCDFOVPixelY = 0)
    {
        // Redraws the whole grid into a fresh bitmap. The highlighted cell is filled light blue
        // first, every outline is drawn white over it, and then the step numbers are printed. It
        // also writes each cell's pixel centre into gMatrix before calling PrintMatrix, which
        // places the numbers at those centres. pHighightStep picks the filled cell; construction
        // passes 0, the centre.
        try
        {
            int offsetX, offsetY;
            var white = new Pen(Color.White, 2f);
            var lblueBrush = new SolidBrush(Color.LightBlue);
            Brush brush = new SolidBrush(Color.White);
            var lbl = new Font("Courier", 8f, FontStyle.Bold);
            var bmp = new Bitmap(pbSpiralGrid.Width, pbSpiralGrid.Height);
            var gr = Graphics.FromImage(bmp);

            if (pEyepiece)
            {
                // The eyepiece block width is (n − 1) spacings plus one diameter, and the margin
                // is half the leftover. With a 142 px diameter and 100.4 px spacing on a 426 px
                // box: 426 − 342.8 ≈ 83, and half of that is 41.5, which Math.Round takes to 42.
                // The same margin is reused vertically.
                offsetX = (int)Math.Round(pbSpiralGrid.Width - (pEyepieceSpacing * (pGridSize - 1) + pEyepieceDiameter));
                offsetX = (int)Math.Round(offsetX / 2.0);

                // Highlight the target cell.
                for (int x = 0; x <= gGridSize - 1; x++)
                {
                    for (int y = 0; y <= gGridSize - 1; y++)
                    {
                        // gMatrix is indexed [row, column], so y selects the row and x the column,
                        // matching the layout PopulateMatrix built.
                        if (gMatrix![y, x].searchPosition == pHighightStep)
                        {
                            gr.FillEllipse(lblueBrush, offsetX + pEyepieceSpacing * x, offsetX + pEyepieceSpacing * y,
                                           pEyepieceDiameter, pEyepieceDiameter);
                        }
                    }
                }

                // Draw each eyepiece circle and store pixel coords.
                for (int x = 0; x <= gGridSize - 1; x++)
                {
                    for (int y = 0; y <= gGridSize - 1; y++)
                    {
                        gr.DrawEllipse(white, offsetX + pEyepieceSpacing * x, offsetX + pEyepieceSpacing * y,
                                       pEyepieceDiameter, pEyepieceDiameter);
                        // Pixel centre = the circle's top-left corner plus half the diameter, on
                        // each axis.
                        gMatrix![y, x].pixelX = (int)Math.Round(offsetX + pEyepieceSpacing * x + pEyepieceDiameter / 2f);
                        gMatrix![y, x].pixelY = (int)Math.Round(offsetX + pEyepieceSpacing * y + pEyepieceDiameter / 2f);
                    }
                }

                PrintMatrix(gMatrix!, gGridSize, ref gr);

                // FOV scale bar (top).
                gr.DrawLine(white, offsetX, 20f, offsetX + pEyepieceDiameter, 20f);
                // The top bar spans one circle diameter and is labelled with the eyepiece FOV in
                // arc minutes.
                gr.DrawString(this.txtSpiralEyepieceFOV.Text + "'", lbl, brush, offsetX + 5, 2f);

                // Step size scale bar (bottom).
                gr.DrawLine(white,
                            offsetX + pEyepieceDiameter / 2f,
                            pbSpiralGrid.Height - 20,
                            offsetX + pEyepieceDiameter / 2f + pEyepieceSpacing,
                            pbSpiralGrid.Height - 20);
                // The bottom bar starts at the first circle's centre and runs one spacing, so its
                // length is the distance between neighbouring centres, labelled with the
                // arc-minute step.
                gr.DrawString(gSpiralEyepieceSlewStepSizeArcMins.ToString(CultureInfo.InvariantCulture) + "'",
                              lbl, brush, offsetX + pEyepieceDiameter / 2f + 5, pbSpiralGrid.Height - 15);
            }
            else
            {
                // CCD margins treat the block as n spacings wide and n spacings tall, and split
                // the leftover evenly. For example, 426 − 3 × 121 = 63 → 31.5 → 32, and 421 − 3 ×
                // 77 = 190 → 95. The last rectangle still reaches one overlap beyond that block.
                offsetX = pbSpiralGrid.Width - (pCCDSpacingX * (gGridSize - 1) + pCCDSpacingX);
                offsetX = (int)Math.Round(offsetX / 2.0);
                offsetY = pbSpiralGrid.Height - (pCCDSpacingY * (gGridSize - 1) + pCCDSpacingY);
                offsetY = (int)Math.Round(offsetY / 2.0);

                // Highlight the target rectangle.
                for (int x = 0; x <= gGridSize - 1; x++)
                {
                    for (int y = 0; y <= gGridSize - 1; y++)
                    {
                        if (gMatrix![y, x].searchPosition == pHighightStep)
                        {
                            gr.FillRectangle(lblueBrush,
                                             offsetX + pCCDSpacingX * x, offsetY + pCCDSpacingY * y,
                                             pSpiralCCDFOVPixelX, pSpiralCCDFOVPixelY);
                        }
                    }
                }

                // Draw each CCD rectangle and store pixel coords.
                for (int x = 0; x <= gGridSize - 1; x++)
                {
                    for (int y = 0; y <= gGridSize - 1; y++)
                    {
                        gr.DrawRectangle(white, offsetX + pCCDSpacingX * x, offsetY + pCCDSpacingY * y,
                                         pSpiralCCDFOVPixelX, pSpiralCCDFOVPixelY);
                        // Pixel centre = the rectangle's top-left corner plus half its size, on
                        // each axis.
                        gMatrix![y, x].pixelX = (int)Math.Round(offsetX + pCCDSpacingX * x + pSpiralCCDFOVPixelX / 2.0);
                        gMatrix![y, x].pixelY = (int)Math.Round(offsetY + pCCDSpacingY * y + pSpiralCCDFOVPixelY / 2.0);
                    }
                }

                PrintMatrix(gMatrix!, gGridSize, ref gr);
            }

            // Each call replaces the picture box image with the newly drawn bitmap.
            pbSpiralGrid.Image = bmp;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal("Procedure drawSpiralGrid failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Procedure drawSpiralGrid failed");
        }
    }

    /// <summary>
    /// Rebuilds the step list from gMatrix with one row per cell, then sorts the rows by step
    /// number. SlewToSpiralSearchStep and the slew buttons rely on that order when they index
    /// Rows[step].
    /// </summary>
    private void PopulateSpiralDataGrid()
    {
        try
        {
            // Clearing first ensures a rebuild never keeps rows from a larger previous grid.
            dgSpiralSteps.Rows.Clear();
            dgSpiralSteps.Refresh();
            string strRa, strDec;
            int x = 0;
            int x_end = gGridSize - 1;
            while (x <= x_end)
            {
                // Here x walks the first index (rows) and y the second; the visiting order does
                // not matter because the rows are sorted afterwards.
                int y = 0;
                int y_end = gGridSize - 1;
                while (y <= y_end)
                {
                    // In this form the checkbox is read only here and saved on close, so toggling
                    // it changes the list the next time a grid is built.
                    if (chkDisplayAsDecimal.Checked)
                    {
                        // Decimal mode shows RA hours and Dec degrees to three places with leading
                        // zeros, and Dec always carries a sign. For example, 5.5 → "05.500" and
                        // −3.25 → "-03.250".
                        strRa = gMatrix![x, y].RA.ToString("00.000", CultureInfo.InvariantCulture);
                        strDec = gMatrix![x, y].Dec.ToString("+00.000;-00.000", CultureInfo.InvariantCulture);
                    }
                    else
                    {
                        strRa = Utilities.HoursToHMS(gMatrix![x, y].RA);
                        strDec = Utilities.DegreesToDMS(gMatrix![x, y].Dec);
                    }
                    dgSpiralSteps.Rows.Add(new object[] { gMatrix![x,y].searchPosition, strRa, strDec });
                    y++;
                }
                x++;
            }

            dgSpiralSteps.Sort(dgSpiralSteps.Columns["SpiralStep"], ListSortDirection.Ascending);
            dgSpiralSteps.Refresh();
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal("Procedure PopulateSpiralDataGrid failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Procedure PopulateSpiralDataGrid failed");
        }
    }

    // =========================================================================
    // Spiral grid construction
    // =========================================================================

    /// <summary>
    /// Builds the spiral search grid into the provided matrix.
    /// Step 0 is placed at the centre cell with the supplied coordinates and the rest spiral outward.
    /// Step sizes are converted from arc-minutes to degrees; RA steps are further divided by 15 to give hours.
    /// </summary>
    private void PopulateMatrix(bool pEyepieceSearch, ref MatrixPoint[,] matrix,
                                int pGridSize, double pRAStart, double pDecStart,
                                int pEyepieceFOVArcMinsSlewStep = 0,
                                int pCCDFOVXArcMinsSlewStep = 0,
                                int pCCDFOVYArcMinsSlewStep = 0)
    {
        try
        {
            // The spiral starts in the middle column. For odd n it also starts in the middle row;
            // for example, n = 3 starts at row 1, column 1.
            int x = pGridSize / 2;
            int y = 0;
            int searchDirection = 0;  // 0..3, cycles through the four spiral directions
            int repeatSteps = 1;      // how many steps in the current direction
            int currStep = 0;         // steps travelled in current direction
            int repeatStepsUpDown = 0; // alternates 0/1 to control when repeatSteps grows
            double currentRa = pRAStart;
            double currentDec = pDecStart;
            double raStep = 0.0;   // eyepiece step, degrees
            double decStepX = 0.0; // CCD X step, degrees (applied to RA)
            double decStepY = 0.0; // CCD Y step, degrees (applied to Dec)

            // Convert step sizes from arc-minutes to degrees.
            if (pEyepieceSearch)
            {
                // In eyepiece mode one step applies to both axes; for example, 28 arc minutes →
                // 0.4667°.
                raStep = pEyepieceFOVArcMinsSlewStep / 60.0;
            }
            else
            {
                // CCD mode: use separate spacing for X, Y axes.
                decStepX = pCCDFOVXArcMinsSlewStep / 60.0;
                decStepY = pCCDFOVYArcMinsSlewStep / 60.0;
            }

            // Start position.
            if (pGridSize % 2 == 0)
            {
                // For even n the start row is one above the middle; for example, n = 4 starts at
                // row 1, column 2.
                y = pGridSize / 2 - 1;
            }
            else
            {
                y = pGridSize / 2;
            }

            // Number of the last step, n² − 1 (for example, 8 for n = 3), so the loop runs n²
            // times.
            int stepCount = pGridSize * pGridSize - 1;
            // Each pass records cell i, then picks the direction and moves on. The RA/Dec change
            // in pass i uses the direction chosen at the end of pass i − 1, so the sky step always
            // matches the cell move. After the last pass the position moves once more, and that
            // position is never recorded.
            for (int i = 0; i <= stepCount; i++)
            {
                // --- Record the cell ---
                matrix[y, x].searchPosition = i;

                if (i == 0)
                {
                    // First cell is exactly at the supplied centre coordinates.
                    matrix[y, x].RA = pRAStart;
                    matrix[y, x].Dec = pDecStart;
                }
                else
                {
                    // --- Advance RA/Dec by one step in the current spiral direction ---
                    switch (searchDirection)
                    {
                        case 0: // decrease Dec
                            if (pEyepieceSearch) { currentDec -= raStep; }
                            else                 { currentDec -= decStepY; }
                            break;
                        case 1: // decrease RA
                            // RA steps are divided by 15 because RA is held in hours and one hour
                            // is 15°; for example, 0.4667° → 0.0311 h.
                            if (pEyepieceSearch) { currentRa -= raStep / 15.0; }
                            else                 { currentRa -= decStepX / 15.0; }
                            break;
                        case 2: // increase Dec
                            if (pEyepieceSearch) { currentDec += raStep; }
                            else                 { currentDec += decStepY; }
                            break;
                        case 3: // increase RA
                            if (pEyepieceSearch) { currentRa += raStep / 15.0; }
                            else                 { currentRa += decStepX / 15.0; }
                            break;
                    }

                    // RA is wrapped and Dec clamped before storing, so near a pole several cells
                    // can end up with the same Dec.
                    RangeCheckRAandDec(ref currentRa, ref currentDec);

                    matrix[y, x].RA = currentRa;
                    matrix[y, x].Dec = currentDec;
                }

                // --- Determine next direction in spiral ---
                if (currStep < repeatSteps)
                {
                    currStep++;
                }
                else
                {
                    // A leg ends when currStep reaches repeatSteps. The direction then turns a
                    // quarter, and the leg grows by one on every second turn, giving legs of 1, 1,
                    // 2, 2, 3, 3 … cells. For n = 3 this gives down 1, left 1, up 2, right 2, down
                    // 2, which numbers the rows 4 5 6 / 3 0 7 / 2 1 8.
                    currStep = 1;
                    if (repeatStepsUpDown == 1)
                    {
                        repeatSteps++;
                    }
                    repeatStepsUpDown = (repeatStepsUpDown + 1) % 2;
                    searchDirection = (searchDirection + 1) % 4;
                }

                // Direction 0 moves down a row (lower Dec), 1 left a column (lower RA), 2 up a row
                // (higher Dec) and 3 right a column (higher RA), matching the coordinate changes
                // above.
                switch (searchDirection)
                {
                    case 0:
                        y++;
                        break;
                    case 1:
                        x--;
                        break;
                    case 2:
                        y--;
                        break;
                    case 3:
                        x++;
                        break;
                }
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal("Procedure populateMatrix failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Procedure populateMatrix failed");
        }
    }

    /// <summary>
    /// Wraps RA to 0-24 hours and clamps Dec to -90/+90.
    /// </summary>
    private void RangeCheckRAandDec(ref double pRa, ref double pDec)
    {
        // Negative RA wraps up from 24; for example, −0.5 h → 23.5 h. One wrap is enough because a
        // stored RA is already in range and a single step is far below 24 h.
        if (pRa < 0.0)
        {
            pRa = 24.0 - Math.Abs(pRa);
        }

        // For example, 24.2 h → 0.2 h.
        if (pRa >= 24.0)
        {
            pRa = pRa - 24.0;
        }

        // Dec is clamped rather than reflected over the pole, so steps past a pole stop at ±90°.
        if (pDec < -90.0)
        {
            pDec = -90.0;
        }

        if (pDec > 90.0)
        {
            pDec = 90.0;
        }
    }

    /// <summary>
    /// Draws step numbers on the grid at each cell's pixel position.
    /// </summary>
    private void PrintMatrix(MatrixPoint[,] matrix, int n, ref Graphics pGr)
    {
        try
        {
            Pen pen = new Pen(Color.Yellow, 2);
            Brush brush = new SolidBrush(Color.Yellow);
            Font new_font = new Font("Courier", 16f, FontStyle.Bold);

            for (int x = 0; x <= n - 1; x++)
            {
                for (int y = 0; y <= n - 1; y++)
                {
                    int y_offset, x_offset;
                    // Two-digit numbers shift further left (16 px) than one-digit numbers (10 px)
                    // to sit roughly centred on the cell's pixel centre; both shift 12 px up. The
                    // variable named y_offset holds the horizontal shift and x_offset the vertical
                    // one.
                    if (matrix[y, x].searchPosition < 10)
                    {
                        y_offset = 10;
                        x_offset = 12;
                    }
                    else
                    {
                        y_offset = 16;
                        x_offset = 12;
                    }

                    pGr.DrawString(matrix[y, x].searchPosition.ToString(CultureInfo.InvariantCulture), new_font, brush,
                                   matrix[y, x].pixelX - y_offset, matrix[y, x].pixelY - x_offset);
                }
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal("Procedure PrintMatrix failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Procedure PrintMatrix failed");
        }
    }


    private void BtnSpiralSearchSlew_Click(object sender, EventArgs e)
    {
        // The selector's range 0..n² − 1, set by SetSlewControls, keeps this a valid row and cell
        // index.
        int step = (int)Math.Round(UpDownSpiralSlewStep.Value);
        try
        {
            if (!astro.ASCOMscopeCtl.isConnected())
            {
                MsgScopeNotConnected();
                return;
            }

            if (!astro.ASCOMscopeCtl.gASCOMScopeConn.Tracking)
            {
                AwbMsg.MsgOK("The scope must be tracking to perform a slew. Please switch tracking on for your mount.", "AWB ASCOM Spiral Search");
                return;
            }

            // Highlight the target cell.
            if (rbSpiralEyepiece.Checked)
            {
                DrawSpiralGrid(true, step, gGridSize, gEyepieceArcMinsSpacing, gEyepieceDiameter);
            }
            else
            {
                DrawSpiralGrid(false, step, gGridSize, 0f, 0f, gCCDSpacingPixelsX, gCCDSpacingPixelsY,
                               gSpiralCCDFOVPixelX, gSpiralCCDFOVPixelY);
            }

            // Rows[step] relies on the sorted list, where row index equals step number.
            dgSpiralSteps.Rows[step].Selected = true;
            SlewToSpiralSearchStep(step);
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal("Slew to step failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Slew to step failed");
        }
    }

    /// <summary>
    /// Both radio buttons are wired to this handler, so one switch runs it twice. It drops the step
    /// list and disables slewing, so a grid built for one mode is never slewed with the other
    /// mode's sizes until Construct Grid runs again.
    /// </summary>
    private void RbSpiralEyepiece_CheckedChanged(object sender, EventArgs e)
    {
        pbSpiralGrid.Refresh();
        dgSpiralSteps.Rows.Clear();
        dgSpiralSteps.Refresh();
        SetSlewControls(false);
    }

    private void MsgScopeNotConnected()
    {
        this.CmdStatus("The mount is not connected");
        AwbMsg.MsgOK("The mount is not connected; select the menu item ASCOM->Connection to establish a connection to your mount", "AWB ASCOM Spiral Search");
    }

    // =========================================================================
    // Auto-slew logic
    // =========================================================================

    private void BtnSpiralAutoSlew_Click(object sender, EventArgs e)
    {
        try
        {
            if (!astro.ASCOMscopeCtl.isConnected())
            {
                MsgScopeNotConnected();
                return;
            }

            if (!astro.ASCOMscopeCtl.gASCOMScopeConn.Tracking)
            {
                AwbMsg.MsgOK("The scope must be tracking to perform a slew. Please switch tracking on for your mount.", "AWB ASCOM Spiral Search");
                return;
            }

            // Start search from step 0 after the configured initial pause.
            this.CmdStatus("Will commence spiral auto slew in " + this.txtSpiralAutoSlewPauseSecs.Text + " seconds...");
            // The counter text is the auto search's only position state. Each tick adds one before
            // slewing, so the first slew goes to step 1.
            this.txtSpiralAutoSlewCurrentStep.Text = "0";
            // The interval is the pause in milliseconds plus 10; for example, 5 s → 5010 ms and 0
            // s → 10 ms. Empty text fails conversion and is reported by the catch.
            SpiralAutoTimer.Interval = Conversions.ToInteger(this.txtSpiralAutoSlewPauseSecs.Text) * 1000 + 10;
            SpiralAutoTimer.Enabled = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal("Auto slew failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Auto slew failed");
        }
    }

    /// <summary>
    /// Performs one auto-search step per tick. The timer is switched off before the slew and on
    /// again only after it, because SlewToSpiralSearchStep pumps messages while waiting, and an
    /// enabled timer could tick inside it. The run visits steps 1 to n² − 1 and then 0, the centre,
    /// and stops there; for n = 3 the order is 1 … 8, then 0.
    /// </summary>
    private void SpiralAutoTimer_Tick(object sender, EventArgs e)
    {
        try
        {
            // Handle pause state.
            if (btnSpiralAutoSlewPauseResume.Text == "Resume")
            {
                // Pause is signalled through the button text. While the button shows "Resume", a
                // tick stops the timer without slewing.
                SpiralAutoTimer.Enabled = false;
                this.CmdStatus("Auto spiral slew paused");
                return;
            }

            // The last step is n² − 1, for example 8 for a 3 × 3 grid.
            int lastStep = gGridSize * gGridSize - 1;
            int currentStep = 0;
            int gridSize = gGridSize;

            SpiralAutoTimer.Enabled = false;
            this.txtSpiralAutoSlewCurrentStep.Text = (Conversions.ToInteger(this.txtSpiralAutoSlewCurrentStep.Text) + 1).ToString(CultureInfo.InvariantCulture);
            this.txtSpiralAutoSlewCurrentStep.Refresh();

            // Wrap back to 0 when all steps are complete.
            if (Conversions.ToInteger(this.txtSpiralAutoSlewCurrentStep.Text) > lastStep)
            {
                // Past the last step the counter wraps to 0, so the final slew returns the mount
                // to the centre cell.
                this.txtSpiralAutoSlewCurrentStep.Text = 0.ToString(CultureInfo.InvariantCulture);
            }

            currentStep = Conversions.ToInteger(this.txtSpiralAutoSlewCurrentStep.Text);

            SlewToSpiralSearchStep(currentStep);

            // Redraw grid with highlighted cell.
            if (rbSpiralEyepiece.Checked)
            {
                DrawSpiralGrid(true, currentStep, gridSize, gEyepieceArcMinsSpacing, gEyepieceDiameter);
            }
            else
            {
                DrawSpiralGrid(false, currentStep, gridSize, 0f, 0f, gCCDSpacingPixelsX, gCCDSpacingPixelsY,
                               gSpiralCCDFOVPixelX, gSpiralCCDFOVPixelY);
            }

            // Step 0 reached again means all steps have been visited.
            if (Conversions.ToInteger(this.txtSpiralAutoSlewCurrentStep.Text) == 0)
            {
                // Step 0 ends the run: the timer stays off and completion is reported.
                SpiralAutoTimer.Enabled = false;
                AwbMsg.MsgOK("Auto slew to all steps completed", "AWB ASCOM Spiral Search");
            }
            else
            {
                this.CmdStatus("Will slew to next spiral step in " + this.txtSpiralAutoSlewPauseSecs.Text + " seconds...");
                // The pause is read again at each step, so editing the box changes the wait from
                // the next step on.
                SpiralAutoTimer.Interval = Conversions.ToInteger(this.txtSpiralAutoSlewPauseSecs.Text) * 1000 + 10;
                SpiralAutoTimer.Enabled = true;
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal("Procedure SpiralAutoTimer_Tick failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Procedure SpiralAutoTimer_Tick failed");
        }
    }

    /// <summary>
    /// The Cancel button routes through cancelSearchAndSlew, as the Abort button and the
    /// position-read error paths do.
    /// </summary>
    private void BtnSpiralAutoCancel_Click(object sender, EventArgs e)
    {
        try
        {
            if (!astro.ASCOMscopeCtl.isConnected())
            {
                MsgScopeNotConnected();
                return;
            }

            cancelSearchAndSlew();
            AwbMsg.MsgOK("Auto slew to all steps cancelled", "AWB ASCOM Spiral Search");
            this.CmdStatus("Auto spiral slew cancelled");
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal("Cancel spiral search failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Cancel spiral search failed");
        }
    }

    /// <summary>
    /// Aborts the mount's slew, stops the auto timer and resets the counter to 0, then selects row
    /// 0 (the centre). When the mount is disconnected it only shows the not-connected message and
    /// leaves the timer as it is.
    /// </summary>
    private void cancelSearchAndSlew()
    {
        try
        {
            if (!astro.ASCOMscopeCtl.isConnected())
            {
                MsgScopeNotConnected();
                return;
            }

            astro.ASCOMscopeCtl.gASCOMScopeConn.AbortSlew();
            SpiralAutoTimer.Enabled = false;
            txtSpiralAutoSlewCurrentStep.Text = "0";
            dgSpiralSteps.Rows[0].Selected = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal("Cancel spiral serach failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Cancel spiral search failed");
        }
    }

    /// <summary>
    /// The button text is the pause state shared with SpiralAutoTimer_Tick. Resume re-enables the
    /// timer with the interval it last had, so the next step follows a full pause. The counter text
    /// keeps the position. Resume enables the timer whether or not a search was running.
    /// </summary>
    private void BtnSpiralAutoSlewPauseResume_Click(object sender, EventArgs e)
    {
        try
        {
            if (!astro.ASCOMscopeCtl.isConnected())
            {
                MsgScopeNotConnected();
                return;
            }

            if (btnSpiralAutoSlewPauseResume.Text == "Pause")
            {
                btnSpiralAutoSlewPauseResume.Text = "Resume";
                SpiralAutoTimer.Enabled = false;
                this.CmdStatus("Auto spiral slew paused");
            }
            else
            {
                btnSpiralAutoSlewPauseResume.Text = "Pause";
                SpiralAutoTimer.Enabled = true;
                this.CmdStatus("Auto spiral slew resumed");
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal("Pause/Resume failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Pause/Resume failed");
        }
    }

    // =========================================================================
    // Slewing
    // =========================================================================

    /// <summary>
    /// Looks up the RA/Dec for the requested spiral step in the matrix,
    /// highlights the corresponding data grid row, then starts the slew
    /// and polls until the mount reports it has finished.
    /// </summary>
    private void SlewToSpiralSearchStep(int pTargetStep)
    {
        double targetRa = 0.0;
        double targetDec = 0.0;
        // Despite its name, this holds the last index on each axis, n − 1, not the number of
        // steps.
        int stepCount = gGridSize - 1;

        // Find the RA/Dec for this step number in the matrix.
        int x = 0;
        // Scans every cell; PopulateMatrix gives each step 0..n² − 1 to exactly one cell, so
        // exactly one cell matches.
        while (x <= stepCount)
        {
            int y = 0;
            while (y <= stepCount)
            {
                if (gMatrix![y, x].searchPosition == pTargetStep)
                {
                    targetRa = gMatrix![y, x].RA;
                    targetDec = gMatrix![y, x].Dec;
                }
                y++;
            }
            x++;
        }

        // Scroll the data grid to the selected row.
        dgSpiralSteps.FirstDisplayedScrollingRowIndex = pTargetStep;
        dgSpiralSteps.Rows[pTargetStep].Selected = true;

        try
        {
            // ASCOM targets take RA in hours and Dec in degrees, the same units gMatrix holds.
            // SlewToTargetAsync returns at once, and the loop below waits for the slew to finish.
            astro.ASCOMscopeCtl.gASCOMScopeConn.TargetRightAscension = targetRa;
            astro.ASCOMscopeCtl.gASCOMScopeConn.TargetDeclination = targetDec;
            astro.ASCOMscopeCtl.gASCOMScopeConn.SlewToTargetAsync();
            this.CmdStatus("Slewing to target step " + pTargetStep.ToString(CultureInfo.InvariantCulture) + "...");

            // Poll until the mount reports slewing complete, updating the display each 200ms.
            while (astro.ASCOMscopeCtl.gASCOMScopeConn.Slewing)
            {
                this.gCurrRA = astro.ASCOMscopeCtl.gASCOMScopeConn.RightAscension;
                this.gCurrDec = astro.ASCOMscopeCtl.gASCOMScopeConn.Declination;
                this.gCurrAlt = astro.ASCOMscopeCtl.gASCOMScopeConn.Altitude;
                this.gCurrAz = astro.ASCOMscopeCtl.gASCOMScopeConn.Azimuth;
                this.txtSpiralSearchCurrentDec.Text = Utilities.DegreesToDMS(astro.ASCOMscopeCtl.gASCOMScopeConn.Declination);
                this.txtSpiralSearchCurrentRA.Text = Utilities.HoursToHMS(astro.ASCOMscopeCtl.gASCOMScopeConn.RightAscension);
                this.txtSpiralSearchCurrentAlt.Text = Utilities.DegreesToDMS(astro.ASCOMscopeCtl.gASCOMScopeConn.Altitude);
                this.txtSpiralSearchCurrentAzimuth.Text = Utilities.DegreesToDMS(astro.ASCOMscopeCtl.gASCOMScopeConn.Azimuth);
                // DoEvents keeps the form responsive during the wait, so Abort, Pause and the
                // position timer still run; aborting the slew ends it, and with it this loop. Each
                // poll blocks the UI thread for 200 ms.
                Application.DoEvents();
                System.Threading.Thread.Sleep(200);
            }

            this.CmdStatus("Slew to target step " + pTargetStep.ToString(CultureInfo.InvariantCulture) + " completed.");
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal("Slew failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Slew Failed");
        }
    }

    private void BtnSpiralSlewAbort_Click(object sender, EventArgs e)
    {
        try
        {
            if (!astro.ASCOMscopeCtl.isConnected())
            {
                MsgScopeNotConnected();
                return;
            }

            cancelSearchAndSlew();
            this.CmdStatus("Slew aborted");
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal("Abort slew failed with error: " + ex.Message, MethodBase.GetCurrentMethod()!.Name);
            this.CmdStatus("Abort slew failed");
        }
    }

    /// <summary>
    /// Null or empty text restores the default status wording.
    /// </summary>
    private void CmdStatus(string pText = "")
    {
        if (string.IsNullOrEmpty(pText))
        {
            this.StatusLabel.Text = "Current command status";
        }
        else
        {
            this.StatusLabel.Text = pText;
        }
    }

    // =========================================================================
    // Manual step navigation
    // =========================================================================

    private void BtnSlewPreviousStep_Click(object sender, EventArgs e)
    {
        try
        {
            if (!astro.ASCOMscopeCtl.isConnected())
            {
                MsgScopeNotConnected();
                return;
            }

            // Decrement step counter, wrapping at 0.
            if (UpDownSpiralSlewStep.Value != UpDownSpiralSlewStep.Minimum)
            {
                UpDownSpiralSlewStep.Value = UpDownSpiralSlewStep.Value - 1m;
            }
            else
            {
                // At the minimum, 0, Previous wraps to the last step; for example, 0 → 8 on a 3 ×
                // 3 grid.
                UpDownSpiralSlewStep.Value = UpDownSpiralSlewStep.Maximum;
            }

            // The counter has already moved when the tracking check below runs, so a refused slew
            // still leaves the new step selected.
            int step = (int)Math.Round(UpDownSpiralSlewStep.Value);

            if (!astro.ASCOMscopeCtl.gASCOMScopeConn.Tracking)
            {
                AwbMsg.MsgOK("The scope must be tracking to perform a slew. Please switch tracking on for your mount.", "AWB ASCOM Spiral Search");
                return;
            }

            // Highlight the target cell.
            if (rbSpiralEyepiece.Checked)
            {
                DrawSpiralGrid(true, step, gGridSize, gEyepieceArcMinsSpacing, gEyepieceDiameter);
            }
            else
            {
                DrawSpiralGrid(false, step, gGridSize, 0f, 0f, gCCDSpacingPixelsX, gCCDSpacingPixelsY,
                               gSpiralCCDFOVPixelX, gSpiralCCDFOVPixelY);
            }

            SlewToSpiralSearchStep(step);
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    private void BtnSlewNextStep_Click(object sender, EventArgs e)
    {
        try
        {
            if (!astro.ASCOMscopeCtl.isConnected())
            {
                MsgScopeNotConnected();
                return;
            }

            // Increment step counter, wrapping at max.
            if (UpDownSpiralSlewStep.Value != UpDownSpiralSlewStep.Maximum)
            {
                UpDownSpiralSlewStep.Value = UpDownSpiralSlewStep.Value + 1m;
            }
            else
            {
                // From the last step, Next wraps to 0, the centre cell.
                UpDownSpiralSlewStep.Value = 0m;
            }

            int step = (int)Math.Round(UpDownSpiralSlewStep.Value);
            int gridSize = gGridSize;

            if (!astro.ASCOMscopeCtl.gASCOMScopeConn.Tracking)
            {
                AwbMsg.MsgOK("The scope must be tracking to perform a slew. Please switch tracking on for your mount.", "AWB ASCOM Spiral Search");
                return;
            }

            // Highlight the target cell.
            if (rbSpiralEyepiece.Checked)
            {
                DrawSpiralGrid(true, step, gridSize, gEyepieceArcMinsSpacing, gEyepieceDiameter);
            }
            else
            {
                DrawSpiralGrid(false, step, gridSize, 0f, 0f, gCCDSpacingPixelsX, gCCDSpacingPixelsY,
                               gSpiralCCDFOVPixelX, gSpiralCCDFOVPixelY);
            }

            SlewToSpiralSearchStep(step);
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    // =========================================================================
    // Input validation (numeric-only key press handlers)
    // =========================================================================

    private void TxtSpiralEyepieceFOV_KeyPress(object sender, KeyPressEventArgs e)
    {
        // The key's character code goes to FieldValidation.UtlNumericOnly. A result of 0 sets
        // Handled, so the control never receives the key; any other result lets it through. The
        // handlers below use the same pattern.
        short valUtl;
        valUtl = (short)Strings.Asc(e.KeyChar);
        try
        {
            if (FieldValidation.UtlNumericOnly(valUtl, false) == 0)
            {
                e.Handled = true;
            }
            else
            {
                e.Handled = false;
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    /// <summary>
    /// The CCD boxes take at most three characters (MaxLength 3); the 1..MAXFOV range is enforced
    /// at construction.
    /// </summary>
    private void TxtSpiralCCDX_KeyPress(object sender, KeyPressEventArgs e)
    {
        short valUtl;
        valUtl = (short)Strings.Asc(e.KeyChar);
        try
        {
            if (FieldValidation.UtlNumericOnly(valUtl, false) == 0)
            {
                e.Handled = true;
            }
            else
            {
                e.Handled = false;
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    private void TxtSpiralCCDY_KeyPress(object sender, KeyPressEventArgs e)
    {
        short valUtl;
        valUtl = (short)Strings.Asc(e.KeyChar);
        try
        {
            if (FieldValidation.UtlNumericOnly(valUtl, false) == 0)
            {
                e.Handled = true;
            }
            else
            {
                e.Handled = false;
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    /// <summary>
    /// MaxLength 2 on this box caps the pause at 99 seconds.
    /// </summary>
    private void TxtSpiralAutoSlewPauseSecs_KeyPress(object sender, KeyPressEventArgs e)
    {
        short valUtl;
        valUtl = (short)Strings.Asc(e.KeyChar);
        try
        {
            if (FieldValidation.UtlNumericOnly(valUtl, false) == 0)
            {
                e.Handled = true;
            }
            else
            {
                e.Handled = false;
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    /// <summary>
    /// Typed keys are filtered here, while the Minimum and Maximum set by SetSlewControls still
    /// bound the value.
    /// </summary>
    private void UpDownSpiralSlewStep_KeyPress(object sender, KeyPressEventArgs e)
    {
        short valUtl;
        valUtl = (short)Strings.Asc(e.KeyChar);
        try
        {
            if (FieldValidation.UtlNumericOnly(valUtl, false) == 0)
            {
                e.Handled = true;
            }
            else
            {
                e.Handled = false;
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    private void UpDownSpiralGridSize_KeyPress(object sender, KeyPressEventArgs e)
    {
        short valUtl;
        valUtl = (short)Strings.Asc(e.KeyChar);
        try
        {
            if (FieldValidation.UtlNumericOnly(valUtl, false) == 0)
            {
                e.Handled = true;
            }
            else
            {
                e.Handled = false;
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    private void FrmMain_Load(object sender, EventArgs e)
    {
        try
        {
            // Restore persisted settings.
            this.txtSpiralEyepieceFOV.Text = globalSettings.SpiralSearchFOVeyepiece.ToString(CultureInfo.InvariantCulture);
            this.txtSpiralCCDY.Text = globalSettings.SpiralSearchFOVCCDY.ToString(CultureInfo.InvariantCulture);
            this.txtSpiralCCDX.Text = globalSettings.SpiralSearchFOVCCDX.ToString(CultureInfo.InvariantCulture);
            this.txtSpiralAutoSlewPauseSecs.Text = globalSettings.SpiralSearchTimeBetweenSlewsSecs.ToString(CultureInfo.InvariantCulture);
            // The checkbox is restored before any grid is built, so the first list uses the saved
            // format.
            this.chkDisplayAsDecimal.Checked = globalSettings.SpiralSearchShowGridValuesAsDecimal;
            // A mount connected before the form opened is read at once and then every second, as
            // after a connection from the form's own menu: the grid is built around its position.
            if (astro.ASCOMscopeCtl.isConnected())
            {
                // The position is read at once so the cached fields are filled before the first
                // timer tick.
                scopePositionTimer.Start();
                this.ShowCurrentPosition();
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    // =========================================================================
    // Settings persistence on close
    // =========================================================================

    private void FrmMain_Closing(object sender, CancelEventArgs e)
    {
        // Stops both timers, then saves the values FrmMain_Load restores. An empty field is saved
        // as its default: eyepiece 40, CCD Y 11, CCD X 17, pause 5 seconds.
        try
        {
            // Stop timers before saving settings.
            scopePositionTimer.Stop();
            SpiralAutoTimer.Stop();

            // Save FOV values with defaults if empty.
            if (this.txtSpiralEyepieceFOV.Text.Length > 0)
            {
                globalSettings.SpiralSearchFOVeyepiece = Conversions.ToInteger(this.txtSpiralEyepieceFOV.Text);
            }
            else
            {
                globalSettings.SpiralSearchFOVeyepiece = 40;
            }

            if (this.txtSpiralCCDY.Text.Length > 0)
            {
                globalSettings.SpiralSearchFOVCCDY = Conversions.ToInteger(this.txtSpiralCCDY.Text);
            }
            else
            {
                globalSettings.SpiralSearchFOVCCDY = 11;
            }

            if (this.txtSpiralCCDX.Text.Length > 0)
            {
                globalSettings.SpiralSearchFOVCCDX = Conversions.ToInteger(this.txtSpiralCCDX.Text);
            }
            else
            {
                globalSettings.SpiralSearchFOVCCDX = 17;
            }

            if (this.txtSpiralAutoSlewPauseSecs.Text.Length > 0)
            {
                globalSettings.SpiralSearchTimeBetweenSlewsSecs = Conversions.ToInteger(this.txtSpiralAutoSlewPauseSecs.Text);
            }
            else
            {
                globalSettings.SpiralSearchTimeBetweenSlewsSecs = 5;
            }

            globalSettings.SpiralSearchShowGridValuesAsDecimal = this.chkDisplayAsDecimal.Checked;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    private void MenuItemMinMax_Click(object sender, EventArgs e)
    {
    }

    private void txtSpiralEyepieceFOV_TextChanged(object sender, EventArgs e)
    {
    }

    private void txtSpiralCCDX_TextChanged(object sender, EventArgs e)
    {
    }

    private void chkDisplayAsDecimal_CheckedChanged(object sender, EventArgs e)
    {
    }

    /// <summary>
    /// Opens the connection dialog modally. Once it closes, the form is synced to the connection
    /// state: connected starts the one-second position timer and reads at once; disconnected stops
    /// the timer and blanks the boxes. The cached gCurr fields keep their last values.
    /// </summary>
    private void MountControlToolStripMenuItem_Click(object sender, EventArgs e)
    {
        try
        {
            // Open the scope connection dialog.
            using (var dlg = new astro.frmScopeConnection())
            {
                dlg.ShowDialog();
            }

            // Reflect new connection state in status bar and timer.
            if (astro.ASCOMscopeCtl.isConnected())
            {
                this.StatusLabel.Text = "Connected";
                scopePositionTimer.Start();
                this.ShowCurrentPosition();
            }
            else
            {
                this.StatusLabel.Text = "Not connected";
                scopePositionTimer.Stop();
                txtSpiralSearchCurrentRA.Clear();
                txtSpiralSearchCurrentDec.Clear();
                txtSpiralSearchCurrentAlt.Clear();
                txtSpiralSearchCurrentAzimuth.Clear();
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    /// <summary>
    /// Any exception from RestablishMDILogo is reported through AwbMsg rather than propagated out
    /// of the close.
    /// </summary>
    private void frmSpiralSearchMain_FormClosed(object sender, FormClosedEventArgs e)
    {
        try
        {
            My.MyProject.Forms.frmMDI.RestablishMDILogo();
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }
}
