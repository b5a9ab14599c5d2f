/*
 * Sets up a WinForms DataGridView as a read-only display grid with full-row single selection.
 * Users cannot add, delete or reorder rows or columns and cannot resize rows. Row headers are
 * hidden, alternate rows are aquamarine, and cells use a 10-point regular font. Any existing rows
 * and columns are cleared. Because AutoGenerateColumns is off, the caller must add columns after
 * this call, and binding a data source will not create them. Exceptions go to AwbMsg.MsgFatal with
 * the method name.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Reflection;
using EvroRio;

namespace astro
{
internal class BasDataGridUtils
	{
		public void initReadOnlyDataViewGrid(System.Windows.Forms.DataGridView pGrd, bool pscroll = false)
		{
			try {
				// Read only 
				pGrd.ReadOnly = true;
				pGrd.AutoGenerateColumns = false;
				pGrd.AllowUserToAddRows = false;
				pGrd.AllowUserToDeleteRows = false;
				pGrd.AllowUserToOrderColumns = false;
				pGrd.AllowUserToResizeColumns = true;
				pGrd.AllowUserToResizeRows = false;
				pGrd.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
				pGrd.RowHeadersVisible = false;
				pGrd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
				pGrd.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised;
				pGrd.AlternatingRowsDefaultCellStyle.BackColor = Color.Aquamarine;
				pGrd.MultiSelect = false;
				// Header cell styles only take effect once visual styles for headers are turned
				// off.
				pGrd.EnableHeadersVisualStyles = false;
				// Prevent colour change on header with focus
				pGrd.ColumnHeadersDefaultCellStyle.SelectionBackColor = pGrd.ColumnHeadersDefaultCellStyle.BackColor;
				pGrd.ColumnHeadersDefaultCellStyle.SelectionForeColor = pGrd.ColumnHeadersDefaultCellStyle.ForeColor;

				// Set scroll bars
				if (!pscroll) {
					// With no scroll bars, rows beyond the visible height cannot be reached, so
					// callers with long lists pass pscroll true (vertical only).
					pGrd.ScrollBars = System.Windows.Forms.ScrollBars.None;
				}
				else {
					pGrd.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
				}

				// Clear the dataset and headings
				pGrd.Rows.Clear();
				pGrd.Columns.Clear();

				// Grid font size
				System.Drawing.Font newFont = new System.Drawing.Font(pGrd.DefaultCellStyle.Font.FontFamily, 10F, FontStyle.Regular);
				pGrd.DefaultCellStyle.Font = newFont;
				pGrd.RowHeadersDefaultCellStyle.Font = newFont;
				pGrd.RowsDefaultCellStyle.Font = newFont;
			}
			catch (Exception ex) {
				AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}
	}
}
