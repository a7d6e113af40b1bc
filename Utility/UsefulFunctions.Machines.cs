using System;
using System.Collections;
using System.Collections.Generic;
using System.DirectoryServices;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.ServiceProcess;
using System.Text;
using System.Windows.Forms;

namespace Utility
{
    /// <summary>A drive and the device behind it (\Device\HarddiskVolume1; on Linux the mounted device, /dev/sda1).</summary>
    public class DriveInfoWithDosDevice
    {
        public DriveInfo DI;
        public string DeviceStr;
    }

    /// <summary>Orders objects by their text, ignoring case.</summary>
    public class CompareOnToStringNoCase : IComparer
    {
        public int Compare(object x, object y)
        {
            return string.Compare(Convert.ToString(x), Convert.ToString(y), StringComparison.OrdinalIgnoreCase);
        }
    }

    public static partial class UsefulFunctions
    {
        // The event types of an event log entry.
        public const int EVENTLOG_SUCCESS = 0;
        public const int EVENTLOG_ERROR_TYPE = 1;
        public const int EVENTLOG_WARNING_TYPE = 2;
        public const int EVENTLOG_INFORMATION_TYPE = 4;
        public const int EVENTLOG_AUDIT_SUCCESS = 8;
        public const int EVENTLOG_AUDIT_FAILURE = 16;

        /// <summary>The computers of the directory (Active Directory) this machine belongs to; none when there is no directory.</summary>
        public static List<string> EnumComputersViaDirectory()
        {
            var computers = new List<string>();
            try
            {
                using (var searcher = new DirectorySearcher("(objectCategory=computer)"))
                {
                    searcher.PropertiesToLoad.Add("name");
                    foreach (SearchResult result in searcher.FindAll())
                        computers.Add(Convert.ToString(result.Properties["name"][0]));
                }
            }
            catch (Exception e)
            {
                RALRAREXLog.Log.Error("No directory to list computers from: " + e.Message);
            }
            computers.Sort(StringComparer.OrdinalIgnoreCase);
            return computers;
        }

        /// <summary>Whether the machine's Remote Registry service runs (false when there is no machine or its services can't be asked).</summary>
        public static bool RemoteRegistryIsRunning(string machine)
        {
            if (string.IsNullOrEmpty(machine))
                return false;
            try
            {
                using (var service = new ServiceController("RemoteRegistry", machine))
                    return service.Status == ServiceControllerStatus.Running;
            }
            catch (Exception e)
            {
                RALRAREXLog.Log.Error("Remote Registry of " + machine + " not found: " + e.Message);
                return false;
            }
        }

        [DllImport("kernel32.dll", CharSet = CharSet.Unicode, SetLastError = true)]
        private static extern int QueryDosDevice(string deviceName, StringBuilder targetPath, int max);

        /// <summary>The ready drives of this machine with their devices: QueryDosDevice on Windows, else the device /proc/mounts names.</summary>
        public static IEnumerable<DriveInfoWithDosDevice> GetLocalDriveDeviceStrs()
        {
            Dictionary<string, string> mounts = null;
            var drives = new List<DriveInfoWithDosDevice>();
            foreach (DriveInfo drive in DriveInfo.GetDrives().Where(d => d.IsReady))
            {
                string device = "";
                try
                {
                    var target = new StringBuilder(1024);
                    if (QueryDosDevice(drive.Name.TrimEnd('\\'), target, target.Capacity) > 0)
                        device = target.ToString();
                }
                catch (Exception e) when (e is DllNotFoundException || e is EntryPointNotFoundException)
                {
                    if (mounts == null)
                    {
                        mounts = new Dictionary<string, string>();
                        if (File.Exists("/proc/mounts"))
                            foreach (string[] mount in File.ReadAllLines("/proc/mounts").Select(l => l.Split(' ')).Where(m => m.Length > 1))
                                mounts[mount[1]] = mount[0];
                    }
                    mounts.TryGetValue(drive.Name, out device);
                }
                drives.Add(new DriveInfoWithDosDevice { DI = drive, DeviceStr = device ?? "" });
            }
            return drives;
        }
    }

    public static partial class WinFormFunctions
    {
        /// <summary>Redraws the selected item's text after the object it shows has changed.</summary>
        public static void UpdateListBoxSelectedItem(ListBox listBox)
        {
            int index = listBox.SelectedIndex;
            if (index < 0)
                return;
            object item = listBox.Items[index];
            listBox.Items[index] = item;
            listBox.SelectedIndex = index;
        }
    }
}
