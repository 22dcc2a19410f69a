using System;
using System.Text;
using Intermec.DataCollection;
using System.Diagnostics;
using Intermec.DataCollection.Properties;

namespace Intermec.DataCollection
{
    /// <summary>
    /// Event fired when a barcode is read
    /// </summary>
    /// <param name="sender">The runtime will initialize this parameter with a reference to the instance of the object being fired.</param>
    /// <param name="bre">The barcode data we are returning in the BarcodeReadEventArgs object.</param>
    public delegate void BarcodeReadEventHandler(System.Object sender, BarcodeReadEventArgs bre);
    /// <summary>
    /// Event fired when an error occurs on an object that fires
    /// </summary>
    /// <param name="sender">The runtime will initialize this parameter with a reference to the instance of the object being fired.</param>
    /// <param name="breErr">The BarcodeReadErrorEventArgs object received which contains the details of the barcode error.</param>
    public delegate void BarcodeReadErrorEventHandler(System.Object sender, BarcodeReadErrorEventArgs breErr);
    /// <summary>
	/// Fired when bar code read is cancelled.    
	/// </summary>
    /// <param name="sender">The runtime will initialize this parameter with a reference to the instance of the object being fired.</param>
    /// <param name="bce">ADC event args containing the collected data.</param>
    public delegate void BarcodeReadCancelEventHandler(System.Object sender, BarcodeReadCancelEventArgs bce);
    /// <summary>
    /// Event fired when the scanner status changes.
    /// </summary>
    /// <param name="sender">The runtime will initialize this parameter with a reference to the instance of the object being fired.</param>
    /// <param name="sne">BarcodeReadEventArgs object with data bar code data read.</param>
    public delegate void ScannerNotifyEventHandler(System.Object sender, ScannerNotifyEventArgs sne);
    /// <summary>
    /// Event fired when a document capture fails.
    /// </summary>
    /// <param name="sender">The runtime will initialize this parameter with a reference to the instance of the object being fired.</param>
    /// <param name="DocCapErrorArgs">The details of the document capture error.</param>
    public delegate void DocumentCaptureErrorEventHandler(System.Object sender, ErrorEventArgs DocCapErrorArgs);
    /// <summary>
    /// Event fired when a document is captured.
    /// </summary>
    /// <param name="sender">The runtime will initialize this parameter with a reference to the instance of the object being fired.</param>
    /// <param name="DocCaptureEventArgs">The captured document data.</param>
    public delegate void DocumentCaptureEventHandler(System.Object sender, DocumentCaptureEventArgs DocCaptureEventArgs);
    /// <summary>
    /// Event fired when document capture guidance is given.
    /// </summary>
    /// <param name="sender">The runtime will initialize this parameter with a reference to the instance of the object being fired.</param>
    /// <param name="DocCaptureGuidanceArgs">The guidance information.</param>
    public delegate void DocumentCaptureGuidanceEventHandler(System.Object sender, GuidanceEventArgs DocCaptureGuidanceArgs);
    /// <summary>
    /// Event fired when a signature is captured.
    /// </summary>
    /// <param name="sender">The runtime will initialize this parameter with a reference to the instance of the object being fired.</param>
    /// <param name="CaptureEventArgs">The captured signature data.</param>
    public delegate void Sigcap2CaptureEventHandler(System.Object sender, CaptureEventArgs CaptureEventArgs);
    /// <summary>
    /// Event fired when a signature capture direction is given.
    /// </summary>
    /// <param name="sender">The runtime will initialize this parameter with a reference to the instance of the object being fired.</param>
    /// <param name="DirectionEventArgs">The direction information.</param>
    public delegate void Sigcap2DirectionEventHandler(System.Object sender, DirectionEventArgs DirectionEventArgs);

    /// <summary>
    /// Event arguments for BarcodeReadEvent
    /// </summary>
    public class BarcodeReadEventArgs : EventArgs
    {
        #region Public variables
        /// <summary>
        /// Returns the text data of the barcode (read-only)
        /// </summary>
        public String strDataBuffer;
        /// <summary>
        /// Returns the barcode symbology (read-only)
        /// </summary>
        public LengthCodeType intLengthType;
        /// <summary>
        /// Returns the name of the scanning device (read-only)
        /// </summary>
        public String strScanner;
        /// <summary>
        /// Returns the scanner status (read-only)
        /// </summary>
        public uint dwScannerStatus;
        /// <summary>
        /// Specifies whether the event needs to be Handled.
        /// Only The lowest level subscriber needs to set this property since the event will be stopped there.
        /// </summary>
        new public bool Handled = false;
        #endregion
        /// <summary>
        /// The Constructor used to create instance of the  BarcodeReadEventArgs class.
        /// </summary>
        /// <param name="deviceName">name of the scanning device</param>
        /// <param name="dwStatus">device status including any error</param>
        /// <param name="bytesData">array of barcode bytes read</param>
        /// <param name="CodeIdentifier">The barcode symbology byte</param>
        /// <param name="CodeLength">the barcode length</param>
        /// <param name="iTimeOut">the scanner time out value</param>
        public BarcodeReadEventArgs(String deviceName, uint dwStatus, byte[] bytesData, int CodeIdentifier, int CodeLength, int iTimeOut)
            : base()
        {
            strScanner = deviceName;
            dwScannerStatus = dwStatus;
            strDataBuffer = Encoding.Unicode.GetString(bytesData);
            try
            {
                intLengthType = (LengthCodeType)CodeLength;
            }
            catch (Exception e)
            {
                Debug.WriteLine(e.Message);
            }
            StingTotalCP1252 += strDataBuffer;


        }
        /// <summary>
        /// Code Page 1252 representation of this barcode.
        /// Based on barcode data bytes decoded into UTF-8 formatted string.
        /// </summary>
        public String StingTotalCP1252 { get; private set; }
    }

    /// <summary>
    /// Event arguments for BarcodeReadCancelEvent
    /// </summary>
    public class BarcodeReadCancelEventArgs : EventArgs
    {
        #region Public variables
        /// <summary>
        /// Returns the name of the scanning device (read-only)
        /// </summary>
        public String Scanner;
        /// <summary>
        /// Returns the scanner status (read only)
        /// </summary>
        public uint dwScannerStatus;
        /// <summary>
        /// Returns the count for the current scanner read notification (read-only)
        /// </summary>
        public int intScanCount;
        /// <summary>
        /// Returns the repeat count for the current scanner read notification (read-only)
        /// </summary>
        public int intScanRepeatCount;
        /// <summary>
        /// Returns the time for the current scanner read notification (read-only)
        /// </summary>
        public int intScanTime;
        #endregion
        /// <summary>
        /// The Constructor use to create instance of the  BarcodeReadEventArgs class.
        /// </summary>
        /// <param name="deviceName">name of the scanning device</param>
        /// <param name="dwStatus">device status including any error</param>
        /// <param name="scanCount">the number of barcodes read in the current scan</param>
        /// <param name="scanRepeatCount">the number of barcodes the device should try and read in the current scan</param>
        /// <param name="scanTime">the time of the barcode read</param>
        public BarcodeReadCancelEventArgs(String deviceName, uint dwStatus, int scanCount, int scanRepeatCount, int scanTime)
            : base()
        {
            Scanner = deviceName;
            dwScannerStatus = dwStatus;
            intScanCount = scanCount;
            intScanRepeatCount = scanRepeatCount;
            intScanTime = scanTime;
        }
    }

    /// <summary>
    /// Event arguments for BarcodeReadErrorEvent
    /// </summary>
    public class BarcodeReadErrorEventArgs : EventArgs
    {
        #region public variables
        /// <summary>
        /// Returns scanner error value - see SK_ERROR_CODE can be cancel if user performs scan cancel or failure if unknown scan problem. (read-only)
        /// </summary>
        public int intStatus;
        /// <summary>
        /// Returns the name of the scanning device (read-only)
        /// </summary>
        public String strScanner;
        /// <summary>
        /// Returns the scanner status (read-only)
        /// </summary>
        public uint dwScannerStatus;
        #endregion

        /// <summary>
        /// The Constructor use to create instance of the  BarcodeReadErrorEventArgs class.
        /// </summary>
        /// <param name="deviceName">name of the scanning device</param>
        /// <param name="status">device status including any error</param>
        /// <param name="dwStatus">scanning device status</param>
        public BarcodeReadErrorEventArgs(String deviceName, int status, uint dwStatus)
            : base()
        {
            strScanner = deviceName;
            intStatus = status;
            dwScannerStatus = dwStatus;
        }

    }

    /// <summary>
    /// ScannerNotifyEvenArgs class extends EventArgs to support events relative to the Scanner status
    /// </summary>
    public class ScannerNotifyEventArgs : EventArgs
    {
        #region Public variables
        /// <summary>
        /// Returns the name of the scanning device (read-only)
        /// </summary>
        public string strScanner;
        /// <summary>
        /// Returns whether the scanner is turning on or off (read-only)
        /// </summary>
        public bool bScannerOn;
        #endregion
        /// <summary>
        /// The Constructor use to create instance of the  ScannerNotifyEventArgs class.
        /// </summary>
        /// <param name="deviceName">name of the scanning device</param>
        /// <param name="bOn">true or false depending on whether the scannner is turning on or off</param>
        public ScannerNotifyEventArgs(String deviceName, bool bOn)
        {
            strScanner = deviceName;
            bScannerOn = bOn;
        }
    }
}
