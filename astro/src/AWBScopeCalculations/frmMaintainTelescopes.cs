/*
 * Lets the user edit the telescope list kept in telescopes.xml, in an AstroWorkBench folder under
 * the user's application data. Load reads the XML into DataSetTelescopesList and copies the rows
 * of its "row" table into the grid. Edits are checked per cell (make, model) and per row (all four
 * columns), with messages left in ErrorText. Save copies every grid row back into the emptied
 * table and writes the file only when no cell carries an error.
 */
using System;
using System.Diagnostics;
using System.Reflection;
using System.Windows.Forms;

namespace AWBScopeCalculations {
	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public partial class frmMaintainTelescopes : System.Windows.Forms.Form {

		public frmMaintainTelescopes() : base() {
			InitializeComponent();

		}

		private void FrmMaintainTelescopes_Load(System.Object sender, System.EventArgs e)
		{
			try
			{
				// ReadXml builds the "row" table and its columns from the file. The header renames
				// below expect make, model, aperture and fratio; if one is missing, the load ends
				// through the catch.
				var s = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\AstroWorkBench\telescopes.xml";
				DataSetTelescopesList.ReadXml(s);
				// "row" is the table named after the repeating XML element. The grid holds copies of
				// its rows, not a binding: Mono's bound grid adds a blank row beside the one typed
				// into its new row, and a second one typed in is bound to nothing.
				foreach (System.Data.DataColumn c in DataSetTelescopesList.Tables["row"].Columns) TelescopesDataGridView.Columns.Add(c.ColumnName, c.ColumnName);
				foreach (System.Data.DataRow r in DataSetTelescopesList.Tables["row"].Rows) TelescopesDataGridView.Rows.Add(r.ItemArray);
				TelescopesDataGridView.Columns["make"].HeaderText = "Make";
				TelescopesDataGridView.Columns["model"].HeaderText = "Model";
                TelescopesDataGridView.Columns["aperture"].HeaderText = "Aperture (mm)";
				TelescopesDataGridView.Columns["fratio"].HeaderText = "F-ratio";
				TelescopesDataGridView.Refresh();
			}
			catch (Exception ex)
			{
				EvroRio.AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}

		private void TelescopesDataGridView_CellEnter(System.Object sender, System.Windows.Forms.DataGridViewCellEventArgs e)
		{
			try
			{
				string strCol = TelescopesDataGridView.Columns[e.ColumnIndex].Name;
				// Columns without a case leave the previous help text showing.
				switch (strCol)
				{
					case "make":
						txtHelp.Text = "Enter the manufacturer of the scope";
						break;
					case "model":
						txtHelp.Text = "Enter the description";
						break;
					case "aperture":
						txtHelp.Text = "Enter the aperture in mm";
						break;
					case "fratio":
						txtHelp.Text = "Enter the focal ratio";
						break;
				}

			}
			catch (Exception ex)
			{
				EvroRio.AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}

		/// <summary>
		/// Never cancels the edit; it only marks an empty make or model. The error is cleared first
		/// so that a corrected value loses its old message. Aperture and focal ratio are checked
		/// only by the row checks.
		/// </summary>
		private void TelescopesDataGridView_CellValidating(System.Object sender, System.Windows.Forms.DataGridViewCellValidatingEventArgs e)
		{
			try
			{
				string ls = "";

				ls = e.FormattedValue.ToString();
				TelescopesDataGridView.Rows[e.RowIndex].Cells[e.ColumnIndex].ErrorText = null;

				if (TelescopesDataGridView.Columns[e.ColumnIndex].Name == "make")
				{
					if (ls.Length == 0)
					{
						TelescopesDataGridView.Rows[e.RowIndex].Cells[e.ColumnIndex].ErrorText = "Please enter a make";
					}
				}

				if (TelescopesDataGridView.Columns[e.ColumnIndex].Name == "model")
				{
					if (ls.Length == 0)
					{
						TelescopesDataGridView.Rows[e.RowIndex].Cells[e.ColumnIndex].ErrorText = "Please enter a model";
					}
				}
			}
			catch (Exception ex)
			{
				EvroRio.AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}

		private void TelescopesDataGridView_DataError(System.Object sender, System.Windows.Forms.DataGridViewDataErrorEventArgs e)
		{
			try
			{
                EvroRio.AwbMsg.MsgOK("Data Error, please change value or cancel editing via the Escape Key. \r\n\r\nError Text: " + e.Exception.Message, "AWB Scope Calculations");
				// Stops the grid from raising the conversion error itself once the message has
				// been shown.
				e.ThrowException = false;
			}
			catch (Exception ex)
			{
				EvroRio.AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}

		private void TelescopesDataGridView_RowValidating(System.Object sender, System.Windows.Forms.DataGridViewCellCancelEventArgs e)
		{
			try
			{
				var r = TelescopesDataGridView.Rows[e.RowIndex];
				TelescopesDataGridView.Rows[e.RowIndex].ErrorText = null;

				// Unchanged rows pass without checks, so a loaded row with bad values is caught
				// only by Save.
				if (!TelescopesDataGridView.IsCurrentRowDirty)
					return;

				DataGridViewCell cell0 = r.Cells[TelescopesDataGridView.Columns["make"].Index];
				DataGridViewCell cell1 = r.Cells[TelescopesDataGridView.Columns["model"].Index];
				DataGridViewCell cell2 = r.Cells[TelescopesDataGridView.Columns["aperture"].Index];
				DataGridViewCell cell3 = r.Cells[TelescopesDataGridView.Columns["fratio"].Index];

				// The || chain stops at the first failing check, so only that cell gets a message.
				// For example, an empty make with aperture 0 marks only the make. Cancel keeps the
				// user in the row.
				e.Cancel = !IsMakeGood(ref cell0) || !IsModelGood(ref cell1) || !IsApertureGood(ref cell2) || !IsFratioGood(ref cell3);
			}
			catch (Exception ex)
			{
				EvroRio.AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}

		/// <summary>
		/// Convert.ToString turns a null value into an empty string, so an untouched cell fails
		/// like an empty one. On failure the same text is set on the cell and on its row.
		/// </summary>
		private bool IsMakeGood(ref DataGridViewCell cell)
		{
			try
			{
				cell.ErrorText = null;
				if (Convert.ToString(cell.Value).Length == 0)
				{
					cell.ErrorText = "Please enter a make";
					TelescopesDataGridView.Rows[cell.RowIndex].ErrorText = "Please enter a make";
					return false;
				}
				else
				{
					return true;
				}
			}
			catch (Exception ex)
			{
				EvroRio.AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
			return false;
		}

		/// <summary>
		/// Same rule as IsMakeGood, for the model column.
		/// </summary>
		private bool IsModelGood(ref DataGridViewCell cell)
		{
			try
			{
				cell.ErrorText = null;
				if (Convert.ToString(cell.Value).Length == 0)
				{
					cell.ErrorText = "Please enter a model";
					TelescopesDataGridView.Rows[cell.RowIndex].ErrorText = "Please enter a model";
					return false;
				}
				else
				{
					return true;
				}
			}
			catch (Exception ex)
			{
				EvroRio.AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
			return false;
		}

		/// <summary>
		/// Accepts whole numbers from 1 to 99999 in invariant culture: "250" passes and "0" fails
		/// the range, while "12.5" or "abc" throw FormatException and get the format message. A
		/// value too large for int throws OverflowException, which only the outer catch takes, so
		/// it is reported as fatal and false is returned.
		/// </summary>
		private bool IsApertureGood(ref DataGridViewCell cell)
		{
			try
			{
				cell.ErrorText = null;

				if (cell.Value is null)
				{
                    cell.ErrorText = "Please enter the aperture in mm";
					TelescopesDataGridView.Rows[cell.RowIndex].ErrorText = "Please enter the aperture in mm";
					return false;
				}

				try
				{
                    int valInt = int.Parse(cell.Value.ToString(), System.Globalization.CultureInfo.InvariantCulture);
                    if ((Convert.ToInt32(cell.Value.ToString(), System.Globalization.CultureInfo.InvariantCulture) < 1) | (Convert.ToInt32(cell.Value.ToString(), System.Globalization.CultureInfo.InvariantCulture) > 99999))
					{
                        cell.ErrorText = "Aperture must be between 1 and 99999";
                        TelescopesDataGridView.Rows[cell.RowIndex].ErrorText = "Aperture must be between 1 and 99999";
						return false;
					}
				}
				catch (FormatException)
				{
                    cell.ErrorText = "Invalid format - aperture must be a number";
					TelescopesDataGridView.Rows[cell.RowIndex].ErrorText = "Invalid format - aperture must be a number";
					return false;
				}

				return true;
			}
			catch (Exception ex)
			{
				EvroRio.AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
			return false;
		}

		/// <summary>
		/// Same pattern for a float from 1 to 99.99 in invariant culture, with a point as the
		/// decimal separator: "4.5" passes and "0.8" fails the range.
		/// </summary>
		private bool IsFratioGood(ref DataGridViewCell cell)
		{
			try
			{
				cell.ErrorText = null;

				if (cell.Value is null)
				{
					cell.ErrorText = "Please enter the focal ratio";
					TelescopesDataGridView.Rows[cell.RowIndex].ErrorText = "Please enter the focal ratio";
					return false;
				}

				try
				{
                    float valInt = float.Parse(cell.Value.ToString(), System.Globalization.CultureInfo.InvariantCulture);
                    if ((Convert.ToSingle(cell.Value.ToString(), System.Globalization.CultureInfo.InvariantCulture) < 1) | (Convert.ToSingle(cell.Value.ToString(), System.Globalization.CultureInfo.InvariantCulture) > 99.99))
					{
                        cell.ErrorText = "Focal ratio must be between 1 and 99.99";
                        TelescopesDataGridView.Rows[cell.RowIndex].ErrorText = "Focal ratio must be between 1 and 99.99";
						return false;
					}
				}
				catch (FormatException)
				{
					cell.ErrorText = "Invalid format - focal ratio must be a number";
					TelescopesDataGridView.Rows[cell.RowIndex].ErrorText = "Invalid format - focal ratio must be a number";
					return false;
				}

				return true;
			}
			catch (Exception ex)
			{
				EvroRio.AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
			return false;
		}

		private void FrmMaintainTelescopes_Closing(System.Object sender, System.ComponentModel.CancelEventArgs e)
		{
			try
			{
				DataSetTelescopesList.Dispose();
			}
			catch (Exception ex)
			{
				EvroRio.AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}


		private void BtnSave_Click(System.Object sender, System.EventArgs e)
		{
			try
			{
				// Runs validation for the focused control, so a cell still being edited is
				// validated before the rows are read.
				this.Validate();
				// Mono's grid raises no RowValidating, so every row of the grid gets the row checks
				// here too, and is copied back into the table that is written.
				DataSetTelescopesList.Tables["row"].Rows.Clear();
				foreach (DataGridViewRow r in TelescopesDataGridView.Rows)
				{
					// The placeholder row for new entries holds no data.
					if (r.IsNewRow)
						continue;
					r.ErrorText = null;
					DataGridViewCell make = r.Cells["make"], model = r.Cells["model"], aperture = r.Cells["aperture"], fratio = r.Cells["fratio"];
					// Kept only for the error texts it leaves; as in RowValidating, checking stops
					// at the first bad cell.
					_ = IsMakeGood(ref make) && IsModelGood(ref model) && IsApertureGood(ref aperture) && IsFratioGood(ref fratio);
					// Rows.Add takes values by position, so the table's columns must be in the
					// order make, model, aperture, fratio. Invalid rows are added too; they only
					// stop the write below.
					DataSetTelescopesList.Tables["row"].Rows.Add(make.Value, model.Value, aperture.Value, fratio.Value);
				}

				// The table has already been refilled, so on error the in-memory data set holds
				// the grid's values while the file keeps the old ones.
				if (DoesGridHaveErrors())
				{
					EvroRio.AwbMsg.MsgOK("Correct errors before attempting a save", "AWB Scope Calculations");
					return;
				}

				var filename = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\AstroWorkBench\telescopes.xml";
				DataSetTelescopesList.WriteXml(filename);
                EvroRio.AwbMsg.MsgOK("All changes saved", "AWB Scope Calculations");
			}
			catch (Exception ex)
			{
                // Save failures, such as a missing folder, are shown as a plain message rather
                // than through MsgFatal.
                EvroRio.AwbMsg.MsgOK(ex.Message, "AWB Scope Calculations");
			}
		}

		/// <summary>
		/// Looks only at cell error texts. Every check that sets a row text also sets a cell text,
		/// so each failed check is found. The first error found ends both loops.
		/// </summary>
		private bool DoesGridHaveErrors()
		{
			bool blErrors = false;
			foreach (DataGridViewRow r in TelescopesDataGridView.Rows)
			{
				foreach (DataGridViewCell c in r.Cells)
				{
					if (!string.IsNullOrEmpty(c.ErrorText))
					{
						blErrors = true;
						break;
					}
				}
				if (blErrors)
					break;
			}
			return blErrors;
		}
		private void BtnDelete_Click(System.Object sender, System.EventArgs e)
		{
			try
			{
				// The count includes the grid's new-entry row, so 2 means only one telescope is
				// left.
				if (TelescopesDataGridView.Rows.Count == 2)
				{
                    EvroRio.AwbMsg.MsgOK("You cannot delete the last record, at least one telescope must be defined", "AWB Scope Calculations");
					return;
				}
				// Removing the new-entry row, or having no current row, throws, and the catch
				// below shows the message.
				TelescopesDataGridView.Rows.RemoveAt(TelescopesDataGridView.CurrentRow.Index);
			}
			catch (Exception ex)
			{
                EvroRio.AwbMsg.MsgOK(ex.Message, "AWB Scope Calculations");
			}
		}

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent() {
			var alternatingRowStyle = new System.Windows.Forms.DataGridViewCellStyle();
			var resources = new System.ComponentModel.ComponentResourceManager(typeof(frmMaintainTelescopes));
			TelescopesDataGridView = new System.Windows.Forms.DataGridView();
			TelescopesDataGridView.CellEnter += new System.Windows.Forms.DataGridViewCellEventHandler(TelescopesDataGridView_CellEnter);
			TelescopesDataGridView.CellValidating += new System.Windows.Forms.DataGridViewCellValidatingEventHandler(TelescopesDataGridView_CellValidating);
			TelescopesDataGridView.DataError += new System.Windows.Forms.DataGridViewDataErrorEventHandler(TelescopesDataGridView_DataError);
			TelescopesDataGridView.RowValidating += new System.Windows.Forms.DataGridViewCellCancelEventHandler(TelescopesDataGridView_RowValidating);
			txtHelp = new System.Windows.Forms.TextBox();
			DataSetTelescopesList = new System.Data.DataSet();
			btnDelete = new System.Windows.Forms.Button();
			btnDelete.Click += new System.EventHandler(BtnDelete_Click);
			btnSave = new System.Windows.Forms.Button();
			btnSave.Click += new System.EventHandler(BtnSave_Click);
			((System.ComponentModel.ISupportInitialize)TelescopesDataGridView).BeginInit();
			((System.ComponentModel.ISupportInitialize)DataSetTelescopesList).BeginInit();
			this.SuspendLayout();
			//
			//TelescopesDataGridView
			//
			TelescopesDataGridView.AllowUserToResizeColumns = false;
			TelescopesDataGridView.AllowUserToResizeRows = false;
			alternatingRowStyle.BackColor = System.Drawing.Color.FromArgb(192, 255, 255);
			TelescopesDataGridView.AlternatingRowsDefaultCellStyle = alternatingRowStyle;
			TelescopesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			TelescopesDataGridView.Location = new System.Drawing.Point(3, 2);
			TelescopesDataGridView.Name = "TelescopesDataGridView";
			TelescopesDataGridView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
			TelescopesDataGridView.Size = new System.Drawing.Size(504, 345);
			TelescopesDataGridView.TabIndex = 0;
			//
			//txtHelp
			//
			txtHelp.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			txtHelp.Location = new System.Drawing.Point(0, 393);
			txtHelp.Margin = new System.Windows.Forms.Padding(5);
			txtHelp.Name = "txtHelp";
			txtHelp.ReadOnly = true;
			txtHelp.Size = new System.Drawing.Size(511, 21);
			txtHelp.TabIndex = 3;
			//
			//DataSetTelescopesList
			//
			DataSetTelescopesList.DataSetName = "NewDataSet";
			//
			//btnDelete
			//
			btnDelete.Location = new System.Drawing.Point(197, 352);
			btnDelete.Name = "btnDelete";
			btnDelete.Size = new System.Drawing.Size(143, 33);
			btnDelete.TabIndex = 1;
			btnDelete.Text = "Delete Current Row";
			btnDelete.UseVisualStyleBackColor = true;
			//
			//btnSave
			//
			btnSave.Location = new System.Drawing.Point(351, 352);
			btnSave.Name = "btnSave";
			btnSave.Size = new System.Drawing.Size(156, 33);
			btnSave.TabIndex = 2;
			btnSave.Text = "Save All Changes";
			btnSave.UseVisualStyleBackColor = true;
			//
			//frmMaintainTelescopes
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(7f, 15f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(512, 414);
			this.Controls.Add(btnSave);
			this.Controls.Add(btnDelete);
			this.Controls.Add(txtHelp);
			this.Controls.Add(TelescopesDataGridView);
			this.Font = new System.Drawing.Font("Microsoft Sans Serif", 9f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
			this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
			this.MaximizeBox = false;
			this.Name = "frmMaintainTelescopes";
			this.Text = "MaintainTelescopes";
			((System.ComponentModel.ISupportInitialize)TelescopesDataGridView).EndInit();
			((System.ComponentModel.ISupportInitialize)DataSetTelescopesList).EndInit();
			this.Load += new System.EventHandler(FrmMaintainTelescopes_Load);
			this.Closing += new System.ComponentModel.CancelEventHandler(FrmMaintainTelescopes_Closing);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
