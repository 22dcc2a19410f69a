namespace Intermec.DataCollection
{
   using System;


   /// <summary>EventArgs are what users will receive back when an event is generated. This Class holds all of the EventArgs for the Document Capture Imaging Solution.</summary>
   public class GuidanceEventArgs : EventArgs
   {
      /// <summary>If true, internal error.</summary>
      public bool InternalError;

      /// <summary>If true, imager is far from document.</summary>
      public bool ImagerFar;

      /// <summary>If true, focus check failure.</summary>
      public bool FocusCheckFailure;

      /// <summary>If true, imager is sharp.</summary>
      public bool ImagerSharp;


      /// <summary>EventArgs are what users will receive back when an event is generated. This Class holds all of the EventArgs for the Document Capture Imaging Solution.</summary>
      /// <param name="inpInternalError">If true, internal error.</param>
      /// <param name="inpImagerFar">If true, imager is far from document.</param>
      /// <param name="inpFocusCheckFailure">If true, focus check failure.</param>
      /// <param name="inpImagerSharp">If true, imager is sharp.</param>
      public GuidanceEventArgs(
                               bool inpInternalError,
                               bool inpImagerFar,
                               bool inpFocusCheckFailure,
                               bool inpImagerSharp)
      {
         InternalError = inpInternalError;
         ImagerFar = inpImagerFar;
         FocusCheckFailure = inpFocusCheckFailure;
         ImagerSharp = inpImagerSharp;
      }

      ~GuidanceEventArgs()
      {
      }
   }
}
