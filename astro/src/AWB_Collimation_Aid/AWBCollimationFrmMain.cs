/*
 * Draws a telescope collimation overlay of a reticle, circles around a shared centre and three
 * adjuster labels into a bitmap the size of the form, and shows it as the form's background image.
 * The form's back colour is also set as its TransparencyKey, so only the drawn marks stay visible
 * over whatever is behind the window. Settings are copied from astro.globalSettings into the panel
 * controls, and nearly every control change is wired to drawAllEvent, which rebuilds the whole
 * bitmap through drawAll. drawAll must create mGraphics and work out frmCentre before it calls the
 * three draw helpers, because all of them read those shared fields. The nudge buttons and timer
 * shift the centre by changing nudgeX and nudgeY and then redrawing.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Reflection;
using System.Windows.Forms;
using static EvroRio.AwbMsg;

namespace AWB_Collimation_Aid
{
    public partial class AWBCollimationFrmMain : Form
    {
        /// <summary>
        /// Pixel point on the bitmap that every reticle, circle and label is centred on; drawAll
        /// recomputes it on each redraw.
        /// </summary>
        private Point frmCentre = new Point(0, 0);
        /// <summary>
        /// Drawing surface for bmp, shared by the draw helpers; drawAll replaces both objects
        /// together on every redraw.
        /// </summary>
        private Graphics mGraphics;
        private Bitmap bmp;
        /// <summary>
        /// Pixel offsets added to the computed centre; they build up across nudges and only
        /// btnCentre_Click sets them back to zero.
        /// </summary>
        private int nudgeX = 0, nudgeY = 0;
        /// <summary>
        /// GDI+ dash lengths scale with pen width, so with width 1 this gives 1-pixel dashes and
        /// 3-pixel gaps, and with width 4 it gives 4-pixel dashes and 12-pixel gaps.
        /// </summary>
        private float[] dashValues = new float[] { 1, 3f, 1, 3 };
        /// <summary>
        /// Per-tick step that tmrNudge_Tick adds to the nudge offsets; each is -1, 0 or 1, with
        /// negative Y meaning up because screen Y grows downward.
        /// </summary>
        private int timerNudgeDirectionX, timerNudgeDirectionY;
        /// <summary>
        /// transparencyColour becomes the form's back colour and TransparencyKey; drawColour is
        /// used for every pen and brush.
        /// </summary>
        private Color drawColour, transparencyColour;

        const string FONT_NAME = "Microsoft Sans Serif";
        const float FONT_SIZE = 9.75f;
        const FontStyle FONT_STYLE = FontStyle.Regular;
        /// <summary>
        /// Single font reused for all adjuster labels, so it is not created on each redraw.
        /// </summary>
        private readonly Font defaultFont = new(FONT_NAME, FONT_SIZE, FONT_STYLE);

        public AWBCollimationFrmMain()
        {
            InitializeComponent();
        }

        private void frmMain_Load(object sender, EventArgs e)
        {
            // initialise and load settings
            try
            {
                // Each assignment inside LoadSettings that changes a control's value fires that
                // control's drawAllEvent handler, so drawAll can already run several times here,
                // and some of those runs happen before the colour fields are read.
                LoadSettings();
                // draw initial screen
                drawAll();
            }
            catch (Exception ex)
            {
                // MsgFatal gets the exception text and the name of the method where it was caught.
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // Loads the collimation settings from the global settings
        private void LoadSettings()
        {
            // Setting a NumericUpDown or TrackBar value outside its Minimum or Maximum throws
            // ArgumentOutOfRangeException; the catch below reports it, and any assignments after
            // the failing one are skipped. The designer ranges are 2 to 10000 for the circle
            // sizes, 1 to 20 for line width, 1 to 1000 for spacing and -360 to 360 for the angle.
            try
            {
                this.chkShowCircle1.Checked = astro.globalSettings.CollimationShowCircle1;
                this.chkShowCircle2.Checked = astro.globalSettings.CollimationShowCircle2;
                this.chkShowCircle3.Checked = astro.globalSettings.CollimationShowCircle3;

                this.nudCircle1Size.Value = Convert.ToDecimal(astro.globalSettings.CollimationCircle1Size);
                this.nudCircle2Size.Value = Convert.ToDecimal(astro.globalSettings.CollimationCircle2Size);
                this.nudCircle3Size.Value = Convert.ToDecimal(astro.globalSettings.CollimationCircle3Size);
                this.nudLineWidth.Value = Convert.ToDecimal(astro.globalSettings.CollimationLineWidth);
                this.nudMultiCirclesSpacing.Value = Convert.ToDecimal(astro.globalSettings.CollimationMultiSpacingSize);

                // The colours are kept only in fields, not in controls, so this method is the only
                // place they get refreshed, for example after the Setup dialog closes.
                this.transparencyColour = astro.globalSettings.CollimationTransparentColour;
                this.drawColour = astro.globalSettings.CollimationDrawColour;
                this.chkMultiCircles.Checked = astro.globalSettings.CollimationMultiSpacing;
                this.chkShowCross.Checked = astro.globalSettings.CollimationShowRecticle;

                chkShowAdjusters.Checked = astro.globalSettings.CollimationShowAdjusters;
                tbAdjusterAngle.Value = astro.globalSettings.CollimationAdjusterAngle;

                // Exactly one radio button is checked, which decides whether the draw helpers
                // apply dashValues to their pens.
                if (astro.globalSettings.CollimationSolidLine)
                {
                    this.rbSolid.Checked = true;
                }
                else
                {
                    this.rbDot.Checked = true;
                }
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // draws image on to the bitmap
        private void drawAll()
        {
            try
            {
                // Releases the previous bitmap and its Graphics before new ones replace them, so
                // each redraw does not leave GDI objects behind.
                if (bmp != null)
                {
                    bmp.Dispose();
                    mGraphics.Dispose();
                }

                // Uses the form's outer Width and Height, so the bitmap covers at least the whole
                // client area.
                bmp = new Bitmap(this.Width, this.Height);

                mGraphics = Graphics.FromImage(bmp);

                // Chooses speed over smoothness, since the whole image is rebuilt on every control
                // change, resize and timer tick.
                mGraphics.CompositingQuality = CompositingQuality.HighSpeed;
                mGraphics.InterpolationMode = InterpolationMode.Low;
                mGraphics.SmoothingMode = SmoothingMode.HighSpeed;
                mGraphics.PixelOffsetMode = PixelOffsetMode.HighSpeed;


                this.BackColor = transparencyColour;
                TransparencyKey = this.BackColor;

                // Centre of the area to the right of the control panel, minus 10, and vertically
                // the form's middle adjusted for the menu strip. For example, with Width 600,
                // Height 460, a panel width of 146 and a menu height of 24: X = 146 + 454/2 - 10 =
                // 363 and Y = 230 - 12 + 3 = 221, all in integer arithmetic, before the nudge
                // offsets are added.
                frmCentre.X = pnlControls.Width + (this.Width - pnlControls.Width) / 2 - 10;
                frmCentre.Y = this.Height / 2 - menuStrip1.Height / 2 + 3;
                frmCentre.X += nudgeX;
                frmCentre.Y += nudgeY;

                // The reticle is drawn first and circles and labels after it, so where they
                // overlap the later shapes are on top.
                drawCollimationCross();
                drawCollimationCircles();
                drawAdjusters();

                this.BackgroundImage = bmp;
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // Draws the collimation 'recticle'
        private void drawCollimationCross()
        {
            try
            {
                // Half-length of each reticle arm; it stays 0 when no circle checkbox is ticked,
                // which makes the type 1 lines zero length.
                int crossSize = 0;
                int innerGap = 10;
                // Reticle style chosen in the Setup dialog: 1 gives a plain cross, 2 a cross with
                // a small centre circle and 3 a cross with a gap in the centre. Any other value
                // draws nothing unless multi-circle mode is on.
                int type = astro.globalSettings.CollimationRecticleType;

                if (!chkShowCross.Checked)
                {
                    return;
                }

                using (var mPen = new Pen(drawColour, (int)nudLineWidth.Value))
                {
                    if (rbDot.Checked)
                    {
                        mPen.DashPattern = dashValues;
                    }

                    // In multi-circle mode the reticle ignores its type and draws full-width and
                    // full-height lines through the centre, because the circles fill the whole
                    // form.
                    if (chkMultiCircles.Checked)
                    {
                        mGraphics.DrawLine(mPen, frmCentre.X, 0, frmCentre.X, this.Height);
                        mGraphics.DrawLine(mPen, 0, frmCentre.Y, this.Width, frmCentre.Y);
                    }
                    else
                    {
                        // Arms reach the edge of the largest ticked circle, checked from circle 3
                        // down to circle 1; a diameter of 300 gives arms of 150.
                        if (chkShowCircle3.Checked == true)
                        {
                            crossSize = (int)nudCircle3Size.Value / 2;
                        }
                        else if (chkShowCircle2.Checked == true)
                        {
                            crossSize = (int)nudCircle2Size.Value / 2;
                        }
                        else if (chkShowCircle1.Checked == true)
                        {
                            crossSize = (int)nudCircle1Size.Value / 2;
                        }

                        switch (type)
                        {
                            // basic cross
                            case 1:
                                mGraphics.DrawLine(mPen, frmCentre.X, frmCentre.Y - crossSize, frmCentre.X, frmCentre.Y + crossSize);
                                mGraphics.DrawLine(mPen, frmCentre.X - crossSize, frmCentre.Y, frmCentre.X + crossSize, frmCentre.Y);
                                break;

                            // cross with inner circle
                            case 2:
                                // innerGap leaves a 10-pixel space on each side of the centre, so
                                // each arm runs from crossSize down to 10 pixels from the middle.
                                mGraphics.DrawLine(mPen, frmCentre.X, frmCentre.Y - crossSize, frmCentre.X, frmCentre.Y - innerGap);
                                mGraphics.DrawLine(mPen, frmCentre.X, frmCentre.Y + innerGap, frmCentre.X, frmCentre.Y + crossSize);
                                mGraphics.DrawLine(mPen, frmCentre.X - crossSize, frmCentre.Y, frmCentre.X - innerGap, frmCentre.Y);
                                mGraphics.DrawLine(mPen, frmCentre.X + innerGap, frmCentre.Y, frmCentre.X + crossSize, frmCentre.Y);
                                // Circle of radius innerGap, so its edge meets the inner ends of
                                // the four arms.
                                mGraphics.DrawEllipse(mPen, new Rectangle(frmCentre.X - innerGap, frmCentre.Y - innerGap, innerGap * 2, innerGap * 2));
                                break;

                            // cross with inner gap
                            case 3:
                                mGraphics.DrawLine(mPen, frmCentre.X, frmCentre.Y - crossSize, frmCentre.X, frmCentre.Y - innerGap);
                                mGraphics.DrawLine(mPen, frmCentre.X, frmCentre.Y + innerGap, frmCentre.X, frmCentre.Y + crossSize);
                                mGraphics.DrawLine(mPen, frmCentre.X - crossSize, frmCentre.Y, frmCentre.X - innerGap, frmCentre.Y);
                                mGraphics.DrawLine(mPen, frmCentre.X + innerGap, frmCentre.Y, frmCentre.X + crossSize, frmCentre.Y);
                                break;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // draws the collimation circles
        private void drawCollimationCircles()
        {
            try
            {
                // The three sized circles and the evenly spaced multi-circles are two separate
                // modes; the three checkboxes have no effect while multi-circle mode is on.
                if (!chkMultiCircles.Checked)
                {
                    int size;
                    int xPos, yPos;

                    using (var mPen = new Pen(drawColour, (int)nudLineWidth.Value))
                    {

                        if (rbDot.Checked)
                        {
                            mPen.DashPattern = dashValues;
                        }

                        // circle 1
                        if (chkShowCircle1.Checked == true)
                        {
                            size = (int)nudCircle1Size.Value;
                            // Turns a diameter into the bounding rectangle's top-left corner; with
                            // size 100 and centre (363, 221) the rectangle starts at (313, 171).
                            // With an odd size, integer halving moves the circle half a pixel up
                            // and to the left.
                            xPos = frmCentre.X - size / 2;
                            yPos = frmCentre.Y - size / 2;
                            mGraphics.DrawEllipse(mPen, new Rectangle(xPos, yPos, size, size));
                        }

                        // circle 2
                        if (chkShowCircle2.Checked == true)
                        {
                            size = (int)nudCircle2Size.Value;
                            xPos = frmCentre.X - size / 2;
                            yPos = frmCentre.Y - size / 2;
                            mGraphics.DrawEllipse(mPen, new Rectangle(xPos, yPos, size, size));
                        }

                        // circle 3
                        if (chkShowCircle3.Checked == true)
                        {
                            size = (int)nudCircle3Size.Value;
                            xPos = frmCentre.X - size / 2;
                            yPos = frmCentre.Y - size / 2;
                            mGraphics.DrawEllipse(mPen, new Rectangle(xPos, yPos, size, size));
                        }
                    }
                }
                else
                {
                    using (var newPen = new Pen(drawColour, (int)nudLineWidth.Value))
                    {
                        if (rbDot.Checked == true)
                        {
                            newPen.DashPattern = dashValues;
                        }

                        // The control's minimum of 1 keeps the step positive, so the loop always
                        // ends.
                        int sizeInc = (int)nudMultiCirclesSpacing.Value;
                        // Circles grow until the diameter passes the form's longer side. With
                        // spacing 20 and a largest side of 600, diameters 0, 20, …, 600 give 31
                        // ellipses, and the first has size 0.
                        int largest = Math.Max(this.Width, this.Height);
                        for (int size = 0; size <= largest; size += sizeInc)
                        {
                            int xPos = frmCentre.X - size / 2;
                            int yPos = frmCentre.Y - size / 2;
                            mGraphics.DrawEllipse(newPen, new Rectangle(xPos, yPos, size, size));
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // draws the labels for the 3 optional adjusters (screws)
        private void drawAdjusters()
        {
            try
            {
                if (chkShowAdjusters.Checked == false)
                {
                    return;
                }

                float length = 0;

                // The labels sit just outside the largest ticked circle, using the same 3, 2, 1
                // priority as the reticle arms. The halving is done on an int before the result is
                // stored in the float.
                if (chkShowCircle3.Checked == true)
                {
                    length = (int)nudCircle3Size.Value / 2;
                }
                else if (chkShowCircle2.Checked == true)
                {
                    length = (int)nudCircle2Size.Value / 2;
                }
                else if (chkShowCircle1.Checked == true)
                {
                    length = (int)nudCircle1Size.Value / 2;
                }

                // Adds 20 pixels so the text clears the circle line; with no circle ticked the
                // labels sit 20 pixels from the centre.
                length += 20;
                double xPos, yPos;
                int step = 1;
                string adjusterLabel = "";

                // Three passes at 0, 120 and 240 degrees, so the labels are evenly spaced; step
                // picks which label text is used on each pass.
                for (float angle = 0; angle < 360; angle += 120)
                {
                    // The track bar turns all three labels together. Because screen Y grows
                    // downward, positive angles move clockwise, and 0 degrees points to the right
                    // of the centre.
                    float labelAngle = angle + tbAdjusterAngle.Value;
                    xPos = frmCentre.X;
                    yPos = frmCentre.Y;

                    // Polar to screen coordinates. With length 170 and labelAngle 120, cos gives
                    // -0.5 and sin gives about 0.866, so the label goes at about (X - 85, Y +
                    // 147).
                    xPos += length * Math.Cos((labelAngle * Math.PI) / 180);
                    yPos += length * Math.Sin((labelAngle * Math.PI) / 180);

                    switch (step)
                    {
                        case 1:
                            adjusterLabel = astro.globalSettings.CollimationAdjuster1Label;
                            break;
                        case 2:
                            adjusterLabel = astro.globalSettings.CollimationAdjuster2Label;
                            break;
                        case 3:
                            adjusterLabel = astro.globalSettings.CollimationAdjuster3Label;
                            break;
                    }

                    using (var myBrush = new SolidBrush(drawColour))
                    {
                        // The point passed to DrawString is the top-left corner of the text, not
                        // its middle, so the labels sit slightly below and to the right of the
                        // computed points.
                        mGraphics.DrawString(adjusterLabel, defaultFont, myBrush, (int)xPos, (int)yPos);
                    }
                    step++;
                }
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // toggle showing control box
        private void showControlsToolStripMenuItem1_Click(object sender, EventArgs e)
        {
            try
            {
                // With CheckOnClick set on this menu item, Checked has already flipped when Click
                // runs, so it holds the new state to apply.
                if (showControlsToolStripMenuItem1.Checked)
                {
                    pnlControls.Show();
                }
                else
                {
                    pnlControls.Hide();
                }
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // re-draw if form is resized
        private void frmMain_Resize(object sender, EventArgs e)
        {
            try
            {
                // A redraw is needed because both the bitmap size and frmCentre depend on the
                // form's Width and Height.
                drawAll();
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // nudge image up
        private void btnNudgeUp_Click(object sender, EventArgs e)
        {
            try
            {
                // Moves one pixel up. The click also points the timer direction upward, matching
                // the press-and-hold behaviour.
                nudgeY -= 1;
                timerNudgeDirectionY = -1;
                timerNudgeDirectionX = 0;
                drawAll();
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // nudge image down
        private void btnNudgeDown_Click(object sender, EventArgs e)
        {
            try
            {
                // A Click follows the MouseDown and MouseUp of a left press, so each press adds
                // one pixel on top of any steps the timer made while the button was held.
                nudgeY += 1;
                drawAll();
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // nudge image left
        private void btnNudgeLeft_Click(object sender, EventArgs e)
        {
            try
            {
                nudgeX -= 1;
                timerNudgeDirectionX = -1;
                timerNudgeDirectionY = 0;
                drawAll();
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // nudge image right
        private void btnNudgeRight_Click(object sender, EventArgs e)
        {
            try
            {
                nudgeX += 1;
                timerNudgeDirectionX = 1;
                timerNudgeDirectionY = 0;
                drawAll();
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // re-center the image
        private void btnCentre_Click(object sender, EventArgs e)
        {
            try
            {
                // Clears only the offsets; the base centre is still recomputed from the form's
                // current size.
                nudgeX = 0;
                nudgeY = 0;
                drawAll();
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // continuous move up
        private void btnNudgeUp_MouseDown(object sender, MouseEventArgs e)
        {
            try
            {
                // Only the left button starts repeating. The timer then fires at its Interval,
                // which the designer leaves at the WinForms default of 100 ms, moving one pixel
                // per tick until the matching MouseUp.
                if (e.Button == MouseButtons.Left)
                {
                    timerNudgeDirectionY = -1;
                    timerNudgeDirectionX = 0;
                    tmrNudge.Enabled = true;
                }
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // stop continuous up
        private void btnNudgeUp_MouseUp(object sender, MouseEventArgs e)
        {
            try
            {
                if (e.Button == MouseButtons.Left)
                {
                    // Stops the repeat. The Click handler that follows then adds its own single
                    // step.
                    tmrNudge.Enabled = false;
                }
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // very quick & dirty method of adjusting centre.
        // Using a timer to move in the required direction which is updated everytime they press a direction:
        // up = -1; down = 1;left = -1; right = 1
        // timer tick, adjust centre by timerNudgeDirectionX/Y, redraw
        private void tmrNudge_Tick(object sender, EventArgs e)
        {
            try
            {
                // Applies one step in the current direction and redraws; any leftover direction
                // has no effect while the timer is disabled.
                nudgeY += timerNudgeDirectionY;
                nudgeX += timerNudgeDirectionX;
                drawAll();
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Sets the timer to move the centre down, since positive Y points down on screen; the Up,
        /// Right and Left versions follow the same pattern.
        /// </summary>
        private void btnNudgeDown_MouseDown(object sender, MouseEventArgs e)
        {
            try
            {
                if (e.Button == MouseButtons.Left) // use continuous down
                {// continuous move down
                    timerNudgeDirectionY = 1;
                    timerNudgeDirectionX = 0;
                    tmrNudge.Enabled = true;
                }
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Stops the timer when the left button is released over the down button.
        /// </summary>
        private void btnNudgeDown_MouseUp(object sender, MouseEventArgs e)
        {
            try
            {
                if (e.Button == MouseButtons.Left)
                {
                    tmrNudge.Enabled = false;
                }
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnNudgeRight_MouseDown(object sender, MouseEventArgs e)
        {
            try
            {
                if (e.Button == MouseButtons.Left)
                {// continuous move right
                    timerNudgeDirectionY = 0;
                    timerNudgeDirectionX = 1;
                    tmrNudge.Enabled = true;
                }
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnNudgeRight_MouseUp(object sender, MouseEventArgs e)
        {
            try
            {
                if (e.Button == MouseButtons.Left)
                {
                    tmrNudge.Enabled = false;
                }
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnNudgeLeft_MouseDown(object sender, MouseEventArgs e)
        {
            try
            {
                if (e.Button == MouseButtons.Left)
                { // continuous move left
                    timerNudgeDirectionY = 0;
                    timerNudgeDirectionX = -1;
                    tmrNudge.Enabled = true;
                }
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnNudgeLeft_MouseUp(object sender, MouseEventArgs e)
        {
            try
            {
                if (e.Button == MouseButtons.Left)
                {
                    tmrNudge.Enabled = false;
                }
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void reticleTypeToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // The preferences form is opened on its collimation tab and disposed when the
                // using block ends.
                using (astro.frmPreferences frmPref = new())
                {
                    frmPref.tabPreferences.SelectedIndex = astro.globalConsts.gCollimationAidTabIndex;
                    // ShowDialog blocks until the dialog closes, and whatever its result, the
                    // settings are then read again and the overlay redrawn, so colour, reticle
                    // type and label changes made there take effect.
                    frmPref.ShowDialog();
                    LoadSettings();
                    drawAll();
                }
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void frmMain_FormClosing(object sender, FormClosingEventArgs e)
        {
        }

        /// <summary>
        /// Shared handler for the checkboxes, radio buttons, size controls and track bar, so any
        /// change rebuilds the whole overlay and nothing is updated piece by piece.
        /// </summary>
        private void drawAllEvent(object sender, EventArgs e)
        {
            try
            {
                drawAll();
            }
            catch (Exception ex)
            {
                MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);

            }
        }

        private void showControlsToolStripMenuItem_Click(object sender, EventArgs e)
        {

        }
    }
}
