/*
 * Lets the user maintain a list of NGC/IC records that are persisted through DataAccessLayer and
 * XMLHelper, and shows them in a read-only grid. On load and on each refresh the whole list is
 * reread into DataSetNGCBest, sorted on "nbr" and bound to the grid; the raw RA and Dec part
 * columns are hidden, and RowPostPaint fills three unbound columns with display text. Add writes a
 * new record at once and then reloads. Edit and delete change only the in-memory data set and set
 * DGVAnyChanges, and Save, or the prompt on closing, writes them back. After add, save, import and
 * close, getAllNGCFinestAsChartData(true) is called, and handler errors are reported through
 * AwbMsg.
 */
using EvroRio;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace astro
{
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class frmNGCBestMaintain : System.Windows.Forms.Form
    {

        /// <summary>
        /// Shared by load, save, close and the chart refresh calls, so every read and write of the
        /// list goes through this one instance.
        /// </summary>
        private readonly DataAccessLayer dal = new DataAccessLayer();
        /// <summary>
        /// Only the import handler uses this field; the add and export handlers create their own
        /// local XMLHelper, which hides it inside those methods.
        /// </summary>
        private readonly XMLHelper xmlhlp = new XMLHelper();
        /// <summary>
        /// Replaced on every reload, so any reference taken from it goes stale after
        /// displayAllNGCBestList runs; the grid binds to its table named "row".
        /// </summary>
        private DataSet DataSetNGCBest = new DataSet();
        /// <summary>
        /// Set only by the edit and delete buttons, and cleared by a reload or a successful save;
        /// FormClosing reads it to decide whether to offer a save.
        /// </summary>
        private bool DGVAnyChanges = default;

        private System.ComponentModel.IContainer components;
        internal System.Windows.Forms.DataGridView dgvNGCBest;
        internal System.Windows.Forms.Button btnRefresh;
        internal System.Windows.Forms.Button btnEdit;
        internal System.Windows.Forms.Button btnExportList;
        internal System.Windows.Forms.Button btnImportList;
        internal System.Windows.Forms.Button btnAdd;
        internal System.Windows.Forms.Button btnSave;
        internal System.Windows.Forms.Button btnDelete;
        /// <summary>
        /// These three unbound columns are not part of the data set; RowPostPaint rebuilds their
        /// text from the hidden bound cells of each row as it is painted.
        /// </summary>
        private System.Windows.Forms.DataGridViewTextBoxColumn NbrWithNGCorIC;
        private System.Windows.Forms.DataGridViewTextBoxColumn RA;
        private System.Windows.Forms.DataGridViewTextBoxColumn Dec;

        /// <summary>
        /// InitializeComponent creates the controls and wires every event handler, so nothing
        /// responds to input before it runs.
        /// </summary>
        public frmNGCBestMaintain()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The form is centred through the MDI parent before the list loads, and any failure from
        /// either step is reported with this method's name.
        /// </summary>
        private void frmNGCBestMaintain_Load(object sender, EventArgs e)
        {

            try
            {
                My.MyProject.Forms.frmMDI.utlCenterForm(this, true);
                displayAllNGCBestList();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Runs after FormClosing has already offered to save and has disposed the data set.
        /// </summary>
        private void frmNGCBestMaintain_FormClosed(object sender, FormClosedEventArgs e)
        {
            try
            {
                My.MyProject.Forms.frmMDI.RestablishMDILogo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// The save prompt comes before the chart refresh so that a confirmed save is written
        /// first, and the data set is disposed last because saving still needs it. Closing is never
        /// cancelled, even if the user declines to save or the save fails.
        /// </summary>
        private void frmNGCBestMaintain_FormClosing(object sender, FormClosingEventArgs e)
        {

            try
            {
                if (DGVAnyChanges == true)
                {
                    if (AwbMsg.MsgYesNo("Save changes?") == System.Windows.Forms.DialogResult.Yes)
                    {
                        saveAllChanges();                       
                    }
                }

                dal.getAllNGCFinestAsChartData(true);
                DataSetNGCBest.Dispose();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Rereads the list from the data layer, so any unsaved edits or deletes in the grid are
        /// discarded without a prompt.
        /// </summary>
        private void displayAllNGCBestList()
        {
            try
            {
                // The previous data set is released before it is replaced by a new instance.
                DataSetNGCBest.Dispose();
                DataSetNGCBest = dal.getNGCFinestAsDataSet();
                DGVAnyChanges = false;

                // With no table, the method returns before binding, so the grid keeps its earlier
                // binding and none of the column setup below runs.
                if (DataSetNGCBest.Tables.Count == 0)
                    return;

                // sort the datatable containing main data
                // perform the sort on the Nbr col

                DataTable dtb = new DataTable();
                // The sorted table takes the place of the loaded one, so the grid shows rows in
                // the order that sortDataTableByIntCol returns for "nbr" ascending.
                dtb = dal.sortDataTableByIntCol(DataSetNGCBest.Tables[0], "nbr", "ASC");
                DataSetNGCBest.Tables.RemoveAt(0);
                DataSetNGCBest.Tables.Add(dtb);
                dtb.Dispose();

                // Attach the data set to the DataGridView
                dgvNGCBest.DataSource = DataSetNGCBest;
                // Binding by name requires that the table now in the set is called "row"; if it is
                // not, the binding fails.
                dgvNGCBest.DataMember = "row";

                // set up columns headers, widths and visibility
                // headers
                dgvNGCBest.Columns["nbr"].ValueType = typeof(int);
                dgvNGCBest.Columns["ngcoric"].HeaderText = "NGC/IC";
                dgvNGCBest.Columns["nbr"].HeaderText = "Nbr";
                dgvNGCBest.Columns["ConstCode"].HeaderText = "Const";
                dgvNGCBest.Columns["name"].HeaderText = "Name";
                dgvNGCBest.Columns["type"].HeaderText = "Type";

                dgvNGCBest.Columns["RAhrs"].HeaderText = "RA Hrs";
                dgvNGCBest.Columns["RAmins"].HeaderText = "RA Mins";
                dgvNGCBest.Columns["RAsecs"].HeaderText = "RA Secs";
                dgvNGCBest.Columns["DecSign"].HeaderText = "Dec Sign";
                dgvNGCBest.Columns["DecDegs"].HeaderText = "Dec Degs";
                dgvNGCBest.Columns["DecMins"].HeaderText = "Dec Mins";
                dgvNGCBest.Columns["DecSecs"].HeaderText = "Dec Secs";

                dgvNGCBest.Columns["magV"].HeaderText = "Mag";
                dgvNGCBest.Columns["size"].HeaderText = "Size (')";
                dgvNGCBest.Columns["CaldwellNbr"].HeaderText = "C No.";
                dgvNGCBest.Columns["MsrNbr"].HeaderText = "M No.";
                dgvNGCBest.Columns["notes"].HeaderText = "Notes";

                // col widths
                dgvNGCBest.Columns["ngcoric"].Width = 60;
                dgvNGCBest.Columns["nbr"].Width = 50;
                dgvNGCBest.Columns["ConstCode"].Width = 50;
                dgvNGCBest.Columns["name"].Width = 150;
                dgvNGCBest.Columns["type"].Width = 50;

                dgvNGCBest.Columns["RAhrs"].Width = 50;
                dgvNGCBest.Columns["RAmins"].Width = 50;
                dgvNGCBest.Columns["RAsecs"].Width = 50;
                dgvNGCBest.Columns["DecDegs"].Width = 50;
                dgvNGCBest.Columns["DecMins"].Width = 50;
                dgvNGCBest.Columns["DecSecs"].Width = 50;

                dgvNGCBest.Columns["magV"].Width = 50;
                dgvNGCBest.Columns["size"].Width = 75;
                dgvNGCBest.Columns["CaldwellNbr"].Width = 50;
                dgvNGCBest.Columns["MsrNbr"].Width = 50;
                dgvNGCBest.Columns["notes"].Width = 600;

                // not visibile
                dgvNGCBest.Columns["ngcoric"].Visible = false;
                dgvNGCBest.Columns["nbr"].Visible = false;

                dgvNGCBest.Columns["RAhrs"].Visible = false;
                dgvNGCBest.Columns["RAmins"].Visible = false;
                dgvNGCBest.Columns["RAsecs"].Visible = false;
                dgvNGCBest.Columns["DecSign"].Visible = false;
                dgvNGCBest.Columns["DecDegs"].Visible = false;
                dgvNGCBest.Columns["DecMins"].Visible = false;
                dgvNGCBest.Columns["DecSecs"].Visible = false;

                // The flag is cleared again after the column setup, so the setup itself never
                // counts as a user change.
                DGVAnyChanges = false;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Compares the column at index 1 numerically instead of as text, so "9" sorts before "10"
        /// (9 &lt; 10 gives -1). Both values are parsed with the invariant culture, so a value such
        /// as "12.5" is read with a dot whatever the locale is.
        /// </summary>
        private void dgvNGCBest_SortCompare(object sender, DataGridViewSortCompareEventArgs e)
        {
            // Try to sort based on the "nbr" column
            if (e.Column.Index == 1)
            {
                // Parse the two Nbr cell values as numbers, 
                // compare them, and store the result in SortResult.
                // The return value should be positive if the first 
                // value is greater, negative if it is lower, or zero 
                // if it is equal to the second value. 
                if (double.Parse(e.CellValue1.ToString(), CultureInfo.InvariantCulture) > double.Parse(e.CellValue2.ToString(), CultureInfo.InvariantCulture))
                {
                    e.SortResult = 1;
                }
                else if (double.Parse(e.CellValue1.ToString(), CultureInfo.InvariantCulture) < double.Parse(e.CellValue2.ToString(), CultureInfo.InvariantCulture))
                {
                    e.SortResult = -1;
                }
                else
                {
                    e.SortResult = 0;
                }
                // Setting Handled tells the grid to use SortResult instead of its default
                // comparison; other columns fall through to the default.
                e.Handled = true;
            }
        }

        /// <summary>
        /// Rereads the list from storage, which drops any pending edits or deletes without asking.
        /// </summary>
        private void btnRefresh_Click(object sender, EventArgs e)
        {

            try
            {
                displayAllNGCBestList();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Opens the add dialog modally in "ADD" mode and writes the new record as soon as mOK is
        /// set. The reload that follows discards any unsaved edits or deletes already made in the
        /// grid.
        /// </summary>
        private void btnAdd_Click(object sender, EventArgs e)
        {

            try
            {
                using var frmAddNewNGCBestInstance = new frmAddNewNGCBest();
                var xmlhlp = new XMLHelper();
                frmAddNewNGCBestInstance.mInvocationMode = "ADD";
                frmAddNewNGCBestInstance.ShowDialog();

                if (frmAddNewNGCBestInstance.mOK == true)
                {
                    xmlhlp.addNGCBestRectoXMLFile(frmAddNewNGCBestInstance.mngcoric, frmAddNewNGCBestInstance.mNbr,
                        frmAddNewNGCBestInstance.mconstCode, frmAddNewNGCBestInstance.mName, frmAddNewNGCBestInstance.mtype, frmAddNewNGCBestInstance.mraHrs, frmAddNewNGCBestInstance.mraMins,
                        frmAddNewNGCBestInstance.mraSecs, frmAddNewNGCBestInstance.mdecSign,
                        frmAddNewNGCBestInstance.mdecDegs, frmAddNewNGCBestInstance.mdecMins, frmAddNewNGCBestInstance.mdecSecs, frmAddNewNGCBestInstance.msize,
                        frmAddNewNGCBestInstance.mmagnitude, frmAddNewNGCBestInstance.mCaldwellNbr, frmAddNewNGCBestInstance.mMessierNbr, frmAddNewNGCBestInstance.mNotes);
                    // Because the record has already been written, the chart data is refreshed
                    // before the list is reread to show it.
                    dal.getAllNGCFinestAsChartData(true);
                    displayAllNGCBestList();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Copies the row that holds the first selected cell into the dialog's fields and opens the
        /// dialog in "EDIT" mode. Numbers are converted with the invariant culture, and an OK
        /// result writes every field back into the grid row.
        /// </summary>
        private void btnEdit_Click(object sender, EventArgs e)
        {
            try
            {
            if (DataSetNGCBest.Tables.Count == 0)
            {
                AwbMsg.MsgOK("There are no best NGC records to edit");
                return;
            }

                using var frmAddNewNGCBestInstance = new frmAddNewNGCBest();
                frmAddNewNGCBestInstance.mInvocationMode = "EDIT";
                // The edit applies to the row of the first selected cell, not necessarily to the
                // grid's current row.
                var mCellRow = dgvNGCBest.SelectedCells[0].RowIndex;
                var dr = dgvNGCBest.Rows[mCellRow];
                // transfer to target vars
                frmAddNewNGCBestInstance.mngcoric = dr.Cells["ngcoric"].Value.ToString();
                frmAddNewNGCBestInstance.mNbr = Convert.ToInt32(dr.Cells["nbr"].Value, CultureInfo.InvariantCulture);
                frmAddNewNGCBestInstance.mconstCode = dr.Cells["ConstCode"].Value.ToString();
                frmAddNewNGCBestInstance.mName = dr.Cells["name"].Value.ToString();
                frmAddNewNGCBestInstance.mtype = dr.Cells["type"].Value.ToString();
                frmAddNewNGCBestInstance.mraHrs = Convert.ToInt32(dr.Cells["RAhrs"].Value, CultureInfo.InvariantCulture);
                frmAddNewNGCBestInstance.mraMins = Convert.ToInt32(dr.Cells["RAmins"].Value, CultureInfo.InvariantCulture);
                frmAddNewNGCBestInstance.mraSecs = Convert.ToDouble(dr.Cells["RAsecs"].Value, CultureInfo.InvariantCulture);
                frmAddNewNGCBestInstance.mdecSign = System.Convert.ToString(dr.Cells["DecSign"].Value, CultureInfo.InvariantCulture);
                frmAddNewNGCBestInstance.mdecDegs = Convert.ToInt32(dr.Cells["DecDegs"].Value, CultureInfo.InvariantCulture);
                frmAddNewNGCBestInstance.mdecMins = Convert.ToInt32(dr.Cells["DecMins"].Value, CultureInfo.InvariantCulture);
                frmAddNewNGCBestInstance.mdecSecs = Convert.ToDouble(dr.Cells["DecSecs"].Value, CultureInfo.InvariantCulture);
                frmAddNewNGCBestInstance.msize = dr.Cells["size"].Value.ToString() ?? "";
                frmAddNewNGCBestInstance.mmagnitude = dr.Cells["magV"].Value.ToString() ?? "";
                frmAddNewNGCBestInstance.mCaldwellNbr = dr.Cells["CaldwellNbr"].Value.ToString() ?? "";
                frmAddNewNGCBestInstance.mMessierNbr= dr.Cells["MsrNbr"].Value.ToString() ?? "";
                frmAddNewNGCBestInstance.mNotes= dr.Cells["notes"].Value.ToString() ?? "";
                frmAddNewNGCBestInstance.ShowDialog();
               
                // The values are written back only in memory; setting DGVAnyChanges lets Save or
                // the closing prompt persist them.
                if (frmAddNewNGCBestInstance.mOK == true)
                {
                    // save new values back to grid
                    dr.Cells["ngcoric"].Value = frmAddNewNGCBestInstance.mngcoric;
                    dr.Cells["nbr"].Value = frmAddNewNGCBestInstance.mNbr;
                    dr.Cells["ConstCode"].Value = frmAddNewNGCBestInstance.mconstCode;
                    dr.Cells["name"].Value = frmAddNewNGCBestInstance.mName;
                    dr.Cells["type"].Value = frmAddNewNGCBestInstance.mtype;
                    dr.Cells["RAhrs"].Value = frmAddNewNGCBestInstance.mraHrs;
                    dr.Cells["RAmins"].Value = frmAddNewNGCBestInstance.mraMins;
                    dr.Cells["RAsecs"].Value = frmAddNewNGCBestInstance.mraSecs;
                    dr.Cells["DecSign"].Value = frmAddNewNGCBestInstance.mdecSign;
                    dr.Cells["DecDegs"].Value = frmAddNewNGCBestInstance.mdecDegs;
                    dr.Cells["DecMins"].Value = frmAddNewNGCBestInstance.mdecMins;
                    dr.Cells["DecSecs"].Value = frmAddNewNGCBestInstance.mdecSecs;
                    dr.Cells["size"].Value = frmAddNewNGCBestInstance.msize;
                    dr.Cells["magV"].Value = frmAddNewNGCBestInstance.mmagnitude;
                    dr.Cells["CaldwellNbr"].Value = frmAddNewNGCBestInstance.mCaldwellNbr;
                    dr.Cells["MsrNbr"].Value = frmAddNewNGCBestInstance.mMessierNbr;
                    dr.Cells["notes"].Value = frmAddNewNGCBestInstance.mNotes;
                    DGVAnyChanges = true;

                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Behaves the same as Refresh and rereads the whole list.
        /// </summary>
        private void btnFind_Click(object sender, EventArgs e)
        {

            try
            {
                displayAllNGCBestList();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Exports the current in-memory data set, including unsaved changes. A non-empty returned
        /// path means a file was produced, and that path is opened through the shell so the
        /// operating system picks the application.
        /// </summary>
        private void btnExportList_Click(object sender, EventArgs e)
        {
            try
            {

                var xmlhlp = new XMLHelper();
                var x = xmlhlp.exportRefDataListToXML(DataSetNGCBest);
                if (x.Length > 0)
                {
                    if (AwbMsg.MsgYesNo("Would you like to view the export data file?") == System.Windows.Forms.DialogResult.Yes)
                    {
                        var myProc = new System.Diagnostics.Process() { StartInfo = new System.Diagnostics.ProcessStartInfo(x) { UseShellExecute = true } };
                        myProc.Start();
                    }
                }

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Errors here are shown with a plain OK message rather than a fatal one.
        /// </summary>
        private void btnSave_Click(object sender, EventArgs e)
        {
            try
            {
                saveAllChanges();
                return;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgOK(ex.Message);
            }


        }

        /// <summary>
        /// Refuses to write while the set has no table or any grid cell has error text. Otherwise
        /// it writes the data set, refreshes the chart data and clears DGVAnyChanges. The flag
        /// stays set on every early return, so a later close will offer the save again.
        /// </summary>
        private void saveAllChanges()
        {

            try
            {
                if (DataSetNGCBest.Tables.Count == 0)
                {
                    AwbMsg.MsgOK("There are no NGC best records");
                    return;
                }
                // Validate makes the form validate its active control before the error scan, so
                // that control's own validation has already run when ErrorText is read.
                Validate();
                if (doesGridHaveErrors() == true)
                {
                AwbMsg.MsgOK("Correct errors before attempting a save");
                return;
                }
                // The data set is passed by ref, so the write call is able to replace the
                // DataSetNGCBest instance.
                dal.writeNGCFinestDStoXML(ref DataSetNGCBest);
                dal.getAllNGCFinestAsChartData(true);
                AwbMsg.MsgOK("All changes saved");
                DGVAnyChanges = false;

            }
            catch (Exception ex)
            {
                AwbMsg.MsgOK(ex.Message);
            }
        }

        /// <summary>
        /// Returns true when any cell has non-empty ErrorText, stopping at the first one found; an
        /// empty grid returns false.
        /// </summary>
        private bool doesGridHaveErrors()
        {
            bool mAnyErrors = false;
            foreach (DataGridViewRow DGVR in dgvNGCBest.Rows)
            {
                foreach (DataGridViewCell DGVC in DGVR.Cells)
                {
                    if (DGVC.ErrorText.Length > 0)
                    {
                        mAnyErrors = true;
                        // This break leaves only the cell loop, so the flag check below is what
                        // ends the row loop.
                        break;
                    }
                }
                if (mAnyErrors == true) break;
            }
            return mAnyErrors;
        }

        /// <summary>
        /// Builds display text for the unbound columns from the row's hidden fields. For example,
        /// ngcoric "N", nbr 7, RA 5/3/9.5 and Dec "-" 2/40/0 give "NGC 7", "05:03:09.5" and
        /// "-02:40:00.0".
        /// </summary>
        private void dgvNGCBest_RowPostPaint(object sender, DataGridViewRowPostPaintEventArgs e)
        {
            try
            {

                string mngcoric;
                string mnbr;
                int mraHrs;
                int mraMins;
                double mraSecs;
                string mdecSign;
                int mdecDegs;
                int mdecMins;
                double mdecSecs;

                mngcoric = dgvNGCBest.Rows[e.RowIndex].Cells["ngcoric"].Value.ToString() ?? "";
                mnbr = dgvNGCBest.Rows[e.RowIndex].Cells["nbr"].Value.ToString() ?? "";
                mraHrs = Convert.ToInt32(dgvNGCBest.Rows[e.RowIndex].Cells["RAhrs"].Value, CultureInfo.InvariantCulture);
                mraMins = Convert.ToInt32(dgvNGCBest.Rows[e.RowIndex].Cells["RAmins"].Value, CultureInfo.InvariantCulture);
                mraSecs = Convert.ToDouble(dgvNGCBest.Rows[e.RowIndex].Cells["RAsecs"].Value, CultureInfo.InvariantCulture);
                mdecSign = System.Convert.ToString(dgvNGCBest.Rows[e.RowIndex].Cells["DecSign"].Value, CultureInfo.InvariantCulture);
                mdecDegs = Convert.ToInt32(dgvNGCBest.Rows[e.RowIndex].Cells["DecDegs"].Value, CultureInfo.InvariantCulture);
                mdecMins = Convert.ToInt32(dgvNGCBest.Rows[e.RowIndex].Cells["DecMins"].Value, CultureInfo.InvariantCulture);
                mdecSecs = Convert.ToDouble(dgvNGCBest.Rows[e.RowIndex].Cells["DecSecs"].Value, CultureInfo.InvariantCulture);


                // Setting a cell repaints its row, so a value is set only when it differs;
                // otherwise every paint would ask for the next one.
                void setCell(string pColumn, string pValue)
                {
                    if (!Equals(dgvNGCBest.Rows[e.RowIndex].Cells[pColumn].Value, pValue))
                        dgvNGCBest.Rows[e.RowIndex].Cells[pColumn].Value = pValue;
                }

                // Any value other than "N", including an empty one, is shown as "IC".
                mngcoric = mngcoric == "N" ? "NGC" : "IC";
                setCell("NbrWithNGCorIC", mngcoric + " " + mnbr);
                setCell("ra", mraHrs.ToString("00", CultureInfo.InvariantCulture) + ":" + mraMins.ToString("00", CultureInfo.InvariantCulture) + ":" + mraSecs.ToString("00.0", CultureInfo.InvariantCulture));
                setCell("dec", mdecSign + mdecDegs.ToString("00", CultureInfo.InvariantCulture) + ":" + mdecMins.ToString("00", CultureInfo.InvariantCulture) + ":" + mdecSecs.ToString("00.0", CultureInfo.InvariantCulture));

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnDelete_Click(object sender, EventArgs e)
        {
            try
            {
                // Using | evaluates both tests; either count being zero means there is nothing to
                // delete.
                if (DataSetNGCBest.Tables.Count == 0 | dgvNGCBest.Rows.Count == 0)
                {
                    AwbMsg.MsgOK("There are no NGC best records to delete");
                    return;
                }

                // The current row's record is deleted from the data set in memory, and the grid
                // drops its row. There is no confirmation prompt, and the file changes only on save.
                ((DataRowView)dgvNGCBest.CurrentRow.DataBoundItem).Row.Delete();
                DGVAnyChanges = true;

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// A successful import changes the stored list, so the chart data is refreshed and the list
        /// reread, which discards any unsaved grid edits. A false result leaves the current grid
        /// unchanged.
        /// </summary>
        private void btnImportList_Click(object sender, EventArgs e)
        {

            try
            {
                if (xmlhlp.importNGCBest())
                {
                    dal.getAllNGCFinestAsChartData(true);
                    displayAllNGCBestList();
                    AwbMsg.MsgOK("Successfully loaded data from export file");
                }
                else
                    AwbMsg.MsgOK("Data not loaded due to data format errors in the file", "Error");
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Change tracking does not come from this event; DGVAnyChanges is set only by the edit and
        /// delete handlers.
        /// </summary>
        private void dgvNGCBest_CellValueChanged(object sender, DataGridViewCellEventArgs e)
        {

        }

        /// <summary>
        /// Disposes the designer's components container; DataSetNGCBest is not released here, since
        /// FormClosing disposes it. The base disposal runs in finally, so it happens even if the
        /// container throws.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Creates the read-only grid with its three unbound display columns, which come before the
        /// columns added later by data binding. It also places the buttons along the bottom and
        /// wires the grid's paint and value-changed events, the button clicks, and the form's load
        /// and close events.
        /// </summary>
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.Windows.Forms.DataGridViewCellStyle alternatingRowStyle = new System.Windows.Forms.DataGridViewCellStyle();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmNGCBestMaintain));
            this.dgvNGCBest = new System.Windows.Forms.DataGridView();
            this.btnRefresh = new System.Windows.Forms.Button();
            this.btnEdit = new System.Windows.Forms.Button();
            this.btnExportList = new System.Windows.Forms.Button();
            this.btnImportList = new System.Windows.Forms.Button();
            this.btnAdd = new System.Windows.Forms.Button();
            this.btnSave = new System.Windows.Forms.Button();
            this.btnDelete = new System.Windows.Forms.Button();
            this.NbrWithNGCorIC = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.RA = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Dec = new System.Windows.Forms.DataGridViewTextBoxColumn();
            ((System.ComponentModel.ISupportInitialize)this.dgvNGCBest).BeginInit();
            this.SuspendLayout();
            // 
            // dgvNGCBest
            // 
            this.dgvNGCBest.AllowUserToAddRows = false;
            this.dgvNGCBest.AllowUserToResizeRows = false;
            alternatingRowStyle.BackColor = System.Drawing.Color.FromArgb(192, 255, 255);
            this.dgvNGCBest.AlternatingRowsDefaultCellStyle = alternatingRowStyle;
            this.dgvNGCBest.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvNGCBest.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] { this.NbrWithNGCorIC, this.RA, this.Dec });
            this.dgvNGCBest.Location = new System.Drawing.Point(1, 2);
            this.dgvNGCBest.Name = "dgvNGCBest";
            this.dgvNGCBest.ReadOnly = true;
            this.dgvNGCBest.Size = new System.Drawing.Size(958, 503);
            this.dgvNGCBest.TabIndex = 53;
            this.dgvNGCBest.CellValueChanged += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgvNGCBest_CellValueChanged);
            this.dgvNGCBest.RowPostPaint += new System.Windows.Forms.DataGridViewRowPostPaintEventHandler(this.dgvNGCBest_RowPostPaint);
            // 
            // btnRefresh
            // 
            this.btnRefresh.Location = new System.Drawing.Point(688, 511);
            this.btnRefresh.Name = "btnRefresh";
            this.btnRefresh.Size = new System.Drawing.Size(87, 29);
            this.btnRefresh.TabIndex = 61;
            this.btnRefresh.Text = "Refresh";
            this.btnRefresh.UseVisualStyleBackColor = true;
            this.btnRefresh.Click += new System.EventHandler(this.btnRefresh_Click);
            // 
            // btnEdit
            // 
            this.btnEdit.Location = new System.Drawing.Point(227, 511);
            this.btnEdit.Name = "btnEdit";
            this.btnEdit.Size = new System.Drawing.Size(146, 29);
            this.btnEdit.TabIndex = 60;
            this.btnEdit.Text = "Edit Current Record";
            this.btnEdit.UseVisualStyleBackColor = true;
            this.btnEdit.Click += new System.EventHandler(this.btnEdit_Click);
            // 
            // btnExportList
            // 
            this.btnExportList.Location = new System.Drawing.Point(781, 511);
            this.btnExportList.Name = "btnExportList";
            this.btnExportList.Size = new System.Drawing.Size(87, 29);
            this.btnExportList.TabIndex = 59;
            this.btnExportList.Text = "Export List";
            this.btnExportList.UseVisualStyleBackColor = true;
            this.btnExportList.Click += new System.EventHandler(this.btnExportList_Click);
            // 
            // btnImportList
            // 
            this.btnImportList.Location = new System.Drawing.Point(874, 511);
            this.btnImportList.Name = "btnImportList";
            this.btnImportList.Size = new System.Drawing.Size(87, 29);
            this.btnImportList.TabIndex = 58;
            this.btnImportList.Text = "Import List";
            this.btnImportList.UseVisualStyleBackColor = true;
            this.btnImportList.Click += new System.EventHandler(this.btnImportList_Click);
            // 
            // btnAdd
            // 
            this.btnAdd.Location = new System.Drawing.Point(75, 511);
            this.btnAdd.Name = "btnAdd";
            this.btnAdd.Size = new System.Drawing.Size(146, 29);
            this.btnAdd.TabIndex = 57;
            this.btnAdd.Text = "Add New Record";
            this.btnAdd.UseVisualStyleBackColor = true;
            this.btnAdd.Click += new System.EventHandler(this.btnAdd_Click);
            // 
            // btnSave
            // 
            this.btnSave.Location = new System.Drawing.Point(548, 511);
            this.btnSave.Name = "btnSave";
            this.btnSave.Size = new System.Drawing.Size(134, 29);
            this.btnSave.TabIndex = 56;
            this.btnSave.Text = "Save All Changes";
            this.btnSave.UseVisualStyleBackColor = true;
            this.btnSave.Click += new System.EventHandler(this.btnSave_Click);
            // 
            // btnDelete
            // 
            this.btnDelete.Location = new System.Drawing.Point(379, 511);
            this.btnDelete.Name = "btnDelete";
            this.btnDelete.Size = new System.Drawing.Size(163, 29);
            this.btnDelete.TabIndex = 55;
            this.btnDelete.Text = "Delete Current Record";
            this.btnDelete.UseVisualStyleBackColor = true;
            this.btnDelete.Click += new System.EventHandler(this.btnDelete_Click);
            // 
            // NbrWithNGCorIC
            // 
            this.NbrWithNGCorIC.HeaderText = "Nbr";
            this.NbrWithNGCorIC.MaxInputLength = 15;
            this.NbrWithNGCorIC.Name = "NbrWithNGCorIC";
            this.NbrWithNGCorIC.ReadOnly = true;
            this.NbrWithNGCorIC.Width = 80;
            // 
            // RA
            // 
            this.RA.HeaderText = "RA";
            this.RA.MaxInputLength = 15;
            this.RA.Name = "RA";
            this.RA.ReadOnly = true;
            this.RA.Width = 75;
            // 
            // Dec
            // 
            this.Dec.HeaderText = "Dec";
            this.Dec.MaxInputLength = 15;
            this.Dec.Name = "Dec";
            this.Dec.ReadOnly = true;
            this.Dec.Width = 75;
            // 
            // frmNGCBestMaintain
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8f, 16f);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(962, 543);
            this.Controls.Add(this.dgvNGCBest);
            this.Controls.Add(this.btnRefresh);
            this.Controls.Add(this.btnEdit);
            this.Controls.Add(this.btnExportList);
            this.Controls.Add(this.btnImportList);
            this.Controls.Add(this.btnAdd);
            this.Controls.Add(this.btnSave);
            this.Controls.Add(this.btnDelete);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.Name = "frmNGCBestMaintain";
            this.Text = "NGC Best";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmNGCBestMaintain_FormClosing);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.frmNGCBestMaintain_FormClosed);
            this.Load += new System.EventHandler(this.frmNGCBestMaintain_Load);
            ((System.ComponentModel.ISupportInitialize)this.dgvNGCBest).EndInit();
            this.ResumeLayout(false);
        }
    }
}
