using System;
using System.IO;
using System.Net;
using Microsoft.Win32;

namespace FileSureCommon
{
    /// <summary>The product's names, web addresses, folders and settings (kept in the registry under ProductKeyName).</summary>
    public static partial class FileSureConfiguration
    {
        public static string DefendProductName { get { return "FileSure Defend"; } }
        public static string SpoofProductName { get { return "FileSure Misdirect"; } }
        public static string ShortCompanyName { get { return "DorleMex"; } }
        public static string SummarySectionOnForum { get { return "https://forum.filesure.example/summaries"; } }
        public static string OrderOnLine { get { return "https://www.filesure.example/order"; } }
        public static string DownloadReportPath { get { return "https://www.filesure.example/reports/index.txt"; } }

        /// <summary>The DorleMex purchase and offline-activation links are offered.</summary>
        public static bool LinkToDorleMex { get { return true; } }

        /// <summary>The settings key (HKEY_LOCAL_MACHINE\ProductKeyName), opened for writing (created when missing); the caller closes it.</summary>
        public static RegistryKey GetFileSureKey()
        {
            return Registry.LocalMachine.CreateSubKey(ProductKeyName());
        }

        public static int GetIntValue(string name, int def)
        {
            using (RegistryKey key = GetFileSureKey())
            {
                object value = key.GetValue(name);
                return value == null ? def : Convert.ToInt32(value);
            }
        }

        public static void SetIntValue(string name, int value)
        {
            using (RegistryKey key = GetFileSureKey())
                key.SetValue(name, value, RegistryValueKind.DWord);
        }

        /// <summary>A flag kept as the text "True" or "False".</summary>
        public static bool GetBoolValue(string name, bool def)
        {
            using (RegistryKey key = GetFileSureKey())
            {
                object value = key.GetValue(name);
                return value == null ? def : string.Equals(value.ToString(), "True", StringComparison.OrdinalIgnoreCase);
            }
        }

        public static void SetBoolValue(string name, bool value)
        {
            using (RegistryKey key = GetFileSureKey())
                key.SetValue(name, value ? "True" : "False");
        }

        /// <summary>The web proxy of the settings ProxyEnabled ("True"), ProxyAddress and ProxyPort (a DWORD); null when none is set.</summary>
        public static IWebProxy GetHttpProxy()
        {
            string address = GetStringValue("ProxyAddress", "");
            if (!GetBoolValue("ProxyEnabled", true) || address.Trim().Length == 0)
                return null;
            int port = GetIntValue("ProxyPort", 0);
            return port > 0 ? new WebProxy(address.Trim(), port) : new WebProxy(address.Trim());
        }

        /// <summary>The hour of the day (0-23) as "12 AM", "1 AM" ... "11 PM".</summary>
        public static string NumToHour(int hour)
        {
            if (hour < 0 || hour > 23)
                return hour.ToString();
            return (hour % 12 == 0 ? 12 : hour % 12) + (hour < 12 ? " AM" : " PM");
        }

        /// <summary>The day of the week, 0 being Sunday (as SQLite's strftime('%w') gives it).</summary>
        public static string NumToDOW(int day)
        {
            return day >= 0 && day <= 6 ? ((DayOfWeek)day).ToString() : day.ToString();
        }

        /// <summary>The month, 1 being January.</summary>
        public static string NumToMonth(int month)
        {
            return month >= 1 && month <= 12 ? System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat.GetMonthName(month) : month.ToString();
        }

        /// <summary>The Windows drive type (GetDriveType) by name.</summary>
        public static string NumToDriveType(int driveType)
        {
            switch (driveType)
            {
                case 0: return "Unknown";
                case 1: return "No root directory";
                case 2: return "Removable";
                case 3: return "Fixed";
                case 4: return "Network";
                case 5: return "CD/DVD";
                case 6: return "RAM disk";
                default: return driveType.ToString();
            }
        }
    }
}
