/*
 * Exposes scanner barcode symbology settings as typed properties that read and write named
 * configuration items through the native itcscan.DLL. A CSymbology instance holds one nested
 * object per symbology, all created in Init with the same scanner name, and the scannerPort setter
 * pushes a new name down to each of them. Each CCODE39 property checks the scanner name, converts
 * between an enum, bool or int and its string form, and calls GetConfigItem or SetConfigItem.
 * Those helpers call the native get and set functions and pass the result code to
 * CheckSymbologySetOrGet. Whether a negative code raises a SymbologyException depends on one
 * static flag shared by every instance and set through EnableSymbologyExceptions. EnableAll and
 * DisableAll walk the symbology objects in a fixed order and set their enable properties.
 */
using System;
using System.Text;
using System.Runtime.InteropServices;

namespace Intermec.DataCollection
{
    /// <summary>
    /// This class provides navigation to the specific symbology encoding properties. 
    /// </summary>
    public partial class CSymbology
    {
		/// <summary>
		/// These four constants are the only scanner names CheckSymbologyScannerName accepts. The
		/// comparison is ordinal string equality, so a name that differs only in letter case, such
		/// as "extscanner", is rejected.
		/// </summary>
		const string DEFAULT = "default";
		const string EXTSCANNER = "ExtScanner";
		const string EXTSCANNER1 = "ExtScanner_1";
		const string ALLSCANNERS = "AllScanners";
		/// <summary>
		/// Scanner name this instance was built for. Each nested symbology object keeps its own
		/// copy, and the copies are kept in step only by the scannerPort setter.
		/// </summary>
		string _scannerPort;

		/// <summary>
		/// Every one of these fields is created in Init with the constructor's scanner name. They
		/// are plain public fields, so assigning a new object to one bypasses the name propagation
		/// done by the scannerPort setter.
		/// </summary>
		public CCODE39 Code39;
		public CUPCEAN UPCEan;
		public CEANUPC EanUPC;
		public CCODE128 Code128;
		public CINTERLEAVED2OF5 Interleaved2Of5;
		public CCODE93 Code93;
		public CCODABAR Codabar;
		public CCODE2OF5 Code2Of5;
		public CMSI Msi;
		public CPLESSEY Plessey;
		public CCODE11 Code11;
		public CMATRIX2OF5 Matrix2Of5;
		public CTELEPEN Telepen;
		public CPDF417 Pdf417;
		public CMICROPDF417 MicroPDF417;
		public CMAXICODE Maxicode;
		public CDATAMATRIX Datamatrix;
		public CQRCODE QrCode;
		public CRSS14 Rss14;
		public CGS1DATABAROMNIDIRECTIONAL GS1DataBarOmniDirectional;
		public CRSSLIMITED RssLimited;
		public CGS1DATABARLIMITED GS1DataBarLimited;
		public CRSSEXPANDED RssExpanded;
		public CGS1DATABAREXPANDED GS1DataBarExpanded;
		public CCODABLOCKA CodablockA;
		public CCODABLOCKF CodablockF;
		public CUCCCOMPOSITE UccComposite;
		public CGS1COMPOSITE GS1Composite;
		public CPOSTNET Postnet;
		public CPLANET Planet;
		public CBPO Bpo;
		public CCANADAPOST CanadaPost;
		public CAUSTRALIAPOST AustraliaPost;
		public CJAPANPOST JapanPost;
		public CDUTCHPOST DutchPost;
		public CAZTEC Aztec;
		public CTLC39 Tlc39;
		public CSWEDENPOST SwedenPost;
		public CINFOMAIL Infomail;
		
		/// <summary>
		/// Throws a plain Exception with the same message for null and for an unknown name, so
		/// callers cannot tell the two cases apart. The members shown here call it first, so a bad
		/// name stops them before any native call is made.
		/// </summary>
		static void CheckSymbologyScannerName(string scannerName)
		{
			if (scannerName == null)
			{
				throw(new Exception("Invalid scanner name"));
			}
			// Example: "ExtScanner_2" matches none of the four names and throws, while
			// "AllScanners" passes.
			if (scannerName != DEFAULT & scannerName != EXTSCANNER & scannerName != EXTSCANNER1 & scannerName != ALLSCANNERS)
			{
				throw(new Exception("Invalid scanner name"));
			}
		}
		public string scannerPort
		{
			get
			{
				// The stored name is checked again on read, so an instance whose field holds an
				// invalid name throws instead of returning it.
				CheckSymbologyScannerName(_scannerPort);
				return _scannerPort;
			}
			set
			{
				// The check runs before the assignment, so an invalid name throws while
				// _scannerPort and every nested object still hold the old name.
				CheckSymbologyScannerName(value);
				_scannerPort=value;
				// Every symbology object keeps its own copy of the name, so each one must be told
				// here. An object left out of this list would keep reading and writing under the
				// old name.
				Code39.setScannerPort(value);
				UPCEan.setScannerPort(value);
				EanUPC.setScannerPort(value);
				Code128.setScannerPort(value);
				Interleaved2Of5.setScannerPort(value);
				Code93.setScannerPort(value);
				Codabar.setScannerPort(value);
				Code2Of5.setScannerPort(value);
				Msi.setScannerPort(value);
				Plessey.setScannerPort(value);
				Code11.setScannerPort(value);
				Matrix2Of5.setScannerPort(value);
				Telepen.setScannerPort(value);
				Pdf417.setScannerPort(value);
				MicroPDF417.setScannerPort(value);
				Maxicode.setScannerPort(value);
				Datamatrix.setScannerPort(value);
				QrCode.setScannerPort(value);
				Rss14.setScannerPort(value);
				GS1DataBarOmniDirectional.setScannerPort(value);
				RssLimited.setScannerPort(value);
				GS1DataBarLimited.setScannerPort(value);
				RssExpanded.setScannerPort(value);
				GS1DataBarExpanded.setScannerPort(value);
				CodablockA.setScannerPort(value);
				CodablockF.setScannerPort(value);
				UccComposite.setScannerPort(value);
				GS1Composite.setScannerPort(value);
				Postnet.setScannerPort(value);
				Planet.setScannerPort(value);
				Bpo.setScannerPort(value);
				CanadaPost.setScannerPort(value);
				AustraliaPost.setScannerPort(value);
				JapanPost.setScannerPort(value);
				DutchPost.setScannerPort(value);
				Aztec.setScannerPort(value);
				Tlc39.setScannerPort(value);
				SwedenPost.setScannerPort(value);
				Infomail.setScannerPort(value);
			}
		}
		
		/// <summary>
		/// Must run before any other member, because scannerPort, EnableAll and DisableAll
		/// dereference these fields without null checks. Both constructors call it.
		/// </summary>
		private void Init(string scannerPort)
		{
			_scannerPort=scannerPort;
			// The CCODE39 constructor checks the name, so an invalid name throws here, before any
			// other symbology object is created.
			Code39=new CCODE39(scannerPort);
			UPCEan=new CUPCEAN(scannerPort);
			EanUPC=new CEANUPC(scannerPort);
			Code128=new CCODE128(scannerPort);
			Interleaved2Of5=new CINTERLEAVED2OF5(scannerPort);
			Code93=new CCODE93(scannerPort);
			Codabar=new CCODABAR(scannerPort);
			Code2Of5=new CCODE2OF5(scannerPort);
			Msi=new CMSI(scannerPort);
			Plessey=new CPLESSEY(scannerPort);
			Code11=new CCODE11(scannerPort);
			Matrix2Of5=new CMATRIX2OF5(scannerPort);
			Telepen=new CTELEPEN(scannerPort);
			Pdf417=new CPDF417(scannerPort);
			MicroPDF417=new CMICROPDF417(scannerPort);
			Maxicode=new CMAXICODE(scannerPort);
			Datamatrix=new CDATAMATRIX(scannerPort);
			QrCode=new CQRCODE(scannerPort);
			Rss14=new CRSS14(scannerPort);
			GS1DataBarOmniDirectional=new CGS1DATABAROMNIDIRECTIONAL(scannerPort);
			RssLimited=new CRSSLIMITED(scannerPort);
			GS1DataBarLimited=new CGS1DATABARLIMITED(scannerPort);
			RssExpanded=new CRSSEXPANDED(scannerPort);
			GS1DataBarExpanded=new CGS1DATABAREXPANDED(scannerPort);
			CodablockA=new CCODABLOCKA(scannerPort);
			CodablockF=new CCODABLOCKF(scannerPort);
			UccComposite=new CUCCCOMPOSITE(scannerPort);
			GS1Composite=new CGS1COMPOSITE(scannerPort);
			Postnet=new CPOSTNET(scannerPort);
			Planet=new CPLANET(scannerPort);
			Bpo=new CBPO(scannerPort);
			CanadaPost=new CCANADAPOST(scannerPort);
			AustraliaPost=new CAUSTRALIAPOST(scannerPort);
			JapanPost=new CJAPANPOST(scannerPort);
			DutchPost=new CDUTCHPOST(scannerPort);
			Aztec=new CAZTEC(scannerPort);
			Tlc39=new CTLC39(scannerPort);
			SwedenPost=new CSWEDENPOST(scannerPort);
			Infomail=new CINFOMAIL(scannerPort);
		}

		public CSymbology()
		{
			// DEFAULT is one of the accepted names, so no check is needed before Init.
			Init(DEFAULT);
		}
		public CSymbology(string scannerPort)
		{
			// The check runs first, so an invalid name throws a plain Exception before any nested
			// object is created.
			CheckSymbologyScannerName(scannerPort);
			_scannerPort=scannerPort;
			Init(scannerPort);
		}

		//EnableSymbologyExceptions can  be used to enable/disable throwing an exception.
		public void EnableSymbologyExceptions(bool bVal)
        {
			// The flag is static, so calling this on any instance changes error handling for every
			// CSymbology and every nested symbology object in the process. The scanner name check
			// does not make the flag per scanner.
			CheckSymbologyScannerName(_scannerPort);
			_bThrowSymbologyExceptions=bVal;
		}

		/// <summary>
		/// Starts out false. Until EnableSymbologyExceptions(true) is called, a failed native call
		/// or an out-of-range setter value returns without raising anything.
		/// </summary>
		private static bool _bThrowSymbologyExceptions=false;
		
		/// <summary>
		/// CheckSymbologySetOrGet reads the flag through this property. EnableSymbologyExceptions
		/// writes the backing field directly, which has the same effect.
		/// </summary>
		private static bool ThrowSymbologyExceptions
		{
			set
			{
				_bThrowSymbologyExceptions=value;
			}
			get
			{
				return _bThrowSymbologyExceptions;
			}
		}

		/// <summary>
		/// Result codes of the itcscan configuration calls.
		/// </summary>
		internal enum ITCSCAN_ERROR
		{
			/// <summary>
			/// Negative result codes from the native calls. Property setters also pass some of
			/// these codes to CheckSymbologySetOrGet themselves, to report a range violation
			/// without calling the library.
			/// </summary>
			MAXCHARSFOREXTSYMBOLOGY = -10,
			MAXMINCHECKREQUIREMENT = -12,
			INVALIDVALUE = -14,
			COMPLIMITATION = -20,
			FAILORNONSUPPORT = -22,
			NOCONFIGFILE = -24,
			INVALIDSETTINGFILE = -26
		}

		internal static class BARCODE_ERROR
		{
			/// <summary>
			/// Aliases of three ITCSCAN_ERROR codes as int constants, so an int hResult can be
			/// compared against them without a cast.
			/// </summary>
			public const int ERROR_SYMBOLOGY_SET_IDENTIFIER_ERROR = (int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY;
			public const int ERROR_SYMBOLOGY_LENGTH_OUTSIDE_RANGE = (int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT;
			public const int ERROR_SYMBOLOGY_INVALID_SYMBOLOGY_ID = (int)ITCSCAN_ERROR.COMPLIMITATION;
		}

		protected static int CheckSymbologySetOrGet( int hResult )
		{
			// Only negative codes count as failures; zero and positive codes pass through
			// unchanged. Example: -22 with exceptions enabled throws "Exception, failed on
			// setting", and with exceptions disabled the method returns -22. The callers in this
			// file ignore that return value.
			if (ThrowSymbologyExceptions == true)
			{
				if (hResult < 0)
				{
					string errorMessage;
					switch(hResult)
					{
						case (int)ITCSCAN_ERROR.INVALIDVALUE:
							// The same -14 message is used whether the code came from the library
							// or from a setter.
							errorMessage= "Exception, allow value 0 - 64";												
							break;
				
						case (int)ITCSCAN_ERROR.COMPLIMITATION:
							errorMessage= "Exception, invalid input value";
							break;
				
						case (int)ITCSCAN_ERROR.FAILORNONSUPPORT:
							errorMessage= "Exception, failed on setting";
							break;
				
						case (int)ITCSCAN_ERROR.NOCONFIGFILE:
							errorMessage= "Make sure the bcSymbologyMapping.xml file is in the Windows directory on the intermec computer and symbology is supported in Interemec Settings" ;
							break;

						case (int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY:
							errorMessage= "Exception, allow max 4 ASCII characters";
							break;

						case (int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT:
							errorMessage= "Exception, allow value 0 - 255";
							break;

						case (int)ITCSCAN_ERROR.INVALIDSETTINGFILE:
							errorMessage= "XML settings file error.";
							break;

						default:
							// Unlisted codes are shown in hexadecimal two's complement. Example:
							// -1 becomes "FFFFFFFF" and -5 becomes "FFFFFFFB".
							errorMessage= "Exception setting/getting symbology option, hResult " + hResult.ToString("X");
							break;
					}
					throw (new SymbologyException(hResult, errorMessage));
				}
			}
			return hResult;
		}

		#region Read/Set values from/to the itcscan
		
		/// <summary>
		/// CharSet.Unicode marshals both strings as UTF-16. The set call takes the item name and
		/// its value joined into one "name=value" string.
		/// </summary>
		[DllImport("itcscan.DLL", CharSet = CharSet.Unicode)]
		private static extern int ITCSCAN_SetBarcodeConfiguration( string lpDevicePort ,  string lpCfgStr);

		/// <summary>
		/// The library writes the value into the caller's StringBuilder. The buffer size it may use
		/// is passed in the last argument.
		/// </summary>
		[DllImport("itcscan.DLL", CharSet = CharSet.Unicode)]
		private static extern int ITCSCAN_GetBarcodeConfiguration( string lpDevicePort ,  string lpCfgStr, StringBuilder attrValue, int attrValueLength );

		[DllImport("itcscan.DLL", CharSet = CharSet.Unicode)]
		private static extern int ITCSCAN_SetBarcodeConfigurationFromFile( string aFileName );
		
		/// <summary>
		/// This call takes no scanner argument, so the log switch is not tied to any scanner name.
		/// </summary>
		[DllImport("itcscan.DLL", CharSet = CharSet.Unicode)]
		private static extern void ITCSCAN_SetDataMapperLog( bool b );
		
		static string GetConfigItem(string cfgItem, string scannerPort)
		{
			int hResult=0;
			// Allocates a 256-character buffer and tells the library the same size, so a value
			// longer than 256 characters cannot come back whole.
			StringBuilder strValue = new StringBuilder(256);
			hResult=ITCSCAN_GetBarcodeConfiguration( scannerPort, cfgItem, strValue, 256 );
			// If exceptions are off and the call fails, whatever the buffer holds is still
			// returned. Numeric getters pass that text to Convert.ToInt32, which throws
			// FormatException for text that is not a number.
			CheckSymbologySetOrGet(hResult);
			return( strValue.ToString() );
		}

		static void SetConfigItem(string aCfgItem, string value, string scannerPort)
		{
			int hResult=0;
			
			// Adds "=" only when it is missing, so "Code39.Enable=" and
			// "Code39.StartStopTransmission" both end up with exactly one "=" before the value.
			StringBuilder sb = new StringBuilder( aCfgItem );
			if ( !aCfgItem.EndsWith("=") )
				sb.Append("=");

			// The value is set as the text of a throwaway XML element and read back as InnerXml,
			// which escapes XML markup. Example: "A&B" is sent as "A&amp;B".
			System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
			System.Xml.XmlElement ele = doc.CreateElement( "temp" );
			ele.InnerText = value;
			sb.Append( ele.InnerXml );

			// The result goes through CheckSymbologySetOrGet, so a failed write raises only when
			// exceptions are enabled.
			hResult=ITCSCAN_SetBarcodeConfiguration( scannerPort, sb.ToString() );
			CheckSymbologySetOrGet(hResult);
		}

		//Enable or disable debug log for data mapper
		public void EnableDataMapperLog(bool LogStatus)
		{
			// Only the stored name is checked. The log setting applies whichever scanner this
			// instance targets.
			CheckSymbologyScannerName(_scannerPort);
			ITCSCAN_SetDataMapperLog(LogStatus);
		}
 
		//Selects attribute (setting) from configuration file. Configuration file path and name from configFileName.
		public void SetCfgValuesFromFile(string aFileName)
		{
			CheckSymbologyScannerName(_scannerPort);
			// The file name goes to the library without a scanner name, so this code does not
			// limit the file's settings to this instance's scanner. With exceptions on, -24 and
			// -26 produce the configuration-file messages.
			int hResult = ITCSCAN_SetBarcodeConfigurationFromFile(aFileName);
			CheckSymbologySetOrGet(hResult);
		}
		#endregion
	
		// Enables all symbologies
		public void EnableAll()
		{
			// Settings are applied one at a time, with no rollback.
			CheckSymbologyScannerName(_scannerPort);
			// This leading group is not wrapped in try/catch. With exceptions enabled, a failure
			// here stops the method, leaving earlier symbologies enabled and later ones unchanged.
			Code39.Enable= true;
			UPCEan.EnableUPCA= true;
			UPCEan.EnableUPCE= true;
			UPCEan.EnableEan8= true;
			UPCEan.EnableEan13= true;
			UPCEan.EnableUPCE1= true;
			// UPCEan and EanUPC are separate objects, and both get the same five flags.
			EanUPC.EnableUPCA= true;
			EanUPC.EnableUPCE= true;
			EanUPC.EnableEan8= true;
			EanUPC.EnableEan13= true;
			EanUPC.EnableUPCE1= true;
			Code128.Enable= true;
			// From here on most settings sit in their own try/catch that discards the exception,
			// so one rejected symbology does not stop the rest.
			try{ Code128.GS1_128= true;}
			catch(System.Exception e){ string s= e.Message; }
			Interleaved2Of5.Enable= true;
			Code93.Enable= true;
			Codabar.Enable= true;
			Code2Of5.Enable= true;
			Msi.Enable= true;
			Plessey.Enable= true;
			Code11.Enable= true;
			Matrix2Of5.Enable= true;
			Telepen.Enable = true;
			try{ Pdf417.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ MicroPDF417.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Maxicode.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Datamatrix.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ QrCode.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Rss14.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ GS1DataBarOmniDirectional.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ RssLimited.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ GS1DataBarLimited.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ RssExpanded.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ GS1DataBarExpanded.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ CodablockA.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ CodablockF.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ UccComposite.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			// Enable and EnableCompositeC are separate settings, each guarded on its own, so one
			// can succeed while the other fails.
			try{ UccComposite.EnableCompositeC= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ GS1Composite.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ GS1Composite.EnableGS1CompositeC= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Postnet.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Planet.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Bpo.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ CanadaPost.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ AustraliaPost.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ JapanPost.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ DutchPost.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Aztec.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Tlc39.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ SwedenPost.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Infomail.Enable= true; }
			catch(System.Exception e){ string s= e.Message; }
		}

   		// Disables all symbologies
		public void DisableAll()
		{
			// Mirrors EnableAll with false and the same split between guarded and unguarded calls.
			// A failure in an unguarded call, with exceptions on, leaves a partly disabled set.
			CheckSymbologyScannerName(_scannerPort);
			Code39.Enable= false;
			UPCEan.EnableUPCA=false;
			UPCEan.EnableUPCE=false;
			UPCEan.EnableEan8=false;
			UPCEan.EnableEan13=false;
			UPCEan.EnableUPCE1=false;
			EanUPC.EnableUPCA=false;
			EanUPC.EnableUPCE=false;
			EanUPC.EnableEan8=false;
			EanUPC.EnableEan13=false;
			EanUPC.EnableUPCE1=false;
			Code128.Enable= false;
			try{ Code128.GS1_128= false;}
			catch(System.Exception e){ string s= e.Message; }
			Interleaved2Of5.Enable= false;
			Code93.Enable= false;
			Codabar.Enable= false;
			Code2Of5.Enable= false;
			Msi.Enable= false;
			Plessey.Enable= false;
			Code11.Enable= false;
			Matrix2Of5.Enable= false;
			Telepen.Enable = false;
			try{ Pdf417.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ MicroPDF417.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Maxicode.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Datamatrix.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ QrCode.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Rss14.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ GS1DataBarOmniDirectional.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ RssLimited.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ GS1DataBarLimited.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ RssExpanded.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ GS1DataBarExpanded.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ CodablockA.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ CodablockF.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ UccComposite.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
            try{ UccComposite.EnableCompositeC= false; }
            catch(System.Exception e){ string s= e.Message; }
			try{ GS1Composite.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ GS1Composite.EnableGS1CompositeC= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Postnet.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Planet.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Bpo.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ CanadaPost.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ AustraliaPost.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ JapanPost.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ DutchPost.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Aztec.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Tlc39.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ SwedenPost.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
			try{ Infomail.Enable= false; }
			catch(System.Exception e){ string s= e.Message; }
		}
		
		#region CCODE39
		/// <summary>
		/// CCODE39 class contains all the properties releated to the symbology CODE39. 
		/// </summary>
		public class CCODE39
		{
			/// <summary>
			/// Every property below reads or writes an item named "Code39." plus the setting name,
			/// under this object's own scanner name.
			/// </summary>
			private string _scannerPort;
			public void setScannerPort(string scannerPort)
			{
				// The name is checked before it is assigned, so an invalid name leaves the
				// previous one in place.
				CheckSymbologyScannerName(scannerPort);
				_scannerPort=scannerPort;
			}
			
			public CCODE39(string scannerPort)
			{
				CheckSymbologyScannerName(scannerPort);
				_scannerPort=scannerPort;
				
			}
			/// <summary>
			/// Gets or sets whether or not this symbology should be enabled at the next device restart. Possible values are: true and false. Default value is true.
			///</summary>
			public bool Enable
			{
				get
				{
					CheckSymbologyScannerName(_scannerPort);
					string strValue=GetConfigItem("Code39.Enable",_scannerPort);
					// Only the exact string "1" maps to true. "0", an empty buffer or any other
					// text reads as false.
					if(strValue.CompareTo( "1" )==0)
						return true;
					else
						return false;
				}
				set
				{
					CheckSymbologyScannerName(_scannerPort);
					// Convert.ToInt32 turns true into 1 and false into 0, which matches the "1"
					// the getter checks for.
					int val = Convert.ToInt32(value);
					SetConfigItem( "Code39.Enable=",val.ToString(), _scannerPort  );
				}
			}
			public enum EFullAsciiConversion
			{
				/// <summary>
				/// Enum values are the numbers written to the configuration item. The setters
				/// range-check them numerically, which works only because each enum's values are
				/// contiguous.
				/// </summary>
				Disable=0x00,///Disables Full ASCII conversion.
				Enable=0x01,///Conversion is performed.
			}
			public enum EStartCharacter
			{
				/// <summary>
				/// This enum starts at 1, so the startCharacter setter rejects 0.
				/// </summary>
				DollarOnly=0x01,///S is used as the enable character.
				AsterickOnly=0x02,///* is used as the enable character.
				DollarAndAsterick=0x03,///Both $ and * are used interchangeably as the enable character.
			}
			public enum EVerifyCheckDigit
			{
				Disable=0x00,///Verification of the check digit is disabled (default).
				Modulo43=0x01,///Verification is performed by taking the sum of the character values modulo 43, and comparing the remainder to the character value according to the basic (Mod 43) algorithm.
				FrenchCip=0x02,///Verification is performed using the French CIP algorithm.
				ItalianCpi=0x03,///Verification is performed using the Italian CPI algorithm.
			}
			public enum EReadingRange
			{
				Normal=0x00,///Read all barcodes.
				Extended=0x01,///Read all barcodes.If this option is selected some fo the decoder speed will be sacrificed to allow for the extended codes to be read.The X-mode code 39 scanner is supported.
			}
			public enum EReadingTolerance
			{
				High=0x00,
				Medium=0x01,
				Low=0x02,
			}
			public enum ELengthMode
			{
				Length1Minimum=0x00,///A minimum length has to be defined
				Lengths1_2_3Fixed=0x01,///All lengths have to be defined for reading
				Length1_minimum_Length2_maximum=0x02,///Length1 is minimum and Length2 is maximun length
			}
			public enum ESymbologyId
			{
				Disable=0x00,///Symbology id cannotbe read. if this value is selected, user cannot read symbology id.
				AIMISO_IECStandard=0x01,///Aiming standard will be used.
				UserDefined=0x02,///User defined, character size should be 1 to 4 and write capital letters, ex) J0.
			}
			/// <summary>
			/// Gets or sets whether full ASCII conversion should be performed. 
			/// </summary>
			public EFullAsciiConversion fullAsciiConversion
			{
				get
				{
					CheckSymbologyScannerName(_scannerPort);
					int dataItem=0;
					string strValue=GetConfigItem("Code39.FullAsciiConversion",_scannerPort);
					// The number read is cast to the enum without a range check. Example: a stored
					// 7 comes back as an unnamed EFullAsciiConversion value.
					dataItem=Convert.ToInt32(strValue);
					return (EFullAsciiConversion)dataItem;
				}
				set
				{
					CheckSymbologyScannerName(_scannerPort);
					int val =(int)value;
					// C# enums hold any int, so a value such as (EFullAsciiConversion)2 can reach
					// this check and be rejected here.
					if ( val > (int) EFullAsciiConversion.Enable ||
						val < (int) EFullAsciiConversion.Disable )
					{
						// Reports COMPLIMITATION (-20), which throws "Exception, invalid input
						// value" only when exceptions are enabled. Either way, the return below
						// skips the write.
						CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.COMPLIMITATION);
						return;
					}
					else
					{
						int dataItem = Convert.ToInt32(value);
						SetConfigItem( "Code39.FullAsciiConversion=",dataItem.ToString(), _scannerPort  );
					}
				}
			}
			/// <summary>
			/// Gets or sets whether start stop Transmission should be performed. ValueTrue - The character will be sent, and False - The character will not be sent.
			/// </summary>
			public bool StartStopTransmission
			{
				get
				{
					CheckSymbologyScannerName(_scannerPort);
					string strValue=GetConfigItem("Code39.StartStopTransmission",_scannerPort);
					if(strValue.CompareTo( "1" )==0)
						return true;
					else
						return false;
				}
				set
				{
					CheckSymbologyScannerName(_scannerPort);
					int val = Convert.ToInt32(value);
					// The item name has no trailing "="; SetConfigItem adds one.
					SetConfigItem( "Code39.StartStopTransmission",val.ToString(), _scannerPort  );
				}
			}
			/// <summary>
			/// Gets or sets which Start character is used as the enable character. 
			/// </summary>
			public EStartCharacter startCharacter
			{
				get
				{
					CheckSymbologyScannerName(_scannerPort);
					int dataItem=0;
					string strValue=GetConfigItem("Code39.StartCharacter",_scannerPort);
					dataItem=Convert.ToInt32(strValue);
					return (EStartCharacter)dataItem;
				}
				set
				{
					CheckSymbologyScannerName(_scannerPort);
					int val =(int)value;
					// Accepts 1 to 3. Example: 0 and 4 are both rejected.
					if ( val > (int) EStartCharacter.DollarAndAsterick ||
						val < (int) EStartCharacter.DollarOnly )
					{
						CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.COMPLIMITATION);
						return;
					}
					else
					{
						int dataItem = Convert.ToInt32(value);
						SetConfigItem( "Code39.StartCharacter=",dataItem.ToString(), _scannerPort  );
					}
				}
			}
			/// <summary>
			/// Gets or sets whether verification of the check digit should be performed. 
			/// </summary>
			public EVerifyCheckDigit verifyCheckDigit
			{
				get
				{
					CheckSymbologyScannerName(_scannerPort);
					int dataItem=0;
					string strValue=GetConfigItem("Code39.VerifyCheckDigit",_scannerPort);
					dataItem=Convert.ToInt32(strValue);
					return (EVerifyCheckDigit)dataItem;
				}
				set
				{
					CheckSymbologyScannerName(_scannerPort);
					int val =(int)value;
					// Accepts 0 to 3, from Disable through ItalianCpi.
					if ( val > (int) EVerifyCheckDigit.ItalianCpi ||
						val < (int) EVerifyCheckDigit.Disable )
					{
						CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.COMPLIMITATION);
						return;
					}
					else
					{
						int dataItem = Convert.ToInt32(value);
						SetConfigItem( "Code39.VerifyCheckDigit=",dataItem.ToString(), _scannerPort  );
					}
				}
			}

			/// <summary>
			/// Gets or sets whether Transmit check digit of the check digit should be performed. 
			/// </summary>
			public bool TransmitCheckDigit
			{
				get
				{
					CheckSymbologyScannerName(_scannerPort);
					string strValue=GetConfigItem("Code39.TransmitCheckDigit",_scannerPort);
					if(strValue.CompareTo( "1" )==0)
						return true;
					else
						return false;
				}
				set
				{
					CheckSymbologyScannerName(_scannerPort);
					int val = Convert.ToInt32(value);
					SetConfigItem( "Code39.TransmitCheckDigit=",val.ToString(), _scannerPort  );
				}
			}
			/// <summary>
			/// Gets or sets whether or nOt the normal or extended X-mode should be read.    
			/// </summary>
			public EReadingRange readingRange
			{
				get
				{
					CheckSymbologyScannerName(_scannerPort);
					int dataItem=0;
					string strValue=GetConfigItem("Code39.ReadingRange",_scannerPort);
					dataItem=Convert.ToInt32(strValue);
					return (EReadingRange)dataItem;
				}
				set
				{
					CheckSymbologyScannerName(_scannerPort);
					int val =(int)value;
					// Accepts only 0 and 1.
					if ( val > (int) EReadingRange.Extended ||
						val < (int) EReadingRange.Normal )
					{
						CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.COMPLIMITATION);
						return;
					}
					else
					{
						int dataItem = Convert.ToInt32(value);
						SetConfigItem( "Code39.ReadingRange=",dataItem.ToString(), _scannerPort  );
					}
				}
			}
			/// <summary>
			/// Gets or sets whether or not a High,Medium, Low tolerance of the elements of the Code 39 symbols should be maind.   
			/// </summary>
			public EReadingTolerance readingTolerance
			{
				get
				{
					CheckSymbologyScannerName(_scannerPort);
					int dataItem=0;
					string strValue=GetConfigItem("Code39.ReadingTolerance",_scannerPort);
					dataItem=Convert.ToInt32(strValue);
					return (EReadingTolerance)dataItem;
				}
				set
				{
					CheckSymbologyScannerName(_scannerPort);
					int val =(int)value;
					// High is 0 and Low is 2, so the check reads as greater than Low or less than
					// High. Example: 3 is rejected.
					if ( val > (int) EReadingTolerance.Low ||
						val < (int) EReadingTolerance.High )
					{
						CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.COMPLIMITATION);
						return;
					}
					else
					{
						int dataItem = Convert.ToInt32(value);
						SetConfigItem( "Code39.ReadingTolerance=",dataItem.ToString(), _scannerPort  );
					}
				}
			}

			/// <summary>
			/// Gets or sets whether length of the input digit should be defined in three ways.    
			/// </summary>
			public ELengthMode lengthMode
			{
				get
				{
					CheckSymbologyScannerName(_scannerPort);
					int dataItem=0;
					string strValue=GetConfigItem("Code39.LengthMode",_scannerPort);
					dataItem=Convert.ToInt32(strValue);
					return (ELengthMode)dataItem;
				}
				set
				{
					CheckSymbologyScannerName(_scannerPort);
					int val =(int)value;
					// Accepts 0 to 2. The mode only selects how Length1 to Length3 are read; it
					// does not check them.
					if ( val > (int) ELengthMode.Length1_minimum_Length2_maximum ||
						val < (int) ELengthMode.Length1Minimum )
					{
						CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.COMPLIMITATION);
						return;
					}
					else
					{
						int dataItem = Convert.ToInt32(value);
						SetConfigItem( "Code39.LengthMode=",dataItem.ToString(), _scannerPort  );
					}
				}
			}
			/// <summary>
			/// Gets or sets the length or minimum length of the input digit of the Code 39 symbols can have. 
			/// </summary>
			public int length1
			{
				get
				{
					CheckSymbologyScannerName(_scannerPort);
					int dataItem=0;
					string strValue=GetConfigItem("Code39.Length1",_scannerPort);
					dataItem=Convert.ToInt32(strValue);
					return dataItem;
				}
				set
				{
					CheckSymbologyScannerName(_scannerPort);
					// Accepts 0 to 255 inclusive. Example: 300 or -1 reports
					// MAXMINCHECKREQUIREMENT (-12), "allow value 0 - 255", and nothing is written.
					// The value is not compared with length2 or length3.
					if ( value > 255 ||
						value < 0 )
					{
						CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					else
					{
						SetConfigItem( "Code39.Length1=",value.ToString(), _scannerPort  );
					}
				}
			}
			/// <summary>
			/// Gets or sets the maximum length of the input digit of the Code 39 symbols can have. 
			/// </summary>
			public int length2
			{
				get
				{
					CheckSymbologyScannerName(_scannerPort);
					int dataItem=0;
					string strValue=GetConfigItem("Code39.Length2",_scannerPort);
					dataItem=Convert.ToInt32(strValue);
					return dataItem;
				}
				set
				{
					CheckSymbologyScannerName(_scannerPort);
					// Same 0 to 255 range as length1.
					if ( value > 255 ||
						value < 0 )
					{
						CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					else
					{
						SetConfigItem( "Code39.Length2=",value.ToString(), _scannerPort  );
					}
				}
			}
			/// <summary>
			/// Gets or sets the another length of the input digit of the Code 39 symbols can have.
			/// </summary>
			public int length3
			{
				get
				{
					CheckSymbologyScannerName(_scannerPort);
					int dataItem=0;
					string strValue=GetConfigItem("Code39.Length3",_scannerPort);
					dataItem=Convert.ToInt32(strValue);
					return dataItem;
				}
				set
				{
					CheckSymbologyScannerName(_scannerPort);
					// Same 0 to 255 range as length1.
					if ( value > 255 ||
						value < 0 )
					{
						CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}
					else
					{
						SetConfigItem( "Code39.Length3=",value.ToString(), _scannerPort  );
					}
				}
			}
			/// <summary>
			/// Gets or sets whether or not and how to use the symbology id.    
			/// </summary>
			public ESymbologyId symbologyId
			{
				get
				{
					CheckSymbologyScannerName(_scannerPort);
					int dataItem=0;
					string strValue=GetConfigItem("Code39.SymbologyId",_scannerPort);
					// A stored "N" reads as 0, Disable. Any other non-numeric text reaches
					// Convert.ToInt32 and throws FormatException.
					if (strValue != "N")
						dataItem=Convert.ToInt32(strValue);
					return (ESymbologyId)dataItem;
				}
				set
				{
					CheckSymbologyScannerName(_scannerPort);
					int val =(int)value;
					// Accepts 0 to 2, from Disable through UserDefined.
					if ( val > (int) ESymbologyId.UserDefined ||
						val < (int) ESymbologyId.Disable )
					{
						CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.COMPLIMITATION);
						return;
					}
					else
					{
						int dataItem = Convert.ToInt32(value);
						SetConfigItem( "Code39.SymbologyId=",dataItem.ToString(), _scannerPort  );
					}
				}
			}
			/// <summary>
			/// Gets or sets the user defined symbology id can have.
			/// </summary>
			public string UserDefinedSymbologyId
			{
				get
				{
					CheckSymbologyScannerName(_scannerPort);
					return GetConfigItem("Code39.UserDefinedSymbologyId",_scannerPort);
				}
				set
				{
					CheckSymbologyScannerName(_scannerPort);
					// The limit is four characters, counted before SetConfigItem escapes XML
					// markup. With exceptions enabled, a longer value throws "Exception, allow max
					// 4 ASCII characters".
					if ( value.Length > 4)
					{
						CheckSymbologySetOrGet( (int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
					}
					// The value passes through SetConfigItem's XML escaping, so "&" reaches the
					// library as "&amp;".
					SetConfigItem( "Code39.UserDefinedSymbologyId=",value, _scannerPort);
				}
			}
		}
		#endregion
		#region CUPCEAN
		/// <summary>
		/// CUPCEAN class contains all the properties releated to the symbology UPCEAN. 
		/// </summary>
		public partial class CUPCEAN
		{
			/// <summary>
			/// This part of CUPCEAN holds only the scanner name and its setter, which the
			/// CSymbology.scannerPort setter calls.
			/// </summary>
			private string _scannerPort;
			public void setScannerPort(string scannerPort)
			{
				CheckSymbologyScannerName(scannerPort);
				_scannerPort=scannerPort;
			}
		}
		#endregion
	}
}
