using System;


namespace Intermec.DataCollection
{
    /// <summary>
    /// Custom exception used for catching ADC Symbology Options Bit Setter errors
    /// </summary>
    public class SymbologyOptionsException : Exception
    {
        /// <summary>
        /// HRESULT that is passed by the Error
        /// </summary>
        public int hResult;

        /// <summary>
        /// Constructor for the SymbologyOptionsException object.
        /// </summary>
        /// <param name="hResult">The DWORD HRESULT is the result of the ADC Ecommand.</param>
        /// <param name="Message">Human readable error message</param>
        public SymbologyOptionsException(int hResult, String Message) : base(Message) { this.hResult = hResult; }
    }
}
