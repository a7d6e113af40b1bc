using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Microsoft.Win32;

namespace FileSureCommon
{
    /// <summary>
    /// The product's settings that the scheduled jobs read: values under HKEY_LOCAL_MACHINE\SOFTWARE\FileSure
    /// (DataPath, LogPath, ReportsPath, SlaveMachines, DefaultEmail, ...) with defaults when absent.
    /// </summary>
    public static partial class FileSureConfiguration
    {
        public static string ProductKeyName()
        {
            return @"SOFTWARE\FileSure";
        }

        /// <summary>A string value of the product key, or the default when it is absent.</summary>
        public static string GetStringValue(string name, string defaultValue)
        {
            using (RegistryKey key = Registry.LocalMachine.OpenSubKey(ProductKeyName()))
            {
                if (key == null)
                {
                    return defaultValue;
                }
                return Convert.ToString(key.GetValue(name, defaultValue));
            }
        }

        /// <summary>The folder of the product's data (jobs, cloud file): DataPath, else &lt;common application data&gt;\FileSure.</summary>
        public static string GetDataPath()
        {
            return GetStringValue("DataPath", Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "FileSure"));
        }

        /// <summary>The log folder: LogPath, else the Logs folder of the data folder.</summary>
        public static string GetLogPath()
        {
            return GetStringValue("LogPath", Path.Combine(GetDataPath(), "Logs"));
        }

        /// <summary>The folder of the report definitions: ReportsPath, else the Reports folder beside the program.</summary>
        public static string GetReportsPath()
        {
            return GetStringValue("ReportsPath", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Reports"));
        }

        /// <summary>The managed workstations: the names in SlaveMachines, separated by ';'. A new list on each call.</summary>
        public static List<string> EnumSlaveMachines()
        {
            return GetStringValue("SlaveMachines", "").Split(';').Select(m => m.Trim()).Where(m => m.Length > 0).ToList();
        }

        /// <summary>A new file name for a job in the jobs folder (&lt;data folder&gt;\Jobs), which it creates.</summary>
        public static string GenerateJobFileName()
        {
            Directory.CreateDirectory(FileSureJobSet.JobsFolder);
            return Path.Combine(FileSureJobSet.JobsFolder, "Job-" + DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") + FileSureJobSet.JobExtension);
        }
    }
}
