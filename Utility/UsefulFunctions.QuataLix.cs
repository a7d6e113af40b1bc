using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Runtime.InteropServices;
using System.Security.AccessControl;

namespace Utility
{
    public static partial class UsefulFunctions
    {
        [DllImport("advapi32.dll", SetLastError = true)]
        private static extern bool SetKernelObjectSecurity(IntPtr handle, int securityInformation, byte[] securityDescriptor);

        [DllImport("kernel32.dll")]
        private static extern IntPtr GetCurrentProcess();

        private const int DACL_SECURITY_INFORMATION = 4;

        public static void StringToFile(string path, string text)
        {
            File.WriteAllText(path, text);
        }

        /// <summary>
        /// Denies everyone the right to terminate this process (Task Manager's End Task). Without
        /// Win32 (Mono) there is no process ACL to set, and the call does nothing.
        /// </summary>
        public static void PreventEndingTask()
        {
            if (!IsWindows)
                return;
            var descriptor = new RawSecurityDescriptor("D:(D;;0x0001;;;WD)(A;;GA;;;WD)");
            byte[] binary = new byte[descriptor.BinaryLength];
            descriptor.GetBinaryForm(binary, 0);
            SetKernelObjectSecurity(GetCurrentProcess(), DACL_SECURITY_INFORMATION, binary);
        }

        /// <summary>Days, hours and minutes of the span in words ("1 hour 5 minutes"); seconds only under a minute.</summary>
        public static string TimeSpanToPrettyString(TimeSpan span)
        {
            var parts = new List<string>();
            AddTimePart(parts, span.Days, "day");
            AddTimePart(parts, span.Hours, "hour");
            AddTimePart(parts, span.Minutes, "minute");
            if (parts.Count == 0)
                parts.Add(Math.Max(0, span.Seconds) + " seconds");
            return string.Join(" ", parts);
        }

        private static void AddTimePart(List<string> parts, int count, string unit)
        {
            if (count > 0)
                parts.Add(count + " " + unit + (count == 1 ? "" : "s"));
        }

        public static string TitleCase(string text)
        {
            return CultureInfo.CurrentCulture.TextInfo.ToTitleCase(text ?? "");
        }
    }
}
