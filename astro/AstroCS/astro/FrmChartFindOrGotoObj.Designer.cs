using System.Drawing;
using System.Windows.Forms;

namespace astro
{
    partial class FrmChartFindOrGotoObj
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
            lblObjectType = new Label();
            lblObjectNbr = new Label();
            cmbObjectType = new ComboBox();
            txtObjectNbr = new TextBox();
            BtnOK = new Button();
            BtnCancel = new Button();
            SuspendLayout();
            // 
            // lblObjectType
            // 
            lblObjectType.AutoSize = true;
            lblObjectType.Location = new Point(12, 15);
            lblObjectType.Name = "lblObjectType";
            lblObjectType.Size = new Size(81, 17);
            lblObjectType.TabIndex = 0;
            lblObjectType.Text = "Object type:";
            // 
            // lblObjectNbr
            // 
            lblObjectNbr.AutoSize = true;
            lblObjectNbr.Location = new Point(12, 47);
            lblObjectNbr.Name = "lblObjectNbr";
            lblObjectNbr.Size = new Size(80, 17);
            lblObjectNbr.TabIndex = 2;
            lblObjectNbr.Text = "Designation:";
            // 
            // cmbObjectType
            // 
            cmbObjectType.DropDownStyle = ComboBoxStyle.DropDownList;
            cmbObjectType.Items.AddRange(new object[] { "Messier", "Caldwell", "NGC", "IC", "Star Name", "Quasar" });
            cmbObjectType.Location = new Point(105, 12);
            cmbObjectType.Name = "cmbObjectType";
            cmbObjectType.Size = new Size(150, 25);
            cmbObjectType.TabIndex = 1;
            // 
            // txtObjectNbr
            // 
            txtObjectNbr.Location = new Point(105, 44);
            txtObjectNbr.MaxLength = 40;
            txtObjectNbr.Name = "txtObjectNbr";
            txtObjectNbr.Size = new Size(150, 25);
            txtObjectNbr.TabIndex = 3;
            // 
            // BtnOK
            // 
            BtnOK.Location = new Point(99, 80);
            BtnOK.Name = "BtnOK";
            BtnOK.Size = new Size(75, 28);
            BtnOK.TabIndex = 4;
            BtnOK.Text = "&Find";
            BtnOK.UseVisualStyleBackColor = true;
            BtnOK.Click += BtnOK_Click;
            // 
            // BtnCancel
            // 
            BtnCancel.DialogResult = DialogResult.Cancel;
            BtnCancel.Location = new Point(180, 80);
            BtnCancel.Name = "BtnCancel";
            BtnCancel.Size = new Size(75, 28);
            BtnCancel.TabIndex = 5;
            BtnCancel.Text = "&Cancel";
            BtnCancel.UseVisualStyleBackColor = true;
            BtnCancel.Click += BtnCancel_Click;
            // 
            // FrmChartFindOrGotoObj
            // 
            AcceptButton = BtnOK;
            AutoScaleDimensions = new SizeF(7F, 17F);
            AutoScaleMode = AutoScaleMode.Font;
            CancelButton = BtnCancel;
            ClientSize = new Size(268, 120);
            Controls.Add(BtnCancel);
            Controls.Add(BtnOK);
            Controls.Add(txtObjectNbr);
            Controls.Add(cmbObjectType);
            Controls.Add(lblObjectNbr);
            Controls.Add(lblObjectType);
            Font = new Font("Segoe UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, 0);
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmChartFindOrGotoObj";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Find object";
            Load += FrmChartFindOrGotoObj_Load;
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private Label lblObjectType;
        private Label lblObjectNbr;
        private ComboBox cmbObjectType;
        private TextBox txtObjectNbr;
        private Button BtnOK;
        private Button BtnCancel;
    }
}
