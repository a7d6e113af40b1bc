using System;
using System.Windows.Forms;
using FileSureCommon;
using Utility;

namespace FileSureCSharp.Generic_Dialogs
{
    /// <summary>Shows one recorded file access: when, who, which file, what was done, by which program and from where.</summary>
    public partial class FileAuditRecordDlg : Form
    {
        public FileAuditRecordDlg(AuditRecord record)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                InitializeComponent();
                AddValue("Time", record.m_requestTime.ToString());
                AddValue("Machine", record.m_computerName);
                AddValue("User", record.m_UserName);
                AddValue("File", record.m_fileName);
                if (!string.IsNullOrEmpty(record.m_renameTo))
                    AddValue("Renamed to", record.m_renameTo);
                AddValue("Operation", record.FriendlyOperation());
                AddValue("Access", (record.m_ReadAccess ? "Read " : "") + (record.m_WriteAccess ? "Write " : "") + (record.m_DeleteAccess ? "Delete" : ""));
                AddValue("Program", record.m_exeName);
                AddValue("Drive type", FileSureConfiguration.NumToDriveType(record.m_driveType));
                AddValue("Accessed from", record.m_accessingMachine);
            }
        }

        private void AddValue(string name, string value)
        {
            lvValues.Items.Add(new ListViewItem(new[] { name, value }));
        }
    }
}
