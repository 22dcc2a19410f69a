/*
 * Turns negative status codes into exceptions. Assigning hr.hResult stores the code in a static
 * field and, when the code is below zero, picks a message and throws BarcodeReaderException
 * carrying both the code and the text. Zero and positive codes are stored without any error.
 */
using System;

namespace Intermec.DataCollection
{
    /// <summary>
    /// Holds only static state, so the last code and message are shared by every caller in the
    /// process.
    /// </summary>
    class hr
    {
        static String message;
        private static int _lasthResult;
        internal static int hResult
        {
            get
            {
                return _lasthResult;
            }
            // The value is stored before the sign check, so after catching the exception the
            // getter still returns the failing code.
            set
            {
                _lasthResult = value;
                if (_lasthResult < 0)
                {
                    switch (_lasthResult)
                    {     
                        case  -5:
                            message = "Invalid FilterGrid string";
                            break;
                        case -100:
                            // ToString("X") prints a negative int in two's complement, so -100
                            // appears as FFFFFF9C. The default branch uses the same format for any
                            // unlisted negative code.
                            message = "Exception in Barcode COM wrapper hResult " + _lasthResult.ToString("X");
                            break;
                        case -1056702410:
                            message = "Too many instances of BarcodeReader class";
                            break;
                        case -1056702437:
                            message = "Can't process request, insufficient response buffer size";
                            break;
                        case -1051328510:
                            message = "Valid DataLED not present";
                            break;
                        case -1050673148:
                            message = "Timeout for Barcode Reader";
                            break;
                        case -2147467263:
                            message = "Not implemented";
                            break;
                        case -30:
                            message = "Invalid scanner name for ISCP command methods";
                            break;
                        case -1051852800:
                            message = "Invalid scanner name" ;
                            break;
                        default:
                            message = "Exception in Barcode COM wrapper hResult " + _lasthResult.ToString("X");
                            break;
                    }
                    throw new BarcodeReaderException(_lasthResult, message);
                }
            }
        }
    }
    
	/// <summary>
	/// Exceptions raised from BarcodeReader component
	/// </summary>
	public class BarcodeReaderException : Exception
	{
        /// <summary>
        /// This public field is separate from the inherited Exception.HResult property, whose name
        /// differs only in case, so catch blocks read the code here.
        /// </summary>
        public int hResult;
		/// <summary>
		/// Constructor to create BarcodeReaderException
		/// </summary>
		/// <param name="hResult">Error number that was returned by the Barcode Reader API/COM DLLs .</param>
		/// <param name="Message">Gets a message that describes the current Exception.</param>
        public BarcodeReaderException(int hResult, string Message) : base(Message)
        {
            this.hResult = hResult ;  
        }
	}
}
