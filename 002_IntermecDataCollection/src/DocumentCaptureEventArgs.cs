namespace Intermec.DataCollection
{
    using System;


    /// <summary>EventArgs are what users will receive back when an event is generated. This Class holds all of the EventArgs for the Document Capture Imaging Solution.</summary>
    public class DocumentCaptureEventArgs : EventArgs
    {
        /// <summary>The file name associated with the last file saved.</summary>
        public string DocCapFile;

        /// <summary>Flag to determine if the Doc Cap is complete. True is not complete, false is complete.</summary>
        public bool DocCapInProcess;

        
        /// <summary>EventArgs are what users will receive back when an event is generated. This Class holds all of the EventArgs for the Document Capture Imaging Solution.</summary>
        /// <param name="inpDocCapFile">The file name associated with the last file saved.</param>
        /// <param name="inpDocCapInProcess">Flag to determine if the Doc Cap is complete. True is not complete, false is complete.</param>
        public DocumentCaptureEventArgs(
            string inpDocCapFile,
            bool inpDocCapInProcess)
        {
            DocCapFile = inpDocCapFile;
            DocCapInProcess = inpDocCapInProcess;
        }

        ~DocumentCaptureEventArgs()
        {
        }
    }
}
