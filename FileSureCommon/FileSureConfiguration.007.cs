using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using Microsoft.Win32;

namespace FileSureCommon
{
    /// <summary>The product's names, web addresses, folders and settings (kept in the registry under ProductKeyName).</summary>
    public static partial class FileSureConfiguration
    {
        public static string ProductName { get { return "FileSure"; } }
        public static string DefendProductName { get { return "FileSure Defend"; } }
        public static string SpoofProductName { get { return "FileSure Misdirect"; } }
        public static string ShortCompanyName { get { return "DorleMex"; } }
        public static string SummarySectionOnForum { get { return "https://forum.filesure.example/summaries"; } }
        public static string OrderOnLine { get { return "https://www.filesure.example/order"; } }
        public static string DownloadReportPath { get { return "https://www.filesure.example/reports/index.txt"; } }

        /// <summary>The DorleMex purchase and offline-activation links are offered.</summary>
        public static bool LinkToDorleMex { get { return true; } }

        /// <summary>The registry key (under HKEY_CURRENT_USER) that holds the settings.</summary>
        public static string ProductKeyName()
        {
            return @"Software\" + ShortCompanyName + @"\" + ProductName;
        }

        /// <summary>The settings key, opened for writing (created when missing); the caller closes it.</summary>
        public static RegistryKey GetFileSureKey()
        {
            return Registry.CurrentUser.CreateSubKey(ProductKeyName());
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

        private static string GetStringValue(string name, string def)
        {
            using (RegistryKey key = GetFileSureKey())
                return key.GetValue(name) as string ?? def;
        }

        /// <summary>The install folder: the setting RootPath, else the folder of the running program.</summary>
        public static string GetRootPath()
        {
            return GetStringValue("RootPath", AppDomain.CurrentDomain.BaseDirectory);
        }

        /// <summary>The folder of the report definitions (.rdlc): the setting ReportsPath, else Reports in the install folder.</summary>
        public static string GetReportsPath()
        {
            return GetStringValue("ReportsPath", Path.Combine(GetRootPath(), "Reports"));
        }

        /// <summary>The folder of the product's data (jobs, summaries): the setting DataPath, else FileSure in the common application data.</summary>
        public static string GetDataPath()
        {
            string path = GetStringValue("DataPath", Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), ProductName));
            Directory.CreateDirectory(path);
            return path;
        }

        /// <summary>The folder for logs: Logs in the data folder.</summary>
        public static string GetLogPath()
        {
            string path = Path.Combine(GetDataPath(), "Logs");
            Directory.CreateDirectory(path);
            return path;
        }

        /// <summary>The folder of the scheduled report jobs: Jobs in the data folder.</summary>
        public static string GetJobsPath()
        {
            string path = Path.Combine(GetDataPath(), "Jobs");
            Directory.CreateDirectory(path);
            return path;
        }

        /// <summary>A new, unused job file name in the jobs folder.</summary>
        public static string GenerateJobFileName()
        {
            return Path.Combine(GetJobsPath(), Guid.NewGuid().ToString("N") + ".job");
        }

        /// <summary>The machines that report to this one: the setting SlaveMachines, names separated by ';'. A new list each call.</summary>
        public static List<string> EnumSlaveMachines()
        {
            var machines = new List<string>();
            foreach (string name in GetStringValue("SlaveMachines", "").Split(';'))
                if (name.Trim().Length > 0)
                    machines.Add(name.Trim());
            return machines;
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
