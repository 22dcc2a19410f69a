namespace Intermec.DataCollection
{
	using System;
	using System.IO;
	using System.Windows.Forms;
	using System.Drawing;
	using System.Drawing.Imaging;
	using System.Drawing.Design;
	using System.Threading;
	using System.Runtime.InteropServices;
	using System.ComponentModel;
    /// <summary>
    /// A .NET representation of the Intermec Imager
    /// </summary>

    public class Imager : PictureBox, ISupportInitialize
    {

        /////////////////////////////   P I N V O K E  ////////////////////////////////
		#region P/Invoke

		#region Private Constants

		// message sent by the image library when a picture is ready
		internal const uint MSG_IMAGE_READY = 0x401;

		// result code
		private const int SUCCESS = 0;
		private const uint E_ACCESSDENIED = 0x80070005;  //Access Denied
        private const uint E_ITCADC_DISABLED_BY_DEVICE_MENAGEMENT = 0xC1600013;     //ITCADC_DISABLED_BY_DEVICE_MENAGEMENT
		#endregion Private Constants

		/// <summary> 
		/// Open the connection to the image library.
		/// </summary>
		[DllImport("ITCImager.DLL",
			 EntryPoint="ITCIMAGER_Open")]
		internal static extern int ITCIMAGER_Open();


		/// <summary>
		/// Closes connection to the image library and frees any associated resources.
		/// </summary>
		[DllImport("ITCImager.DLL",
			 EntryPoint="ITCIMAGER_Close")]
		internal static extern int ITCIMAGER_Close();


		[DllImport("ITCImager.DLL",
			 EntryPoint="ITCIMAGER_WinAsyncRead2")]
		internal static extern int ITCIMAGER_WinAsyncRead2(ref int instanceHandle, int PicSize, bool bSigCap);


		[DllImport("ITCImager.DLL",
			 EntryPoint="ITCIMAGER_StopAsync")]
		internal static extern int ITCIMAGER_StopAsync(IntPtr aHandle, bool SigCap);


		// Request to create a picture file //
		[DllImport("ITCImager.DLL", CharSet=CharSet.Auto)]
		internal static extern void RequestPicture(IntPtr aHandle, string FilePath, int Res, int filetype);


		/// <summary> request Picture raw data</summary>
		[DllImport("ITCImager.DLL")]
		unsafe internal static extern void RequestRawPicture(IntPtr aHandle, byte *pDataBuffer, int res, ref int ArraySize);


		/// <summary> Control whether or not the driver streams over real time images to the handle.</summary>
		[DllImport("ITCImager.DLL")]
		internal static extern void SetVideoRunning(int aHandle, bool OnOff);


		/// <summary> Add on to optimize images further. Removes unneeded images and optimizes the histogram.</summary>
		[DllImport("ITCImager.DLL")]
		internal static extern void SetHistogramCorr(IntPtr aHandle, bool OnOff);


		[DllImport("ITCImager.DLL")]
		internal static extern void SetPicReadyEvent(int aEvnetHandle);


		[DllImport("ITCImager.DLL")]
		internal static extern void SetFlipPicture(IntPtr aHandle, bool OnOff);


		[DllImport("ITCImager.DLL")]
		internal static extern void SetMirrorPicture(IntPtr aHandle, bool OnOff);


		[DllImport("ITCImager.DLL")]
		internal static extern void SetBrightness(IntPtr aHandle, int Value);


		[DllImport("ITCImager.DLL")]
		internal static extern bool ITCSetIllumOn(bool OnOff);


		/// <summary>
		/// Controls the onscreen information
		/// </summary>
		[DllImport("ITCImager.DLL")]
		internal static extern bool SetOnscreenInfo(bool OnOff);



		/// <summary>
		/// Moves the date/time text to a different corner of the screen: (0 = remove, 1 = LowerRight, 2 = LowerLeft, 3 = UpperRight, 4 = UpperLeft) 
		/// </summary>
		[DllImport("ITCImager.DLL")]
		internal static extern void SetOnscreenDateTime(int pos);


        /// <summary>
        /// Moves the caption text to a different position on the screen <p /> (0 = disabled, 1 = LowerRight, 2 = LowerLeft, 3 = LowerCenter, 4 = UpperRight, 5 = UpperLeft, 6 = UpperCenter, 7 = Center ) 
        /// </summary>
        [DllImport("ITCImager.DLL")]
        internal static extern void SetOnscreenCaptionPos(int pos);

        /// <summary>
        /// Set the caption in the image
        /// </summary>
        [DllImport("ITCImager.DLL")]
        internal static extern void SetOnscreenCaption(String Title);

        /// <summary>
        /// 0 = black, 1 = white
        /// </summary>
        [DllImport("ITCImager.DLL")]
        internal static extern void SetDrawMode(int mode);

        /// <summary>
        /// 0 = Show, 1 = Hide
        /// </summary>
        [DllImport("ITCImager.DLL")]
        internal static extern void SetOnScreenLogo(int mode);

		[DllImport("ITCImager.DLL")]
		internal static extern bool ITCSetAimerOn(bool OnOff);


		[DllImport("ITCImager.DLL")]
		internal static extern bool ITCSetLightMode(int LightMode);


		[DllImport("ITCImager.DLL")]
		internal static extern bool ITCGetLightMode(ref int LightMode);


		[DllImport("ITCImager.DLL")]
		internal static extern bool ITCSetImagingMode(int iImagerMode);


		[DllImport("ITCImager.DLL")]
		internal static extern bool ITCGetImagingMode(ref int iImagerMode);


		[DllImport("ITCImager.DLL")]
		internal static extern bool ITCSetLightGoal(int iGoal);


		[DllImport("ITCImager.DLL")]
		internal static extern bool ITCGetLightGoal(ref int iGoal);


		[DllImport("ITCImager.DLL")]
		internal static extern bool ITCSetIllumLevel(int iGoal);


		[DllImport("ITCImager.DLL")]
		internal static extern bool ITCGetIllumLevel(ref int iGoal);


        /// <summary>
        /// 0 = Always On, 1 = Auto
        /// </summary>
        [DllImport("ITCImager.DLL")]
        internal static extern bool ITCSetIllumFlashingMode(int iMode);

        /// <summary>
        /// 0 = Always On, 1 = Auto
        /// </summary>
        [DllImport("ITCImager.DLL")]
        internal static extern bool ITCGetIllumFlashingMode(ref int iMode);

        /// <summary>
        /// 0 = Always On, 1 = Auto
        /// </summary>
        [DllImport("ITCImager.DLL")]
        internal static extern void ITCSetAimerFlashingMode(int iMode);

        /// <summary>
        /// 0 = Always On, 1 = Auto
        /// </summary>
        [DllImport("ITCImager.DLL")]
        internal static extern void ITCGetAimerFlashingMode(ref int iMode);


		[DllImport("ITCImager.DLL")]
		internal static extern bool ITCSetIllumination(int iStatus);


		[DllImport("ITCImager.DLL")]
		internal static extern void ITCSetPresetMode(int iStatus);


		[DllImport("ITCImager.DLL")]
		internal static extern bool ITCSetPresetMode2(int iStatus);


		[DllImport("ITCImager.DLL")]
		internal static extern void ITCSetAimerDuration(int iDuration);


		[DllImport("ITCImager.DLL")]
		internal static extern void ITCGetAimerDuration(ref int iDuration);


		[DllImport("ITCImager.DLL")]
		unsafe internal static extern int GetImageBuffer(byte *pDataBuffer, int len);


		/// <summary>
        /// True = JPG, False = TIF and RAW
		/// </summary>
		[DllImport("ITCImager.DLL")]
		internal static extern void UseJPG4Transport(bool Usage);

		/// <summary> Retrieves the version number from the Imager.DLL </summary>
		[DllImport("ITCImager.DLL")]
		internal static extern void ITCImagerVersion(ref double fVersion);


		[DllImport("ITCImager.DLL")]
		internal static extern int ITCIMAGER_GetMessage(int pHandle, ref int iMsgType, ref int iMsgData1, ref int iMsgData2);


		[DllImport("ITCImager.DLL")]
		internal static extern int GetTransferCompressionType();

		[DllImport("ITCImager.DLL")]
        internal static extern bool GetImageConditioningStatus(byte[] rgbCommandBuff, int CommandSize, byte[] retBuffer, ref int retBufferSize);

        [DllImport("ITCImager.DLL")]
        internal static extern bool GetConfigInfo(byte[] rgbCommandBuff, int CommandSize, byte[] retBuffer, ref int retBufferSize);

        #endregion


        /////////////////////////////   I N T E R F A C E  ////////////////////////////////
		// ISupportInitialize Methods 
		public void BeginInit()
		{
		}

		public void EndInit()
		{
		}

        #region Protected Properties
		/// <summary>
		/// Handle COM+ HRESULT and provides properly .NET Exceptions.
		/// </summary>
		protected int hResult
		{
			get
			{
				return _lasthResult;
			}
			set
			{
				_lasthResult = value;

				if( _lasthResult < 0 )
				{
					switch(_lasthResult)
					{
						case -4:
							message = "A Imager instance is already runing. Please close that instance.";
							break;
                        case -5:
                            message = "Imager is disabled by policy.";
                            break;
						case -6:
							message = "Can not open Imager";
							break;
						case -7:
							break;
						default:
							message = "Exception in Imager COM wrapper hResult " + _lasthResult.ToString("X");
							break;
					}

					// Throw .NET Exception on error
					throw new ImagerException(_lasthResult,message);
				}
			}
		}	
		#endregion



        /////////////////////////////   I M A G E   F U N C T I O N  ////////////////////////////////
		#region Member Fucntion

		/////////////////////////////   I N I T I A L I Z E   I I M A G E R  ////////////////////////////////

		private void ImagerInit(PictureBox Pb, PictureResolutionSize PicSize)
		{
			if(numberOfInstance > 0)
			{
				throw new Exception("Only one imager client allowed");
			}

			_InstanceHandle = 0;
			int result;
			int instanceHandle = 0;

			//Set Opbject SizeMode to Stretch Image
			Pb.SizeMode = PictureBoxSizeMode.StretchImage;

            int resolution = (int)PicSize;

			if(resolution > 6 || resolution < 4)
			{
				TestValues(resolution, (int)PictureResolutionSize.Full, (int)PictureResolutionSize.Sixteenth,"PictureResolutionSize");
			}

			PixBox = Pb;
			PicResolution = PicSize;

			try
			{
				ITCImagerVersion(ref rFeatureVersion);
			}
			catch(System.Exception)
			{
				rFeatureVersion=0;
			}

			// open the Intermec imager
			try
			{
				result = ITCIMAGER_Open();
				if(result == SUCCESS)
				{
					ImageOpenSuccess = true;
					numberOfInstance++;
				}
				else if(unchecked((int)E_ACCESSDENIED) == result) 
				{
					hResult = -4;
				}
                else if (unchecked((int)E_ITCADC_DISABLED_BY_DEVICE_MENAGEMENT) == result)
                {
                    hResult = -5;
                }
				else
				{
					hResult = -6;
				}
			}
			catch(System.MissingMethodException e)
			{
				e.ToString();
				bPre30dll=true;
				throw new Exception(" The ITCImager.dll does not exist. Install the latest DC_NET.CAB file.");
			}

			try
			{
				// Use TIF/RAW instead of JPG for transport.
				UseJPG4Transport(false);
			}
			catch(System.Exception e)
			{
				e.ToString();
			}

			bool started = false;
			try
			{
				// Turn on video to get it running		
				hResult = ITCIMAGER_WinAsyncRead2(ref instanceHandle, (int)PicSize, false);
				started = (hResult == SUCCESS);
			}
			catch(System.MissingMethodException e)
			{
				e.ToString();
				throw new Exception("The ITCIMAGER_WinAsyncRead2 method or ITCImager.dll does not exist. Install the latest DC_NET.CAB file.");
			}
			finally
			{
				// the imager opened above is closed again when its video does not start
				if(!started && ImageOpenSuccess)
				{
					ITCIMAGER_Close();
					ImageOpenSuccess = false;
					numberOfInstance--;
				}
			}

			if(hResult == SUCCESS)
			{
				_InstanceHandle = instanceHandle;

			}
			else
			{
				_InstanceHandle = 0;
				throw new Exception("Failed on ITCIMAGER_WinAsyncRead2");
			}

			// create a thread to get the image ready messages from the Image Library
			MsgThread = new Thread(new ThreadStart(ReadImagerData));
			MsgThread.IsBackground = true;
			MsgThread.Start();

            //initialize ImageConditioning objects
             InitializeImageConditioningObjects();

             if ((3.9 < rFeatureVersion) && _ImageConditioningAvailable)
             {
                 this.ImageConditioning.ContrastEnhancement = ImageConditioning.ContrastEnhancementValue.Photo;
			     this.ImageConditioning.Subsampling = ImageConditioning.SubsamplingValue.OneOfEight;
			     ImageConditioning.OutputCompressionValue tmpFileType = (ImageConditioning.OutputCompressionValue)GetTransferCompressionType();
			     if(tmpFileType == ImageConditioning.OutputCompressionValue.Jpeg)
			     {
				    this.ImageConditioning.OutputCompression = ImageConditioning.OutputCompressionValue.Jpeg;
				    this.ImageConditioning.OutputCompressionQuality = 50;
			     }
			     else if(ImageConditioning.OutputCompressionValue.TIFF == tmpFileType)
			     {
				    this.ImageConditioning.OutputCompression = ImageConditioning.OutputCompressionValue.Bitmap;
			     }
			     SetImageResolution(PicSize);
            }
		}

		private void InitializeImageConditioningObjects()
		{
			int ParamterBlobSize = 26;
			InputSettingList = new byte[ParamterBlobSize];

			InputSettingList[0] = 0x6A; //Mask that shows version
			InputSettingList[1] = 0xC1; //Mask that shows version
			InputSettingList[2] = 0x00;
			InputSettingList[3] = 22;
			InputSettingList[4] = 0x00;
			InputSettingList[5] = 1;    //Contrast Enhancement
			InputSettingList[6] = 1;    //Unsharp enumeration
			InputSettingList[7] = 2;    //Custom value
			InputSettingList[8] = 0x00;
			InputSettingList[9] = 3;    //gamma correction
			InputSettingList[10] = 0x00;    //gamma adjustment type LSB - valid only for custom setting
			InputSettingList[11] = 4;    //brightness adjustment
			InputSettingList[12] = 0x00;    //brightness adjustment type LSB - valid only for custom setting
			InputSettingList[13] = 5;    //Pseudo gray
			InputSettingList[14] = 0x00;
			InputSettingList[15] = 7;    //(0 = JPG,TIFF FORMAT; 1 = BITMAP FORMAT)
			InputSettingList[16] = 0x00;    //(0 = JPG,TIFF FORMAT; 1 = BITMAP FORMAT)
			InputSettingList[17] = 65;    //Output Compression 65 = JPG or TIFF/Bitmap
			InputSettingList[18] = 0x00;    //0 = JPG, 1 = TIFF/Bitmap
			InputSettingList[19] = 0x00;    //Output Compression Quality (for JPEG 50 is the recommended value)
			InputSettingList[20] = 66;    //Subsampling
			InputSettingList[21] = 0x00;    //0 = No Subsampling, 1 = 1/4 Sampling, 2 = 1/8 Sampling
			InputSettingList[22] = 80;    //Preset Settings MASK
			InputSettingList[23] = 64;    //Preset Settings MASK
			InputSettingList[24] = 0x00;    //ENUM
			InputSettingList[25] = 0x00;

			try
			{
				SnapShotConditioning = new ImageConditioning(InputSettingList, ParamterBlobSize, 0x6A, 0xC1);
				InputSettingList[1] = 0xC0;
				ImageConditioning = new ImageConditioning(InputSettingList, ParamterBlobSize, 0x6A, 0xC0);
                _ImageConditioningAvailable = SnapShotConditioning.ImageConditioningAvailable();
			}
			catch
			{
				SnapShotConditioning = null;
				ImageConditioning = null;
				_ImageConditioningAvailable = false;
			}
		}


        /////////////////////////////   R E A D   I M A G E R   D A T A  ////////////////////////////////
		private void ReadImagerData()
		{
			int msg = 0;
			int msgData = 0;
			int msgData2 = 0;
			int result = 0;

			while (result == SUCCESS)
			{
				result = ITCIMAGER_GetMessage(_InstanceHandle, ref msg, ref msgData, ref msgData2);

				if (result != SUCCESS)
					return;

				switch (msg)
				{
					case (int)MSG_IMAGE_READY:
						// set event here

						SetPicReadyEvent(msgData);
						UpdatePic(msgData2);
						break;
				}
			}
		}

	    ~Imager()
	    {
            if (_InstanceHandle != 0)
		  {
				Dispose();
		  }
	    }

		public void Dispose()
		{
			Dispose(true);
			ImageOpenSuccess = false;
            ImageConditioning = null;
            SnapShotConditioning = null;
            System.Threading.Thread.Sleep(600);
			GC.SuppressFinalize(this);  
		}

		protected override void Dispose(bool disposing)
		{
			if(disposing)
			{
                if (ImageOpenSuccess)
                {
                    try
                    {
                        if (_InstanceHandle != 0)
                        {
                            VideoRunning = false;
                            hResult = ITCIMAGER_StopAsync((IntPtr)_InstanceHandle,false);
                            if (false == bPre30dll)
                            {
                                ITCIMAGER_Close();
                            }
                        }
                    }
                    catch (System.Exception e)
                    {
                        e.Message.ToString();
                    }


                    _InstanceHandle = 0;
                    ImageOpenSuccess = false;
                    numberOfInstance--;
                }
			}

		    try
		    {
			   base.Dispose( disposing );
		    }
		    catch(System.ObjectDisposedException e)
		    {
			    e.Message.ToString();
		    }
		}

		#endregion

        /////////////////////////////   U P D A T E   P I C T U R E  ////////////////////////////////
		/// <summary> Update pixture Box with Loaded image data </summary>
		private unsafe void UpdatePic(int PicLen)
		{
			lock(PicLock)
			{
				if(PicLen > CurrentArraySize)
				{
					CurrentArraySize = PicLen;
					ImageData = new byte[PicLen];
				}
						
				fixed (byte * pData = ImageData)
				{
					try
					{
						GetImageBuffer(pData,PicLen);

						ImageMemoryStream = new MemoryStream(ImageData,0,PicLen,false,true);
					    if(null != ImageMemoryStream)
						{
							if(++ptr >= 5) ptr=0;

							if(null != bmp[ptr])
							{
								bmp[ptr].Dispose();
							}
                            bmp[ptr] = new Bitmap(ImageMemoryStream);

							if(null != bmp[ptr] && null != this)
							{
								PixBox.Invoke(new EventHandler(PictureBoxLoad));
							}
						}
					}
					catch(System.Exception e)
					{
						e.Message.ToString();
					}
				}
			}
		}

		private void PictureBoxLoad(Object mySender, EventArgs myArgs)
		{
			if(null != bmp[ptr])
			{
				try
				{
					PixBox.Image = bmp[ptr];
				}
				catch(System.Exception e)
				{
					e.Message.ToString();
				}
			}
		}

		#region Imager Public Interface

		//////////////////////////////   P U B L I C   I N T E R F A C E   ////////////////////////////////
		///////////////////////////////////    FUNCTION   /////////////////////////////////////////////////
        #region Not support on DL and CN3E
		/// <summary> Checks the file name part of the path for characters that are not allowed </summary>
		private bool isInvalidFileName(string path)
		{
			char[] invalidChars = new char[]{'/', '?', ':', '*', '<', '>', '"', '|'};
			int lastSeparator = path.LastIndexOf('\\');
			return -1 != path.IndexOfAny(invalidChars, lastSeparator + 1);
		}

        /////////////////////////////   S N A P S H O T ////////////////////////////////
		/// <summary>File Path ex) "\\\\foo\\bar.bmp"</summary>
		public void SnapShot(String path)
		{
			if(!ImageOpenSuccess)
			{
				throw new System.NullReferenceException();
			}

            FileModeType tmpFileType = FileModeType.BMP;
			if(path.Length > 260 || path.Length < 1)
			{
				throw new System.ArgumentException("Allow file path 1 to 260 characters");
			}

			if(isInvalidFileName(path))
			{
				throw new System.ArgumentException("file name cannot be used it contains one of the characters: /?:*<>|\" ");
			}


			if(ImageConditioningAvailable)
			{
				switch(SnapShotConditioning.OutputCompression)
				{
					case ImageConditioning.OutputCompressionValue.Bitmap:
                        tmpFileType = FileModeType.BMP;
						break;

					case ImageConditioning.OutputCompressionValue.Jpeg:
                        tmpFileType = FileModeType.JPG;
						break;

					case ImageConditioning.OutputCompressionValue.TIFF:
                        tmpFileType = FileModeType.TIFF;
						break;
					default:
                        tmpFileType = FileModeType.BMP;
						break;
				}
			}            
            RequestPicture((IntPtr)_InstanceHandle, path, (int)PicResolution, (int)tmpFileType);
		}


        /// <summary>
        /// Request for A snapshot
        /// </summary>
		public void SnapShot(String path, PictureResolutionSize Resolution)
		{
			if(!ImageOpenSuccess)
			{
				throw new System.NullReferenceException();
			}

			if(path.Length > 260 || path.Length < 1)
			{
				throw new System.ArgumentException("Allow file path 1 to 260 characters");
			}

			if(isInvalidFileName(path))
			{
				throw new System.ArgumentException("file name cannot be used it contains one of the characters: /?:*<>|\" ");
			}

			FileModeType tmpFileType = FileModeType.BMP;

			if(ImageConditioningAvailable)
			{
	            switch(SnapShotConditioning.OutputCompression)
	            {
		            case Intermec.DataCollection.ImageConditioning.OutputCompressionValue.Bitmap:
			            tmpFileType = FileModeType.BMP;
			            break;
		            case Intermec.DataCollection.ImageConditioning.OutputCompressionValue.Jpeg:
			            tmpFileType = FileModeType.JPG;
			            break;
		            case Intermec.DataCollection.ImageConditioning.OutputCompressionValue.TIFF:
			            tmpFileType = FileModeType.TIFF;
			            break;
					default:
						tmpFileType = FileModeType.BMP;
						break;
                }
			}
            int resolution = (int)Resolution;

			if(resolution > 6 || resolution < 4)
			{
				TestValues((int)Resolution, (int)PictureResolutionSize.Full, (int)PictureResolutionSize.Sixteenth,"PictureResolutionSize");
			}

			SetSnapShotResolution(Resolution);
			RequestPicture((IntPtr)_InstanceHandle, path, (int)Resolution, (int)tmpFileType);
        }

        /// <summary>
        /// Request to take a snapshot.
        /// </summary>
        public void SnapShot(String path, PictureResolutionSize Resolution, FileModeType FileType)
        {
			if(!ImageOpenSuccess)
			{
				throw new System.NullReferenceException();
			}

			if(path.Length > 260 || path.Length < 1)
			{
				throw new System.ArgumentException("Allow file path 1 to 260 characters");
			}

			if(isInvalidFileName(path))
			{
				throw new System.ArgumentException("file name cannot be used it contains one of the characters: /?:*<>|\" ");
			}

            int resolution = (int)Resolution;
			if(resolution > 6 || resolution < 4)
			{
				TestValues((int)Resolution, (int)PictureResolutionSize.Full, (int)PictureResolutionSize.Sixteenth,"PictureResolutionSize");
			}

			int FileTypeValue = (int)FileType;
			if(FileTypeValue  >= 3 || FileTypeValue < 0)
			{
				TestValues((int)FileType, (int)FileModeType.BMP, (int)FileModeType.TIFF,"FileType");
			}

			//sync picture resolution and the property value
			if(ImageConditioningAvailable)
			{
				if(FileType == FileModeType.TIFF)
				{
					SnapShotConditioning.OutputCompression = ImageConditioning.OutputCompressionValue.TIFF;
					SetSnapShotResolution(Resolution);
				}
				else if(FileModeType.BMP == FileType)
				{
					SnapShotConditioning.OutputCompression = ImageConditioning.OutputCompressionValue.Bitmap;
					SetSnapShotResolution(Resolution);
				}
				else if(FileType == FileModeType.JPG)
				{
					SnapShotConditioning.OutputCompression = ImageConditioning.OutputCompressionValue.Jpeg;
					SetSnapShotResolution(Resolution);
				}
			}

            try
            {
                RequestPicture((IntPtr)_InstanceHandle, path, (int)Resolution, (int)FileType);
            }
            catch (System.Exception e)
            {
                e.Message.ToString();
            }
        }


        private void SetSnapShotResolution(PictureResolutionSize Resolution)
        {
			if(ImageConditioningAvailable)
			{
				switch(Resolution)
				{
					case PictureResolutionSize.Full:
						SnapShotConditioning.Subsampling = ImageConditioning.SubsamplingValue.None;
						break;
					case PictureResolutionSize.Quarter:
						SnapShotConditioning.Subsampling = ImageConditioning.SubsamplingValue.OneOfFour;
						break;
					case PictureResolutionSize.Sixteenth:
						SnapShotConditioning.Subsampling = ImageConditioning.SubsamplingValue.OneOfEight;
						break;
					default:
						SnapShotConditioning.Subsampling = ImageConditioning.SubsamplingValue.None;
						break;
				}
			}
        }


        private void SetImageResolution(PictureResolutionSize Resolution)
        {
			if(ImageConditioningAvailable)
			{
				switch(Resolution)
				{
					case PictureResolutionSize.Full:
						ImageConditioning.Subsampling = ImageConditioning.SubsamplingValue.None;
						break;
					case PictureResolutionSize.Quarter:
						ImageConditioning.Subsampling = ImageConditioning.SubsamplingValue.OneOfFour;
						break;
					case PictureResolutionSize.Sixteenth:
						ImageConditioning.Subsampling = ImageConditioning.SubsamplingValue.OneOfEight;
						break;
					default:
						ImageConditioning.Subsampling = ImageConditioning.SubsamplingValue.OneOfEight;
						break;
				}
			}
        }


		unsafe public int GetRawImage(byte[] MyByteArray, PictureResolutionSize Resolution)
		{
			if(!ImageOpenSuccess)
			{
				throw new System.NullReferenceException();
			}

            int resolution = (int)Resolution;
			if(resolution > 6 || resolution < 4)
			{
				TestValues((int)Resolution, (int)PictureResolutionSize.Full, (int)PictureResolutionSize.Sixteenth,"PictureResolutionSize");
			}

			int MyArraySize = MyByteArray.Length;

			fixed (byte * pMyByteArray = MyByteArray)
			{
				RequestRawPicture((IntPtr)_InstanceHandle, pMyByteArray, (int)Resolution, ref MyArraySize);
			}

			return MyArraySize;
		}
        #endregion

	    /////////////////////////////////////     P R O P E R T Y  //////////////////////////////

        #region Not support on DL and CN3E
		/////////////////////////////////// V I D E O   R U N N I N G ////////////////////////////
		/// <summary>
		/// Set/Get if the driver should stream over realtime images to the handle.
		/// </summary>
        /// <value>True if the driver should stream over realtime images to the handle.</value>
		public bool VideoRunning
		{
			get
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				return _VideoRunning;
			}
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				_VideoRunning = value;
				try
				{
					// update media player to start/stop video
					SetVideoRunning(_InstanceHandle, _VideoRunning);
				}
				catch(System.Exception e)
				{
					throw new ImagerException(-7, e.Message);
				}
			}
		}


		/////////////////////////////////// I M A G E  C O N D I T I O N I N G  /////////////////////////
        /// <summary>
        /// Returns the value of whether Image Conditioning is available for the device.  Image Conditioning is not supported on EF50/60, CK31, CN30, DL4400
        /// </summary>
		public bool ImageConditioningAvailable
		{
			get
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				return _ImageConditioningAvailable;
			}
		}

     
		/////////////////////////////// E N H A N C E   C O N T R A S T ////////////////////////////
		/// <summary>
		/// Set/Returns whether unneeded images is removes and the photo histogram is
		/// optimized.
		/// </summary>
        /// <value>True if unneeded images are removed and the photo histogram is optimized.
        /// </value>
		public bool EnhanceContrast
		{
			get
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				return _EnhanceContrast;
			}
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				_EnhanceContrast = value;

				try
				{
					SetHistogramCorr((IntPtr)_InstanceHandle, _EnhanceContrast);
				}
				catch(System.Exception e)
				{
					throw new ImagerException(-7, e.Message);
				}

				if(ImageConditioningAvailable)
				{
					if(_EnhanceContrast == true)
					{
						ImageConditioning.ContrastEnhancement = ImageConditioning.ContrastEnhancementValue.Photo;
						SnapShotConditioning.ContrastEnhancement = ImageConditioning.ContrastEnhancementValue.Photo;
					}
					else
					{
						ImageConditioning.ContrastEnhancement = ImageConditioning.ContrastEnhancementValue.None;
						SnapShotConditioning.ContrastEnhancement = ImageConditioning.ContrastEnhancementValue.None;
					}
				}
			}
		}


		///////////////////////////////////// F L I P    P I C T U R E /////////////////////////////
		/// <summary>
		/// Set/get wether to flip the picture vertically (on the Y-axis)
		/// </summary>
        /// <value>True to vertically flip images on the Y-axis.</value>
		public bool FlipPicture
		{
			get
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				return _FlipPicture;
			}
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				_FlipPicture = value;

				try
				{
					SetFlipPicture((IntPtr)_InstanceHandle, _FlipPicture);
				}
				catch(System.Exception e)
				{
					throw new ImagerException(-7, e.Message);
				}
			}
		}


		////////////////////////////////////// B R I G H T N E S S  /////////////////////////////////
		/// <summary>
		/// Sets / Gets the level of brightness in the image. set/get to 0-255. The default is 128
		/// </summary>
        /// <value>The level of brightness.  Valid values are from 0-255.</value>
		public int Brightness
		{
			get
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				return _Brightness;
			}
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				if(value >= 0 && value < 256)
				{
					_Brightness = value;

					try
					{
						SetBrightness((IntPtr)_InstanceHandle, _Brightness);
					}
					catch(System.Exception e)
					{
						throw new ImagerException(-7, e.Message);
					}

					if(ImageConditioningAvailable)
					{
						int Bri = _Brightness - 128;
						Bri = Bri * 78 / 100;		//Changed brightness ratio

						ImageConditioning.Brightness = Bri;		//(-128 to +127)
						SnapShotConditioning.Brightness = Bri;	//(-128 to +127)
					}
				}
				else
				{
					throw new System.ArgumentException("Invalid input value");
				}
			}
		}

		/////////////////////////////////// M I R R O R    P I C T U R E /////////////////////////
		/// <summary>
		/// Set/Get whether to mirror the image, flip the picture horizontally.
		/// </summary>
        /// <value>True to switch an image over on the X-axis.</value>
		public bool MirrorPicture
		{
			get
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				return _MirrorPicture;
			}
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				_MirrorPicture = value;

				try
				{
					SetMirrorPicture((IntPtr)_InstanceHandle, _MirrorPicture);
				}
				catch(System.Exception e)
				{
					throw new ImagerException(-7, e.Message);
				}
			}
		}


        ///////////////////////////////////// O N S C R E E N   I N F O //////////////////////////
        /// <summary>
        /// Controls whether on screen information (default settings) about the picture should be shown.<p /> 
        /// 
        /// The default on screen information consists of: <br />
        /// System Date <br />
        /// System Time <br />
        /// Red Cross Symbol: ON <br />
        /// ITC Logo: ON
        /// </summary>
		public bool OnScreenInfo
		{
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				try
				{
					SetOnscreenInfo(value);
				}
				catch(System.Exception e)
				{
					throw new ImagerException(-7, e.Message);
				}
			}
		}


		///////////////////////////////// O N S C R E E N   D A T E   T I M E /////////////////////
		///<summary>
        ///	Moves the date/time text to a different corner of the screen.
        ///	Settings are: "Disabled", "LowerRight","UpperRight","UpperLeft", "LowerLeft"
		///</summary>
		public OnscreenDateTimePos OnScreenDateTime
		{
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				int valueTemp = (int)value;

				if(valueTemp > 4 || valueTemp < 0)
				{
					TestValues((int)value, (int)OnscreenDateTimePos.Disabled, (int)OnscreenDateTimePos.UpperLeft, "OnScreenDateTime");
				}

				try
				{
					SetOnscreenDateTime((int)value);
				}
				catch(System.Exception e)
				{
					throw new ImagerException(-7, e.Message);
				}
			}
		}


        ///////////////////////////////// O N S C R E E N   C A P T I O N   P O S I T I O N  /////////////////////
        /// <summary>
        /// Moves the caption text to a different position on the screen.
        /// Settings are: "Disabled","LowerRight", "LowerLeft", "LowerCenter", "UpperRight", "UpperLeft", "UpperCenter", "Center"
        /// </summary>
        public OnscreenCaptionPos OnScreenCaptionPosition
        {
            set
            {
                if (!ImageOpenSuccess)
                {
                    throw new System.NullReferenceException();
                }

                int tempValue = (int)value;
                if (tempValue > 7 || tempValue < 0)
                {
                    TestValues((int)value, (int)OnscreenCaptionPos.Disabled, (int)OnscreenCaptionPos.Center, "OnScreenCaptionPosition");
                }

                try
                {
                    SetOnscreenCaptionPos((int)value);
                }
                catch (System.Exception e)
                {
                    throw new ImagerException(-7, e.Message);
                }
            }
        }

		////////////////////////////// O N S C R E E N   C A P T I O N ///////////////////////////
		/// <summary>
		/// Set the caption in the image
		/// </summary>
		public string OnScreenCaption
		{
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				if(value == null)
				{
					throw new System.ArgumentException("Caption string can not be null.");
				}

				try
				{
					SetOnscreenCaption(value);
				}
				catch(System.Exception e)
				{
					throw new ImagerException(-7, e.Message);
				}
			}
		}

		////////////////////////////////// O N S C R E E N   D R A W   M O D E   ////////////////
		/// <summary>
		/// Set the caption color - black or white
		/// </summary>
		public OnscreenDrawModeType OnScreenDrawMode
		{
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				int tempValue = (int)value;
				if(tempValue > 1 || tempValue < 0)
				{
					TestValues((int)value, (int)OnscreenDrawModeType.Black, (int)OnscreenDrawModeType.White,"OnScreenDrawMode");
				}

				try
				{
					SetDrawMode((int)value);
				}
				catch(System.Exception e)
				{
					throw new ImagerException(-7, e.Message);
				}
			}
		}

		////////////////////////////////// O N S C R E E N   L O G O ////////////////////////////////
		/// <summary>
		/// Set hide or don't hide Intermec logo
		/// </summary>
		public OnScreenLogoType OnScreenLogo
		{
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				int tempValue = (int)value;
				if(tempValue > 1 || tempValue < 0)
				{
					TestValues((int)value, (int)OnScreenLogoType.On, (int)OnScreenLogoType.Off,"OnScreenLogo");
				}

				try
				{
					SetOnScreenLogo((int)value);
				}
				catch
				{
				}
			}
		}
			
		
		////////////////////////////////////// I L L U M   O N  ////////////////////////////////
		/// <summary>
		/// Gets the status of the illum setting. default - on
		///</summary>
		public bool SetIllumOn
		{
			get
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				return _SetIllumOn;
			}
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				_SetIllumOn = value;

				try
				{
					ITCSetIllumOn(_SetIllumOn);
				}
				catch(System.Exception e)
				{
					throw new ImagerException(-7, e.Message);
				}
			}
		}

		/////////////////////////////// I L L U M I N A T I O N   A I M E R   E N A B L E M E N T  /////////
		/// <summary>
		/// Gets/Set Illum and/or Aimer Enablement/disablement (activation) <p /> 
		/// Settings are: AimerAndIllumEnabled, AimerOnly, IlluminationOnly, AimerAndIllumDisabled <p />
		///</summary>
		public IlluminationAimerActivationType IlluminationAimerStatus
		{
			get
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				bool result;
				int commandSize = 2;

				byte[] retrieveIllumAimerStatusCmd = new byte[commandSize];

				retrieveIllumAimerStatusCmd[0] = 0x7B;
				retrieveIllumAimerStatusCmd[1] = 0x43;

				byte[] retBuffer =new byte[1024];
				int retBufferSize = -1;

				result = GetConfigInfo(retrieveIllumAimerStatusCmd, commandSize, retBuffer, ref retBufferSize);

				if(true == result)
				{
					if(2 < retBufferSize)
					{
						IlluminationAimerStatusValue = (IlluminationAimerActivationType)retBuffer[2];
					}
				}
				else
				{
					throw new Exception("Invalid Illumination Status value");
				}

				return IlluminationAimerStatusValue;
			}
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				bool resEnablementStatus;

				int chkVlue = (int)value;
				if(chkVlue > 3 || chkVlue < 0)
				{
					TestValues((int)value, (int)IlluminationAimerActivationType.AimerAndIllumEnabled, (int)IlluminationAimerActivationType.AimerAndIllumDisabled,"IlluminationStatus");
				}

				resEnablementStatus = ITCSetIllumination((int)value);
		
				if(resEnablementStatus == false)
				{
					throw new Exception("Failed on set illumination Status value");
				}
			}
		}


		///////////////////////////////// A I M E R   O N   /////////////////////////////////////////
		/// <summary>
        /// Gets or sets aimer Enable or disable.  On = the aimer is on.  Off = the aimer is off.
		/// </summary>
        /// <value>True = the aimer is on.  False = the aimer is off.</value>
		public bool SetAimerOn
		{
			get
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				return _SetAimerOn;
			}
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				_SetAimerOn = value;

				try
				{
					ITCSetAimerOn(_SetAimerOn);
				}
				catch(System.Exception e)
				{
					throw new ImagerException(-7, e.Message);
				}
			}
		}



        /////////////////////////////  L I G H T   M O D E    /////////////////////////////////
		/// <summary>
		/// Gets/Sets Illuminate mode
        /// Options: <br />
		/// IllumLEDPriority(LedMode) : Faster imaging with good ambient light rejection. The yellow LED strobe is on a reduced duty cycle, improving battery life but possibly incurring heat buildup. <br /> 
		/// ApertureLEDPriority (LightMode) : Best mode for normal high-contrast applications such as barcoding. This mode provides the fullest control, though at least several hundred milliseconds are required for it to take effect. 
		/// </summary>
		public ImagerLightModeType LightMode
		{
			get
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				int tmpLightMode = 0;
				bool result = ITCGetLightMode(ref tmpLightMode);

				if(result == false)
				{
					throw new ImagerException(-7, "Failed on get LightMode");
				}
            
				_LightMode = (ImagerLightModeType)tmpLightMode;

				return _LightMode;
			}
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				int tmpLightMode = (int)value;

				if(tmpLightMode > 1 || tmpLightMode < 0)
				{
					TestValues((int)value, (int)ImagerLightModeType.IllumLedPriority, (int)ImagerLightModeType.AperturePriority, "LightMode");
				}

				bool returnStatus = ITCSetLightMode((int)value);

				if(returnStatus == false)
				{
					throw new ImagerException(-7, "Failed on set LightMode.");
				}

				_LightMode = value;
			}
		}


		///////////////////////////////// I M A G E R   M O D E  /////////////////////////////////
		/// <summary>
		///  Gets or sets imager Mode <p />
		///  Options: <p />
		/// Barcoding: disables imaging until imaging mode is re-enabled. <p />
		/// Imaging: disables barcoding until barcode mode is re-enabled. <p />
		/// </summary>
		public ImagerModeType ImagerMode
		{
			get
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				int tmpImagerMode = 0;
				bool result = ITCGetImagingMode(ref tmpImagerMode);

				if(result == false)
				{
					throw new ImagerException(-7, "Failed on get ImagerMode.");
				}
            
				_ImagerModeType = (ImagerModeType)tmpImagerMode;

				return _ImagerModeType;
			}
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				int tmpImagerMode = (int)value;

				if(tmpImagerMode > 1 || tmpImagerMode < 0)	
				{
					TestValues((int)value, (int)ImagerModeType.Barcoding, (int)ImagerModeType.Imaging,"ImagerMode");
				}

				bool returnStatus = ITCSetImagingMode(tmpImagerMode);

				if(returnStatus == false)
				{
					throw new ImagerException(-7, "Failed on set ImagerMode.");
				}

				_ImagerModeType = value;
			}
		}


		/////////////////////////////////// L I G H T   G O A L /////////////////////////////
		/// <summary>
		/// Gets/Sets the LightGoal value (the level of light applied for the brightest image)
        /// Valid values: 0-255 <p />
        /// The device checks the value against the range allowed for the scanner type.
		/// </summary>
        public int LightGoal
        {
            get
            {
                if (!ImageOpenSuccess)
                {
                    throw new System.NullReferenceException();
                }

                bool result = ITCGetLightGoal(ref _LightGoal);
                if (result == false)
                {
                    throw new ImagerException(-7, "Failed on get LightGoal.");
                }

                return _LightGoal;
            }
            set
            {
                if (!ImageOpenSuccess)
                {
                    throw new System.NullReferenceException();
                }

                if (value >= 0 && value < 256)
                {
					_LightGoal = value;

                    bool returnValue = ITCSetLightGoal(_LightGoal);
                    if (returnValue == false)
                    {
                        throw new ImagerException(-7, "Failed set LightGoal.");
                    }

					int tmpLightGoal = 0;
					bool returnValue2 = ITCGetLightGoal(ref tmpLightGoal);

					if(returnValue2 == false)
					{
						throw new ImagerException(-7, "Failed on get LightGoal.");
					}

					if(tmpLightGoal != _LightGoal )
					{
						throw new System.ArgumentException("Failed set LightGoal. Check allowed value range for scanner type");
					}
                }
                else
                {
                    throw new System.ArgumentException("Invalid input value");
                }
            }
        }


        ////////////////////////////////// I L L U M   L E V E L /////////////////////////////
        /// <summary>
        /// Gets / Sets The IllumLevel (level of LED luminance). Valid setting = 0 to 100.
        /// </summary>
        public int IllumLevel
        {
            get
            {
                if (!ImageOpenSuccess)
                {
                    throw new System.NullReferenceException();
                }

                bool result = ITCGetIllumLevel(ref _IllumLevel);
                if (result == false)
                {
                    throw new ImagerException(-7, "Failed on get IllumLevel.");
                }

                return _IllumLevel;
            }
            set
            {
                if (!ImageOpenSuccess)
                {
                    throw new System.NullReferenceException();
                }

                if (value >= 0 && value <= 100)
                {

                    bool returnValue = ITCSetIllumLevel(value);
                    if (returnValue == false)
                    {
                        throw new ImagerException(-7, "Failed set IllumLevel.");
                    }

					int tmpIllumLevel = 0;
					bool returnValue2 = ITCGetIllumLevel(ref tmpIllumLevel);

					if(returnValue2 == false)
					{
						throw new ImagerException(-7, "Failed on get IllumLevel.");
					}

					if(tmpIllumLevel != value )
					{
						throw new System.ArgumentException("Failed set IllumLevel. Check allowed value range on device type");
					}

					_IllumLevel = tmpIllumLevel;
                }
                else
                {
                    throw new System.ArgumentException("Invalid input value");
                }
            }
        }

		/////////////////////////////// A I M E R   F L A S H I N G /////////////////////
		/// <summary>
		/// Sets/Gets aimer flashing mode (valid for: CN30, CN30i, CN40, CN50) <p />
		/// Options: <br />
		/// Auto: The aimer flashes on any user action to indicate that a scan is being taken<br />
		/// AlwaysOn: The aimer is always on.
		/// </summary>
		public AimerFlashingMode AimerFlashing
		{
			get
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				int tmpAimerFlashingMode = 0;

				try
				{
					ITCGetAimerFlashingMode(ref tmpAimerFlashingMode);
				}
				catch(System.Exception e)
				{
					throw new ImagerException(-7, e.Message);
				}

				_AimerFlashingmode = (AimerFlashingMode)tmpAimerFlashingMode;
				return _AimerFlashingmode;
			}
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				int tmpAimerFlashingValue = (int)value;

				if(tmpAimerFlashingValue > 1 || tmpAimerFlashingValue < 0)
				{
					TestValues((int)value, (int)AimerFlashingMode.AlwaysOn, (int)AimerFlashingMode.Auto, "AimerFlashing");
				}

				_AimerFlashingmode = value;

				try
				{
					ITCSetAimerFlashingMode((int)_AimerFlashingmode);
				}
				catch(System.Exception e)
				{
					throw new ImagerException(-7, e.Message);
				}
			}
		}

		
		/////////////////////////////////// I L L U M   F L A S H I N G   /////////////////
		/// <summary>
		/// Sets/Gets illumination flashing mode or patterns (valid for CN30, CN30i, CN40, CN50) <p />
		/// Options: <br />
		/// AlwaysOn: The illuminator lamps are always on.<br />
        /// Auto: the illuminator lamps will turn on when doing a scan &amp; off when done.  <p/>
		/// </summary>
		public IllumFlashingMode IllumFlashing
		{
			get
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				int tmpIlluminationFlashingMode = 0;
				bool returnStatus = ITCGetIllumFlashingMode(ref tmpIlluminationFlashingMode);

				if(returnStatus == false)
				{
					throw new ImagerException(-7, "Failed on get IllumFlashing. Make sure scanner is supported with this property");
				}

				_IllumFlashingmode = (IllumFlashingMode)tmpIlluminationFlashingMode;
				return _IllumFlashingmode;
			}
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				int tmpIllumFlashing = (int)value;

				if(tmpIllumFlashing > 1 || tmpIllumFlashing < 0)
				{
					TestValues((int)value, (int)IllumFlashingMode.AlwaysOn, 3, "IllumFlashing");
				}

				bool returnStatus = ITCSetIllumFlashingMode((int)value);
				if(returnStatus == false)
				{
					throw new ImagerException(-7, "Failed on set IllumFlashing. Make sure scanner is supported with this property");
				}
				_IllumFlashingmode = value;
			}
		}


		/////////////////////////////////// F E A T U R E   P R E S E T S  ///////////////////////////
		/// <summary>
		/// Gets / Sets the feature preset
		/// Options: <br/>
		/// Standard_1D_Only:  <br/>
		/// Standard_1D_2D:      <br />
		/// BrightEnvironment_1D_2D: Decode barcoded labels printed on media with a solid black background, or labels that have been treated with a reflective coating, including retro-reflective labels. Also includes enhanced decode capability at range. <br />
		/// ReflectiveSurface_1D_2D: Read barcoded labels on glossy media by minimizing specular reflection effects yet retaining the resolution to decode high-density barcode symbols.<p/>
        /// Custom: Users can define custom parameter settings for their system. Please contact the help desk for more information.
		/// </summary>
		public PresetMode Preset
		{
			get
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				bool result;
				int commandSize = 2;

				byte[] retrieveIcPresetCmd = new byte[commandSize];

				retrieveIcPresetCmd[0] = 0x40;		//present value
				retrieveIcPresetCmd[1] = 0x50;		//mask

				byte[] retBuffer =new byte[1024];
				int retBufferSize = -1;

				result = GetImageConditioningStatus(retrieveIcPresetCmd, commandSize, retBuffer, ref retBufferSize);

				if(result == true)
				{
					if(2 < retBufferSize)
					{
						PresetModeValue = (PresetMode)retBuffer[2];
					}
				}
				else
				{
					throw new ImagerException(-7, "Can not get preset value");
				}

				return PresetModeValue;
			}
			set
			{
				if(!ImageOpenSuccess)
				{
					throw new System.NullReferenceException();
				}

				bool result = true;

				int tmpPresetValue = (int)value;

				if(tmpPresetValue > 255 || tmpPresetValue < 0)
				{
					throw new System.ArgumentException("Invalid input preset mode value");
				}
				else if(tmpPresetValue > 3 && tmpPresetValue != 255)
				{
					throw new System.ArgumentException("Invalid input preset mode value");
				}

				try
				{
					result = ITCSetPresetMode2((int)value);

					if(result == false)
					{
						throw new ImagerException(-7, "Can not set preset mode value");
					}
				}
				catch(System.MissingMethodException e)
				{
					e.Message.ToString();
					ITCSetPresetMode((int)value);
				}
			}
		}

		#endregion


		//////  D Y N A M I C   I N P U T   C H E C K I N G   I N T E R N A L    /////////////
		private void TestValues(int value, int min, int max, String PropertieName)
		{
			if(value < min || value > max)
			{
				throw new System.ArgumentException("Invalid Input Exception - Property/Parameter Name: " + PropertieName + ", allowed value: " + min + " - " + max + ", current Value: " + value);
			}
		}

		#endregion


        /////////////////////////////////// V A R I A B L E   D E C L A R A T I O N   ///////////////
		#region Variable Section 

		#region Protected Variables
		/// <summary> Last result code.*/   </summary>
		private int _lasthResult;
		private bool bPre30dll;
		#endregion Protected Variables


		private PictureResolutionSize PicResolution;

		private string message;
		private int _InstanceHandle;

		#region Multihthreading
		/// <summary> parsing Message thread </summary>
		private Thread MsgThread;
        #endregion


		// Handle Picture
		/// <summary> Bitmap Image Picture Box Handle </summary>
		private PictureBox PixBox;
		/// <summary> Image Stream </summary>
		private MemoryStream ImageMemoryStream;
        /// <summary> Image Data </summary>
		private byte[] ImageData;
        /// <summary> Current Size of Image Data array </summary>
		private int CurrentArraySize;
		private double rFeatureVersion;
		// Multi-handling for Picture update
		/// <summary> Lock to synchronize of Multihttreading </summary>
		private object PicLock = new object();
		/// <summary> Image Array to handle Multihttreading </summary>
		private Bitmap[] bmp = new Bitmap[5];

		private bool ImageOpenSuccess;
		private static int numberOfInstance;

		private byte[] InputSettingList;
        /// <summary> Image Conditioning State used for SnapShot </summary>
		public ImageConditioning SnapShotConditioning;
        /// <summary> Image Conditioning State used for Picture box </summary>
		public ImageConditioning ImageConditioning;

		private int ptr = 0;
		#endregion

        #region Not support on DL and CN3E

		#region Private Variables 
		private bool _VideoRunning;
		private int _Brightness = 128;
		private bool _ImageConditioningAvailable;
		private bool _EnhanceContrast;
		private bool _FlipPicture;
		private bool _MirrorPicture;

		private bool _SetIllumOn = true;
		private bool _SetAimerOn = true;
		private ImagerModeType _ImagerModeType = ImagerModeType.Imaging;
		private ImagerLightModeType _LightMode;
		private int _LightGoal;
		private int _IllumLevel;
		private AimerFlashingMode _AimerFlashingmode;
		private IllumFlashingMode _IllumFlashingmode;
		private IlluminationAimerActivationType IlluminationAimerStatusValue;
		private PresetMode PresetModeValue;
		#endregion
		#endregion


		#region  C L A S S   A N D   C O N S T R U C T O R S   I M P L E M E N T 

		/// <summary>
		/// initializes a new instance of Imager class.
		/// </summary>
		public Imager()
		{
			ImagerInit(this, PictureResolutionSize.Sixteenth);
		}

        /// <summary>
        /// initializes a new instance of the Imager class using the specified picturebox object
        /// </summary>
		public Imager(PictureBox Pb)
		{
			ImagerInit(Pb, PictureResolutionSize.Sixteenth);
		}

        /// <summary>
        /// Initializes a new instance of the Image class using the specified PictureBox and PictureResolutionSize
        /// </summary>
		public Imager(PictureBox Pb, PictureResolutionSize size)
		{
			ImagerInit(Pb, size);
		}
        #endregion


        /// <summary>
        /// The PictureResolutionSize is used to define the resolution.  By default the imager image resolution = sixteenth.
        /// The full resolution is  0x0000_C4DC   50,000 bytes;  The 1/4 resolution is 0x0000_13A0  5056 bytes; 1/16 resolution is 0x0000_0540  1344 bytes.<br />
        /// Full: The pixel resolution is 50,000 bytes.<br />
        /// Quarter:  The pixel resolution is 5056 bytes.<br />
        /// Sixteenth: The pixel resolution is 1344 bytes.  Suggested settings for barcoding are set at 1/16 (anything smaller will not be used for barcode decoding).  
        /// Higher resolution (Full) settings (for barcoding) causes a significantly downgraded performance of the imager technologies application.
        /// </summary>
        public enum PictureResolutionSize
        {
            /// <summary>
            /// (0xDC C4 00 00) Pixel resolution 640x480
            /// </summary>
            Full = 4,		//640x480 pixel version
            /// <summary>
            /// (0xA0 13 00 00) Pixel resolution 320x240
            /// </summary>
            Quarter = 5,	//320x240 pixel version
            /// <summary>
            /// (0x40 05 00 00) Pixel resolution 80x60
            /// </summary>
            Sixteenth = 6	//80x60 pixel version
        }


        /// <summary>
        /// Types of file formats 
        /// </summary>
        public enum FileModeType
        {
            /// <summary>
            /// Save as a Microsoft / OS2 bitmap format
            /// </summary>
            BMP = 0,
            /// <summary>
            /// Save as a JPeg uncompressed format
            /// </summary>
            JPG = 1,
            /// <summary>
            /// Save as RAW memory file compressed format
            /// </summary>
            RAWMEM = 2,
            /// <summary>
            /// Save as a Tiff Compressed format
            /// </summary>
            TIFF = 3
        }


        /// <summary>
        /// Controls the onscreen information.<br />
        /// Caption position disable/enable.<br />
        /// Settings can be: ("LowerRight","LowerLeft","LowerCenter","UpperRight","UpperLeft","UpperCenter","Center")<br />
        /// 0, 1, 2, 3, 4, 5, 6, 7
        /// </summary>
        public enum OnscreenCaptionPos
        {
            /// <summary>
            /// Do not display caption on captured images
            /// </summary>
            Disabled = 0,
            /// <summary>
            /// Display caption in Lower Right corner
            /// </summary>
            LowerRight = 1,
            /// <summary>
            /// Display caption in Lower Left corner
            /// </summary>
            LowerLeft = 2,
            /// <summary>
            /// Display caption in Lower Center corner
            /// </summary>
            LowerCenter = 3,
            /// <summary>
            /// Display caption in Upper Right corner
            /// </summary>
            UpperRight = 4,
            /// <summary>
            /// Display caption in Upper Left corner
            /// </summary>
            UpperLeft = 5,
            /// <summary>
            /// Display caption in Upper Center corner
            /// </summary>
            UpperCenter = 6,
            /// <summary>
            /// Display caption in center of the image
            /// </summary>
            Center = 7
        }


        /// <summary>
        /// Moves the date/time text to a different corner of the screen.<br />
        /// Settings can be: "Disabled", "LowerRight","UpperRight","UpperLeft", "LowerLeft"<br />
        /// 0, 1, 2, 3, 4
        /// </summary>
        public enum OnscreenDateTimePos
        {
            /// <summary>
            /// Do not display date/timestamp on captured images
            ///</summary>
            Disabled = 0,
            /// <summary>
            /// Display date/timestamp in Lower Right corner
            /// </summary>
            LowerRight = 1,
            /// <summary>
            /// Display date/timestamp in Lower Left corner
            /// </summary>
            LowerLeft = 2,
            /// <summary>
            /// Display date/timestamp in Upper Right corner
            /// </summary>
            UpperRight = 3,
            /// <summary>
            /// Display date/timestamp in Upper Left corner
            /// </summary>
            UpperLeft = 4
        }


        /// <summary>
        /// Text and Logo drawing color
        /// </summary>
        public enum OnscreenDrawModeType
        {
            /// <summary>
            /// Color is black
            /// </summary>
            Black = 0,
            /// <summary>
            /// Color is white
            /// </summary>
            White = 1
        }

        #region Not Support on DL and CN3E
		#region Enum Declarations
        /// <summary>
		/// Activation of the aimer and the illuminator
		/// </summary>
		public enum IlluminationAimerActivationType
		{
			/// <summary>Enables the aimer and the illuminator together.</summary>
			AimerAndIllumEnabled = 0, 
			/// <summary>Enables the aimer only.</summary>
			AimerOnly,
			/// <summary>Enables the illuminator only.</summary>
			IlluminationOnly,
			/// <summary>Disables the aimer and the illuminator.</summary>
			AimerAndIllumDisabled
		}

		/// <summary>
		/// Modes of Light Operation
        /// Options: <br />
        /// IllumLEDPriority (LedMode) : Faster imaging with good ambient light rejection. The yellow LED strobe is on a reduced duty cycle, improving battery life but possibly incurring heat buildup. <br /> 
        /// ApertureLEDPriority (LightMode) : Best mode for normal high-contrast applications such as barcoding. This mode provides the fullest control, though at least several hundred milliseconds are required for it to take effect. 
		///</summary>
		public enum ImagerLightModeType
		{            
			/// <summary>
			/// Illuminator LED Priority. Faster imaging with good ambient light rejection. The yellow LED strobe is on a reduced duty cycle, improving battery life but possibly incurring heat buildup.
			///</summary>
			LedMode = 0, IllumLedPriority = 0,
			/// <summary>
			/// Best mode for normal high-contrast applications such as barcoding. This mode provides the fullest control, though at least several hundred milliseconds are required for it to take effect.
			/// </summary>
			LightMode = 1, AperturePriority = 1
		}

		/// <summary>
		/// Modes of Image Retrieval Operation
		///</summary>
		public enum ImagerModeType
		{
			/// <summary>
			///  barcode mode, disables imaging until imaging mode is re-enabled.		
			///</summary>
			Barcoding = 0,
			/// <summary>
			/// imaging mode, disables barcoding until barcode mode is re-enabled.
			/// </summary>
			Imaging = 1
		}

		/// <summary>
		/// Image Preset Options
		/// </summary>
		public enum PresetMode
		{
            /// <summary>
            /// Read GS1 Databar, Interleaved 2 of 5, and all other standard 1D bar codes (2x zoom.
            /// </summary>
			Standard_1D_Only = 0,
            /// <summary>
            /// Same as above but decodes PDF 417, Maxicode, Micro PDF 417, Aztec, QR code, and all other standard 2D codes
            /// </summary>
			Standard_1D_2D = 1,
            /// <summary>
            /// Decode barcoded labels printed on media with a solid 
            /// black background, or labels that have been treated with a 
            /// reflective coating, including retro-reflective labels. Also 
            /// includes enhanced decode capability at range. 
            /// </summary>
			BrightEnvironment_1D_2D = 2,
            /// <summary>
            /// Setting that enable barcode reading of poly, hologram or cartoning tamper evidence labels to be read.
            /// </summary>
			ReflectiveSurface_1D_2D = 3,
            /// <summary>
            /// Custom: Users can define custom parameter settings for their system.  Please contact the Help desk for more information.
            /// </summary>
			Custom = 255
		}

		/// <summary>
		/// 0 = Always On, 1 = Auto 
		///</summary>
		public enum AimerFlashingMode
		{
			/// <summary>
			/// Always on. 
			///</summary>
			AlwaysOn = 0,
			/// <summary>
			/// Auto on mode, aimer turns on and off when there is user activity.
			/// </summary>
			Auto = 1
		}

		/// <summary>
		/// 0 = Always On, 1 = Auto
		/// </summary>
		public enum IllumFlashingMode
		{
			/// <summary>
			///  Always on. 
			/// </summary>
			AlwaysOn = 0,
			/// <summary>
			///  Auto mode, illuminator turns on and off when there is user activity.
			/// </summary>
            Auto = 1
		}
        
        /// <summary>
        /// Determines if the OnMessageBox Graphic is visible
        ///</summary>
        public enum OnScreenLogoType
        {
            /// <summary>
            /// Options are 0 = On, 1 = Off
            ///</summary>
            On = 0,
            /// <summary>
            /// Options are 0 = On, 1 = Off
            ///</summary>
            Off = 1
        }
		#endregion
		#endregion
	}

}
