/*
 * Wraps the form's text boxes and phase picture boxes in properties whose setters move event
 * subscriptions from the control being replaced to the new one. Fourteen text boxes, txtLabel_0
 * through txtLabel_13, share the handlers txtLabel_0_Enter, txtLabel_6_GotFocus and
 * txtLabelMoon_LostFocus, and only txtLabel_0 also reports TextChanged. Nine picture boxes,
 * ImgPhase_0 and ImgPhase_23 through ImgPhase_30, share imgLabel_0_Enter, imgLabel_6_GotFocus and
 * imgLabel_LostFocus, and only ImgPhase_0 also reports Click. Every accessor is marked
 * Synchronized, so each call holds the lock on the form instance and these properties serialize
 * against one another. Writing a backing field directly skips the wiring done here.
 */
namespace AWBSolarSystem;

public partial class frmSolarSystemPlanets : System.Windows.Forms.Form
{
    /// <summary>
    /// Subscribes to Enter, GotFocus and LostFocus only; unlike txtLabel_0 it raises no TextChanged
    /// into the form, so edits to this box reach no handler attached here.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtLabel_13
    {
        // Synchronized on an instance member locks the form object itself, so this getter waits
        // while any property in this class is being set on another thread.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _txtLabel_13;

        // Runs unsubscribe, store, subscribe in that order under one lock, so a getter on another
        // thread never reads the field between the removal of the old handlers and the attachment
        // of the new ones.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            // This check covers the first assignment, when the backing field still holds its
            // default null, and any earlier assignment of null; without it the -= lines would
            // throw NullReferenceException.
            if (_txtLabel_13 is not null)
            {
                // Removal matches by delegate equality, so this method group finds the delegate
                // added at assignment even though a new delegate instance is created here.
                _txtLabel_13.Enter -= txtLabel_0_Enter;
                _txtLabel_13.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_13.LostFocus -= txtLabelMoon_LostFocus;
            }

            // Old handlers are removed before this overwrite because afterwards the old reference
            // is gone; if that step were skipped, a replaced text box would keep calling the
            // form's handlers and stay reachable through them.
            _txtLabel_13 = value;
            // Assigning null ends with the field cleared and nothing subscribed. Assigning the
            // same box twice, say A then A, first removes A's three handlers and then re-adds
            // them, leaving exactly one subscription per event rather than two.
            if (_txtLabel_13 is not null)
            {
                _txtLabel_13.Enter += txtLabel_0_Enter;
                _txtLabel_13.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_13.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three shared handlers as txtLabel_13; the sender argument is what lets a shared handler
    /// tell this box apart from the others.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtLabel_12
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _txtLabel_12;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            // Skipped on the first assignment, when the field is still null, so the first store
            // only subscribes.
            if (_txtLabel_12 is not null)
            {
                _txtLabel_12.Enter -= txtLabel_0_Enter;
                _txtLabel_12.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_12.LostFocus -= txtLabelMoon_LostFocus;
            }

            // Replacing box A with box B here leaves A with no handlers from this setter and B
            // with one each of Enter, GotFocus and LostFocus.
            _txtLabel_12 = value;
            if (_txtLabel_12 is not null)
            {
                _txtLabel_12.Enter += txtLabel_0_Enter;
                _txtLabel_12.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_12.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Identical wiring to txtLabel_12; any new focus event added to one text box has to be added
    /// to every one of the fourteen setters to keep them consistent.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtLabel_11
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _txtLabel_11;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            // Detaching happens even if the old and new values are the same box, which is what
            // prevents a duplicate subscription on reassignment.
            if (_txtLabel_11 is not null)
            {
                _txtLabel_11.Enter -= txtLabel_0_Enter;
                _txtLabel_11.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_11.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_11 = value;
            if (_txtLabel_11 is not null)
            {
                _txtLabel_11.Enter += txtLabel_0_Enter;
                _txtLabel_11.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_11.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same Enter, GotFocus and LostFocus handlers as the other text boxes, under the same instance
    /// lock.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtLabel_10
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _txtLabel_10;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_10 is not null)
            {
                _txtLabel_10.Enter -= txtLabel_0_Enter;
                _txtLabel_10.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_10.LostFocus -= txtLabelMoon_LostFocus;
            }

            // Stored only after the old box is detached, so the field never points at a box that
            // still holds the previous subscriptions twice.
            _txtLabel_10 = value;
            if (_txtLabel_10 is not null)
            {
                _txtLabel_10.Enter += txtLabel_0_Enter;
                _txtLabel_10.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_10.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three shared focus handlers; assigning null detaches them and leaves the property
    /// returning null.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtLabel_9
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _txtLabel_9;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_9 is not null)
            {
                _txtLabel_9.Enter -= txtLabel_0_Enter;
                _txtLabel_9.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_9.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_9 = value;
            if (_txtLabel_9 is not null)
            {
                _txtLabel_9.Enter += txtLabel_0_Enter;
                _txtLabel_9.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_9.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same wiring as the neighbouring text boxes, with no TextChanged subscription.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtLabel_8
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _txtLabel_8;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_8 is not null)
            {
                _txtLabel_8.Enter -= txtLabel_0_Enter;
                _txtLabel_8.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_8.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_8 = value;
            if (_txtLabel_8 is not null)
            {
                _txtLabel_8.Enter += txtLabel_0_Enter;
                _txtLabel_8.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_8.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three shared focus handlers; a getter call blocks while this or any other setter in the
    /// class holds the form's lock.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtLabel_7
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _txtLabel_7;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_7 is not null)
            {
                _txtLabel_7.Enter -= txtLabel_0_Enter;
                _txtLabel_7.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_7.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_7 = value;
            if (_txtLabel_7 is not null)
            {
                _txtLabel_7.Enter += txtLabel_0_Enter;
                _txtLabel_7.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_7.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// txtLabel_6 gets no extra subscription even though txtLabel_6_GotFocus carries its name; it
    /// is wired like txtLabel_1 through txtLabel_13.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtLabel_6
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _txtLabel_6;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_6 is not null)
            {
                _txtLabel_6.Enter -= txtLabel_0_Enter;
                _txtLabel_6.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_6.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_6 = value;
            if (_txtLabel_6 is not null)
            {
                _txtLabel_6.Enter += txtLabel_0_Enter;
                _txtLabel_6.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_6.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same wiring as the other text boxes; both Enter and GotFocus are hooked, so one focus change
    /// into this box can reach two shared handlers.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtLabel_5
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _txtLabel_5;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_5 is not null)
            {
                _txtLabel_5.Enter -= txtLabel_0_Enter;
                _txtLabel_5.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_5.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_5 = value;
            if (_txtLabel_5 is not null)
            {
                _txtLabel_5.Enter += txtLabel_0_Enter;
                _txtLabel_5.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_5.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three shared focus handlers, detached from the old box before the new one is stored.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtLabel_4
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _txtLabel_4;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_4 is not null)
            {
                _txtLabel_4.Enter -= txtLabel_0_Enter;
                _txtLabel_4.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_4.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_4 = value;
            if (_txtLabel_4 is not null)
            {
                _txtLabel_4.Enter += txtLabel_0_Enter;
                _txtLabel_4.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_4.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same wiring as the other text boxes, with the same null handling on both sides of the
    /// assignment.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtLabel_3
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _txtLabel_3;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_3 is not null)
            {
                _txtLabel_3.Enter -= txtLabel_0_Enter;
                _txtLabel_3.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_3.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_3 = value;
            if (_txtLabel_3 is not null)
            {
                _txtLabel_3.Enter += txtLabel_0_Enter;
                _txtLabel_3.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_3.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three shared focus handlers; reassigning the same box leaves one subscription per
    /// event.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtLabel_2
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _txtLabel_2;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_2 is not null)
            {
                _txtLabel_2.Enter -= txtLabel_0_Enter;
                _txtLabel_2.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_2.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_2 = value;
            if (_txtLabel_2 is not null)
            {
                _txtLabel_2.Enter += txtLabel_0_Enter;
                _txtLabel_2.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_2.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// Last of the plain text boxes with the three shared focus handlers and no TextChanged.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtLabel_1
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _txtLabel_1;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_1 is not null)
            {
                _txtLabel_1.Enter -= txtLabel_0_Enter;
                _txtLabel_1.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_1.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_1 = value;
            if (_txtLabel_1 is not null)
            {
                _txtLabel_1.Enter += txtLabel_0_Enter;
                _txtLabel_1.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_1.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// The only text box wired to TextChanged, so changes to txtLabel_0's Text, whether typed or
    /// set in code, reach txtLabel_0_TextChanged while changes to the other thirteen boxes do not.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtLabel_0
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _txtLabel_0;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_txtLabel_0 is not null)
            {
                // TextChanged is detached together with the focus events, so a replaced box also
                // stops reporting its text edits to the form.
                _txtLabel_0.TextChanged -= txtLabel_0_TextChanged;
                _txtLabel_0.Enter -= txtLabel_0_Enter;
                _txtLabel_0.GotFocus -= txtLabel_6_GotFocus;
                _txtLabel_0.LostFocus -= txtLabelMoon_LostFocus;
            }

            _txtLabel_0 = value;
            if (_txtLabel_0 is not null)
            {
                // Subscribed only when the box is stored, so text set on the box before this
                // assignment raises nothing in the form.
                _txtLabel_0.TextChanged += txtLabel_0_TextChanged;
                _txtLabel_0.Enter += txtLabel_0_Enter;
                _txtLabel_0.GotFocus += txtLabel_6_GotFocus;
                _txtLabel_0.LostFocus += txtLabelMoon_LostFocus;
            }
        }
    }

    /// <summary>
    /// First of nine phase picture boxes; besides the three shared focus handlers it is the only
    /// one wired to Click.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_0
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _ImgPhase_0;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_0 is not null)
            {
                // Picture boxes use the imgLabel handlers rather than the text boxes' txtLabel
                // handlers, so focus events from the two kinds of control reach separate methods.
                _ImgPhase_0.Enter -= imgLabel_0_Enter;
                _ImgPhase_0.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_0.LostFocus -= imgLabel_LostFocus;
                // Click is removed together with the focus handlers so that a replaced picture box
                // stops calling ImgPhase_0_Click.
                _ImgPhase_0.Click -= ImgPhase_0_Click;
            }

            _ImgPhase_0 = value;
            if (_ImgPhase_0 is not null)
            {
                _ImgPhase_0.Enter += imgLabel_0_Enter;
                _ImgPhase_0.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_0.LostFocus += imgLabel_LostFocus;
                // Added last, but the order of these += lines does not matter since each event
                // keeps its own invocation list.
                _ImgPhase_0.Click += ImgPhase_0_Click;
            }
        }
    }

    /// <summary>
    /// ImgPhase_30 and the other picture boxes down to ImgPhase_23 carry only the three shared
    /// focus handlers; a click on them reaches no handler attached here.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_30
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _ImgPhase_30;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            // Null check covers the first assignment; without it the -= lines would throw on the
            // default null field.
            if (_ImgPhase_30 is not null)
            {
                _ImgPhase_30.Enter -= imgLabel_0_Enter;
                _ImgPhase_30.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_30.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_30 = value;
            if (_ImgPhase_30 is not null)
            {
                _ImgPhase_30.Enter += imgLabel_0_Enter;
                _ImgPhase_30.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_30.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same focus wiring as ImgPhase_30, with no Click subscription.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_29
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _ImgPhase_29;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_29 is not null)
            {
                _ImgPhase_29.Enter -= imgLabel_0_Enter;
                _ImgPhase_29.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_29.LostFocus -= imgLabel_LostFocus;
            }

            // Stored after the old box is detached; storing null leaves the getter returning null
            // and no handlers attached.
            _ImgPhase_29 = value;
            if (_ImgPhase_29 is not null)
            {
                _ImgPhase_29.Enter += imgLabel_0_Enter;
                _ImgPhase_29.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_29.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three shared picture-box focus handlers under the form's instance lock.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_28
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _ImgPhase_28;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_28 is not null)
            {
                _ImgPhase_28.Enter -= imgLabel_0_Enter;
                _ImgPhase_28.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_28.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_28 = value;
            if (_ImgPhase_28 is not null)
            {
                _ImgPhase_28.Enter += imgLabel_0_Enter;
                _ImgPhase_28.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_28.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same wiring as ImgPhase_28; reassigning the same picture box leaves one subscription per
    /// event.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_27
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _ImgPhase_27;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_27 is not null)
            {
                _ImgPhase_27.Enter -= imgLabel_0_Enter;
                _ImgPhase_27.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_27.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_27 = value;
            if (_ImgPhase_27 is not null)
            {
                _ImgPhase_27.Enter += imgLabel_0_Enter;
                _ImgPhase_27.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_27.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three shared focus handlers; the sender argument distinguishes this box in a shared
    /// handler.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_26
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _ImgPhase_26;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_26 is not null)
            {
                _ImgPhase_26.Enter -= imgLabel_0_Enter;
                _ImgPhase_26.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_26.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_26 = value;
            if (_ImgPhase_26 is not null)
            {
                _ImgPhase_26.Enter += imgLabel_0_Enter;
                _ImgPhase_26.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_26.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same wiring as the other phase picture boxes without Click.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_25
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _ImgPhase_25;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_25 is not null)
            {
                _ImgPhase_25.Enter -= imgLabel_0_Enter;
                _ImgPhase_25.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_25.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_25 = value;
            if (_ImgPhase_25 is not null)
            {
                _ImgPhase_25.Enter += imgLabel_0_Enter;
                _ImgPhase_25.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_25.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three shared focus handlers, removed from the old box before the new one is stored.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_24
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _ImgPhase_24;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_24 is not null)
            {
                _ImgPhase_24.Enter -= imgLabel_0_Enter;
                _ImgPhase_24.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_24.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_24 = value;
            if (_ImgPhase_24 is not null)
            {
                _ImgPhase_24.Enter += imgLabel_0_Enter;
                _ImgPhase_24.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_24.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Last of the nine phase picture boxes, wired like ImgPhase_24 through ImgPhase_30 with only
    /// the shared focus handlers.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_23
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        get => _ImgPhase_23;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_23 is not null)
            {
                _ImgPhase_23.Enter -= imgLabel_0_Enter;
                _ImgPhase_23.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_23.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_23 = value;
            if (_ImgPhase_23 is not null)
            {
                _ImgPhase_23.Enter += imgLabel_0_Enter;
                _ImgPhase_23.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_23.LostFocus += imgLabel_LostFocus;
            }
        }
    }
}
