/*
 * Lets the user pick a city and hands back its coordinates through public fields. On load, the
 * world cities are read through the data access layer. The distinct countries among the first
 * citiesNbr entries of the shared ChartObjectsDataSets.cities array then fill the combo box.
 * Selecting a country fills the grid with that country's cities. OK, or a double-click on a row,
 * copies the current row's coordinates and sets exitOK.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using AWBDALLib;
using EvroRio;

namespace astro
{
    /// <summary>
    /// Picks the observing place by country and city from the world cities list (DAL/worldcities.xml).
    /// On OK exitOK is set and longitude / latitude hold the city's place in decimal degrees, east
    /// and north positive; Cancel leaves exitOK false.
    /// </summary>
    public class frmCities : Form
    {
        public bool exitOK;
        public double longitude;
        public double latitude;

        private readonly DataAccessLayer dal = new DataAccessLayer();

        internal ComboBox cbCountry;
        internal DataGridView grdCities;
        internal Button btnOK;
        internal Button btnCancel;
        private Label lblCountry;

        public frmCities()
        {
            InitializeComponent();
        }

        private void InitializeComponent()
        {
            lblCountry = new Label();
            cbCountry = new ComboBox();
            grdCities = new DataGridView();
            btnOK = new Button();
            btnCancel = new Button();
            ((System.ComponentModel.ISupportInitialize)grdCities).BeginInit();
            SuspendLayout();
            lblCountry.Location = new Point(10, 14);
            lblCountry.Size = new Size(70, 20);
            lblCountry.Text = "Country:";
            cbCountry.DropDownStyle = ComboBoxStyle.DropDownList;
            cbCountry.Location = new Point(84, 10);
            cbCountry.Name = "cbCountry";
            cbCountry.Size = new Size(340, 24);
            cbCountry.SelectedIndexChanged += cbCountry_SelectedIndexChanged;
            grdCities.AllowUserToAddRows = false;
            grdCities.AllowUserToDeleteRows = false;
            grdCities.ReadOnly = true;
            grdCities.RowHeadersVisible = false;
            grdCities.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            grdCities.MultiSelect = false;
            grdCities.AutoGenerateColumns = false;
            grdCities.Location = new Point(10, 44);
            grdCities.Name = "grdCities";
            grdCities.Size = new Size(414, 330);
            grdCities.Columns.Add(new DataGridViewTextBoxColumn { Name = "city", HeaderText = "City", DataPropertyName = "city", Width = 170 });
            grdCities.Columns.Add(new DataGridViewTextBoxColumn { Name = "latitudeStr", HeaderText = "Latitude", DataPropertyName = "latitudeStr", Width = 110 });
            grdCities.Columns.Add(new DataGridViewTextBoxColumn { Name = "longitudeStr", HeaderText = "Longitude", DataPropertyName = "longitudeStr", Width = 110 });
            grdCities.CellDoubleClick += grdCities_CellDoubleClick;
            btnOK.Location = new Point(280, 384);
            btnOK.Name = "btnOK";
            btnOK.Size = new Size(67, 27);
            btnOK.Text = "&OK";
            btnOK.Click += btnOK_Click;
            btnCancel.DialogResult = DialogResult.Cancel;
            btnCancel.Location = new Point(357, 384);
            btnCancel.Name = "btnCancel";
            btnCancel.Size = new Size(67, 27);
            btnCancel.Text = "&Cancel";
            AcceptButton = btnOK;
            CancelButton = btnCancel;
            ClientSize = new Size(434, 421);
            Controls.Add(lblCountry);
            Controls.Add(cbCountry);
            Controls.Add(grdCities);
            Controls.Add(btnOK);
            Controls.Add(btnCancel);
            Font = new Font("Microsoft Sans Serif", 9.75f);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmCities";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Select City";
            Load += frmCities_Load;
            ((System.ComponentModel.ISupportInitialize)grdCities).EndInit();
            ResumeLayout(false);
        }

        private void frmCities_Load(object sender, EventArgs e)
        {
            try
            {
                dal.getAllWorldCities();
                // Distinct compares case-sensitively but the sort ignores case, so names that
                // differ only in case stay as separate entries.
                var countries = ChartObjectsDataSets.cities.Take(ChartObjectsDataSets.citiesNbr).Select(c => c.country).Distinct().OrderBy(c => c, StringComparer.OrdinalIgnoreCase).ToArray();
                cbCountry.Items.AddRange(countries);
                // Setting SelectedIndex raises SelectedIndexChanged, which fills the grid; with no
                // countries the grid stays empty.
                if (cbCountry.Items.Count > 0)
                    cbCountry.SelectedIndex = 0;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void cbCountry_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                string country = (string)cbCountry.SelectedItem;
                var cities = new List<cityList>();
                for (int i = 0; i < ChartObjectsDataSets.citiesNbr; i++)
                {
                    ChartObjectsDataSets.CityType c = ChartObjectsDataSets.cities[i];
                    if (c.country == country)
                        cities.Add(new cityList(c.country, c.city, Convert.ToDouble(c.longitude, CultureInfo.InvariantCulture), Convert.ToDouble(c.latitude, CultureInfo.InvariantCulture)));
                }
                grdCities.DataSource = cities.OrderBy(c => c.city, StringComparer.OrdinalIgnoreCase).ToList();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void grdCities_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            // RowIndex -1 is the column header, so a double-click there does not accept a city.
            if (e.RowIndex >= 0)
                btnOK_Click(sender, e);
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            try
            {
                // CurrentRow is null when the chosen country has no cities.
                if (grdCities.CurrentRow == null || !(grdCities.CurrentRow.DataBoundItem is cityList city))
                {
                    AwbMsg.MsgOK("No city selected - please select one", "");
                    return;
                }
                longitude = Convert.ToDouble(city.longitude, CultureInfo.InvariantCulture);
                latitude = Convert.ToDouble(city.latitude, CultureInfo.InvariantCulture);
                exitOK = true;
                // Closing a modal form without a DialogResult makes ShowDialog return Cancel, so
                // callers must test exitOK to learn whether a city was chosen.
                Close();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
