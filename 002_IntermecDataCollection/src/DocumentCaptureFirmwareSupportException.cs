namespace Intermec.DataCollection
{
    using System;


    /// <summary>Exception to handle firmware support issues.</summary>
    public class DocumentCaptureFirmwareSupportException : Exception
    {
       /// <summary>Exception result</summary>
       public int hResult;


       /// <summary>Exception to handle firmware support issues.</summary>
       /// <param name="inputResult">Exception result.</param>
       /// <param name="Message">Exception message.</param>
        public DocumentCaptureFirmwareSupportException(int inputResult, string Message) : base(Message)
        {
            hResult = inputResult;
        }
    }
}
