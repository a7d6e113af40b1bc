// Part of the FileSure service stand-in's rule: its id and its program-name filters, kept in the rule's
// ProgramNameFilters property as a '|'-separated list, each filter '+' (include) or '-' (exclude)
// followed by the program's path or wildcards.
using System;
using System.Collections.Generic;
using System.Linq;

namespace FileSureService
{
    public partial class ServiceRule
    {
        /// <summary>The rule's NearlyUniqueId property (0 when it has none).</summary>
        public ulong NearlyUniqueId
        {
            get { return ulong.TryParse(Get("NearlyUniqueId"), out ulong id) ? id : 0; }
            set { Set("NearlyUniqueId", value); }
        }

        private List<string> ProgramNameFilters
        {
            get { return Get("ProgramNameFilters").Split(new[] { '|' }, StringSplitOptions.RemoveEmptyEntries).ToList(); }
            set { m_properties["ProgramNameFilters"] = string.Join("|", value); }
        }

        public int GetProgramNameFilterCount()
        {
            return ProgramNameFilters.Count;
        }

        public string GetProgramNameFilter(int index, ref bool isInclude)
        {
            string filter = ProgramNameFilters[index];
            isInclude = filter[0] == '+';
            return filter.Substring(1);
        }

        public void EmptyProgramNameFilters()
        {
            ProgramNameFilters = new List<string>();
        }

        public void AddProgramNameFilter(string filter, bool isInclude)
        {
            ProgramNameFilters = ProgramNameFilters.Concat(new[] { (isInclude ? "+" : "-") + filter }).ToList();
        }
    }
}
