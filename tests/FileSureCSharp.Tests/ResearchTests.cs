/*
 * Covers the research views: DrillInLevel1Dlg showing a drill-down table with month names, opening
 * the records behind a row and exporting to Excel. It also checks the GetFileName SQL function.
 * OLAPMainDlg is shown counting audit records served from AuditRecords.txt by a ServiceStandIn,
 * and removing its working database on close. Tables and files are built inside each test, so
 * expected counts can be traced from the rows written. Protected handlers and private fields are
 * reached by reflection.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SQLite;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using DevExpress.XtraPivotGrid;
using FileSureCSharp;
using FileSureCSharp.OLAP;
using FileSureInterface;
using OfficeOpenXml;
using Xunit;

namespace Tests
{
    public class ResearchTests
    {
        /// <summary>A Level-2 table as the pivot's drill-down gives it: the pivot fields and the count.</summary>
        private static DataTable Level2Table()
        {
            // Month and Hour are both long, and only Month should be shown as a name.
            var table = new DataTable();
            table.Columns.Add("User", typeof(string));
            table.Columns.Add("Month", typeof(long));
            table.Columns.Add("Hour", typeof(long));
            table.Columns.Add("Count", typeof(long));
            table.Rows.Add("alice", 3L, 13L, 2L);
            table.Rows.Add("bob", 12L, 0L, 5L);
            return table;
        }

        private static DataGridView GridView(Control form, string gridName)
        {
            // The named control is a container, and the grid is its first DataGridView child.
            return (DataGridView)Ui.Find(form, gridName).Controls.OfType<DataGridView>().First();
        }

        [Fact]
        public void Level2ShowsMonthNamesThroughGridDataFilter()
        {
            // A null connection is enough here, because nothing is read from a database.
            using (var dlg = new DrillInLevel1Dlg(Level2Table(), null))
            {
                dlg.Show();
                Application.DoEvents();
                DataGridView view = GridView(dlg, "ugLevel1Data");
                int month = view.Columns["Month"].Index;
                int hour = view.Columns["Hour"].Index;
                Assert.Equal("March", view.Rows[0].Cells[month].FormattedValue);
                Assert.Equal("December", view.Rows[1].Cells[month].FormattedValue);
                // The filter is given to the Month column only, so the hour stays a number.
                Assert.Equal("13", view.Rows[0].Cells[hour].FormattedValue);
                Assert.Equal("2 records", Ui.Find(dlg, "AuditRecordCount").Text);
            }
        }

        [Fact]
        public void Level2RowWithNoProgramOpensItsRecords()
        {
            // An in-memory database lives only while this connection is open, so the dialog is
            // handed this same connection.
            using (var conn = new SQLiteConnection("Data Source=:memory:"))
            {
                conn.Open();
                // alice's read by a program the record doesn't name (exeName null), and one by winword.
                using (var command = new SQLiteCommand("CREATE TABLE AuditRecords (eventTime INTEGER, machineName TEXT, userName TEXT, fileName TEXT, renameTo TEXT, operationName TEXT, "
                    + "majorFunction INTEGER, isDirectory INTEGER, operationContext INTEGER, readAccess INTEGER, writeAccess INTEGER, deleteAccess INTEGER, exePath TEXT, exeName TEXT, driveType INTEGER, accessingMachine TEXT, alertID INTEGER);"
                    + @"INSERT INTO AuditRecords VALUES (1700000000, 'PC1', 'alice', 'C:\docs\a.doc', '', 'Read', 0, 0, 0, 1, 0, 0, NULL, NULL, 3, '', 0),"
                    + @" (1700000060, 'PC1', 'alice', 'C:\docs\b.doc', '', 'Read', 0, 0, 0, 1, 0, 0, 'C:\winword.exe', 'winword.exe', 3, '', 0)", conn))
                    command.ExecuteNonQuery();
                var table = new DataTable();
                table.Columns.Add("User", typeof(string));
                table.Columns.Add("Month", typeof(long));
                table.Columns.Add("Process", typeof(string));
                table.Columns.Add("Count", typeof(long));
                // Month is taken in local time from the first record's timestamp so the row
                // matches that record, and Process is DBNull like that record's null exeName.
                table.Rows.Add("alice", (long)DateTimeOffset.FromUnixTimeSeconds(1700000000).LocalDateTime.Month, DBNull.Value, 1L);

                string shown = null;
                using (var dlg = new DrillInLevel1Dlg(table, conn))
                {
                    dlg.Show();
                    Application.DoEvents();
                    // Armed before the double-click, which opens DetailsDlg; the handler reads its
                    // record count and closes it.
                    Ui.CloseWhenOpen<DetailsDlg>(d => shown = Ui.Find(d, "AuditRecordCount").Text);
                    // OnCellDoubleClick is protected, so reflection invokes it to act as a
                    // double-click on row 0.
                    typeof(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic | BindingFlags.Instance)
                        .Invoke(GridView(dlg, "ugLevel1Data"), new object[] { new DataGridViewCellEventArgs(0, 0) });
                }
                // Only the record with no program matches, not alice's winword.exe read, so one
                // record is shown.
                Assert.Equal("1 records", shown);
            }
        }

        [Fact]
        public void SaveToExcelFileWritesTheGridRows()
        {
            string file = Path.Combine(TestSupport.NewTempFolder(), "Level2.xls");
            using (var dlg = new DrillInLevel1Dlg(Level2Table(), null))
            {
                dlg.Show();
                Application.DoEvents();
                // Answers the save dialog that the export button opens with this path, so no user
                // is needed.
                Ui.AnswerSaveFileDialog(file);
                ((Button)Ui.Find(dlg, "bnExportToExcel")).PerformClick();
            }
            using (var package = new ExcelPackage(new FileInfo(file)))
            {
                // Worksheets is indexed from 1 here, so this is the first sheet.
                ExcelWorksheet sheet = package.Workbook.Worksheets[1];
                Assert.Equal(new object[] { "User", "Month", "Hour", "Count" }, Enumerable.Range(1, 4).Select(c => sheet.Cells[1, c].Value));
                // A header row plus the two table rows makes 3 the last used row.
                Assert.Equal(3, sheet.Dimension.End.Row);
                Assert.Equal("alice", sheet.Cells[2, 1].Value);
                Assert.Equal("bob", sheet.Cells[3, 1].Value);
                // Convert.ToInt64 accepts the count whatever numeric type the cell holds.
                Assert.Equal(5L, Convert.ToInt64(sheet.Cells[3, 4].Value));
            }
        }

        [Fact]
        public void GetFileNameIsAnSqlFunction()
        {
            // Touching the type loads its assembly before the connection opens, so
            // System.Data.SQLite can find and register the function.
            GC.KeepAlive(typeof(DBGetFileName));
            using (var conn = new SQLiteConnection("Data Source=:memory:"))
            {
                conn.Open();
                using (var command = new SQLiteCommand(@"SELECT GetFileName('C:\data\report.doc'), GetFileName('  ')", conn))
                using (var reader = command.ExecuteReader())
                {
                    Assert.True(reader.Read());
                    Assert.Equal("report.doc", reader.GetString(0));
                    // A path of only blanks yields an empty string rather than an error.
                    Assert.Equal("", reader.GetString(1));
                }
            }
        }

        [Fact]
        public void OlapPivotCountsTheAuditRecords()
        {
            string folder = TestSupport.NewTempFolder();
            // Event times are set relative to the current time, so the test does not depend on
            // when it runs.
            long now = DateTimeOffset.UtcNow.ToUnixTimeSeconds();
            // The first line names the tab-separated columns, and each later line is one record.
            var lines = new List<string> { "eventTime\tmachineName\tuserName\tfileName\toperationName\texeName\tdriveType" };
            // Adds n reads of one file by one user, one second apart, the latest a minute before
            // now.
            Action<string, string, int> add = (user, file, n) =>
            {
                for (int i = 0; i < n; i++)
                    lines.Add(string.Join("\t", now - 60 - i, Environment.MachineName, user, file, "Read", "winword.exe", 3));
            };
            add("alice", @"C:\docs\a.doc", 2);
            add("alice", @"C:\docs\b.txt", 1);
            // The upper-case .DOC is expected to count with .doc, which is why bob's doc cell
            // below is 3.
            add("bob", @"C:\docs\c.DOC", 3);
            // This two-hour-old record is left out of the counts: the grand total is 6, not 7.
            lines.Add(string.Join("\t", now - 7200, Environment.MachineName, "bob", @"C:\old.doc", "Read", "winword.exe", 3));
            File.WriteAllLines(Path.Combine(folder, "AuditRecords.txt"), lines);

            using (new ServiceStandIn(folder))
            using (var dlg = new OLAPMainDlg(Connect()))
            {
                dlg.Show();
                Application.DoEvents();
                ((Button)Ui.Find(dlg, "bnApply")).PerformClick();

                var pivot = (PivotGridControl)Ui.Find(dlg, "pgcFileData");
                // Rows are the users, columns the file types, and the last row and column the totals.
                Assert.Equal(3, pivot.Cells.RowCount);
                Assert.Equal(3, pivot.Cells.ColumnCount);
                // GetCellValue takes the column first, then the row; row 0 is alice, with doc 2,
                // txt 1 and total 3.
                Assert.Equal(new double[] { 2, 1, 3 }, new[] { pivot.Cells.GetCellValue(0, 0), pivot.Cells.GetCellValue(1, 0), pivot.Cells.GetCellValue(2, 0) });
                // Row 1 is bob, with doc 3, txt 0 and total 3.
                Assert.Equal(new double[] { 3, 0, 3 }, new[] { pivot.Cells.GetCellValue(0, 1), pivot.Cells.GetCellValue(1, 1), pivot.Cells.GetCellValue(2, 1) });
                // The grand total is the two user totals, 3 + 3.
                Assert.Equal(6, pivot.Cells.GetCellValue(2, 2));
            }
        }

        [Fact]
        public void ClosingTheDialogClosesItsDatabaseAndRemovesIt()
        {
            // A new, empty folder is enough, because Apply still creates the working database.
            using (new ServiceStandIn(TestSupport.NewTempFolder()))
            using (var dlg = new OLAPMainDlg(Connect()))
            {
                dlg.Show();
                Application.DoEvents();
                ((Button)Ui.Find(dlg, "bnApply")).PerformClick();
                // m_outDBLog and m_conn are private, so they are read by reflection; a renamed
                // field makes GetField return null, and this call then throws.
                Func<string, object> field = name => typeof(OLAPMainDlg).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(dlg);
                var database = (string)field("m_outDBLog");
                Assert.True(File.Exists(database));

                // Closing a form opened with Show also disposes it, which must close the
                // connection and delete the database file.
                dlg.Close();
                Assert.Equal(ConnectionState.Closed, ((SQLiteConnection)field("m_conn")).State);
                Assert.False(File.Exists(database));
            }
        }

        /// <summary>
        /// Fails the test with the connection's error text when no service comes back.
        /// </summary>
        private static IFileSureService Connect()
        {
            string error = "";
            IFileSureService service = Helper.ConnectToService("localhost", ref error);
            Assert.True(service != null, error);
            return service;
        }
    }
}
