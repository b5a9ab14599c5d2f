namespace astro
{
    public partial class frmPreferences : System.Windows.Forms.Form
    {
        [System.Diagnostics.DebuggerStepThrough]
        private void InitializeComponentPart6()
        {
            tabASCOMFocuser.Name = "tabASCOMFocuser";
            tabASCOMFocuser.Size = new System.Drawing.Size(844, 333);
            tabASCOMFocuser.TabIndex = 2;
            tabASCOMFocuser.Text = "Focuser";
            tabASCOMFocuser.UseVisualStyleBackColor = true;
            PanelASCOMFocuser.Controls.Add(BtnASCOMFocuser);
            PanelASCOMFocuser.Controls.Add(nudMoveToWarningAmount);
            PanelASCOMFocuser.Controls.Add(chkIssueMoveOK);
            PanelASCOMFocuser.Controls.Add(nudTinyMoveSteps);
            PanelASCOMFocuser.Controls.Add(label17);
            PanelASCOMFocuser.Controls.Add(label15);
            PanelASCOMFocuser.Controls.Add(nudSmallMoveSteps);
            PanelASCOMFocuser.Controls.Add(label9);
            PanelASCOMFocuser.Controls.Add(nudLargeMoveSteps);
            PanelASCOMFocuser.Controls.Add(label10);
            PanelASCOMFocuser.Dock = System.Windows.Forms.DockStyle.Fill;
            PanelASCOMFocuser.Location = new System.Drawing.Point(0, 0);
            PanelASCOMFocuser.Name = "PanelASCOMFocuser";
            PanelASCOMFocuser.Size = new System.Drawing.Size(842, 331);
            PanelASCOMFocuser.TabIndex = 0;
            // 
            // BtnASCOMFocuser
            // 
            BtnASCOMFocuser.Location = new System.Drawing.Point(13, 12);
            BtnASCOMFocuser.Name = "BtnASCOMFocuser";
            BtnASCOMFocuser.Size = new System.Drawing.Size(215, 37);
            BtnASCOMFocuser.TabIndex = 21;
            BtnASCOMFocuser.Text = "ASCOM Focuser Connection";
            BtnASCOMFocuser.UseVisualStyleBackColor = true;
            BtnASCOMFocuser.Click += BtnASCOMFocuser_Click;
            // 
            // nudMoveToWarningAmount
            // 
            nudMoveToWarningAmount.Location = new System.Drawing.Point(283, 204);
            nudMoveToWarningAmount.Maximum = new decimal(new int[] { 10000000, 0, 0, 0 });
            nudMoveToWarningAmount.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nudMoveToWarningAmount.Name = "nudMoveToWarningAmount";
            nudMoveToWarningAmount.Size = new System.Drawing.Size(66, 22);
            nudMoveToWarningAmount.TabIndex = 20;
            nudMoveToWarningAmount.Value = new decimal(new int[] { 1, 0, 0, 0 });
            // 
            // chkIssueMoveOK
            // 
            chkIssueMoveOK.AutoSize = true;
            chkIssueMoveOK.Location = new System.Drawing.Point(15, 205);
            chkIssueMoveOK.Name = "chkIssueMoveOK";
            chkIssueMoveOK.Size = new System.Drawing.Size(260, 20);
            chkIssueMoveOK.TabIndex = 19;
            chkIssueMoveOK.Text = "Ask for confirmation if moving more than";
            chkIssueMoveOK.UseVisualStyleBackColor = true;
            // 
            // nudTinyMoveSteps
            // 
            nudTinyMoveSteps.Location = new System.Drawing.Point(100, 173);
            nudTinyMoveSteps.Maximum = new decimal(new int[] { 10000, 0, 0, 0 });
            nudTinyMoveSteps.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nudTinyMoveSteps.Name = "nudTinyMoveSteps";
            nudTinyMoveSteps.Size = new System.Drawing.Size(63, 22);
            nudTinyMoveSteps.TabIndex = 15;
            nudTinyMoveSteps.Value = new decimal(new int[] { 1, 0, 0, 0 });
            // 
            // label17
            // 
            label17.AutoSize = true;
            label17.Location = new System.Drawing.Point(12, 175);
            label17.Name = "label17";
            label17.Size = new System.Drawing.Size(73, 16);
            label17.TabIndex = 18;
            label17.Text = "Tiny move:";
            // 
            // label15
            // 
            label15.AutoSize = true;
            label15.Location = new System.Drawing.Point(12, 77);
            label15.Name = "label15";
            label15.Size = new System.Drawing.Size(448, 16);
            label15.TabIndex = 17;
            label15.Text = "These values define the amount of movement when using the focus buttons";
            label15.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // nudSmallMoveSteps
            // 
            nudSmallMoveSteps.Location = new System.Drawing.Point(100, 142);
            nudSmallMoveSteps.Maximum = new decimal(new int[] { 10000, 0, 0, 0 });
            nudSmallMoveSteps.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nudSmallMoveSteps.Name = "nudSmallMoveSteps";
            nudSmallMoveSteps.Size = new System.Drawing.Size(63, 22);
            nudSmallMoveSteps.TabIndex = 14;
            nudSmallMoveSteps.Value = new decimal(new int[] { 1, 0, 0, 0 });
            // 
            // label9
            // 
            label9.AutoSize = true;
            label9.Location = new System.Drawing.Point(12, 112);
            label9.Name = "label9";
            label9.Size = new System.Drawing.Size(82, 16);
            label9.TabIndex = 12;
            label9.Text = "Large move:";
            // 
            // nudLargeMoveSteps
            // 
            nudLargeMoveSteps.Location = new System.Drawing.Point(100, 110);
            nudLargeMoveSteps.Maximum = new decimal(new int[] { 10000, 0, 0, 0 });
            nudLargeMoveSteps.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nudLargeMoveSteps.Name = "nudLargeMoveSteps";
            nudLargeMoveSteps.Size = new System.Drawing.Size(63, 22);
            nudLargeMoveSteps.TabIndex = 13;
            nudLargeMoveSteps.Value = new decimal(new int[] { 1, 0, 0, 0 });
            // 
            // label10
            // 
            label10.AutoSize = true;
            label10.Location = new System.Drawing.Point(12, 144);
            label10.Name = "label10";
            label10.Size = new System.Drawing.Size(81, 16);
            label10.TabIndex = 16;
            label10.Text = "Small move:";
            // 
            // tabASCOMCamera
            // 
            tabASCOMCamera.Controls.Add(gbASCOMCameraDebayer);
            tabASCOMCamera.Controls.Add(gbASCOMCameraAutoSave);
            tabASCOMCamera.Controls.Add(btnBrowseASCOMCameraSaveFolder);
            tabASCOMCamera.Controls.Add(txtASCOMCameraFileSaveLocation);
            tabASCOMCamera.Controls.Add(label63);
            tabASCOMCamera.Location = new System.Drawing.Point(4, 25);
            tabASCOMCamera.Name = "tabASCOMCamera";
            tabASCOMCamera.Size = new System.Drawing.Size(844, 333);
            tabASCOMCamera.TabIndex = 3;
            tabASCOMCamera.Text = "Camera";
            tabASCOMCamera.UseVisualStyleBackColor = true;
            // 
            // gbASCOMCameraDebayer
            // 
            gbASCOMCameraDebayer.Controls.Add(pbDebayerMatrix);
            gbASCOMCameraDebayer.Controls.Add(cbASCOMCameraAlgorithm);
            gbASCOMCameraDebayer.Controls.Add(cbASCOMCameraMatrix);
            gbASCOMCameraDebayer.Controls.Add(label66);
            gbASCOMCameraDebayer.Controls.Add(label65);
            gbASCOMCameraDebayer.Location = new System.Drawing.Point(12, 156);
            gbASCOMCameraDebayer.Name = "gbASCOMCameraDebayer";
            gbASCOMCameraDebayer.Size = new System.Drawing.Size(798, 100);
            gbASCOMCameraDebayer.TabIndex = 8;
            gbASCOMCameraDebayer.TabStop = false;
            gbASCOMCameraDebayer.Text = "Debayer Options";
            // 
            // pbDebayerMatrix
            // 
            pbDebayerMatrix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            pbDebayerMatrix.Location = new System.Drawing.Point(274, 29);
            pbDebayerMatrix.Name = "pbDebayerMatrix";
            pbDebayerMatrix.Size = new System.Drawing.Size(73, 62);
            pbDebayerMatrix.TabIndex = 4;
            pbDebayerMatrix.TabStop = false;
            // 
            // cbASCOMCameraAlgorithm
            // 
            cbASCOMCameraAlgorithm.FormattingEnabled = true;
            cbASCOMCameraAlgorithm.Items.AddRange(new object[] { "Nearest Neighbor" });
            cbASCOMCameraAlgorithm.Location = new System.Drawing.Point(125, 67);
            cbASCOMCameraAlgorithm.Name = "cbASCOMCameraAlgorithm";
            cbASCOMCameraAlgorithm.Size = new System.Drawing.Size(121, 24);
            cbASCOMCameraAlgorithm.TabIndex = 3;
            cbASCOMCameraAlgorithm.Text = "Nearest Neighbor";
            // 
            // cbASCOMCameraMatrix
            // 
            cbASCOMCameraMatrix.FormattingEnabled = true;
            cbASCOMCameraMatrix.Items.AddRange(new object[] { "GRBG" });
            cbASCOMCameraMatrix.Location = new System.Drawing.Point(122, 31);
            cbASCOMCameraMatrix.Name = "cbASCOMCameraMatrix";
            cbASCOMCameraMatrix.Size = new System.Drawing.Size(121, 24);
            cbASCOMCameraMatrix.TabIndex = 2;
            cbASCOMCameraMatrix.Text = "GRBG";
            // 
            // label66
            // 
            label66.AutoSize = true;
            label66.Location = new System.Drawing.Point(22, 60);
            label66.Name = "label66";
            label66.Size = new System.Drawing.Size(63, 16);
            label66.TabIndex = 1;
            label66.Text = "Algorithm";
            // 
            // label65
            // 
            label65.AutoSize = true;
            label65.Location = new System.Drawing.Point(18, 29);
            label65.Name = "label65";
            label65.Size = new System.Drawing.Size(42, 16);
            label65.TabIndex = 0;
            label65.Text = "Matrix";
            // 
            // gbASCOMCameraAutoSave
            // 
            gbASCOMCameraAutoSave.Controls.Add(cmASCOMCameraFileNameTemplate);
            gbASCOMCameraAutoSave.Controls.Add(label64);
            gbASCOMCameraAutoSave.Location = new System.Drawing.Point(12, 54);
            gbASCOMCameraAutoSave.Name = "gbASCOMCameraAutoSave";
            gbASCOMCameraAutoSave.Size = new System.Drawing.Size(798, 96);
            gbASCOMCameraAutoSave.TabIndex = 7;
            gbASCOMCameraAutoSave.TabStop = false;
            gbASCOMCameraAutoSave.Text = "Auto Save parameters";
            // 
            // cmASCOMCameraFileNameTemplate
            // 
            cmASCOMCameraFileNameTemplate.FormattingEnabled = true;
            cmASCOMCameraFileNameTemplate.Items.AddRange(new object[] { "Object + Sequence Number (NNNN)", "Object + Sequence Number + date (NNNN DD MON YYY)", "Object + Sequence Number + date + time (NNNN DD MON YYYY HH:MM:SS)", "Object + Sequence Number + date + decimal time (NNNN DD MON YYYY HH:MM:SS.sss)", "Object + date (NNNN DD MON YYY)", "Object + date + time (DD MON YYYY HH:MM:SS)", "Object + date + decimal time (DD MON YYYY HH:MM:SS.ssss)" });
            cmASCOMCameraFileNameTemplate.Location = new System.Drawing.Point(163, 24);
            cmASCOMCameraFileNameTemplate.Name = "cmASCOMCameraFileNameTemplate";
            cmASCOMCameraFileNameTemplate.Size = new System.Drawing.Size(549, 24);
            cmASCOMCameraFileNameTemplate.TabIndex = 1;
            cmASCOMCameraFileNameTemplate.Text = "Object + Sequence Number (NNNN)";
            // 
            // label64
            // 
            label64.AutoSize = true;
            label64.Location = new System.Drawing.Point(36, 32);
            label64.Name = "label64";
            label64.Size = new System.Drawing.Size(121, 16);
            label64.TabIndex = 0;
            label64.Text = "File name template";
            // 
            // btnBrowseASCOMCameraSaveFolder
            // 
            btnBrowseASCOMCameraSaveFolder.Location = new System.Drawing.Point(749, 14);
            btnBrowseASCOMCameraSaveFolder.Name = "btnBrowseASCOMCameraSaveFolder";
            btnBrowseASCOMCameraSaveFolder.Size = new System.Drawing.Size(61, 23);
            btnBrowseASCOMCameraSaveFolder.TabIndex = 6;
            btnBrowseASCOMCameraSaveFolder.Text = "Browse";
            btnBrowseASCOMCameraSaveFolder.UseVisualStyleBackColor = true;
            // 
            // txtASCOMCameraFileSaveLocation
            // 
            txtASCOMCameraFileSaveLocation.Location = new System.Drawing.Point(150, 15);
            txtASCOMCameraFileSaveLocation.Name = "txtASCOMCameraFileSaveLocation";
            txtASCOMCameraFileSaveLocation.ReadOnly = true;
            txtASCOMCameraFileSaveLocation.Size = new System.Drawing.Size(593, 22);
            txtASCOMCameraFileSaveLocation.TabIndex = 5;
            // 
            // label63
            // 
            label63.AutoSize = true;
            label63.Location = new System.Drawing.Point(12, 18);
            label63.Name = "label63";
            label63.Size = new System.Drawing.Size(135, 16);
            label63.TabIndex = 4;
            label63.Text = "Default save location:";
            // 
            // _Label24
            // 
            _Label24.AutoSize = true;
            _Label24.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.0f, System.Drawing.FontStyle.Bold);
            _Label24.Location = new System.Drawing.Point(90, 2);
            _Label24.Name = "_Label24";
            _Label24.Size = new System.Drawing.Size(653, 15);
            _Label24.TabIndex = 5;
            _Label24.Text = "Read the help file section concerning ASCOM installation and configuration before using this feature.";
            _Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // _chkEnableMountASCOM
            // 
            _chkEnableMountASCOM.AutoSize = true;
            _chkEnableMountASCOM.Location = new System.Drawing.Point(247, 22);
            _chkEnableMountASCOM.Name = "_chkEnableMountASCOM";
            _chkEnableMountASCOM.Size = new System.Drawing.Size(346, 20);
            _chkEnableMountASCOM.TabIndex = 0;
            _chkEnableMountASCOM.Text = "Enable ASCOM device control and associated menus";
            _chkEnableMountASCOM.UseVisualStyleBackColor = true;
            _chkEnableMountASCOM.CheckedChanged += chkEnableMountASCOM_CheckedChanged;
            // 
            // tabFITSViewerPlateSolver
            // 
            tabFITSViewerPlateSolver.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            tabFITSViewerPlateSolver.Controls.Add(label62);
            tabFITSViewerPlateSolver.Controls.Add(gbFITSPlateSolver);
            tabFITSViewerPlateSolver.Controls.Add(btnBrowseASTAPLocation);
            tabFITSViewerPlateSolver.Controls.Add(txtASTAPexeLocation);
            tabFITSViewerPlateSolver.Controls.Add(label28);
            tabFITSViewerPlateSolver.Controls.Add(cbPreferenceShowAtikCaptureButton);
            tabFITSViewerPlateSolver.Controls.Add(cbPreferenceFlipHorizontal);
            tabFITSViewerPlateSolver.Controls.Add(cbPreferenceFlipVertical);
            tabFITSViewerPlateSolver.Location = new System.Drawing.Point(4, 46);
            tabFITSViewerPlateSolver.Name = "tabFITSViewerPlateSolver";
            tabFITSViewerPlateSolver.Size = new System.Drawing.Size(866, 411);
            tabFITSViewerPlateSolver.TabIndex = 11;
            tabFITSViewerPlateSolver.Text = "FITS Viewer && Plate Solver";
            tabFITSViewerPlateSolver.UseVisualStyleBackColor = true;
            // 
            // label62
            // 
            label62.AutoSize = true;
            label62.Location = new System.Drawing.Point(108, 9);
            label62.Name = "label62";
            label62.Size = new System.Drawing.Size(560, 16);
            label62.TabIndex = 20;
            label62.Text = "ASTAP and associated star database must be installed. See https://www.hnsky.org/astap.htm";
            // 
            // gbFITSPlateSolver
            // 
            gbFITSPlateSolver.Controls.Add(label35);
            gbFITSPlateSolver.Controls.Add(label33);
            gbFITSPlateSolver.Controls.Add(label32);
            gbFITSPlateSolver.Controls.Add(label31);
            gbFITSPlateSolver.Controls.Add(label30);
            gbFITSPlateSolver.Controls.Add(label29);
            gbFITSPlateSolver.Controls.Add(cbFITSPSastapParamDoUpdate);
            gbFITSPlateSolver.Controls.Add(nudFITSPSastapParamMaxNbrStars);
            gbFITSPlateSolver.Controls.Add(nudFITSPSastapParamBinning);
            gbFITSPlateSolver.Controls.Add(nudFITSPSastapParamDec);
            gbFITSPlateSolver.Controls.Add(nudFITSPSastapParamRA);
            gbFITSPlateSolver.Controls.Add(nudFITSPSastapParamFOV);
            gbFITSPlateSolver.Controls.Add(nudFITSPSastapParamRadiusOfSearch);
            gbFITSPlateSolver.Controls.Add(cbFITSPSastapParamDoAnnotatedJpeg);
            gbFITSPlateSolver.Controls.Add(cbFITSPSastapParamDoLog);
            gbFITSPlateSolver.Controls.Add(cbFITSPSastapParamDoMaxNbrStars);
            gbFITSPlateSolver.Controls.Add(cbFITSPSastapParamDoBinning);
            gbFITSPlateSolver.Controls.Add(cbFITSPSastapParamDoDec);
            gbFITSPlateSolver.Controls.Add(cbFITSPSastapParamDoRA);
            gbFITSPlateSolver.Controls.Add(cbFITSPSastapParamDoFOV);
            gbFITSPlateSolver.Controls.Add(cbFITSPSastapParamDoRadiusOfSearch);
            gbFITSPlateSolver.Location = new System.Drawing.Point(19, 190);
            gbFITSPlateSolver.Name = "gbFITSPlateSolver";
            gbFITSPlateSolver.Size = new System.Drawing.Size(832, 212);
            gbFITSPlateSolver.TabIndex = 19;
            gbFITSPlateSolver.TabStop = false;
            gbFITSPlateSolver.Text = "Default astap search parameters (may be modified when plate solving)";
            // 
            // label35
            // 
            label35.AutoSize = true;
            label35.Location = new System.Drawing.Point(258, 170);
            label35.Name = "label35";
            label35.Size = new System.Drawing.Size(129, 16);
            label35.TabIndex = 20;
            label35.Text = "stars to use for solve";
            // 
            // label33
            // 
            label33.AutoSize = true;
            label33.Location = new System.Drawing.Point(257, 142);
            label33.Name = "label33";
            label33.Size = new System.Drawing.Size(140, 16);
            label33.TabIndex = 19;
            label33.Text = "0 for astap to calculate";
            // 
            // label32
            // 
            label32.AutoSize = true;
            label32.Location = new System.Drawing.Point(256, 89);
            label32.Name = "label32";
            label32.Size = new System.Drawing.Size(119, 16);
            label32.TabIndex = 18;
            label32.Text = "0 for full sky search";
            // 
            // label31
            // 
            label31.AutoSize = true;
            label31.Location = new System.Drawing.Point(256, 62);
            label31.Name = "label31";
            label31.Size = new System.Drawing.Size(119, 16);
            label31.TabIndex = 17;
            label31.Text = "0 for full sky search";
            // 
            // label30
            // 
            label30.AutoSize = true;
            label30.Location = new System.Drawing.Point(256, 115);
            label30.Name = "label30";
            label30.Size = new System.Drawing.Size(202, 16);
            label30.TabIndex = 16;
            label30.Text = "degrees (0 for astap to calculate)";
            // 
            // label29
            // 
            label29.AutoSize = true;
            label29.Location = new System.Drawing.Point(257, 34);
            label29.Name = "label29";
            label29.Size = new System.Drawing.Size(209, 16);
            label29.TabIndex = 15;
            label29.Text = "degrees from starting RA and Dec";
            // 
            // cbFITSPSastapParamDoUpdate
            // 
            cbFITSPSastapParamDoUpdate.AutoSize = true;
            cbFITSPSastapParamDoUpdate.Location = new System.Drawing.Point(525, 60);
            cbFITSPSastapParamDoUpdate.Name = "cbFITSPSastapParamDoUpdate";
            cbFITSPSastapParamDoUpdate.Size = new System.Drawing.Size(227, 20);
            cbFITSPSastapParamDoUpdate.TabIndex = 14;
            cbFITSPSastapParamDoUpdate.Text = "Update FITS header when solved";
            cbFITSPSastapParamDoUpdate.UseVisualStyleBackColor = true;
            // 
            // nudFITSPSastapParamMaxNbrStars
            // 
            nudFITSPSastapParamMaxNbrStars.Location = new System.Drawing.Point(196, 168);
            nudFITSPSastapParamMaxNbrStars.Maximum = new decimal(new int[] { 10000, 0, 0, 0 });
            nudFITSPSastapParamMaxNbrStars.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nudFITSPSastapParamMaxNbrStars.Name = "nudFITSPSastapParamMaxNbrStars";
            nudFITSPSastapParamMaxNbrStars.Size = new System.Drawing.Size(55, 22);
            nudFITSPSastapParamMaxNbrStars.TabIndex = 13;
            nudFITSPSastapParamMaxNbrStars.Value = new decimal(new int[] { 1, 0, 0, 0 });
            // 
            // nudFITSPSastapParamBinning
            // 
            nudFITSPSastapParamBinning.Location = new System.Drawing.Point(196, 140);
            nudFITSPSastapParamBinning.Maximum = new decimal(new int[] { 4, 0, 0, 0 });
            nudFITSPSastapParamBinning.Name = "nudFITSPSastapParamBinning";
            nudFITSPSastapParamBinning.Size = new System.Drawing.Size(55, 22);
            nudFITSPSastapParamBinning.TabIndex = 12;
            // 
            // nudFITSPSastapParamDec
            // 
            nudFITSPSastapParamDec.DecimalPlaces = 2;
            nudFITSPSastapParamDec.Location = new System.Drawing.Point(196, 86);
            nudFITSPSastapParamDec.Maximum = new decimal(new int[] { 90, 0, 0, 0 });
            nudFITSPSastapParamDec.Minimum = new decimal(new int[] { 90, 0, 0, int.MinValue });
            nudFITSPSastapParamDec.Name = "nudFITSPSastapParamDec";
            nudFITSPSastapParamDec.Size = new System.Drawing.Size(55, 22);
            nudFITSPSastapParamDec.TabIndex = 11;
            // 
            // nudFITSPSastapParamRA
            // 
            nudFITSPSastapParamRA.DecimalPlaces = 2;
            nudFITSPSastapParamRA.Location = new System.Drawing.Point(196, 58);
            nudFITSPSastapParamRA.Maximum = new decimal(new int[] { 24, 0, 0, 0 });
            nudFITSPSastapParamRA.Name = "nudFITSPSastapParamRA";
            nudFITSPSastapParamRA.Size = new System.Drawing.Size(54, 22);
            nudFITSPSastapParamRA.TabIndex = 10;
            // 
            // nudFITSPSastapParamFOV
            // 
            nudFITSPSastapParamFOV.Location = new System.Drawing.Point(196, 112);
            nudFITSPSastapParamFOV.Maximum = new decimal(new int[] { 10, 0, 0, 0 });
            nudFITSPSastapParamFOV.Name = "nudFITSPSastapParamFOV";
            nudFITSPSastapParamFOV.Size = new System.Drawing.Size(54, 22);
            nudFITSPSastapParamFOV.TabIndex = 9;
            // 
            // nudFITSPSastapParamRadiusOfSearch
            // 
            nudFITSPSastapParamRadiusOfSearch.Location = new System.Drawing.Point(197, 31);
            nudFITSPSastapParamRadiusOfSearch.Maximum = new decimal(new int[] { 180, 0, 0, 0 });
            nudFITSPSastapParamRadiusOfSearch.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nudFITSPSastapParamRadiusOfSearch.Name = "nudFITSPSastapParamRadiusOfSearch";
            nudFITSPSastapParamRadiusOfSearch.Size = new System.Drawing.Size(54, 22);
            nudFITSPSastapParamRadiusOfSearch.TabIndex = 8;
            nudFITSPSastapParamRadiusOfSearch.Value = new decimal(new int[] { 1, 0, 0, 0 });
            // 
            // cbFITSPSastapParamDoAnnotatedJpeg
            // 
            cbFITSPSastapParamDoAnnotatedJpeg.AutoSize = true;
            cbFITSPSastapParamDoAnnotatedJpeg.Location = new System.Drawing.Point(525, 86);
            cbFITSPSastapParamDoAnnotatedJpeg.Name = "cbFITSPSastapParamDoAnnotatedJpeg";
            cbFITSPSastapParamDoAnnotatedJpeg.Size = new System.Drawing.Size(237, 20);
            cbFITSPSastapParamDoAnnotatedJpeg.TabIndex = 7;
            cbFITSPSastapParamDoAnnotatedJpeg.Text = "Create annotated jpeg when solved";
            cbFITSPSastapParamDoAnnotatedJpeg.UseVisualStyleBackColor = true;
            // 
            // cbFITSPSastapParamDoLog
            // 
            cbFITSPSastapParamDoLog.AutoSize = true;
            cbFITSPSastapParamDoLog.Location = new System.Drawing.Point(525, 33);
            cbFITSPSastapParamDoLog.Name = "cbFITSPSastapParamDoLog";
            cbFITSPSastapParamDoLog.Size = new System.Drawing.Size(229, 20);
            cbFITSPSastapParamDoLog.TabIndex = 6;
            cbFITSPSastapParamDoLog.Text = "Display and save detailed log info";
            cbFITSPSastapParamDoLog.UseVisualStyleBackColor = true;
            // 
            // cbFITSPSastapParamDoMaxNbrStars
            // 
            cbFITSPSastapParamDoMaxNbrStars.AutoSize = true;
            cbFITSPSastapParamDoMaxNbrStars.Location = new System.Drawing.Point(9, 168);
            cbFITSPSastapParamDoMaxNbrStars.Name = "cbFITSPSastapParamDoMaxNbrStars";
            cbFITSPSastapParamDoMaxNbrStars.Size = new System.Drawing.Size(131, 20);
            cbFITSPSastapParamDoMaxNbrStars.TabIndex = 5;
            cbFITSPSastapParamDoMaxNbrStars.Text = "Specify max stars";
            cbFITSPSastapParamDoMaxNbrStars.UseVisualStyleBackColor = true;
            // 
            // cbFITSPSastapParamDoBinning
            // 
            cbFITSPSastapParamDoBinning.AutoSize = true;
            cbFITSPSastapParamDoBinning.Location = new System.Drawing.Point(9, 140);
            cbFITSPSastapParamDoBinning.Name = "cbFITSPSastapParamDoBinning";
            cbFITSPSastapParamDoBinning.Size = new System.Drawing.Size(117, 20);
            cbFITSPSastapParamDoBinning.TabIndex = 4;
            cbFITSPSastapParamDoBinning.Text = "Specify binning";
            cbFITSPSastapParamDoBinning.UseVisualStyleBackColor = true;
            // 
            // cbFITSPSastapParamDoDec
            // 
            cbFITSPSastapParamDoDec.AutoSize = true;
            cbFITSPSastapParamDoDec.Location = new System.Drawing.Point(8, 87);
            cbFITSPSastapParamDoDec.Name = "cbFITSPSastapParamDoDec";
            cbFITSPSastapParamDoDec.Size = new System.Drawing.Size(145, 20);
            cbFITSPSastapParamDoDec.TabIndex = 3;
            cbFITSPSastapParamDoDec.Text = "Specify starting Dec";
            cbFITSPSastapParamDoDec.UseVisualStyleBackColor = true;
            // 
            // cbFITSPSastapParamDoRA
            // 
            cbFITSPSastapParamDoRA.AutoSize = true;
            cbFITSPSastapParamDoRA.Location = new System.Drawing.Point(8, 60);
            cbFITSPSastapParamDoRA.Name = "cbFITSPSastapParamDoRA";
            cbFITSPSastapParamDoRA.Size = new System.Drawing.Size(139, 20);
            cbFITSPSastapParamDoRA.TabIndex = 2;
            cbFITSPSastapParamDoRA.Text = "Specify starting RA";
            cbFITSPSastapParamDoRA.UseVisualStyleBackColor = true;
            // 
            // cbFITSPSastapParamDoFOV
            // 
            cbFITSPSastapParamDoFOV.AutoSize = true;
            cbFITSPSastapParamDoFOV.Location = new System.Drawing.Point(8, 114);
            cbFITSPSastapParamDoFOV.Name = "cbFITSPSastapParamDoFOV";
            cbFITSPSastapParamDoFOV.Size = new System.Drawing.Size(184, 20);
            cbFITSPSastapParamDoFOV.TabIndex = 1;
            cbFITSPSastapParamDoFOV.Text = "Specify image field of view";
            cbFITSPSastapParamDoFOV.UseVisualStyleBackColor = true;
            // 
            // cbFITSPSastapParamDoRadiusOfSearch
            // 
            cbFITSPSastapParamDoRadiusOfSearch.AutoSize = true;
            cbFITSPSastapParamDoRadiusOfSearch.Location = new System.Drawing.Point(9, 31);
            cbFITSPSastapParamDoRadiusOfSearch.Name = "cbFITSPSastapParamDoRadiusOfSearch";
            cbFITSPSastapParamDoRadiusOfSearch.Size = new System.Drawing.Size(169, 20);
            cbFITSPSastapParamDoRadiusOfSearch.TabIndex = 0;
            cbFITSPSastapParamDoRadiusOfSearch.Text = "Specify radius of search";
            cbFITSPSastapParamDoRadiusOfSearch.UseVisualStyleBackColor = true;
            // 
            // btnBrowseASTAPLocation
            // 
            btnBrowseASTAPLocation.Location = new System.Drawing.Point(577, 48);
            btnBrowseASTAPLocation.Name = "btnBrowseASTAPLocation";
            btnBrowseASTAPLocation.Size = new System.Drawing.Size(75, 23);
            btnBrowseASTAPLocation.TabIndex = 17;
            btnBrowseASTAPLocation.Text = "Browse";
            btnBrowseASTAPLocation.UseVisualStyleBackColor = true;
            btnBrowseASTAPLocation.Click += btnBrowseASTAPLocation_Click;
            // 
            // txtASTAPexeLocation
            // 
            txtASTAPexeLocation.Location = new System.Drawing.Point(163, 47);
            txtASTAPexeLocation.MaxLength = 2000;
            txtASTAPexeLocation.Name = "txtASTAPexeLocation";
            txtASTAPexeLocation.ReadOnly = true;
            txtASTAPexeLocation.Size = new System.Drawing.Size(408, 22);
            txtASTAPexeLocation.TabIndex = 16;
            // 
            // label28
            // 
            label28.AutoSize = true;
            label28.Location = new System.Drawing.Point(20, 49);
            label28.Name = "label28";
            label28.Size = new System.Drawing.Size(137, 16);
            label28.TabIndex = 18;
            label28.Text = "Location of astap.exe:";
            // 
            // cbPreferenceShowAtikCaptureButton
            // 
            cbPreferenceShowAtikCaptureButton.AutoSize = true;
            cbPreferenceShowAtikCaptureButton.Location = new System.Drawing.Point(19, 147);
            cbPreferenceShowAtikCaptureButton.Name = "cbPreferenceShowAtikCaptureButton";
            cbPreferenceShowAtikCaptureButton.Size = new System.Drawing.Size(324, 20);
            cbPreferenceShowAtikCaptureButton.TabIndex = 6;
            cbPreferenceShowAtikCaptureButton.Text = "Show Atik menu (if you have an Atik mono camera)";
            cbPreferenceShowAtikCaptureButton.UseVisualStyleBackColor = true;
            // 
            // cbPreferenceFlipHorizontal
            // 
            cbPreferenceFlipHorizontal.AutoSize = true;
            cbPreferenceFlipHorizontal.Location = new System.Drawing.Point(19, 122);
            cbPreferenceFlipHorizontal.Name = "cbPreferenceFlipHorizontal";
            cbPreferenceFlipHorizontal.Size = new System.Drawing.Size(315, 20);
            cbPreferenceFlipHorizontal.TabIndex = 5;
            cbPreferenceFlipHorizontal.Text = "Always flip displayed FITS file image horizontally";
            cbPreferenceFlipHorizontal.UseVisualStyleBackColor = true;
            // 
            // cbPreferenceFlipVertical
            // 
            cbPreferenceFlipVertical.AutoSize = true;
            cbPreferenceFlipVertical.Location = new System.Drawing.Point(19, 97);
            cbPreferenceFlipVertical.Name = "cbPreferenceFlipVertical";
            cbPreferenceFlipVertical.Size = new System.Drawing.Size(301, 20);
            cbPreferenceFlipVertical.TabIndex = 4;
            cbPreferenceFlipVertical.Text = "Always flip displayed FITS file image vertically";
            cbPreferenceFlipVertical.UseVisualStyleBackColor = true;
            // 
            // tabPageAllSkyCameraReview
            // 
            tabPageAllSkyCameraReview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            tabPageAllSkyCameraReview.Controls.Add(label59);
            tabPageAllSkyCameraReview.Controls.Add(nudAllSkyFramePreviewTime);
            tabPageAllSkyCameraReview.Controls.Add(gbAllSkyTrailerDefaults);
            tabPageAllSkyCameraReview.Controls.Add(gbAllSkyTitleDefaults);
            tabPageAllSkyCameraReview.Controls.Add(nudAllSkyFPS);
            tabPageAllSkyCameraReview.Controls.Add(label44);
            tabPageAllSkyCameraReview.Controls.Add(cbAllSkyCameraSkipImageValidityCheckOnLoad);
            tabPageAllSkyCameraReview.Controls.Add(cbAllSkyCameraShowPreview);
            tabPageAllSkyCameraReview.Controls.Add(cbAllSkyCameraShowFilepathInGridView);
            tabPageAllSkyCameraReview.Location = new System.Drawing.Point(4, 46);
            tabPageAllSkyCameraReview.Name = "tabPageAllSkyCameraReview";
            tabPageAllSkyCameraReview.Size = new System.Drawing.Size(866, 411);
            tabPageAllSkyCameraReview.TabIndex = 12;
            tabPageAllSkyCameraReview.Text = "All Sky Camera Image Review";
            tabPageAllSkyCameraReview.UseVisualStyleBackColor = true;
            // 
            // label59
            // 
            label59.AutoSize = true;
            label59.Location = new System.Drawing.Point(432, 66);
            label59.Name = "label59";
            label59.Size = new System.Drawing.Size(167, 16);
            label59.TabIndex = 15;
            label59.Text = "Frame preview time (secs):";
            // 
            // nudAllSkyFramePreviewTime
            // 
            nudAllSkyFramePreviewTime.DecimalPlaces = 1;
            nudAllSkyFramePreviewTime.Location = new System.Drawing.Point(613, 64);
            nudAllSkyFramePreviewTime.Maximum = new decimal(new int[] { 10, 0, 0, 0 });
            nudAllSkyFramePreviewTime.Name = "nudAllSkyFramePreviewTime";
            nudAllSkyFramePreviewTime.Size = new System.Drawing.Size(54, 22);
            nudAllSkyFramePreviewTime.TabIndex = 14;
            // 
            // gbAllSkyTrailerDefaults
            // 
            gbAllSkyTrailerDefaults.Controls.Add(button4);
            gbAllSkyTrailerDefaults.Controls.Add(button3);
            gbAllSkyTrailerDefaults.Controls.Add(txtAllSkyTrailerFontBackColour);
            gbAllSkyTrailerDefaults.Controls.Add(txtAllSkyTrailerFontColour);
            gbAllSkyTrailerDefaults.Controls.Add(btnAllSkyTrailerTextFont);
            gbAllSkyTrailerDefaults.Controls.Add(txtAllSkyTrailerTextFont);
            gbAllSkyTrailerDefaults.Controls.Add(nudAllSkyTrailerRunTime);
            gbAllSkyTrailerDefaults.Controls.Add(nudAllSkyTrailerTopMargin);
            gbAllSkyTrailerDefaults.Controls.Add(nudAllSkyTrailerLeftMargin);
            gbAllSkyTrailerDefaults.Controls.Add(label58);
            gbAllSkyTrailerDefaults.Controls.Add(label57);
            gbAllSkyTrailerDefaults.Controls.Add(label56);
            gbAllSkyTrailerDefaults.Controls.Add(label55);
            gbAllSkyTrailerDefaults.Controls.Add(label54);
            gbAllSkyTrailerDefaults.Controls.Add(label53);
            gbAllSkyTrailerDefaults.Controls.Add(label46);
            gbAllSkyTrailerDefaults.Controls.Add(txtAllSkyTrailerText);
            gbAllSkyTrailerDefaults.Location = new System.Drawing.Point(434, 103);
            gbAllSkyTrailerDefaults.Name = "gbAllSkyTrailerDefaults";
            gbAllSkyTrailerDefaults.Size = new System.Drawing.Size(390, 302);
            gbAllSkyTrailerDefaults.TabIndex = 13;
            gbAllSkyTrailerDefaults.TabStop = false;
            gbAllSkyTrailerDefaults.Text = "Trailer Defaults";
            // 
            // button4
            // 
            button4.Location = new System.Drawing.Point(307, 192);
            button4.Name = "button4";
            button4.Size = new System.Drawing.Size(71, 23);
            button4.TabIndex = 16;
            button4.Text = "Select";
            button4.UseVisualStyleBackColor = true;
            // 
            // button3
            // 
            button3.Location = new System.Drawing.Point(307, 162);
            button3.Name = "button3";
            button3.Size = new System.Drawing.Size(71, 23);
            button3.TabIndex = 15;
            button3.Text = "Select";
            button3.UseVisualStyleBackColor = true;
            // 
            // txtAllSkyTrailerFontBackColour
            // 
            txtAllSkyTrailerFontBackColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            txtAllSkyTrailerFontBackColour.Location = new System.Drawing.Point(157, 191);
            txtAllSkyTrailerFontBackColour.Name = "txtAllSkyTrailerFontBackColour";
            txtAllSkyTrailerFontBackColour.ReadOnly = true;
            txtAllSkyTrailerFontBackColour.Size = new System.Drawing.Size(100, 22);
            txtAllSkyTrailerFontBackColour.TabIndex = 14;
            // 
            // txtAllSkyTrailerFontColour
            // 
            txtAllSkyTrailerFontColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            txtAllSkyTrailerFontColour.Location = new System.Drawing.Point(158, 163);
            txtAllSkyTrailerFontColour.Name = "txtAllSkyTrailerFontColour";
            txtAllSkyTrailerFontColour.ReadOnly = true;
            txtAllSkyTrailerFontColour.Size = new System.Drawing.Size(100, 22);
            txtAllSkyTrailerFontColour.TabIndex = 13;
            // 
            // btnAllSkyTrailerTextFont
            // 
            btnAllSkyTrailerTextFont.Location = new System.Drawing.Point(307, 134);
            btnAllSkyTrailerTextFont.Name = "btnAllSkyTrailerTextFont";
            btnAllSkyTrailerTextFont.Size = new System.Drawing.Size(71, 23);
            btnAllSkyTrailerTextFont.TabIndex = 12;
            btnAllSkyTrailerTextFont.Text = "Select";
            btnAllSkyTrailerTextFont.UseVisualStyleBackColor = true;
            // 
            // txtAllSkyTrailerTextFont
            // 
            txtAllSkyTrailerTextFont.Location = new System.Drawing.Point(157, 135);
            txtAllSkyTrailerTextFont.Name = "txtAllSkyTrailerTextFont";
            txtAllSkyTrailerTextFont.ReadOnly = true;
            txtAllSkyTrailerTextFont.Size = new System.Drawing.Size(141, 22);
            txtAllSkyTrailerTextFont.TabIndex = 11;
            // 
            // nudAllSkyTrailerRunTime
            // 
            nudAllSkyTrailerRunTime.Location = new System.Drawing.Point(157, 273);
            nudAllSkyTrailerRunTime.Name = "nudAllSkyTrailerRunTime";
            nudAllSkyTrailerRunTime.Size = new System.Drawing.Size(47, 22);
            nudAllSkyTrailerRunTime.TabIndex = 10;
            // 
            // nudAllSkyTrailerTopMargin
            // 
            nudAllSkyTrailerTopMargin.Location = new System.Drawing.Point(158, 245);
            nudAllSkyTrailerTopMargin.Maximum = new decimal(new int[] { 10000, 0, 0, 0 });
            nudAllSkyTrailerTopMargin.Name = "nudAllSkyTrailerTopMargin";
            nudAllSkyTrailerTopMargin.Size = new System.Drawing.Size(64, 22);
            nudAllSkyTrailerTopMargin.TabIndex = 9;
            // 
            // nudAllSkyTrailerLeftMargin
            // 
            nudAllSkyTrailerLeftMargin.Location = new System.Drawing.Point(158, 219);
            nudAllSkyTrailerLeftMargin.Maximum = new decimal(new int[] { 10000, 0, 0, 0 });
            nudAllSkyTrailerLeftMargin.Name = "nudAllSkyTrailerLeftMargin";
            nudAllSkyTrailerLeftMargin.Size = new System.Drawing.Size(65, 22);
            nudAllSkyTrailerLeftMargin.TabIndex = 8;
            // 
            // label58
            // 
            label58.AutoSize = true;
            label58.Location = new System.Drawing.Point(14, 275);
            label58.Name = "label58";
            label58.Size = new System.Drawing.Size(99, 16);
            label58.TabIndex = 7;
            label58.Text = "Run time (secs)";
            // 
            // label57
            // 
            label57.AutoSize = true;
            label57.Location = new System.Drawing.Point(14, 251);
            label57.Name = "label57";
            label57.Size = new System.Drawing.Size(76, 16);
            label57.TabIndex = 6;
            label57.Text = "Top margin";
            // 
            // label56
            // 
            label56.AutoSize = true;
            label56.Location = new System.Drawing.Point(14, 225);
            label56.Name = "label56";
            label56.Size = new System.Drawing.Size(72, 16);
            label56.TabIndex = 5;
            label56.Text = "Left margin";
            // 
            // label55
            // 
            label55.AutoSize = true;
            label55.Location = new System.Drawing.Point(9, 195);
            label55.Name = "label55";
            label55.Size = new System.Drawing.Size(130, 16);
            label55.TabIndex = 4;
            label55.Text = "Text font back colour";
            // 
            // label54
            // 
            label54.AutoSize = true;
            label54.Location = new System.Drawing.Point(9, 169);
            label54.Name = "label54";
            label54.Size = new System.Drawing.Size(97, 16);
            label54.TabIndex = 3;
            label54.Text = "Text font colour";
            // 
            // label53
            // 
            label53.AutoSize = true;
            label53.Location = new System.Drawing.Point(9, 141);
            label53.Name = "label53";
            label53.Size = new System.Drawing.Size(57, 16);
            label53.TabIndex = 2;
            label53.Text = "Text font";
            // 
            // label46
            // 
            label46.AutoSize = true;
            label46.Location = new System.Drawing.Point(6, 22);
            label46.Name = "label46";
            label46.Size = new System.Drawing.Size(33, 16);
            label46.TabIndex = 1;
            label46.Text = "Text";
            // 
            // txtAllSkyTrailerText
            // 
            txtAllSkyTrailerText.Location = new System.Drawing.Point(6, 41);
            txtAllSkyTrailerText.Multiline = true;
            txtAllSkyTrailerText.Name = "txtAllSkyTrailerText";
            txtAllSkyTrailerText.ScrollBars = System.Windows.Forms.ScrollBars.Both;
            txtAllSkyTrailerText.Size = new System.Drawing.Size(372, 81);
            txtAllSkyTrailerText.TabIndex = 0;
            // 
            // gbAllSkyTitleDefaults
            // 
            gbAllSkyTitleDefaults.Controls.Add(button2);
            gbAllSkyTitleDefaults.Controls.Add(button1);
            gbAllSkyTitleDefaults.Controls.Add(txtAllSkyTitleFontBackColour);
            gbAllSkyTitleDefaults.Controls.Add(txtAllSkyTitleFontColour);
            gbAllSkyTitleDefaults.Controls.Add(btnAllSkyTitleTextFont);
            gbAllSkyTitleDefaults.Controls.Add(txtAllSkyTitleTextFont);
            gbAllSkyTitleDefaults.Controls.Add(nudAllSkyTitleRunTime);
            gbAllSkyTitleDefaults.Controls.Add(nudAllSkyTitleTopMargin);
            gbAllSkyTitleDefaults.Controls.Add(nudAllSkyTitleLeftMArgin);
            gbAllSkyTitleDefaults.Controls.Add(label52);
            gbAllSkyTitleDefaults.Controls.Add(label51);
            gbAllSkyTitleDefaults.Controls.Add(label50);
            gbAllSkyTitleDefaults.Controls.Add(label49);
            gbAllSkyTitleDefaults.Controls.Add(label48);
            gbAllSkyTitleDefaults.Controls.Add(label47);
            gbAllSkyTitleDefaults.Controls.Add(label45);
            gbAllSkyTitleDefaults.Controls.Add(txtAllSkyTitleText);
            gbAllSkyTitleDefaults.Location = new System.Drawing.Point(21, 103);
            gbAllSkyTitleDefaults.Name = "gbAllSkyTitleDefaults";
            gbAllSkyTitleDefaults.Size = new System.Drawing.Size(390, 302);
            gbAllSkyTitleDefaults.TabIndex = 12;
            gbAllSkyTitleDefaults.TabStop = false;
            gbAllSkyTitleDefaults.Text = "Title Defaults";
            // 
            // button2
            // 
            button2.Location = new System.Drawing.Point(308, 187);
            button2.Name = "button2";
            button2.Size = new System.Drawing.Size(69, 23);
            button2.TabIndex = 16;
            button2.Text = "Select";
            button2.UseVisualStyleBackColor = true;
            // 
            // button1
            // 
            button1.Location = new System.Drawing.Point(308, 161);
            button1.Name = "button1";
            button1.Size = new System.Drawing.Size(69, 23);
            button1.TabIndex = 15;
            button1.Text = "Select";
            button1.UseVisualStyleBackColor = true;
            // 
            // txtAllSkyTitleFontBackColour
            // 
            txtAllSkyTitleFontBackColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            txtAllSkyTitleFontBackColour.Location = new System.Drawing.Point(148, 187);
            txtAllSkyTitleFontBackColour.Name = "txtAllSkyTitleFontBackColour";
            txtAllSkyTitleFontBackColour.ReadOnly = true;
            txtAllSkyTitleFontBackColour.Size = new System.Drawing.Size(100, 22);
            txtAllSkyTitleFontBackColour.TabIndex = 14;
            // 
            // txtAllSkyTitleFontColour
            // 
            txtAllSkyTitleFontColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            txtAllSkyTitleFontColour.Location = new System.Drawing.Point(148, 161);
            txtAllSkyTitleFontColour.Name = "txtAllSkyTitleFontColour";
            txtAllSkyTitleFontColour.ReadOnly = true;
            txtAllSkyTitleFontColour.Size = new System.Drawing.Size(100, 22);
            txtAllSkyTitleFontColour.TabIndex = 13;
            // 
            // btnAllSkyTitleTextFont
            // 
            btnAllSkyTitleTextFont.Location = new System.Drawing.Point(308, 134);
            btnAllSkyTitleTextFont.Name = "btnAllSkyTitleTextFont";
            btnAllSkyTitleTextFont.Size = new System.Drawing.Size(69, 23);
            btnAllSkyTitleTextFont.TabIndex = 12;
            btnAllSkyTitleTextFont.Text = "Select";
            btnAllSkyTitleTextFont.UseVisualStyleBackColor = true;
            // 
            // txtAllSkyTitleTextFont
            // 
            txtAllSkyTitleTextFont.Location = new System.Drawing.Point(148, 135);
            txtAllSkyTitleTextFont.Name = "txtAllSkyTitleTextFont";
        }
    }
}
