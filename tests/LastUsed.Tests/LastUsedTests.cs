/*
 * Drives LastUsed.Form1 in-process to check its scan for old, unused files. A temporary home
 * supplies the desktop and data folders through XDG variables, and a rules file and audit records
 * are handed to ServiceStandIn. A WinForms timer started in the constructor closes every Mono
 * message box and keeps its text, so tests wait for results by pumping messages until m_messages
 * gets an entry. The saved OldFiles.csv on the desktop is then parsed and compared by file name.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Xunit;

namespace Tests
{
    public class LastUsedTests : IDisposable
    {
        private readonly string m_home = TestSupport.NewTempFolder();
        private readonly List<string> m_messages = new List<string>();
        /// <summary>
        /// A WinForms timer ticks only while this thread pumps messages, through DoEvents or a
        /// modal loop.
        /// </summary>
        private readonly Timer m_closer = new Timer { Interval = 100 };

        public LastUsedTests()
        {
            // Where this Mono process finds the user's desktop and local application data.
            Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Directory.CreateDirectory(Path.Combine(m_home, "Desktop")).FullName);
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(m_home, "data"));
            // Message boxes are answered and their text kept.
            m_closer.Tick += (s, e) =>
            {
                // Boxes are matched by Mono's form type name, and ToList is needed because closing
                // a box changes OpenForms during the loop. The private field msgbox_text holds the
                // message.
                foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
                {
                    m_messages.Add((string)box.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(box));
                    box.Close();
                }
            };
            m_closer.Start();
        }

        public void Dispose()
        {
            m_closer.Dispose();
        }

        /// <summary>Form1 shown as the program shows it.</summary>
        private LastUsed.Form1 ShowForm()
        {
            var form = new LastUsed.Form1();
            form.Show();
            // DoEvents lets the form's load work run, including the service connection whose
            // failure message the last test expects.
            Application.DoEvents();
            return form;
        }

        private static T Find<T>(Form form, string name) where T : Control
        {
            return (T)form.Controls.Find(name, true)[0];
        }

        /// <summary>
        /// Ignore-folder entries that keep the scan of the fixed drives inside one folder: every folder
        /// beside the way down to it.
        /// </summary>
        private static IEnumerable<string> FoldersBeside(string inside)
        {
            // Walks from each fixed drive's root toward inside, yielding every subfolder off the
            // way and descending into the one on it; meeting inside itself ends the walk. For root
            // / and inside /h/u/tree it yields all of / but /h, all of /h but /h/u, then all of
            // /h/u but tree. When inside is not under a drive, that drive's top folders are all
            // yielded.
            foreach (DriveInfo drive in DriveInfo.GetDrives().Where(d => d.DriveType == DriveType.Fixed))
            {
                string folder = drive.Name;
                while (folder != null)
                {
                    string next = null;
                    foreach (string sub in Directory.GetDirectories(folder))
                    {
                        if (inside == sub || inside.StartsWith(sub + Path.DirectorySeparatorChar))
                            next = inside == sub ? null : sub;
                        else
                            yield return sub;
                    }
                    folder = next;
                }
            }
        }

        /// <summary>The fields of a CSV row, a quoted field read whole without its quotes.</summary>
        private static string[] CsvFields(string line)
        {
            // A field starts at the line start or after a comma and is either a quoted run or a
            // run of non-commas: 12,"c, d.doc" gives 12 and c, d.doc.
            return Regex.Matches(line, "(?<=^|,)(\"[^\"]*\"|[^,]*)").Cast<Match>().Select(m => m.Value.Trim('"')).ToArray();
        }

        private static void WriteFile(string path, DateTime lastWrite)
        {
            Directory.CreateDirectory(Path.GetDirectoryName(path));
            File.WriteAllText(path, "x");
            // Set after writing, because the write itself updates the last-write time.
            File.SetLastWriteTime(path, lastWrite);
        }

        [Fact]
        public void ReportsTheOldFilesNobodyUsed()
        {
            string tree = Path.Combine(m_home, "tree");
            DateTime old = DateTime.Now.AddYears(-2);
            // Folder names skip and ignored meet the rule's exclusion and the ignore list, and c,
            // d.doc checks a comma inside a CSV path.
            foreach (string name in new[] { "a.doc", "b.txt", "c, d.doc", "c.log", "skip/d.doc", "f.doc", "ignored/g.doc", "h.xls", "i.pdf" })
                WriteFile(Path.Combine(tree, name), old);
            // Written now, so it is not old enough to be listed.
            WriteFile(Path.Combine(tree, "e.doc"), DateTime.Now);

            string data = Directory.CreateDirectory(Path.Combine(m_home, "service")).FullName;
            File.WriteAllText(Path.Combine(data, "Rules.txt"),
                "[Rule]\nRuleName=Old documents\nActive=True\nDriveType=3\nIsApplyingToFiles=True\n"
                + "FilenameFilters=-*/skip/*|+" + tree + "/*.doc;" + tree + "/*.txt|-*.txt\n"
                + "[Rule]\nRuleName=Spreadsheets\nIsMasterRule=True\nActive=True\nDriveType=2\nIsApplyingToFiles=True\nFilenameFilters=+*.xls\n"
                + "[Rule]\nRuleName=Paused\nActive=False\nDriveType=2\nIsApplyingToFiles=True\nFilenameFilters=+*\n"
                + "[Rule]\nRuleName=Removable drives\nActive=True\nDriveType=4\nIsApplyingToFiles=True\nFilenameFilters=+*\n");
            // The audit records put f.doc (once in upper case) in use a day ago, while the only
            // use of a.doc is three years old, before the six-month cutoff.
            long recent = DateTimeOffset.Now.AddDays(-1).ToUnixTimeSeconds();
            long longAgo = DateTimeOffset.Now.AddYears(-3).ToUnixTimeSeconds();
            File.WriteAllText(Path.Combine(data, "AuditRecords.txt"),
                "eventTime\tmachineName\tuserName\tfileName\toperationName\n"
                + $"{recent}\t{Environment.MachineName}\tann\t{tree}/F.DOC\tRead\n"
                + $"{recent - 60}\t{Environment.MachineName}\tbob\t{tree}/f.doc\tWrite\n"
                + $"{longAgo}\t{Environment.MachineName}\tann\t{tree}/a.doc\tRead\n");

            using (new ServiceStandIn(data))
            {
                var form = ShowForm();
                var rules = Find<CheckedListBox>(form, "clbIncludeFilters");
                // Only these two rules are expected: neither the inactive rule nor the DriveType=4
                // one is offered.
                Assert.Equal(new[] { "Old documents", "Spreadsheets" }, rules.Items.Cast<object>().Select(o => o.ToString()));
                Find<TextBox>(form, "tbIncludeFilters").Text = "*.pdf";
                Find<DateTimePicker>(form, "dtLastUsed").Value = DateTime.Now.AddMonths(-6);
                var ignore = Find<CheckedListBox>(form, "clbIgnoreFolders");
                // Checks every folder off the way to the tree, plus its ignored subfolder, so the
                // scan stays inside the tree.
                foreach (string folder in FoldersBeside(tree).Concat(new[] { Path.Combine(tree, "ignored") }))
                    ignore.Items.Add(folder, true);

                Find<Button>(form, "bnStart").PerformClick();
                // Pumps messages for up to two minutes until the timer has captured the report's
                // message box.
                DateTime end = DateTime.Now.AddMinutes(2);
                while (m_messages.Count == 0 && DateTime.Now < end)
                    Application.DoEvents();

                Assert.Equal(new[] { "Oldfiles report has been saved to the desktop" }, m_messages);
                string[][] rows = File.ReadAllLines(Path.Combine(m_home, "Desktop", "OldFiles.csv")).Select(CsvFields).ToArray();
                // Size, owner, last access, last modified and path, a comma in the path kept in it.
                Assert.All(rows, r => Assert.Equal(5, r.Length));
                string[] listed = rows.Select(r => Path.GetFileName(r[4])).OrderBy(n => n).ToArray();
                // Left out are c.log, skip/d.doc, ignored/g.doc, the recent e.doc and the recently
                // used f.doc.
                Assert.Equal(new[] { "a.doc", "b.txt", "c, d.doc", "h.xls", "i.pdf" }, listed);
                form.Close();

                // The extra filters are kept for the next run.
                form = ShowForm();
                Assert.Equal("*.pdf", Find<TextBox>(form, "tbIncludeFilters").Text);
                form.Close();
            }
        }

        [Fact]
        public void WithoutTheServiceSaysWhyAndCanNotStart()
        {
            var form = ShowForm();
            Assert.Contains("Unable to connect to the FileSure service on 127.0.0.1", Assert.Single(m_messages));
            Assert.False(Find<Button>(form, "bnStart").Enabled);
            form.Close();
        }
    }
}
