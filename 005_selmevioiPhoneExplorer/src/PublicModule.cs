/*
 * Holds the application and temporary folder paths, each ending in exactly one backslash, and
 * creates the temporary folder on demand.
 */
namespace selmevio.iPhoneExplorer
{
    using System;
    using System.IO;
    using System.Windows.Forms;

    internal class PublicModule
    {
        public static string gstrAppFolder;
        public static string gstrTempFolder;

        static PublicModule()
        {
            string startupPath = Application.StartupPath;
            char[] trimChars = new char[] { '\\' };
            // TrimEnd followed by one appended backslash gives a single separator either way:
            // C:\App and C:\App\ both become C:\App\.
            gstrAppFolder = startupPath.TrimEnd(trimChars) + @"\";
            string tempPath = Path.GetTempPath();
            char[] chArray2 = new char[] { '\\' };
            gstrTempFolder = tempPath.TrimEnd(chArray2) + @"\iPhone PC Suite\";
        }

        /// <summary>
        /// Returns true when the folder already exists or was created, and false if the check or
        /// the creation throws.
        /// </summary>
        public static bool CheckFolder()
        {
            bool flag = false;
            try
            {
                if (!Directory.Exists(gstrTempFolder))
                {
                    Directory.CreateDirectory(gstrTempFolder);
                }
                flag = true;
            }
            catch (Exception)
            {
                flag = false;
            }
            return flag;
        }
    }
}
