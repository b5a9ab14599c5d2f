/*
 * Exposes the form's ecliptic-animation, moon and label controls as synchronized, overridable
 * properties over private backing fields. Where a control drives behaviour, the setter moves the
 * form's handlers from the control it held before to the new one: the animate button's Click, the
 * timer's Tick, and the Enter, GotFocus and LostFocus events of text boxes txtLabel_14 through
 * txtLabel_30, which all share the same three handlers. The other properties only swap the stored
 * reference. Every accessor locks the form instance, so on one form a read never overlaps a
 * handler swap in progress.
 */
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace AWBSolarSystem;

public partial class frmSolarSystemPlanets : Form
{
    /// <summary>
    /// Reassigning this property, including to null, keeps exactly one Click subscription on the
    /// current button and none on any button it replaced.
    /// </summary>
    internal virtual Button btnCelestialEclipticAnimate
    {
        // Synchronized on an instance accessor locks the form object itself, so this getter and
        // the setter below share one lock with every other accessor in the class.
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _btnCelestialEclipticAnimate; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // Skipped when the field is still null, as on the first assignment, so there is
            // nothing to unsubscribe and no null dereference.
            if (_btnCelestialEclipticAnimate != null)
            {
                // Removing before the field is overwritten is what lets the old button be reached
                // at all; done after the assignment, the old button would keep calling
                // btnCelestialEclipticAnimate_Click.
                _btnCelestialEclipticAnimate.Click -= btnCelestialEclipticAnimate_Click;
            }

            // A null value is accepted and leaves the property with no button and no Click handler
            // attached anywhere.
            _btnCelestialEclipticAnimate = value;
            if (_btnCelestialEclipticAnimate != null)
            {
                // Assigning the same button again removes and re-adds the handler, so the net
                // count stays at one rather than two and a click never runs the handler twice.
                _btnCelestialEclipticAnimate.Click += btnCelestialEclipticAnimate_Click;
            }
        }
    }

    /// <summary>
    /// Timer here resolves to the Windows Forms timer, the only Timer in the imported namespaces,
    /// so Tick is raised on the UI thread and its handler may touch controls directly.
    /// </summary>
    internal virtual Timer TmrAnimateCelestialEcliptic
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _TmrAnimateCelestialEcliptic; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_TmrAnimateCelestialEcliptic != null)
            {
                // Detaching from the old timer stops its Tick from reaching
                // TimerAnimateCelestialEcliptic_Tick even if that timer is still enabled.
                _TmrAnimateCelestialEcliptic.Tick -= TimerAnimateCelestialEcliptic_Tick;
            }

            _TmrAnimateCelestialEcliptic = value;
            if (_TmrAnimateCelestialEcliptic != null)
            {
                // Only this subscription links the timer to the animation step; a timer set
                // through the backing field directly would tick without running the handler.
                _TmrAnimateCelestialEcliptic.Tick += TimerAnimateCelestialEcliptic_Tick;
            }
        }
    }

    /// <summary>
    /// No events are wired here, so replacing the label just changes which control later reads and
    /// writes through this property reach.
    /// </summary>
    internal virtual Label lblCelestialEclipticCurrDate
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _lblCelestialEclipticCurrDate; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblCelestialEclipticCurrDate = value; }
    }

    /// <summary>
    /// Reference-only property; any reaction to the slider moving has to be subscribed by other
    /// code, since this setter wires none.
    /// </summary>
    internal virtual TrackBar tbCelestialEclipticAnimSpeed
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _tbCelestialEclipticAnimSpeed; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _tbCelestialEclipticAnimSpeed = value; }
    }

    /// <summary>
    /// A separate backing field from tbCelestialEclipticAnimSpeed, so the two sliders are
    /// independent controls and setting one leaves the other unchanged.
    /// </summary>
    internal virtual TrackBar TbEclipticAnimationSpeed
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _TbEclipticAnimationSpeed; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _TbEclipticAnimationSpeed = value; }
    }

    /// <summary>
    /// Reference-only property; replacing the picture box does not move any paint or click handlers
    /// across to the new instance.
    /// </summary>
    internal virtual PictureBox pbMoonAltAz
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _pbMoonAltAz; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _pbMoonAltAz = value; }
    }

    internal virtual Label Label13
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _Label13; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _Label13 = value; }
    }

    /// <summary>
    /// Reference-only property; reads and writes of the text go through whatever box is currently
    /// stored.
    /// </summary>
    internal virtual TextBox txtMoonRiseSetAzMsg
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtMoonRiseSetAzMsg; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _txtMoonRiseSetAzMsg = value; }
    }

    /// <summary>
    /// Swapping the tab page reference does not reparent its child controls; they stay wherever
    /// they were added.
    /// </summary>
    internal virtual TabPage tpMonthlyMoon
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _tpMonthlyMoon; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _tpMonthlyMoon = value; }
    }

    /// <summary>
    /// Reference-only property, like the tab page above, with no event wiring.
    /// </summary>
    internal virtual GroupBox FrameMoon
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _FrameMoon; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _FrameMoon = value; }
    }

    internal virtual Label Label16
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _Label16; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _Label16 = value; }
    }

    /// <summary>
    /// Reference-only property; nothing here parses or validates the text it holds.
    /// </summary>
    internal virtual TextBox txtMonthlyMoonAge
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtMonthlyMoonAge; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _txtMonthlyMoonAge = value; }
    }

    internal virtual TextBox txtMonthlyMoonMsg
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtMonthlyMoonMsg; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _txtMonthlyMoonMsg = value; }
    }

    internal virtual TextBox txtMonthlyMoonPhase
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtMonthlyMoonPhase; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _txtMonthlyMoonPhase = value; }
    }

    internal virtual Label Label20
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _Label20; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _Label20 = value; }
    }

    internal virtual Label Label21
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _Label21; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _Label21 = value; }
    }

    internal virtual Label Label22
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _Label22; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _Label22 = value; }
    }

    /// <summary>
    /// txtLabel_30 down to txtLabel_14 share the same three handlers, so any per-box behaviour
    /// inside them has to come from the sender argument rather than from which handler runs.
    /// </summary>
    internal virtual TextBox txtLabel_30
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_30; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // Guard so the first assignment, when no box is stored yet, skips the unsubscribe
            // step.
            if (_txtLabel_30 != null)
            {
                // Enter is raised before GotFocus when a box receives focus, so on entry
                // txtLabel_0_Enter runs first and txtLabel_6_GotFocus second.
                _txtLabel_30.Enter -= txtLabel_0_Enter;
                _txtLabel_30.GotFocus -= txtLabel_6_GotFocus;
                // All three removals happen before the field changes; leaving any one out would
                // let the replaced box keep calling that handler.
                _txtLabel_30.LostFocus -= txtLabelMoon_LostFocus;
            }

            // Null is allowed and leaves the box unsubscribed from all three handlers.
            _txtLabel_30 = value;
            if (_txtLabel_30 != null)
            {
                // Adding all three again when the same box is reassigned keeps one subscription
                // per event, because each was removed just above.
                _txtLabel_30.Enter += txtLabel_0_Enter;
                _txtLabel_30.GotFocus += txtLabel_6_GotFocus;
                // LostFocus, not Leave, is the event used on exit, so txtLabelMoon_LostFocus runs
                // whenever the box loses focus.
                _txtLabel_30.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three-handler wiring as txtLabel_30; the handlers need no change when this box is
    /// replaced through the property.
    /// </summary>
    internal virtual TextBox txtLabel_29
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_29; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // Skips unsubscribing while no box is stored yet.
            if (_txtLabel_29 != null)
            {
                _txtLabel_29.Enter -= txtLabel_0_Enter;
                _txtLabel_29.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_29.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_29 = value;
            if (_txtLabel_29 != null)
            {
                _txtLabel_29.Enter += txtLabel_0_Enter;
                _txtLabel_29.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_29.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same wiring pattern; adding a fourth handler means adding it to both the removal and the
    /// attach blocks, or replacing the box would leave it behind.
    /// </summary>
    internal virtual TextBox txtLabel_28
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_28; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_28 != null)
            {
                _txtLabel_28.Enter -= txtLabel_0_Enter;
                _txtLabel_28.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_28.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_28 = value;
            if (_txtLabel_28 != null)
            {
                _txtLabel_28.Enter += txtLabel_0_Enter;
                _txtLabel_28.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_28.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three-handler wiring as the boxes above.
    /// </summary>
    internal virtual TextBox txtLabel_27
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_27; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_27 != null)
            {
                _txtLabel_27.Enter -= txtLabel_0_Enter;
                _txtLabel_27.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_27.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_27 = value;
            if (_txtLabel_27 != null)
            {
                _txtLabel_27.Enter += txtLabel_0_Enter;
                _txtLabel_27.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_27.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three-handler wiring; order of removal within the block does not matter, but all must
    /// precede the assignment.
    /// </summary>
    internal virtual TextBox txtLabel_26
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_26; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_26 != null)
            {
                _txtLabel_26.Enter -= txtLabel_0_Enter;
                _txtLabel_26.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_26.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_26 = value;
            if (_txtLabel_26 != null)
            {
                _txtLabel_26.Enter += txtLabel_0_Enter;
                _txtLabel_26.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_26.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three-handler wiring as the boxes above.
    /// </summary>
    internal virtual TextBox txtLabel_25
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_25; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_25 != null)
            {
                _txtLabel_25.Enter -= txtLabel_0_Enter;
                _txtLabel_25.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_25.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_25 = value;
            if (_txtLabel_25 != null)
            {
                _txtLabel_25.Enter += txtLabel_0_Enter;
                _txtLabel_25.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_25.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three-handler wiring as the boxes above.
    /// </summary>
    internal virtual TextBox txtLabel_24
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_24; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_24 != null)
            {
                _txtLabel_24.Enter -= txtLabel_0_Enter;
                _txtLabel_24.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_24.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_24 = value;
            if (_txtLabel_24 != null)
            {
                _txtLabel_24.Enter += txtLabel_0_Enter;
                _txtLabel_24.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_24.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three-handler wiring; a null value leaves this box detached from all three.
    /// </summary>
    internal virtual TextBox txtLabel_23
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_23; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_23 != null)
            {
                _txtLabel_23.Enter -= txtLabel_0_Enter;
                _txtLabel_23.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_23.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_23 = value;
            if (_txtLabel_23 != null)
            {
                _txtLabel_23.Enter += txtLabel_0_Enter;
                _txtLabel_23.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_23.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three-handler wiring as the boxes above.
    /// </summary>
    internal virtual TextBox txtLabel_22
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_22; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_22 != null)
            {
                _txtLabel_22.Enter -= txtLabel_0_Enter;
                _txtLabel_22.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_22.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_22 = value;
            if (_txtLabel_22 != null)
            {
                _txtLabel_22.Enter += txtLabel_0_Enter;
                _txtLabel_22.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_22.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three-handler wiring as the boxes above.
    /// </summary>
    internal virtual TextBox txtLabel_21
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_21; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_21 != null)
            {
                _txtLabel_21.Enter -= txtLabel_0_Enter;
                _txtLabel_21.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_21.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_21 = value;
            if (_txtLabel_21 != null)
            {
                _txtLabel_21.Enter += txtLabel_0_Enter;
                _txtLabel_21.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_21.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three-handler wiring as the boxes above.
    /// </summary>
    internal virtual TextBox txtLabel_20
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_20; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_20 != null)
            {
                _txtLabel_20.Enter -= txtLabel_0_Enter;
                _txtLabel_20.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_20.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_20 = value;
            if (_txtLabel_20 != null)
            {
                _txtLabel_20.Enter += txtLabel_0_Enter;
                _txtLabel_20.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_20.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three-handler wiring as the boxes above.
    /// </summary>
    internal virtual TextBox txtLabel_19
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_19; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_19 != null)
            {
                _txtLabel_19.Enter -= txtLabel_0_Enter;
                _txtLabel_19.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_19.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_19 = value;
            if (_txtLabel_19 != null)
            {
                _txtLabel_19.Enter += txtLabel_0_Enter;
                _txtLabel_19.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_19.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three-handler wiring as the boxes above.
    /// </summary>
    internal virtual TextBox txtLabel_18
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_18; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_18 != null)
            {
                _txtLabel_18.Enter -= txtLabel_0_Enter;
                _txtLabel_18.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_18.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_18 = value;
            if (_txtLabel_18 != null)
            {
                _txtLabel_18.Enter += txtLabel_0_Enter;
                _txtLabel_18.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_18.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three-handler wiring as the boxes above.
    /// </summary>
    internal virtual TextBox txtLabel_17
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_17; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_17 != null)
            {
                _txtLabel_17.Enter -= txtLabel_0_Enter;
                _txtLabel_17.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_17.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_17 = value;
            if (_txtLabel_17 != null)
            {
                _txtLabel_17.Enter += txtLabel_0_Enter;
                _txtLabel_17.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_17.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three-handler wiring as the boxes above.
    /// </summary>
    internal virtual TextBox txtLabel_16
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_16; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_16 != null)
            {
                _txtLabel_16.Enter -= txtLabel_0_Enter;
                _txtLabel_16.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_16.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_16 = value;
            if (_txtLabel_16 != null)
            {
                _txtLabel_16.Enter += txtLabel_0_Enter;
                _txtLabel_16.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_16.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three-handler wiring as the boxes above.
    /// </summary>
    internal virtual TextBox txtLabel_15
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_15; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_15 != null)
            {
                _txtLabel_15.Enter -= txtLabel_0_Enter;
                _txtLabel_15.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_15.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_15 = value;
            if (_txtLabel_15 != null)
            {
                _txtLabel_15.Enter += txtLabel_0_Enter;
                _txtLabel_15.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_15.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// txtLabel_14 is the lowest-numbered box here; like the rest it takes the three shared
    /// handlers, and as with every setter the old box is detached before the field is replaced.
    /// </summary>
    internal virtual TextBox txtLabel_14
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get { return _txtLabel_14; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_14 != null)
            {
                // Removing from the stored box first keeps a replaced txtLabel_14 from still
                // raising the shared handlers.
                _txtLabel_14.Enter -= txtLabel_0_Enter;
                _txtLabel_14.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_14.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_14 = value;
            if (_txtLabel_14 != null)
            {
                // Attached only after the field holds the new box, so the three handlers are bound
                // to the box this property now returns.
                _txtLabel_14.Enter += txtLabel_0_Enter;
                _txtLabel_14.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_14.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }
}
