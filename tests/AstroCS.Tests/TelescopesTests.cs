using System.Data;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using AWBScopeCalculations;
using Xunit;

namespace AstroCS.Tests
{
    /// <summary>Setup - Maintain Telescopes keeps the user's telescopes in telescopes.xml and checks each one.</summary>
    [Collection("The program")]
    public class TelescopesTests
    {
        private readonly TheProgram app;

        public TelescopesTests(TheProgram pApp)
        {
            app = pApp;
        }

        /// <summary>Opens the screen from the menu and types a telescope into the grid's new row.</summary>
        private frmMaintainTelescopes OpenAndType(string pMake, string pModel, string pAperture, string pFRatio)
        {
            app.ClickMenu("mnuSetupTelescopes");
            frmMaintainTelescopes screen = app.Main.MdiChildren.OfType<frmMaintainTelescopes>().Single();
            DataGridView grid = screen.TelescopesDataGridView;
            grid.CurrentCell = grid.Rows[grid.NewRowIndex].Cells[0];
            DataGridViewRow row = grid.Rows.Cast<DataGridViewRow>().First(r => r.DataBoundItem is DataRowView v && v.Row.IsNull("make"));
            row.Cells["make"].Value = pMake;
            row.Cells["model"].Value = pModel;
            row.Cells["aperture"].Value = pAperture;
            row.Cells["fratio"].Value = pFRatio;
            return screen;
        }

        [Fact]
        public void ATelescopeAddedAndSavedIsThereWhenTheScreenIsOpenedAgain()
        {
            frmMaintainTelescopes screen = null;
            var said = app.Answering(() =>
            {
                screen = OpenAndType("Celestron", "C8", "203", "10");
                screen.btnSave.PerformClick();
            });
            Assert.Contains("All changes saved", said);
            app.OnUI(() =>
            {
                screen.Close();
                app.ClickMenu("mnuSetupTelescopes");
                frmMaintainTelescopes again = app.Main.MdiChildren.OfType<frmMaintainTelescopes>().Single();
                Assert.Contains(again.TelescopesDataGridView.Rows.Cast<DataGridViewRow>(),
                    r => (r.Cells["make"].Value as string) == "Celestron" && (r.Cells["aperture"].Value as string) == "203" && (r.Cells["fratio"].Value as string) == "10");
                again.Close();
            });
        }

        [Fact]
        public void AnApertureOfNoughtIsRefusedAndNotSaved()
        {
            string file = Path.Combine(app.UserFolder, "telescopes.xml");
            string before = File.ReadAllText(file);
            frmMaintainTelescopes screen = null;
            var said = app.Answering(() =>
            {
                screen = OpenAndType("Sky-Watcher", "Explorer", "0", "5");
                screen.btnSave.PerformClick();
            });
            Assert.Contains("Correct errors before attempting a save", said);
            Assert.DoesNotContain("All changes saved", said);
            app.OnUI(() =>
            {
                DataGridViewRow row = screen.TelescopesDataGridView.Rows.Cast<DataGridViewRow>().Single(r => (r.Cells["make"].Value as string) == "Sky-Watcher");
                Assert.Equal("Aperture must be between 1 and 99999", row.ErrorText);
                screen.Close();
            });
            Assert.Equal(before, File.ReadAllText(file));
        }
    }
}
