using System;

namespace FileSureInterface
{
    public partial interface IFileSureRule
    {
        ulong NearlyUniqueId { get; set; }

        /// <summary>How many program-name filters the rule has.</summary>
        int GetProgramNameFilterCount();

        /// <summary>The program-name filter at index; isInclude tells whether it includes or excludes.</summary>
        string GetProgramNameFilter(int index, ref bool isInclude);

        void EmptyProgramNameFilters();

        void AddProgramNameFilter(string filter, bool isInclude);
    }
}
