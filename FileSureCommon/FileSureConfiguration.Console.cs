using System;
using System.Collections.Generic;
using System.IO;
using System.Xml.Serialization;
using Microsoft.Win32;
using Utility;

namespace FileSureCommon
{
    /// <summary>The settings the console (006) and its dialogs keep: e-mail alerts, managed workstations.</summary>
    public static partial class FileSureConfiguration
    {
        /// <summary>The e-mail alerts of the Alerts folder of the data folder; a file that can't be read is logged and left out.</summary>
        public static List<EmailAlert> LoadAlerts()
        {
            var alerts = new List<EmailAlert>();
            string folder = Path.Combine(GetDataPath(), "Alerts");
            if (!Directory.Exists(folder))
                return alerts;
            foreach (string file in Directory.GetFiles(folder, "*.alert"))
            {
                try
                {
                    using (var stream = File.OpenRead(file))
                    {
                        var alert = (EmailAlert)new XmlSerializer(typeof(EmailAlert)).Deserialize(stream);
                        alert.m_path = file;
                        alerts.Add(alert);
                    }
                }
                catch (Exception e)
                {
                    RALRAREXLog.Log.Error(e);
                }
            }
            return alerts;
        }

        /// <summary>The workstations this console manages: those of SlaveMachines.</summary>
        public static List<string> GetManagedMachines()
        {
            return EnumSlaveMachines();
        }

        /// <summary>Keeps the managed workstations in SlaveMachines, separated by ';'.</summary>
        public static void SetManagedMachines(List<string> machines)
        {
            SetStringValue("SlaveMachines", string.Join(";", machines));
        }

        public static void SetStringValue(string name, string value)
        {
            using (RegistryKey key = GetFileSureKey())
                key.SetValue(name, value);
        }
    }
}
