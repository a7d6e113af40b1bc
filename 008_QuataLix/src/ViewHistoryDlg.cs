/*
 * Lets the user pick a time window and shows the file service's audit records for it in a grid.
 * Apply turns either a count of recent units or an explicit start and end into two DateTime
 * values, and has the injected service write a report into a temporary SQLite file. It then reads
 * that file's AuditRecords table into a DataSet, binds the first table to the grid, shows the row
 * count and queues the file for later deletion. Export and print preview act on whatever rows the
 * grid currently shows.
 */
using System;
using System.Data;
using System.Data.SQLite;
using System.IO;
using System.Windows.Forms;

using TracerX;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;

namespace QuataLix
{
    public partial class ViewHistoryDlg : Form
    {
        /// <summary>
        /// Set once in the constructor and used by every Apply to produce the report file.
        /// </summary>
        private FileSureInterface.IFileSureService m_iFileService;

        public ViewHistoryDlg(FileSureInterface.IFileSureService iFileService)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                m_iFileService = iFileService;
                InitializeComponent();
            }
        }

        private void ViewHistoryDlg_Load(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                // Index 1 is "days" in the combo's item list, so with the designer's default count
                // of 1 an untouched Apply covers the last day.
                comboPrevious.SelectedIndex = 1;
            }
        }

        private void bnApply_Click(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                // Both start as the same instant so the "Previous" branch measures back from one
                // fixed end time.
                DateTime myStartTime = DateTime.Now;
                DateTime myEndTime = DateTime.Now;

                if (rbPrevious.Checked)
                {
                    // Negated so the Add calls move backwards; e.g. 3 with "weeks" gives num = -3,
                    // and AddDays(7 * -3) puts the start 21 days before now. The masked edit
                    // limits the count to 1..9999.
                    int num = Convert.ToInt32(umePreviousNo.Value) * -1;

                    // Cases follow the combo's item order: hours, days, weeks, months, years. With
                    // no item selected, start stays equal to end.
                    switch (comboPrevious.SelectedIndex)
                    {
                        case 0: // Just show the last X hours
                            myStartTime = myEndTime.AddHours(num);
                            break;

                        case 1:
                            myStartTime = myEndTime.AddDays(num);
                            break;

                        case 2:
                            myStartTime = myEndTime.AddDays(7 * num);
                            break;

                        case 3:
                            myStartTime = myEndTime.AddMonths(num);
                            break;

                        case 4:
                            myStartTime = myEndTime.AddYears(num);
                            break;
                    }
                }
                else
                {
                    // The date comes from the date picker and the time of day from the separate
                    // time picker; seconds are kept and milliseconds dropped.
                    myStartTime = new DateTime(dtpStartDate.Value.Year,
                                               dtpStartDate.Value.Month,
                                               dtpStartDate.Value.Day,
                                               dtpStartTime.Value.Hour,
                                               dtpStartTime.Value.Minute,
                                               dtpStartTime.Value.Second);

                    myEndTime = new DateTime(dtpEndDate.Value.Year,
                                             dtpEndDate.Value.Month,
                                             dtpEndDate.Value.Day,
                                             dtpEndTime.Value.Hour,
                                             dtpEndTime.Value.Minute,
                                             dtpEndTime.Value.Second);
                }

                using (new Utility.RALRAREXWaitCursor())
                {
                    // Run the audit manager
                    string tempFile = Path.GetTempFileName();
                    // The service writes the report into the temp file, which is then opened as a
                    // SQLite database.
                    m_iFileService.GenerateReport(myStartTime, myEndTime, tempFile);
                    SQLiteConnection dbConnection = new SQLiteConnection("Data Source=" + tempFile);
                    dbConnection.Open();

                    // datetime(eventtime, 'unixepoch') reads eventtime as seconds since 1970 and
                    // returns UTC text. The aliases match the keys of the grid's designed columns.
                    string theQuery = "select datetime(eventtime, 'unixepoch') eventTime, userName, "
                                    + "operationName, fileName, exePath from AuditRecords";

                    SQLiteCommand command = new SQLiteCommand(theQuery, dbConnection);
                    DataSet ds = new System.Data.DataSet();
                    SQLiteDataAdapter dataAdapter = new SQLiteDataAdapter(command);

                    dataAdapter.Fill(ds);
                    uAuditGrid.DataSource = ds.Tables[0];
                    lblAuditRecordCount.Text = String.Format("{0} records", ds.Tables[0].Rows.Count);

                    dbConnection.Close();

                    // We don't need the temp file anymore. But avoid possible file locking
                    // issues, so we queue it for deletion instead of deleting it now.
                    Utility.DeleteWhenPossible.AddFile(tempFile);
                }
            }
        }

        private void bnExportToExcel_Click(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                FileSureCSharp.FileSureUtility.SaveToExcelFile(uAuditGrid, "ICE Activity Log");
            }
        }

        private void bnPrintPreview_Click(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                // Both print components are added to the form's container, so they are disposed
                // with the form.
                UltraGridPrintDocument ugpd = new UltraGridPrintDocument(components);
                Infragistics.Win.Printing.UltraPrintPreviewDialog ppd = new Infragistics.Win.Printing.UltraPrintPreviewDialog(components);
                PrintDialog pd = new PrintDialog();

                pd.UseEXDialog = true;
                // The preview opens only after the user confirms the print dialog, and the
                // document takes its printer settings.
                if (pd.ShowDialog() == DialogResult.OK)
                {
                    ugpd.PrinterSettings = pd.PrinterSettings;
                    ugpd.Grid = uAuditGrid;
                    // Margins are in hundredths of an inch, so 50 gives half-inch side margins.
                    ugpd.DefaultPageSettings.Landscape = true;
                    ugpd.DefaultPageSettings.Margins.Left = 50;
                    ugpd.DefaultPageSettings.Margins.Right = 50;

                    ppd.Document = ugpd;
                    ppd.Name = "PrintPreviewDialog";
                    ppd.PreviewSettings.Zoom = 1.0;
                    ppd.Document.DocumentName = "Level3";
                    ppd.Text = "text";
                    ppd.ShowDialog(this);
                }
            }
        }
    }
}
