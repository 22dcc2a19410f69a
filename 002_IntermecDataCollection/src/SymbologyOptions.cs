/*
 * Wraps a native scanner library's string-keyed configuration calls in typed properties for one
 * named scanner port. Every getter and setter first checks the port name against four fixed names,
 * then goes through GetConfigItem or SetConfigItem, which call the native get or set export and
 * pass its status to CheckSymbologyOptionsSetOrGet. Setters range-check or length-check their
 * value locally and report a bad value through the same checker with code -20 or -9. Whether a bad
 * value or a native failure throws depends on one static flag, shared by all instances and off by
 * default. The eight nested CBARCODE classes each keep their own copy of the port name and address
 * keys prefixed Barcode1 to Barcode8, and the outer scannerPort setter pushes a new name into all
 * of them.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;
using System.Xml;

namespace Intermec.DataCollection
{
	/// <summary>
	/// The SymbologyOptions class provides a convient interface
	/// for accessing the Intermec barcode reader settings on the client device.
	/// 
	/// The properties of the SymbologyOptions class are split into the following categories:
	/// 
	/// Barcode1,Barcode2,Barcode3,Barcode4,Barcode5,Barcode6,Barcode7,Barcode8 can be used to set the symbology of barcodes that can be decoded
	/// NumberOfBarcodes is used to set the maximun number of different barcodes that can be decoded
	/// EnableMulticode, CompleteMulticode, IncompleteMulticode are used to enable multiple codes
	/// IncompleteTransmission, IncompleteTransmissionTimeout are used to enable incomplete barcode transmission
	/// Preamble,Postamble are the prefix,suffix characters that are added to every scanned barcodes
	/// GlobalSymbologyID is used to set User Defined symbology ID or AIM, ISO/IEC standard symbology ID
	/// </summary>
    public class SymbologyOptions
    {
        /// <summary>
        /// Port name passed as the first argument to every native call made through the outer
        /// object. It starts as one of the four names below, and Dispose sets it to null. After
        /// that, each outer property throws from CheckSymbologyOptionsScannerName.
        /// </summary>
        private string _scannerPort;
        /// <summary>
        /// These four names are the only ones CheckSymbologyOptionsScannerName accepts. The string
        /// comparison is ordinal and case-sensitive, so "Default" or "extscanner" is rejected.
        /// </summary>
        const string DEFAULT = "default";
        const string EXTSCANNER = "ExtScanner";
        const string EXTSCANNER1 = "ExtScanner_1"; 
        const string ALLSCANNERS = "AllScanners";

        // All the barcodes to be supported for scanning
        public CBARCODE1 Barcode1;
        public CBARCODE2 Barcode2;
        public CBARCODE3 Barcode3;
        public CBARCODE4 Barcode4;
        public CBARCODE5 Barcode5;
        public CBARCODE6 Barcode6;
        public CBARCODE7 Barcode7;
        public CBARCODE8 Barcode8;

        /// <summary>
        /// Changes the port for the outer properties and for all eight nested barcode objects at
        /// once. Assigning _scannerPort directly, as the constructors and Dispose do, updates only
        /// the outer object.
        /// </summary>
        public string scannerPort
        {
            get
            {
                return _scannerPort;
            }
            set
            {
                // The outer field is assigned before any name check runs. The check happens inside
                // Barcode1.setScannerPort, so an unknown name throws there, after the outer field
                // already holds it and while Barcode1 to Barcode8 still hold the previous name.
                _scannerPort = value;
                Barcode1.setScannerPort(value);
                Barcode2.setScannerPort(value);
                Barcode3.setScannerPort(value);
                Barcode4.setScannerPort(value);
                Barcode5.setScannerPort(value);
                Barcode6.setScannerPort(value);
                Barcode7.setScannerPort(value);
                Barcode8.setScannerPort(value);
            }
        }
        /// <summary>
        /// Rejects null and any name other than the four constants by throwing a plain Exception.
        /// Unlike CheckSymbologyOptionsSetOrGet, this ignores the exception flag, so a bad port
        /// name throws even when symbology exceptions are disabled.
        /// </summary>
        static void CheckSymbologyOptionsScannerName(string scannerName)
        {
            if (scannerName == null)
            {
                throw new Exception("Invalid scanner name");
            }
            if ((scannerName != SymbologyOptions.DEFAULT) &&
                (scannerName != SymbologyOptions.EXTSCANNER) &&
                (scannerName != SymbologyOptions.EXTSCANNER1) &&
                (scannerName != SymbologyOptions.ALLSCANNERS))
            {
                throw new Exception("Invalid scanner name");
            }
            
        }
        /// <summary>
        /// Binds to the default scanner. No name check is needed here because the name is a
        /// constant from the accepted set.
        /// </summary>
        public SymbologyOptions()
        {
            this._scannerPort = SymbologyOptions.DEFAULT;
            
            // Support default scanner
            Barcode1 = new CBARCODE1(this._scannerPort);
            Barcode2 = new CBARCODE2(this._scannerPort);
            Barcode3 = new CBARCODE3(this._scannerPort);
            Barcode4 = new CBARCODE4(this._scannerPort);
            Barcode5 = new CBARCODE5(this._scannerPort);
            Barcode6 = new CBARCODE6(this._scannerPort);
            Barcode7 = new CBARCODE7(this._scannerPort);
            Barcode8 = new CBARCODE8(this._scannerPort);
        }
        /// <summary>
        /// Validates scannerName before storing it, so a rejected name throws before any nested
        /// barcode object is created.
        /// </summary>
        public SymbologyOptions(string scannerName)
        {
            CheckSymbologyOptionsScannerName(scannerName);
            this._scannerPort = scannerName;
            Barcode1 = new CBARCODE1(this._scannerPort);
            Barcode2 = new CBARCODE2(this._scannerPort);
            Barcode3 = new CBARCODE3(this._scannerPort);
            Barcode4 = new CBARCODE4(this._scannerPort);
            Barcode5 = new CBARCODE5(this._scannerPort);
            Barcode6 = new CBARCODE6(this._scannerPort);
            Barcode7 = new CBARCODE7(this._scannerPort);
            Barcode8 = new CBARCODE8(this._scannerPort);
        }

        /// <summary>
        ///  Sets/gets the prefix characters added to every scanned barcode.
        /// </summary>
        public string Preamble
        {
            get
            {
                // Every accessor repeats the name check because Dispose can set _scannerPort to
                // null after construction, and a null port must not reach the native call.
                CheckSymbologyOptionsScannerName(this._scannerPort);
                // Reads use the key without a trailing '=', while the setter passes 'Preamble='.
                // GetConfigItem returns whatever text the native call wrote into its 256-capacity
                // buffer.
                return GetConfigItem("Preamble", this._scannerPort);

            }
            set
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);
               	//  Validate input value is within the 20 charaters
		        if (value.Length > 20)
		        {					
			        // A value of 21 or more characters is rejected before any native call. Code -9
			        // throws only when exceptions are enabled; otherwise the setter returns and
			        // the stored preamble is left as it was.
			        CheckSymbologyOptionsSetOrGet(-9);
                    return;
		        }
						
		        // The value is XML-escaped inside SetConfigItem, so 'A<B' is sent as
		        // 'Preamble=A&lt;B'. The 20-character check above counts characters before
		        // escaping, so the sent text can be longer than 20.
		        SetConfigItem("Preamble=", value, this._scannerPort );

           }
        }

        /// <summary>
        ///  Sets/gets the suffix characters added to every scanned barcode.
        /// </summary>
        public string Postamble
        {
	        get
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);
				return GetConfigItem("Postamble", this._scannerPort);
            }
	        set
	        {
                CheckSymbologyOptionsScannerName(this._scannerPort);
               	//  Validate input value is within the 20 charaters
		        if (value.Length > 20)
		        {					
			        // Same 20-character limit and -9 code as Preamble, so the thrown message is
			        // the one about 20 characters rather than the generic invalid-input text.
			        CheckSymbologyOptionsSetOrGet(-9);
                    return;
		        }
						
		        SetConfigItem("Postamble=", value, this._scannerPort );

            }
        }

        /// <summary>
        ///  Enables the user defined symbology ID 
        /// </summary>
        public EGlobalSymbologyID globalSymbologyID
        {
	        get
	        {
                CheckSymbologyOptionsScannerName(this._scannerPort);

                int scannerValue = 0;
                // The stored text is parsed with Convert.ToInt32, so "2" becomes
                // AIM_ISO_IEC_standard. An empty reply makes Convert.ToInt32 throw a
                // FormatException. A stored number outside 0..2 is still cast and returned as an
                // unnamed enum value.
                string configValue = GetConfigItem("GlobalSymbologyID", this._scannerPort);
                scannerValue = Convert.ToInt32(configValue);
                
                return (EGlobalSymbologyID)scannerValue;
            }
	        set
	        {
                CheckSymbologyOptionsScannerName(this._scannerPort);

                // Convert.ToInt32 on the enum yields its underlying number. The 0..2 check catches
                // values cast from integers outside the three members, such as
                // (EGlobalSymbologyID)5.
                int symbologyIdMode = Convert.ToInt32(value);
		        if ( (symbologyIdMode <= 2) && (symbologyIdMode >= 0) )
		        {
                    SetConfigItem("GlobalSymbologyID=", symbologyIdMode.ToString(), this._scannerPort);
			        return;
		        }
		        // Reached only for out-of-range values. With exceptions disabled this call does
		        // nothing, and nothing is written.
		        CheckSymbologyOptionsSetOrGet(-20);
            }
        }
			
	    /// <summary>	
		/// Enables support for multi barcodes  
        /// </summary>
	    public EnableMulticodeType EnableMulticode
        {
		    get
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);

                int scannerValue = 0;
                // Parsed the same way as globalSymbologyID: "0", "1" and "2" map to Disable,
                // Enable and Exclusive.
                string configValue = GetConfigItem("EnableMulticode", this._scannerPort);
                scannerValue = Convert.ToInt32(configValue);
                
                return (EnableMulticodeType)scannerValue;
            }
            set
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);

                int multicodeMode = Convert.ToInt32(value);
		        // Accepts only the three defined members. A value such as (EnableMulticodeType)3
		        // reports -20 and leaves the setting unchanged.
		        if ( (multicodeMode <= 2) && (multicodeMode >= 0) )
		        {
                    SetConfigItem("EnableMulticode=", multicodeMode.ToString(), this._scannerPort);
			        return;
		        }
		        CheckSymbologyOptionsSetOrGet(-20);
            }
        }

		/// <summary>	
		/// Sets the maximum number of different barcodes that are read in one accquisition.
        /// </summary>
		public int NumberOfBarcodes
        {
		    get
		    {
                CheckSymbologyOptionsScannerName(this._scannerPort);

                int scannerValue = 0;
                // Returned as the raw integer with no range check on read, so a stored value
                // outside the 2..8 the setter allows passes through unchanged.
                string configValue = GetConfigItem("NumberOfBarcodes", this._scannerPort);
                scannerValue = Convert.ToInt32(configValue);
                
                return scannerValue;
                }

            set
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);
                
                int nBcdobCnt = Convert.ToInt32(value);
		        // Accepts 2 through 8 inclusive. For example, 1 or 9 falls through to code -20 and
		        // nothing is written; 4 is sent as 'NumberOfBarcodes=4'.
		        if ( (nBcdobCnt <= 8) && (nBcdobCnt >= 2) )
		        {
                    SetConfigItem("NumberOfBarcodes=", nBcdobCnt.ToString(), this._scannerPort);
			        return;
		        }

		        CheckSymbologyOptionsSetOrGet(-20);
            }
        }

        /// <summary>
        /// Text setting limited to 4 characters, read and written under the BarcodeSeparator key.
        /// </summary>
        public string BarcodeSeparator
        {
            get
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);
                return GetConfigItem("BarcodeSeparator", this._scannerPort);

            }
            set
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);
            //  Validate input value is within the 4 charaters
                if (value.Length > 4)
                {					
                    // Unlike Preamble and Postamble, an overlong value here reports code -20, so
                    // with exceptions on, the message is the generic invalid-input one.
                    CheckSymbologyOptionsSetOrGet(-20);
                    return;
                }
						
                SetConfigItem("BarcodeSeparator=", value, this._scannerPort );

           }
        }

        /// <summary>
        /// Text property with the same 4-character limit and -20 code as BarcodeSeparator, stored
        /// under the CompleteMulticode key.
        /// </summary>
        public string CompleteMulticode
        {
            get
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);
                return GetConfigItem("CompleteMulticode", this._scannerPort);

            }
            set
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);
                //  Validate input value is within the 4 charaters
                if (value.Length > 4)
                {					
                    CheckSymbologyOptionsSetOrGet(-20);
                    return;
                }

                SetConfigItem("CompleteMulticode=", value, this._scannerPort );

            }
        }

        /// <summary>
        /// Mirrors CompleteMulticode under the IncompleteMulticode key. The length is counted
        /// before SetConfigItem escapes the text.
        /// </summary>
        public string IncompleteMulticode
        {
            get
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);
                return GetConfigItem("IncompleteMulticode", this._scannerPort);

            }
            set
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);
                //  Validate input value is within the 4 charaters
                if (value.Length > 4)
                {					
                    CheckSymbologyOptionsSetOrGet(-20);
                    return;
                }

                SetConfigItem("IncompleteMulticode=", value, this._scannerPort);

            }
        }

	    /// <summary>	
		/// Sets the IncompleteTransmission value for the barcode engine.
        /// </summary>
	    public IncompleteTransmissionType IncompleteTransmission
        {
		    get
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);

                int scannerValue = 0;
                string configValue = GetConfigItem("IncompleteTransmission", this._scannerPort);
                scannerValue = Convert.ToInt32(configValue);
                
                return (IncompleteTransmissionType)scannerValue;
            }
            set
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);

                int transmissionMode = Convert.ToInt32(value);
		        // Only 0 and 1 pass, matching the two IncompleteTransmissionType members.
		        if ( (transmissionMode <= 1) && (transmissionMode >= 0) )
		        {
                    SetConfigItem("IncompleteTransmission=", transmissionMode.ToString(), this._scannerPort);
			        return;
		        }
		        CheckSymbologyOptionsSetOrGet(-20);
            }
        }

		/// <summary>	
		/// Sets the time in milliseconds for the reader to wait and received
        /// all partial barcode string. 
        /// </summary>
		public int IncompleteTransmissionTimeout
        {
		    get
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);

                int scannerValue = 0;
                string configValue = GetConfigItem("IncompleteTransmissionTimeout", this._scannerPort);
                // Read back as a raw integer. The value is not checked against the 0..65535 range
                // the setter enforces.
                scannerValue = Convert.ToInt32(configValue);
                
                return scannerValue;
            }

            set
            {
                CheckSymbologyOptionsScannerName(this._scannerPort);
                
		        // Checked directly on the int without conversion. Values 0 through 65535 are
		        // accepted, so 65536 or -1 reports -20. An accepted value is written in decimal;
		        // for example, 1500 is sent as 'IncompleteTransmissionTimeout=1500'.
		        if ( (value <= 65535) && (value >= 0) )
		        {
                    SetConfigItem("IncompleteTransmissionTimeout=", value.ToString(), this._scannerPort);
			        return;
		        }
		        CheckSymbologyOptionsSetOrGet(-20);
            }
        }

        // THIS METHOD retrieves the properties of the scanner configuration
        static string GetConfigItem(string cfgItem, string scannerPort)
        {
            // Shared read path for every getter in this class and in the nested ones. The native
            // call fills attrValue for key cfgItem on scannerPort and returns a status, which
            // CheckSymbologyOptionsSetOrGet treats as an error when negative.
            int hResult;

            // The buffer capacity and the length argument passed to the native call are both 256,
            // so the reply has to fit in that space.
            StringBuilder attrValue = new StringBuilder (256);					
            hResult = ITCSCAN_GetBarcodeConfiguration( scannerPort, cfgItem, 
                attrValue, 256 );
            // If the XML node has no value, just return an empty string
            if (attrValue.Length == 0)
            {
                attrValue.Append("");                
            }
			
            // The status is checked after the buffer is filled but before its text is returned.
            // With exceptions on, a negative status throws and the text is discarded. With
            // exceptions off, whatever text the call left, possibly empty, is returned.
            CheckSymbologyOptionsSetOrGet(hResult);
            return attrValue.ToString();
        }
	
        // THIS METHOD sets the barcode reader configurations    
        static void SetConfigItem(string aCfgItem, string value, string scannerPort)
        {
	        // Shared write path: builds one 'key=value' string and hands it to the native set call
	        // for the given port.
	        int hResult;
	        StringBuilder cfgItem = new StringBuilder(aCfgItem);

	        // Add a '=' after the cfgItem if it is missing
	        if (!aCfgItem.EndsWith("=") )
	        {
		        // Callers in this file already pass keys ending in '=', so this branch only
		        // matters for a key given without it; for example, 'Preamble' becomes 'Preamble='.
		        cfgItem.Append("=");
	        }

	        // Append the value onto the cfgItem buffer 
            XmlDocument xmlNodeValue = new XmlDocument( );
            // Setting InnerText and then reading InnerXml escapes the XML special characters '&',
            // '<' and '>'. For example, 'a&b' becomes 'a&amp;b', and the full string sent is
            // 'Preamble=a&amp;b'.
            XmlElement xmlElem = xmlNodeValue.CreateElement("temp");
            xmlElem.InnerText = value;
            cfgItem.Append(xmlElem.InnerXml);
	
            // Key and value travel to the native call as a single string. A negative status is
            // reported through the checker, so with exceptions disabled a failed write passes
            // silently.
            hResult = ITCSCAN_SetBarcodeConfiguration( scannerPort, cfgItem.ToString() );                       

            CheckSymbologyOptionsSetOrGet(hResult);
            return;
        }

        /// <summary>
        /// Sets the static flag, so the choice applies to every SymbologyOptions and nested barcode
        /// object in the process, not just this one. It runs the port-name check first, so it
        /// throws on a disposed object.
        /// </summary>
        public void EnableSymbologyOptionsExceptions(bool bVal)
        {
            CheckSymbologyOptionsScannerName(this._scannerPort);

            _bThrowSymbologyOptionsExceptions = bVal;
        }
        
        /// <summary>
        /// Method to enable debug data mapper process log. Enabling this option will
        /// not affect normal operations. If enabled, the data mapper log will be located
        /// in the windows folder on the device.
        /// </summary>
        /// <param name="bVal">
        /// bool Enable/disable method
        /// </param>
        public void EnableDataMapperLog(bool bVal)
        {
            // Guarded by the port-name check even though the native log call takes no port, so it
            // too throws after Dispose.
            CheckSymbologyOptionsScannerName(this._scannerPort);
            
            ITCSCAN_SetDataMapperLog(bVal);
        }

        /// <summary>
        /// Static and false until EnableSymbologyOptionsExceptions(true) is called. While it is
        /// false, CheckSymbologyOptionsSetOrGet never throws, so range errors and native failures
        /// are ignored.
        /// </summary>
        static bool _bThrowSymbologyOptionsExceptions;

        /// <summary>
        /// Private accessor over the same static field; the checker reads the flag through it.
        /// </summary>
        static bool ThrowSymbologyOptionsExceptions
        {
            get
            {
                return _bThrowSymbologyOptionsExceptions;
            }
            set
            {
                _bThrowSymbologyOptionsExceptions = value;
            }
        }
		
        // Throw if hResult is < 0 and exceptions are enabled
        protected static void CheckSymbologyOptionsSetOrGet(int hResult)
        {
            // If hResult is a success, allow usage of method/property
            if ( (SymbologyOptions.ThrowSymbologyOptionsExceptions) && (hResult < 0) )
            {
                // Zero and positive statuses return without effect, and so does any status while
                // the flag is false.
                string message;

                // Codes -20 and -9 come from this class's own setters, and any other negative
                // value comes from a native call. Code -1 gets a message about a configuration
                // file in the Windows directory. The default branch formats the code in hex with
                // ToString("X"), so -2 appears as FFFFFFFE.
                switch (hResult)
                {
                    case -20:
                        message = "Exception, invalid input value";
                        break;
                    case -9:
                        message = "Exception, allow max 20 ASCII characters";
                        break;
                    case -1:
                        message = "Make sure the bcSymbologyMapping.xml file is in the Windows directory on the Intermec computer.";
                        break;
                    default:
                        message = "Exception setting/getting symbology option, hResult " + hResult.ToString("X");
                        break;
                }

                // The raw code is passed to the exception constructor together with the chosen
                // message.
                throw new SymbologyOptionsException(hResult, message);
            }
        }

        /// <summary>
        /// Returns at once when _scannerPort is already null, so a second call does nothing.
        /// Otherwise it clears the port, after which outer properties throw the invalid-name
        /// Exception. The nested barcode objects keep their own port copy and remain usable.
        /// </summary>
        public void Dispose()
        {
            if (this._scannerPort == null)
            {
                return;
            }
            CheckSymbologyOptionsScannerName(this._scannerPort);

            Dispose(true);
            GC.SuppressFinalize(this);
	    }

        /// <summary>
        /// Only the disposing path does any work, and clearing the port name is its only effect.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
	        if (disposing)
	        {
                if (this._scannerPort != null)
                {
                    this._scannerPort = null;
                }
	        }
        }

        /// <summary>
        /// Native exports from itcscan.DLL. CharSet.Unicode marshals the strings as UTF-16, and the
        /// StringBuilder parameter lets the get call write its reply back into managed memory.
        /// </summary>
        [DllImport("itcscan.DLL", CharSet = CharSet.Unicode)]
        static extern int  ITCSCAN_SetBarcodeConfiguration(string lpDevicePort, string lpCfgStr);
        [DllImport("itcscan.DLL", CharSet = CharSet.Unicode)]
        static extern int ITCSCAN_GetBarcodeConfiguration(string lpDevicePort, string lpCfgStr,
             StringBuilder attrValue, int attrValueLength);
        /// <summary>
        /// Takes only a flag and no port argument, so this switch does not target a particular
        /// scanner.
        /// </summary>
        [DllImport("itcscan.DLL", CharSet = CharSet.Unicode)]
        static extern void ITCSCAN_SetDataMapperLog(bool b);

        /// <summary>
        /// Numbers written to and read from the BarcodeN.Symbology keys. Values run from 0 to 76,
        /// where Infomail is 0x4C, with gaps; for example, 0x0E and 0x12 have no member. The
        /// Symbology setters only check the 0..76 range, so a gap number cast to this enum is still
        /// sent.
        /// </summary>
        public enum SymbologyType
        {
            All = 0x00000000,
            EAN_13 = 0x00000001,
            EAN_8 = 0x00000002,
            UPC_A = 0x00000003,
            UPC_E = 0x00000004,
            EAN_13_Addon_2 = 0x00000005,
            EAN_8_Addon_2 = 0x00000006,
            UPC_A_Addon_2 = 0x00000007,
            UPC_E_Addon_2 = 0x00000008,
            EAN_13_Addon_5 = 0x00000009,
            EAN_8_Addon_5 = 0x0000000A,
            UPC_A_Addon_5 = 0x0000000B,
            UPC_E_Addon_5 = 0x0000000C,
            Code_39 = 0x0000000D,
            Interleaved_2_of_5 = 0x0000000F,
            Standard_2_of_5 = 0x00000010,
            Matrix_2_of_5 = 0x00000011,
            Codabar = 0x00000013,
            MSI = 0x00000015,
            Plessey = 0x00000016,
            Code_128 = 0x00000017,
            Code_93 = 0x00000019,
            Code_11 = 0x0000001A,
            Telepen = 0x0000001B,
            Codablock_A = 0x0000001E,
            Codablock_F = 0x0000001F,
            PDF417 = 0x00000021,
            GS1_128 = 0x00000022,
            ISBT128 = 0x00000023,
            Micro_PDF = 0x00000024,
            GS1_DataBar_Omni_Directional = 0x00000025,
            GS1_DataBar_Limited = 0x00000026,
            GS1_DataBar_Expanded = 0x00000027,
            DataMatrix = 0x00000028,
            QR_Code = 0x00000029,
            Maxicode = 0x0000002A,
            GS1_DataBar_Omni_Dir_Composite_CC_A = 0x0000002B,
            GS1_DataBar_Limited_Composite_CC_A = 0x0000002C,
            GS1_DataBar_Expanded_Composite_CC_A = 0x0000002D,
            GS1_Composite_GS1_128_Composite_CC_A = 0x0000002E,
            EAN_13_Composite_CC_A = 0x0000002F,
            EAN_8_Composite_CC_A = 0x00000030,
            UPC_A_Composite_CC_A = 0x00000031,
            UPC_E_Composite_CC_A = 0x00000032,
            GS1_DataBar_Omni_Dir_Composite_CC_B = 0x00000033,
            GS1_DataBar_Limited_Composite_CC_B = 0x00000034,
            GS1_DataBar_Expanded_Composite_CC_B = 0x00000035,
            GS1_Composite_GS1_128_Composite_CC_B = 0x00000036,
            EAN_13_Composite_CC_B = 0x00000037,
            EAN_8_Composite_CC_B = 0x00000038,
            UPC_A_Composite_CC_B = 0x00000039,
            UPC_E_Composite_CC_B = 0x0000003A,
            GS1_Composite_GS1_128_Composite_CC_C = 0x0000003B,
            ISBN = 0x0000003C,
            Postnet = 0x0000003D,
            Planet = 0x0000003E,
            BPO = 0x0000003F,
            Canada_Post = 0x00000040,
            Australian_Post = 0x00000041,
            Japan_Post = 0x00000042,
            Dutch_Post = 0x00000043,
            China_Post = 0x00000044,
            Korean_Post = 0x00000045,
            TLC39 = 0x00000046,
            Trioptic = 0x00000047,
            ISMN = 0x00000048,
            ISSN = 0x00000049,
            Aztec = 0x0000004A,
            Sweden_Post = 0x0000004B,
            Infomail = 0x0000004C
        } // SymbologyType

        /// <summary>
        /// Numbers for the GlobalSymbologyID key. Its setter accepts exactly 0..2.
        /// </summary>
        public enum EGlobalSymbologyID
        {
            Disable = 0x00000000,
            User_defined = 0x00000001,
            AIM_ISO_IEC_standard = 0x00000002
        } // EGlobalSymbologyID

        /// <summary>
        /// Numbers for the EnableMulticode key. Its setter accepts exactly 0..2.
        /// </summary>
        public enum EnableMulticodeType
        {
            Disable = 0x00000000,
            Enable = 0x00000001,
            Exclusive = 0x00000002
        } // EnableMulticodeType

        /// <summary>
        /// Numbers for the IncompleteTransmission key. Its setter accepts 0 and 1.
        /// </summary>
        public enum IncompleteTransmissionType
        {
            Disable = 0x00000000,
            Enable = 0x00000001
        } // IncompleteTransmissionType

        // INDIVIDUAL BARCODE 1 SYMBOLOGY OPTIONS -------------------
        /// <summary>
        /// The CBARCODE1 class contains the barcode 1 symbology settings 
        /// </summary>       
        public class CBARCODE1
        {
            /// <summary>
            /// Own copy of the port name, set at construction and by setScannerPort. The outer
            /// Dispose does not clear it.
            /// </summary>
            private string _scannerPort;

            /// <summary>
            /// Validates before storing, so a rejected name leaves the previous port in place. The
            /// outer scannerPort setter calls this on each of the eight barcode objects.
            /// </summary>
            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            /// <summary>
            /// Nested classes can call the outer class's private static helpers directly, which is
            /// how this constructor and every accessor reach CheckSymbologyOptionsScannerName,
            /// GetConfigItem and SetConfigItem.
            /// </summary>
            public CBARCODE1(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            /// <summary>
            ///  Sets/gets the symbology type. 
            /// </summary>

            public SymbologyOptions.SymbologyType Symbology
            {
	            get
	            {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
    
                    int scannerValue = 0;
                    // Key is 'Barcode1.Symbology'. The numeric text is parsed and cast, so "13"
                    // reads back as Code_39, and an empty reply makes Convert.ToInt32 throw a
                    // FormatException.
                    string configValue = GetConfigItem("Barcode1.Symbology", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return (SymbologyType)scannerValue;
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodetype = Convert.ToInt32(value);
		            // The range 0..76 covers every SymbologyType member. For example, Code_128
		            // (0x17) is written as 'Barcode1.Symbology=23'.
		            if ( (barcodetype <= 76) && (barcodetype >= 0) )
		            {
                       	SetConfigItem("Barcode1.Symbology=", barcodetype.ToString(), this._scannerPort);
			            return;
		            }
		
		            // Invalid configuration
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

    	    /// <summary>
    	    /// Sets the barcode length value for  the specified decoder.
    	    /// </summary>
            public int Length
            {
	            get
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int scannerValue = 0;
                    string configValue = GetConfigItem("Barcode1.Length", this._scannerPort);
                    // Raw integer from the 'Barcode1.Length' key, with no range check on read.
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return scannerValue;
                }

	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodelength = Convert.ToInt32(value);
		            // Values 0 through 65535 are accepted and sent in decimal, for example
		            // 'Barcode1.Length=12'. Anything else reports -20 and writes nothing.
		            if ( (barcodelength <= 65535) && (barcodelength >= 0) )
		            {
                       	SetConfigItem("Barcode1.Length=", barcodelength.ToString(), this._scannerPort);
			            return;
		            }
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

            /// <summary>	
		    /// Sets the bar code mask value for the specified decoder.
		    /// </summary>
            public string Mask
            {
	            get
                {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
                    // Mask text is returned as the native call wrote it, without parsing.
                    return GetConfigItem("Barcode1.Mask", this._scannerPort);
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);
                    //  Validate input value is within the 26 character mask
		            if (value.Length > 26)
		            {
			            // Masks longer than 26 characters report -20 and are not written. The
			            // limit counts characters before XML escaping in SetConfigItem.
			            CheckSymbologyOptionsSetOrGet(-20);
                        return;
		            }

		            SetConfigItem("Barcode1.Mask=", value, this._scannerPort );
                }
            }
        }
            
        // INDIVIDUAL BARCODE 2 SYMBOLOGY OPTIONS -------------------
        /// <summary>
        /// The CBARCODE2 class contains the barcode 2 symbology settings 
        /// </summary>       
        public class CBARCODE2
        {
            /// <summary>
            /// Same per-object port copy as CBARCODE1, kept in step with the outer object only
            /// through the scannerPort setter.
            /// </summary>
            private string _scannerPort;

            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            public CBARCODE2(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            /// <summary>
            ///  Sets/gets the symbology type. 
            /// </summary>

            public SymbologyOptions.SymbologyType Symbology
            {
	            get
	            {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
    
                    int scannerValue = 0;
                    // Reads 'Barcode2.Symbology'; for example, "41" comes back as QR_Code.
                    string configValue = GetConfigItem("Barcode2.Symbology", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return (SymbologyType)scannerValue;
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodetype = Convert.ToInt32(value);
		            // Same 0..76 range as CBARCODE1; DataMatrix (0x28) is sent as
		            // 'Barcode2.Symbology=40'.
		            if ( (barcodetype <= 76) && (barcodetype >= 0) )
		            {
                       	SetConfigItem("Barcode2.Symbology=", barcodetype.ToString(), this._scannerPort);
			            return;
		            }
		
		            // Invalid configuration
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

    	    /// <summary>
    	    /// Sets the barcode length value for  the specified decoder.
    	    /// </summary>
            public int Length
            {
	            get
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int scannerValue = 0;
                    string configValue = GetConfigItem("Barcode2.Length", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return scannerValue;
                }

	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodelength = Convert.ToInt32(value);
		            if ( (barcodelength <= 65535) && (barcodelength >= 0) )
		            {
                       	// Accepted lengths are written under 'Barcode2.Length', for example
                       	// 'Barcode2.Length=0' for zero.
                       	SetConfigItem("Barcode2.Length=", barcodelength.ToString(), this._scannerPort);
			            return;
		            }
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

            /// <summary>	
		    /// Sets the bar code mask value for the specified decoder.
		    /// </summary>
            public string Mask
            {
	            get
                {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
                    return GetConfigItem("Barcode2.Mask", this._scannerPort);
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);
                    //  Validate input value is within the 26 character mask
		            if (value.Length > 26)
		            {
			            // An overlong mask is dropped here and reported with -20, which is silent
			            // while the exception flag is off.
			            CheckSymbologyOptionsSetOrGet(-20);
                        return;
		            }

		            SetConfigItem("Barcode2.Mask=", value, this._scannerPort );
                }
            }
        }


        // INDIVIDUAL BARCODE 3 SYMBOLOGY OPTIONS -------------------
        /// <summary>
        /// The CBARCODE3 class contains the barcode3 symbology settings 
        /// </summary>       
        public class CBARCODE3
        {
            /// <summary>
            /// Port copy for the third barcode slot. It is validated on every access, just as in
            /// the other nested classes.
            /// </summary>
            private string _scannerPort;

            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            public CBARCODE3(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            /// <summary>
            ///  Sets/gets the symbology type. 
            /// </summary>

            public SymbologyOptions.SymbologyType Symbology
            {
	            get
	            {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
    
                    int scannerValue = 0;
                    // Reads 'Barcode3.Symbology' and casts the parsed number. PDF417 is stored as
                    // "33".
                    string configValue = GetConfigItem("Barcode3.Symbology", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return (SymbologyType)scannerValue;
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodetype = Convert.ToInt32(value);
		            if ( (barcodetype <= 76) && (barcodetype >= 0) )
		            {
                       	SetConfigItem("Barcode3.Symbology=", barcodetype.ToString(), this._scannerPort);
			            return;
		            }
		
		            // Invalid configuration
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

    	    /// <summary>
    	    /// Sets the barcode length value for  the specified decoder.
    	    /// </summary>
            public int Length
            {
	            get
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int scannerValue = 0;
                    string configValue = GetConfigItem("Barcode3.Length", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return scannerValue;
                }

	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodelength = Convert.ToInt32(value);
		            // Values above 65535 or below zero fall through to code -20, so the stored
		            // Barcode3 length is left as it was.
		            if ( (barcodelength <= 65535) && (barcodelength >= 0) )
		            {
                       	SetConfigItem("Barcode3.Length=", barcodelength.ToString(), this._scannerPort);
			            return;
		            }
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

            /// <summary>	
		    /// Sets the bar code mask value for the specified decoder.
		    /// </summary>
            public string Mask
            {
	            get
                {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
                    return GetConfigItem("Barcode3.Mask", this._scannerPort);
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);
                    //  Validate input value is within the 26 character mask
		            if (value.Length > 26)
		            {
			            CheckSymbologyOptionsSetOrGet(-20);
                        return;
		            }

		            // Writes 'Barcode3.Mask=' followed by the XML-escaped mask, which can be
		            // longer than the 26 characters checked above.
		            SetConfigItem("Barcode3.Mask=", value, this._scannerPort );
                }
            }
        }

        // INDIVIDUAL BARCODE 4 SYMBOLOGY OPTIONS -------------------
        /// <summary>
        /// The CBARCODE4 class contains the barcode4 symbology settings 
        /// </summary>       
        public class CBARCODE4
        {
            /// <summary>
            /// Port copy for the fourth barcode slot. It is not cleared by the outer Dispose.
            /// </summary>
            private string _scannerPort;

            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            public CBARCODE4(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            /// <summary>
            ///  Sets/gets the symbology type. 
            /// </summary>

            public SymbologyOptions.SymbologyType Symbology
            {
	            get
	            {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
    
                    int scannerValue = 0;
                    // Reads 'Barcode4.Symbology'; for example, "1" maps to EAN_13.
                    string configValue = GetConfigItem("Barcode4.Symbology", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return (SymbologyType)scannerValue;
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodetype = Convert.ToInt32(value);
		            if ( (barcodetype <= 76) && (barcodetype >= 0) )
		            {
                       	SetConfigItem("Barcode4.Symbology=", barcodetype.ToString(), this._scannerPort);
			            return;
		            }
		
		            // Invalid configuration
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

    	    /// <summary>
    	    /// Sets the barcode length value for  the specified decoder.
    	    /// </summary>
            public int Length
            {
	            get
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int scannerValue = 0;
                    string configValue = GetConfigItem("Barcode4.Length", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return scannerValue;
                }

	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodelength = Convert.ToInt32(value);
		            // Same 0..65535 length window as the other slots, stored under the
		            // 'Barcode4.Length' key.
		            if ( (barcodelength <= 65535) && (barcodelength >= 0) )
		            {
                       	SetConfigItem("Barcode4.Length=", barcodelength.ToString(), this._scannerPort);
			            return;
		            }
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

            /// <summary>	
		    /// Sets the bar code mask value for the specified decoder.
		    /// </summary>
            public string Mask
            {
	            get
                {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
                    return GetConfigItem("Barcode4.Mask", this._scannerPort);
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);
                    //  Validate input value is within the 26 character mask
		            if (value.Length > 26)
		            {
			            // A 27-character mask reports -20 and leaves the Barcode4 mask unchanged.
			            CheckSymbologyOptionsSetOrGet(-20);
                        return;
		            }

		            SetConfigItem("Barcode4.Mask=", value, this._scannerPort );
                }
            }
        }

        // INDIVIDUAL BARCODE 5 SYMBOLOGY OPTIONS -------------------
        /// <summary>
        /// The CBARCODE5 class contains the barcode5 symbology settings 
        /// </summary>       
        public class CBARCODE5
        {
            /// <summary>
            /// Port copy for the fifth barcode slot, replaced only through setScannerPort after
            /// construction.
            /// </summary>
            private string _scannerPort;

            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            public CBARCODE5(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            /// <summary>
            ///  Sets/gets the symbology type. 
            /// </summary>

            public SymbologyOptions.SymbologyType Symbology
            {
	            get
	            {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
    
                    int scannerValue = 0;
                    // Reads 'Barcode5.Symbology'; for example, "3" maps to UPC_A.
                    string configValue = GetConfigItem("Barcode5.Symbology", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return (SymbologyType)scannerValue;
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodetype = Convert.ToInt32(value);
		            if ( (barcodetype <= 76) && (barcodetype >= 0) )
		            {
                       	SetConfigItem("Barcode5.Symbology=", barcodetype.ToString(), this._scannerPort);
			            return;
		            }
		
		            // Invalid configuration
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

    	    /// <summary>
    	    /// Sets the barcode length value for  the specified decoder.
    	    /// </summary>
            public int Length
            {
	            get
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int scannerValue = 0;
                    string configValue = GetConfigItem("Barcode5.Length", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return scannerValue;
                }

	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodelength = Convert.ToInt32(value);
		            // Lengths are range-checked as int values from 0 to 65535 before
		            // 'Barcode5.Length=' is sent.
		            if ( (barcodelength <= 65535) && (barcodelength >= 0) )
		            {
                       	SetConfigItem("Barcode5.Length=", barcodelength.ToString(), this._scannerPort);
			            return;
		            }
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

            /// <summary>	
		    /// Sets the bar code mask value for the specified decoder.
		    /// </summary>
            public string Mask
            {
	            get
                {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
                    return GetConfigItem("Barcode5.Mask", this._scannerPort);
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);
                    //  Validate input value is within the 26 character mask
		            if (value.Length > 26)
		            {
			            // Reports -20 for masks over 26 characters; nothing reaches the native
			            // call in that case.
			            CheckSymbologyOptionsSetOrGet(-20);
                        return;
		            }

		            SetConfigItem("Barcode5.Mask=", value, this._scannerPort );
                }
            }
        }

        // INDIVIDUAL BARCODE 6 SYMBOLOGY OPTIONS -------------------
        /// <summary>
        /// The CBARCODE6 class contains the barcode6 symbology settings 
        /// </summary>       
        public class CBARCODE6
        {
            /// <summary>
            /// Port copy for the sixth barcode slot. Like the others, it throws on any name outside
            /// the four accepted constants.
            /// </summary>
            private string _scannerPort;

            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            public CBARCODE6(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            /// <summary>
            ///  Sets/gets the symbology type. 
            /// </summary>

            public SymbologyOptions.SymbologyType Symbology
            {
	            get
	            {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
    
                    int scannerValue = 0;
                    // Reads 'Barcode6.Symbology'. A stored number with no SymbologyType member is
                    // still cast and returned.
                    string configValue = GetConfigItem("Barcode6.Symbology", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return (SymbologyType)scannerValue;
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodetype = Convert.ToInt32(value);
		            if ( (barcodetype <= 76) && (barcodetype >= 0) )
		            {
                       	SetConfigItem("Barcode6.Symbology=", barcodetype.ToString(), this._scannerPort);
			            return;
		            }
		
		            // Invalid configuration
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

    	    /// <summary>
    	    /// Sets the barcode length value for  the specified decoder.
    	    /// </summary>
            public int Length
            {
	            get
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int scannerValue = 0;
                    string configValue = GetConfigItem("Barcode6.Length", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return scannerValue;
                }

	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodelength = Convert.ToInt32(value);
		            // Accepted lengths go to 'Barcode6.Length=' in decimal; 65535 is the largest
		            // value that passes.
		            if ( (barcodelength <= 65535) && (barcodelength >= 0) )
		            {
                       	SetConfigItem("Barcode6.Length=", barcodelength.ToString(), this._scannerPort);
			            return;
		            }
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

            /// <summary>	
		    /// Sets the bar code mask value for the specified decoder.
		    /// </summary>
            public string Mask
            {
	            get
                {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
                    return GetConfigItem("Barcode6.Mask", this._scannerPort);
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);
                    //  Validate input value is within the 26 character mask
		            if (value.Length > 26)
		            {
			            // The 26-character limit applies to the unescaped text, as in the other
			            // slots.
			            CheckSymbologyOptionsSetOrGet(-20);
                        return;
		            }

		            SetConfigItem("Barcode6.Mask=", value, this._scannerPort );
                }
            }
        }

        // INDIVIDUAL BARCODE 7 SYMBOLOGY OPTIONS -------------------
        /// <summary>
        /// The CBARCODE7 class contains the barcode7 symbology settings 
        /// </summary>       
        public class CBARCODE7
        {
            /// <summary>
            /// Port copy for the seventh barcode slot. The outer scannerPort setter updates it in
            /// order after Barcode1 to Barcode6.
            /// </summary>
            private string _scannerPort;

            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            public CBARCODE7(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            /// <summary>
            ///  Sets/gets the symbology type. 
            /// </summary>

            public SymbologyOptions.SymbologyType Symbology
            {
	            get
	            {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
    
                    int scannerValue = 0;
                    // Reads 'Barcode7.Symbology'; for example, "74" comes back as Aztec.
                    string configValue = GetConfigItem("Barcode7.Symbology", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return (SymbologyType)scannerValue;
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodetype = Convert.ToInt32(value);
		            if ( (barcodetype <= 76) && (barcodetype >= 0) )
		            {
                       	SetConfigItem("Barcode7.Symbology=", barcodetype.ToString(), this._scannerPort);
			            return;
		            }
		
		            // Invalid configuration
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

    	    /// <summary>
    	    /// Sets the barcode length value for  the specified decoder.
    	    /// </summary>
            public int Length
            {
	            get
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int scannerValue = 0;
                    string configValue = GetConfigItem("Barcode7.Length", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return scannerValue;
                }

	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodelength = Convert.ToInt32(value);
		            // Out-of-range lengths report -20; zero itself is accepted and written as
		            // 'Barcode7.Length=0'.
		            if ( (barcodelength <= 65535) && (barcodelength >= 0) )
		            {
                       	SetConfigItem("Barcode7.Length=", barcodelength.ToString(), this._scannerPort);
			            return;
		            }
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

            /// <summary>	
		    /// Sets the bar code mask value for the specified decoder.
		    /// </summary>
            public string Mask
            {
	            get
                {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
                    return GetConfigItem("Barcode7.Mask", this._scannerPort);
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);
                    //  Validate input value is within the 26 character mask
		            if (value.Length > 26)
		            {
			            // Mask rejection for the seventh slot uses the generic -20 code rather
			            // than the -9 code used by Preamble.
			            CheckSymbologyOptionsSetOrGet(-20);
                        return;
		            }

		            SetConfigItem("Barcode7.Mask=", value, this._scannerPort );
                }
            }
        }

        // INDIVIDUAL BARCODE 8 SYMBOLOGY OPTIONS -------------------
        /// <summary>
        /// The CBARCODE8 class contains the barcode8 symbology settings 
        /// </summary>       
        public class CBARCODE8
        {
            /// <summary>
            /// Port copy for the eighth and last barcode slot, the last one the outer scannerPort
            /// setter updates.
            /// </summary>
            private string _scannerPort;

            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            public CBARCODE8(string scannerPort)
            {
                CheckSymbologyOptionsScannerName(scannerPort);
                this._scannerPort = scannerPort;
            }

            /// <summary>
            ///  Sets/gets the symbology type. 
            /// </summary>

            public SymbologyOptions.SymbologyType Symbology
            {
	            get
	            {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
    
                    int scannerValue = 0;
                    // Reads 'Barcode8.Symbology'. An empty reply makes Convert.ToInt32 throw a
                    // FormatException, as in the other slots.
                    string configValue = GetConfigItem("Barcode8.Symbology", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return (SymbologyType)scannerValue;
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodetype = Convert.ToInt32(value);
		            if ( (barcodetype <= 76) && (barcodetype >= 0) )
		            {
                       	SetConfigItem("Barcode8.Symbology=", barcodetype.ToString(), this._scannerPort);
			            return;
		            }
		
		            // Invalid configuration
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

    	    /// <summary>
    	    /// Sets the barcode length value for  the specified decoder.
    	    /// </summary>
            public int Length
            {
	            get
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int scannerValue = 0;
                    string configValue = GetConfigItem("Barcode8.Length", this._scannerPort);
                    scannerValue = Convert.ToInt32(configValue);
                    
                    return scannerValue;
                }

	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);

                    int barcodelength = Convert.ToInt32(value);
		            // Range check on the int before 'Barcode8.Length=' is written; for example,
		            // 70000 reports -20.
		            if ( (barcodelength <= 65535) && (barcodelength >= 0) )
		            {
                       	SetConfigItem("Barcode8.Length=", barcodelength.ToString(), this._scannerPort);
			            return;
		            }
		            CheckSymbologyOptionsSetOrGet(-20);
                }
            }

            /// <summary>	
		    /// Sets the bar code mask value for the specified decoder.
		    /// </summary>
            public string Mask
            {
	            get
                {
                    CheckSymbologyOptionsScannerName(this._scannerPort);
                    return GetConfigItem("Barcode8.Mask", this._scannerPort);
                }
	            set
	            {
                    SymbologyOptions.CheckSymbologyOptionsScannerName(this._scannerPort);
                    //  Validate input value is within the 26 character mask
		            if (value.Length > 26)
		            {
			            // Masks over 26 characters report -20 and return without writing.
			            CheckSymbologyOptionsSetOrGet(-20);
                        return;
		            }

		            // Writes the eighth slot's mask through the shared SetConfigItem path, which
		            // escapes it and checks the native status.
		            SetConfigItem("Barcode8.Mask=", value, this._scannerPort );
                }
            }
        }
    }

}
