/*
 * Checks LogViewer's Form1 in-process against audit records, system events and event-log entries
 * written to a temporary folder that ServiceStandIn is given. Tests click the form's buttons by
 * name and read its three grids through the DataGridView inside each UltraGrid. Dialogs the form
 * opens modally are answered by AnswerDialogs, whose timer ticks inside their modal loops. Exports
 * are then read back with DataTable, plain text and EPPlus, and one test starts LogViewer.exe
 * under mono to see that it stays open.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using LogViewer;
using OfficeOpenXml;
using Xunit;

namespace Tests
{
    public class LogViewerTests
    {
        /// <summary>
        /// All records are dated relative to this moment in UTC seconds.
        /// </summary>
        private static readonly long s_now = DateTimeOffset.UtcNow.ToUnixTimeSeconds();
        private const long Day = 86400;

        /// <summary>Records of this machine 2 and 3 days old (in the form's default range), 90 days old (out of it), and of another machine.</summary>
        private static string DataFolder()
        {
            string folder = TestSupport.NewTempFolder();
            string me = Environment.MachineName;
            // The two in-range records of this machine are an open with read and write access by a
            // named program on drive type 2, and a rename with no program on drive type 8; the
            // expected detail rows show both.
            File.WriteAllLines(Path.Combine(folder, "AuditRecords.txt"), new[]
            {
                "eventTime\tmachineName\tuserName\tfileName\trenameTo\toperationName\tmajorFunction\treadAccess\twriteAccess\tdeleteAccess\texeName\tdriveType",
                $"{s_now - 2 * Day}\t{me}\talice\t/srv/docs/budget.xlsx\t\tOpen\t0\t1\t1\t0\texcel.exe\t2",
                $"{s_now - 3 * Day}\t{me}\tbob\t/srv/docs/plan.doc\t/srv/docs/plan-old.doc\tRename\t6\t0\t0\t0\t\t8",
                $"{s_now - 2 * Day}\tOTHERPC\tcarol\t/srv/docs/other.txt\t\tOpen\t0\t1\t0\t0\tnotepad.exe\t2",
                $"{s_now - 90 * Day}\t{me}\tdave\t/srv/docs/old.txt\t\tOpen\t0\t1\t0\t1\tvi\t2",
            });
            // Categories 4 and 2 are expected to be shown as Information and Warning.
            File.WriteAllLines(Path.Combine(folder, "SystemEvents.txt"), new[]
            {
                "Machine\teventTime\tcategory\teventText",
                $"{me}\t{s_now - Day}\t4\tService started",
                $"OTHERPC\t{s_now - Day}\t1\tDisk full",
                $"{me}\t{s_now - 90 * Day}\t2\tLow memory",
            });
            // Event types 2 and 1 are expected to be shown as Warning and Error.
            File.WriteAllLines(Path.Combine(folder, "EventLog.txt"), new[]
            {
                "Machine\teventTime\teventType\tsource\teventID\teventText",
                $"{me}\t{s_now - Day}\t2\tDisk\t51\tAn error was detected",
                $"{me}\t{s_now - 90 * Day}\t1\tDisk\t7\tA bad block",
            });
            return folder;
        }

        private static Form1 OpenForm()
        {
            var form = new Form1();
            form.Show();
            Application.DoEvents();
            return form;
        }

        private static T Find<T>(Control form, string name) where T : Control
        {
            return (T)form.Controls.Find(name, true)[0];
        }

        private static DataGridView Grid(Control form, string name)
        {
            // Rows are read through the DataGridView that is the UltraGrid's first child control.
            return (DataGridView)Find<UltraGrid>(form, name).Controls[0];
        }

        /// <summary>The values of the visible columns of a shown row.</summary>
        private static string[] Row(DataGridView view, int row)
        {
            // Hidden and unnamed columns are skipped, so a data row starts with its time, which
            // the tests drop with Skip(1).
            return view.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible && c.Name != "")
                .Select(c => Convert.ToString(view.Rows[row].Cells[c.Index].Value)).ToArray();
        }

        /// <summary>Clicks a row's +/- cell.</summary>
        private static void Expand(DataGridView view, int row)
        {
            // OnCellClick is protected, so it is invoked by reflection to run the form's handler
            // for column 0 of that row.
            typeof(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(view, new object[] { new DataGridViewCellEventArgs(0, row) });
        }

        /// <summary>Answers the dialogs the form opens, in turn, from a timer that ticks in their modal loops.</summary>
        private static Timer AnswerDialogs(Form main, params Action<Form>[] answers)
        {
            // Each answer is used once, in the order given. The timer stops while an answer runs
            // so it is not entered again meanwhile, and restarts to wait for the next dialog; once
            // the queue is empty, ticks do nothing.
            var queue = new Queue<Action<Form>>(answers);
            var timer = new Timer { Interval = 200 };
            timer.Tick += (s, e) =>
            {
                // Any visible window other than the main form counts as the dialog to answer.
                Form dialog = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f != main && f.Visible);
                if (dialog == null || queue.Count == 0)
                    return;
                timer.Stop();
                queue.Dequeue()(dialog);
                timer.Start();
            };
            timer.Start();
            // The caller disposes the timer once the click that opened the dialogs has returned.
            return timer;
        }

        private static string MessageText(Form box)
        {
            return (string)box.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(box);
        }

        /// <summary>Fills Mono's save dialog with the file and file type and clicks Save.</summary>
        private static Action<Form> SaveAs(string file, int filterIndex)
        {
            return dialog =>
            {
                // Only exact ComboBox instances are kept, leaving out derived combo types on the
                // dialog.
                var combos = dialog.Controls.OfType<ComboBox>().Where(c => c.GetType() == typeof(ComboBox)).ToList();
                ComboBox type = combos.First(c => c.Items.Cast<object>().Any(i => i.ToString().Contains("(*.csv)")));
                // filterIndex counts from 1 like a file dialog's FilterIndex, so 1 selects item 0,
                // the CSV entry.
                type.SelectedIndex = filterIndex - 1;
                // The other remaining combo box is the file-name box.
                combos.First(c => c != type).Text = file;
                dialog.Controls.OfType<Button>().First(b => b.Text == "Save").PerformClick();
            };
        }

        [Fact]
        public void ApplyShowsThisMachinesActivityInTheRange()
        {
            using (new ServiceStandIn(DataFolder()))
            using (Form1 form = OpenForm())
            {
                Find<Button>(form, "bnApply").PerformClick();
                Application.DoEvents();

                DataGridView files = Grid(form, "uAuditGrid");
                Assert.Equal(2, files.RowCount);
                // The grid shows the record's time converted to local time.
                Assert.Equal(DateTimeOffset.FromUnixTimeSeconds(s_now - 2 * Day).LocalDateTime, files.Rows[0].Cells["Time"].Value);
                Assert.Equal(new[] { "/srv/docs/budget.xlsx", "Open", "alice" }, Row(files, 0).Skip(1));
                Assert.Equal(new[] { "/srv/docs/plan.doc", "Rename", "bob" }, Row(files, 1).Skip(1));

                // Expanding row 0 inserts its detail row at 1, moving the second record to row 2,
                // which is expanded next; its detail lands at row 3 and the count goes from 2 to
                // 4.
                Expand(files, 0);
                Expand(files, 2);
                Assert.Equal(4, files.RowCount);
                string me = Environment.MachineName;
                Assert.Equal(new[] { "Details: Read, Write", "Program  Used: excel.exe", "Machine: " + me, "Drive Type: 2" }, Row(files, 1));
                // An empty program name is expected to be shown as access from a remote computer.
                Assert.Equal(new[] { "Details: /srv/docs/plan-old.doc", "Program  Used: File accessed from a remote computer", "Machine: " + me, "Drive Type: 8" }, Row(files, 3));

                DataGridView eventLog = Grid(form, "ugEventLog");
                Assert.Equal(1, eventLog.RowCount);
                Assert.Equal("Warning", eventLog.Rows[0].Cells["Type"].Value);
                Assert.Equal("An error was detected", eventLog.Rows[0].Cells["Details"].Value);
                Assert.Equal(51, eventLog.Rows[0].Cells["Event"].Value);

                DataGridView system = Grid(form, "ugEvents");
                Assert.Equal(1, system.RowCount);
                Assert.Equal(new object[] { "Information", "Service started", me },
                    new[] { "Level", "Details", "Machine" }.Select(c => system.Rows[0].Cells[c].Value));
            }
        }

        [Fact]
        public void ApplyOverARangeWithoutActivityShowsNoRows()
        {
            using (new ServiceStandIn(DataFolder()))
            using (Form1 form = OpenForm())
            {
                // No record falls in 2001, so all three grids must end up empty.
                Find<DateTimePicker>(form, "dtStartDate").Value = new DateTime(2001, 1, 1);
                Find<DateTimePicker>(form, "dtEndDate").Value = new DateTime(2001, 2, 1);
                Find<Button>(form, "bnApply").PerformClick();

                Assert.Equal(new[] { 0, 0, 0 }, new[] { "uAuditGrid", "ugEventLog", "ugEvents" }.Select(g => Grid(form, g).RowCount));
            }
        }

        [Fact]
        public void ASecondApplyShowsTheRowsOfItsOwnRange()
        {
            using (new ServiceStandIn(DataFolder()))
            using (Form1 form = OpenForm())
            {
                Find<Button>(form, "bnApply").PerformClick();
                Assert.Equal("Service started", Grid(form, "ugEvents").Rows[0].Cells["Details"].Value);
                Assert.Equal("An error was detected", Grid(form, "ugEventLog").Rows[0].Cells["Details"].Value);

                // This range, 100 to 80 days ago, holds only the 90-day-old records.
                Find<DateTimePicker>(form, "dtStartDate").Value = DateTime.Now.AddDays(-100);
                Find<DateTimePicker>(form, "dtEndDate").Value = DateTime.Now.AddDays(-80);
                Find<Button>(form, "bnApply").PerformClick();

                DataGridView system = Grid(form, "ugEvents");
                Assert.Equal(1, system.RowCount);
                Assert.Equal(new object[] { "Warning", "Low memory" }, new[] { "Level", "Details" }.Select(c => system.Rows[0].Cells[c].Value));
                DataGridView eventLog = Grid(form, "ugEventLog");
                Assert.Equal(1, eventLog.RowCount);
                Assert.Equal(new object[] { "Error", "A bad block", 7 }, new[] { "Type", "Details", "Event" }.Select(c => eventLog.Rows[0].Cells[c].Value));
            }
        }

        [Fact]
        public void ApplyWithoutTheServiceShowsWhyAndTheWindowStaysUsable()
        {
            using (Form1 form = OpenForm())
            {
                string message = null;
                // The answer keeps the message box's text and closes it so the click can return.
                using (AnswerDialogs(form, box => { message = MessageText(box); box.Close(); }))
                    Find<Button>(form, "bnApply").PerformClick();
                Assert.Contains("Unable to connect to the FileSure service on 127.0.0.1", message);

                using (new ServiceStandIn(DataFolder()))
                {
                    Find<Button>(form, "bnApply").PerformClick();
                    Assert.Equal(2, Grid(form, "uAuditGrid").RowCount);
                }
            }
        }

        [Fact]
        public void ExportWritesTheFileActivityInEachFormat()
        {
            string folder = TestSupport.NewTempFolder();
            using (new ServiceStandIn(DataFolder()))
            using (Form1 form = OpenForm())
            {
                Find<Button>(form, "bnApply").PerformClick();
                // The order matches filter indices 1 to 4 of the save dialog.
                string[] extensions = { "csv", "xml", "htm", "xls" };
                for (int i = 0; i < extensions.Length; i++)
                {
                    using (AnswerDialogs(form, SaveAs(Path.Combine(folder, "audit." + extensions[i]), i + 1)))
                        Find<Button>(form, "bnExport").PerformClick();
                }
            }

            string[] csv = File.ReadAllLines(Path.Combine(folder, "audit.csv"));
            // A header line plus the two in-range rows of this machine.
            Assert.Equal(3, csv.Length);
            Assert.StartsWith("rowId,eventTime,machineName,userName,fileName,renameTo", csv[0]);
            Assert.Contains(",alice,/srv/docs/budget.xlsx,,Open,0,", csv[1]);
            Assert.Contains(",bob,/srv/docs/plan.doc,/srv/docs/plan-old.doc,Rename,6,", csv[2]);

            var xml = new DataTable();
            xml.ReadXml(Path.Combine(folder, "audit.xml"));
            Assert.Equal(new[] { "alice", "bob" }, xml.Rows.Cast<DataRow>().Select(r => r["userName"]));

            string html = File.ReadAllText(Path.Combine(folder, "audit.htm"));
            Assert.Contains("<th>userName</th>", html);
            Assert.Contains("<td>alice</td><td>/srv/docs/budget.xlsx</td>", html);

            // EPPlus opens the .xls as an OOXML package; column 4 is userName, after rowId,
            // eventTime and machineName.
            using (var package = new ExcelPackage(new FileInfo(Path.Combine(folder, "audit.xls"))))
            {
                ExcelWorksheet sheet = package.Workbook.Worksheets["FileSure"];
                Assert.Equal(3, sheet.Dimension.End.Row);
                Assert.Equal(new object[] { "userName", "alice", "bob" }, new[] { 1, 2, 3 }.Select(r => sheet.Cells[r, 4].Value));
            }
        }

        [Fact]
        public void ExportToAccessSaysWhyItCouldNotSave()
        {
            string file = Path.Combine(TestSupport.NewTempFolder(), "audit.mdb");
            using (new ServiceStandIn(DataFolder()))
            using (Form1 form = OpenForm())
            {
                Find<Button>(form, "bnApply").PerformClick();
                string caption = null, message = null;
                // Saves with filter index 5, then answers the message box that follows with its
                // caption and text.
                using (AnswerDialogs(form, SaveAs(file, 5), box => { caption = box.Text; message = MessageText(box); box.Close(); }))
                    Find<Button>(form, "bnExport").PerformClick();
                Assert.Equal("Problem Saving File", caption);
                Assert.StartsWith("Unable to save file:" + file, message);
                Assert.Contains("Jet OLE DB", message);
                Assert.False(File.Exists(file));
            }
        }

        [Fact]
        public void CloseClosesTheWindow()
        {
            Form1 form = OpenForm();
            Find<Button>(form, "bnClose").PerformClick();
            // Closing a shown, non-modal form disposes it.
            Assert.True(form.IsDisposed);
        }

        [Fact]
        public void TheProgramOpensItsWindow()
        {
            // The path is quoted for mono in case it contains spaces.
            var info = new ProcessStartInfo("mono", "\"" + Path.Combine(TestSupport.BinFolder, "LogViewer.exe") + "\"") { UseShellExecute = false };
            using (Process program = Process.Start(info))
            {
                // A program still running after 5 seconds counts as having opened its window, and
                // it is killed.
                bool ended = program.WaitForExit(5000);
                if (!ended)
                    program.Kill();
                Assert.False(ended, "LogViewer ended at its start");
            }
        }
    }
}
