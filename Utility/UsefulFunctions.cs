using System;
using System.Runtime.InteropServices;

namespace Utility
{
    public static partial class UsefulFunctions
    {
        [DllImport("user32.dll", CharSet = CharSet.Unicode, EntryPoint = "RegisterWindowMessageW")]
        private static extern uint Win32RegisterWindowMessage(string lpString);

        [DllImport("user32.dll", EntryPoint = "SendNotifyMessageW")]
        private static extern bool SendNotifyMessage(IntPtr hWnd, uint msg, IntPtr wParam, IntPtr lParam);

        private static readonly IntPtr HWND_BROADCAST = new IntPtr(0xffff);

        /// <summary>True where user32 and the rest of Win32 can be called.</summary>
        public static bool IsWindows
        {
            get { return Environment.OSVersion.Platform == PlatformID.Win32NT; }
        }

        /// <summary>
        /// The system-wide message id for the name. Without user32 (Mono) the id is derived from the
        /// name alone, in the range Windows gives registered messages, so every process agrees on it.
        /// </summary>
        public static uint RegisterWindowMessage(string name)
        {
            if (IsWindows)
                return Win32RegisterWindowMessage(name);
            uint hash = 2166136261;
            foreach (char c in name)
                hash = (hash ^ c) * 16777619;
            return 0xC000 + hash % 0x4000;
        }

        /// <summary>
        /// Posts the message to every top-level window. Mono has no window messages between
        /// processes, so there it reaches no other process.
        /// </summary>
        public static void BroadcastNotifyMessage(uint message, int wParam, int lParam)
        {
            if (IsWindows)
                SendNotifyMessage(HWND_BROADCAST, message, new IntPtr(wParam), new IntPtr(lParam));
        }
    }
}
