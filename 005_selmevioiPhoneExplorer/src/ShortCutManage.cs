/*
 * Edits the favourites list kept in Favorites.ini under the application folder. The constructor
 * reads every key and value of the Favorites section into a two-column list view, name then path,
 * and selects the first row. The move, delete and separator buttons change only the in-memory
 * list, and all of them work from currentIndex, which the selection handler and each button keep
 * pointing at the selected row. Nothing reaches the file until Save rewrites it whole in list
 * order; Cancel or the close button leaves the file as it was and the dialog result at Cancel.
 */
using System;
using System.Data;
using System.Text;
using System.Windows.Forms;
using selmevio.brataNo;

namespace selmevio.iPhoneExplorer
{
    public partial class ShortCutManage : GuiBaseForm
    {
        /// <summary>
        /// Index of the selected row, or -1 when the list is empty or nothing has been selected
        /// yet.
        /// </summary>
        private int currentIndex = -1;

        public ShortCutManage()
        {
            InitializeComponent();

            //设置界面
            setInteface();

            // Cancel is the default result, so every way of closing except a successful save
            // reports Cancel to the caller.
            this.DialogResult = DialogResult.Cancel;
            LoadListView(PublicModule.gstrAppFolder + "Favorites.ini");
        }

        #region 设置界面
        /// <summary>
        /// 设置界面
        /// </summary>
        private void setInteface()
        {
            lvColumnName.Text = PublicClass.iResource.GetString("ShortCutManager.lvColumn.Name");
            lvColumnPath.Text = PublicClass.iResource.GetString("ShortCutManager.lvColumn.Path");
            ndBtnOK.LabelText = PublicClass.iResource.GetString("ShortCutManager.btn.Save");
            ndBtnCancel.LabelText = PublicClass.iResource.GetString("ShortCutManager.btn.Cancel");
            ndBtnDeletShortCut.LabelText = PublicClass.iResource.GetString("ShortCutManager.btn.delete");
            ndBtnMoveDown.LabelText = PublicClass.iResource.GetString("ShortCutManager.btn.MoveDown");
            ndBtnMoveUp.LabelText = PublicClass.iResource.GetString("ShortCutManager.btn.MoveUp");
            ndBtnSplitLine.LabelText = PublicClass.iResource.GetString("ShortCutManager.btn.SplictLine");

            //设置title
            this.Text = PublicClass.iResource.GetString("ShortCutManager.Text");
        }
        #endregion

        #region 初始化界面
        private void LoadListView(string filePath)
        {
            IniClass lIni = new IniClass();

            string lPathString = lIni.GetIniSectionAllKey("Favorites", filePath);

            // The key names arrive as one string separated by NUL characters; RemoveEmptyEntries
            // drops the empty piece after the final separator, so "Docs\0Music\0" gives two keys.
            string[] lArrPath = lPathString.Split(new string[] { "\0" }, StringSplitOptions.RemoveEmptyEntries);

            string lShortName = string.Empty;

            foreach (string lString in lArrPath)
            {
                lShortName = lIni.GetIniSectionKey("Favorites", lString, filePath);
                // The key goes in the name column and its value in the path column, both trimmed;
                // save writes them back as key=value.
                this.lvShortCut.Items.Add(new ListViewItem(new string[] { lString.Trim(), lShortName.Trim() }));
            }


            if (lArrPath.Length > 0)
            {
                lvShortCut.Items[0].Selected = true;
                currentIndex = 0;
            }
        }
        #endregion

        #region 关闭对话框
        private void btn_close_Click(object sender, EventArgs e)
        {
            this.Close();
        }
        #endregion

        //上移快捷方式
        private void ndBtnMoveUp_Click(object sender, EventArgs e)
        {
            // Swaps the row with the one above by removing it and inserting it one place higher,
            // so row 2 ends up at index 1; the top row and the no-selection state are left
            // unchanged.
            if (currentIndex > 0)
            {
                lvShortCut.BeginUpdate();
                ListViewItem lCurrentItem = lvShortCut.Items[currentIndex];

                lvShortCut.Items.RemoveAt(currentIndex);
                currentIndex--;
                lvShortCut.Items.Insert(currentIndex, lCurrentItem);
                lCurrentItem.Selected = true;
                lCurrentItem.Focused = true;

                lvShortCut.EndUpdate();
            }
        }

        //下移快捷方式
        private void ndBtnMoveDown_Click(object sender, EventArgs e)
        {
            // The mirror of move up; the last row has nowhere to go, so it stays put.
            if (currentIndex < lvShortCut.Items.Count - 1)
            {
                lvShortCut.BeginUpdate();
                ListViewItem lCurrentItem = lvShortCut.Items[currentIndex];

                lvShortCut.Items.RemoveAt(currentIndex);
                currentIndex++;
                lvShortCut.Items.Insert(currentIndex, lCurrentItem);
                lCurrentItem.Selected = true;
                lCurrentItem.Focused = true;

                lvShortCut.EndUpdate();
            }
        }

        //删除快捷方式
        private void ndBtnDeletShortCut_Click(object sender, EventArgs e)
        {
            if (lvShortCut.Items.Count > 0)
            {
                lvShortCut.Items.RemoveAt(currentIndex);

                if (lvShortCut.Items.Count > 0)
                {
                    // Picks the row to select after a delete: with 5 rows, deleting index 4
                    // selects the new last row (3), deleting index 2 selects the row above (1),
                    // and deleting index 0 selects the row that moved up into slot 0.
                    if (currentIndex >= lvShortCut.Items.Count)
                    {
                        currentIndex = lvShortCut.Items.Count - 1;
                    }
                    else if (currentIndex > 0)
                    {
                        currentIndex--;
                    }
                    else
                    {
                        currentIndex = 0;
                    }
                    lvShortCut.Items[currentIndex].Selected = true;
                    lvShortCut.Items[currentIndex].Focused = true;
                }
                else
                {
                    // The list is now empty, so no row is selected.
                    currentIndex = -1;
                    return;
                }
            }
        }

        #region 保存快捷方式
        private void ndBtnOK_Click(object sender, EventArgs e)
        {
            // Builds the whole file text: the section header, then one name=path line per row in
            // display order, so a separator row is saved as "-=-".
            String lFavPath = "[Favorites]" + "\r\n";
            foreach (ListViewItem lItem in this.lvShortCut.Items)
            {
                lFavPath += lItem.SubItems[0].Text + "=" + lItem.SubItems[1].Text + "\r\n";
            }

            FileManageClass lFile = new FileManageClass();
            if (!lFile.writeStringToFile(lFavPath, PublicModule.gstrAppFolder + "Favorites.ini"))
            {
                // On failure the dialog stays open with its edits, so the user can try saving
                // again.
                MessageBox.Show(PublicClass.iResource.GetString("ShortCutManager.Message.SaveFailure"), PublicClass.iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            else
            {
                this.DialogResult = DialogResult.OK;
                this.Close();
            }
        }
        #endregion

        //取消保存
        private void ndBtnCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void lvShortCut_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Only a real selection updates the index; clearing the selection keeps the last
            // value, so the buttons still act on that row.
            if (lvShortCut.SelectedItems != null && lvShortCut.SelectedItems.Count > 0)
            {
                currentIndex = lvShortCut.SelectedItems[0].Index;
            }
        }

        /// <summary>
        /// 分隔符
        /// </summary>
        private void ndBtnSplitLine_Click(object sender, EventArgs e)
        {
            if (currentIndex == -1)
            {
                // On an empty list the separator goes in at the top.
                currentIndex = 0;
            }
            // The separator is inserted above the current row and then becomes the selected row.
            lvShortCut.Items.Insert(currentIndex, new ListViewItem(new string[] { "-", "-" }));
            lvShortCut.Items[currentIndex].Selected = true;
            lvShortCut.Items[currentIndex].Focused = true;
        }
    }
}
