namespace Intermec.DataCollection {
	using System;
	using System.IO;
	using System.Text;
	using Microsoft.Win32;	
	using System.Runtime.InteropServices;
	using System.ComponentModel;
	using System.Data;
	using System.Drawing;
	using System.Text.RegularExpressions;
	using System.Threading;	
	using System.Windows.Forms;
	using System.ComponentModel.Design;

    /// <summary>
    /// <para>
    /// The DocumentCapture class provides ways to capture the documents and can be used to capture a simgle document one time,
    /// or set to capture the documents continuously.  DocumentCapture has Capture, Guidance and Error events.  The Capture event will 
    /// provide the captured document absolute path in the event args.  The client will need to retrieve that image
    /// document from the file system. The Guidance event will provide targeting guidance to the operator of how to 
    /// align the document being captured with the velocity lines within the video display. The Error event will notify 
    /// the client of various error conditions.
    /// </para>
    /// <para>The DocumentCapture class also provides several key image conditioning properties.  When capturing some
    /// images, the client may need to use some or all of those properties to conditioning the images.</para>
    /// <para>NOTE: The product must use the Imager Firmware version 1.0 or higher</para>
	/// </summary>    
    public class DocumentCapture : Component {
        /// <summary>
        /// provide second capture setting enumeration value.
        /// </summary> 
        public enum EnableDocumentCaptureValue {
            /// <summary>
            /// Disable
            /// </summary> 
            Disable = 0,
            /// <summary>
            /// Enable with Decodes
            /// </summary> 
            EnableWithDecodes = 1,
            /// <summary>
            /// Enable Without Decodes
            /// </summary> 
            EnableWithoutDecodes = 2
        }

        /// <summary>
        /// provide focus check setting enumeration value.
        /// </summary> 
        public enum FocusCheckValue {
            /// <summary>
            /// Disable
            /// </summary> 
            Disable = 0,
            /// <summary>
            /// Medium
            /// </summary> 
            Medium = 1,
            /// <summary>
            /// High
            /// </summary> 
            High = 2
        }

        /// <summary>
        /// provide Perspective Correction setting enumeration value.
        /// </summary> 
        public enum PerspectiveCorrectionValue {
            /// <summary>
            /// Disable
            /// </summary> 
            Disable = 0,
            /// <summary>
            /// Enable
            /// </summary> 
            Enable = 1
        }

        /// <summary>
        /// provide internal capture attribute ID enumeration.
        /// </summary> 
        private enum CaptureAttributeID {
            PREFIX_DOC_FILE_LOC = 1,
            DOC_FILE_NAME_SPEC = 2,
            FILE_LOC_MEM_LIMIT = 5,
            MAX_FILE_NUM = 8,
            NEXT_FILE_NUM = 11
        }

        const int DOCCAP_CAPTURE_CLOSED =  1;
        const int DOCCAP_CAPTURE_ERROR =   2;
        const int DOCCAP_DOCUMENT_CAPTURE = 5;
        const int DOCCAP_IMAGE_ISCP_EVENT = 6;

        const int DOCCAP_FATAL_ERROR = 7;
        const int DOCCAP_STORAGE_LIMIT_WARNING = 8;
        const int DOCCAP_STORAGE_LIMIT_ERROR = 9;
        const int DOCCAP_FILENAME_SAVE_ERROR = 10;
                
        const uint DOCCAP_EVENT				= 0x50;   // 'P'
        const uint DOCCAP_FAILURE_EVENT		= 0xc3;   // 'c3'         
        const uint DOCCAP_SUCCESS_EVENT		= 0xc5;   // 'c5' 
        const uint DOCCAP_IMAGE_CONDITIONING_ERROR_GID = 0x20;   //   '0x20'
        const uint DOCCAP_IMAGE_CONDITIONING_ERROR_FID  = 0xc1;   //   '0xc1'
        const int SUCCESS = 0;

        /// <summary>
        /// provide DocumentCapture DLL interfaces.
        /// </summary> 
        [System.Runtime.InteropServices.DllImport("ITCImager.DLL")]
        internal static extern int ITCIMAGER_Open();

        [System.Runtime.InteropServices.DllImport("ITCImager.DLL")]
        internal static extern int ITCIMAGER_Close();

        [System.Runtime.InteropServices.DllImport("ITCImager.DLL")]
        internal static extern void SetDocCapRuningStatus(Int32 DocCapStatus);

        [System.Runtime.InteropServices.DllImport("ITCImager.DLL")]
        internal static extern Int32 SetPDCAttribute(Int32 eAttribId, System.Text.StringBuilder szAttribValue);

        [System.Runtime.InteropServices.DllImport("ITCImager.DLL")]
        internal static extern Int32 GetPDCAttribute(Int32 eAttribId, System.Text.StringBuilder szAttribValue, Int32 nMaxBytesInAttribValue, ref Int32 nBytesInAttribValue);

        [System.Runtime.InteropServices.DllImport("ITCImager.DLL")]
        internal static extern Int32 GetPDCImageEvent(Int32 pHandle, ref Int32 eAttribId, Byte[] EventMessage, Int32 nMaxBytesInEventMessage, ref Int32 nBytesInEventMessage);

        [System.Runtime.InteropServices.DllImport("ITCImager.DLL")]
        internal static extern bool GetConfigInfo(Byte[] rgbCommandBuff, int CommandSize, Byte[] retBuffer, ref int retBufferSize);

        [System.Runtime.InteropServices.DllImport("ITCImager.DLL")]
        internal static extern bool SetConfigInfo(Byte[] rgbCommandBuff, int CommandSize);

        [System.Runtime.InteropServices.DllImport("ITCImager.DLL")]
        internal static extern void Image_Close_Only();

        private const double IMAGER_CONSITIONING_VERION_SUPPORT_START = 1.00f;        
        private const uint E_ITCADC_RESPONSE_TOO_BIG = 0xc104001b; 
        private const uint E_ACCESSDENIED = 0x80070005;
        private const uint E_ITCADC_DISABLED_BY_DEVICE_MENAGEMENT = 0xc1600013;       
        //'0xc104001b 	ITCADC RESPONSE TOO BIG
        //'0x80070005 	Access Denied
        //'0xc1600013 	ITCADC DISABLED BY DEVICE MENAGEMENT
        private const int RESERVED_FILE_LENGTH = 4;

        private EnableDocumentCaptureValue PrePDCSetting;
        internal Control FormsCtrl;
        private Thread workerThread;
        private int _InstanceHandle;
        private byte[] ImageSettingCommand;
        private ImageConditioning MDIImageConditioning;
        private bool ImageOpenSuccess;
        private static int numberOfInstance;
        private DocumentCaptureEventArgs docArgs;
        private GuidanceEventArgs guidArgs;
        private ErrorEventArgs ErrorArgs;
        private bool CalledDispose;
        private string message;
        private string _CapturedDocumentLocation;

        /// <summary>
        /// DocumentCaptureEventHandler event is sent to the client to provide the document image file path.
        /// </summary> 
        public event DocumentCaptureEventHandler Capture;

        /// <summary>
        /// DocumentCaptureGuidanceEventHandler event is sent to the client to provide targeting guidance.
        /// </summary> 
        public event DocumentCaptureGuidanceEventHandler Guidance;

        /// <summary>
        /// DocumentCaptureErrorEventHandler event is sent to the client to provide the error information.
        /// </summary> 
        public event DocumentCaptureErrorEventHandler Error;

		// Private Last HRESULT returned from COM interface
		private int _lasthResult = 0;

		// Others.
		private string _FileNameTemplate = "";

		/// <summary>
		/// Constructor.
		/// </summary>
		public DocumentCapture() {

			FormsCtrl = new Control();
			FormsCtrl.CreateControl();
			CalledDispose = false;
			if (numberOfInstance > 0){
               // Allowed only one document capture client
                throw new System.Exception("Only one document capture client allowed");
            }

            _InstanceHandle = 0;
            int rc = ITCIMAGER_Open();
            if (rc == SUCCESS)
            {
                ImageOpenSuccess = true;
                numberOfInstance++;
                try
                {
                    PrePDCSetting = EnableDocumentCapture;
                }
                catch (System.Exception e)
                {
                    System.String message = e.Message;
                    DocCapResult = -3; // document capture is not suported.
                }
                
                int CommandSize = 0;
                CreateImageConditioningCommand (ref CommandSize);
                byte CmdGroupMSB = 0x77;
                byte CmdGroupLSB = 0xC0;
                MDIImageConditioning = new ImageConditioning(ImageSettingCommand, CommandSize, CmdGroupMSB, CmdGroupLSB);
                if (MDIImageConditioning.CurrentImageConditioningVersion >= IMAGER_CONSITIONING_VERION_SUPPORT_START)
                {
                    if (PrePDCSetting == 0)
                    {
                        EnableDocumentCapture = EnableDocumentCaptureValue.EnableWithDecodes;
                    }
                    workerThread = new Thread(new ThreadStart(this.ReadProDocCapData));
                    workerThread.IsBackground = true;
                    workerThread.Start();

                }
                else
                {
                    DocCapResult = -1; // document capture is not suported.
                }
            }            
            else
            {
                ImageOpenSuccess = false;
                if (unchecked((int)E_ACCESSDENIED) == rc)
                {
                    DocCapResult = -4; // A Imager instance already running. Plese close that instance.
                }
                else if (unchecked((int)E_ITCADC_DISABLED_BY_DEVICE_MENAGEMENT) == rc)
                {
                    DocCapResult = -5; // Imager is disabled by policy
                }
                else
                {
                    DocCapResult = -6; // Can not open Imager
                }
            }
		}
  
        void CreateImageConditioningCommand(ref int CommandSize)
        {
            try
            {
                CommandSize = 24;
                ImageSettingCommand = new byte[CommandSize];

                ImageSettingCommand[0] = (byte)119;	// 0x77; //77H  MSB
                ImageSettingCommand[1] = (byte)192;	// 0xC0; //C0H  LSB
                ImageSettingCommand[2] = 0;	//00H  Rsv
                ImageSettingCommand[3] = 20;	//20H  Length of Payload
                ImageSettingCommand[4] = 0;	//00H  Len_MSB
                ImageSettingCommand[5] = 1;	//01H   Len_LSB
                ImageSettingCommand[6] = 0;	//00H
                ImageSettingCommand[7] = 2;	//02H  Number of Pairs
                ImageSettingCommand[8] = 0;	//00H  Rsv
                ImageSettingCommand[9] = 3;	//03H  Tag

                ImageSettingCommand[10] = 0;        //00H  Rsv
                ImageSettingCommand[11] = 5;        //05H  Length
                ImageSettingCommand[12] = 0;        //00H  Rsv
                ImageSettingCommand[13] = 7;        //07H  Capport operator
                ImageSettingCommand[14] = 0;        //00H  Rsv
                ImageSettingCommand[15] = (byte)64;      //40H  Accept all ICAPS
                ImageSettingCommand[16] = 0;        //00H  Rsv
                ImageSettingCommand[17] = 0;        //00H  Rsv
                ImageSettingCommand[18] = (byte)65;      //41H  Accept no ASCII
                ImageSettingCommand[19] = 0;        //00H  Rsv
                ImageSettingCommand[20] = 0;        //00H  Rsv
                ImageSettingCommand[21] = (byte)66;      //42H  Dont teech out of tolerance codes
                ImageSettingCommand[22] = 0;        //00H  Rsv
                ImageSettingCommand[23] = 0;	   //00H  Rsv
            }
            catch (System.Exception e)
            {
                System.String message = e.Message;
                DocCapResult = -2; // Document capture is not suported.                
            }
        }

        private void ReadProDocCapData()
        {
            int Status = 0;
            Byte[] pEventMessage = null;
            int EventMessageLenth = 1024;
            int eAttribId = 0;

            while (Status == 0)
            {
                int nBytesInEventMessage = 0;               
                
                if (pEventMessage == null)
                {
                    pEventMessage = new Byte[EventMessageLenth];
                }
                Status = GetPDCImageEvent(_InstanceHandle, ref eAttribId, pEventMessage, EventMessageLenth, ref nBytesInEventMessage);

                // Read again due to the change of data length
                if (unchecked((int)E_ITCADC_RESPONSE_TOO_BIG) == Status)
                {
                    EventMessageLenth = nBytesInEventMessage;
                    pEventMessage = new Byte[EventMessageLenth];
                    Status = GetPDCImageEvent(_InstanceHandle, ref eAttribId, pEventMessage, EventMessageLenth, ref nBytesInEventMessage);
                }

                // Thread was ended
                if (Status != 0)
                {                    
                    return;
                }                
                
                switch (eAttribId)
                {
                    case DOCCAP_DOCUMENT_CAPTURE:	// Document captured                         
                        if (nBytesInEventMessage > 0)
                        {                            
                            if (Capture != null)
                            {                        
                                if (Status == 0)
                                {
                                    System.String s = System.Text.Encoding.Unicode.GetString(pEventMessage, 0, nBytesInEventMessage);
                                    System.String docLocation = s.Substring(0, s.Length - 1);
                                    // If not null then use it
                                    if ((object)this.docArgs == null)
                                    {
                                        this.docArgs = new DocumentCaptureEventArgs(docLocation, false);
                                    }
                                    try
                                    {
                                        FormsCtrl.Invoke(new EventHandler(this.DocCaptureInfo));
                                    }
                                    catch (System.ArgumentException asynCallException)
                                    {
                                        System.String message = asynCallException.Message;
                                        this.docArgs = null;
                                    }                                
                                }
                                
                            }
                            
                        }
                        else   // no data
                        {
                            if (Error != null)
                            {                                
                                if ((object)this.ErrorArgs == null)
                                {
                                    bool imgErrorFlag = true;
                                    System.String errorMessage = "Can not create image file with current file location and file name";
                                    this.ErrorArgs = new ErrorEventArgs(false, false, false, false, false, imgErrorFlag, false, errorMessage);
                                }
                                try
                                {
                                    FormsCtrl.Invoke(new EventHandler(this.ErrorInfo));
                                }
                                catch (System.ArgumentException asynCallException)
                                {
                                    System.String message = asynCallException.Message;
                                    this.ErrorArgs = null;
                                }
                                catch (System.Exception e)
                                {
                                    System.String message = e.Message;
                                    this.ErrorArgs = null;
                                }
                                
                            }                           
                        }
                        break;
                    case DOCCAP_IMAGE_ISCP_EVENT:
                        // Event source
                        // FailureEvent ---> if (EventGroupID == DOCCAP_EVENT && EventFID == DOCCAP_FAILURE_EVENT)
                        // SuccessEvent ---> if (EventGroupID == DOCCAP_EVENT && EventFID == DOCCAP_SUCCESS_EVENT)
                        // ErrorEvent   ---> if (EventGroupID == DOCCAP_IMAGE_CONDITIONING_ERROR_GID &&
                        //                        EventFID == DOCCAP_IMAGE_CONDITIONING_ERROR_FID )

                        // Check Guidance
                        if (DOCCAP_EVENT == pEventMessage[0] && DOCCAP_FAILURE_EVENT == pEventMessage[1])
                        {
                            bool AiminginBound = false;
                            bool AimingOutofBound = false;
                            bool FocusInbound = false;
                            bool FocusOutofBound = false;
                            if (pEventMessage[5] == 0x03)
                            {
                                AiminginBound = true;
                            }
                            if (pEventMessage[5] == 0x04)
                            {
                                AimingOutofBound = true;
                            }
                            if (pEventMessage[5] == 0x05)
                            {
                                FocusInbound = true;
                            }
                            if (pEventMessage[5] == 0x07)
                            {
                                FocusOutofBound = true;
                            }                           

                            if (Guidance != null)
                            {
                                if ((object)this.guidArgs == null)
                                {
                                    this.guidArgs = new GuidanceEventArgs(AiminginBound, AimingOutofBound, FocusInbound, FocusOutofBound);
                                }
                                try
                                {
                                    FormsCtrl.Invoke(new EventHandler(this.GuidanceInfo));
                                }
                                catch (System.ArgumentException asynCallException)
                                {
                                    System.String message = asynCallException.Message;
                                    this.guidArgs = null;
                                }

                            }
                        }


                        // Check if capture successful
                        if (DOCCAP_EVENT == pEventMessage[0] && DOCCAP_SUCCESS_EVENT == pEventMessage[1])
                        {
                            if (Capture != null && Status == 0)
                            {
                                System.String captureSuccessMessage = "";
                                if ((object)this.docArgs == null)
                                {
                                    this.docArgs = new DocumentCaptureEventArgs(captureSuccessMessage, true);
                                }
                                try
                                {
                                    FormsCtrl.Invoke(new EventHandler(this.DocCaptureInfo));
                                }
                                catch (System.ArgumentException asynCallException)
                                {
                                    System.String message = asynCallException.Message;
                                    this.docArgs = null;
                                }                                
                            }
                                
                        }

                        // Check Image Conditioning
                        if (DOCCAP_IMAGE_CONDITIONING_ERROR_GID == pEventMessage[0] &&
                            DOCCAP_IMAGE_CONDITIONING_ERROR_FID == pEventMessage[1])
                        {
                            bool imageConditioningException = true;
                            System.String errorMessage = "";
                            if (0 == pEventMessage[4])
                            {
                                errorMessage = "Unknown operator ID";
                            }
                            else if (1 == pEventMessage[4])
                            {
                                errorMessage = "Same operator ID appearing more the once";
                            }
                            else if (2 == pEventMessage[4])
                            {
                                errorMessage = "Incompatibles operators";
                            }
                            else if (3 == pEventMessage[4])
                            {
                                errorMessage = "Parameter(s) out of range";
                            }
                            else if (4 == pEventMessage[4])
                            {
                                errorMessage = "Internal error";
                            }

                            if (Error != null)
                            {
                                if ((object)this.ErrorArgs == null)
                                {
                                    this.ErrorArgs = new ErrorEventArgs(false, false, false, false, false, false, imageConditioningException, errorMessage); 
                                }
                                try
                                {
                                    FormsCtrl.Invoke(new EventHandler(this.ErrorInfo));
                                }
                                catch (System.ArgumentException asynCallException)
                                {
                                    System.String message = asynCallException.Message;
                                    this.ErrorArgs = null;
                                }
                                catch (System.Exception e)
                                {
                                    System.String message = e.Message;
                                    this.ErrorArgs = null;
                                }
                               
                            }
                        }
                        break;
                    case DOCCAP_CAPTURE_CLOSED: // Image Capture is closed. eAttribId = 1
                    case DOCCAP_CAPTURE_ERROR:	// An image capture error
                    case DOCCAP_FATAL_ERROR:	// An fatal error. The Image Capture is closed
                    case DOCCAP_STORAGE_LIMIT_WARNING:  // Warning: exceeding the storage memory limit
                    case DOCCAP_STORAGE_LIMIT_ERROR:    // The storage memory limit
                    case DOCCAP_FILENAME_SAVE_ERROR: //Can not save image file with current file location or file name

                        bool storageMemLimitWarning = false;
                        bool storageMemLimitError = false;
                        bool imageCaptrueClosedError = false;
                        bool imageCaptureError = false;
                        bool imageFatalError = false;
                        bool imageFileNemeError = false;
                        bool imageOtherError = false;
                        System.String errorMessage2 = "";
                       
                        if (DOCCAP_STORAGE_LIMIT_WARNING == eAttribId)
                        {
                            storageMemLimitWarning = true;
                            errorMessage2 = "Warning: exceeding the storage memory limit.";
                        }
                        if (DOCCAP_STORAGE_LIMIT_ERROR == eAttribId)
                        {
                            storageMemLimitError = true;
                            errorMessage2 = "Exceed the storage memory limit";
                        }
                        if (DOCCAP_CAPTURE_CLOSED == eAttribId)
                        {
                            imageCaptrueClosedError = true;
                            errorMessage2 = "Image Capture is closed";
                        }
                        if (DOCCAP_CAPTURE_ERROR == eAttribId)
                        {
                            imageCaptureError = true;
                            if (nBytesInEventMessage > 0)
                            {
                                byte[] iscpErrByte = new byte[nBytesInEventMessage];
                                for (int i = 0; i < nBytesInEventMessage; i++)
                                {
                                    iscpErrByte[i] = pEventMessage[nBytesInEventMessage - 1 - i];
                                }
                                errorMessage2 = BitConverter.ToString(iscpErrByte).Replace("-", String.Empty); 
                            }
                            else
                            {
                                errorMessage2 = "An image capture error";
                            }
                            

                        }
                        if (DOCCAP_FATAL_ERROR == eAttribId)
                        {
                            imageFatalError = true;
                            errorMessage2 = "An fatal error. The Image Capture is closed";
                        }
                        if (DOCCAP_FILENAME_SAVE_ERROR == eAttribId)
                        {
                            imageFileNemeError = true;
                            if (nBytesInEventMessage > 0)
                            {
                                errorMessage2 = System.Text.Encoding.Unicode.GetString(pEventMessage, 0, nBytesInEventMessage);
                            }
                            else
                            {
                                errorMessage2 = "Can not save image file with current file location or file name";
                            }
                        }
                                                

                        if (Error != null)
                        {
                            if ((object)this.ErrorArgs == null)
                            {
                                this.ErrorArgs = new ErrorEventArgs(storageMemLimitWarning, storageMemLimitError, imageCaptrueClosedError,
                                imageCaptureError, imageFatalError, imageFileNemeError, imageOtherError, errorMessage2);
                            }
                            try
                            {
                                FormsCtrl.Invoke(new EventHandler(this.ErrorInfo));
                            }
                            catch (System.ArgumentException asynCallException)
                            {
                                System.String message = asynCallException.Message;
                                this.ErrorArgs = null;
                            }
                            catch (System.Exception e)
                            {
                                System.String message = e.Message;
                                this.ErrorArgs = null;
                            }
                        }
                        break;
                    default:
                        break;
                }
                if (DOCCAP_CAPTURE_CLOSED == eAttribId)
                {
                    break;
                }
                else if (DOCCAP_FATAL_ERROR == eAttribId)
                {
                    return;
                }                
            }
        }


        void DocCaptureInfo(object mySender, System.EventArgs myArgs)
        {           
            Capture(this, docArgs);
            docArgs = null;
        }

        void GuidanceInfo(object mySender, System.EventArgs myArgs)
        {           
            Guidance(this, guidArgs);            
            guidArgs = null;
        }

        void ErrorInfo(object mySender, System.EventArgs myArgs)
        {
            Error(this, ErrorArgs);  
            ErrorArgs = null; 
        }

        ~DocumentCapture()
		{
			if (!CalledDispose)
				// Invoke the Dispose method with parameter false and discard any unmanaged resources
				Dispose();
		}

		public void Dispose()
		{
			CalledDispose = true;
			// Call the base class implementation.
			Dispose(true);

			ImageOpenSuccess = false;
			System.GC.SuppressFinalize(this);
		}  
        
		/// <summary>
		/// 
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && ImageOpenSuccess)
			{
                ITCIMAGER_Close();
                numberOfInstance--;
                ImageOpenSuccess = false;
			}

			if(MDIImageConditioning != null)
			{
				MDIImageConditioning = null;
			}

			base.Dispose(disposing);
		}

		/// <summary>
		/// 
		/// </summary>
		private bool TestValues(int value, int min, int max, string PropertieName)
		{
			bool valueOk = true;

			if (value < min || value > max)
			{
				valueOk = false;
				throw new ArgumentException("Invalid Input Exception - Property Name: " + PropertieName
					+ ", allowed value: " + min + " - " + max + ", current Value: " + value);
			}

			return valueOk;
		}

		protected int DocCapResult
		{
			get { return _lasthResult; }
			set
			{
				_lasthResult = value; 

				if (_lasthResult < 0) // error detected
				{
					switch(_lasthResult)
					{
						case -1:
							message = "Document capture requires firmware version 1.0 or higher. Current firmware version is " 
								+ MDIImageConditioning.CurrentImageConditioningVersion + ". Please upgrade the firmware.";
							break;
						case -2:
							message = "Failed creating image conditioning setting command";
							break;
						case -3:
							message = "Document Capture is not supported";
							break;
                        case -4:  //A Imager instance is already running. Please close that instance.
                            message = "A Imager instance is already running. Please close that instance.";
                            break;
                        case -5:  //Imager is disabled by policy
                            message = "Imager is disabled by policy.";
                            break;
                        case -6:  //Can not open Imager
                            message = "Can not open Imager";
                            break;
                        case -8:
							message = "File path exceed 200 characters";
							break;
						case -10:
							message = "Failed get the file location.";
							break;
						case -12:
							message = "Failed set the file location.";
							break;
						case -14:
							message = "Failed get the file name.";
							break;
						case -16:
							message = "Failed set the file name.";
							break;
						case -18:
							message = "Failed get the memory limit.";
							break;
						case -20:
							message = "Failed set the memory limit.";
							break;
						case -22:
							message = "Failed get the Max file number value.";
							break;
						case -24:
							message = "Failed set the Max file number value.";
							break;
						case -26:
							message = "Failed get the next file number value.";
							break;
						case -28:
							message = "Failed set the next file number value.";
							break;
						case -30:
							message = "Failed get the document capture enabling status.";
							break;
						case -32:
							message = "Failed set the document capture enabling value.";
							break;
						case -34:
							message = "Failed get the focus check value.";
							break;
						case -36:
							message = "Failed set the focus check value.";
							break;
						case -38:
							message = "Failed get the image area capture ratio value.";
							break;
						case -40:
							message = "Failed set the image area capture ratio value.";
							break;
						case -42:
							message = "Failed get the Perspective Correction value.";
							break;
						case -44:
							message = "Failed set the Perspective Correction value.";
							break;
						case -46:
							message = "Failed get the illumination level value.";
							break;
						case -48:
							message = "Failed set the illumination level value.";
							break;
						default: 
							message = "Exception in Document Capture COM Interface hResult: " + _lasthResult.ToString("X"); 
							break;
					}

					if (_lasthResult == -1)
					{
						throw new DocumentCaptureFirmwareSupportException(_lasthResult, message);
					}
					else
					{
						throw new DocumentCaptureException(_lasthResult, message);
					}
				}
			}
		}

        /// <summary>
        /// Gets or sets the searching location of captured document. CapturedDocumentLocation defaults to "\\Document Capture". 
        /// </summary> 
        public string CapturedDocumentLocation 
		{ 
			get 
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				int RetStatus = 0;
				string retValue = "";
				RetStatus = RetrieveAttribute((int)CaptureAttributeID.PREFIX_DOC_FILE_LOC, ref retValue);

				if (RetStatus != 0)
				{
					DocCapResult = -10; // Failed get the file location.
				}

				_CapturedDocumentLocation = retValue;
				return _CapturedDocumentLocation; 
			}
			set 
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				try
				{
					int status = 0;
					//  step 1.  trim the incoming data
					string inStr = value.Trim();

					// step 2.  remove any trailing '\' chars
					inStr.Trim();
					string inStrTmp;
					if (inStr.Length > 0)
					{
						while (inStr.EndsWith("\\"))
						{
							inStrTmp = inStr.Remove(inStr.Length - 1, 1);
							inStr = inStrTmp.Trim();
						}

						// Step  3. insure that inStr begines with a '\'                    
						if (!inStr.StartsWith("\\"))
							inStr = "\\" + inStr;

						_CapturedDocumentLocation = inStr;
					}
					
					string outStr = "";
                    int fullPathLenth = 0;
					status = RetrieveAttribute((int)CaptureAttributeID.DOC_FILE_NAME_SPEC, ref outStr);
                    fullPathLenth = (_CapturedDocumentLocation.Length + outStr.Length) + 4;
                    if (fullPathLenth > 200)
					{
                        DocCapResult = -8; // File path exceed 200 characters
                    }
                    else
                    {
                        System.Text.StringBuilder ts = new System.Text.StringBuilder(_CapturedDocumentLocation);
                        status = SetPDCAttribute((int)CaptureAttributeID.PREFIX_DOC_FILE_LOC, ts);
                    }

					if (status != 0)
					{                        
                        DocCapResult = -12; // Failed set the file location.
                    }       
				}
				catch (DocumentCaptureException)
				{
					throw;
				}
				catch (System.Exception e)
				{
					System.String particularError = e.Message;
					DocCapResult = -12; // failed to set the file location.
				}
			}	
            }

        /// <summary>
        /// Gets or sets the file name specification of captured document for building captured document file name. The value of FileNameTemplate defaults to '%c'
        /// it uses the current date and tiem to build the file name such as 20080101235959.Refer the manual for more possible value.
        /// </summary> 
        public string FileNameTemplate 
		{ 
			get 
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				int RetStatus = 0;
				string retValue = "";
				RetStatus = RetrieveAttribute((int)CaptureAttributeID.DOC_FILE_NAME_SPEC, ref retValue);

				if (RetStatus != 0)
				{
					DocCapResult = -14; // Failed get the file name.
				}

				_FileNameTemplate = retValue;
				return _FileNameTemplate; 
			}
			set 
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				try
				{
					int status = 0;
					//  step 1.  trim the incoming data
					string inStr = value.Trim();

					if (inStr.Length > 0)
					{
						_FileNameTemplate = inStr;
					}

					string captureLocation = "";
					int fullPathLenth = 0;
					status = RetrieveAttribute((int)CaptureAttributeID.PREFIX_DOC_FILE_LOC, ref captureLocation);
					fullPathLenth = (_FileNameTemplate.Length + captureLocation.Length) + 4;
					if (fullPathLenth > 200)
					{
						DocCapResult = -8; // File path exceed 200 characters
					}
					else
					{
						System.Text.StringBuilder ts = new System.Text.StringBuilder(_FileNameTemplate);
						status = SetPDCAttribute((int)CaptureAttributeID.DOC_FILE_NAME_SPEC, ts);
					}

					if (status != 0)
					{                        
						DocCapResult = -16; // Failed set the file name.
					}       
				}
				catch (DocumentCaptureException)
				{
					throw;
				}
				catch (System.Exception e)
				{
					System.String particularError = e.Message;
					DocCapResult = -16; // Failed set the file name.
				}
			}	
		}
  
		private int _FolderMemoryLimit;

        /// <summary>
        /// Gets or sets the folder memory limit value for image file. FolderMemoryLimit defaults to 0.
        /// </summary> 
        public int FolderMemoryLimit
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				int RetStatus = 0;
				string retValue = "";
				RetStatus = RetrieveAttribute((int)CaptureAttributeID.FILE_LOC_MEM_LIMIT, ref retValue);
				if (RetStatus != 0)
				{
					DocCapResult = -18; // Failed get the memory limit.
				}

				if (retValue.Length > 0)
				{
					_FolderMemoryLimit = int.Parse(retValue);	
				}
				else
				{
					_FolderMemoryLimit = 0;
				}
				
				return _FolderMemoryLimit;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				try
				{
					int RetStatus = 0;
                    //  step 1.  test valid limit value
                    if (value < 0)
                    {
                        throw new System.Exception("Folder memeory limit value can not be negative.");
                    }
                    else
                    {
                        _FolderMemoryLimit = value;
                    }
                    
				    System.Text.StringBuilder setValue = new System.Text.StringBuilder(_FolderMemoryLimit.ToString());
				    RetStatus = SetPDCAttribute((int)CaptureAttributeID.FILE_LOC_MEM_LIMIT, setValue);

					if (RetStatus != 0)
					{                        
						DocCapResult = -20; // Failed set the memory limit.
					}
				}
				catch (System.Exception e)
				{
					System.String particularError = e.Message;
					DocCapResult = -20; // failed set folder memory limit value.
				}
			}
		}

		private int RetrieveAttribute(int AttriID, ref string OutputString)
		{
			try
			{
				int status = 0;
				int inputLength = 255;
				int retLength = 0;
                System.Text.StringBuilder getValue = new System.Text.StringBuilder(inputLength);				

				status = GetPDCAttribute(AttriID, getValue, inputLength, ref retLength);

				if (unchecked((int)E_ITCADC_RESPONSE_TOO_BIG) == status)
				{
					inputLength = retLength;
					getValue = new System.Text.StringBuilder(inputLength);
					status = GetPDCAttribute(AttriID, getValue, inputLength, ref retLength);
				}

				if (status == 0)
				{
					OutputString = getValue.ToString();
				}

				return status;
			}
			catch (System.Exception your_exception)
			{
				throw new System.Exception("failed on RetrieveAttribute" + your_exception.Message);
			}
		}

		private int MaxFileNumberData;

        /// <summary>
        /// Gets or sets the maximim tatal number of allowed captured document files in last searching location. MaxFileNumber defaults to 100.
        /// </summary> 
        public int MaxFileNumber
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				int RetStatus = 0;
				string retValue = "";
				RetStatus = RetrieveAttribute((int)CaptureAttributeID.MAX_FILE_NUM, ref retValue);
				if (RetStatus != 0)
				{
					DocCapResult = -22; // Failed get the Max file number value.
				}

				if (retValue.Length > 0)
				{
					MaxFileNumberData = int.Parse(retValue);	
				}
				else
				{
					MaxFileNumberData = 0;
				}
				
				return MaxFileNumberData;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				try
				{
					int RetStatus = 0;
                    //  step 1.  test valid Max file number value
                    if (value < 0)
                    {
                        throw new System.Exception("Max file number value can not be negative.");                        
                    }
                    else
                    {
                        MaxFileNumberData = value;
                    }

                    System.Text.StringBuilder setValue = new System.Text.StringBuilder(MaxFileNumberData.ToString());
				    RetStatus = SetPDCAttribute((int)CaptureAttributeID.MAX_FILE_NUM, setValue);

					if (RetStatus != 0)
					{                        
						DocCapResult = -24; // Failed set the Max file number value.
					}
				}
				catch (System.Exception e)
				{
					System.String particularError = e.Message;
					DocCapResult = -24; // failed set Max file number value.
				}
			}
		}

		private int NextFileNumberData;

        /// <summary>
        /// Gets or sets the next file number value for captured document image file. NextFileNumber defaults to 0.
        /// </summary> 
        public int NextFileNumber
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				int RetStatus = 0;
				string retValue = "";
				RetStatus = RetrieveAttribute((int)CaptureAttributeID.NEXT_FILE_NUM, ref retValue);

				if (RetStatus != 0)
				{
					DocCapResult = -26; // Failed read the next file number value.
				}

				if (retValue.Length > 0)
				{
					NextFileNumberData = int.Parse(retValue);	
				}
				else
				{
					NextFileNumberData = 0;
				}
				return NextFileNumberData;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				try
				{
					int RetStatus = 0;
                    //  step 1.  test valid next file number value
                    if (value < 0)
                    {
                        DocCapResult = -28; // Failed set the next file number value.                        
                    }

                    NextFileNumberData = value;
                    
                    System.Text.StringBuilder setValue = new System.Text.StringBuilder(NextFileNumberData.ToString());
				    RetStatus = SetPDCAttribute((int)CaptureAttributeID.NEXT_FILE_NUM, setValue);
					if (RetStatus != 0)
					{                        
						DocCapResult = -28; // Failed set the next file number value.
					}
				}
				catch (System.Exception e)
				{
					System.String particularError = e.Message;
					DocCapResult = -28; // failed set next file number value.
				}
			}
		}

		private EnableDocumentCaptureValue EnableDocumentCaptureData;        

        /// <summary>
        /// Gets or sets the imaging enabling status, which defines the operational behaviour for document capture.EnableDocumentCapture defaults to EnableWithDecodes.
        /// </summary> 
        public EnableDocumentCaptureValue EnableDocumentCapture
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				bool statusOk;
				int InputCommandSize = 2;
				byte[] rgbCommandBuff = new byte[InputCommandSize];
				rgbCommandBuff[0] = (byte)119;
				rgbCommandBuff[1] = (byte)64;
			
				byte[] retBuffer = new byte[1024];
				int retBufferSize = -1;
				statusOk = GetConfigInfo(rgbCommandBuff, InputCommandSize, retBuffer, ref retBufferSize);

				if(statusOk)
				{
					if(retBufferSize > 2)
					{
						EnableDocumentCaptureData = (EnableDocumentCaptureValue) retBuffer[2];
					}
				}
				else
				{
					DocCapResult = -30; // failed read 
				}

				return EnableDocumentCaptureData;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				try
				{
					if (TestValues((int) value, 0, 2, "EnableDocumentCapture"))
					{
						bool statusOk;
						int InputCommandSize = 3;
						byte[] rgbCommandBuff = new byte[InputCommandSize];
						rgbCommandBuff[0] = (byte)119;
						rgbCommandBuff[1] = (byte)64;
						rgbCommandBuff[2] = (byte)value;

						statusOk = SetConfigInfo(rgbCommandBuff, InputCommandSize);

						if(!statusOk)
						{
							DocCapResult = -32; // failed set value
						}
					}
				}
				catch (System.Exception e)
				{
					System.String particularError = e.Message;
					DocCapResult = -32; // failed set value
				}
			}	
		}
		
		private FocusCheckValue FocusCheckData;        

        /// <summary>
        /// Gets or sets the focus check setting, which defines when focus check is available. FocusCheck defaults to High.
        /// </summary> 
        public FocusCheckValue FocusCheck
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				bool statusOk;
				int InputCommandSize = 2;
				byte[] rgbCommandBuff = new byte[InputCommandSize];
				rgbCommandBuff[0] = (byte)119;
				rgbCommandBuff[1] = (byte)68;
			
				byte[] retBuffer = new byte[1024];
				int retBufferSize = -1;
				statusOk = GetConfigInfo(rgbCommandBuff, InputCommandSize, retBuffer, ref retBufferSize);

				if(statusOk)
				{
					if(retBufferSize > 2)
					{
						FocusCheckData = (FocusCheckValue) retBuffer[2];
					}
				}
				else
				{
					DocCapResult = -34; // failed read 
				}

				return FocusCheckData;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				try
				{
					if (TestValues((int) value, 0, 2, "FocusCheck"))
					{
						bool statusOk;
						int InputCommandSize = 3;
						byte[] rgbCommandBuff = new byte[InputCommandSize];
						rgbCommandBuff[0] = (byte)119;
						rgbCommandBuff[1] = (byte)68;
						rgbCommandBuff[2] = (byte)value;

						statusOk = SetConfigInfo(rgbCommandBuff, InputCommandSize);

						if(!statusOk)
						{
							DocCapResult = -36; // failed set value
						}
					}
				}
				catch (System.Exception e)
				{
					System.String particularError = e.Message;
					DocCapResult = -36; // failed set value
				}
			}
		}

		private int ImageAreaCaptureRatioData;

        /// <summary>
        /// Gets or sets the image area capture ratio value in percentage, which defines the maximum percentage of the 
        /// image area capacity allowed to store captured images. ImageAreaCaptureRatio defaults to 30.
        /// 
        /// The value of this property ranges from 0 to 100. Setting this value to 0 disables Image Capture.
        /// </summary> 
        public int ImageAreaCaptureRatio
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				bool statusOk;
				int InputCommandSize = 2;
				byte[] rgbCommandBuff = new byte[InputCommandSize];
				rgbCommandBuff[0] = (byte)119;
				rgbCommandBuff[1] = (byte)72;
			
				byte[] retBuffer = new byte[1024];
				int retBufferSize = -1;
				statusOk = GetConfigInfo(rgbCommandBuff, InputCommandSize, retBuffer, ref retBufferSize);

				if(statusOk)
				{
					if(retBufferSize > 2)
					{
						ImageAreaCaptureRatioData = retBuffer[2];
					}
				}
				else
				{
					DocCapResult = -38; // failed read 
				}

				return ImageAreaCaptureRatioData;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				try
				{
					if (TestValues(value, 0, 100, "ImageAreaCaptureRatio"))
					{
						bool statusOk;
						int InputCommandSize = 3;
						byte[] rgbCommandBuff = new byte[InputCommandSize];
						rgbCommandBuff[0] = (byte)119;
						rgbCommandBuff[1] = (byte)72;
						rgbCommandBuff[2] = (byte)value;

						statusOk = SetConfigInfo(rgbCommandBuff, InputCommandSize);

						if(!statusOk)
						{
							DocCapResult = -40; // failed set value
						}
					}
				}
				catch (System.Exception e)
				{
					System.String particularError = e.Message;
					DocCapResult = -40; // failed set value
				}
			}
		}

		private PerspectiveCorrectionValue PerspectiveCorrectionData;                

        /// <summary>
        /// Gets or sets the perspective correction setting, which defines whether perspective correction is applied to captured images. PerspectiveCorrection defaults to disable.
        /// </summary>         
        public PerspectiveCorrectionValue PerspectiveCorrection
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				bool statusOk;
				int InputCommandSize = 2;
				byte[] rgbCommandBuff = new byte[InputCommandSize];
				rgbCommandBuff[0] = (byte)119;
				rgbCommandBuff[1] = (byte)80;
			
				byte[] retBuffer = new byte[1024];
				int retBufferSize = -1;
				statusOk = GetConfigInfo(rgbCommandBuff, InputCommandSize, retBuffer, ref retBufferSize);

				if(statusOk)
				{
					if(retBufferSize > 2)
					{
						PerspectiveCorrectionData = (PerspectiveCorrectionValue) retBuffer[2];
					}
				}
				else
				{
					DocCapResult = -42; // failed read 
				}

				return PerspectiveCorrectionData;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				try
				{
					if (TestValues((int) value, 0, 1, "PerspectiveCorrection"))
					{
						bool statusOk;
						int InputCommandSize = 3;
						byte[] rgbCommandBuff = new byte[InputCommandSize];
						rgbCommandBuff[0] = (byte)119;
						rgbCommandBuff[1] = (byte)80;
						rgbCommandBuff[2] = (byte)value;
						
						statusOk = SetConfigInfo(rgbCommandBuff, InputCommandSize);

						if(!statusOk)
						{
							DocCapResult = -44; // failed set value
						}
					}
				}
				catch (System.Exception e)
				{
					System.String particularError = e.Message;
					DocCapResult = -44; // failed set value
				}
			}	
		}

		private int IllumLevel;

        /// <summary>
        /// Gets or sets the illumination level value in percentage. IlluminationLevel defaults to 0.
        /// </summary>         
        public int IlluminationLevel
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				bool statusOk;
				int InputCommandSize = 2;
				byte[] rgbCommandBuff = new byte[InputCommandSize];
				rgbCommandBuff[0] = (byte)123;
				rgbCommandBuff[1] = (byte)70;
			
				byte[] retBuffer = new byte[1024];
				int retBufferSize = -1;
				statusOk = GetConfigInfo(rgbCommandBuff, InputCommandSize, retBuffer, ref retBufferSize);

				if(statusOk)
				{
					if(retBufferSize > 2)
					{
						IllumLevel = retBuffer[2];
					}
				}
				else
				{
					DocCapResult = -46; // failed read 
				}

				return IllumLevel;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				try
				{
					if (TestValues(value, 0, 100, "IlluminationLevel"))
					{
						bool statusOk;
						int InputCommandSize = 3;
						byte[] rgbCommandBuff = new byte[InputCommandSize];
						rgbCommandBuff[0] = (byte)123;
						rgbCommandBuff[1] = (byte)70;
						rgbCommandBuff[2] = (byte)value;						

						statusOk = SetConfigInfo(rgbCommandBuff, InputCommandSize);

						if(!statusOk)
						{
							DocCapResult = -48; // failed set value
						}
					}
				}
				catch (System.Exception e)
				{
					System.String particularError = e.Message;
					DocCapResult = -48; // failed set value
				}
			}
		}

        /// <summary>
        /// Gets or sets the current contrast enhancement level.
        /// ContrastEnhancement defaults to Disable.
        /// </summary> 
        public ImageConditioning.ContrastEnhancementValue ContrastEnhancement
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				return MDIImageConditioning.ContrastEnhancement;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				MDIImageConditioning.ContrastEnhancement = value;
			}
		}

        /// <summary>
        /// Gets or sets the current text enhancement level.
        /// TextEnhancement defaults to Disable.
        /// </summary> 
        public ImageConditioning.TextEnhancementValue TextEnhancement
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				return MDIImageConditioning.TextEnhancement;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				MDIImageConditioning.TextEnhancement = value;
			}
		}

        /// <summary>
        /// Gets or sets the current image rotation level.
        /// ImageRotation defaults to Disable.
        /// </summary> 
        public ImageConditioning.ImageRotationValue ImageRotation
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				return MDIImageConditioning.ImageRotation;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				MDIImageConditioning.ImageRotation = value;
			}
		}

        /// <summary>
        /// Gets or sets the value to reduce the noise level from the captured image.NoiseReduction defaults to 0.
        /// 
        /// The value to reduce the noise level from the captured image ranges from 0 to 100, 
        /// where 0 indicates less noise removal and 100 indicates maximum noise removal.
        /// </summary> 
        public int NoiseReduction
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				return MDIImageConditioning.NoiseReduction;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				MDIImageConditioning.NoiseReduction = value;
			}
		}

        /// <summary>
        /// Gets or sets the image level lighting correction enabling level. ImageLightingCorrection defaults to Disable.
        /// 
        /// This defines whether the acquired image will have a level brightness or not.
        /// </summary> 
        public ImageConditioning.ImageLightingCorrectionValue ImageLightingCorrection
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				return MDIImageConditioning.ImageLightingCorrection;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				MDIImageConditioning.ImageLightingCorrection = value;
			}
		}

        /// <summary>
        /// Gets or sets the captured image brightness level. Brightness defaults to 0.
        /// 
        /// The captured image brightness level ranges from -100 to +100. Positive values make the captured image brighter and negative values make the captured image darker.
        /// </summary>         
        public int Brightness
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				return MDIImageConditioning.Brightness;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				MDIImageConditioning.Brightness = value;
			}
		}

        /// <summary>
        /// Gets or sets the current color mode level. ColorMode defaults to Color.
        /// </summary>                 
        public ImageConditioning.ColorModeValue ColorMode
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				return MDIImageConditioning.ColorMode;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				MDIImageConditioning.ColorMode = value;
			}
		}
		
        /// <summary>
        /// Gets or sets the color mode brightness threshold value for B&amp;W mode or Enhanced Grayscale mode, which defines the brightness threshold value for reducing the grayscale
        /// image to black and white. ColorModeBrightnessThreshold thereshould value defaults to Automatic.
        /// </summary>  
        public ImageConditioning.ColorModeBrightnessThresholdValue ColorModeBrightnessThreshold
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				return MDIImageConditioning.ColorModeBrightnessThreshold;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				MDIImageConditioning.ColorModeBrightnessThreshold = value;
			}
		}

        /// <summary>
        /// Gets or sets the image compression mode value. OutputCompression mode value defaults to Enable.
        /// 
        /// This property is also implemented as the type for "Output" property. 
        /// </summary>  
        public ImageConditioning.OutputCompressionValue OutputCompression
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				return MDIImageConditioning.OutputCompression;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				MDIImageConditioning.OutputCompression = value;
			}
		}
		
        /// <summary>
        /// Gets or sets the image compression quality value. OutputCompressionQuality defaults to 80.
        /// 
        /// The compression quality ranges from 1 to 100.
        /// </summary>         
        public int OutputCompressionQuality
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				return MDIImageConditioning.OutputCompressionQuality;
			}
			set
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				MDIImageConditioning.OutputCompressionQuality = value;
			}
		}
		
        /// <summary>
        /// Gets or sets the current image condition version of imager. CurrentImageConditioningVersion always gets the most current imager side image
        /// conditioning structure version.
        /// </summary>         
        public double CurrentImageConditioningVersion
		{
			get
			{
				if (!ImageOpenSuccess || CalledDispose)
				{
					throw new System.NullReferenceException();
				}

				return MDIImageConditioning.CurrentImageConditioningVersion;
			}
		}
    }   
}
