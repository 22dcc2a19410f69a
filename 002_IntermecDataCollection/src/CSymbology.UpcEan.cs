/*
 * Exposes a scanner's UPC/EAN decoding settings as typed properties on two nested classes, CUPCEAN
 * and CEANUPC, each bound to one scanner port string. Every property maps to one "UPCEAN.<Name>"
 * configuration key. A getter checks the port with CheckSymbologyScannerName, reads the key's text
 * through GetConfigItem and converts it to a bool, Int32 or enum. A setter checks the port, turns
 * its value into "0"/"1" or decimal text and passes it to SetConfigItem under the same key
 * followed by "=". Nothing is cached, so every get and every set is a separate configuration call
 * in the order the caller makes them.
 */
using System;

namespace Intermec.DataCollection
{
    /// <summary>
    /// Enumerated bar code symbology options.
    /// </summary>
    public partial class CSymbology
    {
        #region Public Classes

        /// <summary>
        /// Class for handling UPC/EAN symbologies.
        /// </summary>
        public partial class CUPCEAN
        {
            #region Enumerations

            /// <summary>
            /// Enumeration of UPC/EAN Add-On Digits
            /// </summary>
            public enum EAddOnDigits
            {
                /// <summary>
                /// Transmit if present
                /// </summary>
                TransmitIfFound = 0,
                /// <summary>
                /// Controlled by #addOnDigits
                /// </summary>
                ControlledByAddOnDigits = 1
            }

            /// <summary>
            /// Enumeration of UPCA Symbology IDs
            /// </summary>
            public enum EUPCASymbologyId
            {
                /// <summary>
                /// Disable
                /// </summary>
                Disable = 0,
                /// <summary>
                /// AIM/ISO Standard - "]E0"
                /// </summary>
                AIMISO_IECStandard = 1,
                /// <summary>
                /// User Defined
                /// </summary>
                UserDefined = 2
            }

            /// <summary>
            /// Enumeration of UPCE Symbology IDs
            /// </summary>
            public enum EUPCESymbologyId
            {
                /// <summary>
                /// Disable
                /// </summary>
                Disable = 0,
                /// <summary>
                /// AIM/ISO Standard - "]E0"
                /// </summary>
                AIMISO_IECStandard = 1,
                /// <summary>
                /// User Defined
                /// </summary>
                UserDefined = 2
            }

            /// <summary>
            /// Enumeration of EAN 8 Symbology IDs
            /// </summary>
            public enum EEan8SymbologyId
            {
                /// <summary>
                /// Disable
                /// </summary>
                Disable = 0,
                /// <summary>
                /// AIM/ISO Standard - "]E0"
                /// </summary>
                AIMISO_IECStandard = 1,
                /// <summary>
                /// User Defined
                /// </summary>
                UserDefined = 2
            }

            /// <summary>
            /// Enumeration of EAN 13 Symbology IDs
            /// </summary>
            public enum EEan13SymbologyId
            {
                /// <summary>
                /// Disable
                /// </summary>
                Disable = 0,
                /// <summary>
                /// AIM/ISO Standard - "]E0"
                /// </summary>
                AIMISO_IECStandard = 1,
                /// <summary>
                /// User Defined
                /// </summary>
                UserDefined = 2
            }

            #endregion Enumerations

            /// <summary>
            /// Constructor of CUPCEAN class.
            /// </summary>
            /// <param name="scannerPort">Specifying scanner device</param>
            public CUPCEAN(string scannerPort)
            {
                // The argument is checked before it is stored, so an instance is only built with a
                // port name that has passed CheckSymbologyScannerName; each accessor below repeats
                // the check on the stored value before touching configuration.
                CSymbology.CheckSymbologyScannerName( scannerPort );
                // _scannerPort is the only per-instance state; every property of this instance
                // reads and writes settings for this one port.
                _scannerPort = scannerPort;
            }

            /// <summary>
            /// Enable or disable UPC-A decoding.
            /// </summary>
            public bool EnableUPCA
            {
                // Reads the UPC-A enable flag; the bool comes from the stored text alone, with no
                // cached copy, so two consecutive gets may differ if the setting changed in
                // between.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.EnableUPCA", _scannerPort );
                    // CompareTo returns 0 only for text equal to "1", so "1" gives true while "0",
                    // "N", an empty string or "01" all give false; this is the same bool test
                    // every flag getter below uses.
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                // Convert.ToInt32 on a bool gives 1 for true and 0 for false, so the text written
                // is "1" or "0", exactly what the getter's "1" test turns back into the same bool.
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    Int32 enbables = Convert.ToInt32( value );
                    // The write key carries a trailing "=" that the read key lacks; both strings
                    // name one setting, so renaming a setting means changing both the getter key
                    // and this key together.
                    CSymbology.SetConfigItem( "UPCEAN.EnableUPCA=", enbables.ToString(), _scannerPort );
                }
            }

            /// <summary>
            ///  Enable or disable UPC-E decoding.
            /// </summary>
            public bool EnableUPCE
            {
                // Same read pattern as EnableUPCA, keyed on "UPCEAN.EnableUPCE"; only the exact
                // text "1" reads as enabled.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.EnableUPCE", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    // The port is re-checked on every write, not just in the constructor, before
                    // the flag is sent.
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    Int32 enbables = Convert.ToInt32( value );
                    // Written as "1" or "0" under "UPCEAN.EnableUPCE=", the read key plus "=".
                    CSymbology.SetConfigItem( "UPCEAN.EnableUPCE=", enbables.ToString(), _scannerPort );
                }
            }

            /// <summary>
            ///  Enable or disable enables EAN-8 decoding.
            /// </summary>
            public bool EnableEan8
            {
                // EAN-8 enable flag, read from "UPCEAN.EnableEan8" and mapped to true only for
                // "1".
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.EnableEan8", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // true becomes 1 and then "1"; false becomes "0".
                    Int32 enbables = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.EnableEan8=", enbables.ToString(), _scannerPort );
                }
            }

            /// <summary>
            ///  Enable or disable enables EAN-13 decoding.
            /// </summary>
            public bool EnableEan13
            {
                // EAN-13 enable flag from "UPCEAN.EnableEan13"; any value other than "1" reads as
                // false.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.EnableEan13", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    Int32 enbables = Convert.ToInt32( value );
                    // The key must match the getter's key plus "=" for a written value to be the
                    // one read back.
                    CSymbology.SetConfigItem( "UPCEAN.EnableEan13=", enbables.ToString(), _scannerPort );
                }
            }

            /// <summary>
            ///  Enable or disable enables Transmit UPC-E1 as UPC-E decoding.
            /// </summary>
            public bool EnableUPCE1
            {
                // Reads "UPCEAN.EnableUPCE1"; the property and key name UPC-E1, which is a
                // separate setting from EnableUPCE above.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.EnableUPCE1", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    Int32 enbables = Convert.ToInt32( value );
                    // Writes "1" or "0" under the UPCE1 key, leaving the plain UPC-E flag
                    // untouched.
                    CSymbology.SetConfigItem( "UPCEAN.EnableUPCE1=", enbables.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// Add-On digits configuration.
            /// </summary>
            public EAddOnDigits addOnDigits
            {
                // Parses the stored text as a decimal integer and casts it to EAddOnDigits with no
                // range check: "0" gives TransmitIfFound, "1" gives ControlledByAddOnDigits, and
                // "3" gives an enum value that has no named member. There is no "N" case here as
                // in the symbology-id getters, so non-numeric text makes Convert.ToInt32 throw
                // FormatException.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // The initial 0 is always overwritten by the parsed value on the next lines.
                    Int32 symbologyValue = 0;
                    String returnString = CSymbology.GetConfigItem( "UPCEAN.Add_onDigits", _scannerPort );
                    symbologyValue = Convert.ToInt32( returnString );
                    return (EAddOnDigits)symbologyValue;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );

                    Int32 tmp = 0;

                    // An enum variable can hold any Int32, for example (EAddOnDigits)2, so the
                    // cast exposes the raw number for the range test.
                    tmp = (Int32) value;
                    // Only 0 and 1 are named members; anything else is reported to
                    // CheckSymbologySetOrGet with COMPLIMITATION, and if that call returns, the
                    // write below still runs with the value as given.
                    if (tmp > 1 || tmp < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.COMPLIMITATION );
                    }

                    // Convert.ToInt32 on the boxed enum yields its underlying number, so
                    // ControlledByAddOnDigits is written as "1".
                    Int32 symbologyValue = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.Add_onDigits=", symbologyValue.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// 2-digit add-on code active
            /// </summary>
            public bool AddOn2DigitsActive
            {
                // Reads "UPCEAN.Add_on2DigitsActive"; the key has an underscore the property name
                // lacks, and it is the key, not the name, that selects the setting.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.Add_on2DigitsActive", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    Int32 enbables = Convert.ToInt32( value );
                    // Same "1"/"0" encoding as the enable flags, under the underscored key plus
                    // "=".
                    CSymbology.SetConfigItem( "UPCEAN.Add_on2DigitsActive=", enbables.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// 5-digit add-on code active
            /// </summary>
            public bool AddOn5DigitsActive
            {
                // Reads "UPCEAN.Add_on5DigitsActive"; it is independent of the 2-digit flag, so
                // both, either or neither may be active.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.Add_on5DigitsActive", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    Int32 enbables = Convert.ToInt32( value );
                    // Written with the same bool-to-"1"/"0" conversion as every other flag.
                    CSymbology.SetConfigItem( "UPCEAN.Add_on5DigitsActive=", enbables.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// Add-on security level
            /// </summary>
            public Int32 addOnSecurity
            {
                // Parses the stored text as a decimal Int32, for example "20" gives 20;
                // non-numeric text throws FormatException from Convert.ToInt32.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    Int32 symbologyValue = 0;
                    String returnString = CSymbology.GetConfigItem( "UPCEAN.Add_onSecurity", _scannerPort );
                    symbologyValue = Convert.ToInt32( returnString );
                    return symbologyValue;
                }
                // This class applies no range check, so any Int32, negatives included, is written
                // as its decimal text, for example -5 becomes "-5"; the CEANUPC version below
                // limits the value to 0 through 100.
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    CSymbology.SetConfigItem( "UPCEAN.Add_onSecurity=", value.ToString(), _scannerPort );
                }
            }
            /// <summary>
            /// UPC-A check character
            /// </summary>
            public bool UPCACheckDigit
            {
                // UPC-A check-character flag from "UPCEAN.UPCACheckDigit", true only for the text
                // "1".
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.UPCACheckDigit", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // true becomes "1" and false becomes "0" once ToString runs on the converted
                    // number.
                    Int32 UPCACDigit = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCACheckDigit=", UPCACDigit.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// UPC-E check character
            /// </summary>
            public bool UPCECheckDigit
            {
                // UPC-E check-character flag; it is kept under its own key, separate from the
                // UPC-A one.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.UPCECheckDigit", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Same bool-to-"1"/"0" write, under "UPCEAN.UPCECheckDigit=".
                    Int32 UPCECDigit = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCECheckDigit=", UPCECDigit.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// EAN 8 check character
            /// </summary>
            public bool Ean8CheckDigit
            {
                // EAN-8 check-character flag read from "UPCEAN.Ean8CheckDigit".
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.Ean8CheckDigit", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Converted and written like every other flag; the getter reads it back
                    // through the "1" test.
                    Int32 Ean8Digit = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.Ean8CheckDigit=", Ean8Digit.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// EAN 13 check character
            /// </summary>
            public bool Ean13CheckDigit
            {
                // EAN-13 check-character flag from "UPCEAN.Ean13CheckDigit".
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.Ean13CheckDigit", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Writes "1" or "0" under the EAN-13 check-digit key.
                    Int32 Ean13Digit = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.Ean13CheckDigit=", Ean13Digit.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// Transmit UPC-A number system
            /// </summary>
            public bool UPCANumberSys
            {
                // Flag for sending the UPC-A number system, read from "UPCEAN.UPCANumberSys".
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.UPCANumberSys", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Stored as "1" or "0" under the key plus "=".
                    Int32 UPCANumSys = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCANumberSys=", UPCANumSys.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// Transmit UPC-E number system
            /// </summary>
            public bool UPCENumberSys
            {
                // UPC-E number-system flag, read from its own key, separate from the UPC-A
                // setting.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.UPCENumberSys", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Same conversion and write pattern as UPCANumberSys.
                    Int32 UPCENumSys = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCENumberSys=", UPCENumSys.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// Transmit UPC-A with leading 0
            /// </summary>
            public bool UPCALeadingZero
            {
                // Leading-zero flag for UPC-A, read from "UPCEAN.UPCALeadingZero"; only "1" reads
                // as true.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.UPCALeadingZero", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // true becomes "1" and false becomes "0" under "UPCEAN.UPCALeadingZero=".
                    Int32 TransLeadZero = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCALeadingZero=", TransLeadZero.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// Transmit UPC-A as EAN-13
            /// </summary>
            public bool UPCAXmitAsEan13
            {
                // UPC-A-as-EAN-13 flag; it is read independently of the leading-zero flag, and
                // neither property checks or changes the other.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.UPCAXmitAsEan13", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Written as "1" or "0"; no other key is touched by this setter.
                    Int32 UPCAXmitEan13 = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCAXmitAsEan13=", UPCAXmitEan13.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// Transmit UPC-E as UPC-A
            /// </summary>
            public bool UPCEXmitAsUPCA
            {
                // UPC-E-as-UPC-A flag from "UPCEAN.UPCEXmitAsUPCA".
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.UPCEXmitAsUPCA", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Converted to "1" or "0" and written under the same key plus "=".
                    Int32 UPCEXmitUpca = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCEXmitAsUPCA=", UPCEXmitUpca.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// Transmit Ean 8 as Ean 13
            /// </summary>
            public bool Ean8XmitAsEan13
            {
                // EAN-8-as-EAN-13 flag from "UPCEAN.Ean8XmitAsEan13".
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.Ean8XmitAsEan13", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Same bool-to-text write as the other transmit flags.
                    Int32 Ean8XmitEan13 = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.Ean8XmitAsEan13=", Ean8XmitEan13.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// ISBN conversion for EAN-13
            /// </summary>
            public bool IsbnConversionForEan13
            {
                // ISBN conversion flag for EAN-13; the ISBN, ISMN and ISSN flags use three
                // separate keys and are read independently.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.IsbnConversionForEan13", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Writes "1" or "0" under the ISBN key plus "=".
                    Int32 IsbnCEan13 = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.IsbnConversionForEan13=", IsbnCEan13.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// ISMN conversion for EAN-13
            /// </summary>
            public bool IsmnConversionForEan13
            {
                // ISMN conversion flag, read through the same "1" test.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.IsmnConversionForEan13", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Same conversion; only spacing differs from the neighbouring setters.
                    Int32 IsmnCEan13 = Convert.ToInt32( value );
                    CSymbology.SetConfigItem("UPCEAN.IsmnConversionForEan13=", IsmnCEan13.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// ISSN conversion for EAN-13
            /// </summary>
            public bool IssnConversionForEan13
            {
                // ISSN conversion flag from "UPCEAN.IssnConversionForEan13".
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.IssnConversionForEan13", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Writes "1" or "0" under the ISSN key.
                    Int32 IssnCEan13 = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.IssnConversionForEan13=", IssnCEan13.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// GTIN (Global Trade Item Number). UPCA, UPCE 1 , EAN 8, and EAN 13
            /// </summary>
            public bool GtinCompliant
            {
                // GTIN flag read from "UPCEAN.GtinCompliant"; it is one bool for the whole
                // setting, with no per-symbology part.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.GtinCompliant", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // true becomes "1"; false becomes "0".
                    Int32 GtinBar = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.GtinCompliant=", GtinBar.ToString(), _scannerPort);
                }
            }

            /// <summary>
            /// UPC-A symbology identifier
            /// </summary>
            public EUPCASymbologyId uPCASymbologyId
            {
                // Reads the UPC-A symbology-id setting; the text "N" maps to 0 (Disable), while
                // any other text is parsed as a number, so "2" gives UserDefined and "7" gives an
                // unnamed enum value.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    Int32 SymId = 0;
                    String returnString = CSymbology.GetConfigItem( "UPCEAN.UPCASymbologyId", _scannerPort );
                    // The "N" test is an exact, case-sensitive string comparison, so "n" is not
                    // matched and goes to Convert.ToInt32, which throws FormatException.
                    if (returnString != "N")
                    {
                        SymId = Convert.ToInt32( returnString );
                    }
                    return (EUPCASymbologyId)SymId;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );

                    Int32 tmp = 0;
                    // The raw number of the enum is tested, because a cast such as
                    // (EUPCASymbologyId)5 is legal C#.
                    tmp = (Int32) value;
                    // Named members span 0 through 2; values outside that range go to
                    // CheckSymbologySetOrGet with COMPLIMITATION before the write line.
                    if (tmp > 2 || tmp < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.COMPLIMITATION );
                    }

                    // Disable is written as "0", never as the "N" the getter also accepts, so a
                    // set followed by a get still returns Disable.
                    Int32 symValue = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCASymbologyId=", symValue.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// UPC-A user defined symbol id
            /// </summary>
            public String UPCAUserDefinedSymId
            {
                // Returns the stored text unchanged, with no parsing, so any string GetConfigItem
                // gives passes straight through.
                get 
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    return CSymbology.GetConfigItem( "UPCEAN.UPCAUserDefinedSymId", _scannerPort );
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );

                    // Values longer than 4 characters are reported with MAXCHARSFOREXTSYMBOLOGY; a
                    // 4-character value such as "]X01" passes the test, and a null value would
                    // make the Length read throw NullReferenceException.
                    if (value.Length > 4)
                    {
                        CSymbology.CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY );
                    }

                    // The string is written as given, with no trimming or conversion.
                    CSymbology.SetConfigItem( "UPCEAN.UPCAUserDefinedSymId=", value, _scannerPort );
                }
            }

            /// <summary>
            /// UPC-E symbology identifier
            /// </summary>
            public EUPCESymbologyId uPCESymbologyId
            {
                // UPC-E id getter, the same "N"-or-number parse as the UPC-A one, so "N" and "0"
                // both read as Disable.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    Int32 SymId = 0;
                    String returnString = CSymbology.GetConfigItem( "UPCEAN.UPCESymbologyId", _scannerPort );
                    if (returnString != "N")
                    {
                        SymId = Convert.ToInt32( returnString );
                    }
                    return (EUPCESymbologyId)SymId;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );

                    Int32 tmp = 0;
                    tmp = (Int32) value;
                    // The same 0 through 2 range test as the UPC-A id, checked against
                    // EUPCESymbologyId's members.
                    if (tmp > 2 || tmp < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.COMPLIMITATION );
                    }
                    
                    // The enum's underlying number goes out as decimal text, for example
                    // AIMISO_IECStandard as "1".
                    Int32 symValue = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCESymbologyId=", symValue.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// UPC-E user defined symbol id
            /// </summary>
            public String UPCEUserDefinedSymId
            {
                // Returns the UPC-E user-defined id text exactly as read.
                get 
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    return CSymbology.GetConfigItem( "UPCEAN.UPCEUserDefinedSymId", _scannerPort );
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );

                    // Unlike the UPC-A user-defined setter, this one runs no length check; the
                    // value goes to SetConfigItem unchanged.
                    CSymbology.SetConfigItem( "UPCEAN.UPCEUserDefinedSymId=", value, _scannerPort );
                }
            }

            /// <summary>
            /// EAN 8 symbology identifier
            /// </summary>
            public EEan8SymbologyId ean8SymbologyId
            {
                // EAN-8 id getter; "N" maps to Disable, other text is parsed and cast without a
                // range check.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    Int32 SymId = 0;
                    String returnString = CSymbology.GetConfigItem( "UPCEAN.Ean8SymbologyId", _scannerPort );
                    if (returnString != "N")
                    {
                        SymId = Convert.ToInt32( returnString );
                    }
                    return (EEan8SymbologyId)SymId;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );

                    Int32 tmp = 0;
                    tmp = (Int32) value;
                    // Rejects numbers outside 0 through 2, matching the three named
                    // EEan8SymbologyId members.
                    if (tmp > 2 || tmp < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.COMPLIMITATION );
                    }
                    
                    // Written as "0", "1" or "2" for the named members.
                    Int32 symValue = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.Ean8SymbologyId=", symValue.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// EAN 8 user defined symbol id
            /// </summary>
            public String Ean8UserDefinedSymId
            {
                // EAN-8 user-defined id, returned as raw text.
                get 
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    return CSymbology.GetConfigItem( "UPCEAN.Ean8UserDefinedSymId", _scannerPort );
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );

                    // No length test runs here; the string is passed on exactly as supplied.
                    CSymbology.SetConfigItem( "UPCEAN.Ean8UserDefinedSymId=", value, _scannerPort );

                }
            }

            /// <summary>
            /// EAN 13 symbology identifier
            /// </summary>
            public EEan13SymbologyId ean13SymbologyId
            {
                // EAN-13 id getter, with the same "N" handling as the other three id getters.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    Int32 SymId = 0;
                    String returnString = CSymbology.GetConfigItem( "UPCEAN.Ean13SymbologyId", _scannerPort );
                    if (returnString != "N")
                    {
                        SymId = Convert.ToInt32( returnString );
                    }
                    return (EEan13SymbologyId)SymId;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );

                    Int32 tmp = 0;
                    tmp = (Int32) value;
                    // The same 0 through 2 test; a value such as (EEan13SymbologyId)3 is reported
                    // before the write.
                    if (tmp > 2 || tmp < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.COMPLIMITATION );
                    }
                    
                    // The underlying enum number is written as decimal text.
                    Int32 symValue = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.Ean13SymbologyId=", symValue.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// EAN 13 user defined symbol id
            /// </summary>
            public String Ean13UserDefinedSymId
            {
                // EAN-13 user-defined id, returned as raw text.
                get 
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    return CSymbology.GetConfigItem( "UPCEAN.Ean13UserDefinedSymId", _scannerPort );
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );

                    // Written unchanged, with no length test.
                    CSymbology.SetConfigItem( "UPCEAN.Ean13UserDefinedSymId=", value, _scannerPort );
                }
            }

        }

        /// <summary>
        /// Class for handling EAN UPC symbologies.
        /// </summary>
        public partial class CEANUPC
        {
            #region Private Declarations

            /// <summary>
            /// The port every CEANUPC property targets; unlike CUPCEAN's port, setScannerPort can
            /// replace it after construction, so properties then act on the new port.
            /// </summary>
            private string _scannerPort;

            #endregion Private Declarations

            /// <summary>
            /// Set scanner device.
            /// </summary>
            /// <param name="scannerPort">scanner device port</param>
            public void setScannerPort(string scannerPort)
            {
                // The new name is checked before it replaces the stored one; the next property
                // access uses it, and earlier reads are not redone.
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }

            /// <summary>
            /// Constructor of CEANUPC class.
            /// </summary>
            /// <param name="scannerPort">Specifying scanner device</param>
            public CEANUPC(string scannerPort)
            {
                // The constructor checks the same way as setScannerPort, so both paths store only
                // names that passed CheckSymbologyScannerName.
                CSymbology.CheckSymbologyScannerName(scannerPort);
                _scannerPort = scannerPort;
            }

            /// <summary>
            /// <p>Enable or disable UPC-A decoding.</p>
            /// </summary>
            public bool EnableUPCA
            {
                // Uses the same "UPCEAN.EnableUPCA" key as CUPCEAN, so on the same port both
                // classes address one setting.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.EnableUPCA", _scannerPort );
                    // Only the exact text "1" gives true.
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                // true is written as "1" and false as "0", under the read key plus "=".
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    Int32 enbables = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.EnableUPCA=", enbables.ToString(), _scannerPort );
                }
            }

            /// <summary>
            ///  <p>Enable or disable UPC-E decoding.</p>
            /// </summary>
            public bool EnableUPCE
            {
                // UPC-E enable flag, with the same key string as in CUPCEAN.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.EnableUPCE", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Converts the bool to 1 or 0 before writing its text.
                    Int32 enbables = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.EnableUPCE=", enbables.ToString(), _scannerPort );
                }
            }

            /// <summary>
            ///  <p> Enable or disable enables EAN-8 decoding. </p>
            /// </summary>
            public bool EnableEan8
            {
                // EAN-8 enable flag read through the "1" test.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.EnableEan8", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Writes "1" or "0" under "UPCEAN.EnableEan8=".
                    Int32 enbables = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.EnableEan8=", enbables.ToString(), _scannerPort );
                }
            }

            /// <summary>
            ///  <p> Enable or disable enables EAN-13 decoding.</p>
            /// </summary>
            public bool EnableEan13
            {
                // EAN-13 enable flag; any text other than "1" reads as false.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.EnableEan13", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Same bool-to-text write pattern.
                    Int32 enbables = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.EnableEan13=", enbables.ToString(), _scannerPort );
                }
            }

            /// <summary>
            ///  <p> Enable or disable enables Transmit UPC-E1 as UPC-E decoding.</p>
            /// </summary>
            public bool EnableUPCE1
            {
                // UPC-E1 flag, separate from EnableUPCE.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.EnableUPCE1", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Written as "1" or "0" under the UPCE1 key.
                    Int32 enbables = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.EnableUPCE1=", enbables.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// <p> Add-On digits configuration.</p>
            /// </summary>
            public EAddOnDigits addOnDigits
            {
                // Parses the text and casts it to EAddOnDigits without a range check; non-numeric
                // text throws FormatException because there is no "N" case.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    Int32 symbologyValue = 0;
                    String returnString = CSymbology.GetConfigItem( "UPCEAN.Add_onDigits", _scannerPort );
                    symbologyValue = Convert.ToInt32( returnString );
                    return (EAddOnDigits)symbologyValue;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );

                    Int32 tmp = 0;

                    tmp = (Int32) value;
                    // Only 0 (TransmitIfFound) and 1 (ControlledByAddOnDigits) pass; anything else
                    // is reported with COMPLIMITATION first.
                    if (tmp > 1 || tmp < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.COMPLIMITATION );
                    }

                    // The boxed enum converts to its underlying number, written as "0" or "1".
                    Int32 symbologyValue = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.Add_onDigits=", symbologyValue.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// <p> 2-digit add-on code active.</p>
            /// </summary>
            public bool AddOn2DigitsActive
            {
                // Reads the 2-digit add-on flag through the underscored key
                // "UPCEAN.Add_on2DigitsActive".
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.Add_on2DigitsActive", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Stored as "1" or "0".
                    Int32 enbables = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.Add_on2DigitsActive=", enbables.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// <p> 5-digit add-on code active.</p>
            /// </summary>
            public bool AddOn5DigitsActive
            {
                // 5-digit add-on flag, independent of the 2-digit one.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.Add_on5DigitsActive", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Same conversion as the 2-digit setter, under its own key.
                    Int32 enbables = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.Add_on5DigitsActive=", enbables.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// <p> Add-on security level.</p>
            /// <p> Range: [0, 100].</p>
            /// </summary>
            public Int32 addOnSecurity
            {
                // Parses the stored security level as a decimal Int32; the getter does not check
                // the [0, 100] range that the setter enforces.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    Int32 symbologyValue = 0;
                    String returnString = CSymbology.GetConfigItem( "UPCEAN.Add_onSecurity", _scannerPort );
                    symbologyValue = Convert.ToInt32( returnString );
                    return symbologyValue;
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Both ends are inclusive, so 0 and 100 pass while 101 or -1 are reported with
                    // COMPLIMITATION before the write.
                    if (value > 100 || value < 0)
                    {
                        CSymbology.CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.COMPLIMITATION );
                    }
                    // The level goes out as plain decimal text, for example 75 as "75".
                    CSymbology.SetConfigItem( "UPCEAN.Add_onSecurity=", value.ToString(), _scannerPort );
                }
            }
            /// <summary>
            /// <p> UPC-A check character.</p>
            /// </summary>
            public bool UPCACheckDigit
            {
                // UPC-A check-character flag under the key CUPCEAN also uses.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.UPCACheckDigit", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // true becomes "1" and false becomes "0".
                    Int32 UPCACDigit = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCACheckDigit=", UPCACDigit.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// <p> UPC-E check character.</p>
            /// </summary>
            public bool UPCECheckDigit
            {
                // UPC-E check-character flag, true only for "1".
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.UPCECheckDigit", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Written under "UPCEAN.UPCECheckDigit=".
                    Int32 UPCECDigit = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCECheckDigit=", UPCECDigit.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// <p> EAN 8 check character.</p>
            /// </summary>
            public bool Ean8CheckDigit
            {
                // EAN-8 check-character flag.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.Ean8CheckDigit", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Same conversion and write as the other check-digit setters.
                    Int32 Ean8Digit = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.Ean8CheckDigit=", Ean8Digit.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// <p> EAN 13 check character.</p>
            /// </summary>
            public bool Ean13CheckDigit
            {
                // EAN-13 check-character flag.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.Ean13CheckDigit", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Writes "1" or "0".
                    Int32 Ean13Digit = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.Ean13CheckDigit=", Ean13Digit.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// <p> Transmit UPC-A number system.</p>
            /// </summary>
            public bool UPCANumberSys
            {
                // UPC-A number-system flag, read from "UPCEAN.UPCANumberSys".
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.UPCANumberSys", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Stored as "1" or "0" under the key plus "=".
                    Int32 UPCANumSys = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCANumberSys=", UPCANumSys.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// <p> Transmit UPC-E number system.</p>
            /// </summary>
            public bool UPCENumberSys
            {
                // UPC-E number-system flag, kept apart from the UPC-A one.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.UPCENumberSys", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Same bool-to-text write.
                    Int32 UPCENumSys = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCENumberSys=", UPCENumSys.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// <p> Transmit UPC-A as EAN-13.</p>
            /// </summary>
            public bool UPCAXmitAsEan13
            {
                // UPC-A-as-EAN-13 flag, with the same key string as in CUPCEAN.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.UPCAXmitAsEan13", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Written as "1" or "0".
                    Int32 UPCAXmitEan13 = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCAXmitAsEan13=", UPCAXmitEan13.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// <p> Transmit UPC-E as UPC-A.</p>
            /// </summary>
            public bool UPCEXmitAsUPCA
            {
                // UPC-E-as-UPC-A flag.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.UPCEXmitAsUPCA", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Converted and written like the other transmit flags.
                    Int32 UPCEXmitUpca = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.UPCEXmitAsUPCA=", UPCEXmitUpca.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// <p> Transmit Ean 8 as Ean 13.</p>
            /// </summary>
            public bool Ean8XmitAsEan13
            {
                // EAN-8-as-EAN-13 flag.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.Ean8XmitAsEan13", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // Writes "1" or "0" under "UPCEAN.Ean8XmitAsEan13=".
                    Int32 Ean8XmitEan13 = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.Ean8XmitAsEan13=", Ean8XmitEan13.ToString(), _scannerPort );
                }
            }

            /// <summary>
            /// <p> ISBN conversion for EAN-13.</p>
            /// </summary>
            public bool IsbnConversionForEan13
            {
                // ISBN conversion flag for EAN-13, read through the "1" test.
                get
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    String symbologyValue = CSymbology.GetConfigItem( "UPCEAN.IsbnConversionForEan13", _scannerPort );
                    if (symbologyValue.CompareTo( "1" ) == 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                set
                {
                    CSymbology.CheckSymbologyScannerName( _scannerPort );
                    // The last setter in this class; like every other one, it checks the port,
                    // converts true to "1" or false to "0", and writes under the read key plus
                    // "=".
                    Int32 IsbnCEan13 = Convert.ToInt32( value );
                    CSymbology.SetConfigItem( "UPCEAN.IsbnConversionForEan13=", IsbnCEan13.ToString(), _scannerPort );
                }
            }
        }
        #endregion Public Classes
    }
}
