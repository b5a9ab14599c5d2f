/*
 * Sets up a WinForms DataGridView as a read-only, full-row-select table, with optional vertical
 * scrolling and one font size for its cells. It first wipes any existing rows and columns. Any
 * exception, including a null grid, goes to AwbMsg.MsgFatal with the method name.
 */
using System.Windows.Forms;
using System.Drawing;
using System.Reflection;
using EvroRio;

namespace AWBSolarSystem
{
    public sealed class dataGridUtils
    {

        public static void  initReadOnlyDataViewGrid(DataGridView pGrd, bool pscroll = false, int pFontSize = 10)
        {
            try
            {
                if ((pGrd == null))
                {
                    // The throw is caught below, so a null grid is reported through
                    // AwbMsg.MsgFatal like any other failure.
                    throw (new System.ArgumentNullException("pGrd"));
                }

                pGrd.ReadOnly = true;
                // With auto-generation off, binding a data source adds no columns, so callers must
                // add their own columns after this call.
                pGrd.AutoGenerateColumns = false;
                pGrd.AllowUserToAddRows = false;
                pGrd.AllowUserToDeleteRows = false;
                pGrd.AllowUserToOrderColumns = true;
                pGrd.AllowUserToResizeColumns = true;
                pGrd.AllowUserToResizeRows = true;
                pGrd.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
                pGrd.RowHeadersVisible = false;
                pGrd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
                pGrd.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised;
                pGrd.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.Aquamarine;

                if ((!pscroll))
                {
                    pGrd.ScrollBars = ScrollBars.None;
                }
                else
                {
                    pGrd.ScrollBars = ScrollBars.Vertical;
                }

                pGrd.Rows.Clear();
                pGrd.Columns.Clear();

                // Keeps the grid's current font family and changes only the size, in points; for
                // example, pFontSize 10 gives a 10-point regular font.
                Font fnt = new Font(pGrd.DefaultCellStyle.Font.FontFamily, pFontSize, FontStyle.Regular);
                pGrd.DefaultCellStyle.Font = fnt;
                pGrd.RowHeadersDefaultCellStyle.Font = fnt;
                pGrd.RowsDefaultCellStyle.Font = fnt;
            }
            catch (System.Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
