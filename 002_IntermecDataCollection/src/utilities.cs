/*
 * Reads the default value of a fixed registry key under HKEY_LOCAL_MACHINE through the Windows CE
 * registry calls in coredll.dll and turns it into a scanner device name. Both overloads take the
 * same steps: open the key, query once with no buffer to learn the size, query again into a buffer
 * of that size, close the key, then decode the bytes as UTF-16. They differ only in how the name
 * is handed back and in the message of the exception thrown when the key can't be opened.
 */
using System;
using System.Text;
using System.Runtime.InteropServices;
using Microsoft.Win32;

namespace Intermec.DataCollection
{
    class utilities
    {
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

        public static void GetBCDeviceName(out string DefaultScannerName)
        {
            UInt32 phkResult = 0;

            // RegistryHive.LocalMachine is a negative int, and unchecked lets it convert to the
            // unsigned predefined HKEY_LOCAL_MACHINE handle without an overflow error. A result of
            // zero means phkResult now holds an open key.
            int success = utilities.RegOpenKeyExW(unchecked((UInt32)RegistryHive.LocalMachine),
                "Software\\Intermec\\ADCDevices", 0,         0, ref phkResult);
            if (success == 0)
            {
                Int32 regType = 0;
                Int32 lenData = 0;
                Byte[] dataBytes = null;

                // Passing a null buffer makes the call only report the value's size in bytes
                // through lenData, which the second query needs.
                utilities.RegQueryValueExW(
                                                    phkResult,
                                                    "", // value name of default
                                                    0, //reserved
                                                    ref regType,
                                                    dataBytes,
                                                    ref lenData);

                // Sized from the first query. For example, a 20-byte value gives a 20-byte array
                // that decodes to 10 UTF-16 characters.
                dataBytes = new Byte[lenData];
                utilities.RegQueryValueExW(
                                                    phkResult,
                                                    "", // value name of default
                                                    0, //reserved
                                                    ref regType,
                                                    dataBytes,
                                                    ref lenData);
                utilities.RegCloseKey(phkResult);
                // TrimEnd drops the terminating null stored with the string, so 10 decoded
                // characters ending in '\0' give a 9-character name.
                DefaultScannerName = System.Text.Encoding.Unicode.GetString(dataBytes, 0, lenData).TrimEnd('\0');
            }
            else
            {
                // The method leaves by this exception without assigning the out parameter.
                throw new ApplicationException("Default barcode scanner name not found");
            }
        }

        /// <summary>
        /// Takes the same registry steps as the out-parameter overload but returns the name.
        /// </summary>
        public static string GetBCDeviceName()
        {
            UInt32 phkResult = 0;

            int success = utilities.RegOpenKeyExW(unchecked((UInt32)RegistryHive.LocalMachine),
                "Software\\Intermec\\ADCDevices", 0, 0, ref phkResult);
            if (success == 0)
            {
                Int32 regType = 0;
                Int32 lenData = 0;
                Byte[] dataBytes = null;

                utilities.RegQueryValueExW(
                                                    phkResult,
                                                    "", // value name of default
                                                    0, //reserved
                                                    ref regType,
                                                    dataBytes,
                                                    ref lenData);

                dataBytes = new Byte[lenData];
                utilities.RegQueryValueExW(
                                                    phkResult,
                                                    "", // value name of default
                                                    0, //reserved
                                                    ref regType,
                                                    dataBytes,
                                                    ref lenData);
                utilities.RegCloseKey(phkResult);
                return System.Text.Encoding.Unicode.GetString(dataBytes, 0, lenData).TrimEnd('\0');
            }
            else
            {
                throw new ApplicationException("Error retreiving barcode scanner name");
            }
        }
    }
}
