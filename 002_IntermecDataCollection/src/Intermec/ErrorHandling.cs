namespace Intermec
{
    /// <summary>Handles returned errors from the Intermec DLL library.</summary>
    internal class ErrorHandling
    {

        #region constants

        /// <summary>Warning severity (value=2)</summary>
        public const int ITC_WARNING_SEVERITY = 2;

        /// <summary>Success severity. (value=0)</summary>
        public const int ITC_SUCCESS_SEVERITY = 0;

        /// <summary>Informational severity. (value=1)</summary>
        public const int ITC_INFORMATIONAL_SEVERITY = 1;

        /// <summary>Error severity. (value=3)</summary>
        public const int ITC_ERROR_SEVERITY = 3;

        /// <summary>Severity bit position. (value=30)</summary>
        public const byte ITC_SEVERITY_BITPOS = 30;

        /// <summary>Severity position. (value=ITC_ERROR_SEVERITY)</summary>
        public const int ITC_SEVERITYVALUE_ERROR = unchecked((int)0xC0000000);

        /// <summary>Warning. (value=ITC_WARNING_SEVERITY)</summary>
        public const int ITC_SEVERITYVALUE_WARN = unchecked((int)0x80000000);

        /// <summary>Informational event. (value=ITC_INFORMATIONAL_SEVERITY)</summary>
        public const int ITC_SEVERITYVALUE_INFO = 0x40000000 * ITC_INFORMATIONAL_SEVERITY;

        /// <summary>Success (value=ITC_SUCCESS_SEVERITY)</summary>
        public const int ITC_SEVERITYVALUE_SUCCESS = 0x40000000 * ITC_SUCCESS_SEVERITY;

        #endregion


        #region methods

        /// <summary>Is the status OK?</summary>
        /// <param name="dwStatus">Status</param>
        /// <returns>If true, the status is OK.</returns>
        public static bool IsOK(int dwStatus)
        {
            if ((dwStatus & ITC_SEVERITYVALUE_ERROR) != ITC_SEVERITYVALUE_ERROR)
                return true;
            else
                return false;
        }

        /// <summary>Is it a success?</summary>
        /// <param name="dwStatus">Status</param>
        /// <returns>If true, it is a success.</returns>
        public static bool IsSuccess(int dwStatus)
        {
            if ((dwStatus >> ITC_SEVERITY_BITPOS) == ITC_SUCCESS_SEVERITY)
                return true;
            else
                return false;
        }

        /// <summary>Is it an information?</summary>
        /// <param name="dwStatus">Status</param>
        /// <returns>If true, it is an information.</returns>
        public static bool IsInfo(int dwStatus)
        {
            if ((dwStatus >> ITC_SEVERITY_BITPOS) == ITC_INFORMATIONAL_SEVERITY)
                return true;
            else
                return false;
        }

        /// <summary>Is it an warning?</summary>
        /// <param name="dwStatus">Status</param>
        /// <returns>If true, it is an warning.</returns>
        public static bool IsWarning(int dwStatus)
        {
            if (((uint)dwStatus >> ITC_SEVERITY_BITPOS) == ITC_WARNING_SEVERITY)
                return true;
            else
                return false;
        }

        /// <summary>Is it an error?</summary>
        /// <param name="dwStatus">Status</param>
        /// <returns>If true, it is an error.</returns>
        public static bool IsError(int dwStatus)
        {
            if ((dwStatus & ITC_SEVERITYVALUE_ERROR) == ITC_SEVERITYVALUE_ERROR)
                return true;
            else
                return false;
        }

    #endregion
    }
}
