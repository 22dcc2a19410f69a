/*
 * Represents one scanning device, reached through a shared com handle plus its own device handle,
 * and exposes its settings as properties. Every property that talks to the native layer first
 * calls ITCSCAN_SetActionOnNextDevice with the device handle, because the get or set call that
 * follows passes only the com handle. Each pair must stay together and in that order. The
 * constructor marks the device online with continuous scan off, and trigger state is recorded only
 * as it is set.
 */
using System.Text;

namespace Intermec.DataCollection
{
	public class Device
	{
        /// <summary>
        /// Passed to every native call; the device handle only picks which device the next call
        /// acts on.
        /// </summary>
        int _MyComHandle;
		int _DeviceHandle;
        int _iPortID;
        string _FriendlyName;
		string _DeviceType;
		string _PortName;
		/// <summary>
		/// Internal, so other code in the assembly can change it; the constructor starts it at
		/// true.
		/// </summary>
		internal bool _Online;
		internal bool _Trigger;
        internal bool _ContinuesScan;

        public Device(int MyComHandle, int DHandle, int PortID, string fname, string devtype, string Portname)
		{
			_MyComHandle = MyComHandle;
			_iPortID = PortID;
			_DeviceHandle = DHandle;
			_FriendlyName = fname;
			_DeviceType = devtype;
			_PortName = Portname;
			_Online = true;
            _ContinuesScan = false;			
		}


		public string FilterGrid
		{
			get
			{
				// Capacity given to the builder and passed by reference, so the native call can
				// report a length back through it.
				int BUFLEN = 255;

				StringBuilder sb = new StringBuilder(BUFLEN);
				hr.hResult = ITCScanWrapper.ITCSCAN_SetActionOnNextDevice(_MyComHandle, _DeviceHandle);
				hr.hResult = ITCScanWrapper.ITCSCAN_GetScannerFilterGrid(_MyComHandle, sb, ref BUFLEN);
				return sb.ToString();
			}
			set
			{
				hr.hResult = ITCScanWrapper.ITCSCAN_SetActionOnNextDevice(_MyComHandle, _DeviceHandle);
				hr.hResult = ITCScanWrapper.ITCSCAN_SetScannerFilterGrid(_MyComHandle, value);
			}
		}

		public bool ScannerEnable
		{
			get 
			{
				int intVal = 0;

				hr.hResult = ITCScanWrapper.ITCSCAN_SetActionOnNextDevice(_MyComHandle, _DeviceHandle);
				hr.hResult = ITCScanWrapper.ITCSCAN_GetScannerEnable(_MyComHandle, ref intVal);

                                // The native layer reports enable as an integer, so any nonzero
                                // value reads as enabled.
                                if (intVal != 0)
                                        return true;

                                return false;
		
			} 
			set 
            { 
				// Maps true to 1 and false to 0 for the native setter.
				int intvalue;
				if (value)
					intvalue = 1;
				else
					intvalue = 0;
				hr.hResult = ITCScanWrapper.ITCSCAN_SetActionOnNextDevice(_MyComHandle, _DeviceHandle);
				hr.hResult = ITCScanWrapper.ITCSCAN_SetScannerEnable(_MyComHandle, intvalue);
			}
		}

        public bool ContinuesScan
        {
            get { return _ContinuesScan; }
            set 
            {
                // Stored before the trigger call, and setting false also turns the trigger off
                // through TriggerScanner.
                _ContinuesScan = value;
                TriggerScanner = value;
            }
        }

		public bool TriggerScanner
		{
			set 
			{				
				hr.hResult = ITCScanWrapper.ITCSCAN_SetActionOnNextDevice(_MyComHandle, _DeviceHandle);
				hr.hResult = ITCScanWrapper.ITCSCAN_SetTriggerScanner(_MyComHandle, value);
				// Cached after the native call; with no getter, this internal field is the only
				// record of trigger state.
				_Trigger = value;
			} 
		}

		public bool ReadLED 
		{ 
			set 
			{
				hr.hResult = ITCScanWrapper.ITCSCAN_SetActionOnNextDevice(_MyComHandle, _DeviceHandle);
				hr.hResult = ITCScanWrapper.ITCSCAN_SetReadLED(_MyComHandle, value);					
			}
			
		}

		public bool Online  //property to notify client if device is online
		{ 
			get { return _Online; } 
		}
		
		public int PortID 
		{ 
			get { return _iPortID; } 
		}
		
		public int DeviceHandle 
		{ 
			get { return _DeviceHandle; } 
		}

		public string DeviceType 
		{ 
			get
			{
				return _DeviceType;					
			}
		}

		public string FriendlyName 
		{ 
			get { return _FriendlyName; } 
		}

		public string PortName 
		{ 
			get { return _PortName; } 
		}
	}
}
