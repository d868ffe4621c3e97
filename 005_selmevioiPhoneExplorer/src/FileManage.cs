/*
 * Presents a borderless window that browses a connected phone's file system as a lazily loaded
 * folder tree beside a detail list, and copies files and folders in both directions. Phone connect
 * events are marshalled onto the UI thread and build the root node once. After that, every tree
 * selection calls ShowiPhoneFiles, which fills one level of the tree and the list and keys nodes
 * and rows by full phone path. Uploads and downloads run on the UI thread through the recursive
 * MutiUploadFile and MutiDownloadFile, which share the FullYesAll and cancelTransEvent flags;
 * callers reset both flags and bracket each batch with ChangeFormWorkStatus, so the progress panel
 * stays usable while the rest of the form is disabled. Progress arrives through DataTransEvent,
 * whose DoEvents call is what lets Cancel be clicked mid-transfer, and bookmarked folders come
 * from an INI file that is rebuilt into the favorites menu on load and after each edit.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Linq;
using System.Windows.Forms;
using System.Threading;
using System.Runtime.InteropServices;

using System.IO;
using System.Diagnostics;
using System.Drawing;

using selmevio.brataNo;
using selmevio.iPhone;


namespace selmevio.iPhoneExplorer
{
    /// <summary>
    /// Inherits its skinned window, the Resizeable flag and the SetInterface and InitControls hooks
    /// from its base class; the hooks are overridden below to load localized text and to wait for
    /// the phone before the window is shown.
    /// </summary>
    public class FileManage : GuiBaseForm
    {
        /// <summary>
        /// Start marks a running transfer or delete, Finished marks an idle form.
        /// </summary>
        public enum WorkStatus { Start, Finished }
        /// <summary>
        /// Set only by ChangeFormWorkStatus and read only by FileManage_FormClosing; it starts as
        /// Finished so the window can be closed before any work has run.
        /// </summary>
        private WorkStatus CurrentWorkStatus = WorkStatus.Finished;
        /// <summary>
        /// Becomes true once the first connect notification has built the tree; InitControls polls
        /// it to decide whether to show the window or give up.
        /// </summary>
        private bool loaded;
        /// <summary>
        /// Batch-wide stop flag, set by the Cancel button or by choosing Cancel in an overwrite
        /// prompt; the transfer loops read it at each recursion and before sending a file to a new
        /// name, and every batch starter clears it first.
        /// </summary>
        private bool cancelTransEvent;
        /// <summary>
        /// Drag payload created in lvRemoteFile_ItemDrag; MainQueryContinueDrag later replaces its
        /// phone paths with the paths of downloaded local copies before the drop completes.
        /// </summary>
        private IDataObject dataobj;
        /// <summary>
        /// Records that the current drag started in the list view so lvRemoteFile_DragEnter can
        /// refuse a drop of the list onto itself; it is cleared once the drag ends, wherever it
        /// ends.
        /// </summary>
        private Control DropBeginer;

        /// <summary>
        /// Records a path just created on the phone, but only when the phone's VersionNumber is at
        /// least 113; for lower values the list stays as BeginChmod left it.
        /// </summary>
        private void SaveToChmodFileList(string fileName)
        {
            if (myPhone.VersionNumber >= 113)
            {
                //保存至chmod清单
                ChmodFileList.Add(fileName);
            }
        }

        /// <summary>
        /// Called before each create or upload batch so that ChmodFileList holds only the paths
        /// made by that batch.
        /// </summary>
        private void BeginChmod()
        {
            //清单全部清空
            ChmodFileList.Clear();
        }

        private void DoChmod()
        {
            // The code names no mode: 755 (everyone reads and enters, the owner writes), PropertyManage's own example.
            string result = "";
            myPhone.SetAttribute(ChmodFileList, "755", ref result);
        }
        #region 构造方法及变量

        /// <summary>
        /// Takes the shared phone instance and creates ChmodFileList before anything else, because
        /// every create or upload later calls SaveToChmodFileList and every handler below talks to
        /// that same phone object.
        /// </summary>
        public FileManage()
        {
            myPhone=PublicClass.MyiPhone;
            ChmodFileList = new List<string>();
            InitializeComponent();

            // Subscribes to the phone's transfer progress, connect, disconnect and delete-progress
            // notifications; the connect handler is what eventually builds the tree.
            myPhone.DataTransEvent += new iPhoneInterface.DataTransEventEventHandler(myPhone_DataTransEvent);
            myPhone.Connect += new iPhoneConnectEventHandler(myPhone_Connect);
            myPhone.Disconnect += new iPhoneConnectEventHandler(myPhone_Disconnect);
            myPhone.DirectoryDeleting += new iPhoneInterface.DirectoryDeletingEventHandler(myPhone_DirectoryDeleting);

            // On close, OnExitFileManage listeners are told first, then the transfer and
            // connection handlers are detached so the shared phone object stops calling into this
            // closed form.
            FormClosed += (sender, e) =>
            {
                if (OnExitFileManage != null) OnExitFileManage(this, new System.EventArgs());
                
                myPhone.DataTransEvent -= new iPhoneInterface.DataTransEventEventHandler(myPhone_DataTransEvent);
                myPhone.Connect -= new iPhoneConnectEventHandler(myPhone_Connect);
                myPhone.Disconnect -= new iPhoneConnectEventHandler(myPhone_Disconnect);
            };
            btn_close.Click += (sender, e) =>{ Close(); };
            // Toggles between maximized and normal; resizing is switched off while maximized, and
            // the button swaps to the normal image set while maximized and back to the maximize
            // set otherwise.
            btn_maximize.Click += (sender, e) =>{
                if (WindowState == FormWindowState.Normal)
                {
                    WindowState = FormWindowState.Maximized;
                    Resizeable = false;
                    btn_maximize.MouseLeaveImage = Properties.Resources.normal;
                    btn_maximize.MouseDownImage = Properties.Resources.normal_d;
                    btn_maximize.MouseHoverImage = Properties.Resources.normal_h;
                }
                else
                {
                    WindowState = FormWindowState.Normal;
                    Resizeable = true;
                    btn_maximize.MouseLeaveImage = Properties.Resources.maximize;
                    btn_maximize.MouseDownImage = Properties.Resources.maximize_d;
                    btn_maximize.MouseHoverImage = Properties.Resources.maximize_h;
                } };
            btn_minimize.Click += (sender, e) =>{WindowState = FormWindowState.Minimized; };
        }
        #endregion

        #region 实例波
        /// <summary>
        /// Raised from the FormClosed handler, before the phone handlers are detached.
        /// </summary>
        public event EventHandler OnExitFileManage;

        /// <summary>
        /// Paths created on the phone during the current batch: SaveToChmodFileList appends to it
        /// and BeginChmod empties it.
        /// </summary>
        List<String> ChmodFileList;
        /// <summary>
        /// 当iPhone连接
        /// </summary>
        internal iPhoneInterface myPhone;

        #endregion

        /// <summary>
        /// Shows each name the phone reports while deleting a directory tree, ignoring empty names;
        /// DoEvents repaints the label because the delete runs on the UI thread and would otherwise
        /// leave it frozen.
        /// </summary>
        void myPhone_DirectoryDeleting(string filename)
        {
            if (filename.Length > 0)
            {
                lblSingleProgress.Text = PublicClass.iResource.GetString("FileManage.Info.FileDeleting") + " " + filename;
                Application.DoEvents();
            }
        }

        /// <summary>
        /// Replaces the designer captions with localized strings for every menu, column and button
        /// after the base class has done its own interface setup; each menu item receives both a
        /// Tag and a Text from the resource.
        /// </summary>
        protected override void SetInterface()
        {
            base.SetInterface();
                       
            #region 目录树右键

            prtRefresh.Tag = PublicClass.iResource.GetString("FileManage.ContentMenu.Reflash.Tag");
            prtRefresh.Text = PublicClass.iResource.GetString("FileManage.ContentMenu.Reflash.Text");

            ptfFind.Tag= PublicClass.iResource.GetString("FileManage.ContentMenu.Find.Tag");
            ptfFind.Text = PublicClass.iResource.GetString("FileManage.ContentMenu.Find.Text");

            prtCreateFolder.Tag = PublicClass.iResource.GetString("FileManage.ContentMenu.NewFolder.Tag");
            prtCreateFolder.Text = PublicClass.iResource.GetString("FileManage.ContentMenu.NewFolder.Text");

            prtDelete.Tag = PublicClass.iResource.GetString("FileManage.ContentMenu.Del.Tag");
            prtDelete.Text = PublicClass.iResource.GetString("FileManage.ContentMenu.Del.Text");

            pftcopypath.Tag = PublicClass.iResource.GetString("FileManage.ContentMenu.CopyPath.Tag");
            pftcopypath.Text = PublicClass.iResource.GetString("FileManage.ContentMenu.CopyPath.Text");

            ptrReName.Tag = PublicClass.iResource.GetString("FileManage.ContentMenu.Rename.Tag");
            ptrReName.Text = PublicClass.iResource.GetString("FileManage.ContentMenu.Rename.Text");

            ptfDownload.Tag = PublicClass.iResource.GetString("FileManage.ContentMenu.Download.Tag");
            ptfDownload.Text = PublicClass.iResource.GetString("FileManage.ContentMenu.Download.Text");

            #endregion

            //分栏头
            rlvName.Text = PublicClass.iResource.GetString("FileManage.LV.Name");
            rlvSize.Text = PublicClass.iResource.GetString("FileManage.LV.Size");
            rlvType.Text = PublicClass.iResource.GetString("FileManage.LV.Type");

            #region 右键连接

            prfUpLoad.Tag = PublicClass.iResource.GetString("FileManage.RightContentMenu.Upload.Tag");
            prfUpLoad.Text = PublicClass.iResource.GetString("FileManage.RightContentMenu.Upload.Text");

            prfDownload.Tag = PublicClass.iResource.GetString("FileManage.RightContentMenu.Download.Tag");
            prfDownload.Text = PublicClass.iResource.GetString("FileManage.RightContentMenu.Download.Text");


            prfFind.Tag = PublicClass.iResource.GetString("FileManage.ConMenu.Find.Tag");
            prfFind.Text = PublicClass.iResource.GetString("FileManage.RightContentMenu.Find.Text");

            prfCreateFolder.Tag = PublicClass.iResource.GetString("FileManage.RightContentMenu.NewFolder.Tag");
            prfCreateFolder.Text = PublicClass.iResource.GetString("FileManage.RightContentMenu.NewFolder.Text");

            prfDelee.Tag = PublicClass.iResource.GetString("FileManage.RightContentMenu.Del.Tag");

            prfDelee.Text = PublicClass.iResource.GetString("FileManage.RightContentMenu.Del.Text");

            prfRename.Tag = PublicClass.iResource.GetString("FileManage.RightContentMenu.Rename.Tag");
            prfRename.Text = PublicClass.iResource.GetString("FileManage.RightContentMenu.Rename.Text");


            prfSelectAll.Tag = PublicClass.iResource.GetString("FileManage.RightContentMenu.SelectAll.Tag");
            prfSelectAll.Text = PublicClass.iResource.GetString("FileManage.RightContentMenu.SelectAll.Text");

            prfReveseSelect.Tag = PublicClass.iResource.GetString("FileManage.RightContentMenu.ReSelect.Tag");
            prfReveseSelect.Text = PublicClass.iResource.GetString("FileManage.RightContentMenu.ReSelect.Text");
            prfProperty.Text = PublicClass.iResource.GetString("FileManage.RightContentMenu.Property.Text");

            #endregion
            ndPictureButton1.LabelText = PublicClass.iResource.GetString("FileManage.Btn.Exit");
            btnCancel.Text = PublicClass.iResource.GetString("FileManage.Btn.Cancel");
            lblSingleProgress.Text = PublicClass.iResource.GetString("FileManage.Lbl.Progress");

            FileMenu.Text = PublicClass.iResource.GetString("FileManage.Menu.Text");

            FileMenu_File.Text = PublicClass.iResource.GetString("FileManage.Menu.FirstText");
            FileMenu_File_CreateFloder.Tag = PublicClass.iResource.GetString("FileManage.Menu.NewFolder.Tag");
            FileMenu_File_CreateFloder.Text = PublicClass.iResource.GetString("FileManage.Menu.NewFolder.Text");
            FileMenu_File_Close.Tag = PublicClass.iResource.GetString("FileManage.Menu.Exit.Tag");
            FileMenu_File_Close.Text = PublicClass.iResource.GetString("FileManage.Menu.Exit.Text");
            
            FileMenu_Edit.Text = PublicClass.iResource.GetString("FileManage.Menu.SecondText");
            FileMenu_Edit_ReName.Tag = PublicClass.iResource.GetString("FileManage.Menu.Rename.Tag");
            FileMenu_Edit_ReName.Text = PublicClass.iResource.GetString("FileManage.Menu.Rename.Text");
            FileMenu_Edit_Delete.Tag = PublicClass.iResource.GetString("FileManage.Menu.Del.Tag");
            FileMenu_Edit_Delete.Text = PublicClass.iResource.GetString("FileManage.Menu.Del.Text");
            FileMenu_Edit_Find.Tag = PublicClass.iResource.GetString("FileManage.Menu.Search.Tag");
            FileMenu_Edit_Find.Text = PublicClass.iResource.GetString("FileManage.Menu.Search.Text");
            FileMenu_Edit_Download.Tag = PublicClass.iResource.GetString("FileManage.Menu.Download.Tag");
            FileMenu_Edit_Download.Text = PublicClass.iResource.GetString("FileManage.Menu.Download.Text");
            FileMenu_Edit_SelectAll.Tag = PublicClass.iResource.GetString("FileManage.Menu.SelectAll.Tag");
            FileMenu_Edit_SelectAll.Text = PublicClass.iResource.GetString("FileManage.Menu.SelectAll.Text");
            FileMenu_Edit_ReverseSelect.Tag = PublicClass.iResource.GetString("FileManage.Menu.ReSelect.Tag");
            FileMenu_Edit_ReverseSelect.Text = PublicClass.iResource.GetString("FileManage.Menu.ReSelect.Text");

            FileMenu_ShortCut.Text = PublicClass.iResource.GetString("FileManage.Menu.QuickWay");

            tsmiFileMenuAddCutShort.Text = PublicClass.iResource.GetString("FileManage.Menu.AddCutShort");
            Text = PublicClass.iResource.GetString("FileManage.Text");

            tsmiFileMenuManageCutShort.Text = PublicClass.iResource.GetString("FileManage.Menu.ManageCutShort");
            tsmiFileMenuQuickLocate.Text = PublicClass.iResource.GetString("FileManage.Menu.QuickLocate");

            lbtnUSB.LabelText = PublicClass.iResource.GetString("FileManage.MyUSB");
        }

        /// <summary>
        /// Keeps the window hidden behind a wait dialog until the first connect notification has
        /// built the tree, then shows it; if no connection arrives in time, the user is told and
        /// the window closes.
        /// </summary>
        protected override void InitControls()
        {
            Visible = false;
            WaitForm waitform = new WaitForm();

            waitform.ShowAndSetText(PublicClass.iResource.GetString("Wait.Connect"));
            remoteFoldTree.FullRowSelect = true;
            remoteFoldTree.ShowLines = true;
            remoteFoldTree.ShowRootLines = false;
            remoteFoldTree.ShowPlusMinus = true; //show "plus/Minus" 
            remoteFoldTree.HideSelection = false;     //make selected item in tree always highlight

            int i = 0;
             
            // Polls at most 20 times with half-second sleeps, about ten seconds in all; DoEvents
            // inside the loop lets the marshalled connect handler run on this thread and set
            // loaded. A connect arriving after 3 s ends the wait after about six passes.
            while (!loaded && i++ < 20)
            {
                Thread.Sleep(TimeSpan.FromSeconds(0.5));
                Application.DoEvents();
            }

            // Returning right after Close keeps a window that is already closing from being made
            // visible.
            if (!loaded)
            {
                MessageBox.Show(PublicClass.iResource.GetString("Main.DisConnect"), PublicClass.iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK,
                   MessageBoxIcon.Asterisk);

                waitform.Close();
                Close();
                return;
            }

            waitform.Close();
            Visible = true;
        }

        /// <summary>
        /// Convenience overload for the common case of a single control, normally the progress
        /// panel.
        /// </summary>
        private void ChangeFormWorkStatus(WorkStatus workstatus, Control currentControl)
        {
            List<Control> controls = new List<Control>();
            controls.Add(currentControl);
            ChangeFormWorkStatus(workstatus, controls);
        }

        /// <summary>
        /// Switches the form between busy and idle. On Start the listed controls are shown and
        /// raised and every other direct child of the form is disabled; on Finished the listed
        /// controls are hidden and the others re-enabled. Only direct children are touched, so the
        /// progress panel and its Cancel button stay usable while the browsing panel and menu are
        /// locked. DoEvents paints the change at once because the work that follows blocks the UI
        /// thread.
        /// </summary>
        private void ChangeFormWorkStatus(WorkStatus workstatus, List<Control> controls)
        {
            CurrentWorkStatus = workstatus;

            foreach (Control ctrl in controls)
            {
                ctrl.Visible = (workstatus == WorkStatus.Start);
                ctrl.BringToFront();
            }

            foreach (Control item in this.Controls)
            {
                if (!controls.Contains(item))
                {
                    item.Enabled = (workstatus != WorkStatus.Start);
                }
            }
            Application.DoEvents();
        }

        #region iPhone事件

        #region 连接与断开
        //断开
        void myPhone_Disconnect(object sender, NotificationMessage args)
        {
            // Connection notifications may arrive on another thread, so they are marshalled onto
            // the UI thread with Invoke before any control is touched; connect and disconnect both
            // end up in ConnectStateChange.
            if (this.InvokeRequired)
            {
                this.Invoke(new ConnectStateChangeDelegate(this.ConnectStateChange), new object[] { false });
                return;
            }
            else
            {
                this.ConnectStateChange(false);
            }
        }
        /// <summary>
        /// Signature used to pass ConnectStateChange through Invoke with the new connection state.
        /// </summary>
        delegate void ConnectStateChangeDelegate(bool isConnected);
        void myPhone_Connect(object sender, NotificationMessage args)
        {
            if (this.InvokeRequired)
            {
                this.Invoke(new ConnectStateChangeDelegate(this.ConnectStateChange), new object[] { true });
                return;
            }
            else
            {
                this.ConnectStateChange(true);
            }
        }

        /// <summary>
        /// Builds the tree only on the first connection, because the tree's Tag serves as a
        /// once-only marker. A later reconnect leaves the existing tree alone and only re-enables
        /// the browsing panel and the menu that a disconnect disabled.
        /// </summary>
        void ConnectStateChange(bool isConnected)
        {
            if (isConnected&&remoteFoldTree.Tag == null)
            {
                remoteFoldTree.Tag = "loaded";
                ShowiPhoneFiles();
                // loaded is set after the root exists so that InitControls reveals an already
                // populated window.
                loaded = true;
            }

            ndPanel1.Enabled = isConnected;
            FileMenu.Enabled = isConnected;
        }
        #endregion

        #endregion


        #region 文件系列操作
        private void GetAllFiles(string startpath, string parentpath, string localpath)
        {

            string localParentFolder = string.Empty;


            if (startpath != parentpath)
            {
                localParentFolder = localpath + "\\" + parentpath.Substring(startpath.Length);
            }
            else
            {
                localParentFolder = localpath;
            }

            if (!Directory.Exists(localParentFolder))
            {
                Directory.CreateDirectory(localParentFolder);
            }

            foreach (string folder in myPhone.GetDirectories(parentpath))
            {
                if (folder != "." && folder != "..")
                {
                    GetAllFiles(startpath, parentpath + "/" + folder, localpath);
                }
            }
            foreach (string file in myPhone.GetFiles(parentpath))
            {
                myPhone.DownFromPhone(parentpath + "/" + file, localParentFolder + "/" + file);
            }

        }

        /// <summary>
        /// 初始化分拦及目录树
        /// </summary>
        private void ShowiPhoneFiles()
        {
            // Resets the list to three detail columns with editing, multi-select and dropping
            // enabled, and the tree to a single root node. Selecting that root fires AfterSelect,
            // which loads the first level into both views.
            lvRemoteFile.Columns.Clear();
            lvRemoteFile.Items.Clear();
            lvRemoteFile.View = View.Details;
            lvRemoteFile.GridLines = false;
            lvRemoteFile.FullRowSelect = true;
            lvRemoteFile.MultiSelect = true;
            lvRemoteFile.LabelEdit = true;
            lvRemoteFile.AllowDrop = true;
            lvRemoteFile.SmallImageList = imageFolders;

            lvRemoteFile.Columns.Add(PublicClass.iResource.GetString("FileManage.LVColumns.Name"), 250);
            lvRemoteFile.Columns.Add(PublicClass.iResource.GetString("FileManage.LVColumns.Size"), 100).TextAlign = HorizontalAlignment.Right;
            lvRemoteFile.Columns.Add(PublicClass.iResource.GetString("FileManage.LVColumns.Type"), 120);

            remoteFoldTree.Nodes.Clear();
            TreeNode thisNode = new TreeNode("[iPhone]");
            thisNode.ImageKey = thisNode.SelectedImageKey = "iPhone";
            // The empty Tag, and the empty default Name, make child paths such as "/var" when
            // ShowiPhoneFiles joins the parent path, a slash and the folder name.
            thisNode.Tag = "";
            remoteFoldTree.Nodes.Add(thisNode);
            remoteFoldTree.SelectedNode = thisNode;
        }

        /// <summary>
        /// 树的目录
        /// </summary>
        /// <param name="thisNode"></param>
        /// <param name="itemPath"></param>
        private void ShowiPhoneFiles(TreeNode thisNode, string itemPath)
        {
            // Default form that also refills the list with the folder's contents.
            ShowiPhoneFiles(thisNode, itemPath, true);
        }

        /// <summary>
        /// Loads one folder level: it rebuilds the child nodes of thisNode and, when loadlistview
        /// is true, refills the list with that folder's subfolders and files. Nothing happens while
        /// the phone is disconnected. Child folders that contain folders of their own get a
        /// placeholder child, so the tree shows an expand sign without fetching deeper levels until
        /// that node is selected or expanded.
        /// </summary>
        private void ShowiPhoneFiles(TreeNode thisNode, string itemPath, bool loadlistview)
        {
            if (!myPhone.IsConnected) return;

            if (thisNode.TreeView != null)
            {
                // BeginUpdate and EndUpdate suppress redraws while the children are cleared and
                // rebuilt; the null check covers a node that is not attached to a tree.
                thisNode.TreeView.BeginUpdate();
            }
            thisNode.Nodes.Clear();

            if(loadlistview)
            lvRemoteFile.Items.Clear();

            // Every non-root folder gets a ".." row first. The selection helpers and the
            // select-all commands recognise it by that text and skip it.
            if (loadlistview && thisNode.Parent != null)
            {
                ListViewItem x = lvRemoteFile.Items.Add("..", "up_folder");
                // The assignment inside the argument evaluates to the string "", so the string
                // overload of Add runs and the subitem it returns gets the Tag of -1, the same
                // size Tag that folders carry.
                x.SubItems.Add(new ListViewItem.ListViewSubItem().Text = "").Tag = -1;
                x.SubItems.Add(new ListViewItem.ListViewSubItem().Text = "");
            }

            // The list remembers which phone folder it currently shows.
            if (loadlistview)
                lvRemoteFile.Tag = itemPath;

            foreach (string folder in myPhone.GetDirectories(itemPath))
            {
                //如果是 . .. 将跳过
                if (folder == "." || folder == "..") continue;

                //添加树结点
                TreeNode thisnode = new TreeNode(folder);
                // Tag and Name both hold the full phone path, so "/var" plus "/" plus "mobile"
                // gives "/var/mobile"; Name is what Nodes.Find matches during the double-click and
                // GotoiPhonePath lookups.
                thisnode.Tag = itemPath + "/" + folder;
                thisNode.Nodes.Add(thisnode);
                thisnode.ImageKey = "Folder";
                thisnode.SelectedImageKey = "Folder_Open";
                thisnode.Name = thisnode.Tag.ToString();

                // The placeholder is called loading; AfterSelect and AfterExpand ignore it, and
                // the next load of this node clears it along with the other children.
                if (myPhone.HasDirectories(thisnode.Tag.ToString()))
                {
                    thisnode.Nodes.Add(new TreeNode("loading"));
                }

                if (loadlistview)
                {
                    //添加列表结点
                    ListViewItem item = new ListViewItem();
                    // List rows keep the full path in Name and their kind in Tag, "folder" here
                    // and "file" below; EditAttribute reads that Tag, and every file operation
                    // works from the Name.
                    item.Name = (itemPath + "/" + folder);
                    item.Text = folder;
                    item.Tag = (object)"folder";
                    item.SubItems.Add(new ListViewItem.ListViewSubItem().Text = "").Tag = -1;
                    item.SubItems.Add(new ListViewItem.ListViewSubItem().Text = PublicClass.iResource.GetString("FileManage.FolderSubItem.Folder"));

                    lvRemoteFile.Items.Add(item);

                    item.ImageKey = "Folder";
                }
            }
            //添加文件结点
            if (loadlistview)
            {
                foreach (string theItem in myPhone.GetFiles(itemPath))
                {
                    ListViewItem oRootItem1 = new ListViewItem();
                    oRootItem1.Text = theItem;
                    oRootItem1.Tag = "file";
                    oRootItem1.Name = itemPath + "/" + theItem;

                    // Each file costs one FileSize call; the raw byte count goes into the size
                    // subitem's Tag while its text shows the formatted size.
                    Int64 filesize = myPhone.FileSize(oRootItem1.Name);
                    oRootItem1.SubItems.Add(new ListViewItem.ListViewSubItem().Text = FileManageClass.FormatFileSize(filesize)).Tag = filesize;
                    oRootItem1.SubItems.Add(new ListViewItem.ListViewSubItem().Text = PublicClass.iResource.GetString("FileManage.FolderSubItem.File"));
                    lvRemoteFile.Items.Add(oRootItem1);

                    oRootItem1.ImageKey = "Folder-Files";
                }
            }

            // For a selected node, expanding raises AfterExpand, which skips selected nodes, so a
            // load started from AfterSelect does not run twice.
            if (!thisNode.IsExpanded)
            {
                thisNode.Expand();
            }
            Cursor = Cursors.Default;

            if (thisNode.TreeView != null)
            {
                thisNode.TreeView.EndUpdate();
            }
        }
        /// <summary>
        /// 树的目录改变
        /// </summary>
        /// <param name="sender">树</param>
        /// <param name="e">事件</param>
        private void remoteFoldTree_AfterSelect(object sender, TreeViewEventArgs e)
        {
            // Selecting any real node loads its level and fills the list; the placeholder node is
            // never loaded.
            if (e.Node.Text != "loading")
            {
                ShowiPhoneFiles(e.Node, e.Node.Tag.ToString());
            }
        }

        private void remoteFoldTree_AfterExpand(object sender, TreeViewEventArgs e)
        {
            if (e.Node.Text != "loading")
            {
                // Expanding a node that is not selected fetches its children to replace the
                // placeholder; the list keeps showing the selected folder, which the list
                // operations work in. A selected node was already loaded when it was selected.
                if (!e.Node.IsSelected)
                {
                    ShowiPhoneFiles(e.Node, e.Node.Tag.ToString(), false);
                }
            }
        }
        #endregion

        #region 列表项目拖动

        /// <summary>
        /// Uploads files and folders dropped from outside into the folder selected in the tree.
        /// Before the batch the overwrite and cancel flags are reset and the chmod list cleared,
        /// the form stays locked with the progress panel on top until it ends, and the folder is
        /// reloaded afterwards so the new entries appear.
        /// </summary>
        private void lvRemoteFile_DragDrop(object sender, DragEventArgs e)
        {
            if (e.Data.GetDataPresent("FileDrop"))
            {
                string p = lvRemoteFile.Tag.ToString();
                List<string> strs = new List<string>();
                foreach (String droppedFile in (String[])e.Data.GetData("FileDrop", true))
                {
                    strs.Add(droppedFile);
                }
                if (strs.Count > 0)
                {
                    this.ChangeFormWorkStatus(WorkStatus.Start, this.pnlProgress);
                    FullYesAll = cancelTransEvent = false;
                    BeginChmod();
                    MutiUploadFile(strs, remoteFoldTree.SelectedNode.Name, false);
                    DoChmod();
                    this.ChangeFormWorkStatus(WorkStatus.Finished, this.pnlProgress);

                    ShowiPhoneFiles(remoteFoldTree.SelectedNode, remoteFoldTree.SelectedNode.Name);
                }
            }
        }

        private void lvRemoteFile_DragEnter(object sender, DragEventArgs e)
        {
            // Accepts only file-name drags that did not start in this list; a drag begun by
            // lvRemoteFile_ItemDrag is refused, so rows cannot be dropped back onto their own
            // list.
            if (DropBeginer != lvRemoteFile)
            {
                if (e.Data.GetDataPresent("FileDrop") || e.Data.GetDataPresent("FilenameW"))
                {
                    e.Effect = e.AllowedEffect;
                }
                else
                {
                    e.Effect = DragDropEffects.None;
                }
            }
            else e.Effect = DragDropEffects.None;
        }
        /// <summary>
        /// Starts a drag out of the list with the left button when at least one real row is
        /// selected. The data object first lists phone paths under FileDrop; because the form
        /// itself calls DoDragDrop, the form's QueryContinueDrag handler runs for this drag and
        /// replaces those paths with local copies at drop time.
        /// </summary>
        private void lvRemoteFile_ItemDrag(object sender, ItemDragEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                if (!CheckRemoteFileSelect())
                    return;

                DropBeginer = lvRemoteFile;
                List<string> strs = new List<string>();
                foreach (ListViewItem lvwi in lvRemoteFile.SelectedItems)
                {
                    strs.Add(lvwi.Name);
                }
                dataobj = new DataObject("FileDrop", strs.ToArray());
                DoDragDrop(dataobj, DragDropEffects.Move);
                DropBeginer = null;
            }

        }

        /// <summary>
        /// A double-click acts on exactly one row: ".." moves the tree selection to the parent, a
        /// folder selects its tree node, and a file is downloaded to the temp folder and handed to
        /// the shell. Changing the tree selection is enough, because AfterSelect reloads the list.
        /// </summary>
        private void lvRemoteFile_DoubleClick(object sender, EventArgs e)
        {
            if (lvRemoteFile.SelectedItems.Count==1)
            {
                ListViewItem filename = lvRemoteFile.SelectedItems[0];

                if (filename.Text == "..")
                {//父目录
                    if (remoteFoldTree.SelectedNode.Parent != null)
                    {
                        remoteFoldTree.SelectedNode = remoteFoldTree.SelectedNode.Parent;
                    }
                }
                else if (myPhone.IsDirectory(filename.Name))
                {
                    // Find searches the loaded descendants of the selected node by Name, which is
                    // the full path; if nothing is found, the selection stays where it is.
                    TreeNode[] node = remoteFoldTree.SelectedNode.Nodes.Find(filename.Name, true);

                    if (node.Length > 0)
                    {
                        remoteFoldTree.SelectedNode = node[0];
                    }
                }
                else
                {
                    // The temp copy is named after the file alone, so two files with the same name
                    // from different folders map to the same temp path.
                    string localFile = PublicModule.gstrTempFolder + Path.GetFileName(filename.Name);
                    PublicModule.CheckFolder();

                    this.pnlProgress.Visible = true;
                    // The shell is asked to open the file only when the download reports success.
                    if(myPhone.DownFromPhone(filename.Name,localFile))
                    {
                        try
                        {
                            // The shell is given this system's separators (the download path is built with backslashes).
                            Process.Start(localFile.Replace('\\', Path.DirectorySeparatorChar));
                        }
                        catch
                        {//找不到能够打开文件的程序，打开一个notepad
                            Process.Start("notepad.exe", localFile);
                        }
                    }
                    this.pnlProgress.Visible = false;
                    Application.DoEvents();
                }
            }
        }
        #endregion

        #region 弹出菜单系列

        /// <summary>
        /// 文件夹树右键
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void popupRemoteTree_Click(object sender, EventArgs e)
        {
            // Dispatches tree context-menu commands by the clicked item's Name, and every command
            // acts on the selected node. popupRemoteTree_Opening disables delete, rename and
            // download on the root, which is why the delete branch can use CurrentNode.Parent.
            ToolStripMenuItem tsi = (ToolStripMenuItem)sender;
            TreeNode CurrentNode = remoteFoldTree.SelectedNode;
            switch (tsi.Name)
            {
                case "prtCreateFolder":
                    CreateFolder();
                    break;
                case "prtDelete":
                    // The confirmation defaults to No. After the recursive delete the parent
                    // folder is reloaded, which also switches the list to the parent's contents.
                    DialogResult result = MessageBox.Show(this, PublicClass.iResource.GetString("FileManage.Message.IsDelSelectFolder"),
                        PublicClass.iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo,
                        MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button2);
                    if (result == DialogResult.Yes)
                    {
                        myPhone.DeleteDirectory(CurrentNode.Name, true);
                        this.ChangeFormWorkStatus(WorkStatus.Finished, this.pnlProgress);
                        ShowiPhoneFiles(CurrentNode.Parent, CurrentNode.Parent.Name);
                    }
                    break;
                case "ptfDownload":
                    FolderBrowserDialog sfdlg = new FolderBrowserDialog();
                    if (sfdlg.ShowDialog() == DialogResult.OK)
                    {
                        List<string> pathlist = new List<string>();
                        // The folder's path is passed as a one-item list, so MutiDownloadFile
                        // recreates the folder itself under the chosen local folder.
                        pathlist.Add(CurrentNode.Name);
                        DownloadMutiFileFromIphone(pathlist, sfdlg.SelectedPath);
                    }
                    break;
                case "ptrReName":
                    CurrentNode.BeginEdit();
                    break;
                case "prtRefresh":
                    // Refresh reloads the node from its Tag path, which drops any stale children
                    // and the list contents.
                    ShowiPhoneFiles(CurrentNode, CurrentNode.Tag.ToString());
                    break;
                case "ptfFind":
                    OpenFindFileBox();
                    break;

            }
        }

        /// <summary>
        /// A right-click moves the selection first so the context menu acts on the clicked node;
        /// that selection also loads the node's contents through AfterSelect.
        /// </summary>
        private void remoteFoldTree_NodeMouseClick(object sender, TreeNodeMouseClickEventArgs e)
        {
            //判断是否是右键
            if (e.Button == MouseButtons.Right)
            {
                remoteFoldTree.SelectedNode = e.Node;  //Select the node
            }
        }
        #endregion

        #region 文件操作系列
        /// <summary>
        /// Prompts for a name and creates the folder inside the folder selected in the tree; the
        /// prompt shows that path, or a localized root label when the path is empty. Names are
        /// trimmed, and a blank name only shows a message. If the name already exists, the user is
        /// warned and asked again through a recursive call, which repeats until a new name is given
        /// or the prompt is cancelled.
        /// </summary>
        private void CreateFolder()
        {
            string CurrentPath = remoteFoldTree.SelectedNode.Name;
            string folderName = string.Empty;
            DialogResult result = InputBox.Show(string.Format(PublicClass.iResource.GetString("FileManage.InputBox.Title"), 
                CurrentPath==""?PublicClass.iResource.GetString("FileManage.InputBox.Title2"):CurrentPath), 
                PublicClass.iResource.GetString("FileManage.InputBox.Message"), out folderName);
            
            if (result == DialogResult.OK)
            {
                folderName = folderName.Trim();
                if (folderName != "")
                {
                    // The new path ends with a slash, so "/var" and "Notes" give "/var/Notes/";
                    // both Exists and CreateDirectory receive that form.
                    string newFolder = CurrentPath + "/" + folderName + "/";

                    if (!myPhone.Exists(newFolder))
                    {
                        BeginChmod();

                        myPhone.CreateDirectory(newFolder);

                        SaveToChmodFileList(newFolder);

                        DoChmod();

                        // Reloading the selected node shows the new folder in both the tree and
                        // the list.
                        ShowiPhoneFiles(remoteFoldTree.SelectedNode, CurrentPath);
                    }
                    else
                    {
                        MessageBox.Show(this, PublicClass.iResource.GetString("FileManage.Message.NameExist"),
                            PublicClass.iResource.GetString("Message.Title.Info"),MessageBoxButtons.OKCancel,
                            MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2);
                        CreateFolder(); 
                    }
                }
                else
                    MessageBox.Show(this, PublicClass.iResource.GetString("FileManage.Message.InputFolderName"),
                        PublicClass.iResource.GetString("Message.Title.Info"),MessageBoxButtons.OKCancel,
                        MessageBoxIcon.Exclamation);
            }
        }
        #endregion

        #region 重命名函数

        /// <summary>
        /// 重命名树结点对应的目录
        /// </summary>
        /// <param name="parentfath">上一层目录</param>
        /// <param name="oldFullName">旧名</param>
        /// <param name="e">树事件</param>
        private string ReNameIphoneFile(string parentfath, string oldFullName, NodeLabelEditEventArgs e)
        {
            // Renames the folder behind the selected tree node. An empty return means nothing
            // changed and makes the caller cancel the edit: with parent "/var", old path
            // "/var/logs" and label "logs", stripping the prefix gives the same name, so it
            // returns "".
            string rename = e.Label;
            if (rename == null || oldFullName.Replace(parentfath + "/", "") == rename)
            {
                return "";
            }
            // The new path is built from the parent node's Name, so the folder is renamed in place
            // and not moved.
            string newPath = remoteFoldTree.SelectedNode.Parent.Name + "/" + rename;
            // On a clash this method shows a message and cancels the edit itself, yet it still
            // returns the label, so the caller leaves the already cancelled edit alone. On success
            // the node's Tag and Name take the new path, and its subfolders and the list are
            // reloaded under it, so later loads and lookups use it.
            if (myPhone.Exists(newPath))
            {
                MessageBox.Show(this, PublicClass.iResource.GetString("FileManage.Message.UpdateFailureNameExit"),
                    PublicClass.iResource.GetString("Message.Title.Info"),MessageBoxButtons.OKCancel,
                    MessageBoxIcon.Asterisk);
                e.CancelEdit = true;
            }
            else
            {
                myPhone.Rename(oldFullName, newPath);

                remoteFoldTree.SelectedNode.Tag = remoteFoldTree.SelectedNode.Name = newPath;
                ShowiPhoneFiles(remoteFoldTree.SelectedNode, newPath);
            }
            return rename;
        }

        /// <summary>
        /// 重命名列表结点对应的目录
        /// </summary>
        /// <param name="parentfath">上一层目录</param>
        /// <param name="oldFullName">旧名</param>
        /// <param name="e">列表事件</param>
        /// <returns></returns>
        private string ReNameIphoneFile(string parentfath, string oldFullName, LabelEditEventArgs e)
        {
            // Renames the item behind the first real selected row within the folder selected in
            // the tree. Null, blank and unchanged labels return "", which makes the caller cancel
            // the edit; renaming "/var/a.txt" to "a.txt" counts as unchanged.
            string rename = e.Label;
            if (rename == null || rename.Trim() == ""||Path.GetFileName(oldFullName)==rename)
            {
                return "";
            }
            string newPath = remoteFoldTree.SelectedNode.Name + "/" + rename;
            if (myPhone.Exists(newPath))
            {
                MessageBox.Show(this, PublicClass.iResource.GetString("FileManage.Message.UpdateFailureNameExit"),
                    PublicClass.iResource.GetString("Message.Title.Info"),MessageBoxButtons.OKCancel,
                    MessageBoxIcon.Asterisk);
                e.CancelEdit = true;
            }
            else
            {
                myPhone.Rename(oldFullName, newPath);
                lvRemoteFile.Items[e.Item].Name = newPath;
                // After a folder rename only the tree level is rebuilt; the list is left alone so
                // the row keeps the label the user just typed, and only its path is updated above.
                if (myPhone.IsDirectory(newPath))
                {
                    ShowiPhoneFiles(remoteFoldTree.SelectedNode, remoteFoldTree.SelectedNode.Name, false);
                }
            }
            return rename;
        }
        #endregion
        
        /// <summary>
        /// Deletes every selected row except "..", after a confirmation that defaults to No, using
        /// a plain delete for files and a recursive one for folders. The bar and Cancel button are
        /// hidden during the run because deletes report names through DirectoryDeleting rather than
        /// byte progress; both are shown again before the panel is hidden, so later transfers find
        /// them visible. The folder is reloaded at the end.
        /// </summary>
        private void RemoveFileAndFolderInlvRemoteFile()
        {
            if (!CheckRemoteFileSelect())
                return;

            if (MessageBox.Show(this, PublicClass.iResource.GetString("FileManage.Message.IsDelSelectFolder"),
                PublicClass.iResource.GetString("Message.Title.Info"),MessageBoxButtons.YesNo,
                MessageBoxIcon.Asterisk,MessageBoxDefaultButton.Button2) == DialogResult.Yes)
            {
                this.ChangeFormWorkStatus(WorkStatus.Start, this.pnlProgress);
                this.pgbSingle.Visible = this.btnCancel.Visible = false;
                foreach (ListViewItem o in this.lvRemoteFile.SelectedItems)
                {
                    if (o.Text == "..")
                    {
                        continue;
                    }
                    if (!myPhone.IsDirectory(o.Name))
                    {
                        myPhone.DeleteFile(o.Name);
                    }
                    else
                    {
                        myPhone.DeleteDirectory(o.Name, true);
                    }

                }
                this.pgbSingle.Visible = this.btnCancel.Visible = true;
                this.ChangeFormWorkStatus(WorkStatus.Finished, this.pnlProgress);
                this.ChangeFormWorkStatus(WorkStatus.Finished, this.pnlProgress);

                ShowiPhoneFiles(this.remoteFoldTree.SelectedNode, this.remoteFoldTree.SelectedNode.Tag.ToString());
            }
        }

        /// <summary>
        /// Collects the files to pass to PropertyManage: plain files by path, folders expanded into
        /// the same list through FileManageClass.GetSubFiles, and the ".." row ignored. If the list
        /// stays empty, a message is shown instead.
        /// </summary>
        private void EditAttribute()
        {
            List<String> files = new List<string>();
            foreach (ListViewItem lvwi in lvRemoteFile.SelectedItems)
            {
                if (lvwi.Text == "..")
                {
                    
                }
                else
                {
                    if (lvwi.Tag.ToString() == "folder")
                    {
                        FileManageClass.GetSubFiles(myPhone, lvwi.Name, files);
                    }
                    else
                    {
                        files.Add(lvwi.Name);
                    }
                }
            }

            if (files.Count > 0)
            {
                PropertyManage.Show(files);
            }
            else
                MessageBox.Show(PublicClass.iResource.GetString("PropertyManage.Message.FileNotFound"),
                    PublicClass.iResource.GetString("Message.Title.Info"),MessageBoxButtons.OK,MessageBoxIcon.Hand,MessageBoxDefaultButton.Button1);

        }

        /// <summary>
        /// 文件右键
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void popupRemoteFile_Click(object sender, EventArgs e)
        {
            // Dispatches list context-menu commands by item Name; rename and copy path act on the
            // first selected row that is not "..".
            ToolStripMenuItem tsi = (ToolStripMenuItem)sender;
            TreeNode CurrentNode = remoteFoldTree.SelectedNode;
            switch (tsi.Name)
            {
                case "prfCreateFolder":
                    //创建文件夹
                    CreateFolder();
                    break;
                case "prfRename":
                    //重命名
                    if (lvRemoteFile.SelectedItems.Count > 0)
                    {
                        GetRemoteFileFirstSelect().BeginEdit();
                    }
                    break;
                case "prfProperty":
                    //编辑属性
                    EditAttribute();
                    break;
                case "prfDownload":
                    //下载文件
                    DownloadMutiFileFromIphone();
                    break;
                case "prfDelee":
                    //删除文件
                    RemoveFileAndFolderInlvRemoteFile();
                    break;
                case "prfFind":
                    //搜索文件
                    OpenFindFileBox();
                    break;
                // Select all skips the ".." row so later bulk actions never receive the parent
                // entry; Focus makes the highlight visible.
                case "prfSelectAll":
                    foreach (ListViewItem lvwi in lvRemoteFile.Items)
                    {
                        if (lvwi.Text != "..")
                        {
                            lvwi.Selected = true;
                        }
                    }
                    lvRemoteFile.Focus();
                    break;
                case "pftcopypath":
                    //复制文件夹路径
                    Clipboard.SetText(GetRemoteFileFirstSelect().Name);
                    break;
                // Inverting the selection also leaves the ".." row untouched.
                case "prfReveseSelect":
                    foreach (ListViewItem lvwi in lvRemoteFile.Items)
                    {
                        if (lvwi.Text != "..")
                        {
                            lvwi.Selected = !lvwi.Selected;

                        }
                    }
                    lvRemoteFile.Focus();
                    break;
                // Lets the user pick several local files and uploads them into the selected folder
                // with the same batch steps as a drop: lock the form, reset the flags, clear the
                // chmod list, upload, unlock, then reload the folder.
                case "prfUpLoad":
                    OpenFileDialog ofdlg = new OpenFileDialog();
                    ofdlg.Filter = PublicClass.iResource.GetString("Files.AllFile") + "(*.*)|*.*";
                    ofdlg.CheckFileExists = true;
                    ofdlg.Multiselect = true;
                    if (ofdlg.ShowDialog() == DialogResult.OK)
                    {
                        List<string> files = new List<string>();
                        foreach (string f in ofdlg.FileNames)
                        {
                            files.Add(f);
                        }
                        this.ChangeFormWorkStatus(WorkStatus.Start, this.pnlProgress);
                        FullYesAll = cancelTransEvent = false;
                        BeginChmod();
                        MutiUploadFile(files, remoteFoldTree.SelectedNode.Name, false);
                        DoChmod();
                        this.ChangeFormWorkStatus(WorkStatus.Finished, this.pnlProgress);
                        ShowiPhoneFiles(remoteFoldTree.SelectedNode, remoteFoldTree.SelectedNode.Name);
                    }
                    ofdlg = null;
                    break;
            }
        }

        /// <summary>
        /// Uploads each local path into the phone folder iphonepath, recursing into folders. Three
        /// values decide whether an existing target is overwritten: FullYesAll for the whole batch,
        /// yes for everything under a folder whose overwrite was already confirmed, and otherwise
        /// the user's answer in CoverageConfirm. cancelTransEvent ends the work; it is checked when
        /// each call starts and before a file is sent to a new name.
        /// </summary>
        private void MutiUploadFile(List<string> pathList, string iphonepath, bool yes)
        {
            // Every recursive call begins with this check, so once cancel is set, each remaining
            // subfolder returns immediately.
            if (cancelTransEvent)
            {
                pnlProgress.Visible = false;
                return;
            }

            OperateTypes opType;
            foreach (string path in pathList)
            {
                // Folders are recognised by their attributes. The phone-side name is the last
                // segment once trailing separators are trimmed, so "C:\Music\" yields "Music" and
                // a target such as "/var/Music".
                if ((File.GetAttributes(path) & FileAttributes.Directory) == FileAttributes.Directory)
                {
                    bool bYes = yes;
                    string newiphnpath = iphonepath + "/" + Path.GetFileName(path.Trim('/').Trim('\\'));
                    // An existing folder prompts only when neither FullYesAll nor an inherited yes
                    // applies, and the panel is hidden first so it does not cover the dialog. Yes
                    // passes true into the recursion so the folder's contents overwrite silently,
                    // Yes to all sets the batch flag, No skips the folder and Cancel stops the
                    // batch.
                    if (myPhone.Exists(newiphnpath))
                    {
                        if (!FullYesAll && !yes)
                        {
                            pnlProgress.Visible = false;
                            CoverageConfirm.Show(Path.GetFileName(path), false, out opType);
                            switch (opType)
                            {
                                case OperateTypes.Cancel:
                                    pnlProgress.Visible = false;
                                    cancelTransEvent = true;
                                    return;
                                case OperateTypes.No:
                                    //不覆盖文件夹，则跳过该文件夹
                                    yes = false;
                                    continue;
                                case OperateTypes.YesAll:
                                    FullYesAll = true;
                                    break;
                                case OperateTypes.Yes:
                                    bYes = true;
                                    break;
                                default:
                                    break;
                            }
                        }
                    }
                    else
                    {
                        // A missing folder is created and recorded, and its contents are then
                        // copied with the inherited yes value.
                        myPhone.CreateDirectory(newiphnpath);
                        SaveToChmodFileList(newiphnpath);
                    }
                    List<String> filearea = new List<string>();
                    // Subfolders are queued before files. Directory.GetDirectories and GetFiles
                    // return full paths, so Path.Combine hands back s unchanged, because a rooted
                    // second argument wins.
                    foreach (string s in Directory.GetDirectories(path))
                    {
                        filearea.Add((Path.Combine(path, s)));
                    }
                    foreach (string s in Directory.GetFiles(path))
                    {
                        filearea.Add((Path.Combine(path, s)));
                    }

                    // The recursion carries bYes, which is true only when this folder's overwrite,
                    // or an ancestor's, was confirmed.
                    MutiUploadFile(filearea, newiphnpath, bYes);
                    continue;
                }
                else
                {
                    //push
                    string prefile = Path.GetFileName(path);

                    // An existing file is sent after a Yes or Yes to all answer, or without asking
                    // when FullYesAll or yes already hold; No and any other answer skip it.
                    if (myPhone.Exists(iphonepath + "/" + prefile))
                    {
                        if (!FullYesAll && !yes)
                        {
                            pnlProgress.Visible = false;
                            CoverageConfirm.Show(Path.GetFileName(path), false, out opType);
                            switch (opType)
                            {
                                case OperateTypes.Cancel:
                                    pnlProgress.Visible = false;
                                    cancelTransEvent = true;
                                    return;
                                case OperateTypes.No:
                                    yes = false;
                                    continue;
                                case OperateTypes.YesAll:
                                    FullYesAll = true;
                                    pnlProgress.Visible = true;
                                    if (cancelTransEvent == true)
                                    {
                                        pnlProgress.Visible = false;
                                        return;
                                    }
                                    myPhone.CopyToPhone(path, iphonepath + "/" + prefile);
                                    SaveToChmodFileList(iphonepath + "/" + prefile);
                                    continue;
                                case OperateTypes.Yes:
                                    if (cancelTransEvent == true)
                                    {
                                        pnlProgress.Visible = false;
                                        return;
                                    }
                                    pnlProgress.Visible = true;
                                    myPhone.CopyToPhone(path, iphonepath + "/" + prefile);
                                    SaveToChmodFileList(iphonepath + "/" + prefile);
                                    continue;
                                default:
                                    continue;
                            }
                        }
                        // Reached only when overwriting was already agreed for the batch or for an
                        // enclosing folder.
                        pnlProgress.Visible = true;
                        myPhone.CopyToPhone(path, iphonepath + "/" + prefile);
                        SaveToChmodFileList(iphonepath + "/" + prefile);
                        continue;
                    }
                    else
                    {
                        // A new name needs no prompt, but a pending cancel is still honoured
                        // before sending.
                        if (cancelTransEvent == true)
                        {
                            pnlProgress.Visible = false;
                            return;
                        }
                        pnlProgress.Visible = true;
                        myPhone.CopyToPhone(path, iphonepath + "/" + prefile);
                        SaveToChmodFileList(iphonepath + "/" + prefile);
                        continue;
                    }
                }
            }
        }

        /// <summary>
        /// The exit button goes through the normal close, so FileManage_FormClosing still blocks it
        /// while work is running.
        /// </summary>
        private void ndPictureButton1_Click(object sender, EventArgs e)
        {
            Close();
        }

        #region iPhone document process


        /// <summary>
        /// Updates the progress panel from each transfer report and pumps messages, so the Cancel
        /// button and repaints are handled while the copy runs on the UI thread. The handler never
        /// sets blnCancel, so cancelling works between files through cancelTransEvent.
        /// </summary>
        void myPhone_DataTransEvent(String filename, Int64 filesize, Int64 transsize, Int32 speed, ref Boolean blnCancel)
        {
            string filePureName = Path.GetFileName(filename);
            // The bar shows a percentage, so its Maximum is set to 100 once and the value restarts
            // at zero.
            if (pgbSingle.Maximum != 100)
            {
                pgbSingle.Maximum = 100;
                pgbSingle.Value = 0;
            }

            // Clamping keeps the percentage at most 100: with a filesize of 2000, a report of 2100
            // is treated as 2000, while a report of 500 gives 0.25, a bar value of 25 and the
            // label "25%".
            transsize = transsize > filesize ? filesize : transsize;

            double proportion = (transsize * 1.0) / (filesize * 1.0);

            pgbSingle.Value = Convert.ToInt32(proportion * 100);
            // speed / 1024 is integer division done before the float conversion, so 3000 bytes per
            // second gives 2 and shows as "2.00 KB/s".
            float Rspeed = (speed / 1024);
            lblSingleProgress.Text = PublicClass.iResource.GetString("FileManage.Info.FileSending") + 
                filePureName + " -> " + proportion.ToString("0%") + " (" + Rspeed.ToString("0.00 KB/s") + ")";
             
            Application.DoEvents();
             
        }

        /// <summary>
        /// Only raises the flag; the transfer loops see it at their next check, and this click is
        /// processed through the DoEvents calls made during the transfer.
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            cancelTransEvent = true;
        }


        /// <summary>
        /// KeyPreview is on, so Ctrl+F opens the search whichever control has focus.
        /// </summary>
        private void FileManage_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.Modifiers == Keys.Control && e.KeyCode == Keys.F)
            {
                this.OpenFindFileBox();
            }
        }

        /// <summary>
        /// Builds the favorites menu and wires the remaining menu handlers, then raises the
        /// progress panel above the browsing panel so that it is on top whenever it is made
        /// visible.
        /// </summary>
        private void FileManage_Load(object sender, EventArgs e)
        {
            LoadfileMenu();
            pnlProgress.BringToFront();
        }

        /// <summary>
        /// Fills the favorites menu from Favorites.ini in the application folder, then attaches the
        /// shared Click handlers to every menu item. Entries are handled as "name,path" strings,
        /// and a name of "-" becomes a separator. Items are appended after the five fixed entries,
        /// which is why callers that reload first remove everything past index 4.
        /// </summary>
        private void LoadfileMenu()
        {
            ArrayList favoritelist = new ArrayList();

            IniClass inifile = new IniClass();
            string favorITeFile = PublicModule.gstrAppFolder + "Favorites.ini";
            string mySectionString = inifile.GetIniSectionAllKey("Favorites", favorITeFile);

            // The section's key names come back in one string separated by NUL characters; empty
            // pieces are dropped, so a missing or empty section yields no keys.
            string[] keyarray = mySectionString.Split("\0".ToArray(), StringSplitOptions.RemoveEmptyEntries);
            string itemvalue = string.Empty;

            foreach (string item in keyarray)
            {
                // Each key's value is read separately and paired with its trimmed name.
                itemvalue = inifile.GetIniSectionKey("Favorites", item, favorITeFile);
                favoritelist.Add(item.Trim() + "," + itemvalue.Trim());
            }

            #region 书签

            //如果没有收藏就创建一些

            if (keyarray.Length == 0)
            {
                // With no saved keys, a default set is used for this run and also written out as a
                // new file; each "-,-" entry later becomes a separator.
                favoritelist.Add("&Ringtones," + myPhone.CommonFile.Ringtones_Path);
                favoritelist.Add("&UI Sounds," + myPhone.CommonFile.UISounds_Path);
                favoritelist.Add("壁纸,/Library/Wallpaper");
                favoritelist.Add("-,-");

                favoritelist.Add("电子书," + myPhone.CommonFile.Books_Path);
                favoritelist.Add("照片," + myPhone.CommonFile.Camera_100APPLE);
                favoritelist.Add("PDF,/private/var/root/Media/PDF");
                favoritelist.Add("weDict," + myPhone.CommonFile.weDict_Path);
                favoritelist.Add("VNotes," + myPhone.CommonFile.VNotes_Path);
                favoritelist.Add("-,-");

                favoritelist.Add("&Springboard Images and Settings,/System/Library/CoreServices/SpringBoard.app");
                favoritelist.Add("SummerBoard &Themes," + myPhone.CommonFile.SummerBoardThemes_Path);
                favoritelist.Add("-,-");

                favoritelist.Add("字体,/System/Library/Fonts");

                string profile = "[Favorites]\r\n";

                for (int i = 0; i < favoritelist.Count; i++)
                {
                    profile += favoritelist[i].ToString() + "\r\n";
                }
                // Commas become "=", so "PDF,/private/var/root/Media/PDF" is written as the INI
                // line "PDF=/private/var/root/Media/PDF" under the [Favorites] header.
                profile=profile.Replace(",", "=");

                FileManageClass fmc = new FileManageClass();
                fmc.writeStringToFile(profile, PublicModule.gstrAppFolder + "Favorites.ini");
            }

            foreach (string bookstr in favoritelist)
            {
                // The first comma piece is the caption and the second is the target path kept in
                // the item's Tag for FileMenu_ShortCut_Menu_Click.
                string[] oneitem = bookstr.Split(',');
                
                if (oneitem[0] == "-")
                {
                    FileMenu_ShortCut.DropDownItems.Add(new ToolStripSeparator());
                }
                else
                {
                    ToolStripMenuItem tm = new ToolStripMenuItem();
                    tm.Text = oneitem[0];
                    tm.Tag = oneitem[1];
                    tm.Click += new EventHandler(this.FileMenu_ShortCut_Menu_Click);
                    FileMenu_ShortCut.DropDownItems.Add(tm);
                }
            }
            #endregion


            // Removing each handler before adding it keeps exactly one subscription per item,
            // whether this runs for the first time, after a favorites reload, or on an item such
            // as prtRefresh whose Click the designer already wired; the same pattern covers all
            // four menus.
            for (int i = 0; i < FileMenu_File.DropDownItems.Count; i++)
            {
                if (FileMenu_File.DropDownItems[i] is ToolStripMenuItem)
                {
                    FileMenu_File.DropDownItems[i].Click -= this.FileMenu_File_Click;
                    FileMenu_File.DropDownItems[i].Click += this.FileMenu_File_Click;
                }
            }

            for (int i = 0; i < FileMenu_Edit.DropDownItems.Count; i++)
            {
                if (FileMenu_Edit.DropDownItems[i] is ToolStripMenuItem)
                {
                    FileMenu_Edit.DropDownItems[i].Click -= this.FileMenu_Edit_Click;
                    FileMenu_Edit.DropDownItems[i].Click += this.FileMenu_Edit_Click;
                }
            }
            for (int i = 0; i < popupRemoteTree.Items.Count; i++)
            {
                if (popupRemoteTree.Items[i] is ToolStripMenuItem)
                {
                    popupRemoteTree.Items[i].Click -= this.popupRemoteTree_Click;
                    popupRemoteTree.Items[i].Click += this.popupRemoteTree_Click;
                }
            }
            for (int i = 0; i < popupRemoteFile.Items.Count; i++)
            {
                if (popupRemoteFile.Items[i] is ToolStripMenuItem)
                {
                    popupRemoteFile.Items[i].Click -= this.popupRemoteFile_Click;
                    popupRemoteFile.Items[i].Click += this.popupRemoteFile_Click;
                }
            }
        }

        /// <summary>
        /// Batch-wide Yes to all answer from CoverageConfirm; once set, no overwrite prompt appears
        /// until a caller resets it for the next batch.
        /// </summary>
        private bool FullYesAll = false;


        /// <summary>
        /// Downloads the selected rows, except "..", into a folder the user picks; without a real
        /// selection it only shows a message.
        /// </summary>
        private void DownloadMutiFileFromIphone()
        {
            if (CheckRemoteFileSelect())
            {
                FolderBrowserDialog fbd = new FolderBrowserDialog();
                if (fbd.ShowDialog() == DialogResult.OK)
                {
                    List<string> paths = new List<string>();
                    foreach (ListViewItem item in lvRemoteFile.SelectedItems)
                    {
                        if (item.Text != "..")
                        {
                            paths.Add(item.Name);
                        }
                    }
                    DownloadMutiFileFromIphone(paths, fbd.SelectedPath);

                }
            }
            else
            {
                MessageBox.Show(this, PublicClass.iResource.GetString("FileManage.Message.SelectDownloadFiles"),
                    PublicClass.iResource.GetString("Message.Title.Info"),MessageBoxButtons.OKCancel,
                    MessageBoxIcon.Exclamation);
            }
        }

        /// <summary>
        /// Runs one download batch. An empty list does nothing; otherwise the form is locked with
        /// the progress panel, the overwrite and cancel flags are reset, and the recursion starts
        /// with no inherited consent to overwrite.
        /// </summary>
        private void DownloadMutiFileFromIphone(List<String> pathList, string localSavePath)
        {
            if (pathList.Count > 0)
            {
                ChangeFormWorkStatus(WorkStatus.Start, pnlProgress);
                this.FullYesAll = cancelTransEvent = false;
                MutiDownloadFile(pathList, localSavePath, false);
                ChangeFormWorkStatus(WorkStatus.Finished, pnlProgress);
            }
        }




        /// <summary>
        /// 菜单－编辑
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void FileMenu_Edit_Click(object sender, EventArgs e)
        {
            // Handles Edit menu commands by item Name, reusing the same routines as the list's
            // context menu and keyboard shortcuts.
            ToolStripMenuItem tsi = (ToolStripMenuItem)sender;

            switch (tsi.Name)
            {
                #region 菜单 - 编辑 - X
                case "FileMenu_Edit_ReName":
                    {
                        //重命名
                        if (CheckRemoteFileSelect())
                        {
                            GetRemoteFileFirstSelect().BeginEdit();
                        }
                        break;
                    }
                case "FileMenu_Edit_Download":
                    {
                        //下载to
                        DownloadMutiFileFromIphone();
                        break;
                    }
                case "FileMenu_Edit_Delete":
                    {
                        RemoveFileAndFolderInlvRemoteFile();
                        break;
                    }
                case "FileMenu_Edit_Find":
                    {
                        //搜索文件
                        OpenFindFileBox();

                        break;
                    }
                case "FileMenu_Edit_SelectAll":
                    {
                        //全部选定
                        foreach (ListViewItem lvwi in lvRemoteFile.Items)
                        {
                            if (lvwi.Text != "..")
                            {
                                lvwi.Selected = true;
                            }
                        }
                        lvRemoteFile.Focus();
                        break;
                    }
                case "FileMenu_Edit_ReverseSelect":
                    {
                        //反向选定
                        foreach (ListViewItem lvwi in lvRemoteFile.Items)
                        {
                            if (lvwi.Text != "..")
                            {
                                lvwi.Selected = !lvwi.Selected;

                            }
                        }
                        lvRemoteFile.Focus();
                        break;
                    }
                #endregion
            }
        }
        /// <summary>
        /// 菜单－文件
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void FileMenu_File_Click(object sender, EventArgs e)
        {
            // Handles File menu commands by item Name; closing still passes through
            // FileManage_FormClosing.
            ToolStripMenuItem tsi = (ToolStripMenuItem)sender;
            switch (tsi.Name)
            {
                #region 菜单 - 文件 - X
                case "FileMenu_File_Close":
                    {
                        Close();
                        break;
                    }
                case "FileMenu_File_CreateFloder":
                    {
                        CreateFolder();
                        break;
                    }

                #endregion
            }
        }
        /// <summary>
        /// 快速定位到某目录
        /// </summary>
        /// <param name="beginpath"></param>
        public void GotoiPhonePath(string beginpath)
        {
            #region 展开树
            // Moves the tree to a phone path and selects the matching list row. A path whose node
            // is already loaded is selected directly. Otherwise the walk starts at the root and
            // selects one segment at a time, and each selection loads the next level through
            // AfterSelect so the following Find can succeed. For "/var/root/Media/a.txt" it
            // selects "/var", "/var/root" and "/var/root/Media", then stops at "a.txt" because
            // files have no node.
            TreeNode[] tns = remoteFoldTree.Nodes.Find(beginpath, true);
            if (tns.Length != 0)
            {
                remoteFoldTree.SelectedNode = tns[0];
            }
            else
            {
                remoteFoldTree.SelectedNode = remoteFoldTree.Nodes[0];

                foreach (string path in beginpath.Split('/'))
                {
                    if (path != "")
                    {
                        // The expected child Name is the current node's Name, a slash and the
                        // segment; the root's empty Name makes the first lookup "/var". A missing
                        // segment ends the walk at the deepest folder reached.
                        tns = remoteFoldTree.SelectedNode.Nodes.Find(remoteFoldTree.SelectedNode.Name + "/" + path, false);
                        if (tns.Length == 0)
                        {
                            break;
                        }
                        remoteFoldTree.SelectedNode = tns[0];
                    }
                }
            }
            #endregion

            #region 选闰文件

            // List rows are named with full paths, so this matches only when beginpath is an entry
            // of the folder now shown, for example the file at the end of the walk.
            ListViewItem[] lvis = lvRemoteFile.Items.Find(beginpath, false);
            if (lvis.Length > 0)
            {
                lvis[0].Selected = true;
            }
            // Activate brings this window to the front and gives it focus.
            Activate();
            #endregion
        }

        /// <summary>
        /// Asks for a phone path and jumps to it; the input is trimmed and a blank entry only shows
        /// a message.
        /// </summary>
        private void QuickPosition()
        {
            string strNewName = string.Empty;
            DialogResult result = InputBox.Show(PublicClass.iResource.GetString("FileManage.InputBox.QuickLocate.Title"), 
                PublicClass.iResource.GetString("FileManage.InputBox.QuickLocate.Message"), out strNewName);

            if (result == DialogResult.OK)
            {
                strNewName = strNewName.Trim();
                if (strNewName != string.Empty)
                {
                    GotoiPhonePath(strNewName);
                }
                else
                    MessageBox.Show(this, PublicClass.iResource.GetString("FileManage.Message.QuickLocate.InputName"),
                        PublicClass.iResource.GetString("Message.Title.Info"),MessageBoxButtons.OKCancel,
                        MessageBoxIcon.Exclamation);
            }
        }

        /// <summary>
        /// The quick-locate item carries a fixed Tag set in the designer and opens the path prompt
        /// instead; every other favorites item's Tag is a phone path to navigate to.
        /// </summary>
        private void FileMenu_ShortCut_Menu_Click(object sender, EventArgs e)
        {
            ToolStripMenuItem tsi = (ToolStripMenuItem)sender;
            string newPath = tsi.Tag.ToString();

            if (newPath == "jdoe-quickrun")
            {
                QuickPosition();
                return;
            }
            GotoiPhonePath(newPath);
        }
        /// <summary>
        /// 检查是否选定至少一个非父目录的文件
        /// </summary>
        /// <returns></returns>
        private bool CheckRemoteFileSelect()
        {
            // A selection made up only of the ".." row counts as no selection.
            foreach (ListViewItem lvwi in lvRemoteFile.SelectedItems)
            {
                if (lvwi.Text != "..")
                {
                    return true;
                }
            }

            return false;
        }

        /// <summary>
        /// Returns null when nothing other than ".." is selected; the menus disable the commands
        /// that use the result in that case, and the F2 shortcut checks first.
        /// </summary>
        private ListViewItem GetRemoteFileFirstSelect()
        {
            foreach (ListViewItem lvwi in lvRemoteFile.SelectedItems)
            {
                if (lvwi.Text != "..")
                {
                    return lvwi;
                }
            }
            return null;
        }
        #endregion

        
        /// <summary>
        /// Recomputed each time the menu bar is activated, so rename, delete and download are
        /// enabled only while a real row is selected.
        /// </summary>
        private void FileMenu_MenuActivate(object sender, EventArgs e)
        {
            //检查是否有选择，如果有选择则菜单有效
            Boolean isSelectOne = CheckRemoteFileSelect();
            FileMenu_Edit_ReName.Enabled = isSelectOne;
            FileMenu_Edit_Delete.Enabled = isSelectOne;
            FileMenu_Edit_Download.Enabled = isSelectOne;
        }

        private void popupRemoteTree_Opening(object sender, System.ComponentModel.CancelEventArgs e)
        {
            //根目录时删除、重命名、下载无效
            Boolean isroot = remoteFoldTree.SelectedNode.Parent == null;

            // Refresh, find and new folder stay enabled on the root.
            prtDelete.Enabled = !isroot;
            ptrReName.Enabled = !isroot;
            ptfDownload.Enabled = !isroot;
        }

        private void popupRemoteFile_Opening(object sender, System.ComponentModel.CancelEventArgs e)
        {
            //检查是否有选择，如果有选择则菜单有效
            bool isSelectOne = CheckRemoteFileSelect();
            prfDelee.Enabled =  isSelectOne;
            prfDownload.Enabled = isSelectOne;
            prfRename.Enabled = isSelectOne;
            pftcopypath.Enabled = isSelectOne;
        }

        /// <summary>
        /// List shortcuts run on key release: F5 opens the quick-locate prompt rather than
        /// reloading, F2 renames, Delete deletes, Ctrl+A selects all real rows and F3 opens the
        /// search.
        /// </summary>
        private void lvRemoteFile_KeyUp(object sender, KeyEventArgs e)
        {
            switch (e.KeyCode)
            {
                case Keys.F5:
                    QuickPosition();
                    break;
                case Keys.F2:
                    //改名
                    if (CheckRemoteFileSelect())
                    {
                        GetRemoteFileFirstSelect().BeginEdit();
                    }
                    break;
                case Keys.Delete:
                    //删除文件
                    if (CheckRemoteFileSelect())
                    {
                        RemoveFileAndFolderInlvRemoteFile();
                    }

                    break;
                case Keys.A:
                    if (e.Modifiers == Keys.Control)
                    {
                        foreach (ListViewItem lvwi in lvRemoteFile.Items)
                        {
                            if (lvwi.Text != "..")
                            {
                                lvwi.Selected = true;
                            }
                        }
                    }
                    break;
                case Keys.F3:
                    //搜索文件
                    OpenFindFileBox();

                    break;
            }
        }
        
        /// <summary>
        /// A null Label means the edit ended without new text, so nothing happens. An empty return
        /// from ReNameIphoneFile cancels the edit so the row reverts; a rename clash has already
        /// cancelled it inside that method.
        /// </summary>
        private void lvRemoteFile_AfterLabelEdit(object sender, LabelEditEventArgs e)
        {
            if(e.Label!=null)
            {
                ListViewItem lvwi=GetRemoteFileFirstSelect();

                if (lvwi == null)
                {
                    e.CancelEdit = true;
                    return;
                }
                string strNewName = ReNameIphoneFile(
                    remoteFoldTree.SelectedNode.Name, lvwi.Name, e);
                if (strNewName == "")
                {
                    e.CancelEdit = true;
                }
            }
        }

        /// <summary>
        /// A new label on the root is never applied; for other nodes an unchanged name cancels the
        /// edit so the node keeps its text.
        /// </summary>
        private void remoteFoldTree_AfterLabelEdit(object sender, NodeLabelEditEventArgs e)
        {
            if (e.Label != null)
            {
                if (remoteFoldTree.SelectedNode.Parent != null)
                {
                    string strNewName = ReNameIphoneFile(remoteFoldTree.SelectedNode.Parent.Name,
                        e.Node.Name, e);
                    if (strNewName == "")
                    {
                        e.CancelEdit = true;
                        return;
                    }
                }
                else
                {
                    e.CancelEdit = true;
                }
            }
        }

        /// <summary>
        /// Stops the root from being edited before the text box even opens, which matches the
        /// disabled rename item in the tree menu.
        /// </summary>
        private void remoteFoldTree_BeforeLabelEdit(object sender, NodeLabelEditEventArgs e)
        {
            if (remoteFoldTree.SelectedNode.Parent == null)
            {
                e.CancelEdit = true;
            }
        }

        /// <summary>
        /// Suggests the last segment of the selected folder's path as the bookmark name, so
        /// "/var/root/Media" gives "Media", while the root, whose path has no slash, gets an empty
        /// name. When the dialog returns OK, the dynamic entries are removed and the menu is
        /// rebuilt by LoadfileMenu.
        /// </summary>
        private void tsmiFileMenuAddCutShort_Click(object sender, EventArgs e)
        {
            #region 把当前文件夹收藏
            string fullPath = remoteFoldTree.SelectedNode.Name;
            string remarksName = string.Empty;

            int index = fullPath.LastIndexOf("/");

            if (index != -1)
            {
                remarksName = fullPath.Substring(index + 1);
            }

            AddShortCut asc = new AddShortCut(remarksName, fullPath);

            DialogResult dr = asc.ShowDialog();

            if (dr == DialogResult.OK)
            {
                //重新载入
                for (int i = FileMenu_ShortCut.DropDownItems.Count - 1; i > 4; i--)
                {
                    FileMenu_ShortCut.DropDownItems.RemoveAt(i);
                }
                LoadfileMenu();
            }
            #endregion
        }



        /// <summary>
        /// Opens the bookmark manager; on OK the dynamic favorites entries are removed and rebuilt
        /// exactly as after adding one.
        /// </summary>
        private void tsmiFileMenuManageCutShort_Click(object sender, EventArgs e)
        {
            //整理收藏夹－管勒
            ShortCutManage frm = new ShortCutManage();

            DialogResult dr = frm.ShowDialog();

            if (dr == DialogResult.OK)
            {
                //重新载入
                for (int i = FileMenu_ShortCut.DropDownItems.Count - 1; i > 4; i--)
                {
                    FileMenu_ShortCut.DropDownItems.RemoveAt(i);
                }
                LoadfileMenu();
            }
        }

        /// <summary>
        /// Used at drop time to read the screen position of the mouse.
        /// </summary>
        [DllImport("user32", EntryPoint = "GetCursorPos")]
        public static extern bool GetCursorPos(out Point lpPoint);

        /// <summary>
        /// Returns the handle of the window under a screen point; MainQueryContinueDrag compares it
        /// with the list view's Handle.
        /// </summary>
        [DllImport("user32", EntryPoint = "WindowFromPoint")]
        public static extern int WindowFromPoint(Point Point);//声明要用的API函数

        /// <summary>
        /// Runs on the form for the drags it started. Released over the list view, the drop goes
        /// ahead and lvRemoteFile_DragEnter rejects it. Released anywhere else, the drag is held
        /// with Continue while the selected rows are downloaded into a fresh GUID-named temp
        /// folder; then the FileDrop entry of the data object is replaced with the local paths and
        /// the drop is allowed, so the target receives real files.
        /// </summary>
        private void MainQueryContinueDrag(object sender, QueryContinueDragEventArgs e)
        {
            if (e.Action == DragAction.Drop)
            {
                Point mousePos = new Point(0, 0);
                GetCursorPos(out mousePos);
                IntPtr ptControl = (IntPtr)WindowFromPoint(mousePos);
                //如果拖回文件列表
                if (ptControl == lvRemoteFile.Handle)
                {
                    e.Action = DragAction.Drop;

                    return;
                }
                e.Action = DragAction.Continue;

                // A new GUID folder for each drag keeps separate drags from writing into the same
                // place.
                string localpath = PublicModule.gstrTempFolder + Guid.NewGuid().ToString();
                Directory.CreateDirectory(localpath);
                List<string> downFiles = new List<string>();
                List<string> localFiles = new List<string>();

                foreach (ListViewItem lvwi in lvRemoteFile.SelectedItems)
                {
                    if (lvwi.Text != "..")
                    {
                        downFiles.Add(lvwi.Name);
                        // Each local path is the row's display text under that folder, which is
                        // where MutiDownloadFile places each top-level file or folder.
                        localFiles.Add(localpath + "\\" + lvwi.Text);
                    }
                }
                pnlProgress.BringToFront();
                // yes is true because the folder is brand new, so no overwrite prompt can
                // interrupt the drag.
                FullYesAll = cancelTransEvent = false;
                MutiDownloadFile(downFiles, localpath, true);
                pnlProgress.Visible = false;
                object data = dataobj.GetData("FileDrop");

                data = localFiles.ToArray();
                dataobj.SetData("FileDrop", data);
                DropBeginer = null;
                e.Action = DragAction.Drop;

            }
        }

        /// <summary>
        /// Mirrors MutiUploadFile in the other direction: phone folders become local folders under
        /// localpath and phone files are pulled beside them, following the same yes, FullYesAll and
        /// cancelTransEvent rules for overwriting and stopping. A cancel seen on entry also unlocks
        /// the form through ChangeFormWorkStatus.
        /// </summary>
        private void MutiDownloadFile(List<string> pathList, string localpath, bool yes)
        {
            if (cancelTransEvent)
            {
                ChangeFormWorkStatus(WorkStatus.Finished, pnlProgress);
                return;
            }
            OperateTypes opType;
            foreach (string path in pathList)
            {
                if (myPhone.IsDirectory(path))
                {
                    bool bYes = yes;
                    // The local folder name is the last phone segment after trailing slashes, so
                    // "/var/logs/" under "C:\Save" becomes "C:\Save\logs".
                    string newlocalpath = localpath + @"\" + Path.GetFileName(path.TrimEnd('/'));
                    if (Directory.Exists(newlocalpath))
                    {
                        if (!FullYesAll && !yes)
                        {
                            pnlProgress.Visible = false;
                            CoverageConfirm.Show(Path.GetFileName(path), false, out opType);
                            switch (opType)
                            {
                                case OperateTypes.Cancel:
                                    pnlProgress.Visible = false;
                                    cancelTransEvent = true;
                                    return;
                                case OperateTypes.No:
                                    yes = false;
                                    continue;
                                case OperateTypes.YesAll:
                                    FullYesAll = true;
                                    break;
                                case OperateTypes.Yes:
                                    bYes = true;
                                    break;
                                default:
                                    break;
                            }
                        }
                    }
                    else
                    {
                        Directory.CreateDirectory(newlocalpath);
                    }
                    List<String> filearea = new List<string>();
                    // Children are listed as full phone paths built from the folder path, a slash
                    // and each name, with subfolders before files.
                    foreach (string s in myPhone.GetDirectories(path))
                    {
                        filearea.Add((path + @"/" + s));
                    }
                    foreach (string s in myPhone.GetFiles(path))
                    {
                        filearea.Add((path + @"/" + s));
                    }
                    MutiDownloadFile(filearea, newlocalpath, bYes);

                    continue;
                }

                //如果是个文件
                //pull
                string prefile = Path.GetFileName(path);
                // Path.Combine puts the file directly in localpath, so "/var/a.txt" lands at
                // "C:\Save\a.txt".
                string filePath = Path.Combine(localpath, prefile);

                if (File.Exists(filePath))
                {
                    // Same prompt rules as for uploads: the panel is hidden before asking, Yes and
                    // Yes to all download, No and any other answer skip the file, and Cancel stops
                    // the batch.
                    if (!FullYesAll && !yes)
                    {
                        pnlProgress.Visible = false;
                        CoverageConfirm.Show(Path.GetFileName(path), false, out opType);
                        switch (opType)
                        {
                            case OperateTypes.Cancel:
                                pnlProgress.Visible = false;
                                cancelTransEvent = true;
                                return;
                            case OperateTypes.No:
                                yes = false;
                                continue;
                            case OperateTypes.YesAll:
                                FullYesAll = true;
                                pnlProgress.Visible = true;
                                if (cancelTransEvent == true)
                                {
                                    pnlProgress.Visible = false;
                                    return;
                                }
                                myPhone.DownFromPhone(path, filePath);
                                continue;
                            case OperateTypes.Yes:
                                if (cancelTransEvent == true)
                                {
                                    pnlProgress.Visible = false;
                                    return;
                                }
                                pnlProgress.Visible = true;
                                myPhone.DownFromPhone(path, filePath);
                                continue;
                            default:
                                continue;
                        }
                    }
                    pnlProgress.Visible = true;
                    myPhone.DownFromPhone(path, filePath);
                    continue;

                }

                // A new local name needs no prompt, but a pending cancel still stops the batch and
                // unlocks the form first.
                if (cancelTransEvent)
                {
                    ChangeFormWorkStatus(WorkStatus.Finished, pnlProgress);
                    return;
                }
                pnlProgress.Visible = true;
                myPhone.DownFromPhone(path, filePath);
            }
        }

        /// <summary>
        /// Refuses to close while a batch or delete is marked as running, because the work loops
        /// still drive the form's controls until they finish.
        /// </summary>
        private void FileManage_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (CurrentWorkStatus == WorkStatus.Start)
            {
                e.Cancel = true;
            }
        }

        /// <summary>
        /// Keeps a single search window: an open FindFileBox is activated instead of creating
        /// another, and a new one receives the current folder path, the phone and this form.
        /// </summary>
        private void OpenFindFileBox()
        {
            foreach (Form item in Application.OpenForms)
            {
                if (item is FindFileBox)
                {
                    item.Activate();
                    return;
                }
            }
            new FindFileBox(remoteFoldTree.SelectedNode.Name, myPhone, this).Show();
        }

        private void FileManage_MouseEnter(object sender, EventArgs e)
        {
            //恢复箭头光标，替换掉桌面iPhone的等状器
            Cursor.Current = Cursors.Default;
        }

        /// <summary>
        /// Same cursor reset on entering the list, whose MouseEnter does not reach the form's own
        /// handler.
        /// </summary>
        private void lvRemoteFile_MouseEnter(object sender, EventArgs e)
        {
            Cursor.Current = Cursors.Default;
        }

        /// <summary>
        /// Opens a folder named by a localized string under "/var/root/Media" and creates it on
        /// first use. Existence is checked again after the create, so a failed create shows a
        /// message instead of navigating.
        /// </summary>
        private void lbtnUSB_Click(object sender, EventArgs e)
        {
            string path = "/var/root/Media/" + PublicClass.iResource.GetString("FileManage.MyUSB");
            if (!myPhone.Exists(path))
            {
                //新建
                BeginChmod();
                myPhone.CreateDirectory(path);
                SaveToChmodFileList(path);

                DoChmod();
            }

            if (myPhone.Exists(path))
            {
                this.GotoiPhonePath(path);
            }
            else
            {
                MessageBox.Show(PublicClass.iResource.GetString("FileManage.MyUSBNotFound"), 
                    PublicClass.iResource.GetString("Message.Title.Info"),MessageBoxButtons.OK,
                    MessageBoxIcon.Hand);
            }

        }

        /// <summary>
        /// Only the size column, index 1, passes true to ListViewSort; every other column passes
        /// false.
        /// </summary>
        private void lvRemoteFile_ColumnClick(object sender, ColumnClickEventArgs e)
        {
            if (e.Column == 1)
            {
                PublicClass.ListViewSort(e.Column, (ListView)sender, true);
            }
            else
                PublicClass.ListViewSort(e.Column, (ListView)sender, false);
        }

        /// <summary>
        /// Blocks label editing when no row other than ".." is selected.
        /// </summary>
        private void lvRemoteFile_BeforeLabelEdit(object sender, LabelEditEventArgs e)
        {
            if (GetRemoteFileFirstSelect() == null)
            {
                e.CancelEdit = true;
            }
        }

        #region 界面设计

        /// <summary>
        /// Holds the components created with it, such as the context menus, image list and picture
        /// buttons, so they are disposed together with the form.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.SplitContainer remoteFileContainer;
        private System.Windows.Forms.TreeView remoteFoldTree;
        private System.Windows.Forms.ListView lvRemoteFile;
        private System.Windows.Forms.ColumnHeader rlvName;
        private System.Windows.Forms.ColumnHeader rlvSize;
        private System.Windows.Forms.ColumnHeader rlvType;
        private System.Windows.Forms.ImageList imageFolders;
        private System.Windows.Forms.ContextMenuStrip popupRemoteTree;
        private System.Windows.Forms.ToolStripMenuItem prtRefresh;
        private System.Windows.Forms.ToolStripMenuItem prtCreateFolder;
        private System.Windows.Forms.ContextMenuStrip popupRemoteFile;
        private System.Windows.Forms.ToolStripMenuItem prfUpLoad;
        private System.Windows.Forms.ToolStripMenuItem prfCreateFolder;
        private System.Windows.Forms.ToolStripMenuItem prfDelee;
        private selmevio.brataNo.ndPictureButton ndPictureButton1;
        internal selmevio.brataNo.ndPictureButton btn_close;
        internal selmevio.brataNo.ndPictureButton btn_maximize;
        internal selmevio.brataNo.ndPictureButton btn_minimize;
        internal System.Windows.Forms.Panel pnlProgress;
        private System.Windows.Forms.Button btnCancel;
        internal System.Windows.Forms.Label lblSingleProgress;
        internal System.Windows.Forms.ProgressBar pgbSingle;
        private selmevio.brataNo.ndPanel ndPanel1;
        private System.Windows.Forms.MenuStrip FileMenu;
        private System.Windows.Forms.ToolStripMenuItem FileMenu_File_CreateFloder;
        private System.Windows.Forms.ToolStripMenuItem FileMenu_File_Close;
        public System.Windows.Forms.ToolStripMenuItem FileMenu_ShortCut;
        private System.Windows.Forms.ToolStripMenuItem FileMenu_Edit_Find;
        public System.Windows.Forms.ToolStripMenuItem FileMenu_File;
        public System.Windows.Forms.ToolStripMenuItem FileMenu_Edit;
        private System.Windows.Forms.ToolStripSeparator t2;
        private System.Windows.Forms.ToolStripSeparator t1;
        private System.Windows.Forms.ToolStripMenuItem FileMenu_Edit_SelectAll;
        private System.Windows.Forms.ToolStripMenuItem FileMenu_Edit_ReverseSelect;
        public System.Windows.Forms.ToolStripMenuItem FileMenu_Edit_ReName;
        public System.Windows.Forms.ToolStripMenuItem FileMenu_Edit_Delete;
        public System.Windows.Forms.ToolStripMenuItem FileMenu_Edit_Download;
        private System.Windows.Forms.ToolStripSeparator ptf1;
        private System.Windows.Forms.ToolStripSeparator ptf2;
        private System.Windows.Forms.ToolStripMenuItem ptfFind;
        public System.Windows.Forms.ToolStripMenuItem ptfDownload;
        public System.Windows.Forms.ToolStripMenuItem ptrReName;
        public System.Windows.Forms.ToolStripMenuItem prtDelete;
        private System.Windows.Forms.ToolStripMenuItem prfDownload;
        private System.Windows.Forms.ToolStripSeparator pfr1;
        private System.Windows.Forms.ToolStripMenuItem prfRename;
        private System.Windows.Forms.ToolStripSeparator pfr2;
        private System.Windows.Forms.ToolStripMenuItem prfSelectAll;
        private System.Windows.Forms.ToolStripMenuItem prfReveseSelect;
        private System.Windows.Forms.ToolStripMenuItem prfProperty;
        private System.Windows.Forms.ToolStripMenuItem prfFind;
        private System.Windows.Forms.ToolStripMenuItem pftcopypath;
        private System.Windows.Forms.ToolStripMenuItem tsmiFileMenuAddCutShort;
        private System.Windows.Forms.ToolStripSeparator toolStripMenuItem1;
        private System.Windows.Forms.ToolStripMenuItem tsmiFileMenuManageCutShort;
        private System.Windows.Forms.ToolStripMenuItem tsmiFileMenuQuickLocate;
        private System.Windows.Forms.ToolStripSeparator toolStripMenuItem2;
        private System.Windows.Forms.Label lblSpaceInfo;
        private selmevio.brataNo.ndPictureButton lbtnUSB;

        /// <summary>
        /// Disposes the designer components, then lets the base form release its controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the layout: a split container inside the browsing panel with the tree on the left
        /// and the list on the right, the menu bar, the progress panel and the window buttons. Most
        /// context and menu items get no Click handler here, because LoadfileMenu attaches the
        /// shared dispatchers at load time. The quick-locate item's Tag is the marker that
        /// FileMenu_ShortCut_Menu_Click checks, and image keys such as "Folder" and "up_folder" are
        /// the ones ShowiPhoneFiles uses.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FileManage));
            this.remoteFileContainer = new System.Windows.Forms.SplitContainer();
            this.remoteFoldTree = new System.Windows.Forms.TreeView();
            this.popupRemoteTree = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.prtRefresh = new System.Windows.Forms.ToolStripMenuItem();
            this.ptfFind = new System.Windows.Forms.ToolStripMenuItem();
            this.ptf1 = new System.Windows.Forms.ToolStripSeparator();
            this.prtCreateFolder = new System.Windows.Forms.ToolStripMenuItem();
            this.prtDelete = new System.Windows.Forms.ToolStripMenuItem();
            this.ptrReName = new System.Windows.Forms.ToolStripMenuItem();
            this.ptf2 = new System.Windows.Forms.ToolStripSeparator();
            this.ptfDownload = new System.Windows.Forms.ToolStripMenuItem();
            this.imageFolders = new System.Windows.Forms.ImageList(this.components);
            this.lvRemoteFile = new System.Windows.Forms.ListView();
            this.rlvName = new System.Windows.Forms.ColumnHeader();
            this.rlvSize = new System.Windows.Forms.ColumnHeader();
            this.rlvType = new System.Windows.Forms.ColumnHeader();
            this.popupRemoteFile = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.prfUpLoad = new System.Windows.Forms.ToolStripMenuItem();
            this.prfDownload = new System.Windows.Forms.ToolStripMenuItem();
            this.pftcopypath = new System.Windows.Forms.ToolStripMenuItem();
            this.prfFind = new System.Windows.Forms.ToolStripMenuItem();
            this.pfr1 = new System.Windows.Forms.ToolStripSeparator();
            this.prfCreateFolder = new System.Windows.Forms.ToolStripMenuItem();
            this.prfDelee = new System.Windows.Forms.ToolStripMenuItem();
            this.prfRename = new System.Windows.Forms.ToolStripMenuItem();
            this.pfr2 = new System.Windows.Forms.ToolStripSeparator();
            this.prfSelectAll = new System.Windows.Forms.ToolStripMenuItem();
            this.prfReveseSelect = new System.Windows.Forms.ToolStripMenuItem();
            this.prfProperty = new System.Windows.Forms.ToolStripMenuItem();
            this.ndPictureButton1 = new selmevio.brataNo.ndPictureButton(this.components);
            this.btn_close = new selmevio.brataNo.ndPictureButton(this.components);
            this.btn_maximize = new selmevio.brataNo.ndPictureButton(this.components);
            this.btn_minimize = new selmevio.brataNo.ndPictureButton(this.components);
            this.pnlProgress = new System.Windows.Forms.Panel();
            this.btnCancel = new System.Windows.Forms.Button();
            this.lblSingleProgress = new System.Windows.Forms.Label();
            this.pgbSingle = new System.Windows.Forms.ProgressBar();
            this.ndPanel1 = new selmevio.brataNo.ndPanel(this.components);
            this.FileMenu = new System.Windows.Forms.MenuStrip();
            this.FileMenu_File = new System.Windows.Forms.ToolStripMenuItem();
            this.FileMenu_File_CreateFloder = new System.Windows.Forms.ToolStripMenuItem();
            this.FileMenu_File_Close = new System.Windows.Forms.ToolStripMenuItem();
            this.FileMenu_Edit = new System.Windows.Forms.ToolStripMenuItem();
            this.FileMenu_Edit_ReName = new System.Windows.Forms.ToolStripMenuItem();
            this.FileMenu_Edit_Delete = new System.Windows.Forms.ToolStripMenuItem();
            this.t2 = new System.Windows.Forms.ToolStripSeparator();
            this.FileMenu_Edit_Find = new System.Windows.Forms.ToolStripMenuItem();
            this.FileMenu_Edit_Download = new System.Windows.Forms.ToolStripMenuItem();
            this.t1 = new System.Windows.Forms.ToolStripSeparator();
            this.FileMenu_Edit_SelectAll = new System.Windows.Forms.ToolStripMenuItem();
            this.FileMenu_Edit_ReverseSelect = new System.Windows.Forms.ToolStripMenuItem();
            this.FileMenu_ShortCut = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmiFileMenuAddCutShort = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmiFileMenuManageCutShort = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripMenuItem1 = new System.Windows.Forms.ToolStripSeparator();
            this.tsmiFileMenuQuickLocate = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripMenuItem2 = new System.Windows.Forms.ToolStripSeparator();
            this.lblSpaceInfo = new System.Windows.Forms.Label();
            this.lbtnUSB = new selmevio.brataNo.ndPictureButton(this.components);
            this.remoteFileContainer.Panel1.SuspendLayout();
            this.remoteFileContainer.Panel2.SuspendLayout();
            this.remoteFileContainer.SuspendLayout();
            this.popupRemoteTree.SuspendLayout();
            this.popupRemoteFile.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ndPictureButton1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btn_close)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btn_maximize)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btn_minimize)).BeginInit();
            this.pnlProgress.SuspendLayout();
            this.ndPanel1.SuspendLayout();
            this.FileMenu.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lbtnUSB)).BeginInit();
            this.SuspendLayout();
            // 
            // remoteFileContainer
            // 
            this.remoteFileContainer.BackColor = System.Drawing.Color.Transparent;
            this.remoteFileContainer.Dock = System.Windows.Forms.DockStyle.Fill;
            this.remoteFileContainer.Location = new System.Drawing.Point(0, 0);
            this.remoteFileContainer.Name = "remoteFileContainer";
            this.remoteFileContainer.Panel1.Controls.Add(this.remoteFoldTree);
            this.remoteFileContainer.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.remoteFileContainer.Panel2.Controls.Add(this.lvRemoteFile);
            this.remoteFileContainer.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.remoteFileContainer.Size = new System.Drawing.Size(817, 454);
            this.remoteFileContainer.SplitterDistance = 272;
            this.remoteFileContainer.TabIndex = 0;
            // 
            // remoteFoldTree
            // 
            this.remoteFoldTree.ContextMenuStrip = this.popupRemoteTree;
            this.remoteFoldTree.Dock = System.Windows.Forms.DockStyle.Fill;
            this.remoteFoldTree.HideSelection = false;
            this.remoteFoldTree.ImageIndex = 0;
            this.remoteFoldTree.ImageList = this.imageFolders;
            this.remoteFoldTree.LabelEdit = true;
            this.remoteFoldTree.Location = new System.Drawing.Point(0, 0);
            this.remoteFoldTree.Name = "remoteFoldTree";
            this.remoteFoldTree.SelectedImageIndex = 0;
            this.remoteFoldTree.Size = new System.Drawing.Size(272, 454);
            this.remoteFoldTree.TabIndex = 0;
            this.remoteFoldTree.AfterLabelEdit += new System.Windows.Forms.NodeLabelEditEventHandler(this.remoteFoldTree_AfterLabelEdit);
            this.remoteFoldTree.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.remoteFoldTree_AfterSelect);
            this.remoteFoldTree.NodeMouseClick += new System.Windows.Forms.TreeNodeMouseClickEventHandler(this.remoteFoldTree_NodeMouseClick);
            this.remoteFoldTree.BeforeLabelEdit += new System.Windows.Forms.NodeLabelEditEventHandler(this.remoteFoldTree_BeforeLabelEdit);
            this.remoteFoldTree.AfterExpand += new System.Windows.Forms.TreeViewEventHandler(this.remoteFoldTree_AfterExpand);
            // 
            // popupRemoteTree
            // 
            this.popupRemoteTree.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.prtRefresh,
            this.ptfFind,
            this.ptf1,
            this.prtCreateFolder,
            this.prtDelete,
            this.ptrReName,
            this.ptf2,
            this.ptfDownload});
            this.popupRemoteTree.Name = "popupTree";
            this.popupRemoteTree.Size = new System.Drawing.Size(149, 148);
            this.popupRemoteTree.Text = "Folder Operations";
            this.popupRemoteTree.Opening += new System.ComponentModel.CancelEventHandler(this.popupRemoteTree_Opening);
            // 
            // prtRefresh
            // 
            this.prtRefresh.Name = "prtRefresh";
            this.prtRefresh.Size = new System.Drawing.Size(148, 22);
            this.prtRefresh.Tag = "刷新";
            this.prtRefresh.Text = "刷新(&F)";
            this.prtRefresh.Click += new System.EventHandler(this.popupRemoteTree_Click);
            // 
            // ptfFind
            // 
            this.ptfFind.Name = "ptfFind";
            this.ptfFind.Size = new System.Drawing.Size(148, 22);
            this.ptfFind.Tag = "查找";
            this.ptfFind.Text = "查找(&F)";
            // 
            // ptf1
            // 
            this.ptf1.Name = "ptf1";
            this.ptf1.Size = new System.Drawing.Size(145, 6);
            // 
            // prtCreateFolder
            // 
            this.prtCreateFolder.Name = "prtCreateFolder";
            this.prtCreateFolder.Size = new System.Drawing.Size(148, 22);
            this.prtCreateFolder.Tag = "新建文件夹";
            this.prtCreateFolder.Text = "新建文件夹(&F)";
            // 
            // prtDelete
            // 
            this.prtDelete.Name = "prtDelete";
            this.prtDelete.Size = new System.Drawing.Size(148, 22);
            this.prtDelete.Tag = "删除";
            this.prtDelete.Text = "删除(&D)";
            // 
            // ptrReName
            // 
            this.ptrReName.Name = "ptrReName";
            this.ptrReName.Size = new System.Drawing.Size(148, 22);
            this.ptrReName.Tag = "重命名";
            this.ptrReName.Text = "重命名(&M)";
            // 
            // ptf2
            // 
            this.ptf2.Name = "ptf2";
            this.ptf2.Size = new System.Drawing.Size(145, 6);
            // 
            // ptfDownload
            // 
            this.ptfDownload.Name = "ptfDownload";
            this.ptfDownload.Size = new System.Drawing.Size(148, 22);
            this.ptfDownload.Tag = "下载";
            this.ptfDownload.Text = "下载";
            // 
            // imageFolders
            // 
            this.imageFolders.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageFolders.ImageStream")));
            this.imageFolders.TransparentColor = System.Drawing.Color.Transparent;
            this.imageFolders.Images.SetKeyName(0, "Folder-App");
            this.imageFolders.Images.SetKeyName(1, "Folder-Audio");
            this.imageFolders.Images.SetKeyName(2, "Folder-Empty");
            this.imageFolders.Images.SetKeyName(3, "Folder-Files");
            this.imageFolders.Images.SetKeyName(4, "Folder-Image");
            this.imageFolders.Images.SetKeyName(5, "Folder-New");
            this.imageFolders.Images.SetKeyName(6, "Folder-Settings");
            this.imageFolders.Images.SetKeyName(7, "Folder-Video");
            this.imageFolders.Images.SetKeyName(8, "iPhone");
            this.imageFolders.Images.SetKeyName(9, "Folder");
            this.imageFolders.Images.SetKeyName(10, "Folder_Open");
            this.imageFolders.Images.SetKeyName(11, "up_folder");
            // 
            // lvRemoteFile
            // 
            this.lvRemoteFile.AllowDrop = true;
            this.lvRemoteFile.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.rlvName,
            this.rlvSize,
            this.rlvType});
            this.lvRemoteFile.ContextMenuStrip = this.popupRemoteFile;
            this.lvRemoteFile.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lvRemoteFile.HideSelection = false;
            this.lvRemoteFile.LabelEdit = true;
            this.lvRemoteFile.Location = new System.Drawing.Point(0, 0);
            this.lvRemoteFile.Name = "lvRemoteFile";
            this.lvRemoteFile.Size = new System.Drawing.Size(541, 454);
            this.lvRemoteFile.SmallImageList = this.imageFolders;
            this.lvRemoteFile.TabIndex = 0;
            this.lvRemoteFile.UseCompatibleStateImageBehavior = false;
            this.lvRemoteFile.View = System.Windows.Forms.View.Details;
            this.lvRemoteFile.AfterLabelEdit += new System.Windows.Forms.LabelEditEventHandler(this.lvRemoteFile_AfterLabelEdit);
            this.lvRemoteFile.DoubleClick += new System.EventHandler(this.lvRemoteFile_DoubleClick);
            this.lvRemoteFile.DragDrop += new System.Windows.Forms.DragEventHandler(this.lvRemoteFile_DragDrop);
            this.lvRemoteFile.MouseEnter += new System.EventHandler(this.lvRemoteFile_MouseEnter);
            this.lvRemoteFile.ColumnClick += new System.Windows.Forms.ColumnClickEventHandler(this.lvRemoteFile_ColumnClick);
            this.lvRemoteFile.DragEnter += new System.Windows.Forms.DragEventHandler(this.lvRemoteFile_DragEnter);
            this.lvRemoteFile.KeyUp += new System.Windows.Forms.KeyEventHandler(this.lvRemoteFile_KeyUp);
            this.lvRemoteFile.BeforeLabelEdit += new System.Windows.Forms.LabelEditEventHandler(this.lvRemoteFile_BeforeLabelEdit);
            this.lvRemoteFile.ItemDrag += new System.Windows.Forms.ItemDragEventHandler(this.lvRemoteFile_ItemDrag);
            // 
            // rlvName
            // 
            this.rlvName.Text = "名称";
            // 
            // rlvSize
            // 
            this.rlvSize.Text = "大小";
            this.rlvSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // rlvType
            // 
            this.rlvType.Text = "类型";
            // 
            // popupRemoteFile
            // 
            this.popupRemoteFile.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.prfUpLoad,
            this.prfDownload,
            this.pftcopypath,
            this.prfFind,
            this.pfr1,
            this.prfCreateFolder,
            this.prfDelee,
            this.prfRename,
            this.pfr2,
            this.prfSelectAll,
            this.prfReveseSelect,
            this.prfProperty});
            this.popupRemoteFile.Name = "popupTree";
            this.popupRemoteFile.Size = new System.Drawing.Size(153, 236);
            this.popupRemoteFile.Text = "Folder Operations";
            this.popupRemoteFile.Opening += new System.ComponentModel.CancelEventHandler(this.popupRemoteFile_Opening);
            // 
            // prfUpLoad
            // 
            this.prfUpLoad.Name = "prfUpLoad";
            this.prfUpLoad.Size = new System.Drawing.Size(152, 22);
            this.prfUpLoad.Tag = "上传文件";
            this.prfUpLoad.Text = "上传文件(&F)";
            // 
            // prfDownload
            // 
            this.prfDownload.Name = "prfDownload";
            this.prfDownload.Size = new System.Drawing.Size(152, 22);
            this.prfDownload.Tag = "下载文件";
            this.prfDownload.Text = "下载文件";
            // 
            // pftcopypath
            // 
            this.pftcopypath.Name = "pftcopypath";
            this.pftcopypath.Size = new System.Drawing.Size(152, 22);
            this.pftcopypath.Tag = "复制路径";
            this.pftcopypath.Text = "复制路径";
            // 
            // prfFind
            // 
            this.prfFind.Name = "prfFind";
            this.prfFind.Size = new System.Drawing.Size(152, 22);
            this.prfFind.Tag = "查找";
            this.prfFind.Text = "查找(&F)";
            // 
            // pfr1
            // 
            this.pfr1.Name = "pfr1";
            this.pfr1.Size = new System.Drawing.Size(149, 6);
            // 
            // prfCreateFolder
            // 
            this.prfCreateFolder.Name = "prfCreateFolder";
            this.prfCreateFolder.Size = new System.Drawing.Size(152, 22);
            this.prfCreateFolder.Tag = "新建文件夹";
            this.prfCreateFolder.Text = "新建文件夹(&F)";
            // 
            // prfDelee
            // 
            this.prfDelee.Name = "prfDelee";
            this.prfDelee.Size = new System.Drawing.Size(152, 22);
            this.prfDelee.Tag = "删除";
            this.prfDelee.Text = "删除(&D)";
            // 
            // prfRename
            // 
            this.prfRename.Name = "prfRename";
            this.prfRename.Size = new System.Drawing.Size(152, 22);
            this.prfRename.Tag = "重命名";
            this.prfRename.Text = "重命名(&M)";
            // 
            // pfr2
            // 
            this.pfr2.Name = "pfr2";
            this.pfr2.Size = new System.Drawing.Size(149, 6);
            // 
            // prfSelectAll
            // 
            this.prfSelectAll.Name = "prfSelectAll";
            this.prfSelectAll.Size = new System.Drawing.Size(152, 22);
            this.prfSelectAll.Tag = "全部选定";
            this.prfSelectAll.Text = "全部选定(&A)";
            // 
            // prfReveseSelect
            // 
            this.prfReveseSelect.Name = "prfReveseSelect";
            this.prfReveseSelect.Size = new System.Drawing.Size(152, 22);
            this.prfReveseSelect.Tag = "反向选定";
            this.prfReveseSelect.Text = "反向选定(&I)";
            this.prfProperty.Name = "prfProperty";
            // 
            // ndPictureButton1
            // 
            this.ndPictureButton1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ndPictureButton1.BackColor = System.Drawing.Color.Transparent;
            this.ndPictureButton1.Cursor = System.Windows.Forms.Cursors.Hand;
            this.ndPictureButton1.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.ndPictureButton1.Image = Properties.Resources.button;
            this.ndPictureButton1.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.ndPictureButton1.LabelText = "退  出";
            this.ndPictureButton1.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.ndPictureButton1.LabelTextColor = System.Drawing.Color.White;
            this.ndPictureButton1.Location = new System.Drawing.Point(711, 532);
            this.ndPictureButton1.MouseDownImage = Properties.Resources.button_d;
            this.ndPictureButton1.MouseHoverImage = Properties.Resources.button_h;
            this.ndPictureButton1.MouseLeaveImage = Properties.Resources.button;
            this.ndPictureButton1.Name = "ndPictureButton1";
            this.ndPictureButton1.ndAutoSize = true;
            this.ndPictureButton1.ndGuiPositionData = "0,0,0,0";
            this.ndPictureButton1.Size = new System.Drawing.Size(118, 34);
            this.ndPictureButton1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.ndPictureButton1.TabIndex = 2;
            this.ndPictureButton1.TabStop = false;
            this.ndPictureButton1.Click += new System.EventHandler(this.ndPictureButton1_Click);
            // 
            // btn_close
            // 
            this.btn_close.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btn_close.BackColor = System.Drawing.Color.Transparent;
            this.btn_close.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btn_close.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btn_close.Image = Properties.Resources.close;
            this.btn_close.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btn_close.LabelText = "";
            this.btn_close.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.btn_close.LabelTextColor = System.Drawing.Color.White;
            this.btn_close.Location = new System.Drawing.Point(818, 5);
            this.btn_close.MouseDownImage = Properties.Resources.close_d;
            this.btn_close.MouseHoverImage = Properties.Resources.close_h;
            this.btn_close.MouseLeaveImage = Properties.Resources.close;
            this.btn_close.Name = "btn_close";
            this.btn_close.ndAutoSize = true;
            this.btn_close.ndGuiPositionData = "0,0,0,0";
            this.btn_close.Size = new System.Drawing.Size(19, 19);
            this.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.btn_close.TabIndex = 44;
            this.btn_close.TabStop = false;
            // 
            // btn_maximize
            // 
            this.btn_maximize.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btn_maximize.BackColor = System.Drawing.Color.Transparent;
            this.btn_maximize.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btn_maximize.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btn_maximize.Image = Properties.Resources.maximize;
            this.btn_maximize.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btn_maximize.LabelText = "";
            this.btn_maximize.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.btn_maximize.LabelTextColor = System.Drawing.Color.White;
            this.btn_maximize.Location = new System.Drawing.Point(799, 5);
            this.btn_maximize.MouseDownImage = Properties.Resources.maximize_d;
            this.btn_maximize.MouseHoverImage = Properties.Resources.maximize_h;
            this.btn_maximize.MouseLeaveImage = Properties.Resources.maximize;
            this.btn_maximize.Name = "btn_maximize";
            this.btn_maximize.ndAutoSize = true;
            this.btn_maximize.ndGuiPositionData = "0,0,0,0";
            this.btn_maximize.Size = new System.Drawing.Size(19, 19);
            this.btn_maximize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.btn_maximize.TabIndex = 43;
            this.btn_maximize.TabStop = false;
            // 
            // btn_minimize
            // 
            this.btn_minimize.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btn_minimize.BackColor = System.Drawing.Color.Transparent;
            this.btn_minimize.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btn_minimize.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btn_minimize.Image = Properties.Resources.minimize;
            this.btn_minimize.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.btn_minimize.LabelText = "";
            this.btn_minimize.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.btn_minimize.LabelTextColor = System.Drawing.Color.White;
            this.btn_minimize.Location = new System.Drawing.Point(780, 5);
            this.btn_minimize.MouseDownImage = Properties.Resources.minimize_d;
            this.btn_minimize.MouseHoverImage = Properties.Resources.minimize_h;
            this.btn_minimize.MouseLeaveImage = Properties.Resources.minimize;
            this.btn_minimize.Name = "btn_minimize";
            this.btn_minimize.ndAutoSize = true;
            this.btn_minimize.ndGuiPositionData = "0,0,0,0";
            this.btn_minimize.Size = new System.Drawing.Size(19, 19);
            this.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.btn_minimize.TabIndex = 42;
            this.btn_minimize.TabStop = false;
            // 
            // pnlProgress
            // 
            this.pnlProgress.BackColor = System.Drawing.Color.Transparent;
            this.pnlProgress.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("pnlProgress.BackgroundImage")));
            this.pnlProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlProgress.Controls.Add(this.btnCancel);
            this.pnlProgress.Controls.Add(this.lblSingleProgress);
            this.pnlProgress.Controls.Add(this.pgbSingle);
            this.pnlProgress.Location = new System.Drawing.Point(290, 202);
            this.pnlProgress.Name = "pnlProgress";
            this.pnlProgress.Size = new System.Drawing.Size(342, 184);
            this.pnlProgress.TabIndex = 45;
            this.pnlProgress.Visible = false;
            // 
            // btnCancel
            // 
            this.btnCancel.Location = new System.Drawing.Point(248, 103);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 2;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // lblSingleProgress
            // 
            this.lblSingleProgress.AutoSize = true;
            this.lblSingleProgress.ForeColor = System.Drawing.Color.White;
            this.lblSingleProgress.Location = new System.Drawing.Point(12, 63);
            this.lblSingleProgress.Name = "lblSingleProgress";
            this.lblSingleProgress.Size = new System.Drawing.Size(53, 12);
            this.lblSingleProgress.TabIndex = 0;
            this.lblSingleProgress.Text = "传送进度";
            // 
            // pgbSingle
            // 
            this.pgbSingle.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pgbSingle.BackColor = System.Drawing.Color.White;
            this.pgbSingle.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(174)))), ((int)(((byte)(205)))), ((int)(((byte)(112)))));
            this.pgbSingle.Location = new System.Drawing.Point(14, 82);
            this.pgbSingle.Name = "pgbSingle";
            this.pgbSingle.Size = new System.Drawing.Size(309, 15);
            this.pgbSingle.TabIndex = 1;
            // 
            // ndPanel1
            // 
            this.ndPanel1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.ndPanel1.BackColor = System.Drawing.Color.Transparent;
            this.ndPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.ndPanel1.Controls.Add(this.remoteFileContainer);
            this.ndPanel1.Location = new System.Drawing.Point(13, 57);
            this.ndPanel1.Name = "ndPanel1";
            this.ndPanel1.ndBackgroundImage = null;
            this.ndPanel1.ndGuiPositionData = "0,0,0,0";
            this.ndPanel1.Size = new System.Drawing.Size(817, 454);
            this.ndPanel1.TabIndex = 46;
            // 
            // FileMenu
            // 
            this.FileMenu.BackColor = System.Drawing.Color.Transparent;
            this.FileMenu.Dock = System.Windows.Forms.DockStyle.None;
            this.FileMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.FileMenu_File,
            this.FileMenu_Edit,
            this.FileMenu_ShortCut});
            this.FileMenu.Location = new System.Drawing.Point(13, 30);
            this.FileMenu.Name = "FileMenu";
            this.FileMenu.Size = new System.Drawing.Size(197, 24);
            this.FileMenu.TabIndex = 47;
            this.FileMenu.Text = "menuStrip1";
            this.FileMenu.MenuActivate += new System.EventHandler(this.FileMenu_MenuActivate);
            // 
            // FileMenu_File
            // 
            this.FileMenu_File.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.FileMenu_File_CreateFloder,
            this.FileMenu_File_Close});
            this.FileMenu_File.Name = "FileMenu_File";
            this.FileMenu_File.Size = new System.Drawing.Size(59, 20);
            this.FileMenu_File.Text = "文件(&F)";
            // 
            // FileMenu_File_CreateFloder
            // 
            this.FileMenu_File_CreateFloder.BackColor = System.Drawing.Color.Transparent;
            this.FileMenu_File_CreateFloder.ImageTransparentColor = System.Drawing.Color.Transparent;
            this.FileMenu_File_CreateFloder.Name = "FileMenu_File_CreateFloder";
            this.FileMenu_File_CreateFloder.Size = new System.Drawing.Size(130, 22);
            this.FileMenu_File_CreateFloder.Tag = "新建文件夹";
            this.FileMenu_File_CreateFloder.Text = "新建文件夹";
            // 
            // FileMenu_File_Close
            // 
            this.FileMenu_File_Close.Name = "FileMenu_File_Close";
            this.FileMenu_File_Close.Size = new System.Drawing.Size(130, 22);
            this.FileMenu_File_Close.Tag = "退出";
            this.FileMenu_File_Close.Text = "退出";
            // 
            // FileMenu_Edit
            // 
            this.FileMenu_Edit.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.FileMenu_Edit_ReName,
            this.FileMenu_Edit_Delete,
            this.t2,
            this.FileMenu_Edit_Find,
            this.FileMenu_Edit_Download,
            this.t1,
            this.FileMenu_Edit_SelectAll,
            this.FileMenu_Edit_ReverseSelect});
            this.FileMenu_Edit.Name = "FileMenu_Edit";
            this.FileMenu_Edit.Size = new System.Drawing.Size(59, 20);
            this.FileMenu_Edit.Text = "编辑(&E)";
            // 
            // FileMenu_Edit_ReName
            // 
            this.FileMenu_Edit_ReName.Name = "FileMenu_Edit_ReName";
            this.FileMenu_Edit_ReName.Size = new System.Drawing.Size(136, 22);
            this.FileMenu_Edit_ReName.Tag = "重命名";
            this.FileMenu_Edit_ReName.Text = "重命名(&M)";
            // 
            // FileMenu_Edit_Delete
            // 
            this.FileMenu_Edit_Delete.Name = "FileMenu_Edit_Delete";
            this.FileMenu_Edit_Delete.Size = new System.Drawing.Size(136, 22);
            this.FileMenu_Edit_Delete.Tag = "删除";
            this.FileMenu_Edit_Delete.Text = "删除(&D)";
            // 
            // t2
            // 
            this.t2.Name = "t2";
            this.t2.Size = new System.Drawing.Size(133, 6);
            // 
            // FileMenu_Edit_Find
            // 
            this.FileMenu_Edit_Find.Name = "FileMenu_Edit_Find";
            this.FileMenu_Edit_Find.Size = new System.Drawing.Size(136, 22);
            this.FileMenu_Edit_Find.Tag = "查找";
            this.FileMenu_Edit_Find.Text = "查找(&F)";
            // 
            // FileMenu_Edit_Download
            // 
            this.FileMenu_Edit_Download.Name = "FileMenu_Edit_Download";
            this.FileMenu_Edit_Download.Size = new System.Drawing.Size(136, 22);
            this.FileMenu_Edit_Download.Tag = "下载文件";
            this.FileMenu_Edit_Download.Text = "下载文件(&G)";
            // 
            // t1
            // 
            this.t1.Name = "t1";
            this.t1.Size = new System.Drawing.Size(133, 6);
            // 
            // FileMenu_Edit_SelectAll
            // 
            this.FileMenu_Edit_SelectAll.Name = "FileMenu_Edit_SelectAll";
            this.FileMenu_Edit_SelectAll.Size = new System.Drawing.Size(136, 22);
            this.FileMenu_Edit_SelectAll.Tag = "全部选定";
            this.FileMenu_Edit_SelectAll.Text = "全部选定(&A)";
            // 
            // FileMenu_Edit_ReverseSelect
            // 
            this.FileMenu_Edit_ReverseSelect.Name = "FileMenu_Edit_ReverseSelect";
            this.FileMenu_Edit_ReverseSelect.Size = new System.Drawing.Size(136, 22);
            this.FileMenu_Edit_ReverseSelect.Tag = "反向选定";
            this.FileMenu_Edit_ReverseSelect.Text = "反向选定(&I)";
            // 
            // FileMenu_ShortCut
            // 
            this.FileMenu_ShortCut.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsmiFileMenuAddCutShort,
            this.tsmiFileMenuManageCutShort,
            this.toolStripMenuItem1,
            this.tsmiFileMenuQuickLocate,
            this.toolStripMenuItem2});
            this.FileMenu_ShortCut.Name = "FileMenu_ShortCut";
            this.FileMenu_ShortCut.Size = new System.Drawing.Size(71, 20);
            this.FileMenu_ShortCut.Text = "收藏夹(&S)";
            // 
            // tsmiFileMenuAddCutShort
            // 
            this.tsmiFileMenuAddCutShort.Name = "tsmiFileMenuAddCutShort";
            this.tsmiFileMenuAddCutShort.Size = new System.Drawing.Size(178, 22);
            this.tsmiFileMenuAddCutShort.Text = "添加到收藏夹...(&Q)";
            this.tsmiFileMenuAddCutShort.Click += new System.EventHandler(this.tsmiFileMenuAddCutShort_Click);
            // 
            // tsmiFileMenuManageCutShort
            // 
            this.tsmiFileMenuManageCutShort.Name = "tsmiFileMenuManageCutShort";
            this.tsmiFileMenuManageCutShort.Size = new System.Drawing.Size(178, 22);
            this.tsmiFileMenuManageCutShort.Text = "整理收藏夹";
            this.tsmiFileMenuManageCutShort.Click += new System.EventHandler(this.tsmiFileMenuManageCutShort_Click);
            // 
            // toolStripMenuItem1
            // 
            this.toolStripMenuItem1.Name = "toolStripMenuItem1";
            this.toolStripMenuItem1.Size = new System.Drawing.Size(175, 6);
            // 
            // tsmiFileMenuQuickLocate
            // 
            this.tsmiFileMenuQuickLocate.Name = "tsmiFileMenuQuickLocate";
            this.tsmiFileMenuQuickLocate.Size = new System.Drawing.Size(178, 22);
            this.tsmiFileMenuQuickLocate.Tag = "jdoe-quickrun";
            this.tsmiFileMenuQuickLocate.Text = "快速定位";
            this.tsmiFileMenuQuickLocate.Click += new System.EventHandler(this.FileMenu_ShortCut_Menu_Click);
            // 
            // toolStripMenuItem2
            // 
            this.toolStripMenuItem2.Name = "toolStripMenuItem2";
            this.toolStripMenuItem2.Size = new System.Drawing.Size(175, 6);
            // 
            // lblSpaceInfo
            // 
            this.lblSpaceInfo.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblSpaceInfo.AutoSize = true;
            this.lblSpaceInfo.BackColor = System.Drawing.Color.Transparent;
            this.lblSpaceInfo.Location = new System.Drawing.Point(177, 542);
            this.lblSpaceInfo.Name = "lblSpaceInfo";
            this.lblSpaceInfo.Size = new System.Drawing.Size(11, 12);
            this.lblSpaceInfo.TabIndex = 48;
            this.lblSpaceInfo.Text = " ";
            // 
            // lbtnUSB
            // 
            this.lbtnUSB.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.lbtnUSB.BackColor = System.Drawing.Color.Transparent;
            this.lbtnUSB.Cursor = System.Windows.Forms.Cursors.Hand;
            this.lbtnUSB.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.lbtnUSB.Image = Properties.Resources.button;
            this.lbtnUSB.LabelFont = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.lbtnUSB.LabelText = "我的移动硬盘";
            this.lbtnUSB.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.lbtnUSB.LabelTextColor = System.Drawing.Color.White;
            this.lbtnUSB.Location = new System.Drawing.Point(587, 533);
            this.lbtnUSB.MouseDownImage = Properties.Resources.button_d;
            this.lbtnUSB.MouseHoverImage = Properties.Resources.button_h;
            this.lbtnUSB.MouseLeaveImage = Properties.Resources.button;
            this.lbtnUSB.Name = "lbtnUSB";
            this.lbtnUSB.ndAutoSize = true;
            this.lbtnUSB.ndGuiPositionData = "0,0,0,0";
            this.lbtnUSB.Size = new System.Drawing.Size(118, 34);
            this.lbtnUSB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.lbtnUSB.TabIndex = 49;
            this.lbtnUSB.TabStop = false;
            this.lbtnUSB.Click += new System.EventHandler(this.lbtnUSB_Click);
            // 
            // FileManage
            // 
            this.AllowDrop = true;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(843, 579);
            this.Controls.Add(this.lbtnUSB);
            this.Controls.Add(this.lblSpaceInfo);
            this.Controls.Add(this.ndPanel1);
            this.Controls.Add(this.btn_close);
            this.Controls.Add(this.btn_maximize);
            this.Controls.Add(this.btn_minimize);
            this.Controls.Add(this.FileMenu);
            this.Controls.Add(this.ndPictureButton1);
            this.Controls.Add(this.pnlProgress);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.KeyPreview = true;
            this.MainMenuStrip = this.FileMenu;
            this.Name = "FileManage";
            this.ndGuiBackground = Properties.Resources.bgr;
            this.ndGuiPositionData = "185,70,39,73";
            this.Resizeable = true;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "FileManage";
            this.TransparencyKey = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(0)))), ((int)(((byte)(198)))));
            this.Load += new System.EventHandler(this.FileManage_Load);
            this.MouseEnter += new System.EventHandler(this.FileManage_MouseEnter);
            this.QueryContinueDrag += new System.Windows.Forms.QueryContinueDragEventHandler(this.MainQueryContinueDrag);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FileManage_FormClosing);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.FileManage_KeyDown);
            this.remoteFileContainer.Panel1.ResumeLayout(false);
            this.remoteFileContainer.Panel2.ResumeLayout(false);
            this.remoteFileContainer.ResumeLayout(false);
            this.popupRemoteTree.ResumeLayout(false);
            this.popupRemoteFile.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ndPictureButton1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btn_close)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btn_maximize)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btn_minimize)).EndInit();
            this.pnlProgress.ResumeLayout(false);
            this.pnlProgress.PerformLayout();
            this.ndPanel1.ResumeLayout(false);
            this.FileMenu.ResumeLayout(false);
            this.FileMenu.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lbtnUSB)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
