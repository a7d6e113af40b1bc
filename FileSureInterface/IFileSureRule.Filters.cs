using System;
using System.Collections.Generic;

namespace FileSureInterface
{
    /// <summary>The members of a service rule that the console's (006) rule dialogs and lists use.</summary>
    public partial interface IFileSureRule
    {
        string Comment { get; set; }
        bool IsMasterRule { get; }
        bool MatchLogging { get; set; }
        bool EncryptionEnabled { get; set; }
        bool AllowNonTypeRenames { get; set; }
        bool OnlyRecordDenies { get; set; }
        bool ThresholdActive { get; set; }
        bool FullRenameCheck { get; set; }

        /// <summary>The kind of event written on a match (0 to 3, the index of the rule dialog's choice).</summary>
        int GenerateEventType { get; set; }
        int ThresholdLimit { get; set; }
        int ThresholdAge { get; set; }

        /// <summary>Bit 1: only programs with a digital signature match, bit 0: only those without (0 to 3).</summary>
        int DigitalSignatureCheck { get; set; }

        /// <summary>1: the rule applies only while the machine is connected to its domain.</summary>
        int ConnectivityCheck { get; set; }

        /// <summary>Saves the rule's changes in the service.</summary>
        void Commit();

        void LoadFromFile(string path);
        void SaveToFile(string path);

        /// <summary>Writes a readable description of the rule.</summary>
        void SaveToText(string path);

        int GetUsernameFilterCount();
        string GetUsernameFilter(int index, ref bool isInclude);
        void EmptyUserFilters();

        int GetGroupnameFilterCount();
        string GetGroupnameFilter(int index, ref bool isInclude);
        void EmptyGroupFilters();
        void AddGroupFilter(string spec, bool isInclude);

        int GetMachineNameFilterCount();
        string GetMachineNameFilter(int index, ref bool isInclude);
        void EmptyMachineNameFilters();
        void AddMachineNameFilter(string spec, bool isInclude);

        int GetUrlFilterCount();
        string GetUrlFilter(int index, ref bool isInclude);
        void EmptyUrlFilters();
        void AddUrlFilter(string spec, bool isInclude);

        int GetSignatureFilterCount();
        string GetSignatureFilter(int index, ref string name, ref bool isInclude);
        void EmptySignatureFilters();
        void AddSignatureFilter(string name, string signature, bool isInclude);

        int GetSizeFilterCount();

        /// <summary>The filter's comparison (negative less, 0 equal, positive greater than size).</summary>
        int GetSizeFilter(int index, ref long size, ref bool isInclude);
        void EmptySizeFilters();
        void AddSizeFilter(int compareType, long size, bool isInclude);

        /// <summary>The week's half-hour slots in which the rule applies, 42 bytes.</summary>
        List<byte> GetTimeCells();
    }
}
