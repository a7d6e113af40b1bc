using System;
using System.Collections.Generic;

namespace FileSureInterface
{
    public partial interface IFileSureService
    {
        /// <summary>The rules defined on this machine.</summary>
        List<IFileSureRule> LocalRules { get; }

        /// <summary>The rules handed to this machine by its master.</summary>
        List<IFileSureRule> MasterRules { get; }
    }
}
