using System;
using System.Collections;
using System.Drawing;
using System.Drawing.Imaging;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using AWBLibCometsMP;
using AWBPlanetsLib;
using EvroRio;
using ObneFen;

namespace astro
{
    /// <summary>
    /// The planisphere's state (the chart bitmap three times the visible size, its centre, rotation
    /// and zoom) and the view routines its pieces call: createBitmap, zoom, ResetViewToStartupView,
    /// ClearEverything and SlewScopeToSelectedObject.
    /// </summary>
    public partial class frmPlanisphere
    {
        private static readonly DataAccessLayer dal = new DataAccessLayer();
        private readonly DrawGraphics gGraphics = new DrawGraphics();
        private readonly DrawConstObject gdco = new DrawConstObject();
        private readonly DrawGraphics gMoonGraphics = new DrawGraphics();
        private readonly DrawConstObject gMoondco = new DrawConstObject();
        private readonly RADecToAltAzType radec = new RADecToAltAzType();
        private readonly Calculatiions calc = new Calculatiions();
        private readonly XMLHelper xmlh = new XMLHelper();
        private readonly PlanetsCalc planets = new PlanetsCalc();
        private readonly Comets comets = new Comets();
        /// <summary>Every object drawn (AllChartObjects), for the hover and right-click look-up.</summary>
        private readonly ArrayList gChartObjects = new ArrayList();
        /// <summary>72 samples of the Sun's path and the first one again to close it.</summary>
        private readonly Point[] gSunEclipticPts = new Point[73];
        private readonly Font gNESWFont = new Font("Arial", 12f, FontStyle.Bold);
        /// <summary>Pixels between the horizon ring and the edge of the visible chart.</summary>
        private const int gPlanesphereMargin = 60;
        /// <summary>Degrees per turn of the rotate buttons, and the size of the pole marks.</summary>
        private const int gAzLineDegreesIntervalDefault = 15;
        private const int gAzLineDegreesInterval = 15;
        private const int gAltCircleDegreesInterval = 10;

        private Bitmap gBmp;
        private Bitmap gMoonBmp;
        private Point gPlanesphereCp;
        private Point gBitmapPhysicalSize;
        private Point gBitmapVirtualSize;
        private Point gImgCurrOffset;
        private Point gImgMouseClickPos;
        private Point gLeftMouseDown;
        private Point gZoomShift;
        private Point gZoomShiftTotal;
        private Point gLastScopePos;
        private int gPlanesphereRadius;
        private int gRotationDegrees;
        private int gfrmResizeOldpicPlanisphereWidth;
        private int gfrmResizeOldpicPlanisphereHeight;
        private double gZoomAmount = 1.0;
        private double gCurrRA;
        private double gCurrDec;
        private double gCCDFOVRA;
        private double gCCDFOVDec;
        /// <summary>True until the form has loaded: a resize before that draws nothing.</summary>
        private bool gLoading = true;
        private bool gDeferChartDraw;
        private bool gLeftMousePressed;
        private bool gDisplayCCDFOV;

        public frmPlanisphere()
        {
            InitializeComponent();
        }

        /// <summary>
        /// A new chart bitmap of the given size; the drawing classes draw on it and the chart box
        /// shows it at the offset gImgCurrOffset.
        /// </summary>
        private void createBitmap(int pWidth, int pHeight)
        {
            try
            {
                Bitmap old = gBmp;
                gBmp = new Bitmap(pWidth, pHeight, PixelFormat.Format32bppPArgb);
                gdco.SetGraphicsObject(gBmp, globalSettings.getDSOdrawingSizes());
                gGraphics.SetGraphicsObject(gBmp);
                if (old != null) old.Dispose();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// One zoom step in or out (by the settings' zoom step, between 1 and gZoomMax) about the
        /// pointer at pX, pY, or about the middle of the view when called from a resize, then redraws.
        /// The chart's radius follows the virtual size, the visible size times the zoom.
        /// </summary>
        private void zoom(zoomDirection pDirection, int pX, int pY)
        {
            try
            {
                double old = gZoomAmount;
                double step = 1.0 + globalSettings.StarChartsZoomFactor;
                gZoomAmount = pDirection == zoomDirection.zoomin ? Math.Min(globalConsts.gZoomMax, gZoomAmount * step) : Math.Max(1.0, gZoomAmount / step);
                if (pX == globalConsts.gCalledFromResize)
                {
                    pX = picPlanisphere.Width / 2;
                    pY = picPlanisphere.Height / 2;
                }
                // The sky under the point stays there: the centre moves away from it in proportion.
                double ratio = gZoomAmount / old - 1.0;
                gZoomShift.X = (int)Math.Round((gPlanesphereCp.X - (pX - gImgCurrOffset.X)) * ratio);
                gZoomShift.Y = (int)Math.Round((gPlanesphereCp.Y - (pY - gImgCurrOffset.Y)) * ratio);
                gPlanesphereCp.Offset(gZoomShift);
                gZoomShiftTotal.Offset(gZoomShift);
                gBitmapVirtualSize.X = (int)Math.Round(picPlanisphere.Width * gZoomAmount);
                gBitmapVirtualSize.Y = (int)Math.Round(picPlanisphere.Height * gZoomAmount);
                lblZoomFactor.Text = "Zoom: " + Math.Truncate(gZoomAmount).ToString(CultureInfo.InvariantCulture) + " of " + globalConsts.gZoomMax.ToString(CultureInfo.InvariantCulture);
                drawChart();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>The view the chart opens with: no rotation, no zoom, no pan; then redraws.</summary>
        private void ResetViewToStartupView()
        {
            try
            {
                gRotationDegrees = 0;
                gZoomAmount = 1.0;
                gBitmapVirtualSize = new Point(picPlanisphere.Width, picPlanisphere.Height);
                gImgCurrOffset = new Point(-picPlanisphere.Width, -picPlanisphere.Height);
                gZoomShift = Point.Empty;
                gZoomShiftTotal = Point.Empty;
                gPlanesphereCp = new Point((int)Math.Round(gBmp.Width / 2.0), (int)Math.Round(gBmp.Height / 2.0));
                lblZoomFactor.Text = "Zoom: 1 of " + globalConsts.gZoomMax.ToString(CultureInfo.InvariantCulture);
                drawChart();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>Turns every display option and the CCD field of view off and redraws the bare chart once.</summary>
        private void ClearEverything()
        {
            try
            {
                gDeferChartDraw = true;
                foreach (CheckBox option in pnlDisplay.Controls.OfType<CheckBox>())
                    option.Checked = false;
                RightClickMenuShowCCDFOV.Checked = false;
                gDisplayCCDFOV = false;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
            finally
            {
                gDeferChartDraw = false;
            }
            drawChart();
        }

        /// <summary>
        /// Slews the mount to the object last picked (scopeTargetObject.LastObjectSelected) for the
        /// chart's date and time; a slew that succeeds makes it the object last slewed to.
        /// </summary>
        private void SlewScopeToSelectedObject()
        {
            lastObject target = scopeTargetObject.LastObjectSelected;
            if (ASCOMscopeCtl.slewToRaDec(target.objectTitle, target.raDouble, target.decDouble, dtpDateLocal.Value.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), dtpTimeLocal.Value.ToString("HH:mm:ss", CultureInfo.InvariantCulture)))
            {
                scopeTargetObject.LastObjectSlewedTo.copyFromLastObject(target, target.objectTitle);
                lblLastObjectSlewedTo.Text = "Last Object Slewed To: " + target.objectTitle;
            }
            else
            {
                scopeTargetObject.LastObjectSlewedTo.objType = AWBDALLib.ChartObjectsDataSets.CatalogueType.Unknown;
            }
            drawChart();
        }
    }
}
