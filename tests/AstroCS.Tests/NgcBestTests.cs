/*
 * Tests the NGC Best List screen opened from the Setup menu, which works on NGC_finest.xml in the
 * user folder. Each test runs its clicks inside app.Answering, which returns the messages shown
 * meanwhile. The add and edit dialog is modal, so ModalSteps.When fills it in from another thread
 * while the button click waits inside it. The tests expect records 253, 7009 and 7662 to be in the
 * starting file and 7789 to be absent. Deletes and edits reach the file only when Save is clicked.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using astro;
using AWBDALLib;
using Xunit;

namespace AstroCS.Tests
{
    /// <summary>
    /// Setup - NGC Best List keeps the user's favourite NGC/IC objects in NGC_finest.xml; records
    /// are added and edited through the frmAddNewNGCBest dialog, which checks them with XMLHelper's
    /// rules.
    /// </summary>
    [Collection("The program")]
    public class NgcBestTests
    {
        private readonly TheProgram app;

        public NgcBestTests(TheProgram pApp)
        {
            app = pApp;
        }

        /// <summary>
        /// A member named File would hide System.IO.File, which the rule test uses to read the
        /// file's text.
        /// </summary>
        private string File_ => Path.Combine(app.UserFolder, "NGC_finest.xml");

        private frmNGCBestMaintain Open()
        {
            app.ClickMenu("mnuSetupNGCBest");
            // Single fails if no screen or more than one is open, so every test closes the screen
            // it opened.
            return app.Main.MdiChildren.OfType<frmNGCBestMaintain>().Single();
        }

        /// <summary>NGC 7789 (Caroline's Rose) as a user types it, every field valid.</summary>
        private static void TypeValidRecord(frmAddNewNGCBest d)
        {
            // Choosing NGC is what later saves ngcoric as "N".
            d.rbNGC.Checked = true;
            d.txtNbr.Text = "7789";
            d.txtName.Text = "Caroline's Rose";
            d.txtConstCode.Text = "CAS";
            d.cboType.Text = "OC";
            d.txtRAHrs.Text = "23";
            d.txtRAMins.Text = "57";
            d.txtRASecs.Text = "24";
            d.cboDecSign.SelectedItem = "+";
            d.txtDecDegs.Text = "56";
            d.txtDecMins.Text = "42";
            d.txtDecSecs.Text = "30";
            d.txtMag.Text = "6.7";
            d.txtSize.Text = "16";
            // Caldwell and Messier are left blank so that only the field a test changes can break
            // a rule.
            d.txtCaldwellNbr.Text = "";
            d.txtMessierNbr.Text = "";
            d.txtNotes.Text = "rich open cluster";
        }

        [Fact]
        public void AnObjectAddedThroughTheDialogIsInTheFileAndTheChartData()
        {
            frmNGCBestMaintain screen = null;
            ModalSteps dialog = null;
            var said = app.Answering(() =>
            {
                screen = Open();
                // The dialog is armed before the Add click, because that click blocks in
                // ShowDialog until the dialog closes.
                dialog = ModalSteps.When<frmAddNewNGCBest>(d =>
                {
                    TypeValidRecord(d);
                    // If mOK is still false after OK, the record was refused and the dialog is
                    // still open. Cancel closes it so the Add click returns, and the refusal
                    // message then fails Assert.Empty.
                    d.btnOK.PerformClick();
                    // A refused record would leave the dialog open.
                    if (!d.mOK) d.btnCancel.PerformClick();
                });
                screen.btnAdd.PerformClick();
            });
            dialog.Done();
            Assert.Empty(said);

            XElement row = XDocument.Load(File_).Root.Elements("row").Single(r => (string)r.Element("nbr") == "7789");
            Assert.Equal("N", (string)row.Element("ngcoric"));
            Assert.Equal("CAS", (string)row.Element("ConstCode"));
            Assert.Equal("OC", (string)row.Element("type"));
            Assert.Equal(new[] { "23", "57", "24", "+", "56", "42", "30" },
                new[] { "RAhrs", "RAmins", "RAsecs", "DecSign", "DecDegs", "DecMins", "DecSecs" }.Select(n => (string)row.Element(n)));

            // The charts draw the favourites from this list, which the add reloads. 23h 57m 24s =
            // 23.9567 h and +56 42' 30" = 56.7083 deg, worked out by hand.
            var fav = ChartObjectsDataSets.NGCFinest.pos.Skip(1).Take(ChartObjectsDataSets.NGCFinest.Total).Single(p => p.id == "7789");
            // 57/60 = 0.95 and 24/3600 = 0.00667 give 23.95667 h. 42/60 = 0.7 and 30/3600 =
            // 0.00833 give 56.70833 deg. Both are checked to 4 decimal places.
            Assert.Equal(23.9567, fav.RA, 4);
            Assert.Equal(56.7083, fav.Dec, 4);
            // The grid belongs to the window thread, so it is read there. The screen is then
            // closed so that the next Open finds exactly one.
            app.OnUI(() =>
            {
                Assert.Contains(screen.dgvNGCBest.Rows.Cast<DataGridViewRow>(), r => (r.Cells["NbrWithNGCorIC"].Value as string) == "NGC 7789");
                screen.Close();
            });
        }

        /// <summary>The current row's record leaves the grid at once and the file on Save.</summary>
        [Fact]
        public void ADeletedRecordIsGoneFromTheGridAndFromTheFileAfterSave()
        {
            int before = XDocument.Load(File_).Root.Elements("row").Count();
            var said = app.Answering(() =>
            {
                frmNGCBestMaintain screen = Open();
                DataGridView grid = screen.dgvNGCBest;
                // Setting CurrentCell makes 7009's row the current row, which is the row Delete
                // acts on.
                grid.CurrentCell = grid.Rows.Cast<DataGridViewRow>().Single(r => Convert.ToString(r.Cells["nbr"].Value) == "7009").Cells["name"];
                screen.btnDelete.PerformClick();
                // The row leaves the grid at once, before anything is saved.
                Assert.DoesNotContain(grid.Rows.Cast<DataGridViewRow>(), r => Convert.ToString(r.Cells["nbr"].Value) == "7009");
                screen.btnSave.PerformClick();
                screen.Close();
            });
            // The save confirmation is the only message, so the delete itself shows none.
            Assert.Equal(new[] { "All changes saved" }, said);
            var saved = XDocument.Load(File_).Root.Elements("row").Select(r => (string)r.Element("nbr")).ToList();
            Assert.DoesNotContain("7009", saved);
            Assert.Equal(before - 1, saved.Count);
        }

        /// <summary>
        /// Each rule refuses the record with its own message, one at a time, and nothing is
        /// written; the dialog stays open until cancelled.
        /// </summary>
        [Fact]
        public void EachRuleRefusesABadRecordWithItsOwnMessage()
        {
            // Each case changes one field of the valid record. Raising Dec to 90 deg 30 min gives
            // 90 + 30/60 = 90.5, which is past +90 and shown with five decimals. NGC 253 is
            // refused because the list already holds it. "12x" is neither N nor NxN.
            var cases = new List<(Action<frmAddNewNGCBest> change, string message)>
            {
                (d => d.txtNbr.Text = "12a", "NGC number must be a valid number"),
                (d => d.txtNbr.Text = "100000", "NGC number must be between 0 and 99999"),
                (d => d.txtNbr.Text = "253", "An object with name NGC253 already exixts in the NGC best list."),
                (d => d.txtConstCode.Text = "XYZ", "Constellation code is invalid"),
                (d => d.cboType.Text = "", "DSO object type is mandatory"),
                (d => d.cboType.Text = "ZZ", "Object type is invalid - correct or use the List Of Values button"),
                (d => d.txtRAHrs.Text = "24", "RA Hours must be between 0 and 23"),
                (d => d.txtRASecs.Text = "", "RA Hours, mins and secs are mandatory"),
                (d => { d.txtDecDegs.Text = "90"; d.txtDecMins.Text = "30"; d.txtDecSecs.Text = "0"; }, "Dec must be between -90 and +90 (value is +90.50000)"),
                (d => d.txtMag.Text = "31", "Magnitude must be between -1 and 30"),
                (d => d.txtSize.Text = "12x", "If the size in arcminutes is specified it must be a single number or two numbers with a format of NxN e.g. 12, 12x5, 6.5x0.8 etc"),
                (d => d.txtMessierNbr.Text = "111", "Messier number must be between 1 and 110"),
                (d => d.txtCaldwellNbr.Text = "C5", "Caldwell number must be a valid number"),
            };
            // The file's full text is kept so it can be compared unchanged at the end.
            string before = File.ReadAllText(File_);
            frmNGCBestMaintain screen = null;
            // Each entry records whether the dialog was still visible and not accepted after that
            // case's OK.
            var stillOpen = new List<bool>();
            ModalSteps dialog = null;
            var said = app.Answering(() =>
            {
                screen = Open();
                dialog = ModalSteps.When<frmAddNewNGCBest>(d =>
                {
                    // All cases run in one showing of the dialog, so the messages arrive in the
                    // same order as the cases.
                    foreach (var c in cases)
                    {
                        // The valid record is typed again first, so the previous case's change
                        // doesn't carry over into this one.
                        TypeValidRecord(d);
                        c.change(d);
                        d.btnOK.PerformClick();
                        stillOpen.Add(d.Visible && !d.mOK);
                    }
                    // Cancel ends ShowDialog so the Add click returns.
                    d.btnCancel.PerformClick();
                });
                screen.btnAdd.PerformClick();
            });
            dialog.Done();
            // Exactly one message per case, in order, shows that the rules stop at the first
            // failure.
            Assert.Equal(cases.Select(c => c.message), said);
            Assert.All(stillOpen, Assert.True);
            Assert.Equal(before, File.ReadAllText(File_));
            app.OnUI(() => screen.Close());
        }

        /// <summary>
        /// An edited record keeps its own number without being called a repeat of itself, and
        /// reaches the file on Save.
        /// </summary>
        [Fact]
        public void AnEditedRecordIsSavedWithoutBeingTakenForARepeat()
        {
            frmNGCBestMaintain screen = null;
            ModalSteps dialog = null;
            string shownNbr = null;
            var said = app.Answering(() =>
            {
                screen = Open();
                // This test drives Edit from the selected cell, so the selection is cleared and
                // then only 7662's name cell is selected.
                DataGridViewRow row = screen.dgvNGCBest.Rows.Cast<DataGridViewRow>().Single(r => Convert.ToString(r.Cells["nbr"].Value) == "7662");
                screen.dgvNGCBest.ClearSelection();
                row.Cells["name"].Selected = true;
                dialog = ModalSteps.When<frmAddNewNGCBest>(d =>
                {
                    // The number shown in the dialog is captured to check that the dialog loaded
                    // the chosen record.
                    shownNbr = d.txtNbr.Text;
                    // Only the magnitude changes and the number stays 7662, so the repeat check
                    // must not count the record as a repeat of itself.
                    d.txtMag.Text = "8.6";
                    d.btnOK.PerformClick();
                    if (!d.mOK) d.btnCancel.PerformClick();
                });
                screen.btnEdit.PerformClick();
                // Save runs only after the edit dialog has closed.
                screen.btnSave.PerformClick();
                screen.Close();
            });
            dialog.Done();
            Assert.Equal("7662", shownNbr);
            Assert.Equal(new[] { "All changes saved" }, said);
            XElement saved = XDocument.Load(File_).Root.Elements("row").Single(r => (string)r.Element("nbr") == "7662");
            Assert.Equal("8.6", (string)saved.Element("magV"));
            // The name is kept as it was, which shows the edit preserved the fields it didn't
            // change.
            Assert.Equal("Blue Snowball", (string)saved.Element("name"));
        }
    }
}
