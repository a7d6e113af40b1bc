using System;
using System.Data;

namespace FileSureCommon
{
    /// <summary>The operation numbers (majorFunction) of an audit record.</summary>
    public enum OpType
    {
        ePermissions = 0,
        eRenameFile = 6,
        eRenameDirectory = 7,
    }

    /// <summary>One row of the AuditRecords table that the service writes.</summary>
    public class AuditRecord
    {
        public DateTime m_requestTime;
        public string m_fileName;
        public string m_UserName;
        public int m_OpNumber;
        public string m_operationName;
        public bool m_ReadAccess;
        public bool m_WriteAccess;
        public bool m_DeleteAccess;
        public bool m_isDirectory;
        public string m_renameTo;
        public string m_exeName;
        public string m_accessingMachine;
        public string m_computerName;
        public int m_driveType;

        public AuditRecord(DataRow row)
        {
            m_requestTime = DateTimeOffset.FromUnixTimeSeconds(Convert.ToInt64(Field(row, "eventTime", 0L))).LocalDateTime;
            m_fileName = Convert.ToString(Field(row, "fileName", ""));
            m_UserName = Convert.ToString(Field(row, "userName", ""));
            m_OpNumber = Convert.ToInt32(Field(row, "majorFunction", 0));
            m_operationName = Convert.ToString(Field(row, "operationName", ""));
            m_ReadAccess = Convert.ToInt32(Field(row, "readAccess", 0)) != 0;
            m_WriteAccess = Convert.ToInt32(Field(row, "writeAccess", 0)) != 0;
            m_DeleteAccess = Convert.ToInt32(Field(row, "deleteAccess", 0)) != 0;
            m_isDirectory = Convert.ToInt32(Field(row, "isDirectory", 0)) != 0;
            m_renameTo = Convert.ToString(Field(row, "renameTo", ""));
            m_exeName = Convert.ToString(Field(row, "exeName", ""));
            m_accessingMachine = Convert.ToString(Field(row, "accessingMachine", ""));
            m_computerName = Convert.ToString(Field(row, "machineName", ""));
            m_driveType = Convert.ToInt32(Field(row, "driveType", 0));
        }

        private static object Field(DataRow row, string column, object empty)
        {
            return row.Table.Columns.Contains(column) && row[column] != DBNull.Value ? row[column] : empty;
        }

        /// <summary>The operation as the user reads it: the recorded operation name, else one made from the number.</summary>
        public string FriendlyOperation()
        {
            if (!string.IsNullOrEmpty(m_operationName))
                return m_operationName;
            switch (m_OpNumber)
            {
                case (int)OpType.ePermissions: return "Open";
                case (int)OpType.eRenameFile: return m_isDirectory ? "Rename folder" : "Rename";
                case (int)OpType.eRenameDirectory: return "Rename folder";
                default: return "Operation " + m_OpNumber;
            }
        }
    }
}
