namespace Intermec.DataCollection
{
    using System;


    /// <summary>Exception for Image Conditioning Methods.</summary>
    public class ImageConditioningException : Exception
    {
      /// <summary>Holds the exception number.</summary>
        public int hResult;

        /// <summary>Exception for Image Conditioning Methods.</summary>
        /// <param name="inputResult">Exception result.</param>
        /// <param name="Message">Exception message.</param>
        public ImageConditioningException(int inputResult, string Message)
            : base(Message)
        {
            hResult = inputResult;
        }
    }
}
