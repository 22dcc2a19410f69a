using Intermec.DataCollection;

namespace Intermec.DataCollection
{
    public partial class CSymbology
    {
        /// <summary>
        /// PDF417 symbology configuration
        /// </summary>
        public partial class CPDF417
        {
            /// <summary>
            /// PDF417 may encoded as a stacked linear bar code.
            /// 
            /// Irregular PDF is a term used to mean PDF417 symbols encoding
            /// from 1 to 4 data characters (data length = 1 to 4) - which is less
            /// than three rows.
            /// 
            /// If you scan a data length = 1, then ID0 is enabled, a bar code
            /// character A would look like "]LA1" which means, a PDF417 
            /// symbol, with data length = 1, data length in ASCII = "A".
            /// 
            /// "EquivalentNonPDF" sets Data Length ID0 format when Data Length is 1.
            /// The data format will be "]LA1" when:
            ///    EquivalentNonPDF = UccEan128, 
            ///    EquivalentNonPDF = Code39, 
            ///    EquivalentNonPDF = Code128, 
            ///    EquivalentNonPDF = Codeaztec.
            /// 
            /// Enable - No Equivalent Non-PDF on output, and output the Decoded 
            /// Data.
            /// Disable - use AIM ID for the respective equivalent non-PDF 
            /// barcode output.
            /// 
            /// </summary>
            public EPDFWithDataLengthID0 PDFWithDataLengthID0
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int value = 0;
                    string temp = CSymbology.GetConfigItem("Pdf417.IrregularPDF", _scannerPort);
                    value = System.Convert.ToInt32(temp);
                    return (EPDFWithDataLengthID0)value;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int enumValue = (int)value;
                    if (enumValue > 1 || enumValue < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
                    }
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("Pdf417.IrregularPDF=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// When this item is set, then the Symbology ID User Defined value 
            /// is used instead of an AIM ID in the symbology string. 
            /// Normally the AIM ID is used to identify PDF417, which appears 
            /// as ]L2 in the stream.
            ///
            /// Minimum = 0
            /// Maximum = 9999
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("Pdf417.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    CSymbology.SetConfigItem("Pdf417.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }
            public enum EPDFWithDataLengthID0
            {
                Disable = 0,
                Enable = 1
            }

            public enum ESymbologyId
            {
                Disable = 0,
                AIMISO_IECStandard = 1,
                UserDefined = 2
            }
        }
        /// <summary>
        /// MicroPDF417 symbology configuration
        /// </summary>
        public class CMICROPDF417
        {
            /// <summary>
            /// The port of the scanner
            /// </summary>
            string _scannerPort;
            /// <summary>
            /// Set the scanner port.
            /// </summary>
            /// <param name="scannerPort">The port of scanner</param>
            public void setScannerPort(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }

            public CMICROPDF417(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }

            /// <summary>
            /// To allow decoding of the symbology - set to True; to disallow 
            /// decoding set to False
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("MicroPDF417.Enable", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("MicroPDF417.Enable=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// The PM-1500 generates real MicroPDF417 symbols.  However, 
            /// for backwards compatibility with the PM-1450, the PM-1500 
            /// can be configured to report decoded MicroPDF417 symbols as 
            /// emulated MicroPDF417 data.  This means that when the PM-1500 
            /// decodes a MicroPDF417 symbol, it will output the symbology as 
            /// Code 128, and will NOT issue the AIM ID ]L6.  The message output 
            /// can appear identical to the behavior of a PM-1450 decoding a 
            /// MicroPDF417 symbol.
            ///	If MicroPDFCode128Emulation is set to 1 (True), then the 
            /// PM-1500 will decode MicroPDF417 symbols and output them as 
            /// emulated Code 128 symbols.  If the output string is set to always 
            /// include AIM IDs, then the PM-1500 will output ]C0 ahead of the 
            /// emulated Code 128 data.  If MicroPDFCode128Emulation is set to 
            /// 0 (False), then the PM-1500 decoding MicroPDF417 symbols will 
            /// output the symbology normally as MicroPDF417.
            /// When this value is set to True, MicroPDF417 decodes will not output 
            /// the MicroPDF417 AIM ID (]L6), and will instead output a Code 128 
            /// AIM Code ID (if appropriate).  Also, when set to True, 
            /// MicroPDF417 decodes will not be affected by UserDefinedSymbologyId 
            /// set for MicroPDF417, but will instead be output as Code 128 AIM Code 
            /// data with a Code 128 User Defined Symbology ID if set (see Code128 
            /// class).
            /// </summary>
            public bool MicroPDFCode128Emulation
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("MicroPDF417.MicroPDFCode128Emulation", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("MicroPDF417.MicroPDFCode128Emulation=", tempValue.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// When this item is set, then the Symbology ID User Defined value 
            /// is used instead of an AIM ID in the symbology string. 
            /// Normally the AIM ID is used to identify MicroPDF417, which appears 
            /// as ]L6 in the stream.
            ///
            /// Minimum = 0
            /// Maximum = 9999
            /// 
            /// Note: This will be ignored if MicroPDFCode128Emulation is enabled.
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("MicroPDF417.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    CSymbology.SetConfigItem("MicroPDF417.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }
        }
        /// <summary>
        /// Maxicode symbology configuration
        /// </summary>
        public class CMAXICODE
        {
            /// <summary>
            /// The port of the scanner
            /// </summary>
            string _scannerPort;
            public void setScannerPort(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }

            public CMAXICODE(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            /// <summary>
            /// To allow decoding of the symbology - set to True; to disallow 
            /// decoding set to False
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("Maxicode.Enable", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("Maxicode.Enable=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// Maxicode can be 3 different ways, encoded.  There are two ways 
            /// to encode using "numbers" and the third using "text".  When the 
            /// data is encoded as text, you will read a word or words; with 
            /// numbers you will read a string of digits.
            ///
            /// When Enable is set, the scanner will allow decoding of mode 0.
            /// Note: Mode 0 is a special structured carrier mode, and is scanned 
            /// like a Maxicode mode 2.
            /// 
            /// </summary>
            public bool Mode0
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("Maxicode.Mode0", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("Maxicode.Mode0=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// This option includes AIM prefix characters, if any, to the code data formatted 
            /// according to the AIM international standard.  By including AIM identifiers you 
            /// will know what the symbol type is.  To output user-defined values in all cases 
            /// set to UserDefined.  See data transfer structure sample strings in reference below.
            /// </summary>
            public ESymbologyId symbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int value = 0;
                    string temp = CSymbology.GetConfigItem("Maxicode.SymbologyId", _scannerPort);
                    if (temp != "N")
                    {
                        value = System.Convert.ToInt32(temp);
                    }
                    return (ESymbologyId)value;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int enumValue = (int)value;
                    if (enumValue > 2 || enumValue < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
                    }
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("Maxicode.SymbologyId=", tempValue.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// When this item is set, then the Symbology ID User Defined value 
            /// is used instead of an AIM ID in the symbology string. Normally 
            /// the AIM ID is used to identify Maxicode, which appears as ]U0, 
            /// ]U1, ]U2, or ]U3 in the stream depending on mode used in the 
            /// symbol.
            ///
            /// Minimum = 0
            /// Maximum = 9999
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("Maxicode.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    CSymbology.SetConfigItem("Maxicode.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }

            public enum ESymbologyId
            {
                Disable = 0,
                AIMISO_IECStandard = 1,
                UserDefined = 2
            }
        }
        /// <summary>
        /// Datamatrix symbology configuration
        /// </summary>
        public class CDATAMATRIX
        {
            /// <summary>
            /// The port of the scanner
            /// </summary>
            string _scannerPort;
            public void setScannerPort(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }

            public CDATAMATRIX(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            /// <summary>
            /// To allow decoding of the symbology - set to True; to disallow 
            /// decoding set to False
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("Datamatrix.Enable", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("Datamatrix.Enable=", tempValue.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This option includes AIM prefix characters, if any, to the code data formatted 
            /// according to the AIM international standard.  By including AIM identifiers you 
            /// will know what the symbol type is.  To output user-defined values in all cases 
            /// set to UserDefined.  See data transfer structure sample strings in reference below.
            /// </summary>
            public ESymbologyId symbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int value = 0;
                    string temp = CSymbology.GetConfigItem("Datamatrix.SymbologyId", _scannerPort);
                    if (temp != "N")
                    {
                        value = System.Convert.ToInt32(temp);
                    }
                    return (ESymbologyId)value;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int enumValue = (int)value;
                    if (enumValue > 2 || enumValue < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
                    }
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("Datamatrix.SymbologyId=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// When this item is set, then the Symbology ID User Defined value 
            /// is used instead of an AIM ID in the symbology string. Normally 
            /// the AIM ID is used to identify Datamatrix in the stream.
            ///
            /// Minimum = 0
            /// Maximum = 9999
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("Datamatrix.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    CSymbology.SetConfigItem("Datamatrix.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }

            public enum ESymbologyId
            {
                Disable = 0,
                AIMISO_IECStandard = 1,
                UserDefined = 2
            }
        }
        /// <summary>
        /// QRCode symbology configuration
        /// </summary>
        public class CQRCODE
        {
            /// <summary>
            /// The port of the scanner
            /// </summary>
            string _scannerPort;
            public void setScannerPort(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            public CQRCODE(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            /// <summary>
            /// To allow decoding of the symbology - set to True; to disallow 
            /// decoding set to False
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("QrCode.Enable", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("QrCode.Enable=", tempValue.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This option includes AIM prefix characters, if any, to the code data formatted 
            /// according to the AIM international standard.  By including AIM identifiers you 
            /// will know what the symbol type is.  To output user-defined values in all cases 
            /// set to UserDefined.  See data transfer structure sample strings in reference below.
            /// </summary>
            public ESymbologyId symbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int value = 0;
                    string temp = CSymbology.GetConfigItem("QrCode.SymbologyId", _scannerPort);
                    if (temp != "N")
                    {
                        value = System.Convert.ToInt32(temp);
                    }
                    return (ESymbologyId)value;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int enumValue = (int)value;
                    if (enumValue > 2 || enumValue < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
                    }
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("QrCode.SymbologyId=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// When this item is set, then the Symbology ID User Defined value 
            /// is used instead of an AIM ID in the symbology string. Normally 
            /// the AIM ID is used to identify QrCode in the stream.
            ///
            /// Minimum = 0
            /// Maximum = 9999
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("QrCode.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    CSymbology.SetConfigItem("QrCode.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }

            public enum ESymbologyId
            {
                Disable = 0,
                AIMISO_IECStandard = 1,
                UserDefined = 2
            }
        }
        /// <summary>
        /// RSS-14 symbology configuration
        /// </summary>
        public class CRSS14
        {
            /// <summary>
            /// The port of the scanner
            /// </summary>
            string _scannerPort;
            public void setScannerPort(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            public CRSS14(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            /// <summary>
            /// To allow decoding of the symbology - set to True; to disallow 
            /// decoding set to False
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("Rss14.Enable", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("Rss14.Enable=", tempValue.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This option includes AIM prefix characters, if any, to the code data formatted 
            /// according to the AIM international standard.  By including AIM identifiers you 
            /// will know what the symbol type is.  To output user-defined values in all cases 
            /// set to UserDefined.  See data transfer structure sample strings in reference below.
            /// </summary>
            public ESymbologyId symbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int value = 0;
                    string temp = CSymbology.GetConfigItem("Rss14.SymbologyId", _scannerPort);
                    if (temp != "N")
                    {
                        value = System.Convert.ToInt32(temp);
                    }
                    return (ESymbologyId)value;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int enumValue = (int)value;
                    if (enumValue > 2 || enumValue < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
                    }
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("Rss14.SymbologyId=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// When this item is set, then the Symbology ID User Defined value 
            /// is used instead of an AIM ID in the symbology string. Normally 
            /// the AIM ID is used to identify Rss14 in the stream.
            ///
            /// Minimum = 0
            /// Maximum = 9999
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("Rss14.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    CSymbology.SetConfigItem("Rss14.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }

            public enum ESymbologyId
            {
                Disable = 0,
                AIMISO_IECStandard = 1,
                UserDefined = 2
            }
        }
        /// <summary>
        /// GS1 DataBar Omnidirectional configuration
        /// </summary>
        public class CGS1DATABAROMNIDIRECTIONAL
        {
            /// <summary>
            /// The port of the scanner
            /// </summary>
            string _scannerPort;
            public void setScannerPort(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            public CGS1DATABAROMNIDIRECTIONAL(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            /// <summary>
            /// To allow decoding of the symbology - set to True; to disallow 
            /// decoding set to False
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("Rss14.Enable", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("Rss14.Enable=", tempValue.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This option includes AIM prefix characters, if any, to the code data formatted 
            /// according to the AIM international standard.  By including AIM identifiers you 
            /// will know what the symbol type is.  To output user-defined values in all cases 
            /// set to UserDefined.  See data transfer structure sample strings in reference below.
            /// </summary>
            public ESymbologyId symbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int value = 0;
                    string temp = CSymbology.GetConfigItem("Rss14.SymbologyId", _scannerPort);
                    if (temp != "N")
                    {
                        value = System.Convert.ToInt32(temp);
                    }
                    return (ESymbologyId)value;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int enumValue = (int)value;
                    if (enumValue > 2 || enumValue < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
                    }
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("Rss14.SymbologyId=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// When this item is set, then the Symbology ID User Defined value 
            /// is used instead of an AIM ID in the symbology string. Normally 
            /// the AIM ID is used to identify Rss14 in the stream.
            ///
            /// Minimum = 0
            /// Maximum = 9999
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("Rss14.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    CSymbology.SetConfigItem("Rss14.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }

            public enum ESymbologyId
            {
                Disable = 0,
                AIMISO_IECStandard = 1,
                UserDefined = 2
            }
        }
        /// <summary>
        /// RSS-Limited symbology configuration
        /// </summary>
        public class CRSSLIMITED
        {
            /// <summary>
            /// The port of the scanner
            /// </summary>
            string _scannerPort;
            public void setScannerPort(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            public CRSSLIMITED(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            /// <summary>
            /// To allow decoding of the symbology - set to True; to disallow 
            /// decoding set to False
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("RssLimited.Enable", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("RssLimited.Enable=", tempValue.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This option includes AIM prefix characters, if any, to the code data formatted 
            /// according to the AIM international standard.  By including AIM identifiers you 
            /// will know what the symbol type is.  To output user-defined values in all cases 
            /// set to UserDefined.  See data transfer structure sample strings in reference below.
            /// </summary>
            public ESymbologyId symbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int value = 0;
                    string temp = CSymbology.GetConfigItem("RssLimited.SymbologyId", _scannerPort);
                    if (temp != "N")
                    {
                        value = System.Convert.ToInt32(temp);
                    }
                    return (ESymbologyId)value;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int enumValue = (int)value;
                    if (enumValue > 2 || enumValue < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
                    }
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("RssLimited.SymbologyId=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// When this item is set, then the Symbology ID User Defined value 
            /// is used instead of an AIM ID in the symbology string. Normally 
            /// the AIM ID is used to identify RssLimited in the stream.
            ///
            /// Minimum = 0
            /// Maximum = 9999
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("RssLimited.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    CSymbology.SetConfigItem("RssLimited.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }

            public enum ESymbologyId
            {
                Disable = 0,
                AIMISO_IECStandard = 1,
                UserDefined = 2
            }
        }
        /// <summary>
        /// GS1 DataBar Limited symbology
        /// </summary>
        public class CGS1DATABARLIMITED
        {
            /// <summary>
            /// The port of the scanner
            /// </summary>
            string _scannerPort;
            public void setScannerPort(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }

            public CGS1DATABARLIMITED(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            /// <summary>
            /// To allow decoding of the symbology - set to True; to disallow 
            /// decoding set to False
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("RssLimited.Enable", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("RssLimited.Enable=", tempValue.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This option includes AIM prefix characters, if any, to the code data formatted 
            /// according to the AIM international standard.  By including AIM identifiers you 
            /// will know what the symbol type is.  To output user-defined values in all cases 
            /// set to UserDefined.  See data transfer structure sample strings in reference below.
            /// </summary>
            public ESymbologyId symbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int value = 0;
                    string temp = CSymbology.GetConfigItem("RssLimited.SymbologyId", _scannerPort);
                    if (temp != "N")
                    {
                        value = System.Convert.ToInt32(temp);
                    }
                    return (ESymbologyId)value;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int enumValue = (int)value;
                    if (enumValue > 2 || enumValue < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
                    }
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("RssLimited.SymbologyId=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// When this item is set, then the Symbology ID User Defined value 
            /// is used instead of an AIM ID in the symbology string. Normally 
            /// the AIM ID is used to identify RssLimited in the stream.
            ///
            /// Minimum = 0
            /// Maximum = 9999
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("RssLimited.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    CSymbology.SetConfigItem("RssLimited.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }

            public enum ESymbologyId
            {
                Disable = 0,
                AIMISO_IECStandard = 1,
                UserDefined = 2
            }
        }
        /// <summary>
        /// RSS-Expanded symbology configuration
        /// </summary>
        public class CRSSEXPANDED
        {
            /// <summary>
            /// The port of the scanner
            /// </summary>
            string _scannerPort;
            public void setScannerPort(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            public CRSSEXPANDED(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            /// <summary>
            /// To allow decoding of the symbology - set to True; to disallow 
            /// decoding set to False
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("RssExpanded.Enable", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("RssExpanded.Enable=", tempValue.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This option includes AIM prefix characters, if any, to the code data formatted 
            /// according to the AIM international standard.  By including AIM identifiers you 
            /// will know what the symbol type is.  To output user-defined values in all cases 
            /// set to UserDefined.  See data transfer structure sample strings in reference below.
            /// </summary>
            public ESymbologyId symbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int value = 0;
                    string temp = CSymbology.GetConfigItem("RssExpanded.SymbologyId", _scannerPort);
                    if (temp != "N")
                    {
                        value = System.Convert.ToInt32(temp);
                    }
                    return (ESymbologyId)value;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int enumValue = (int)value;
                    if (enumValue > 2 || enumValue < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
                    }
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("RssExpanded.SymbologyId=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// When this item is set, then the Symbology ID User Defined value 
            /// is used instead of an AIM ID in the symbology string. Normally 
            /// the AIM ID is used to identify RssExpanded in the stream.
            ///
            /// Minimum = 0
            /// Maximum = 9999
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("RssExpanded.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    CSymbology.SetConfigItem("RssExpanded.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }

            public enum ESymbologyId
            {
                Disable = 0,
                AIMISO_IECStandard = 1,
                UserDefined = 2
            }
        }
        /// <summary>
        /// The GS1 DataBar Expanded symbology
        /// </summary>
        public class CGS1DATABAREXPANDED
        {
            /// <summary>
            /// The port of the scanner
            /// </summary>
            string _scannerPort;
            public void setScannerPort(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            public CGS1DATABAREXPANDED(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            /// <summary>
            /// To allow decoding of the symbology - set to True; to disallow 
            /// decoding set to False
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("RssExpanded.Enable", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("RssExpanded.Enable=", tempValue.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This option includes AIM prefix characters, if any, to the code data formatted 
            /// according to the AIM international standard.  By including AIM identifiers you 
            /// will know what the symbol type is.  To output user-defined values in all cases 
            /// set to UserDefined.  See data transfer structure sample strings in reference below.
            /// </summary>
            public ESymbologyId symbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int value = 0;
                    string temp = CSymbology.GetConfigItem("RssExpanded.SymbologyId", _scannerPort);
                    if (temp != "N")
                    {
                        value = System.Convert.ToInt32(temp);
                    }
                    return (ESymbologyId)value;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int enumValue = (int)value;
                    if (enumValue > 2 || enumValue < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
                    }
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("RssExpanded.SymbologyId=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// When this item is set, then the Symbology ID User Defined value 
            /// is used instead of an AIM ID in the symbology string. Normally 
            /// the AIM ID is used to identify RssExpanded in the stream.
            ///
            /// Minimum = 0
            /// Maximum = 9999
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("RssExpanded.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    CSymbology.SetConfigItem("RssExpanded.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }

            public enum ESymbologyId
            {
                Disable = 0,
                AIMISO_IECStandard = 1,
                UserDefined = 2
            }
        }
        /// <summary>
        /// CodablockA symbology configuration
        /// </summary>
        public class CCODABLOCKA
        {
            /// <summary>
            /// The port of the scanner
            /// </summary>
            string _scannerPort;
            public void setScannerPort(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            public CCODABLOCKA(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            /// <summary>
            /// To allow decoding of the symbology - set to True; to disallow 
            /// decoding set to False
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("CodablockA.Enable", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("CodablockA.Enable=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// When this item is set, then the Symbology ID User Defined value 
            /// is used instead of an AIM ID in the symbology string. Normally 
            /// the AIM ID is used to identify CodablockA in the stream.
            ///
            /// Minimum = 0
            /// Maximum = 9999
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("CodablockA.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    CSymbology.SetConfigItem("CodablockA.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }

        }
        /// <summary>
        /// CodablockF symbology configuration
        /// </summary>
        public class CCODABLOCKF
        {
            /// <summary>
            /// The port of the scanner
            /// </summary>
            string _scannerPort;
            public void setScannerPort(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }

            public CCODABLOCKF(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            /// <summary>
            /// To allow decoding of the symbology - set to True; to disallow 
            /// decoding set to False
            /// 
            /// Note: CodablockF is off by default on the PM-1500 - all other 
            /// 1D and 2D symbols are on by default, including Codablock A.
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("CodablockF.Enable", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("CodablockF.Enable=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// When this item is set, then the Symbology ID User Defined value 
            /// is used instead of an AIM ID in the symbology string. Normally 
            /// the AIM ID is used to identify CodablockF in the stream.
            ///
            /// Minimum = 0
            /// Maximum = 9999
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("CodablockF.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    CSymbology.SetConfigItem("CodablockF.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }

        }
        /// <summary>
        /// UCCCompsite symbology configuration
        /// </summary>
        public partial class CUCCCOMPOSITE
        {
            /// <summary>
            /// The port of the scanner
            /// </summary>
            string _scannerPort;
            public void setScannerPort(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            public CUCCCOMPOSITE(string scannerPort)
            {
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }
            /// <summary>
            /// To allow decoding of the symbology - set to True; to disallow 
            /// decoding set to False
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("UccComposite.Enable", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("UccComposite.Enable=", tempValue.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// To allow decoding of the symbology - set to True; to disallow 
            /// decoding set to False
            /// </summary>
            public bool EnableCompositeC
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("UccComposite.EnableCompositeC", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("UccComposite.EnableCompositeC=", tempValue.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// These symbology items are the same as their non-composite 
            /// equivalents.  However, there is one difference.  These items 
            /// have been combined into one parameter, LinearOnlyXmitMode.
            ///
            /// LinearOnlyXmitMode may be set to these different modes:
            /// 
            /// 0 (False):
            /// When set to 0 the Linear-Only Transmission Mode has no effect, 
            /// and the barcodes will be output as configured for each symbology.
            ///
            /// 1: (True)
            ///Decodes the linear symbol only, ignoring the composite part. This is 
            ///equivalent to the scanner issuing the ]e0 code I.D., indicating a decode of 
            ///a UCC/EAN-128 barcode. This mode is provided for software compatibility 
            ///with systems that were designed for earlier versions of the UCC/EAN-128 
            ///symbology.
            ///
            ///</summary>
            public bool LinearOnlyXmitMode
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string temp = CSymbology.GetConfigItem("UccComposite.LinearOnlyXmitMode", _scannerPort);
                    if (temp.CompareTo("1") == 0)
                        return true;
                    return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int tempValue = System.Convert.ToInt32(value);
                    CSymbology.SetConfigItem("UccComposite.LinearOnlyXmitMode=", tempValue.ToString(), _scannerPort);
                }
            }
        }
    }
}
