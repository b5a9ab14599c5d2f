using My;
using System;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;
using ObneFen;
using AWBDALLib;

namespace astro
{
    /// <summary>
    /// The faint stars of the UCAC4 catalogue in a field around an RA/Dec (UCAC4Utils.showUCAC4Form
    /// sets the fields before Show). The field is drawn in gnomonic projection, north up, east
    /// left, each star sized by its magnitude, with the CCD's field of view when asked for. Opened
    /// from the main menu, the centre can be changed and is remembered in the settings.
    /// </summary>
    public class frmChartUCAC4StarsView : Form
    {
        public UCAC4Utils.invokeFrom mInvokedFrom;
        public bool mConstSpan0Hrs;
        /// <summary>Centre RA in hours and Dec in degrees.</summary>
        public float mRACentre;
        public float mDecCentre;
        /// <summary>Width of the field in degrees.</summary>
        public double mFOVdegrees;
        public bool mUCAC4showCCDFOV;
        /// <summary>CCD field of view in arc seconds.</summary>
        public int mUCAC4showCCDFOVX;
        public int mUCAC4showCCDFOVY;

        internal PictureBox picStars;
        internal Panel pnlTop;
        internal Label lblRA;
        internal TextBox txtRA;
        internal Label lblDec;
        internal TextBox txtDec;
        internal Button btnShow;
        internal Label lblStatus;

        public frmChartUCAC4StarsView()
        {
            InitializeComponent();
        }

        private void InitializeComponent()
        {
            picStars = new PictureBox();
            pnlTop = new Panel();
            lblRA = new Label();
            txtRA = new TextBox();
            lblDec = new Label();
            txtDec = new TextBox();
            btnShow = new Button();
            lblStatus = new Label();
            pnlTop.SuspendLayout();
            SuspendLayout();
            lblRA.Location = new Point(8, 10);
            lblRA.Size = new Size(60, 20);
            lblRA.Text = "RA (hrs)";
            txtRA.Location = new Point(70, 7);
            txtRA.Size = new Size(70, 20);
            lblDec.Location = new Point(150, 10);
            lblDec.Size = new Size(60, 20);
            lblDec.Text = "Dec (deg)";
            txtDec.Location = new Point(212, 7);
            txtDec.Size = new Size(70, 20);
            btnShow.Location = new Point(292, 5);
            btnShow.Size = new Size(60, 24);
            btnShow.Text = "&Show";
            btnShow.Click += btnShow_Click;
            lblStatus.Location = new Point(362, 10);
            lblStatus.Size = new Size(330, 20);
            pnlTop.Controls.AddRange(new Control[] { lblRA, txtRA, lblDec, txtDec, btnShow, lblStatus });
            pnlTop.Dock = DockStyle.Top;
            pnlTop.Height = 36;
            picStars.BackColor = Color.Black;
            picStars.Dock = DockStyle.Fill;
            ClientSize = new Size(700, 736);
            Controls.Add(picStars);
            Controls.Add(pnlTop);
            Name = "frmChartUCAC4StarsView";
            Text = "UCAC4 Stars";
            Load += frmChartUCAC4StarsView_Load;
            FormClosed += frmChartUCAC4StarsView_FormClosed;
            pnlTop.ResumeLayout(false);
            pnlTop.PerformLayout();
            ResumeLayout(false);
        }

        private void frmChartUCAC4StarsView_Load(object sender, EventArgs e)
        {
            try
            {
                // Only the main menu's view chooses its own centre; from a chart the centre is the
                // chart's object.
                txtRA.ReadOnly = txtDec.ReadOnly = mInvokedFrom != UCAC4Utils.invokeFrom.mainMenu;
                btnShow.Visible = mInvokedFrom == UCAC4Utils.invokeFrom.mainMenu;
                // The picture is sized by docking, so the field is drawn once the layout is done
                // and again whenever the picture changes size.
                PerformLayout();
                DrawStars();
                picStars.SizeChanged += (s, ev) => DrawStars();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnShow_Click(object sender, EventArgs e)
        {
            try
            {
                if (!double.TryParse(txtRA.Text, NumberStyles.Float, CultureInfo.InvariantCulture, out double ra) || ra < 0 || ra >= 24 ||
                    !double.TryParse(txtDec.Text, NumberStyles.Float, CultureInfo.InvariantCulture, out double dec) || dec < -90 || dec > 90)
                {
                    AwbMsg.MsgOK("Enter the RA in decimal hours (0 to 24) and the Dec in decimal degrees (-90 to +90)", "UCAC4 Stars");
                    return;
                }
                mRACentre = (float)ra;
                mDecCentre = (float)dec;
                globalSettings.SetUCAC4MainMenuRADEC(ra, dec);
                DrawStars();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Queries the cone that holds the field and draws each star found. The scale puts the
        /// field's width across the shorter side of the picture.
        /// </summary>
        private void DrawStars()
        {
            if (picStars.Width < 10 || picStars.Height < 10) return;
            txtRA.Text = mRACentre.ToString("0.0000", CultureInfo.InvariantCulture);
            txtDec.Text = mDecCentre.ToString("0.0000", CultureInfo.InvariantCulture);
            Text = "UCAC4 Stars - RA " + mRACentre.ToString("0.000", CultureInfo.InvariantCulture) + "h Dec " + mDecCentre.ToString("+0.000;-0.000", CultureInfo.InvariantCulture) + "\u00b0";

            FieldValidation.UtlChangeCursor(FieldValidation.Working);
            int total = UCAC4Utils.getUCAC4stars(mRACentre, mDecCentre, mFOVdegrees / 2.0);
            FieldValidation.UtlChangeCursor(FieldValidation.Normal);

            var bmp = new Bitmap(picStars.Width, picStars.Height);
            var dg = new DrawGraphics();
            dg.SetGraphicsObject(bmp);
            dg.AwbClear(Color.Black);
            int cx = bmp.Width / 2, cy = bmp.Height / 2;
            double scale = Math.Min(bmp.Width, bmp.Height) / (mFOVdegrees * Math.PI / 180.0);
            double ra0 = mRACentre * 15.0 * Math.PI / 180.0, dec0 = mDecCentre * Math.PI / 180.0;
            int shown = 0;
            double faintest = -99, brightest = 99;
            for (int i = 0; i < total; i++)
            {
                double m = ChartObjectsDataSets.starsUCAC4.pos[i].MagVisual;
                faintest = Math.Max(faintest, m);
                brightest = Math.Min(brightest, m);
            }
            for (int i = 0; i < total; i++)
            {
                var star = ChartObjectsDataSets.starsUCAC4.pos[i];
                double ra = star.RA * 15.0 * Math.PI / 180.0, dec = star.Dec * Math.PI / 180.0;
                double cosc = Math.Sin(dec0) * Math.Sin(dec) + Math.Cos(dec0) * Math.Cos(dec) * Math.Cos(ra - ra0);
                if (cosc <= 0) continue;
                double xi = Math.Cos(dec) * Math.Sin(ra - ra0) / cosc;
                double eta = (Math.Cos(dec0) * Math.Sin(dec) - Math.Sin(dec0) * Math.Cos(dec) * Math.Cos(ra - ra0)) / cosc;
                int x = cx - (int)Math.Round(xi * scale);
                int y = cy - (int)Math.Round(eta * scale);
                // The brightest star of the field is 8 pixels across, the faintest 2.
                int r = faintest > brightest ? (int)Math.Round(1 + 3 * (faintest - star.MagVisual) / (faintest - brightest)) : 2;
                dg.AwbFillCircle(x, y, r, Color.White);
                shown++;
            }
            if (mUCAC4showCCDFOV)
            {
                int w = (int)Math.Round(mUCAC4showCCDFOVX / 3600.0 * Math.PI / 180.0 * scale);
                int h = (int)Math.Round(mUCAC4showCCDFOVY / 3600.0 * Math.PI / 180.0 * scale);
                dg.AwbEmptyRectangle(cx - w / 2, cy - h / 2, w, h, Color.Red);
            }
            dg.AwbDrawLine(cx - 6, cy, cx + 6, cy, Color.Yellow);
            dg.AwbDrawLine(cx, cy - 6, cx, cy + 6, Color.Yellow);
            picStars.Image?.Dispose();
            picStars.Image = bmp;
            lblStatus.Text = shown.ToString(CultureInfo.InvariantCulture) + " stars within " + (mFOVdegrees / 2.0).ToString("0.##", CultureInfo.InvariantCulture) + "\u00b0";
        }

        private void frmChartUCAC4StarsView_FormClosed(object sender, FormClosedEventArgs e)
        {
            try
            {
                MyProject.Forms.frmMDI?.RestablishMDILogo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
