using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using System.Windows.Forms;
using Microsoft.Win32;

namespace Utility
{
    public static partial class UsefulFunctions
    {
        /// <summary>A value saved under HKCU\key, or def when there is none.</summary>
        public static string LoadFromReg(string key, string name, string def)
        {
            using (RegistryKey regKey = Registry.CurrentUser.OpenSubKey(key))
            {
                object value = regKey == null ? null : regKey.GetValue(name);
                return value == null ? def : value.ToString();
            }
        }

        public static void SaveToReg(string key, string name, string value)
        {
            using (RegistryKey regKey = Registry.CurrentUser.CreateSubKey(key))
                regKey.SetValue(name, value ?? "");
        }

        /// <summary>Checks the items named in the ';'-separated list and unchecks the others.</summary>
        public static void StringToCheckedListBox(CheckedListBox clb, string list)
        {
            var names = new List<string>();
            foreach (string name in (list ?? "").Split(';'))
                if (name.Trim().Length > 0)
                    names.Add(name.Trim().ToLowerInvariant());
            for (int i = 0; i < clb.Items.Count; i++)
                clb.SetItemChecked(i, names.Contains(clb.Items[i].ToString().Trim().ToLowerInvariant()));
        }

        /// <summary>The checked items, separated by ';'.</summary>
        public static string CheckedListBoxToString(CheckedListBox clb)
        {
            var names = new List<string>();
            foreach (object item in clb.CheckedItems)
                names.Add(item.ToString());
            return string.Join(";", names.ToArray());
        }

        /// <summary>Midnight at the start of the day of d.</summary>
        public static DateTime SinceBOD(DateTime d)
        {
            return d.Date;
        }

        /// <summary>Midnight at the start of the month of d.</summary>
        public static DateTime SinceBOM(DateTime d)
        {
            return new DateTime(d.Year, d.Month, 1);
        }

        /// <summary>DOMAIN\user of the current user.</summary>
        public static string FullUserName()
        {
            return Environment.UserDomainName + "\\" + Environment.UserName;
        }

        [System.Runtime.InteropServices.DllImport("mpr.dll", CharSet = System.Runtime.InteropServices.CharSet.Unicode)]
        private static extern int WNetGetConnection(string localName, StringBuilder remoteName, ref int length);

        /// <summary>
        /// The path with a mapped drive letter replaced by the share it maps (\\server\share\...).
        /// A path on a local drive, or where there is no mpr (Mono), is returned as it is.
        /// </summary>
        public static string GetUNCPath(string path)
        {
            if (!IsWindows || path == null || path.Length < 2 || path[1] != ':')
                return path;
            var remote = new StringBuilder(512);
            int length = remote.Capacity;
            if (WNetGetConnection(path.Substring(0, 2), remote, ref length) != 0)
                return path;
            return remote.ToString().TrimEnd('\\') + path.Substring(2);
        }

        /// <summary>True on a Windows Server product (ProductType other than WinNT).</summary>
        public static bool IsAWindowServer()
        {
            if (!IsWindows)
                return false;
            using (RegistryKey key = Registry.LocalMachine.OpenSubKey(@"SYSTEM\CurrentControlSet\Control\ProductOptions"))
            {
                string type = key == null ? null : key.GetValue("ProductType") as string;
                return type != null && !type.Equals("WinNT", StringComparison.OrdinalIgnoreCase);
            }
        }

        public static string LoadFileToString(string file)
        {
            return File.ReadAllText(file);
        }

        /// <summary>Every occurrence of find, in any case, replaced by repl.</summary>
        public static string ReplaceStringIgnoreCase(string s, string find, string repl)
        {
            var result = new StringBuilder();
            int start = 0;
            int index;
            while (find.Length > 0 && (index = s.IndexOf(find, start, StringComparison.OrdinalIgnoreCase)) >= 0)
            {
                result.Append(s, start, index - start).Append(repl);
                start = index + find.Length;
            }
            return result.Append(s.Substring(start)).ToString();
        }

        public static string YesOrNo(bool b)
        {
            return b ? "Yes" : "No";
        }

        /// <summary>
        /// The file types registered in HKEY_CLASSES_ROOT: m_str1 the extension, m_str2 the description
        /// of its type (the type's name when it has none).
        /// </summary>
        public static List<ThreeStrings> EnumRegisteredFileTypes()
        {
            var types = new List<ThreeStrings>();
            foreach (string name in Registry.ClassesRoot.GetSubKeyNames())
            {
                if (!name.StartsWith("."))
                    continue;
                using (RegistryKey ext = Registry.ClassesRoot.OpenSubKey(name))
                {
                    string progId = ext == null ? null : ext.GetValue("") as string;
                    if (string.IsNullOrEmpty(progId))
                        continue;
                    string description = progId;
                    using (RegistryKey type = Registry.ClassesRoot.OpenSubKey(progId))
                    {
                        if (type != null && type.GetValue("") is string text && text.Length > 0)
                            description = text;
                    }
                    types.Add(new ThreeStrings(name, description));
                }
            }
            return types;
        }
    }

    public class ThreeStrings
    {
        public string m_str1;
        public string m_str2;

        public ThreeStrings(string str1, string str2)
        {
            m_str1 = str1;
            m_str2 = str2;
        }
    }
}
