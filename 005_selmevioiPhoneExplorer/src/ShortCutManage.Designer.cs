namespace selmevio.iPhoneExplorer
{
    partial class ShortCutManage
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

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.lvShortCut = new System.Windows.Forms.ListView();
            this.lvColumnName = new System.Windows.Forms.ColumnHeader();
            this.lvColumnPath = new System.Windows.Forms.ColumnHeader();
            this.ndBtnOK = new selmevio.brataNo.ndPictureButton(this.components);
            this.ndBtnCancel = new selmevio.brataNo.ndPictureButton(this.components);
            this.ndBtnDeletShortCut = new selmevio.brataNo.ndPictureButton(this.components);
            this.ndBtnMoveDown = new selmevio.brataNo.ndPictureButton(this.components);
            this.ndBtnMoveUp = new selmevio.brataNo.ndPictureButton(this.components);
            this.btn_close = new selmevio.brataNo.ndPictureButton(this.components);
            this.ndBtnSplitLine = new selmevio.brataNo.ndPictureButton(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.ndBtnOK)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ndBtnCancel)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ndBtnDeletShortCut)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ndBtnMoveDown)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ndBtnMoveUp)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btn_close)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ndBtnSplitLine)).BeginInit();
            this.SuspendLayout();
            // 
            // lvShortCut
            // 
            this.lvShortCut.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.lvColumnName,
            this.lvColumnPath});
            this.lvShortCut.FullRowSelect = true;
            this.lvShortCut.GridLines = true;
            this.lvShortCut.Location = new System.Drawing.Point(12, 35);
            this.lvShortCut.MultiSelect = false;
            this.lvShortCut.Name = "lvShortCut";
            this.lvShortCut.Size = new System.Drawing.Size(390, 247);
            this.lvShortCut.TabIndex = 0;
            this.lvShortCut.UseCompatibleStateImageBehavior = false;
            this.lvShortCut.View = System.Windows.Forms.View.Details;
            this.lvShortCut.SelectedIndexChanged += new System.EventHandler(this.lvShortCut_SelectedIndexChanged);
            // 
            // lvColumnName
            // 
            this.lvColumnName.Text = "名称";
            this.lvColumnName.Width = 130;
            // 
            // lvColumnPath
            // 
            this.lvColumnPath.Text = "路径";
            this.lvColumnPath.Width = 255;
            // 
            // ndBtnOK
            // 
            this.ndBtnOK.BackColor = System.Drawing.Color.Transparent;
            this.ndBtnOK.Cursor = System.Windows.Forms.Cursors.Hand;
            this.ndBtnOK.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.ndBtnOK.Image = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.ndBtnOK.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.ndBtnOK.LabelText = "保 存";
            this.ndBtnOK.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.ndBtnOK.LabelTextColor = System.Drawing.Color.White;
            this.ndBtnOK.Location = new System.Drawing.Point(417, 208);
            this.ndBtnOK.MouseDownImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_d;
            this.ndBtnOK.MouseHoverImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_h;
            this.ndBtnOK.MouseLeaveImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.ndBtnOK.Name = "ndBtnOK";
            this.ndBtnOK.ndAutoSize = true;
            this.ndBtnOK.ndGuiPositionData = "0,0,0,0";
            this.ndBtnOK.Size = new System.Drawing.Size(70, 34);
            this.ndBtnOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.ndBtnOK.TabIndex = 5;
            this.ndBtnOK.TabStop = false;
            this.ndBtnOK.Click += new System.EventHandler(this.ndBtnOK_Click);
            // 
            // ndBtnCancel
            // 
            this.ndBtnCancel.BackColor = System.Drawing.Color.Transparent;
            this.ndBtnCancel.Cursor = System.Windows.Forms.Cursors.Hand;
            this.ndBtnCancel.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.ndBtnCancel.Image = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.ndBtnCancel.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.ndBtnCancel.LabelText = "取 消";
            this.ndBtnCancel.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.ndBtnCancel.LabelTextColor = System.Drawing.Color.White;
            this.ndBtnCancel.Location = new System.Drawing.Point(417, 248);
            this.ndBtnCancel.MouseDownImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_d;
            this.ndBtnCancel.MouseHoverImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_h;
            this.ndBtnCancel.MouseLeaveImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.ndBtnCancel.Name = "ndBtnCancel";
            this.ndBtnCancel.ndAutoSize = true;
            this.ndBtnCancel.ndGuiPositionData = "0,0,0,0";
            this.ndBtnCancel.Size = new System.Drawing.Size(70, 34);
            this.ndBtnCancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.ndBtnCancel.TabIndex = 6;
            this.ndBtnCancel.TabStop = false;
            this.ndBtnCancel.Click += new System.EventHandler(this.ndBtnCancel_Click);
            // 
            // ndBtnDeletShortCut
            // 
            this.ndBtnDeletShortCut.BackColor = System.Drawing.Color.Transparent;
            this.ndBtnDeletShortCut.Cursor = System.Windows.Forms.Cursors.Hand;
            this.ndBtnDeletShortCut.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.ndBtnDeletShortCut.Image = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.ndBtnDeletShortCut.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.ndBtnDeletShortCut.LabelText = "删 除";
            this.ndBtnDeletShortCut.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.ndBtnDeletShortCut.LabelTextColor = System.Drawing.Color.White;
            this.ndBtnDeletShortCut.Location = new System.Drawing.Point(417, 168);
            this.ndBtnDeletShortCut.MouseDownImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_d;
            this.ndBtnDeletShortCut.MouseHoverImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_h;
            this.ndBtnDeletShortCut.MouseLeaveImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.ndBtnDeletShortCut.Name = "ndBtnDeletShortCut";
            this.ndBtnDeletShortCut.ndAutoSize = true;
            this.ndBtnDeletShortCut.ndGuiPositionData = "0,0,0,0";
            this.ndBtnDeletShortCut.Size = new System.Drawing.Size(70, 34);
            this.ndBtnDeletShortCut.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.ndBtnDeletShortCut.TabIndex = 7;
            this.ndBtnDeletShortCut.TabStop = false;
            this.ndBtnDeletShortCut.Click += new System.EventHandler(this.ndBtnDeletShortCut_Click);
            // 
            // ndBtnMoveDown
            // 
            this.ndBtnMoveDown.BackColor = System.Drawing.Color.Transparent;
            this.ndBtnMoveDown.Cursor = System.Windows.Forms.Cursors.Hand;
            this.ndBtnMoveDown.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.ndBtnMoveDown.Image = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.ndBtnMoveDown.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.ndBtnMoveDown.LabelText = "下 移";
            this.ndBtnMoveDown.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.ndBtnMoveDown.LabelTextColor = System.Drawing.Color.White;
            this.ndBtnMoveDown.Location = new System.Drawing.Point(417, 84);
            this.ndBtnMoveDown.MouseDownImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_d;
            this.ndBtnMoveDown.MouseHoverImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_h;
            this.ndBtnMoveDown.MouseLeaveImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.ndBtnMoveDown.Name = "ndBtnMoveDown";
            this.ndBtnMoveDown.ndAutoSize = true;
            this.ndBtnMoveDown.ndGuiPositionData = "0,0,0,0";
            this.ndBtnMoveDown.Size = new System.Drawing.Size(70, 34);
            this.ndBtnMoveDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.ndBtnMoveDown.TabIndex = 8;
            this.ndBtnMoveDown.TabStop = false;
            this.ndBtnMoveDown.Click += new System.EventHandler(this.ndBtnMoveDown_Click);
            // 
            // ndBtnMoveUp
            // 
            this.ndBtnMoveUp.BackColor = System.Drawing.Color.Transparent;
            this.ndBtnMoveUp.Cursor = System.Windows.Forms.Cursors.Hand;
            this.ndBtnMoveUp.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.ndBtnMoveUp.Image = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.ndBtnMoveUp.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.ndBtnMoveUp.LabelText = "上 移";
            this.ndBtnMoveUp.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.ndBtnMoveUp.LabelTextColor = System.Drawing.Color.White;
            this.ndBtnMoveUp.Location = new System.Drawing.Point(417, 44);
            this.ndBtnMoveUp.MouseDownImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_d;
            this.ndBtnMoveUp.MouseHoverImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_h;
            this.ndBtnMoveUp.MouseLeaveImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.ndBtnMoveUp.Name = "ndBtnMoveUp";
            this.ndBtnMoveUp.ndAutoSize = true;
            this.ndBtnMoveUp.ndGuiPositionData = "0,0,0,0";
            this.ndBtnMoveUp.Size = new System.Drawing.Size(70, 34);
            this.ndBtnMoveUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.ndBtnMoveUp.TabIndex = 9;
            this.ndBtnMoveUp.TabStop = false;
            this.ndBtnMoveUp.Click += new System.EventHandler(this.ndBtnMoveUp_Click);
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
            this.btn_close.Location = new System.Drawing.Point(482, 2);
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
            // ndBtnSplitLine
            // 
            this.ndBtnSplitLine.BackColor = System.Drawing.Color.Transparent;
            this.ndBtnSplitLine.Cursor = System.Windows.Forms.Cursors.Hand;
            this.ndBtnSplitLine.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.ndBtnSplitLine.Image = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.ndBtnSplitLine.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.ndBtnSplitLine.LabelText = "分割符";
            this.ndBtnSplitLine.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.ndBtnSplitLine.LabelTextColor = System.Drawing.Color.White;
            this.ndBtnSplitLine.Location = new System.Drawing.Point(417, 124);
            this.ndBtnSplitLine.MouseDownImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_d;
            this.ndBtnSplitLine.MouseHoverImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_h;
            this.ndBtnSplitLine.MouseLeaveImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.ndBtnSplitLine.Name = "ndBtnSplitLine";
            this.ndBtnSplitLine.ndAutoSize = true;
            this.ndBtnSplitLine.ndGuiPositionData = "0,0,0,0";
            this.ndBtnSplitLine.Size = new System.Drawing.Size(70, 34);
            this.ndBtnSplitLine.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.ndBtnSplitLine.TabIndex = 52;
            this.ndBtnSplitLine.TabStop = false;
            this.ndBtnSplitLine.Click += new System.EventHandler(this.ndBtnSplitLine_Click);
            // 
            // ShortCutManage
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(513, 301);
            this.Controls.Add(this.ndBtnSplitLine);
            this.Controls.Add(this.btn_close);
            this.Controls.Add(this.ndBtnMoveUp);
            this.Controls.Add(this.ndBtnMoveDown);
            this.Controls.Add(this.ndBtnDeletShortCut);
            this.Controls.Add(this.ndBtnCancel);
            this.Controls.Add(this.ndBtnOK);
            this.Controls.Add(this.lvShortCut);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.KeyPreview = true;
            this.Name = "ShortCutManage";
            this.ndGuiBackground = global::selmevio.iPhoneExplorer.Properties.Resources.bgr_01;
            this.ndGuiPositionData = "185,70,39,73";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "收藏管理";
            this.TransparencyKey = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(0)))), ((int)(((byte)(198)))));
            ((System.ComponentModel.ISupportInitialize)(this.ndBtnOK)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ndBtnCancel)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ndBtnDeletShortCut)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ndBtnMoveDown)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ndBtnMoveUp)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btn_close)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ndBtnSplitLine)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.ListView lvShortCut;
        private System.Windows.Forms.ColumnHeader lvColumnName;
        private System.Windows.Forms.ColumnHeader lvColumnPath;
        private selmevio.brataNo.ndPictureButton ndBtnOK;
        private selmevio.brataNo.ndPictureButton ndBtnCancel;
        private selmevio.brataNo.ndPictureButton ndBtnDeletShortCut;
        private selmevio.brataNo.ndPictureButton ndBtnMoveDown;
        private selmevio.brataNo.ndPictureButton ndBtnMoveUp;
        internal selmevio.brataNo.ndPictureButton btn_close;
        private selmevio.brataNo.ndPictureButton ndBtnSplitLine;
    }
}
