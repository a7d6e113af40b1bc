// Part of the FileSure service stand-in: the rules it holds, as clients ask for them.
using System;
using System.Collections.Generic;
using System.Linq;
using FileSureInterface;

namespace FileSureService
{
    public partial class ServiceObject
    {
        /// <summary>The rules of Rules.txt that are not master rules.</summary>
        public List<IFileSureRule> LocalRules
        {
            get { return m_rules.Select(r => new ServiceRule(r)).Where(r => !r.IsMasterRule).Cast<IFileSureRule>().ToList(); }
        }

        /// <summary>The rules of Rules.txt marked IsMasterRule=True.</summary>
        public List<IFileSureRule> MasterRules
        {
            get { return m_rules.Select(r => new ServiceRule(r)).Where(r => r.IsMasterRule).Cast<IFileSureRule>().ToList(); }
        }
    }
}
