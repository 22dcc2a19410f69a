/*
 * Adds more configuration classes for composite codes, several postal symbologies, Aztec and TLC39
 * to the symbology settings. Each class keeps a scanner port name, checks it with
 * CheckSymbologyScannerName on construction, in setScannerPort and on every accessor, and maps its
 * properties onto text items read with GetConfigItem and written with SetConfigItem. Setter keys
 * carry a trailing "=". Booleans are stored as "1" or "0", enums as their integer values, and
 * out-of-range or over-long values go to CheckSymbologySetOrGet with an ITCSCAN_ERROR code. Some
 * items can be reached through more than one property: CUCCCOMPOSITE and CGS1COMPOSITE use the
 * same "UccComposite.*" keys, and CAZTEC's two emulation properties share one key.
 */
using System;
using System.Windows.Forms;
using Intermec.DataCollection;
using Intermec;


namespace Intermec.DataCollection
{
    /// <remarks>
    /// The CSymbology class supports supports the configuration
    /// of all available symbologies on the Scanner Module.
    /// </remarks>
    public partial class CSymbology
    {
#region DEFINITIONS
		public partial class CUCCCOMPOSITE
		{
			/// <summary>
			/// Explicit values 0x00 to 0x02. These integers are what UPC_EANCompMsgDecode stores
			/// and parses.
			/// </summary>
			public enum EUPC_EANCompMsgDecode 
			{
				Never_linked    = 0x00,
                Always_linked   = 0x01,
                Auto_discriminate = 0x02,
			}
  #region Properties


      /// <remarks>
      /// Get/Set the UPC/EAN Composite Message Decode of UCC Composite symbology.
      /// </remarks>

            public EUPC_EANCompMsgDecode UPC_EANCompMsgDecode
            {
                // Nested inside CSymbology, so the helper calls need no CSymbology. prefix. The
                // stored text is parsed and cast with no range check, so a stored "3" returns an
                // undefined value 3.
                get
                {
                    CheckSymbologyScannerName(_scannerPort);
                    int nUPC_EANCompMsgDecodeType = 0;
                    // CGS1COMPOSITE.EAN_UPCCompMsgDecode reads and writes this same key. On the
                    // same port, both properties see and change one setting.
                    string UPC_EANCompMsgDecode = GetConfigItem("UccComposite.UPC_EANCompMsgDecode", _scannerPort);
                    nUPC_EANCompMsgDecodeType = Convert.ToInt32(UPC_EANCompMsgDecode);
                return (EUPC_EANCompMsgDecode)nUPC_EANCompMsgDecodeType;
                
                }
                set
                {
                    CheckSymbologyScannerName(_scannerPort);
                    int nUPC_EANCompMsgDecodeType = (int)value;
                    // Only 0 to 2 name a member. Any other cast value is reported as
                    // COMPLIMITATION before the write.
                    if (nUPC_EANCompMsgDecodeType > 2 || nUPC_EANCompMsgDecodeType < 0)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
                    } 
                    // Writes the enum's integer as text, so Auto_discriminate becomes "2".
                    string UPC_EANCompMsgDecode = Convert.ToInt32(value).ToString();
                    SetConfigItem("UccComposite.UPC_EANCompMsgDecode=", UPC_EANCompMsgDecode, _scannerPort);
                    
                }
            }

           

      /// <remarks>
      /// Get/Set the ID used when transmitting UCC Composite codes A/B.
      /// Maximum is 4 characters.
      /// </remarks>
		  
		  public string UserDefinedSymbologyId
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Same item as CGS1COMPOSITE.A_B_UserDefinedSymbologyId, so a change through
                    // either class is visible through the other for the same port.
                    return GetConfigItem("UccComposite.UserDefinedSymbologyId", _scannerPort);
				}

				set  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Four characters pass. A longer string is reported as
                    // MAXCHARSFOREXTSYMBOLOGY, and a null value throws NullReferenceException at
                    // value.Length.
                    if (value.Length> 4)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    SetConfigItem("UccComposite.UserDefinedSymbologyId=", value, _scannerPort);
				}


		  }


      /// <remarks>
      /// Get/Set the ID used when transmitting UCC Composite code C.
      /// </remarks>

            public string UserDefinedSymbologyIdC
            {
                get
                {
                    CheckSymbologyScannerName(_scannerPort);
                    // Shares the "UccComposite.UserDefinedSymbologyIdC" item with
                    // CGS1COMPOSITE.C_UserDefinedSymbologyId.
                    return GetConfigItem("UccComposite.UserDefinedSymbologyIdC", _scannerPort);
                }

                set
                {
                    CheckSymbologyScannerName(_scannerPort);
                    // Passes the value to SetConfigItem exactly as given.
                    SetConfigItem("UccComposite.UserDefinedSymbologyIdC=", value, _scannerPort);
                }


            }
    #endregion Properties
		}

		/// <summary>
		/// Not partial, and unlike CUCCCOMPOSITE it declares its own _scannerPort. All its keys
		/// begin with "UccComposite.", so an instance of this class and a CUCCCOMPOSITE on the same
		/// port read and change the same scanner settings.
		/// </summary>
		public class CGS1COMPOSITE
		{
			/// <summary>
			/// Values 0x00 to 0x02 match EUPC_EANCompMsgDecode numerically. A stored 1 reads as
			/// Always_linked through either class.
			/// </summary>
			public enum EAN_UPCCompMsgDecodeType 
			{
				Never_linked    = 0x00,
                Always_linked = 0x01,
                Auto_discriminate = 0x02,
			}

            /// <summary>
            /// Port name used by every accessor. Assigned only by the constructor and
            /// setScannerPort after the name check.
            /// </summary>
            private string _scannerPort;

            /// <summary>Sets the scanner port used by this object.</summary>
            public void setScannerPort(string scannerPort)
            {
                // The new name is checked before it replaces the stored one. Each property then
                // checks the stored name again.
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }


            /// <summary>CGS1COMPOSITE Constructor</summary>
            public CGS1COMPOSITE(string scannerPort)
            {
                // Checks the port at construction so a bad name is reported before any property
                // access.
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }
#region Properties


      /// <remarks>
      /// Get/Set whether to Enable GS1 Composite Codes A/B
      /// </remarks>
		  
		  public bool Enable
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Only the exact text "1" counts as enabled. "0", "" or any other text reads
                    // as false.
                    string dwStatus = GetConfigItem("UccComposite.Enable", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					// Convert.ToInt32 on a bool yields 1 or 0, which is written as "1" or "0".
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("UccComposite.Enable=", intBool.ToString(), _scannerPort);
				}
		  }


      /// <remarks>
      /// Get/Set whether to Enable GS1 Composite Code C
      /// </remarks>
		  
		  public bool EnableGS1CompositeC
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Uses its own "UccComposite.EnableCompositeC" item. This class never links it
                    // to Enable, so C can be switched on or off independently of A/B.
                    string isEnabled = GetConfigItem("UccComposite.EnableCompositeC", _scannerPort);
                    if (isEnabled.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("UccComposite.EnableCompositeC=", intBool.ToString(), _scannerPort);
				}


		  }

      /// <remarks>
      /// Get/Set whether to Enable GS1 Composite Codes XmitMode (Emulation)
      /// </remarks>
		  
		  public bool LinearOnlyXmitMode
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Stored under "UccComposite.LinearOnlyXmitMode". CTLC39 has a property with
                    // the same name but its own "Tlc39." key, so the two do not affect each other.
                    string isEnabled = GetConfigItem("UccComposite.LinearOnlyXmitMode", _scannerPort);
                    if (isEnabled.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("UccComposite.LinearOnlyXmitMode=", intBool.ToString(), _scannerPort);
				}


		  }

      /// <remarks>
      /// Get/Set the UPC/EAN Composite Message Decode of GS1 Composite symbology.
      /// </remarks>

            public EAN_UPCCompMsgDecodeType EAN_UPCCompMsgDecode
            {
                get
                {
                    CheckSymbologyScannerName(_scannerPort);
                    int nUPC_EANCompMsgDecodeType = 0;
                    // Same key as CUCCCOMPOSITE.UPC_EANCompMsgDecode. The stored integer is cast
                    // to this class's enum without a range check.
                    string UPC_EANCompMsgDecode = GetConfigItem("UccComposite.UPC_EANCompMsgDecode", _scannerPort);
                    nUPC_EANCompMsgDecodeType = Convert.ToInt32(UPC_EANCompMsgDecode);
                return (EAN_UPCCompMsgDecodeType)nUPC_EANCompMsgDecodeType;
                
                }
                set
                {
                    CheckSymbologyScannerName(_scannerPort);
                    int nUPC_EANCompMsgDecodeType = (int)value;
                    // Values outside 0 to 2 are reported as COMPLIMITATION.
                    if (nUPC_EANCompMsgDecodeType > 2 || nUPC_EANCompMsgDecodeType < 0)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
                    } 
                    string UPC_EANCompMsgDecode = Convert.ToInt32(value).ToString();
                    SetConfigItem("UccComposite.UPC_EANCompMsgDecode=", UPC_EANCompMsgDecode, _scannerPort);
                    
                }
            }

           

      /// <remarks>
      /// Get/Set the ID used when transmitting GS1 Composite codes A/B.
      /// Maximum is 4 characters.
      /// </remarks>
		  
		  public string A_B_UserDefinedSymbologyId
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // The key has no "A_B" in it. It is the same
                    // "UccComposite.UserDefinedSymbologyId" item that
                    // CUCCCOMPOSITE.UserDefinedSymbologyId uses.
                    return GetConfigItem("UccComposite.UserDefinedSymbologyId", _scannerPort);
				}

				set  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // A four-character value such as "ABCD" passes. Five or more characters are
                    // reported as MAXCHARSFOREXTSYMBOLOGY. Empty strings pass, and null throws at
                    // value.Length.
                    if (value.Length> 4)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    SetConfigItem("UccComposite.UserDefinedSymbologyId=", value, _scannerPort);
				}


		  }


      /// <remarks>
      /// Get/Set the ID used when transmitting GS1 Composite code C.
      /// Maximum is 4 characters.
      /// </remarks>

            public string C_UserDefinedSymbologyId
            {
                get
                {
                    CheckSymbologyScannerName(_scannerPort);
                    // Reads the "C"-suffixed item, which is distinct from the A/B identifier.
                    return GetConfigItem("UccComposite.UserDefinedSymbologyIdC", _scannerPort);
                }

                set
                {
                    CheckSymbologyScannerName(_scannerPort);
                    // Same four-character limit as the A/B identifier before the write.
                    if (value.Length > 4)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    SetConfigItem("UccComposite.UserDefinedSymbologyIdC=", value, _scannerPort);
                }
            }
    #endregion Properties
		}



		/// <summary>
		/// Postnet settings are limited to an enable flag, a check-digit transmit flag and an
		/// identifier. There are no numeric or enum items.
		/// </summary>
		public class CPOSTNET
		{
            /// <summary>
            /// Port name for every "Postnet.*" access. Set only after CheckSymbologyScannerName
            /// accepts it.
            /// </summary>
            private string _scannerPort;

            /// <summary>Sets the scanner port used by this object.</summary>
            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }


            /// <summary>CPOSTNET Constructor</summary>
            public CPOSTNET(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }

	#region Properties


      /// <remarks>
      /// Get/Set whether to Enable Postnet
      /// </remarks>
		  
		  public bool Enable
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Exact "1" means enabled. Any other text, including an empty string, reads as
                    // false.
                    string dwStatus = GetConfigItem("Postnet.Enable", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					// Writes "1" for true and "0" for false.
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("Postnet.Enable=", intBool.ToString(), _scannerPort);
				}


		  }

      /// <remarks>
      /// Get/Set whether to transmit the check digit.
      /// </remarks>
		  
		  public bool TransmitCheckDigit
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Independent of Enable: the flag is read and written even while Postnet is
                    // disabled.
                    string dwStatus = GetConfigItem("Postnet.TransmitCheckDigit", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
					
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("Postnet.TransmitCheckDigit=", intBool.ToString(), _scannerPort);
				}
		  }


      /// <remarks>
      /// Get/Set the ID used when transmitting Postnet.
      /// Maximum is 4 characters.
      /// </remarks>
		  
		  public string UserDefinedSymbologyId
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Returned as stored, with no parsing.
                    return GetConfigItem("Postnet.UserDefinedSymbologyId", _scannerPort);
				}

				set  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Strings of length 0 to 4 pass. Longer ones are reported, and null throws
                    // NullReferenceException here.
                    if (value.Length> 4)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    SetConfigItem("Postnet.UserDefinedSymbologyId=", value, _scannerPort);
				}


		  }


    #endregion Properties
		}

		/// <summary>
		/// Same three settings and encodings as CPOSTNET, under "Planet.*" keys.
		/// </summary>
		public class CPLANET
		{
            /// <summary>
            /// Port name for every "Planet.*" access, assigned only after the name check.
            /// </summary>
            private string _scannerPort;

            /// <summary>Sets the scanner port used by this object.</summary>
            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }


            /// <summary>CPLANET Constructor</summary>
            public CPLANET(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }
	#region Properties

      /// <remarks>
      /// Get/Set whether to Enable Planet
      /// </remarks>
		  public bool Enable
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Only the exact text "1" reads as true.
                    string dwStatus = GetConfigItem("Planet.Enable", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("Planet.Enable=", intBool.ToString(), _scannerPort);
				}


		  }

      /// <remarks>
      /// Get/Set whether to transmit the check digit.
      /// </remarks>
		  
		  public bool TransmitCheckDigit
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Separate from Enable. Both flags use the "1"/"0" encoding.
                    string dwStatus = GetConfigItem("Planet.TransmitCheckDigit", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
					
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("Planet.TransmitCheckDigit=", intBool.ToString(), _scannerPort);
				}
		  }


      /// <remarks>
      /// Get/Set the ID used when transmitting Planet.
      /// Maximum is 4 characters.
      /// </remarks>
		  public string UserDefinedSymbologyId
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    return GetConfigItem("Planet.UserDefinedSymbologyId", _scannerPort);
				}

				set  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Over four characters is reported as MAXCHARSFOREXTSYMBOLOGY. Exactly four is
                    // accepted.
                    if (value.Length> 4)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    SetConfigItem("Planet.UserDefinedSymbologyId=", value, _scannerPort);
				}


		  }

    #endregion Properties
		}

		/// <summary>
		/// Three settings, the same as CPOSTNET, stored under "Bpo.*" keys.
		/// </summary>
		public class CBPO
		{
            /// <summary>
            /// Port name for every "Bpo.*" access.
            /// </summary>
            private string _scannerPort;

            /// <summary>Sets the scanner port used by this object.</summary>
            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }


            /// <summary>CBPO Constructor</summary>
            public CBPO(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }
	#region Properties

      /// <remarks>
      /// Get/Set whether to Enable Bpo
      /// </remarks>
		  public bool Enable
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Exact "1" means enabled. Anything else reads as false.
                    string dwStatus = GetConfigItem("Bpo.Enable", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("Bpo.Enable=", intBool.ToString(), _scannerPort);
				}		
		  }


      /// <remarks>
      /// Get/Set whether to transmit the check digit.
      /// </remarks>
		  public bool TransmitCheckDigit
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Read and written independently of Enable.
                    string dwStatus = GetConfigItem("Bpo.TransmitCheckDigit", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
					
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("Bpo.TransmitCheckDigit=", intBool.ToString(), _scannerPort);
				}
		  }

      /// <remarks>
      /// Get/Set the ID used when transmitting Bpo.
      /// Maximum is 4 characters.
      /// </remarks>
		  public string UserDefinedSymbologyId
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    return GetConfigItem("Bpo.UserDefinedSymbologyId", _scannerPort);
				}

				set  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Same four-character limit as the other postal identifiers.
                    if (value.Length> 4)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    SetConfigItem("Bpo.UserDefinedSymbologyId=", value, _scannerPort);
				}


		  }
    #endregion Properties
		}

		/// <summary>
		/// Only an enable flag and an identifier. There is no check-digit setting for this
		/// symbology.
		/// </summary>
		public class CCANADAPOST
		{
            /// <summary>
            /// Port name for every "CanadaPost.*" access.
            /// </summary>
            private string _scannerPort;

            /// <summary>Sets the scanner port used by this object.</summary>
            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }


            /// <summary>CCANADAPOST Constructor</summary>
            public CCANADAPOST(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }
	#region Properties


      /// <remarks>
      /// Get/Set whether to Enable CanadaPost
      /// </remarks>
		  public bool Enable
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Exact "1" reads as enabled. Writing stores "1" or "0".
                    string dwStatus = GetConfigItem("CanadaPost.Enable", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("CanadaPost.Enable=", intBool.ToString(), _scannerPort);
				}

		  }


      /// <remarks>
      /// Get/Set the ID used when transmitting CanadaPost.
      /// Maximum is 4 characters.
      /// </remarks>
		  public string UserDefinedSymbologyId
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    return GetConfigItem("CanadaPost.UserDefinedSymbologyId", _scannerPort);
				}

				set  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Four characters or fewer pass. A null value throws at value.Length.
                    if (value.Length> 4)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    SetConfigItem("CanadaPost.UserDefinedSymbologyId=", value, _scannerPort);
				}

		  }

    #endregion Properties
		}

		/// <summary>
		/// Like CCANADAPOST, only an enable flag and an identifier, under "AustraliaPost.*" keys.
		/// </summary>
		public class CAUSTRALIAPOST
		{
            /// <summary>
            /// Port name for every "AustraliaPost.*" access.
            /// </summary>
            private string _scannerPort;

            /// <summary>Sets the scanner port used by this object.</summary>
            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }


            /// <summary>CAUSTRALIAPOST Constructor</summary>
            public CAUSTRALIAPOST(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }
	#region Properties 

      /// <remarks>
      /// Get/Set whether to Enable AustraliaPost
      /// </remarks>
		  public bool Enable
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Only the text "1" counts as enabled.
                    string dwStatus = GetConfigItem("AustraliaPost.Enable", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("AustraliaPost.Enable=", intBool.ToString(), _scannerPort);
				}

		  }


      /// <remarks>
      /// Get/Set the ID used when transmitting AustraliaPost.
      /// Maximum is 4 characters.
      /// </remarks>
		  public string UserDefinedSymbologyId
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    return GetConfigItem("AustraliaPost.UserDefinedSymbologyId", _scannerPort);
				}

				set  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Over four characters is reported as MAXCHARSFOREXTSYMBOLOGY before the
                    // write.
                    if (value.Length> 4)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    SetConfigItem("AustraliaPost.UserDefinedSymbologyId=", value, _scannerPort);
				}


		  }


    #endregion Properties
		}

		/// <summary>
		/// Enable, check-digit transmit flag and identifier, under "JapanPost.*" keys.
		/// </summary>
		public class CJAPANPOST
		{
            /// <summary>
            /// Port name for every "JapanPost.*" access.
            /// </summary>
            private string _scannerPort;

            /// <summary>Sets the scanner port used by this object.</summary>
            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }


            /// <summary>CJAPANPOST Constructor</summary>
            public CJAPANPOST(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }
	#region Properties

      /// <remarks>
      /// Get/Set whether to Enable JapanPost
      /// </remarks>
		  public bool Enable
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Exact "1" reads as true.
                    string dwStatus = GetConfigItem("JapanPost.Enable", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("JapanPost.Enable=", intBool.ToString(), _scannerPort);
				}
		  }

      /// <remarks>
      /// Get/Set whether to transmit the check digit.
      /// </remarks>
		  public bool TransmitCheckDigit
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Stored separately from Enable under "JapanPost.TransmitCheckDigit".
                    string dwStatus = GetConfigItem("JapanPost.TransmitCheckDigit", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
					
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("JapanPost.TransmitCheckDigit=", intBool.ToString(), _scannerPort);
				}
		  }


      /// <remarks>
      /// Get/Set the ID used when transmitting JapanPost.
      /// Maximum is 4 characters.
      /// </remarks>
		  public string UserDefinedSymbologyId
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    return GetConfigItem("JapanPost.UserDefinedSymbologyId", _scannerPort);
				}

				set  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Length 0 to 4 passes. Longer strings are reported.
                    if (value.Length> 4)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    SetConfigItem("JapanPost.UserDefinedSymbologyId=", value, _scannerPort);
				}


		  }


    #endregion Properties
		}

		/// <summary>
		/// Enable flag and identifier only, under "DutchPost.*" keys.
		/// </summary>
		public class CDUTCHPOST
		{
            /// <summary>
            /// Port name for every "DutchPost.*" access.
            /// </summary>
            private string _scannerPort;

            /// <summary>Sets the scanner port used by this object.</summary>
            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }


            /// <summary>CDUTCHPOST Constructor</summary>
            public CDUTCHPOST(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }
	#region Properties

      /// <remarks>
      /// Get/Set whether to Enable DutchPost
      /// </remarks>
		  public bool Enable
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Exact "1" reads as enabled.
                    string dwStatus = GetConfigItem("DutchPost.Enable", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("DutchPost.Enable=", intBool.ToString(), _scannerPort);
				}


		  }


      /// <remarks>
      /// Get/Set the ID used when transmitting DutchPost.
      /// Maximum is 4 characters.
      /// </remarks>
		  public string UserDefinedSymbologyId
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    return GetConfigItem("DutchPost.UserDefinedSymbologyId", _scannerPort);
				}

				set  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Same four-character limit as the other identifiers.
                    if (value.Length> 4)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    SetConfigItem("DutchPost.UserDefinedSymbologyId=", value, _scannerPort);
				}


		  }


    #endregion Properties
		}

		/// <summary>
		/// Aztec settings are an enable flag, four two-valued enums and an identifier. Each enum
		/// setter accepts only 0 and 1.
		/// </summary>
		public class CAZTEC
		{
			/// <summary>
			/// Disable = 0x00 and Enable = 0x01. These integers are what StructuredAppendMode
			/// writes and reads.
			/// </summary>
			public enum EStructuredAppendMode
			{
				Disable     = 0x00,
				Enable		= 0x01
			}
			/// <summary>
			/// Same two values as the other Aztec enums, written by Runes.
			/// </summary>
			public enum ERunes
			{
				Disable     = 0x00,
				Enable		= 0x01
			}

			/// <summary>
			/// Same 0/1 values as EGS1_128Emulation. A value read through either property casts
			/// cleanly to the other.
			/// </summary>
			public enum EEAN128Emulation
			{
				Disable     = 0x00,
				Enable		= 0x01
			}

			public enum EGS1_128Emulation
			{
				Disable		= 0x00, 
				Enable		= 0x01
			}
            /// <summary>
            /// Port name for every "Aztec.*" access. Assigned only after the name check.
            /// </summary>
            private string _scannerPort;

            /// <summary>Sets the scanner port used by this object.</summary>
            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }


            /// <summary>CAZTEC Constructor</summary>
            public CAZTEC(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }
	#region Properties

      /// <remarks>
      /// Get/Set whether to Enable Aztec codes
      /// </remarks>
		  public bool Enable
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Exact "1" reads as enabled.
                    string dwStatus = GetConfigItem("Aztec.Enable", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("Aztec.Enable=", intBool.ToString(), _scannerPort);
				}
		  }


      /// <remarks>
      /// Get/Set the StructuredAppendMode for Aztec codes
      /// </remarks>

            public EStructuredAppendMode StructuredAppendMode
            {
                get
                {
                    CheckSymbologyScannerName(_scannerPort);
                    int nSAppendMode = 0;
                    // Parsed with Convert.ToInt32 and cast without a range check, so a stored "2"
                    // returns an undefined value 2.
                    string SAppendMode = GetConfigItem("Aztec.StructuredAppendMode", _scannerPort);
                    nSAppendMode = Convert.ToInt32(SAppendMode);
                    return (EStructuredAppendMode)nSAppendMode;

                }
                set
                {
                    CheckSymbologyScannerName(_scannerPort);
                    int nSAppendMode = (int)value;
                    // Only 0 and 1 are members. (EStructuredAppendMode)2 is reported as
                    // COMPLIMITATION.
                    if (nSAppendMode > 1 || nSAppendMode < 0)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
                    }
                    // Writes the enum's integer, so Enable becomes "1".
                    string SAppendMode = Convert.ToInt32(value).ToString();
                    SetConfigItem("Aztec.StructuredAppendMode=", SAppendMode, _scannerPort);

                }
            }


      /// <remarks>
      /// Get/Set whether to Enable Aztec Runes
      /// </remarks>
		  
		  public ERunes Runes
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    int nRunes = 0;
                    // The stored text must be numeric, or Convert.ToInt32 throws FormatException.
                    string Runes = GetConfigItem("Aztec.Runes", _scannerPort);
                    nRunes = Convert.ToInt32(Runes);
                    return (ERunes)nRunes;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int nRunes = (int)value;
                    // Values other than 0 and 1 are reported as COMPLIMITATION before the write.
                    if(nRunes > 1 || nRunes < 0)
					{ 
						CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					} 
					string Runes = Convert.ToInt32(value).ToString();
                    SetConfigItem("Aztec.Runes=", Runes, _scannerPort);
				}
		  }

      /// <remarks>
      /// Get/Set whether to enable EAN128Emulation
      /// </remarks>
		  
		  public EEAN128Emulation EAN128Emulation
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    int nEAN128Emulation = 0;
                    // Reads the "Aztec.EAN128Emulation" item, which GS1_128Emulation also uses.
                    string EAN128Emulation = GetConfigItem("Aztec.EAN128Emulation", _scannerPort);
                    nEAN128Emulation = Convert.ToInt32(EAN128Emulation);
                    return (EEAN128Emulation)nEAN128Emulation;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int nEAN128Emulation = (int)value;
                    // Only 0 and 1 map to members. Other values are reported as COMPLIMITATION.
                    if(nEAN128Emulation > 1 || nEAN128Emulation < 0)
					{ 
						CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					} 
					string EAN128Emulation = Convert.ToInt32(value).ToString();
                    SetConfigItem("Aztec.EAN128Emulation=", EAN128Emulation, _scannerPort);
				}
		  }

      /// <remarks>
      /// Get/Set whether to enable GS1_128Emulation
      /// </remarks>
		  
		  public EGS1_128Emulation GS1_128Emulation
		  {
				// Reads and writes "Aztec.EAN128Emulation", the same item as EAN128Emulation.
				// Setting GS1_128Emulation to Enable makes EAN128Emulation read Enable too, and
				// the reverse.
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
					int nEAN128Emulation = 0;
                    string EAN128Emulation = GetConfigItem("Aztec.EAN128Emulation", _scannerPort);
                    nEAN128Emulation = Convert.ToInt32(EAN128Emulation);
                    return (EGS1_128Emulation)nEAN128Emulation;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int nEAN128Emulation = (int)value;
                    // Same 0 to 1 check as EAN128Emulation.
                    if(nEAN128Emulation > 1 || nEAN128Emulation < 0)
					{ 
						CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					} 
					string EAN128Emulation = Convert.ToInt32(value).ToString();
                    SetConfigItem("Aztec.EAN128Emulation=", EAN128Emulation, _scannerPort);
				}
		  }

      /// <remarks>
      /// Get/Set the ID used when transmitting Aztec.
      /// Maximum is 4 characters.
      /// </remarks>
		  
		  public string UserDefinedSymbologyId
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    return GetConfigItem("Aztec.UserDefinedSymbologyId", _scannerPort);
				}

				set  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Four characters pass. Longer strings are reported as
                    // MAXCHARSFOREXTSYMBOLOGY, and null throws at value.Length.
                    if (value.Length> 4)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    SetConfigItem("Aztec.UserDefinedSymbologyId=", value, _scannerPort);
				}


		  }
    #endregion Properties
		}

		/// <summary>
		/// TLC39 settings are an enable flag, a linear-only transmit flag, a numeric ECISecurity
		/// level and an identifier.
		/// </summary>
		public class CTLC39
		{
            /// <summary>
            /// Port name for every "Tlc39.*" access.
            /// </summary>
            private string _scannerPort;

            /// <summary>Sets the scanner port used by this object.</summary>
            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }


            /// <summary>CTLC39 Constructor</summary>
            public CTLC39(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }
	#region Properties

      /// <remarks>
      /// Get/Set whether to Enable Tlc39 codes
      /// </remarks>
		  public bool Enable
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Exact "1" reads as enabled.
                    string dwStatus = GetConfigItem("Tlc39.Enable", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("Tlc39.Enable=", intBool.ToString(), _scannerPort);
				}


		  }


      /// <remarks>
      /// Get/Set whether to Enable Tlc39 codes XmitMode (Emulation)
      /// </remarks>
		  
		  public bool LinearOnlyXmitMode
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Uses its own "Tlc39." key, separate from the composite class's
                    // LinearOnlyXmitMode.
                    string dwStatus = GetConfigItem("Tlc39.LinearOnlyXmitMode", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("Tlc39.LinearOnlyXmitMode=", intBool.ToString(), _scannerPort);
				}
		  }

      /// <remarks>
      /// Get/Set the ECISecurity value for TLC 39 codes (0 to 100)
      /// </remarks>
		  
		  public int ECISecurity
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    int ECISecurity = 0;
                    // Returns the stored number with no range check. Non-numeric text throws
                    // FormatException.
                    string Value = GetConfigItem("Tlc39.ECISecurity", _scannerPort);
                    ECISecurity = Convert.ToInt32(Value);
                    return ECISecurity;
					
				}

				set  
				{
                    CheckSymbologyScannerName(_scannerPort);
					// 0 and 100 are both accepted. For 101 or -1, INVALIDVALUE is reported and the
					// return skips the write. The length settings use MAXMINCHECKREQUIREMENT for
					// their ranges instead.
					if(value > 100 || value < 0)
					{ 
						CheckSymbologySetOrGet((int)ITCSCAN_ERROR.INVALIDVALUE);
						return;
					} 
                    // Written as decimal text, so 50 is sent as "50".
                    SetConfigItem("Tlc39.ECISecurity=", value.ToString(), _scannerPort);
				}
		  }


      /// <remarks>
      /// Get/Set the ID used when transmitting TLC 39.
      /// Maximum is 4 characters.
      /// </remarks>
		  
		  public string UserDefinedSymbologyId
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    return GetConfigItem("Tlc39.UserDefinedSymbologyId", _scannerPort);
				}

				set  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Four characters or fewer pass. Longer strings are reported before the write.
                    if (value.Length> 4)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    SetConfigItem("Tlc39.UserDefinedSymbologyId=", value, _scannerPort);
				}


		  }
    #endregion Properties
		}

		/// <summary>
		/// Enable flag and identifier only, under "SwedenPost.*" keys.
		/// </summary>
		public class CSWEDENPOST
		{
            /// <summary>
            /// Port name for every "SwedenPost.*" access.
            /// </summary>
            private string _scannerPort;

            /// <summary>Sets the scanner port used by this object.</summary>
            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }


            /// <summary>CSWEDENPOST Constructor</summary>
            public CSWEDENPOST(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }
	#region Properties

      /// <remarks>
      /// Get/Set whether to Enable SwedenPost
      /// </remarks>
		  public bool Enable
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Exact "1" reads as enabled.
                    string dwStatus = GetConfigItem("SwedenPost.Enable", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("SwedenPost.Enable=", intBool.ToString(), _scannerPort);
				}


		  }


      /// <remarks>
      /// Get/Set the ID used when transmitting SwedenPost.
      /// Maximum is 4 characters.
      /// </remarks>
		  public string UserDefinedSymbologyId
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    return GetConfigItem("SwedenPost.UserDefinedSymbologyId", _scannerPort);
				}

				set  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Same four-character limit as the other identifiers.
                    if (value.Length> 4)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    SetConfigItem("SwedenPost.UserDefinedSymbologyId=", value, _scannerPort);
				}


		  }


    #endregion Properties
	}

		/// <summary>
		/// Enable flag and identifier only, under "Infomail.*" keys.
		/// </summary>
		public class CINFOMAIL
		{
            /// <summary>
            /// Port name for every "Infomail.*" access, assigned only after the name check.
            /// </summary>
            private string _scannerPort;

            /// <summary>Sets the scanner port used by this object.</summary>
            public void setScannerPort(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }


            /// <summary>CINFOMAIL Constructor</summary>
            public CINFOMAIL(string scannerPort)
            {
                CheckSymbologyScannerName(scannerPort);

                _scannerPort = scannerPort;
            }
	#region Properties

      /// <remarks>
      /// Get/Set whether to Enable Infomail
      /// </remarks>
		  public bool Enable
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Only the text "1" counts as enabled. Writing stores "1" or "0".
                    string dwStatus = GetConfigItem("Infomail.Enable", _scannerPort);
                    if (dwStatus.CompareTo("1") == 0)
                    {
                        return true;
                    }
                    return false;
				}

				set 
				{
                    CheckSymbologyScannerName(_scannerPort);
					int intBool = Convert.ToInt32(value);
                    SetConfigItem("Infomail.Enable=", intBool.ToString(), _scannerPort);
				}


		  }

      /// <remarks>
      /// Get/Set the ID used when transmitting Infomail.
      /// Maximum is 4 characters.
      /// </remarks>
		  
		  public string UserDefinedSymbologyId
		  {
				get  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    return GetConfigItem("Infomail.UserDefinedSymbologyId", _scannerPort);
				}

				set  
				{
                    CheckSymbologyScannerName(_scannerPort);
                    // Strings of length 0 to 4 pass. Longer ones are reported as
                    // MAXCHARSFOREXTSYMBOLOGY, and null throws NullReferenceException.
                    if (value.Length> 4)
                    {
                        CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
                    }
                    SetConfigItem("Infomail.UserDefinedSymbologyId=", value, _scannerPort);
				}


		  }
    #endregion Properties
		}
#endregion DEFINITIONS
	}
}
