using System;
using System.Text;
using System.Runtime.InteropServices;
using Intermec.DataCollection;
using Intermec.DataCollection.Properties;
using Microsoft.Win32;

namespace Intermec.DataCollection
{
    /// <summary>
    /// The VirtualWedge Component allows control over the Virtual Wedge using the status bit
    /// Preamble/Postamble strings and code page
    /// </summary>
    public class VirtualWedge
    {
        #region Private Variables
        protected int hResult {
            get { return _lasthResult; }
            set {
                // HRESULT 
                _lasthResult = value;
                if (_lasthResult < 0)
                {
                    // determine the cause of the exception
                    switch (_lasthResult)
                    {
                        case -5:
                            message = "Invalid DataGrid string";
                            break;
                        case -7: // INTERMEC_ITCWEDGE_MAX_DATAGRID_EXCEEDED
                            message = "Exception, allow max 240 characters";
                            break;
                        case -1051852800:
                            message = "Invalid scanner name";
                            break;
                        default:
                            message = "Exception in VirtualWedge COM wrapper hResult " + _lasthResult.ToString("X");
                            break;
                    }
                    // throw the VirtualWedgeException with the exception info.
                    throw new VirtualWedgeException(_lasthResult, message);
                }
            }
    }
        private int _lasthResult;
        private string message;
        private string _device;
        private bool _enabled;
        private string _datagrid;
        private string _preamble;
        private string _postamble;
#endregion



       #region P/Invoke wrappers
        [DllImport("itc50.DLL", CharSet = CharSet.Unicode, EntryPoint="ITCWedgeEnable")]
        private static extern int ITCWedgeEnable(string lpDevice);

        [DllImport("itc50.DLL", CharSet = CharSet.Unicode, EntryPoint = "ITCWedgeDisable")]
        private static extern int ITCWedgeDisable(string lpDevice);

        [DllImport("itc50.DLL", CharSet = CharSet.Unicode, EntryPoint = "ITCWedgeIsEnabled")]
        private static extern int ITCWedgeIsEnabled(string lpDevice, out bool pbIsEnabled);

        [DllImport("itc50.DLL", CharSet = CharSet.Unicode, EntryPoint = "ITCWedgeIsDisabled")]
        private static extern int ITCWedgeIsDisabled(string lpDevice, out bool pbIsDisabled);

        [DllImport("itc50.DLL", CharSet = CharSet.Unicode, EntryPoint = "ITCWedgeSetDataGrid")]
        private static extern int ITCWedgeSetDataGrid(string lpDevice, string lpDataGrid);

        [DllImport("itc50.DLL", CharSet = CharSet.Unicode, EntryPoint = "ITCWedgeGetDataGrid")]
        private static extern int ITCWedgeGetDataGrid(string lpDevice, StringBuilder lpDataGrid);

        [DllImport("itc50.DLL", CharSet = CharSet.Unicode, EntryPoint = "ITCWedgeSetPreamble")]
        private static extern int ITCWedgeSetPreamble(string lpDevice, string lpPreamblestring);

        [DllImport("itc50.DLL", CharSet = CharSet.Unicode, EntryPoint = "ITCWedgeGetPreamble")]
        private static extern int ITCWedgeGetPreamble(string DeviceName, StringBuilder PreambleString);

        [DllImport("itc50.DLL", CharSet = CharSet.Unicode, EntryPoint = "ITCWedgeSetPostamble")]
        private static extern int ITCWedgeSetPostamble(string lpDevice, string lpPostamblestring);

        [DllImport("itc50.DLL", CharSet = CharSet.Unicode, EntryPoint = "ITCWedgeGetPostamble")]
        private static extern int ITCWedgeGetPostamble(string lpDevice, StringBuilder lpPostamblestring);

        [DllImport("itc50.DLL", CharSet = CharSet.Unicode, EntryPoint = "ITCWedgeSetCodePage")]
        private static extern int ITCWedgeSetCodePage(string lpDevice, uint nCodePage);

        [DllImport("itc50.DLL", CharSet = CharSet.Unicode, EntryPoint = "ITCWedgeGetCodePage")]
        private static extern int ITCWedgeGetCodePage(string lpDevice, out uint lpnCodepage);

        [DllImport("coredll.dll")]
        static extern int RegOpenKeyExW(UInt32 hKey, string lpSubKey, int ulOptions, int samDesired, ref UInt32 phkResult);

        [DllImport("coredll.dll")]
        static extern int RegQueryValueExW(
        UInt32 hKey,
        string lpValueName,
        int lpReserved,
        ref Int32 lpType,
        [Out] Byte[] lpData,
        ref Int32 lpcbData
      );

        [DllImport("coredll.dll")]
        static extern int RegCloseKey(uint hKey);
#endregion

#region Constructors
        /// <summary>
        /// The default constructor sets the _device name as 'default'
        /// </summary>
        public VirtualWedge() { this._device = "default"; }

        /// <summary>
        /// Constructor initializes the wedge device using the device specified and sets the _device for other functions
        /// </summary>
        /// <param name="Device">Refers to the device, 'default' &amp; 'ExtScanner'</param>
        public VirtualWedge(string Device)
        {
            if (!((Device == "default") || (Device == "ExtScanner"))) {
                hResult = -1051852800;
            }
            this._device = Device;
        }
#endregion

#region Public Properties
        /// <summary>
        /// Turns the virtual wedge on and off for the specific device
        /// </summary>
        public bool Enabled
        {
            get { hResult = ITCWedgeIsEnabled(this._device, out this._enabled); return _enabled; }
            set
            {
                this._enabled = value;
                if (this._enabled)
                {
                    hResult = ITCWedgeEnable(this._device);
                }
                else
                {
                    hResult = ITCWedgeDisable(this._device);
                }
            }
        }

        /// <summary>
        /// DataGrid is used to select what how you want the characters in the barcode to be interpreted
        /// DataGrids take the form of a string. For example, “^ ~0102345^ ~1V2R34^ ~2R6J4f^ ~0” or “CP~0~1~2”
        /// </summary>
        public string DataGrid
        {
            get { StringBuilder pDataGrid  = new StringBuilder(240); hResult = ITCWedgeGetDataGrid(this._device, pDataGrid); this._datagrid = pDataGrid.ToString(); return _datagrid ;}
            set {
                this._datagrid = value;
                if (_datagrid == null) {
                    hResult = -5;
                }
                if (value.Length > 240) {
                    hResult = -7;
                }

                hResult = ITCWedgeSetDataGrid(this._device, this._datagrid);
            }
        }

        /// <summary>
        /// Preamble allows you to add custom strings or character data that is appended to the beginning of the data string.
        /// The Preamble property can be up to 128 characters. Preamble strings can contain read-specific data strings, such as
        /// the Code ID of the currently read barcode. This is done by specifying a prefix character followed by a code identifier
        /// character. The table below lists the code identifier character supported values.
        /// </summary>
        public string Preamble
        {
            get { StringBuilder pPreamble = new StringBuilder(128); hResult = ITCWedgeGetPreamble(this._device, pPreamble); this._preamble = pPreamble.ToString(); return _preamble; }
            set {
                this._preamble = value;
                if (_preamble == null) {
                    message = "Preamble can not be null";
                    throw new VirtualWedgeException(-1, message);
                }
                hResult = ITCWedgeSetPreamble(this._device, this._preamble);
            }
        }

        /// <summary>
        /// Postamble allows you to add custom characters or character strings to the end of the data string.
        /// Postamble property can be up to 128 characters. Postamble strings can contain read-specific data strings,
        /// such as the Code ID of the currently read barcode. This is done by specifying a prefix character followed
        /// by a code identifier character. The table below list the code identifier character supported values.
        /// </summary>
        public string Postamble
        {
            get { StringBuilder pPostamble = new StringBuilder(128); hResult = ITCWedgeGetPostamble(this._device, pPostamble); this._postamble = pPostamble.ToString(); return _postamble; }
            set {
                this._postamble = value;
                if (_postamble == null) {
                    message = "Postamble can not be null";
                    throw new VirtualWedgeException(-1, message);
                }
                hResult = ITCWedgeSetPostamble(this._device, this._postamble); 
            }
        }
#endregion
    }
}
