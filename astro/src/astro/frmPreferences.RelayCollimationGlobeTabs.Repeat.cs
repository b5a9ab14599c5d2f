/*
 * Sets the layout, limits and captions of the preferences form's all-sky title, USB relay,
 * collimation aid and globe view controls, and wires their button click handlers.
 */
namespace astro
{
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.Windows.Forms;
    using ASCOM.Tools;
    using EvroRio;
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.Runtime.CompilerServices;

    public partial class frmPreferences : Form
    {
        /// <summary>
        /// A decimal built from an int array with int.MinValue as its last element has the sign bit
        /// set, so { 360, 0, 0, int.MinValue } gives a minimum of -360.
        /// </summary>
        [DebuggerStepThrough]
        private void InitializeComponentPart7()
        {
            System.ComponentModel.ComponentResourceManager resources =
                new System.ComponentModel.ComponentResourceManager(typeof(frmPreferences));
            this.txtAllSkyTitleTextFont.ReadOnly = true;
            this.txtAllSkyTitleTextFont.Size = new System.Drawing.Size(154, 22);
            this.txtAllSkyTitleTextFont.TabIndex = 11;
            this.nudAllSkyTitleRunTime.Location = new System.Drawing.Point(148, 270);
            this.nudAllSkyTitleRunTime.Name = "nudAllSkyTitleRunTime";
            this.nudAllSkyTitleRunTime.Size = new System.Drawing.Size(44, 22);
            this.nudAllSkyTitleRunTime.TabIndex = 10;
            this.nudAllSkyTitleTopMargin.Location = new System.Drawing.Point(148, 243);
            this.nudAllSkyTitleTopMargin.Maximum = new decimal(new int[] { 10000, 0, 0, 0 });
            this.nudAllSkyTitleTopMargin.Name = "nudAllSkyTitleTopMargin";
            this.nudAllSkyTitleTopMargin.Size = new System.Drawing.Size(65, 22);
            this.nudAllSkyTitleTopMargin.TabIndex = 9;
            this.nudAllSkyTitleLeftMArgin.Location = new System.Drawing.Point(148, 215);
            this.nudAllSkyTitleLeftMArgin.Maximum = new decimal(new int[] { 10000, 0, 0, 0 });
            this.nudAllSkyTitleLeftMArgin.Name = "nudAllSkyTitleLeftMArgin";
            this.nudAllSkyTitleLeftMArgin.Size = new System.Drawing.Size(65, 22);
            this.nudAllSkyTitleLeftMArgin.TabIndex = 8;
            this.label52.AutoSize = true;
            this.label52.Location = new System.Drawing.Point(14, 273);
            this.label52.Name = "label52";
            this.label52.Size = new System.Drawing.Size(99, 16);
            this.label52.TabIndex = 7;
            this.label52.Text = "Run time (secs)";
            this.label51.AutoSize = true;
            this.label51.Location = new System.Drawing.Point(14, 245);
            this.label51.Name = "label51";
            this.label51.Size = new System.Drawing.Size(76, 16);
            this.label51.TabIndex = 6;
            this.label51.Text = "Top margin";
            this.label50.AutoSize = true;
            this.label50.Location = new System.Drawing.Point(14, 216);
            this.label50.Name = "label50";
            this.label50.Size = new System.Drawing.Size(72, 16);
            this.label50.TabIndex = 5;
            this.label50.Text = "Left margin";
            this.label49.AutoSize = true;
            this.label49.Location = new System.Drawing.Point(14, 187);
            this.label49.Name = "label49";
            this.label49.Size = new System.Drawing.Size(130, 16);
            this.label49.TabIndex = 4;
            this.label49.Text = "Text font back colour";
            this.label48.AutoSize = true;
            this.label48.Location = new System.Drawing.Point(14, 162);
            this.label48.Name = "label48";
            this.label48.Size = new System.Drawing.Size(97, 16);
            this.label48.TabIndex = 3;
            this.label48.Text = "Text font colour";
            this.label47.AutoSize = true;
            this.label47.Location = new System.Drawing.Point(14, 138);
            this.label47.Name = "label47";
            this.label47.Size = new System.Drawing.Size(57, 16);
            this.label47.TabIndex = 2;
            this.label47.Text = "Text font";
            this.label45.AutoSize = true;
            this.label45.Location = new System.Drawing.Point(13, 22);
            this.label45.Name = "label45";
            this.label45.Size = new System.Drawing.Size(33, 16);
            this.label45.TabIndex = 1;
            this.label45.Text = "Text";
            this.txtAllSkyTitleText.Location = new System.Drawing.Point(13, 41);
            this.txtAllSkyTitleText.Multiline = true;
            this.txtAllSkyTitleText.Name = "txtAllSkyTitleText";
            this.txtAllSkyTitleText.ScrollBars = ScrollBars.Both;
            this.txtAllSkyTitleText.Size = new System.Drawing.Size(371, 81);
            this.txtAllSkyTitleText.TabIndex = 0;

            // nudAllSkyFPS
            this.nudAllSkyFPS.Location = new System.Drawing.Point(613, 32);
            this.nudAllSkyFPS.Name = "nudAllSkyFPS";
            this.nudAllSkyFPS.Size = new System.Drawing.Size(55, 22);
            this.nudAllSkyFPS.TabIndex = 11;

            // label44
            this.label44.AutoSize = true;
            this.label44.Location = new System.Drawing.Point(366, 30);
            this.label44.Name = "label44";
            this.label44.Size = new System.Drawing.Size(233, 16);
            this.label44.TabIndex = 10;
            this.label44.Text = "Default video frames per second (fps):";

            // cbAllSkyCameraSkipImageValidityCheckOnLoad
            this.cbAllSkyCameraSkipImageValidityCheckOnLoad.AutoSize = true;
            this.cbAllSkyCameraSkipImageValidityCheckOnLoad.Location = new System.Drawing.Point(21, 68);
            this.cbAllSkyCameraSkipImageValidityCheckOnLoad.Name = "cbAllSkyCameraSkipImageValidityCheckOnLoad";
            this.cbAllSkyCameraSkipImageValidityCheckOnLoad.Size = new System.Drawing.Size(238, 20);
            this.cbAllSkyCameraSkipImageValidityCheckOnLoad.TabIndex = 9;
            this.cbAllSkyCameraSkipImageValidityCheckOnLoad.Text = "Skip image file validation upon load";
            this.cbAllSkyCameraSkipImageValidityCheckOnLoad.UseVisualStyleBackColor = true;

            // cbAllSkyCameraShowPreview
            this.cbAllSkyCameraShowPreview.AutoSize = true;
            this.cbAllSkyCameraShowPreview.Location = new System.Drawing.Point(21, 45);
            this.cbAllSkyCameraShowPreview.Name = "cbAllSkyCameraShowPreview";
            this.cbAllSkyCameraShowPreview.Size = new System.Drawing.Size(197, 20);
            this.cbAllSkyCameraShowPreview.TabIndex = 6;
            this.cbAllSkyCameraShowPreview.Text = "Show image preview window";
            this.cbAllSkyCameraShowPreview.UseVisualStyleBackColor = true;

            // cbAllSkyCameraShowFilepathInGridView
            this.cbAllSkyCameraShowFilepathInGridView.AutoSize = true;
            this.cbAllSkyCameraShowFilepathInGridView.Location = new System.Drawing.Point(21, 22);
            this.cbAllSkyCameraShowFilepathInGridView.Name = "cbAllSkyCameraShowFilepathInGridView";
            this.cbAllSkyCameraShowFilepathInGridView.Size = new System.Drawing.Size(196, 20);
            this.cbAllSkyCameraShowFilepathInGridView.TabIndex = 5;
            this.cbAllSkyCameraShowFilepathInGridView.Text = "Show full file path in grid view";
            this.cbAllSkyCameraShowFilepathInGridView.UseVisualStyleBackColor = true;

            // tabPageUSBRelayControl
            this.tabPageUSBRelayControl.BorderStyle = BorderStyle.FixedSingle;
            this.tabPageUSBRelayControl.Controls.Add(this.btnReset);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOff8);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOff7);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOff6);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOff5);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOff4);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOff3);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOff2);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOff1);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOn8);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOn7);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOn6);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOn5);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOn4);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOn3);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOn2);
            this.tabPageUSBRelayControl.Controls.Add(this.txtOn1);
            this.tabPageUSBRelayControl.Controls.Add(this.label11);
            this.tabPageUSBRelayControl.Controls.Add(this.label12);
            this.tabPageUSBRelayControl.Controls.Add(this.label13);
            this.tabPageUSBRelayControl.Location = new System.Drawing.Point(4, 46);
            this.tabPageUSBRelayControl.Name = "tabPageUSBRelayControl";
            this.tabPageUSBRelayControl.Size = new System.Drawing.Size(866, 411);
            this.tabPageUSBRelayControl.TabIndex = 13;
            this.tabPageUSBRelayControl.Text = "USB Relay Control";
            this.tabPageUSBRelayControl.UseVisualStyleBackColor = true;

            // btnReset
            this.btnReset.Location = new System.Drawing.Point(57, 197);
            this.btnReset.Name = "btnReset";
            this.btnReset.Size = new System.Drawing.Size(117, 23);
            this.btnReset.TabIndex = 40;
            this.btnReset.Text = "Reset to default";
            this.btnReset.UseVisualStyleBackColor = true;
            this.btnReset.Click += new System.EventHandler(this.btnReset_Click);

            // txtOff8
            this.txtOff8.CharacterCasing = CharacterCasing.Upper;
            this.txtOff8.Location = new System.Drawing.Point(344, 148);
            this.txtOff8.MaxLength = 2;
            this.txtOff8.Name = "txtOff8";
            this.txtOff8.Size = new System.Drawing.Size(35, 22);
            this.txtOff8.TabIndex = 37;

            this.txtOff7.CharacterCasing = CharacterCasing.Upper;
            this.txtOff7.Location = new System.Drawing.Point(303, 148);
            this.txtOff7.MaxLength = 2;
            this.txtOff7.Name = "txtOff7";
            this.txtOff7.Size = new System.Drawing.Size(35, 22);
            this.txtOff7.TabIndex = 36;

            this.txtOff6.CharacterCasing = CharacterCasing.Upper;
            this.txtOff6.Location = new System.Drawing.Point(262, 148);
            this.txtOff6.MaxLength = 2;
            this.txtOff6.Name = "txtOff6";
            this.txtOff6.Size = new System.Drawing.Size(35, 22);
            this.txtOff6.TabIndex = 35;

            this.txtOff5.CharacterCasing = CharacterCasing.Upper;
            this.txtOff5.Location = new System.Drawing.Point(221, 148);
            this.txtOff5.MaxLength = 2;
            this.txtOff5.Name = "txtOff5";
            this.txtOff5.Size = new System.Drawing.Size(35, 22);
            this.txtOff5.TabIndex = 34;

            this.txtOff4.CharacterCasing = CharacterCasing.Upper;
            this.txtOff4.Location = new System.Drawing.Point(180, 148);
            this.txtOff4.MaxLength = 2;
            this.txtOff4.Name = "txtOff4";
            this.txtOff4.Size = new System.Drawing.Size(35, 22);
            this.txtOff4.TabIndex = 33;

            this.txtOff3.CharacterCasing = CharacterCasing.Upper;
            this.txtOff3.Location = new System.Drawing.Point(139, 148);
            this.txtOff3.MaxLength = 2;
            this.txtOff3.Name = "txtOff3";
            this.txtOff3.Size = new System.Drawing.Size(35, 22);
            this.txtOff3.TabIndex = 32;

            this.txtOff2.CharacterCasing = CharacterCasing.Upper;
            this.txtOff2.Location = new System.Drawing.Point(98, 148);
            this.txtOff2.MaxLength = 2;
            this.txtOff2.Name = "txtOff2";
            this.txtOff2.Size = new System.Drawing.Size(35, 22);
            this.txtOff2.TabIndex = 31;

            this.txtOff1.CharacterCasing = CharacterCasing.Upper;
            this.txtOff1.Location = new System.Drawing.Point(57, 148);
            this.txtOff1.MaxLength = 2;
            this.txtOff1.Name = "txtOff1";
            this.txtOff1.Size = new System.Drawing.Size(35, 22);
            this.txtOff1.TabIndex = 30;

            // txtOn8
            this.txtOn8.CharacterCasing = CharacterCasing.Upper;
            this.txtOn8.Location = new System.Drawing.Point(344, 107);
            this.txtOn8.MaxLength = 2;
            this.txtOn8.Name = "txtOn8";
            this.txtOn8.Size = new System.Drawing.Size(35, 22);
            this.txtOn8.TabIndex = 29;

            this.txtOn7.CharacterCasing = CharacterCasing.Upper;
            this.txtOn7.Location = new System.Drawing.Point(303, 107);
            this.txtOn7.MaxLength = 2;
            this.txtOn7.Name = "txtOn7";
            this.txtOn7.Size = new System.Drawing.Size(35, 22);
            this.txtOn7.TabIndex = 28;

            this.txtOn6.CharacterCasing = CharacterCasing.Upper;
            this.txtOn6.Location = new System.Drawing.Point(262, 107);
            this.txtOn6.MaxLength = 2;
            this.txtOn6.Name = "txtOn6";
            this.txtOn6.Size = new System.Drawing.Size(35, 22);
            this.txtOn6.TabIndex = 27;

            this.txtOn5.CharacterCasing = CharacterCasing.Upper;
            this.txtOn5.Location = new System.Drawing.Point(221, 107);
            this.txtOn5.MaxLength = 2;
            this.txtOn5.Name = "txtOn5";
            this.txtOn5.Size = new System.Drawing.Size(35, 22);
            this.txtOn5.TabIndex = 26;

            this.txtOn4.CharacterCasing = CharacterCasing.Upper;
            this.txtOn4.Location = new System.Drawing.Point(180, 107);
            this.txtOn4.MaxLength = 2;
            this.txtOn4.Name = "txtOn4";
            this.txtOn4.Size = new System.Drawing.Size(35, 22);
            this.txtOn4.TabIndex = 25;

            this.txtOn3.CharacterCasing = CharacterCasing.Upper;
            this.txtOn3.Location = new System.Drawing.Point(139, 107);
            this.txtOn3.MaxLength = 2;
            this.txtOn3.Name = "txtOn3";
            this.txtOn3.Size = new System.Drawing.Size(35, 22);
            this.txtOn3.TabIndex = 24;

            this.txtOn2.CharacterCasing = CharacterCasing.Upper;
            this.txtOn2.Location = new System.Drawing.Point(98, 107);
            this.txtOn2.MaxLength = 2;
            this.txtOn2.Name = "txtOn2";
            this.txtOn2.Size = new System.Drawing.Size(35, 22);
            this.txtOn2.TabIndex = 21;

            this.txtOn1.CharacterCasing = CharacterCasing.Upper;
            this.txtOn1.Location = new System.Drawing.Point(57, 107);
            this.txtOn1.MaxLength = 2;
            this.txtOn1.Name = "txtOn1";
            this.txtOn1.Size = new System.Drawing.Size(35, 22);
            this.txtOn1.TabIndex = 20;

            // label11
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(18, 151);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(26, 16);
            this.label11.TabIndex = 23;
            this.label11.Text = "Off:";

            // label12
            this.label12.AutoSize = true;
            this.label12.Location = new System.Drawing.Point(18, 110);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(27, 16);
            this.label12.TabIndex = 22;
            this.label12.Text = "On:";

            // label13
            this.label13.AutoSize = true;
            this.label13.Location = new System.Drawing.Point(10, 14);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(430, 80);
            this.label13.TabIndex = 19;
            this.label13.Text = resources.GetString("label13.Text");
            this.label13.TextAlign = ContentAlignment.TopCenter;

            // tabPageCollimationAid
            this.tabPageCollimationAid.BorderStyle = BorderStyle.FixedSingle;
            this.tabPageCollimationAid.Controls.Add(this.gbCollimationAidDefaultVals);
            this.tabPageCollimationAid.Controls.Add(this.gbCollimationAid3);
            this.tabPageCollimationAid.Controls.Add(this.gbCollimationAid1);
            this.tabPageCollimationAid.Controls.Add(this.gbCollimationAid2);
            this.tabPageCollimationAid.Location = new System.Drawing.Point(4, 46);
            this.tabPageCollimationAid.Name = "tabPageCollimationAid";
            this.tabPageCollimationAid.Size = new System.Drawing.Size(866, 411);
            this.tabPageCollimationAid.TabIndex = 15;
            this.tabPageCollimationAid.Text = "Collimation Aid";
            this.tabPageCollimationAid.UseVisualStyleBackColor = true;

            // gbCollimationAidDefaultVals
            this.gbCollimationAidDefaultVals.Controls.Add(this.label43);
            this.gbCollimationAidDefaultVals.Controls.Add(this.label42);
            this.gbCollimationAidDefaultVals.Controls.Add(this.label41);
            this.gbCollimationAidDefaultVals.Controls.Add(this.label40);
            this.gbCollimationAidDefaultVals.Controls.Add(this.label39);
            this.gbCollimationAidDefaultVals.Controls.Add(this.cbCollimationShowRecticle);
            this.gbCollimationAidDefaultVals.Controls.Add(this.cbCollimationSolidLine);
            this.gbCollimationAidDefaultVals.Controls.Add(this.cbCollimationShowCircle3);
            this.gbCollimationAidDefaultVals.Controls.Add(this.cbCollimationShowCircle2);
            this.gbCollimationAidDefaultVals.Controls.Add(this.cbCollimationShowCircle1);
            this.gbCollimationAidDefaultVals.Controls.Add(this.cbCollimationShowAdjusters);
            this.gbCollimationAidDefaultVals.Controls.Add(this.cbCollimationMultiSpacing);
            this.gbCollimationAidDefaultVals.Controls.Add(this.nudCollimationLineWidth);
            this.gbCollimationAidDefaultVals.Controls.Add(this.nudCollimationCircle3Size);
            this.gbCollimationAidDefaultVals.Controls.Add(this.nudCollimationCircle2Size);
            this.gbCollimationAidDefaultVals.Controls.Add(this.nudCollimationCircle1Size);
            this.gbCollimationAidDefaultVals.Controls.Add(this.nudCollimationAdjusterAngle);
            this.gbCollimationAidDefaultVals.Location = new System.Drawing.Point(449, 14);
            this.gbCollimationAidDefaultVals.Name = "gbCollimationAidDefaultVals";
            this.gbCollimationAidDefaultVals.Size = new System.Drawing.Size(402, 314);
            this.gbCollimationAidDefaultVals.TabIndex = 6;
            this.gbCollimationAidDefaultVals.TabStop = false;
            this.gbCollimationAidDefaultVals.Text = "Default Values";

            // label43
            this.label43.AutoSize = true;
            this.label43.Location = new System.Drawing.Point(9, 142);
            this.label43.Name = "label43";
            this.label43.Size = new System.Drawing.Size(65, 16);
            this.label43.TabIndex = 16;
            this.label43.Text = "Line width";

            // label42
            this.label42.AutoSize = true;
            this.label42.Location = new System.Drawing.Point(9, 115);
            this.label42.Name = "label42";
            this.label42.Size = new System.Drawing.Size(107, 16);
            this.label42.TabIndex = 15;
            this.label42.Text = "Circle 3 diameter";

            // label41
            this.label41.AutoSize = true;
            this.label41.Location = new System.Drawing.Point(9, 87);
            this.label41.Name = "label41";
            this.label41.Size = new System.Drawing.Size(107, 16);
            this.label41.TabIndex = 14;
            this.label41.Text = "Circle 2 diameter";

            // label40
            this.label40.AutoSize = true;
            this.label40.Location = new System.Drawing.Point(9, 58);
            this.label40.Name = "label40";
            this.label40.Size = new System.Drawing.Size(107, 16);
            this.label40.TabIndex = 13;
            this.label40.Text = "Circle 1 diameter";

            // label39
            this.label39.AutoSize = true;
            this.label39.Location = new System.Drawing.Point(6, 30);
            this.label39.Name = "label39";
            this.label39.Size = new System.Drawing.Size(169, 16);
            this.label39.TabIndex = 12;
            this.label39.Text = "SCT adjuster display angle";

            // cbCollimationShowRecticle
            this.cbCollimationShowRecticle.AutoSize = true;
            this.cbCollimationShowRecticle.Location = new System.Drawing.Point(9, 176);
            this.cbCollimationShowRecticle.Name = "cbCollimationShowRecticle";
            this.cbCollimationShowRecticle.Size = new System.Drawing.Size(111, 20);
            this.cbCollimationShowRecticle.TabIndex = 11;
            this.cbCollimationShowRecticle.Text = "Show Recticle";
            this.cbCollimationShowRecticle.UseVisualStyleBackColor = true;

            // cbCollimationSolidLine
            this.cbCollimationSolidLine.AutoSize = true;
            this.cbCollimationSolidLine.Location = new System.Drawing.Point(265, 142);
            this.cbCollimationSolidLine.Name = "cbCollimationSolidLine";
            this.cbCollimationSolidLine.Size = new System.Drawing.Size(85, 20);
            this.cbCollimationSolidLine.TabIndex = 10;
            this.cbCollimationSolidLine.Text = "Solid Line";
            this.cbCollimationSolidLine.UseVisualStyleBackColor = true;

            // cbCollimationShowCircle3
            this.cbCollimationShowCircle3.AutoSize = true;
            this.cbCollimationShowCircle3.Location = new System.Drawing.Point(265, 113);
            this.cbCollimationShowCircle3.Name = "cbCollimationShowCircle3";
            this.cbCollimationShowCircle3.Size = new System.Drawing.Size(106, 20);
            this.cbCollimationShowCircle3.TabIndex = 9;
            this.cbCollimationShowCircle3.Text = "Show Circle 3";
            this.cbCollimationShowCircle3.UseVisualStyleBackColor = true;

            // cbCollimationShowCircle2
            this.cbCollimationShowCircle2.AutoSize = true;
            this.cbCollimationShowCircle2.Location = new System.Drawing.Point(265, 86);
            this.cbCollimationShowCircle2.Name = "cbCollimationShowCircle2";
            this.cbCollimationShowCircle2.Size = new System.Drawing.Size(106, 20);
            this.cbCollimationShowCircle2.TabIndex = 8;
            this.cbCollimationShowCircle2.Text = "Show Circle 2";
            this.cbCollimationShowCircle2.UseVisualStyleBackColor = true;

            // cbCollimationShowCircle1
            this.cbCollimationShowCircle1.AutoSize = true;
            this.cbCollimationShowCircle1.Location = new System.Drawing.Point(265, 58);
            this.cbCollimationShowCircle1.Name = "cbCollimationShowCircle1";
            this.cbCollimationShowCircle1.Size = new System.Drawing.Size(106, 20);
            this.cbCollimationShowCircle1.TabIndex = 7;
            this.cbCollimationShowCircle1.Text = "Show Circle 1";
            this.cbCollimationShowCircle1.UseVisualStyleBackColor = true;

            // cbCollimationShowAdjusters
            this.cbCollimationShowAdjusters.AutoSize = true;
            this.cbCollimationShowAdjusters.Location = new System.Drawing.Point(265, 28);
            this.cbCollimationShowAdjusters.Name = "cbCollimationShowAdjusters";
            this.cbCollimationShowAdjusters.Size = new System.Drawing.Size(118, 20);
            this.cbCollimationShowAdjusters.TabIndex = 6;
            this.cbCollimationShowAdjusters.Text = "Show Adjusters";
            this.cbCollimationShowAdjusters.UseVisualStyleBackColor = true;

            // cbCollimationMultiSpacing
            this.cbCollimationMultiSpacing.AutoSize = true;
            this.cbCollimationMultiSpacing.Location = new System.Drawing.Point(9, 202);
            this.cbCollimationMultiSpacing.Name = "cbCollimationMultiSpacing";
            this.cbCollimationMultiSpacing.Size = new System.Drawing.Size(310, 20);
            this.cbCollimationMultiSpacing.TabIndex = 5;
            this.cbCollimationMultiSpacing.Text = "Show multi Circles instead of the default 3 circles";
            this.cbCollimationMultiSpacing.UseVisualStyleBackColor = true;

            // nudCollimationLineWidth
            this.nudCollimationLineWidth.Location = new System.Drawing.Point(192, 140);
            this.nudCollimationLineWidth.Maximum = new decimal(new int[] { 20, 0, 0, 0 });
            this.nudCollimationLineWidth.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.nudCollimationLineWidth.Name = "nudCollimationLineWidth";
            this.nudCollimationLineWidth.Size = new System.Drawing.Size(38, 22);
            this.nudCollimationLineWidth.TabIndex = 4;
            this.nudCollimationLineWidth.Value = new decimal(new int[] { 1, 0, 0, 0 });

            // nudCollimationCircle3Size
            this.nudCollimationCircle3Size.Location = new System.Drawing.Point(192, 113);
            this.nudCollimationCircle3Size.Maximum = new decimal(new int[] { 10000, 0, 0, 0 });
            this.nudCollimationCircle3Size.Minimum = new decimal(new int[] { 2, 0, 0, 0 });
            this.nudCollimationCircle3Size.Name = "nudCollimationCircle3Size";
            this.nudCollimationCircle3Size.Size = new System.Drawing.Size(62, 22);
            this.nudCollimationCircle3Size.TabIndex = 3;
            this.nudCollimationCircle3Size.Value = new decimal(new int[] { 2, 0, 0, 0 });

            // nudCollimationCircle2Size
            this.nudCollimationCircle2Size.Location = new System.Drawing.Point(192, 85);
            this.nudCollimationCircle2Size.Maximum = new decimal(new int[] { 10000, 0, 0, 0 });
            this.nudCollimationCircle2Size.Minimum = new decimal(new int[] { 2, 0, 0, 0 });
            this.nudCollimationCircle2Size.Name = "nudCollimationCircle2Size";
            this.nudCollimationCircle2Size.Size = new System.Drawing.Size(62, 22);
            this.nudCollimationCircle2Size.TabIndex = 2;
            this.nudCollimationCircle2Size.Value = new decimal(new int[] { 2, 0, 0, 0 });

            // nudCollimationCircle1Size
            this.nudCollimationCircle1Size.Location = new System.Drawing.Point(192, 56);
            this.nudCollimationCircle1Size.Maximum = new decimal(new int[] { 10000, 0, 0, 0 });
            this.nudCollimationCircle1Size.Minimum = new decimal(new int[] { 2, 0, 0, 0 });
            this.nudCollimationCircle1Size.Name = "nudCollimationCircle1Size";
            this.nudCollimationCircle1Size.Size = new System.Drawing.Size(62, 22);
            this.nudCollimationCircle1Size.TabIndex = 1;
            this.nudCollimationCircle1Size.Value = new decimal(new int[] { 2, 0, 0, 0 });

            // nudCollimationAdjusterAngle
            this.nudCollimationAdjusterAngle.Location = new System.Drawing.Point(192, 28);
            this.nudCollimationAdjusterAngle.Maximum = new decimal(new int[] { 360, 0, 0, 0 });
            this.nudCollimationAdjusterAngle.Minimum = new decimal(new int[] { 360, 0, 0, int.MinValue });
            this.nudCollimationAdjusterAngle.Name = "nudCollimationAdjusterAngle";
            this.nudCollimationAdjusterAngle.Size = new System.Drawing.Size(62, 22);
            this.nudCollimationAdjusterAngle.TabIndex = 0;

            // gbCollimationAid3
            this.gbCollimationAid3.Controls.Add(this.txtAdjuster3Label);
            this.gbCollimationAid3.Controls.Add(this.txtAdjuster2Label);
            this.gbCollimationAid3.Controls.Add(this.txtAdjuster1Label);
            this.gbCollimationAid3.Controls.Add(this.label36);
            this.gbCollimationAid3.Controls.Add(this.label38);
            this.gbCollimationAid3.Controls.Add(this.label37);
            this.gbCollimationAid3.Location = new System.Drawing.Point(235, 154);
            this.gbCollimationAid3.Name = "gbCollimationAid3";
            this.gbCollimationAid3.Size = new System.Drawing.Size(204, 127);
            this.gbCollimationAid3.TabIndex = 5;
            this.gbCollimationAid3.TabStop = false;
            this.gbCollimationAid3.Text = "SCT Adjuster Labels";

            // txtAdjuster3Label
            this.txtAdjuster3Label.Location = new System.Drawing.Point(75, 82);
            this.txtAdjuster3Label.MaxLength = 5;
            this.txtAdjuster3Label.Name = "txtAdjuster3Label";
            this.txtAdjuster3Label.Size = new System.Drawing.Size(46, 22);
            this.txtAdjuster3Label.TabIndex = 2;

            // txtAdjuster2Label
            this.txtAdjuster2Label.Location = new System.Drawing.Point(75, 53);
            this.txtAdjuster2Label.MaxLength = 5;
            this.txtAdjuster2Label.Name = "txtAdjuster2Label";
            this.txtAdjuster2Label.Size = new System.Drawing.Size(46, 22);
            this.txtAdjuster2Label.TabIndex = 1;

            // txtAdjuster1Label
            this.txtAdjuster1Label.Location = new System.Drawing.Point(75, 24);
            this.txtAdjuster1Label.MaxLength = 5;
            this.txtAdjuster1Label.Name = "txtAdjuster1Label";
            this.txtAdjuster1Label.Size = new System.Drawing.Size(46, 22);
            this.txtAdjuster1Label.TabIndex = 0;

            // label36
            this.label36.AutoSize = true;
            this.label36.Location = new System.Drawing.Point(14, 87);
            this.label36.Name = "label36";
            this.label36.Size = new System.Drawing.Size(41, 16);
            this.label36.TabIndex = 2;
            this.label36.Text = "Third:";

            // label38
            this.label38.AutoSize = true;
            this.label38.Location = new System.Drawing.Point(14, 57);
            this.label38.Name = "label38";
            this.label38.Size = new System.Drawing.Size(57, 16);
            this.label38.TabIndex = 1;
            this.label38.Text = "Second:";

            // label37
            this.label37.AutoSize = true;
            this.label37.Location = new System.Drawing.Point(14, 27);
            this.label37.Name = "label37";
            this.label37.Size = new System.Drawing.Size(35, 16);
            this.label37.TabIndex = 0;
            this.label37.Text = "First:";

            // gbCollimationAid1
            this.gbCollimationAid1.Controls.Add(this.pbCollimationReticleType2);
            this.gbCollimationAid1.Controls.Add(this.rbCollimationReticleType3);
            this.gbCollimationAid1.Controls.Add(this.pbCollimationReticleType1);
            this.gbCollimationAid1.Controls.Add(this.rbCollimationReticleType2);
            this.gbCollimationAid1.Controls.Add(this.pbCollimationReticleType3);
            this.gbCollimationAid1.Controls.Add(this.rbCollimationReticleType1);
            this.gbCollimationAid1.Location = new System.Drawing.Point(19, 14);
            this.gbCollimationAid1.Name = "gbCollimationAid1";
            this.gbCollimationAid1.Size = new System.Drawing.Size(200, 314);
            this.gbCollimationAid1.TabIndex = 3;
            this.gbCollimationAid1.TabStop = false;
            this.gbCollimationAid1.Text = "Reticle Type";

            // pbCollimationReticleType2
            this.pbCollimationReticleType2.BackColor = Color.White;
            this.pbCollimationReticleType2.BorderStyle = BorderStyle.FixedSingle;
            this.pbCollimationReticleType2.Location = new System.Drawing.Point(86, 119);
            this.pbCollimationReticleType2.Name = "pbCollimationReticleType2";
            this.pbCollimationReticleType2.Size = new System.Drawing.Size(99, 89);
            this.pbCollimationReticleType2.TabIndex = 1;
            this.pbCollimationReticleType2.TabStop = false;

            // rbCollimationReticleType3
            this.rbCollimationReticleType3.AutoSize = true;
            this.rbCollimationReticleType3.Location = new System.Drawing.Point(13, 248);
            this.rbCollimationReticleType3.Name = "rbCollimationReticleType3";
            this.rbCollimationReticleType3.Size = new System.Drawing.Size(67, 20);
            this.rbCollimationReticleType3.TabIndex = 2;
            this.rbCollimationReticleType3.TabStop = true;
            this.rbCollimationReticleType3.Text = "Type 3";
            this.rbCollimationReticleType3.UseVisualStyleBackColor = true;

            // pbCollimationReticleType1
            this.pbCollimationReticleType1.BackColor = Color.White;
            this.pbCollimationReticleType1.BorderStyle = BorderStyle.FixedSingle;
            this.pbCollimationReticleType1.Location = new System.Drawing.Point(86, 24);
            this.pbCollimationReticleType1.Name = "pbCollimationReticleType1";
            this.pbCollimationReticleType1.Size = new System.Drawing.Size(99, 89);
            this.pbCollimationReticleType1.TabIndex = 0;
            this.pbCollimationReticleType1.TabStop = false;

            // rbCollimationReticleType2
            this.rbCollimationReticleType2.AutoSize = true;
            this.rbCollimationReticleType2.Location = new System.Drawing.Point(13, 152);
            this.rbCollimationReticleType2.Name = "rbCollimationReticleType2";
            this.rbCollimationReticleType2.Size = new System.Drawing.Size(67, 20);
            this.rbCollimationReticleType2.TabIndex = 1;
            this.rbCollimationReticleType2.TabStop = true;
            this.rbCollimationReticleType2.Text = "Type 2";
            this.rbCollimationReticleType2.UseVisualStyleBackColor = true;

            // pbCollimationReticleType3
            this.pbCollimationReticleType3.BackColor = Color.White;
            this.pbCollimationReticleType3.BorderStyle = BorderStyle.FixedSingle;
            this.pbCollimationReticleType3.Location = new System.Drawing.Point(86, 214);
            this.pbCollimationReticleType3.Name = "pbCollimationReticleType3";
            this.pbCollimationReticleType3.Size = new System.Drawing.Size(99, 89);
            this.pbCollimationReticleType3.TabIndex = 2;
            this.pbCollimationReticleType3.TabStop = false;

            // rbCollimationReticleType1
            this.rbCollimationReticleType1.AutoSize = true;
            this.rbCollimationReticleType1.Location = new System.Drawing.Point(13, 54);
            this.rbCollimationReticleType1.Name = "rbCollimationReticleType1";
            this.rbCollimationReticleType1.Size = new System.Drawing.Size(67, 20);
            this.rbCollimationReticleType1.TabIndex = 0;
            this.rbCollimationReticleType1.TabStop = true;
            this.rbCollimationReticleType1.Text = "Type 1";
            this.rbCollimationReticleType1.UseVisualStyleBackColor = true;

            // gbCollimationAid2
            this.gbCollimationAid2.Controls.Add(this.btnCollimationAidDrawColur);
            this.gbCollimationAid2.Controls.Add(this.btnCollimationAidTransparancyColour);
            this.gbCollimationAid2.Location = new System.Drawing.Point(235, 14);
            this.gbCollimationAid2.Name = "gbCollimationAid2";
            this.gbCollimationAid2.Size = new System.Drawing.Size(204, 127);
            this.gbCollimationAid2.TabIndex = 4;
            this.gbCollimationAid2.TabStop = false;
            this.gbCollimationAid2.Text = "Colours";

            // btnCollimationAidDrawColur
            this.btnCollimationAidDrawColur.Location = new System.Drawing.Point(6, 77);
            this.btnCollimationAidDrawColur.Name = "btnCollimationAidDrawColur";
            this.btnCollimationAidDrawColur.Size = new System.Drawing.Size(184, 36);
            this.btnCollimationAidDrawColur.TabIndex = 1;
            this.btnCollimationAidDrawColur.Text = "Draw Colour";
            this.btnCollimationAidDrawColur.UseVisualStyleBackColor = true;
            this.btnCollimationAidDrawColur.Click += new System.EventHandler(this.btnDrawColur_Click);

            // btnCollimationAidTransparancyColour
            this.btnCollimationAidTransparancyColour.Location = new System.Drawing.Point(6, 24);
            this.btnCollimationAidTransparancyColour.Name = "btnCollimationAidTransparancyColour";
            this.btnCollimationAidTransparancyColour.Size = new System.Drawing.Size(184, 44);
            this.btnCollimationAidTransparancyColour.TabIndex = 0;
            this.btnCollimationAidTransparancyColour.Text = "Form Transparency Colour";
            this.btnCollimationAidTransparancyColour.UseVisualStyleBackColor = true;
            this.btnCollimationAidTransparancyColour.Click += new System.EventHandler(this.btnTransparancyColour_Click);

            // tabPageGlobeView
            this.tabPageGlobeView.BorderStyle = BorderStyle.FixedSingle;
            this.tabPageGlobeView.Controls.Add(this.tabControl1);
            this.tabPageGlobeView.Controls.Add(this.label14);
            this.tabPageGlobeView.Controls.Add(this.chkShowLatAndLongSliders);
            this.tabPageGlobeView.Location = new System.Drawing.Point(4, 46);
            this.tabPageGlobeView.Name = "tabPageGlobeView";
            this.tabPageGlobeView.Size = new System.Drawing.Size(866, 411);
            this.tabPageGlobeView.TabIndex = 14;
            this.tabPageGlobeView.Text = "Globe View";
            this.tabPageGlobeView.UseVisualStyleBackColor = true;

            // tabControl1
            this.tabControl1.Controls.Add(this.tabPageEarthView);
            this.tabControl1.Controls.Add(this.tabPageObserverView);
            this.tabControl1.Controls.Add(this.tabPageCommon);
            this.tabControl1.Location = new System.Drawing.Point(10, 74);
            this.tabControl1.Name = "tabControl1";
            this.tabControl1.SelectedIndex = 0;
            this.tabControl1.Size = new System.Drawing.Size(687, 329);
            this.tabControl1.TabIndex = 25;

            // tabPageEarthView
            this.tabPageEarthView.Controls.Add(this.ChkShowAxisTilt);
            this.tabPageEarthView.Controls.Add(this.ChkShowLatitudeLabels);
            this.tabPageEarthView.Controls.Add(this.ChkShowLongitudeLabels);
            this.tabPageEarthView.Controls.Add(this.BtnFacingCountryColour);
            this.tabPageEarthView.Controls.Add(this.BtnFacingLongLatLineColour);
            this.tabPageEarthView.Controls.Add(this.label16);
            this.tabPageEarthView.Controls.Add(this.BtnHiddenLongLatLineColour);
            this.tabPageEarthView.Controls.Add(this.label18);
            this.tabPageEarthView.Controls.Add(this.pbFacingLongLatLineColour);
            this.tabPageEarthView.Controls.Add(this.numGlobeTilt);
            this.tabPageEarthView.Controls.Add(this.pbHiddenLongLatLineColour);
            this.tabPageEarthView.Controls.Add(this.numGlobeLongitudeOrigin);
            this.tabPageEarthView.Controls.Add(this.pbFacingCountryColour);
            this.tabPageEarthView.Controls.Add(this.label19);
            this.tabPageEarthView.Controls.Add(this.BtnHiddenCountryColour);
            this.tabPageEarthView.Controls.Add(this.label20);
            this.tabPageEarthView.Controls.Add(this.pbHiddenCountryColour);
            this.tabPageEarthView.Controls.Add(this.BtnCountryBorderColour);
            this.tabPageEarthView.Controls.Add(this.label21);
            this.tabPageEarthView.Controls.Add(this.pbCountryBorderColour);
            this.tabPageEarthView.Controls.Add(this.numHiddenLongLatLineWidth);
            this.tabPageEarthView.Controls.Add(this.numFacingLongLatLineWidth);
            this.tabPageEarthView.Controls.Add(this.label22);
            this.tabPageEarthView.Location = new System.Drawing.Point(4, 25);
            this.tabPageEarthView.Name = "tabPageEarthView";
            this.tabPageEarthView.Padding = new System.Windows.Forms.Padding(3);
            this.tabPageEarthView.Size = new System.Drawing.Size(679, 300);
            this.tabPageEarthView.TabIndex = 0;
            this.tabPageEarthView.Text = "Earth View";
            this.tabPageEarthView.UseVisualStyleBackColor = true;

            // ChkShowAxisTilt
            this.ChkShowAxisTilt.AutoSize = true;
            this.ChkShowAxisTilt.Location = new System.Drawing.Point(6, 229);
            this.ChkShowAxisTilt.Name = "ChkShowAxisTilt";
            this.ChkShowAxisTilt.Size = new System.Drawing.Size(230, 20);
            this.ChkShowAxisTilt.TabIndex = 25;
            this.ChkShowAxisTilt.Text = "Show Earth axis tilt of 23.5 degrees";
            this.ChkShowAxisTilt.UseVisualStyleBackColor = true;

            // ChkShowLatitudeLabels
            this.ChkShowLatitudeLabels.AutoSize = true;
            this.ChkShowLatitudeLabels.Location = new System.Drawing.Point(9, 276);
            this.ChkShowLatitudeLabels.Name = "ChkShowLatitudeLabels";
            this.ChkShowLatitudeLabels.Size = new System.Drawing.Size(386, 20);
            this.ChkShowLatitudeLabels.TabIndex = 24;
            this.ChkShowLatitudeLabels.Text = "Show latitude labels (every 10 degrees, North +ve, South -ve)";
            this.ChkShowLatitudeLabels.UseVisualStyleBackColor = true;

            // ChkShowLongitudeLabels
            this.ChkShowLongitudeLabels.AutoSize = true;
            this.ChkShowLongitudeLabels.Location = new System.Drawing.Point(9, 252);
            this.ChkShowLongitudeLabels.Name = "ChkShowLongitudeLabels";
            this.ChkShowLongitudeLabels.Size = new System.Drawing.Size(390, 20);
            this.ChkShowLongitudeLabels.TabIndex = 23;
            this.ChkShowLongitudeLabels.Text = "Show longitude labels (every 15 degrees, East +ve, West -ve)";
            this.ChkShowLongitudeLabels.UseVisualStyleBackColor = true;

            // BtnFacingCountryColour
            this.BtnFacingCountryColour.Location = new System.Drawing.Point(6, 72);
            this.BtnFacingCountryColour.Name = "BtnFacingCountryColour";
            this.BtnFacingCountryColour.Size = new System.Drawing.Size(353, 25);
            this.BtnFacingCountryColour.TabIndex = 6;
            this.BtnFacingCountryColour.Text = "Select Facing hemisphere country colour";
            this.BtnFacingCountryColour.UseVisualStyleBackColor = true;

            // BtnFacingLongLatLineColour
            this.BtnFacingLongLatLineColour.Location = new System.Drawing.Point(6, 14);
            this.BtnFacingLongLatLineColour.Name = "BtnFacingLongLatLineColour";
            this.BtnFacingLongLatLineColour.Size = new System.Drawing.Size(353, 25);
            this.BtnFacingLongLatLineColour.TabIndex = 2;
            this.BtnFacingLongLatLineColour.Text = "Select Facing hemisphere longitude && latitude line colour";
            this.BtnFacingLongLatLineColour.UseVisualStyleBackColor = true;

            // label16
            this.label16.AutoSize = true;
            this.label16.Location = new System.Drawing.Point(425, 200);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(77, 16);
            this.label16.TabIndex = 22;
            this.label16.Text = "-180 to +180";

            // BtnHiddenLongLatLineColour
            this.BtnHiddenLongLatLineColour.Location = new System.Drawing.Point(6, 43);
            this.BtnHiddenLongLatLineColour.Name = "BtnHiddenLongLatLineColour";
            this.BtnHiddenLongLatLineColour.Size = new System.Drawing.Size(353, 25);
            this.BtnHiddenLongLatLineColour.TabIndex = 3;
            this.BtnHiddenLongLatLineColour.Text = "Select Hidden hemisphere longitude && latitude line colour";
            this.BtnHiddenLongLatLineColour.UseVisualStyleBackColor = true;

            // label18
            this.label18.AutoSize = true;
            this.label18.Location = new System.Drawing.Point(428, 174);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(63, 16);
            this.label18.TabIndex = 21;
            this.label18.Text = "-90 to +90";

            // pbFacingLongLatLineColour
            this.pbFacingLongLatLineColour.BorderStyle = BorderStyle.FixedSingle;
            this.pbFacingLongLatLineColour.Location = new System.Drawing.Point(367, 15);
            this.pbFacingLongLatLineColour.Name = "pbFacingLongLatLineColour";
            this.pbFacingLongLatLineColour.Size = new System.Drawing.Size(70, 25);
            this.pbFacingLongLatLineColour.TabIndex = 4;
            this.pbFacingLongLatLineColour.TabStop = false;

            // numGlobeTilt
            this.numGlobeTilt.Location = new System.Drawing.Point(367, 167);
            this.numGlobeTilt.Maximum = new decimal(new int[] { 90, 0, 0, 0 });
            this.numGlobeTilt.Minimum = new decimal(new int[] { 90, 0, 0, int.MinValue });
            this.numGlobeTilt.Name = "numGlobeTilt";
            this.numGlobeTilt.Size = new System.Drawing.Size(51, 22);
            this.numGlobeTilt.TabIndex = 20;
            this.numGlobeTilt.Value = new decimal(new int[] { 1, 0, 0, 0 });

            // pbHiddenLongLatLineColour
            this.pbHiddenLongLatLineColour.BorderStyle = BorderStyle.FixedSingle;
            this.pbHiddenLongLatLineColour.Location = new System.Drawing.Point(367, 43);
            this.pbHiddenLongLatLineColour.Name = "pbHiddenLongLatLineColour";
            this.pbHiddenLongLatLineColour.Size = new System.Drawing.Size(70, 25);
            this.pbHiddenLongLatLineColour.TabIndex = 5;
            this.pbHiddenLongLatLineColour.TabStop = false;

            // numGlobeLongitudeOrigin
            this.numGlobeLongitudeOrigin.Location = new System.Drawing.Point(367, 194);
            this.numGlobeLongitudeOrigin.Maximum = new decimal(new int[] { 180, 0, 0, 0 });
            this.numGlobeLongitudeOrigin.Minimum = new decimal(new int[] { 180, 0, 0, int.MinValue });
            this.numGlobeLongitudeOrigin.Name = "numGlobeLongitudeOrigin";
            this.numGlobeLongitudeOrigin.Size = new System.Drawing.Size(51, 22);
            this.numGlobeLongitudeOrigin.TabIndex = 19;
            this.numGlobeLongitudeOrigin.Value = new decimal(new int[] { 1, 0, 0, 0 });

            // pbFacingCountryColour
            this.pbFacingCountryColour.BorderStyle = BorderStyle.FixedSingle;
            this.pbFacingCountryColour.Location = new System.Drawing.Point(367, 75);
            this.pbFacingCountryColour.Name = "pbFacingCountryColour";
            this.pbFacingCountryColour.Size = new System.Drawing.Size(70, 25);
            this.pbFacingCountryColour.TabIndex = 7;
            this.pbFacingCountryColour.TabStop = false;

            // label19
            this.label19.AutoSize = true;
            this.label19.Location = new System.Drawing.Point(106, 200);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(246, 16);
            this.label19.TabIndex = 18;
        }
    }
}
