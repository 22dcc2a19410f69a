using System;
using System.Text;

namespace Intermec.DataCollection
{
    /// <summary>
    /// This Class provides the functionality necessary to configure symbologies as well as enable or 
    /// disable them.
    /// </summary>
    public partial class CSymbology
    {
        /// <summary>
        /// This class is used to set up the MSI Symbology for scanning. 
        /// </summary>
        public partial class CMSI
        {
            #region MSI Enumerations
            /// <summary>
            /// This is a set of options to use when enabling/disabling lengths 1, 2 or 3 for MSI.  The Discrete option can be 
            /// used to disable all lengths but can be used to enable any set of lengths up to the maximum allowed.  The Minimum and 
            /// One_and_Two are used for some variable length criteria.
            /// </summary>
            public enum ELengthMode
            {
                /// <summary>
                /// When setting a length to Minimum the only length a symbol can be is Length One.  No other lengths are possible.
                /// </summary>
                Length1Minimum = 0,
                /// <summary>
                /// When setting a length to Discrete any combination of lengths One, Two or Three are valid.  Any of the lengths can 
                /// be enabled as long as it is within the length rules.
                /// </summary>
                Lengths1_2_3Fixed = 1,
                /// <summary>
                /// When setting a length to OneAndTwo the only lengths that are valid are Length One and Length Two.  No other 
                /// combination of lengths are allowed.
                /// </summary>
                Length1_minimum_Length2_maximum = 2
            }
            /// <summary>
            /// This is a selection of valid Symbology IDs.  
            /// </summary>
            public enum ESymbologyId
            {
                /// <summary>
                /// Disable the Symbology ID Character.
                /// </summary>
                Disable = 0,
                /// <summary>
                /// This option sends the standard Symbology ID for the current symbology followed by the symbol data.
                /// </summary>
                AIMISO_IECStandard = 1,
                /// <summary>
                /// This option sends the the UserDefinedSymbologyID that you set followed by the symbol data.
                /// </summary>
                UserDefined = 2
            }

            /// <summary>
            /// This enumeration is used to indicate how many check digits are used to verify MSI.
            /// </summary>
            public enum EVerifyCheckDigit
            {
                /// <summary>
                /// The value 1 represents a Modulo 10 or Luhin MP Algorythm.
                /// </summary>
                Modulo10 = 0x01,
                /// <summary>
                /// The value 2 represents two check digits with Modulo 10 and Modulo 11 weighted.  
                /// </summary>
                DoubleModulo10 = 0x02
            }
            #endregion

            /// <summary>
            /// This function is used to set the symbology ID to be Disabled, use the incoming standard, or to replace it with a 
            /// user defined ID as seen in UserDefinedSymbologyID.  This should only be used for configuration from a host application.
            /// </summary>
            public ESymbologyId symbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int symbologyId = 0;
                    string response = CSymbology.GetConfigItem("Msi.SymbologyId", _scannerPort);

                    if (response != "N")
                        symbologyId = Convert.ToInt32(response);

                    return (ESymbologyId)symbologyId;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int id = (int)value;

                    //The correct enumerations or values between 0 and 2 can be used for this property
                    if (id > 2 || id < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_INVALID_SYMBOLOGY_ID);
                    }
                    int temp = Convert.ToInt32(value);

                    CSymbology.SetConfigItem("Msi.SymbologyId=", temp.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This function sets up a user defined symbology ID that can be used instead of the standard ID.  
            /// This symobology ID must be followed to documentation for Symbology IDs.
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("Msi.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);

                    //An error will be thrown by checksymbologysetorget if the value is larger than allowed
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_SET_IDENTIFIER_ERROR);
                    }

                    CSymbology.SetConfigItem("Msi.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }
        }
        /// <summary>
        /// This class is used to set up the Plessey Symbology for scanning. 
        /// </summary>
        public class CPLESSEY
        {
            private string _scannerPort;

            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            
            public CPLESSEY(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }
            /// <summary>
            /// Enable or Disable Plessey from scanning with 'true' and 'false'.  Disabling this value will not wipe out the other
            /// stored values except for Length1.
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Plessey.Enable", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Plessey.Enable=", _temp.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Use 1 to transmit the check digits that verified the Plessey or 0 to strip the check digits before sending.  
            /// </summary>
            public bool TransmitCheckDigit
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Plessey.TransmitCheckDigit", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Plessey.TransmitCheckDigit=", _temp.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This function is used to enable discrete lengths for Plessey.  Using 'Minimum' will require the symbol to be the 
            /// minimum length of Length1.  Using 'Discrete' will require one of the lengths 1, 2 or 3 to be met to read the symbol.
            /// Using 'OneAndTwo' will require the symbol to be either length1 or length2 to be read.
            /// </summary>
            public ELengthMode lengthMode
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int mode = 0;
                    string response = CSymbology.GetConfigItem("Plessey.LengthMode", _scannerPort);

                    mode = Convert.ToInt32(response);

                    return (ELengthMode)mode;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int id = (int)value;

                    if (id > 2 || id < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_INVALID_SYMBOLOGY_ID);
                    }
                    int temp = Convert.ToInt32(value);

                    CSymbology.SetConfigItem("Plessey.LengthMode=", temp.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Set length 1 to match the minimum length requirements for Plessey to be read.  This value works together with 
            /// LengthMode as described in that function. Using the value 0 will disable Plessey
            /// </summary>
            public int length1
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int length = 0;
                    string response = CSymbology.GetConfigItem("Plessey.Length1", _scannerPort);
                    length = Convert.ToInt32(response);

                    return length;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    //Accepted values for this property are 0 (disable) -> 255
                    if (value > 255 || value < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_LENGTH_OUTSIDE_RANGE);
                        return;
                    }

                    CSymbology.SetConfigItem("Plessey.Length1=", value.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Set length 2 to match the expected length of a Plessey Symbol for reading. This value works together with 
            /// LengthMode as described in that function. Any value is accepted between 0 and 255
            /// </summary>
            public int length2
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int length = 0;
                    string response = CSymbology.GetConfigItem("Plessey.Length2", _scannerPort);
                    length = Convert.ToInt32(response);

                    return length;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value > 255 || value < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_LENGTH_OUTSIDE_RANGE);
                        return;
                    }

                    CSymbology.SetConfigItem("Plessey.Length2=", value.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Set length 3 to match the expected length of a Plessey Symbol for reading when LengthMode is set to Discrete.
            /// </summary>
            public int length3
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int length = 0;
                    string response = CSymbology.GetConfigItem("Plessey.Length3", _scannerPort);
                    length = Convert.ToInt32(response);

                    return length;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value > 255 || value < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_LENGTH_OUTSIDE_RANGE);
                        return;
                    }

                    CSymbology.SetConfigItem("Plessey.Length3=", value.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This function is used to refer to a set of accepted IDs for Plessey.  Use the full Codetype name or the 
            /// command string associated with it as this value indicates.  The best option to describe the Symbology ID
            /// is to use the full enumeration "Plessey.ESymbologyId.AIMISO_IECStandard".
            /// </summary>
            public ESymbologyId symbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int symbologyId = 0;
                    string response = CSymbology.GetConfigItem("Plessey.SymbologyId", _scannerPort);

                    if (response != "N")
                        symbologyId = Convert.ToInt32(response);

                    return (ESymbologyId)symbologyId;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int id = (int)value;

                    if (id > 2 || id < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_INVALID_SYMBOLOGY_ID);
                    }
                    int temp = Convert.ToInt32(value);

                    CSymbology.SetConfigItem("Plessey.SymbologyId=", temp.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Use this value to override a standard AIM symbology ID.  This id will be sent out as the symbol id 
            /// instead of the standard id provided there is a standard id.  Not every symbology has a standard ID, so 
            /// this ID will be sent in that case.  4 characters is the maximum size of this string, anything over 4 
            /// characters causes an error.
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("Plessey.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_SET_IDENTIFIER_ERROR);
                    }

                    CSymbology.SetConfigItem("Plessey.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }

            #region Plessey Enumerations
            /// <summary>
            /// This is a set of options to use when enabling/disabling lengths 1, 2 or 3 for Plessey.  The Discrete option can be 
            /// used to disable all lengths but can be used to enable any set of lengths up to the maximum allowed.  The Minimum and 
            /// One_and_Two are used for some variable length criteria.
            /// </summary>
            public enum ELengthMode
            {
                /// <summary>
                /// When setting a length to Minimum the only length a symbol can be is Length One.  No other lengths are possible.
                /// </summary>
                Length1Minimum = 0,
                /// <summary>
                /// When setting a length to Discrete any combination of lengths One, Two or Three are valid.  Any of the lengths can 
                /// be enabled as long as it is within the length rules.
                /// </summary>
                Lengths1_2_3Fixed = 1,
                /// <summary>
                /// When setting a length to OneAndTwo the only lengths that are valid are Length One and Length Two.  No other 
                /// combination of lengths are allowed.
                /// </summary>
                Length1_minimum_Length2_maximum = 2
            }
            /// <summary>
            /// This is a selection of valid Symbology IDs.  
            /// </summary>
            public enum ESymbologyId
            {
                /// <summary>
                /// Disable the Symbology ID Character.
                /// </summary>
                Disable = 0,
                /// <summary>
                /// This option sends the standard Symbology ID for the current symbology followed by the symbol data.
                /// </summary>
                AIMISO_IECStandard = 1,
                /// <summary>
                /// This option sends the the UserDefinedSymbologyID that you set followed by the symbol data.
                /// </summary>
                UserDefined = 2
            }
            #endregion
        }
        /// <summary>
        /// This class is used to set up the Code 11 Symbology for scanning. 
        /// </summary>
        public class CCODE11
        {
            private string _scannerPort;

            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            public CCODE11(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }
            /// <summary>
            /// Enable or Disable Code11 from scanning with 'true' and 'false'.  Disabling this value will not wipe out the other
            /// stored values except for Length1.
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Code11.Enable", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Code11.Enable=", _temp.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This function is used to verify the check digit for Code11.  Currently 1 digit and 2 digits are supported.  
            /// OneDigit describes a modulo 10 algorithm and TwoDigits describes a double modulo 10 where one of the check digits is weighted.
            /// </summary>
            public EVerifyCheckDigit verifyCheckDigit
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int checkDigit = 0;
                    string response = CSymbology.GetConfigItem("Code11.VerifyCheckDigit", _scannerPort);

                    checkDigit = Convert.ToInt32(response);

                    return (EVerifyCheckDigit)checkDigit;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int id = (int)value;

                    //Checks to make sure the scannerProperties received are not out of the correct enumeration
                    if (id > 2 || id < 1)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_INVALID_SYMBOLOGY_ID);
                    }
                    int temp = Convert.ToInt32(value);

                    CSymbology.SetConfigItem("Code11.VerifyCheckDigit=", temp.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Use 1 to transmit the check digits that verified the Code11 or 0 to strip the check digits before sending.  
            /// </summary>
            public bool TransmitCheckDigit
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Code11.TransmitCheckDigit", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Code11.TransmitCheckDigit=", _temp.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This function is used to enable discrete lengths for Code11.  Using 'Minimum' will require the symbol to be the 
            /// minimum length of Length1.  Using 'Discrete' will require one of the lengths 1, 2 or 3 to be met to read the symbol.
            /// Using 'OneAndTwo' will require the symbol to be either length1 or length2 to be read.
            /// </summary>
            public ELengthMode lengthMode
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int mode = 0;
                    string response = CSymbology.GetConfigItem("Code11.LengthMode", _scannerPort);

                    mode = Convert.ToInt32(response);

                    return (ELengthMode)mode;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int id = (int)value;

                    if (id > 2 || id < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_INVALID_SYMBOLOGY_ID);
                    }
                    int temp = Convert.ToInt32(value);

                    CSymbology.SetConfigItem("Code11.LengthMode=", temp.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Set length 1 to match the minimum length requirements for Code11 to be read.  This value works together with 
            /// LengthMode as described in that function. Using the value 0 will disable Code11
            /// </summary>
            public int length1
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int length = 0;
                    string response = CSymbology.GetConfigItem("Code11.Length1", _scannerPort);
                    length = Convert.ToInt32(response);

                    return length;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    //Accepted values for this property are 0 (disable) -> 255
                    if (value > 255 || value < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_LENGTH_OUTSIDE_RANGE);
                        return;
                    }

                    CSymbology.SetConfigItem("Code11.Length1=", value.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Set length 2 to match the expected length of a Code11 Symbol for reading. This value works together with 
            /// LengthMode as described in that function. Any value is accepted between 0 and 255
            /// </summary>
            public int length2
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int length = 0;
                    string response = CSymbology.GetConfigItem("Code11.Length2", _scannerPort);
                    length = Convert.ToInt32(response);

                    return length;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);

                    if (value > 255 || value < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_LENGTH_OUTSIDE_RANGE);
                        return;
                    }

                    CSymbology.SetConfigItem("Code11.Length2=", value.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Set length 3 to match the expected length of a Code11 Symbol for reading when LengthMode is set to Discrete.
            /// </summary>
            public int length3
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int length = 0;
                    string response = CSymbology.GetConfigItem("Code11.Length3", _scannerPort);
                    length = Convert.ToInt32(response);

                    return length;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value > 255 || value < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_LENGTH_OUTSIDE_RANGE);
                        return;
                    }

                    CSymbology.SetConfigItem("Code11.Length3=", value.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This function is used to refer to a set of accepted IDs for Code11.  Use the full Codetype name or the 
            /// numeric string associated with it as this value indicates.  The best option to describe the Symbology ID
            /// is to use the full codetype enumeration "Code11.ESymbologyId.AIMISO_IECStandard".
            /// </summary>
            public ESymbologyId symbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int symbologyId = 0;
                    string response = CSymbology.GetConfigItem("Code11.SymbologyId", _scannerPort);

                    if (response != "N")
                        symbologyId = Convert.ToInt32(response);

                    return (ESymbologyId)symbologyId;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int id = (int)value;

                    if (id > 2 || id < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_INVALID_SYMBOLOGY_ID);
                    }
                    int temp = Convert.ToInt32(value);

                    CSymbology.SetConfigItem("Code11.SymbologyId=", temp.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Use this value to override a standard AIM symbology ID.  This id will be sent out as the symbol id 
            /// instead of the standard id provided there is a standard id.  Not every symbology has a standard ID, so 
            /// this ID will be sent in that case.  4 characters is the maximum size of this string, anything over 4 
            /// characters causes an error.
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("Code11.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_SET_IDENTIFIER_ERROR);
                    }

                    CSymbology.SetConfigItem("Code11.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }

            #region Code11 Enumerations
            /// <summary>
            /// This is a set of options to use when enabling/disabling lengths 1, 2 or 3 for Code11.  The Discrete option can be 
            /// used to disable all lengths but can be used to enable any set of lengths up to the maximum allowed.  The Minimum and 
            /// One_and_Two are used for some variable length criteria.
            /// </summary>
            public enum ELengthMode
            {
                /// <summary>
                /// When setting a length to Minimum the only length a symbol can be is Length One.  No other lengths are possible.
                /// </summary>
                Length1Minimum = 0,
                /// <summary>
                /// When setting a length to Discrete any combination of lengths One, Two or Three are valid.  Any of the lengths can 
                /// be enabled as long as it is within the length rules.
                /// </summary>
                Lengths1_2_3Fixed = 1,
                /// <summary>
                /// When setting a length to OneAndTwo the only lengths that are valid are Length One and Length Two.  No other 
                /// combination of lengths are allowed.
                /// </summary>
                Length1_minimum_Length2_maximum = 2
            }
            /// <summary>
            /// This is a selection of valid Symbology IDs.  
            /// </summary>
            public enum ESymbologyId
            {
                /// <summary>
                /// Disable the Symbology ID Character.
                /// </summary>
                Disable = 0,
                /// <summary>
                /// This option sends the standard Symbology ID for the current symbology followed by the symbol data.
                /// </summary>
                AIMISO_IECStandard = 1,
                /// <summary>
                /// This option sends the the UserDefinedSymbologyID that you set followed by the symbol data.
                /// </summary>
                UserDefined = 2
            }
            /// <summary>
            /// This is a list of the possible settings to use when enabling the Code11 check digits.
            /// </summary>
            public enum EVerifyCheckDigit
            {
                /// <summary>
                /// This enum is the same as setting the value of "Code11.VerifyCheckDigit" to the numeric 1.  This option
                /// uses one modulo 10 check digit.
                /// </summary>
                OneDigit = 0x01,
                /// <summary>
                /// This enum is the same as setting the value of "Code11.VerifyCheckDigit" to the numeric 2.  This option
                /// uses two modulo 10 check digits where one check digit is weighted.
                /// </summary>
                TwoDigits = 0x02
            }
            #endregion
        }

        public class CMATRIX2OF5
        {
            private string _scannerPort;

            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            public CMATRIX2OF5(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }
            /// <summary>
            /// Enable or Disable Matrix2Of5 from scanning with 'true' and 'false'.  Disabling this value will not wipe out the other
            /// stored values except for Length1.
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Matrix2Of5.Enable", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Matrix2Of5.Enable=", _temp.ToString(), _scannerPort);
                }
            }

            public enum ELengthMode
            {
                /// <summary>
                /// When setting a length to Minimum the only length a symbol can be is Length One.  No other lengths are possible.
                /// </summary>
                Length1Minimum = 0,
                /// <summary>
                /// When setting a length to Discrete any combination of lengths One, Two or Three are valid.  Any of the lengths can 
                /// be enabled as long as it is within the length rules.
                /// </summary>
                Lengths1_2_3Fixed = 1,
                /// <summary>
                /// When setting a length to OneAndTwo the only lengths that are valid are Length One and Length Two.  No other 
                /// combination of lengths are allowed.
                /// </summary>
                Length1_minimum_Length2_maximum = 2
            }
            /// <summary>
            /// This function is used to enable discrete lengths for Matrix2Of5.  Using 'Minimum' will require the symbol to be the 
            /// minimum length of Length1.  Using 'Discrete' will require one of the lengths 1, 2 or 3 to be met to read the symbol.
            /// Using 'OneAndTwo' will require the symbol to be either length1 or length2 to be read.
            /// </summary>
            public ELengthMode lengthMode
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int mode = 0;
                    string response = CSymbology.GetConfigItem("Matrix2Of5.LengthMode", _scannerPort);

                    mode = Convert.ToInt32(response);

                    return (ELengthMode)mode;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int id = (int)value;

                    if (id > 2 || id < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_INVALID_SYMBOLOGY_ID);
                    }
                    int temp = Convert.ToInt32(value);

                    CSymbology.SetConfigItem("Matrix2Of5.LengthMode=", temp.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Set length 1 to match the minimum length requirements for Matrix2Of5 to be read.  This value works together with 
            /// LengthMode as described in that function. Using the value 0 will disable Matrix2Of5
            /// </summary>
            public int length1
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int length = 0;
                    string response = CSymbology.GetConfigItem("Matrix2Of5.Length1", _scannerPort);
                    length = Convert.ToInt32(response);

                    return length;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    //Accepted values for this property are 0 (disable) -> 255
                    if (value > 255 || value < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_LENGTH_OUTSIDE_RANGE);
                        return;
                    }

                    CSymbology.SetConfigItem("Matrix2Of5.Length1=", value.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Set length 2 to match the expected length of a Matrix2Of5 Symbol for reading. This value works together with 
            /// LengthMode as described in that function. Any value is accepted between 0 and 255
            /// </summary>
            public int length2
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int length = 0;
                    string response = CSymbology.GetConfigItem("Matrix2Of5.Length2", _scannerPort);
                    length = Convert.ToInt32(response);

                    return length;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);

                    if (value > 255 || value < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_LENGTH_OUTSIDE_RANGE);
                        return;
                    }

                    CSymbology.SetConfigItem("Matrix2Of5.Length2=", value.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Set length 3 to match the expected length of a Matrix2Of5 Symbol for reading when LengthMode is set to Discrete.
            /// </summary>
            public int length3
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int length = 0;
                    string response = CSymbology.GetConfigItem("Matrix2Of5.Length3", _scannerPort);
                    length = Convert.ToInt32(response);

                    return length;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value > 255 || value < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_LENGTH_OUTSIDE_RANGE);
                        return;
                    }

                    CSymbology.SetConfigItem("Matrix2Of5.Length3=", value.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This function is used to set the start stop to be either Regular or ChinaPost.  This settings affect the 
            /// start stop symbols for the barcode.
            /// </summary>
            public enum EStartStop
            {
                /// <summary>
                /// The StartStop can be written as 0 or 'Regular'.  This is a normal 2 of 5 symbology the user describes.
                /// </summary>
                Regular = 0x00,
                /// <summary>
                /// The StartStop can be written as 1 or 'ChinaPost'.  This is a specialty 2 of 5 symbology the user does
                /// not describe.
                /// </summary>
                ChinaPost = 0x01
            }
            /// <summary>
            /// Enable the start and stop characters for a Matrix2of5 symbol.  The Enum EStartStop describes the two valid 
            /// options.
            /// </summary>
            public EStartStop StartStop
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int temp = 0;
                    string response = CSymbology.GetConfigItem("Matrix2Of5.StartStop", _scannerPort);
                    temp = Convert.ToInt32(response);

                    return (EStartStop)temp;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int id = (int)value;

                    //Checks to make sure the scannerProperties received are not out of the correct enumeration
                    if (id > 1 || id < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_INVALID_SYMBOLOGY_ID);
                    }
                    int temp = Convert.ToInt32(value);

                    CSymbology.SetConfigItem("Matrix2Of5.StartStop=", temp.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Use this value to override a standard AIM symbology ID.  This id will be sent out as the symbol id 
            /// instead of the standard id provided there is a standard id.  4 characters is the maximum size of this string, anything over 4 
            /// characters causes an error.
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("Matrix2Of5.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_SET_IDENTIFIER_ERROR);
                    }

                    CSymbology.SetConfigItem("Matrix2Of5.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }
        }

        public class CTELEPEN
        {
            private string _scannerPort;

            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            public CTELEPEN(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }
            /// <summary>
            /// Enable or Disable Telepen from scanning with 'true' and 'false'.  Disabling this value will not wipe out the other
            /// stored values except for Length1.
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Telepen.Enable", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Telepen.Enable=", _temp.ToString(), _scannerPort);
                }
            }
            public enum EFormat
            {
                /// <summary>
                /// Use ascii encoding providing a 256 character set with the use of four characters that meet a shift criteria.
                /// </summary>
                Ascii = 0,
                /// <summary>
                /// Use a numerical only format allowing a density that is approximately two times Ascii encoding.  The eleven characters
                /// of the telepen Format is 0-9, the dash(-), space( ), dollar($), dot(.), forward slash(/),and plus(+).
                /// </summary>
                Numeric = 1
            }
            /// <summary>
            /// This function is used to select the Ascii or Numeric format for Telepen.
            /// </summary>
            /// <value>Currently only 0 for Ascii and 1 for Numeric are used as parameters</value>
            public EFormat format
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int temp = 0;
                    string response = CSymbology.GetConfigItem("Telepen.Format", _scannerPort);
                    temp = Convert.ToInt32(response);

                    return (EFormat)temp;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int id = (int)value;

                    //Checks to make sure the scannerProperties received are not out of the correct enumeration
                    if (id > 1 || id < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_INVALID_SYMBOLOGY_ID);
                    }
                    int temp = Convert.ToInt32(value);

                    CSymbology.SetConfigItem("Telepen.Format=", temp.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// This function is used to enable discrete lengths for Telepen.  Using 'Minimum' will require the symbol to be the 
            /// minimum length of Length1.  Using 'Discrete' will require one of the lengths 1, 2 or 3 to be met to read the symbol.
            /// Using 'OneAndTwo' will require the symbol to be either length1 or length2 to be read.
            /// </summary>
            public ELengthMode lengthMode
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int mode = 0;
                    string response = CSymbology.GetConfigItem("Telepen.LengthMode", _scannerPort);

                    mode = Convert.ToInt32(response);

                    return (ELengthMode)mode;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int id = (int)value;

                    if (id > 2 || id < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_INVALID_SYMBOLOGY_ID);
                    }
                    int temp = Convert.ToInt32(value);

                    CSymbology.SetConfigItem("Telepen.LengthMode=", temp.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Set length 1 to match the minimum length requirements for Telepen to be read.  This value works together with 
            /// LengthMode as described in that function. Using the value 0 will disable Telepen
            /// </summary>
            public int length1
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int length = 0;
                    string response = CSymbology.GetConfigItem("Telepen.Length1", _scannerPort);
                    length = Convert.ToInt32(response);

                    return length;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    //Accepted values for this property are 0 (disable) -> 255
                    if (value > 255 || value < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_LENGTH_OUTSIDE_RANGE);
                        return;
                    }

                    CSymbology.SetConfigItem("Telepen.Length1=", value.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Set length 2 to match the expected length of a Telepen Symbol for reading. This value works together with 
            /// LengthMode as described in that function. Any value is accepted between 0 and 255
            /// </summary>
            public int length2
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int length = 0;
                    string response = CSymbology.GetConfigItem("Telepen.Length2", _scannerPort);
                    length = Convert.ToInt32(response);

                    return length;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value > 255 || value < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_LENGTH_OUTSIDE_RANGE);
                        return;
                    }

                    CSymbology.SetConfigItem("Telepen.Length2=", value.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Set length 3 to match the expected length of a Telepen Symbol for reading when LengthMode is set to Discrete.
            /// </summary>
            public int length3
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int length = 0;
                    string response = CSymbology.GetConfigItem("Telepen.Length3", _scannerPort);
                    length = Convert.ToInt32(response);

                    return length;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value > 255 || value < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_LENGTH_OUTSIDE_RANGE);
                        return;
                    }

                    CSymbology.SetConfigItem("Telepen.Length3=", value.ToString(), _scannerPort);
                }
            }
            /// <summary>
            /// Use this value to override a standard AIM symbology ID.  This id will be sent out as the symbol id 
            /// instead of the standard id provided there is a standard id.  Not every symbology has a standard ID, so 
            /// this ID will be sent in that case.  4 characters is the maximum size of this string, anything over 4 
            /// characters causes an error.
            /// </summary>
            public string UserDefinedSymbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    return CSymbology.GetConfigItem("Telepen.UserDefinedSymbologyId", _scannerPort);
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_SET_IDENTIFIER_ERROR);
                    }

                    CSymbology.SetConfigItem("Telepen.UserDefinedSymbologyId=", value, _scannerPort);
                }
            }

            #region Telepen Enumerations
            /// <summary>
            /// This is a set of options to use when enabling/disabling lengths 1, 2 or 3 for Telepen.  The Discrete option can be 
            /// used to disable all lengths but can be used to enable any set of lengths up to the maximum allowed.  The Minimum and 
            /// One_and_Two are used for some variable length criteria.
            /// </summary>
            public enum ELengthMode
            {
                /// <summary>
                /// When setting a length to Minimum the only length a symbol can be is Length One.  No other lengths are possible.
                /// </summary>
                Length1Minimum = 0,
                /// <summary>
                /// When setting a length to Discrete any combination of lengths One, Two or Three are valid.  Any of the lengths can 
                /// be enabled as long as it is within the length rules.
                /// </summary>
                Lengths1_2_3Fixed = 1,
                /// <summary>
                /// When setting a length to OneAndTwo the only lengths that are valid are Length One and Length Two.  No other 
                /// combination of lengths are allowed.
                /// </summary>
                Length1_minimum_Length2_maximum = 2
            }
            #endregion
        }
        public partial class CPDF417
        {
            private string _scannerPort;

            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            public CPDF417(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }
            /// <summary>
            /// Enable or Disable Pdf417 from scanning with 'true' and 'false'.  Disabling this value will not wipe out the other
            /// stored values except for Length1.
            /// </summary>
            public bool Enable
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Pdf417.Enable", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Pdf417.Enable=", _temp.ToString(), _scannerPort);
                }
            }
            public bool MacroPDFBuffered
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Pdf417.MacroPDFBuffered", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Pdf417.MacroPDFBuffered=", _temp.ToString(), _scannerPort);
                }
            }
            public bool ControlHeaderTransmission
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Pdf417.ControlHeaderTransmission", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Pdf417.ControlHeaderTransmission=", _temp.ToString(), _scannerPort);
                }
            }
            public bool OptionalFieldsFileNameXmit
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Pdf417.OptionalFieldsFileNameXmit", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Pdf417.OptionalFieldsFileNameXmit=", _temp.ToString(), _scannerPort);
                }
            }
            public bool SegmentCountTransmitted
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Pdf417.SegmentCountTransmitted", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Pdf417.SegmentCountTransmitted=", _temp.ToString(), _scannerPort);
                }
            }
            public bool TimeStampTransmitted
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Pdf417.TimeStampTransmitted", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Pdf417.TimeStampTransmitted=", _temp.ToString(), _scannerPort);
                }
            }
            public bool SenderTransmitted
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Pdf417.SenderTransmitted", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Pdf417.SenderTransmitted=", _temp.ToString(), _scannerPort);
                }
            }
            public bool AddresseeTransmitted
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Pdf417.AddresseeTransmitted", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Pdf417.AddresseeTransmitted=", _temp.ToString(), _scannerPort);
                }
            }
            public bool FileSizeTransmitted
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Pdf417.FileSizeTransmitted", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Pdf417.FileSizeTransmitted=", _temp.ToString(), _scannerPort);
                }
            }
            public bool ChecksumTransmitted
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    string _temp = CSymbology.GetConfigItem("Pdf417.ChecksumTransmitted", _scannerPort);
                    if (_temp.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    else return false;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int _temp = Convert.ToInt32(value); //1 = true.  0=false

                    CSymbology.SetConfigItem("Pdf417.ChecksumTransmitted=", _temp.ToString(), _scannerPort);
                }
            }

            public ESymbologyId symbologyId
            {
                get
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int symbologyId = 0;
                    string response = CSymbology.GetConfigItem("Pdf417.SymbologyId", _scannerPort);

                    if (response != "N")
                        symbologyId = Convert.ToInt32(response);

                    return (ESymbologyId)symbologyId;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName(_scannerPort);
                    int id = (int)value;

                    if (id > 2 || id < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet(BARCODE_ERROR.ERROR_SYMBOLOGY_INVALID_SYMBOLOGY_ID);
                    }
                    int temp = Convert.ToInt32(value);

                    CSymbology.SetConfigItem("Pdf417.SymbologyId=", temp.ToString(), _scannerPort);
                }
            }
        }
    }
}
