using System;
using System.Reflection;
using System.Windows.Forms;

namespace Utility
{
    /// <summary>Starts a FolderBrowserDialog at a shell special folder (such as Network) instead of a path.</summary>
    public static class RootSetter
    {
        public enum CsIdl
        {
            CSIDL_NETWORK = 0x0012,
        }

        /// <summary>
        /// Sets the dialog's root to the special folder. The dialog keeps its root as an
        /// Environment.SpecialFolder value, so the CSIDL is stored there on Windows; elsewhere
        /// (Mono, which can't resolve a CSIDL) the root stays as the dialog sets it.
        /// </summary>
        public static void SetRootFolder(FolderBrowserDialog dialog, CsIdl csidl)
        {
            FieldInfo field = typeof(FolderBrowserDialog).GetField("rootFolder", BindingFlags.NonPublic | BindingFlags.Instance);
            if (UsefulFunctions.IsWindows && field != null && field.FieldType == typeof(Environment.SpecialFolder))
                field.SetValue(dialog, (Environment.SpecialFolder)(int)csidl);
        }
    }
}
