/*
 * Lets the user shape a horizon profile on an azimuth (0 to 360) by altitude (0 to 90) grid, then
 * save it as a table of points through the data access layer. Two parallel lists hold the same
 * points, one in degrees for saving and one in bitmap pixels for drawing and hit testing, so every
 * edit must keep their indexes aligned. Loading, the default-horizon button and mouse-up all
 * refill or change the lists and then call startup, which redraws the whole chart from them.
 * Dragging works through the mouse handlers, which share the dragged index and a mouse-down flag.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using ObneFen;
using System.Drawing;
using EvroRio;
using System.Reflection;
using System.Data;
using System.Globalization;

#nullable disable
namespace astro.PL.StarCharts;

/// <summary>
/// this dialog allows the user to define their horizon for a chart
/// the horizon points are read from and written to XML through the data access layer
/// </summary>
public partial class frmDefineChartHorizon
{
    private readonly DrawGraphics gGraphics = new DrawGraphics();
    private Bitmap gbmpChart;
    private readonly DataAccessLayer dal = new DataAccessLayer();
    private const int GRID_MARGIN_X = 40;
    private const int GRID_MARGIN_Y = 40;
    /// <summary>
    /// X holds azimuth and Y altitude in whole degrees; the same index in HorizonPointListInPixels
    /// is the drawn position of the same point.
    /// </summary>
    private List<Point> HorizonPointListInDegrees = new List<Point>();
    private List<Point> HorizonPointListInPixels = new List<Point>();
    /// <summary>
    /// Index of the point being dragged, or -1 when the press did not land on a point.
    /// </summary>
    private int indexOfItemDragging = -1;
    private bool IsMouseDown;

    public frmDefineChartHorizon()
    {
        InitializeComponent();
    }

    private void frmDefineChartHorizon_Load(object sender, EventArgs e)
    {
        try
        {
            // The lists must be filled before startup, because startup draws only what they hold.
            readXMLIntoList();

            startup();
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }

    private void readXMLIntoList()
    {
        try
        {
            var dt = dal.getChartHorizonPointsAsDataSet().Tables[0];
            HorizonPointListInDegrees.Clear();
            HorizonPointListInPixels.Clear();
            // The 80 is the left and right (or top and bottom) margin together, so the scales map
            // the grid area inside the margins; with the designer size 1142 by 333, scaleX is
            // 1062/360 = 2.95 and scaleY is 253/90, about 2.81.
            var scaleY = (picBoxMain.Height - 80) / 90.0d;
            var scaleX = (picBoxMain.Width - 80) / 360.0d;

            // Column 0 is read as azimuth and column 1 as altitude; a row that cannot be converted
            // throws and stops the load, which is reported through MsgFatal.
            foreach (DataRow r in dt.Rows)
            {
                var x = Convert.ToInt32(r[0], CultureInfo.InvariantCulture);
                var y = Convert.ToInt32(r[1], CultureInfo.InvariantCulture);
                HorizonPointListInDegrees.Add(new Point(x, y));
                // Altitude is inverted so 90 is at the top; with the designer size, azimuth 90 and
                // altitude 20 give x = (int)(40 + 265.5) = 305 and y = (int)(40 + 70 * 2.81) =
                // 236.
                HorizonPointListInPixels.Add(new Point((int)(GRID_MARGIN_X + x * scaleX), (int)(GRID_MARGIN_Y + (90 - y) * scaleY)));
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Rebuilds the chart bitmap from scratch on every call, so it is the single redraw path for
    /// load, edits, drags and checkbox changes.
    /// </summary>
    private void startup()
    {
        try
        {
            if (gbmpChart is not null)
                gbmpChart.Dispose();

            gbmpChart = new Bitmap(picBoxMain.Width, picBoxMain.Height, System.Drawing.Imaging.PixelFormat.Format32bppPArgb);
            gGraphics.SetGraphicsObject(gbmpChart);
            gGraphics.AwbClear(Color.Black);
            gGraphics.AwbEmptyRectangle(GRID_MARGIN_X, GRID_MARGIN_Y, picBoxMain.Width - 80, picBoxMain.Height - 80, Color.White, 2);

            // draw grid lines and labels

            var scaleX = (picBoxMain.Width - 80) / 360.0d;
            // The loop includes 360, so 37 ticks are drawn, each labelled with its azimuth along
            // the bottom edge.
            for (var i = 0; i <= 360; i += 10)
            {
                gGraphics.AwbDrawLine((int)(GRID_MARGIN_X + i * scaleX), picBoxMain.Height - GRID_MARGIN_Y + 5, (int)(GRID_MARGIN_X + i * scaleX), picBoxMain.Height - GRID_MARGIN_Y, Color.White, 1, System.Drawing.Drawing2D.DashStyle.Solid, null);
                gGraphics.AwbPrintText(i.ToString(CultureInfo.InvariantCulture), (int)(GRID_MARGIN_X + i * scaleX) - 5, picBoxMain.Height - GRID_MARGIN_Y + 7, Color.White, null);
            }

            var scaleY = (picBoxMain.Height - 80) / 90.0d;
            for (var i = 0; i <= 90; i += 10)
            {
                gGraphics.AwbDrawLine(GRID_MARGIN_X, (int)(GRID_MARGIN_Y + i * scaleY), GRID_MARGIN_X - 5, (int)(GRID_MARGIN_Y + i * scaleY), Color.White, 1, System.Drawing.Drawing2D.DashStyle.Solid, null);
                // Math.Abs(i - 90) labels the top tick 90 and the bottom tick 0, matching the
                // inverted altitude in the pixel list.
                gGraphics.AwbPrintText(Math.Abs(i - 90).ToString(CultureInfo.InvariantCulture), GRID_MARGIN_X - 25, (int)(GRID_MARGIN_Y + i * scaleY - 8.0d), Color.White, null);
            }

            if (HorizonPointListInDegrees.Count > 0)
            {
                var count = HorizonPointListInDegrees.Count;

                // The pixel list is copied into an array because the drawing calls take arrays;
                // its length comes from the degree list, which relies on both lists having equal
                // counts.
                var Points = new Point[count];
                var i = 0;
                foreach (var p in HorizonPointListInPixels)
                {
                    Points[i].X = p.X;
                    Points[i++].Y = p.Y;
                }

                if (chkFillHorizon.Checked is true)
                {
                    // Three extra vertices close the shape under the profile: the bottom right
                    // grid corner, the bottom left corner, then the left edge at the first point's
                    // height.
                    var polygon = new Point[count + 3];
                    i = 0;
                    while (i != count)
                    {
                        polygon[i] = Points[i];
                        i += 1;
                    }

                    polygon[count].X = (int)(GRID_MARGIN_X + 360.0d * scaleX);
                    polygon[count].Y = picBoxMain.Height - GRID_MARGIN_Y;
                    polygon[count + 1].X = GRID_MARGIN_X;
                    polygon[count + 1].Y = picBoxMain.Height - GRID_MARGIN_Y;
                    polygon[count + 2].X = GRID_MARGIN_X;
                    polygon[count + 2].Y = Points[0].Y;
                    gGraphics.AwbFillPolygon(polygon, globalSettings.UserHorizonFillColour, count + 2);
                }

                i = 0;
                while (i < count)
                {
                    // Each point gets a red dot of radius 4, drawn after the fill so the dots stay
                    // visible on top of it.
                    gGraphics.AwbFillCircle(Points[i].X, Points[i].Y, 4, Color.Red);
                    i += 1;
                }

                if (chkConnectPOints.Checked is true)
                    gGraphics.AwbDrawCurve(Points, globalSettings.UserHorizonLineColour, count - 1, globalSettings.UserHorizonLineSize, 0.2f);

            }

            picBoxMain.Image = gbmpChart;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }

    private void BtnCreateDefaultHorizon_Click(object sender, EventArgs e)
    {
        try
        {
            var defaultAltitude = (int)nudDefaultAltitude.Value;
            var increment = 0;
            // The radio buttons choose a step of 10 or 5 degrees of azimuth.
            if (rb36Points.Checked is true)
                increment = 10;
            else
                increment = 5;

            // Answering anything but Yes returns before the lists are touched, so the current
            // horizon stays.
            if (AwbMsg.MsgYesNo("This will delete any existing horizon model and replace it with a new horizon with one point every " + increment.ToString(CultureInfo.InvariantCulture) + " degrees of azimuth at " + defaultAltitude.ToString(CultureInfo.InvariantCulture) + " degrees altitude. Continue?", "") != DialogResult.Yes)
                return;

            HorizonPointListInDegrees.Clear();
            HorizonPointListInPixels.Clear();
            var scaleY = (picBoxMain.Height - 80) / 90.0d;
            var scaleX = (picBoxMain.Width - 80) / 360.0d;
            // The loop includes 360, so a step of 10 gives 37 points and a step of 5 gives 73, the
            // two counts BtnSave accepts.
            for (var azimuth = 0; azimuth <= 360; azimuth += increment)
            {
                HorizonPointListInDegrees.Add(new Point(azimuth, defaultAltitude));
                HorizonPointListInPixels.Add(new Point((int)(GRID_MARGIN_X + azimuth * scaleX), (int)(GRID_MARGIN_Y + (90 - defaultAltitude) * scaleY)));
            }

            startup();
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }

    private void BtnClearAllPoints_Click(object sender, EventArgs e)
    {
    }

    private void BtnSave_Click(object sender, EventArgs e)
    {
        try
        {
            var count = HorizonPointListInDegrees.Count;
            // Only the counts that a default horizon produces are accepted, and dragging never
            // adds or removes points, so any saved profile began as a default one.
            if (count != 37 & count != 73)
            {
                AwbMsg.MsgOK("There must be 37 or 73 data points, there is only " + count.ToString(CultureInfo.InvariantCulture) + ". Create a default horizon, drag points as required and then save.", "");
                return;
            }

            var ds = new DataSet("table");
            using (var dt = new DataTable("row"))

            {
                dt.Columns.Add("X");
                dt.Columns.Add("Y");
                var y = 0;
                foreach (var p in HorizonPointListInDegrees)
                {
                    var r = dt.NewRow();
                    r["X"] = p.X;
                    y = p.Y;
                    // Altitudes dragged above or below the grid are kept unclamped in the list and
                    // are limited to 0..90 only here, when written out.
                    if (y > 90)
                        y = 90;
                    if (y < 0)
                        y = 0;
                    r["Y"] = y;
                    dt.Rows.Add(r);
                }

                ds.Tables.Add(dt);
            }

            dal.WriteChartHorizonPointsDStoXML(ref ds);
            // The charts keep the points they read until told to read them again.
            AWBDALLib.ChartObjectsDataSets.UserHorizonPointsLoaded = false;
            AwbMsg.MsgOK("Horizon datapoints saved", "");
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Only the left button starts a drag; the nearest-point lookup fixes which point the following
    /// move and up events change.
    /// </summary>
    private void picBoxMain_MouseDown(object sender, MouseEventArgs e)
    {
        try
        {
            if (e.Button == MouseButtons.Left)
            {
                indexOfItemDragging = IsNearHorizonPoint(e.X, e.Y);
                IsMouseDown = true;
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }

    private int IsNearHorizonPoint(int mouseX, int mouseY)
    {
        try
        {
            foreach (var p in HorizonPointListInPixels)
            {
                // A hit needs the point to lie strictly within 2 pixels of the cursor on both
                // axes; the loop stops at the first point in list order that matches.
                if (p.X > mouseX - 3 & p.X < mouseX + 3 & p.Y > mouseY - 3 & p.Y < mouseY + 3)
                    return HorizonPointListInPixels.IndexOf(p);
            }

            return -1;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            return -1;
        }
    }

    private void picBoxMain_MouseUp(object sender, MouseEventArgs e)
    {
        try
        {
            txtDebug.Clear();
            // Acting only when the flag is set ignores a release whose press was not seen by this
            // picture box.
            if (e.Button == MouseButtons.Left & IsMouseDown)
            {
                var p = e.Location;
                IsMouseDown = false;
                if (indexOfItemDragging > -1)
                {
                    var scale = (picBoxMain.Height - 80) / 90.0d;
                    // Converts the cursor height back to degrees inside the margins; with the
                    // designer height, y = 236 gives (253 - 196) / 2.81, about 20.3, which the
                    // cast truncates to 20.
                    double alt = picBoxMain.Height - 80 - (p.Y - 40);
                    alt /= scale;
                    // Only the altitude changes, the azimuth stays as it was, so a point can move
                    // up and down but never sideways.
                    HorizonPointListInPixels[indexOfItemDragging] = new Point(HorizonPointListInPixels[indexOfItemDragging].X, p.Y);
                    HorizonPointListInDegrees[indexOfItemDragging] = new Point(HorizonPointListInDegrees[indexOfItemDragging].X, (int)alt);

                    txtDebug.Text = Math.Round(alt).ToString(CultureInfo.InvariantCulture) + globalConsts.gDeg;
                }

                // Clearing the index and redrawing ends the drag whether or not a point was hit.
                indexOfItemDragging = -1;
                startup();
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }

    private void picBoxMain_MouseMove(object sender, MouseEventArgs e)
    {
        try
        {
            // While dragging, only the pixel list follows the cursor and the readout shows the
            // rounded altitude; the degree list is updated on mouse up.
            if (e.Button == MouseButtons.Left & IsMouseDown)
            {
                var p = e.Location;
                if (indexOfItemDragging > -1)
                {
                    var scale = (picBoxMain.Height - 80) / 90.0d;
                    double alt = picBoxMain.Height - 80 - (p.Y - 40);
                    alt /= scale;
                    txtDebug.Text = Math.Round(alt).ToString(CultureInfo.InvariantCulture) + globalConsts.gDeg;
                    HorizonPointListInPixels[indexOfItemDragging] = new Point(HorizonPointListInPixels[indexOfItemDragging].X, p.Y);
                    startup();
                }
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Both checkbox handlers only redraw, because startup reads the checkbox states each time it
    /// draws.
    /// </summary>
    private void chkConnectPOints_CheckedChanged(object sender, EventArgs e)
    {
        try
        {
            startup();
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }

    private void chkFillHorizon_CheckedChanged(object sender, EventArgs e)
    {
        try
        {
            startup();
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }

    private void frmDefineChartHorizon_FormClosed(object sender, FormClosedEventArgs e)
    {
        try
        {
            My.MyProject.Forms.frmMDI.RestablishMDILogo();
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
}
