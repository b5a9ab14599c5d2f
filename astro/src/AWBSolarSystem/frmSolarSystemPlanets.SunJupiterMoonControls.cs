/*
 * Exposes form controls through properties: a sunrise text box, a checkbox for the ecliptic view,
 * the Jupiter moons tab with its event grid, date boxes, time-step buttons and view radio buttons,
 * the monthly moon rise and set text boxes, several labels and a tooltip. Every accessor is marked
 * Synchronized, so each get and set takes a lock on the form instance. Most setters only store the
 * control. The checkbox, the four Jupiter time-step buttons and the three view radio buttons also
 * move their event handlers from the old control to the new one, so assigning a control is what
 * wires it.
 */
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using ObneFen;
using EvroRio;
using AWBMoonLib;
using AWBPlanetsVSOP87Lib;
using AWBSunLib;
using Microsoft.VisualBasic.CompilerServices;



namespace AWBSolarSystem
{
    public partial class frmSolarSystemPlanets : Form
    {
        /// <summary>
        /// Plain stored property. The Synchronized attribute on an instance accessor locks on this
        /// form, so the property is serialized with every other synchronized member of the same
        /// instance.
        /// </summary>
        internal virtual TextBox txtSunRiseAstronomical
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _txtSunRiseAstronomical;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtSunRiseAstronomical = value;
            }
        }

        internal virtual Label Label25
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Label25;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label25 = value;
            }
        }

        internal virtual Label Label24
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Label24;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label24 = value;
            }
        }

        /// <summary>
        /// Setting this checkbox wires two events, not one. A user click that toggles the box
        /// raises both Click and CheckedChanged, so both handlers run. Setting Checked in code
        /// raises only CheckedChanged.
        /// </summary>
        internal virtual CheckBox cbEclipticOuterPlanetsAndEarth
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _cbEclipticOuterPlanetsAndEarth;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Guard for the first assignment, when the field is still null. Removing a handler
                // through a null reference would throw NullReferenceException.
                if (_cbEclipticOuterPlanetsAndEarth is not null)
                {
                    // Handlers come off the outgoing control before the field is replaced, so a
                    // discarded checkbox stops calling into this form. This also prevents doubled
                    // handlers: assigning the same checkbox twice removes and re-adds, leaving one
                    // subscription, where skipping the removal would leave two and run each
                    // handler twice per event.
                    _cbEclipticOuterPlanetsAndEarth.CheckedChanged -= cbEclipticOuterPlanetsAndEarth_CheckedChanged;
                    _cbEclipticOuterPlanetsAndEarth.Click -= (cbEclipticOuterPlanetsAndEarth_Click);
                }

                // The new control is stored before any handlers are attached. Assigning null
                // therefore leaves the field null and the old control with no subscriptions.
                _cbEclipticOuterPlanetsAndEarth = value;
                if (_cbEclipticOuterPlanetsAndEarth is not null)
                {
                    // Handlers are attached only to a non-null control. Both events are subscribed
                    // to the same control that was just stored.
                    _cbEclipticOuterPlanetsAndEarth.CheckedChanged += cbEclipticOuterPlanetsAndEarth_CheckedChanged;
                    _cbEclipticOuterPlanetsAndEarth.Click += cbEclipticOuterPlanetsAndEarth_Click;
                }
            }
        }

        internal virtual TabPage tpJupitersMoons
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _tpJupitersMoons;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _tpJupitersMoons = value;
            }
        }

        /// <summary>
        /// Storing a grid attaches no handlers, so replacing it does not carry any grid event
        /// subscriptions over to the new grid.
        /// </summary>
        internal virtual DataGridView GridJupiterEvents
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _GridJupiterEvents;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GridJupiterEvents = value;
            }
        }

        internal virtual Label Label28
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Label28;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label28 = value;
            }
        }

        internal virtual TextBox txtJupiterDateUTC
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _txtJupiterDateUTC;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtJupiterDateUTC = value;
            }
        }

        internal virtual PictureBox picJupitersMoons
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _picJupitersMoons;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _picJupitersMoons = value;
            }
        }

        internal virtual Label Label29
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Label29;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label29 = value;
            }
        }

        internal virtual TextBox txtJupiterDateLocal
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _txtJupiterDateLocal;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtJupiterDateLocal = value;
            }
        }

        /// <summary>
        /// The four time-step buttons share one pattern, with a separate Click handler for each:
        /// plus one hour, plus one minute, minus one minute and minus one hour.
        /// </summary>
        internal virtual Button btnJupiterAdd1Hr
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _btnJupiterAdd1Hr;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Same null guard as for the checkbox. Only the Click event is detached from the
                // previous button.
                if (_btnJupiterAdd1Hr is not null)
                {
                    _btnJupiterAdd1Hr.Click -= (btnJupiterAdd1Hr_Click);
                }

                // After this assignment, the previous button, if any, no longer triggers the step
                // handler. Only the button held here does.
                _btnJupiterAdd1Hr = value;
                if (_btnJupiterAdd1Hr is not null)
                {
                    _btnJupiterAdd1Hr.Click += btnJupiterAdd1Hr_Click;
                }
            }
        }

        /// <summary>
        /// Same detach-then-attach pattern as the one-hour button, wired to the one-minute add
        /// handler.
        /// </summary>
        internal virtual Button btnJupiterAdd1Min
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _btnJupiterAdd1Min;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnJupiterAdd1Min is not null)
                {
                    _btnJupiterAdd1Min.Click -= (btnJupiterAdd1Min_Click);
                }

                _btnJupiterAdd1Min = value;
                if (_btnJupiterAdd1Min is not null)
                {
                    _btnJupiterAdd1Min.Click += btnJupiterAdd1Min_Click;
                }
            }
        }

        /// <summary>
        /// Same pattern, wired to the one-minute subtract handler. A replacement button inherits
        /// only this Click subscription.
        /// </summary>
        internal virtual Button btnJupiterMinus1Min
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _btnJupiterMinus1Min;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnJupiterMinus1Min is not null)
                {
                    _btnJupiterMinus1Min.Click -= (btnJupiterMinus1Min_Click);
                }

                _btnJupiterMinus1Min = value;
                if (_btnJupiterMinus1Min is not null)
                {
                    _btnJupiterMinus1Min.Click += btnJupiterMinus1Min_Click;
                }
            }
        }

        /// <summary>
        /// Same pattern, wired to the one-hour subtract handler.
        /// </summary>
        internal virtual Button btnJupiterMinus1Hr
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _btnJupiterMinus1Hr;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnJupiterMinus1Hr is not null)
                {
                    _btnJupiterMinus1Hr.Click -= (btnJupiterMinus1Hr_Click);
                }

                _btnJupiterMinus1Hr = value;
                if (_btnJupiterMinus1Hr is not null)
                {
                    _btnJupiterMinus1Hr.Click += btnJupiterMinus1Hr_Click;
                }
            }
        }

        /// <summary>
        /// Container only. Setting it wires nothing, and the radio buttons below are wired
        /// individually.
        /// </summary>
        internal virtual GroupBox gbJUpiterView
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _gbJUpiterView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _gbJUpiterView = value;
            }
        }

        /// <summary>
        /// The three view radio buttons subscribe their Click event to one shared handler, not
        /// their CheckedChanged event. Setting Checked in code raises no Click, so a programmatic
        /// view change does not reach the handler this way. A click on a radio button that is
        /// already selected still raises Click and calls it.
        /// </summary>
        internal virtual RadioButton rgJupiterMirrorView
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _rgJupiterMirrorView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_rgJupiterMirrorView is not null)
                {
                    // Only the Click subscription is detached. Any other subscriptions on the old
                    // radio button are left as they are.
                    _rgJupiterMirrorView.Click -= View_CheckedChanged;
                }

                _rgJupiterMirrorView = value;
                if (_rgJupiterMirrorView is not null)
                {
                    _rgJupiterMirrorView.Click += View_CheckedChanged;
                }
            }
        }

        /// <summary>
        /// Same wiring as the mirror view button. Because the handler is shared, the view has to be
        /// told apart by the sender or by the buttons' Checked states.
        /// </summary>
        internal virtual RadioButton rgJupiterInvertedView
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _rgJupiterInvertedView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_rgJupiterInvertedView is not null)
                {
                    _rgJupiterInvertedView.Click -= View_CheckedChanged;
                }

                _rgJupiterInvertedView = value;
                if (_rgJupiterInvertedView is not null)
                {
                    _rgJupiterInvertedView.Click += View_CheckedChanged;
                }
            }
        }

        /// <summary>
        /// Third and last radio button on the shared view handler. Each of the three subscribes
        /// Click exactly once per assignment, because removal precedes addition.
        /// </summary>
        internal virtual RadioButton rgJupiterTerrestrialView
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _rgJupiterTerrestrialView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_rgJupiterTerrestrialView is not null)
                {
                    _rgJupiterTerrestrialView.Click -= View_CheckedChanged;
                }

                _rgJupiterTerrestrialView = value;
                if (_rgJupiterTerrestrialView is not null)
                {
                    _rgJupiterTerrestrialView.Click += View_CheckedChanged;
                }
            }
        }

        /// <summary>
        /// Plain stored property with no event wiring. Replacing the label affects only which
        /// control this property returns.
        /// </summary>
        internal virtual Label lblMonthlyMoonTitle
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _lblMonthlyMoonTitle;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblMonthlyMoonTitle = value;
            }
        }

        internal virtual TextBox TextBox1
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _TextBox1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _TextBox1 = value;
            }
        }

        /// <summary>
        /// The rise and set text box and the azimuth text box below are plain stores. Setting them
        /// attaches nothing, so filling them is done by writing to the returned control.
        /// </summary>
        internal virtual TextBox txtMonthlyMoonRiseSet
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _txtMonthlyMoonRiseSet;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtMonthlyMoonRiseSet = value;
            }
        }

        /// <summary>
        /// Like the rise and set box, this property holds a reference only, behind the instance
        /// lock.
        /// </summary>
        internal virtual TextBox txtMonthlyMoonRiseSetAz
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _txtMonthlyMoonRiseSetAz;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtMonthlyMoonRiseSetAz = value;
            }
        }

        internal virtual Label Label8
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Label8;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label8 = value;
            }
        }

        internal virtual Label Label2
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Label2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label2 = value;
            }
        }

        internal virtual Label Label15
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Label15;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label15 = value;
            }
        }

        internal virtual Label Label14
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Label14;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label14 = value;
            }
        }

        /// <summary>
        /// The tooltip is stored without wiring. Any tips it shows are tied to controls through the
        /// tooltip itself, not through this setter.
        /// </summary>
        internal virtual ToolTip ToolTip1
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _ToolTip1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolTip1 = value;
            }
        }
    }
}
