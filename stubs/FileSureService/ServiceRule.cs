// Part of the FileSure service stand-in: a rule as the real service hands it to clients (a remoting
// object, so what a client changes on it changes the service's rule). It reads and writes the rule's
// Name=Value properties from Rules.txt; FilenameFilters is a '|'-separated list of filters, each '+'
// (include) or '-' (exclude) followed by its wildcards.
using System;
using System.Collections.Generic;
using System.Linq;
using FileSureInterface;

namespace FileSureService
{
    public partial class ServiceRule : MarshalByRefObject, IFileSureRule
    {
        private readonly Dictionary<string, string> m_properties;

        public ServiceRule(Dictionary<string, string> properties)
        {
            m_properties = properties;
        }

        private string Get(string name)
        {
            return m_properties.TryGetValue(name, out string value) ? value : "";
        }

        private bool GetBool(string name)
        {
            string value = Get(name);
            return value == "1" || string.Equals(value, "true", StringComparison.OrdinalIgnoreCase);
        }

        public string RuleName
        {
            get { return Get("RuleName"); }
            set { m_properties["RuleName"] = value; }
        }

        public bool Active
        {
            get { return GetBool("Active"); }
            set { m_properties["Active"] = value.ToString(); }
        }

        public bool IsMasterRule
        {
            get { return GetBool("IsMasterRule"); }
        }

        public uint DriveType
        {
            get { return Get("DriveType") == "" ? 0 : uint.Parse(Get("DriveType")); }
            set { m_properties["DriveType"] = value.ToString(); }
        }

        public List<RuleFilter> FilenameFilters
        {
            get
            {
                return GetList("FilenameFilters").Select(f => new RuleFilter(f.Substring(1), f[0] == '+')).ToList();
            }
        }

        public bool IsApplyingToFiles
        {
            get { return GetBool("IsApplyingToFiles"); }
            set { m_properties["IsApplyingToFiles"] = value.ToString(); }
        }

        public bool IsApplyingToFolders
        {
            get { return GetBool("IsApplyingToFolders"); }
            set { m_properties["IsApplyingToFolders"] = value.ToString(); }
        }
    }
}
