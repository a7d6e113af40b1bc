using System;

namespace FileSureInterface
{
    public partial interface IFileSureService
    {
        /// <summary>How many file operations the service has inspected.</summary>
        long GetRawRequestCount();

        /// <summary>How many of them matched a rule (were blocked).</summary>
        long GetRuleMatchCount();

        /// <summary>Writes the rules as they are now to the service's rules file.</summary>
        void SaveRules();

        /// <summary>Whether the service may be stopped (it must be, to uninstall).</summary>
        bool AllowServiceToStopped { get; set; }
    }
}
