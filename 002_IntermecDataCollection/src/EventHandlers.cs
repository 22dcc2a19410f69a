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

}
