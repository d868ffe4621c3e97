/*
 * Shared static helpers for a phone file browser. FormatFileSize and FormatFileSizeForiPhone turn
 * a number into a display string with a unit. GetSubFiles walks the device's folders recursively
 * to collect every file path. writeStringToFile saves text to a local file. PublicClass holds the
 * shared phone connection and resource object, finds an open window by its exact type, and flips a
 * ListView column's sort order and header arrow.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.IO;
using System.Windows.Forms;
using System.Resources;
using selmevio.iPhone;
using selmevio.brataNo;
using System.Drawing.Drawing2D;

namespace selmevio.iPhoneExplorer
{
    #region FileManageSystem

    class PublicClass
    {
        /// <summary>
        /// Shared connection to the phone, held here so every form uses the same instance.
        /// </summary>
        public static iPhone.iPhoneInterface MyiPhone = MyPCSuite.MyPhone;

        public static brataNo.Resource iResource = MyPCSuite.MyResource;

        /// <summary>
        /// 计算时间差（秒级别）
        /// </summary>
        public static double TimerTicks
        {
            get
            {
                // Takes the ticks since midnight and divides by ten million to get seconds. For
                // example, 00:01:30.5 gives 90.5. The value therefore lies between 0 and 86400 and
                // starts again at zero each midnight.
                return System.DateTime.Now.Ticks % System.TimeSpan.TicksPerDay / 1e7;
            }
        }

        /// <summary>
        /// 查找窗体是否已经以该类型初始化，若初始化则返回已初始化的窗体实体
        /// </summary>
        /// <param name="t"></param>
        /// <returns></returns>
        public static Form CheckFormExist(System.Type t)
        {
            foreach (Form f in Application.OpenForms)
            {
                // Types are compared exactly, so an open form of a derived type does not match.
                // When several forms match, the first open one is returned.
                if (f.GetType() == t)
                {
                    return f;
                }
            }
            return null;
        }

        /// <summary>
        ///　设置ListView中列的排序情况
        /// </summary>
        public static void ListViewSort(int Column, ListView objListView,bool sortbytag)
        {

            string down = "▼";
            string up =  "▲";
            // Removes the arrow and padding from every header first, so only the newly sorted
            // column ends up showing an arrow.
            foreach (ColumnHeader column in objListView.Columns)
                column.Text = column.Text.TrimEnd(new char[]{'▼','▲',' '});

            SortOrder so = SortOrder.Ascending;

            ListViewItemComparer lvwItemComp = objListView.ListViewItemSorter as ListViewItemComparer;
            // Sorting the same column again flips the order, for example "Name ▲" becomes "Name
            // ▼". A new column, or a sorter that is not a ListViewItemComparer, starts at
            // Ascending.
            if (lvwItemComp != null)
                if (Column == lvwItemComp.Column)
                {
                    switch (lvwItemComp.SortOrder)
                    {
                        case SortOrder.Ascending:
                            so = SortOrder.Descending;
                            break;
                        case SortOrder.Descending:
                            so = SortOrder.Ascending;
                            break;
                        default:
                            so = SortOrder.None;
                            break;
                    }
                }

            // A column of -1 drops the sorter and leaves all headers without arrows.
            // SortOrder.None adds no arrow but still installs a comparer.
            if (Column != -1)
            {
                switch (so)
                {
                    case SortOrder.Ascending:
                        objListView.Columns[Column].Text += " " + up;
                        break;
                    case SortOrder.Descending:
                        objListView.Columns[Column].Text += " " + down;
                        break;
                }
                objListView.ListViewItemSorter = new ListViewItemComparer(Column, so,sortbytag);
            }
            else
            {
                objListView.ListViewItemSorter = null;
            }

        }
    }

    public class FileManageClass
    {
        /// <summary>
        /// FileManageClass的构造函数
        /// </summary>
        public FileManageClass()
        {
        }

        /// <summary>
        /// 格式化文件大小显示
        /// </summary>>
        /// <param name="FileSize">文件大小</param>
        public static string FormatFileSize(double FileSize)
        {
            // The input is in bytes, and values below 1024 use a format string loaded from the
            // resource object. For example, 1536 becomes "1.50KB" and 5242880 becomes "5.00MB".
            if (FileSize < 1024)
            {
                return string.Format(PublicClass.iResource.GetString("FileManage.FileSize"),FileSize);
            }
            else if (FileSize >= 1024 && FileSize <= 1024 * 1024)
            {
                return string.Format("{0:F2}KB", FileSize / 1024);
            }
            else if (FileSize >= 1024 * 1024 && FileSize <= 1024 * 1024 * 1024)
            {
                return string.Format("{0:F2}MB", FileSize / (1024 * 1024));
            }
            else if (FileSize >= 1024 * 1024 * 1024)
            {
                return string.Format("{0:F2}GB", FileSize / (1024 * 1024 * 1024));
            }
            // Only NaN reaches this line, because every comparison above is false for it.
            return "";
        }

        /// <summary>
        /// 格式化文件大小显示
        /// </summary>>
        /// <param name="FileSize">文件大小</param>
        public static string FormatFileSizeForiPhone(double FileSize)
        {
            // The input is already in kilobytes. For example, 2048 becomes "2.00MB" and 500
            // becomes "500KB".
            if (FileSize < 1024)
            {
                return string.Format("{0}KB", FileSize);
            }
            else if (FileSize >= 1024 && FileSize <= 1024 * 1024)
            {
                return string.Format("{0:F2}MB", FileSize / 1024);
            }
            else if (FileSize >= 1024 * 1024)
            {
                return string.Format("{0:F2}GB", FileSize / (1024 * 1024));
            }
            return "";
        }

        /// <summary>
        /// 获取指定目录中所有子目录中的所有文件完整路径
        /// </summary>
        /// <param name="parentPath">父目录</param>
        /// <param name="PathList">路径记录列表</param>
        public static void GetSubFiles(iPhoneInterface myPhone, string parentPath, List<string> PathList)
        {
            // Each folder's files are added before its subfolders are visited, so paths come out
            // depth-first. The list belongs to the caller and is appended to, never cleared.
            foreach (string file in myPhone.GetFiles(parentPath))
            {
                PathList.Add(parentPath + "/" + file);
            }

            foreach (string dir in myPhone.GetDirectories(parentPath))
            {
                GetSubFiles(myPhone, parentPath + "/" + dir, PathList);
            }
        }

        /// <summary>
        /// 将字符串写入指定文件
        /// </summary>
        /// <param name="wirteString">要写入的字符串</param>
        /// <param name="filePath">要写入的文件路径</param>
        /// <returns></returns>
        public bool writeStringToFile(string wirteString, string filePath)
        {
            try
            {
                FileInfo fi = new FileInfo(filePath);
                DirectoryInfo di = fi.Directory;

                // Creates any missing parent folders so that opening the writer does not fail.
                if (!di.Exists)
                {
                    di.Create();
                }

                // Passing false overwrites an existing file, and the text is written in the
                // system's default ANSI code page.
                using (StreamWriter sw = new StreamWriter(filePath, false, Encoding.Default))
                {
                    sw.Write(wirteString);
                    sw.Flush();
                    return true;
                }
            }
            catch
            {
                // Any failure, such as a bad path or denied access, is reported only as false.
                return false;
            }
        }
    }

    #endregion


    #region Define

    public enum OperateTypes
    {
        Yes = 0,
        YesAll = 1,
        No = 2,
        Cancel = 3
    }

    #endregion

}
