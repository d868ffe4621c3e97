namespace selmevio.iPhoneExplorer
{
    partial class PropertyManage
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.btn_close = new selmevio.brataNo.ndPictureButton(this.components);
            this.btnOK = new selmevio.brataNo.ndPictureButton(this.components);
            this.btnCancel = new selmevio.brataNo.ndPictureButton(this.components);
            this.ndPanel1 = new selmevio.brataNo.ndPanel(this.components);
            this.txtProperty = new System.Windows.Forms.TextBox();
            this.lblProperty = new System.Windows.Forms.Label();
            this.txtPath = new System.Windows.Forms.TextBox();
            this.lblEveryOne = new System.Windows.Forms.Label();
            this.GE = new System.Windows.Forms.CheckBox();
            this.lblGroup = new System.Windows.Forms.Label();
            this.lblOwner = new System.Windows.Forms.Label();
            this.EE = new System.Windows.Forms.CheckBox();
            this.lblFileSize = new System.Windows.Forms.Label();
            this.lblPath = new System.Windows.Forms.Label();
            this.OE = new System.Windows.Forms.CheckBox();
            this.OR = new System.Windows.Forms.CheckBox();
            this.EW = new System.Windows.Forms.CheckBox();
            this.GR = new System.Windows.Forms.CheckBox();
            this.GW = new System.Windows.Forms.CheckBox();
            this.ER = new System.Windows.Forms.CheckBox();
            this.OW = new System.Windows.Forms.CheckBox();
            ((System.ComponentModel.ISupportInitialize)(this.btn_close)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnOK)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnCancel)).BeginInit();
            this.ndPanel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // btn_close
            // 
            this.btn_close.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btn_close.BackColor = System.Drawing.Color.Transparent;
            this.btn_close.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btn_close.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btn_close.Image = global::selmevio.iPhoneExplorer.Properties.Resources.close;
            this.btn_close.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btn_close.LabelText = "";
            this.btn_close.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.btn_close.LabelTextColor = System.Drawing.Color.White;
            this.btn_close.Location = new System.Drawing.Point(342, 2);
            this.btn_close.MouseDownImage = global::selmevio.iPhoneExplorer.Properties.Resources.close_d;
            this.btn_close.MouseHoverImage = global::selmevio.iPhoneExplorer.Properties.Resources.close_h;
            this.btn_close.MouseLeaveImage = global::selmevio.iPhoneExplorer.Properties.Resources.close;
            this.btn_close.Name = "btn_close";
            this.btn_close.ndAutoSize = true;
            this.btn_close.ndGuiPositionData = "0,0,0,0";
            this.btn_close.Size = new System.Drawing.Size(19, 19);
            this.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.btn_close.TabIndex = 51;
            this.btn_close.TabStop = false;
            this.btn_close.Click += new System.EventHandler(this.btn_close_Click);
            // 
            // btnOK
            // 
            this.btnOK.BackColor = System.Drawing.Color.Transparent;
            this.btnOK.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnOK.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btnOK.Image = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.btnOK.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btnOK.LabelText = "确定";
            this.btnOK.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnOK.LabelTextColor = System.Drawing.Color.White;
            this.btnOK.Location = new System.Drawing.Point(210, 246);
            this.btnOK.MouseDownImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_d;
            this.btnOK.MouseHoverImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_h;
            this.btnOK.MouseLeaveImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.btnOK.Name = "btnOK";
            this.btnOK.ndAutoSize = true;
            this.btnOK.ndGuiPositionData = "0,0,0,0";
            this.btnOK.Size = new System.Drawing.Size(70, 34);
            this.btnOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.btnOK.TabIndex = 61;
            this.btnOK.TabStop = false;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.BackColor = System.Drawing.Color.Transparent;
            this.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnCancel.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btnCancel.Image = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.btnCancel.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btnCancel.LabelText = "取消";
            this.btnCancel.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnCancel.LabelTextColor = System.Drawing.Color.White;
            this.btnCancel.Location = new System.Drawing.Point(286, 246);
            this.btnCancel.MouseDownImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_d;
            this.btnCancel.MouseHoverImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_h;
            this.btnCancel.MouseLeaveImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.ndAutoSize = true;
            this.btnCancel.ndGuiPositionData = "0,0,0,0";
            this.btnCancel.Size = new System.Drawing.Size(70, 34);
            this.btnCancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.btnCancel.TabIndex = 62;
            this.btnCancel.TabStop = false;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // ndPanel1
            // 
            this.ndPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.ndPanel1.Controls.Add(this.txtProperty);
            this.ndPanel1.Controls.Add(this.lblProperty);
            this.ndPanel1.Controls.Add(this.txtPath);
            this.ndPanel1.Controls.Add(this.lblEveryOne);
            this.ndPanel1.Controls.Add(this.GE);
            this.ndPanel1.Controls.Add(this.lblGroup);
            this.ndPanel1.Controls.Add(this.lblOwner);
            this.ndPanel1.Controls.Add(this.EE);
            this.ndPanel1.Controls.Add(this.lblFileSize);
            this.ndPanel1.Controls.Add(this.lblPath);
            this.ndPanel1.Controls.Add(this.OE);
            this.ndPanel1.Controls.Add(this.OR);
            this.ndPanel1.Controls.Add(this.EW);
            this.ndPanel1.Controls.Add(this.GR);
            this.ndPanel1.Controls.Add(this.GW);
            this.ndPanel1.Controls.Add(this.ER);
            this.ndPanel1.Controls.Add(this.OW);
            this.ndPanel1.Location = new System.Drawing.Point(16, 43);
            this.ndPanel1.Name = "ndPanel1";
            this.ndPanel1.ndBackgroundImage = global::selmevio.iPhoneExplorer.Properties.Resources.bgr_right;
            this.ndPanel1.ndGuiPositionData = "4,4,4,4";
            this.ndPanel1.Size = new System.Drawing.Size(340, 197);
            this.ndPanel1.TabIndex = 66;
            // 
            // txtProperty
            // 
            this.txtProperty.Location = new System.Drawing.Point(83, 52);
            this.txtProperty.Name = "txtProperty";
            this.txtProperty.Size = new System.Drawing.Size(62, 21);
            this.txtProperty.TabIndex = 70;
            // 
            // lblProperty
            // 
            this.lblProperty.AutoSize = true;
            this.lblProperty.BackColor = System.Drawing.Color.Transparent;
            this.lblProperty.Location = new System.Drawing.Point(37, 58);
            this.lblProperty.Name = "lblProperty";
            this.lblProperty.Size = new System.Drawing.Size(35, 12);
            this.lblProperty.TabIndex = 69;
            this.lblProperty.Text = "权限:";
            // 
            // txtPath
            // 
            this.txtPath.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(209)))), ((int)(((byte)(215)))), ((int)(((byte)(227)))));
            this.txtPath.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.txtPath.Location = new System.Drawing.Point(83, 7);
            this.txtPath.Name = "txtPath";
            this.txtPath.Size = new System.Drawing.Size(242, 14);
            this.txtPath.TabIndex = 68;
            // 
            // lblEveryOne
            // 
            this.lblEveryOne.AutoSize = true;
            this.lblEveryOne.BackColor = System.Drawing.Color.Transparent;
            this.lblEveryOne.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.lblEveryOne.ForeColor = System.Drawing.Color.Black;
            this.lblEveryOne.Location = new System.Drawing.Point(14, 158);
            this.lblEveryOne.Name = "lblEveryOne";
            this.lblEveryOne.Size = new System.Drawing.Size(59, 12);
            this.lblEveryOne.TabIndex = 65;
            this.lblEveryOne.Text = "EveryOne:";
            // 
            // GE
            // 
            this.GE.AutoSize = true;
            this.GE.BackColor = System.Drawing.Color.Transparent;
            this.GE.ForeColor = System.Drawing.Color.Black;
            this.GE.Location = new System.Drawing.Point(245, 121);
            this.GE.Name = "GE";
            this.GE.Size = new System.Drawing.Size(60, 16);
            this.GE.TabIndex = 59;
            this.GE.Text = "可执行";
            this.GE.UseVisualStyleBackColor = false;
            // 
            // lblGroup
            // 
            this.lblGroup.AutoSize = true;
            this.lblGroup.BackColor = System.Drawing.Color.Transparent;
            this.lblGroup.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.lblGroup.ForeColor = System.Drawing.Color.Black;
            this.lblGroup.Location = new System.Drawing.Point(31, 120);
            this.lblGroup.Name = "lblGroup";
            this.lblGroup.Size = new System.Drawing.Size(41, 12);
            this.lblGroup.TabIndex = 64;
            this.lblGroup.Text = "Group:";
            // 
            // lblOwner
            // 
            this.lblOwner.AutoSize = true;
            this.lblOwner.BackColor = System.Drawing.Color.Transparent;
            this.lblOwner.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.lblOwner.ForeColor = System.Drawing.Color.Black;
            this.lblOwner.Location = new System.Drawing.Point(31, 81);
            this.lblOwner.Name = "lblOwner";
            this.lblOwner.Size = new System.Drawing.Size(41, 12);
            this.lblOwner.TabIndex = 63;
            this.lblOwner.Text = "Owner:";
            // 
            // EE
            // 
            this.EE.AutoSize = true;
            this.EE.BackColor = System.Drawing.Color.Transparent;
            this.EE.ForeColor = System.Drawing.Color.Black;
            this.EE.Location = new System.Drawing.Point(245, 160);
            this.EE.Name = "EE";
            this.EE.Size = new System.Drawing.Size(60, 16);
            this.EE.TabIndex = 67;
            this.EE.Text = "可执行";
            this.EE.UseVisualStyleBackColor = false;
            // 
            // lblFileSize
            // 
            this.lblFileSize.AutoSize = true;
            this.lblFileSize.BackColor = System.Drawing.Color.Transparent;
            this.lblFileSize.Location = new System.Drawing.Point(39, 34);
            this.lblFileSize.Name = "lblFileSize";
            this.lblFileSize.Size = new System.Drawing.Size(35, 12);
            this.lblFileSize.TabIndex = 4;
            this.lblFileSize.Text = "大小:";
            // 
            // lblPath
            // 
            this.lblPath.AutoSize = true;
            this.lblPath.BackColor = System.Drawing.Color.Transparent;
            this.lblPath.Location = new System.Drawing.Point(39, 10);
            this.lblPath.Name = "lblPath";
            this.lblPath.Size = new System.Drawing.Size(35, 12);
            this.lblPath.TabIndex = 2;
            this.lblPath.Text = "路径:";
            // 
            // OE
            // 
            this.OE.AutoSize = true;
            this.OE.BackColor = System.Drawing.Color.Transparent;
            this.OE.ForeColor = System.Drawing.Color.Black;
            this.OE.Location = new System.Drawing.Point(245, 81);
            this.OE.Name = "OE";
            this.OE.Size = new System.Drawing.Size(60, 16);
            this.OE.TabIndex = 58;
            this.OE.Text = "可执行";
            this.OE.UseVisualStyleBackColor = false;
            // 
            // OR
            // 
            this.OR.AutoSize = true;
            this.OR.BackColor = System.Drawing.Color.Transparent;
            this.OR.ForeColor = System.Drawing.Color.Black;
            this.OR.Location = new System.Drawing.Point(97, 81);
            this.OR.Name = "OR";
            this.OR.Size = new System.Drawing.Size(48, 16);
            this.OR.TabIndex = 52;
            this.OR.Text = "可读";
            this.OR.UseVisualStyleBackColor = false;
            // 
            // EW
            // 
            this.EW.AutoSize = true;
            this.EW.BackColor = System.Drawing.Color.Transparent;
            this.EW.ForeColor = System.Drawing.Color.Black;
            this.EW.Location = new System.Drawing.Point(176, 160);
            this.EW.Name = "EW";
            this.EW.Size = new System.Drawing.Size(48, 16);
            this.EW.TabIndex = 57;
            this.EW.Text = "可写";
            this.EW.UseVisualStyleBackColor = false;
            // 
            // GR
            // 
            this.GR.AutoSize = true;
            this.GR.BackColor = System.Drawing.Color.Transparent;
            this.GR.ForeColor = System.Drawing.Color.Black;
            this.GR.Location = new System.Drawing.Point(97, 120);
            this.GR.Name = "GR";
            this.GR.Size = new System.Drawing.Size(48, 16);
            this.GR.TabIndex = 53;
            this.GR.Text = "可读";
            this.GR.UseVisualStyleBackColor = false;
            // 
            // GW
            // 
            this.GW.AutoSize = true;
            this.GW.BackColor = System.Drawing.Color.Transparent;
            this.GW.ForeColor = System.Drawing.Color.Black;
            this.GW.Location = new System.Drawing.Point(176, 122);
            this.GW.Name = "GW";
            this.GW.Size = new System.Drawing.Size(48, 16);
            this.GW.TabIndex = 56;
            this.GW.Text = "可写";
            this.GW.UseVisualStyleBackColor = false;
            // 
            // ER
            // 
            this.ER.AutoSize = true;
            this.ER.BackColor = System.Drawing.Color.Transparent;
            this.ER.ForeColor = System.Drawing.Color.Black;
            this.ER.Location = new System.Drawing.Point(97, 158);
            this.ER.Name = "ER";
            this.ER.Size = new System.Drawing.Size(48, 16);
            this.ER.TabIndex = 54;
            this.ER.Text = "可读";
            this.ER.UseVisualStyleBackColor = false;
            // 
            // OW
            // 
            this.OW.AutoSize = true;
            this.OW.BackColor = System.Drawing.Color.Transparent;
            this.OW.ForeColor = System.Drawing.Color.Black;
            this.OW.Location = new System.Drawing.Point(176, 81);
            this.OW.Name = "OW";
            this.OW.Size = new System.Drawing.Size(48, 16);
            this.OW.TabIndex = 55;
            this.OW.Text = "可写";
            this.OW.UseVisualStyleBackColor = false;
            // 
            // PropertyManage
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(373, 288);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.btn_close);
            this.Controls.Add(this.ndPanel1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.KeyPreview = true;
            this.Name = "PropertyManage";
            this.ndGuiBackground = global::selmevio.iPhoneExplorer.Properties.Resources.bgr_01;
            this.ndGuiPositionData = "185,70,39,73";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "收藏管理";
            this.TransparencyKey = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(0)))), ((int)(((byte)(198)))));
            ((System.ComponentModel.ISupportInitialize)(this.btn_close)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnOK)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnCancel)).EndInit();
            this.ndPanel1.ResumeLayout(false);
            this.ndPanel1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal selmevio.brataNo.ndPictureButton btn_close;
        private selmevio.brataNo.ndPictureButton btnOK;
        private selmevio.brataNo.ndPictureButton btnCancel;
        private selmevio.brataNo.ndPanel ndPanel1;
        private System.Windows.Forms.Label lblFileSize;
        private System.Windows.Forms.Label lblPath;
        private System.Windows.Forms.CheckBox EE;
        private System.Windows.Forms.CheckBox OE;
        private System.Windows.Forms.CheckBox OR;
        private System.Windows.Forms.CheckBox EW;
        private System.Windows.Forms.CheckBox GR;
        private System.Windows.Forms.CheckBox GW;
        private System.Windows.Forms.CheckBox ER;
        private System.Windows.Forms.CheckBox OW;
        private System.Windows.Forms.Label lblEveryOne;
        private System.Windows.Forms.CheckBox GE;
        private System.Windows.Forms.Label lblGroup;
        private System.Windows.Forms.Label lblOwner;
        private System.Windows.Forms.TextBox txtPath;
        private System.Windows.Forms.TextBox txtProperty;
        private System.Windows.Forms.Label lblProperty;
    }
}
