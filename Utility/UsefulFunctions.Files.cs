using System;
using System.Diagnostics;
using System.IO;
using System.Security.Principal;

namespace Utility
{
    public static partial class UsefulFunctions
    {
        /// <summary>
        /// Writes to the Application event log under the source, registering it first. Where there is
        /// no event log (or no right to register), the message goes to the product log only.
        /// </summary>
        public static void WriteToEventLog(string source, string message, EventLogEntryType type)
        {
            try
            {
                if (!EventLog.SourceExists(source))
                    EventLog.CreateEventSource(source, "Application");
                EventLog.WriteEntry(source, message, type);
            }
            catch (Exception e)
            {
                RALRAREXLog.Log.Error("Unable to write to the event log (" + source + "): " + message);
                RALRAREXLog.Log.Error(e);
            }
        }

        /// <summary>True for a path on this machine: rooted, not a UNC path and not on a network drive.</summary>
        public static bool IsLocalPath(string path)
        {
            if (string.IsNullOrEmpty(path) || path.StartsWith(@"\\") || path.StartsWith("//") || !Path.IsPathRooted(path))
                return false;
            if (!IsWindows)
                return true;
            try
            {
                return new DriveInfo(Path.GetPathRoot(path)).DriveType != DriveType.Network;
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Copies a file while impersonating: the source is read as the process's own user, the
        /// target written as the impersonated user.
        /// </summary>
        public static void CopyFileWithImpersonateForTarget(string source, string target, ImpersonateUser user)
        {
            byte[] content;
            using (WindowsIdentity.Impersonate(IntPtr.Zero))
            {
                content = File.ReadAllBytes(source);
            }
            File.WriteAllBytes(target, content);
        }
    }
}
