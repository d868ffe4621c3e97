/*
 * Collects a favourite's name and path, requires both to be non-blank after trimming, and stores
 * the pair as a key in the Favorites section of Favorites.ini in the application folder. The OK
 * handler reads that file first and refuses a name that is already in use. Only after that check
 * does it write the entry and close with OK. Labels and the title come from the resource table
 * through SetInterface.
 */
namespace selmevio.iPhoneExplorer
{
    using selmevio.brataNo;
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    public class AddShortCut : GuiBaseForm
    {
        private IContainer components;
        internal ndPictureButton btn_close;
        private Label lblName;
        private Label lblPath;
        private ndPictureButton ndBtnCancel;
        private ndPictureButton ndBtnOK;
        private TextBox txtShortCutName;
        private TextBox txtShortCutPath;

        public AddShortCut()
        {
            this.InitializeComponent();
            // Preset so that the close button, the cancel button or a failed check all report
            // Cancel; only a successful save in ndBtnOK_Click sets OK.
            base.DialogResult = DialogResult.Cancel;
            this.SetInterface();
        }

        /// <summary>
        /// Prefills both boxes with the given values; unlike the default constructor it neither
        /// presets DialogResult nor calls SetInterface.
        /// </summary>
        public AddShortCut(string shortCutName, string shortCutPath)
        {
            this.InitializeComponent();
            this.txtShortCutName.Text = shortCutName;
            this.txtShortCutPath.Text = shortCutPath;
        }

        private void btn_close_Click(object sender, EventArgs e)
        {
            base.Close();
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
            this.txtShortCutName = new TextBox();
            this.txtShortCutPath = new TextBox();
            this.lblName = new Label();
            this.lblPath = new Label();
            this.ndBtnOK = new ndPictureButton(this.components);
            this.ndBtnCancel = new ndPictureButton(this.components);
            this.btn_close = new ndPictureButton(this.components);
            ((ISupportInitialize)this.ndBtnOK).BeginInit();
            ((ISupportInitialize)this.ndBtnCancel).BeginInit();
            ((ISupportInitialize)this.btn_close).BeginInit();
            base.SuspendLayout();
            this.txtShortCutName.Location = new Point(0x58, 0x37);
            this.txtShortCutName.Name = "txtShortCutName";
            this.txtShortCutName.Size = new Size(0xdb, 0x15);
            this.txtShortCutName.TabIndex = 0;
            this.txtShortCutPath.Location = new Point(0x58, 0x61);
            this.txtShortCutPath.Name = "txtShortCutPath";
            this.txtShortCutPath.Size = new Size(0xdb, 0x15);
            this.txtShortCutPath.TabIndex = 1;
            this.lblName.AutoSize = true;
            this.lblName.BackColor = Color.Transparent;
            this.lblName.Location = new Point(20, 0x40);
            this.lblName.Name = "lblName";
            this.lblName.Size = new Size(0x35, 12);
            this.lblName.TabIndex = 2;
            this.lblName.Text = " 名 称：";
            this.lblPath.AutoSize = true;
            this.lblPath.BackColor = Color.Transparent;
            this.lblPath.Location = new Point(20, 100);
            this.lblPath.Name = "lblPath";
            this.lblPath.Size = new Size(0x2f, 12);
            this.lblPath.TabIndex = 3;
            this.lblPath.Text = " 路 径:";
            this.ndBtnOK.BackColor = Color.Transparent;
            this.ndBtnOK.Cursor = Cursors.Hand;
            this.ndBtnOK.Font = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.ndBtnOK.Image = Properties.Resources.button2;
            this.ndBtnOK.LabelFont = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.ndBtnOK.LabelText = "确 定";
            this.ndBtnOK.LabelTextAlign = ContentAlignment.MiddleCenter;
            this.ndBtnOK.LabelTextColor = Color.White;
            this.ndBtnOK.Location = new Point(0xac, 0x8d);
            this.ndBtnOK.MouseDownImage = Properties.Resources.button2_d;
            this.ndBtnOK.MouseHoverImage = Properties.Resources.button2_h;
            this.ndBtnOK.MouseLeaveImage = Properties.Resources.button2;
            this.ndBtnOK.Name = "ndBtnOK";
            this.ndBtnOK.ndAutoSize = true;
            this.ndBtnOK.ndGuiPositionData = "0,0,0,0";
            this.ndBtnOK.Size = new Size(70, 0x22);
            this.ndBtnOK.SizeMode = PictureBoxSizeMode.AutoSize;
            this.ndBtnOK.TabIndex = 4;
            this.ndBtnOK.TabStop = false;
            this.ndBtnOK.Click += new EventHandler(this.ndBtnOK_Click);
            this.ndBtnCancel.BackColor = Color.Transparent;
            this.ndBtnCancel.Cursor = Cursors.Hand;
            this.ndBtnCancel.Font = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.ndBtnCancel.Image = Properties.Resources.button2;
            this.ndBtnCancel.LabelFont = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.ndBtnCancel.LabelText = "取 消";
            this.ndBtnCancel.LabelTextAlign = ContentAlignment.MiddleCenter;
            this.ndBtnCancel.LabelTextColor = Color.White;
            this.ndBtnCancel.Location = new Point(0xf8, 0x8d);
            this.ndBtnCancel.MouseDownImage = Properties.Resources.button2_d;
            this.ndBtnCancel.MouseHoverImage = Properties.Resources.button2_h;
            this.ndBtnCancel.MouseLeaveImage = Properties.Resources.button2;
            this.ndBtnCancel.Name = "ndBtnCancel";
            this.ndBtnCancel.ndAutoSize = true;
            this.ndBtnCancel.ndGuiPositionData = "0,0,0,0";
            this.ndBtnCancel.Size = new Size(70, 0x22);
            this.ndBtnCancel.SizeMode = PictureBoxSizeMode.AutoSize;
            this.ndBtnCancel.TabIndex = 5;
            this.ndBtnCancel.TabStop = false;
            this.ndBtnCancel.Click += new EventHandler(this.ndBtnCancel_Click);
            this.btn_close.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.btn_close.BackColor = Color.Transparent;
            this.btn_close.Cursor = Cursors.Hand;
            this.btn_close.Font = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.btn_close.Image = Properties.Resources.close;
            this.btn_close.LabelFont = new Font("宋体", 9f, FontStyle.Regular, GraphicsUnit.Point, 0x86);
            this.btn_close.LabelText = "";
            this.btn_close.LabelTextAlign = ContentAlignment.BottomCenter;
            this.btn_close.LabelTextColor = Color.White;
            this.btn_close.Location = new Point(0x13c, 3);
            this.btn_close.MouseDownImage = Properties.Resources.close_d;
            this.btn_close.MouseHoverImage = Properties.Resources.close_h;
            this.btn_close.MouseLeaveImage = Properties.Resources.close;
            this.btn_close.Name = "btn_close";
            this.btn_close.ndAutoSize = true;
            this.btn_close.ndGuiPositionData = "0,0,0,0";
            this.btn_close.Size = new Size(0x13, 0x13);
            this.btn_close.SizeMode = PictureBoxSizeMode.AutoSize;
            this.btn_close.TabIndex = 0x33;
            this.btn_close.TabStop = false;
            this.btn_close.Click += new EventHandler(this.btn_close_Click);
            base.AutoScaleDimensions = new SizeF(6f, 12f);
            base.AutoScaleMode = AutoScaleMode.Font;
            base.ClientSize = new Size(0x15b, 0xbb);
            base.Controls.Add(this.btn_close);
            base.Controls.Add(this.ndBtnCancel);
            base.Controls.Add(this.ndBtnOK);
            base.Controls.Add(this.lblPath);
            base.Controls.Add(this.lblName);
            base.Controls.Add(this.txtShortCutPath);
            base.Controls.Add(this.txtShortCutName);
            base.FormBorderStyle = FormBorderStyle.None;
            base.KeyPreview = true;
            base.Name = "AddCutShort";
            base.ndGuiBackground = Properties.Resources.bgr_01;
            base.ndGuiPositionData = "185,70,39,73";
            base.StartPosition = FormStartPosition.CenterParent;
            this.Text = "添加快捷方式";
            base.TransparencyKey = Color.FromArgb(0xff, 0, 0xc6);
            ((ISupportInitialize)this.ndBtnOK).EndInit();
            ((ISupportInitialize)this.ndBtnCancel).EndInit();
            ((ISupportInitialize)this.btn_close).EndInit();
            base.ResumeLayout(false);
            base.PerformLayout();
        }

        private void ndBtnCancel_Click(object sender, EventArgs e)
        {
            base.Close();
        }

        private void ndBtnOK_Click(object sender, EventArgs e)
        {
            // Both fields are trimmed, so input of only spaces counts as empty and stored names
            // and paths carry no outer whitespace.
            string str = this.txtShortCutName.Text.Trim();
            string str2 = this.txtShortCutPath.Text.Trim();
            if (str == string.Empty)
            {
                MessageBox.Show(PublicClass.iResource.GetString("AddShortCut.Message.NoEmptyName"), PublicClass.iResource.GetString("Message.Title.Info"));
            }
            else if (str2 == string.Empty)
            {
                MessageBox.Show(PublicClass.iResource.GetString("AddShortCut.Message.NoEmptyPath"), PublicClass.iResource.GetString("Message.Title.Info"));
            }
            else
            {
                IniClass class2 = new IniClass();
                // Looks the name up as a key under Favorites; the check below treats a blank or
                // "-" value as a free name, so such a key may be overwritten.
                string iniSectionKey = class2.GetIniSectionKey("Favorites", str, PublicModule.gstrAppFolder + "Favorites.ini");
                if ((iniSectionKey.Trim() != string.Empty) && (iniSectionKey.Trim() != "-"))
                {
                    MessageBox.Show(PublicClass.iResource.GetString("AddShortCut.Message.NameHaveUsed"), PublicClass.iResource.GetString("Message.Title.Info"));
                }
                else
                {
                    // Writing only after the lookup keeps one entry per name, and the path is
                    // built the same way as in the read so both use the same INI.
                    class2.SetIniSectionKey("Favorites", str, str2, PublicModule.gstrAppFolder + "Favorites.ini");
                    base.DialogResult = DialogResult.OK;
                    base.Close();
                }
            }
        }

        protected override void SetInterface()
        {
            base.SetInterface();
            this.lblName.Text = PublicClass.iResource.GetString("AddShortCut.lbl.Name");
            this.lblPath.Text = PublicClass.iResource.GetString("AddShortCut.lbl.Path");
            this.ndBtnOK.LabelText = PublicClass.iResource.GetString("AddShortCut.Button.OK");
            this.ndBtnCancel.LabelText = PublicClass.iResource.GetString("AddShortCut.Button.Cancel");
            this.Text = PublicClass.iResource.GetString("AddShortCut.Text");
        }
    }
}
