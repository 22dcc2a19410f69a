/*
 * Carries the results of scanner activity to event handlers: a finished read with its bytes,
 * symbology codes and device, a cancelled read with its discard count, a notification of group
 * event and port state, and an error code with its message. Each class only stores what its
 * constructor is given. The read arguments also copy the caller's bytes into an array of their own
 * and add an ASCII string made from them, so handlers keep the data even if the caller reuses its
 * buffer.
 */
using System;

// ===========================
// Notification event arguments
// ===========================
namespace Intermec.DataCollection
{
    #region Events and EventArgs
    public class BarcodeReadEventArgs : EventArgs
    {
        /// <summary>
        /// Null unless the six-argument constructor supplies a device.
        /// </summary>
        public Device MyDevice = null;
        // Copy of the raw data buffer
        public byte[] DataBuffer = null;
        // Number of bytes read
        public int BytesInBuffer;
        public int Symbology;
        public int SymbologyDetail;
        public int DataType;
        // ASCII string version of the buffer
        public string strDataBuffer;

        /// <summary>
        /// Leaves MyDevice null; apart from that it fills the fields the same way as the overload
        /// that takes a device.
        /// </summary>
        public BarcodeReadEventArgs(byte[] InpDataBuffer, int InpBytesInBuffer, int InpSymbology, int InpSymbologyDetail, int InpDataType)
        {
            this.BytesInBuffer = InpBytesInBuffer;
            this.Symbology = InpSymbology;
            this.SymbologyDetail = InpSymbologyDetail;
            this.DataType = InpDataType;

            // With a count of zero or less, DataBuffer and strDataBuffer stay null, while
            // BytesInBuffer still holds the count that was passed in.
            if (InpBytesInBuffer > 0)
            {
                // copy the data buffer
                this.DataBuffer = new byte[InpBytesInBuffer];
                // Only the first BytesInBuffer bytes are copied, so a 64-byte input with a count
                // of 12 gives a 12-byte DataBuffer, and later writes to the caller's array don't
                // change it.
                Array.Copy(InpDataBuffer, 0, DataBuffer, 0, BytesInBuffer);

                try
                {
                    // If decoding throws, the string becomes null, but DataBuffer keeps the copied
                    // bytes.
                    strDataBuffer = System.Text.Encoding.ASCII.GetString(InpDataBuffer, 0, InpBytesInBuffer);
                }
                catch
                {
                    strDataBuffer = null;
                }
            }
        }
        // constructor that also sets the device
        public BarcodeReadEventArgs(byte[] InpDataBuffer, int InpBytesInBuffer, int InpSymbology, int InpSymbologyDetail, int InpDataType, Device inpDevice)
        {
            this.BytesInBuffer = InpBytesInBuffer;
            this.Symbology = InpSymbology;
            this.SymbologyDetail = InpSymbologyDetail;
            this.DataType = InpDataType;
            // Stored as passed, and null is accepted.
            this.MyDevice = inpDevice ;

            if (InpBytesInBuffer > 0)
            {
                // copy the data buffer
                this.DataBuffer = new byte[InpBytesInBuffer];
                Array.Copy(InpDataBuffer, 0, DataBuffer, 0, BytesInBuffer);

                try
                {
                    strDataBuffer = System.Text.Encoding.ASCII.GetString(InpDataBuffer, 0, InpBytesInBuffer);
                }
                catch
                {
                    strDataBuffer = null;
                }
            }
        }
        ~BarcodeReadEventArgs()
        {

        }
    }

    //============================================================================
    // Class: BarcodeReadCancelEventArgs
    // Read cancel event arguments
    //============================================================================
    public class BarcodeReadCancelEventArgs : EventArgs
    {
        public int TotalDiscardedMessages;

        public BarcodeReadCancelEventArgs(int InpDiscardedMessages, int InpDiscardedBytes)
        {
            this.TotalDiscardedMessages = InpDiscardedMessages;
        }
    }
    #endregion

    //============================================================================
    // Class: ScannerNotifyEventArgs
    // Read notify event arguments
    //============================================================================
    public class ScannerNotifyEventArgs : EventArgs
    {
        public BarcodeReader.NotifyGroupEvent GroupEvent;
        public BarcodeReader.NotifyPortState PortState;
        public Device DeviceInfo;

        /// <summary>
        /// The ints are cast straight to the enums with no range check, so a value with no named
        /// member keeps its raw number.
        /// </summary>
        public ScannerNotifyEventArgs(int InpGroupEvent, int InpPortState, Device MyDevice )
        {
            GroupEvent = (BarcodeReader.NotifyGroupEvent)InpGroupEvent;
            PortState = (BarcodeReader.NotifyPortState)InpPortState;
            DeviceInfo = MyDevice;
        }
    }

    //============================================================================
    // Class: BarcodeReadErrorEventArgs
    // Error event arguments
    //============================================================================
    public class BarcodeReadErrorEventArgs : EventArgs
    {
        public int errCode;
        public string errMessage;

        public BarcodeReadErrorEventArgs( int errorCode, string errorMessage )
        {
		errCode = errorCode;
		errMessage = errorMessage;
        }
    }    
}
