using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using Microsoft.Win32;

namespace FileSureCommon
{
    /// <summary>
    /// What the console (006) reads of the product's settings: the product and reseller texts, console
    /// switches kept under the product key (SkipPing, PathTransformation, ShowRealTime,
    /// ShowStatusGauges), and the registry files it builds from the product key for machines that can't
    /// reach the service.
    /// </summary>
    public static partial class FileSureConfiguration
    {
        public static string CompanyName { get { return "DorleMex Software"; } }
        public static string ServiceName { get { return "FileSure Service"; } }
        public static string FileSureDefendInfo { get { return DefendProductName + " blocks the file operations its rules name."; } }
        public static string FileSureSpoofInfo { get { return SpoofProductName + " sends the file operations its rules name to another folder."; } }
        public static string DorleMexForum { get { return "https://forum.filesure.example"; } }
        public static string WorkSureURL { get { return "https://www.worksure.example"; } }

        /// <summary>A reseller's text for the title bar (none: the product's own About box is shown); TitleBarAddition under the product key.</summary>
        public static string TitleBarAddition { get { return GetStringValue("TitleBarAddition", ""); } }
        public static string PartnershipText { get { return GetStringValue("PartnershipText", ""); } }
        public static string SupportInfo { get { return GetStringValue("SupportInfo", ""); } }
        public static string SupportEmail { get { return GetStringValue("SupportEmail", ""); } }

        /// <summary>The title with the reseller's TitleBarAddition after it, when there is one.</summary>
        public static string AppendTitleBarString(string title)
        {
            return TitleBarAddition.Length == 0 ? title : title + " - " + TitleBarAddition;
        }

        /// <summary>The reseller's logo: the image file AboutLogo under the product key names (none when unset or unreadable).</summary>
        public static Image AboutLogoImage
        {
            get
            {
                string file = GetStringValue("AboutLogo", "");
                return file.Length > 0 && File.Exists(file) ? Image.FromFile(file) : null;
            }
        }

        /// <summary>Whether the console shows the real-time file activity (ShowRealTime, default on).</summary>
        public static bool ShowRealTime { get { return GetBoolValue("ShowRealTime", true); } }

        /// <summary>Whether the console shows the workstations' status gauges (ShowStatusGauges, default on).</summary>
        public static bool ShowStatusGauges()
        {
            return GetBoolValue("ShowStatusGauges", true);
        }

        /// <summary>Whether the console skips pinging workstations before it contacts them.</summary>
        public static bool SkipPing
        {
            get { return GetBoolValue("SkipPing", false); }
            set { SetBoolValue("SkipPing", value); }
        }

        /// <summary>How paths are shown: 0 as given, 1 in lower case, 2 in upper case.</summary>
        public static int PathTransformation
        {
            get { return GetIntValue("PathTransformation", 0); }
            set { SetIntValue("PathTransformation", value); }
        }

        /// <summary>The .reg lines of a key's values (and of its sub-keys when asked) under the given root name.</summary>
        private static void AppendRegistryKey(StringBuilder text, RegistryKey key, string name, bool withSubKeys)
        {
            text.AppendLine().AppendLine("[" + name + "]");
            foreach (string valueName in key.GetValueNames())
            {
                object value = key.GetValue(valueName);
                string line = value is int number ? "dword:" + number.ToString("x8")
                    : "\"" + Convert.ToString(value).Replace("\\", "\\\\").Replace("\"", "\\\"") + "\"";
                text.AppendLine((valueName.Length == 0 ? "@" : "\"" + valueName + "\"") + "=" + line);
            }
            if (withSubKeys)
            {
                foreach (string subKeyName in key.GetSubKeyNames())
                {
                    using (RegistryKey subKey = key.OpenSubKey(subKeyName))
                        AppendRegistryKey(text, subKey, name + "\\" + subKeyName, true);
                }
            }
        }

        /// <summary>The product key's settings as a .reg file's text, with its sub-keys when bWithSubKeys.</summary>
        public static string BuildCloudConfigure(bool bWithSubKeys)
        {
            var text = new StringBuilder("Windows Registry Editor Version 5.00").AppendLine();
            using (RegistryKey key = GetFileSureKey())
                AppendRegistryKey(text, key, @"HKEY_LOCAL_MACHINE\" + ProductKeyName(), bWithSubKeys);
            return text.ToString();
        }

        /// <summary>
        /// A .reg file of the product key's settings for a machine that can't reach the service; with
        /// bAllUsersDefaults they are also given as the default of every user (HKEY_USERS\.DEFAULT).
        /// </summary>
        public static void BuildDisconnectedRegistryFile(string path, bool bAllUsersDefaults)
        {
            string text = BuildCloudConfigure(true);
            if (bAllUsersDefaults)
                text += string.Join(Environment.NewLine, text.Split(new[] { Environment.NewLine }, StringSplitOptions.None).Skip(1)
                    .Select(l => l.Replace(@"[HKEY_LOCAL_MACHINE\", @"[HKEY_USERS\.DEFAULT\")));
            File.WriteAllText(path, text, Encoding.Unicode);
        }

        /// <summary>A .reg file that removes the ICE settings (the ICE sub-key of the product key).</summary>
        public static void BuildIceRegistryFile(string path)
        {
            File.WriteAllText(path, "Windows Registry Editor Version 5.00" + Environment.NewLine + Environment.NewLine
                + @"[-HKEY_LOCAL_MACHINE\" + ProductKeyName() + @"\ICE]" + Environment.NewLine, Encoding.Unicode);
        }
    }
}
