using System;
using System.Windows.Forms;
using Intermec.DataCollection;
using Intermec;

namespace Intermec.DataCollection
{
    /// <remarks>
    /// The Class SymbologyException:
    /// SymbologyException extends System.Exception class and overrides its <c>Message</c> 
    /// property with a new <c>Message</c> property that contains both the message 
    /// inherited from the parent class and the error message strings.
    /// </remarks>
    /// <example>
    /// See the <c>try-catch</c> C# language structure.  For example:
    /// <code escaped="true">
    /// try
    /// {
    ///     ... <font color="#008000">//CScannerCtl object</font>.TriggerFeedback = 127;
    /// }
    /// catch(SymbologyException symb_ex)
    /// {
    /// <font color="#008000">//Gets the information from the Message property in</font> 
    /// <font color="#008000">//the SymbologyException object. </font>
    ///     MessageBox.Show(symb_ex.Message);
    /// }
    /// </code>
    /// </example>
    public class SymbologyException : Exception
    {

    ///<summary>The error code for the exception.</summary>
      public int hResult;

      /// <summary>Initializes a new instance of the SymbologyException class.</summary>
      /// <param name="hResult">The error code for the exception.</param>
      /// <param name="Message">The error string for the exception.</param>

      public SymbologyException(int hResult, string Message) : base(Message)
      {
        this.hResult	= hResult;
      }

    }
}
