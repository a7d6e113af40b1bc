/*
 * Central settings access for the monitor: per-user flags and strings stored as values under one
 * product key in the current user's registry hive, plus fixed file paths for archives, layouts and
 * filter configs inside a data folder under the roaming application-data directory. Every registry
 * accessor opens the key afresh through GetProductKey and closes it before returning, so no key
 * handle is held between calls. The static field lists give the column names used for each message
 * kind.
 */
using System;
using System.Collections.Generic;
using Utility;
using Microsoft.Win32;

namespace EnterpriseMonitor
{
    class EMConfiguration
    {
        /// <summary>
        /// Column names for file-rule messages; like the three lists below, it is public, mutable
        /// and shared by every caller.
        /// </summary>
        static public List<String> RALRAREXFileFields = new List<string>() { 
            "User", "Machine", "RuleName", "File", "Operation", "Executable", "DriveType", "FileSureType", "Details"}; 
        static public List<String> RALRAREXFileEventFields = new List<string>() { 
            "Machine", "Facility", "Level", "Text"}; 
        static public List<String> RALRAREXActivityFields = new List<string>() { 
            "User", "Machine", "Process", "Title", "URL" }; 
        static public List<String> SysLogFields = new List<string>() {
            "Facility", "Level", "Text" }; 

        static public string DorleMexKeyName()
        {
            return "SOFTWARE\\DorleMex Software";
        }

        static public string GetProductKeyName()
        {
            return "SOFTWARE\\DorleMex Software\\EM";
        }

        /// <summary>
        /// CreateSubKey opens the key with write access under HKEY_CURRENT_USER, creating it and
        /// any missing parents if absent; the caller must close the returned key.
        /// </summary>
        public static RegistryKey GetProductKey()
        {
            RegistryKey localKey = Registry.CurrentUser.CreateSubKey(GetProductKeyName(), RegistryKeyPermissionCheck.ReadWriteSubTree);
            return localKey;
        }

        /// <summary>
        /// Booleans are stored as integers 1 or 0, and any positive stored number reads as true, so
        /// 0 or a negative value gives false. When the value is missing, the default is first
        /// converted to 1 or 0 so the same int cast applies.
        /// </summary>
        public static bool GetBoolValue(string valueName, bool defaultValue)
        {
            RegistryKey localKey;
            localKey = GetProductKey();
            int nDefaultValue = Convert.ToInt32(defaultValue);
            int iValue = (int)localKey.GetValue(valueName, nDefaultValue);
            localKey.Close();

            return iValue > 0 ? true : false;
        }

        /// <summary>
        /// Returns true only when the new value differs from the stored one: stored 1 with bValue
        /// false writes 0 and returns true, while stored 1 with bValue true writes nothing and
        /// returns false.
        /// </summary>
        public static bool SetBoolValue(string valueName, bool bValue)
        {
            RegistryKey localKey;

            localKey = GetProductKey();
            // A missing value reads as 0, so it is written whatever the value: getters such as
            // ShowFilePath default to true.
            int iValue = (int)localKey.GetValue(valueName, 0);

            bool bExistingValue = false;
            if (iValue > 0)
                bExistingValue = true;

            if (bExistingValue != bValue || localKey.GetValue(valueName) == null)
                localKey.SetValue(valueName, bValue ? 1 : 0);

            localKey.Close();

            return bExistingValue != bValue;
        }

        /// <summary>
        /// Returns defaultValue when the name is absent; otherwise the stored value is cast to
        /// string.
        /// </summary>
        public static string GetStringValue(string valueName, string defaultValue)
        {
            RegistryKey localKey;
            localKey = GetProductKey();
            string sValue = (string)localKey.GetValue(valueName, defaultValue);
            localKey.Close();

            return sValue;
        }

        public static void SetStringValue(string valueName, string sValue)
        {
            RegistryKey localKey;

            localKey = GetProductKey();
            localKey.SetValue(valueName, sValue);
            localKey.Close();
        }

        /// <summary>
        /// A missing setting reads as true, so paths are shown until explicitly turned off.
        /// </summary>
        public static bool ShowFilePath
        {
            get { return GetBoolValue("ShowFilePath", true); }
            set { SetBoolValue("ShowFilePath", value); }
        }

        public static bool ShowExePath
        {
            get { return GetBoolValue("ShowExePath", true); }
            set { SetBoolValue("ShowExePath", value); }
        }

        public static string ViewTitle
        {
            get { return GetStringValue("ViewTitle", "FileSure"); }
            set { SetStringValue("ViewTitle", value); }
        }

        /// <summary>
        /// Resolved under the current user's roaming application-data folder, and the directory is
        /// created on any read where it does not exist, so every path property below also ensures
        /// the folder.
        /// </summary>
        public static string DataFolder
        {
            get
            {
                string folder;
                folder = System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData), "DorleMex\\FileSure");
                if (!System.IO.Directory.Exists(folder))
                    System.IO.Directory.CreateDirectory(folder);
                return folder;
            }
        }

        /// <summary>
        /// Each path below is a fixed file name joined to DataFolder; reading one creates the
        /// folder but not the file.
        /// </summary>
        public static string TreeNodeMap
        {
            get { return System.IO.Path.Combine(DataFolder, "TreeNode.map"); }
        }

        public static string RuleTreeLayout
        {
            get { return System.IO.Path.Combine(DataFolder, "RuleTree.Layout"); }
        }

        public static string BSSEMMessageArchiveFile
        {
            get { return System.IO.Path.Combine(DataFolder, "BSSEMArchive.raw"); }
        }

        public static string BSSFileMsgArchive
        {
            get { return System.IO.Path.Combine(DataFolder, "BSSFileMsgArchive.raw"); }
        }

        public static string BSSFileEventArchive
        {
            get { return System.IO.Path.Combine(DataFolder, "BSSFileEvents.raw"); }
        }

        public static string BSSUserMsgArchive
        {
            get { return System.IO.Path.Combine(DataFolder, "BSSUserMsgArchive.raw"); }
        }

        public static string SysLogMessageArchiveFile
        {
            get { return System.IO.Path.Combine(DataFolder, "SysLogArchive.raw"); }
        }

        public static string DockManagerArchive
        {
            get { return System.IO.Path.Combine(DataFolder, "DMMain.arc"); }
        }

        public static string BSSFilteredMsgLayoutsFile
        {
            get { return System.IO.Path.Combine(DataFolder, "BSSFilteredMsgLayoutsFile.cfg"); }
        }

        public static string NonRuleFilters
        {
            get { return System.IO.Path.Combine(DataFolder, "NonRuleFilters.cfg"); }
        }

        public static string GroupLayoutFile
        {
            get { return System.IO.Path.Combine(DataFolder, "EMGroup.lay"); }
        }
    }
}
