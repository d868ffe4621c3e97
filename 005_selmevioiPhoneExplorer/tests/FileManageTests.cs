// One test per file manager job (F1-F19), each driving FileManage and its dialogs through their own
// handlers on a copy of the sample phone; modal dialogs are answered from a timer.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using selmevio.brataNo;
using selmevio.iPhoneExplorer;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class FileManageTests : IDisposable
{
    /// <summary>
    /// Private handlers, fields and static members are reached by reflection, so every lookup uses
    /// these flags.
    /// </summary>
    const BindingFlags Any = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.Static;
    /// <summary>
    /// The phone copy is made once and shared by all tests. Because parallel runs are disabled,
    /// tests run one at a time, and those that change shared files put them back.
    /// </summary>
    static readonly string Phone = CopyPhone();
    readonly FileManage fm;

    /// <summary>
    /// Walks up from the output folder to find stubs/iPhone/phone and copies it into a unique temp
    /// folder. It then adds the Docs sample files and publishes the copy through SELMEVIO_PHONE
    /// before any FileManage is built.
    /// </summary>
    static string CopyPhone()
    {
        string dir = AppDomain.CurrentDomain.BaseDirectory;
        while (!Directory.Exists(Path.Combine(dir, "stubs/iPhone/phone"))) dir = Path.GetDirectoryName(dir);
        string phone = Path.Combine(Path.GetTempPath(), "explorer-phone-" + Guid.NewGuid().ToString("N"));
        foreach (string f in Directory.GetFiles(Path.Combine(dir, "stubs/iPhone/phone"), "*", SearchOption.AllDirectories))
        {
            // Cutting off the source root's length keeps each file's relative path under the copy.
            string to = phone + f.Substring(Path.Combine(dir, "stubs/iPhone/phone").Length);
            Directory.CreateDirectory(Path.GetDirectoryName(to));
            File.Copy(f, to);
        }
        Directory.CreateDirectory(phone + "/var/root/Media/Docs/Sub");
        File.WriteAllText(phone + "/var/root/Media/Docs/a.txt", "hello");
        // The 5000 one-byte characters give a 5000-byte file, which F01 expects to be shown as
        // 4.88KB.
        File.WriteAllText(phone + "/var/root/Media/Docs/big.txt", new string('x', 5000));
        File.WriteAllText(phone + "/var/root/Media/Docs/Sub/c.txt", "c");
        Environment.SetEnvironmentVariable("SELMEVIO_PHONE", phone);
        // The test host is the start-up program here: point the app folder and language pack at the test output.
        typeof(FileManage).Assembly.GetType("selmevio.iPhoneExplorer.PublicModule").GetField("gstrAppFolder").SetValue(null, phone + "-app/");
        Directory.CreateDirectory(phone + "-app");
        LoadLanguage();
        return phone;
    }

    // Kept out of CopyPhone: Mono runs MyPCSuite's initializer when it compiles a method that uses it.
    static void LoadLanguage()
    {
        string error = "";
        MyPCSuite.MyResource.LoadLanguagePackAuto(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LangPack"), "en-US", ref error);
    }

    public FileManageTests()
    {
        // Deleting Favorites.ini before each form is built makes FileManage write the default
        // favourites again, which F05 and F07 read.
        File.Delete(Module("gstrAppFolder") + "Favorites.ini");
        fm = new FileManage();
        // The form is shown so its controls exist and the handlers called below can work on them.
        fm.Show();
    }

    public void Dispose() { fm.Close(); fm.Dispose(); }

    /// <summary>
    /// Reads a static string field of PublicModule and turns backslashes into slashes so paths work
    /// on a slash-separated file system.
    /// </summary>
    static string Module(string name) => ((string)typeof(FileManage).Assembly.GetType("selmevio.iPhoneExplorer.PublicModule").GetField(name).GetValue(null)).Replace('\\', '/');
    static object Get(object o, string name) => o.GetType().GetField(name, Any).GetValue(o);
    static object Call(object o, string name, params object[] args) =>
        o.GetType().GetMethods(Any).First(m => m.Name == name && m.GetParameters().Length == args.Length).Invoke(o, args);
    ListView List => (ListView)Get(fm, "lvRemoteFile");
    TreeView Tree => (TreeView)Get(fm, "remoteFoldTree");
    string[] Rows => List.Items.Cast<ListViewItem>().Select(i => i.Text).ToArray();
    /// <summary>
    /// Calls a shared click handler with the menu item as sender, the way a real click reaches it.
    /// </summary>
    void Menu(string handler, string item) => Call(fm, handler, Get(fm, item), EventArgs.Empty);
    /// <summary>
    /// Selects exactly the named rows and clears every other row.
    /// </summary>
    void Select(params string[] names) { foreach (ListViewItem i in List.Items) i.Selected = names.Contains(i.Text); }

    /// <summary>Runs answer on the first open form that match accepts, from a timer that ticks
    /// inside the modal loop of the dialog the next call opens.</summary>
    static void When(Func<Form, bool> match, Action<Form> answer)
    {
        // A Windows Forms timer ticks through the UI message loop, so it keeps running inside the
        // dialog's modal loop. It must be armed before the call that opens the dialog.
        var t = new Timer { Interval = 100 };
        t.Tick += (s, e) =>
        {
            Form f = Application.OpenForms.Cast<Form>().FirstOrDefault(x => x.Visible && match(x));
            // Waits while a WaitForm is open, and stops before answering, so the answer runs only
            // once.
            if (f == null || Application.OpenForms.OfType<WaitForm>().Any()) return;
            t.Stop();
            answer(f);
        };
        t.Start();
    }
    static void When<T>(Action<T> answer) where T : Form => When(f => f is T, f => answer((T)f));
    /// <summary>
    /// Types the text and closes through Finish with OK, as the OK button would.
    /// </summary>
    static void Input(string text) => When<InputBox>(f => { ((TextBox)Get(f, "txtValue")).Text = text; Call(f, "Finish", DialogResult.OK); });
    /// <summary>
    /// Matches message box buttons by caption with the '&amp;' mnemonic marker removed.
    /// </summary>
    static void Press(string button) => When(f => f.GetType().Name == "MessageBoxForm",
        f => f.Controls.OfType<Button>().First(b => b.Text.Replace("&", "") == button).PerformClick());

    [Fact]
    public void F01_BrowsesTreeAndList()
    {
        Assert.Equal("[iPhone]", Tree.Nodes[0].Text);
        Assert.Contains("var", Rows);
        fm.GotoiPhonePath("/var/root/Media/Docs");
        // Ordinal order puts '.' before uppercase 'S' and 'S' before lowercase letters, giving
        // "..", "Sub", "a.txt", "big.txt".
        Assert.Equal(new[] { "..", "Sub", "a.txt", "big.txt" }, Rows.OrderBy(r => r, StringComparer.Ordinal));
        Assert.Equal("..", Rows[0]);
        ListViewItem big = List.Items["/var/root/Media/Docs/big.txt"];
        // 5000 / 1024 = 4.8828, shown to two decimals as 4.88KB.
        Assert.Equal(new[] { "big.txt", "4.88KB", "File" }, big.SubItems.Cast<ListViewItem.ListViewSubItem>().Select(s => s.Text));
        Assert.Equal("Folder", List.Items["/var/root/Media/Docs/Sub"].SubItems[2].Text);
        // Expanding a folder that is not selected leaves the list on the selected one.
        fm.GotoiPhonePath("/var/root/Media");
        string[] media = Rows;
        TreeNode docs = Tree.SelectedNode.Nodes["/var/root/Media/Docs"];
        docs.Expand();
        Assert.Equal("Sub", docs.Nodes[0].Text);
        Assert.Equal(media, Rows);
    }

    [Fact]
    public void F02_OpenDownloadsIntoTempFolder()
    {
        fm.GotoiPhonePath("/var/root/Media/Docs");
        string local = Module("gstrTempFolder") + "a.txt";
        if (File.Exists(local)) File.Delete(local);
        Select("a.txt");
        try { Call(fm, "lvRemoteFile_DoubleClick", List, EventArgs.Empty); }
        catch (TargetInvocationException e) when (e.InnerException is System.ComponentModel.Win32Exception) { } // no desktop to open it with
        // The download has finished before the open step fails, so the local copy can still be
        // checked.
        Assert.Equal("hello", File.ReadAllText(local));
        Select("Sub");
        // Double-clicking a folder row moves the tree to that folder instead of downloading it.
        Call(fm, "lvRemoteFile_DoubleClick", List, EventArgs.Empty);
        Assert.Equal("/var/root/Media/Docs/Sub", Tree.SelectedNode.Name);
    }

    [Fact]
    public void F03_RefreshShowsNewFiles()
    {
        fm.GotoiPhonePath("/var/root/Media/Docs");
        File.WriteAllText(Phone + "/var/root/Media/Docs/new.txt", "n");
        Menu("popupRemoteTree_Click", "prtRefresh");
        Assert.Contains("new.txt", Rows);
        // Removes the extra file so later tests see the original folder.
        File.Delete(Phone + "/var/root/Media/Docs/new.txt");
    }

    [Fact]
    public void F04_GoToTypedPath()
    {
        // Armed first, so the InputBox opened by the quick-locate menu is answered with this path.
        Input("/var/root/Media/Docs/Sub");
        Menu("FileMenu_ShortCut_Menu_Click", "tsmiFileMenuQuickLocate");
        Assert.Equal("/var/root/Media/Docs/Sub", Tree.SelectedNode.Name);
        Assert.Equal(new[] { "..", "c.txt" }, Rows);
    }

    [Fact]
    public void F05_FavouritesMenuFromDefaults()
    {
        string ini = File.ReadAllText(Module("gstrAppFolder") + "Favorites.ini");
        Assert.Contains("&Ringtones=/var/root/Media/iTunes_Control/Ringtones/", ini);
        var menu = (ToolStripMenuItem)Get(fm, "FileMenu_ShortCut");
        // Favourite names keep their '&' mnemonic in the menu text.
        ToolStripItem tones = menu.DropDownItems.Cast<ToolStripItem>().First(i => i.Text == "&UI Sounds");
        tones.PerformClick();
        Assert.Equal("/System/Library/Audio/UISounds", Tree.SelectedNode.Name);
    }

    [Fact]
    public void F06_AddFavourite()
    {
        fm.GotoiPhonePath("/var/root/Media/Docs");
        // Accepts the dialog's defaults, which name the favourite after the current folder.
        When<AddShortCut>(f => Call(f, "ndBtnOK_Click", null, EventArgs.Empty));
        Call(fm, "tsmiFileMenuAddCutShort_Click", null, EventArgs.Empty);
        Assert.Contains("Docs=/var/root/Media/Docs", File.ReadAllText(Module("gstrAppFolder") + "Favorites.ini"));
        var menu = (ToolStripMenuItem)Get(fm, "FileMenu_ShortCut");
        // A new favourite is appended at the end of the menu, with its path in Tag.
        Assert.Equal("/var/root/Media/Docs", menu.DropDownItems.Cast<ToolStripItem>().Last().Tag);
    }

    [Fact]
    public void F07_ManageFavourites()
    {
        When<ShortCutManage>(f =>
        {
            Call(f, "ndBtnDeletShortCut_Click", null, EventArgs.Empty); // &Ringtones goes, &UI Sounds is selected
            Call(f, "ndBtnMoveDown_Click", null, EventArgs.Empty);      // below the wallpaper
            Call(f, "ndBtnSplitLine_Click", null, EventArgs.Empty);     // a separator above it
            Call(f, "ndBtnMoveUp_Click", null, EventArgs.Empty);        // the separator to the top
            Call(f, "ndBtnOK_Click", null, EventArgs.Empty);
        });
        Call(fm, "tsmiFileMenuManageCutShort_Click", null, EventArgs.Empty);
        string[] lines = File.ReadAllLines(Module("gstrAppFolder") + "Favorites.ini");
        Assert.Equal(new[] { "[Favorites]", "-=-", "壁纸=/Library/Wallpaper", "&UI Sounds=/System/Library/Audio/UISounds/", "-=-" }, lines.Take(5));
    }

    [Fact]
    public void F08_UploadDragInWithOverwritePrompt()
    {
        string local = Path.Combine(Path.GetTempPath(), "explorer-up-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(local + "/Pics");
        File.WriteAllText(local + "/Pics/p.jpg", "jpg");
        File.WriteAllText(local + "/a.txt", "new a");
        fm.GotoiPhonePath("/var/root/Media/Docs");
        // Drops a folder and a file; a.txt already exists in Docs, so the overwrite prompt
        // appears.
        var drop = new DragEventArgs(new DataObject(DataFormats.FileDrop, new[] { local + "/Pics", local + "/a.txt" }), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy);
        // Answering No keeps the existing a.txt but still uploads the Pics folder.
        When<CoverageConfirm>(f => Call(f, "btnNo_Click", null, EventArgs.Empty));
        Call(fm, "lvRemoteFile_DragDrop", List, drop);
        Assert.Equal("jpg", File.ReadAllText(Phone + "/var/root/Media/Docs/Pics/p.jpg"));
        Assert.Equal("hello", File.ReadAllText(Phone + "/var/root/Media/Docs/a.txt"));
        Assert.Contains("Pics", Rows);
        // GetAttribute returns the path and its mode; uploaded files get 755.
        Assert.Equal("/var/root/Media/Docs/Pics/p.jpg 755", MyPCSuite.MyPhone.GetAttribute("/var/root/Media/Docs/Pics/p.jpg"));
        // The same drop again, answered Yes to all, overwrites a.txt, which is then restored for
        // later tests.
        When<CoverageConfirm>(f => Call(f, "btnYesAll_Click", null, EventArgs.Empty));
        Call(fm, "lvRemoteFile_DragDrop", List, drop);
        Assert.Equal("new a", File.ReadAllText(Phone + "/var/root/Media/Docs/a.txt"));
        File.WriteAllText(Phone + "/var/root/Media/Docs/a.txt", "hello");
        // The progress panel is hidden again once the upload ends.
        Assert.False(((Panel)Get(fm, "pnlProgress")).Visible);
    }

    [Fact]
    public void F09_DownloadFilesAndFolders()
    {
        string local = Path.Combine(Path.GetTempPath(), "explorer-down-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(local);
        // A folder download is recursive and recreates the folder by name under the local target.
        Call(fm, "DownloadMutiFileFromIphone", new List<string> { "/var/root/Media/Docs" }, local);
        Assert.Equal("c", File.ReadAllText(local + "/Docs/Sub/c.txt"));
        Assert.Equal(5000, new FileInfo(local + "/Docs/big.txt").Length);
    }

    [Fact]
    public void F10_DeleteAfterConfirm()
    {
        Directory.CreateDirectory(Phone + "/var/root/Media/Trash/In");
        File.WriteAllText(Phone + "/var/root/Media/Trash/t.txt", "t");
        fm.GotoiPhonePath("/var/root/Media/Trash");
        Select("In", "t.txt");
        // Armed before the delete menu, so the confirmation is answered No and nothing is removed.
        Press("No");
        Menu("FileMenu_Edit_Click", "FileMenu_Edit_Delete");
        Assert.True(File.Exists(Phone + "/var/root/Media/Trash/t.txt"));
        Select("In", "t.txt");
        Press("Yes");
        Menu("FileMenu_Edit_Click", "FileMenu_Edit_Delete");
        // With Yes, both the folder and the file go, leaving only the parent row.
        Assert.Empty(Directory.GetFileSystemEntries(Phone + "/var/root/Media/Trash"));
        Assert.Equal(new[] { ".." }, Rows);
    }

    [Fact]
    public void F11_RenameInList()
    {
        File.WriteAllText(Phone + "/var/root/Media/Docs/old.txt", "o");
        fm.GotoiPhonePath("/var/root/Media/Docs");
        Select("old.txt");
        // Calls the edit handler directly with the new label, as if the user had finished editing
        // in place.
        Call(fm, "lvRemoteFile_AfterLabelEdit", List, new LabelEditEventArgs(List.SelectedIndices[0], "renamed.txt"));
        Assert.True(File.Exists(Phone + "/var/root/Media/Docs/renamed.txt"));
        Assert.False(File.Exists(Phone + "/var/root/Media/Docs/old.txt"));
        // The item's Name key follows the rename, so later lookups by full path still find it.
        Assert.Equal("/var/root/Media/Docs/renamed.txt", List.SelectedItems[0].Name);
        File.Delete(Phone + "/var/root/Media/Docs/renamed.txt");
        // A renamed tree folder's loaded subfolders open under the new name.
        Directory.CreateDirectory(Phone + "/var/root/Media/Old/Inner");
        File.WriteAllText(Phone + "/var/root/Media/Old/Inner/x.txt", "x");
        fm.GotoiPhonePath("/var/root/Media/Old");
        // The tree folder is renamed on disk together with its contents.
        Call(fm, "remoteFoldTree_AfterLabelEdit", Tree, new NodeLabelEditEventArgs(Tree.SelectedNode, "New"));
        Assert.True(File.Exists(Phone + "/var/root/Media/New/Inner/x.txt"));
        Tree.SelectedNode = Tree.SelectedNode.Nodes[0];
        Assert.Equal(new[] { "..", "x.txt" }, Rows);
        Directory.Delete(Phone + "/var/root/Media/New", true);
    }

    [Fact]
    public void F12_NewFolder()
    {
        fm.GotoiPhonePath("/var/root/Media");
        // The surrounding spaces are trimmed, so the folder is created as "Made".
        Input("  Made  ");
        Menu("FileMenu_File_Click", "FileMenu_File_CreateFloder");
        Assert.True(Directory.Exists(Phone + "/var/root/Media/Made"));
        Assert.Contains("Made", Rows);
    }

    [Fact]
    public void F13_SearchByWildcardsAndGoToHit()
    {
        // Selecting the root makes the search box start at "/".
        Tree.SelectedNode = Tree.Nodes[0];
        Menu("FileMenu_Edit_Click", "FileMenu_Edit_Find");
        var box = Application.OpenForms.OfType<FindFileBox>().Single();
        Assert.EndsWith(" /", ((Label)Get(box, "lblPosition")).Text);
        ((TextBox)Get(box, "txtInput")).Text = "c.t?t;*.JPG";
        Call(box, "btnOK_Click", null, EventArgs.Empty);
        var hits = ((ListView)Get(box, "lvResultFile")).Items.Cast<ListViewItem>().Select(i => i.Text).ToList();
        Assert.Contains("c.txt", hits);
        Assert.Contains("IMG_0001.JPG", hits);
        Assert.DoesNotContain("a.txt", hits);
        var results = (ListView)Get(box, "lvResultFile");
        results.Items.Cast<ListViewItem>().First(i => i.Text == "c.txt").Selected = true;
        // Double-clicking a hit moves the tree to its folder and selects the file in the list.
        Call(box, "lvResultFile_DoubleClick", null, EventArgs.Empty);
        Assert.Equal("/var/root/Media/Docs/Sub", Tree.SelectedNode.Name);
        Assert.Equal("c.txt", List.SelectedItems[0].Text);
        box.Close();
    }

    [Fact]
    public void F14_CopyPath()
    {
        fm.GotoiPhonePath("/var/root/Media/Docs");
        Select("big.txt");
        Menu("popupRemoteFile_Click", "pftcopypath");
        Assert.Equal("/var/root/Media/Docs/big.txt", Clipboard.GetText());
    }

    [Fact]
    public void F15_SelectAllAndInvertSkipParentRow()
    {
        fm.GotoiPhonePath("/var/root/Media/Docs");
        Select("a.txt");
        // Inverting the selection from a.txt selects Sub and big.txt, and never the ".." row.
        Menu("FileMenu_Edit_Click", "FileMenu_Edit_ReverseSelect");
        Assert.Equal(new[] { "Sub", "big.txt" }, List.SelectedItems.Cast<ListViewItem>().Select(i => i.Text));
        Menu("popupRemoteFile_Click", "prfSelectAll");
        // Select all marks the three real rows and leaves ".." unselected.
        Assert.Equal(3, List.SelectedItems.Count);
        Assert.False(List.Items[0].Selected);
    }

    [Fact]
    public void F16_SortByColumn()
    {
        fm.GotoiPhonePath("/var/root/Media/Docs");
        Call(fm, "lvRemoteFile_ColumnClick", List, new ColumnClickEventArgs(1));
        // A second click on the size column sorts descending, so the 5000-byte file comes first.
        Call(fm, "lvRemoteFile_ColumnClick", List, new ColumnClickEventArgs(1));
        Assert.EndsWith("▼", List.Columns[1].Text);
        Assert.Equal("big.txt", List.Items.Cast<ListViewItem>().First().Text);
        // Clicking another column sorts it ascending and clears the arrow from the previous one.
        Call(fm, "lvRemoteFile_ColumnClick", List, new ColumnClickEventArgs(0));
        Assert.EndsWith("▲", List.Columns[0].Text);
        Assert.DoesNotContain("▼", List.Columns[1].Text);
        // Unlike the ordinal order of F01, this name sort puts Sub after the lower-case files,
        // with ".." still on top.
        Assert.Equal(new[] { "..", "a.txt", "big.txt", "Sub" }, Rows);
    }

    [Fact]
    public void F17_MyUsbDiskFolder()
    {
        ((Control)Get(fm, "lbtnUSB")).GetType().GetMethod("OnClick", Any).Invoke(Get(fm, "lbtnUSB"), new object[] { EventArgs.Empty });
        // The click creates the folder when it is missing and selects it in the tree.
        Assert.True(Directory.Exists(Phone + "/var/root/Media/My USB disk"));
        Assert.Equal("/var/root/Media/My USB disk", Tree.SelectedNode.Name);
    }

    [Fact]
    public void F18_DisabledWhileDisconnected()
    {
        var states = new List<bool>();
        var panel = (Control)Get(fm, "ndPanel1");
        panel.EnabledChanged += (s, e) => states.Add(panel.Enabled);
        MyPCSuite.MyPhone.Reboot();
        // Pumps messages for up to 100 × 50 ms = 5 s until the panel has changed state twice.
        for (int i = 0; i < 100 && states.Count < 2; i++) { Application.DoEvents(); System.Threading.Thread.Sleep(50); }
        Assert.Equal(new[] { false, true }, states);
        // The menu bar stays enabled while the panel is disabled and re-enabled.
        Assert.True(((Control)Get(fm, "FileMenu")).Enabled);
    }

    [Fact]
    public void F19_PermissionsFromListMenu()
    {
        fm.GotoiPhonePath("/var/root/Media/Docs");
        Select("a.txt", "Sub");
        string shown = null;
        When<PropertyManage>(f =>
        {
            // With two rows selected, the path box shows a count joined by a non-breaking space,
            // not a path.
            shown = ((TextBox)Get(f, "txtPath")).Text;
            ((TextBox)Get(f, "txtProperty")).Text = "600";
            Call(f, "btnOK_Click", null, EventArgs.Empty);
        });
        ((ToolStripItem)Get(fm, "prfProperty")).PerformClick();
        Assert.Equal("2\u00a0file(s)", shown);
        Assert.Equal("/var/root/Media/Docs/a.txt 600", MyPCSuite.MyPhone.GetAttribute("/var/root/Media/Docs/a.txt"));
        // The new mode also reaches c.txt inside the selected folder Sub.
        Assert.Equal("/var/root/Media/Docs/Sub/c.txt 600", MyPCSuite.MyPhone.GetAttribute("/var/root/Media/Docs/Sub/c.txt"));
    }
}
