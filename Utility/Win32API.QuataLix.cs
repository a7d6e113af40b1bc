/*
 * Wraps two Win32 calls, each guarded by UsefulFunctions.IsWindows: one registers a window for USB
 * device-interface notifications, the other opens a file's shell Properties dialog. Each fills a
 * sequential-layout struct that mirrors the native one, sets the struct's size field from
 * Marshal.SizeOf and passes it by ref. Off Windows both return early, so user32 and shell32 are
 * never loaded there.
 */
using System;
using System.Runtime.InteropServices;

namespace Utility.Win32API
{
    /// <summary>Asks Windows to send a window WM_DEVICECHANGE messages for USB devices.</summary>
    public static class UsbNotification
    {
        /// <summary>
        /// Field order and types must match the native struct, since it is marshalled as laid out
        /// here.
        /// </summary>
        [StructLayout(LayoutKind.Sequential)]
        private struct DEV_BROADCAST_DEVICEINTERFACE
        {
            public int dbcc_size;
            public int dbcc_devicetype;
            public int dbcc_reserved;
            public Guid dbcc_classguid;
            /// <summary>
            /// Stands in for the first character of the native struct's variable-length name, which
            /// a filter leaves empty.
            /// </summary>
            public short dbcc_name;
        }

        [DllImport("user32.dll", SetLastError = true)]
        private static extern IntPtr RegisterDeviceNotification(IntPtr recipient, ref DEV_BROADCAST_DEVICEINTERFACE filter, int flags);

        private const int DBT_DEVTYP_DEVICEINTERFACE = 5;
        private static readonly Guid GUID_DEVINTERFACE_USB_DEVICE = new Guid("A5DCBF10-6530-11D2-901F-00C04FB951ED");

        /// <summary>Without Win32 (Mono) there are no device messages, and the call does nothing.</summary>
        public static void RegisterUsbDeviceNotification(IntPtr windowHandle)
        {
            if (!UsefulFunctions.IsWindows)
                return;
            var filter = new DEV_BROADCAST_DEVICEINTERFACE
            {
                dbcc_devicetype = DBT_DEVTYP_DEVICEINTERFACE,
                dbcc_classguid = GUID_DEVINTERFACE_USB_DEVICE,
            };
            // Set after the initializer because the size depends on the whole struct; Windows
            // checks this field against the struct it expects.
            filter.dbcc_size = Marshal.SizeOf(filter);
            // Flags 0 means the recipient is a window handle, so notifications arrive as window
            // messages.
            RegisterDeviceNotification(windowHandle, ref filter, 0);
        }
    }

    /// <summary>The Windows shell's dialogs.</summary>
    public static class Shell32
    {
        /// <summary>
        /// Unicode charset marshals each string field as a pointer to UTF-16 text, matching
        /// ShellExecuteExW.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Unicode)]
        private struct SHELLEXECUTEINFO
        {
            public int cbSize;
            public uint fMask;
            public IntPtr hwnd;
            public string lpVerb;
            public string lpFile;
            public string lpParameters;
            public string lpDirectory;
            public int nShow;
            public IntPtr hInstApp;
            public IntPtr lpIDList;
            public string lpClass;
            public IntPtr hkeyClass;
            public uint dwHotKey;
            public IntPtr hIcon;
            public IntPtr hProcess;
        }

        [DllImport("shell32.dll", CharSet = CharSet.Unicode)]
        private static extern bool ShellExecuteEx(ref SHELLEXECUTEINFO info);

        private const uint SEE_MASK_INVOKEIDLIST = 0x0000000C;
        private const int SW_SHOW = 5;

        /// <summary>Opens the file's Properties dialog; false when it can't (always without Win32, as on Mono).</summary>
        public static bool ShowFileProperties(string path)
        {
            if (!UsefulFunctions.IsWindows)
                return false;
            // SEE_MASK_INVOKEIDLIST lets the shell run the item's "properties" verb instead of
            // treating it as a program to start.
            var info = new SHELLEXECUTEINFO { lpVerb = "properties", lpFile = path, nShow = SW_SHOW, fMask = SEE_MASK_INVOKEIDLIST };
            info.cbSize = Marshal.SizeOf(info);
            return ShellExecuteEx(ref info);
        }
    }
}
