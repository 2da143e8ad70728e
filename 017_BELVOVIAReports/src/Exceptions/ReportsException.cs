using System;

namespace BELVOVIA.Reports.Exceptions
{
    /// <summary>
    /// Error raised by the report managers while loading a report definition or its data.
    /// </summary>
    public class ReportsException : Exception
    {
        /// <summary>
        /// 
        /// </summary>
        public ReportsException(string message) : base(message)
        {
        }

        /// <summary>
        /// 
        /// </summary>
        public ReportsException(string message, Exception innerException) : base(message, innerException)
        {
        }
    }
}
