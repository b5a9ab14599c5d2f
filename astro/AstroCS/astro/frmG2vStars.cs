/*
 * Lets the user set the G2V star magnitude limit while seeing the list of stars. The limit starts
 * from the saved setting, and the star list is loaded and bound on Load. The numeric box drives
 * both the count label and the black or grey colouring of each row, which CellFormatting
 * recomputes after every change. Only OK writes the box's value back to ChartG2StarMagLimit.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;

namespace astro
{
    /// <summary>
    /// Sets the faintest magnitude of the G2V (sun-like) stars the charts show: the stars of
    /// DAL/G2Vstars.xml are listed brightest first, those the limit lets through in black, the
    /// others in grey; picking a star sets the limit to take it in. ChartG2StarMagLimit holds the
    /// limit (a whole magnitude, the charts show stars of that magnitude or brighter); it stays
    /// at the saved limit on Cancel.
    /// </summary>
    public class frmG2vStars : Form
    {
        /// <summary>
        /// Read when the form is constructed, so Cancel leaves the saved setting unchanged.
        /// </summary>
        public double ChartG2StarMagLimit = globalSettings.StarsG2StarMagLimit;

        private readonly DataAccessLayer dal = new DataAccessLayer();
        private List<G2VStars> stars = new List<G2VStars>();

        internal NumericUpDown nudMagLimit;
        internal DataGridView grdStars;
        internal Label lblShown;
        internal Button btnOK;
        internal Button btnCancel;
        private Label lblMagLimit;

        public frmG2vStars()
        {
            InitializeComponent();
        }

        private void InitializeComponent()
        {
            lblMagLimit = new Label();
            nudMagLimit = new NumericUpDown();
            lblShown = new Label();
            grdStars = new DataGridView();
            btnOK = new Button();
            btnCancel = new Button();
            ((System.ComponentModel.ISupportInitialize)nudMagLimit).BeginInit();
            ((System.ComponentModel.ISupportInitialize)grdStars).BeginInit();
            SuspendLayout();
            lblMagLimit.Location = new Point(10, 14);
            lblMagLimit.Size = new Size(230, 20);
            lblMagLimit.Text = "Show G2V stars to magnitude:";
            nudMagLimit.Location = new Point(244, 11);
            nudMagLimit.Maximum = 15;
            nudMagLimit.Minimum = 0;
            nudMagLimit.Name = "nudMagLimit";
            nudMagLimit.Size = new Size(50, 22);
            nudMagLimit.ValueChanged += nudMagLimit_ValueChanged;
            lblShown.Location = new Point(10, 42);
            lblShown.Name = "lblShown";
            lblShown.Size = new Size(420, 20);
            grdStars.AllowUserToAddRows = false;
            grdStars.AllowUserToDeleteRows = false;
            grdStars.ReadOnly = true;
            grdStars.RowHeadersVisible = false;
            grdStars.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            grdStars.MultiSelect = false;
            grdStars.AutoGenerateColumns = false;
            grdStars.Location = new Point(10, 66);
            grdStars.Name = "grdStars";
            grdStars.Size = new Size(420, 310);
            grdStars.Columns.Add(new DataGridViewTextBoxColumn { Name = "hip", HeaderText = "HIP", DataPropertyName = "hip", Width = 70 });
            grdStars.Columns.Add(new DataGridViewTextBoxColumn { Name = "raStr", HeaderText = "RA", DataPropertyName = "raStr", Width = 110 });
            grdStars.Columns.Add(new DataGridViewTextBoxColumn { Name = "decStr", HeaderText = "Dec", DataPropertyName = "decStr", Width = 110 });
            grdStars.Columns.Add(new DataGridViewTextBoxColumn { Name = "magV", HeaderText = "Mag", DataPropertyName = "magV", Width = 60 });
            grdStars.CellClick += grdStars_CellClick;
            grdStars.CellFormatting += grdStars_CellFormatting;
            btnOK.Location = new Point(286, 386);
            btnOK.Name = "btnOK";
            btnOK.Size = new Size(67, 27);
            btnOK.Text = "&OK";
            btnOK.Click += btnOK_Click;
            btnCancel.DialogResult = DialogResult.Cancel;
            btnCancel.Location = new Point(363, 386);
            btnCancel.Name = "btnCancel";
            btnCancel.Size = new Size(67, 27);
            btnCancel.Text = "&Cancel";
            AcceptButton = btnOK;
            CancelButton = btnCancel;
            ClientSize = new Size(440, 423);
            Controls.Add(lblMagLimit);
            Controls.Add(nudMagLimit);
            Controls.Add(lblShown);
            Controls.Add(grdStars);
            Controls.Add(btnOK);
            Controls.Add(btnCancel);
            Font = new Font("Microsoft Sans Serif", 9.75f);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmG2vStars";
            StartPosition = FormStartPosition.CenterParent;
            Text = "G2V Stars";
            Load += frmG2vStars_Load;
            ((System.ComponentModel.ISupportInitialize)nudMagLimit).EndInit();
            ((System.ComponentModel.ISupportInitialize)grdStars).EndInit();
            ResumeLayout(false);
        }

        private void frmG2vStars_Load(object sender, EventArgs e)
        {
            try
            {
                // A null result becomes an empty list, so ShowCount and the grid still work.
                stars = dal.getAllG2VStarsAsList(DataAccessLayer.XMLTagMagV) ?? new List<G2VStars>();
                grdStars.DataSource = stars;
                // NumericUpDown.Value throws outside 0 to 15, so the saved limit is clamped first;
                // for example, 17.3 becomes 15.
                nudMagLimit.Value = Math.Max(nudMagLimit.Minimum, Math.Min(nudMagLimit.Maximum, (decimal)ChartG2StarMagLimit));
                // Called directly because ValueChanged does not fire when the clamped value equals
                // the box's current value, such as a saved limit of 0.
                ShowCount();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void nudMagLimit_ValueChanged(object sender, EventArgs e)
        {
            ShowCount();
            // Repainting makes CellFormatting run again, so the row colours follow the new limit.
            grdStars.Invalidate();
        }

        private void ShowCount()
        {
            int shown = stars.Count(s => s.magV <= (double)nudMagLimit.Value);
            lblShown.Text = shown + " of " + stars.Count + " G2V stars are shown on the charts";
        }

        /// <summary>Picking a star sets the limit to the whole magnitude that takes it in.</summary>
        private void grdStars_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            try
            {
                // Ceiling brings the star inside the <= test: magV 7.3 gives a limit of 8. Min
                // keeps a star such as 15.2 (ceiling 16) at the maximum of 15.
                if (e.RowIndex >= 0 && grdStars.Rows[e.RowIndex].DataBoundItem is G2VStars star)
                    nudMagLimit.Value = Math.Min(nudMagLimit.Maximum, (decimal)Math.Ceiling(star.magV));
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void grdStars_CellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            if (e.RowIndex >= 0 && grdStars.Rows[e.RowIndex].DataBoundItem is G2VStars star)
                e.CellStyle.ForeColor = star.magV <= (double)nudMagLimit.Value ? Color.Black : Color.Gray;
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            ChartG2StarMagLimit = (double)nudMagLimit.Value;
            Close();
        }
    }
}
