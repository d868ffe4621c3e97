/*
 * Asks whether to replace an existing file or folder and hands back one of Yes, YesAll, No or
 * Cancel. Show fills the message from a resource format string with the name, shows one shared
 * form modally and reads the choice that a button click stored in operateType before closing. The
 * form lives in a lazily created static instance. The same window and its last choice therefore
 * carry over between calls until Show drops it.
 */
namespace selmevio.iPhoneExplorer
{
    using selmevio.brataNo;
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    public class CoverageConfirm : GuiBaseForm
    {
        private IContainer components;
        internal ndPictureButton btn_close;
        private ndPictureButton btnCancel;
        private ndPictureButton btnNo;
        private ndPictureButton btnYes;
        private ndPictureButton btnYesAll;
        /// <summary>
        /// Shared form behind Instance; created on first use and cleared only in Show after an OK
        /// result.
        /// </summary>
        private static CoverageConfirm instance;
        private Label lblInfo;
        public OperateTypes operateType;

        private CoverageConfirm()
        {
            this.InitializeComponent();
        }

        /// <summary>
        /// Closes and sets operateType to Cancel, so Show does not report a choice the shared
        /// instance held before.
        /// </summary>
        private void btn_close_Click(object sender, EventArgs e)
        {
            this.operateType = OperateTypes.Cancel;
            base.Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.operateType = OperateTypes.Cancel;
            base.Close();
        }

        private void btnNo_Click(object sender, EventArgs e)
        {
            this.operateType = OperateTypes.No;
            base.Close();
        }

        private void btnYes_Click(object sender, EventArgs e)
        {
            this.operateType = OperateTypes.Yes;
            base.Close();
        }

        private void btnYesAll_Click(object sender, EventArgs e)
        {
            this.operateType = OperateTypes.YesAll;
            base.Close();
        }

        public static DialogResult Show(string fileName, bool isFolder, out OperateTypes operateType)
        {
            if (isFolder)
            {
                // The folder case picks a different format string; fileName is the only format
                // argument in either case.
                Instance.lblInfo.Text = string.Format(PublicClass.iResource.GetString("Coverage.Info.CopyReplace"), fileName);
            }
            else
            {
                Instance.lblInfo.Text = string.Format(PublicClass.iResource.GetString("Coverage.Info.ExistReplace"), fileName);
            }
            DialogResult result = Instance.ShowDialog();
            operateType = Instance.operateType;
            // Any result other than OK returns Cancel and keeps the instance, so operateType has
            // to be read above, before this return.
            if (result != DialogResult.OK)
            {
                return DialogResult.Cancel;
            }
            Instance = null;
            return DialogResult.OK;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new Container();
            this.lblInfo = new Label();
            this.btnYes = new ndPictureButton(this.components);
            this.btnYesAll = new ndPictureButton(this.components);
            this.btnNo = new ndPictureButton(this.components);
            this.btnCancel = new ndPictureButton(this.components);
            this.btn_close = new ndPictureButton(this.components);
            ((ISupportInitialize)this.btnYes).BeginInit();
            ((ISupportInitialize)this.btnYesAll).BeginInit();
            ((ISupportInitialize)this.btnNo).BeginInit();
            ((ISupportInitialize)this.btnCancel).BeginInit();
            ((ISupportInitialize)this.btn_close).BeginInit();
            base.SuspendLayout();
            this.lblInfo.AutoSize = true;
            this.lblInfo.BackColor = Color.Transparent;
            this.lblInfo.Location = new Point(0x1c, 0x39);
            this.lblInfo.Name = "lblInfo";
            this.lblInfo.Size = new Size(0x1d, 12);
            this.lblInfo.TabIndex = 6;
            this.lblInfo.Text = "info";
            this.btnYes.BackColor = Color.Transparent;
            this.btnYes.Cursor = Cursors.Hand;
            this.btnYes.Font = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.btnYes.Image = Properties.Resources.button2;
            this.btnYes.LabelFont = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.btnYes.LabelText = "是";
            this.btnYes.LabelTextAlign = ContentAlignment.MiddleCenter;
            this.btnYes.LabelTextColor = Color.White;
            this.btnYes.Location = new Point(0x26, 0x69);
            this.btnYes.MouseDownImage = Properties.Resources.button2_d;
            this.btnYes.MouseHoverImage = Properties.Resources.button2_h;
            this.btnYes.MouseLeaveImage = Properties.Resources.button2;
            this.btnYes.Name = "btnYes";
            this.btnYes.ndAutoSize = true;
            this.btnYes.ndGuiPositionData = "0,0,0,0";
            this.btnYes.Size = new Size(70, 0x22);
            this.btnYes.SizeMode = PictureBoxSizeMode.AutoSize;
            this.btnYes.TabIndex = 0x2e;
            this.btnYes.TabStop = false;
            this.btnYes.Click += new EventHandler(this.btnYes_Click);
            this.btnYesAll.BackColor = Color.Transparent;
            this.btnYesAll.Cursor = Cursors.Hand;
            this.btnYesAll.Font = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.btnYesAll.Image = Properties.Resources.button2;
            this.btnYesAll.LabelFont = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.btnYesAll.LabelText = "全部";
            this.btnYesAll.LabelTextAlign = ContentAlignment.MiddleCenter;
            this.btnYesAll.LabelTextColor = Color.White;
            this.btnYesAll.Location = new Point(0x79, 0x69);
            this.btnYesAll.MouseDownImage = Properties.Resources.button2_d;
            this.btnYesAll.MouseHoverImage = Properties.Resources.button2_h;
            this.btnYesAll.MouseLeaveImage = Properties.Resources.button2;
            this.btnYesAll.Name = "btnYesAll";
            this.btnYesAll.ndAutoSize = true;
            this.btnYesAll.ndGuiPositionData = "0,0,0,0";
            this.btnYesAll.Size = new Size(70, 0x22);
            this.btnYesAll.SizeMode = PictureBoxSizeMode.AutoSize;
            this.btnYesAll.TabIndex = 0x2f;
            this.btnYesAll.TabStop = false;
            this.btnYesAll.Click += new EventHandler(this.btnYesAll_Click);
            this.btnNo.BackColor = Color.Transparent;
            this.btnNo.Cursor = Cursors.Hand;
            this.btnNo.Font = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.btnNo.Image = Properties.Resources.button2;
            this.btnNo.LabelFont = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.btnNo.LabelText = "否";
            this.btnNo.LabelTextAlign = ContentAlignment.MiddleCenter;
            this.btnNo.LabelTextColor = Color.White;
            this.btnNo.Location = new Point(0xcc, 0x69);
            this.btnNo.MouseDownImage = Properties.Resources.button2_d;
            this.btnNo.MouseHoverImage = Properties.Resources.button2_h;
            this.btnNo.MouseLeaveImage = Properties.Resources.button2;
            this.btnNo.Name = "btnNo";
            this.btnNo.ndAutoSize = true;
            this.btnNo.ndGuiPositionData = "0,0,0,0";
            this.btnNo.Size = new Size(70, 0x22);
            this.btnNo.SizeMode = PictureBoxSizeMode.AutoSize;
            this.btnNo.TabIndex = 0x30;
            this.btnNo.TabStop = false;
            this.btnNo.Click += new EventHandler(this.btnNo_Click);
            this.btnCancel.BackColor = Color.Transparent;
            this.btnCancel.Cursor = Cursors.Hand;
            this.btnCancel.Font = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.btnCancel.Image = Properties.Resources.button2;
            this.btnCancel.LabelFont = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.btnCancel.LabelText = "取消";
            this.btnCancel.LabelTextAlign = ContentAlignment.MiddleCenter;
            this.btnCancel.LabelTextColor = Color.White;
            this.btnCancel.Location = new Point(0x11f, 0x69);
            this.btnCancel.MouseDownImage = Properties.Resources.button2_d;
            this.btnCancel.MouseHoverImage = Properties.Resources.button2_h;
            this.btnCancel.MouseLeaveImage = Properties.Resources.button2;
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.ndAutoSize = true;
            this.btnCancel.ndGuiPositionData = "0,0,0,0";
            this.btnCancel.Size = new Size(70, 0x22);
            this.btnCancel.SizeMode = PictureBoxSizeMode.AutoSize;
            this.btnCancel.TabIndex = 0x31;
            this.btnCancel.TabStop = false;
            this.btnCancel.Click += new EventHandler(this.btnCancel_Click);
            this.btn_close.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.btn_close.BackColor = Color.Transparent;
            this.btn_close.Cursor = Cursors.Hand;
            this.btn_close.Font = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.btn_close.Image = Properties.Resources.close;
            this.btn_close.LabelFont = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.btn_close.LabelText = "";
            this.btn_close.LabelTextAlign = ContentAlignment.BottomCenter;
            this.btn_close.LabelTextColor = Color.White;
            this.btn_close.Location = new Point(0x167, 3);
            this.btn_close.MouseDownImage = Properties.Resources.close_d;
            this.btn_close.MouseHoverImage = Properties.Resources.close_h;
            this.btn_close.MouseLeaveImage = Properties.Resources.close;
            this.btn_close.Name = "btn_close";
            this.btn_close.ndAutoSize = true;
            this.btn_close.ndGuiPositionData = "0,0,0,0";
            this.btn_close.Size = new Size(0x13, 0x13);
            this.btn_close.SizeMode = PictureBoxSizeMode.AutoSize;
            this.btn_close.TabIndex = 50;
            this.btn_close.TabStop = false;
            this.btn_close.Click += new EventHandler(this.btn_close_Click);
            base.AutoScaleDimensions = new SizeF(6f, 12f);
            base.ClientSize = new Size(390, 0xa6);
            base.Controls.Add(this.btn_close);
            base.Controls.Add(this.btnCancel);
            base.Controls.Add(this.btnNo);
            base.Controls.Add(this.btnYesAll);
            base.Controls.Add(this.btnYes);
            base.Controls.Add(this.lblInfo);
            base.FormBorderStyle = FormBorderStyle.None;
            base.KeyPreview = true;
            base.Name = "CoverageConfirm";
            base.ndGuiBackground = Properties.Resources.bgr_01;
            base.ndGuiPositionData = "185,70,39,73";
            base.StartPosition = FormStartPosition.CenterScreen;
            base.TransparencyKey = Color.FromArgb(0xff, 0, 0xc6);
            ((ISupportInitialize)this.btnYes).EndInit();
            ((ISupportInitialize)this.btnYesAll).EndInit();
            ((ISupportInitialize)this.btnNo).EndInit();
            ((ISupportInitialize)this.btnCancel).EndInit();
            ((ISupportInitialize)this.btn_close).EndInit();
            base.ResumeLayout(false);
            base.PerformLayout();
        }

        protected override void SetInterface()
        {
            base.SetInterface();
            this.btnYes.LabelText = PublicClass.iResource.GetString("Coverage.Btn.Yes");
            this.btnYesAll.LabelText = PublicClass.iResource.GetString("Coverage.Btn.YesAll");
            this.btnNo.LabelText = PublicClass.iResource.GetString("Coverage.Btn.No");
            this.btnCancel.LabelText = PublicClass.iResource.GetString("Coverage.Btn.Cancel");
        }

        /// <summary>
        /// Creates the form on first read; setting it to null makes the next read build a fresh
        /// one.
        /// </summary>
        protected static CoverageConfirm Instance
        {
            get
            {
                if (instance == null)
                {
                    instance = new CoverageConfirm();
                }
                return instance;
            }
            set
            {
                instance = value;
            }
        }
    }
}
