using System;

namespace PdfSharp
{
    /// <summary>
    /// The exception that is thrown when a PDFsharp error occurs.
    /// </summary>
    public class PdfSharpException : Exception
    {
        /// <summary>
        /// Initializes a new instance of the PdfSharpException class.
        /// </summary>
        public PdfSharpException() { }

        /// <summary>
        /// Initializes a new instance of the PdfSharpException class with a specified error message.
        /// </summary>
        public PdfSharpException(string message) : base(message) { }

        /// <summary>
        /// Initializes a new instance of the PdfSharpException class with a specified error message 
        /// and internal inner exception.
        /// </summary>
        public PdfSharpException(string message, Exception innerException) : base(message, innerException) { }
    }
}
