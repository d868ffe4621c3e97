/*
 * Searches the connected device's folder tree for names that match semicolon-separated wildcard
 * patterns and lists each hit with its folder. A click on the search button cleans and splits the
 * pattern text, then runs a recursive depth-first walk on the UI thread. Each name is tested by
 * turning the wildcards into a case-insensitive regular expression. The walk pumps messages with
 * Application.DoEvents, so a second click, the close buttons or Enter can clear the shared
 * Continue flag and end it early. Double-clicking a result sends its full path to the owning file
 * manager, and device connect and disconnect events enable or disable the input controls.
 */
using System;
using System.ComponentModel;
using System.Text;
using System.Windows.Forms;
using selmevio.iPhone;

namespace selmevio.iPhoneExplorer
{
    public class FindFileBox : brataNo.GuiBaseForm
    {
        /// <summary>
        /// Fills the captions from the localized resource table; the status label shows the
        /// starting folder taken from BeginPath.
        /// </summary>
        protected override void SetInterface()
        {
            base.SetInterface();
            //更改界面语言
            this.Text = PublicClass.iResource.GetString("FindFile.Text");
            this.lblInfo.Text = PublicClass.iResource.GetString("FindFile.Lbl.SearchInfo");
            lvName.Text = PublicClass.iResource.GetString("FindFile.LVColumns.Name");
            lvSize.Text = PublicClass.iResource.GetString("FindFile.LVColumns.Position");
            lblPosition.Text = string.Format(PublicClass.iResource.GetString("FindFile.Lbl.SearchPath2"), BeginPath);
            btnOK.LabelText = PublicClass.iResource.GetString("FindFile.Btn.Search");
            btnCancel.LabelText = PublicClass.iResource.GetString("FindFile.Btn.Cancel");
        }
        /// <summary>
        /// Folder the walk starts from: the owner's path, or "/" when the owner passes an empty one.
        /// </summary>
        private string BeginPath = string.Empty;
        internal iPhoneInterface myPhone;
        /// <summary>
        /// Cleared by a stop click or by the close button, and set back to true only when a new
        /// search starts; SearchFile checks it on entering each folder and after each match.
        /// </summary>
        private bool Continue = true;
        FileManage openner;
        /// <summary>
        /// Running count of matches shown in the status label; reset to zero at each new search.
        /// </summary>
        private int MatchNum = 0;

        public FindFileBox(string beginpath, iPhoneInterface myPhone, FileManage parentForm)
        {
            InitializeComponent();
            if (beginpath == "") beginpath = "/";
            this.BeginPath = beginpath;

            this.myPhone = myPhone;
            this.openner = parentForm;
            // The tag holds the toggle state read by btnOK_Click: "BeginSearch" means idle and
            // "StopSearch" means a walk is running.
            btnOK.Tag = "BeginSearch";
            btn_close.Click += (sender, e) =>
            {
                this.Continue = false;
                this.Close();
            };

            btn_maximize.Click += (sender, e) =>
            {//最大化按钮功能
                // Turns off resizing while maximized and swaps the button images to the restore
                // set, then back on the way out.
                if (this.WindowState == System.Windows.Forms.FormWindowState.Normal)
                {
                    this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
                    this.Resizeable = false;
                    btn_maximize.MouseLeaveImage = Properties.Resources.normal;
                    btn_maximize.MouseDownImage = Properties.Resources.normal_d;
                    btn_maximize.MouseHoverImage = Properties.Resources.normal_h;
                }
                else
                {
                    this.WindowState = System.Windows.Forms.FormWindowState.Normal;
                    this.Resizeable = true;
                    btn_maximize.MouseLeaveImage = Properties.Resources.maximize;
                    btn_maximize.MouseDownImage = Properties.Resources.maximize_d;
                    btn_maximize.MouseHoverImage = Properties.Resources.maximize_h;
                }
            };

            btn_minimize.Click += (sender, e) =>
            {//最小化按钮功能
                this.WindowState = FormWindowState.Minimized;
            };

            // These events may be raised off the UI thread, so the handlers marshal to it before
            // touching controls.
            myPhone.Connect += new iPhoneConnectEventHandler(myPhone_Connect);
            myPhone.Disconnect += new iPhoneConnectEventHandler(myPhone_Disconnect);

            this.FormClosing += (sender, e) =>
            {
                // Removing with a fresh delegate works because delegates compare equal by target
                // and method, so the device stops calling this form once it closes.
                myPhone.Connect -= new iPhoneConnectEventHandler(myPhone_Connect);
                myPhone.Disconnect -= new iPhoneConnectEventHandler(myPhone_Disconnect);
            };

            // Closes this dialog whenever the owning file manager exits.
            openner.OnExitFileManage += (sender, e) =>
            {
                this.Close();
            };
        }

        /// <summary>
        /// 格式化文件大小
        /// </summary>
        /// <param name="FileSize">文件大小</param>
        /// <returns>带格式的文件大小</returns>
        private string FormatFileSize(long FileSize)
        {
            // Picks the unit by range, dividing by 1024 for each step up; for example 2048 becomes
            // "2.00KB".
            if (FileSize < 1024) return string.Format("{0}字节", FileSize);
            else if (FileSize >= 1024 && FileSize <= 1024 * 1024) return string.Format("{0:F2}KB", (FileSize / 1024));
            else if (FileSize >= 1024 * 1024 && FileSize <= 1024 * 1024 * 1024) return string.Format("{0:F2}MB", (FileSize / 1024 / 1024));
            else if (FileSize >= 1024 * 1024 * 1024) return string.Format("{0:F2}GB", (FileSize / 1024 / 1024 / 1024));
            return "";
        }
        /// <summary>
        /// 将长路径格式化成短路径
        /// </summary>
        private string FormatPath(string fullpath)
        {
            if (fullpath.Length > 30)
            {
                // Keeps the first 20 characters and the last segment, so
                // "/Media/Photos/Holiday/Beach/Sunset/photo1.jpg" (45 characters) becomes
                // "/Media/Photos/Holida../photo1.jpg".
                return fullpath.Substring(0, 20) + ".." + fullpath.Substring(fullpath.LastIndexOf("/"));
            }
            else return fullpath;
        }
        /// <summary>
        /// 去除重复的文件查找类型
        /// </summary>
        private string FormatFilter(string pstrFilter)
        {
            // Collapses doubled separators in one pass and drops one trailing separator, so
            // "*.txt;;*.jpg;" becomes "*.txt;*.jpg"; ";;;" leaves ";;", and MatchName skips the
            // empty pieces that remain.
            string temp = pstrFilter.Replace(";;", ";");
            if (temp.Length > 0 && temp.LastIndexOf(";") == temp.Length - 1)
            {
                return temp.Substring(0, temp.Length - 1);
            }
            return temp;
        }

        /// <summary>
        /// 搜索文件
        /// </summary>
        /// <param name="pstrFolder">指定搜索文件所在的文件夹</param>
        /// <param name="paryFilter">匹配字符串集合</param>
        private void SearchFile(string pstrFolder, string[] paryFilter)
        {
            // Any failure, such as a folder that cannot be listed, silently ends the walk of this
            // folder only, while the caller's loop moves on to the next sibling.
            try
            {
                // Updated before the stop check, so after a stop the status still shows the last
                // folder reached.
                lblPosition.Text = string.Format(PublicClass.iResource.GetString("FindFile.Info.Pos"), FormatPath(pstrFolder), MatchNum);
                if (Continue == false) return;
                // Files are tested before subfolders, so a folder's own matches appear before
                // those of its children.
                string[] files = myPhone.GetFiles(pstrFolder);
                foreach (string file in files)
                {
                    if (this.MatchName(file, paryFilter))
                    {
                        MatchNum++;
                        ListViewItem item = new ListViewItem();
                        item.Text = file;
                        item.Tag = "file";
                        item.Name = pstrFolder + "/" + file;
                        // The assignment expression evaluates to pstrFolder, so the string
                        // overload of Add fills the location column.
                        item.SubItems.Add(new ListViewItem.ListViewSubItem().Text = pstrFolder);//文件位置
                        lvResultFile.Items.Add(item);
                        item.EnsureVisible();
                        if (Continue == false) break;
                    }
                    // Pumps pending window messages so the list repaints and a stop click can
                    // clear Continue; this re-entry is how a running search gets interrupted.
                    Application.DoEvents();
                }
                string[] folders = myPhone.GetDirectories(pstrFolder);
                foreach (string folder in folders)
                {
                    if (this.MatchName(folder, paryFilter))
                    {
                        MatchNum++;
                        ListViewItem item = new ListViewItem();
                        item.Text = folder;
                        item.Tag = "file";
                        item.Name = pstrFolder + "/" + folder;
                        item.SubItems.Add(new ListViewItem.ListViewSubItem().Text = pstrFolder);//文件位置
                        lvResultFile.Items.Add(item);
                        item.EnsureVisible();
                        if (Continue == false) break;
                        Application.DoEvents();
                    }

                    // Every subfolder is entered whether or not its name matched; the slash is
                    // added only when the parent does not already end with one, so from "/" the
                    // child path is "/Media", not "//Media".
                    this.SearchFile(pstrFolder + (pstrFolder.EndsWith("/") ? "" : "/") + folder, paryFilter);
                }
            }
            catch (Exception) { }
        }

        /// <summary>
        /// 指定文件名是否符合过滤要求
        /// </summary>
        /// <param name="pstrFile">文件名</param>
        /// <param name="paryFilter">过滤表达式数组</param>
        private bool MatchName(string pstrFile, string[] paryFilter)
        {
            bool isMatch = false;
            try
            {
                foreach (string tempFilter in paryFilter)
                {
                    string filter = tempFilter;
                    // Empty pieces from the split are skipped, so an empty piece never matches a
                    // name.
                    if (filter.Length > 0)
                    {
                        // Backslashes, dots and plus signs are escaped, "*" becomes ".*" and "?" becomes
                        // ".?", and the result is anchored at both ends; "*.jpg" becomes
                        // "^.*\.jpg$", which matches "Photo.JPG" because case is ignored. "*.*"
                        // stands for every name, as in a file dialog.
                        filter = filter.Replace("*.*", "*");
                        filter = filter.Replace("\\", "\\\\");
                        filter = filter.Replace(".", "\\.");
                        filter = filter.Replace("*", ".*");
                        filter = filter.Replace("?", ".?");
                        filter = filter.Replace("+", "\\+");
                        filter = "^" + filter + "$";

                        // With start and end anchors, the pattern must match the whole name.
                        System.Text.RegularExpressions.Match m = System.Text.RegularExpressions.Regex.Match(pstrFile, filter, System.Text.RegularExpressions.RegexOptions.IgnoreCase);
                        if (m.Success)
                        {
                            isMatch = true;
                            break;
                        }
                    }
                }
            }
            catch
            {
                // Text that is still not a valid expression after conversion, such as an unmatched
                // "[", makes Regex throw and counts as no match.
                isMatch = false;
            }
            return isMatch;
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            string filter = "";
            // A click while a walk is running re-enters this method through DoEvents and takes the
            // else branch, which only clears Continue; the outer call then unwinds and resets the
            // button.
            if (btnOK.Tag.ToString() == "BeginSearch")
            {
                btnOK.Tag = "StopSearch";
                btnOK.LabelText = PublicClass.iResource.GetString("FindFile.Btn.StopSearch");
                this.Continue = true;
                this.MatchNum = 0;
                // Blank input falls back to the pattern "*.*".
                if (txtInput.Text.Trim().Length == 0) filter = "*.*";
                else filter = txtInput.Text.Trim();
                filter = this.FormatFilter(filter);
                lvResultFile.Items.Clear();
                try { SearchFile(BeginPath, filter.Split(';')); }
                catch { }
                // Reached both when the walk finishes and when it is stopped, so the final count
                // is shown either way.
                lblPosition.Text = string.Format(PublicClass.iResource.GetString("FindFile.Info.PosFinish"), MatchNum);

                btnOK.Tag = "BeginSearch";
                btnOK.LabelText = PublicClass.iResource.GetString("FindFile.Btn.Search");
            }
            else
            {
                this.Continue = false;
                btnOK.Tag = "BeginSearch";
                btnOK.LabelText = PublicClass.iResource.GetString("FindFile.Btn.Search");
            }
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.Continue = false;
            this.Close();
        }

        /// <summary>
        /// Wired to the Cancel button; Continue is cleared first so a walk running under DoEvents
        /// stops descending.
        /// </summary>
        private void btnClose_Click(object sender, EventArgs e)
        {
            this.Continue = false;
            this.Close();
        }

        private void lvResultFile_DoubleClick(object sender, EventArgs e)
        {
            // Item Name holds the folder plus the name built during the walk; the owner navigates
            // there and is brought to the front.
            if (lvResultFile.SelectedItems.Count > 0)
            {
                this.openner.GotoiPhonePath(lvResultFile.SelectedItems[0].Name);
                this.openner.Activate();
            }
        }

        private void txtInput_KeyUp(object sender, KeyEventArgs e)
        {
            // Enter acts like the search button, so it starts a search or stops a running one.
            if (e.KeyCode == Keys.Enter)
                this.btnOK_Click(this.btnOK, null);
        }

        #region iPhone 链接通告

        void myPhone_Disconnect(object sender, NotificationMessage args)
        {
            // Invoke blocks until SetState has run on the UI thread; on that thread already,
            // SetState is called directly.
            if (this.InvokeRequired)
            {
                InvokeSetState d = new InvokeSetState(SetState);
                this.Invoke(d, new object[] { false });
            }
            else
            {
                SetState(false);
            }
        }

        void myPhone_Connect(object sender, NotificationMessage args)
        {
            if (this.InvokeRequired)
            {
                InvokeSetState d = new InvokeSetState(SetState);
                this.Invoke(d, new object[] { true });
            }
            else
            {
                SetState(true);
            }
        }

        private void SetState(bool state)
        {
            // Only the input box, the result list and the search button change; the window buttons
            // stay usable while disconnected.
            txtInput.Enabled = state;
            lvResultFile.Enabled = state;
            btnOK.Enabled = state;
        }
        private delegate void InvokeSetState(bool state);
        #endregion

        #region 窗体自动生成代码
        /// <summary> 
        /// 必需的设计器变量。
        /// </summary>
        private IContainer components = null;

        /// <summary> 
        /// 清理所有正在使用的资源。
        /// </summary>
        /// <param name="disposing">如果应释放托管资源，为 true；否则为 false。</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows 窗体设计器生成的代码
        /// <summary>
        /// 设计器支持所需的方法 - 不要
        /// 使用代码编辑器修改此方法的内容。
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.txtInput = new System.Windows.Forms.TextBox();
            this.lblInfo = new System.Windows.Forms.Label();
            this.btn_close = new selmevio.brataNo.ndPictureButton(this.components);
            this.btn_maximize = new selmevio.brataNo.ndPictureButton(this.components);
            this.btn_minimize = new selmevio.brataNo.ndPictureButton(this.components);
            this.lvResultFile = new System.Windows.Forms.ListView();
            this.lvName = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
            this.lvSize = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
            this.lblPosition = new System.Windows.Forms.Label();
            this.pnl_bgr_right = new selmevio.brataNo.ndPanel(this.components);
            this.btnOK = new selmevio.brataNo.ndPictureButton(this.components);
            this.btnCancel = new selmevio.brataNo.ndPictureButton(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.btn_close)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btn_maximize)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btn_minimize)).BeginInit();
            this.pnl_bgr_right.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.btnOK)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnCancel)).BeginInit();
            this.SuspendLayout();
            // 
            // txtInput
            // 
            this.txtInput.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtInput.Location = new System.Drawing.Point(92, 47);
            this.txtInput.Name = "txtInput";
            this.txtInput.Size = new System.Drawing.Size(291, 21);
            this.txtInput.TabIndex = 2;
            this.txtInput.KeyUp += new System.Windows.Forms.KeyEventHandler(this.txtInput_KeyUp);
            // 
            // lblInfo
            // 
            this.lblInfo.AutoSize = true;
            this.lblInfo.BackColor = System.Drawing.Color.Transparent;
            this.lblInfo.Location = new System.Drawing.Point(28, 50);
            this.lblInfo.Name = "lblInfo";
            this.lblInfo.Size = new System.Drawing.Size(65, 12);
            this.lblInfo.TabIndex = 6;
            this.lblInfo.Text = "查找内容：";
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
            this.btn_close.Location = new System.Drawing.Point(389, 4);
            this.btn_close.MouseDownImage = global::selmevio.iPhoneExplorer.Properties.Resources.close_d;
            this.btn_close.MouseHoverImage = global::selmevio.iPhoneExplorer.Properties.Resources.close_h;
            this.btn_close.MouseLeaveImage = global::selmevio.iPhoneExplorer.Properties.Resources.close;
            this.btn_close.Name = "btn_close";
            this.btn_close.ndAutoSize = true;
            this.btn_close.ndGuiPositionData = "0,0,0,0";
            this.btn_close.Size = new System.Drawing.Size(19, 19);
            this.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.btn_close.TabIndex = 47;
            this.btn_close.TabStop = false;
            // 
            // btn_maximize
            // 
            this.btn_maximize.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btn_maximize.BackColor = System.Drawing.Color.Transparent;
            this.btn_maximize.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btn_maximize.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btn_maximize.Image = global::selmevio.iPhoneExplorer.Properties.Resources.maximize;
            this.btn_maximize.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btn_maximize.LabelText = "";
            this.btn_maximize.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.btn_maximize.LabelTextColor = System.Drawing.Color.White;
            this.btn_maximize.Location = new System.Drawing.Point(370, 4);
            this.btn_maximize.MouseDownImage = global::selmevio.iPhoneExplorer.Properties.Resources.maximize_d;
            this.btn_maximize.MouseHoverImage = global::selmevio.iPhoneExplorer.Properties.Resources.maximize_h;
            this.btn_maximize.MouseLeaveImage = global::selmevio.iPhoneExplorer.Properties.Resources.maximize;
            this.btn_maximize.Name = "btn_maximize";
            this.btn_maximize.ndAutoSize = true;
            this.btn_maximize.ndGuiPositionData = "0,0,0,0";
            this.btn_maximize.Size = new System.Drawing.Size(19, 19);
            this.btn_maximize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.btn_maximize.TabIndex = 46;
            this.btn_maximize.TabStop = false;
            // 
            // btn_minimize
            // 
            this.btn_minimize.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btn_minimize.BackColor = System.Drawing.Color.Transparent;
            this.btn_minimize.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btn_minimize.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btn_minimize.Image = global::selmevio.iPhoneExplorer.Properties.Resources.minimize;
            this.btn_minimize.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btn_minimize.LabelText = "";
            this.btn_minimize.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.btn_minimize.LabelTextColor = System.Drawing.Color.White;
            this.btn_minimize.Location = new System.Drawing.Point(351, 4);
            this.btn_minimize.MouseDownImage = global::selmevio.iPhoneExplorer.Properties.Resources.minimize_d;
            this.btn_minimize.MouseHoverImage = global::selmevio.iPhoneExplorer.Properties.Resources.minimize_h;
            this.btn_minimize.MouseLeaveImage = global::selmevio.iPhoneExplorer.Properties.Resources.minimize;
            this.btn_minimize.Name = "btn_minimize";
            this.btn_minimize.ndAutoSize = true;
            this.btn_minimize.ndGuiPositionData = "0,0,0,0";
            this.btn_minimize.Size = new System.Drawing.Size(19, 19);
            this.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.btn_minimize.TabIndex = 45;
            this.btn_minimize.TabStop = false;
            // 
            // lvResultFile
            // 
            this.lvResultFile.AllowDrop = true;
            this.lvResultFile.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lvResultFile.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.lvName,
            this.lvSize});
            this.lvResultFile.GridLines = true;
            this.lvResultFile.Location = new System.Drawing.Point(30, 76);
            this.lvResultFile.Name = "lvResultFile";
            this.lvResultFile.Size = new System.Drawing.Size(359, 274);
            this.lvResultFile.TabIndex = 48;
            this.lvResultFile.UseCompatibleStateImageBehavior = false;
            this.lvResultFile.View = System.Windows.Forms.View.Details;
            this.lvResultFile.DoubleClick += new System.EventHandler(this.lvResultFile_DoubleClick);
            // 
            // lvName
            // 
            this.lvName.Text = "名称";
            this.lvName.Width = 139;
            // 
            // lvSize
            // 
            this.lvSize.Text = "位置";
            this.lvSize.Width = 216;
            // 
            // lblPosition
            // 
            this.lblPosition.BackColor = System.Drawing.Color.Transparent;
            this.lblPosition.Location = new System.Drawing.Point(0, 5);
            this.lblPosition.Name = "lblPosition";
            this.lblPosition.Size = new System.Drawing.Size(359, 17);
            this.lblPosition.TabIndex = 49;
            this.lblPosition.Text = "查找位置：";
            // 
            // pnl_bgr_right
            // 
            this.pnl_bgr_right.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnl_bgr_right.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.pnl_bgr_right.Controls.Add(this.lblPosition);
            this.pnl_bgr_right.Location = new System.Drawing.Point(30, 354);
            this.pnl_bgr_right.Name = "pnl_bgr_right";
            this.pnl_bgr_right.ndBackgroundImage = global::selmevio.iPhoneExplorer.Properties.Resources.bgr_right;
            this.pnl_bgr_right.ndGuiPositionData = "4,4,4,4";
            this.pnl_bgr_right.Size = new System.Drawing.Size(359, 22);
            this.pnl_bgr_right.TabIndex = 50;
            // 
            // btnOK
            // 
            this.btnOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnOK.BackColor = System.Drawing.Color.Transparent;
            this.btnOK.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnOK.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btnOK.Image = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.btnOK.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btnOK.LabelText = "查找(&S)";
            this.btnOK.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnOK.LabelTextColor = System.Drawing.Color.White;
            this.btnOK.Location = new System.Drawing.Point(236, 384);
            this.btnOK.MouseDownImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_d;
            this.btnOK.MouseHoverImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_h;
            this.btnOK.MouseLeaveImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.btnOK.Name = "btnOK";
            this.btnOK.ndAutoSize = true;
            this.btnOK.ndGuiPositionData = "0,0,0,0";
            this.btnOK.Size = new System.Drawing.Size(70, 34);
            this.btnOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.btnOK.TabIndex = 51;
            this.btnOK.TabStop = false;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnCancel.BackColor = System.Drawing.Color.Transparent;
            this.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnCancel.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btnCancel.Image = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.btnCancel.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btnCancel.LabelText = "关闭(&C)";
            this.btnCancel.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnCancel.LabelTextColor = System.Drawing.Color.White;
            this.btnCancel.Location = new System.Drawing.Point(323, 385);
            this.btnCancel.MouseDownImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_d;
            this.btnCancel.MouseHoverImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2_h;
            this.btnCancel.MouseLeaveImage = global::selmevio.iPhoneExplorer.Properties.Resources.button2;
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.ndAutoSize = true;
            this.btnCancel.ndGuiPositionData = "0,0,0,0";
            this.btnCancel.Size = new System.Drawing.Size(70, 34);
            this.btnCancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.btnCancel.TabIndex = 52;
            this.btnCancel.TabStop = false;
            this.btnCancel.Click += new System.EventHandler(this.btnClose_Click);
            // 
            // FindFileBox
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.ClientSize = new System.Drawing.Size(415, 427);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.pnl_bgr_right);
            this.Controls.Add(this.lvResultFile);
            this.Controls.Add(this.btn_close);
            this.Controls.Add(this.btn_maximize);
            this.Controls.Add(this.btn_minimize);
            this.Controls.Add(this.lblInfo);
            this.Controls.Add(this.txtInput);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.KeyPreview = true;
            this.Name = "FindFileBox";
            this.ndGuiBackground = global::selmevio.iPhoneExplorer.Properties.Resources.bgr_01;
            this.ndGuiPositionData = "185,70,39,73";
            this.Resizeable = true;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.TransparencyKey = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(0)))), ((int)(((byte)(198)))));
            ((System.ComponentModel.ISupportInitialize)(this.btn_close)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btn_maximize)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btn_minimize)).EndInit();
            this.pnl_bgr_right.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.btnOK)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnCancel)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private System.Windows.Forms.TextBox txtInput;
        private System.Windows.Forms.Label lblInfo;
        internal selmevio.brataNo.ndPictureButton btn_close;
        internal selmevio.brataNo.ndPictureButton btn_maximize;
        internal selmevio.brataNo.ndPictureButton btn_minimize;
        private System.Windows.Forms.ListView lvResultFile;
        private System.Windows.Forms.ColumnHeader lvName;
        /// <summary>
        /// Despite its name, this header is the location column, captioned from the
        /// FindFile.LVColumns.Position resource.
        /// </summary>
        private System.Windows.Forms.ColumnHeader lvSize;
        private System.Windows.Forms.Label lblPosition;
        internal selmevio.brataNo.ndPanel pnl_bgr_right;
        private selmevio.brataNo.ndPictureButton btnOK;
        private selmevio.brataNo.ndPictureButton btnCancel;
        #endregion

        #endregion
    }
}
