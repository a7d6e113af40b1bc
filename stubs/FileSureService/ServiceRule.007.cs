// Part of the FileSure service stand-in: a rule as the service hands it to clients (UFATRule in the
// real service). It lives in the service and is reached over remoting, so what a client sets on it
// is kept there. Its values are the Name=Value pairs of its block in Rules.txt; a filter list is one
// value, its entries separated by " | ", each "+pattern" (include) or "-pattern" (exclude).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using FileSureInterface;

namespace FileSureService
{
    public class ServiceRule : MarshalByRefObject, IFileSureRule
    {
        private const string ListSeparator = " | ";
        private readonly Dictionary<string, string> m_values;

        public ServiceRule(Dictionary<string, string> values)
        {
            m_values = values;
        }

        public Dictionary<string, string> Values
        {
            get { return m_values; }
        }

        /// <summary>The rule lives as long as the service.</summary>
        public override object InitializeLifetimeService()
        {
            return null;
        }

        private string Get(string name, string empty = "")
        {
            return m_values.TryGetValue(name, out string value) ? value : empty;
        }

        private ulong GetULong(string name)
        {
            return ulong.TryParse(Get(name), NumberStyles.Integer, CultureInfo.InvariantCulture, out ulong value) ? value : 0;
        }

        private bool GetBool(string name)
        {
            return bool.TryParse(Get(name), out bool value) && value;
        }

        private void Set(string name, object value)
        {
            if (GetBool("Locked") && name != "Locked")
                throw new InvalidOperationException("The rule " + Get("RuleName") + " is locked.");
            m_values[name] = Convert.ToString(value, CultureInfo.InvariantCulture);
        }

        public string RuleName { get { return Get("RuleName"); } set { Set("RuleName", value); } }
        public string RedirectTo { get { return Get("RedirectTo"); } set { Set("RedirectTo", value); } }
        public uint ResponseType { get { return (uint)GetULong("ResponseType"); } set { Set("ResponseType", value); } }
        public uint Operations { get { return (uint)GetULong("Operations"); } set { Set("Operations", value); } }
        public uint DriveType { get { return (uint)GetULong("DriveType"); } set { Set("DriveType", value); } }
        public uint RuleLocation { get { return (uint)GetULong("RuleLocation"); } set { Set("RuleLocation", value); } }
        public bool IsFilteringAuditStorms { get { return GetBool("IsFilteringAuditStorms"); } set { Set("IsFilteringAuditStorms", value); } }
        public bool IsApplyingToFiles { get { return GetBool("IsApplyingToFiles"); } set { Set("IsApplyingToFiles", value); } }
        public bool IsApplyingToFolders { get { return GetBool("IsApplyingToFolders"); } set { Set("IsApplyingToFolders", value); } }
        public bool Active { get { return GetBool("Active"); } set { Set("Active", value); } }
        public ulong NearlyUniqueId { get { return GetULong("NearlyUniqueId"); } set { Set("NearlyUniqueId", value); } }
        public ulong AlertID { get { return GetULong("AlertID"); } set { Set("AlertID", value); } }

        private List<string> GetList(string name)
        {
            return Get(name).Split(new[] { ListSeparator }, StringSplitOptions.RemoveEmptyEntries).ToList();
        }

        private void AddToList(string name, string spec, bool isInclude)
        {
            List<string> list = GetList(name);
            list.Add((isInclude ? "+" : "-") + spec);
            Set(name, string.Join(ListSeparator, list));
        }

        private static string Entry(List<string> list, int index, ref bool isInclude)
        {
            isInclude = list[index].StartsWith("+");
            return list[index].Substring(1);
        }

        public void AddFileNameFilter(string spec, bool isInclude) { AddToList("FileNameFilters", spec, isInclude); }
        public void AddUserFilter(string spec, bool isInclude) { AddToList("UserFilters", spec, isInclude); }
        public void AddProgramNameFilter(string spec, bool isInclude) { AddToList("ProgramNameFilters", spec, isInclude); }
        public int GetFilenameFilterCount() { return GetList("FileNameFilters").Count; }
        public string GetFilenameFilter(int index, ref bool isInclude) { return Entry(GetList("FileNameFilters"), index, ref isInclude); }
        public int GetProgramNameFilterCount() { return GetList("ProgramNameFilters").Count; }
        public string GetProgramNameFilter(int index, ref bool isInclude) { return Entry(GetList("ProgramNameFilters"), index, ref isInclude); }
        public void EmptyFilenameFilters() { Set("FileNameFilters", ""); }
        public void EmptyProgramNameFilters() { Set("ProgramNameFilters", ""); }

        /// <summary>The week's half-hour slots, as hexadecimal bytes.</summary>
        public void SetTimeCells(List<byte> cells)
        {
            Set("TimeCells", string.Concat(cells.Select(b => b.ToString("x2"))));
        }

        /// <summary>A locked rule refuses changes until it is unlocked.</summary>
        public void LockRule() { Set("Locked", true); }
        public void UnlockRule() { Set("Locked", false); }

        /// <summary>"Rule|&lt;name&gt;|" then Name|Value pairs of the rule's values, separated by '|'.</summary>
        public string DescribeToString()
        {
            var parts = new List<string> { "Rule", RuleName };
            foreach (KeyValuePair<string, string> pair in m_values.Where(p => p.Key != "RuleName"))
            {
                parts.Add(pair.Key);
                parts.Add(pair.Value.Replace("|", "/"));
            }
            return string.Join("|", parts);
        }
    }
}
