/*
 * Evaluates filter rules against the field dictionary that a message's ToDict returns. Each
 * FilterCondition tests one field, and FilterSetOr passes a message as soon as one of its
 * conditions does.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;

namespace Utility
{
    /// <summary>
    /// One test on one field of a message (a key of its ToDict). Text tests ignore case; EQUALS
    /// compares exactly. IsNot turns the result round.
    /// </summary>
    [Serializable]
    public class FilterCondition
    {
        public enum ComparisonType { NONE, CONTAINS, STARTS, ENDS, WILDCARD, EQUALS }

        public string FieldName { get; set; }
        public string CheckStr { get; set; }
        public ComparisonType CompareType { get; set; }
        public bool IsNot { get; set; }

        public bool Compare(Dictionary<string, string> fields)
        {
            string value;
            // A null field name, a missing field or a null value all test as an empty string, so,
            // for example, a STARTS test with an empty check still matches.
            if (FieldName == null || !fields.TryGetValue(FieldName, out value) || value == null)
                value = "";
            string check = CheckStr ?? "";

            bool match;
            switch (CompareType)
            {
                case ComparisonType.CONTAINS:
                    match = value.IndexOf(check, StringComparison.OrdinalIgnoreCase) >= 0;
                    break;
                case ComparisonType.STARTS:
                    match = value.StartsWith(check, StringComparison.OrdinalIgnoreCase);
                    break;
                case ComparisonType.ENDS:
                    match = value.EndsWith(check, StringComparison.OrdinalIgnoreCase);
                    break;
                case ComparisonType.WILDCARD:
                    // Regex.Escape turns * and ? into \* and \?, which then become .* and .;
                    // "*.doc" gives "^.*\.doc$", which must match the whole value.
                    string pattern = "^" + Regex.Escape(check).Replace(@"\*", ".*").Replace(@"\?", ".") + "$";
                    match = Regex.IsMatch(value, pattern, RegexOptions.IgnoreCase | RegexOptions.Singleline);
                    break;
                case ComparisonType.EQUALS:
                    // Ordinal and case-sensitive, unlike the other tests.
                    match = value == check;
                    break;
                default:
                    // NONE matches nothing, so with IsNot set it matches every message.
                    match = false;
                    break;
            }
            // Works as exclusive or: with IsNot false the result is kept, with IsNot true it is
            // inverted.
            return match != IsNot;
        }
    }

    /// <summary>Conditions joined by OR: a message passes when any condition holds, or when there is none.</summary>
    [Serializable]
    public class FilterSetOr : List<FilterCondition>
    {
        public bool Compare(Dictionary<string, string> fields)
        {
            if (Count == 0)
                return true;
            foreach (FilterCondition fc in this)
            {
                if (fc.Compare(fields))
                    return true;
            }
            return false;
        }
    }
}
