/*
 * A modal dialog that reads and sets the three-digit permission code for one or more paths on the
 * connected device. The static Show overloads put the paths into PathList on a lazily created
 * shared form, show it modally, then clear the shared reference so each call builds a new form.
 * InitControls and SetInterface both read PathList, so it must be set before ShowDialog. Ticking
 * boxes and typing a code both feed txtProperty, and on OK that text is validated and sent for
 * every path in one SetAttribute call. The reply is split into lines to collect the paths that
 * failed.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using selmevio.brataNo;
using selmevio.iPhone;

namespace selmevio.iPhoneExplorer
{
    public partial class PropertyManage : GuiBaseForm
    {
        /// <summary>
        /// The order is owner, group, then everyone, each as read, write, execute. Index i must
        /// match bit i of ConvertAttributeStringToBinary, so reordering the boxes scrambles the
        /// mapping.
        /// </summary>
        List<CheckBox> CheckBoxList;
        internal iPhoneInterface myPhone = PublicClass.MyiPhone;

        /// <summary>
        /// Show replaces this list. SetInterface reads PathList[0], so it must hold at least one
        /// path.
        /// </summary>
        List<string> PathList = new List<string>();

        /// <summary>
        /// Show sets this back to null after every dialog, so the Instance getter builds a fresh
        /// form next time.
        /// </summary>
        private static PropertyManage instance = null;

        public PropertyManage()
        {
            InitializeComponent();
            // Defaults to Cancel, so any close that doesn't go through a successful OK reports
            // Cancel.
            this.DialogResult = DialogResult.Cancel;
        }

        protected static PropertyManage Instance
        {
            get
            {
                if (instance == null)
                {
                    instance = new PropertyManage();
                }
                return instance;
            }
            set
            {
                instance = value;
            }
        }

        protected override void InitControls()
        {
            WaitForm Wait = new WaitForm();
            Wait.ShowAndSetText(PublicClass.iResource.GetString("Wait.Connect"));

            base.InitControls();

            CheckBoxList = new List<CheckBox>();
            CheckBoxList.Add(OR);
            CheckBoxList.Add(OW);
            CheckBoxList.Add(OE);
            CheckBoxList.Add(GR);
            CheckBoxList.Add(GW);
            CheckBoxList.Add(GE);
            CheckBoxList.Add(ER);
            CheckBoxList.Add(EW);
            CheckBoxList.Add(EE);

            //载入属性
            if (PathList.Count == 1)
            {
                GetAttribute(PathList[0]);
            }

            // The handlers are attached on Click, not CheckedChanged, and only after loading.
            // Setting Checked in code therefore never rewrites the text box, and only user clicks
            // do.
            foreach (CheckBox cb in CheckBoxList)
            {
                cb.Click += new EventHandler(CheckStateChanged);
            }

            Wait.Close();
        }

        private bool CheckInput()
        {
            // The code passes only if it is exactly three characters, each '0' to '7', after
            // trimming. For example, "755" passes, while "75" and "758" fail. On failure the text
            // is rebuilt from the checkboxes.
            bool isPass = true;//默认为合法

            txtProperty.Text = txtProperty.Text.Trim();
            if (txtProperty.Text.Length == 3)
            {
                foreach (char c in txtProperty.Text)
                {
                    if (c < '0' || c > '7')
                    {
                        isPass = false;
                        break;
                    }
                }
            }
            else
            {
                isPass = false;
            }

            if (isPass == false)
            {
                MessageBox.Show(PublicClass.iResource.GetString("PropertyManage.Message.InvalidProperty"), PublicClass.iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Error);
                txtProperty.Text = GetAttributesFromCheckBox();
            }

            return isPass;
        }

        private void CheckStateChanged(object sender, EventArgs e)
        {
            this.txtProperty.Text = GetAttributesFromCheckBox();
        }

        protected override void SetInterface()
        {
            base.SetInterface();

            this.Text = PublicClass.iResource.GetString("PropertyManage.Message.Title") + " (" + PathList[0] + "...)";
            OR.Text = GR.Text = ER.Text = PublicClass.iResource.GetString("PropertyManage.Message.CanRead");
            OW.Text = GW.Text = EW.Text = PublicClass.iResource.GetString("PropertyManage.Message.CanWrite");
            OE.Text = GE.Text = EE.Text = PublicClass.iResource.GetString("PropertyManage.Message.CanExec");
            lblProperty.Text = PublicClass.iResource.GetString("PropertyManage.Message.Property");
            lblPath.Text = PublicClass.iResource.GetString("PropertyManage.Message.Path");
            lblFileSize.Text = PublicClass.iResource.GetString("PropertyManage.Message.FileSize");

            txtPath.ReadOnly = true;
            if (PathList.Count == 1)
            {
                txtPath.Text = PathList[0];
                // The device size is queried only for a single path. For several paths, both
                // fields show the file count instead.
                lblFileSize.Text += (" " + FileManageClass.FormatFileSize(myPhone.FileSize(PathList[0])));
            }
            else
            {
                txtPath.Text = PathList.Count + PublicClass.iResource.GetString("PropertyManage.Message.FileCount");
                lblFileSize.Text += (" " + PathList.Count + PublicClass.iResource.GetString("PropertyManage.Message.FileCount"));
            }

            btnCancel.LabelText = PublicClass.iResource.GetString("InputBox.Btn.Cancel");
            btnOK.LabelText = PublicClass.iResource.GetString("InputBox.Btn.OK");
        }

        private void GetAttribute(string path)
        {
            bool isSucceed = false;

            // The reply is expected to start with the path and then hold the code. With path
            // "/a.txt" and reply "/a.txt 644", cutting the path's length and trimming leaves
            // "644". Any result that isn't three characters counts as failure.
            string ms = myPhone.GetAttribute(path);
            if (ms != string.Empty && ms.Length > path.Length)
            {
                ms = ms.Substring(path.Length).Trim();
                if (ms.Length == 3)
                {
                    SetAttributesToCheckBox(ms);
                    isSucceed = true;
                    txtProperty.Text = ms;
                }
            }

            if (isSucceed == false)
            {
                // On failure the dialog becomes read-only: OK and all nine boxes are disabled and
                // cleared, so nothing can be applied.
                btnOK.Enabled = false;
                OR.Enabled = GR.Enabled = ER.Enabled = OW.Enabled = GW.Enabled = EW.Enabled = OE.Enabled = GE.Enabled = EE.Enabled = false;
                OR.Checked = GR.Checked = ER.Checked = OW.Checked = GW.Checked = EW.Checked = OE.Checked = GE.Checked = EE.Checked = false;
                MessageBox.Show(PublicClass.iResource.GetString("PropertyManage.Message.GetAttributeError"), PublicClass.iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private string GetAttributesFromCheckBox()
        {
            // Each class adds 4 for read, 2 for write and 1 for execute. For example, owner
            // read+write, group read and everyone read give "644".
            int owner = (OR.Checked ? 4 : 0) + (OW.Checked ? 2 : 0) + (OE.Checked ? 1 : 0);
            int group = (GR.Checked ? 4 : 0) + (GW.Checked ? 2 : 0) + (GE.Checked ? 1 : 0);
            int everyone = (ER.Checked ? 4 : 0) + (EW.Checked ? 2 : 0) + (EE.Checked ? 1 : 0);
            return owner.ToString() + group.ToString() + everyone.ToString();
        }

        private void SetAttributesToCheckBox(string Attribute)
        {
            List<int> bits = ConvertAttributeStringToBinary(Attribute);
            // A list that doesn't hold nine bits leaves the boxes as they are.
            if (bits.Count == CheckBoxList.Count)
            {
                for (int i = 0; i < 9; i++)
                {
                    CheckBoxList[i].Checked = (bits[i] == 1);
                }
            }
        }

        private List<int> ConvertAttributeStringToBinary(string Attribute)
        {
            List<int> Result = new List<int>();

            // The input is forced to three characters. "5" becomes "005", and "7555" is cut to
            // "755".
            Attribute = Attribute.PadLeft(3, '0').Substring(0, 3);
            foreach (char c in Attribute)
            {
                int d = Convert.ToInt32(c.ToString());
                // Each digit becomes three binary digits, most significant first. '6' gives "110",
                // which adds 1, 1, 0.
                string x = Convert.ToString(d, 2).PadLeft(3, '0').Substring(0, 3);
                foreach (char t in x)
                {
                    Result.Add(Convert.ToInt32(t.ToString()));
                }
            }
            return Result;
        }

        private bool SetAttribute()
        {
            if (CheckInput() == false) return false;

            // The form stays disabled during the device call, and btnOK_Click enables it again
            // afterwards.
            this.Enabled = false;

            string ms = "";
            // The typed text is sent as-is. Typing a code never updates the checkboxes, so the
            // text box, not the boxes, decides what is applied.
            myPhone.SetAttribute(PathList, this.txtProperty.Text, ref ms);
            // The reply has one line per path. Any line not ending in "SUCCEED" adds its text
            // before the first tab to the error list.
            string[] ss = ms.Split('\n');
            string retMessage = "";
            foreach (string s in ss)
            {
                if (s.Trim() != "" && s.Trim().EndsWith("SUCCEED") == false)
                {
                    int tab = s.IndexOf('\t');
                    retMessage += (tab >= 0 ? s.Substring(0, tab) : s) + "\n\r";
                }
            }

            if (retMessage != "")
            {
                MessageBox.Show(PublicClass.iResource.GetString("PropertyManage.Message.SetAttributeError") + "\n\r\n\r" + retMessage, PublicClass.iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Error);

                return false;
            }
            else
            {
                return true;
            }
        }

        // ------------------------------------------ GUI 事件 ------------------------------------------

        private void btn_close_Click(object sender, EventArgs e)
        {
            Close();
        }

        public static DialogResult Show(string path)
        {
            Instance.PathList = new List<string>();
            Instance.PathList.Add(path);

            // Any result other than OK, including closing the form, is reported as Cancel. Either
            // way the shared instance is dropped.
            DialogResult d = Instance.ShowDialog();
            instance.Dispose();
            if (d == DialogResult.OK)
            {
                 instance = null;
                return DialogResult.OK;
            }
            else
            {
                instance = null;
                return DialogResult.Cancel;
            }
        }

        public static DialogResult Show(List<string> pathlist)
        {
            // The caller's list is stored as the same object, not a copy.
            Instance.PathList = pathlist;

            DialogResult d = Instance.ShowDialog();
            instance.Dispose();
            if (d == DialogResult.OK)
            {
                instance = null;
                return DialogResult.OK;
            }
            else
            {
                instance = null;
                return DialogResult.Cancel;
            }
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            if (SetAttribute())
            {
                this.DialogResult = DialogResult.OK;
                Close();
            }
            // This runs after a failed apply so the user can correct the code and retry. After
            // success the form is already closed.
            this.Enabled = true;
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            Close();
        }
    }
}
