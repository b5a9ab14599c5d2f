/*
 * Handles the device-related parts of the preferences form. It copies collimation-aid settings
 * into controls and draws three reticle previews, and it splits stored relay byte strings across
 * eight on and eight off text boxes. Colour buttons store the picked colour as a control's
 * BackColor; some then redraw a preview. The ASCOM device buttons validate and save all settings
 * before opening the device form modally, and the reset buttons restore relay defaults or every
 * global setting. Each non-empty method catches its own exceptions and reports them through
 * AwbMsg.MsgFatal with the message and the current method's name.
 */
using EvroRio;
using System;
using System.CodeDom.Compiler;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using astro;

namespace astro
{
    public partial class frmPreferences : Form
    {
        /// <summary>
        /// Copies the collimation values from globalSettings into the form's controls, draws the
        /// three previews, then checks the radio button for the stored reticle type.
        /// NumericUpDown.Value throws when a stored number lies outside the control's Minimum and
        /// Maximum; the catch then reports it, and every assignment after that one is skipped.
        /// </summary>
        void LoadCollimationAidSettings()
        {
            try
            {
                // Button BackColor serves as the holder for the chosen colours; the colour
                // handlers further down change it.
                btnCollimationAidDrawColur.BackColor = globalSettings.CollimationDrawColour;
                btnCollimationAidTransparancyColour.BackColor = globalSettings.CollimationTransparentColour;

                nudCollimationAdjusterAngle.Value = globalSettings.CollimationAdjusterAngle;
                nudCollimationCircle1Size.Value = globalSettings.CollimationCircle1Size;
                nudCollimationCircle2Size.Value = globalSettings.CollimationCircle2Size;
                nudCollimationCircle3Size.Value = globalSettings.CollimationCircle3Size;
                nudCollimationLineWidth.Value = globalSettings.CollimationLineWidth;

                cbCollimationMultiSpacing.Checked = globalSettings.CollimationMultiSpacing;
                cbCollimationShowAdjusters.Checked = globalSettings.CollimationShowAdjusters;
                cbCollimationShowCircle1.Checked = globalSettings.CollimationShowCircle1;
                cbCollimationShowCircle2.Checked = globalSettings.CollimationShowCircle2;
                cbCollimationShowCircle3.Checked = globalSettings.CollimationShowCircle3;
                cbCollimationShowRecticle.Checked = globalSettings.CollimationShowRecticle;
                cbCollimationSolidLine.Checked = globalSettings.CollimationSolidLine;


                txtAdjuster1Label.Text = globalSettings.CollimationAdjuster1Label;
                txtAdjuster2Label.Text = globalSettings.CollimationAdjuster2Label;
                txtAdjuster3Label.Text = globalSettings.CollimationAdjuster3Label;;

                // Each preview reads globalSettings.CollimationDrawColour directly, not the
                // BackColor just set on the draw-colour button.
                DrawCollimationAidReticleType1();
                DrawCollimationAidReticleType2();
                DrawCollimationAidReticleType3();


                // Only types 1, 2 and 3 are handled; any other stored value leaves all three radio
                // buttons as they were.
                switch (globalSettings.CollimationRecticleType)
                {
                    case 1:
                        {
                            rbCollimationReticleType1.Checked = true;
                            break;
                        }

                    case 2:
                        {
                            rbCollimationReticleType2.Checked = true;
                            break;
                        }

                    case 3:
                        {
                            rbCollimationReticleType3.Checked = true;
                            break;
                        }
                }
 
            }
            catch (Exception ex)
            {
                // GetCurrentMethod().Name gives the name of the method whose catch runs, so the
                // report shows which loader failed.
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }


        /// <summary>
        /// Draws a plus-sign crosshair into a new bitmap sized to pbCollimationReticleType1 and
        /// shows it there, with each arm stopping 10 pixels short of the edges. For a 100 by 80 box
        /// the vertical line runs at x 50 from y 10 to 70, and the horizontal one at y 40 from x 10
        /// to 90. Integer division puts the centre of an odd size on the lower pixel: a width of
        /// 101 gives x 50.
        /// </summary>
        void DrawCollimationAidReticleType1()
        {
            try
            {
                var myBitmap = new Bitmap(pbCollimationReticleType1.Width, pbCollimationReticleType1.Height);
                var myGraphics = Graphics.FromImage(myBitmap);
                // These are speed-first settings; with SmoothingMode.HighSpeed the one-pixel lines
                // are drawn without anti-aliasing.
                myGraphics.CompositingQuality = CompositingQuality.HighSpeed;
                myGraphics.InterpolationMode = InterpolationMode.Low;
                myGraphics.SmoothingMode = SmoothingMode.HighSpeed;
                myGraphics.PixelOffsetMode = PixelOffsetMode.HighSpeed;

                using (var p = new Pen(globalSettings.CollimationDrawColour, 1))
                {
                    myGraphics.DrawLine(p, pbCollimationReticleType1.Width / 2, 10, pbCollimationReticleType1.Width / 2, pbCollimationReticleType1.Height - 10);
                    myGraphics.DrawLine(p, 10, pbCollimationReticleType1.Height / 2, pbCollimationReticleType1.Width - 10, pbCollimationReticleType1.Height / 2);

                }              

                // Assigning the bitmap replaces the image the picture box showed, so calling this
                // again redraws the preview from scratch.
                pbCollimationReticleType1.Image = myBitmap;
                
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Draws a 10-pixel circle at the centre with four arms that leave a gap around it. For a
        /// 100 by 100 box the circle's bounding square runs from 45,45 to 55,55. The vertical arms
        /// run from y 10 to 40 and from 60 to 90, and the horizontal arms do the same on x, so each
        /// arm ends 5 pixels outside the circle.
        /// </summary>
        void DrawCollimationAidReticleType2()
        {
            try
            {
                var myBitmap = new Bitmap(pbCollimationReticleType2.Width, pbCollimationReticleType2.Height);
                var myGraphics = Graphics.FromImage(myBitmap);
                myGraphics.CompositingQuality = CompositingQuality.HighSpeed;
                myGraphics.InterpolationMode = InterpolationMode.Low;
                myGraphics.SmoothingMode = SmoothingMode.HighSpeed;
                myGraphics.PixelOffsetMode = PixelOffsetMode.HighSpeed;

                using (var p = new Pen(globalSettings.CollimationDrawColour, 1))
                {
                    int size = 10;
                    // Subtracting size/2 from the centre puts the ellipse's bounding rectangle
                    // centred on the box.
                    var x = pbCollimationReticleType2.Width/2 - size/2;
                    var y = pbCollimationReticleType2.Height/2 - size/2;
                    var r = new Rectangle(x, y, size, size);

                    myGraphics.DrawEllipse(p, r);
                    // The arms stop size, not size/2, from the centre, and that is what leaves the
                    // gap between the circle and the arm ends.
                    myGraphics.DrawLine(p, pbCollimationReticleType2.Width / 2, 10, pbCollimationReticleType2.Width / 2, pbCollimationReticleType2.Height / 2 - size);
                    myGraphics.DrawLine(p, pbCollimationReticleType2.Width / 2, pbCollimationReticleType2.Height / 2 + size, pbCollimationReticleType2.Width / 2, pbCollimationReticleType2.Height - 10);
                    myGraphics.DrawLine(p, 10, pbCollimationReticleType2.Height / 2, pbCollimationReticleType2.Width / 2 - size, pbCollimationReticleType2.Height / 2);
                    myGraphics.DrawLine(p, pbCollimationReticleType2.Width / 2 + size, pbCollimationReticleType2.Height / 2, pbCollimationReticleType2.Width - 10, pbCollimationReticleType2.Height / 2);
                }

                pbCollimationReticleType2.Image = myBitmap;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }


        /// <summary>
        /// Draws the same gapped crosshair as type 2 but with no circle. For a 100 by 100 box the
        /// arms end at 40 and start again at 60 on both axes, leaving an empty 20-pixel square in
        /// the middle.
        /// </summary>
        void DrawCollimationAidReticleType3()
        {
            try
            {
                var myBitmap = new Bitmap(pbCollimationReticleType3.Width, pbCollimationReticleType3.Height);
                var myGraphics = Graphics.FromImage(myBitmap);
                myGraphics.CompositingQuality = CompositingQuality.HighSpeed;
                myGraphics.InterpolationMode = InterpolationMode.Low;
                myGraphics.SmoothingMode = SmoothingMode.HighSpeed;
                myGraphics.PixelOffsetMode = PixelOffsetMode.HighSpeed;

 
          

                using (var p = new Pen(globalSettings.CollimationDrawColour, 1))
                {
                    int size = 10;

                    myGraphics.DrawLine(p, pbCollimationReticleType3.Width / 2, 10, pbCollimationReticleType3.Width / 2, pbCollimationReticleType3.Height / 2 - size);
                    myGraphics.DrawLine(p, pbCollimationReticleType3.Width / 2, pbCollimationReticleType3.Height / 2 + size, pbCollimationReticleType3.Width / 2, pbCollimationReticleType3.Height - 10);
                    myGraphics.DrawLine(p, 10, pbCollimationReticleType3.Height / 2, pbCollimationReticleType3.Width / 2 - size, pbCollimationReticleType3.Height / 2);
                    myGraphics.DrawLine(p, pbCollimationReticleType3.Width / 2 + size, pbCollimationReticleType3.Height / 2, pbCollimationReticleType3.Width - 10, pbCollimationReticleType3.Height / 2);
                }

     
                pbCollimationReticleType3.Image = myBitmap;

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }


       
        /// <summary>
        /// Clears all sixteen relay text boxes, then splits the stored comma-separated on and off
        /// strings and writes entry n into txtOnn or txtOffn. The lookup by name searches only the
        /// direct children of tabPageUSBRelayControl, so the boxes must sit straight on that tab
        /// page.
        /// </summary>
        void loadUSBRelayONOFFValues()
        {
            try
            {

                // Retrieve values
                string bytesOn, bytesOff;
                string[] snOn, snOff;
                TextBox txtObject;

               // clear out current values before loading new values

                for (int i = 1; i != 9; i++) // there are 8 relays
                {
                    TextBox txtObjectON = (TextBox)tabPageUSBRelayControl.Controls["txtOn" + i.ToString(System.Globalization.CultureInfo.InvariantCulture)];
                    TextBox txtObjectOFF = (TextBox)tabPageUSBRelayControl.Controls["txtOff" + i.ToString(System.Globalization.CultureInfo.InvariantCulture)];
                        txtObjectON.Clear();
                        txtObjectOFF.Clear();

                }
                
                bytesOn = globalSettings.USBRelayBytesON;
                bytesOff = globalSettings.USBRelayBytesOFF;

                // Split at comma, 
                snOn = bytesOn.Split(',');
                snOff = bytesOff.Split(',');
                int i1 = 1;
                // Entries are matched to boxes only by position. A ninth entry finds no control
                // and the cast gives null, so setting Text throws. The catch reports it, and the
                // off loop never runs, so the off boxes stay cleared.
                foreach (var s in snOn)
                {
                    string o = "txtOn" + i1.ToString( System.Globalization.CultureInfo.InvariantCulture);
                    txtObject = (TextBox)tabPageUSBRelayControl.Controls[o];
                    txtObject.Text = s;
                    i1 += 1;
                }

                // The counter is reset so the off values start again at txtOff1.
                i1 = 1;
                foreach (var s in snOff)
                {
                    txtObject = (TextBox)tabPageUSBRelayControl.Controls["txtOff" + i1.ToString(System.Globalization.CultureInfo.InvariantCulture)];
                    txtObject.Text = s;
                    i1 += 1;
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }
        private void label1_Click(System.Object sender, EventArgs e)
        {
        }

        /// <summary>
        /// After the user confirms, this resets every stored setting, re-runs global initialisation
        /// and then calls startup. InitGlobals runs on the values just reset, and startup comes
        /// last so it works from that result. Answering No changes nothing.
        /// </summary>
        private void btnResetAll_Click(System.Object sender, EventArgs e)
        {
          try
          {
            if (AwbMsg.MsgYesNo("This will reset all settings (including time zone and location) to their default values, do you wish to proceed?") == DialogResult.Yes)
            {
              globalSettings.ResetAllToDefaultValues();
              globalSettings.InitGlobals();
              startup();
            }
          }

          catch (Exception ex)
          {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
          }
        }

        /// <summary>
        /// The picked colour is kept only in the button's BackColor; this handler writes nothing to
        /// globalSettings. ColorDialog1 is one shared instance, so it opens with the colour last
        /// chosen through any handler that uses it.
        /// </summary>
        private void btnColourMDIGradientStart_Click(System.Object sender, EventArgs e)
        {
          try
          {

            if (ColorDialog1.ShowDialog() == DialogResult.OK)
            {btnColourMDIGradientStart.BackColor = ColorDialog1.Color;
            }
          }

          catch (Exception ex)
          {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
          }
        }

        /// <summary>
        /// Works the same way as the gradient start button, for the end colour.
        /// </summary>
        private void btnColourMDIGradientEnd_Click(System.Object sender, EventArgs e)
        {
          try
          {
            if (ColorDialog1.ShowDialog() == DialogResult.OK)
            {btnColourMDIGradientEnd.BackColor = ColorDialog1.Color;
            }
          }

          catch (Exception ex)
          {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
          }

        }

         /// <summary>
         /// Each alt-az colour handler stores the pick in its button's BackColor and redraws the
         /// example graph only when OK is pressed. A cancelled dialog leaves both the button and
         /// the preview unchanged.
         /// </summary>
         private void btnAltAzColourBorderLine_Click(System.Object sender, EventArgs e)
        {
            try
            {
                if (ColorDialog1.ShowDialog() == DialogResult.OK)
                {
                    btnAltAzColourBorderLine.BackColor = ColorDialog1.Color;
                    DrawAltAzGraphExample();
                }

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnAltAzColourBackground_Click(System.Object sender, EventArgs e)
        {
            try
            {
                if (ColorDialog1.ShowDialog() == DialogResult.OK)
                {
                    btnAltAzColourBackground.BackColor = ColorDialog1.Color;
                    DrawAltAzGraphExample();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnAltAzColourGradientStart_Click(System.Object sender, EventArgs e)
        {
            try
            {
                if (ColorDialog1.ShowDialog() == DialogResult.OK)
                {
                   btnAltAzColourGradientStart.BackColor = ColorDialog1.Color;
                    DrawAltAzGraphExample();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

       private void btnAltAzColourGradientEnd_Click(System.Object sender, EventArgs e)
        {
            try
            {
                if (ColorDialog1.ShowDialog() == DialogResult.OK)
                {
                    btnAltAzColourGradientEnd.BackColor = ColorDialog1.Color;
                    DrawAltAzGraphExample();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnAltAzColourDataLines_Click(System.Object sender, EventArgs e)
        {
            try
            {
                if (ColorDialog1.ShowDialog() == DialogResult.OK)
                {
                    btnAltAzColourDataLines.BackColor = ColorDialog1.Color;
                    DrawAltAzGraphExample();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }
        private void btnAltAzColour3DBorder_Click(System.Object sender, EventArgs e)
        {
            try
            {
                if (ColorDialog1.ShowDialog() == DialogResult.OK)
                {
                    btnAltAzColour3DBorder.BackColor = ColorDialog1.Color;
                    DrawAltAzGraphExample();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnAltAzColourNight_Click(System.Object sender, EventArgs e)
        {
            try
            {
                if (ColorDialog1.ShowDialog() == DialogResult.OK)
                {
                    btnAltAzColourNight.BackColor = ColorDialog1.Color;
                    DrawAltAzGraphExample();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnAltAzColourLabels_Click(System.Object sender, EventArgs e)
        {
            try
            {
                if (ColorDialog1.ShowDialog() == DialogResult.OK)
                {
                    btnAltAzColourLabels.BackColor = ColorDialog1.Color;
                    DrawAltAzGraphExample();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void textBox1_TextChanged(object sender, EventArgs e)
        {

        }

        private void label1_Click_1(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Runs only when ValidateAllfields returns true, and then saves the settings before the
        /// filter-wheel form opens; if validation fails, nothing is saved and no form is shown. The
        /// form is modal and is disposed by the using block once it closes.
        /// </summary>
        private void BtnASCOMFilterWheel_Click(object sender, EventArgs e)
        {
            try
            {
                if (ValidateAllfields())
                {
                    SaveApplicationSettings(true);

                    using (var frm = new AWBASCOMFilterWheelControl.ASCOMFilterWheelFrmMain())
                    {
                        frm.ShowDialog();
                    }


                }

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Follows the same validate, save and show-modally order as the filter-wheel button, for
        /// the focuser form.
        /// </summary>
        private void BtnASCOMFocuser_Click(object sender, EventArgs e)
        {
            try
            {
                if (ValidateAllfields())
                {
                    SaveApplicationSettings(true);

                    using (var frm = new AWB_ASCOM_Focuser.ASCOMfocuserFrmMain())
                    {
                        frm.ShowDialog();
                    }

                }

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Each of the eight filter colour buttons passes its own text box to GetASCOMFWColour,
        /// whose own catch already reports errors that occur inside it.
        /// </summary>
        private void btnSelectFilterColour1_Click(object sender, EventArgs e)
        {
            try
            {
                GetASCOMFWColour(txtFilterColour1);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Opens a new colour dialog on each call, disposes it afterwards, and on OK sets the given
        /// control's BackColor. Because the dialog is new each time, it starts from its default
        /// colour rather than an earlier pick, unlike the shared ColorDialog1.
        /// </summary>
        void GetASCOMFWColour(Control pCtl)
        {
            try
            {
                using (var colDialog = new ColorDialog())
                {
                    if (colDialog.ShowDialog() == DialogResult.OK)
                    {
                        pCtl.BackColor = colDialog.Color;
                    }
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnSelectFilterColour2_Click(object sender, EventArgs e)
        {
            try
            {
                GetASCOMFWColour(txtFilterColour2);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnSelectFilterColour3_Click(object sender, EventArgs e)
        {
            try
            {
                GetASCOMFWColour(txtFilterColour3);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnSelectFilterColour4_Click(object sender, EventArgs e)
        {
            try
            {
                GetASCOMFWColour(txtFilterColour4);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnSelectFilterColour5_Click(object sender, EventArgs e)
        {
            try
            {
                GetASCOMFWColour(txtFilterColour5);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnSelectFilterColour6_Click(object sender, EventArgs e)
        {
            try
            {
                GetASCOMFWColour(txtFilterColour6);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnSelectFilterColour7_Click(object sender, EventArgs e)
        {
            try
            {
                GetASCOMFWColour(txtFilterColour7);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }

        }

        private void btnSelectFilterColour8_Click(object sender, EventArgs e)
        {
            try
            {
                GetASCOMFWColour(txtFilterColour8);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        //  update relays with their default values
        private void btnReset_Click(System.Object sender, EventArgs e)
        {
            try
            {
                  // Writes fixed values into the first four on and off boxes and clears relays
                  // five to eight. Only the text boxes change; this handler does not touch
                  // globalSettings.
                  txtOn1.Text = "A0";
                    txtOn2.Text = "01";
                    txtOn3.Text = "01";
                    txtOn4.Text = "A2";
                    txtOn5.Clear();
                    txtOn6.Clear();
                    txtOn7.Clear();
                    txtOn8.Clear();
                    txtOff1.Text = "A0";
                    txtOff2.Text = "01";
                    txtOff3.Text = "00";
                    txtOff4.Text = "A1";
                    txtOff5.Clear();
                    txtOff6.Clear();
                    txtOff7.Clear();
                    txtOff8.Clear();
            }

           


            catch (Exception ex)
              {
              AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Opens a file dialog filtered to .exe files that requires the chosen file to exist. It
        /// then writes the path both to the text box and straight into globalSettings, whereas the
        /// colour buttons only change a control. Cancelling leaves both untouched.
        /// </summary>
        private void btnBrowseASTAPLocation_Click(object sender, EventArgs e)
        {

            try
            {
                using (var dlg = new OpenFileDialog())
                {
                    dlg.Title = "Locate astap.exe";
                    dlg.Filter = "exe files (*.exe)|*.exe";
                    dlg.CheckFileExists = true;
                    dlg.CheckPathExists = true;

                    if (dlg.ShowDialog() == DialogResult.OK)
                    {
                        txtASTAPexeLocation.Text = dlg.FileName;
                        globalSettings.FITSPSastapExeLocation = dlg.FileName;
                    }
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }

        }

        /// <summary>
        /// AllowFullOpen lets the custom-colour part of the dialog be opened. Only the button's
        /// BackColor changes, and the reticle previews are not redrawn.
        /// </summary>
        private void btnTransparancyColour_Click(object sender, EventArgs e)
        {
            try
            {
                using (var colDialog = new ColorDialog())
                {
                    colDialog.AllowFullOpen = true;

                    if (colDialog.ShowDialog() == DialogResult.OK)
                    {
                        btnCollimationAidTransparancyColour.BackColor = colDialog.Color;
                    }
                }

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// On OK only the button's BackColor changes. The reticle previews go on drawing with
        /// globalSettings.CollimationDrawColour until that setting itself changes.
        /// </summary>
        private void btnDrawColur_Click(object sender, EventArgs e)
        {

            try
            {
                using (var colDialog = new ColorDialog())
                {
                    colDialog.AllowFullOpen = true;

                    if (colDialog.ShowDialog() == DialogResult.OK)
                    {
                        btnCollimationAidDrawColur.BackColor = colDialog.Color;
                    }
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Unlike the alt-az handlers, this one calls drawColourFontDemo even when the dialog is
        /// cancelled, so the demo is redrawn either way.
        /// </summary>
        private void cmdUserHorzonLineColour_Click(object sender, EventArgs e)
        {
            try
            {
                if (ColorDialog1.ShowDialog() == DialogResult.OK)
                {
                    cmdUserHorzonLineColour.BackColor = ColorDialog1.Color;
                }
                drawColourFontDemo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Works the same way as the horizon line colour handler, for the fill colour, and the demo
        /// is also redrawn after a cancel.
        /// </summary>
        private void cmdUserHorizonLineFillColour_Click(object sender, EventArgs e)
        {

            try
            {
                if (ColorDialog1.ShowDialog() == DialogResult.OK)
                {
                    cmdUserHorizonLineFillColour.BackColor = ColorDialog1.Color;
                }
                drawColourFontDemo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }
    }
} // End Class
