/*
 * Exposes scanner decoding options as typed properties, one class per symbology family, each bound
 * to a scanner port name. Every object stores the port passed to its constructor or to
 * setScannerPort, and every accessor checks that name again with CheckSymbologyScannerName before
 * any configuration call. Getters read a text item such as "Code93.Length1" through GetConfigItem
 * and turn it into a bool, int or enum. Setters check the value, report a bad one to
 * CheckSymbologySetOrGet with an ITCSCAN_ERROR code, and write it through SetConfigItem under the
 * same key with "=" appended. Enums travel as their integer values, so the order of members in
 * each enum decides what is stored.
 */
using System;

namespace Intermec.DataCollection
{
	public partial class CSymbology
	{
		#region Symbology SIP routines - Public
		
		public partial class CINTERLEAVED2OF5
		{
			#region Performance Modifying Enums
		
			/// <summary>
			/// Declared without explicit values, so Disable is 0, AIMISO_IECStandard is 1 and
			/// UserDefined is 2. The sibling classes below exchange their own enums of this shape
			/// with the scanner as exactly these integers.
			/// </summary>
			public enum ESymbologyId
			{
				Disable,
				AIMISO_IECStandard,
				UserDefined
			};
		
			/// <summary>
			/// Members are 0, 1 and 2 in declaration order. The lengthMode setters in the sibling
			/// classes accept only that range.
			/// </summary>
			public enum ELengthMode
			{
				Length1Minimum,
				Lengths1_2_3Fixed,
				Length1_minimum_Length2_maximum
			};
		
			/// <summary>
			/// Three members, 0 to 2. The Code 2 of 5 class declares its own two-member
			/// EVerifyCheckDigit, which is a separate type and cannot be assigned to this one.
			/// </summary>
			public enum EVerifyCheckDigit
			{
				Disable,
				Modulo10,
				FrenchCip
			};
		
			/// <summary>
			/// Ordered High = 0, Medium = 1, Low = 2 by declaration.
			/// </summary>
			public enum EReadingTolerance
			{
				High,
				Medium,
				Low
			};
		
			#endregion
		}

		/// <summary>
		/// Maps the "Code93.*" configuration items of one scanner port onto properties. Nothing is
		/// cached in the object: every get calls GetConfigItem and every set calls SetConfigItem
		/// anew, so values always reflect what those calls return at that moment.
		/// </summary>
		public class CCODE93
		{
			/// <summary>
			/// Nested in CCODE93, so CCODE93.ESymbologyId and CCODABAR.ESymbologyId are different
			/// types, even though their members and values (0, 1, 2) match.
			/// </summary>
			public enum ESymbologyId
			{
				Disable,
				AIMISO_IECStandard,
				UserDefined
			};
		
			public enum ELengthMode
			{
				Length1Minimum,
				Lengths1_2_3Fixed,
				Length1_minimum_Length2_maximum
			};

			/// <summary>
			/// Port name passed to every configuration call. Only the constructor and
			/// setScannerPort assign it, and both check the name before assigning.
			/// </summary>
			private string _scannerPort;

			/// <summary>
			/// Points an existing object at another scanner. The new name is checked before it
			/// replaces the stored one, and each later property access checks the stored name
			/// again.
			/// </summary>
			public void setScannerPort(string scannerPort)
			{
				CSymbology.CheckSymbologyScannerName(scannerPort);
				_scannerPort = scannerPort;
			}

			/// <summary>
			/// Checks the port at construction as well as on every property access, so a bad name
			/// is reported before any property is used.
			/// </summary>
			public CCODE93(string scannerPort)
			{
				CSymbology.CheckSymbologyScannerName(scannerPort);
				_scannerPort = scannerPort;
			}
			#region Performance Modifying Properties
		
			/// <summary>
			/// Only the exact text "1" reads as true. "0", an empty string or any other text reads
			/// as false. The setter writes Convert.ToInt32 of the bool, which is "1" for true and
			/// "0" for false.
			/// </summary>
			public bool Enable
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					// Getter keys carry no trailing "=". The setter below writes the same name
					// with "=" appended, so the two keys must be kept in step if either is
					// renamed.
					string val = CSymbology.GetConfigItem("Code93.Enable", _scannerPort);
					if (val.CompareTo("1") == 0)
						return true;
					else
						return false;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Code93.Enable=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// The getter parses the stored text with Convert.ToInt32 and casts the result without
			/// a range check. A stored "5" therefore comes back as the undefined enum value 5, and
			/// non-numeric text makes Convert.ToInt32 throw FormatException.
			/// </summary>
			public ELengthMode lengthMode
			{
				get 
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Code93.LengthMode", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return (ELengthMode)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					int inValue = (int)value;

					// Only 0, 1 and 2 name an ELengthMode member. A value cast from any other
					// integer, for example (ELengthMode)3, is reported to CheckSymbologySetOrGet
					// as COMPLIMITATION.
					if ( inValue > 2 ||  inValue < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					// Convert.ToInt32 on the enum yields its underlying integer, so
					// Lengths1_2_3Fixed is written as "1".
					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Code93.LengthMode=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// A plain integer setting. The getter returns whatever number is stored and applies no
			/// range check of its own.
			/// </summary>
			public int length1
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Code93.Length1", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					// Accepts 0 to 255 inclusive. For 256 or -1, MAXMINCHECKREQUIREMENT is
					// reported and the return skips SetConfigItem, so nothing is written.
					if ( value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					// value.ToString() gives decimal text, so 12 is sent as "12".
					CSymbology.SetConfigItem("Code93.Length1=", value.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Same 0 to 255 rule as length1 under "Code93.Length2". Nothing here compares it with
			/// length1 or lengthMode; each length is written on its own.
			/// </summary>
			public int length2
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Code93.Length2", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					if ( value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					CSymbology.SetConfigItem("Code93.Length2=", value.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Third length slot with the same range check and early return. This class never
			/// relates it to lengthMode.
			/// </summary>
			public int length3
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Code93.Length3", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					if ( value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					CSymbology.SetConfigItem("Code93.Length3=", value.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Maps between ESymbologyId and the "Code93.SymbologyId" item, with special handling
			/// of the text "N" when reading.
			/// </summary>
			public ESymbologyId symbologyId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Code93.SymbologyId", _scannerPort);
					// "N" is not parsed and leaves returnVal at 0, so it reads as Disable.
					// Convert.ToInt32 would throw FormatException on "N". Any other text is parsed
					// and cast unchecked.
					if (val != "N")
						returnVal = Convert.ToInt32(val);
					return (ESymbologyId)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
			
					int inValue = (int)value;
					// Values outside 0 to 2 are reported as COMPLIMITATION. The stored value is
					// the enum's integer, for example UserDefined is written as "2".
					if ( inValue > 2 ||  inValue < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Code93.SymbologyId=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Free-text identifier, returned exactly as GetConfigItem gives it with no parsing or
			/// trimming.
			/// </summary>
			public string UserDefinedSymbologyId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					return CSymbology.GetConfigItem("Code93.UserDefinedSymbologyId", _scannerPort);
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
			

					// Up to four characters pass, so "ABCD" is accepted and "ABCDE" (length 5) is
					// reported as MAXCHARSFOREXTSYMBOLOGY. An empty string passes. A null value
					// throws NullReferenceException at value.Length before anything is written.
					if ( value.Length > 4)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
					}

					CSymbology.SetConfigItem("Code93.UserDefinedSymbologyId=", value, _scannerPort);
				}
			}
		
			#endregion
		}

		/// <summary>
		/// Same port handling and get/set pattern as CCODE93, under "Codabar.*" keys. It adds enums
		/// for Codabar type, start/stop transmission and concatenation.
		/// </summary>
		public class CCODABAR
		{
			public enum ESymbologyId
			{
				Disable,
				AIMISO_IECStandard,
				UserDefined
			};
		
			public enum ELengthMode
			{
				Length1Minimum,
				Lengths1_2_3Fixed,
				Length1_minimum_Length2_maximum
			};

			private string _scannerPort;

			public void setScannerPort(string scannerPort)
			{
				CSymbology.CheckSymbologyScannerName(scannerPort);
				_scannerPort = scannerPort;
			}

			public CCODABAR(string scannerPort)
			{
				CSymbology.CheckSymbologyScannerName(scannerPort);
				_scannerPort = scannerPort;
			}
			/// <summary>
			/// Standard = 0, Abc = 1, Concatenated = 2. codabarType stores them as these integers.
			/// </summary>
			public enum ECodabarType
			{
				Standard,
				Abc,
				Concatenated
			};
		
			/// <summary>
			/// Five members, 0 to 4. This is the only enum in this class whose setter accepts
			/// values up to 4.
			/// </summary>
			public enum EStartStopTransmit
			{
				Disable,
				a_b_c_d,
				A_B_C_D,
				a_b_c_d_t_n_asterick_e,
				DC1_DC2_DC3_DC4
			};
		
			/// <summary>
			/// Has the same members and values as ETransmitConcatStartStop, but the two are
			/// separate types, each tied to its own configuration item.
			/// </summary>
			public enum ETransmitAbcStartStop
			{
				Discard,
				A_B_C_D,
				DC1_DC2_DC3_DC4
			};
		
			public enum ETransmitConcatStartStop
			{
				Discard,
				A_B_C_D,
				DC1_DC2_DC3_DC4
			};
		
			/// <summary>
			/// Disable = 0, TransmitConcatOnly = 1, TransmitConcatOrSingle = 2, stored as these
			/// integers by concatenation.
			/// </summary>
			public enum EConcatenation
			{
				Disable,
				TransmitConcatOnly,
				TransmitConcatOrSingle
			};
		
			/// <summary>
			/// NoRestriction = 0, SecondCodeEquals1stCodeStart = 1, ABC = 2, stored by
			/// concatenationMode.
			/// </summary>
			public enum EConcatenationMode
			{
				NoRestriction,
				SecondCodeEquals1stCodeStart,
				ABC
			};
		
			#region Performance Modifying Properties
		
			/// <summary>
			/// Same "1"/"0" encoding as CCODE93.Enable, under the "Codabar.Enable" key.
			/// </summary>
			public bool Enable
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					string val = CSymbology.GetConfigItem("Codabar.Enable", _scannerPort);
					if (val.CompareTo("1") == 0)
						return true;
					else
						return false;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Codabar.Enable=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Parsed and cast like the other enum getters. The setter's 0 to 2 range matches the
			/// three ECodabarType members.
			/// </summary>
			public ECodabarType codabarType
			{
				get 
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Codabar.CodabarType", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return (ECodabarType)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					int inValue = (int)value;

					if ( inValue > 2 ||  inValue< 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Codabar.CodabarType=", intVal.ToString(), _scannerPort);
				}
			}
		
			public EStartStopTransmit startStopTransmit
			{
				get 
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Codabar.StartStopTransmit", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return (EStartStopTransmit)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					int inValue = (int)value;
					// The range is 0 to 4, one value per EStartStopTransmit member, so
					// DC1_DC2_DC3_DC4 is written as "4" and 5 is reported as COMPLIMITATION.
					if ( inValue > 4 ||  inValue < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Codabar.StartStopTransmit=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Stored under "Codabar.ClsiLibrarySystem". The key's capitalisation differs from the
			/// property name, so a case-sensitive search for one will not find the other.
			/// </summary>
			public bool CLSILibrarySystem
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					string val = CSymbology.GetConfigItem("Codabar.ClsiLibrarySystem", _scannerPort);
					if (val.CompareTo("1") == 0)
						return true;
					else
						return false;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Codabar.ClsiLibrarySystem=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// A plain on/off flag in this class. Code 2 of 5 and MSI model check-digit
			/// verification as an enum instead.
			/// </summary>
			public bool VerifyCheckDigit
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					string val = CSymbology.GetConfigItem("Codabar.VerifyCheckDigit", _scannerPort);
					if (val.CompareTo("1") == 0)
						return true;
					else
						return false;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Codabar.VerifyCheckDigit=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Independent of VerifyCheckDigit: this class never ties the two together, so any
			/// combination of the two flags can be written.
			/// </summary>
			public bool TransmitCheckDigit
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					string val = CSymbology.GetConfigItem("Codabar.TransmitCheckDigit", _scannerPort);
					if (val.CompareTo("1") == 0)
						return true;
					else
						return false;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Codabar.TransmitCheckDigit=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Values 0 to 2 map to Discard, A_B_C_D and DC1_DC2_DC3_DC4. An out-of-range cast is
			/// reported as COMPLIMITATION.
			/// </summary>
			public ETransmitAbcStartStop transmitAbcStartStop
			{
				get 
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Codabar.TransmitAbcStartStop", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return (ETransmitAbcStartStop)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					int inValue = (int)value;

					if ( inValue > 2 ||  inValue< 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Codabar.TransmitAbcStartStop=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Same shape and range as transmitAbcStartStop, but it reads and writes the separate
			/// "Codabar.TransmitConcatStartStop" item.
			/// </summary>
			public ETransmitConcatStartStop transmitConcatStartStop
			{
				get 
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Codabar.TransmitConcatStartStop", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return (ETransmitConcatStartStop)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					int inValue = (int)value;

					if ( inValue > 2 ||  inValue < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Codabar.TransmitConcatStartStop=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Stored as 0 to 2. The getter returns whatever integer is stored, cast without
			/// checking.
			/// </summary>
			public EConcatenation concatenation
			{
				get 
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Codabar.Concatenation", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return (EConcatenation)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					int inValue = (int)value;

					if ( inValue > 2 ||  inValue < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Codabar.Concatenation=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Written as 0 to 2. This class does not relate it to the concatenation setting.
			/// </summary>
			public EConcatenationMode concatenationMode
			{
				get 
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Codabar.ConcatenationMode", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return (EConcatenationMode)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					int inValue = (int)value;

					if ( inValue > 2 ||  inValue < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Codabar.ConcatenationMode=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Same ELengthMode values and 0 to 2 check as CCODE93.lengthMode, under
			/// "Codabar.LengthMode".
			/// </summary>
			public ELengthMode lengthMode
			{
				get 
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Codabar.LengthMode", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return (ELengthMode)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					int inValue = (int)value;

					if ( inValue > 2 ||  inValue < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Codabar.LengthMode=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Both ends of the range are accepted: 0 and 255 are written, while 256 is reported
			/// and not written.
			/// </summary>
			public int length1
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Codabar.Length1", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					if ( value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					CSymbology.SetConfigItem("Codabar.Length1=", value.ToString(), _scannerPort);
				}
			}
		
			public int length2
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Codabar.Length2", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					if ( value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					CSymbology.SetConfigItem("Codabar.Length2=", value.ToString(), _scannerPort);
				}
			}
		
			public int length3
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Codabar.Length3", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					if ( value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					CSymbology.SetConfigItem("Codabar.Length3=", value.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// As in CCODE93, the stored text "N" reads as Disable without being parsed.
			/// </summary>
			public ESymbologyId symbologyId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Codabar.SymbologyId", _scannerPort);
					if(val != "N")
						returnVal = Convert.ToInt32(val);
					return (ESymbologyId)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int inValue = (int)value;

					if ( inValue > 2 ||  inValue < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Codabar.SymbologyId=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Same four-character limit and null behaviour as CCODE93.UserDefinedSymbologyId.
			/// </summary>
			public string UserDefinedSymbologyId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					return CSymbology.GetConfigItem("Codabar.UserDefinedSymbologyId", _scannerPort);
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
			

					if ( value.Length > 4)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
					}

					CSymbology.SetConfigItem("Codabar.UserDefinedSymbologyId=", value, _scannerPort);
				}
			}
		
			#endregion
		}

		/// <summary>
		/// Binds the "Code2Of5.*" items of one port to properties. It declares its own enums, so
		/// its EVerifyCheckDigit has only Disable and Modulo10.
		/// </summary>
		public class CCODE2OF5
		{
			#region Performance Modifying Enums
		
			public enum ESymbologyId
			{
				Disable,
				AIMISO_IECStandard,
				UserDefined
			};
		
			public enum ELengthMode
			{
				Length1Minimum,
				Lengths1_2_3Fixed,
				Length1_minimum_Length2_maximum
			};
		
			/// <summary>
			/// Two members, Identicon_6S_sBars = 0 and CompIdentics_4S_sBars = 1.
			/// </summary>
			public enum EFormat
			{
				Identicon_6S_sBars,
				CompIdentics_4S_sBars
			};
		
			/// <summary>
			/// Disable = 0 and Modulo10 = 1. The setter accepts only these two values.
			/// </summary>
			public enum EVerifyCheckDigit
			{
				Disable,
				Modulo10
			};
		
			#endregion
			#region Performance Modifying Properties
			/// <summary>
			/// Port name used by every accessor, assigned only after a successful name check in the
			/// constructor or setScannerPort.
			/// </summary>
			private string _scannerPort;

			public void setScannerPort(string scannerPort)
			{
				CSymbology.CheckSymbologyScannerName(scannerPort);
				_scannerPort = scannerPort;
			}

			public CCODE2OF5(string scannerPort)
			{
				CSymbology.CheckSymbologyScannerName(scannerPort);
				_scannerPort = scannerPort;
			}
		
			public bool Enable
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					string val = CSymbology.GetConfigItem("Code2Of5.Enable", _scannerPort);
					if (val.CompareTo("1") == 0)
						return true;
					else
						return false;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Code2Of5.Enable=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// The setter accepts 0 to 1, matching EFormat's two members, so (EFormat)2 is reported
			/// as COMPLIMITATION.
			/// </summary>
			public EFormat format
			{
				get 
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Code2Of5.Format", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return (EFormat)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					int inValue = (int)value;

					if ( inValue > 1 ||  inValue < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Code2Of5.Format=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Disable is written as "0" and Modulo10 as "1". The getter casts whatever integer is
			/// stored, so a stored "2" returns an undefined value.
			/// </summary>
			public EVerifyCheckDigit verifyCheckDigit
			{
				get 
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Code2Of5.VerifyCheckDigit", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return (EVerifyCheckDigit)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					int inValue = (int)value;

					if ( inValue > 1 ||  inValue < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Code2Of5.VerifyCheckDigit=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Uses "1" for true and "0" for false, independent of verifyCheckDigit.
			/// </summary>
			public bool TransmitCheckDigit
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					string val = CSymbology.GetConfigItem("Code2Of5.TransmitCheckDigit", _scannerPort);
					if (val.CompareTo("1") == 0)
						return true;
					else
						return false;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Code2Of5.TransmitCheckDigit=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Same 0 to 2 rule as the other lengthMode setters, under "Code2Of5.LengthMode".
			/// </summary>
			public ELengthMode lengthMode
			{
				get 
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Code2Of5.LengthMode", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return (ELengthMode)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					int inValue = (int)value;

					if ( inValue > 2 ||  inValue < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Code2Of5.LengthMode=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Range 0 to 255 with early return on failure. Nothing written for -1 or 256.
			/// </summary>
			public int length1
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Code2Of5.Length1", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					if ( value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					CSymbology.SetConfigItem("Code2Of5.Length1=", value.ToString(), _scannerPort);
				}
			}
		
			public int length2
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Code2Of5.Length2", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					if ( value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					CSymbology.SetConfigItem("Code2Of5.Length2=", value.ToString(), _scannerPort);
				}
			}
		
			public int length3
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Code2Of5.Length3", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return returnVal;
						
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					if ( value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					CSymbology.SetConfigItem("Code2Of5.Length3=", value.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// "N" reads as Disable. Any other text must be numeric, or Convert.ToInt32 throws.
			/// </summary>
			public ESymbologyId symbologyId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Code2Of5.SymbologyId", _scannerPort);
					if (val != "N")
						returnVal = Convert.ToInt32(val);
					return (ESymbologyId)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					int inValue = (int)value;

					if ( inValue > 2 ||  inValue < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Code2Of5.SymbologyId=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Empty and four-character IDs pass. Longer ones are reported as
			/// MAXCHARSFOREXTSYMBOLOGY.
			/// </summary>
			public string UserDefinedSymbologyId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					return CSymbology.GetConfigItem("Code2Of5.UserDefinedSymbologyId", _scannerPort);
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					if ( value.Length > 4)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
					}

					CSymbology.SetConfigItem("Code2Of5.UserDefinedSymbologyId=", value, _scannerPort);
				}
			}
		
			#endregion
		}

		public partial class CMSI
		{
			#region Performance Modifying Properties
			/// <summary>
			/// Port name for all "Msi.*" accesses in this class. Set only through the checked
			/// constructor or setScannerPort.
			/// </summary>
			private string _scannerPort;

			public void setScannerPort(string scannerPort)
			{
				CSymbology.CheckSymbologyScannerName(scannerPort);
				_scannerPort = scannerPort;
			}

			public CMSI(string scannerPort)
			{
				CSymbology.CheckSymbologyScannerName(scannerPort);
				_scannerPort = scannerPort;
			}
		
			/// <summary>
			/// Exact "1" reads as true. Writing stores "1" or "0".
			/// </summary>
			public bool Enable
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					string val = CSymbology.GetConfigItem("Msi.Enable", _scannerPort);
					if (val.CompareTo("1") == 0)
						return true;
					else
						return false;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Msi.Enable=", intVal.ToString(), _scannerPort);
				}
			}

			public EVerifyCheckDigit verifyCheckDigit
			{
				get 
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Msi.VerifyCheckDigit", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return (EVerifyCheckDigit)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					int inValue = (int)value;

					// Accepts only 1 and 2, so the integer 0 is reported as COMPLIMITATION. The
					// other enum setters here all accept 0.
					if ( inValue > 2 ||  inValue < 1)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Msi.VerifyCheckDigit=", intVal.ToString(), _scannerPort);
				}
			}
		
			public bool TransmitCheckDigit
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					string val = CSymbology.GetConfigItem("Msi.TransmitCheckDigit", _scannerPort);
					if (val.CompareTo("1") == 0)
						return true;
					else
						return false;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Msi.TransmitCheckDigit=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Checked against 0 to 2 like the other lengthMode setters, then written as the enum's
			/// integer.
			/// </summary>
			public ELengthMode lengthMode
			{
				get 
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Msi.LengthMode", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return (ELengthMode)returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);

					int inValue = (int)value;

					if ( inValue > 2 ||  inValue < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Msi.LengthMode=", intVal.ToString(), _scannerPort);
				}
			}
		
			/// <summary>
			/// Unlike every other length setter, this one confirms the write by reading the item
			/// back after SetConfigItem.
			/// </summary>
			public int length1
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Msi.Length1", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					if ( value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					// value is already an int, so Convert.ToInt32 returns it unchanged. intVal is
					// kept for the read-back comparison.
					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Msi.Length1=", intVal.ToString(), _scannerPort);

					// Reads the same key the setter just wrote. If the number differs, for example
					// 12 written but 10 read, FAILORNONSUPPORT is reported. Non-numeric read-back
					// text makes Convert.ToInt32 throw FormatException.
					string val = CSymbology.GetConfigItem("Msi.Length1", _scannerPort);
					int actualValue = Convert.ToInt32(val);

					if (actualValue != intVal) 
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.FAILORNONSUPPORT);
					}
				}
			}
		
			/// <summary>
			/// Same write-then-verify sequence as length1, under "Msi.Length2".
			/// </summary>
			public int length2
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					string val = CSymbology.GetConfigItem("Msi.Length2", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					if ( value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					int intVal = Convert.ToInt32(value);
					CSymbology.SetConfigItem("Msi.Length2=", intVal.ToString(), _scannerPort);

					string val = CSymbology.GetConfigItem("Msi.Length2", _scannerPort);
					int actualValue = Convert.ToInt32(val);

					if (actualValue != intVal) 
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.FAILORNONSUPPORT);
					}
				}
			}
		
			public int length3
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int returnVal = 0;
					// The key is spelled "Msi.length3" with a lowercase l. The setter's write and
					// read-back use the same spelling, so all three address one item.
					string val = CSymbology.GetConfigItem("Msi.length3", _scannerPort);
					returnVal = Convert.ToInt32(val);
					return returnVal;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					if ( value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					int intVal = Convert.ToInt32(value);
					// Written under the lowercase "Msi.length3" key, matching the getter and the
					// read-back below.
					CSymbology.SetConfigItem("Msi.length3=", intVal.ToString(), _scannerPort);

					string val = CSymbology.GetConfigItem("Msi.length3", _scannerPort);
					int actualValue = Convert.ToInt32(val);

					if (actualValue != intVal) 
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.FAILORNONSUPPORT);
					}
				}
			}
		
			#endregion
		}
		#endregion
	}
}
