namespace Intermec.DataCollection
{
    using System;


    /// <summary>Handles exceptions for Document Capture </summary>
    public class DocumentCaptureException : Exception
    {
        /// <summary>The result of the exception</summary>
        public int hResult;


        /// <summary>Handles exceptions for Document Capture</summary>
        /// <param name="inputResult">The result of the exception.</param>
        /// <param name="Message">The exception message.</param>
        public DocumentCaptureException(int inputResult, string Message) : base(Message)
        {
            hResult = inputResult;
        }
    }
}
