using System;

namespace FileSureInterface
{
    /// <summary>
    /// One filter of a rule: DOS-style wildcards (? and *), several separated by ';', that include or
    /// exclude what they match.
    /// </summary>
    [Serializable]
    public class RuleFilter
    {
        public string Filter { get; set; }

        public bool IsInclude { get; set; }

        public RuleFilter(string filter, bool isInclude)
        {
            Filter = filter;
            IsInclude = isInclude;
        }
    }
}
