/*
 * Copies one row of the AuditRecords table into public fields, converting each column with the
 * UsefulFunctions helpers. A row that lacks any of the named columns makes the DataRow indexer
 * throw.
 */
using System;
using System.Data;
using Utility;

namespace FileSureCommon
{
    /// <summary>One audit record: a row of the AuditRecords table that the service reports.</summary>
    public class AuditRecord
    {
        public DateTime m_requestTime;
        public string m_computerName;
        public string m_UserName;
        public string m_fileName;
        public string m_renameTo;
        public string m_operationName;
        public int m_OpNumber;
        public bool m_ReadAccess;
        public bool m_WriteAccess;
        public bool m_DeleteAccess;
        public string m_exeName;
        public int m_driveType;
        public string m_accessingMachine;

        public AuditRecord(DataRow row)
        {
            // eventTime is read as an unsigned 64-bit C time and then turned into a DateTime.
            m_requestTime = UsefulFunctions.CTimeToDateTime(UsefulFunctions.ColumnToUInt64(row["eventTime"]));
            m_computerName = UsefulFunctions.ColumnToString(row["machineName"]);
            m_UserName = UsefulFunctions.ColumnToString(row["userName"]);
            m_fileName = UsefulFunctions.ColumnToString(row["fileName"]);
            m_renameTo = UsefulFunctions.ColumnToString(row["renameTo"]);
            m_operationName = UsefulFunctions.ColumnToString(row["operationName"]);
            // These are the majorFunction codes that the where clause filters on: 0 is an open, 6
            // a rename and 21 a security change.
            m_OpNumber = UsefulFunctions.ColumnToInt32(row["majorFunction"]);
            // Each access flag is stored as a number; any nonzero value counts as true.
            m_ReadAccess = UsefulFunctions.ColumnToInt32(row["readAccess"]) != 0;
            m_WriteAccess = UsefulFunctions.ColumnToInt32(row["writeAccess"]) != 0;
            m_DeleteAccess = UsefulFunctions.ColumnToInt32(row["deleteAccess"]) != 0;
            m_exeName = UsefulFunctions.ColumnToString(row["exeName"]);
            // This is the Windows drive type: 2 removable, 3 fixed, 4 network, 5 CD/DVD, as in the
            // where-clause drive list.
            m_driveType = UsefulFunctions.ColumnToInt32(row["driveType"]);
            m_accessingMachine = UsefulFunctions.ColumnToString(row["accessingMachine"]);
        }

        /// <summary>The operation as the service named it when it recorded it.</summary>
        public string FriendlyOperation()
        {
            // Returns the stored name unchanged; m_OpNumber plays no part here.
            return m_operationName;
        }
    }
}
