using System.Data.OleDb;


namespace selmevio.altaVex
{
    /// <summary>
    /// Spell类
    /// </summary>
    public class Spell
    {
#region Property
#endregion
#region Method
#endregion
    }
}
