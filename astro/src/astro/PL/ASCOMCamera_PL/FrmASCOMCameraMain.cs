/*
 * Drives a single ASCOM camera from a form. The user picks a driver, connects, and the form reads
 * the driver's capabilities into its controls. It then takes one, several or continuous exposures
 * and shows each as an 8-bit greyscale picture, which can be saved as FITS or JPEG. All camera
 * access goes through the shared ASCOMcameraCtl.gASCOMCameraConn connection, so connecting must
 * come before any exposure or property read. The cancel button and the exposure polling loop talk
 * through the gCancelImage flag, on the same UI thread.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Threading;
using static astro.Resources;


namespace astro.PL.ASCOMCamera_PL
{
partial class FrmASCOMCameraMain : Form
    {

    /// <summary>
    /// Used only by btnSaveImage_Click to write the displayed picture as a FITS file.
    /// </summary>
    private readonly AWB_Plate_Solver.FitsHelper FitsHlpr = new();

     private ASCOMCameraCaptureAsync cptAsync = new ASCOMCameraCaptureAsync();
    /// <summary>
    /// Set by btnCancelExposure_Click and read on every pass of the polling loop in
    /// takeSingleImage. The click can only run during that loop because the loop calls
    /// Application.DoEvents. takeSingleImage clears the flag before it starts an exposure and after
    /// it handles a cancel.
    /// </summary>
    private bool gCancelImage = false;
    /// <summary>
    /// create8BitMonochromeImg uses this value two ways: as the MaxADU that allows a straight copy,
    /// and as the top of the scaled 0..255 range.
    /// </summary>
    const int g8bitADU = 255;   // 2 to the power of 8 (8-bits) minus 1


    public FrmASCOMCameraMain()
    {
      InitializeComponent();
    }

    /// <summary>
    /// The exposure, frame, bin and cooling groups stay disabled until a connection succeeds.
    /// SelectedIndex 0 needs cbImageType to have at least one item.
    /// </summary>
    private void FrmASCOMCameraMain_Load(object sender, EventArgs e)
    {
      try
        {
        gbExposure.Enabled = false;
        gbFrame.Enabled = false;
        gbBin.Enabled = false;
        gbCooling.Enabled = false;
        cbImageType.SelectedIndex = 0;
        txtASCOMStatus.Text = "No ASCOM connection";
        }
      catch (Exception ex)
        {
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
    }

    private void btnSelectCamera_Click(object sender, EventArgs e)
      {   // select the camera from the ASCOM chooser browser
      try
        {
        // The chooser only lists camera drivers. It gets no previous selection, and its result is
        // written to txtCameraName, which btnConnectCamera_Click passes to Connect.
        ASCOM.Com.Chooser chooser = new ASCOM.Com.Chooser();
        chooser.DeviceType = ASCOM.Common.DeviceTypes.Camera;
        string prevCameraName = string.Empty;
        string cameraName = chooser.Choose(prevCameraName);
        txtCameraName.Text = cameraName;
        }
      catch (Exception ex)
        {
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
      }

    /// <summary>
    /// The button's caption serves as the connection state. "Connect" means not connected, and any
    /// other caption runs the disconnect branch.
    /// </summary>
    private void btnConnectCamera_Click(object sender, EventArgs e)
      {
      try
        {
        if (btnConnectCamera.Text == "Connect")
          {
          Cursor = Cursors.WaitCursor;  // custom cursor doesn't have time to show up.
          // A failed connection is found by the isConnected check that follows, not by an
          // exception. Only exceptions thrown by Connect itself reach the catch below.
          ASCOMcameraCtl.Connect(txtCameraName.Text);
          Cursor = Cursors.Default;
          if (ASCOMcameraCtl.isConnected())
            {
            txtCameraStatus.Text = "Connected";
            btnConnectCamera.Text = "Disconnect";
            txtExposureStatus.Text = ASCOMcameraCtl.gASCOMCameraConn.CameraState.ToString();
            gbExposure.Enabled = true;
            gbBin.Enabled = true;
            // Must run after a successful connection, because it reads driver properties. It
            // enables the cooling group only when the driver reports CanSetCCDTemperature. The
            // frame group stays disabled.
            checkASCOMProperties();
            }
          else
            {
            gbExposure.Enabled = false;
            gbFrame.Enabled = false;
            gbBin.Enabled = false;
            gbCooling.Enabled = false;
            txtCameraStatus.Text = "Camera not connected.";
            txtASCOMStatus.Text = "No ASCOM connection";
            txtExposureStatus.Text = "Camera not connected.";
            gbExposure.Text = "Exposure";
            gbBin.Text = "Bin";
            EvroRio.AwbMsg.MsgOK("Connection failed", "");
            // On failure the connection object is disposed, after the UI has been reset to the
            // same state as at load.
            ASCOMcameraCtl.gASCOMCameraConn.Dispose();
            }
          }
        else
          {
          // Disconnecting puts the controls back exactly as the failure branch and the Load
          // handler leave them.
          ASCOMcameraCtl.DisConnect();
          btnConnectCamera.Text = "Connect";
          gbExposure.Enabled = false;
          gbFrame.Enabled = false;
          gbBin.Enabled = false;
          gbCooling.Enabled = false;
          txtCameraStatus.Text = "Camera not connected.";
          txtASCOMStatus.Text = "No ASCOM connection";
          txtExposureStatus.Text = "Camera not connected.";
          gbExposure.Text = "Exposure";
          gbBin.Text = "Bin";
          }
        }
      catch (Exception ex)
        {
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
      }


    /// <summary>
    /// Reads the connected driver's properties into the form's controls. It decides mono or colour,
    /// which later picks the image path in takeSingleImage. It also sets the bin, exposure and gain
    /// ranges. A failure reading sensor type or gain is absorbed locally, while any other property
    /// failure goes to the outer catch.
    /// </summary>
    private void checkASCOMProperties()
      {
      try
        {
        txtExposureStatus.Text = ASCOMcameraCtl.gASCOMCameraConn.CameraState.ToString();
        txtASCOMStatus.Clear();
        string props = "ASCOM properties: ";
        bool isMono = true;
        // determine if this is a color or mono camera.
        string snstype = "";
        try
          {
          // SensorType.ToString() may give the enum name or its number, so both "MONOCHROME" and
          // "0" are accepted as mono.
          snstype = ASCOMcameraCtl.gASCOMCameraConn.SensorType.ToString();
          props += "sensor type is " + snstype + @", ";
          if (snstype.Trim().ToUpper() == "MONOCHROME" || snstype.Trim().ToUpper() == "0")
            {
            isMono = true;
            }
          else
            {
            try
              {
              // A non-mono sensor type counts as colour only if BayerOffsetX can be read. If the
              // driver throws on it, the camera is treated as mono. The value read is not used.
              int bayer = ASCOMcameraCtl.gASCOMCameraConn.BayerOffsetX;
              isMono = false;
              }
            catch
              {
              isMono = true;
              }
            }
          }
        catch
          {
          // When SensorType cannot be read, isMono keeps its starting value of true, so the mono
          // radio button is checked below.
          EvroRio.AwbMsg.MsgOK("The ASCOM Sensor Type property is not implemented for this driver, as the application cannot therefore tell if this is mono or colour sensor. Assuming mono. Image rendering may therefore not work.", "");
          }
        if (isMono == true)
          {
          rbCameraIsMono.Checked = true;
          }
        else
          {
          rbCameraIsColour.Checked = true;
          EvroRio.AwbMsg.MsgOK("It appears that this is a colour camera, check the Setup for supported debayer options.", "");
          }
        // Both capability flags are read, but nothing in this form uses them.
        bool canabort = ASCOMcameraCtl.gASCOMCameraConn.CanAbortExposure;
        bool canstop = ASCOMcameraCtl.gASCOMCameraConn.CanStopExposure;
        // The Y bin control is enabled only for drivers that allow different X and Y binning.
        if (ASCOMcameraCtl.gASCOMCameraConn.CanAsymmetricBin==true)
          {
          nudBinY.Enabled = true;
          }
        else
          {
          nudBinY.Enabled = false;
         }
        if (ASCOMcameraCtl.gASCOMCameraConn.CanFastReadout == true)
          {
          chkPreview.Enabled = true;
          }
        else
          {
          chkPreview.Enabled = false;
          }
        if (ASCOMcameraCtl.gASCOMCameraConn.CanSetCCDTemperature == true)
          {
          gbCooling.Enabled = true;
          }
        else
          {
          gbCooling.Enabled = false;
          }
        // The range is shown in the group caption, for example "Exposure (0.001 to 3600)". The
        // same bounds, cast to decimal, limit exposureLength.
        gbExposure.Text = "Exposure (" + ASCOMcameraCtl.gASCOMCameraConn.ExposureMin.ToString() + " to " +
          ASCOMcameraCtl.gASCOMCameraConn.ExposureMax.ToString() + ")";
        exposureLength.Minimum = (decimal)ASCOMcameraCtl.gASCOMCameraConn.ExposureMin;
        exposureLength.Maximum = (decimal)ASCOMcameraCtl.gASCOMCameraConn.ExposureMax;

        // Each connection restarts binning at 1, and the maximum comes from the driver, for
        // example MaxBinX 4 gives a 1..4 range.
        nudBinX.Value = 1;
        nudBinX.Maximum = ASCOMcameraCtl.gASCOMCameraConn.MaxBinX;
        nudBinY.Value = 1;
        nudBinY.Maximum = ASCOMcameraCtl.gASCOMCameraConn.MaxBinY;
        gbBin.Text = "Bin X/Y (max " + ASCOMcameraCtl.gASCOMCameraConn.MaxBinX.ToString() + "/" + ASCOMcameraCtl.gASCOMCameraConn.MaxBinY.ToString() + ")";
        // Any driver that throws on Gain, GainMin or GainMax leaves the trackbar disabled and the
        // label showing "N/A". Setting tbGain.Value also raises tbGain_ValueChanged, which writes
        // the same label.
        try
          {
          tbGain.Maximum = ASCOMcameraCtl.gASCOMCameraConn.GainMax;
          tbGain.Minimum = ASCOMcameraCtl.gASCOMCameraConn.GainMin;
          tbGain.Value = ASCOMcameraCtl.gASCOMCameraConn.Gain;
          tbGain.Enabled = true;
          lblGainValue.Text = ASCOMcameraCtl.gASCOMCameraConn.Gain.ToString();
          }
        catch
          {
          tbGain.Enabled = false;
          lblGainValue.Text = "N/A";

          }
        // By this point props holds only the sensor type text. On failure, the outer catch puts
        // the exception message in txtASCOMStatus instead.
        props = props.Trim();
        txtASCOMStatus.Text = props;
        }
      catch (Exception ex)
        {
        txtASCOMStatus.Text = ex.Message;
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
      }

    private void FrmASCOMCameraMain_FormClosed(object sender, FormClosedEventArgs e)
      {
      try
        {
        // Calls RestablishMDILogo on the application's MDI main form once this form has closed.
        My.MyProject.Forms.frmMDI.RestablishMDILogo();
        }
      catch (Exception ex)
        {
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
      }

    private void aSCOMPropertiesToolStripMenuItem_Click(object sender, EventArgs e)
      {   // display the ASCOM Camera Properties dialog
      try
        {
        // Opening the properties dialog needs a live connection, so the handler returns after a
        // message when there is none.
        if (ASCOMcameraCtl.isConnected() == false)
          {
          EvroRio.AwbMsg.MsgOK("The camera is not connected", "");
          return;
          }
        using (FrmASCOMCameraProperties frm = new FrmASCOMCameraProperties())
          {
          frm.ShowDialog();
          }
        }
      catch (Exception ex)
        {
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
      }

    private void StartSingleExposureButton_Click(object sender, EventArgs e)
      {        
      try
        {
        takeSingleImage();
        }
      catch (Exception ex)
        {
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
      }

    /// <summary>
    /// Takes one exposure, waits for it, and shows it in pbImage. Returns false when the user
    /// cancels or an exception is caught, which ends the multi-exposure loops. Returns true
    /// otherwise, including the colour case, where no new picture is made.
    /// </summary>
    private bool takeSingleImage()
      {
      try
        {

        gCancelImage = false;
        // The readout area is set to the whole sensor, CameraXSize by CameraYSize, before every
        // exposure.
        ASCOMcameraCtl.gASCOMCameraConn.NumX = ASCOMcameraCtl.gASCOMCameraConn.CameraXSize;
        ASCOMcameraCtl.gASCOMCameraConn.NumY = ASCOMcameraCtl.gASCOMCameraConn.CameraYSize;

        Cursor.Current = Cursors.WaitCursor;
        gCancelImage = false;
        // The second argument is the ASCOM Light flag, so true asks for a light frame, not a dark.
        // The duration is the exposureLength value in seconds.
        ASCOMcameraCtl.gASCOMCameraConn.StartExposure((double)exposureLength.Value, true);
        // Polls every 200 ms, updating the state text and pumping messages so the cancel button
        // stays clickable. The non-short-circuit & evaluates both tests on each pass.
        while (ASCOMcameraCtl.gASCOMCameraConn.ImageReady == false & gCancelImage == false)
          {
          txtExposureStatus.Text = ASCOMcameraCtl.gASCOMCameraConn.CameraState.ToString();
          this.Refresh();
          Application.DoEvents();
          Thread.Sleep(200);
          Application.DoEvents();
          }
        // AbortExposure is called only for a user cancel. A finished exposure goes straight on to
        // reading ImageArray.
        if (gCancelImage == true) ASCOMcameraCtl.gASCOMCameraConn.AbortExposure();
        txtExposureStatus.Text = ASCOMcameraCtl.gASCOMCameraConn.CameraState.ToString();
        if (gCancelImage == true)
          {
          gCancelImage = false;
          EvroRio.AwbMsg.MsgOK("Exposure cancelled", "");
          txtExposureStatus.Text = "Exposure cancelled.";
          Cursor.Current = Cursors.Default;
          return false;
          }
        // (1) Get the image data from the camera driver, use this to create a bitmap:
        // the image data from the driver is a 2-dim array in the format image[camerax,cameray]
        int[,] pData = (int[,])ASCOMcameraCtl.gASCOMCameraConn.ImageArray;
        
        // The size figure is the element count divided by 1048576. For example, a 4096 x 4096
        // array gives 16.00.
        txtASCOMStatus.Clear();
        try
          {
          txtASCOMStatus.Text = "Last image returned is " + ((double)pData.Length / 1048576).ToString("###,##0.00") + " MB. " +
            "Exposure = " + ASCOMcameraCtl.gASCOMCameraConn.LastExposureDuration.ToString() +
            ". Camera ADU + " + ASCOMcameraCtl.gASCOMCameraConn.MaxADU.ToString();
          }
        catch
          {
          // Fallback chain: if LastExposureDuration throws, the line is rebuilt without it. If
          // MaxADU also throws, only the size is shown.
          try
            {
            txtASCOMStatus.Text = "Last image returned is " + ((double)pData.Length / 1048576).ToString("###,##0.00") + " MB. " +
            "Camera ADU = " + ASCOMcameraCtl.gASCOMCameraConn.MaxADU.ToString();
            }
          catch
            {
            txtASCOMStatus.Text = "Last image returned is " + ((double)pData.Length / 1048576).ToString("###,##0.00") + " MB";
            }
          }
        // (2) create a bitmap and convert to 8-bit data by significant bit shifting, if required.
        Bitmap convertedImg = null;
        // Only the mono path makes a bitmap. For colour, convertedImg stays null and the picture
        // box keeps its previous image.
        if (rbCameraIsMono.Checked == true)
          {
          convertedImg = create8BitMonochromeImg(pData, ASCOMcameraCtl.gASCOMCameraConn.MaxADU);
          }
        else
          {
          EvroRio.AwbMsg.MsgOK("Colour camera - to be implemented", "");
          }
        // (3) display image the picture box.
        if (convertedImg != null) pbImage.Image = convertedImg;
        Cursor.Current = Cursors.Default;
        return true;
        }
      catch (Exception ex)
        {
        Cursor.Current = Cursors.Default;
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return false;
        }
      }


    /// <summary>
    /// Converts an ASCOM image array indexed [x, y] into an 8bpp indexed greyscale bitmap with a
    /// linear 0..255 palette. Pixels are packed row by row into a byte buffer and then copied into
    /// the locked bitmap one scan line at a time. Returns null on any exception, which leaves
    /// takeSingleImage showing no new picture.
    /// </summary>
    private Bitmap create8BitMonochromeImg(int[,] pData, int pADU)
      {
      try
        {
        // Dimension 0 is x (width) and dimension 1 is y (height), matching the image[x, y] layout
        // of ImageArray.
        int imgWidth = pData.GetLength(0);
        int imgHeight = pData.GetLength(1);
        int posCntr = 0;
        // The buffer is row-major with no padding: the pixel at (x, y) goes to index y * width +
        // x, since the outer loop runs over y.
        byte[] piyData = new byte[imgHeight * imgWidth];
        int pixColorVal;
        for (int caly = 0; caly != imgHeight; caly++)
          {
          for (int calx = 0; calx != imgWidth; calx++)
            {
            // Two paths. A camera whose MaxADU is exactly 255 is copied as is. Any other camera is
            // scaled from 0..MaxADU to 0..255 and clamped to 255. For example, 2048 of a 12-bit
            // camera's 4095 becomes 127. Convert.ToByte below throws for anything outside 0 to
            // 255, so every value must end up in that range.
            if (pADU == g8bitADU)   // no conversion necessary.
              {
              pixColorVal = pData[calx, caly];
              }
            else
              {
              pixColorVal = pData[calx, caly]; ;
              pixColorVal = (int)((long)pixColorVal * g8bitADU / pADU);
              if (pixColorVal > g8bitADU) pixColorVal = g8bitADU;
              
              }
            piyData[posCntr] = Convert.ToByte(pixColorVal);
            posCntr += 1;
            }
          }
        // create an 8 bit indexed greyscale bitmap from the above data
        Color[] palet = new Color[256];
        // Palette entry n is the grey Color.FromArgb(n, n, n), so a byte value of n shows as that
        // grey level.
        for (int itr = 0; itr <= 255; itr++)
          { palet[itr] = Color.FromArgb(itr, itr, itr); }
        Bitmap img = new Bitmap(imgWidth, imgHeight, System.Drawing.Imaging.PixelFormat.Format8bppIndexed);
        System.Drawing.Imaging.BitmapData imgdata = img.LockBits(new Rectangle(0, 0, imgWidth, imgHeight), System.Drawing.Imaging.ImageLockMode.WriteOnly, img.PixelFormat);
        System.Drawing.Imaging.ColorPalette pal = img.Palette;
        int scnline = imgWidth;
        // Stride can be larger than the width because GDI+ pads rows to a multiple of 4 bytes. For
        // example, width 1001 gives stride 1004, so one bulk copy would shear the rows.
        int stride = imgdata.Stride;
        long iptr = imgdata.Scan0.ToInt64();
        for (int itr = 0; itr != imgHeight; itr++)
          {
          // Copies width bytes from buffer offset row * width to the bitmap address Scan0 + row *
          // stride.
          System.Runtime.InteropServices.Marshal.Copy(piyData, itr * imgWidth, new IntPtr(iptr + (itr * stride)), scnline);
          }
        img.UnlockBits(imgdata);
        // Image.Palette returns a copy, so the entries are filled on that copy and it is assigned
        // back. Without that step the bitmap keeps its default palette. An 8bpp palette has 256
        // entries, which matches palet.
        for (int itr = 0; itr != pal.Entries.Length; itr++) // write the greyscale palette to the image
          { pal.Entries[itr] = palet[itr]; }
        img.Palette = pal;

        return img;
        }
      catch (Exception ex)
        {
        Cursor.Current = Cursors.Default;
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return null;
        }
      }

    /// <summary>
    /// Keeps the gain label in step with the trackbar. Nothing here sends the gain to the camera.
    /// </summary>
    private void tbGain_ValueChanged(object sender, EventArgs e)
      {
      try
        {
        lblGainValue.Text = tbGain.Value.ToString();
        }
      catch (Exception ex)
        {
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
      }

    private void btnBrowseSaveFolder_Click(object sender, EventArgs e)
      {
      try
        {
        using var ofdFolder = new FolderBrowserDialog();
        if (ofdFolder.ShowDialog() == DialogResult.OK)
          {
          txtFileSaveLocation.Text = ofdFolder.SelectedPath;
          // The chosen folder also becomes the global default for saving temporary FITS files.
          globalSettings.FITSPSSaveTempFitsFileLocation = ofdFolder.SelectedPath;   // make it a global default.
          }
        }
      catch (Exception ex)
        {
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
      }

    private void btnSaveImage_Click(object sender, EventArgs e)
      {
      try
        {
        Cursor.Current = Cursors.WaitCursor;
        // When cbUseM27Image is checked, an image loaded from a fixed path replaces the displayed
        // one, so saving can be done without a capture.
        if (cbUseM27Image.Checked == true)
          {
          pbImage.Image = new Bitmap(@"C:/temp/M27.jpg");
          }
        if (pbImage.Image == null)
          {
          EvroRio.AwbMsg.MsgOK("Capture an image before saving.", "");
          return;
          }
        // The save works on a new Bitmap copy of the displayed image.
        var capImg = new Bitmap(pbImage.Image);
        string fullFileName = "";
        if (rbSaveAsFITS.Checked == true)
          {
          // CreateFITSfile's returned name is the success signal. An empty string leads to the
          // "File save failed." message below.
          fullFileName = FitsHlpr.CreateFITSfile(capImg, txtFileSaveLocation.Text, "TempFITSFile.fit", "1");
          }
        else
          {
          // The JPEG name is the folder plus a fixed file name, so each JPEG save replaces the
          // previous file.
          fullFileName = txtFileSaveLocation.Text + @"/TempFITSFile.jpg";
          capImg.Save(fullFileName, System.Drawing.Imaging.ImageFormat.Jpeg);
          }
        Cursor.Current = Cursors.Default;
        if (fullFileName.Length > 0)
          {
          EvroRio.AwbMsg.MsgOK("File saved " + fullFileName, "");
          }
        else
          {
          EvroRio.AwbMsg.MsgOK("File save failed.", "");
          }

        }
      catch (Exception ex)
        {
        Cursor.Current = Cursors.Default;
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
      }

    /// <summary>
    /// The radio button handlers share one rule: cbImageType is enabled only while JPEG is not
    /// selected.
    /// </summary>
    private void rbSaveAsJpeg_Click(object sender, EventArgs e)
      {
      try
        {
        // radio buttons are mutually exclusive
        if (rbSaveAsJpeg.Checked == true)
          {
          cbImageType.Enabled = false;
          }
        else
          {
          cbImageType.Enabled = true;
          }
        }
      catch (Exception ex)
        {
        Cursor.Current = Cursors.Default;
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }

      }

    private void rbSaveAsJpeg_CheckedChanged(object sender, EventArgs e)
      {
      try
        {
        // radio buttons are mutually exclusive
        if (rbSaveAsJpeg.Checked == true)
          {
          cbImageType.Enabled = false;
          }
        else
          {
          cbImageType.Enabled = true;
          }
        }
      catch (Exception ex)
        {
        Cursor.Current = Cursors.Default;
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }

      }

    private void rbSaveAsFITS_CheckedChanged(object sender, EventArgs e)
      {
      try
        {
        // radio buttons are mutually exclusive
        if (rbSaveAsJpeg.Checked == true)
          {
          // Checks rbSaveAsJpeg, not rbSaveAsFITS. With only these two choices, the result is the
          // same either way.
          cbImageType.Enabled = false;
          }
        else
          {
          cbImageType.Enabled = true;
          }
        }
      catch (Exception ex)
        {
        Cursor.Current = Cursors.Default;
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }

      }

    private void setupToolStripMenuItem_Click(object sender, EventArgs e)
      {
      try
        {
        ShowSetup();
        }
      catch (Exception ex)
        {
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
      }
    /// <summary>
    /// Opens the preferences dialog modally, with the outer tab and the ASCOM sub-tab preselected
    /// from the index constants in globalConsts.
    /// </summary>
    private void ShowSetup()
      {
      try
        {
        using (frmPreferences dlg = new frmPreferences())
          {
          dlg.tabPreferences.SelectedIndex = globalConsts.gUSBASCOMTabIndex;
          dlg.tabControlASCOM.SelectedIndex = globalConsts.gASCOMCameraTabIndex;
          dlg.ShowDialog();
          }
        }
      catch (Exception ex)
        {
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
      }
    private void btnSetup_Click(object sender, EventArgs e)
      {
      try
        {
        ShowSetup();
        }
      catch (Exception ex)
        {
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
      }

    private void btnCancelExposure_Click(object sender, EventArgs e)
      {
      try
        {
        // Only sets the flag. The abort itself happens in takeSingleImage's polling loop, on its
        // next pass after this click.
        gCancelImage = true;
        }
      catch (Exception ex)
        {
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
      }

    private void btnTakeMultipleExposure_Click(object sender, EventArgs e)
      {
      try
        {
        // Continuous mode repeats until takeSingleImage returns false. Otherwise the for loop
        // takes nudNbrOfExpToTake images, for example 3 gives images 1, 2 and 3 and 0 gives none,
        // and stops early on the first false.
        if(cbContinuousExposures.Checked==true)
          {
          bool keepGoing = true;
          int cntr = 1;
          while (keepGoing)
            {
            // takeSingleImage clears and rewrites txtASCOMStatus once an image arrives, so this
            // progress text shows only while the exposure runs.
            txtASCOMStatus.Text = "Taking image #" + cntr++.ToString() + " of continuous sequence (click cancel to stop).";
            keepGoing = takeSingleImage();
            }
          }
        else
          {
          // Nothing to do with _MULTIPLE exposure support, just call Take_Image multiple times
          for (int cntr = 1; cntr != nudNbrOfExpToTake.Value + 1; cntr++)
            {
            txtASCOMStatus.Text = "Taking image " + cntr.ToString() + " of " + nudNbrOfExpToTake.Value.ToString();
            var success = takeSingleImage();
            if (success == false) break;
            }
          }
        }
      catch (Exception ex)
        {
        EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        return;
        }
      }
    }
}
