// Part of the FileSure service stand-in: what the console's (006) dialogs hand the service, kept in
// Settings.txt: the managed workstations (ManagedMachines, names separated by ';'), whose status it
// computes from their audit records; the push and publish blackout slots (PushBlackoutCells and
// PublishBlackoutCells, 42 bytes in hex).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using FileSureInterface;

namespace FileSureService
{
    public partial class ServiceObject
    {
        private List<string> ReadManagedMachines()
        {
            return Setting("ManagedMachines").Split(';').Select(m => m.Trim()).Where(m => m.Length > 0).ToList();
        }

        public void AddManagedMachine(string machineName)
        {
            Console.WriteLine("AddManagedMachine({0})", machineName);
            List<string> machines = ReadManagedMachines();
            if (!machines.Contains(machineName, StringComparer.OrdinalIgnoreCase))
                machines.Add(machineName.Trim());
            SetSetting("ManagedMachines", string.Join(";", machines));
        }

        public void RemoveManagedMachine(string machineName)
        {
            Console.WriteLine("RemoveManagedMachine({0})", machineName);
            List<string> machines = ReadManagedMachines();
            machines.RemoveAll(m => string.Equals(m, machineName, StringComparison.OrdinalIgnoreCase));
            SetSetting("ManagedMachines", string.Join(";", machines));
        }

        /// <summary>
        /// Each managed workstation: its last contact is its latest audit record; its summaries a table
        /// for each alert ID of its records (the users that matched and how often); it is in alert when
        /// one of those records is less than a day old.
        /// </summary>
        public ArrayList GetRemoteMachineStatuses()
        {
            var statuses = new ArrayList();
            List<Dictionary<string, string>> records = m_audit.Load();
            foreach (string machine in ReadManagedMachines())
            {
                var status = new ManagedMachineStatus { MachineName = machine };
                var own = records.Where(r => string.Equals(AuditStore.Field(r, "machineName"), machine, StringComparison.OrdinalIgnoreCase)).ToList();
                if (own.Count > 0)
                    status.LastContact = own.Max(r => AuditStore.EventTime(r));
                foreach (var alert in own.Where(IsRuleMatch).GroupBy(r => AuditStore.Field(r, "alertID")).OrderBy(g => g.Key))
                {
                    DataTable table = status.StatusSummary.Tables.Add("Alert " + alert.Key);
                    table.Columns.Add("User", typeof(string));
                    table.Columns.Add("Count", typeof(int));
                    foreach (var user in alert.GroupBy(r => AuditStore.Field(r, "userName")).OrderByDescending(g => g.Count()))
                        table.Rows.Add(user.Key, user.Count());
                    if (alert.Any(r => AuditStore.EventTime(r) > DateTime.Now.AddDays(-1)))
                        status.InAlert = true;
                }
                statuses.Add(status);
            }
            return statuses;
        }

        private List<byte> ReadBlackout(string name)
        {
            string hex = Setting(name);
            return Enumerable.Range(0, hex.Length / 2).Select(i => Convert.ToByte(hex.Substring(i * 2, 2), 16)).ToList();
        }

        private void WriteBlackout(string name, List<byte> cells)
        {
            Console.WriteLine("{0} = {1} bytes", name, cells == null ? 0 : cells.Count);
            SetSetting(name, string.Concat((cells ?? new List<byte>()).Select(b => b.ToString("X2"))));
        }

        public List<byte> PushBlackoutCells
        {
            get { return ReadBlackout("PushBlackoutCells"); }
            set { WriteBlackout("PushBlackoutCells", value); }
        }

        public List<byte> PublishBlackoutCells
        {
            get { return ReadBlackout("PublishBlackoutCells"); }
            set { WriteBlackout("PublishBlackoutCells", value); }
        }
    }
}
