namespace AWB_ASCOM_Focuser
{
    partial class ASCOMfocuserFrmMain
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.mainMenu = new System.Windows.Forms.MenuStrip();
            this.MenuItemMinMax = new System.Windows.Forms.ToolStripMenuItem();
            this.menuASCOMproperties = new System.Windows.Forms.ToolStripMenuItem();
            this.MenuItemSetup = new System.Windows.Forms.ToolStripMenuItem();
            this.gbConnect = new System.Windows.Forms.GroupBox();
            this.txtFocuserStatus = new System.Windows.Forms.TextBox();
            this.txtFocuserName = new System.Windows.Forms.TextBox();
            this.btnConnectFocuser = new System.Windows.Forms.Button();
            this.btnSelectFocuser = new System.Windows.Forms.Button();
            this.statusStrip = new System.Windows.Forms.StatusStrip();
            this.StatusLabel = new System.Windows.Forms.ToolStripStatusLabel();
            this.label1 = new System.Windows.Forms.Label();
            this.txtCurrentPos = new System.Windows.Forms.TextBox();
            this.btnMoveToPosition = new System.Windows.Forms.Button();
            this.label2 = new System.Windows.Forms.Label();
            this.txtCurrentTemp = new System.Windows.Forms.TextBox();
            this.BtnLargeMoveOut = new System.Windows.Forms.Button();
            this.BtnSmallMoveOut = new System.Windows.Forms.Button();
            this.BtnSmallMoveIn = new System.Windows.Forms.Button();
            this.BtnLargeMoveIn = new System.Windows.Forms.Button();
            this.toolTip = new System.Windows.Forms.ToolTip(this.components);
            this.BtnTinyMoveOut = new System.Windows.Forms.Button();
            this.BtnTinyMoveIn = new System.Windows.Forms.Button();
            this.BtnCancelMove = new System.Windows.Forms.Button();
            this.gbFocus = new System.Windows.Forms.GroupBox();
            this.nudMoveToPosition = new System.Windows.Forms.NumericUpDown();
            this.mainMenu.SuspendLayout();
            this.gbConnect.SuspendLayout();
            this.statusStrip.SuspendLayout();
            this.gbFocus.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nudMoveToPosition)).BeginInit();
            this.SuspendLayout();
            // 
            // mainMenu
            // 
            this.mainMenu.BackColor = System.Drawing.Color.SkyBlue;
            this.mainMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.MenuItemMinMax,
            this.menuASCOMproperties,
            this.MenuItemSetup});
            this.mainMenu.Location = new System.Drawing.Point(0, 0);
            this.mainMenu.Name = "mainMenu";
            this.mainMenu.Size = new System.Drawing.Size(434, 24);
            this.mainMenu.TabIndex = 0;
            this.mainMenu.Text = "menuStrip1";
            // 
            // MenuItemMinMax
            // 
            this.MenuItemMinMax.Name = "MenuItemMinMax";
            this.MenuItemMinMax.Size = new System.Drawing.Size(96, 20);
            this.MenuItemMinMax.Text = "Minimize View";
            this.MenuItemMinMax.Click += new System.EventHandler(this.MenuItemMinMax_Click);
            // 
            // menuASCOMproperties
            // 
            this.menuASCOMproperties.Name = "menuASCOMproperties";
            this.menuASCOMproperties.Size = new System.Drawing.Size(117, 20);
            this.menuASCOMproperties.Text = "ASCOM Properties";
            this.menuASCOMproperties.Click += new System.EventHandler(this.menuSetup_Click);
            // 
            // MenuItemSetup
            // 
            this.MenuItemSetup.Name = "MenuItemSetup";
            this.MenuItemSetup.Size = new System.Drawing.Size(49, 20);
            this.MenuItemSetup.Text = "Setup";
            this.MenuItemSetup.Click += new System.EventHandler(this.MenuItemSetup_Click);
            // 
            // gbConnect
            // 
            this.gbConnect.Controls.Add(this.txtFocuserStatus);
            this.gbConnect.Controls.Add(this.txtFocuserName);
            this.gbConnect.Controls.Add(this.btnConnectFocuser);
            this.gbConnect.Controls.Add(this.btnSelectFocuser);
            this.gbConnect.Location = new System.Drawing.Point(6, 27);
            this.gbConnect.Name = "gbConnect";
            this.gbConnect.Size = new System.Drawing.Size(420, 100);
            this.gbConnect.TabIndex = 1;
            this.gbConnect.TabStop = false;
            this.gbConnect.Text = "Connect to focuser";
            // 
            // txtFocuserStatus
            // 
            this.txtFocuserStatus.Location = new System.Drawing.Point(132, 59);
            this.txtFocuserStatus.Name = "txtFocuserStatus";
            this.txtFocuserStatus.ReadOnly = true;
            this.txtFocuserStatus.Size = new System.Drawing.Size(272, 25);
            this.txtFocuserStatus.TabIndex = 3;
            this.txtFocuserStatus.Text = "Not connected";
            // 
            // txtFocuserName
            // 
            this.txtFocuserName.Location = new System.Drawing.Point(132, 25);
            this.txtFocuserName.Name = "txtFocuserName";
            this.txtFocuserName.ReadOnly = true;
            this.txtFocuserName.Size = new System.Drawing.Size(272, 25);
            this.txtFocuserName.TabIndex = 2;
            // 
            // btnConnectFocuser
            // 
            this.btnConnectFocuser.Location = new System.Drawing.Point(6, 58);
            this.btnConnectFocuser.Name = "btnConnectFocuser";
            this.btnConnectFocuser.Size = new System.Drawing.Size(110, 29);
            this.btnConnectFocuser.TabIndex = 1;
            this.btnConnectFocuser.Text = "Connect";
            this.btnConnectFocuser.UseVisualStyleBackColor = true;
            this.btnConnectFocuser.Click += new System.EventHandler(this.btnConnectFocuser_Click);
            // 
            // btnSelectFocuser
            // 
            this.btnSelectFocuser.Location = new System.Drawing.Point(6, 23);
            this.btnSelectFocuser.Name = "btnSelectFocuser";
            this.btnSelectFocuser.Size = new System.Drawing.Size(110, 29);
            this.btnSelectFocuser.TabIndex = 0;
            this.btnSelectFocuser.Text = "Select Focuser";
            this.btnSelectFocuser.UseVisualStyleBackColor = true;
            this.btnSelectFocuser.Click += new System.EventHandler(this.btnSelectFocuser_Click);
            // 
            // statusStrip
            // 
            this.statusStrip.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(192)))));
            this.statusStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.StatusLabel});
            this.statusStrip.Location = new System.Drawing.Point(0, 271);
            this.statusStrip.Name = "statusStrip";
            this.statusStrip.Size = new System.Drawing.Size(434, 22);
            this.statusStrip.TabIndex = 2;
            this.statusStrip.Text = "statusStrip1";
            // 
            // StatusLabel
            // 
            this.StatusLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.StatusLabel.Name = "StatusLabel";
            this.StatusLabel.Size = new System.Drawing.Size(137, 17);
            this.StatusLabel.Text = "Current comand status...";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(28, 31);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(104, 17);
            this.label1.TabIndex = 3;
            this.label1.Text = "Current Position:";
            // 
            // txtCurrentPos
            // 
            this.txtCurrentPos.Location = new System.Drawing.Point(153, 32);
            this.txtCurrentPos.Name = "txtCurrentPos";
            this.txtCurrentPos.ReadOnly = true;
            this.txtCurrentPos.Size = new System.Drawing.Size(127, 25);
            this.txtCurrentPos.TabIndex = 4;
            // 
            // btnMoveToPosition
            // 
            this.btnMoveToPosition.Location = new System.Drawing.Point(5, 59);
            this.btnMoveToPosition.Name = "btnMoveToPosition";
            this.btnMoveToPosition.Size = new System.Drawing.Size(127, 30);
            this.btnMoveToPosition.TabIndex = 5;
            this.btnMoveToPosition.Text = "Move to Position";
            this.toolTip.SetToolTip(this.btnMoveToPosition, "Move to specified position");
            this.btnMoveToPosition.UseVisualStyleBackColor = true;
            this.btnMoveToPosition.Click += new System.EventHandler(this.btnMoveToPosition_Click);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(297, 35);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(43, 17);
            this.label2.TabIndex = 7;
            this.label2.Text = "Temp:";
            // 
            // txtCurrentTemp
            // 
            this.txtCurrentTemp.Location = new System.Drawing.Point(346, 32);
            this.txtCurrentTemp.Name = "txtCurrentTemp";
            this.txtCurrentTemp.ReadOnly = true;
            this.txtCurrentTemp.Size = new System.Drawing.Size(58, 25);
            this.txtCurrentTemp.TabIndex = 8;
            // 
            // BtnLargeMoveOut
            // 
            this.BtnLargeMoveOut.Location = new System.Drawing.Point(6, 95);
            this.BtnLargeMoveOut.Name = "BtnLargeMoveOut";
            this.BtnLargeMoveOut.Size = new System.Drawing.Size(55, 30);
            this.BtnLargeMoveOut.TabIndex = 9;
            this.BtnLargeMoveOut.Text = "<<<";
            this.toolTip.SetToolTip(this.BtnLargeMoveOut, "Large move");
            this.BtnLargeMoveOut.UseVisualStyleBackColor = true;
            this.BtnLargeMoveOut.Click += new System.EventHandler(this.BtnLargeMoveOut_Click);
            // 
            // BtnSmallMoveOut
            // 
            this.BtnSmallMoveOut.Location = new System.Drawing.Point(66, 95);
            this.BtnSmallMoveOut.Name = "BtnSmallMoveOut";
            this.BtnSmallMoveOut.Size = new System.Drawing.Size(55, 30);
            this.BtnSmallMoveOut.TabIndex = 10;
            this.BtnSmallMoveOut.Text = "<<";
            this.toolTip.SetToolTip(this.BtnSmallMoveOut, "Small Move");
            this.BtnSmallMoveOut.UseVisualStyleBackColor = true;
            this.BtnSmallMoveOut.Click += new System.EventHandler(this.BtnSmallMoveOut_Click);
            // 
            // BtnSmallMoveIn
            // 
            this.BtnSmallMoveIn.Location = new System.Drawing.Point(291, 95);
            this.BtnSmallMoveIn.Name = "BtnSmallMoveIn";
            this.BtnSmallMoveIn.Size = new System.Drawing.Size(55, 30);
            this.BtnSmallMoveIn.TabIndex = 11;
            this.BtnSmallMoveIn.Text = ">>";
            this.toolTip.SetToolTip(this.BtnSmallMoveIn, "Small Move");
            this.BtnSmallMoveIn.UseVisualStyleBackColor = true;
            this.BtnSmallMoveIn.Click += new System.EventHandler(this.BtnSmallMoveIn_Click);
            // 
            // BtnLargeMoveIn
            // 
            this.BtnLargeMoveIn.Location = new System.Drawing.Point(349, 95);
            this.BtnLargeMoveIn.Name = "BtnLargeMoveIn";
            this.BtnLargeMoveIn.Size = new System.Drawing.Size(55, 30);
            this.BtnLargeMoveIn.TabIndex = 12;
            this.BtnLargeMoveIn.Text = ">>>";
            this.toolTip.SetToolTip(this.BtnLargeMoveIn, "Large Move");
            this.BtnLargeMoveIn.UseVisualStyleBackColor = true;
            this.BtnLargeMoveIn.Click += new System.EventHandler(this.BtnLargeMoveIn_Click);
            // 
            // BtnTinyMoveOut
            // 
            this.BtnTinyMoveOut.Location = new System.Drawing.Point(126, 95);
            this.BtnTinyMoveOut.Name = "BtnTinyMoveOut";
            this.BtnTinyMoveOut.Size = new System.Drawing.Size(55, 30);
            this.BtnTinyMoveOut.TabIndex = 14;
            this.BtnTinyMoveOut.Text = "<";
            this.toolTip.SetToolTip(this.BtnTinyMoveOut, "Tiny Move");
            this.BtnTinyMoveOut.UseVisualStyleBackColor = true;
            this.BtnTinyMoveOut.Click += new System.EventHandler(this.BtnTinyMoveOut_Click);
            // 
            // BtnTinyMoveIn
            // 
            this.BtnTinyMoveIn.Location = new System.Drawing.Point(233, 95);
            this.BtnTinyMoveIn.Name = "BtnTinyMoveIn";
            this.BtnTinyMoveIn.Size = new System.Drawing.Size(55, 30);
            this.BtnTinyMoveIn.TabIndex = 15;
            this.BtnTinyMoveIn.Text = ">";
            this.toolTip.SetToolTip(this.BtnTinyMoveIn, "Tiny Move");
            this.BtnTinyMoveIn.UseVisualStyleBackColor = true;
            this.BtnTinyMoveIn.Click += new System.EventHandler(this.BtnTinyMoveIn_Click);
            // 
            // BtnCancelMove
            // 
            this.BtnCancelMove.Location = new System.Drawing.Point(186, 95);
            this.BtnCancelMove.Name = "BtnCancelMove";
            this.BtnCancelMove.Size = new System.Drawing.Size(44, 30);
            this.BtnCancelMove.TabIndex = 16;
            this.BtnCancelMove.Text = "X";
            this.toolTip.SetToolTip(this.BtnCancelMove, "Cancel Move");
            this.BtnCancelMove.UseVisualStyleBackColor = true;
            this.BtnCancelMove.Click += new System.EventHandler(this.BtnCancelMove_Click);
            // 
            // gbFocus
            // 
            this.gbFocus.Controls.Add(this.nudMoveToPosition);
            this.gbFocus.Controls.Add(this.BtnCancelMove);
            this.gbFocus.Controls.Add(this.BtnTinyMoveIn);
            this.gbFocus.Controls.Add(this.BtnTinyMoveOut);
            this.gbFocus.Controls.Add(this.txtCurrentPos);
            this.gbFocus.Controls.Add(this.BtnLargeMoveIn);
            this.gbFocus.Controls.Add(this.label1);
            this.gbFocus.Controls.Add(this.BtnSmallMoveIn);
            this.gbFocus.Controls.Add(this.btnMoveToPosition);
            this.gbFocus.Controls.Add(this.BtnSmallMoveOut);
            this.gbFocus.Controls.Add(this.BtnLargeMoveOut);
            this.gbFocus.Controls.Add(this.label2);
            this.gbFocus.Controls.Add(this.txtCurrentTemp);
            this.gbFocus.Location = new System.Drawing.Point(6, 133);
            this.gbFocus.Name = "gbFocus";
            this.gbFocus.Size = new System.Drawing.Size(420, 130);
            this.gbFocus.TabIndex = 13;
            this.gbFocus.TabStop = false;
            this.gbFocus.Text = "Focus";
            // 
            // nudMoveToPosition
            // 
            this.nudMoveToPosition.Location = new System.Drawing.Point(153, 62);
            this.nudMoveToPosition.Maximum = new decimal(new int[] {
            10000000,
            0,
            0,
            0});
            this.nudMoveToPosition.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nudMoveToPosition.Name = "nudMoveToPosition";
            this.nudMoveToPosition.Size = new System.Drawing.Size(127, 25);
            this.nudMoveToPosition.TabIndex = 17;
            this.nudMoveToPosition.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // ASCOMfocuserFrmMain
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 17F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(434, 293);
            this.Controls.Add(this.gbFocus);
            this.Controls.Add(this.statusStrip);
            this.Controls.Add(this.gbConnect);
            this.Controls.Add(this.mainMenu);
            this.Font = new System.Drawing.Font("Segoe UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MainMenuStrip = this.mainMenu;
            this.MaximizeBox = false;
            this.Name = "ASCOMfocuserFrmMain";
            this.Text = "ASCOM Focuser Connection";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.ASCOMfocuserFrmMain_FormClosing);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.ASCOMfocuserFrmMain_FormClosed);
            this.Load += new System.EventHandler(this.FrmMain_Load);
            this.mainMenu.ResumeLayout(false);
            this.mainMenu.PerformLayout();
            this.gbConnect.ResumeLayout(false);
            this.gbConnect.PerformLayout();
            this.statusStrip.ResumeLayout(false);
            this.statusStrip.PerformLayout();
            this.gbFocus.ResumeLayout(false);
            this.gbFocus.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nudMoveToPosition)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        private System.Windows.Forms.MenuStrip mainMenu;
        private System.Windows.Forms.ToolStripMenuItem MenuItemMinMax;
        
        private System.Windows.Forms.GroupBox gbConnect;
        private System.Windows.Forms.TextBox txtFocuserStatus;
        private System.Windows.Forms.TextBox txtFocuserName;
        private System.Windows.Forms.Button btnConnectFocuser;
        private System.Windows.Forms.Button btnSelectFocuser;
        private System.Windows.Forms.StatusStrip statusStrip;
        private System.Windows.Forms.ToolStripStatusLabel StatusLabel;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TextBox txtCurrentPos;
        private System.Windows.Forms.Button btnMoveToPosition;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.TextBox txtCurrentTemp;
        private System.Windows.Forms.Button BtnLargeMoveOut;
        private System.Windows.Forms.Button BtnSmallMoveOut;
        private System.Windows.Forms.Button BtnSmallMoveIn;
        private System.Windows.Forms.Button BtnLargeMoveIn;
        private System.Windows.Forms.ToolTip toolTip;
        private System.Windows.Forms.ToolStripMenuItem menuASCOMproperties;
        private System.Windows.Forms.GroupBox gbFocus;
        private System.Windows.Forms.Button BtnTinyMoveIn;
        private System.Windows.Forms.Button BtnTinyMoveOut;
        private System.Windows.Forms.Button BtnCancelMove;
        private System.Windows.Forms.NumericUpDown nudMoveToPosition;
        private System.Windows.Forms.ToolStripMenuItem MenuItemSetup;
    }
}
