/*
 * Exception for database write failures. It builds its message from msg and args with
 * string.Format and can wrap the cause.
 */
namespace selmevio.altaVex {
    using System;

    public class DbWriteException : ApplicationException {
        /// <summary>
        /// Literal braces in msg must be doubled, or string.Format throws FormatException.
        /// </summary>
        public DbWriteException(Exception e, string msg, params object[] args) : base(string.Format(msg, args), e) {}
        public DbWriteException(string msg, params object[] args) : base(String.Format(msg, args)) {}
    }
}
