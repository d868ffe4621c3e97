namespace selmevio.altaVex.ITunesDB
{
    /// <summary>
    /// Slst类
    /// </summary>
    class Slst
    {

        #region Const
        #endregion

        #region Variable
        #endregion

        #region Property
        #endregion

        #region Method
        #endregion
    }
}
