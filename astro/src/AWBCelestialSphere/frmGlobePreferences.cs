/*
 * Lets the user view and change the globe's drawing preferences, which live in
 * astro.globalSettings. On Load each setting is copied into its control. From then on, the swatch
 * picture boxes' BackColor and the preview text box's Font hold the pending colours and font, and
 * the check boxes and number boxes hold the rest. The colour and font buttons change only those
 * controls. Closing copies every control back and saves, while Reset writes the defaults into the
 * controls and the in-memory settings together. Every handler reports exceptions through
 * AwbMsg.MsgFatal with its own method name.
 */
using EvroRio;
using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;

namespace AWBCelestialSphere {
    public partial class frmGlobePreferences : Form {

        /// <summary>
        /// Used only to build defaultFont, the label font that Reset restores.
        /// </summary>
        private const string FONT_NAME = "Microsoft Sans Serif";
        /// <summary>
        /// InitializeComponent in the designer half also reads FONT_SIZE and FONT_STYLE for the
        /// form's own Segoe UI font, so changing either also changes the size or style of all text
        /// in this dialog.
        /// </summary>
        private const float FONT_SIZE = 9.75F;
        private const FontStyle FONT_STYLE = FontStyle.Regular;
        /// <summary>
        /// Built once per form in the constructor and passed to the settings on every reset, so the
        /// preview box and the settings end up holding this same Font instance.
        /// </summary>
        private readonly Font defaultFont;
        public frmGlobePreferences() {
            // This must come first, because it creates every control and both dialogs that the
            // Load, FormClosing and click handlers use.
            InitializeComponent();
            defaultFont = new Font(FONT_NAME, FONT_SIZE, FONT_STYLE);
        }

        private void frmGlobePreferences_Load(object sender, EventArgs e) {
            // One try block covers every assignment, so the first exception stops the copying
            // there, and later controls keep their designer values.
            try {
                chkShowLatAndLongSliders.Checked = astro.globalSettings.GlobeShowLatAndLongSliders;
                pbFacingLongLatLineColour.BackColor = astro.globalSettings.GlobeLongLatFacingLineColour;
                pbHiddenLongLatLineColour.BackColor = astro.globalSettings.GlobeLongLatHiddenLineColour;
                pbFacingCountryColour.BackColor = astro.globalSettings.GlobeCountryFacingColour;
                pbHiddenCountryColour.BackColor = astro.globalSettings.GlobeCountryHiddenColour;
                pbCountryBorderColour.BackColor = astro.globalSettings.GlobeCountryBorderColour;
                // Setting NumericUpDown.Value outside Minimum..Maximum throws
                // ArgumentOutOfRangeException. The ranges are 1..5 for the long/lat and observer
                // line widths, -90..90 for both tilts, -180..180 for the longitude origin and
                // 1..10 for the earth circle width.
                numFacingLongLatLineWidth.Value = astro.globalSettings.GlobeLongLatFacingLineWidth;
                numHiddenLongLatLineWidth.Value = astro.globalSettings.GlobeLongLatHiddenLineWidth;
                numGlobeTilt.Value = astro.globalSettings.GlobeDefaultTilt;
                numGlobeLongitudeOrigin.Value = astro.globalSettings.GlobeDefaultLongitudeOrigin;
                ChkShowLatitudeLabels.Checked = astro.globalSettings.GlobeShowLatitudeLabels;
                ChkShowLongitudeLabels.Checked = astro.globalSettings.GlobeShowLongitudeLabels;
                ChkShowAxisTilt.Checked = astro.globalSettings.GlobeShowEarthAxisTilt;
                pbObserverPlaneFillColour.BackColor = astro.globalSettings.GlobeObserverPlaneFillColour;
                numObserverPlaneDefaultTilt.Value = astro.globalSettings.GlobeObserverPlaneDefaultTilt;
                // The box's text is "Do not fill", so it maps straight onto DoNotFill without
                // inversion: checked means the horizon plane is drawn unfilled.
                cbObserverPlaneFill.Checked = astro.globalSettings.GlobeObserverPlaneDoNotFill;
                pbObserverPlaneLineColour.BackColor = astro.globalSettings.GlobeObserverPlaneLineColour;
                pbObserverAltAzLineColour.BackColor = astro.globalSettings.GlobeObserverAltAzLineColour;
                nudObserverAltAzLineWidth.Value = astro.globalSettings.GlobeObserverAltAzLineWidth;
                nudObserverPlaneLineWidth.Value = astro.globalSettings.GlobeObserverPlaneLineWidth;
                pbLabelColour.BackColor = astro.globalSettings.GlobeLabelTextColour;
                // The preview text box's Font serves as the store for the pending label font until
                // the form closes.
                txtLabelFontExample.Font = astro.globalSettings.GlobeLabelFont;
                pbEarthCircleColour.BackColor = astro.globalSettings.GlobeEarthCircleColour;
                nudEarthCircleLineWidth.Value = astro.globalSettings.GlobeEarthCircleLineWidth;
            } catch (Exception ex) {
                // MethodBase.GetCurrentMethod().Name gives "frmGlobePreferences_Load" here, so the
                // message shows which handler failed.
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Runs on every close, however the form is closed, so there is no cancel path. The swatch
        /// colours, boxes and font preview hold the pending values, and all of them are written
        /// back here and saved to the settings file.
        /// </summary>
        private void frmGlobePreferences_FormClosing(object sender, FormClosingEventArgs e) {
            // The assignments run in order and the save comes last, so an exception on any earlier
            // line skips SaveGlobeSettings.
            try {
                astro.globalSettings.GlobeShowLatAndLongSliders = chkShowLatAndLongSliders.Checked;
                astro.globalSettings.GlobeLongLatFacingLineColour = pbFacingLongLatLineColour.BackColor;
                astro.globalSettings.GlobeLongLatHiddenLineColour = pbHiddenLongLatLineColour.BackColor;
                astro.globalSettings.GlobeCountryFacingColour = pbFacingCountryColour.BackColor;
                astro.globalSettings.GlobeCountryHiddenColour = pbHiddenCountryColour.BackColor;
                astro.globalSettings.GlobeCountryBorderColour = pbCountryBorderColour.BackColor;
                // The cast from decimal truncates any fraction. No box sets decimal places, so a
                // value such as 3 stays 3, and it always lies within that box's Minimum..Maximum.
                astro.globalSettings.GlobeLongLatFacingLineWidth = (int) numFacingLongLatLineWidth.Value;
                astro.globalSettings.GlobeLongLatHiddenLineWidth = (int) numHiddenLongLatLineWidth.Value;
                astro.globalSettings.GlobeDefaultTilt = (int) numGlobeTilt.Value;
                astro.globalSettings.GlobeDefaultLongitudeOrigin = (int) numGlobeLongitudeOrigin.Value;
                astro.globalSettings.GlobeShowLatitudeLabels = ChkShowLatitudeLabels.Checked;
                astro.globalSettings.GlobeShowLongitudeLabels = ChkShowLongitudeLabels.Checked;
                astro.globalSettings.GlobeShowEarthAxisTilt = ChkShowAxisTilt.Checked;
                astro.globalSettings.GlobeObserverPlaneFillColour = pbObserverPlaneFillColour.BackColor;
                astro.globalSettings.GlobeObserverPlaneDefaultTilt = (int) numObserverPlaneDefaultTilt.Value;
                astro.globalSettings.GlobeObserverPlaneDoNotFill = cbObserverPlaneFill.Checked;
                astro.globalSettings.GlobeObserverPlaneLineColour = pbObserverPlaneLineColour.BackColor;
                astro.globalSettings.GlobeObserverAltAzLineColour = pbObserverAltAzLineColour.BackColor;
                astro.globalSettings.GlobeObserverAltAzLineWidth = (int) nudObserverAltAzLineWidth.Value;
                astro.globalSettings.GlobeObserverPlaneLineWidth = (int) nudObserverPlaneLineWidth.Value;
                astro.globalSettings.GlobeLabelTextColour = pbLabelColour.BackColor;
                astro.globalSettings.GlobeLabelFont = txtLabelFontExample.Font;
                astro.globalSettings.GlobeEarthCircleColour = pbEarthCircleColour.BackColor;
                astro.globalSettings.GlobeEarthCircleLineWidth = (int) nudEarthCircleLineWidth.Value;
                // This form persists settings only here, so Reset and the pickers reach the
                // settings file only when the form closes.
                astro.globalSettings.SaveGlobeSettings();
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Each line is a chained assignment. The setting is assigned first, and the control then
        /// receives the same value, because an assignment expression yields the value assigned. The
        /// in-memory settings change at once, but nothing is saved until closing.
        /// </summary>
        private void BtnReset_Click(object sender, EventArgs e) {
            try {
                chkShowLatAndLongSliders.Checked = astro.globalSettings.GlobeShowLatAndLongSliders = false;
                pbFacingLongLatLineColour.BackColor = astro.globalSettings.GlobeLongLatFacingLineColour = Color.FromArgb(255, 255, 128);
                pbHiddenLongLatLineColour.BackColor = astro.globalSettings.GlobeLongLatHiddenLineColour = Color.FromArgb(224, 224, 224);
                pbFacingCountryColour.BackColor = astro.globalSettings.GlobeCountryFacingColour = Color.Teal;
                pbHiddenCountryColour.BackColor = astro.globalSettings.GlobeCountryHiddenColour = Color.FromArgb(224, 224, 224);
                pbCountryBorderColour.BackColor = astro.globalSettings.GlobeCountryBorderColour = Color.FromArgb(128, 128, 255);
                numFacingLongLatLineWidth.Value = astro.globalSettings.GlobeLongLatFacingLineWidth = 1;
                numHiddenLongLatLineWidth.Value = astro.globalSettings.GlobeLongLatHiddenLineWidth = 1;
                // Both default tilts, -30 here and -15 for the observer plane, lie inside the
                // boxes' -90..90 range, so the Value setter accepts them.
                numGlobeTilt.Value = astro.globalSettings.GlobeDefaultTilt = -30;
                numGlobeLongitudeOrigin.Value = astro.globalSettings.GlobeDefaultLongitudeOrigin = 0;
                ChkShowLatitudeLabels.Checked = astro.globalSettings.GlobeShowLatitudeLabels = true;
                ChkShowLongitudeLabels.Checked = astro.globalSettings.GlobeShowLongitudeLabels = true;
                ChkShowAxisTilt.Checked = astro.globalSettings.GlobeShowEarthAxisTilt = false;
                pbObserverPlaneFillColour.BackColor = astro.globalSettings.GlobeObserverPlaneFillColour = Color.DarkSlateBlue;
                numObserverPlaneDefaultTilt.Value = astro.globalSettings.GlobeObserverPlaneDefaultTilt = -15;
                // True means "do not fill", so the default leaves the observer plane unfilled even
                // though a fill colour is also reset.
                cbObserverPlaneFill.Checked = astro.globalSettings.GlobeObserverPlaneDoNotFill = true;
                pbObserverPlaneLineColour.BackColor = astro.globalSettings.GlobeObserverPlaneLineColour = Color.Blue;
                pbObserverAltAzLineColour.BackColor = astro.globalSettings.GlobeObserverAltAzLineColour = Color.Red;
                nudObserverAltAzLineWidth.Value = astro.globalSettings.GlobeObserverAltAzLineWidth = 3;
                nudObserverPlaneLineWidth.Value = astro.globalSettings.GlobeObserverPlaneLineWidth = 3;
                pbLabelColour.BackColor = astro.globalSettings.GlobeLabelTextColour = Color.White;
                // This restores the single defaultFont instance (FONT_NAME, FONT_SIZE, FONT_STYLE)
                // rather than a new Font each time.
                txtLabelFontExample.Font = astro.globalSettings.GlobeLabelFont = defaultFont;
                pbEarthCircleColour.BackColor = astro.globalSettings.GlobeEarthCircleColour = Color.White;
                nudEarthCircleLineWidth.Value = astro.globalSettings.GlobeEarthCircleLineWidth = 2;
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// All nine colour buttons share one colorDialog, and its Color is never preset from the
        /// swatch. It therefore opens showing the last colour picked by any button. Cancel leaves
        /// the swatch unchanged.
        /// </summary>
        private void BtnFacingLongLatLineColour_Click(object sender, EventArgs e) {
            try {
                if (colorDialog.ShowDialog() == DialogResult.OK) {
                    pbFacingLongLatLineColour.BackColor = colorDialog.Color;
                }
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnHiddenLongLatLineColour_Click(object sender, EventArgs e) {
            try {
                if (colorDialog.ShowDialog() == DialogResult.OK) {
                    pbHiddenLongLatLineColour.BackColor = colorDialog.Color;
                }
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnFacingCountryColour_Click(object sender, EventArgs e) {
            try {
                if (colorDialog.ShowDialog() == DialogResult.OK) {
                    pbFacingCountryColour.BackColor = colorDialog.Color;
                }
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnHiddenCountryColour_Click(object sender, EventArgs e) {
            try {
                if (colorDialog.ShowDialog() == DialogResult.OK) {
                    pbHiddenCountryColour.BackColor = colorDialog.Color;
                }
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnCountryBorderColour_Click(object sender, EventArgs e) {
            try {
                if (colorDialog.ShowDialog() == DialogResult.OK) {
                    pbCountryBorderColour.BackColor = colorDialog.Color;
                }
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// The fill colour is stored whether or not "Do not fill" is checked, because the two
        /// settings are kept independently.
        /// </summary>
        private void BtnObserverPlaneFillColour_Click(object sender, EventArgs e) {
            try {
                if (colorDialog.ShowDialog() == DialogResult.OK) {
                    pbObserverPlaneFillColour.BackColor = colorDialog.Color;
                }
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnObserverPlaneLineColour_Click(object sender, EventArgs e) {
            try {
                if (colorDialog.ShowDialog() == DialogResult.OK) {
                    pbObserverPlaneLineColour.BackColor = colorDialog.Color;
                }
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnObserverAltAzLineColour_Click(object sender, EventArgs e) {
            try {
                if (colorDialog.ShowDialog() == DialogResult.OK) {
                    pbObserverAltAzLineColour.BackColor = colorDialog.Color;
                }
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnSelectLabelTextColur_Click(object sender, EventArgs e) {
            try {
                if (colorDialog.ShowDialog() == DialogResult.OK) {
                    pbLabelColour.BackColor = colorDialog.Color;
                }
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// One swatch and setting serve as the line colour for both the Earth and the celestial
        /// sphere circles, as the button text says, and the width box next to it allows up to 10.
        /// </summary>
        private void BtnEarthCircleColour_Click(object sender, EventArgs e) {
            try {
                if (colorDialog.ShowDialog() == DialogResult.OK) {
                    pbEarthCircleColour.BackColor = colorDialog.Color;
                }
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// fontDialog.Font is not preset from the preview box, so the dialog opens with its own
        /// last choice. On OK, the selected Font object becomes the preview's Font, and FormClosing
        /// stores that same object in the settings.
        /// </summary>
        private void BtnSelectlabelFont_Click(object sender, EventArgs e) {
            try { 
                if (fontDialog.ShowDialog() == DialogResult.OK) {
                    txtLabelFontExample.Font = fontDialog.Font;
                }
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
