/*
 * Carries the outcome of one operation: a success flag, a status number, a description, any
 * exception and a returned object. A new instance reports failure, with status 0 and a generic
 * retry-later error text. Only Description has a setter, so outside deserialization the other four
 * values keep their constructor defaults.
 */
using System;
namespace selmevio.altaVex
{
	/// <summary>
	/// Serializable lets an instance be copied field by field, for example when it is passed across
	/// a remoting boundary.
	/// </summary>
	[Serializable]
	public class ReturnInfoHelper
	{
		private bool _success;
		private int _statusNum;
		private string _description;
		private Exception _operateException;
        private object _returnObject;

		public ReturnInfoHelper()
		{
			_success=false;
            _statusNum = 0;
            _description = "系统错误，请稍候重试！";//错误
            _operateException = null;
            _returnObject = null;
		}
		/// <summary>
		/// 操作是否成功
		/// </summary>
		public bool Success
		{
			get
			{
				return _success;
			}
		}
		/// <summary>
		/// 状态码，用于与前台程序交互
		/// </summary>
		public int StatusNum
		{
			get
			{
				return _statusNum;
			}
		}
		/// <summary>
		/// 描述
		/// </summary>
		public string Description
		{
			get
			{
				return _description;
			}
			set
			{
				_description = value;
			}
		}
		/// <summary>
		/// 操作中的异常信息
		/// </summary>
		public Exception OperateException
		{
			get
			{
				return _operateException;
			}
		}
        /// <summary>
        /// 操作中返回的对象，可用来操作返回对象
        /// </summary>
        public object ReturnObject
        {
            get
            {
                return _returnObject;
            }
        }
	}
}
