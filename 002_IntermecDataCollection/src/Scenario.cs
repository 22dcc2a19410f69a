using System;
using System.Runtime.InteropServices;

namespace Intermec.DataCollection
{
public class scenario
{
	/// <summary>
	/// Enumerator representing the different working modes.
	/// </summary>
	public enum ModeType
	{
		Disabled = 0x00,
		Regular = 0x01,
		Framing = 0x02
	}
	/// <summary>
	/// Enumerator built from the ISCP.h file within the ITCIMAGER.dll
	/// This represents the return values given by specific methods.
	/// </summary>
	internal enum ISCPreturnValues
	{
		Error = 0x00,
		Success = 0x01
	}
	/// <summary>
	/// Function identifiers of the scenario commands (AddCommand*).
	/// </summary>
	internal enum ItcFunctionId
	{
		ModeSelect = 0x01, BarcodeIDSelect, BarcodeLength, BarcodeMask, BarcodeWidth, BarcodeHeight,
		BarcodeHOffset, BarcodeVOffset, AreaWidth, AreaHeight, AutomaticPitchCorrection, FocusCheck,
		ImageRatioCheck, ProjectiveMapping, OutputFormat, OutputCompression, OutputQuality,
		EnhanceContrast, Sharpening, Filtering
	}
        public int Index;

		#region API external methods
		[DllImport("ITCImager.DLL")]
		internal static extern int GetScenarioParameters(int ScenarioIndex,
														 ref int iMode,
														 ref int iBCID,
														 ref int FocusCheck,
														 ref int ImageRatio,
														 ref int AutoCorrection,
														 ref int QualitySettings,
														 ref int ProjectiveMapping,
														 ref int OutputFormat,
														 ref int OutputCompression,
														 ref int ContrastEnhancement,
														 ref int EdgeEnhancement,
														 ref int Filtering,
														 ref int BarcodeLength,
														 ref int HorizontalOffset,
														 ref int VerticalOffset,
														 ref int AreaWidth,
														 ref int AreaHeight,
														 ref int BarcodeWidth,
														 ref int BarcodeHeight,
														 System.Text.StringBuilder BarcodeMask,
														 int LenBarcodeMask);

		[DllImport("ITCImager.DLL")]
		internal static extern void AddCommandInt(int Scenario,
												  byte FID,
												  int value);
		[DllImport("ITCImager.DLL")]
		internal static extern void AddCommandInt16(int Scenario,
													byte FID,
													int value);
		[DllImport("ITCImager.DLL")]
		internal static extern void AddCommandByte(int Scenario,
												   byte FID,
												   byte value);
		[DllImport("ITCImager.DLL")]
		internal static extern void AddCommandString(int Scenario,
													 byte FID,
													 string value);

		[DllImport("ITCImager.DLL")]
		internal static extern void BeginCommands();

		[DllImport("ITCImager.DLL")]
		internal static extern void EndCommands();

		[DllImport("ITCImager.DLL")]
		internal static extern void ExecuteCommands();

		[DllImport("ITCImager.DLL")]
		internal static extern void SetScenarioFilename(int scenario,
														string Filename);

		[DllImport("ITCImager.DLL")]
		internal static extern void SetScenarioFileType(int scenario,
														int FileOutputFormat);

		[DllImport("ITCImager.DLL")]
		internal static extern void SetScenarioFilePadding(int scenario,
														   int filePad);

		[DllImport("ITCImager.DLL")]
		internal static extern void SetScenarioCaptionString(int scenario,
															 string caption);

		[DllImport("ITCImager.DLL")]
		internal static extern void SetScenarioDateTimePos(int scenario,
														   int pos);

		[DllImport("ITCImager.DLL")]
		internal static extern void SetScenarioCaptionPos(int scenario,
														  int pos);

		[DllImport("ITCImager.DLL")]
		internal static extern void SetScenarioImageQuality(int scenario,
															int ImageQuality);

		[DllImport("ITCImager.DLL")]
		internal static extern void SetSigCapFlipPicture(int scenario,
														 bool FlipPic);

		[DllImport("ITCImager.DLL")]
		internal static extern void SetSigCapMirrorPicture(int scenario,
														   bool MirrorPic);
		#endregion


		public scenario(int Idx)
		{
			Index = Idx;

			int iMode = 0;
			int iBcId = 0;
			int FocusCheck = 0;
			int ImageRatio = 0;
			int AutoCorrection = 0;
			int QualitySettings = 0;
			int ProjectiveMapping = 0;
			int OutputFormat = 0;
			int OutputCompression = 0;
			int ContrastEnhancement = 0;
			int EdgeEnhancement = 0;
			int Filtering = 0;
			int BarcodeLength = 0;
			int HorizontalOffset = 0;
			int VerticalOffset = 0;
			int AreaWidth = 0;
			int AreaHeight = 0;
			int BarcodeWidth = 0;
			int BarcodeHeight = 0;

			System.Text.StringBuilder BarcodeMask = new System.Text.StringBuilder(256);



			GetScenarioParameters(Index,
								  ref iMode,
								  ref iBcId,
								  ref FocusCheck,
								  ref ImageRatio,
								  ref AutoCorrection,
								  ref QualitySettings,
								  ref ProjectiveMapping,
								  ref OutputFormat,
								  ref OutputCompression,
								  ref ContrastEnhancement,
								  ref EdgeEnhancement,
								  ref Filtering,
								  ref BarcodeLength,
								  ref HorizontalOffset,
								  ref VerticalOffset,
								  ref AreaWidth,
								  ref AreaHeight,
								  ref BarcodeWidth,
								  ref BarcodeHeight,
								  BarcodeMask,
								  BarcodeMask.Capacity);

			_Mode = (ModeType)iMode;
			_BarcodeIdentifier = (BarcodeIdentifierType)iBcId;
			_FocusCheck = (FocusType)FocusCheck;
			_ImageRatioCheck = ImageRatio;
			_AutomaticCorrection = (AutomaticCorrectionType)AutoCorrection;
			_ProjectiveMappingResolution = (ProjectiveMappingResolutionType)ProjectiveMapping;
			_OutputFormat = (OutputFormatMode)OutputFormat;
			_ContrastEnhancement = (EnableDisable)ContrastEnhancement;
			_Sharpening = (EnableDisable)EdgeEnhancement;
			_Filtering = (byte)Filtering;
			_BarcodeLength = BarcodeLength;
			_HorizontalOffset = HorizontalOffset;
			_VerticalOffset = VerticalOffset;
			_AreaHeight = AreaHeight;
			_AreaWidth = AreaWidth;
			_BarcodeHeight = BarcodeHeight;
			_BarcodeWidth = BarcodeWidth;
			_BarcodeMask = BarcodeMask.ToString();
			_QualitySetting = (byte)QualitySettings;
			_OutputCompression = (OutputCompressionType)OutputCompression;

			//these settings are always set here
			//you can always override them by setting these values after the object is created
			this.OutputCompression = OutputCompressionType.JPEG;

			FilePadding = FilePaddingType.None;

			Filename = @"\SigCap";

			FileOutputFormat = FileOutputFormatType.JPG;

		}


		~scenario()
		{
		}


		#region internal variables
		internal bool ModeTypeUpdatedBeforeExit;

		private ModeType _Mode;
		private bool DirtyMode;

		private BarcodeIdentifierType _BarcodeIdentifier;
		private bool DirtyBarcodeIdentifier;

		private int _BarcodeLength;
		private bool DirtyBarcodeLength;

		private string _BarcodeMask;
		private bool DirtyBarcodeMask;

		private int _BarcodeWidth;
		private bool DirtyBarcodeWidth;

		private int _BarcodeHeight;
		private bool DirtyBarcodeHeight;

		private int _HorizontalOffset;
		private bool DirtyHorizontalOffset;

		private int _VerticalOffset;
		private bool DirtyVerticalOffset;

		private int _AreaWidth;
		private bool DirtyAreaWidth;

		private int _AreaHeight;
		private bool DirtyAreaHeight;

		private AutomaticCorrectionType _AutomaticCorrection;
		private bool DirtyAutomaticCorrection;

		private FocusType _FocusCheck;
		private bool DirtyFocusCheck;


		private int _ImageRatioCheck;
		private bool DirtyImageRatioCheck;

		private ProjectiveMappingResolutionType _ProjectiveMappingResolution;
		private bool DirtyProjectiveMappingResolution;

		private OutputFormatMode _OutputFormat;
		private bool DirtyOutputFormat;

		private OutputCompressionType _OutputCompression;
		private bool DirtyOutputCompression;

		private byte _QualitySetting;
		private bool DirtyQualitySetting;

		private EnableDisable _ContrastEnhancement;
		private bool DirtyContrastEnhancement;

		private EnableDisable _Sharpening;
		private bool DirtySharpening;

		private byte _Filtering;
		private bool DirtyFiltering;

		private string _Filename;

		private FilePaddingType _filePad;

		private FileOutputFormatType _FileOutputFormat;

		private DateTimePositionType _DateTimePosition;

		private CaptionPositionType _CaptionPosition;

		private string _CaptionString;

		private bool _FlipPicture;

		private bool _MirrorPicture;
		#endregion



		#region public properities

		/// <summary>
		/// Enumerator used by BarcodeIdentifier
		/// </summary>
		public enum BarcodeIdentifierType
		{
			ID_NULL = 0x00,
			ID_EAN13 = 0x01,
			ID_EAN8 = 0x02,
			ID_UPCA = 0x03,
			ID_UPCE = 0x04,
			ID_ITF = 0x0F,
			ID_128 = 0x17,
			ID_93 = 0x19,
			ID_PDF = 0x21,
			ID_EAN128 = 0x22,
			ID_DATAMATRIX = 0x28,
			ID_QR = 0x29,
			ID_MAXICODE = 0x2A,
		}

		/// <summary>
		/// This scenario is not included if it is disabled.
		/// If all scenarios are disabled, it fails.
		/// </summary>
		public scenario.ModeType Mode
		{
			set
			{
				if (value != _Mode)
				{
					TestValues((int)value, 0, 2, "Mode");
					_Mode = value;
					DirtyMode = true;
				}
			}
			get
			{
				return _Mode;
			}
		}
		public BarcodeIdentifierType BarcodeIdentifier
		{
			set
			{
				if (value != _BarcodeIdentifier)
				{
					TestValues((int)value, 0x00, 0x4A, "BarcodeIdentifier");
					_BarcodeIdentifier = value;
					DirtyBarcodeIdentifier = true;
				}
			}
			get
			{
				return _BarcodeIdentifier;
			}
		}
		/// <summary>
		/// This is the expected length of the barcode message that the bar code message in live mode
		/// is decoded.  The decoded barcode size is included to calculate the Picket fence result.
		/// </summary>
		public int BarcodeLength
		{
			set
			{
				if (value != _BarcodeLength)
				{
					TestValues(value, 0, 65535, "BarcodeLength");
					_BarcodeLength = value;
					DirtyBarcodeLength = true;
				}
			}
			get
			{
				return _BarcodeLength;
			}
		}
		/// <summary>
		/// If you decline a number of characters for the barcode message length, we will
		/// mask that message by adding step(0x00) or (0x01) in the barcode mask string
		/// and expand the decode character length.
		/// For example, if a big EAN 128 includes many identifiers and if your decode expected character length is greater than 25(the decode limited character), you can specify the barcode message 
		/// decoded partially by setting '0000000000000000000000000001100".
		/// This means that you want to decode the last two characters.
		/// </summary>
		public String BarcodeMask
		{
			set
			{
				TestValues(value.Length, 0x00, 0x1A, "Barcode Mask Length");
				if (value != _BarcodeMask)
				{
					_BarcodeMask = value;
					DirtyBarcodeMask = true;
				}
			}
			get
			{
				return _BarcodeMask;
			}
		}
		/// <summary>
		/// This is the target barcode message's width in sensor pixel coordinate
		/// </summary>
		public int BarcodeWidth
		{
			set
			{
				if (value != _BarcodeWidth)
				{
					TestValues(value, 0, 65535, "BarcodeWidth");
					_BarcodeWidth = value;
					DirtyBarcodeWidth = true;
				}
			}
			get
			{
				return _BarcodeWidth;
			}
		}
		/// <summary>
		/// This is the target barcode message's height in sensor pixel coordinate
		/// </summary>
		public int BarcodeHeight
		{
			set
			{
				if (value != _BarcodeHeight)
				{
					TestValues(value, 0, 65535, "BarcodeHeight");
					_BarcodeHeight = value;
					DirtyBarcodeHeight = true;
				}
			}
			get
			{
				return _BarcodeHeight;
			}
		}
		/// <summary>
		/// This is the denotation barcode of X-axis. The reference point is the barcode search area's center.
		/// </summary>
		public int HorizontalOffset
		{
			set
			{
				if (value != _HorizontalOffset)
				{
					TestValues(value, -32767, 32767, "HorizontalOffset");
					_HorizontalOffset = value;
					DirtyHorizontalOffset = true;
				}
			}
			get
			{
				return _HorizontalOffset;
			}
		}
		/// <summary>
		/// This is the denotation barcode of Y-axis. The reference point is the barcode search area's center.
		/// </summary>
		public int VerticalOffset
		{
			set
			{
				if (value != _VerticalOffset)
				{
					TestValues(value, -32767, 32767, "VerticalOffset");
					_VerticalOffset = value;
					DirtyVerticalOffset = true;
				}
			}
			get
			{
				return _VerticalOffset;
			}
		}
		/// <summary>
		///  This is the barcode search area size(horizontal) in sensor pixel coordinates which the host wants to reduce the 
		/// image processing time, the default is 500.
		/// </summary>
		public int AreaWidth
		{
			set
			{
				if (value != _AreaWidth)
				{
					TestValues(value, 0, 65535, "AreaWidth");
					_AreaWidth = value;
					DirtyAreaWidth = true;
				}
			}
			get
			{
				return _AreaWidth;
			}
		}

		/// <summary>
		///  This is the barcode search area size (vertical)in sensor pixel coordinates which host wants to reduce the i
		/// mage processing time, the default is 500.
		/// </summary>
		public int AreaHeight
		{
			set
			{
				if (value != _AreaHeight)
				{
					TestValues(value, 0, 65535, "AreaHeight");
					_AreaHeight = value;
					DirtyAreaHeight = true;
				}
			}
			get
			{
				return _AreaHeight;
			}
		}
		/// <summary>
		/// During the automatic pitch correction, the only barcode messages are identified and it will 
		/// get the pitch correction messages to output image. This sets either disabled, horz only, vert only or both..
		/// </summary>
		public AutomaticCorrectionType AutomaticCorrection
		{
			set
			{
				if (value != _AutomaticCorrection)
				{
					TestValues((int)value, 0, 3, "AutomaticCorrection");
					_AutomaticCorrection = value;
					DirtyAutomaticCorrection = true;
				}
			}
			get
			{
				return _AutomaticCorrection;
			}

		}
		public FocusType FocusCheck
		{
			set
			{
				if (value != _FocusCheck)
				{
					TestValues((int)value, 0, 2, "FocusCheck");
					_FocusCheck = value;
					DirtyFocusCheck = true;
				}
			}
			get
			{
				return _FocusCheck;
			}
		}


		/// <summary>
		/// The Image Ratio check option has a maximum range of 100%
		/// </summary>
		public int ImageRatioCheck
		{
			set
			{
				if (value != _ImageRatioCheck)
				{
					TestValues(value, 0, 100, "ImageRatioCheck");
					_ImageRatioCheck = value;
					DirtyImageRatioCheck = true;
				}
			}
			get
			{
				return _ImageRatioCheck;
			}
		}

		/// <summary>
		/// Projection transform resolution:
		/// Determines the resolution of the re-created image.
		/// </summary>
		public scenario.ProjectiveMappingResolutionType ProjectiveMappingResolution
		{
			set
			{
				if (value != _ProjectiveMappingResolution)
				{
					TestValues((int)value, 0, 5, "ProjectiveMappingResolution");
					_ProjectiveMappingResolution = value;
					DirtyProjectiveMappingResolution = true;
				}
			}
			get
			{
				return _ProjectiveMappingResolution;
			}
		}
		/// <summary>
		/// identifies the output format of the captured image:
		/// GrayScale or Binary.
		/// </summary>
		public OutputFormatMode OutputFormat
		{
			set
			{
				if (value != _OutputFormat)
				{
					TestValues((int)value, 0, 1, "OutputFormat");
					_OutputFormat = value;
					DirtyOutputFormat = true;
				}
			}
			get
			{
				return _OutputFormat;
			}

		}

		/// <summary>
		/// Internal use only.
		/// </summary>
		OutputCompressionType OutputCompression
		{
			set
			{
				if (value != _OutputCompression)
				{
					_OutputCompression = value;
					DirtyOutputCompression = true;
				}
			}
			get
			{
				return _OutputCompression;
			}
		}

		/// <summary>
		/// determines the output image resolution used in the compress
		/// formula. By changing the quality setting, you can adjust
		/// the compression rate. A setting of 0 gives the lowest amount 
		/// of compression, and a setting of 100 gives the highest amount of 
		/// compression. The default setting is 70.
		/// </summary>
		public Byte QualitySetting
		{
			set
			{
				if (value != _QualitySetting)
				{
					TestValues((int)value, 0, 100, "QualitySetting");
					_QualitySetting = value;
					DirtyQualitySetting = true;
				}

				SetScenarioImageQuality(Index, value);
			}
			get
			{
				return _QualitySetting;
			}
		}

		/// <summary>
		/// Specifies whether to enhance the image contrast.
		/// </summary>
		public scenario.EnableDisable ContrastEnhancement
		{
			set
			{
				if (value != _ContrastEnhancement)
				{
					TestValues((int)value, 0, 1, "ContrastEnhancement");
					_ContrastEnhancement = value;
					DirtyContrastEnhancement = true;
				}
			}
			get
			{
				return _ContrastEnhancement;
			}
		}

		/// <summary>
		/// Specifies whether to enhance the image edge.
		/// </summary>
		public scenario.EnableDisable Sharpening
		{
			set
			{
				if (value != _Sharpening)
				{
					TestValues((int)value, 0, 1, "Sharpening");
					_Sharpening = value;
					DirtySharpening = true;
				}
			}
			get
			{
				return _Sharpening;
			}
		}

		/// <summary>
		/// Filtering:
		/// Specifies the noise filter strength. The default is 25. If set to 0, then this function is disabled. 
		/// 50 and above will cut off noises above a certain value.  So for instance, if 70 is chosen, the noises
		/// above 70 will be repressed, and those under 70 will be left intact.
		/// </summary>
		public Byte Filtering
		{
			set
			{
				if (value != _Filtering)
				{
					TestValues((int)value, 0, 255, "Filtering");
					_Filtering = value;
					DirtyFiltering = true;
				}
			}
			get
			{
				return _Filtering;
			}
		}
		/// <summary>
		/// This saves the captured signature and images to that directory, defaults to \SigCap. If a string contains characters 
		/// that are invalid for file names, such as /, *, :, then no Image file will be saved
		/// </summary>
		public String Filename
		{
			set
			{
				TestValues(value.Length, 0, 100, "Filename");
				string strOriginalFileName = value;
				if (true == isInvalidFileName(strOriginalFileName))
				{
					throw new System.ArgumentException("file name cannot be used it contains one of the characters: /?:*<>| and no image file will be saved");
				}
				else
				{
					//now because a file name may not include a "." we should cut the file name (not its folders) there for the host
					int nameStart = strOriginalFileName.LastIndexOf('\\') + 1;
					string[] words = strOriginalFileName.Substring(nameStart).Split('.');

					if (words.Length > 1)
					{
						_Filename = strOriginalFileName.Substring(0, nameStart) + words[0];
					}
					else
					{
						_Filename = value;
					}
					SetScenarioFilename(Index, _Filename);
				}
			}
			get
			{
				return _Filename;
			}
		}

		private bool isInvalidFileName(string FileName)
		{
			char[] strChfromSource = { '/', '?', ':', '*', '<', '>', '|', '\"' }; //the characters are located in Windows ITCIMAGER.DLL, should be the same for all platforms
			return !(-1 == FileName.IndexOfAny(strChfromSource, 0));
		}
		/// <summary>
		/// Specifies how to save the file
		/// </summary>
		public scenario.FilePaddingType FilePadding
		{
			set
			{
				TestValues((int)value, 0, 2, "FilePadding");
				_filePad = value;

				SetScenarioFilePadding(Index, (int)_filePad);
			}
			get
			{
				return _filePad;
			}
		}

		/// <summary>
		/// Specifies the file output format to be BMP or JPEG
		/// </summary>
		public scenario.FileOutputFormatType FileOutputFormat
		{
			set
			{
				TestValues((int)value, 0, 1, "FileOutputFormat");
				_FileOutputFormat = value;

				SetScenarioFileType(Index, (int)_FileOutputFormat);
			}
			get
			{
				return _FileOutputFormat;
			}
		}
		/// <summary>
		/// this can be disabled, or can be in the upper or lower position either left or right
		/// </summary>
		public scenario.DateTimePositionType DateTimePosition
		{
			set
			{
				TestValues((int)value, 0, 4, "DateTimePosition");
				_DateTimePosition = value;

				SetScenarioDateTimePos(Index, (int)_DateTimePosition);
			}
			get
			{
				return _DateTimePosition;
			}
		}

		/// <summary>
		/// Set the captions position in the captured image.  If this is disabled, set the Caption String to null
		/// If the caption is enabled, and the caption string is still null, the last time it was set will be used.
		/// </summary>
		public scenario.CaptionPositionType CaptionPosition
		{
			set
			{
				TestValues((int)value, 0, 7, "CaptionPosition");
				_CaptionPosition = value;

				SetScenarioCaptionPos(Index, (int)_CaptionPosition);
			}
			get
			{
				return _CaptionPosition;
			}
		}

		/// <summary>
		/// Set up to 64 characters in the caption.  If the caption position is set to enable
		/// and the caption string is still null, then the string that was set previously will stay.
		/// </summary>
		public String CaptionString
		{
			set
			{
				TestValues(value == null ? 0 : value.Length, 0, 64, "CaptionString");
				_CaptionString = value;

				SetScenarioCaptionString(Index, _CaptionString);
			}
			get
			{
				return _CaptionString;
			}
		}
		#endregion

		#region Non-Persistent Enumerators

		/// <summary>
		/// FocusType enumerator for scenario
		/// </summary>
		public enum FocusType
		{
			Disabled = 0x00,
			Medium = 0x01,
			High = 0x02
		}
		/// <summary>
		/// The enumerator noting AutomaticCorrectionType
		/// </summary>
		public enum AutomaticCorrectionType
		{
			Disabled = 0x00,
			HorizontalOnly = 0x01,
			VerticalOnly = 0x02,
			Both = 0x03
		}
		/// <summary>
		/// The projective mapping resolution in which the camera 
		/// interprets the image.
		/// </summary>
		public enum ProjectiveMappingResolutionType
		{
			Disabled = 0x00,
			Automatic = 0x01,
			Fixed_1Pixel = 0x02,
			Fixed_2Pixels = 0x03,
			Fixed_3Pixels = 0x04,
			Fixed_4Pixels = 0x05
		}
		/// <summary>
		/// The enumeration which defines how the image is going to
		/// be output: in GrayScale or Binary.
		/// </summary>
		public enum OutputFormatMode
		{
			GrayScale = 0x00,
			Binary = 0x01
		}
		enum OutputCompressionType
		{
			None = 0x00,
			JPEG = 0x01,
			RLE = 0x02
		}

		public enum EnableDisable
		{
			Disable = 0x00,
			Enable = 0x01
		}

		public enum FilePaddingType
		{
			None = 0x00,
			IncrementalCounter = 0x01,
			DateTime = 0x02
		}

		public enum FileOutputFormatType
		{
			BMP = 0x00,
			JPG = 0x01
		}

		public enum DateTimePositionType
		{
			Disabled = 0x00,
			LowerRight = 0x01,
			LowerLeft = 0x02,
			UpperRight = 0x03,
			UpperLeft = 0x04
		}

		public enum CaptionPositionType
		{
			Disabled = 0x00,
			LowerRight = 0x01,
			LowerLeft = 0x02,
			LowerCenter = 0x03,
			UpperRight = 0x04,
			UpperLeft = 0x05,
			UpperCenter = 0x06,
			Center = 0x07
		}

		#endregion

		/// <summary>
		/// Check input if out of range exception, use all integer comparisons
		/// </summary>
		/// <param name="value"></param>
		/// <param name="min"></param>
		/// <param name="max"></param>
		private void TestValues(int value, int min, int max, string PropertieName)
		{
			if (value < min || value > max)
			{
				string valueString = value.ToString();
				string minString = min.ToString();
				string maxString = max.ToString();

				throw new System.ArgumentException("Invalid Input Exception - Property Name: " + PropertieName + ", allowed value: " + minString + " - " + maxString + ", current Value: " + valueString);
			}

		}

		/// <summary>
		/// Calls the AddCommand's appropriate for scenario being set.
		/// </summary>
		public void Apply()
		{
			BeginCommands();

			if (DirtyMode)
			{
				AddCommandByte(Index, (byte)ItcFunctionId.ModeSelect, (byte)Mode);
			}

			if (DirtyBarcodeIdentifier)
			{
				AddCommandByte(Index, (byte)ItcFunctionId.BarcodeIDSelect, (byte)BarcodeIdentifier);
			}

			if (DirtyBarcodeLength)
			{
				AddCommandInt(Index, (byte)ItcFunctionId.BarcodeLength, BarcodeLength);
			}

			if (DirtyBarcodeMask)
			{
				AddCommandString(Index, (byte)ItcFunctionId.BarcodeMask, BarcodeMask);
			}

			if (DirtyBarcodeWidth)
			{
				AddCommandInt(Index, (byte)ItcFunctionId.BarcodeWidth, BarcodeWidth);
			}

			if (DirtyBarcodeHeight)
			{
				AddCommandInt(Index, (byte)ItcFunctionId.BarcodeHeight, BarcodeHeight);
			}

			if (DirtyHorizontalOffset)
			{
				AddCommandInt16(Index, (byte)ItcFunctionId.BarcodeHOffset, HorizontalOffset);
			}

			if (DirtyVerticalOffset)
			{
				AddCommandInt16(Index, (byte)ItcFunctionId.BarcodeVOffset, VerticalOffset);
			}

			if (DirtyAreaWidth)
			{
				AddCommandInt(Index, (byte)ItcFunctionId.AreaWidth, AreaWidth);
			}

			if (DirtyAreaHeight)
			{
				AddCommandInt(Index, (byte)ItcFunctionId.AreaHeight, AreaHeight);
			}

			if (DirtyAutomaticCorrection)
			{
				AddCommandByte(Index, (byte)ItcFunctionId.AutomaticPitchCorrection, (byte)AutomaticCorrection);
			}

			if (DirtyFocusCheck)
			{
				AddCommandByte(Index, (byte)ItcFunctionId.FocusCheck, (byte)FocusCheck);
			}

			if (DirtyImageRatioCheck)
			{
				AddCommandByte(Index, (byte)ItcFunctionId.ImageRatioCheck, (byte)ImageRatioCheck);
			}

			if (DirtyProjectiveMappingResolution)
			{
				AddCommandByte(Index, (byte)ItcFunctionId.ProjectiveMapping, (byte)ProjectiveMappingResolution);
			}

			if (DirtyOutputFormat)
			{
				AddCommandByte(Index, (byte)ItcFunctionId.OutputFormat, (byte)OutputFormat);
			}

			if (DirtyOutputCompression)
			{
				AddCommandByte(Index, (byte)ItcFunctionId.OutputCompression, (byte)OutputCompression);
			}

			if (DirtyQualitySetting)
			{
				AddCommandByte(Index, (byte)ItcFunctionId.OutputQuality, QualitySetting);
			}

			if (DirtyContrastEnhancement)
			{
				AddCommandByte(Index, (byte)ItcFunctionId.EnhanceContrast, (byte)ContrastEnhancement);
			}

			if (DirtySharpening)
			{
				AddCommandByte(Index, (byte)ItcFunctionId.Sharpening, (byte)Sharpening);
			}

			if (DirtyFiltering)
			{
				AddCommandByte(Index, (byte)ItcFunctionId.Filtering, Filtering);
			}

			ExecuteCommands();

			try
			{
				SetSigCapFlipPicture(Index, _FlipPicture);
			}
			catch (System.MissingMethodException ex)
			{
				ex.ToString();
				throw new System.MissingMethodException("The SetSigCapFlipPicture method does not exist");
			}

			try
			{
				SetSigCapMirrorPicture(Index, _MirrorPicture);
			}
			catch (System.MissingMethodException ex)
			{
				ex.ToString();
				throw new System.MissingMethodException("The SetSigCapMirrorPicture method does not exist");
			}

		}

		public bool FlipPicture
		{
			set
			{
				_FlipPicture = value;
			}
			get
			{
				return _FlipPicture;
			}
		}

		public bool MirrorPicture
		{
			set
			{
				_MirrorPicture = value;
			}
			get
			{
				return _MirrorPicture;
			}
		}

	}
    // end of class scenario
} //end of namespace Intermec
