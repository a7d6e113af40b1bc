// Part of the FileSure service stand-in's rule: its id and its program-name filters, kept in the rule's
// ProgramNameFilters property as a '|'-separated list, each filter '+' (include) or '-' (exclude)
// followed by the program's path or wildcards.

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

        public int GetProgramNameFilterCount()
        {
            return GetList("ProgramNameFilters").Count;
        }

        public string GetProgramNameFilter(int index, ref bool isInclude)
        {
            return GetFilter("ProgramNameFilters", index, ref isInclude);
        }

        public void EmptyProgramNameFilters()
        {
            Set("ProgramNameFilters", "");
        }

        public void AddProgramNameFilter(string filter, bool isInclude)
        {
            AddToList("ProgramNameFilters", filter, isInclude);
        }
    }
}
