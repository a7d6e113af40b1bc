// Part of the FileSure service stand-in's rule: the members the console's (006) rule dialogs use.
// Flags and numbers are the rule's Name=Value properties; the user, group, machine, URL, signature
// ("+name=signature") and size ("+compare:size") filters are '|'-separated lists like the file-name
// filters. A rule file (.brf) is the rule's Name=Value lines.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using FileSureInterface;

namespace FileSureService
{
    public partial class ServiceRule
    {
        private int GetInt(string name)
        {
            return int.TryParse(Get(name), NumberStyles.Integer, CultureInfo.InvariantCulture, out int value) ? value : 0;
        }

        public string Comment { get { return Get("Comment"); } set { Set("Comment", value); } }
        public bool MatchLogging { get { return GetBool("MatchLogging"); } set { Set("MatchLogging", value); } }
        public bool EncryptionEnabled { get { return GetBool("EncryptionEnabled"); } set { Set("EncryptionEnabled", value); } }
        public bool AllowNonTypeRenames { get { return GetBool("AllowNonTypeRenames"); } set { Set("AllowNonTypeRenames", value); } }
        public bool OnlyRecordDenies { get { return GetBool("OnlyRecordDenies"); } set { Set("OnlyRecordDenies", value); } }
        public bool ThresholdActive { get { return GetBool("ThresholdActive"); } set { Set("ThresholdActive", value); } }
        public bool FullRenameCheck { get { return GetBool("FullRenameCheck"); } set { Set("FullRenameCheck", value); } }
        public int GenerateEventType { get { return GetInt("GenerateEventType"); } set { Set("GenerateEventType", value); } }
        public int ThresholdLimit { get { return GetInt("ThresholdLimit"); } set { Set("ThresholdLimit", value); } }
        public int ThresholdAge { get { return GetInt("ThresholdAge"); } set { Set("ThresholdAge", value); } }
        public int DigitalSignatureCheck { get { return GetInt("DigitalSignatureCheck"); } set { Set("DigitalSignatureCheck", value); } }
        public int ConnectivityCheck { get { return GetInt("ConnectivityCheck"); } set { Set("ConnectivityCheck", value); } }

        public void Commit()
        {
            ServiceObject.Current.CommitRule(this);
        }

        /// <summary>A file without a RuleName line holds no rule and is not loaded.</summary>
        public void LoadFromFile(string path)
        {
            string[] lines = File.ReadAllLines(path);
            if (!lines.Any(l => l.StartsWith("RuleName=")))
                throw new InvalidDataException(path + " holds no rule.");
            foreach (string line in lines)
            {
                int equals = line.IndexOf('=');
                if (equals > 0 && !line.TrimStart().StartsWith("#") && line.Substring(0, equals).Trim() != "Locked")
                    Set(line.Substring(0, equals).Trim(), line.Substring(equals + 1));
            }
        }

        public void SaveToFile(string path)
        {
            File.WriteAllLines(path, m_properties.Where(p => p.Key != "Locked").Select(p => p.Key + "=" + p.Value));
        }

        /// <summary>The rule's name, then a "Name: value" line for each of its other properties.</summary>
        public void SaveToText(string path)
        {
            File.WriteAllLines(path, new[] { "Rule: " + RuleName }.Concat(
                m_properties.Where(p => p.Key != "RuleName" && p.Key != "Locked").Select(p => p.Key + ": " + p.Value)));
        }

        private string GetFilter(string list, int index, ref bool isInclude)
        {
            string filter = GetList(list)[index];
            isInclude = filter[0] == '+';
            return filter.Substring(1);
        }

        public int GetUsernameFilterCount() { return GetList("UserFilters").Count; }
        public string GetUsernameFilter(int index, ref bool isInclude) { return GetFilter("UserFilters", index, ref isInclude); }
        public void EmptyUserFilters() { Set("UserFilters", ""); }

        public int GetGroupnameFilterCount() { return GetList("GroupFilters").Count; }
        public string GetGroupnameFilter(int index, ref bool isInclude) { return GetFilter("GroupFilters", index, ref isInclude); }
        public void EmptyGroupFilters() { Set("GroupFilters", ""); }
        public void AddGroupFilter(string spec, bool isInclude) { AddToList("GroupFilters", spec, isInclude); }

        public int GetMachineNameFilterCount() { return GetList("MachineNameFilters").Count; }
        public string GetMachineNameFilter(int index, ref bool isInclude) { return GetFilter("MachineNameFilters", index, ref isInclude); }
        public void EmptyMachineNameFilters() { Set("MachineNameFilters", ""); }
        public void AddMachineNameFilter(string spec, bool isInclude) { AddToList("MachineNameFilters", spec, isInclude); }

        public int GetUrlFilterCount() { return GetList("UrlFilters").Count; }
        public string GetUrlFilter(int index, ref bool isInclude) { return GetFilter("UrlFilters", index, ref isInclude); }
        public void EmptyUrlFilters() { Set("UrlFilters", ""); }
        public void AddUrlFilter(string spec, bool isInclude) { AddToList("UrlFilters", spec, isInclude); }

        public int GetSignatureFilterCount() { return GetList("SignatureFilters").Count; }

        /// <summary>The signature; name is the filter's name.</summary>
        public string GetSignatureFilter(int index, ref string name, ref bool isInclude)
        {
            string filter = GetFilter("SignatureFilters", index, ref isInclude);
            int equals = filter.IndexOf('=');
            name = filter.Substring(0, equals);
            return filter.Substring(equals + 1);
        }

        public void EmptySignatureFilters() { Set("SignatureFilters", ""); }
        public void AddSignatureFilter(string name, string signature, bool isInclude) { AddToList("SignatureFilters", name + "=" + signature, isInclude); }

        public int GetSizeFilterCount() { return GetList("SizeFilters").Count; }

        public int GetSizeFilter(int index, ref long size, ref bool isInclude)
        {
            string[] filter = GetFilter("SizeFilters", index, ref isInclude).Split(':');
            size = long.Parse(filter[1], CultureInfo.InvariantCulture);
            return int.Parse(filter[0], CultureInfo.InvariantCulture);
        }

        public void EmptySizeFilters() { Set("SizeFilters", ""); }

        public void AddSizeFilter(int compareType, long size, bool isInclude)
        {
            AddToList("SizeFilters", compareType.ToString(CultureInfo.InvariantCulture) + ":" + size.ToString(CultureInfo.InvariantCulture), isInclude);
        }

        /// <summary>The TimeCells property as 42 bytes; a rule without it applies at all times.</summary>
        public List<byte> GetTimeCells()
        {
            string hex = Get("TimeCells");
            var cells = new List<byte>();
            for (int i = 0; i < 42; i++)
                cells.Add(hex.Length >= 2 * i + 2 ? byte.Parse(hex.Substring(2 * i, 2), NumberStyles.HexNumber) : (byte)0xFF);
            return cells;
        }
    }
}
