using System;
using System.Collections.Generic;

namespace FileSureInterface
{
    /// <summary>One rule of the FileSure service: what it watches and how it answers.</summary>
    public partial interface IFileSureRule
    {
        string RuleName { get; set; }

        bool Active { get; set; }

        /// <summary>The kinds of drive the rule watches, as bit flags (2 fixed drives).</summary>
        uint DriveType { get; set; }

        /// <summary>The ordered include/exclude file name filters; the first that matches decides.</summary>
        List<RuleFilter> FilenameFilters { get; }

        bool IsApplyingToFiles { get; set; }

        bool IsApplyingToFolders { get; set; }
    }
}
