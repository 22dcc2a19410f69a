using System;

namespace Intermec.DataCollection
{


    /// <summary>
    /// This exception will be thrown when the Imager.Open() method fails.
    /// More information of return values can be found in ITCImager.dll documentation.
    /// </summary>
    public class ImagerException : System.Exception
    {
        public int hResult;

        /// <summary>
        /// Initializes an instance of the ItcImagerException class with the
        /// specified error message and hResult.
        /// </summary>
        public ImagerException(int hResult, string Message)
            : base(Message)
        {
            this.hResult = hResult;
        }
    }


	public class ImageSupportInfo
    {
        // (Use this constant to support imaging FID commands that were implemented
        // when the version of the Image Conditioning algorithm library was 0.4
        // and above.) 
        private const double IMAGE_CONDITIONING_SUPPORT_START_VERSION = 0.4;

        bool _ImageSupport;
        bool _SigCapSupport;
        bool _DocCapSupport;
        double ImageConditioningVersionNumber; //version of the Image Conditioning algorithm library

        [System.Runtime.InteropServices.DllImport("ITCImager.DLL")]
        internal static extern int ITCIMAGER_Open();

        [System.Runtime.InteropServices.DllImport("ITCImager.DLL")]
        internal static extern int ITCIMAGER_Close();

        [System.Runtime.InteropServices.DllImport("ITCImager.DLL")]
        internal static extern bool GetImageConfigInfo(byte GID, byte FID); 

        /// <summary>
        /// Get the Image Conditioning algorithm library's status and version number.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("ITCImager.DLL")]
        internal static extern bool GetImageConditioningStatus(byte[] rgbCommandBuff,
                                                               int CommandSize,
                                                               byte[] retBuffer, 
                                                               ref int retBufferSize);

        //////////////////////////////////////////////////////////////////////
        //		Constructor             
        //////////////////////////////////////////////////////////////////////

        public ImageSupportInfo()
        {
            try
            {
                if (ITCIMAGER_Open() != 0)
                {
                    _ImageSupport = false;
                    _SigCapSupport = false;
                    _DocCapSupport = false;
                    return;
                }
                else
                {
                    _ImageSupport = true;
                    if (GetSigCapConfig() == true)
                    {
                        _SigCapSupport = true;
                    }
                    else
                    {
                        _SigCapSupport = false;
                    }
                    int IC_Major = 0;
                    int IC_Minor = 0;
                    if (true == GetImageConditioningVersion(ref IC_Major, ref IC_Minor))
                    {
                        ImageConditioningVersionNumber = IC_Major + (IC_Minor / 10.0);
                    }

                    if (ImageConditioningVersionNumber >= IMAGE_CONDITIONING_SUPPORT_START_VERSION)
                    {
                        if (GetDocCapConfig() == true)
                        {
                            _DocCapSupport = true;
                        }
                        else
                        {
                            _DocCapSupport = false;
                        }
                    }
                    else
                    {
                        _DocCapSupport = false;
                    }
                }

            }
            catch (System.MissingMethodException ex)
            {
                ex.ToString();
                throw new System.Exception("Need update the Itcimager.dll or Image is not supported on this device");
            }
            catch (System.Exception ex)
            {
                throw new System.Exception(ex.Message);
            }
            finally
            {
                // the imager is open when it reported image support
                if (_ImageSupport)
                {
                    ITCIMAGER_Close();
                }
            }
        }

        /// <summary>
        /// check if this device supports Signature Capture
        /// </summary>
        bool GetSigCapConfig()
        {
            return GetImageConfigInfo(0x76, 0x40);	// 0x76 = ISCPFunctionID.CMDGetSigCapSettings; 0x40 = NVFlag.NVTrue
        }

        bool GetDocCapConfig()
        {
            return GetImageConfigInfo(0x77, 0x40);  // 0x77 = ISCPFunctionID.CMDGetDocCapSettings; 0x40 = NVFlag.NVTrue 
        }


        public bool SupportImage
        {
            get { return _ImageSupport; }
        }

        public bool SupportSigCap
        {
            get { return _SigCapSupport; }
        }

        public bool SupportDocCap
        {
            get { return _DocCapSupport; }
        }
        public double ImageConditioningVersion
        {
            get
            {
                return ImageConditioningVersionNumber;
            }
        }


        /// <summary>
        /// Get the version number of the Image Conditioning algorithm library on this device.
        /// </summary>
        bool GetImageConditioningVersion(ref int major, ref int minor)
        {
			bool retVal = false;
            int BuffSize = 2;
			int iRetBufferSize = -1;
            byte[] rgbCmdBuff = new byte[BuffSize];
            byte[] retBuffer = new byte[64];

            rgbCmdBuff[0] = (byte)(0x20);
            rgbCmdBuff[1] = (byte)(0x80);

            retVal = GetImageConditioningStatus(rgbCmdBuff, BuffSize, retBuffer, ref iRetBufferSize);
            if (retVal == true)
            {
                major = retBuffer[2];
                minor = retBuffer[3];
            }
            return retVal;
        }
    }
}
