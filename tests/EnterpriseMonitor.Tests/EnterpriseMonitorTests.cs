/*
 * Drives the EnterpriseMonitor main form end to end. Each test builds a Monitor, which creates and
 * shows Form2 on the test thread with its per-user data in a fresh folder and waits for its
 * message store to load. The test then sends syslog datagrams to UDP 514 on loopback and pumps the
 * message loop until the bar shows items whose text carries the expected count. Private fields and
 * methods of the form and of WinForms controls are reached through reflection, to read grid data
 * and to click what a user would click. Dialogs opened by a click are answered from a timer that
 * ticks inside their modal loop. A second Monitor on the same folder sees what the first one
 * saved, which is how restarts are tested.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using EnterpriseMonitor;
using Infragistics.Win.UltraWinDataSource;
using Infragistics.Win.UltraWinExplorerBar;
using OfficeOpenXml;
using Utility;
using Xunit;

namespace Tests
{
    /// <summary>
    /// Form2 run on the test thread with its data in a folder of its own, as the program runs it;
    /// syslog datagrams are sent to it on UDP 514 (the tests run as root).
    /// </summary>
    public sealed class Monitor : IDisposable
    {
        /// <summary>
        /// Pipe-separated rule event after a BSD-style syslog header; the tests expect its first
        /// field as EventTime (2024-05-01 10:00:00, not the header's Dec 15), the second as File,
        /// the third as Operation, the fourth as User, and the tenth (Rule1) to pick the view.
        /// </summary>
        public const string Rule1Message = "<13>Dec 15 05:07:30 pc7 FileSure: 2024-05-01 10:00:00|C:\\data\\a.txt|Write|bob|PC1|C:\\apps\\x.exe|Fixed|2||Rule1|0|0";
        public const string Rule2Message = "<13>Dec 15 05:07:31 pc7 FileSure: 2024-05-01 10:00:01|C:\\data\\b.txt|Read|carol|PC3|C:\\apps\\y.exe|Fixed|1||Rule2|0|0";
        /// <summary>
        /// Fields are separated by BEL characters; the tests expect the first as User, the sixth as
        /// Title and the fifth as a duration in seconds shown as ExecTime, so 5 gives 00:00:05.
        /// </summary>
        public const string ActivityMessage = "<13>Dec 15 05:07:30 pc7 FileSure: alice\aPC2\aword.exe\a4711\a5\aReport\ahttp://intranet/";

        public readonly Form2 Form;

        public Monitor(string dataFolder)
        {
            // Mono takes the per-user config and data folders from these variables, so they must
            // be set before the form is created for its stored views and messages to land in
            // dataFolder.
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", dataFolder);
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", dataFolder);
            Form = new Form2();
            Form.Show();
            // Returns only once the store reports Loaded, so tests can send at once; throws
            // TimeoutException after 15 s.
            PumpUntil(() => Store.Loaded, "the stored messages to load");
        }

        public FilteredMessageStore Store
        {
            get { return Field<FilteredMessageStore>(Form, "m_dh"); }
        }

        public UltraExplorerBar Bar
        {
            get { return Field<UltraExplorerBar>(Form, "uebGroups"); }
        }

        public static T Field<T>(object owner, string name)
        {
            // GetField finds only fields the runtime type declares itself, not private ones of a
            // base class; an unknown name gives null and so a NullReferenceException here.
            return (T)owner.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(owner);
        }

        public static void PumpUntil(Func<bool> done, string what, int timeoutMs = 15000)
        {
            // Polls on the calling thread: DoEvents lets the form handle its pending messages and
            // timers between checks, and the 20 ms sleep keeps the loop from spinning. With the
            // default 15000 ms, a condition still false after 15 s throws "Waited in vain for"
            // plus what.
            DateTime end = DateTime.Now.AddMilliseconds(timeoutMs);
            while (!done())
            {
                if (DateTime.Now > end)
                    throw new TimeoutException("Waited in vain for " + what);
                Application.DoEvents();
                Thread.Sleep(20);
            }
        }

        public static void Send(params string[] datagrams)
        {
            // One UTF-8 datagram per string; UDP confirms no delivery, so callers wait for the
            // view items instead.
            using (var client = new UdpClient())
                foreach (string datagram in datagrams)
                {
                    byte[] bytes = Encoding.UTF8.GetBytes(datagram);
                    client.Send(bytes, bytes.Length, new IPEndPoint(IPAddress.Loopback, 514));
                }
        }

        /// <summary>Adds a user-activity view named Activity, imported as the View Library's views are.</summary>
        public void ImportActivityView()
        {
            // The view is saved to a file of its own and handed to the form's private ImportItem
            // with the InterestingEvents group, so it takes the same path as an imported view
            // file.
            string viewFile = Path.Combine(TestSupport.NewTempFolder(), "Activity.emv");
            UsefulFunctions.SaveToFile(new FilteredMessages { Name = "Activity", LogType = ViewLogType.WorkSure }, viewFile);
            typeof(Form2).GetMethod("ImportItem", BindingFlags.Instance | BindingFlags.NonPublic)
                .Invoke(Form, new object[] { Bar.Groups["InterestingEvents"], viewFile });
        }

        public UltraExplorerBarItem Item(string text)
        {
            // Matches the whole text, count included, so "Rule1 (2)" is not found while the item
            // reads "Rule1 (1)"; null when nothing matches.
            return Bar.Groups.SelectMany(g => g.Items).FirstOrDefault(i => i.Text == text);
        }

        public UltraExplorerBarItem WaitForItem(string text)
        {
            // Waiting for a text such as "Rule1 (2)" is how the tests wait for a given number of
            // messages to reach a view.
            PumpUntil(() => Item(text) != null, "a view shown as " + text);
            return Item(text);
        }

        /// <summary>Makes the view the active one, as a click on it does, and returns the grid's data source cell.</summary>
        public object Cell(string itemText, string dataSource, int row, string column)
        {
            // Setting ActiveItem stands for the click; the single DoEvents lets the form react
            // before the named private UltraDataSource field is read.
            Bar.ActiveItem = WaitForItem(itemText);
            Application.DoEvents();
            var uds = Field<UltraDataSource>(Form, dataSource);
            return uds.Rows[row].GetCellValue(uds.Band.Columns[column]);
        }

        /// <summary>Runs the action while a timer handles the dialogs it opens.</summary>
        public static void WithDialogs(Action action, Func<Form, bool> handle)
        {
            // The timer ticks on this UI thread; when action opens a modal dialog, that dialog's
            // own message loop keeps dispatching the ticks, so handle runs while action is still
            // blocked inside it.
            var timer = new System.Windows.Forms.Timer { Interval = 200 };
            timer.Tick += (s, e) =>
            {
                // A copy of OpenForms is walked because handle may close a form, which would
                // change the collection during enumeration; Form2 and hidden forms are skipped,
                // and a tick ends at the first form that handle reports as handled.
                foreach (Form open in new ArrayList(Application.OpenForms))
                    if (!(open is Form2) && open.Visible && handle(open))
                        return;
            };
            timer.Start();
            try
            {
                action();
            }
            finally
            {
                // Disposed in finally, so even when action throws the timer cannot answer dialogs
                // of later steps.
                timer.Dispose();
            }
        }

        public static IEnumerable<Control> AllControls(Control parent)
        {
            // Depth first, each control before its children; the parent itself is not yielded.
            foreach (Control child in parent.Controls)
            {
                yield return child;
                foreach (Control grandChild in AllControls(child))
                    yield return grandChild;
            }
        }

        /// <summary>Closes the program as the user does, which saves the views and messages and frees the port.</summary>
        public void Dispose()
        {
            Form.Close();
            Form.Dispose();
        }
    }

    public class EnterpriseMonitorTests
    {
        [Fact]
        public void EachKindOfMessageIsSortedIntoItsView()
        {
            // A fresh folder, so no stored messages add to the counts below.
            using (var em = new Monitor(TestSupport.NewTempFolder()))
            {
                em.ImportActivityView();
                // A rule event, a user-activity record, an RFC 5424 line (version 1 after the
                // priority) and a FileSure line without pipe fields; each is expected in a
                // different view with a count of 1.
                Monitor.Send(Monitor.Rule1Message, Monitor.ActivityMessage,
                    "<13>1 2026-12-15T05:07:30Z vm sshd - - - session opened",
                    "<14>Dec 15 05:07:30 pc7 FileSure: service started");

                em.WaitForItem("Rule1 (1)");
                Assert.Equal("bob", em.Cell("Rule1 (1)", "udsDorleMexActivity", 0, "User"));
                Assert.EndsWith("a.txt", (string)em.Cell("Rule1 (1)", "udsDorleMexActivity", 0, "File"));
                Assert.Equal("Write", em.Cell("Rule1 (1)", "udsDorleMexActivity", 0, "Operation"));
                Assert.Equal(new DateTime(2024, 5, 1, 10, 0, 0), em.Cell("Rule1 (1)", "udsDorleMexActivity", 0, "EventTime"));
                Assert.Equal("alice", em.Cell("Activity (1)", "udsUserActivity", 0, "User"));
                Assert.Equal("Report", em.Cell("Activity (1)", "udsUserActivity", 0, "Title"));
                Assert.Equal("00:00:05", em.Cell("Activity (1)", "udsUserActivity", 0, "ExecTime"));
                // The RFC 5424 line's app name and text are expected joined, with its other header
                // fields dropped.
                Assert.Equal("sshd: session opened", em.Cell("SysLog (1)", "udsSysLog", 0, "Message"));
                Assert.Equal("service started", em.Cell("FileSure Events (1)", "udsFileSureEvents", 0, "Message"));
                // Machine is expected from the syslog header's host name.
                Assert.Equal("pc7", em.Cell("FileSure Events (1)", "udsFileSureEvents", 0, "Machine"));
            }
        }

        [Fact]
        public void StoredMessagesComeBackAfterARestart()
        {
            // One folder for both Monitors, so the second starts from what the first saved when it
            // was closed.
            string folder = TestSupport.NewTempFolder();
            using (var em = new Monitor(folder))
            {
                em.ImportActivityView();
                // The cron line has no FileSure tag, so it is expected in the SysLog view.
                Monitor.Send(Monitor.Rule1Message, Monitor.Rule2Message, "<13>Dec 15 05:07:30 pc7 cron: job done", Monitor.ActivityMessage);
                em.WaitForItem("Rule2 (1)");
                em.WaitForItem("SysLog (1)");
                // Closing before the activity message is held could leave it out of what is saved,
                // so the test waits for the static holder to count it.
                Monitor.PumpUntil(() => SysMessageHolder.RALRAREXUserActivityMessages.Count == 1, "the user activity");
            }
            using (var em = new Monitor(folder))
            {
                em.WaitForItem("Rule1 (1)");
                em.WaitForItem("Rule2 (1)");
                Assert.Equal("cron: job done", em.Cell("SysLog (1)", "udsSysLog", 0, "Message"));
                // A minute's activity after the restart joins the stored one in the stored view.
                Monitor.Send("<13>Dec 15 05:08:30 pc7 FileSure: bob\aPC2\aexcel.exe\a4712\a60\aBudget\a");
                // Row 0 is the restored message and row 1 the new one, whose duration field 60 is
                // expected as 00:01:00.
                Assert.Equal("alice", em.Cell("Activity (2)", "udsUserActivity", 0, "User"));
                Assert.Equal("00:01:00", em.Cell("Activity (2)", "udsUserActivity", 1, "ExecTime"));
            }
        }

        [Fact]
        public void AViewDefinedByTheUserKeepsOnlyTheMessagesThatMatch()
        {
            string folder = TestSupport.NewTempFolder();
            // A first run on the folder, closed at once, so the Monitor below starts as a restart
            // from what it saved.
            using (new Monitor(folder))
            {
            }
            using (var em = new Monitor(folder))
            {
                // Right-click the rules group's header and pick the bar's "Add Item".
                ContextMenu menu = null;
                // Cancelling keeps the menu off the screen; the captured menu is driven directly
                // below.
                em.Bar.ContextMenuInitializing += (s, e) => { menu = e.ContextMenu; e.Cancel = true; };
                var tree = (TreeView)em.Bar.Controls[0];
                TreeNode header = tree.Nodes.Cast<TreeNode>().First(n => n.Text == "FileSure Rule activity");
                // OnNodeMouseClick is protected, so reflection raises the right-click on the group
                // header as the tree would for a real click at 5,5.
                typeof(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.Instance | BindingFlags.NonPublic)
                    .Invoke(tree, new object[] { new TreeNodeMouseClickEventArgs(header, MouseButtons.Right, 1, 5, 5) });
                Assert.Equal("Import View...", menu.MenuItems[0].Text);

                // The first view's filters are cancelled: it leaves no item in the bar.
                foreach (string view in new[] { "Cancelled", "Rule1 only" })
                    Monitor.WithDialogs(() => menu.MenuItems.Cast<MenuItem>().First(m => m.Text == "Add Item").PerformClick(), dialog =>
                    {
                        // Each dialog is answered with one DialogResult; the first names the view
                        // and picks FileSure as its source.
                        if (dialog is PickLogSourceDlg pick)
                        {
                            pick.ViewName = view;
                            pick.LogSource = ViewLogType.FileSure;
                            pick.DialogResult = DialogResult.OK;
                            return true;
                        }
                        // The filter is RuleName matching Rule1; for "Cancelled" the same values
                        // are entered but Cancel is returned, so no view may be added.
                        if (dialog is DefineFilters define)
                        {
                            List<Control> controls = Monitor.AllControls(define).ToList();
                            ((ComboBox)controls.First(c => c.Name == "cbField")).Text = "RuleName";
                            ((TextBox)controls.First(c => c.Name == "tbCriteria")).Text = "Rule1";
                            define.DialogResult = view == "Cancelled" ? DialogResult.Cancel : DialogResult.OK;
                            return true;
                        }
                        return false;
                    });
                Assert.DoesNotContain(em.Bar.Groups.SelectMany(g => g.Items), i => i.Text.StartsWith("Cancelled"));

                // The default Rule2 view counts one message, while the user's view keeps only the
                // two Rule1 messages, row 1 being the second of them.
                Monitor.Send(Monitor.Rule1Message, Monitor.Rule2Message, Monitor.Rule1Message);
                em.WaitForItem("Rule2 (1)");
                em.WaitForItem("Rule1 only (2)");
                Assert.Equal("bob", em.Cell("Rule1 only (2)", "udsDorleMexActivity", 1, "User"));
            }
        }

        [Fact]
        public void AViewIsExportedToExcelWithItsRows()
        {
            string file = Path.Combine(TestSupport.NewTempFolder(), "rule1.xls");
            using (var em = new Monitor(TestSupport.NewTempFolder()))
            {
                Monitor.Send(Monitor.Rule1Message, Monitor.Rule1Message);
                em.Bar.ActiveItem = em.WaitForItem("Rule1 (2)");
                // The save dialog's file-name combo box is expected to show the view name Rule1;
                // the handler replaces it with the full path and clicks Save.
                Monitor.WithDialogs(() => Monitor.Field<Button>(em.Form, "bnExportToExcel").PerformClick(), dialog =>
                {
                    List<Control> controls = Monitor.AllControls(dialog).ToList();
                    controls.OfType<ComboBox>().First(c => c.Text == "Rule1").Text = file;
                    controls.OfType<Button>().First(c => c.Text == "Save").PerformClick();
                    return true;
                });
            }
            using (var package = new ExcelPackage(new FileInfo(file)))
            {
                ExcelWorksheet sheet = package.Workbook.Worksheets[1];
                // Three rows: the header and the two Rule1 messages.
                Assert.Equal(3, sheet.Dimension.End.Row);
                // The User column is found by its header in row 1, not by position.
                int userColumn = Enumerable.Range(1, sheet.Dimension.End.Column).First(c => (string)sheet.Cells[1, c].Value == "User");
                Assert.Equal("bob", sheet.Cells[3, userColumn].Value);
            }
        }

        [Fact]
        public void PrintPreviewsTheViewsRowsAndPrintsThemToTheDefaultPrinter()
        {
            // CUPS's PDF queue (.ci/run adds it) writes root's jobs to /root/PDF.
            string[] before = Directory.CreateDirectory("/root/PDF").GetFiles().Select(f => f.FullName).ToArray();
            bool previewed = false;
            using (var em = new Monitor(TestSupport.NewTempFolder()))
            {
                Monitor.Send(Monitor.Rule1Message);
                em.Bar.ActiveItem = em.WaitForItem("Rule1 (1)");
                // Two dialogs are expected: the print preview, whose toolbar Print button is
                // pressed before it is closed, and the print dialog, accepted with its OK button.
                Monitor.WithDialogs(() => Monitor.Field<Button>(em.Form, "bnPrint").PerformClick(), dialog =>
                {
                    if (dialog is PrintPreviewDialog preview)
                    {
                        previewed = true;
                        // The preview's Print button.
                        var toolBar = preview.Controls.OfType<ToolBar>().Single();
                        // OnButtonClick is protected, so the click on the button whose tooltip is
                        // Print is raised through reflection.
                        typeof(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance | BindingFlags.NonPublic)
                            .Invoke(toolBar, new object[] { new ToolBarButtonClickEventArgs(toolBar.Buttons.Cast<ToolBarButton>().First(b => b.ToolTipText == "Print")) });
                        preview.Close();
                    }
                    else
                        dialog.AcceptButton.PerformClick(); // the print dialog's OK
                    return true;
                });
            }
            Assert.True(previewed);
            string text = "";
            // Only files new since the start are read; pdftotext writes their text to standard
            // output (the "-" argument), and the wait ends once a printed PDF holds the user bob,
            // within 30 s.
            Monitor.PumpUntil(() =>
            {
                // (A PDF still being written is read again on the next round.)
                foreach (string pdf in Directory.GetFiles("/root/PDF").Except(before))
                    using (var process = Process.Start(new ProcessStartInfo("pdftotext", "\"" + pdf + "\" -") { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true }))
                        text = process.StandardOutput.ReadToEnd();
                return text.Contains("bob");
            }, "the printed PDF", 30000);
            Assert.Contains("a.txt", text);
        }

        [Fact]
        public void WithThePortTakenItSaysSoAndShowsTheStoredMessages()
        {
            string folder = TestSupport.NewTempFolder();
            using (var em = new Monitor(folder))
            {
                Monitor.Send(Monitor.Rule1Message);
                em.WaitForItem("Rule1 (1)");
            }
            // Binding UDP 514 before the second Monitor starts keeps the form from getting the
            // port.
            using (var taken = new UdpClient(new IPEndPoint(IPAddress.Any, 514)))
            {
                bool told = false;
                Monitor em = null;
                // Built inside WithDialogs because the message box comes up while the constructor
                // runs; the handler notes whether the dialog was Mono's MessageBoxForm and closes
                // it.
                Monitor.WithDialogs(() => em = new Monitor(folder), dialog =>
                {
                    told = dialog.GetType().Name == "MessageBoxForm";
                    dialog.Close();
                    return true;
                });
                using (em)
                {
                    Assert.True(told);
                    // The store reports the failed bind, yet the stored Rule1 message is still
                    // shown.
                    Assert.False(em.Store.BindSuccessful);
                    em.WaitForItem("Rule1 (1)");
                }
            }
        }

        [Fact]
        public void AFilteredViewKeepsWhatAnyConditionMatchesAndDropsTheRest()
        {
            var fm = new FilteredMessages { LogType = ViewLogType.FileSure };
            fm.DataFilter.Add(new FilterCondition { FieldName = "File", CheckStr = "*.docx", CompareType = FilterCondition.ComparisonType.WILDCARD });
            fm.DataFilter.Add(new FilterCondition { FieldName = "Operation", CheckStr = "read", CompareType = FilterCondition.ComparisonType.CONTAINS, IsNot = true });
            // Offered as indexes 0 to 2: a.DOCX passes the wildcard despite its upper case; b.txt
            // fails it, but Write does not contain read, so the negated condition passes; c.txt
            // fails both, since Read contains read ignoring case.
            string[] texts =
            {
                "2024-05-01 10:00:00|C:\\a.DOCX|Read|bob|PC1|x.exe|Fixed|2||R|0|0",
                "2024-05-01 10:00:00|C:\\b.txt|Write|bob|PC1|x.exe|Fixed|2||R|0|0",
                "2024-05-01 10:00:00|C:\\c.txt|Read|bob|PC1|x.exe|Fixed|2||R|0|0",
            };
            for (int i = 0; i < texts.Length; i++)
            {
                // Offered twice, as the live feed and the catch-up thread can both do.
                var message = new RALRAREXFileMessage(new BSSysLogMessage(DateTime.Now, 13, "pc", texts[i])).ToDict();
                fm.NewMessage(message, i);
                fm.NewMessage(message, i);
            }

            // Each message was offered twice with the same index, yet each kept index appears
            // once.
            Assert.Equal(new[] { 0, 1 }, fm.ItemIndexes);
            Assert.Equal(2, fm.HiWaterMark);
        }
    }
}
