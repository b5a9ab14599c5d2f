/*
 * Lets the user browse to a FITS sky image, shows it, runs the ASTAP plate solver on it in a
 * background worker near the caller's target position, and then shows the solved position and its
 * angular error from the target. The caller sets mTargetRA (hours) and mTargetDec (degrees) before
 * showing the form, and can read mSolvedRA, mSolvedDec and mPlateSolveSuccessful afterwards.
 * Browse fills txtFITSfilePath, Solve checks the files and starts the worker, and the worker
 * passes the path and arguments to psh. The completion handler then copies psh's results into the
 * solved fields, which Sync sends to the connected telescope after the user confirms.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using ASCOM.Astrometry;
using ASCOM.Astrometry.AstroTools;
using ASCOM.Tools;
using AWB_Plate_Solver;
using AWBDALLib;
using EvroRio;
using Microsoft.VisualBasic.ApplicationServices;
using Microsoft.VisualBasic.Devices;
using static AWBDALLib.ChartObjectsDataSets;
using BackgroundWorker = System.ComponentModel.BackgroundWorker;
using Button = System.Windows.Forms.Button;
using CheckBox = System.Windows.Forms.CheckBox;
using Label = System.Windows.Forms.Label;
using TextBox = System.Windows.Forms.TextBox;

namespace astro.PL.Utils
{
    public class FrmPlateSolveTarget : Form
    {
        /// <summary>
        /// Target right ascension in decimal hours, formatted with HoursToHMS on load and passed to
        /// ASTAP as -ra; it starts at -1.
        /// </summary>
        public double mTargetRA = -1;

        /// <summary>
        /// Target declination in degrees, formatted with DegreesToDMS on load and turned into
        /// ASTAP's south pole distance.
        /// </summary>
        public double mTargetDec = -1;

        /// <summary>
        /// Set true only by the completion handler on a successful solve, and false in the Load
        /// handler's catch.
        /// </summary>
        public bool mPlateSolveSuccessful = false;

        public bool mSyncPerformed = false;

        /// <summary>
        /// Solved right ascension in decimal hours (ASTAP's degrees divided by 15), reset to
        /// NOT_SOLVED before each solve.
        /// </summary>
        public double mSolvedRA = -1;

        public double mSolvedDec = -1;


        /// <summary>
        /// Sentinel for "no solve result", compared exactly against the solved fields in
        /// BtnSync_Click.
        /// </summary>
        private const double NOT_SOLVED = -1;

        /// <summary>
        /// fh picks and checks files, fth decodes FITS data into bitmaps, and psh runs ASTAP and
        /// holds the result fields read after the worker completes.
        /// </summary>
        private readonly FileHelper fh = new FileHelper();
        private readonly FitsHelper fth = new FitsHelper();
        private readonly PlateSolverHelper psh = new PlateSolverHelper();

        /// <summary>
        /// Runs ASTAP off the UI thread so the form stays responsive; its three handlers are
        /// attached once, in the constructor.
        /// </summary>
        private readonly BackgroundWorker gWorkerRunASTAP;

        private IContainer components;
        private TextBox txtTargetRA;
        private TextBox txtTargetDec;
        private GroupBox groupBox1;
        private Label label2;
        private Label label1;
        private NumericUpDown nudExposureSecs;
        private Label LblTakeImage;
        private Button BtnTakeImage;
        private PictureBox picImage;
        private Label label5;
        private Label label4;
        private TextBox txtSolvedDec;
        private TextBox txtSolvedRA;
        private GroupBox groupBox3;
        private Button button1;
        private GroupBox groupBox4;
        private Button BtnPlateSolve;
        private Label label6;
        private NumericUpDown nudASTAPSearchRadius;
        private CheckBox chkDisplayASTAPLog;
        private TextBox txtFITSfilePath;
        private TextBox txtDistanceFromTarget;
        private Label label7;
        private Button BtnSync;
        private Button BtnReSlewToTarget;

        public FrmPlateSolveTarget()
        {
            InitializeComponent();
            gWorkerRunASTAP = new BackgroundWorker { WorkerReportsProgress = true, WorkerSupportsCancellation = true };
            gWorkerRunASTAP.DoWork += RunWorkerProcessRunASTAP;
            gWorkerRunASTAP.ProgressChanged += Worker_RunASTAPProgressChanged;
            gWorkerRunASTAP.RunWorkerCompleted += Worker_RunASTAPCompleted;
        }
        private void FrmPlateSolve_Load(object sender, EventArgs e)
        {
            try
            {
                txtTargetRA.Text = Utilities.HoursToHMS(mTargetRA);
                txtTargetDec.Text = Utilities.DegreesToDMS(mTargetDec);
                txtSolvedDec.Clear();
                txtSolvedRA.Clear();
                // Only the Browse path supplies an image here, so the capture controls and the
                // re-slew button start hidden.
                BtnTakeImage.Visible = false;
                LblTakeImage.Visible = false;
                nudExposureSecs.Visible = false;
                BtnReSlewToTarget.Visible = false;   
            }
            catch (Exception ex)
            {
                // Clears the result flags so a caller reading them after a load failure sees no
                // solve or sync.
                this.mPlateSolveSuccessful = false;
                 this.mSyncPerformed = false;
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnTakeImageAndSolve_Click(object sender, EventArgs e)
        {
        }

        private void button1_Click(object sender, EventArgs e)
        {
            try
            {
                txtFITSfilePath.Clear();

                // The path is shown as returned, but the image is read only when it is non-null,
                // non-empty and passes CheckFITSFile; otherwise the previous image stays on
                // screen.
                string fitsPath = fh.GetFITSfileName();
                txtFITSfilePath.Text = fitsPath;
                
                // display the captured image if it exists                                           
                if (fitsPath != null )
                {
                    if (fitsPath.Length > 0)
                    {
                        if (fh.CheckFITSFile(fitsPath))
                        {
                            ReadAndDisplayFITSFileContents(fitsPath);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Opens the specified FITS file and displays it in a picture box
        /// </summary>
        /// <param name="pFITSfilePath"></param>
        public void ReadAndDisplayFITSFileContents(string pFITSfilePath)
        {
            try
            {
                // The previous histogram is freed before a new read, and the previous image once the
                // new one is made, so repeated browsing does not accumulate image memory and a file
                // that fails to read leaves the shown image in place.
                fth.Histogrambitmap?.Dispose();
                // Linear stretch with contrast 100, brightness 0 and gamma 1.0 gives a neutral
                // rendering; only the flips come from the global preferences.
                fth.stretchMode = FitsHelper.StretchModeType.linear;

                int contrast = 100;
                int brightness = 0;
                double gamma = 1.0;
                bool flipH = globalSettings.FITSPSPreferenceImgFlipHoriz;
                bool flipV = globalSettings.FITSPSPreferenceImgFlipVertical;

                bool ok;

                ok = fth.ReadFITSfile(pFITSfilePath, false, 400, 100, contrast, brightness, gamma, flipH, flipV, false, false);
                // On a false return the picture box keeps whatever image it had before.
                if (ok)
                {
                    // display the image
                    picImage.Image = fth.Imagebitmap;
                    picImage.Invalidate();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }


        private void BtnPlateSolve_Click(object sender, EventArgs e)
        {
            try
            {
                // check the location of astap.exe has been defined in Preferences
                
                if (globalSettings.FITSPSastapExeLocation.Trim().Length == 0)
                {
                    AwbMsg.MsgOK("The location of astap.exe has not been defined - goto the Setup->Preferences screen", "");
                    return;
                }

                // The worker starts only when fh.CheckFiles accepts both the ASTAP executable and
                // the chosen FITS path.
                if (fh.CheckFiles(globalSettings.FITSPSastapExeLocation, txtFITSfilePath.Text))
                {
                    txtSolvedDec.Clear();
                    txtSolvedRA.Clear();
                    txtDistanceFromTarget.Clear();
                    // Clearing both values first means a failed solve leaves NOT_SOLVED, which
                    // BtnSync_Click treats as having no result.
                    mSolvedRA = NOT_SOLVED;
                    mSolvedDec = NOT_SOLVED;
                    // BackgroundWorker throws InvalidOperationException if it is already busy, so
                    // a second click during a solve lands in the catch below.
                    this.gWorkerRunASTAP.RunWorkerAsync();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void RunWorkerProcessRunASTAP(object sender, DoWorkEventArgs e)
        {
            var l_worker = (BackgroundWorker)sender;


            // Raises Worker_RunASTAPProgressChanged on the UI thread.
            l_worker.ReportProgress(1);


            // ASTAP takes south pole distance rather than declination: Dec +20 gives 110, Dec -30
            // gives 60.
            double l_dec = mTargetDec + 90;

            // FOV - 0 means FOV will automatically be determined from the FITS header

            //ra: center right ascension in decimal hours.
            // This parameter is ignored if one or multiple filenames are given,
            // in that case the center of the image header is used.

            // -r search radius from -ra and -spd position.
            // If the option is given without specifying a value, than ASTAP will check the whole sky

            // -spd: specifies the region’s center point. South pole distance =Dec + 90 degregrees.Up=0..down=180.

            // -log   write a log file wiht the same filename next to the corrected  FITS file.
            string l_parameters = " -r " + nudASTAPSearchRadius.Value.ToString(CultureInfo.InvariantCulture)
                      + " -fov 0"
                      + " -ra " + mTargetRA.ToString("######0.00", System.Globalization.CultureInfo.InvariantCulture)
                      + " -spd " + l_dec.ToString("######0.00", System.Globalization.CultureInfo.InvariantCulture)
                      + " -log";


            // Blocks this worker thread while ASTAP runs; any exception thrown here reaches
            // Worker_RunASTAPCompleted as e.Error rather than a catch.
            psh.RunASTAP(globalSettings.FITSPSastapExeLocation, txtFITSfilePath.Text, l_parameters);
        }



        private void Worker_RunASTAPProgressChanged(object sender, ProgressChangedEventArgs e)
        {
        }

        private void Worker_RunASTAPCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            Cursor = Cursors.Default;

            if (e.Cancelled)
            {
                AwbMsg.MsgOK("ASTAP was cancelled.", "");
                return;
            }

            // An exception from the worker is shown here, and the solved fields cleared before the
            // run stay empty.
            if (e.Error != null)
            {
                AwbMsg.MsgOK("ASTAP failed with error " + e.Error.Message, "");

                return;
            }


            string message = "";
            if (psh.plateSolveSuccess == true)
            {
                // ASTAP reports RA in degrees, so dividing by 15 gives hours, for example 180
                // degrees becomes 12 hours.
                txtSolvedRA.Text = Utilities.HoursToHMS(psh.successRADegs / 15.0);
                txtSolvedDec.Text = Utilities.HoursToHMS(psh.successDec);
                this.mSolvedRA = psh.successRADegs / 15.0;
                this.mSolvedDec = psh.successDec;

                // Angular separation between the solved centre and the target, shown to two
                // decimals, for example 0.4213 becomes "0.42".
                double distance = ASCOMscopeCtl.distBetweenTwoRADec(psh.successRADegs / 15.0, psh.successDec, mTargetRA, mTargetDec);
                txtDistanceFromTarget.Text = distance.ToString("##0.00", CultureInfo.InvariantCulture);
                this.mPlateSolveSuccessful = true;
                message = "ASTAP Sucessfully completed.";
            }
            else
            {
                message = "ASTAP failed.";
            }

            AwbMsg.MsgOK(message, "");


            // The log is shown only after the result message has been dismissed, since both
            // dialogs are modal.
            if (chkDisplayASTAPLog.Checked == true)
            {
                AwbMsg.MsgOK("ASTAP log.\r\n\r\n" + psh.debugOutput, "");
            }
        }


        private void BtnSync_Click(object sender, EventArgs e)
        {
            // sync the scope to the plate solved position
            try
            {
                // Syncing needs both a connected telescope and a result from a previous solve.
                if (!ASCOMscopeCtl.isConnected())
                {
                    AwbMsg.MsgOK("Scope is not connected", "");
                    return;
                }

                if ((mSolvedRA == NOT_SOLVED) && (mSolvedDec == NOT_SOLVED))
                {
                    AwbMsg.MsgOK("Perform a plate solve first.", "");
                    return;
                }


                txtSolvedRA.Text = Utilities.HoursToHMS(psh.successRADegs / 15.0);
                txtSolvedDec.Text = Utilities.HoursToHMS(psh.successDec);



                // The sync command is sent only if the user answers Yes.
                DialogResult dialogResult = AwbMsg.MsgYesNo("Sync to RA " + Utilities.HoursToHMS(this.mSolvedRA) + " Dec " + Utilities.HoursToHMS(this.mSolvedDec)+"?", "");
                if (dialogResult == DialogResult.Yes)
                {

                    // sync the scope
                    if (ASCOMscopeCtl.SyncScopeToRADec(mSolvedRA, mSolvedDec))
                    {
                        AwbMsg.MsgOK("Sync successfull.", "");
                    }
                    else
                    {
                        AwbMsg.MsgOK("Sync failed.", "");
                    }
                }

                
                else
                {
                    AwbMsg.MsgOK("Sync cancelled.", "");
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnReSlewToTarget_Click(object sender, EventArgs e)
        {

            // this is where the object was originally slewed to
            if (!ASCOMscopeCtl.slewToRaDec("Target RA and Dec",this.mTargetRA, this.mTargetDec, DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), DateTime.Now.ToString("HH:mm:ss", CultureInfo.InvariantCulture)))
            {
                scopeTargetObject.LastObjectSlewedTo.objType = CatalogueType.UserTarget;
                      
            }
      
        }

        /// <summary>
        /// Only the designer container is disposed here; the base Form disposes the child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout: exposure ranges 1 to 20 seconds with a default of 5, and the search
        /// radius ranges 0.5 to 20 degrees in 0.5 steps with a default of 5, since a decimal with
        /// scale 1 and value 5 is 0.5. Layout is suspended until every control is configured, and
        /// the form is TopMost.
        /// </summary>
        private void InitializeComponent()
        {
            txtTargetRA = new TextBox();
            txtTargetDec = new TextBox();
            groupBox1 = new GroupBox();
            label2 = new Label();
            label1 = new Label();
            BtnTakeImage = new Button();
            LblTakeImage = new Label();
            nudExposureSecs = new NumericUpDown();
            picImage = new PictureBox();
            txtSolvedDec = new TextBox();
            txtSolvedRA = new TextBox();
            label5 = new Label();
            label4 = new Label();
            groupBox3 = new GroupBox();
            txtFITSfilePath = new TextBox();
            button1 = new Button();
            groupBox4 = new GroupBox();
            BtnReSlewToTarget = new Button();
            BtnSync = new Button();
            label7 = new Label();
            txtDistanceFromTarget = new TextBox();
            chkDisplayASTAPLog = new CheckBox();
            label6 = new Label();
            nudASTAPSearchRadius = new NumericUpDown();
            BtnPlateSolve = new Button();
            groupBox1.SuspendLayout();
            ((ISupportInitialize)nudExposureSecs).BeginInit();
            ((ISupportInitialize)picImage).BeginInit();
            groupBox3.SuspendLayout();
            groupBox4.SuspendLayout();
            ((ISupportInitialize)nudASTAPSearchRadius).BeginInit();
            SuspendLayout();
            // 
            // txtTargetRA
            // 
            txtTargetRA.Location = new Point(46, 19);
            txtTargetRA.Name = "txtTargetRA";
            txtTargetRA.ReadOnly = true;
            txtTargetRA.Size = new Size(60, 23);
            txtTargetRA.TabIndex = 0;
            // 
            // txtTargetDec
            // 
            txtTargetDec.Location = new Point(46, 45);
            txtTargetDec.Name = "txtTargetDec";
            txtTargetDec.ReadOnly = true;
            txtTargetDec.Size = new Size(60, 23);
            txtTargetDec.TabIndex = 1;
            // 
            // groupBox1
            // 
            groupBox1.Controls.Add(label2);
            groupBox1.Controls.Add(label1);
            groupBox1.Controls.Add(txtTargetRA);
            groupBox1.Controls.Add(txtTargetDec);
            groupBox1.Location = new Point(12, 4);
            groupBox1.Name = "groupBox1";
            groupBox1.Size = new Size(121, 79);
            groupBox1.TabIndex = 2;
            groupBox1.TabStop = false;
            groupBox1.Text = "Target";
            // 
            // label2
            // 
            label2.AutoSize = true;
            label2.Location = new Point(10, 48);
            label2.Name = "label2";
            label2.Size = new Size(30, 15);
            label2.TabIndex = 3;
            label2.Text = "Dec:";
            // 
            // label1
            // 
            label1.AutoSize = true;
            label1.Location = new Point(10, 22);
            label1.Name = "label1";
            label1.Size = new Size(25, 15);
            label1.TabIndex = 2;
            label1.Text = "RA:";
            // 
            // BtnTakeImage
            // 
            BtnTakeImage.Location = new Point(6, 18);
            BtnTakeImage.Name = "BtnTakeImage";
            BtnTakeImage.Size = new Size(91, 24);
            BtnTakeImage.TabIndex = 6;
            BtnTakeImage.Text = "Take Image";
            BtnTakeImage.UseVisualStyleBackColor = true;
            BtnTakeImage.Click += BtnTakeImageAndSolve_Click;
            // 
            // LblTakeImage
            // 
            LblTakeImage.AutoSize = true;
            LblTakeImage.Location = new Point(103, 20);
            LblTakeImage.Name = "LblTakeImage";
            LblTakeImage.Size = new Size(44, 15);
            LblTakeImage.TabIndex = 5;
            LblTakeImage.Text = "Exp (s):";
            // 
            // nudExposureSecs
            // 
            nudExposureSecs.Location = new Point(153, 18);
            nudExposureSecs.Maximum = new decimal(new int[] { 20, 0, 0, 0 });
            nudExposureSecs.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nudExposureSecs.Name = "nudExposureSecs";
            nudExposureSecs.Size = new Size(43, 23);
            nudExposureSecs.TabIndex = 4;
            nudExposureSecs.Value = new decimal(new int[] { 5, 0, 0, 0 });
            // 
            // picImage
            // 
            picImage.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            picImage.BackColor = Color.Black;
            picImage.BorderStyle = BorderStyle.FixedSingle;
            picImage.Location = new Point(12, 90);
            picImage.Name = "picImage";
            picImage.Size = new Size(884, 486);
            picImage.SizeMode = PictureBoxSizeMode.StretchImage;
            picImage.TabIndex = 3;
            picImage.TabStop = false;
            // 
            // txtSolvedDec
            // 
            txtSolvedDec.Location = new Point(451, 14);
            txtSolvedDec.Name = "txtSolvedDec";
            txtSolvedDec.ReadOnly = true;
            txtSolvedDec.Size = new Size(60, 23);
            txtSolvedDec.TabIndex = 3;
            // 
            // txtSolvedRA
            // 
            txtSolvedRA.Location = new Point(346, 16);
            txtSolvedRA.Name = "txtSolvedRA";
            txtSolvedRA.ReadOnly = true;
            txtSolvedRA.Size = new Size(60, 23);
            txtSolvedRA.TabIndex = 2;
            // 
            // label5
            // 
            label5.AutoSize = true;
            label5.Location = new Point(415, 19);
            label5.Name = "label5";
            label5.Size = new Size(30, 15);
            label5.TabIndex = 1;
            label5.Text = "Dec:";
            // 
            // label4
            // 
            label4.AutoSize = true;
            label4.Location = new Point(315, 19);
            label4.Name = "label4";
            label4.Size = new Size(25, 15);
            label4.TabIndex = 0;
            label4.Text = "RA:";
            // 
            // groupBox3
            // 
            groupBox3.Controls.Add(txtFITSfilePath);
            groupBox3.Controls.Add(button1);
            groupBox3.Controls.Add(BtnTakeImage);
            groupBox3.Controls.Add(LblTakeImage);
            groupBox3.Controls.Add(nudExposureSecs);
            groupBox3.Location = new Point(141, 4);
            groupBox3.Name = "groupBox3";
            groupBox3.Size = new Size(218, 79);
            groupBox3.TabIndex = 9;
            groupBox3.TabStop = false;
            groupBox3.Text = "Aquire Image";
            // 
            // txtFITSfilePath
            // 
            txtFITSfilePath.Location = new Point(103, 47);
            txtFITSfilePath.Name = "txtFITSfilePath";
            txtFITSfilePath.ReadOnly = true;
            txtFITSfilePath.Size = new Size(97, 23);
            txtFITSfilePath.TabIndex = 9;
            // 
            // button1
            // 
            button1.Location = new Point(6, 45);
            button1.Name = "button1";
            button1.Size = new Size(91, 23);
            button1.TabIndex = 8;
            button1.Text = "Browse";
            button1.UseVisualStyleBackColor = true;
            button1.Click += button1_Click;
            // 
            // groupBox4
            // 
            groupBox4.Controls.Add(BtnReSlewToTarget);
            groupBox4.Controls.Add(BtnSync);
            groupBox4.Controls.Add(label7);
            groupBox4.Controls.Add(txtDistanceFromTarget);
            groupBox4.Controls.Add(txtSolvedDec);
            groupBox4.Controls.Add(chkDisplayASTAPLog);
            groupBox4.Controls.Add(txtSolvedRA);
            groupBox4.Controls.Add(label6);
            groupBox4.Controls.Add(label5);
            groupBox4.Controls.Add(nudASTAPSearchRadius);
            groupBox4.Controls.Add(label4);
            groupBox4.Controls.Add(BtnPlateSolve);
            groupBox4.Location = new Point(371, 4);
            groupBox4.Name = "groupBox4";
            groupBox4.Size = new Size(525, 79);
            groupBox4.TabIndex = 10;
            groupBox4.TabStop = false;
            groupBox4.Text = "Plate Solve (ASTAP)";
            // 
            // BtnReSlewToTarget
            // 
            BtnReSlewToTarget.Location = new Point(256, 50);
            BtnReSlewToTarget.Name = "BtnReSlewToTarget";
            BtnReSlewToTarget.Size = new Size(110, 23);
            BtnReSlewToTarget.TabIndex = 11;
            BtnReSlewToTarget.Text = "Re-slew to Target";
            BtnReSlewToTarget.UseVisualStyleBackColor = true;
            BtnReSlewToTarget.Click += BtnReSlewToTarget_Click;
            // 
            // BtnSync
            // 
            BtnSync.Location = new Point(189, 50);
            BtnSync.Name = "BtnSync";
            BtnSync.Size = new Size(61, 23);
            BtnSync.TabIndex = 10;
            BtnSync.Text = "Sync";
            BtnSync.UseVisualStyleBackColor = true;
            BtnSync.Click += BtnSync_Click;
            // 
            // label7
            // 
            label7.AutoSize = true;
            label7.Location = new Point(389, 54);
            label7.Name = "label7";
            label7.Size = new Size(71, 15);
            label7.TabIndex = 9;
            label7.Text = "Error (degs):";
            // 
            // txtDistanceFromTarget
            // 
            txtDistanceFromTarget.Location = new Point(469, 50);
            txtDistanceFromTarget.Name = "txtDistanceFromTarget";
            txtDistanceFromTarget.ReadOnly = true;
            txtDistanceFromTarget.RightToLeft = RightToLeft.No;
            txtDistanceFromTarget.Size = new Size(42, 23);
            txtDistanceFromTarget.TabIndex = 8;
            // 
            // chkDisplayASTAPLog
            // 
            chkDisplayASTAPLog.AutoSize = true;
            chkDisplayASTAPLog.Checked = true;
            chkDisplayASTAPLog.CheckState = CheckState.Checked;
            chkDisplayASTAPLog.Location = new Point(95, 53);
            chkDisplayASTAPLog.Name = "chkDisplayASTAPLog";
            chkDisplayASTAPLog.Size = new Size(89, 19);
            chkDisplayASTAPLog.TabIndex = 3;
            chkDisplayASTAPLog.Text = "Display log?";
            chkDisplayASTAPLog.UseVisualStyleBackColor = true;
            // 
            // label6
            // 
            label6.AutoSize = true;
            label6.Location = new Point(6, 22);
            label6.Name = "label6";
            label6.Size = new Size(179, 15);
            label6.TabIndex = 2;
            label6.Text = "Search radius from target (degs):";
            // 
            // nudASTAPSearchRadius
            // 
            nudASTAPSearchRadius.DecimalPlaces = 1;
            nudASTAPSearchRadius.Increment = new decimal(new int[] { 5, 0, 0, 65536 });
            nudASTAPSearchRadius.Location = new Point(189, 19);
            nudASTAPSearchRadius.Maximum = new decimal(new int[] { 20, 0, 0, 0 });
            nudASTAPSearchRadius.Minimum = new decimal(new int[] { 5, 0, 0, 65536 });
            nudASTAPSearchRadius.Name = "nudASTAPSearchRadius";
            nudASTAPSearchRadius.Size = new Size(50, 23);
            nudASTAPSearchRadius.TabIndex = 1;
            nudASTAPSearchRadius.Value = new decimal(new int[] { 5, 0, 0, 0 });
            // 
            // BtnPlateSolve
            // 
            BtnPlateSolve.Location = new Point(6, 50);
            BtnPlateSolve.Name = "BtnPlateSolve";
            BtnPlateSolve.Size = new Size(82, 23);
            BtnPlateSolve.TabIndex = 0;
            BtnPlateSolve.Text = "Solve";
            BtnPlateSolve.UseVisualStyleBackColor = true;
            BtnPlateSolve.Click += BtnPlateSolve_Click;
            // 
            // FrmPlateSolveTarget
            // 
            AutoScaleDimensions = new SizeF(7F, 15F);
            AutoScaleMode = AutoScaleMode.Font;
            // The default font of .NET since Core 3.0, which the 7 x 15 above was measured with; net48's smaller
            // default scales the form down, and Mono then draws its buttons without their text.
            Font = new Font("Segoe UI", 9F);
            ClientSize = new Size(908, 588);
            Controls.Add(groupBox4);
            Controls.Add(groupBox3);
            Controls.Add(picImage);
            Controls.Add(groupBox1);
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmPlateSolveTarget";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Plate Solve  (ASTAP)";
            TopMost = true;
            Load += FrmPlateSolve_Load;
            groupBox1.ResumeLayout(false);
            groupBox1.PerformLayout();
            ((ISupportInitialize)nudExposureSecs).EndInit();
            ((ISupportInitialize)picImage).EndInit();
            groupBox3.ResumeLayout(false);
            groupBox3.PerformLayout();
            groupBox4.ResumeLayout(false);
            groupBox4.PerformLayout();
            ((ISupportInitialize)nudASTAPSearchRadius).EndInit();
            ResumeLayout(false);
        }

    }
}
