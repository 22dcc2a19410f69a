namespace Intermec.DataCollection
{
    using System;

    using System.Runtime.InteropServices;

    /// <summary>Class that handles access to the imager image conditioning settings.</summary>
    public class ImageConditioning
    {

        #region constants

        /// <summary>Data constant - selects the contrast sub-parameter of the Image Conditioning</summary>
        private const uint ID_CONTRAST_ENHENCEMENT = 0x01;

        /// <summary>Data constant - selects the text sub-parameter of the Image Conditioning</summary>
        private const uint ID_TEX_ENHENCEMENT = 0x02;

        /// <summary>Data constant - selects the image rotation sub-parameter of the Image Conditioning</summary>
        private const uint ID_IMAGE_ROTATION = 0x03;

        /// <summary>Data constant - selects the subsampling sub-parameter of the Image Conditioning</summary>
        private const uint ID_SUBSAMPLING = 0x04;

        /// <summary>Data constant - selects the noise reduction sub-parameter of the Image Conditioning</summary>
        private const uint ID_NOISE_REDUCTION = 0x05;

        /// <summary>Data constant - selects the image lighting correction sub-parameter of the Image Conditioning</summary>
        private const uint ID_IMAGE_LIGHTING_CORRECTION = 0x07;

        /// <summary>Data constant - selects the brightness and contrast sub-parameter of the Image Conditioning</summary>
        private const uint ID_BRIGHTNESS = 0x40;

        /// <summary>Data constant - selects the color mode sub-parameter of the Image Conditioning</summary>
        private const uint ID_COLOR_MODE = 0x41;

        /// <summary>Data constant - selects the OUTPUT COMPRESSION sub-parameter of the Image Conditioning</summary>
        private const uint ID_OUTPUT_COMPRESSION = 0x42;

        /// <summary>Sets image conditioning start value</summary>
        private const double IMAGER_CONSITIONING_NORMAL_SETTING_START = 1.0;

        /// <summary>Sets image conditioning leading index</summary>
        private const int RESERVED_LEADING_INDEX = 3;

        #endregion


        #region declaration - variables

        /// <summary>Holds the Contrast Enhancement Value</summary>
        private ContrastEnhancementValue ConstrastEnhancementData;

        /// <summary>Holds the Text Enhancement Value</summary>
        private TextEnhancementValue TextEnhancementData;

        /// <summary>Holds the Image Rotation Value</summary>
        private ImageRotationValue ImageRotationData;

        /// <summary>Holds the Subsampling Value</summary>
        private SubsamplingValue SubsamplingData;

        /// <summary>Holds the Noise Reduction Value</summary>
        private int NoiseReductionData;

        /// <summary>Holds the Image Lighting Correction Value</summary>
        private ImageLightingCorrectionValue ImageLightingCorrectionData;

        /// <summary>Holds the Brightness Value</summary>
        private int BrightnessData;

        /// <summary>Holds the Contrast Value</summary>
        private int ConstrastData;

        /// <summary>Holds the Color Mode Value</summary>
        private ColorModeValue ColorModeData;

        /// <summary>Holds the Color Mode Brightness Threshold Value</summary>
        private ColorModeBrightnessThresholdValue ColorModeBrightnessThresholdData;

        /// <summary>Holds the Output Compression Value</summary>
        private OutputCompressionValue OutputCompressionData;

        /// <summary>Holds the Output Compression Quality Value</summary>
        private int OutputCompressionQualityData;

        /// <summary>Holds the Image Setting Command</summary>
        private byte[] ImageSettingCommand;

        /// <summary>Holds the Setting Command Size</summary>
        private int SettingCommandSize;

        /// <summary>Holds the Category or Group ID for the Document Capture SDK Support</summary>
        private byte GIDData;

        /// <summary>Holds the Function ID for the Document Capture SDK Support</summary>
        private byte FIDData;

        /// <summary>Holds the current version about the Image Conditioning.</summary>
        private double CurrentImageConditioningVersionData;

        /// <summary>Version major Number such as x.</summary>
        private int Version_MajorNumbe;

        /// <summary>Version minor Number such as 0.y</summary>
        private int Version_MinorNumber;

        /// <summary>Contains the last result from an Image Conditioning call. Any result other than 0 contains an error code.</summary> 
        private int LastResultData;

        /// <summary>Used to hold an message string.</summary>
        private string message;

        #endregion


        #region declaration - interop functions
        /// <summary>Communicates with the DLL directly and gets configuration information from the scanner.</summary>
        /// <param name="rgbCommandBuff">Character array. Command array to utilize to tell the scanner what values to return.</param>
        /// <param name="CommandSize">Integer. Size of the command.</param>
        /// <param name="retBuffer">Character array. Result array that contains the resulting data.</param>
        /// <param name="retBufferSize">Integer. Size of the data returned, pass in -1.</param>
        /// <returns>True or False. Whether or not the method was successful.</returns>
        [DllImport("ITCImager.DLL", EntryPoint = "GetConfigInfo")]
        internal static extern bool GetConfigInfo(byte[] rgbCommandBuff,
                                                int CommandSize,
                                                byte[] retBuffer,
                                                ref int retBufferSize);

        /// <summary>Communicates with the DLL directly and set configuration information for the scanner.</summary>
        /// <param name="rgbCommandBuff">Character array. Command array to utilize to tell the scanner what values to set and what values to set them to.</param>
        /// <param name="CommandSize">Integer. Size of the command.</param>
        /// <returns>True or False. Whether or not the method was successful.</returns>
        [DllImport("ITCImager.DLL", EntryPoint = "SetConfigInfo")]
        internal static extern bool SetConfigInfo(byte[] rgbCommandBuff,
                                                int CommandSize);

        /// <summary>Communicates with the DLL directly and gets status/version numbers from the imaging system such as category and function release versions.</summary>
        /// <param name="rgbCommandBuff">Character array. Command array to utilize to tell the scanner what values to return.</param>
        /// <param name="CommandSize">Integer. Size of the command.</param>
        /// <param name="retBuffer">Character array. Result array that contains the resulting data.</param>
        /// <param name="retBufferSize">Integer. Size of the data returned, pass in -1.</param>
        /// <returns>True or False. Whether or not the method was successful.</returns>
        [DllImport("ITCImager.DLL", EntryPoint = "GetImageConditioningStatus")]
        internal static extern bool GetImageConditioningStatus(byte[] rgbCommandBuff,
                                                             int CommandSize,
                                                             byte[] retBuffer,
                                                             ref int retBufferSize);
        #endregion


        #region constructor-deconstructor
        /// <summary>Constructor.</summary>
        /// <param name="InputSettingCommand">Character array. Command array to utilize to tell the scanner what values to set and what values to set them to.</param>
        /// <param name="InputCommandSize">Integer. Size of the command.</param>
        /// <param name="InputGID">Group ID. This is the category the call is in. It is the high priority.</param>
        /// <param name="InputFID">Function ID. This is the function call in the high priority category.</param>
        public ImageConditioning(byte[] InputSettingCommand,
                                 int InputCommandSize,
                                 byte InputGID,
                                 byte InputFID)
        {
            ImageSettingCommand = new byte[InputCommandSize];
            InputSettingCommand.CopyTo(ImageSettingCommand, 0);            

	        SettingCommandSize = InputCommandSize;
	        GIDData = InputGID;
	        FIDData = InputFID;

	        if(ImageConditioningVersion(ref Version_MajorNumbe,ref Version_MinorNumber))
	        {
		        CurrentImageConditioningVersionData = Version_MajorNumbe+ Version_MinorNumber/10.0;
	        }
        }

        /// <summary>Deconstructor.</summary>
        ~ImageConditioning()
        {
            if (ImageSettingCommand != null)
                ImageSettingCommand = null;
        }
        #endregion


        #region properties - Image Conditioning

        /// <summary>image sub-parameter that selects the contrast enhancement value</summary>
        /// <value>The Contrast Enhancement Value. </value>
        public ContrastEnhancementValue ContrastEnhancement
        {
            get
            {
                GetImageConditioningValue();
                return ConstrastEnhancementData;
            }

            set
            {
                if (TestValues((int)value, 0, 3, "ContrastEnhancement")) // range 0 - 3
                {
                    GetImageConditioningValue();
                    ConstrastEnhancementData = value;
                    UpdateImageConditioningCommand();

                    bool capStatus = SetImageConditioningValue();
                    if (!capStatus)
                        ImageConditioningResult = -10;
                }
            }
        }

        /// <summary>image sub-parameter that selects the text enhancement value</summary>
        /// <value>The Text Enhancement Value. </value>
        public TextEnhancementValue TextEnhancement
        {
            get
            {
                GetImageConditioningValue();
                return TextEnhancementData;
            }

            set
            {
                if (TestValues((int)value, 0, 3, "TextEnhancement")) //range 0 - 3
                {
                    GetImageConditioningValue();
                    TextEnhancementData = value;
                    UpdateImageConditioningCommand();

                    bool capStatus = SetImageConditioningValue();
                    if (!capStatus)
                        ImageConditioningResult = -12;
                }
            }
        }

        /// <summary>image sub-parameter that selects the image rotation value</summary>
        /// <value>The Image Rotation Value. </value>
        public ImageRotationValue ImageRotation
        {
            get
            {
                GetImageConditioningValue();
                return ImageRotationData;
            }

            set
            {
                if (TestValues((int)value, 0, 3, "ImageRotation")) //range 0 - 3
                {
                    GetImageConditioningValue();
                    ImageRotationData = value;
                    UpdateImageConditioningCommand();

                    bool capStatus = SetImageConditioningValue();
                    if (!capStatus)
                        ImageConditioningResult = -14;
                }
            }
        }

        /// <summary>image sub-parameter that selects the subsampling value</summary>
        /// <value>The Subsampling Value. </value>
        public SubsamplingValue Subsampling
        {
            get
            {
                GetImageConditioningValue();
                return SubsamplingData;
            }

            set
            {
                if (TestValues((int)value, 0, 7, "Subsampling")) //range 0 - 7
                {
                    GetImageConditioningValue();
                    SubsamplingData = value;
                    UpdateImageConditioningCommand();

                    bool capStatus = SetImageConditioningValue();
                    if (!capStatus)
                        ImageConditioningResult = -16;
                }
            }
        }

        /// <summary>image sub-parameter that selects the noise reduction value</summary>
        /// <value>The Noise Reduction Value. </value>
        public int NoiseReduction
        {
            get
            {
                GetImageConditioningValue();
                return NoiseReductionData;
            }

            set
            {
                if (TestValues(value, 0, 9, "NoiseReduction")) //range 0 - 9
                {
                    GetImageConditioningValue();
                    NoiseReductionData = value;
                    UpdateImageConditioningCommand();

                    bool capStatus = SetImageConditioningValue();
                    if (!capStatus)
                        ImageConditioningResult = -18;
                }
            }
        }

        /// <summary>image sub-parameter that enables or disables image lighting correction</summary>
        /// <value>The Image Lighting Correction Value. </value>
        public ImageLightingCorrectionValue ImageLightingCorrection
        {
            get
            {
                GetImageConditioningValue();
                return ImageLightingCorrectionData;
            }

            set
            {
                if (TestValues((int)value, 0, 1, "ImageLightingCorrection")) //range 0 - 1
                {
                    GetImageConditioningValue();
                    ImageLightingCorrectionData = value;
                    UpdateImageConditioningCommand();

                    bool capStatus = SetImageConditioningValue();
                    if (!capStatus)
                        ImageConditioningResult = -20;
                }
            }
        }

        /// <summary>Setting the brightness level (from -100% to +100%)</summary>
        /// <value>The Brightness Value. </value>
        public int Brightness
        {
            get
            {
                GetImageConditioningValue();
                if (BrightnessData > 128)
                    BrightnessData = BrightnessData - 256;
                return BrightnessData;
            }

            set
            {
                if (TestValues(value, -100, 100, "Brightness")) //range -100 - 100
                {
                    GetImageConditioningValue();
                    BrightnessData = value;
                    UpdateImageConditioningCommand();

                    bool capStatus = SetImageConditioningValue();
                    if (!capStatus)
                        ImageConditioningResult = -22;
                }
            }
        }

        /// <summary>Setting color mode</summary>
        /// <value>The Color Mode Value. </value>
        public ColorModeValue ColorMode
        {
            get
            {
                GetImageConditioningValue();
                return ColorModeData;
            }

            set
            {
                if (TestValues((int)value, 0, 2, "ColorMode")) //range 0 - 2
                {
                    GetImageConditioningValue();
                    ColorModeData = value;
                    UpdateImageConditioningCommand();

                    bool capStatus = SetImageConditioningValue();
                    if (!capStatus)
                        ImageConditioningResult = -24;
                }
            }
        }

        /// <summary>Setting mode brightness threshold</summary>
        /// <value>The Color Mode Brightness Threshold Value. </value>
        public ColorModeBrightnessThresholdValue ColorModeBrightnessThreshold
        {
            get
            {
                GetImageConditioningValue();
                return ColorModeBrightnessThresholdData;
            }

            set
            {
                if (TestValues((int)value, 0, 4, "ColorModeBrightnessThreshold")) //range 0 - 4
                {
                    GetImageConditioningValue();
                    ColorModeBrightnessThresholdData = value;
                    UpdateImageConditioningCommand();

                    bool capStatus = SetImageConditioningValue();
                    if (!capStatus)
                        ImageConditioningResult = -26;
                }
            }
        }

        /// <summary>Setting Compression Mode</summary>
        /// <value>The Output Compression Value. </value>
        public OutputCompressionValue OutputCompression
        {
            get
            {
                GetImageConditioningValue();
                return OutputCompressionData;
            }

            set
            {
                if (TestValues((int)value, 0, 2, "OutputCompression")) //range 0 - 2
                {
                    GetImageConditioningValue();
                    OutputCompressionData = value;
                    UpdateImageConditioningCommand();

                    bool capStatus = SetImageConditioningValue();
                    if (!capStatus)
                        ImageConditioningResult = -28;
                }
            }
        }

        /// <summary>Setting Output Compression Quality</summary>
        /// <value>The Output Compression Quality Value.</value>
        public int OutputCompressionQuality
        {
            get
            {
                GetImageConditioningValue();
                return OutputCompressionQualityData;
            }

            set
            {
                if (TestValues(value, 0, 100, "OutputCompressionQuality")) // range 0 - 100
                {
                    GetImageConditioningValue();
                    OutputCompressionQualityData = value;
                    UpdateImageConditioningCommand();

                    bool capStatus = SetImageConditioningValue();
                    if (!capStatus)
                        ImageConditioningResult = -30;
                }
            }
        }

        /// <summary>Gets the current version of image conditioning.</summary>
        /// <value>Current image conditioning version, Major_number dot Minor_Number.</value>
        public double CurrentImageConditioningVersion
        {
            get
            {
                return CurrentImageConditioningVersionData;
            }
        }

        #endregion


        #region Image Conditioning Enum

        /// <summary>Enum structure containing the values for the Contrast Enhancement.</summary>
        public enum ContrastEnhancementValue
        {
            /// <summary>No contrast enhancement - value of 0</summary>
            None = 0,

            /// <summary>Photo contrast enhancement - value of 1</summary>
            Photo = 1,

            /// <summary>Black text on white background - value of 2</summary>
            Black_text_on_white_background = 2,

            /// <summary>White text on black background - value of 3</summary>
            White_text_on_black_background = 3
        }

        /// <summary>Enum structure containing the values for the Text Enhancement.</summary>
            public enum TextEnhancementValue
        {
            /// <summary>No text enhancement - value of 0</summary>
            None = 0,

            /// <summary>Low Degree of enhancement - value of 1</summary>
            Low = 1,

            /// <summary>Medium Degree of enhancement - value of 2</summary>
            Medium = 2,

            /// <summary>High Degree of enhancement - value of 3</summary>
            High = 3
        }

        /// <summary>Enum structure containing the values for the Image Rotation.</summary>
        public enum ImageRotationValue
        {
            /// <summary>No rotation - value of 0</summary>
            None = 0,

            /// <summary>Rotation by 90 degrees - value of 1</summary>
            Degrees_90 = 1,

            /// <summary>Rotation by 180 degrees - value of 2</summary>
            Degrees_180 = 2,

            /// <summary>Rotation by 270 degrees - value of 3</summary>
            Degrees_270 = 3
        }

        /// <summary>Enum structure containing the values for the Subsampling.</summary>
        public enum SubsamplingValue
        {
            /// <summary>no subsampling - value of 0</summary>
            None = 0,

            /// <summary>Extract 1 of 2 pixels - value of 1</summary>
            OneOfTwo = 1,
            
            /// <summary>Extract 1 of 3 pixels - value of 2</summary>
            OneOfThree,

            /// <summary>Extract 1 of 4 pixels - value of 3</summary>
            OneOfFour,
            
            /// <summary>Extract 1 of 5 pixels - value of 4</summary>
            OneOfFive,
            
            /// <summary>Extract 1 of 6 pixels - value of 5</summary>
            OneOfSix,
            
            /// <summary>Extract 1 of 7 pixels - value of 6</summary>
            OneOfSeven,
            
            /// <summary>Extract 1 of 8 pixels - value of 7</summary>
            OneOfEight
        }

        /// <summary>Enum structure containing the values for the Image Lighting Correction.</summary>
        public enum ImageLightingCorrectionValue
        {
            /// <summary>No image lighting correction - value = 0</summary>
            None = 0,

            /// <summary>Correction Enabled - value = 1</summary>
            Enabled
        }

        /// <summary>Enum structure containing the values for the Color Mode.</summary>
        public enum ColorModeValue
        {
            /// <summary>Mode None - value=0</summary>
            None = 0,

            /// <summary>Mode Monochrome Normal - value=1</summary>
            Monochrome_Normal,

            /// <summary>Mode Monochrome Enhanced TIFF - value=2</summary>
            Monochrome_Enhanced_TIFF_Quality
        }

        /// <summary>Enum structure containing the values for the ColorMode Brightness Threshold.</summary>
        public enum ColorModeBrightnessThresholdValue
        {
            /// <summary>Color Mode Brightness Threshold Setting - Very Dark - value =0</summary>
            VeryDark = 0,

            /// <summary>Color Mode Brightness Threshold Setting - Dark -value =1</summary>
            Dark,

            /// <summary>Color Mode Brightness Threshold Setting - Normal -value =2</summary>
            Normal,

            /// <summary>Color Mode Brightness Threshold Setting - Bright -value =3</summary>
            Bright,

            /// <summary>Color Mode Brightness Threshold Setting - Very Bright -value =4</summary>
            VeryBright
        }

        /// <summary>Enum structure containing the values for the Output Compression.</summary>
        public enum OutputCompressionValue
        {
            /// <summary>Bitmap Compression - Value = 0</summary>
            Bitmap = 0,

            /// <summary>Jpeg Compression - Value = 1</summary>
            Jpeg = 1,

            /// <summary>TIFF Compression - Value = 2</summary>
            TIFF = 2
        }

        #endregion


        #region private methods - helpers

        /// <summary>Computes the parameter byte number for reading the image conditioning block in the configuration info structure.</summary>
        /// <param name="ByteID">Byte identification.</param>
        /// <returns>Integer. The bit number.</returns>
        private int GetParameterByteNumber(byte ByteID)
        {
            int i = (int)ByteID;

            int bit7 = 0;
            int bit6 = 0;

            if ((i & 0x80) != 0)
            {
                bit7 = 1;
            }
            else
            {
                bit7 = 0;
            }

            if ((i & 0x40) != 0)
            {
                bit6 = 1;
            }
            else
            {
                bit6 = 0;
            }

            if (bit7 == 0 && bit6 == 0)
                return 1;
            else if (bit7 == 0 && bit6 == 1)
                return 2;
            else if (bit7 == 1 && bit6 == 0)
                return 3;
            else
                return 4;
        }

        /// <summary>Method to get the Image Conditioning Value from the scanner.</summary>
        private void GetImageConditioningValue()
        {
            int iCounter;

            bool res = false;
            int ConfigInfoCommandSize, ConfigInfoRetSize;
            byte[] ConfigInfoCommand;
            byte[] ConfigInfoRet;

            ConfigInfoCommandSize = 2;
            ConfigInfoRetSize = -1;
            ConfigInfoCommand = new byte[ConfigInfoCommandSize];
            ConfigInfoRet = new byte[1024];
            ConfigInfoCommand[0] = GIDData;
            ConfigInfoCommand[1] = FIDData;

            res = GetConfigInfo(
                                ConfigInfoCommand,
                                ConfigInfoCommandSize,
                                ConfigInfoRet,
                                ref ConfigInfoRetSize);

            if (res)
            {
                iCounter = RESERVED_LEADING_INDEX + 2; 

                if (ConfigInfoRet[RESERVED_LEADING_INDEX] > 0)
                {
                    while (iCounter <= RESERVED_LEADING_INDEX + ConfigInfoRet[RESERVED_LEADING_INDEX])
                    {
                        switch (ConfigInfoRet[iCounter])
                        {
                            case (int)ID_CONTRAST_ENHENCEMENT:
                                ConstrastEnhancementData = (ContrastEnhancementValue)ConfigInfoRet[iCounter + 1];
                                break;
                            case (int)ID_TEX_ENHENCEMENT:
                                TextEnhancementData = (TextEnhancementValue)ConfigInfoRet[iCounter + 1];
                                break;
                            case (int)ID_IMAGE_ROTATION:
                                ImageRotationData = (ImageRotationValue)ConfigInfoRet[iCounter + 1];
                                break;
                            case (int)ID_SUBSAMPLING:
                                SubsamplingData = (SubsamplingValue)ConfigInfoRet[iCounter + 1];
                                break;
                            case (int)ID_NOISE_REDUCTION:
                                NoiseReductionData = (int)ConfigInfoRet[iCounter + 1];
                                break;
                            case (int)ID_IMAGE_LIGHTING_CORRECTION:
                                ImageLightingCorrectionData = (ImageLightingCorrectionValue)ConfigInfoRet[iCounter + 1];
                                break;
                            case (int)ID_BRIGHTNESS:
                                BrightnessData = (int)ConfigInfoRet[iCounter + 1];
                                ConstrastData = (int)ConfigInfoRet[iCounter + 2];
                                break;
                            case (int)ID_COLOR_MODE:
                                ColorModeData = (ColorModeValue)ConfigInfoRet[iCounter + 1];
                                ColorModeBrightnessThresholdData = (ColorModeBrightnessThresholdValue)ConfigInfoRet[iCounter + 2];
                                break;
                            case (int)ID_OUTPUT_COMPRESSION:
                                OutputCompressionData = (OutputCompressionValue)ConfigInfoRet[iCounter + 1];
                                OutputCompressionQualityData = (int)ConfigInfoRet[iCounter + 2];
                                break;
                        }
                        
                        if (GetParameterByteNumber(ConfigInfoRet[iCounter]) == 1)
                        { iCounter += 2; }
                        else if (GetParameterByteNumber(ConfigInfoRet[iCounter]) == 2)
                        { iCounter += 3; }
                        else if (GetParameterByteNumber(ConfigInfoRet[iCounter]) == 3)
                        {
                            iCounter += 2; //read the range value
                            int range = ConfigInfoRet[iCounter];
                            iCounter = iCounter + range + 1;
                            
                        }
                        else
                            ImageConditioningResult = -40;
                    }
                }
            }
            else
            {
                ImageConditioningResult = -32;
            }
        }

        /// <summary>This method selects the Image Conditioning sub-parameters and updates the information in the Configuration Group.</summary>
        private void UpdateImageConditioningCommand()
        {
            // Reserved priority 
            int iCounter = RESERVED_LEADING_INDEX + 2;

            while (iCounter < RESERVED_LEADING_INDEX + ImageSettingCommand[RESERVED_LEADING_INDEX])
            {
                switch (ImageSettingCommand[iCounter])
                {
                    case (int)ID_CONTRAST_ENHENCEMENT:
                        ImageSettingCommand[iCounter + 1] = (byte)ConstrastEnhancementData;
                        break;
                    case (int)ID_TEX_ENHENCEMENT:
                        ImageSettingCommand[iCounter + 1] = (byte)TextEnhancementData;
                        break;
                    case (int)ID_IMAGE_ROTATION:
                        ImageSettingCommand[iCounter + 1] = (byte)ImageRotationData;
                        break;
                    case (int)ID_SUBSAMPLING:
                        ImageSettingCommand[iCounter + 1] = (byte)SubsamplingData;
                        break;
                    case (int)ID_NOISE_REDUCTION:
                        ImageSettingCommand[iCounter + 1] = (byte)NoiseReductionData;
                        break;
                    case (int)ID_IMAGE_LIGHTING_CORRECTION:
                        ImageSettingCommand[iCounter + 1] = (byte)ImageLightingCorrectionData;
                        break;
                    case (int)ID_BRIGHTNESS:
                        ImageSettingCommand[iCounter + 1] = (byte)BrightnessData;
                        ImageSettingCommand[iCounter + 2] = (byte)ConstrastData;
                        break;
                    case (int)ID_COLOR_MODE:
                        ImageSettingCommand[iCounter + 1] = (byte)ColorModeData;
                        ImageSettingCommand[iCounter + 2] = (byte)ColorModeBrightnessThresholdData;
                        break;
                    case (int)ID_OUTPUT_COMPRESSION:
                        ImageSettingCommand[iCounter + 1] = (byte)OutputCompressionData;
                        ImageSettingCommand[iCounter + 2] = (byte)OutputCompressionQualityData;
                        break;
                }
                
                if (GetParameterByteNumber(ImageSettingCommand[iCounter]) == 1)
                { iCounter += 2; }
                else if (GetParameterByteNumber(ImageSettingCommand[iCounter]) == 2)
                { iCounter += 3; }
                else if (GetParameterByteNumber(ImageSettingCommand[iCounter]) == 3)
                {
                    iCounter += 2; //read the range value
                    int range = ImageSettingCommand[iCounter];
                    iCounter = iCounter + range + 1;
                }
                else
                    ImageConditioningResult = -40;
            }
        }

        /// <summary>sets the image conditioning values in the scanner.</summary>
        private bool SetImageConditioningValue()
        {
            bool res = true;

            res = SetConfigInfo(ImageSettingCommand, SettingCommandSize);
            if (!res)
            {
                ImageConditioningResult = -34;
            }

            return res;
        }

        /// <summary>Method to validation value range.</summary>
        private bool TestValues(int value, int min, int max, string PropertieName)
        {
            bool status = true;

            if (value < min || value > max)
            {
                status = false;
                throw new ArgumentException("Invalid Input Exception - Property Name: " + PropertieName + ", allowed value: " + min.ToString() + " - " + max.ToString() + ", current Value: " + value.ToString()); 
            }

            return status;
        }
        #endregion
        

        #region Image Conditioning Method

        /// <summary>
        /// Function to get Image Conditioning firmware version.
        /// </summary>
        /// <param name="major">Receives the major version number.</param>
        /// <param name="minor">Receives the minor version number.</param>
        /// <returns>bool</returns>
        public bool ImageConditioningVersion(ref int major, ref int minor)
        {
            bool retVal = false;
            int commandSize = 2;
            int retBufferSize = -1;
            byte[] command = new byte[commandSize];
            byte[] retBuffer = new byte[64];

            command[0] = 0x20;
            command[1] = 0x80;

            retVal = GetImageConditioningStatus(command, commandSize, retBuffer, ref retBufferSize);
            if (retVal)
            {
                major = retBuffer[2];
                minor = retBuffer[3];
            }
            else
            {
                LastResultData = -36;
            }
            return retVal;
        }//ImageConditioningVersion

        /// <summary>
        /// Function to verify if Image Conditioning block is supported by firmware.
        /// </summary>
        /// <returns>Boolean</returns>
        public Boolean ImageConditioningAvailable()
        {
            int major = 0;
            int minor = 0;
            return ImageConditioningVersion(ref major, ref minor);
        }

        #endregion


        #region Error Handling

        /// <summary>Gets the last result of any function calls. Any result other than 0 is an error code.</summary>
        protected int ImageConditioningResult
        {
            get
            {
                return LastResultData;
            }
            set
            {
                LastResultData = value;

                if (LastResultData < 0)
                {
                    switch (LastResultData)
                    {
                        case -10:
                            message = "Failed to set Contrast Enhancement value";
                            break;
                        case -12:
                            message = "Failed to set the Text Enhancement value.";
                            break;
                        case -14:
                            message = "Failed to set the Image Rotation value.";
                            break;
                        case -16:
                            message = "Failed to set the Subsampling value.";
                            break;
                        case -18:
                            message = "Failed to set the Noise Reduction value.";
                            break;
                        case -20:
                            message = "Failed to set the Image Lighting Correction value.";
                            break;
                        case -22:
                            message = "Failed to set the Brightness value.";
                            break;
                        case -24:
                            message = "Failed to set the Color Mode value.";
                            break;
                        case -26:
                            message = "Failed to set the Color Mode Brightness Threshold value.";
                            break;
                        case -28:
                            message = "Failed to set the Output Compression value.";
                            break;
                        case -30:
                            message = "Failed to set the Output Compression Quality value.";
                            break;
                        case -32:
                            message = "Failed to get the image conditioning values.";
                            break;
                        case -34:
                            message = "Failed to set the image conditioning values.";
                            break;
                        case -36:
                            message = "Failed to set the Image Conditioning version.";
                            break;
                        case -40:
                            message = "Invalid Image Conditioning ID.";
                            break;
                        default:
                            message = "Exception in Image Conditioning COM Interface hResult: " + LastResultData.ToString("X");
                            break;
                    }
                    throw new ImageConditioningException(LastResultData, message);
                }
            }
        }//ImageConditioningResult
        
        #endregion

    }// ImageConditioning
}
