/*
 * Draws an orthographic globe into a bitmap held in GlobeStaticGlobals and shows it in the picture
 * box. There are two modes: Earth view, drawn by DrawEarthView with countries, borders and
 * longitude/latitude lines, and Observer view, drawn by DrawObserverView with the horizon, the
 * observer plane and the scope direction. Sliders, mouse drags, toolbar buttons, menus, timers and
 * resizing each change the shared state (GlobeLongitudeOrigin, GlobeTilt, Mode and the scope
 * alt/az). Each of them then calls DrawAll, which rebuilds the whole image from that state.
 * GetAllPreferences copies globalSettings into the Prefs pens and brushes that the drawing classes
 * use, and a 5000 ms timer polls ASCOMscopeCtl for the scope position.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using AWBCelestialSphere.BL;
using EvroRio;
using astro;
using My;

namespace AWBCelestialSphere
{
    // Celestial Sphere

    public class frmGlobeMain : Form
    {
        public frmGlobeMain()
        {
            InitializeComponent();
        }

        // Drawing margin around the globe (in pixels)
        private readonly int DrawMargin = 70;

        /// <summary>
        /// Recomputed by DrawAll on every redraw as the smaller picture box side minus twice
        /// DrawMargin; the designer size of 679x581 gives 581 - 140 = 441.
        /// </summary>
        private int GlobeCircleDiameter;

        // Longitude and Latitude globe centre in degrees
        private double GlobeLongitudeOrigin = globalSettings.GlobeDefaultLongitudeOrigin;
        /// <summary>
        /// The tilt slider and the drag handler keep this in -90..0. The text box and the slider
        /// show its absolute value, so slider 30 means a tilt of -30.
        /// </summary>
        private int GlobeTilt = globalSettings.GlobeDefaultTilt;
        /// <summary>
        /// Drag bookkeeping: gImgMouseClickPos snapshots gImgCurrOffset at mouse down, and
        /// pic_MouseMove adds the drag distance to that snapshot.
        /// </summary>
        private Point gImgMouseClickPos = new Point(0, 0);
        private Point gImgCurrOffset = new Point(0, 0);
        /// <summary>
        /// Set on a left press and cleared on any mouse up, so a second MouseDown during a drag
        /// cannot move the anchor.
        /// </summary>
        private bool gLeftMousePressed;
        /// <summary>
        /// Anchor point of the current drag; pic_MouseMove measures its dx and dy from here.
        /// </summary>
        private Point gLeftMouseDown;
        /// <summary>
        /// Rotation and tilt captured at mouse down, so drag deltas are applied to the starting
        /// values rather than piling up on each move event.
        /// </summary>
        private double gMouseClickGlobeLongitudeOrigin;
        private int gMouseClickGlobeTilt;
        /// <summary>
        /// NO_VAL marks "no scope position". DrawAll skips the scope indicator while either value
        /// holds it, and the scope timer restores it whenever ASCOM is not connected.
        /// </summary>
        private double gASCOMalt = GlobeStaticGlobals.NO_VAL;
        private double gASCOMaz = GlobeStaticGlobals.NO_VAL;
        /// <summary>
        /// Chooses which drawing set DrawAll uses and which default tilt Reset and
        /// GetAllPreferences restore.
        /// </summary>
        private enum ModeTypes
        {
            Observer = 0,
            Earth = 1
        }

        /// <summary>
        /// Starts in Earth view; only MenuSwitchViews_Click toggles it.
        /// </summary>
        private ModeTypes Mode = ModeTypes.Earth;


        // Drawing objects
        private readonly DrawObserverView ObsView = new DrawObserverView();
        private readonly DrawEarthView EarthView = new DrawEarthView();

        // Designer controls
        private IContainer components;
        private PictureBox pic;
        private TrackBar tbTiltGlobe;
        private MenuStrip menuMain;
        private ToolStripMenuItem MenuPreferences;
        private TrackBar tbRotateGlobe;
        private ToolStrip toolStrip;
        private ToolStripButton BtnShowLongitude;
        private ToolStripButton BtnShowLatitude;
        private ToolStripSeparator toolStripSeparator1;
        private ToolStripButton BtnShowCountries;
        private ToolStripButton BtnShowBorders;
        private ToolStripSeparator toolStripSeparator2;
        private ToolStripButton BtnTransparent;
        private ToolStripSeparator toolStripSeparator3;
        private ToolStripLabel toolStripLabel1;
        private ToolStripTextBox txtTilt;
        private ToolStripLabel toolStripLabel2;
        private ToolStripTextBox TxtRotate;
        private ToolStripSeparator toolStripSeparator4;
        private ToolStripButton BtnReset;
        private ToolStripMenuItem MenuASCOM;
        private ToolStripMenuItem MenuSwitchViews;
        private Timer TmrScopePosition;
        private StatusStrip statusStrip;
        private ToolStripStatusLabel TsASCOMRADec;
        private ToolStripStatusLabel tsASCOMAltAz;
        private Button BtnTest;
        private CheckBox ChkAutoRotateEarthView;
        private Timer TmrAutoRotateEarthView;

        /// <summary>
        /// GetAllPreferences runs first because it fills the Prefs pens used below, and it already
        /// draws once. The final DrawAll then draws again with the arrow cap and text boxes in
        /// place.
        /// </summary>
        private void frmGlobeMain_Load(object sender, EventArgs e)
        {
            GetAllPreferences();

            // Symmetrical arrow to replace the default start arrow on the horizon line
            var path = new GraphicsPath();
            // The three segments outline a triangle with its tip at the cap origin, 6 units wide
            // and 5 deep, used as the end arrow on alt/az lines.
            path.AddLine(0, 0, 3, -5);
            path.AddLine(0, 0, -3, -5);
            path.AddLine(-3, -5, 3, -5);
            Prefs.ObserverPlaneAltAzPen.CustomEndCap = new CustomLineCap(path, null);
            Prefs.ObserverPlaneAltAzPen.StartCap = LineCap.Flat;
           
            // Initialise textboxes
            txtTilt.Text = Math.Abs(GlobeTilt).ToString(CultureInfo.InvariantCulture) + GlobeStaticGlobals.DegreeChar;
            // The TrackBar's range is 0..90, so the absolute value is needed; a value outside that
            // range makes the setter throw.
            tbTiltGlobe.Value = Math.Abs(GlobeTilt);
            txtTilt.BorderStyle = BorderStyle.None;

            TxtRotate.Text = GlobeLongitudeOrigin.ToString(CultureInfo.InvariantCulture) + GlobeStaticGlobals.DegreeChar;

            DrawAll();
        }

        /// <summary>
        /// Copies colours, widths, font and label flags from globalSettings into Prefs. It also
        /// resets rotation to the default and tilt to the current mode's default, then redraws. Any
        /// exception is passed to AwbMsg.MsgFatal with this method's name.
        /// </summary>
        private void GetAllPreferences()
        {
            try
            {
                Prefs.CountryBorderColourPen.Color = globalSettings.GlobeCountryBorderColour;
                Prefs.CountryBorderColourPen.Width = 1;

                Prefs.ObserverPlaneLinePen.Color = globalSettings.GlobeObserverPlaneLineColour;
                Prefs.ObserverPlaneLinePen.Width = globalSettings.GlobeObserverPlaneLineWidth;

                Prefs.ObserverPlaneAltAzPen.Color = globalSettings.GlobeObserverAltAzLineColour;
                Prefs.ObserverPlaneAltAzPen.Width = globalSettings.GlobeObserverAltAzLineWidth;

                Prefs.HorizonEllipsePen.Color = Color.Green;
                Prefs.HorizonEllipsePen.Width = 2;

                Prefs.LongLatColourHemisphereFacing = globalSettings.GlobeLongLatFacingLineColour;
                Prefs.LongLatHemisphereFacingLineWidth = globalSettings.GlobeLongLatFacingLineWidth;
                Prefs.LongLatColourHemisphereHidden = globalSettings.GlobeLongLatHiddenLineColour;
                Prefs.LongLatHemisphereHiddenLineWidth = globalSettings.GlobeLongLatHiddenLineWidth;

                Prefs.EarthCirclePen.Color = globalSettings.GlobeEarthCircleColour;
                Prefs.EarthCirclePen.Width = globalSettings.GlobeEarthCircleLineWidth;

                Prefs.CountryPenLineWidth = 1;
                Prefs.CountryVisibleFillBrush.Color = globalSettings.GlobeCountryFacingColour;
                Prefs.CountryNonVisibleFillBrush.Color = globalSettings.GlobeCountryHiddenColour;
                Prefs.ObserverPlaneFillBrush.Color= globalSettings.GlobeObserverPlaneFillColour;
                Prefs.LabelBrush.Color = globalSettings.GlobeLabelTextColour;
                Prefs.LabelFont = globalSettings.GlobeLabelFont;

                GlobeLongitudeOrigin = globalSettings.GlobeDefaultLongitudeOrigin;

                // Show/Hide the sliders
                tbRotateGlobe.Visible = globalSettings.GlobeShowLatAndLongSliders;
                tbTiltGlobe.Visible = globalSettings.GlobeShowLatAndLongSliders;

                Prefs.ShowLatitudeLabels = globalSettings.GlobeShowLatitudeLabels;
                Prefs.ShowLongitudeLabels = globalSettings.GlobeShowLongitudeLabels;

                Prefs.ShowEarthAxisTilt = globalSettings.GlobeShowEarthAxisTilt;

                if (Mode == ModeTypes.Observer)
                {
                    GlobeTilt = globalSettings.GlobeObserverPlaneDefaultTilt;
                }
                else
                {
                    GlobeTilt = globalSettings.GlobeDefaultTilt;
                }

                DrawAll();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Rebuilds the whole image from current state. It disposes the old bitmap and graphics,
        /// allocates a new picture-box-sized bitmap and draws the title and the globe circle. Next
        /// come the mode-specific layers and the optional axis-tilt rotation, and the result is
        /// assigned to pic.Image last.
        /// </summary>
        private void DrawAll()
        {
            // Null only on the first call; after that the previous bitmap and its Graphics are
            // always present together.
            if (GlobeStaticGlobals.bmp != null)
            {
                // Free up the graphics resources so we don't leak memory as we redraw it. The
                // picture box lets go of the bitmap first: painted once disposed, it would throw.
                pic.Image = null;
                GlobeStaticGlobals.bmp.Dispose();
                GlobeStaticGlobals.mGraphics.Dispose();
            }

            // Update text boxes
            TxtRotate.Text = GlobeLongitudeOrigin.ToString(CultureInfo.InvariantCulture) + GlobeStaticGlobals.DegreeChar;
            txtTilt.Text = Math.Abs(GlobeTilt).ToString(CultureInfo.InvariantCulture) + GlobeStaticGlobals.DegreeChar;

            // Create new bitmap and a graphics object to draw into it
            GlobeStaticGlobals.bmp = new Bitmap(pic.Width, pic.Height);

            GlobeStaticGlobals.mGraphics = Graphics.FromImage(GlobeStaticGlobals.bmp);
            GlobeStaticGlobals.mGraphics.Clear(Color.Black);
            GlobeStaticGlobals.mGraphics.CompositingQuality = CompositingQuality.HighSpeed;
            GlobeStaticGlobals.mGraphics.InterpolationMode = InterpolationMode.Bilinear;
            GlobeStaticGlobals.mGraphics.SmoothingMode = SmoothingMode.HighSpeed;
            GlobeStaticGlobals.mGraphics.PixelOffsetMode = PixelOffsetMode.HighSpeed;

            // Smaller side keeps the circle inside both dimensions; DrawMargin leaves room for
            // labels and the title.
            GlobeCircleDiameter = Math.Min(pic.Height, pic.Width);
            GlobeCircleDiameter = GlobeCircleDiameter - DrawMargin * 2;

            if (Mode == ModeTypes.Earth)
            {
                // X is the centre minus a rough half-width of the text, so the title sits roughly
                // centred.
                GlobeStaticGlobals.mGraphics.DrawString("Earth View", Prefs.LabelFont, Prefs.LabelBrush,
                    pic.Width/2 - 30, 10f);
            }
            else
            {
                GlobeStaticGlobals.mGraphics.DrawString("Observer View (Celestial Sphere)", Prefs.LabelFont, Prefs.LabelBrush,
                    pic.Width/2 - 100, 10f);
            }

            DrawSphereCircle();

            if (Mode == ModeTypes.Observer)
            {
                // Observer view is always drawn at longitude 0. This overwrites the stored origin,
                // so switching back to Earth view starts at 0 rather than the old rotation.
                GlobeLongitudeOrigin = 0;
                ObsView.DrawHorizonLine(gASCOMaz, GlobeCircleDiameter, GlobeTilt, GlobeLongitudeOrigin, pic.Width, pic.Height);
                ObsView.DrawObserverPlane(gASCOMalt, gASCOMaz, GlobeCircleDiameter, GlobeTilt, GlobeLongitudeOrigin, pic.Width, pic.Height);

                // If the scope is connected and the scopes alt/az values are available then draw the directional indicator
                if (gASCOMalt != GlobeStaticGlobals.NO_VAL & gASCOMaz != GlobeStaticGlobals.NO_VAL)
                {
                    ObsView.DrawScopeDirection(gASCOMalt, gASCOMaz, GlobeCircleDiameter, GlobeTilt, GlobeLongitudeOrigin, pic.Width, pic.Height);
                }
            }
            else
            {
                // Draw countries and borders
                if (BtnShowCountries.Checked | BtnShowBorders.Checked)
                {
                    EarthView.DrawWorld(GlobeCircleDiameter, GlobeTilt, GlobeLongitudeOrigin, pic.Width, pic.Height, BtnTransparent.Checked, BtnShowCountries.Checked, BtnShowBorders.Checked);
                }

                // Draw the longitude lines
                if (BtnShowLongitude.Checked)
                {
                    EarthView.DrawLongitudeLines(GlobeCircleDiameter, GlobeTilt, GlobeLongitudeOrigin, pic.Width, pic.Height, BtnTransparent.Checked);
                }

                // Draw the latitude lines
                if (BtnShowLatitude.Checked)
                {
                    EarthView.DrawLatitudeLines(GlobeCircleDiameter, GlobeTilt, GlobeLongitudeOrigin, pic.Width, pic.Height, BtnTransparent.Checked);
                }
            }

            // Rotate the entire image to match the sources axis tilt angle. Must be last thing drawn into the image.
            if (Prefs.ShowEarthAxisTilt)
            {
                // Rotation is about the bitmap centre: translate there, rotate by
                // EarthTiltDegrees, translate back. Everything already drawn, including the title,
                // is turned as one image.
                float midx = GlobeStaticGlobals.bmp.Width/2f;
                float midy = GlobeStaticGlobals.bmp.Height/2f;

                GlobeStaticGlobals.mGraphics.TranslateTransform(midx, midy);
                GlobeStaticGlobals.mGraphics.RotateTransform(GlobeStaticGlobals.EarthTiltDegrees);
                GlobeStaticGlobals.mGraphics.TranslateTransform(-midx, -midy);
                // Drawn from a copy: under Mono a bitmap drawn into itself smears as it is read.
                using (var copy = new Bitmap(GlobeStaticGlobals.bmp))
                    GlobeStaticGlobals.mGraphics.DrawImage(copy, 0, 0);
                // Clears the rotation so the Graphics is left in identity state until it is
                // disposed on the next redraw.
                GlobeStaticGlobals.mGraphics.ResetTransform();
            }

            // Display the drawn image
            pic.Image = GlobeStaticGlobals.bmp;
        }

        /// <summary>
        /// Centres a square on the picture box. With 679x581 and a diameter of 441, integer
        /// division gives X = 339 - 220 = 119 and Y = 290 - 220 = 70.
        /// </summary>
        private void DrawSphereCircle()
        {
            try
            {
                var EarthCircle = new Rectangle
                {
                    Y = pic.Height/2 - GlobeCircleDiameter/2,
                    X = pic.Width/2 - GlobeCircleDiameter/2,
                    Width = GlobeCircleDiameter,
                    Height = GlobeCircleDiameter
                };
                GlobeStaticGlobals.mGraphics.DrawEllipse(Prefs.EarthCirclePen, EarthCircle);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void pic_Paint(object sender, PaintEventArgs e)
        {
        }

        private void pic_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Negates the slider value so the stored tilt stays in -90..0; slider 30 stores -30 and
        /// shows "30°".
        /// </summary>
        private void tbTilt_Scroll(object sender, EventArgs e)
        {
            GlobeTilt = -tbTiltGlobe.Value;
            txtTilt.Text = Math.Abs(GlobeTilt).ToString(CultureInfo.InvariantCulture) + GlobeStaticGlobals.DegreeChar;
            DrawAll();
        }

        /// <summary>
        /// The bitmap is sized from the picture box on each DrawAll, so a full redraw is enough to
        /// follow the anchored picture box.
        /// </summary>
        private void frmGlobeMain_Resize(object sender, EventArgs e)
        {
            DrawAll();
        }

        /// <summary>
        /// Shows the modal preferences dialog, then re-reads the settings. GetAllPreferences also
        /// resets rotation and tilt to their defaults and already redraws, so the DrawAll that
        /// follows draws a second time.
        /// </summary>
        private void MenuPreferences_Click(object sender, EventArgs e)
        {
            try
            {
                using (var f = new frmGlobePreferences())
                {
                    f.ShowDialog();
                    GetAllPreferences();
                    DrawAll();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void tbRotateGlobe_Scroll(object sender, EventArgs e)
        {
            // The slider's -12..12 steps times 15 give -180..180 degrees; step 3 gives 45°.
            GlobeLongitudeOrigin = tbRotateGlobe.Value * 15;
            TxtRotate.Text = GlobeLongitudeOrigin.ToString(CultureInfo.InvariantCulture) + GlobeStaticGlobals.DegreeChar;
            DrawAll();
        }

        /// <summary>
        /// Acts only while the left button is held. Tilt and rotation move half a degree per pixel
        /// from their values at mouse down, using integer division, so a 3 px move counts as 1
        /// degree.
        /// </summary>
        private void pic_MouseMove(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                Point mp = e.Location;
                // Mouse + Image offset moves but +/- 
                int dx = mp.X - gLeftMouseDown.X;
                int dy = mp.Y - gLeftMouseDown.Y;
                // Update the current image offset to the value which reflects how much the mouse has been dragged with the leftbutton clicked.
                gImgCurrOffset.X = gImgMouseClickPos.X + dx;
                gImgCurrOffset.Y = gImgMouseClickPos.Y + dy;

                if (dy != 0)
                {
                    // Calculate GlobeTilt direct from mouse y displacement from the original mouse click position.
                    GlobeTilt = gMouseClickGlobeTilt - dy/2;
                    if (GlobeTilt < -90)
                        GlobeTilt = -90;
                    if (GlobeTilt > 0)
                        GlobeTilt = 0;
                    txtTilt.Text = Math.Abs(GlobeTilt).ToString(CultureInfo.InvariantCulture) + GlobeStaticGlobals.DegreeChar;
                }
                if (dx != 0)
                {
                    // Calculate GlobeRotate direct from mouse x displacement from the original mouse click position.
                    GlobeLongitudeOrigin = gMouseClickGlobeLongitudeOrigin - dx/2;
                    if (GlobeLongitudeOrigin < -180)
                        GlobeLongitudeOrigin = -180;
                    if (GlobeLongitudeOrigin > 180)
                        GlobeLongitudeOrigin = 180;
                    TxtRotate.Text = Math.Abs(GlobeLongitudeOrigin).ToString(CultureInfo.InvariantCulture) +
                                     GlobeStaticGlobals.DegreeChar;
                }

                // Every move event with the button held triggers a full redraw.
                DrawAll();
            }
        }

        // Event raised when any of the ToolStrip draw options have changed. Currently we just redraw all so
        // there aren't any clever selective redraw optimisations in place.
        private void ToolStripBtnShowFeature_Click(object sender, EventArgs e)
        {
            DrawAll();
        }

        private void pic_MouseDown(object sender, MouseEventArgs e)
        {
            try
            {
                // Only the first left press of a drag records the anchor and the starting rotation
                // and tilt; pic_MouseUp re-arms it.
                if (e.Button == MouseButtons.Left)
                {
                    if (gLeftMousePressed == false)
                    {
                        gLeftMousePressed = true;
                        gLeftMouseDown = e.Location;
                        gImgMouseClickPos.X = gImgCurrOffset.X;
                        gImgMouseClickPos.Y = gImgCurrOffset.Y;
                        gMouseClickGlobeLongitudeOrigin = GlobeLongitudeOrigin;
                        gMouseClickGlobeTilt = GlobeTilt;
                    }
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void pic_MouseUp(object sender, MouseEventArgs e)
        {
            // Cleared for any button, ending the drag even if a different button is released.
            gLeftMousePressed = false;
        }

        /// <summary>
        /// Re-checks only the latitude and longitude buttons; countries, borders and transparency
        /// keep their state. Rotation goes back to the default and tilt to the current mode's
        /// default, though Observer view still forces rotation to 0 in DrawAll.
        /// </summary>
        private void BtnReset_Click(object sender, EventArgs e)
        {
            BtnShowLatitude.Checked = true;
            BtnShowLongitude.Checked = true;

            GlobeLongitudeOrigin = globalSettings.GlobeDefaultLongitudeOrigin;

            if (Mode == ModeTypes.Observer)
            {
                GlobeTilt = globalSettings.GlobeObserverPlaneDefaultTilt;
            }
            else
            {
                GlobeTilt = globalSettings.GlobeDefaultTilt;
            }

            DrawAll();
        }

        /// <summary>
        /// Opens the modal scope connection dialog and redraws afterwards. New scope values appear
        /// only on the next scope timer tick, which reads them.
        /// </summary>
        private void MenuASCOM_Click(object sender, EventArgs e)
        {
            try
            {
                using (var f = new frmScopeConnection())
                {
                    f.ShowDialog();
                    DrawAll();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void MenuSwitchViews_Click(object sender, EventArgs e)
        {
            // Toggle Earth View / Observer View
            if (Mode == ModeTypes.Earth)
            {
                Mode = ModeTypes.Observer;
                GlobeTilt = globalSettings.GlobeObserverPlaneDefaultTilt;

                // Disable tools not compatible with observer view
                BtnShowLatitude.Enabled = false;
                BtnShowLongitude.Enabled = false;
                BtnShowCountries.Enabled = false;
                BtnShowBorders.Enabled = false;
                BtnTransparent.Enabled = false;
            }
            else
            {
                Mode = ModeTypes.Earth;

                // Enable all Earth features
                BtnShowLatitude.Enabled = true;
                BtnShowLongitude.Enabled = true;
                BtnShowCountries.Enabled = true;
                BtnShowBorders.Enabled = true;
                BtnTransparent.Enabled = true;
            }

            DrawAll();
        }

        // Updates every 5 seconds and refreshes the scope alt az position on the observer view
        private void TmrScopePosition_Tick(object sender, EventArgs e)
        {
            try
            {
                if (ASCOMscopeCtl.isConnected())
                {
                    ASCOMscopeCtl.ScopePosition scopePos;
                    scopePos = ASCOMscopeCtl.getPositionFromASCOM();
                    tsASCOMAltAz.Text = "ASCOM Alt / Az  = " + scopePos.AltStr + " / " + scopePos.AzStr;
                    TsASCOMRADec.Text = "ASCOM RA / Dec = " + scopePos.RAStr + " / " + scopePos.DecStr;
                    gASCOMalt = scopePos.AltDbl;
                    gASCOMaz = scopePos.AzDbl;

                    // only refresh the view image if we are in the correct mode
                    if (Mode == ModeTypes.Observer)
                    {
                        DrawAll();
                    }
                }
                else
                {
                    tsASCOMAltAz.Text = "ASCOM not connected";
                    TsASCOMRADec.Text = "";
                    gASCOMalt = GlobeStaticGlobals.NO_VAL;
                    gASCOMaz = GlobeStaticGlobals.NO_VAL;
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Test button: fakes a scope reading with Random.Next, whose upper bound is exclusive, so
        /// alt is 0..89 and az is 0..359. It then redraws. The next scope timer tick overwrites the
        /// values, setting them to NO_VAL when no scope is connected.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            var random = new Random();


            int alt = random.Next(0, 90);
            int az = random.Next(0, 360);

            tsASCOMAltAz.Text = "ASCOM Alt / Az  = " + alt.ToString(CultureInfo.InvariantCulture) + GlobeStaticGlobals.DegreeChar + " / " + az.ToString(CultureInfo.InvariantCulture) + GlobeStaticGlobals.DegreeChar;
            gASCOMalt = alt;
            gASCOMaz = az;

            DrawAll();
        }

        private void ChkAutoRotateEarthView_CheckedChanged(object sender, EventArgs e)
        {
            // The checkbox simply gates the auto-rotate timer; unchecking stops it at the current
            // rotation.
            TmrAutoRotateEarthView.Enabled = ChkAutoRotateEarthView.Checked;
        }

        /// <summary>
        /// Ticks every 125 ms and adds 1 degree, so a full turn takes 360 × 0.125 = 45 s. Past 180
        /// it wraps to -179, because 181 is the same meridian as -179. In Observer view DrawAll
        /// resets the origin to 0 each tick, so the view does not turn.
        /// </summary>
        private void TmrAutoRotateEarthView_Tick(object sender, EventArgs e)
        {
            GlobeLongitudeOrigin++;
            if (GlobeLongitudeOrigin > 180)
            {
                GlobeLongitudeOrigin = -179;
            }

            DrawAll();
        }

        private void frmGlobeMain_FormClosed(object sender, FormClosedEventArgs e)
        {
            try
            {
                // Restore reshow the splash screen background. If and only if the splash screen is currently displayed.

                MyProject.Forms.frmMDI.RestablishMDILogo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        protected override void Dispose(bool disposing)
        {
            // The container owns both timers, which are created with it, so disposing it stops and
            // releases them.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. The tilt slider is vertical with a range of 0..90 and starts at 30. The
        /// rotation slider runs -12..12, the scope timer starts enabled at 5000 ms, and the
        /// auto-rotate timer stays disabled at 125 ms until the checkbox turns it on.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
            var resources = new ComponentResourceManager(typeof(frmGlobeMain));
            pic = new PictureBox();
            tbTiltGlobe = new TrackBar();
            menuMain = new MenuStrip();
            MenuSwitchViews = new ToolStripMenuItem();
            MenuPreferences = new ToolStripMenuItem();
            MenuASCOM = new ToolStripMenuItem();
            tbRotateGlobe = new TrackBar();
            toolStrip = new ToolStrip();
            BtnShowLongitude = new ToolStripButton();
            BtnShowLatitude = new ToolStripButton();
            toolStripSeparator1 = new ToolStripSeparator();
            BtnShowCountries = new ToolStripButton();
            BtnShowBorders = new ToolStripButton();
            toolStripSeparator2 = new ToolStripSeparator();
            BtnTransparent = new ToolStripButton();
            toolStripSeparator3 = new ToolStripSeparator();
            toolStripLabel1 = new ToolStripLabel();
            txtTilt = new ToolStripTextBox();
            toolStripLabel2 = new ToolStripLabel();
            TxtRotate = new ToolStripTextBox();
            BtnReset = new ToolStripButton();
            toolStripSeparator4 = new ToolStripSeparator();
            TmrScopePosition = new Timer(components);
            statusStrip = new StatusStrip();
            TsASCOMRADec = new ToolStripStatusLabel();
            tsASCOMAltAz = new ToolStripStatusLabel();
            BtnTest = new Button();
            ChkAutoRotateEarthView = new CheckBox();
            TmrAutoRotateEarthView = new Timer(components);
            ((ISupportInitialize)pic).BeginInit();
            ((ISupportInitialize)tbTiltGlobe).BeginInit();
            menuMain.SuspendLayout();
            ((ISupportInitialize)tbRotateGlobe).BeginInit();
            toolStrip.SuspendLayout();
            statusStrip.SuspendLayout();
            SuspendLayout();
            // 
            // pic
            // 
            pic.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            pic.BackColor = Color.Black;
            pic.Location = new Point(4, 52);
            pic.Name = "pic";
            pic.Size = new Size(679, 581);
            pic.TabIndex = 0;
            pic.TabStop = false;
            pic.Click += pic_Click;
            pic.Paint += pic_Paint;
            pic.MouseDown += pic_MouseDown;
            pic.MouseMove += pic_MouseMove;
            pic.MouseUp += pic_MouseUp;
            // 
            // tbTiltGlobe
            // 
            tbTiltGlobe.AutoSize = false;
            tbTiltGlobe.BackColor = Color.Black;
            tbTiltGlobe.Location = new Point(16, 105);
            tbTiltGlobe.Maximum = 90;
            tbTiltGlobe.Name = "tbTiltGlobe";
            tbTiltGlobe.Orientation = Orientation.Vertical;
            tbTiltGlobe.Size = new Size(30, 118);
            tbTiltGlobe.SmallChange = 10;
            tbTiltGlobe.TabIndex = 5;
            tbTiltGlobe.TickFrequency = 10;
            tbTiltGlobe.TickStyle = TickStyle.None;
            tbTiltGlobe.Value = 30;
            tbTiltGlobe.Scroll += tbTilt_Scroll;
            // 
            // menuMain
            // 
            menuMain.BackColor = Color.SkyBlue;
            menuMain.Items.AddRange(new ToolStripItem[] { MenuSwitchViews, MenuPreferences, MenuASCOM });
            menuMain.Location = new Point(0, 0);
            menuMain.Name = "menuMain";
            menuMain.Size = new Size(686, 24);
            menuMain.TabIndex = 17;
            menuMain.Text = "menuStrip1";
            // 
            // MenuSwitchViews
            // 
            MenuSwitchViews.Name = "MenuSwitchViews";
            MenuSwitchViews.Size = new Size(87, 20);
            MenuSwitchViews.Text = "Switch Views";
            MenuSwitchViews.Click += MenuSwitchViews_Click;
            // 
            // MenuPreferences
            // 
            MenuPreferences.Name = "MenuPreferences";
            MenuPreferences.Size = new Size(80, 20);
            MenuPreferences.Text = "Preferences";
            MenuPreferences.Click += MenuPreferences_Click;
            // 
            // MenuASCOM
            // 
            MenuASCOM.Name = "MenuASCOM";
            MenuASCOM.Size = new Size(61, 20);
            MenuASCOM.Text = "ASCOM";
            MenuASCOM.Click += MenuASCOM_Click;
            // 
            // tbRotateGlobe
            // 
            tbRotateGlobe.AutoSize = false;
            tbRotateGlobe.BackColor = Color.Black;
            tbRotateGlobe.LargeChange = 1;
            tbRotateGlobe.Location = new Point(16, 82);
            tbRotateGlobe.Maximum = 12;
            tbRotateGlobe.Minimum = -12;
            tbRotateGlobe.Name = "tbRotateGlobe";
            tbRotateGlobe.Size = new Size(151, 23);
            tbRotateGlobe.TabIndex = 20;
            tbRotateGlobe.TickStyle = TickStyle.None;
            tbRotateGlobe.Scroll += tbRotateGlobe_Scroll;
            // 
            // toolStrip
            // 
            toolStrip.Items.AddRange(new ToolStripItem[] { BtnShowLongitude, BtnShowLatitude, toolStripSeparator1, BtnShowCountries, BtnShowBorders, toolStripSeparator2, BtnTransparent, toolStripSeparator3, toolStripLabel1, txtTilt, toolStripLabel2, TxtRotate, BtnReset, toolStripSeparator4 });
            toolStrip.Location = new Point(0, 24);
            toolStrip.Name = "toolStrip";
            toolStrip.Size = new Size(686, 25);
            toolStrip.TabIndex = 24;
            // 
            // BtnShowLongitude
            // 
            BtnShowLongitude.Checked = true;
            BtnShowLongitude.CheckOnClick = true;
            BtnShowLongitude.CheckState = CheckState.Checked;
            BtnShowLongitude.DisplayStyle = ToolStripItemDisplayStyle.Text;
            BtnShowLongitude.Image = (Image)resources.GetObject("BtnShowLongitude.Image");
            BtnShowLongitude.ImageTransparentColor = Color.Magenta;
            BtnShowLongitude.Name = "BtnShowLongitude";
            BtnShowLongitude.Size = new Size(65, 22);
            BtnShowLongitude.Text = "Longitude";
            BtnShowLongitude.ToolTipText = "Show Longitude when in Earth View";
            BtnShowLongitude.Click += ToolStripBtnShowFeature_Click;
            // 
            // BtnShowLatitude
            // 
            BtnShowLatitude.Checked = true;
            BtnShowLatitude.CheckOnClick = true;
            BtnShowLatitude.CheckState = CheckState.Checked;
            BtnShowLatitude.DisplayStyle = ToolStripItemDisplayStyle.Text;
            BtnShowLatitude.Image = (Image)resources.GetObject("BtnShowLatitude.Image");
            BtnShowLatitude.ImageTransparentColor = Color.Magenta;
            BtnShowLatitude.Name = "BtnShowLatitude";
            BtnShowLatitude.Size = new Size(54, 22);
            BtnShowLatitude.Text = "Latitude";
            BtnShowLatitude.ToolTipText = "Show Latitude when in Earth View";
            BtnShowLatitude.Click += ToolStripBtnShowFeature_Click;
            // 
            // toolStripSeparator1
            // 
            toolStripSeparator1.Name = "toolStripSeparator1";
            toolStripSeparator1.Size = new Size(6, 25);
            // 
            // BtnShowCountries
            // 
            BtnShowCountries.Checked = true;
            BtnShowCountries.CheckOnClick = true;
            BtnShowCountries.CheckState = CheckState.Checked;
            BtnShowCountries.DisplayStyle = ToolStripItemDisplayStyle.Text;
            BtnShowCountries.Image = (Image)resources.GetObject("BtnShowCountries.Image");
            BtnShowCountries.ImageTransparentColor = Color.Magenta;
            BtnShowCountries.Name = "BtnShowCountries";
            BtnShowCountries.Size = new Size(62, 22);
            BtnShowCountries.Text = "Countries";
            BtnShowCountries.ToolTipText = "Show Countries when in Earth View";
            BtnShowCountries.Click += ToolStripBtnShowFeature_Click;
            // 
            // BtnShowBorders
            // 
            BtnShowBorders.CheckOnClick = true;
            BtnShowBorders.DisplayStyle = ToolStripItemDisplayStyle.Text;
            BtnShowBorders.Image = (Image)resources.GetObject("BtnShowBorders.Image");
            BtnShowBorders.ImageTransparentColor = Color.Magenta;
            BtnShowBorders.Name = "BtnShowBorders";
            BtnShowBorders.Size = new Size(51, 22);
            BtnShowBorders.Text = "Borders";
            BtnShowBorders.ToolTipText = "Show country borders when in Earth View";
            BtnShowBorders.Click += ToolStripBtnShowFeature_Click;
            // 
            // toolStripSeparator2
            // 
            toolStripSeparator2.Name = "toolStripSeparator2";
            toolStripSeparator2.Size = new Size(6, 25);
            // 
            // BtnTransparent
            // 
            BtnTransparent.CheckOnClick = true;
            BtnTransparent.DisplayStyle = ToolStripItemDisplayStyle.Text;
            BtnTransparent.Image = (Image)resources.GetObject("BtnTransparent.Image");
            BtnTransparent.ImageTransparentColor = Color.Magenta;
            BtnTransparent.Name = "BtnTransparent";
            BtnTransparent.Size = new Size(73, 22);
            BtnTransparent.Text = "Transparent";
            BtnTransparent.ToolTipText = "Make globe Transparent when in Earth View";
            BtnTransparent.Click += ToolStripBtnShowFeature_Click;
            // 
            // toolStripSeparator3
            // 
            toolStripSeparator3.Name = "toolStripSeparator3";
            toolStripSeparator3.Size = new Size(6, 25);
            // 
            // toolStripLabel1
            // 
            toolStripLabel1.Name = "toolStripLabel1";
            toolStripLabel1.Size = new Size(27, 22);
            toolStripLabel1.Text = "Tilt:";
            // 
            // txtTilt
            // 
            txtTilt.Name = "txtTilt";
            txtTilt.ReadOnly = true;
            txtTilt.Size = new Size(30, 25);
            // 
            // toolStripLabel2
            // 
            toolStripLabel2.Name = "toolStripLabel2";
            toolStripLabel2.Size = new Size(55, 22);
            toolStripLabel2.Text = "Rotation:";
            // 
            // TxtRotate
            // 
            TxtRotate.Name = "TxtRotate";
            TxtRotate.ReadOnly = true;
            TxtRotate.Size = new Size(30, 25);
            // 
            // BtnReset
            // 
            BtnReset.DisplayStyle = ToolStripItemDisplayStyle.Text;
            BtnReset.Image = (Image)resources.GetObject("BtnReset.Image");
            BtnReset.ImageTransparentColor = Color.Magenta;
            BtnReset.Name = "BtnReset";
            BtnReset.Size = new Size(39, 22);
            BtnReset.Text = "Reset";
            BtnReset.ToolTipText = "Reset all preference values to default";
            BtnReset.Click += BtnReset_Click;
            // 
            // toolStripSeparator4
            // 
            toolStripSeparator4.Name = "toolStripSeparator4";
            toolStripSeparator4.Size = new Size(6, 25);
            // 
            // TmrScopePosition
            // 
            TmrScopePosition.Enabled = true;
            TmrScopePosition.Interval = 5000;
            TmrScopePosition.Tick += TmrScopePosition_Tick;
            // 
            // statusStrip
            // 
            statusStrip.Items.AddRange(new ToolStripItem[] { TsASCOMRADec, tsASCOMAltAz });
            statusStrip.Location = new Point(0, 636);
            statusStrip.Name = "statusStrip";
            statusStrip.Size = new Size(686, 24);
            statusStrip.TabIndex = 31;
            statusStrip.Text = "statusStrip1";
            // 
            // TsASCOMRADec
            // 
            TsASCOMRADec.BorderSides = ToolStripStatusLabelBorderSides.Right;
            TsASCOMRADec.Name = "TsASCOMRADec";
            TsASCOMRADec.Size = new Size(133, 19);
            TsASCOMRADec.Text = "ASCOM not connected";
            // 
            // tsASCOMAltAz
            // 
            tsASCOMAltAz.BorderSides = ToolStripStatusLabelBorderSides.Right;
            tsASCOMAltAz.Name = "tsASCOMAltAz";
            tsASCOMAltAz.Size = new Size(4, 19);
            // 
            // BtnTest
            // 
            BtnTest.Location = new Point(16, 272);
            BtnTest.Name = "BtnTest";
            BtnTest.Size = new Size(75, 23);
            BtnTest.TabIndex = 32;
            BtnTest.Text = "Test Alt/Az";
            BtnTest.UseVisualStyleBackColor = true;
            BtnTest.Click += button1_Click;
            // 
            // ChkAutoRotateEarthView
            // 
            ChkAutoRotateEarthView.AutoSize = true;
            ChkAutoRotateEarthView.BackColor = Color.Black;
            ChkAutoRotateEarthView.ForeColor = Color.White;
            ChkAutoRotateEarthView.Location = new Point(52, 56);
            ChkAutoRotateEarthView.Name = "ChkAutoRotateEarthView";
            ChkAutoRotateEarthView.Size = new Size(86, 19);
            ChkAutoRotateEarthView.TabIndex = 33;
            ChkAutoRotateEarthView.Text = "Auto rotate";
            ChkAutoRotateEarthView.UseVisualStyleBackColor = false;
            ChkAutoRotateEarthView.CheckedChanged += ChkAutoRotateEarthView_CheckedChanged;
            // 
            // TmrAutoRotateEarthView
            // 
            TmrAutoRotateEarthView.Interval = 125;
            TmrAutoRotateEarthView.Tick += TmrAutoRotateEarthView_Tick;
            // 
            // frmGlobeMain
            // 
            AutoScaleDimensions = new SizeF(7f, 15f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(686, 660);
            Controls.Add(ChkAutoRotateEarthView);
            Controls.Add(BtnTest);
            Controls.Add(statusStrip);
            Controls.Add(toolStrip);
            Controls.Add(tbRotateGlobe);
            Controls.Add(tbTiltGlobe);
            Controls.Add(pic);
            Controls.Add(menuMain);
            MainMenuStrip = menuMain;
            MaximizeBox = false;
            Name = "frmGlobeMain";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "AWB Celestial Sphere - Orthographic Oblique Projection";
            FormClosed += frmGlobeMain_FormClosed;
            Load += frmGlobeMain_Load;
            Resize += frmGlobeMain_Resize;
            ((ISupportInitialize)pic).EndInit();
            ((ISupportInitialize)tbTiltGlobe).EndInit();
            menuMain.ResumeLayout(false);
            menuMain.PerformLayout();
            ((ISupportInitialize)tbRotateGlobe).EndInit();
            toolStrip.ResumeLayout(false);
            toolStrip.PerformLayout();
            statusStrip.ResumeLayout(false);
            statusStrip.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
