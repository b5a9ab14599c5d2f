/*
 * Drives Setup - Maintain Telescopes in the running program as a user would: the screen is opened
 * from the menu, rows are typed into the grid's new row, and Save or Delete is pressed inside
 * Answering, which returns the message boxes' texts. The grid's makes are then compared with the
 * make elements read back from telescopes.xml in the program's user folder. A valid save is
 * followed by a delete and a reopen. An aperture of 0 must produce a row error and leave the
 * file's text unchanged.
 */
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using AWBScopeCalculations;
using Xunit;

namespace AstroCS.Tests
{
    /// <summary>Setup - Maintain Telescopes keeps the user's telescopes in telescopes.xml and checks each one.</summary>
    [Collection("The program")]
    public class TelescopesTests
    {
        /// <summary>
        /// The fixture is shared by the whole collection, so one program and user folder serve
        /// every test, and rows saved by one test stay for the next.
        /// </summary>
        private readonly TheProgram app;

        public TelescopesTests(TheProgram pApp)
        {
            app = pApp;
        }

        /// <summary>
        /// Opens the screen from the menu and types each telescope into the grid's new row as a
        /// user does: cell by cell, moving on after each.
        /// </summary>
        private frmMaintainTelescopes OpenAndType(params string[][] pTelescopes)
        {
            app.ClickMenu("mnuSetupTelescopes");
            frmMaintainTelescopes screen = app.Main.MdiChildren.OfType<frmMaintainTelescopes>().Single();
            DataGridView grid = screen.TelescopesDataGridView;
            foreach (string[] t in pTelescopes)
            {
                int row = grid.NewRowIndex;
                for (int i = 0; i < t.Length; i++)
                {
                    // Moving the current cell ends the edit of the previous one; BeginEdit(true)
                    // creates the EditingControl whose text is then replaced.
                    grid.CurrentCell = grid.Rows[row].Cells[i];
                    grid.BeginEdit(true);
                    grid.EditingControl.Text = t[i];
                }
                // Moving to the new row's first cell commits the typed row, so NewRowIndex points
                // past it for the next telescope.
                grid.CurrentCell = grid.Rows[grid.NewRowIndex].Cells[0];
            }
            return screen;
        }

        private static List<string> Makes(DataGridView pGrid) =>
            pGrid.Rows.Cast<DataGridViewRow>().Where(r => !r.IsNewRow).Select(r => r.Cells["make"].Value as string).ToList();

        private List<string> SavedMakes() =>
            XDocument.Load(Path.Combine(app.UserFolder, "telescopes.xml")).Root.Elements("row").Select(r => (string)r.Element("make")).ToList();

        [Fact]
        public void TwoTelescopesTypedInAreSavedAndTheOneDeletedIsGone()
        {
            frmMaintainTelescopes screen = null;
            List<string> shown = null;
            var said = app.Answering(() =>
            {
                screen = OpenAndType(new[] { "Celestron", "C8", "203", "10" }, new[] { "Meade", "LX200", "254", "10" });
                screen.btnSave.PerformClick();
                shown = Makes(screen.TelescopesDataGridView);
            });
            Assert.Equal(new[] { "All changes saved" }, said);
            // The rows written are those on screen, the two typed in among them, and no blank one.
            Assert.Equal(shown, SavedMakes());
            // Only the last two rows are checked, since earlier tests may have saved telescopes
            // before these.
            Assert.Equal(new[] { "Celestron", "Meade" }, shown.Skip(shown.Count - 2));
            said = app.Answering(() =>
            {
                DataGridView grid = screen.TelescopesDataGridView;
                // The Meade row is made current before Delete is pressed.
                grid.CurrentCell = grid.Rows.Cast<DataGridViewRow>().Single(r => (r.Cells["make"].Value as string) == "Meade").Cells["model"];
                screen.btnDelete.PerformClick();
                screen.btnSave.PerformClick();
                screen.Close();
            });
            Assert.Equal(new[] { "All changes saved" }, said);
            Assert.DoesNotContain("Meade", SavedMakes());
            Assert.Contains("Celestron", SavedMakes());
            app.OnUI(() =>
            {
                app.ClickMenu("mnuSetupTelescopes");
                frmMaintainTelescopes again = app.Main.MdiChildren.OfType<frmMaintainTelescopes>().Single();
                Assert.Equal(SavedMakes(), Makes(again.TelescopesDataGridView));
                again.Close();
            });
        }

        [Fact]
        public void AnApertureOfNoughtIsRefusedAndNotSaved()
        {
            string file = Path.Combine(app.UserFolder, "telescopes.xml");
            // The text before the edit is kept, so the last assertion can show that the refused
            // save wrote nothing.
            string before = File.ReadAllText(file);
            frmMaintainTelescopes screen = null;
            var said = app.Answering(() =>
            {
                screen = OpenAndType(new[] { "Sky-Watcher", "Explorer", "0", "5" });
                screen.btnSave.PerformClick();
            });
            Assert.Contains("Correct errors before attempting a save", said);
            Assert.DoesNotContain("All changes saved", said);
            app.OnUI(() =>
            {
                DataGridViewRow row = screen.TelescopesDataGridView.Rows.Cast<DataGridViewRow>().Single(r => (r.Cells["make"].Value as string) == "Sky-Watcher");
                // The message sits on the row, not in a box; Save itself reports the error in a
                // box.
                Assert.Equal("Aperture must be between 1 and 99999", row.ErrorText);
                screen.Close();
            });
            Assert.Equal(before, File.ReadAllText(file));
        }
    }
}
