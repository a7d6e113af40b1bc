using System;
using System.Collections.Generic;

namespace FileSureCommon
{
    /// <summary>
    /// Which audit records a report shows, by operation, drive type and object kind, as a condition on
    /// the AuditRecords table: majorFunction 0 is an open (with readAccess, writeAccess and
    /// deleteAccess; operationContext bit 2 marks a creation), 6 a rename (operationContext bit 1
    /// marks a move) and 21 a security change; driveType is the Windows drive type; an alertID other
    /// than 0 marks a record a rule caught (a denied operation).
    /// </summary>
    [Serializable]
    public partial class DataFilters
    {
        public bool m_bShowReads = true;
        public bool m_bShowWrites = true;
        public bool m_bShowRenames = true;
        public bool m_bShowDeletes = true;
        public bool m_bShowMoves = true;
        public bool m_bShowCreations = true;
        public bool m_bShowNonCreations = true;
        public bool m_bShowOpens = true;
        public bool m_bShowSecurityChanges = true;
        public bool m_bShowFixedDrive = true;
        public bool m_bShowRemoveableDrive = true;
        public bool m_bShowCDDVDDrive = true;
        public bool m_bShowNetworkDrive = true;
        public bool m_bShowFiles = true;
        public bool m_bShowFolders = true;

        /// <summary>The condition, e.g. "(readAccess = 1 or ...) and driveType in (3) and isDirectory = 0"; "0" when nothing is shown.</summary>
        public string BuildWhereClauseWithoutWhereKeyword()
        {
            var operations = new List<string>();
            // Creations and other opens split the opens; reads, writes and deletes are shown as they are.
            if (m_bShowOpens && m_bShowCreations && m_bShowNonCreations) operations.Add("majorFunction = 0");
            else if (m_bShowOpens && m_bShowCreations) operations.Add("(majorFunction = 0 and operationContext & 2 = 2)");
            else if (m_bShowOpens && m_bShowNonCreations) operations.Add("(majorFunction = 0 and operationContext & 2 = 0)");
            if (m_bShowReads) operations.Add("(majorFunction = 0 and readAccess = 1)");
            if (m_bShowWrites) operations.Add("(majorFunction = 0 and writeAccess = 1)");
            if (m_bShowDeletes) operations.Add("(majorFunction = 0 and deleteAccess = 1)");
            if (m_bShowRenames) operations.Add("(majorFunction = 6 and operationContext & 1 = 0)");
            if (m_bShowMoves) operations.Add("(majorFunction = 6 and operationContext & 1 = 1)");
            if (m_bShowSecurityChanges) operations.Add("majorFunction = 21");

            var drives = new List<string>();
            if (m_bShowRemoveableDrive) drives.Add("2");
            if (m_bShowFixedDrive) drives.Add("3");
            if (m_bShowNetworkDrive) drives.Add("4");
            if (m_bShowCDDVDDrive) drives.Add("5");

            var kinds = new List<string>();
            if (m_bShowFiles) kinds.Add("0");
            if (m_bShowFolders) kinds.Add("1");

            if (operations.Count == 0 || drives.Count == 0 || kinds.Count == 0 || !(m_bShowAllowedOperations || m_bShowDeniedOperations))
                return "0";

            return "(" + string.Join(" or ", operations.ToArray()) + ")"
                + " and driveType in (" + string.Join(", ", drives.ToArray()) + ")"
                + " and isDirectory in (" + string.Join(", ", kinds.ToArray()) + ")"
                + (m_bShowAllowedOperations == m_bShowDeniedOperations ? "" : m_bShowDeniedOperations ? " and alertID <> 0" : " and alertID = 0");
        }
    }
}
