/*
 * Declares the entry points of the native ITCScan.DLL as static extern methods, with no managed
 * logic of its own. Each declaration names its export in EntryPoint, so the managed name and the
 * exported name are bound explicitly. ITCSCAN_Open and ITCSCAN_Open2 write a handle through their
 * ref int, and the other functions take an int or IntPtr handle as their first argument. Most
 * functions return an int status that can be assigned to hr.hResult, which throws on negative
 * values. The command-style functions return bool instead. The caller owns and sizes every byte
 * array and StringBuilder before the call, and the unsafe declarations need addresses of locals or
 * of fixed buffers.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;

namespace Intermec.DataCollection
{
	/// <summary>
	/// Native declarations of the ITCScan.DLL scanner API.
	/// </summary>
	internal class ITCScanWrapper 
	{
		/**********************************/
		// Define all the API used by Barcode Reader in here
		/**********************************/
        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_Open")]
        internal extern static int ITCSCAN_Open(ref int comHandle, string Device);

        /// <summary>
        /// Same handle-out pattern as ITCSCAN_Open, plus a window handle passed as IntPtr so that
        /// it stays pointer-sized on any platform.
        /// </summary>
        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_Open2")]
        internal extern static int ITCSCAN_Open2(ref int comHandle, string Device, IntPtr hWnd);
        
		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_Close")]
		internal extern static int ITCSCAN_Close(int comHandle);

        /// <summary>
        /// The caller supplies pDataBuffer and gives its length in DataBufferSize. BytesReturned,
        /// iSymbology and iDataType come back through ref uint, so only the first BytesReturned
        /// bytes of the buffer should be read.
        /// </summary>
        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_OldRead")]
        internal extern static int ITCSCAN_OldRead(int pHandle, byte[] pDataBuffer, uint DataBufferSize, ref uint BytesReturned, int Timeout, ref uint iSymbology, ref uint iDataType);

        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_CancelNetRead")]
		internal extern static int ITCSCAN_CancelNetRead(int pHandle, bool FlushBufferedData);

        /// <summary>
        /// The two discard counters are raw int pointers, so the call must sit in an unsafe context
        /// and pass addresses such as &amp;discardedMessages. ITCSCAN_CancelNetRead above takes
        /// only the flush flag.
        /// </summary>
        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_CancelRead")]
        internal unsafe static extern int ITCSCAN_CancelRead(int pHandle, bool FlushBufferedData, int* BCTotalDiscardedMessages, int* BCTotalDiscardedBytes);

		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_SetTriggerScanner")]
		internal extern static int ITCSCAN_SetTriggerScanner (int comHandle, bool On);
		
		/// <summary>
		/// On is an int here, unlike the bool taken by ITCSCAN_SetTriggerScanner, so callers pass a
		/// number rather than true or false. The getter below returns the same int through ref.
		/// </summary>
		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_SetScannerEnable")]
		internal extern static int ITCSCAN_SetScannerEnable(int comHandle, int On);

		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_GetScannerEnable")]
		internal extern static int ITCSCAN_GetScannerEnable(int comHandle, ref int On);
		
		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_SetScannerFilterGrid")]
		internal extern static int ITCSCAN_SetScannerFilterGrid(int comHandle, string pszGrid);

		/// <summary>
		/// length travels by reference next to the StringBuilder. The caller sets it to the
		/// builder's capacity and reads back whatever value the DLL writes.
		/// </summary>
		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_GetScannerFilterGrid")]
		internal extern static int ITCSCAN_GetScannerFilterGrid(int pHandle, StringBuilder lpDataGrid, ref int length);

		/// <summary>
		/// Size tells the DLL how many bytes of pData to use, so it should not be larger than
		/// pData.Length.
		/// </summary>
		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_SetAttribute")]
		internal extern static int ITCSCAN_SetAttribute(int comHandle, int Attribute, byte[] pData, int Size);

		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_SetDataLED")]
		internal extern static int ITCSCAN_SetDataLED(int pHandle, bool On);
		
		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_SetReadLED")]
		internal extern static int ITCSCAN_SetReadLED(int pHandle, bool On);
		
		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_IssueBeep")]
		internal extern static int ITCSCAN_IssueBeep(int pHandle);

		/// <summary>
		/// This call returns nothing and takes no length, so the StringBuilder must already have
		/// enough capacity for the text. The marshaler copies back at most that capacity.
		/// </summary>
		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_GetErrorString")]
		internal extern static void ITCSCAN_GetErrorString(int Hresult, StringBuilder lpPostamblestring);

		/**********************************/
		// For .Net CF 
		/**********************************/
		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_WinAsyncRead")]
		internal extern static int ITCSCAN_WinAsyncRead(int pHandle, IntPtr hWnd, uint DataBufferSize);

		/// <summary>
		/// The GetScannedDataValues family reports through int pointers, so every call needs an
		/// unsafe block. The 2 and 3 variants also fill a caller-sized byte array and a device
		/// value, and variant 3 adds a symbology detail pointer.
		/// </summary>
		[DllImport("ITCScan.DLL", EntryPoint="GetScannedDataValues")]
		internal unsafe extern static void GetScannedDataValues(int pHandle, int* BytesReturned, int* iSymbology, int* iDataType);

		[DllImport("ITCScan.DLL", EntryPoint="GetScannedDataValues2")]
		internal unsafe extern static void GetScannedDataValues2(IntPtr pHandle, int* BytesReturned, int* iSymbology, int* iDataType, byte[] pDataBuffer, int* hDevice);

		[DllImport("ITCScan.DLL", EntryPoint="GetScannedDataValues3")]
		internal unsafe extern static void GetScannedDataValues3(IntPtr pHandle, int* BytesReturned, int* iSymbology, int* iDataType, byte[] pDataBuffer, int* hDevice, int* iSymbologyDetail);

        /// <summary>
        /// Takes a raw void*, so the caller pins a large enough buffer with fixed and keeps it
        /// pinned for the whole call.
        /// </summary>
        [DllImport("ITCScan.DLL", EntryPoint = "GetScannedDataBuffer")]
        internal unsafe extern static void GetScannedDataBuffer(int pHandle, void* pDataBuffer);

		[DllImport("ITCScan.DLL", EntryPoint="GetCanceledDataValues")]
		internal unsafe extern static void GetCanceledDataValues(int pHandle, int* TotalDiscardedBytes, int* TotalDiscardedMessages);

		/// <summary>
		/// The three StringBuilders are passed without lengths, so their capacities must be set
		/// before the call. The four int pointers receive the event, port state, device handle and
		/// port id.
		/// </summary>
		[DllImport("ITCScan.DLL", EntryPoint="GetNotificationValues")]
		internal unsafe extern static void GetNotificationValues(IntPtr pHandle, int* GroupEvent, int* PortState, int* DeviceHandle, int* iPortID, StringBuilder rgcFriendlyName, StringBuilder rgcDeviceType, StringBuilder rgcPortName);

		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_WinStopReading")]
		internal extern static void ITCSCAN_WinStopReading(int pHandle);

		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_SetWaitEvent")]
		internal extern static void ITCSCAN_SetWaitEvent(int pHandle);

		[DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_SetAutoReadFlag")]
		internal extern static void ITCSCAN_SetAutoReadFlag(int pHandle, bool AutoFlag);
        
        [DllImport("ITCScan.DLL", EntryPoint="ITCSCAN_SetContinuousReadFlag")]
		internal extern static void ITCSCAN_SetContinuousReadFlag(int pHandle, bool ContinuesScan);

        /// <summary>
        /// Both the message type and its data come back through ref int. The int return value is a
        /// status.
        /// </summary>
        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_GetBarcodeMessage")]
        internal extern static int ITCSCAN_GetBarcodeMessage(int pHandle, ref int pMsgType, ref int pMsgData );

        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_SetActionOnNextDevice")]
        internal extern static int ITCSCAN_SetActionOnNextDevice(int pHandle, int hDevice);

        /// <summary>
        /// From here on, the command functions return bool rather than an int status, so their
        /// results cannot be routed through hr.hResult. By default, P/Invoke marshals that bool as
        /// a 4-byte Win32 BOOL. CommandSize is the number of bytes of CommandBuffer to send.
        /// </summary>
        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_ControlCommandSettings")]
        internal extern static bool ITCSCAN_ControlCommandSettings(int pHandle, byte[] CommandBuffer, int CommandSize);

        /// <summary>
        /// retBufferSize is in/out: pass retBuffer.Length in, then read the count that comes back
        /// before using retBuffer.
        /// </summary>
        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_StatusCommand")]
        internal extern static bool ITCSCAN_StatusCommand(int pHandle, byte[] CommandBuffer, int CommandSize, byte[] retBuffer, ref int retBufferSize);

        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_SetupCommandSettings")]
        internal extern static bool ITCSCAN_SetupCommandSettings(int pHandle, byte[] CommandBuffer, int CommandSize);

        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_SetupComandRead")]
        internal extern static bool ITCSCAN_SetupComandRead(int pHandle, byte[] CommandBuffer, int CommandSize, byte[] retBuffer, ref int retBufferSize);

        /// <summary>
        /// The device count comes back through ref int, while ITCSCAN_GetNumberOfBluetoothScanners
        /// below returns its result directly as the int return value.
        /// </summary>
        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_GetNumberOfDevices")]
        internal extern static int ITCSCAN_GetNumberOfDevices(int comHandle, ref int deviceNumber);

        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_GetNumberOfBluetoothScanners")]
        internal extern static int ITCSCAN_GetNumberOfBluetoothScanners(int comHandle);

        /// <summary>
        /// isFirstDevice selects the start of the enumeration. PortName has no length argument, so
        /// its capacity must be preset. The Bluetooth variant below also passes NumOfChar by
        /// reference.
        /// </summary>
        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_GetScannerPortNames")]
        internal extern static int ITCSCAN_GetScannerPortNames(int comHandle, StringBuilder PortName, bool isFirstDevice);

        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_GetBluetoothScannerNames")]
        internal extern static int ITCSCAN_GetBluetoothScannerNames(int comHandle, StringBuilder ScannerName, ref int NumOfChar, bool isFirstDevice);

        /// <summary>
        /// The WithPortName and WithBTScannerName variants target one named device, passed as a
        /// StringBuilder. Apart from that, their buffer and size rules match the unnamed commands
        /// above.
        /// </summary>
        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_SetupComandReadWithPortName")]
        internal extern static bool ITCSCAN_SetupComandReadWithPortName(int comHandle, StringBuilder PortName, byte[] rgbCommandBuff, int CommandSize, byte[] retBuffer, ref int retBufferSize);

        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_SetupCommandReadWithBTScannerName")]
        internal extern static bool ITCSCAN_SetupCommandReadWithBTScannerName(int comHandle, StringBuilder ScannerName, byte[] rgbCommandBuff, int CommandSize, byte[] retBuffer, ref int retBufferSize);

        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_SetupCommandSettingsWithPortName")]
        internal extern static bool ITCSCAN_SetupCommandSettingsWithPortName(int comHandle, StringBuilder PortName, byte[] rgbCommandBuff, int CommandSize);

        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_SetupCommandSettingsWithBTScannerName")]
        internal extern static bool ITCSCAN_SetupCommandSettingsWithBTScannerName(int comHandle, StringBuilder ScannerName, byte[] rgbCommandBuff, int CommandSize);

        /// <summary>
        /// Takes no name argument, unlike the per-name variants, so the same command bytes are sent
        /// without choosing a single scanner.
        /// </summary>
        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_SetupCommandSettingsWithAllBTScanner")]
        internal extern static bool ITCSCAN_SetupCommandSettingsWithAllBTScanner(int comHandle, byte[] rgbCommandBuff, int CommandSize);

        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_StatusCommandWithPortName")]
        internal extern static bool ITCSCAN_StatusCommandWithPortName(int comHandle, StringBuilder PortName, byte[] rgbCommandBuff, int CommandSize, byte[] retBuffer, ref int retBufferSize);

        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_StatusCommandWithBTScannerName")]
        internal extern static bool ITCSCAN_StatusCommandWithBTScannerName(int comHandle, StringBuilder ScannerName, byte[] rgbCommandBuff, int CommandSize, byte[] retBuffer, ref int retBufferSize);

        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_ControlCommandSettingsWithPortName")]
        internal extern static bool ITCSCAN_ControlCommandSettingsWithPortName(int comHandle, StringBuilder PortName, byte[] rgbCommandBuff, int CommandSize);
        
        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_ControlCommandSettingsWithBTScannerName")]
        internal extern static bool ITCSCAN_ControlCommandSettingsWithBTScannerName(int comHandle, StringBuilder ScannerName, byte[] rgbCommandBuff, int CommandSize);

        [DllImport("ITCScan.DLL", EntryPoint = "ITCSCAN_ControlCommandSettingsWithAllBTScanner")]
        internal extern static bool ITCSCAN_ControlCommandSettingsWithAllBTScanner(int comHandle, byte[] rgbCommandBuff, int CommandSize);

 	}
}
