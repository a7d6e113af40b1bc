using System;
using System.Collections.Generic;

namespace FileSureInterface
{
    /// <summary>The members of a service rule that the dialog library (007) uses.</summary>
    public partial interface IFileSureRule
    {
        string RedirectTo { get; set; }
        uint ResponseType { get; set; }
        uint Operations { get; set; }
        uint RuleLocation { get; set; }
        bool IsFilteringAuditStorms { get; set; }
        ulong AlertID { get; set; }

        void AddFileNameFilter(string spec, bool isInclude);
        void AddUserFilter(string spec, bool isInclude);
        int GetFilenameFilterCount();
        string GetFilenameFilter(int index, ref bool isInclude);
        void EmptyFilenameFilters();

        /// <summary>The week's half-hour time slots, 7 × 48 bits.</summary>
        void SetTimeCells(List<byte> cells);

        void LockRule();
        void UnlockRule();

        /// <summary>"|"-separated: [1] the title, then name and value pairs.</summary>
        string DescribeToString();
    }

    public enum RuleResponseType : uint
    {
        RULE_LOG_EVENT = 1,
    }

    [Flags]
    public enum tagFSOPERATION : uint
    {
        FS_DIR_RENAME = 0x0040,
        FS_DIR_MOVE = 0x0080,
    }

    public enum tagFSRULE_LOCATION : uint
    {
        FS_LOCATION_SERVER_AND_AGENT = 3,
    }
}
