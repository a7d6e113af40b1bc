using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Security.Principal;

namespace Utility
{
    /// <summary>
    /// Acts as another Windows user (LogonUser with new network credentials) until Undo. Where there is
    /// no Windows logon (Mono on Linux) SetupImpersonate logs that and returns false.
    /// </summary>
    public class ImpersonateUser
    {
        private const int LOGON32_LOGON_NEW_CREDENTIALS = 9;
        private const int LOGON32_PROVIDER_WINNT50 = 3;

        [DllImport("advapi32.dll", SetLastError = true, CharSet = CharSet.Unicode)]
        private static extern bool LogonUser(string user, string domain, string password, int logonType, int logonProvider, out IntPtr token);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern bool CloseHandle(IntPtr handle);

        private IntPtr m_token = IntPtr.Zero;
        private WindowsImpersonationContext m_context;

        public bool SetupImpersonate(string user, string password, string domain)
        {
            if (!UsefulFunctions.IsWindows)
            {
                RALRAREXLog.Log.Error("Unable to impersonate " + domain + "\\" + user + ": there is no Windows logon on this system");
                return false;
            }
            try
            {
                if (!LogonUser(user, domain, password, LOGON32_LOGON_NEW_CREDENTIALS, LOGON32_PROVIDER_WINNT50, out m_token))
                    throw new Win32Exception(Marshal.GetLastWin32Error());
                m_context = WindowsIdentity.Impersonate(m_token);
                return true;
            }
            catch (Exception e)
            {
                RALRAREXLog.Log.Error("Unable to impersonate " + domain + "\\" + user);
                RALRAREXLog.Log.Error(e);
                Undo();
                return false;
            }
        }

        public void Undo()
        {
            if (m_context != null)
            {
                m_context.Undo();
                m_context = null;
            }
            if (m_token != IntPtr.Zero)
            {
                CloseHandle(m_token);
                m_token = IntPtr.Zero;
            }
        }
    }
}
