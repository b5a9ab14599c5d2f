using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace astro;

public partial class frmPreferences : Form
{
	[DebuggerStepThrough()]
	private void InitializeComponentPart5()
	{
		ComponentResourceManager resources = new ComponentResourceManager(typeof(frmPreferences));
		_TabNGCBestFilter.Controls.Add(_chkNGCBestDisplayCaldwell);
		_TabNGCBestFilter.Controls.Add(_chkNGCBestDisplayMessier);
		_TabNGCBestFilter.Controls.Add(_Label51);
		_TabNGCBestFilter.Location = new Point(4, 46);
		_TabNGCBestFilter.Name = "_TabNGCBestFilter";
		_TabNGCBestFilter.Padding = new Padding(3);
		_TabNGCBestFilter.Size = new Size(866, 411);
		_TabNGCBestFilter.TabIndex = 8;
		_TabNGCBestFilter.Text = "NGC Best Filter";
		_TabNGCBestFilter.UseVisualStyleBackColor = true;
		// 
		// _chkNGCBestDisplayCaldwell
		// 
		_chkNGCBestDisplayCaldwell.AutoSize = true;
		_chkNGCBestDisplayCaldwell.Location = new Point(228, 154);
		_chkNGCBestDisplayCaldwell.Name = "_chkNGCBestDisplayCaldwell";
		_chkNGCBestDisplayCaldwell.Size = new Size(343, 20);
		_chkNGCBestDisplayCaldwell.TabIndex = 82;
		_chkNGCBestDisplayCaldwell.Text = "Include (display) Caldwell objects in the NGC Best list.";
		_chkNGCBestDisplayCaldwell.UseVisualStyleBackColor = true;
		// 
		// _chkNGCBestDisplayMessier
		// 
		_chkNGCBestDisplayMessier.AutoSize = true;
		_chkNGCBestDisplayMessier.Location = new Point(228, 127);
		_chkNGCBestDisplayMessier.Name = "_chkNGCBestDisplayMessier";
		_chkNGCBestDisplayMessier.Size = new Size(340, 20);
		_chkNGCBestDisplayMessier.TabIndex = 81;
		_chkNGCBestDisplayMessier.Text = "Include (display) Messier objects in the NGC Best list.";
		_chkNGCBestDisplayMessier.UseVisualStyleBackColor = true;
		// 
		// _Label51
		// 
		_Label51.BackColor = SystemColors.Control;
		_Label51.ForeColor = SystemColors.ControlText;
		_Label51.Location = new Point(58, 16);
		_Label51.Name = "_Label51";
		_Label51.Size = new Size(733, 97);
		_Label51.TabIndex = 80;
		_Label51.Text = resources.GetString("_Label51.Text");
		_Label51.TextAlign = ContentAlignment.TopCenter;
		// 
		// TabUCAC4Stars
		// 
		_TabUCAC4Stars.BorderStyle = BorderStyle.FixedSingle;
		_TabUCAC4Stars.Controls.Add(_btnUCAC4Validate);
		_TabUCAC4Stars.Controls.Add(_txtUCAC4Description);
		_TabUCAC4Stars.Controls.Add(_gbUCAC4);
		_TabUCAC4Stars.Controls.Add(_chkUseUCAC4Stars);
		_TabUCAC4Stars.Location = new Point(4, 46);
		_TabUCAC4Stars.Name = "_TabUCAC4Stars";
		_TabUCAC4Stars.Size = new Size(866, 411);
		_TabUCAC4Stars.TabIndex = 5;
		_TabUCAC4Stars.Text = "UCAC4 Stars";
		_TabUCAC4Stars.UseVisualStyleBackColor = true;
		// 
		// btnUCAC4Validate
		// 
		_btnUCAC4Validate.Location = new Point(7, 263);
		_btnUCAC4Validate.Name = "_btnUCAC4Validate";
		_btnUCAC4Validate.Size = new Size(301, 40);
		_btnUCAC4Validate.TabIndex = 5;
		_btnUCAC4Validate.Text = "Validate Parameters and Installation";
		_btnUCAC4Validate.UseVisualStyleBackColor = true;
		_btnUCAC4Validate.Click += new EventHandler(btnUCAC4Validate_Click);
		// 
		// txtUCAC4Description
		// 
		_txtUCAC4Description.Location = new Point(8, 3);
		_txtUCAC4Description.Multiline = true;
		_txtUCAC4Description.Name = "_txtUCAC4Description";
		_txtUCAC4Description.ReadOnly = true;
		_txtUCAC4Description.Size = new Size(816, 121);
		_txtUCAC4Description.TabIndex = 2;
		// 
		// gbUCAC4
		// 
		_gbUCAC4.Controls.Add(_Label16);
		_gbUCAC4.Controls.Add(_btnUCAC4DataPathBrowse);
		_gbUCAC4.Controls.Add(_txtUCAC4DataPath);
		_gbUCAC4.Controls.Add(_Label15);
		_gbUCAC4.Controls.Add(_Label14);
		_gbUCAC4.Controls.Add(_nudUCAC4FOVDegrees);
		_gbUCAC4.Enabled = false;
		_gbUCAC4.Location = new Point(8, 163);
		_gbUCAC4.Name = "_gbUCAC4";
		_gbUCAC4.Size = new Size(816, 94);
		_gbUCAC4.TabIndex = 1;
		_gbUCAC4.TabStop = false;
		_gbUCAC4.Text = "Parameters";
		// 
		// Label16
		// 
		_Label16.AutoSize = true;
		_Label16.Location = new Point(235, 24);
		_Label16.Name = "_Label16";
		_Label16.Size = new Size(110, 16);
		_Label16.TabIndex = 5;
		_Label16.Text = "(0.5 to 2 degrees)";
		// 
		// btnUCAC4DataPathBrowse
		// 
		_btnUCAC4DataPathBrowse.Location = new Point(618, 51);
		_btnUCAC4DataPathBrowse.Name = "_btnUCAC4DataPathBrowse";
		_btnUCAC4DataPathBrowse.Size = new Size(65, 26);
		_btnUCAC4DataPathBrowse.TabIndex = 4;
		_btnUCAC4DataPathBrowse.Text = "Browse";
		_btnUCAC4DataPathBrowse.UseVisualStyleBackColor = true;
		_btnUCAC4DataPathBrowse.Click += new EventHandler(btnUCAC4DataPathBrowse_Click);
		// 
		// txtUCAC4DataPath
		// 
		_txtUCAC4DataPath.Location = new Point(163, 50);
		_txtUCAC4DataPath.Multiline = true;
		_txtUCAC4DataPath.Name = "_txtUCAC4DataPath";
		_txtUCAC4DataPath.ReadOnly = true;
		_txtUCAC4DataPath.Size = new Size(449, 26);
		_txtUCAC4DataPath.TabIndex = 3;
		// 
		// Label15
		// 
		_Label15.AutoSize = true;
		_Label15.Location = new Point(6, 52);
		_Label15.Name = "_Label15";
		_Label15.Size = new Size(155, 16);
		_Label15.TabIndex = 2;
		_Label15.Text = "Data and Index File Path:";
		// 
		// Label14
		// 
		_Label14.AutoSize = true;
		_Label14.Location = new Point(6, 24);
		_Label14.Name = "_Label14";
		_Label14.Size = new Size(104, 16);
		_Label14.TabIndex = 1;
		_Label14.Text = "FOV in degrees:";
		// 
		// nudUCAC4FOVDegrees
		// 
		_nudUCAC4FOVDegrees.DecimalPlaces = 2;
		_nudUCAC4FOVDegrees.Increment = new decimal(new int[] { 25, 0, 0, 131072 });
		_nudUCAC4FOVDegrees.Location = new Point(165, 22);
		_nudUCAC4FOVDegrees.Maximum = new decimal(new int[] { 2, 0, 0, 0 });
		_nudUCAC4FOVDegrees.Minimum = new decimal(new int[] { 5, 0, 0, 65536 });
		_nudUCAC4FOVDegrees.Name = "_nudUCAC4FOVDegrees";
		_nudUCAC4FOVDegrees.ReadOnly = true;
		_nudUCAC4FOVDegrees.Size = new Size(51, 22);
		_nudUCAC4FOVDegrees.TabIndex = 0;
		_nudUCAC4FOVDegrees.Value = new decimal(new int[] { 5, 0, 0, 65536 });
		// 
		// chkUseUCAC4Stars
		// 
		_chkUseUCAC4Stars.AutoSize = true;
		_chkUseUCAC4Stars.Location = new Point(9, 137);
		_chkUseUCAC4Stars.Name = "_chkUseUCAC4Stars";
		_chkUseUCAC4Stars.Size = new Size(646, 20);
		_chkUseUCAC4Stars.TabIndex = 0;
		_chkUseUCAC4Stars.Text = "Include access to the UCAC4 stars screen in the star charts (via main menu or star chart right mouse click).";
		_chkUseUCAC4Stars.UseVisualStyleBackColor = true;
		_chkUseUCAC4Stars.CheckedChanged += new EventHandler(chkUseUCAC4Stars_CheckedChanged);
		// 
		// TabHperLedaPGC
		// 
		TabHperLedaPGC.BorderStyle = BorderStyle.FixedSingle;
		TabHperLedaPGC.Controls.Add(labelPGC12);
		TabHperLedaPGC.Controls.Add(chkHyperLedaExcludeOther);
		TabHperLedaPGC.Controls.Add(chkHyperLedaShowOtherDSO);
		TabHperLedaPGC.Controls.Add(chkHyperLedaShowQuasars);
		TabHperLedaPGC.Controls.Add(chkHyperLedaShowStars);
		TabHperLedaPGC.Controls.Add(chkHyperLedaShowGalaxyVariations);
		TabHperLedaPGC.Controls.Add(chkHyperLedaShowGalaxies);
		TabHperLedaPGC.Controls.Add(txtHperLedaPGCDescription);
		TabHperLedaPGC.Location = new Point(4, 46);
		TabHperLedaPGC.Name = "TabHperLedaPGC";
		TabHperLedaPGC.Size = new Size(866, 411);
		TabHperLedaPGC.TabIndex = 10;
		TabHperLedaPGC.Text = "PGC";
		TabHperLedaPGC.UseVisualStyleBackColor = true;
		// 
		// labelPGC12
		// 
		labelPGC12.AutoSize = true;
		labelPGC12.Location = new Point(200, 310);
		labelPGC12.Name = "labelPGC12";
		labelPGC12.Size = new Size(377, 16);
		labelPGC12.TabIndex = 7;
		labelPGC12.Text = "* Note that this category makes up nearly 90% of the database.";
		// 
		// chkHyperLedaExcludeOther
		// 
		chkHyperLedaExcludeOther.AutoSize = true;
		chkHyperLedaExcludeOther.Location = new Point(200, 272);
		chkHyperLedaExcludeOther.Name = "chkHyperLedaExcludeOther";
		chkHyperLedaExcludeOther.Size = new Size(488, 20);
		chkHyperLedaExcludeOther.TabIndex = 6;
		chkHyperLedaExcludeOther.Text = "Exclude objects identified as defects or unknown (approx 11 thousand objects)\r\n";
		chkHyperLedaExcludeOther.UseVisualStyleBackColor = true;
		// 
		// chkHyperLedaShowOtherDSO
		// 
		chkHyperLedaShowOtherDSO.AutoSize = true;
		chkHyperLedaShowOtherDSO.Location = new Point(200, 248);
		chkHyperLedaShowOtherDSO.Name = "chkHyperLedaShowOtherDSO";
		chkHyperLedaShowOtherDSO.Size = new Size(599, 20);
		chkHyperLedaShowOtherDSO.TabIndex = 5;
		chkHyperLedaShowOtherDSO.Text = "Show all other DSO's (e.g. open and globular star clusters, nebulae - approx 30 thousand objects)\r\n";
		chkHyperLedaShowOtherDSO.UseVisualStyleBackColor = true;
		// 
		// chkHyperLedaShowQuasars
		// 
		chkHyperLedaShowQuasars.AutoSize = true;
		chkHyperLedaShowQuasars.Location = new Point(200, 200);
		chkHyperLedaShowQuasars.Name = "chkHyperLedaShowQuasars";
		chkHyperLedaShowQuasars.Size = new Size(401, 20);
		chkHyperLedaShowQuasars.TabIndex = 4;
		chkHyperLedaShowQuasars.Text = "Show objects identified as quasar (approx 92 thousand objects)\r\n";
		chkHyperLedaShowQuasars.UseVisualStyleBackColor = true;
		// 
		// chkHyperLedaShowStars
		// 
		chkHyperLedaShowStars.AutoSize = true;
		chkHyperLedaShowStars.Location = new Point(200, 224);
		chkHyperLedaShowStars.Name = "chkHyperLedaShowStars";
		chkHyperLedaShowStars.Size = new Size(392, 20);
		chkHyperLedaShowStars.TabIndex = 3;
		chkHyperLedaShowStars.Text = "Show stars (single, multiple and clusters approx 366 thousand)";
		chkHyperLedaShowStars.UseVisualStyleBackColor = true;
		// 
		// chkHyperLedaShowGalaxyVariations
		// 
		chkHyperLedaShowGalaxyVariations.AutoSize = true;
		chkHyperLedaShowGalaxyVariations.Location = new Point(310, 350);
		chkHyperLedaShowGalaxyVariations.Name = "chkHyperLedaShowGalaxyVariations";
		chkHyperLedaShowGalaxyVariations.Size = new Size(524, 20);
		chkHyperLedaShowGalaxyVariations.TabIndex = 2;
		chkHyperLedaShowGalaxyVariations.Text = "NOT USED Show objects identified as galaxy variations (approx 1.4 million objects*)\r\n";
		chkHyperLedaShowGalaxyVariations.UseVisualStyleBackColor = true;
		chkHyperLedaShowGalaxyVariations.Visible = false;
		// 
		// chkHyperLedaShowGalaxies
		// 
		chkHyperLedaShowGalaxies.AutoSize = true;
		chkHyperLedaShowGalaxies.Location = new Point(200, 176);
		chkHyperLedaShowGalaxies.Name = "chkHyperLedaShowGalaxies";
		chkHyperLedaShowGalaxies.Size = new Size(525, 20);
		chkHyperLedaShowGalaxies.TabIndex = 1;
		chkHyperLedaShowGalaxies.Text = "Show objects identified as galaxies, variations or quasar (approx 4.8 million objects*)\r\n";
		chkHyperLedaShowGalaxies.UseVisualStyleBackColor = true;
		// 
		// txtHperLedaPGCDescription
		// 
		txtHperLedaPGCDescription.Font = new Font("Microsoft Sans Serif", 8.25F);
		txtHperLedaPGCDescription.Location = new Point(7, 14);
		txtHperLedaPGCDescription.Multiline = true;
		txtHperLedaPGCDescription.Name = "txtHperLedaPGCDescription";
		txtHperLedaPGCDescription.ReadOnly = true;
		txtHperLedaPGCDescription.Size = new Size(843, 149);
		txtHperLedaPGCDescription.TabIndex = 0;
		txtHperLedaPGCDescription.Text = resources.GetString("txtHperLedaPGCDescription.Text");
		txtHperLedaPGCDescription.TextAlign = HorizontalAlignment.Center;
		txtHperLedaPGCDescription.TextChanged += new EventHandler(this.textBox1_TextChanged);
		// 
		// TabMountAscom
		// 
		_TabMountAscom.BorderStyle = BorderStyle.FixedSingle;
		_TabMountAscom.Controls.Add(tabControlASCOM);
		_TabMountAscom.Controls.Add(_Label24);
		_TabMountAscom.Controls.Add(_chkEnableMountASCOM);
		_TabMountAscom.Location = new Point(4, 46);
		_TabMountAscom.Name = "_TabMountAscom";
		_TabMountAscom.Size = new Size(866, 411);
		_TabMountAscom.TabIndex = 6;
		_TabMountAscom.Text = "ASCOM";
		_TabMountAscom.UseVisualStyleBackColor = true;
		// 
		// TabControlASCOM
		// 
		tabControlASCOM.Controls.Add(tabASCOMScope);
		tabControlASCOM.Controls.Add(tabASCOMFilterWheel);
		tabControlASCOM.Controls.Add(tabASCOMFocuser);
		tabControlASCOM.Controls.Add(tabASCOMCamera);
		tabControlASCOM.Location = new Point(9, 40);
		tabControlASCOM.Name = "tabControlASCOM";
		tabControlASCOM.SelectedIndex = 0;
		tabControlASCOM.Size = new Size(852, 362);
		tabControlASCOM.TabIndex = 26;
		// 
		// tabASCOMScope
		// 
		tabASCOMScope.BorderStyle = BorderStyle.FixedSingle;
		tabASCOMScope.Controls.Add(PanelASCOMMount);
		tabASCOMScope.Location = new Point(4, 25);
		tabASCOMScope.Name = "tabASCOMScope";
		tabASCOMScope.Padding = new Padding(3);
		tabASCOMScope.Size = new Size(844, 333);
		tabASCOMScope.TabIndex = 0;
		tabASCOMScope.Text = "Mount";
		tabASCOMScope.UseVisualStyleBackColor = true;
		// 
		// PanelASCOMMount
		// 
		PanelASCOMMount.Controls.Add(_GroupBox3);
		PanelASCOMMount.Controls.Add(_chkASCOMAltWarning);
		PanelASCOMMount.Controls.Add(_lblASCOMSlew2);
		PanelASCOMMount.Controls.Add(_lblASCOMSlew3);
		PanelASCOMMount.Controls.Add(_nudMountSlewAltitudeWarning);
		PanelASCOMMount.Controls.Add(lblASCOMSlew4);
		PanelASCOMMount.Controls.Add(_Label23);
		PanelASCOMMount.Controls.Add(_nudMountPositionRefreshSecs);
		PanelASCOMMount.Controls.Add(chkASCOMZeroAltStop);
		PanelASCOMMount.Controls.Add(_btnASCOMMountConnection);
		PanelASCOMMount.Controls.Add(_chkASCOMSystemDtmComparisonWarning);
		PanelASCOMMount.Controls.Add(_chkASCOMDisplayScopePosOnCharts);
		PanelASCOMMount.Controls.Add(_lblASCOMSlew1);
		PanelASCOMMount.Controls.Add(_chkASCOMChartDtmComparisonWarning);
		PanelASCOMMount.Dock = DockStyle.Fill;
		PanelASCOMMount.Location = new Point(3, 3);
		PanelASCOMMount.Name = "PanelASCOMMount";
		PanelASCOMMount.Size = new Size(836, 325);
		PanelASCOMMount.TabIndex = 2;
		// 
		// GroupBox3
		// 
		_GroupBox3.Controls.Add(_nudScopePosSize);
		_GroupBox3.Controls.Add(_Label29);
		_GroupBox3.Controls.Add(_Label28);
		_GroupBox3.Controls.Add(_nudScopeLineThickness);
		_GroupBox3.Controls.Add(_btnScopePosColour);
		_GroupBox3.Controls.Add(_rbScopeBullsEye2);
		_GroupBox3.Controls.Add(_rbScopeBullsEye1);
		_GroupBox3.Controls.Add(_rbScopeCross);
		_GroupBox3.Controls.Add(_pbScopePosDisplay);
		_GroupBox3.Location = new Point(537, 61);
		_GroupBox3.Name = "_GroupBox3";
		_GroupBox3.Size = new Size(266, 168);
		_GroupBox3.TabIndex = 20;
		_GroupBox3.TabStop = false;
		_GroupBox3.Text = "Display scope position as";
		// 
		// nudScopePosSize
		// 
		_nudScopePosSize.Location = new Point(200, 108);
		_nudScopePosSize.Maximum = new decimal(new int[] { 50, 0, 0, 0 });
		_nudScopePosSize.Minimum = new decimal(new int[] { 10, 0, 0, 0 });
		_nudScopePosSize.Name = "_nudScopePosSize";
		_nudScopePosSize.ReadOnly = true;
		_nudScopePosSize.Size = new Size(55, 22);
		_nudScopePosSize.TabIndex = 14;
		_nudScopePosSize.Value = new decimal(new int[] { 20, 0, 0, 0 });
		_nudScopePosSize.ValueChanged += new EventHandler(rbScopeCross_CheckedChanged);
		// 
		// Label29
		// 
		_Label29.AutoSize = true;
		_Label29.Location = new Point(156, 110);
		_Label29.Name = "_Label29";
		_Label29.Size = new Size(36, 16);
		_Label29.TabIndex = 13;
		_Label29.Text = "Size:";
		// 
		// Label28
		// 
		_Label28.AutoSize = true;
		_Label28.Location = new Point(157, 137);
		_Label28.Name = "_Label28";
		_Label28.Size = new Size(35, 16);
		_Label28.TabIndex = 12;
		_Label28.Text = "Line:";
		// 
		// nudScopeLineThickness
		// 
		_nudScopeLineThickness.Location = new Point(200, 135);
		_nudScopeLineThickness.Maximum = new decimal(new int[] { 5, 0, 0, 0 });
		_nudScopeLineThickness.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
		_nudScopeLineThickness.Name = "_nudScopeLineThickness";
		_nudScopeLineThickness.ReadOnly = true;
		_nudScopeLineThickness.Size = new Size(55, 22);
		_nudScopeLineThickness.TabIndex = 11;
		_nudScopeLineThickness.Value = new decimal(new int[] { 1, 0, 0, 0 });
		_nudScopeLineThickness.ValueChanged += new EventHandler(rbScopeCross_CheckedChanged);
		// 
		// btnScopePosColour
		// 
		_btnScopePosColour.Location = new Point(159, 79);
		_btnScopePosColour.Name = "_btnScopePosColour";
		_btnScopePosColour.Size = new Size(96, 25);
		_btnScopePosColour.TabIndex = 10;
		_btnScopePosColour.Text = "Colour";
		_btnScopePosColour.UseVisualStyleBackColor = true;
		_btnScopePosColour.Click += new EventHandler(btnScopePosColour_Click);
		// 
		// rbScopeBullsEye2
		// 
		_rbScopeBullsEye2.AutoSize = true;
		_rbScopeBullsEye2.Location = new Point(159, 57);
		_rbScopeBullsEye2.Name = "_rbScopeBullsEye2";
		_rbScopeBullsEye2.Size = new Size(84, 20);
		_rbScopeBullsEye2.TabIndex = 9;
		_rbScopeBullsEye2.TabStop = true;
		_rbScopeBullsEye2.Text = "Recticle 2";
		_rbScopeBullsEye2.UseVisualStyleBackColor = true;
		_rbScopeBullsEye2.CheckedChanged += new EventHandler(rbScopeCross_CheckedChanged);
		// 
		// rbScopeBullsEye1
		// 
		_rbScopeBullsEye1.AutoSize = true;
		_rbScopeBullsEye1.Location = new Point(159, 37);
		_rbScopeBullsEye1.Name = "_rbScopeBullsEye1";
		_rbScopeBullsEye1.Size = new Size(84, 20);
		_rbScopeBullsEye1.TabIndex = 8;
		_rbScopeBullsEye1.TabStop = true;
		_rbScopeBullsEye1.Text = "Recticle 1";
		_rbScopeBullsEye1.UseVisualStyleBackColor = true;
		_rbScopeBullsEye1.CheckedChanged += new EventHandler(rbScopeCross_CheckedChanged);
		// 
		// rbScopeCross
		// 
		_rbScopeCross.AutoSize = true;
		_rbScopeCross.Location = new Point(159, 17);
		_rbScopeCross.Name = "_rbScopeCross";
		_rbScopeCross.Size = new Size(60, 20);
		_rbScopeCross.TabIndex = 7;
		_rbScopeCross.TabStop = true;
		_rbScopeCross.Text = "Cross";
		_rbScopeCross.UseVisualStyleBackColor = true;
		_rbScopeCross.CheckedChanged += new EventHandler(rbScopeCross_CheckedChanged);
		// 
		// pbScopePosDisplay
		// 
		_pbScopePosDisplay.BackColor = Color.Black;
		_pbScopePosDisplay.BorderStyle = BorderStyle.FixedSingle;
		_pbScopePosDisplay.Location = new Point(13, 21);
		_pbScopePosDisplay.Name = "_pbScopePosDisplay";
		_pbScopePosDisplay.Size = new Size(130, 136);
		_pbScopePosDisplay.TabIndex = 6;
		_pbScopePosDisplay.TabStop = false;
		// 
		// chkASCOMAltWarning
		// 
		_chkASCOMAltWarning.AutoSize = true;
		_chkASCOMAltWarning.Location = new Point(13, 259);
		_chkASCOMAltWarning.Name = "_chkASCOMAltWarning";
		_chkASCOMAltWarning.Size = new Size(379, 20);
		_chkASCOMAltWarning.TabIndex = 21;
		_chkASCOMAltWarning.Text = "Ask for confirmation when slewing to a target that is less than";
		_chkASCOMAltWarning.UseVisualStyleBackColor = true;
		_chkASCOMAltWarning.CheckedChanged += new EventHandler(chkASCOMAltWarning_CheckedChanged);
		// 
		// lblASCOMSlew2
		// 
		_lblASCOMSlew2.AutoSize = true;
		_lblASCOMSlew2.Location = new Point(438, 262);
		_lblASCOMSlew2.Name = "_lblASCOMSlew2";
		_lblASCOMSlew2.Size = new Size(58, 16);
		_lblASCOMSlew2.TabIndex = 17;
		_lblASCOMSlew2.Text = "degrees";
		// 
		// lblASCOMSlew3
		// 
		_lblASCOMSlew3.AutoSize = true;
		_lblASCOMSlew3.Location = new Point(29, 276);
		_lblASCOMSlew3.Name = "_lblASCOMSlew3";
		_lblASCOMSlew3.Size = new Size(274, 16);
		_lblASCOMSlew3.TabIndex = 18;
		_lblASCOMSlew3.Text = "altitude as calculated using your system time.";
		// 
		// nudMountSlewAltitudeWarning
		// 
		_nudMountSlewAltitudeWarning.Location = new Point(392, 259);
		_nudMountSlewAltitudeWarning.Maximum = new decimal(new int[] { 90, 0, 0, 0 });
		_nudMountSlewAltitudeWarning.Name = "_nudMountSlewAltitudeWarning";
		_nudMountSlewAltitudeWarning.ReadOnly = true;
		_nudMountSlewAltitudeWarning.Size = new Size(40, 22);
		_nudMountSlewAltitudeWarning.TabIndex = 15;
		_nudMountSlewAltitudeWarning.Value = new decimal(new int[] { 10, 0, 0, 0 });
		// 
		// lblASCOMSlew4
		// 
		lblASCOMSlew4.AutoSize = true;
		lblASCOMSlew4.Location = new Point(32, 230);
		lblASCOMSlew4.Name = "lblASCOMSlew4";
		lblASCOMSlew4.Size = new Size(110, 16);
		lblASCOMSlew4.TabIndex = 25;
		lblASCOMSlew4.Text = "your system time.";
		// 
		// Label23
		// 
		_Label23.AutoSize = true;
		_Label23.Location = new Point(428, 63);
		_Label23.Name = "_Label23";
		_Label23.Size = new Size(62, 16);
		_Label23.TabIndex = 3;
		_Label23.Text = "seconds.";
		// 
		// nudMountPositionRefreshSecs
		// 
		_nudMountPositionRefreshSecs.Location = new Point(383, 61);
		_nudMountPositionRefreshSecs.Maximum = new decimal(new int[] { 30, 0, 0, 0 });
		_nudMountPositionRefreshSecs.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
		_nudMountPositionRefreshSecs.Name = "_nudMountPositionRefreshSecs";
		_nudMountPositionRefreshSecs.ReadOnly = true;
		_nudMountPositionRefreshSecs.Size = new Size(40, 22);
		_nudMountPositionRefreshSecs.TabIndex = 1;
		_nudMountPositionRefreshSecs.Value = new decimal(new int[] { 5, 0, 0, 0 });
		// 
		// chkASCOMZeroAltStop
		// 
		chkASCOMZeroAltStop.AutoSize = true;
		chkASCOMZeroAltStop.Location = new Point(13, 213);
		chkASCOMZeroAltStop.Name = "chkASCOMZeroAltStop";
		chkASCOMZeroAltStop.Size = new Size(477, 20);
		chkASCOMZeroAltStop.TabIndex = 24;
		chkASCOMZeroAltStop.Text = "Prevent slew if object's altitude is less than zero degrees as calculated using";
		chkASCOMZeroAltStop.UseVisualStyleBackColor = true;
		// 
		// btnASCOMMountConnection
		// 
		_btnASCOMMountConnection.Location = new Point(13, 12);
		_btnASCOMMountConnection.Name = "_btnASCOMMountConnection";
		_btnASCOMMountConnection.Size = new Size(215, 37);
		_btnASCOMMountConnection.TabIndex = 4;
		_btnASCOMMountConnection.Text = "ASCOM Mount Connection";
		_btnASCOMMountConnection.UseVisualStyleBackColor = true;
		_btnASCOMMountConnection.Click += new EventHandler(btnASCOMMountConnection_Click);
		// 
		// chkASCOMSystemDtmComparisonWarning
		// 
		_chkASCOMSystemDtmComparisonWarning.AutoSize = true;
		_chkASCOMSystemDtmComparisonWarning.Location = new Point(13, 181);
		_chkASCOMSystemDtmComparisonWarning.Name = "_chkASCOMSystemDtmComparisonWarning";
		_chkASCOMSystemDtmComparisonWarning.Size = new Size(508, 20);
		_chkASCOMSystemDtmComparisonWarning.TabIndex = 23;
		_chkASCOMSystemDtmComparisonWarning.Text = "Issue a warning if ASCOM and system date and time differ by more than 5 minutes.";
		_chkASCOMSystemDtmComparisonWarning.UseVisualStyleBackColor = true;
		// 
		// chkASCOMDisplayScopePosOnCharts
		// 
		_chkASCOMDisplayScopePosOnCharts.AutoSize = true;
		_chkASCOMDisplayScopePosOnCharts.Location = new Point(13, 62);
		_chkASCOMDisplayScopePosOnCharts.Name = "_chkASCOMDisplayScopePosOnCharts";
		_chkASCOMDisplayScopePosOnCharts.Size = new Size(369, 20);
		_chkASCOMDisplayScopePosOnCharts.TabIndex = 0;
		_chkASCOMDisplayScopePosOnCharts.Text = "Display scope position on all star charts and refresh every";
		_chkASCOMDisplayScopePosOnCharts.UseVisualStyleBackColor = true;
		// 
		// lblASCOMSlew1
		// 
		_lblASCOMSlew1.AutoSize = true;
		_lblASCOMSlew1.Location = new Point(13, 92);
		_lblASCOMSlew1.Name = "_lblASCOMSlew1";
		_lblASCOMSlew1.Size = new Size(470, 32);
		_lblASCOMSlew1.TabIndex = 22;
		_lblASCOMSlew1.Text = "Having your system, ASCOM and chart times out of sync may cause confusion.\r\nThe followin" + "g warnings issued when requesting a slew may help.";
		// 
		// chkASCOMChartDtmComparisonWarning
		// 
		_chkASCOMChartDtmComparisonWarning.AutoSize = true;
		_chkASCOMChartDtmComparisonWarning.Location = new Point(13, 134);
		_chkASCOMChartDtmComparisonWarning.Name = "_chkASCOMChartDtmComparisonWarning";
		_chkASCOMChartDtmComparisonWarning.Size = new Size(503, 36);
		_chkASCOMChartDtmComparisonWarning.TabIndex = 19;
		_chkASCOMChartDtmComparisonWarning.Text = "ASCOM uses its UTC date and time for co-ordinate calculations. If this differs from\r\nthe" + " specified star chart date and time by more than +/- 5 minutes issue a warning.";
		_chkASCOMChartDtmComparisonWarning.UseVisualStyleBackColor = true;
		// 
		// tabASCOMFilterWheel
		// 
		tabASCOMFilterWheel.BorderStyle = BorderStyle.FixedSingle;
		tabASCOMFilterWheel.Controls.Add(PanelASCOMFilerWheel);
		tabASCOMFilterWheel.Location = new Point(4, 24);
		tabASCOMFilterWheel.Name = "tabASCOMFilterWheel";
		tabASCOMFilterWheel.Padding = new Padding(3);
		tabASCOMFilterWheel.Size = new Size(844, 334);
		tabASCOMFilterWheel.TabIndex = 1;
		tabASCOMFilterWheel.Text = "Filter Wheel";
		tabASCOMFilterWheel.UseVisualStyleBackColor = true;
		// 
		// PanelASCOMFilerWheel
		// 
		PanelASCOMFilerWheel.Controls.Add(chkFilterWheelUseAutoColours);
		PanelASCOMFilerWheel.Controls.Add(BtnASCOMFilterWheel);
		PanelASCOMFilerWheel.Controls.Add(txtFilterColour8);
		PanelASCOMFilerWheel.Controls.Add(txtFilterColour7);
		PanelASCOMFilerWheel.Controls.Add(txtFilterColour6);
		PanelASCOMFilerWheel.Controls.Add(txtFilterColour5);
		PanelASCOMFilerWheel.Controls.Add(txtFilterColour4);
		PanelASCOMFilerWheel.Controls.Add(txtFilterColour3);
		PanelASCOMFilerWheel.Controls.Add(txtFilterColour2);
		PanelASCOMFilerWheel.Controls.Add(txtFilterColour1);
		PanelASCOMFilerWheel.Controls.Add(btnSelectFilterColour8);
		PanelASCOMFilerWheel.Controls.Add(btnSelectFilterColour7);
		PanelASCOMFilerWheel.Controls.Add(btnSelectFilterColour6);
		PanelASCOMFilerWheel.Controls.Add(btnSelectFilterColour5);
		PanelASCOMFilerWheel.Controls.Add(btnSelectFilterColour4);
		PanelASCOMFilerWheel.Controls.Add(btnSelectFilterColour3);
		PanelASCOMFilerWheel.Controls.Add(btnSelectFilterColour2);
		PanelASCOMFilerWheel.Controls.Add(btnSelectFilterColour1);
		PanelASCOMFilerWheel.Controls.Add(txtFilterName8);
		PanelASCOMFilerWheel.Controls.Add(txtFilterName7);
		PanelASCOMFilerWheel.Controls.Add(txtFilterName6);
		PanelASCOMFilerWheel.Controls.Add(txtFilterName5);
		PanelASCOMFilerWheel.Controls.Add(txtFilterName4);
		PanelASCOMFilerWheel.Controls.Add(txtFilterName3);
		PanelASCOMFilerWheel.Controls.Add(txtFilterName2);
		PanelASCOMFilerWheel.Controls.Add(txtFilterName1);
		PanelASCOMFilerWheel.Controls.Add(Label1);
		PanelASCOMFilerWheel.Dock = DockStyle.Fill;
		PanelASCOMFilerWheel.Location = new Point(3, 3);
		PanelASCOMFilerWheel.Name = "PanelASCOMFilerWheel";
		PanelASCOMFilerWheel.Size = new Size(836, 326);
		PanelASCOMFilerWheel.TabIndex = 0;
		// 
		// chkFilterWheelUseAutoColours
		// 
		chkFilterWheelUseAutoColours.AutoSize = true;
		chkFilterWheelUseAutoColours.Location = new Point(19, 39);
		chkFilterWheelUseAutoColours.Name = "chkFilterWheelUseAutoColours";
		chkFilterWheelUseAutoColours.Size = new Size(188, 20);
		chkFilterWheelUseAutoColours.TabIndex = 51;
		chkFilterWheelUseAutoColours.Text = "Use auto colours by default";
		chkFilterWheelUseAutoColours.UseVisualStyleBackColor = true;
		// 
		// BtnASCOMFilterWheel
		// 
		BtnASCOMFilterWheel.Location = new Point(19, 288);
		BtnASCOMFilterWheel.Name = "BtnASCOMFilterWheel";
		BtnASCOMFilterWheel.Size = new Size(215, 37);
		BtnASCOMFilterWheel.TabIndex = 50;
		BtnASCOMFilterWheel.Text = "ASCOM Filter Wheel Connection";
		BtnASCOMFilterWheel.UseVisualStyleBackColor = true;
		BtnASCOMFilterWheel.Click += new EventHandler(BtnASCOMFilterWheel_Click);
		// 
		// txtFilterColour8
		// 
		txtFilterColour8.Location = new Point(380, 261);
		txtFilterColour8.Name = "txtFilterColour8";
		txtFilterColour8.ReadOnly = true;
		txtFilterColour8.Size = new Size(80, 22);
		txtFilterColour8.TabIndex = 49;
		txtFilterColour8.TabStop = false;
		// 
		// txtFilterColour7
		// 
		txtFilterColour7.Location = new Point(380, 233);
		txtFilterColour7.Name = "txtFilterColour7";
		txtFilterColour7.ReadOnly = true;
		txtFilterColour7.Size = new Size(80, 22);
		txtFilterColour7.TabIndex = 46;
		txtFilterColour7.TabStop = false;
		// 
		// txtFilterColour6
		// 
		txtFilterColour6.Location = new Point(380, 205);
		txtFilterColour6.Name = "txtFilterColour6";
		txtFilterColour6.ReadOnly = true;
		txtFilterColour6.Size = new Size(80, 22);
		txtFilterColour6.TabIndex = 43;
		txtFilterColour6.TabStop = false;
		// 
		// txtFilterColour5
		// 
		txtFilterColour5.Location = new Point(380, 177);
		txtFilterColour5.Name = "txtFilterColour5";
		txtFilterColour5.ReadOnly = true;
		txtFilterColour5.Size = new Size(80, 22);
		txtFilterColour5.TabIndex = 40;
		txtFilterColour5.TabStop = false;
		// 
		// txtFilterColour4
		// 
		txtFilterColour4.Location = new Point(380, 149);
		txtFilterColour4.Name = "txtFilterColour4";
		txtFilterColour4.ReadOnly = true;
		txtFilterColour4.Size = new Size(80, 22);
		txtFilterColour4.TabIndex = 37;
		txtFilterColour4.TabStop = false;
		// 
		// txtFilterColour3
		// 
		txtFilterColour3.Location = new Point(380, 121);
		txtFilterColour3.Name = "txtFilterColour3";
		txtFilterColour3.ReadOnly = true;
		txtFilterColour3.Size = new Size(80, 22);
		txtFilterColour3.TabIndex = 34;
		txtFilterColour3.TabStop = false;
		// 
		// txtFilterColour2
		// 
		txtFilterColour2.Location = new Point(380, 93);
		txtFilterColour2.Name = "txtFilterColour2";
		txtFilterColour2.ReadOnly = true;
		txtFilterColour2.Size = new Size(80, 22);
		txtFilterColour2.TabIndex = 31;
		txtFilterColour2.TabStop = false;
		// 
		// txtFilterColour1
		// 
		txtFilterColour1.Location = new Point(380, 65);
		txtFilterColour1.Name = "txtFilterColour1";
		txtFilterColour1.ReadOnly = true;
		txtFilterColour1.Size = new Size(80, 22);
		txtFilterColour1.TabIndex = 28;
		txtFilterColour1.TabStop = false;
		// 
		// btnSelectFilterColour8
		// 
		btnSelectFilterColour8.Location = new Point(254, 262);
		btnSelectFilterColour8.Name = "btnSelectFilterColour8";
		btnSelectFilterColour8.Size = new Size(116, 23);
		btnSelectFilterColour8.TabIndex = 48;
		btnSelectFilterColour8.Text = "Select Colour";
		btnSelectFilterColour8.UseVisualStyleBackColor = true;
		btnSelectFilterColour8.Click += new EventHandler(btnSelectFilterColour8_Click);
		// 
		// btnSelectFilterColour7
		// 
		btnSelectFilterColour7.Location = new Point(254, 233);
		btnSelectFilterColour7.Name = "btnSelectFilterColour7";
		btnSelectFilterColour7.Size = new Size(116, 23);
		btnSelectFilterColour7.TabIndex = 45;
		btnSelectFilterColour7.Text = "Select Colour";
		btnSelectFilterColour7.UseVisualStyleBackColor = true;
		btnSelectFilterColour7.Click += new EventHandler(btnSelectFilterColour7_Click);
		// 
		// btnSelectFilterColour6
		// 
		btnSelectFilterColour6.Location = new Point(254, 205);
		btnSelectFilterColour6.Name = "btnSelectFilterColour6";
		btnSelectFilterColour6.Size = new Size(116, 23);
		btnSelectFilterColour6.TabIndex = 42;
		btnSelectFilterColour6.Text = "Select Colour";
		btnSelectFilterColour6.UseVisualStyleBackColor = true;
		btnSelectFilterColour6.Click += new EventHandler(btnSelectFilterColour6_Click);
		// 
		// btnSelectFilterColour5
		// 
		btnSelectFilterColour5.Location = new Point(254, 177);
		btnSelectFilterColour5.Name = "btnSelectFilterColour5";
		btnSelectFilterColour5.Size = new Size(116, 23);
		btnSelectFilterColour5.TabIndex = 39;
		btnSelectFilterColour5.Text = "Select Colour";
		btnSelectFilterColour5.UseVisualStyleBackColor = true;
		btnSelectFilterColour5.Click += new EventHandler(btnSelectFilterColour5_Click);
		// 
		// btnSelectFilterColour4
		// 
		btnSelectFilterColour4.Location = new Point(254, 151);
		btnSelectFilterColour4.Name = "btnSelectFilterColour4";
		btnSelectFilterColour4.Size = new Size(116, 23);
		btnSelectFilterColour4.TabIndex = 36;
		btnSelectFilterColour4.Text = "Select Colour";
		btnSelectFilterColour4.UseVisualStyleBackColor = true;
		btnSelectFilterColour4.Click += new EventHandler(btnSelectFilterColour4_Click);
		// 
		// btnSelectFilterColour3
		// 
		btnSelectFilterColour3.Location = new Point(254, 122);
		btnSelectFilterColour3.Name = "btnSelectFilterColour3";
		btnSelectFilterColour3.Size = new Size(116, 23);
		btnSelectFilterColour3.TabIndex = 33;
		btnSelectFilterColour3.Text = "Select Colour";
		btnSelectFilterColour3.UseVisualStyleBackColor = true;
		btnSelectFilterColour3.Click += new EventHandler(btnSelectFilterColour3_Click);
		// 
		// btnSelectFilterColour2
		// 
		btnSelectFilterColour2.Location = new Point(254, 93);
		btnSelectFilterColour2.Name = "btnSelectFilterColour2";
		btnSelectFilterColour2.Size = new Size(116, 23);
		btnSelectFilterColour2.TabIndex = 30;
		btnSelectFilterColour2.Text = "Select Colour";
		btnSelectFilterColour2.UseVisualStyleBackColor = true;
		btnSelectFilterColour2.Click += new EventHandler(btnSelectFilterColour2_Click);
		// 
		// btnSelectFilterColour1
		// 
		btnSelectFilterColour1.Location = new Point(254, 64);
		btnSelectFilterColour1.Name = "btnSelectFilterColour1";
		btnSelectFilterColour1.Size = new Size(116, 23);
		btnSelectFilterColour1.TabIndex = 27;
		btnSelectFilterColour1.Text = "Select Colour";
		btnSelectFilterColour1.UseVisualStyleBackColor = true;
		btnSelectFilterColour1.Click += new EventHandler(btnSelectFilterColour1_Click);
		// 
		// txtFilterName8
		// 
		txtFilterName8.Location = new Point(19, 261);
		txtFilterName8.MaxLength = 20;
		txtFilterName8.Name = "txtFilterName8";
		txtFilterName8.Size = new Size(223, 22);
		txtFilterName8.TabIndex = 47;
		// 
		// txtFilterName7
		// 
		txtFilterName7.Location = new Point(19, 233);
		txtFilterName7.MaxLength = 20;
		txtFilterName7.Name = "txtFilterName7";
		txtFilterName7.Size = new Size(223, 22);
		txtFilterName7.TabIndex = 44;
		// 
		// txtFilterName6
		// 
		txtFilterName6.Location = new Point(19, 205);
		txtFilterName6.MaxLength = 20;
		txtFilterName6.Name = "txtFilterName6";
		txtFilterName6.Size = new Size(223, 22);
		txtFilterName6.TabIndex = 41;
		// 
		// txtFilterName5
		// 
		txtFilterName5.Location = new Point(19, 177);
		txtFilterName5.MaxLength = 20;
		txtFilterName5.Name = "txtFilterName5";
		txtFilterName5.Size = new Size(223, 22);
		txtFilterName5.TabIndex = 38;
		// 
		// txtFilterName4
		// 
		txtFilterName4.Location = new Point(19, 149);
		txtFilterName4.MaxLength = 20;
		txtFilterName4.Name = "txtFilterName4";
		txtFilterName4.Size = new Size(223, 22);
		txtFilterName4.TabIndex = 35;
		// 
		// txtFilterName3
		// 
		txtFilterName3.Location = new Point(19, 121);
		txtFilterName3.MaxLength = 20;
		txtFilterName3.Name = "txtFilterName3";
		txtFilterName3.Size = new Size(223, 22);
		txtFilterName3.TabIndex = 32;
		// 
		// txtFilterName2
		// 
		txtFilterName2.Location = new Point(19, 93);
		txtFilterName2.MaxLength = 20;
		txtFilterName2.Name = "txtFilterName2";
		txtFilterName2.Size = new Size(223, 22);
		txtFilterName2.TabIndex = 29;
		// 
		// txtFilterName1
		// 
		txtFilterName1.Location = new Point(19, 65);
		txtFilterName1.MaxLength = 20;
		txtFilterName1.Name = "txtFilterName1";
		txtFilterName1.Size = new Size(223, 22);
		txtFilterName1.TabIndex = 26;
		// 
		// Label1
		// 
		Label1.AutoSize = true;
		Label1.Location = new Point(159, 10);
		Label1.Name = "Label1";
		Label1.Size = new Size(443, 16);
		Label1.TabIndex = 25;
		Label1.Text = "Associate up to eight filter names with a colour to use when displaying filter";
		// 
		// tabASCOMFocuser
		// 
		tabASCOMFocuser.BorderStyle = BorderStyle.FixedSingle;
		tabASCOMFocuser.Controls.Add(PanelASCOMFocuser);
		tabASCOMFocuser.Location = new Point(4, 25);
	}
}
