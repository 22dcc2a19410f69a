namespace Intermec.DataCollection
{
    using System;


    /// <summary>EventArgs are what users will receive back when an event is generated. This Class holds all of the EventArgs for the Document Capture Imaging Solution.</summary>
    public class ErrorEventArgs : EventArgs
    {
        /// <summary>Flag that indicates if you need to Warn about exceeding the storage limit. If true, warning.</summary>
        public bool LimitStorageWarning;

        /// <summary>Flag that indicates if you exceeded the storage limit.</summary>
        public bool ExceedStorageLimit;

        /// <summary>Flag that indicates if the capture session was closed by something other than the ECLImager.CapturingClose() call.</summary>
        public bool CaptureClosed;

        /// <summary>Flag that indicates that the Document Capture Session ended due to an error.</summary>
        public bool CaptureError;

        /// <summary>Flag that indicates if this is a fatal error.</summary>
        public bool FatalError;

        /// <summary>Flag that indicates that there is a file save error.</summary>
        public bool FileSaveError;

        /// <summary>Flag that indicates that there is an error with the image conditioning.</summary>
        public bool ImageConditioningError;

        /// <summary>String that holds the error message.</summary>
        public string ErrorMessage;


        /// <summary>Event arguments for the ErrorEvent notification.</summary>
        /// <param name="LimitStorageWarningData">Flag that indicates if you need to Warn about exceeding the storage limit. If true, warning.</param>
        /// <param name="ExceedStorageLimitData">Flag that indicates if you exceeded the storage limit.</param>
        /// <param name="CaptureClosedData">Flag that indicates if the capture session was closed by something other than the ECLImager.CapturingClose() call.</param>
        /// <param name="CaptureErrorData">Flag that indicates that the Document Capture Session ended due to an error.</param>
        /// <param name="FatalErrorData">Flag that indicates if this is a fatal error.</param>
        /// <param name="FileSaveErrorData">Flag that indicates that there is a file save error.</param>
        /// <param name="ImageConditioningErrorData">Flag that indicates that there is an error with the image conditioning.</param>
        /// <param name="ErrorMessageString">String that holds the error message.</param>
        public ErrorEventArgs(
            bool LimitStorageWarningData,
            bool ExceedStorageLimitData,
            bool CaptureClosedData,
            bool CaptureErrorData,
            bool FatalErrorData,
            bool FileSaveErrorData,
            bool ImageConditioningErrorData,
            string ErrorMessageString)
        {
            LimitStorageWarning = LimitStorageWarningData;
            ExceedStorageLimit = ExceedStorageLimitData;
            CaptureClosed = CaptureClosedData;
            CaptureError = CaptureErrorData;            
            FatalError = FatalErrorData;
            FileSaveError = FileSaveErrorData;
            ImageConditioningError = ImageConditioningErrorData;
            ErrorMessage = ErrorMessageString;
        }

        ~ErrorEventArgs()
        {
        }
    }
}
