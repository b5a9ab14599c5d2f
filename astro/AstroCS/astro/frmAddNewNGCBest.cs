/*
 * Edits one NGC or IC favourite record in a modal dialog whose public m-fields carry the values
 * both in and out. Load fills the type list from the deep-sky object types and, in EDIT mode,
 * copies the fields into the controls. OK runs isRecordValid, which calls XMLHelper's checks in
 * order, then parses the trimmed texts back into the same fields and sets mOK. Cancel, Escape or
 * closing the window leave mOK false.
 */
using System;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using AWBDALLib;
using EvroRio;

namespace astro
{
    /// <summary>
    /// The add / edit dialog of one NGC best (favourite) record, opened by frmNGCBestMaintain. The
    /// caller sets mInvocationMode ("ADD" or "EDIT") and, for EDIT, the record's values; OK checks
    /// the values with XMLHelper's rules (each shows its own message) and hands them back in the
    /// same fields with mOK set. The caller writes them.
    /// </summary>
    public class frmAddNewNGCBest : Form
    {
        /// <summary>
        /// Only "EDIT" selects edit mode; any other value behaves as ADD, both in Load and in the
        /// duplicate check of isRecordValid.
        /// </summary>
        public string mInvocationMode = "ADD";
        /// <summary>
        /// False from Load onwards; true only after OK has passed every check and written every
        /// field, so the caller reads it once the dialog has closed.
        /// </summary>
        public bool mOK;
        /// <summary>"N" (NGC) or "I" (IC).</summary>
        public string mngcoric = "N";
        public int mNbr;
        public string mconstCode = "";
        public string mName = "";
        public string mtype = "";
        public int mraHrs;
        public int mraMins;
        /// <summary>
        /// Seconds may have a fraction; they are written and parsed with the invariant culture, so
        /// "." is the decimal separator.
        /// </summary>
        public double mraSecs;
        /// <summary>"+" or "-"; the degrees are kept unsigned.</summary>
        public string mdecSign = "+";
        public int mdecDegs;
        public int mdecMins;
        public double mdecSecs;
        public string msize = "";
        public string mmagnitude = "";
        public string mCaldwellNbr = "";
        public string mMessierNbr = "";
        public string mNotes = "";

        /// <summary>
        /// xmlhlp supplies every field check; dal is used only to load the deep-sky object types
        /// for the type list.
        /// </summary>
        private readonly XMLHelper xmlhlp = new XMLHelper();
        private readonly DataAccessLayer dal = new DataAccessLayer();

        internal RadioButton rbNGC;
        internal RadioButton rbIC;
        internal TextBox txtNbr;
        internal TextBox txtName;
        internal TextBox txtConstCode;
        internal ComboBox cboType;
        internal TextBox txtRAHrs;
        internal TextBox txtRAMins;
        internal TextBox txtRASecs;
        internal ComboBox cboDecSign;
        internal TextBox txtDecDegs;
        internal TextBox txtDecMins;
        internal TextBox txtDecSecs;
        internal TextBox txtMag;
        internal TextBox txtSize;
        internal TextBox txtCaldwellNbr;
        internal TextBox txtMessierNbr;
        internal TextBox txtNotes;
        internal Button btnOK;
        internal Button btnCancel;

        public frmAddNewNGCBest()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The two radio buttons share their own panel, so they toggle only each other.
        /// AcceptButton sends Enter to OK, and CancelButton sends Escape to Cancel.
        /// </summary>
        private void InitializeComponent()
        {
            rbNGC = new RadioButton { Text = "NGC", Location = new Point(0, 2), Size = new Size(55, 20), Checked = true };
            rbIC = new RadioButton { Text = "IC", Location = new Point(58, 2), Size = new Size(45, 20) };
            txtNbr = new TextBox { Location = new Point(215, 8), Size = new Size(70, 20), MaxLength = 5 };
            txtName = new TextBox { Location = new Point(110, 36), Size = new Size(300, 20), MaxLength = 60 };
            txtConstCode = new TextBox { Location = new Point(110, 62), Size = new Size(50, 20), MaxLength = 3, CharacterCasing = CharacterCasing.Upper };
            cboType = new ComboBox { Location = new Point(285, 62), Size = new Size(80, 21), DropDownStyle = ComboBoxStyle.DropDown };
            txtRAHrs = new TextBox { Location = new Point(110, 90), Size = new Size(40, 20), MaxLength = 2 };
            txtRAMins = new TextBox { Location = new Point(155, 90), Size = new Size(40, 20), MaxLength = 2 };
            txtRASecs = new TextBox { Location = new Point(200, 90), Size = new Size(50, 20), MaxLength = 4 };
            cboDecSign = new ComboBox { Location = new Point(110, 116), Size = new Size(40, 21), DropDownStyle = ComboBoxStyle.DropDownList };
            cboDecSign.Items.AddRange(new object[] { "+", "-" });
            txtDecDegs = new TextBox { Location = new Point(155, 116), Size = new Size(40, 20), MaxLength = 2 };
            txtDecMins = new TextBox { Location = new Point(200, 116), Size = new Size(40, 20), MaxLength = 2 };
            txtDecSecs = new TextBox { Location = new Point(245, 116), Size = new Size(50, 20), MaxLength = 4 };
            txtMag = new TextBox { Location = new Point(110, 144), Size = new Size(50, 20), MaxLength = 5 };
            txtSize = new TextBox { Location = new Point(285, 144), Size = new Size(80, 20), MaxLength = 15 };
            txtCaldwellNbr = new TextBox { Location = new Point(110, 170), Size = new Size(50, 20), MaxLength = 3 };
            txtMessierNbr = new TextBox { Location = new Point(285, 170), Size = new Size(50, 20), MaxLength = 3 };
            txtNotes = new TextBox { Location = new Point(110, 196), Size = new Size(300, 60), Multiline = true, ScrollBars = ScrollBars.Vertical };
            btnOK = new Button { Text = "&OK", Location = new Point(254, 266), Size = new Size(75, 26) };
            btnCancel = new Button { Text = "&Cancel", Location = new Point(335, 266), Size = new Size(75, 26), DialogResult = DialogResult.Cancel };
            btnOK.Click += btnOK_Click;
            btnCancel.Click += btnCancel_Click;
            var catalogue = new Panel { Location = new Point(110, 6), Size = new Size(103, 24) };
            catalogue.Controls.AddRange(new Control[] { rbNGC, rbIC });

            Controls.AddRange(new Control[] {
                Caption("Catalogue / Nbr", 10, 12), catalogue, txtNbr,
                Caption("Name", 10, 39), txtName,
                Caption("Constellation", 10, 65), txtConstCode, Caption("Type", 200, 65), cboType,
                Caption("RA h m s", 10, 93), txtRAHrs, txtRAMins, txtRASecs,
                Caption("Dec ± d m s", 10, 119), cboDecSign, txtDecDegs, txtDecMins, txtDecSecs,
                Caption("Magnitude", 10, 147), txtMag, Caption("Size (')", 200, 147), txtSize,
                Caption("Caldwell Nbr", 10, 173), txtCaldwellNbr, Caption("Messier Nbr", 200, 173), txtMessierNbr,
                Caption("Notes", 10, 199), txtNotes, btnOK, btnCancel });
            AcceptButton = btnOK;
            CancelButton = btnCancel;
            ClientSize = new Size(422, 302);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "frmAddNewNGCBest";
            Text = "NGC Best Record";
            Load += frmAddNewNGCBest_Load;
        }

        private static Label Caption(string pText, int pX, int pY)
        {
            return new Label { Text = pText, Location = new Point(pX, pY), AutoSize = true };
        }

        private void frmAddNewNGCBest_Load(object sender, EventArgs e)
        {
            try
            {
                // Reset here so that a dialog closed by any path other than a successful OK
                // reports false.
                mOK = false;
                // The type list offers the codes the type check accepts.
                dal.getAllDeepSkyObjectTypes();
                // The types table is read from index 1 through deepSkyObjectTypeNbr inclusive.
                for (int i = 1; i <= ChartObjectsDataSets.deepSkyObjectTypeNbr; i++)
                {
                    if (validateCodes.validateDSOType(ChartObjectsDataSets.deepSkyObjectTypes[i].code, validateCodes.DSOtype.observationList))
                        cboType.Items.Add(ChartObjectsDataSets.deepSkyObjectTypes[i].code);
                }

                if (mInvocationMode == "EDIT")
                {
                    Text = "Edit NGC Best Record";
                    // Only "I" checks IC; any other catalogue value is shown as NGC, and rbNGC is
                    // set explicitly to match.
                    rbIC.Checked = mngcoric == "I";
                    rbNGC.Checked = !rbIC.Checked;
                    txtNbr.Text = mNbr.ToString(CultureInfo.InvariantCulture);
                    txtName.Text = mName;
                    txtConstCode.Text = mconstCode;
                    // cboType is an editable drop-down, so a stored code missing from the list
                    // still shows as typed text.
                    cboType.Text = mtype;
                    txtRAHrs.Text = mraHrs.ToString(CultureInfo.InvariantCulture);
                    txtRAMins.Text = mraMins.ToString(CultureInfo.InvariantCulture);
                    // Written with the invariant culture to match the invariant parse in OK, so
                    // 12.5 round-trips as "12.5".
                    txtRASecs.Text = mraSecs.ToString(CultureInfo.InvariantCulture);
                    // Anything other than "-" shows as "+", so the drop-down list always has a
                    // selection.
                    cboDecSign.SelectedItem = mdecSign == "-" ? "-" : "+";
                    txtDecDegs.Text = mdecDegs.ToString(CultureInfo.InvariantCulture);
                    txtDecMins.Text = mdecMins.ToString(CultureInfo.InvariantCulture);
                    txtDecSecs.Text = mdecSecs.ToString(CultureInfo.InvariantCulture);
                    txtMag.Text = mmagnitude;
                    txtSize.Text = msize;
                    txtCaldwellNbr.Text = mCaldwellNbr;
                    txtMessierNbr.Text = mMessierNbr;
                    txtNotes.Text = mNotes;
                }
                else
                {
                    Text = "Add NGC Best Record";
                    // Without a selection the sign list's Text would be empty, and OK would store
                    // an empty sign.
                    cboDecSign.SelectedItem = "+";
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Checks stop at the first failing one, so one message is shown at a time. An edit that
        /// keeps its catalogue and number is not checked against the list it is already in.
        /// </summary>
        private bool isRecordValid(string pngcoric)
        {
            // Example: editing N 224 and keeping N and 224 skips the duplicate check; changing it
            // to I 224 or N 225 runs the check. mngcoric and mNbr still hold the values being
            // edited, because OK assigns them only after this returns true.
            bool sameObject = mInvocationMode == "EDIT" && pngcoric == mngcoric && txtNbr.Text.Trim() == mNbr.ToString(CultureInfo.InvariantCulture);
            return xmlhlp.isNGCorICGood(pngcoric) &&
                xmlhlp.isNGCNbrGood(txtNbr.Text.Trim()) &&
                (sameObject || xmlhlp.checkNGCObjectNotPreset(pngcoric, txtNbr.Text.Trim())) &&
                xmlhlp.isNGCNameGood(txtName.Text.Trim()) &&
                xmlhlp.isConstCodeGood(txtConstCode.Text.Trim()) &&
                xmlhlp.isDSOTypeGood(cboType.Text.Trim()) &&
                xmlhlp.isRAGood(txtRAHrs.Text.Trim(), txtRAMins.Text.Trim(), txtRASecs.Text.Trim()) &&
                xmlhlp.isDecGood(txtDecDegs.Text.Trim(), txtDecMins.Text.Trim(), txtDecSecs.Text.Trim()) &&
                xmlhlp.isMagGood(txtMag.Text.Trim()) &&
                xmlhlp.isSizeGood(txtSize.Text.Trim()) &&
                xmlhlp.isMsrNbrGood(txtMessierNbr.Text.Trim()) &&
                xmlhlp.IsCaldwellNbrGood(txtCaldwellNbr.Text.Trim());
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            try
            {
                string ngcoric = rbIC.Checked ? "I" : "N";
                if (!isRecordValid(ngcoric))
                    return;

                // The Convert calls below run only after the checks pass; a text that they accept
                // but Convert cannot read throws into the catch, leaving mOK false.
                mngcoric = ngcoric;
                mNbr = Convert.ToInt32(txtNbr.Text.Trim(), CultureInfo.InvariantCulture);
                mName = txtName.Text.Trim();
                // Type and constellation codes are stored upper-cased whatever was typed, even
                // though the type box does not force upper case.
                mconstCode = txtConstCode.Text.Trim().ToUpper(CultureInfo.InvariantCulture);
                mtype = cboType.Text.Trim().ToUpper(CultureInfo.InvariantCulture);
                mraHrs = Convert.ToInt32(txtRAHrs.Text.Trim(), CultureInfo.InvariantCulture);
                mraMins = Convert.ToInt32(txtRAMins.Text.Trim(), CultureInfo.InvariantCulture);
                mraSecs = Convert.ToDouble(txtRASecs.Text.Trim(), CultureInfo.InvariantCulture);
                mdecSign = cboDecSign.Text;
                // The sign has its own field, so a "-" typed in the degrees goes there.
                mdecDegs = Convert.ToInt32(txtDecDegs.Text.Trim(), CultureInfo.InvariantCulture);
                // Example: degrees "-12" with sign "+" stores sign "-" and degrees 12. "-0" parses
                // as 0, so the chosen sign is kept.
                if (mdecDegs < 0)
                {
                    mdecSign = "-";
                    mdecDegs = -mdecDegs;
                }
                mdecMins = Convert.ToInt32(txtDecMins.Text.Trim(), CultureInfo.InvariantCulture);
                mdecSecs = Convert.ToDouble(txtDecSecs.Text.Trim(), CultureInfo.InvariantCulture);
                mmagnitude = txtMag.Text.Trim();
                msize = txtSize.Text.Trim();
                mCaldwellNbr = txtCaldwellNbr.Text.Trim();
                mMessierNbr = txtMessierNbr.Text.Trim();
                mNotes = txtNotes.Text.Trim();
                // Set last, so true always comes with every field written.
                mOK = true;
                Close();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Clears the flag explicitly, so the caller ignores the fields even if OK wrote some
            // of them before an exception.
            mOK = false;
            Close();
        }
    }
}
