/*
 * Wraps a native scanner handle as a component that opens one scanner session, reads barcodes and
 * raises events for reads, cancellations, errors and device changes. Each constructor stores a
 * device name and calls ADCInit, which opens the handle, allocates the data buffer, starts an
 * asynchronous read and launches a background thread running CheckForData. That thread pulls
 * messages from ITCScanWrapper and routes each message type to a Send method. The Send method puts
 * an args object in a field and either calls the event handler directly or marshals it onto
 * FormsCtrl's thread with Invoke; the handler then raises the public event and clears the field.
 * Dispose stops reading, closes and zeroes the handle, which ends the thread loop and frees the
 * single-instance slot counted in a static field.
 */
using System;
using System.ComponentModel;
using System.Text;
using System.Threading;
using System.Windows.Forms;

namespace Intermec.DataCollection
{
    public class BarcodeReader : Component
    {
        /// <summary>
        /// Message type codes returned by ITCSCAN_GetBarcodeMessage; CheckForData switches on them,
        /// and any other value is ignored.
        /// </summary>
        internal const uint MSG_BARCODEDATA_READ = 0u;
        internal const uint MSG_BARCODEDATA_CANCELED = 1u;
        internal const uint MSG_BARCODEDATA_ERROR = 2u;
        internal const uint MSG_SCANNER_NOTIFY = 3u;
        /// <summary>
        /// The three device names the constructors check against; several members compare
        /// DeviceName or _deviceName with ALL_SCANNERS to decide whether multi-scanner calls are
        /// allowed.
        /// </summary>
        internal const string DEFAULT_SCANNERS = "default";
        internal const string EXT_SCANNERS = "ExtScanner";
        internal const string ALL_SCANNERS = "AllScanners";
        /// <summary>
        /// Symbology IDs reported with each read; BarcodeReadEvent maps ID n to bit n-1 of
        /// SymbologyMask, so each ID pairs with the _MASK constant below it.
        /// </summary>
        public const int BARCODE_SYMBOLOGY_CODE39 = 1;
        public const int BARCODE_SYMBOLOGY_CODE93 = 2;
        public const int BARCODE_SYMBOLOGY_CODE49 = 3;
        public const int BARCODE_SYMBOLOGY_I2OF5 = 4;
        public const int BARCODE_SYMBOLOGY_CODABAR = 5;
        public const int BARCODE_SYMBOLOGY_UPC = 6;
        public const int BARCODE_SYMBOLOGY_CODE128 = 7;
        public const int BARCODE_SYMBOLOGY_CODE16K = 8;
        public const int BARCODE_SYMBOLOGY_PLESSEY = 9;
        public const int BARCODE_SYMBOLOGY_CODE11 = 10;
        public const int BARCODE_SYMBOLOGY_MSI = 11;
        public const int BARCODE_SYMBOLOGY_PDF417 = 12;
        public const int BARCODE_SYMBOLOGY_D2OF5 = 13;
        public const int BARCODE_SYMBOLOGY_TELEPEN = 14;
        public const int BARCODE_SYMBOLOGY_MATRIX2OF5 = 15;
        public const int BARCODE_SYMBOLOGY_CODABLOCK = 16;
        public const int BARCODE_SYMBOLOGY_ANKERCODE = 17;
        public const int BARCODE_SYMBOLOGY_MAXICODE = 18;
        public const int BARCODE_SYMBOLOGY_OTHERBC = 19;
        public const int BARCODE_SYMBOLOGY_SYSTEM_EX = 20;
        public const int BARCODE_SYMBOLOGY_NON_BARCODE = 21;
        public const int BARCODE_SYMBOLOGY_DUPLICATE = 22;
        public const int BARCODE_SYMBOLOGY_UNKNOWN = 32;
        /// <summary>
        /// Each mask equals 1 &lt;&lt; (ID - 1): CODE39 (ID 1) gives 1, CODE128 (ID 7) gives 64,
        /// PDF417 (ID 12) gives 2048.
        /// </summary>
        public const int BARCODE_SYMBOLOGY_CODE39_MASK = 1;
        public const int BARCODE_SYMBOLOGY_CODE93_MASK = 2;
        public const int BARCODE_SYMBOLOGY_CODE49_MASK = 4;
        public const int BARCODE_SYMBOLOGY_I2OF5_MASK = 8;
        public const int BARCODE_SYMBOLOGY_CODABAR_MASK = 16;
        public const int BARCODE_SYMBOLOGY_UPC_MASK = 32;
        public const int BARCODE_SYMBOLOGY_CODE128_MASK = 64;
        public const int BARCODE_SYMBOLOGY_CODE16K_MASK = 128;
        public const int BARCODE_SYMBOLOGY_PLESSEY_MASK = 256;
        public const int BARCODE_SYMBOLOGY_CODE11_MASK = 512;
        public const int BARCODE_SYMBOLOGY_MSI_MASK = 1024;
        public const int BARCODE_SYMBOLOGY_PDF417_MASK = 2048;
        public const int BARCODE_SYMBOLOGY_D2OF5_MASK = 4096;
        public const int BARCODE_SYMBOLOGY_TELEPEN_MASK = 8192;
        public const int BARCODE_SYMBOLOGY_MATRIX2OF5_MASK = 16384;
        public const int BARCODE_SYMBOLOGY_CODABLOCK_MASK = 32768;
        public const int BARCODE_SYMBOLOGY_ANKERCODE_MASK = 65536;
        public const int BARCODE_SYMBOLOGY_MAXICODE_MASK = 131072;
        public const int BARCODE_SYMBOLOGY_OTHERBC_MASK = 262144;
        public const int BARCODE_SYMBOLOGY_SYSTEM_EX_MASK = 524288;
        public const int BARCODE_SYMBOLOGY_NON_BARCODE_MASK = 1048576;
        public const int BARCODE_SYMBOLOGY_DUPLICATE_MASK = 2097152;
        /// <summary>
        /// UNKNOWN has ID 32, so 1 &lt;&lt; 31 sets the sign bit and yields int.MinValue; ALL_MASK
        /// is -1, every bit set, so every symbology passes the filter.
        /// </summary>
        public const int BARCODE_SYMBOLOGY_UNKNOWN_MASK = -2147483648;
        public const int BARCODE_SYMBOLOGY_ALL_MASK = -1;
        /// <summary>
        /// Data source selectors; ALL is -1, every bit set, so it covers both single-bit sources.
        /// </summary>
        public const int ITC_DATASOURCE_USERINPUT = 1;
        public const int ITC_DATASOURCE_READER_COMMAND = 2;
        public const int ITC_DATASOURCE_ALL = -1;
        /// <summary>
        /// Data type codes; the async path passes the wrapper's data type into
        /// BarcodeReadEventArgs, and Read stores it in BCDataType.
        /// </summary>
        public const int BARCODE_DATA_TYPE_UNKNOWN = 0;
        public const int BARCODE_DATA_TYPE_ASCII = 1;
        public const int BARCODE_DATA_TYPE_UNICODE = 2;
        public const int BARCODE_DATA_TYPE_DOUBLE_BYTE = 3;
        /// <summary>
        /// Notification group events handled in SendScanNotificationData; the nested
        /// NotifyGroupEvent enum repeats the same values.
        /// </summary>
        public const int NOTIFY_DEVICE_ADDED = 1;
        public const int NOTIFY_DEVICE_REMOVED = 2;
        public const int NOTIFY_DEVICE_PORT_STATE_CHANGE = 3;
        /// <summary>
        /// Port state codes; SendScanNotificationData only acts on ENABLED and DISABLED, and the
        /// other two leave a device's _Online flag as it was.
        /// </summary>
        public const int NOTIFY_PORT_CHANGE_DEVICE_DISABLED = 1;
        public const int NOTIFY_PORT_CHANGE_DEVICE_ENABLED = 2;
        public const int NOTIFY_PORT_CHANGE_DEVICE_INOPERATIVE = 3;
        public const int NOTIFY_PORT_CHANGE_DEVICE_DISCONNECTED = 4;

        /// <summary>
        /// Holds designer components; Dispose(true) disposes it if it was ever assigned.
        /// </summary>
        private Container components;
        /// <summary>
        /// Set once a MissingMethodException escapes the newer data-retrieval calls; from then on
        /// SendScanGetData always uses the handle-based calls.
        /// </summary>
        private bool UseOldRead;
        /// <summary>
        /// Shared across all instances: ADCInit throws when it is above zero and increments it, and
        /// Dispose(true) decrements it only when a handle was open.
        /// </summary>
        private static int numberOfBarcodeReadInstance;
        /// <summary>
        /// Rebuilt from device notifications rather than changed in place; each add or removal
        /// assigns a new array, so a caller holding the old array reference does not see the
        /// change.
        /// </summary>
        public Device[] Devices;
        /// <summary>
        /// Number of entries in Devices; kept equal to the array length by SendScanNotificationData
        /// and used as the loop bound in GetDeviceIndex.
        /// </summary>
        private int DeviceCount;
        /// <summary>
        /// When non-null, every event is raised through Invoke on this control's thread; when null,
        /// handlers run directly on the reader thread.
        /// </summary>
        internal Control FormsCtrl;
        /// <summary>
        /// Native session handle; zero means closed. CheckForData loops only while it is nonzero,
        /// so Dispose setting it to zero ends the reader thread.
        /// </summary>
        private int _comHandle;
        public CSymbology symbology;
        public SymbologyOptions symbologyOptions;
        /// <summary>
        /// Filled only by Read and Read(int); the async path copies scan data into a local array,
        /// so DataBufferToString reflects only the last synchronous read.
        /// </summary>
        public byte[] BCDataBuffer;
        public uint BCBytesInBuffer;
        public uint BCSymbology;
        public uint BCDataType;
        /// <summary>
        /// Updated by CancelRead: the counts reported when flushing, otherwise reset to zero.
        /// </summary>
        public int BCTotalDiscardedMessages;
        public int BCTotalDiscardedBytes;
        private bool _ScannerOn;
        private bool _ContinuesScan;
        /// <summary>
        /// Pending event payloads. Invoke with an EventHandler cannot carry them, so each Send
        /// method stores its args here and the matching handler reads and then clears the field.
        /// </summary>
        private BarcodeReadEventArgs bcArgs;
        private BarcodeReadErrorEventArgs bcErrArgs;
        private BarcodeReadCancelEventArgs bcCanArgs;
        private ScannerNotifyEventArgs NotifyArgs;

        private string _deviceName = "default";
        /// <summary>
        /// Capacity of the read buffers and the size passed to the async read; the BufSize
        /// constructors change it before ADCInit allocates anything.
        /// </summary>
        private uint BCDataBufferSize = 2048u;
        /// <summary>
        /// Timeout for the parameterless Read; -1 is passed straight to the wrapper.
        /// </summary>
        private int BCTimeout = -1;
        private bool _ScannerEnable = true;
        /// <summary>
        /// Bit filter on delivered reads; -1 lets all symbologies through and 0 makes
        /// SendScanGetData drop every read before retrieving data.
        /// </summary>
        private int _SymbologyMask = -1;

        /// <summary>
        /// Raised on FormsCtrl's thread when FormsCtrl is set, otherwise on the background reader
        /// thread.
        /// </summary>
        public event BarcodeReadEventHandler BarcodeRead;
        public event BarcodeReadErrorEventHandler BarcodeReadError;
        public event BarcodeReadCancelEventHandler BarcodeReadCanceled;
        public event ScannerNotifyEventHandler ScannerNotify;

        /// <summary>
        /// Setting a non-null name creates symbology and symbologyOptions on first use or repoints
        /// their scannerPort; setting null only clears the field, which is what Dispose does.
        /// </summary>
        public string DeviceName
        {
            get
            {
                return _deviceName;
            }
            set
            {
                _deviceName = value;
                if (_deviceName != null)
                {
                    if (symbology == null)
                    {
                        symbology = new CSymbology(_deviceName);
                    }
                    else
                    {
                        symbology.scannerPort = _deviceName;
                    }
                    if (symbologyOptions == null)
                    {
                        symbologyOptions = new SymbologyOptions(_deviceName);
                        return;
                    }
                    symbologyOptions.scannerPort = _deviceName;
                }
            }
        }

        /// <summary>
        /// Hides Component.Dispose instead of overriding it. It runs the full Dispose(true) cleanup
        /// first and only then drops references, because the setter call with null leaves the
        /// symbology objects alone.
        /// </summary>
        public new void Dispose()
        {
            Dispose(true);
            symbology = null;
            symbologyOptions = null;
            Devices = null;
            DeviceName = null;
            if (FormsCtrl != null)
            {
                FormsCtrl = null;
            }
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Order matters: reading is stopped and the trigger turned off before the handle is
        /// closed, and the handle is zeroed last so the reader loop sees it closed. Exceptions from
        /// individual devices are swallowed so closing always goes ahead.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
                if (_comHandle != 0)
                {
                    ITCScanWrapper.ITCSCAN_WinStopReading(_comHandle);
                    // Uses the ScannerOn setter, which sends a false trigger twice here, while the
                    // handle is still open.
                    ScannerOn = false;
                    if (Devices != null)
                    {
                        try
                        {
                            foreach (Device device in Devices)
                            {
                                device.TriggerScanner = false;
                            }
                        }
                        catch (Exception)
                        {
                        }
                    }
                    // Frees the single-instance slot so a new BarcodeReader can be created
                    // afterwards.
                    numberOfBarcodeReadInstance--;
                    hr.hResult = ITCScanWrapper.ITCSCAN_Close(_comHandle);
                }
                _comHandle = 0;
            }
            try
            {
                // An ObjectDisposedException from the base class is ignored, so disposing twice
                // does not throw from here.
                base.Dispose(disposing);
            }
            catch (ObjectDisposedException)
            {
            }
        }

        /// <summary>
        /// Shared setup for every constructor; it must run after DeviceName and BCDataBufferSize
        /// are set, since it opens with that name and sizes the buffer from that field.
        /// </summary>
        private void ADCInit()
        {
            if (numberOfBarcodeReadInstance > 0)
            {
                // Enforces the single instance per process: a second reader throws until the first
                // is disposed.
                throw new BarcodeReaderException(-100, "Only one BarcodeReader client allowed");
            }
            if (DeviceName == null)
            {
                hr.hResult = -1051852800;
            }
            // Opens the session and writes the new handle into _comHandle by reference; later
            // steps and the reader thread all use that handle.
            hr.hResult = ITCScanWrapper.ITCSCAN_Open(ref _comHandle, DeviceName);
            // Recreates both symbology objects even though the DeviceName setter may already have
            // made them.
            symbology = new CSymbology(DeviceName);
            symbologyOptions = new SymbologyOptions(DeviceName);
            numberOfBarcodeReadInstance++;
            BCDataBuffer = new byte[BCDataBufferSize];
            // Starts an asynchronous read with no caller buffer; results come back as messages
            // picked up by CheckForData.
            hr.hResult = ITCScanWrapper.ITCSCAN_WinAsyncRead(_comHandle, IntPtr.Zero, BCDataBufferSize);
            Thread readThread = new Thread(new ThreadStart(CheckForData));
            // A background thread does not keep the process alive when the application exits.
            readThread.IsBackground = true;
            readThread.Start();
            // With AllScanners, the constructor spins up to about two million iterations while
            // Devices is still null, giving the reader thread time to record device-added
            // notifications before the constructor returns.
            if (DeviceName == ALL_SCANNERS)
            {
                for (int wait = 0; Devices == null & wait <= 2000000; wait++)
                {
                }
            }
        }

        /// <summary>
        /// Creates its own hidden Control and forces its handle with CreateControl, so Invoke can
        /// marshal events even when no form is supplied.
        /// </summary>
        public BarcodeReader()
        {
            FormsCtrl = new Control();
            FormsCtrl.CreateControl();
            DeviceName = DEFAULT_SCANNERS;
            ADCInit();
        }

        public BarcodeReader(uint BufSize)
        {
            FormsCtrl = new Control();
            FormsCtrl.CreateControl();
            DeviceName = DEFAULT_SCANNERS;
            BCDataBufferSize = BufSize;
            ADCInit();
        }

        /// <summary>
        /// Accepts only the three name constants. A null or other name sets hr.hResult to the same
        /// code, but the name is still stored and ADCInit still runs with it.
        /// </summary>
        public BarcodeReader(string DeviceName)
        {
            FormsCtrl = new Control();
            FormsCtrl.CreateControl();
            if (DeviceName == null)
            {
                hr.hResult = -1051852800;
            }
            if (DeviceName != DEFAULT_SCANNERS & DeviceName != EXT_SCANNERS & DeviceName != ALL_SCANNERS)
            {
                hr.hResult = -1051852800;
            }
            this.DeviceName = DeviceName;
            ADCInit();
        }

        /// <summary>
        /// Uses the caller's control for event marshalling instead of creating one, so events run
        /// on that control's thread.
        /// </summary>
        public BarcodeReader(Control thisCtrl, string DeviceName)
        {
            FormsCtrl = thisCtrl;
            if (DeviceName == null)
            {
                hr.hResult = -1051852800;
            }
            if (DeviceName != DEFAULT_SCANNERS & DeviceName != EXT_SCANNERS & DeviceName != ALL_SCANNERS)
            {
                hr.hResult = -1051852800;
            }
            this.DeviceName = DeviceName;
            ADCInit();
        }

        /// <summary>
        /// The buffer size is set before DeviceName and ADCInit, so the allocation and the async
        /// read both use BufSize.
        /// </summary>
        public BarcodeReader(string DeviceName, uint BufSize)
        {
            FormsCtrl = new Control();
            FormsCtrl.CreateControl();
            if (DeviceName == null)
            {
                hr.hResult = -1051852800;
            }
            if (DeviceName != DEFAULT_SCANNERS & DeviceName != EXT_SCANNERS & DeviceName != ALL_SCANNERS)
            {
                hr.hResult = -1051852800;
            }
            BCDataBufferSize = BufSize;
            this.DeviceName = DeviceName;
            ADCInit();
        }

        public BarcodeReader(Control thisCtrl, string DeviceName, uint BufSize)
        {
            FormsCtrl = thisCtrl;
            if (DeviceName == null)
            {
                hr.hResult = -1051852800;
            }
            if (DeviceName != DEFAULT_SCANNERS & DeviceName != EXT_SCANNERS & DeviceName != ALL_SCANNERS)
            {
                hr.hResult = -1051852800;
            }
            BCDataBufferSize = BufSize;
            this.DeviceName = DeviceName;
            ADCInit();
        }

        /// <summary>
        /// Runs only when Dispose was not called: with the handle still open it calls the public
        /// Dispose, which also suppresses further finalization, then Dispose(false) with any
        /// exception dropped.
        /// </summary>
        ~BarcodeReader()
        {
            if (_comHandle != 0)
            {
                Dispose();
            }
            _comHandle = 0;
            try
            {
                Dispose(false);
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Synchronous read into BCDataBuffer using the BCTimeout default; the wrapper sets
        /// BCBytesInBuffer, BCSymbology and BCDataType by reference.
        /// </summary>
        public void Read()
        {
            if (DeviceName == null)
            {
                hr.hResult = -1051852800;
            }
            hr.hResult = ITCScanWrapper.ITCSCAN_OldRead(_comHandle, BCDataBuffer, BCDataBufferSize, ref BCBytesInBuffer, BCTimeout, ref BCSymbology, ref BCDataType);
        }

        /// <summary>
        /// Same as Read but with a timeout given by the caller; BCTimeout is left unchanged.
        /// </summary>
        public void Read(int Timeout)
        {
            if (DeviceName == null)
            {
                hr.hResult = -1051852800;
            }
            hr.hResult = ITCScanWrapper.ITCSCAN_OldRead(_comHandle, BCDataBuffer, BCDataBufferSize, ref BCBytesInBuffer, Timeout, ref BCSymbology, ref BCDataType);
        }

        /// <summary>
        /// Passes pointers to two locals so the wrapper can report how much buffered data it
        /// discarded. The counts are kept only when FlushBufferedData is true; otherwise the totals
        /// are reset to zero.
        /// </summary>
        public unsafe void CancelRead(bool FlushBufferedData)
        {
            if (DeviceName == null)
            {
                hr.hResult = -1051852800;
            }
            int discardedMessages = 0;
            int discardedBytes = 0;
            hr.hResult = ITCScanWrapper.ITCSCAN_CancelRead(_comHandle, FlushBufferedData, &discardedMessages, &discardedBytes);
            if (FlushBufferedData)
            {
                BCTotalDiscardedMessages = discardedMessages;
                BCTotalDiscardedBytes = discardedBytes;
            }
            else
            {
                BCTotalDiscardedMessages = 0;
                BCTotalDiscardedBytes = 0;
            }
            if (BarcodeReadCanceled != null)
            {
                // An args object still pending from an earlier cancel is reused as is, so its
                // counts win over the ones just read; the handler clears the field after raising.
                if (bcCanArgs == null)
                {
                    bcCanArgs = new BarcodeReadCancelEventArgs(BCTotalDiscardedMessages, BCTotalDiscardedBytes);
                }
                if (FormsCtrl == null)
                {
                    BarcodeReadCanceledEvent(this, bcCanArgs);
                    return;
                }
                FormsCtrl.Invoke(new EventHandler(BarcodeReadCanceledEvent));
            }
        }

        /// <summary>
        /// Write-only; the value goes straight to the wrapper with no local copy.
        /// </summary>
        public int SetActionOnNextDevice
        {
            set
            {
                if (DeviceName == null)
                {
                    hr.hResult = -1051852800;
                }
                hr.hResult = ITCScanWrapper.ITCSCAN_SetActionOnNextDevice(_comHandle, value);
            }
        }

        public void SetAttribute(byte Attribute, byte Data)
        {
            if (DeviceName == null)
            {
                hr.hResult = -1051852800;
            }
            // The wrapper takes a byte array and length, so the single data byte is wrapped in a
            // one-element array with length 1.
            byte[] attributeData = new byte[1];
            attributeData[0] = Data;
            hr.hResult = ITCScanWrapper.ITCSCAN_SetAttribute(_comHandle, Attribute, attributeData, 1);
        }

        /// <summary>
        /// Not allowed for AllScanners: both accessors throw BarcodeReaderException(-100) in that
        /// case.
        /// </summary>
        public string FilterGrid
        {
            get
            {
                if (DeviceName == null)
                {
                    hr.hResult = -1051852800;
                }
                if (DeviceName == ALL_SCANNERS)
                {
                    throw new BarcodeReaderException(-100, "FilterGrid does not support 'AllScanners'");
                }
                // Capacity 255 is passed by reference as the size, so the wrapper is told how much
                // room the builder has.
                int size = 255;
                StringBuilder gridBuilder = new StringBuilder(size);
                hr.hResult = ITCScanWrapper.ITCSCAN_GetScannerFilterGrid(_comHandle, gridBuilder, ref size);
                return gridBuilder.ToString();
            }
            set
            {
                if (DeviceName == null)
                {
                    hr.hResult = -1051852800;
                }
                if (DeviceName == ALL_SCANNERS)
                {
                    throw new BarcodeReaderException(-100, "FilterGrid does not support 'AllScanners'");
                }
                if (value == null)
                {
                    hr.hResult = -5;
                }
                // Values of 240 characters or more set hr.hResult to -5; the call to the wrapper
                // still follows.
                if (value.Length >= 240)
                {
                    hr.hResult = -5;
                }
                hr.hResult = ITCScanWrapper.ITCSCAN_SetScannerFilterGrid(_comHandle, value);
            }
        }

        /// <summary>
        /// Write-only. It always sends false before the requested value, so setting true re-arms
        /// the trigger even if it was already on; the value is then cached in _ScannerOn.
        /// </summary>
        public bool ScannerOn
        {
            set
            {
                if (DeviceName == null)
                {
                    hr.hResult = -1051852800;
                }
                hr.hResult = ITCScanWrapper.ITCSCAN_SetTriggerScanner(_comHandle, false);
                hr.hResult = ITCScanWrapper.ITCSCAN_SetTriggerScanner(_comHandle, value);
                _ScannerOn = value;
            }
        }

        public bool DataLED
        {
            set
            {
                if (DeviceName == null)
                {
                    hr.hResult = -1051852800;
                }
                hr.hResult = ITCScanWrapper.ITCSCAN_SetDataLED(_comHandle, value);
            }
        }

        public bool ReadLED
        {
            set
            {
                if (DeviceName == null)
                {
                    hr.hResult = -1051852800;
                }
                hr.hResult = ITCScanWrapper.ITCSCAN_SetReadLED(_comHandle, value);
            }
        }

        public bool ScannerEnable
        {
            // Always asks the wrapper instead of returning the cache, and stores the answer in
            // _ScannerEnable; any nonzero value counts as enabled.
            get
            {
                if (DeviceName == null)
                {
                    hr.hResult = -1051852800;
                }
                int enabled = 0;
                hr.hResult = ITCScanWrapper.ITCSCAN_GetScannerEnable(_comHandle, ref enabled);
                if (enabled != 0)
                {
                    _ScannerEnable = true;
                }
                else
                {
                    _ScannerEnable = false;
                }
                return _ScannerEnable;
            }
            // For AllScanners with a known device list it enables each Device in turn. If one
            // throws, the handle-wide call runs instead, and devices already changed keep the new
            // value.
            set
            {
                if (DeviceName == null)
                {
                    hr.hResult = -1051852800;
                }
                if (DeviceName == ALL_SCANNERS & !(Devices == null))
                {
                    try
                    {
                        foreach (Device device in Devices)
                        {
                            device.ScannerEnable = value;
                        }
                    }
                    catch (Exception)
                    {
                        int fallbackEnable = 0;
                        _ScannerEnable = value;
                        if (_ScannerEnable)
                        {
                            fallbackEnable = 1;
                        }
                        hr.hResult = ITCScanWrapper.ITCSCAN_SetScannerEnable(_comHandle, fallbackEnable);
                    }
                }
                else
                {
                    // The wrapper takes an int, so true is sent as 1 and false as 0.
                    int enable = 0;
                    _ScannerEnable = value;
                    if (_ScannerEnable)
                    {
                        enable = 1;
                    }
                    hr.hResult = ITCScanWrapper.ITCSCAN_SetScannerEnable(_comHandle, enable);
                }
            }
        }

        /// <summary>
        /// Only stored locally; SendScanGetData and BarcodeReadEvent read it, and nothing is sent
        /// to the scanner.
        /// </summary>
        public int SymbologyMask
        {
            get
            {
                if (DeviceName == null)
                {
                    hr.hResult = -1051852800;
                }
                return _SymbologyMask;
            }
            set
            {
                if (DeviceName == null)
                {
                    hr.hResult = -1051852800;
                }
                _SymbologyMask = value;
            }
        }

        public bool ContinuesScan
        {
            get
            {
                if (DeviceName == null)
                {
                    hr.hResult = -1051852800;
                }
                return _ContinuesScan;
            }
            // Stores the flag and also passes it to the wrapper. Per-device continuous retrigger
            // in SendScanGetData uses the Device's own _ContinuesScan, not this field.
            set
            {
                if (DeviceName == null)
                {
                    hr.hResult = -1051852800;
                }
                _ContinuesScan = value;
                ITCScanWrapper.ITCSCAN_SetContinuousReadFlag(_comHandle, _ContinuesScan);
            }
        }

        /// <summary>
        /// Sets the wrapper's wait event and then its auto-read flag to Auto; nothing is stored
        /// locally.
        /// </summary>
        public void ThreadedRead(bool Auto)
        {
            if (DeviceName == null)
            {
                hr.hResult = -1051852800;
            }
            ITCScanWrapper.ITCSCAN_SetWaitEvent(_comHandle);
            ITCScanWrapper.ITCSCAN_SetAutoReadFlag(_comHandle, Auto);
        }

        /// <summary>
        /// Decodes only the first BCBytesInBuffer bytes of the last synchronous read as ASCII, so
        /// for 5 bytes read into a 2048-byte buffer the string has 5 characters; .NET ASCII
        /// decoding turns bytes above 127 into '?'.
        /// </summary>
        public string DataBufferToString()
        {
            if (DeviceName == null)
            {
                hr.hResult = -1051852800;
            }
            return Encoding.ASCII.GetString(BCDataBuffer, 0, (int)BCBytesInBuffer);
        }

        /// <summary>
        /// Called on the reader thread for each data message. It retrieves the data, attaches the
        /// source Device when one is known, raises BarcodeRead, and re-triggers devices in
        /// continuous mode. No work is done when nobody subscribes or SymbologyMask is 0.
        /// </summary>
        private unsafe void SendScanGetData(IntPtr ReadDataPtr)
        {
            if (DeviceName == null)
            {
                hr.hResult = -1051852800;
            }
            Device device = null;
            int bytesRead = 0;
            int symbologyId = 0;
            int additionalInfo = 0;
            int dataType = 0;
            int deviceHandle = 0;
            int deviceIndex = -1;
            if (BarcodeRead != null)
            {
                // Fresh array per read, sized to BCDataBufferSize; BCDataBuffer is left untouched
                // by this path.
                byte[] data = new byte[BCDataBufferSize];
                if (_SymbologyMask != 0)
                {
                    if (!UseOldRead)
                    {
                        try
                        {
                            // Tries the newest retrieval call first. If its entry point is missing
                            // it falls back to the one without additionalInfo, which then stays 0.
                            try
                            {
                                ITCScanWrapper.GetScannedDataValues3(ReadDataPtr, &bytesRead, &symbologyId, &dataType, data, &deviceHandle, &additionalInfo);
                            }
                            catch (MissingMethodException)
                            {
                                ITCScanWrapper.GetScannedDataValues2(ReadDataPtr, &bytesRead, &symbologyId, &dataType, data, &deviceHandle);
                            }
                            // A nonzero device handle means the data came from a known or newly
                            // seen device; its trigger flag is cleared because this read finished.
                            if (deviceHandle != 0)
                            {
                                deviceIndex = GetDeviceIndex(deviceHandle);
                                if (deviceIndex >= 0)
                                {
                                    device = Devices[deviceIndex];
                                    device._Trigger = false;
                                }
                                // Reads with zero bytes raise no event on this path, but the
                                // continuous retrigger below still runs.
                                if (bytesRead > 0)
                                {
                                    if (device != null)
                                    {
                                        bcArgs = new BarcodeReadEventArgs(data, bytesRead, symbologyId, additionalInfo, dataType, device);
                                    }
                                    else
                                    {
                                        bcArgs = new BarcodeReadEventArgs(data, bytesRead, symbologyId, additionalInfo, dataType);
                                    }
                                    if (FormsCtrl == null)
                                    {
                                        BarcodeReadEvent(this, bcArgs);
                                    }
                                    else
                                    {
                                        FormsCtrl.Invoke(new EventHandler(BarcodeReadEvent));
                                    }
                                }
                                // Re-arms only devices set for continuous scanning, so scanning
                                // goes on without a new trigger press.
                                if (device != null && device._ContinuesScan)
                                {
                                    device.TriggerScanner = true;
                                }
                            }
                            else if (bytesRead > 0)
                            {
                                bcArgs = new BarcodeReadEventArgs(data, bytesRead, symbologyId, additionalInfo, dataType);
                                if (FormsCtrl == null)
                                {
                                    BarcodeReadEvent(this, bcArgs);
                                }
                                else
                                {
                                    FormsCtrl.Invoke(new EventHandler(BarcodeReadEvent));
                                }
                            }
                        }
                        catch (MissingMethodException)
                        {
                            UseOldRead = true;
                        }
                    }
                    // Older path: copies data through the handle into the pinned array, then reads
                    // length, symbology and type. It raises the event even when zero bytes were
                    // read.
                    if (UseOldRead)
                    {
                        fixed (byte* dataPtr = data)
                        {
                            ITCScanWrapper.GetScannedDataBuffer(_comHandle, dataPtr);
                        }
                        ITCScanWrapper.GetScannedDataValues(_comHandle, &bytesRead, &symbologyId, &dataType);
                        bcArgs = new BarcodeReadEventArgs(data, bytesRead, symbologyId, additionalInfo, dataType);
                        if (FormsCtrl == null)
                        {
                            BarcodeReadEvent(this, bcArgs);
                            return;
                        }
                        FormsCtrl.Invoke(new EventHandler(BarcodeReadEvent));
                    }
                }
            }
        }

        /// <summary>
        /// Runs on the UI thread when marshalled. It delivers the pending read only if its
        /// symbology bit is set, e.g. symbology 7 checks 1 &lt;&lt; 6 = 64, and always clears
        /// bcArgs.
        /// </summary>
        private void BarcodeReadEvent(object mySender, EventArgs myArgs)
        {
            if ((_SymbologyMask & (1 << (bcArgs.Symbology - 1))) != 0)
            {
                BarcodeRead(this, bcArgs);
            }
            bcArgs = null;
        }

        /// <summary>
        /// The message data holds the error code itself, not a pointer, so it is cast straight to
        /// int. One specific code gets the buffer-size message and all others get a generic one.
        /// </summary>
        private void SendScanError(IntPtr ReadDataPtr)
        {
            if (BarcodeReadError != null)
            {
                // A pending error args object is reused rather than rebuilt;
                // BarcodeReadErrorEventInfo clears it after raising.
                if (bcErrArgs == null)
                {
                    string message;
                    int errorCode = (int)ReadDataPtr;
                    if (errorCode == -1056702437)
                    {
                        message = "Can't process request, insufficient response buffer size";
                    }
                    else
                    {
                        message = "Barcode read error.";
                    }
                    bcErrArgs = new BarcodeReadErrorEventArgs(errorCode, message);
                }
                if (FormsCtrl == null)
                {
                    BarcodeReadErrorEventInfo(this, bcErrArgs);
                    return;
                }
                // Any exception from Invoke is caught and dropped, so an error while delivering an
                // error does not end the reader thread.
                try
                {
                    FormsCtrl.Invoke(new EventHandler(BarcodeReadErrorEventInfo));
                }
                catch (ArgumentException)
                {
                }
                catch (Exception)
                {
                }
            }
        }

        private void BarcodeReadErrorEventInfo(object mySender, EventArgs myArgs)
        {
            BarcodeReadError(this, bcErrArgs);
            bcErrArgs = null;
        }

        /// <summary>
        /// Asks the wrapper for the discarded counts; it fills bytes first and messages second, and
        /// the args constructor takes them the other way round.
        /// </summary>
        private unsafe void SendScanCanceledData()
        {
            if (DeviceName == null)
            {
                hr.hResult = -1051852800;
            }
            if (BarcodeReadCanceled != null)
            {
                int discardedBytes, discardedMessages;
                ITCScanWrapper.GetCanceledDataValues(_comHandle, &discardedBytes, &discardedMessages);
                if (bcCanArgs == null)
                {
                    bcCanArgs = new BarcodeReadCancelEventArgs(discardedMessages, discardedBytes);
                }
                if (FormsCtrl == null)
                {
                    BarcodeReadCanceledEvent(this, bcCanArgs);
                    return;
                }
                FormsCtrl.Invoke(new EventHandler(BarcodeReadCanceledEvent));
            }
        }

        private void BarcodeReadCanceledEvent(object mySender, EventArgs myArgs)
        {
            BarcodeReadCanceled(this, bcCanArgs);
            bcCanArgs = null;
        }

        /// <summary>
        /// Keeps Devices in step with device notifications: adds or updates entries, removes
        /// entries on removal, updates online state, then raises ScannerNotify with the affected
        /// Device.
        /// </summary>
        private unsafe void SendScanNotificationData(IntPtr NotifyPtr)
        {
            int groupEvent, portState, deviceHandle, portId;
            int deviceIndex = 0;
            Type deviceType = Type.GetType("Intermec.DataCollection.Device");
            Array newDevices;
            Device removedDevice = null;
            StringBuilder friendlyName = new StringBuilder(64);
            StringBuilder deviceTypeName = new StringBuilder(64);
            StringBuilder portName = new StringBuilder(64);
            // Fills the event kind, port state, device handle, port ID and three name strings;
            // each builder has room for 64 characters.
            ITCScanWrapper.GetNotificationValues(NotifyPtr, &groupEvent, &portState, &deviceHandle, &portId, friendlyName, deviceTypeName, portName);
            deviceIndex = -1;
            switch (groupEvent)
            {
                case NOTIFY_DEVICE_ADDED:
                case NOTIFY_DEVICE_PORT_STATE_CHANGE:
                    // Added and port-state-change events share this path, so a state change for an
                    // unseen handle also adds the device.
                    deviceIndex = GetDeviceIndex(deviceHandle);
                    if (deviceIndex == -1)
                    {
                        // Grows by copying into a new array one longer; e.g. with 2 devices the
                        // new array has 3 slots, the old two are copied and the new device goes
                        // into index 2.
                        newDevices = Array.CreateInstance(deviceType, DeviceCount + 1);
                        if (DeviceCount > 0)
                        {
                            Array.Copy(Devices, 0, newDevices, 0, DeviceCount);
                        }
                        Devices = (Device[])newDevices;
                        Devices[DeviceCount] = new Device(_comHandle, deviceHandle, portId, friendlyName.ToString(), deviceTypeName.ToString(), portName.ToString());
                        deviceIndex = DeviceCount;
                        DeviceCount++;
                    }
                    break;
                case NOTIFY_DEVICE_REMOVED:
                    // Removal builds a shorter array without the matching handle; e.g. removing
                    // the device at index 1 of 3 leaves the old indexes 0 and 2. Unknown handles
                    // change nothing, and deviceIndex stays -1.
                    int removedIndex = GetDeviceIndex(deviceHandle);
                    if (removedIndex >= 0)
                    {
                        removedDevice = Devices[removedIndex];
                    }
                    if (removedDevice != null)
                    {
                        newDevices = Array.CreateInstance(deviceType, DeviceCount - 1);
                        int target = 0;
                        if (removedDevice != null)
                        {
                            for (int i = 0; i < DeviceCount; i++)
                            {
                                if (Devices[i].DeviceHandle != deviceHandle)
                                {
                                    Array.Copy(Devices, i, newDevices, target, 1);
                                    target++;
                                }
                            }
                        }
                        DeviceCount--;
                        Devices = (Device[])newDevices;
                    }
                    break;
            }
            // Only ENABLED and DISABLED change _Online; for removals deviceIndex is -1, so no
            // state is set.
            if (deviceIndex != -1)
            {
                switch (portState)
                {
                    case NOTIFY_PORT_CHANGE_DEVICE_ENABLED:
                        Devices[deviceIndex]._Online = true;
                        break;
                    case NOTIFY_PORT_CHANGE_DEVICE_DISABLED:
                        Devices[deviceIndex]._Online = false;
                        break;
                }
            }
            if (ScannerNotify != null)
            {
                // Removals carry the removed Device, which is null when the handle was not in the
                // list.
                if (deviceIndex != -1)
                {
                    NotifyArgs = new ScannerNotifyEventArgs(groupEvent, portState, Devices[deviceIndex]);
                }
                else
                {
                    NotifyArgs = new ScannerNotifyEventArgs(groupEvent, portState, removedDevice);
                }
                if (FormsCtrl == null)
                {
                    ScannerNotifyEvent(this, NotifyArgs);
                    return;
                }
                FormsCtrl.Invoke(new EventHandler(ScannerNotifyEvent));
            }
        }

        /// <summary>
        /// Raises the stored notification on the marshalled thread and then clears it.
        /// </summary>
        private void ScannerNotifyEvent(object dummyobject, EventArgs dummyArgs)
        {
            ScannerNotify(this, NotifyArgs);
            NotifyArgs = null;
        }

        /// <summary>
        /// Linear search over the first DeviceCount entries for a matching DeviceHandle. It returns
        /// -1 when Devices is null, no entry matches, or the search throws.
        /// </summary>
        private int GetDeviceIndex(int DeviceHandle)
        {
            if (DeviceName == null)
            {
                hr.hResult = -1051852800;
            }
            int index = -1;
            try
            {
                if (Devices != null)
                {
                    for (int i = 0; i < DeviceCount; i++)
                    {
                        if (Devices[i].DeviceHandle == DeviceHandle)
                        {
                            index = i;
                            break;
                        }
                    }
                }
            }
            catch (Exception)
            {
            }
            return index;
        }

        /// <summary>
        /// Body of the background thread. It loops while the last result was 0 and the handle is
        /// open, and any nonzero result from the wrapper ends the thread for good.
        /// </summary>
        private void CheckForData()
        {
            int messageType = 0;
            int messageData = 0;
            int result = 0;
            while (result == 0 && _comHandle != 0)
            {
                result = ITCScanWrapper.ITCSCAN_GetBarcodeMessage(_comHandle, ref messageType, ref messageData);
                if (result != 0)
                {
                    return;
                }
                // Message types other than the four constants are skipped and the loop asks for
                // the next one.
                switch ((uint)messageType)
                {
                    case MSG_BARCODEDATA_READ:
                        SendScanGetData((IntPtr)messageData);
                        break;
                    case MSG_BARCODEDATA_CANCELED:
                        SendScanCanceledData();
                        break;
                    case MSG_BARCODEDATA_ERROR:
                        SendScanError((IntPtr)messageData);
                        break;
                    case MSG_SCANNER_NOTIFY:
                        SendScanNotificationData((IntPtr)messageData);
                        break;
                }
            }
        }

        /// <summary>
        /// Only valid for AllScanners; otherwise it sets hr.hResult to -30 and returns 0 without
        /// calling the wrapper.
        /// </summary>
        public int GetNumberOfScanners()
        {
            int count = 0;
            if (DeviceName != ALL_SCANNERS)
            {
                hr.hResult = -30;
            }
            else
            {
                ITCScanWrapper.ITCSCAN_GetNumberOfDevices(_comHandle, ref count);
            }
            return count;
        }

        /// <summary>
        /// Same rule as GetNumberOfScanners but checks _deviceName directly and takes the count
        /// from the wrapper's return value.
        /// </summary>
        public int GetNumberOfBluetoothScanners()
        {
            int count = 0;
            if (_deviceName != ALL_SCANNERS)
            {
                hr.hResult = -30;
            }
            else
            {
                count = ITCScanWrapper.ITCSCAN_GetNumberOfBluetoothScanners(_comHandle);
            }
            return count;
        }

        /// <summary>
        /// Fills PortNames, which must hold at least GetNumberOfScanners entries, with one call per
        /// scanner: the flag is true for the first call and false after. It stops with false at the
        /// first nonzero result and leaves slots with empty names untouched.
        /// </summary>
        public bool GetAllScannerPortName(string[] PortNames)
        {
            bool success = true;
            if (DeviceName != ALL_SCANNERS)
            {
                success = false;
                hr.hResult = -30;
            }
            else
            {
                int count = GetNumberOfScanners();
                if (count == 0)
                {
                    success = false;
                }
                else
                {
                    for (int i = 0; i < count; i++)
                    {
                        int result = 0;
                        StringBuilder portName = new StringBuilder(255);
                        if (i == 0)
                        {
                            result = ITCScanWrapper.ITCSCAN_GetScannerPortNames(_comHandle, portName, true);
                        }
                        else
                        {
                            result = ITCScanWrapper.ITCSCAN_GetScannerPortNames(_comHandle, portName, false);
                        }
                        if (result != 0)
                        {
                            success = false;
                            break;
                        }
                        if (portName.Length > 0)
                        {
                            PortNames[i] = portName.ToString();
                        }
                    }
                }
            }
            return success;
        }

        /// <summary>
        /// Same enumeration pattern as GetAllScannerPortName, but over the Bluetooth scanner count.
        /// The length the wrapper writes into nameLength is not used, because the builder's own
        /// length decides whether a slot is filled.
        /// </summary>
        public bool GetBluetoothScannerNamesOnly(string[] ScannerNames)
        {
            bool success = true;
            if (_deviceName != ALL_SCANNERS)
            {
                success = false;
                hr.hResult = -30;
            }
            else
            {
                int count = GetNumberOfBluetoothScanners();
                if (count == 0)
                {
                    success = false;
                }
                else
                {
                    int result = 0;
                    for (int i = 0; i < count; i++)
                    {
                        int nameLength = 0;
                        StringBuilder scannerName = new StringBuilder(255);
                        if (i == 0)
                        {
                            result = ITCScanWrapper.ITCSCAN_GetBluetoothScannerNames(_comHandle, scannerName, ref nameLength, true);
                        }
                        else
                        {
                            result = ITCScanWrapper.ITCSCAN_GetBluetoothScannerNames(_comHandle, scannerName, ref nameLength, false);
                        }
                        if (result != 0)
                        {
                            success = false;
                            break;
                        }
                        if (scannerName.Length > 0)
                        {
                            ScannerNames[i] = scannerName.ToString();
                        }
                    }
                }
            }
            return success;
        }

        /// <summary>
        /// Each of these command methods is allowed only for AllScanners. The name is wrapped in a
        /// StringBuilder, the wrapper's bool result is returned, and other device names give false
        /// with hr.hResult set to -30.
        /// </summary>
        public bool SetupCommandReadWithPortName(string PortName, byte[] rgbCommandBuff, int CommandSize, byte[] retBuffer, ref int retBufferSize)
        {
            bool success = true;
            if (_deviceName != ALL_SCANNERS)
            {
                success = false;
                hr.hResult = -30;
            }
            else
            {
                StringBuilder portName = new StringBuilder(PortName);
                success = ITCScanWrapper.ITCSCAN_SetupComandReadWithPortName(_comHandle, portName, rgbCommandBuff, CommandSize, retBuffer, ref retBufferSize);
            }
            return success;
        }

        public bool SetupCommandReadWithBTScannerName(string BTScannerName, byte[] rgbCommandBuff, int CommandSize, byte[] retBuffer, ref int retBufferSize)
        {
            bool success = true;
            if (_deviceName != ALL_SCANNERS)
            {
                success = false;
                hr.hResult = -30;
            }
            else
            {
                // Null names throw here and in StatusCommandWithBTScannerName. The other
                // name-taking variants pass null to new StringBuilder, which produces an empty
                // builder.
                if (BTScannerName == null)
                {
                    throw new Exception("Invalid BTScannerName");
                }
                StringBuilder scannerName = new StringBuilder(BTScannerName);
                success = ITCScanWrapper.ITCSCAN_SetupCommandReadWithBTScannerName(_comHandle, scannerName, rgbCommandBuff, CommandSize, retBuffer, ref retBufferSize);
            }
            return success;
        }

        public bool SetupCommandSettingsWithPortName(string PortName, byte[] rgbCommandBuff, int CommandSize)
        {
            bool success = true;
            if (_deviceName != ALL_SCANNERS)
            {
                success = false;
                hr.hResult = -30;
            }
            else
            {
                StringBuilder portName = new StringBuilder(PortName);
                success = ITCScanWrapper.ITCSCAN_SetupCommandSettingsWithPortName(_comHandle, portName, rgbCommandBuff, CommandSize);
            }
            return success;
        }

        public bool SetupCommandSettingsWithBTScannerName(string ScannerName, byte[] rgbCommandBuff, int CommandSize)
        {
            bool success = true;
            if (_deviceName != ALL_SCANNERS)
            {
                success = false;
                hr.hResult = -30;
            }
            else
            {
                StringBuilder scannerName = new StringBuilder(ScannerName);
                success = ITCScanWrapper.ITCSCAN_SetupCommandSettingsWithBTScannerName(_comHandle, scannerName, rgbCommandBuff, CommandSize);
            }
            return success;
        }

        /// <summary>
        /// Sends the same settings command to every Bluetooth scanner in one wrapper call, with no
        /// name needed.
        /// </summary>
        public bool SetupCommandSettingsWithAllBTScanners(byte[] rgbCommandBuff, int CommandSize)
        {
            bool success = true;
            if (_deviceName != ALL_SCANNERS)
            {
                success = false;
                hr.hResult = -30;
            }
            else
            {
                success = ITCScanWrapper.ITCSCAN_SetupCommandSettingsWithAllBTScanner(_comHandle, rgbCommandBuff, CommandSize);
            }
            return success;
        }

        /// <summary>
        /// Status query by port name; the wrapper writes the reply into retBuffer and updates
        /// retBufferSize by reference.
        /// </summary>
        public bool StatusCommandWithPortName(string PortName, byte[] rgbCommandBuff, int CommandSize, byte[] retBuffer, ref int retBufferSize)
        {
            bool success = true;
            if (_deviceName != ALL_SCANNERS)
            {
                success = false;
                hr.hResult = -30;
            }
            else
            {
                StringBuilder portName = new StringBuilder(PortName);
                success = ITCScanWrapper.ITCSCAN_StatusCommandWithPortName(_comHandle, portName, rgbCommandBuff, CommandSize, retBuffer, ref retBufferSize);
            }
            return success;
        }

        public bool StatusCommandWithBTScannerName(string BTScannerName, byte[] rgbCommandBuff, int CommandSize, byte[] retBuffer, ref int retBufferSize)
        {
            bool success = true;
            if (_deviceName != ALL_SCANNERS)
            {
                success = false;
                hr.hResult = -30;
            }
            else
            {
                if (BTScannerName == null)
                {
                    throw new Exception("Invalid BTScannerName");
                }
                StringBuilder scannerName = new StringBuilder(BTScannerName);
                success = ITCScanWrapper.ITCSCAN_StatusCommandWithBTScannerName(_comHandle, scannerName, rgbCommandBuff, CommandSize, retBuffer, ref retBufferSize);
            }
            return success;
        }

        /// <summary>
        /// Control command by port name; no reply buffer, only the wrapper's bool result.
        /// </summary>
        public bool ControlCommandSettingsWithPortName(string PortName, byte[] rgbCommandBuff, int CommandSize)
        {
            bool success = true;
            if (_deviceName != ALL_SCANNERS)
            {
                success = false;
                hr.hResult = -30;
            }
            else
            {
                StringBuilder portName = new StringBuilder(PortName);
                success = ITCScanWrapper.ITCSCAN_ControlCommandSettingsWithPortName(_comHandle, portName, rgbCommandBuff, CommandSize);
            }
            return success;
        }

        public bool ControlCommandSettingsWithBTScannerName(string BTScannerName, byte[] rgbCommandBuff, int CommandSize)
        {
            bool success = true;
            if (_deviceName != ALL_SCANNERS)
            {
                success = false;
                hr.hResult = -30;
            }
            else
            {
                StringBuilder scannerName = new StringBuilder(BTScannerName);
                success = ITCScanWrapper.ITCSCAN_ControlCommandSettingsWithBTScannerName(_comHandle, scannerName, rgbCommandBuff, CommandSize);
            }
            return success;
        }

        /// <summary>
        /// Control command sent to every Bluetooth scanner in one call.
        /// </summary>
        public bool ControlCommandSettingsWithAllBTScanner(byte[] rgbCommandBuff, int CommandSize)
        {
            bool success = true;
            if (_deviceName != ALL_SCANNERS)
            {
                success = false;
                hr.hResult = -30;
            }
            else
            {
                success = ITCScanWrapper.ITCSCAN_ControlCommandSettingsWithAllBTScanner(_comHandle, rgbCommandBuff, CommandSize);
            }
            return success;
        }

        /// <summary>
        /// Typed mirror of the NOTIFY_DEVICE_ constants, with the same values.
        /// </summary>
        public enum NotifyGroupEvent : int
        {
            DeviceAdded = 1,
            DeviceRemoved = 2,
            DevicePortStateChange = 3,
        }

        /// <summary>
        /// Typed mirror of the NOTIFY_PORT_CHANGE_ constants, with the same values.
        /// </summary>
        public enum NotifyPortState : int
        {
            DeviceDisabled = 1,
            DeviceEnabled = 2,
            DeviceInoperative = 3,
            DeviceDisconnected = 4,
        }
    }
}
