namespace selmevio.altaVex
{
    /// <summary>
    /// 执行DOS命名事件处理含糊
    /// </summary>
    /// <param name="sender">监听对象</param>
    /// <param name="ea">事件对象</param>
    public delegate void DataReceivedEventHandler(object sender,
        DataReceivedEventArgs ea);
    /// <summary>
    /// 执行DOS命名事件处理含糊
    /// </summary>
    /// <param name="sender">监听对象</param>
    /// <param name="ea">事件对象</param>
    public delegate void DataReceivedHandler(object sender, string ea);
}
