/*
 * Carries one progress report: an ID tying it to a conversion, a completion percent, a total time,
 * and the old and new file names.
 */
namespace selmevio.altaVex
{
    public class MessageInfo
    {
        /// <summary>
        /// Sets only the ID, so Percent and TotalTime stay 0 and both names stay empty.
        /// </summary>
        public MessageInfo(int uniqueid)
        {
            this.UniqueID = uniqueid;
        }

        public MessageInfo(int uniqueid, double percent, double totalTime, string oldfileName, string newFileName)
        {
            this.OldFileName = oldfileName;
            this.NewFileName = newFileName;
            this.UniqueID = uniqueid;
            this.Percent = percent;
            this.TotalTime = totalTime;
        }

        public double Percent = 0.0d;

        /// <summary>
        /// 与此信息关联的唯一ID
        /// </summary>
        public int UniqueID = 0;

        public string OldFileName = string.Empty;
        public string NewFileName = string.Empty;
        public double TotalTime = 0;
    }
}
