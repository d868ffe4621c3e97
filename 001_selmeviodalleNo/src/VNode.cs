namespace selmevio.dalleNo
{
    public class VNode
    {

        /// <summary>Inital
        /// </summary>
        /// <param name="nodeName">Node Name</param>
        public VNode(string nodeName)
        {
            this.NodeName = nodeName;
        }
        /// <summary>Inital
        /// </summary>
        /// <param name="nodeName">Node Name</param>
        /// <param name="parameters">Node Parameter</param>
        public VNode(string nodeName, string[] parameters)
        {
            this.NodeName = nodeName;
            this.Parameters = parameters;
        }
        /// <summary>Inital
        /// </summary>
        /// <param name="nodeName">Node Name</param>
        /// <param name="nodeValue">Node value</param>
        public VNode(string nodeName, string nodeValue)
        {
            this.NodeName = nodeName;
            this.NodeValue = nodeValue;
        }
        /// <summary>Inital
        /// </summary>
        /// <param name="nodeName">Node Name</param>
        /// <param name="parameters">Node Parameter</param>
        /// <param name="nodeValue">Node value</param>
        public VNode(string nodeName, string[] parameters, string nodeValue)
        {
            this.NodeName = nodeName;
            this.Parameters = parameters;
            this.NodeValue = nodeValue;
        }

        #region Field

		/// <summary>Node Name
		/// </summary>
		public string NodeName = string.Empty;
		/// <summary>Node Parameter
		/// </summary>
		public string[] Parameters;
		/// <summary>Node value
		/// </summary>
		public string NodeValue = string.Empty;

        #endregion
    }
}
