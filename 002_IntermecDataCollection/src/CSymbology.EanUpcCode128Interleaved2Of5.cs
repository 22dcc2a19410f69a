namespace Intermec.DataCollection 
{
	using System;
	
	using Intermec.DataCollection;
	/// <summary>
	/// 
	///     Represents all the read and write methods to get or set all the configuration 
	///     items from the Intermec.DataCollection.CSymbology Class 
	///     
	/// <br><br><p><b>Requirements</b></p>                
	///      <p><b>Namespace: </b> <see cref='Intermec.DataCollection'/>
	///                  <br><b>Module: </b> DataCollection.CSymbology.cs (wraps the Symbology library)</br>
	///      <br><b>Platforms: </b>PC and all Win CE.NET powered devices</br>
	///      <br><b>Operating System: </b>Win32, Windows CE.NET</br>
	///      <br><b>Supported Devices: </b>PC, All Windows CE .NET devices</br>
	///      <br><b>.NET Compact Framework Runtime: </b> 1.0 for Pocket PC 2003</br>
	///  
	/// <br><br><b>See Also</b></br>                                                       
	///   <b> </b> <see cref='Intermec.DataCollection.CSymbology'/>
	///</p>
	///</summary>
	public partial class CSymbology {

		/// <summary>
		///   <p><br>Represents all read or write methods to get or set all the configuration items 
		///     in the <see cref='Intermec.DataCollection.CSymbology.CEANUPC'/> class.</br>
		///   </summary>
		/// </p>
		///<br><p><b>Requirements</b></p></br>
		///<p><b>Namespace: </b> <see cref='Intermec.DataCollection'/></i><br>
		///<b>Module: </b>DataCollection.CSymbology.cs (wraps the Symbology library)</br>
		///<br><b>Platforms: </b>PC and all Win CE.NET powered devices</br>
		///<br><b>Operating System: </b>Win32, Windows CE.NET</br>
		///<br><b>Supported Devices: </b>PC, All Windows CE .NET devices</br>
		///<br><b>.NET Compact Framework Runtime: </b> 1.0 for Pocket PC 2003</br></p>
		///<br><b>See Also</b></br>
		///<p><b> </b> <see cref='Intermec.DataCollection.CSymbology'/></p>
		public partial class CEANUPC 
		{
			/// <summary>
			/// 
			///     Enables or disables ISMN conversion for EAN-13 symbols.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Enabled</c> </p>
			/// <p>This method gets or sets the UPCEAN.IsmnConversionForEan13 configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of IsmnConversionForEan13 configuration item is "1" and ISMN conversion is enabled.  
			/// If false, the value of IsmnConversionForEan13 configuration item is "0" and ISMN conversion is disabled.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool IsmnConversionForEan13
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					

					string tmpVal = CSymbology.GetConfigItem("UPCEAN.IsmnConversionForEan13", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("UPCEAN.IsmnConversionForEan13" + "=", 
						x.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Enables or disables ISSN conversion for EAN-13 symbols.  Use to get 
			///     or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Enabled</c> </p>
			/// <p>This method gets or sets the UPCEAN.IssnConversionForEan13 configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of IssnConversionForEan13 configuration item is "1" and ISSN conversion is enabled.  
			/// If false, the value of IssnConversionForEan13 configuration item is "0" and ISSN conversion is disabled.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool IssnConversionForEan13
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					

					string tmpVal = CSymbology.GetConfigItem("UPCEAN.IssnConversionForEan13", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("UPCEAN.IssnConversionForEan13" + "=", 
						x.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Enables or disables GTIN Compliance.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Enabled</c> </p>
			/// <p>This method gets or sets the UPCEAN.GtinCompliant configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of GtinCompliant configuration item is "1" and GTIN compliance is enabled.  
			/// If false, the value of GtinCompliant configuration item is "0" and GTIN compliance is disabled.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool GtinCompliant
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					

					string tmpVal = CSymbology.GetConfigItem("UPCEAN.GtinCompliant", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("UPCEAN.GtinCompliant" + "=", 
						x.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Enables or disables UPC-A symbology.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Enabled</c> </p>
			/// <p>This method gets or sets the UPCEAN.UPCASymbologyId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Possible values are: <br><list type="bullet">
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CEANUPC.EUPCASymbologyId.Disable'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CEANUPC.EUPCASymbologyId.AIMISO_IECStandard'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CEANUPC.EUPCASymbologyId.UserDefined'/>
			/// 
			/// </item>
			/// </list></br>UPCASymbologyId configuration item is equal to 
			/// provided EUPCASymbologyId value.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public EUPCASymbologyId uPCASymbologyId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("UPCEAN.UPCASymbologyId", 
						_scannerPort);

					if(val != "N") // does not support
					{
						x = Convert.ToInt32(val);
					}
					return (EUPCASymbologyId)x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					int x = (int)value;
					if(x > 2 || x < 0)     
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("UPCEAN.UPCASymbologyId" + "=", 
						val.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls the User Defined Symbology ID value for UPC-A symbology.  Use 
			///     to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>"`u"</c> </p>
			/// <p>This method gets or sets the UPCEAN.UPCAUserDefinedSymId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Value must be a string.  UPCAUserDefinedSymId configuration item is equal 
			/// to the specified string.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public string UPCAUserDefinedSymId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string val = CSymbology.GetConfigItem("UPCEAN.UPCAUserDefinedSymId", 
						_scannerPort);

					//no checking is called here since we will get string "N"

					return val;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					if(value.Length > 4)     //up to 4 characters in this field
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
					}
					CSymbology.SetConfigItem("UPCEAN.UPCAUserDefinedSymId" + "=", 
						value, _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Enables or disables UPC-E0 symbology.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Enabled</c> </p>
			/// <p>This method gets or sets the UPCEAN.UPCESymbologyId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Possible values are: <br><list type="bullet">
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CEANUPC.EUPCESymbologyId.Disable'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CEANUPC.EUPCESymbologyId.AIMISO_IECStandard'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CEANUPC.EUPCESymbologyId.UserDefined'/>
			/// 
			/// </item>
			/// </list></br>UPCESymbologyId configuration item is equal to 
			/// provided EUPCESymbologyId value.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public EUPCESymbologyId uPCESymbologyId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					int x = 0;
					string val = CSymbology.GetConfigItem("UPCEAN.UPCESymbologyId", 
						_scannerPort);

					if(val != "N") // does not support
					{
						x = Convert.ToInt32(val);
					}
					return (EUPCESymbologyId)x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					int x = (int)value;
					if(x > 2 || x < 0)     
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("UPCEAN.UPCESymbologyId" + "=", 
						val.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls the User Defined Symbology ID value for UPC-E0 symbology.  Use 
			///     to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>"`v"</c> </p>
			/// <p>This method gets or sets the UPCEAN.UPCEUserDefinedSymId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Value must be a string.  UPCEUserDefinedSymId configuration item is equal 
			/// to the specified string.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public string UPCEUserDefinedSymId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string val = CSymbology.GetConfigItem("UPCEAN.UPCEUserDefinedSymId", 
						_scannerPort);

					//no checking is called here since we will get string "N"

					return val;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					if(value.Length > 4)     //up to 4 characters in this field
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
					}
					CSymbology.SetConfigItem("UPCEAN.UPCEUserDefinedSymId" + "=", 
						value, _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Enables or disables EAN-8/JAN-8 symbology.  Use to get or set the configuration 
			///     item.
			///   
			/// <br>
			/// <p>Default value: <c>Enabled</c> </p>
			/// <p>This method gets or sets the UPCEAN.Ean8SymbologyId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Possible values are: <br><list type="bullet">
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CEANUPC.EEan8SymbologyId.Disable'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CEANUPC.EEan8SymbologyId.AIMISO_IECStandard'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CEANUPC.EEan8SymbologyId.UserDefined'/>
			/// 
			/// </item>
			/// </list></br>Ean8SymbologyId configuration item is equal to 
			/// provided EEan8SymbologyId value.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public EEan8SymbologyId ean8SymbologyId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("UPCEAN.Ean8SymbologyId", 
						_scannerPort);

					if(val != "N") // does not support
					{
						x = Convert.ToInt32(val);
					}
					return (EEan8SymbologyId)x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					int x = (int)value;
					if(x > 2 || x < 0)     
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("UPCEAN.Ean8SymbologyId" + "=", 
						val.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls the User Defined Symbology ID value EAN-8/JAN-8 symbology.  Use to get 
			///     or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>"`w"</c> </p>
			/// <p>This method gets or sets the UPCEAN.Ean8UserDefinedSymId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Value must be a string.  Ean8UserDefinedSymId configuration item is equal to 
			/// the specified string.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public string Ean8UserDefinedSymId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string val = CSymbology.GetConfigItem("UPCEAN.Ean8UserDefinedSymId", 
						_scannerPort);

					//no checking is called here since we will get string "N"

					return val;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					if(value.Length > 4)     //up to 4 characters in this field
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
					}
					CSymbology.SetConfigItem("UPCEAN.Ean8UserDefinedSymId" + "=", 
						value, _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Enables or disables EAN-13/JAN-13 symbology.  Use to get or set the configuration 
			///     item.
			///   
			/// <br>
			/// <p>Default value: <c>Enabled</c> </p>
			/// <p>This method gets or sets the UPCEAN.Ean13SymbologyId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Possible values are: <br><list type="bullet">
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CEANUPC.EEan13SymbologyId.Disable'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CEANUPC.EEan13SymbologyId.AIMISO_IECStandard'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CEANUPC.EEan13SymbologyId.UserDefined'/>
			/// 
			/// </item>
			/// </list></br>Ean13SymbologyId configuration item is equal to 
			/// provided EEan13SymbologyId value.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public EEan13SymbologyId ean13SymbologyId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("UPCEAN.Ean13SymbologyId", 
						_scannerPort);

					if(val != "N") // does not support
					{
						x = Convert.ToInt32(val);
					}
					return (EEan13SymbologyId)x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					int x = (int)value;
					if(x > 2 || x < 0)     
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("UPCEAN.Ean13SymbologyId" + "=", 
						val.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls the User Defined Symbology ID value for EAN-13/JAN-13 symbology.  
			///     Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>"`x"</c> </p>
			/// <p>This method gets or sets the UPCEAN.Ean13UserDefinedSymId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Value must be a string.  Ean13UserDefinedSymId configuration item is equal to 
			/// the specified string.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public string Ean13UserDefinedSymId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string val = CSymbology.GetConfigItem("UPCEAN.Ean13UserDefinedSymId", 
						_scannerPort);

					//no checking is called here since we will get string "N"

					return val;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					if(value.Length > 4)     //up to 4 characters in this field
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
					}
					CSymbology.SetConfigItem("UPCEAN.Ean13UserDefinedSymId" + "=", 
						value, _scannerPort);
				}
			}

			/// <summary>
			/// 
			///     Enum defining values for EAN-8/JAN-8 symbology.
			///   
			/// <br>
			/// <p>Default value: <c>AIMISO_IECStandard</c> </p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC.EEan8SymbologyId'/>
			///	</c></p>
			///</summary>
			public enum EEan8SymbologyId 
			{
				/// <summary>
				///   Disables the symbology
				/// </summary>
				Disable = 0,
				/// <summary>
				///   Enables the symbology but ID is assigned based on AIM or ISO Technical 
				///   Standard
				/// </summary>
				AIMISO_IECStandard = 1,
				/// <summary>
				///   Enables the symbology and the ID is assigned by user.
				/// </summary>
				UserDefined = 2
			};
			
			/// <summary>
			/// 
			///     Enum defining values for EAN-13/JAN-13 symbology.
			///   
			/// <br>
			/// <p>Default value: <c>AIMISO_IECStandard</c> </p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC.EEan13SymbologyId'/>
			///	</c></p>
			///</summary>
			public enum EEan13SymbologyId 
			{
				/// <summary>
				///   Disables the symbology
				/// </summary>
				Disable = 0,
				/// <summary>
				///   Enables the symbology but ID is assigned based on AIM or ISO Technical 
				///   Standard
				/// </summary>
				AIMISO_IECStandard = 1,
				/// <summary>
				///   Enables the symbology and the ID is assigned by user.
				/// </summary>
				UserDefined = 2
			};

			/// <summary>
			/// 
			///     Enum defining values for UPC-A symbology.
			///   
			/// <br>
			/// <p>Default value: <c>AIMISO_IECStandard</c> </p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC.EUPCASymbologyId'/>
			///	</c></p>
			///</summary>
			public enum EUPCASymbologyId 
			{
				/// <summary>
				///   Disables the symbology
				/// </summary>
				Disable = 0,
				/// <summary>
				///   Enables the symbology but ID is assigned based on AIM or ISO Technical 
				///   Standard
				/// </summary>
				AIMISO_IECStandard = 1,
				/// <summary>
				///   Enables the symbology and the ID is assigned by user.
				/// </summary>
				UserDefined = 2
			};

			/// <summary>
			/// 
			///     Enum defining values for UPC-E0 symbology.
			///   
			/// <br>
			/// <p>Default value: <c>AIMISO_IECStandard</c> </p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC.EUPCESymbologyId'/>
			///	</c></p>
			///</summary>
			public enum EUPCESymbologyId 
			{
				/// <summary>
				///   Disables the symbology
				/// </summary>
				Disable = 0,
				/// <summary>
				///   Enables the symbology but ID is assigned based on AIM or ISO Technical 
				///   Standard
				/// </summary>
				AIMISO_IECStandard = 1,
				/// <summary>
				///   Enables the symbology and the ID is assigned by user.
				/// </summary>
				UserDefined = 2
			};

			/// <summary>
			/// 
			///     Enum defining values for UPC/EAN add-on symbology.
			///   
			/// <br>
			/// <p>Default value: <c>TransmitIfFound</c> </p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CEANUPC.EAddOnDigits'/>
			///	</c></p>
			///</summary>
			public enum EAddOnDigits 
			{
				TransmitIfFound = 0,
				ControlledByAddOnDigits = 1
			};
		}
		
		/// <summary>
		///   <p><i>Represents all read or write methods to get or set all the configuration items in 
		///     the <see cref='Intermec.DataCollection.CSymbology.CCODE128'/> class.</i>
		///   </summary>
		/// </p>
		///<br><p><b>Requirements</b></p></br>
		///<p><b>Namespace: </b> <see cref='Intermec.DataCollection'/></i><br>
		///<b>Module: </b>DataCollection.CSymbology.cs (wraps the Symbology library)</br>
		///<br><b>Platforms: </b>PC and all Win CE.NET powered devices</br>
		///<br><b>Operating System: </b>Win32, Windows CE.NET</br>
		///<br><b>Supported Devices: </b>PC, All Windows CE .NET devices</br>
		///<br><b>.NET Compact Framework Runtime: </b> 1.0 for Pocket PC 2003</br></p>
		///<br><b>See Also</b></br>
		///<p><b> </b> <see cref='Intermec.DataCollection.CSymbology'/></p>
		public class CCODE128 
		{
			private string _scannerPort;
			/// <summary>
			/// 
			///    Sets the scanner to use for configuring the <see cref='Intermec.DataCollection.CSymbology.CCODE128'/>			
			/// 
			/// <param name="scannerPort">
			///     Scanner device to target.
			/// </param> 
			/// </summary>
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the scanner device is invalid.
			/// </exception>			
			public void setScannerPort(string scannerPort)
			{
				CSymbology.CheckSymbologyScannerName(scannerPort);
				_scannerPort = scannerPort;
			}
			
			/// <summary>
			/// 
			///     Represents the methods to get or set all the configuration items for 
			///     <see cref='Intermec.DataCollection.CSymbology.CCODE128'/> class.
			///     
			/// <br><p><b>Example</b></p> <see cref = 'Intermec.DataCollection.CSymbology.ns-doc:CCODE128_ex1'/>
			/// 
			/// <br><b>See Also</b></br>
			///     <p><see cref='Intermec.DataCollection.CSymbology.CCODE128'/></p>
			/// 
			/// 
			/// <param name="scannerPort">
			///     Scanner device to target.
			/// </param> 
			/// </summary>
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the scanner device is invalid.
			/// </exception>			
			public CCODE128(string scannerPort) 
			{
				CSymbology.CheckSymbologyScannerName(scannerPort);
				_scannerPort = scannerPort;
			}
			
			/// <summary>
			/// 
			///     Enables or disables Code 128 symbology.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Enabled</c> </p>
			/// <p>This method gets or sets the Code128.Enable configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of Enable configuration item is "1" and Code 128 symbology are enabled.  
			/// If false, the value of Enable configuration item is "0" and Code 128 symbology are disabled.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool Enable
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string tmpVal = CSymbology.GetConfigItem("Code128.Enable", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.Enable" + "=", 
						x.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Similar to the UK/EAN 128 symbology.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Disabled</c> </p>
			/// <p>This method gets or sets the Code128.Ean128 configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of Ean128 configuration item is "1" and UK/EAN 128 symbologies 
			/// are enabled.  If false, the value of Ean128 configuration item is "0" and UK/EAN 
			/// 128 symbologies are disabled.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool Ean128
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string tmpVal = CSymbology.GetConfigItem("Code128.Ean128", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.Ean128" + "=", 
						x.ToString(), _scannerPort);
				}
			}
			
			
			
			/// <summary>
			/// 
			///     Similar to the UCC/EAN-128 symbology.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Disabled</c> </p>
			/// <p>This method gets or sets the Code128.Ean128 configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of Ean128 configuration item is "1" and UCC/EAN-128 symbologies 
			/// are enabled.  If false, the value of Ean128 configuration item is "0" and UCC/EAN-128 
			/// symbologies are disabled.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool GS1_128
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string tmpVal = CSymbology.GetConfigItem("Code128.Ean128", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.Ean128" + "=", 
						x.ToString(), _scannerPort);
				}
			}
			
			
			/// <summary>
			/// 
			///     Specifies whether the AIM Identifier ("]C1") is transmitted before the barcode 
			///     data.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Disabled</c> </p>
			/// <p>This method gets or sets the Code128.Ean128Identifier configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of Ean128Identifier configuration item is "1" and the AIM 
			/// Identifier is transmitted.  If false, the value of Ean128Identifier configuration 
			/// item is "0" and the AIM Identifier is not transmitted.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool Ean128Identifier
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string tmpVal = CSymbology.GetConfigItem("Code128.Ean128Identifier", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.Ean128Identifier" + "=", 
						x.ToString(), _scannerPort);
				}
			}
			
			
			
			/// <summary>
			/// 
			///     Specifies whether the AIM Identifier ("]C1") is transmitted before the barcode 
			///     data.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Disabled</c> </p>
			/// <p>This method gets or sets the Code128.Ean128Identifier configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of Ean128Identifier configuration item is "1" and the AIM 
			/// Identifier is transmitted.  If false, the value of Ean128Identifier configuration 
			/// item is "0" and the AIM Identifier is not transmitted.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool GS1_128Identifier
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string tmpVal = CSymbology.GetConfigItem("Code128.Ean128Identifier", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.Ean128Identifier" + "=", 
						x.ToString(), _scannerPort);
				}
			}
			
			
			
			/// <summary>
			/// 
			///     Decode ISBT 128 labels encoded in standard Code 128.  Use to get or set the 
			///     configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Disabled</c> </p>
			/// <p>This method gets or sets the Code128.Isbt128 configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of Isbt128 configuration item is "1" and decoding ISBT 128 labels 
			/// are enabled.  If false, the value of Isbt128 configuration item is "0" and decoding 
			/// ISBT 128 labels are disabled.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool ISBT128
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string tmpVal = CSymbology.GetConfigItem("Code128.Isbt128", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.Isbt128" + "=", 
						x.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Enum defining values for Code 128 Isbt concatenation.
			///   
			/// <br>
			/// <p>Default value: <c>ConcatOrSingleCodes</c> </p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128.EISBTConcatTrans'/>
			///	</c></p>
			///</summary>
			public enum EISBTConcatTrans 
			{
				/// <summary>
				///   Transmit all concatenated ISBT codes, or discard the data (if you enable 
				///   ConcatenateIsbtCodes and the symbol is Isbt-128)
				/// </summary>
				Disable = 0,
				/// <summary>
				///   Decode and send concatenated ISBT codes; don't process single ISBT codes
				/// </summary>
				ConcatenatedCodes = 1,
				/// <summary>
				///   Decode and send either complete concatenated ISBT codes, or any truncated 
				///   symbol once the reader has attempted to get the rest of the symbol
				/// </summary>
				ConcatOrSingleCodes = 2
			};

			/// <summary>
			/// 
			///     Controls how concatenated ISBT codes are transmitted.  Use to get or set the 
			///     configuration item.
			///   
			/// <br>
			/// <p>This method gets or sets the Code128.IsbtConcat_Trans_ configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Possible values are: <br><list type="bullet">
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CCODE128.EISBTConcatTrans.Disable'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CCODE128.EISBTConcatTrans.ConcatenatedCodes'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CCODE128.EISBTConcatTrans.ConcatOrSingleCodes'/>
			/// 
			/// </item>
			/// </list></br>IsbtConcat_Trans_ configuration item is equal to 
			/// provided EISBTConcatTrans value.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public EISBTConcatTrans isbtConcatTrans
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Code128.IsbtConcat_Trans_", 
						_scannerPort);

					x = Convert.ToInt32(val);

					return (EISBTConcatTrans)x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					int x = (int)value;
					if(x > 2 || x < 0)     
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.IsbtConcat_Trans_" + "=", 
						val.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Enables or disables concatenation of ISBT Code 128 symbols.  Use to get or set the 
			///     configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Enabled</c> </p>
			/// <p>This method gets or sets the Code128.ConcatenateIsbtCodes configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of ConcatenateIsbtCodes configuration item is "1" and concatenation 
			/// of ISBT Code 128 symbologies are enabled.  If false, the value of ConcatenateIsbtCodes 
			/// configuration item is "0" and concatenation of ISBT Code 128 symbologies are disabled.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool ConcatenateISBTCodes
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string tmpVal = CSymbology.GetConfigItem("Code128.ConcatenateIsbtCodes", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.ConcatenateIsbtCodes" + "=", 
						x.ToString(), _scannerPort);
				}
			}

			/// <summary>
			/// 
			///     Enables or disables GTIN Compliance.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Enabled</c> </p>
			/// <p>This method gets or sets the Code128.GTINcompliant configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of GTINcompliant configuration item is "1" and GTIN compliance 
			/// is enabled.  If false, the value of GTINcompliant configuration item is "0" and 
			/// GTIN compliance is disabled.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool GTINcompliant
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string tmpVal = CSymbology.GetConfigItem("Code128.GTINcompliant", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.GTINcompliant" + "=", 
						x.ToString(), _scannerPort);
				}
			}

			/// <summary>
			/// 
			///     Enum defining values for Code 128 Check Digit Verify.
			///   
			/// <br>
			/// <p>Default value: <c>Disable</c> </p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128.ECheckDigitVerify'/>
			///	</c></p>
			///</summary>
			public enum ECheckDigitVerify 
			{
				/// <summary>
				///   Disables check digit verification
				/// </summary>
				Disable = 0,
				/// <summary>
				///   Check to see if French CIP code is enabled
				/// </summary>
				FrenchCip = 1
			};

			/// <summary>
			/// 
			///     Controls check digit verification for Code 128.  Use to get or set the 
			///     configuration item.
			///   
			/// <br>
			/// <p>This method gets or sets the Code128.CheckDigitVerify configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Possible values are: <br><list type="bullet">
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CCODE128.ECheckDigitVerify.Disable'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CCODE128.ECheckDigitVerify.FrenchCip'/>
			/// 
			/// </item>
			/// </list></br>CheckDigitVerify configuration item is equal to 
			/// provided ECheckDigitVerify value.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public ECheckDigitVerify checkDigitVerify
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Code128.CheckDigitVerify", 
						_scannerPort);

					x = Convert.ToInt32(val);

					return (ECheckDigitVerify)x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					int x = (int)value;
					if(x > 1 || x < 0)     
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.CheckDigitVerify" + "=", 
						val.ToString(), _scannerPort);
				}
			}

			/// <summary>
			/// 
			///     Represents the values for Code 128 reader tolerance.
			///   
			/// </summary>
			public enum EReaderTolerance
			{
				/// <summary>
				///   High reader tolerance
				/// </summary>
				High = 0,
				/// <summary>
				///   Medium reader tolerance
				/// </summary>
				Medium = 1,
				/// <summary>
				///   Low reader tolerance
				/// </summary>
				Low = 2
			};

			/// <summary>
			/// 
			///     Controls the reader tolerance for Code 128.  Use to get or set the 
			///     configuration item.
			///   
			/// <br>
			/// <p>This method gets or sets the Code128.ReaderTolerance configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Possible values are: <br><list type="bullet">
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CCODE128.EReaderTolerance.High'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CCODE128.EReaderTolerance.Medium'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CCODE128.EReaderTolerance.Low'/>
			/// 
			/// </item>
			/// </list></br>ReaderTolerance configuration item is equal to 
			/// provided EReaderTolerance value.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public EReaderTolerance readerTolerance
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Code128.ReaderTolerance", 
						_scannerPort);

					x = Convert.ToInt32(val);

					return (EReaderTolerance)x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					int x = (int)value;
					if(x > 2 || x < 0)     
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.ReaderTolerance" + "=", 
						val.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls the Code ID character inserted at the beginning of a UCC/EAN symbol.  
			///     Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Disabled</c> </p>
			/// <p>This method gets or sets the Code128.Ucc_EANCode128SymId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of Ucc_EANCode128SymId configuration item is "1" and Code ID 
			/// character inserted at the beginning of a UCC/EAN symbol are enabled.  If false, 
			/// the value of Ucc_EANCode128SymId configuration item is "0" and Code ID character 
			/// inserted at the beginning of a UCC/EAN symbol are disabled.      
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool UCCEANCode128SymId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string tmpVal = CSymbology.GetConfigItem("Code128.Ucc_EANCode128SymId", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.Ucc_EANCode128SymId" + "=", 
						x.ToString(), _scannerPort);
				}
			}

			/// <summary>
			/// 
			///     Controls the Code ID character inserted at the beginning of an ISBT symbol.  
			///     Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Disabled</c> </p>
			/// <p>This method gets or sets the Code128.IsbtSymId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of IsbtSymId configuration item is "1" and Code ID character 
			/// inserted at the beginning of an ISBT symbol are enabled.  If false, the value of 
			/// IsbtSymId configuration item is "0" and Code ID character inserted at the beginning 
			/// of an ISBT symbol are disabled.   
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool ISBTSymId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string tmpVal = CSymbology.GetConfigItem("Code128.IsbtSymId", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.IsbtSymId" + "=", 
						x.ToString(), _scannerPort);
				}
			}

			/// <summary>
			/// 
			///     Enum defining values for Code 128 length mode.
			///   
			/// <br>
			/// <p>Default value: <c>Length 1 Minimum</c> </p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128.ELengthMode'/>
			///	</c></p>
			///</summary>
			public enum ELengthMode 
			{
				/// <summary>
				///   Minimum reading length is 1
				/// </summary>
				Length1Minimum = 0,
				/// <summary>
				///   Length1, Length2, and Length3 are all fixed lengths
				/// </summary>
				Lengths1_2_3Fixed = 1,
				Length1_minimum_Length2_maximum = 2
			};

			/// <summary>
			/// 
			///     Controls how the length settings are applied to Code 128 symbols.  Use to get 
			///     or set the configuration item.
			///   
			/// <br>
			/// <p>This method gets or sets the Code128.LengthMode configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Possible values are: <br><list type="bullet">
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CCODE128.ELengthMode.Length1Minimum'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CCODE128.ELengthMode.Lengths1_2_3Fixed'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CCODE128.ELengthMode.Length1_minimum_Length2_maximum'/>
			/// 
			/// </item>
			/// </list></br>LengthMode configuration item is equal to 
			/// provided ELengthMode value.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public ELengthMode lengthMode
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Code128.LengthMode", 
						_scannerPort);

					x = Convert.ToInt32(val);

					return (ELengthMode)x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					int x = (int)value;
					if(x > 2 || x < 0)     
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.LengthMode" + "=", 
						val.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls the minimum length of symbols to be decoded.  Use to get or set the configuration 
			///     item.
			///   
			/// <br>
			/// <p>Default value: <c>1</c> </p>
			/// <p>This method gets or sets the Code128.Length1 configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Specify a number between zero (0) and 255.  Length1 configuration item is equal to 
			/// the specified number.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public int length1
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Code128.Length1", 
						_scannerPort);

					x = Convert.ToInt32(val);

					return x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					if(value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}

					CSymbology.SetConfigItem("Code128.Length1" + "=", 
						value.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls the maximum length of symbols to be decoded.  Use to get or set the configuration 
			///     item.
			///   
			/// <br>
			/// <p>Default value: <c>255</c> </p>
			/// <p>This method gets or sets the Code128.Length2 configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Specify a number between zero (0) and 255.  Length2 configuration item is equal to 
			/// the specified number.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public int length2
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Code128.Length2", 
						_scannerPort);

					x = Convert.ToInt32(val);

					return x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					if(value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}

					CSymbology.SetConfigItem("Code128.Length2" + "=", 
						value.ToString(), _scannerPort);
				}
			}
			
			
			/// <summary>
			/// 
			///     Controls a third fixed length of barcode that can be read.  Use to get or set the 
			///     configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>255</c> </p>
			/// <p>This method gets or sets the Code128.Length3 configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Specify a number between zero (0) and 255.  Length3 configuration item is equal to 
			/// the specified number.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public int length3
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Code128.Length3", 
						_scannerPort);

					x = Convert.ToInt32(val);

					return x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					if(value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);
						return;
					}

					CSymbology.SetConfigItem("Code128.Length3" + "=", 
						value.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Enables or disables Code 128 symbologies.  Use to get or set the configuration 
			///     item.
			///   
			/// <br>
			/// <p>Default value: <c>Enabled</c> </p>
			/// <p>This method gets or sets the Code128.SymbologyId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Possible values are: <br><list type="bullet">
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CCODE128.ESymbologyId.Disable'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CCODE128.ESymbologyId.AIMISO_IECStandard'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CCODE128.ESymbologyId.UserDefined'/>
			/// 
			/// </item>
			/// </list></br>SymbologyId configuration item is equal to 
			/// provided ESymbologyId value.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public ESymbologyId symbologyId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Code128.SymbologyId", 
						_scannerPort);

					if(val != "N") // does not support
					{
						x = Convert.ToInt32(val);
					}
					return (ESymbologyId)x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					int x = (int)value;
					if(x > 2 || x < 0)     
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Code128.SymbologyId" + "=", 
						val.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls the User Defined Symbology ID value for Code 128 symbologies.  Use 
			///     to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>"j"</c> </p>
			/// <p>This method gets or sets the Code128.Code128UserDefSymId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Value must be a string.  Code128UserDefSymId configuration item is equal 
			/// to the specified string.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public string Code128UserDefSymId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string val = CSymbology.GetConfigItem("Code128.Code128UserDefSymId", 
						_scannerPort);

					//no checking is called here since we will get string "N"

					return val;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					if(value.Length > 4)     //up to 4 characters in this field
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
					}
					CSymbology.SetConfigItem("Code128.Code128UserDefSymId" + "=", 
						value, _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls the User Defined Symbology ID value for EAN/UCC Code 128 symbologies.  
			///     Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>"k"</c> </p>
			/// <p>This method gets or sets the Code128.Ean128UserDefSymId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Value must be a string.  Ean128UserDefSymId configuration item is equal to 
			/// the specified string.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public string Ean128UserDefSymId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string val = CSymbology.GetConfigItem("Code128.Ean128UserDefSymId", 
						_scannerPort);

					//no checking is called here since we will get string "N"

					return val;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					if(value.Length > 4)     //up to 4 characters in this field
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
					}
					CSymbology.SetConfigItem("Code128.Ean128UserDefSymId" + "=", 
						value, _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls the User Defined Symbology ID value for UCC/EAN Code 128 symbologies.  
			///     Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>"k"</c> </p>
			/// <p>This method gets or sets the Code128.Ean128UserDefSymId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Value must be a string.  Ean128UserDefSymId configuration item is equal to 
			/// the specified string.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public string GS1_128UserDefSymId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string val = CSymbology.GetConfigItem("Code128.Ean128UserDefSymId", 
						_scannerPort);

					//no checking is called here since we will get string "N"

					return val;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					if(value.Length > 4)     //up to 4 characters in this field
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
					}
					CSymbology.SetConfigItem("Code128.Ean128UserDefSymId" + "=", 
						value, _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls reading FNC1 value.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>|029_$1</c> reading FNC1</p>
			/// <p>This method gets or sets the Code128.Fnc1Conversion configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Value must be a string.  Fnc1Conversion configuration item is equal to 
			/// the specified string.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public string Fnc1Conversion
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string val = CSymbology.GetConfigItem("Code128.Fnc1Conversion", 
						_scannerPort);

					return val;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					CSymbology.SetConfigItem("Code128.Fnc1Conversion" + "=", 
						value, _scannerPort);
				}
			}

			/// <summary>
			/// 
			///     Enum defining values for Symbology Id.
			///   
			/// <br>
			/// <p>Default value: <c>AIMISO_IECStandard</c> </p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CCODE128.ESymbologyId'/>
			///	</c></p>
			///</summary>
			public enum ESymbologyId 
			{
				/// <summary>
				///   Disables the symbology
				/// </summary>
				Disable = 0,
				/// <summary>
				///   Enables the symbology but ID is assigned based on AIM or ISO Technical 
				///   Standard
				/// </summary>
				AIMISO_IECStandard = 1,
				/// <summary>
				///   Enables the symbology and the ID is assigned by user.
				/// </summary>
				UserDefined = 2
			};
			/// <summary>
			///   <p><b>Requirements</b></p>
			///   <p><i><b>Namespace: </b> <see cref='Intermec.DataCollection'/></i>
			///<br><b>Module: </b> DataCollection.CSymbology.cs (wraps the Symbology library)</br>
			///   <br><b>Platforms: </b>PC and all Win CE.NET powered devices</br>
			///   <br><b>Operating System: </b>Win32, Windows CE.NET</br>
			///   <br><b>Supported Devices: </b>PC, All Windows CE .NET devices</br>
			///   <br><b>.NET Compact Framework Runtime: </b> 1.0 for Pocket PC 2003</br></p>
			///        
			///   <br><b>See Also</b></br>           
			///    <p>See <see cref='Intermec.DataCollection.CSymbology'/></p>       
			///</summary>
			/// <param name="scannerPort">
			///     Scanner device to target.
			/// </param> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the scanner device is invalid.
			/// </exception>			
			/// <example>
			///   <p><b>Example</b></p><a name = 'CCODE128_ex1'></a> <p><font size=2>private void CCODE128()<br>
			///{<br>
			///	/* Declare the CSymbology variable. You must specify the scanner port by using the 
			///	CSymbology.setScannerPort() method. */<br>
			///	CSymbology sym = new CSymbology();<br>
			///	sym.setScannerPort(CSymbology.ScannerNames.ImagerPort);<br>
			///	// start<br>
			///	/* Declare the CCODE128 variable. You must specify the scanner port by using the 
			///	CCODE128.CCODE128(string scannerPort) constructor. */<br>
			///	CSymbology.CCODE128 code128 = new CSymbology.CCODE128(CSymbology.ScannerNames.ImagerPort);<br>
			///	CSymbology.CCODE128.ECheckDigitVerify gvCheckDigitVerify;<br>
			///	CSymbology.CCODE128.EReaderTolerance gvReaderTolerance;<br>
			///	CSymbology.CCODE128.ELengthMode gvLengthMode;<br>
			///	CSymbology.CCODE128.EISBTConcatTrans gvIsbtConcatTrans;<br>
			///	<br>
			///	code128.Enable = true;<br>
			///	code128.Ean128 = true;<br>
			///	// OR<br>
			///	code128.GS1_128 = true;<br>
			///	code128.Ean128Identifier = true;<br>
			///	// OR<br>
			///	code128.GS1_128Identifier = true;<br>
			///	code128.ISBT128 = true;<br>
			///	<br>
			///	// Begin Check digit section<br>
			///	gvCheckDigitVerify = code128.checkDigitVerify;<br>
			///	if(gvCheckDigitVerify == CSymbology.CCODE128.ECheckDigitVerify.FrenchCip)<br>
			///	{<br>
			///		code128.checkDigitVerify = CSymbology.CCODE128.ECheckDigitVerify.Disable;<br>
			///	}<br>
			///	else if(gvCheckDigitVerify == CSymbology.CCODE128.ECheckDigitVerify.Disable)<br>
			///	{<br>
			///		code128.checkDigitVerify = CSymbology.CCODE128.ECheckDigitVerify.FrenchCip;<br>
			///	}<br>
			///	// End Check digit section<br>
			///	<br>
			///	// Begin ReaderTolerance section<br>
			///	gvReaderTolerance = code128.readerTolerance;<br>
			///	if(gvReaderTolerance == CSymbology.CCODE128.EReaderTolerance.High)<br>
			///	{<br>
			///		code128.readerTolerance = CSymbology.CCODE128.EReaderTolerance.Medium;<br>
			///	}<br>
			///	else if(gvReaderTolerance == CSymbology.CCODE128.EReaderTolerance.Medium)<br>
			///	{<br>
			///		code128.readerTolerance = CSymbology.CCODE128.EReaderTolerance.Low;<br>
			///	}<br>
			///	else if(gvReaderTolerance == CSymbology.CCODE128.EReaderTolerance.Low)<br>
			///	{<br>
			///		code128.readerTolerance = CSymbology.CCODE128.EReaderTolerance.High;<br>
			///	}<br>
			///	// End ReaderTolerance section<br>
			///	<br>
			///	code128.UCCEANCode128SymId = false;<br>
			///	code128.ISBTSymId = false;<br>
			///	<br>
			///	// Begin LengthMode section<br>
			///	gvLengthMode = code128.lengthMode;<br>
			///	if(gvLengthMode == CSymbology.CCODE128.ELengthMode.Length1Minimum)<br>
			///	{<br>
			///		code128.lengthMode = CSymbology.CCODE128.ELengthMode.Lengths1_2_3Fixed;<br>
			///	}<br>
			///	else if(gvLengthMode == CSymbology.CCODE128.ELengthMode.Lengths1_2_3Fixed)<br>
			///	{<br>
			///		code128.lengthMode = CSymbology.CCODE128.ELengthMode.Length1_minimum_Length2_maximum;<br>
			///	}<br>
			///	else if(gvLengthMode == CSymbology.CCODE128.ELengthMode.Length1_minimum_Length2_maximum)<br>
			///	{<br>
			///		code128.lengthMode = CSymbology.CCODE128.ELengthMode.Length1Minimum;<br>
			///	}<br>
			///	// End LengthMode section<br>
			///	<br>
			///	code128.length1 = 50;<br>
			///	code128.length2 = 50;<br>
			///	code128.length3 = 50;<br>
			///	<br>
			///	code128.symbologyId = CSymbology.CCODE128.ESymbologyId.AIMISO_IECStandard;<br>
			///	code128.Code128UserDefSymId = "this";<br>
			///	code128.Ean128UserDefSymId = "this";<br>
			///	<br>
			///	code128.GTINcompliant = false;<br>
			///	<br>
			///	// Begin Isbt Concat Trans<br>
			///	gvIsbtConcatTrans = code128.isbtConcatTrans;<br>
			///	if(gvIsbtConcatTrans == CSymbology.CCODE128.EISBTConcatTrans.Disable)<br>
			///	{<br>
			///		code128.isbtConcatTrans = CSymbology.CCODE128.EISBTConcatTrans.ConcatenatedCodes;<br>
			///	}<br>
			///	else if(gvIsbtConcatTrans == CSymbology.CCODE128.EISBTConcatTrans.ConcatenatedCodes)<br>
			///	{<br>
			///		code128.isbtConcatTrans = CSymbology.CCODE128.EISBTConcatTrans.ConcatOrSingleCodes;<br>
			///	}<br>
			///	else if(gvIsbtConcatTrans == CSymbology.CCODE128.EISBTConcatTrans.ConcatOrSingleCodes)<br>
			///	{<br>
			///		code128.isbtConcatTrans = CSymbology.CCODE128.EISBTConcatTrans.Disable;<br>
			///	}<br>
			///	// End Isbt Concat Trans<br>
			///	<br>
			///	code128.ConcatenateISBTCodes = false;<br>
			///	<br>
			///	code128.Fnc1Conversion = "|029_$1";<br>
			///	// end<br>
			///}
			///</font></p></example>			
			
		}
		
		/// <summary>
		///   <p><i>Represents all read or write methods to get or set all the configuration items in 
		///     the <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/> class.</i>
		///   </summary>
		/// </p>
		///<br><p><b>Requirements</b></p></br>
		///<p><b>Namespace: </b> <see cref='Intermec.DataCollection'/></i><br>
		///<b>Module: </b>DataCollection.CSymbology.cs (wraps the Symbology library)</br>
		///<br><b>Platforms: </b>PC and all Win CE.NET powered devices</br>
		///<br><b>Operating System: </b>Win32, Windows CE.NET</br>
		///<br><b>Supported Devices: </b>PC, All Windows CE .NET devices</br>
		///<br><b>.NET Compact Framework Runtime: </b> 1.0 for Pocket PC 2003</br></p>
		///<br><b>See Also</b></br>
		///<p><b> </b> <see cref='Intermec.DataCollection.CSymbology'/></p>
		public partial class CINTERLEAVED2OF5 
		{
			private string _scannerPort;
			/// <summary>
			/// 
			///    Sets the scanner to use for configuring the <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/>			
			/// 
			/// <param name="scannerPort">
			///     Scanner device to target.
			/// </param> 
			/// </summary>
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the scanner device is invalid.
			/// </exception>			
			public void setScannerPort(string scannerPort)
			{
				CSymbology.CheckSymbologyScannerName(scannerPort);
				_scannerPort = scannerPort;
			}
			
			/// <summary>
			/// 
			///     Represents the methods to get or set all the configuration items for 
			///     <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/> class.
			///     
			/// <br><p><b>Example</b></p> <see cref = 'Intermec.DataCollection.CSymbology.ns-doc:CINTERLEAVED_2_OF_5_ex1'/>
			/// 
			/// <br><b>See Also</b></br>
			///     <p><see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/></p>
			/// 
			/// 
			/// <param name="scannerPort">
			///     Scanner device to target.
			/// </param> 
			/// </summary>
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the scanner device is invalid.
			/// </exception>			
			public CINTERLEAVED2OF5(string scannerPort) 
			{
				CSymbology.CheckSymbologyScannerName(scannerPort);
				_scannerPort = scannerPort;
			}
			
			/// <summary>
			/// 
			///     Enables or disables the symbology.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Disabled</c> </p>
			/// <p>This method gets or sets the Interleaved2Of5.Enable configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of Enable configuration item is "1" and Interleaved2Of5 
			/// symbology is enabled.  If false, the value of Enable configuration item 
			/// is "0" and Interleaved2Of5 symbology is disabled.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool Enable
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string tmpVal = CSymbology.GetConfigItem("Interleaved2Of5.Enable", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Interleaved2Of5.Enable" + "=", 
						x.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Enum defining values for case code.
			///   
			/// <br>
			/// <p>Default value: <c>CheckVerifiedButDiscarded</c> </p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.ECaseCode'/>
			///	</c></p>
			///</summary>
			public enum ECaseCode 
			{
				/// <summary>
				///   Disables case code handling
				/// </summary>
				Disable = 0,
				/// <summary>
				///   Check verifies "w", but send "ttf".
				/// </summary>
				CheckVerifiedButDiscarded = 1,
				/// <summary>
				///   Check verifies "w", and send "wttf".
				/// </summary>
				WithCheckDigit = 2
			};
			
			/// <summary>
			/// 
			///     Controls how the reader handles check digits.  Use to get or set the configuration 
			///     item.
			///   
			/// <br>
			/// <p>Default value: <c>CheckVerifiedButDiscarded</c> </p>
			/// <p>This method gets or sets the Interleaved2Of5.CaseCode configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Possible values are: <br><list type="bullet">
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.ECaseCode.Disable'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.ECaseCode.CheckVerifiedButDiscarded'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.ECaseCode.WithCheckDigit'/>
			/// 
			/// </item>
			/// </list></br>CaseCode configuration item is equal to provided ECaseCode 
			/// value.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public ECaseCode caseCode
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Interleaved2Of5.CaseCode", 
						_scannerPort);

					x = Convert.ToInt32(val);

					return (ECaseCode)x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					int x = (int)value;
					if(x > 2 || x < 0)     
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Interleaved2Of5.CaseCode" + "=", 
						val.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls whether the reader verifies and uses check digits to verify barcodes.
			///     Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Disable</c> </p>
			/// <p>This method gets or sets the Interleaved2Of5.VerifyCheckDigit configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Possible values are: <br><list type="bullet">
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.EVerifyCheckDigit.Disable'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.EVerifyCheckDigit.SymbologyDependent'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.EVerifyCheckDigit.UsingMethod_1'/>
			/// 
			/// </item>
			/// </list></br>VerifyCheckDigit configuration item is equal to 
			/// provided EVerifyCheckDigit value.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public EVerifyCheckDigit verifyCheckDigit
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Interleaved2Of5.VerifyCheckDigit", 
						_scannerPort);

					x = Convert.ToInt32(val);

					return (EVerifyCheckDigit)x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					int x = (int)value;
					if(x > 2 || x < 0)     
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Interleaved2Of5.VerifyCheckDigit" + "=", 
						val.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls whether the reader transmits check digits following barcode data.
			///     Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Enabled</c> </p>
			/// <p>This method gets or sets the Interleaved2Of5.TransmitCheckDigit configuration 
			///    item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// If true, the value of TransmitCheckDigit configuration item is "1" and 
			/// transmission of check digits following barcode data is enabled.  If false, 
			/// the value of TransmitCheckDigit configuration item is "0" and transmission 
			/// of check digits following barcode data is disabled.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the configuration is invalid.
			/// </exception>			
			public bool TransmitCheckDigit
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string tmpVal = CSymbology.GetConfigItem("Interleaved2Of5.TransmitCheckDigit", 
						_scannerPort);

					if(tmpVal.CompareTo("1") == 0)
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
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Interleaved2Of5.TransmitCheckDigit" + "=", 
						x.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls reading symbols.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>Standard</c> </p>
			/// <p>This method gets or sets the Interleaved2Of5.ReadingTolerance configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Possible values are: <br><list type="bullet">
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.EReadingTolerance.Standard'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.EReadingTolerance.Medium'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.EReadingTolerance.Lenient'/>
			/// 
			/// </item>
			/// </list></br>ReadingTolerance configuration item is equal to provided 
			/// EReadingTolerance value.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public EReadingTolerance readingTolerance
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Interleaved2Of5.ReadingTolerance", 
						_scannerPort);

					x = Convert.ToInt32(val);

					return (EReadingTolerance)x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					int x = (int)value;
					if(x > 2 || x < 0)     
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Interleaved2Of5.ReadingTolerance" + "=", 
						val.ToString(), _scannerPort);
				}
			}

			/// <summary>
			/// 
			///     Controls how the length settings are applied.  Use to get or set the 
			///     configuration item.
			///   
			/// <br>
			/// <p>This method gets or sets the Interleaved2Of5.LengthMode configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Possible values are: <br><list type="bullet">
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.ELengthMode.Length1Minimum'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.ELengthMode.Lengths1_2_3Fixed'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.ELengthMode.Length1AndLength'/>
			/// 
			/// </item>
			/// </list></br>LengthMode configuration item is equal to provided 
			/// ELengthMode value.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public ELengthMode lengthMode
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Interleaved2Of5.LengthMode", 
						_scannerPort);

					x = Convert.ToInt32(val);

					return (ELengthMode)x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					int x = (int)value;
					if(x > 2 || x < 0)     
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Interleaved2Of5.LengthMode" + "=", 
						val.ToString(), _scannerPort);
				}
			}
			
			/// <summary>
			/// 
			///     Controls reading symbols.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>2</c> </p>
			/// <p>This method gets or sets the Interleaved2Of5.Length1 configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Specify a number between zero (0) and 255; minimum value must be 2 and maximum 
			/// value is the length2 value.  Length1 configuration item is equal to the specified 
			/// number.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public int length1
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Interleaved2Of5.Length1", 
						_scannerPort);

					x = Convert.ToInt32(val);

					return x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					if(value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);return;
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Interleaved2Of5.Length1" + "=", 
						val.ToString(), _scannerPort);

					//read back the value to verify it was applied
					string val2 = CSymbology.GetConfigItem("Interleaved2Of5.Length1", 
						_scannerPort);
					int readBack = Convert.ToInt32(val2);
					if(readBack != val)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.FAILORNONSUPPORT);
					}
				}
			}
			
			/// <summary>
			/// 
			///     Controls reading symbols.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>20</c> </p>
			/// <p>This method gets or sets the Interleaved2Of5.Length2 configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Specify a number between zero (0) and 255; minimum value must be 2.  Length2 
			/// configuration item is equal to the specified number.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public int length2
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Interleaved2Of5.Length2", 
						_scannerPort);

					x = Convert.ToInt32(val);

					return x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					if(value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);return;
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Interleaved2Of5.Length2" + "=", 
						val.ToString(), _scannerPort);

					//read back the value to verify it was applied
					string val2 = CSymbology.GetConfigItem("Interleaved2Of5.Length2", 
						_scannerPort);
					int readBack = Convert.ToInt32(val2);
					if(readBack != val)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.FAILORNONSUPPORT);
					}
				}
			}
			
			
			/// <summary>
			/// 
			///     Controls reading symbols.  Use to get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>30</c> </p>
			/// <p>This method gets or sets the Interleaved2Of5.Length3 configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Specify a number between zero (0) and 255; minimum value must be 2.  Length3 
			/// configuration item is equal to the specified number.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public int length3
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Interleaved2Of5.Length3", 
						_scannerPort);

					x = Convert.ToInt32(val);

					return x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					if(value > 255 || value < 0)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXMINCHECKREQUIREMENT);return;
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Interleaved2Of5.Length3" + "=", 
						val.ToString(), _scannerPort);

					//read back the value to verify it was applied
					string val2 = CSymbology.GetConfigItem("Interleaved2Of5.Length3", 
						_scannerPort);
					int readBack = Convert.ToInt32(val2);
					if(readBack != val)
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.FAILORNONSUPPORT);
					}
				}
			}
			
			/// <summary>
			/// 
			///     Controls the Symbology ID value for Interleaved2of5.  Use to get or set the 
			///     configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>AIMISO or IEC Standard</c> </p>
			/// <p>This method gets or sets the Interleaved2of5.SymbologyId configuration item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Possible values are: <br><list type="bullet">
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.ESymbologyId.Disable'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.ESymbologyId.AIMISO_IECStandard'/>
			/// 
			/// </item>
			/// <item>
			/// <see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5.ESymbologyId.UserDefined'/>
			/// 
			/// </item>
			/// </list></br>SymbologyId configuration item is equal to provided 
			/// ESymbologyId value.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public ESymbologyId symbologyId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					int x = 0;
					string val = CSymbology.GetConfigItem("Interleaved2Of5.SymbologyId", 
						_scannerPort);

					if(val != "N") // does not support
					{
						x = Convert.ToInt32(val);
					}
					return (ESymbologyId)x;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					//check the input
					int x = (int)value;
					if(x > 2 || x < 0)     
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.COMPLIMITATION);
					}

					int val = Convert.ToInt32(value);

					CSymbology.SetConfigItem("Interleaved2Of5.SymbologyId" + "=", 
						val.ToString(), _scannerPort);
				}
			}

			/// <summary>
			/// 
			///     Controls the User Defined Symbology ID value for Interleaved2Of5.  Use to 
			///     get or set the configuration item.
			///   
			/// <br>
			/// <p>Default value: <c>"D"</c> </p>
			/// <p>This method gets or sets the Interleaved2Of5.UserDefinedSymbologyId configuration 
			///    item.</p>
			///   <p><i>See Also</i></p>                                               
			///     <p><c><see cref='Intermec.DataCollection.CSymbology.CINTERLEAVED2OF5'/>
			///	</c></p>
			///</summary>
			/// <value>
			/// Value must be a string.  UserDefinedSymbologyId configuration item is equal 
			/// to the specified string.
			/// </value> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The value is out of limit or the state of the configuration is invalid.
			/// </exception>			
			public string UserDefinedSymbologyId
			{
				get
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					string val = CSymbology.GetConfigItem("Interleaved2Of5.UserDefinedSymbologyId", 
						_scannerPort);

					//no checking is called here since we will get string "N"

					return val;
				}
				set
				{
					CSymbology.CheckSymbologyScannerName(_scannerPort);
					
					if(value.Length > 4)     //up to 4 characters in this field
					{
						CSymbology.CheckSymbologySetOrGet((int)ITCSCAN_ERROR.MAXCHARSFOREXTSYMBOLOGY);
					}
					CSymbology.SetConfigItem("Interleaved2Of5.UserDefinedSymbologyId" + "=", 
						value, _scannerPort);
				}
			}
			/// <summary>
			///   <p><b>Requirements</b></p>
			///   <p><i><b>Namespace: </b> <see cref='Intermec.DataCollection'/></i>
			///<br><b>Module: </b> DataCollection.CSymbology.cs (wraps the Symbology library)</br>
			///   <br><b>Platforms: </b>PC and all Win CE.NET powered devices</br>
			///   <br><b>Operating System: </b>Win32, Windows CE.NET</br>
			///   <br><b>Supported Devices: </b>PC, All Windows CE .NET devices</br>
			///   <br><b>.NET Compact Framework Runtime: </b> 1.0 for Pocket PC 2003</br></p>
			///        
			///   <br><b>See Also</b></br>           
			///    <p>See <see cref='Intermec.DataCollection.CSymbology'/></p>       
			///</summary>
			/// <param name="scannerPort">
			///     Scanner device to target.
			/// </param> 
			/// <exception cref='Intermec.DataCollection.SymbologyException'> 
			///  The state of the scanner device is invalid.
			/// </exception>			
			/// <example>
			///   <p><b>Example</b></p><a name = 'CINTERLEAVED_2_OF_5_ex1'></a> <p><font size=2>private void CInterleaved2Of5()<br>
			///{<br>
			///	/* Declare the CSymbology variable. You must specify the scanner port by using the 
			///	CSymbology.setScannerPort() method. */<br>
			///	CSymbology sym = new CSymbology();<br>
			///	sym.setScannerPort(CSymbology.ScannerNames.ImagerPort);<br>
			///	// start<br>
			///	/* Declare the CINTERLEAVED_2_OF_5 variable. You must specify the scanner port by using 
			///	the CINTERLEAVED_2_OF_5.CINTERLEAVED_2_OF_5(string scannerPort) constructor. 
			///	*/<br>
			///	CSymbology.CINTERLEAVED2OF5 interleaved2_OF_5 = new 
			///	CSymbology.CINTERLEAVED2OF5(CSymbology.ScannerNames.ImagerPort);<br>
			///	<br>
			///	CSymbology.CINTERLEAVED2OF5.ECaseCode gvCaseCode;<br>
			///	CSymbology.CINTERLEAVED2OF5.EVerifyCheckDigit gvVerifyCheckDigit;<br>
			///	CSymbology.CINTERLEAVED2OF5.EReadingTolerance gvReadingTolerance;<br>
			///	CSymbology.CINTERLEAVED2OF5.ELengthMode gvLengthMode;<br>
			///	<br>
			///	interleaved2_OF_5.Enable = true;<br>
			///	<br>
			///	// Begin caseCode section<br>
			///	gvCaseCode = interleaved2_OF_5.caseCode;<br>
			///	if(gvCaseCode == CSymbology.CINTERLEAVED2OF5.ECaseCode.CheckVerifiedButDiscarded)<br>
			///	{<br>
			///		interleaved2_OF_5.caseCode = CSymbology.CINTERLEAVED2OF5.ECaseCode.Disable;<br>
			///	}<br>
			///	else if(gvCaseCode == CSymbology.CINTERLEAVED2OF5.ECaseCode.Disable)<br>
			///	{<br>
			///		interleaved2_OF_5.caseCode = CSymbology.CINTERLEAVED2OF5.ECaseCode.WithCheckDigit;<br>
			///	}<br>
			///	else if(gvCaseCode == CSymbology.CINTERLEAVED2OF5.ECaseCode.WithCheckDigit)<br>
			///	{<br>
			///		interleaved2_OF_5.caseCode = CSymbology.CINTERLEAVED2OF5.ECaseCode.CheckVerifiedButDiscarded;<br>
			///	}<br>
			///	// End caseCode section<br>
			///	<br>
			///	// Begin verifyCheckDigit section<br>
			///	gvVerifyCheckDigit = interleaved2_OF_5.verifyCheckDigit;<br>
			///	if(gvVerifyCheckDigit == CSymbology.CINTERLEAVED2OF5.EVerifyCheckDigit.Disable)<br>
			///	{<br>
			///		interleaved2_OF_5.verifyCheckDigit = CSymbology.CINTERLEAVED2OF5.EVerifyCheckDigit.SymbologyDependent;<br>
			///	}<br>
			///	else if(gvVerifyCheckDigit == CSymbology.CINTERLEAVED2OF5.EVerifyCheckDigit.SymbologyDependent)<br>
			///	{<br>
			///		interleaved2_OF_5.verifyCheckDigit = CSymbology.CINTERLEAVED2OF5.EVerifyCheckDigit.UsingMethod_1;<br>
			///	}<br>
			///	else if(gvVerifyCheckDigit == CSymbology.CINTERLEAVED2OF5.EVerifyCheckDigit.UsingMethod_1)<br>
			///	{<br>
			///		interleaved2_OF_5.verifyCheckDigit = CSymbology.CINTERLEAVED2OF5.EVerifyCheckDigit.Disable;<br>
			///	}<br>
			///	// End verifyCheckDigit section<br>
			///	<br>
			///	interleaved2_OF_5.TransmitCheckDigit = false;<br>
			///	<br>
			///	// Begin readingTolerance section<br>
			///	gvReadingTolerance = interleaved2_OF_5.readingTolerance;<br>
			///	if(gvReadingTolerance == CSymbology.CINTERLEAVED2OF5.EReadingTolerance.Standard)<br>
			///	{<br>
			///		interleaved2_OF_5.readingTolerance = CSymbology.CINTERLEAVED2OF5.EReadingTolerance.Medium;<br>
			///	}<br>
			///	else if(gvReadingTolerance == CSymbology.CINTERLEAVED2OF5.EReadingTolerance.Medium)<br>
			///	{<br>
			///		interleaved2_OF_5.readingTolerance = CSymbology.CINTERLEAVED2OF5.EReadingTolerance.Lenient;<br>
			///	}<br>
			///	else if(gvReadingTolerance == CSymbology.CINTERLEAVED2OF5.EReadingTolerance.Lenient)<br>
			///	{<br>
			///		interleaved2_OF_5.readingTolerance = CSymbology.CINTERLEAVED2OF5.EReadingTolerance.Standard;<br>
			///	}<br>
			///	// End readingTolerance section<br>
			///	<br>
			///	// Begin length mode section<br>
			///	gvLengthMode = interleaved2_OF_5.lengthMode;<br>
			///	if(gvLengthMode == CSymbology.CINTERLEAVED2OF5.ELengthMode.Length1Minimum)<br>
			///	{<br>
			///		interleaved2_OF_5.lengthMode = CSymbology.CINTERLEAVED2OF5.ELengthMode.Lengths1_2_3Fixed;<br>
			///	}<br>
			///	else if(gvLengthMode == CSymbology.CINTERLEAVED2OF5.ELengthMode.Lengths1_2_3Fixed)<br>
			///	{<br>
			///		interleaved2_OF_5.lengthMode = CSymbology.CINTERLEAVED2OF5.ELengthMode.Length1AndLength;<br>
			///	}<br>
			///	else if(gvLengthMode == CSymbology.CINTERLEAVED2OF5.ELengthMode.Length1AndLength)<br>
			///	{<br>
			///		interleaved2_OF_5.lengthMode = CSymbology.CINTERLEAVED2OF5.ELengthMode.Length1Minimum;<br>
			///	}<br>
			///	// End length mode section<br>
			///	<br>
			///	interleaved2_OF_5.length1 = 18;<br>
			///	interleaved2_OF_5.length2 = 29;<br>
			///	interleaved2_OF_5.length3 = 22;<br>
			///	<br>
			///	interleaved2_OF_5.symbologyId = CSymbology.CINTERLEAVED2OF5.ESymbologyId.AIMISO_IECStandard;<br>
			///	interleaved2_OF_5.UserDefinedSymbologyId = "wb";<br>
			///	// end<br>
			///}
			///</font></p></example>			
			
		}
	} // End of class CSymbology
} // End of namespace Intermec.DataCollection
