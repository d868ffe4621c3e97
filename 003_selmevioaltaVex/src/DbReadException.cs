/*
 * Exception for database read failures. Its message is msg passed through string.Format with args,
 * and it can wrap an inner exception.
 */
using System;

namespace selmevio.altaVex {
	public class DbReadException : ApplicationException {
		/// <summary>
		/// Literal braces in msg must be doubled, or string.Format throws FormatException.
		/// </summary>
		public DbReadException(Exception e, string msg, params object[] args) : base(string.Format(msg, args), e) {}
		public DbReadException(string msg, params object[] args) : base(String.Format(msg, args)) {}
	}
}
