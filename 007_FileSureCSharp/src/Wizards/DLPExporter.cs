using System;
using System.Data;
using System.Data.SQLite;
using System.IO;
using System.Windows.Forms;
using FileSureCommon;
using Utility;
using Log = Utility.RALRAREXLog.Log;

namespace FileSureCSharp.Wizards
{
    /// <summary>
    /// Writes what the ExportToMDBWizard chose to an Access database on the desktop: the service writes
    /// the audit records to a temporary SQLite database, and its AuditRecords table is copied into a copy
    /// of the blank database (BlankUFAT.mdb in the install folder). Runs on a worker thread.
    /// </summary>
    public class DLPExporter
    {
        private ExportToMDBWizard m_wizard;

        public DLPExporter(Form owner, ExportToMDBWizard wizard)
        {
            m_wizard = wizard;
        }

        /// <summary>The path of the database written.</summary>
        public string DoExport()
        {
            using (Log.InfoCall())
            {
                string tempFile = Path.GetTempFileName();
                try
                {
                    m_wizard.m_iService.GenerateReportAcrossMachines(m_wizard.m_startTime, m_wizard.m_endTime, tempFile,
                        FileSureConfiguration.GetLogPath(), string.Join(";", m_wizard.m_machines));

                    DataTable table = new DataTable("AuditRecords");
                    using (SQLiteConnection conn = new SQLiteConnection("Data Source=" + tempFile))
                    {
                        conn.Open();
                        using (SQLiteDataAdapter adapter = new SQLiteDataAdapter("select * from AuditRecords", conn))
                            adapter.Fill(table);
                    }

                    string desktop = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory);
                    Directory.CreateDirectory(desktop);
                    string mdbFile = Path.Combine(desktop, FileSureConfiguration.ProductName + " Export " + DateTime.Now.ToString("yyyy-MM-dd HHmmss") + ".mdb");
                    DataTableExport.ExportToAccess(table, mdbFile, Path.Combine(FileSureConfiguration.GetRootPath(), "BlankUFAT.mdb"));
                    return mdbFile;
                }
                finally
                {
                    DeleteWhenPossible.AddFile(tempFile);
                }
            }
        }
    }
}
