// Part of the FileSure service stand-in's rule: the members the dialog library's wizards and reports
// use. Numbers and texts are the rule's Name=Value properties; the file-name and user filters are
// '|'-separated lists like the program-name filters, each filter '+' (include) or '-' (exclude)
// followed by its wildcards; the time cells are hexadecimal bytes. A client changes a rule between
// LockRule and UnlockRule.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using FileSureInterface;

namespace FileSureService
{
    public partial class ServiceRule
    {
        /// <summary>The rule's properties, as Rules.txt holds them.</summary>
        public Dictionary<string, string> Properties
        {
            get { return m_properties; }
        }

        /// <summary>The rule lives as long as the service.</summary>
        public override object InitializeLifetimeService()
        {
            return null;
        }

        private ulong GetNumber(string name)
        {
            return ulong.TryParse(Get(name), NumberStyles.Integer, CultureInfo.InvariantCulture, out ulong value) ? value : 0;
        }

        private void Set(string name, object value)
        {
            m_properties[name] = Convert.ToString(value, CultureInfo.InvariantCulture);
        }

        public string RedirectTo { get { return Get("RedirectTo"); } set { Set("RedirectTo", value); } }
        public uint ResponseType { get { return (uint)GetNumber("ResponseType"); } set { Set("ResponseType", value); } }
        public uint Operations { get { return (uint)GetNumber("Operations"); } set { Set("Operations", value); } }
        public uint RuleLocation { get { return (uint)GetNumber("RuleLocation"); } set { Set("RuleLocation", value); } }
        public bool IsFilteringAuditStorms { get { return GetBool("IsFilteringAuditStorms"); } set { Set("IsFilteringAuditStorms", value); } }
        public ulong AlertID { get { return GetNumber("AlertID"); } set { Set("AlertID", value); } }

        private List<string> GetList(string name)
        {
            return Get(name).Split(new[] { '|' }, StringSplitOptions.RemoveEmptyEntries).ToList();
        }

        private void AddToList(string name, string spec, bool isInclude)
        {
            Set(name, string.Join("|", GetList(name).Concat(new[] { (isInclude ? "+" : "-") + spec })));
        }

        public void AddFileNameFilter(string spec, bool isInclude)
        {
            AddToList("FilenameFilters", spec, isInclude);
        }

        public void AddUserFilter(string spec, bool isInclude)
        {
            AddToList("UserFilters", spec, isInclude);
        }

        public int GetFilenameFilterCount()
        {
            return GetList("FilenameFilters").Count;
        }

        public string GetFilenameFilter(int index, ref bool isInclude)
        {
            return GetFilter("FilenameFilters", index, ref isInclude);
        }

        public void EmptyFilenameFilters()
        {
            Set("FilenameFilters", "");
        }

        /// <summary>The week's half-hour slots, as hexadecimal bytes.</summary>
        public void SetTimeCells(List<byte> cells)
        {
            Set("TimeCells", string.Concat(cells.Select(b => b.ToString("x2"))));
        }

        public void LockRule()
        {
            m_properties["Locked"] = bool.TrueString;
        }

        public void UnlockRule()
        {
            m_properties["Locked"] = bool.FalseString;
        }

        /// <summary>"Rule|&lt;name&gt;|" then Name|Value pairs of the rule's properties, separated by '|'.</summary>
        public string DescribeToString()
        {
            var parts = new List<string> { "Rule", RuleName };
            foreach (KeyValuePair<string, string> property in m_properties.Where(p => p.Key != "RuleName"))
            {
                parts.Add(property.Key);
                parts.Add(property.Value.Replace("|", "; "));
            }
            return string.Join("|", parts);
        }
    }
}
