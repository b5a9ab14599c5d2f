/*
 * Loading the form adds the optional Constellation entry, switches the captions for a goto and
 * selects the first type. Pressing OK trims the designation and passes it with the chosen type to
 * Find. Find has the data access layer fill the matching catalogue in ChartObjectsDataSets, then
 * scans it and stops at the first match. Keep writes the match into the public fields, after which
 * BtnOK_Click records the type and closes the form, and the caller reads those fields.
 */
using System;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;

using AWBDALLib;

using EvroRio;

namespace astro
{
    /// <summary>
    /// Finds an object by catalogue and designation (Messier, Caldwell, NGC, IC, star name,
    /// quasar, and constellation when findIncludeConstellations is set) in the chart catalogues
    /// that DataAccessLayer loads into ChartObjectsDataSets. On OK the found object's type,
    /// designation, constellation and RA (hours) / Dec (degrees) are left in the find* fields; an
    /// empty findObjectConst means nothing was picked. CallingMode "GOTO" names the form and its
    /// button for a goto.
    /// </summary>
    public partial class FrmChartFindOrGotoObj : Form
    {
        public string CallingMode = "";
        public bool findIncludeConstellations;
        public string findObjecttype = "";
        public string findObjectNbr = "";
        public string findObjectConst = "";
        public double findObjectRA;
        public double findObjectDec;

        /// <summary>
        /// Every Find call asks this layer to load the chosen catalogue again before scanning it.
        /// </summary>
        private readonly DataAccessLayer dal = new DataAccessLayer();

        public FrmChartFindOrGotoObj()
        {
            InitializeComponent();
        }

        private void FrmChartFindOrGotoObj_Load(object sender, EventArgs e)
        {
            try
            {
                // The designer fills six fixed types, so Constellation is always appended as the
                // last entry.
                if (findIncludeConstellations)
                {
                    cmbObjectType.Items.Add("Constellation");
                }
                if (CallingMode == "GOTO")
                {
                    Text = "Goto object";
                    BtnOK.Text = "&Goto";
                }
                // The combo is a DropDownList, so selecting index 0 (Messier) keeps
                // cmbObjectType.Text from ever being empty when OK is pressed.
                cmbObjectType.SelectedIndex = 0;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnOK_Click(object sender, EventArgs e)
        {
            try
            {
                string tType = cmbObjectType.Text;
                // Trimming lets " 31 " match. A blank entry shows a message and returns, leaving
                // the form open and the find* fields unchanged.
                string tNbr = txtObjectNbr.Text.Trim();
                if (tNbr.Length == 0)
                {
                    AwbMsg.MsgOK("Enter the " + tType + " designation to find.", Text);
                    return;
                }
                // The wait cursor covers the catalogue load and scan; the catch block also resets
                // it in case Find throws.
                Cursor = Cursors.WaitCursor;
                bool tFound = Find(tType, tNbr);
                Cursor = Cursors.Default;
                if (!tFound)
                {
                    AwbMsg.MsgOK(tType + " " + tNbr + " was not found.", Text);
                    return;
                }
                // The type is stored only after a successful find, so a failed attempt leaves the
                // previous value in place.
                findObjecttype = tType;
                Close();
            }
            catch (Exception ex)
            {
                Cursor = Cursors.Default;
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnCancel_Click(object sender, EventArgs e)
        {
            // Escape also reaches this handler through CancelButton, so any dismissal that is not
            // a successful find clears the constellation.
            findObjectConst = "";
            Close();
        }

        /// <summary>Looks the designation up in the catalogue of pType and keeps what it finds.</summary>
        private bool Find(string pType, string pNbr)
        {
            // The parse result is ignored. Text such as "M31" leaves tNumber at 0, so the Messier
            // and Caldwell scans then look for number 0. NGC and IC compare the raw text instead.
            int.TryParse(pNbr, NumberStyles.Integer, CultureInfo.InvariantCulture, out int tNumber);
            switch (pType)
            {
                case "Messier":
                    dal.getAllMessierAsChartData();
                    foreach (ChartObjectsDataSets.DeepSkyCatalogueObject o in ChartObjectsDataSets.messier)
                    {
                        // Entries without a constellation code are skipped. The designation kept
                        // is the parsed number, so "031" is stored as "31".
                        if (o.constCode != null && o.no == tNumber)
                            return Keep(tNumber.ToString(CultureInfo.InvariantCulture), o.constCode, o.RA, o.Dec);
                    }
                    break;
                case "Caldwell":
                    dal.getAllCaldwellAsChartData();
                    foreach (ChartObjectsDataSets.DeepSkyCatalogueObject o in ChartObjectsDataSets.caldwell)
                    {
                        if (o.constCode != null && o.no == tNumber)
                            return Keep(tNumber.ToString(CultureInfo.InvariantCulture), o.constCode, o.RA, o.Dec);
                    }
                    break;
                case "NGC":
                case "IC":
                    dal.getAllNGC2021AsChartData();
                    string tNGCorIC = pType == "NGC" ? "N" : "I";
                    // This loop runs from 1 to Total inclusive and never reads index 0. The star,
                    // quasar and constellation loops below do the same.
                    for (int i = 1; i <= ChartObjectsDataSets.NGC2021.Total; i++)
                    {
                        ChartObjectsDataSets.AllNGC2021Positions o = ChartObjectsDataSets.NGC2021.pos[i];
                        if (o.NGCorIC == tNGCorIC && string.Equals(o.no.Trim(), pNbr, StringComparison.OrdinalIgnoreCase))
                            return Keep(o.no.Trim(), o.ConstCode, o.RA, o.Dec);
                    }
                    break;
                case "Star Name":
                    dal.getAllStarsAsChartData();
                    for (int i = 1; i <= ChartObjectsDataSets.starsMag9.TotalStars; i++)
                    {
                        // "Vega" matches both "Vega" and "Vega (alpha)", and "alpha" matches
                        // through the "(alpha)" suffix. The stored full name is kept.
                        ChartObjectsDataSets.AllStarPositions o = ChartObjectsDataSets.starsMag9.pos[i];
                        // A star with both a name and a Bayer letter is held as "Name (letter)".
                        if (!string.IsNullOrEmpty(o.Name) && (string.Equals(o.Name, pNbr, StringComparison.OrdinalIgnoreCase)
                            || o.Name.StartsWith(pNbr + " (", StringComparison.OrdinalIgnoreCase)
                            || o.Name.EndsWith("(" + pNbr + ")", StringComparison.OrdinalIgnoreCase)))
                            return Keep(o.Name, o.constCode, o.RA, o.Dec);
                    }
                    break;
                case "Quasar":
                    dal.getAllBrightQuasarsAsChartData();
                    for (int i = 1; i <= ChartObjectsDataSets.brightQuasarsNbrLoaded; i++)
                    {
                        ChartObjectsDataSets.TypeBrightQuasars o = ChartObjectsDataSets.brightQuasars[i];
                        // Quasars match only on their whole name, ignoring case.
                        if (string.Equals(o.ObjectName, pNbr, StringComparison.OrdinalIgnoreCase))
                            return Keep(o.ObjectName, o.constCode, o.RA, o.Dec);
                    }
                    break;
                case "Constellation":
                    dal.getAllConstellationsAsChartData();
                    for (int i = 1; i <= ChartObjectsDataSets.totalConst; i++)
                    {
                        ChartObjectsDataSets.ConstellationType o = ChartObjectsDataSets.constellations[i];
                        // Either the constellation code or its name matches. The name becomes the
                        // designation, the code becomes the constellation, and the mid-point
                        // RA/Dec becomes the position.
                        if (string.Equals(o.code, pNbr, StringComparison.OrdinalIgnoreCase) || string.Equals(o.Name, pNbr, StringComparison.OrdinalIgnoreCase))
                            return Keep(o.Name, o.code, o.MidRA, o.MidDec);
                    }
                    break;
            }
            // An unknown type or no match returns false and leaves every find* field as it was.
            return false;
        }

        /// <summary>
        /// Keep sets all four result fields together and always returns true, so each match in Find
        /// can simply return its call.
        /// </summary>
        private bool Keep(string pNbr, string pConst, double pRA, double pDec)
        {
            findObjectNbr = pNbr;
            findObjectConst = pConst;
            findObjectRA = pRA;
            findObjectDec = pDec;
            return true;
        }
    }
}
