using System.Diagnostics;
using System.Windows.Forms;

namespace AWBScopeCalculations {
	public partial class frmMaintainTelescopes : Form
	{
		private System.ComponentModel.IContainer components;

		//Form overrides dispose to clean up the component list.
		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try
			{
				if (disposing && components is not null)
				{
					components.Dispose();
				}
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		internal System.Windows.Forms.DataGridView TelescopesDataGridView;
		internal System.Windows.Forms.TextBox txtHelp;
		internal System.Data.DataSet DataSetTelescopesList;
		internal System.Windows.Forms.Button btnDelete;
		internal System.Windows.Forms.Button btnSave;
	}
}
