/*
 * Exposes the form's controls through properties whose setters keep event subscriptions matched to
 * whichever control instance is currently stored. The twenty-two PictureBox properties, ImgPhase_1
 * to ImgPhase_22, share one Enter, one GotFocus and one LostFocus handler. Replacing a box
 * therefore moves those three subscriptions from the old instance to the new one. The two day-step
 * buttons move a single Click handler each in the same way, while txtMoonAge,
 * txtSunSetAstronomical, Label23 and Label26 simply store the value. Every accessor is marked
 * Synchronized, so on one form they all take the same instance lock and do not interleave.
 */
namespace AWBSolarSystem;

using System.Runtime.CompilerServices;
using System.Windows.Forms;

public partial class frmSolarSystemPlanets : System.Windows.Forms.Form
{
    /// <summary>
    /// Its setter detaches, stores, then attaches, the same steps the other ImgPhase setters use.
    /// After an assignment, this form's three handlers sit on the newly stored box and have been
    /// removed from the previous one.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_22
    {
        // On an instance member, Synchronized locks the form object itself, so this read waits
        // while any setter on the same form is midway through a swap.
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            // Returns the stored reference as is, which is null until something assigns a box or
            // after null has been assigned.
            return _ImgPhase_22;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // The first assignment finds the backing field empty, and applying -= to a member of a
            // null reference would throw NullReferenceException, so removal happens only when a
            // box is already stored.
            if (_ImgPhase_22 is not null)
            {
                // Unsubscribing the outgoing box keeps it from calling this form's handlers if it
                // is still shown, and drops the references those subscriptions hold to the form.
                _ImgPhase_22.Enter -= imgLabel_0_Enter;
                _ImgPhase_22.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_22.LostFocus -= imgLabel_LostFocus;
            }

            // The field must be overwritten only after the removals above, because they read it to
            // find the old box. With the steps reversed, the new box would lose handlers it never
            // had, and the old box would keep all three.
            _ImgPhase_22 = value;
            // Assigning null clears the field and skips this block, leaving the property empty and
            // the form's handlers attached to no box through it.
            if (_ImgPhase_22 is not null)
            {
                // Reassigning the box already stored is harmless. The block above removes the
                // three handlers and this block adds them back, so the box ends with one
                // subscription to each, not two.
                _ImgPhase_22.Enter += imgLabel_0_Enter;
                _ImgPhase_22.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_22.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Because the three handlers are shared by all the phase boxes, the sender argument is the
    /// only part of a call that tells this box apart from the rest.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_21
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_21;
        }

        // MethodImpl flags belong to this method body, so an override of this virtual property
        // would need its own Synchronized flag to take the same lock.
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_21 is not null)
            {
                _ImgPhase_21.Enter -= imgLabel_0_Enter;
                _ImgPhase_21.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_21.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_21 = value;
            if (_ImgPhase_21 is not null)
            {
                _ImgPhase_21.Enter += imgLabel_0_Enter;
                _ImgPhase_21.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_21.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// The removals name exactly the methods added below. A -= with a different method than the one
    /// subscribed removes nothing and raises no error, so a renamed handler would silently stay
    /// attached to replaced boxes.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_20
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_20;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_20 is not null)
            {
                _ImgPhase_20.Enter -= imgLabel_0_Enter;
                _ImgPhase_20.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_20.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_20 = value;
            if (_ImgPhase_20 is not null)
            {
                _ImgPhase_20.Enter += imgLabel_0_Enter;
                _ImgPhase_20.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_20.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Enter and GotFocus both fire as focus arrives at a control, and LostFocus fires as it
    /// leaves, so one focus round trip on this box reaches all three shared handlers.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_19
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_19;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_19 is not null)
            {
                _ImgPhase_19.Enter -= imgLabel_0_Enter;
                _ImgPhase_19.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_19.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_19 = value;
            if (_ImgPhase_19 is not null)
            {
                _ImgPhase_19.Enter += imgLabel_0_Enter;
                _ImgPhase_19.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_19.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Wiring is per property, not per box. If ImgPhase_18 and ImgPhase_17 both hold the same
    /// PictureBox, it gets two subscriptions to each handler, and every focus change on it runs
    /// each handler twice.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_18
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_18;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_18 is not null)
            {
                _ImgPhase_18.Enter -= imgLabel_0_Enter;
                _ImgPhase_18.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_18.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_18 = value;
            if (_ImgPhase_18 is not null)
            {
                _ImgPhase_18.Enter += imgLabel_0_Enter;
                _ImgPhase_18.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_18.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Continuing that case, setting ImgPhase_17 to null while ImgPhase_18 still holds the shared
    /// box removes one copy of each handler. The box keeps the other copy.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_17
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_17;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_17 is not null)
            {
                _ImgPhase_17.Enter -= imgLabel_0_Enter;
                _ImgPhase_17.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_17.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_17 = value;
            if (_ImgPhase_17 is not null)
            {
                _ImgPhase_17.Enter += imgLabel_0_Enter;
                _ImgPhase_17.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_17.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    internal virtual System.Windows.Forms.PictureBox ImgPhase_16
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_16;
        }

        // The lock is taken through Monitor, which is reentrant. Code already holding this form's
        // lock on the same thread, such as another Synchronized accessor, can call this setter
        // without deadlocking.
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_16 is not null)
            {
                _ImgPhase_16.Enter -= imgLabel_0_Enter;
                _ImgPhase_16.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_16.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_16 = value;
            if (_ImgPhase_16 is not null)
            {
                _ImgPhase_16.Enter += imgLabel_0_Enter;
                _ImgPhase_16.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_16.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// The setter only moves subscriptions. It neither disposes the outgoing box nor removes it
    /// from any Controls collection, so whoever replaces a box stays responsible for those.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_15
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_15;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_15 is not null)
            {
                _ImgPhase_15.Enter -= imgLabel_0_Enter;
                _ImgPhase_15.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_15.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_15 = value;
            if (_ImgPhase_15 is not null)
            {
                _ImgPhase_15.Enter += imgLabel_0_Enter;
                _ImgPhase_15.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_15.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// The getter creates nothing on demand, so callers reading this before the box is assigned
    /// receive null.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_14
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_14;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_14 is not null)
            {
                _ImgPhase_14.Enter -= imgLabel_0_Enter;
                _ImgPhase_14.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_14.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_14 = value;
            if (_ImgPhase_14 is not null)
            {
                _ImgPhase_14.Enter += imgLabel_0_Enter;
                _ImgPhase_14.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_14.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Swap trace: with box A stored, assigning box B removes A's Enter, GotFocus and LostFocus
    /// handlers, stores B, then adds all three to B. Focusing A afterwards reaches none of these
    /// three handlers.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_13
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_13;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_13 is not null)
            {
                _ImgPhase_13.Enter -= imgLabel_0_Enter;
                _ImgPhase_13.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_13.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_13 = value;
            if (_ImgPhase_13 is not null)
            {
                _ImgPhase_13.Enter += imgLabel_0_Enter;
                _ImgPhase_13.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_13.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Other code in the assembly can reach this internal property. Assigning through it gets the
    /// handler moves, while writing the backing field directly skips both the removal and the
    /// attachment.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_12
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_12;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_12 is not null)
            {
                _ImgPhase_12.Enter -= imgLabel_0_Enter;
                _ImgPhase_12.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_12.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_12 = value;
            if (_ImgPhase_12 is not null)
            {
                _ImgPhase_12.Enter += imgLabel_0_Enter;
                _ImgPhase_12.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_12.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// All Synchronized accessors here share the form as their lock, so a set of ImgPhase_11 also
    /// blocks a concurrent read of txtMoonAge or any other property on the same form.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_11
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_11;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_11 is not null)
            {
                _ImgPhase_11.Enter -= imgLabel_0_Enter;
                _ImgPhase_11.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_11.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_11 = value;
            if (_ImgPhase_11 is not null)
            {
                _ImgPhase_11.Enter += imgLabel_0_Enter;
                _ImgPhase_11.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_11.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// The three removals, and likewise the three additions, are independent of each other, so
    /// their order within a block does not matter. Only the remove-before-store and
    /// store-before-add order does.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_10
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_10;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_10 is not null)
            {
                _ImgPhase_10.Enter -= imgLabel_0_Enter;
                _ImgPhase_10.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_10.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_10 = value;
            if (_ImgPhase_10 is not null)
            {
                _ImgPhase_10.Enter += imgLabel_0_Enter;
                _ImgPhase_10.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_10.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Same three shared handlers as the higher-numbered boxes. Nothing in the setter depends on
    /// the number in the property's name.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_9
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_9;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_9 is not null)
            {
                _ImgPhase_9.Enter -= imgLabel_0_Enter;
                _ImgPhase_9.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_9.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_9 = value;
            if (_ImgPhase_9 is not null)
            {
                _ImgPhase_9.Enter += imgLabel_0_Enter;
                _ImgPhase_9.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_9.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    internal virtual System.Windows.Forms.PictureBox ImgPhase_8
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_8;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_8 is not null)
            {
                _ImgPhase_8.Enter -= imgLabel_0_Enter;
                _ImgPhase_8.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_8.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_8 = value;
            if (_ImgPhase_8 is not null)
            {
                _ImgPhase_8.Enter += imgLabel_0_Enter;
                _ImgPhase_8.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_8.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    internal virtual System.Windows.Forms.PictureBox ImgPhase_7
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_7;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_7 is not null)
            {
                _ImgPhase_7.Enter -= imgLabel_0_Enter;
                _ImgPhase_7.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_7.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_7 = value;
            if (_ImgPhase_7 is not null)
            {
                _ImgPhase_7.Enter += imgLabel_0_Enter;
                _ImgPhase_7.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_7.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// imgLabel_6_GotFocus is attached here and to every other ImgPhase box alike. The number in
    /// the handler's name does not limit which box raises it.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_6
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_6;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_6 is not null)
            {
                _ImgPhase_6.Enter -= imgLabel_0_Enter;
                _ImgPhase_6.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_6.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_6 = value;
            if (_ImgPhase_6 is not null)
            {
                _ImgPhase_6.Enter += imgLabel_0_Enter;
                _ImgPhase_6.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_6.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    internal virtual System.Windows.Forms.PictureBox ImgPhase_5
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_5;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_5 is not null)
            {
                _ImgPhase_5.Enter -= imgLabel_0_Enter;
                _ImgPhase_5.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_5.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_5 = value;
            if (_ImgPhase_5 is not null)
            {
                _ImgPhase_5.Enter += imgLabel_0_Enter;
                _ImgPhase_5.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_5.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    internal virtual System.Windows.Forms.PictureBox ImgPhase_4
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_4;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_4 is not null)
            {
                _ImgPhase_4.Enter -= imgLabel_0_Enter;
                _ImgPhase_4.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_4.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_4 = value;
            if (_ImgPhase_4 is not null)
            {
                _ImgPhase_4.Enter += imgLabel_0_Enter;
                _ImgPhase_4.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_4.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    internal virtual System.Windows.Forms.PictureBox ImgPhase_3
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_3;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_3 is not null)
            {
                _ImgPhase_3.Enter -= imgLabel_0_Enter;
                _ImgPhase_3.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_3.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_3 = value;
            if (_ImgPhase_3 is not null)
            {
                _ImgPhase_3.Enter += imgLabel_0_Enter;
                _ImgPhase_3.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_3.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    internal virtual System.Windows.Forms.PictureBox ImgPhase_2
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_2;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_2 is not null)
            {
                _ImgPhase_2.Enter -= imgLabel_0_Enter;
                _ImgPhase_2.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_2.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_2 = value;
            if (_ImgPhase_2 is not null)
            {
                _ImgPhase_2.Enter += imgLabel_0_Enter;
                _ImgPhase_2.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_2.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Lowest-numbered phase box, wired with the same Enter, GotFocus and LostFocus handlers as
    /// ImgPhase_2 through ImgPhase_22.
    /// </summary>
    internal virtual System.Windows.Forms.PictureBox ImgPhase_1
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _ImgPhase_1;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_ImgPhase_1 is not null)
            {
                _ImgPhase_1.Enter -= imgLabel_0_Enter;
                _ImgPhase_1.GotFocus -= imgLabel_6_GotFocus;
                _ImgPhase_1.LostFocus -= imgLabel_LostFocus;
            }

            _ImgPhase_1 = value;
            if (_ImgPhase_1 is not null)
            {
                _ImgPhase_1.Enter += imgLabel_0_Enter;
                _ImgPhase_1.GotFocus += imgLabel_6_GotFocus;
                _ImgPhase_1.LostFocus += imgLabel_LostFocus;
            }
        }
    }

    /// <summary>
    /// Plain store with no events attached, so replacing the TextBox needs no cleanup here. The
    /// accessors still take the form lock like the others.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtMoonAge
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _txtMoonAge;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // Null is accepted and stored as is. Reads then return null until a new TextBox is
            // assigned.
            _txtMoonAge = value;
        }
    }

    /// <summary>
    /// No handlers are moved on assignment, so Label26 can be replaced without touching any
    /// subscription.
    /// </summary>
    internal virtual System.Windows.Forms.Label Label26
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _Label26;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            _Label26 = value;
        }
    }

    /// <summary>
    /// Carries a single Click subscription, moved from the old button to the new one with the same
    /// null-guarded remove, store, add steps as the phase boxes.
    /// </summary>
    internal virtual System.Windows.Forms.Button btnDayMinusOne
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _btnDayMinusOne;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_btnDayMinusOne is not null)
            {
                // Removing Click before the swap stops a replaced button from stepping the form if
                // it is still clicked.
                _btnDayMinusOne.Click -= btnDayMinusOne_Click;
            }

            // Stored between removal and addition for the same reason as the phase boxes: the
            // removal must see the old button and the addition the new one.
            _btnDayMinusOne = value;
            if (_btnDayMinusOne is not null)
            {
                _btnDayMinusOne.Click += btnDayMinusOne_Click;
            }
        }
    }

    /// <summary>
    /// Mirror of btnDayMinusOne with its own Click handler. Assigning one button to both properties
    /// would attach both handlers to it, so one click would run each.
    /// </summary>
    internal virtual System.Windows.Forms.Button btnDayPlusOne
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _btnDayPlusOne;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            if (_btnDayPlusOne is not null)
            {
                _btnDayPlusOne.Click -= btnDayPlusOne_Click;
            }

            // Assigning null here leaves no button wired to btnDayPlusOne_Click through this
            // property.
            _btnDayPlusOne = value;
            if (_btnDayPlusOne is not null)
            {
                _btnDayPlusOne.Click += btnDayPlusOne_Click;
            }
        }
    }

    /// <summary>
    /// Plain label store with no event wiring. The lock only serializes access to the reference.
    /// </summary>
    internal virtual System.Windows.Forms.Label Label23
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _Label23;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            _Label23 = value;
        }
    }

    /// <summary>
    /// Plain store like txtMoonAge. Nothing in the accessors reacts to the TextBox being replaced
    /// or set to null.
    /// </summary>
    internal virtual System.Windows.Forms.TextBox txtSunSetAstronomical
    {
        [MethodImpl(MethodImplOptions.Synchronized)]
        get
        {
            return _txtSunSetAstronomical;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // No validation is applied, so whatever reference is assigned, null included, is what
            // later reads return.
            _txtSunSetAstronomical = value;
        }
    }
}
