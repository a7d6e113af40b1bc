using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using FileSureInterface;
using Infragistics.Win.UltraWinGrid;
using QuataLix;
using Utility;
using Xunit;

namespace Tests
{
    public class QuataLixTests
    {
        /// <summary>
        /// Static constructor, so the variable is set once, before any test of this class builds a
        /// form or dialog.
        /// </summary>
        static QuataLixTests()
        {
            // ICE keeps its config and recent activity in the user's config folder: a new one for the tests.
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", TestSupport.NewTempFolder());
        }

        /// <summary>The tray form, shown as Application.Run shows it, once it has connected to the service.</summary>
        private sealed class Tray : IDisposable
        {
            public readonly Form1 Form = new Form1();

            public Tray()
            {
                Form.Show();
                // Pump keeps processing window messages while it polls, so work started by showing
                // the form can finish; if the service field is still null after the default 15
                // seconds, the test fails with "timed out".
                Pump(() => Field<IFileSureService>(Form, "m_iFileSure") != null);
            }

            public UltraGrid Grid
            {
                get { return Field<UltraGrid>(Form, "ugActivity"); }
            }

            /// <summary>
            /// The process goes on: stops this form's pipe reader, so that it reads no later test's lines, and
            /// takes down the tray icon, which Mono leaves shown after the form is disposed (its finalizer would
            /// then fail when the test domain unloads).
            /// </summary>
            public void Dispose()
            {
                Field<ReadNamedPipe>(Form, "m_pipe").Close();
                Form.Dispose();
                Field<NotifyIcon>(Form, "niTrayIcon").Dispose();
            }
        }

        private static T Field<T>(object owner, string name)
        {
            // With these flags GetField finds non-public instance fields, but not private fields
            // declared in a base class; an unknown name gives null and the call throws, and a
            // wrong T fails the cast.
            return (T)owner.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(owner);
        }

        private static void Pump(Func<bool> done, int timeoutMs = 15000)
        {
            // Polls roughly every 50 ms, so the default 15000 ms allows about 300 passes; done is
            // evaluated once more after the loop, so a condition that turns true on the last pass
            // still passes.
            DateTime end = DateTime.Now.AddMilliseconds(timeoutMs);
            while (!done() && DateTime.Now < end)
            {
                Application.DoEvents();
                System.Threading.Thread.Sleep(50);
            }
            Assert.True(done(), "timed out");
        }

        /// <summary>Answers every message box and dialog that opens with the answer, noting their titles.</summary>
        private static Timer AnswerDialogs(DialogResult answer, List<string> titles)
        {
            // A Windows Forms timer fires on the UI thread whenever messages are pumped, including
            // inside a modal dialog's own loop, so it can answer dialogs opened by handlers that
            // the test invokes directly.
            var timer = new Timer { Interval = 200 };
            timer.Tick += delegate
            {
                // The open forms are copied to a list first, because answering a modal form closes
                // it and changes the collection.
                foreach (Form form in Application.OpenForms.Cast<Form>().ToList())
                {
                    if (form.Modal && !(form is Splash))
                    {
                        titles.Add(form.Text);
                        form.DialogResult = answer;
                    }
                }
            };
            timer.Start();
            return timer;
        }

        private static string WriteRules(string folder, string rules)
        {
            File.WriteAllText(Path.Combine(folder, "Rules.txt"), rules);
            return folder;
        }

        private static IFileSureService ConnectService()
        {
            string error = "";
            return Helper.ConnectToService("127.0.0.1", ref error);
        }

        private static List<IFileSureRule> ServiceRules()
        {
            return ConnectService().LocalRules;
        }

        /// <summary>A data folder whose audit records are blocked (rule-matched) operations of the programs, and one not blocked.</summary>
        private static string WriteBlocked(string folder, params string[] programs)
        {
            long now = DateTimeOffset.Now.ToUnixTimeSeconds();
            // The header names the tab-separated columns; the first record, by amy with alertID 0,
            // is the one that is not blocked.
            var lines = new List<string> { "eventTime\tuserName\tfileName\toperationName\texePath\talertID", now + "\tDOM\\amy\tC:\\docs\\seen.txt\tRead\tC:\\apps\\ok.exe\t0" };
            // Program i gets a Write by bob on file i at now minus 60*i seconds with alertID 3, so
            // two programs give the times now and now-60.
            lines.AddRange(programs.Select((p, i) => (now - 60 * i) + "\tDOM\\bob\tC:\\docs\\file" + i + ".txt\tWrite\t" + p + "\t3"));
            File.WriteAllLines(Path.Combine(folder, "AuditRecords.txt"), lines);
            return folder;
        }

        [Fact]
        public void ThePipeLinesBecomeGridRows()
        {
            using (new ServiceStandIn(WriteBlocked(TestSupport.NewTempFolder(), @"C:\bad\evil.exe")))
            using (var tray = new Tray())
            {
                UltraGrid grid = tray.Grid;
                // Only the alertID 3 record is expected as a row, so one blocked program gives
                // exactly one row.
                Pump(() => grid.Rows.Count > 0);
                Assert.Equal(1, grid.Rows.Count);
                UltraGridRow row = grid.Rows[0];
                DateTime time = (DateTime)row.Cells["eventTime"].Value;
                Assert.InRange(time, DateTime.Now.AddMinutes(-1), DateTime.Now);
                Assert.EndsWith("evil.exe", (string)row.Cells["processName"].Value);
                Assert.EndsWith("file0.txt", (string)row.Cells["fileName"].Value);
            }
        }

        [Fact]
        public void TrustingAProgramAddsItToTheZeroDayRuleOnce()
        {
            // A fresh name, so any match in the rule's filters below can only come from this test.
            string program = @"C:\apps\" + Guid.NewGuid().ToString("N") + ".exe";
            // The rule starts with the filter "+*"; after trusting, its file is expected to hold
            // the program with a "-" prefix.
            string folder = WriteRules(WriteBlocked(TestSupport.NewTempFolder(), program), "[Rule]\nRuleName=Zero day\nActive=True\nProgramNameFilters=+*\n");
            using (new ServiceStandIn(folder))
            using (var tray = new Tray())
            {
                UltraGrid grid = tray.Grid;
                Pump(() => grid.Rows.Count > 0);
                // The cell-button handler is private, so it is invoked directly, with the grid as
                // sender and the row's bnTrustedProgram cell.
                MethodInfo click = typeof(Form1).GetMethod("ugActivity_ClickCellButton", BindingFlags.Instance | BindingFlags.NonPublic);
                var titles = new List<string>();
                using (AnswerDialogs(DialogResult.Yes, titles))
                {
                    // Invoke returns only after the handler ends; the dialogs it shows meanwhile
                    // are answered Yes by the timer.
                    click.Invoke(tray.Form, new object[] { grid, new CellEventArgs(grid.Rows[0].Cells["bnTrustedProgram"]) });
                    Assert.Equal(new[] { "Be careful!", "Success" }, titles);
                    Assert.Equal(new[] { program }, ICECommon.LoadProgramFilters(ICECommon.GetZeroDayRule(ConnectService())).Where(p => p == program));

                    // A second try is told the program is already trusted, and the rule keeps it once.
                    titles.Clear();
                    click.Invoke(tray.Form, new object[] { grid, new CellEventArgs(grid.Rows[0].Cells["bnTrustedProgram"]) });
                    Assert.Equal(new[] { "Success" }, titles);
                    Assert.Single(ICECommon.LoadProgramFilters(ICECommon.GetZeroDayRule(ConnectService())), program);
                    // Checks that the service also saved the change in its data folder, as a
                    // filter beginning with "-".
                    Assert.Contains("-" + program, File.ReadAllText(Path.Combine(folder, "Rules.txt")));
                }
            }
        }

        [Fact]
        public void PauseThenResumeTurnsTheServiceRulesOffAndOn()
        {
            string folder = WriteRules(TestSupport.NewTempFolder(), "[Rule]\nRuleName=Zero day\nActive=True\n[Rule]\nRuleName=Block writes\nActive=True\n");
            using (new ServiceStandIn(folder))
            using (var tray = new Tray())
            {
                var titles = new List<string>();
                using (AnswerDialogs(DialogResult.Yes, titles))
                {
                    // The menu items are private fields, read by reflection and clicked; the
                    // confirmation is answered Yes.
                    Field<ToolStripMenuItem>(tray.Form, "for15MinutesToolStripMenuItem1").PerformClick();
                    Assert.Equal(new[] { "Are you sure?" }, titles);
                    Assert.All(ServiceRules(), r => Assert.False(r.Active));
                    Assert.Contains("Active=False", File.ReadAllText(Path.Combine(folder, "Rules.txt")));
                    // PauseEndTime is static on ICECommon, so a 15-minute pause set here outlives
                    // the form; resuming must move it back into the past.
                    Assert.True(ICECommon.PauseEndTime > DateTime.Now.AddMinutes(14));

                    Field<ToolStripMenuItem>(tray.Form, "resumeProtectionToolStripMenuItem").PerformClick();
                    Assert.All(ServiceRules(), r => Assert.True(r.Active));
                    Assert.DoesNotContain("Active=False", File.ReadAllText(Path.Combine(folder, "Rules.txt")));
                    Assert.True(ICECommon.PauseEndTime < DateTime.Now);
                }
            }
        }

        [Fact]
        public void EachTypedNumberOfDaysIsApplied()
        {
            long now = DateTimeOffset.Now.ToUnixTimeSeconds();
            string folder = TestSupport.NewTempFolder();
            // Two records tagged with this machine's name, 2 and 5 days old: typing 3 days expects
            // 1 record, and typing 6 expects both.
            File.WriteAllLines(Path.Combine(folder, "AuditRecords.txt"), new[] { "eventTime\tmachineName",
                (now - 2 * 86400) + "\t" + Environment.MachineName, (now - 5 * 86400) + "\t" + Environment.MachineName });
            using (new ServiceStandIn(folder))
            using (var dialog = new ViewHistoryDlg(ConnectService()))
            {
                dialog.Show();
                // The control named umePreviousNo is expected to hold exactly one TextBox, into
                // which the days are typed.
                TextBox box = Field<Control>(dialog, "umePreviousNo").Controls.OfType<TextBox>().Single();
                Button apply = Field<Button>(dialog, "bnApply");
                foreach (var (days, records) in new[] { ("3", "1 records"), ("6", "2 records") })
                {
                    // Focus enters the box before the text is set and leaves it for the button
                    // before the click, as a user's typing and clicking would.
                    box.Focus();
                    box.Text = days;
                    apply.Focus();
                    apply.PerformClick();
                    Assert.Equal(records, Field<Control>(dialog, "lblAuditRecordCount").Text);
                }
            }
        }

        [Fact]
        public void SavedSettingsComeBackWithTheirDefaults()
        {
            // The settings class is looked up by name in the application's assembly, and its
            // static Default instance is read by reflection.
            var settings = (ApplicationSettingsBase)typeof(Form1).Assembly.GetType("QuataLix.Properties.Settings").GetProperty("Default").GetValue(null);
            // The passcode is enabled, its question and answer left as they are; a restart reads them back.
            settings["ShowPassCode"] = true;
            settings.Save();
            // Reload drops the in-memory values and reads the saved ones back, so the assertion
            // checks what was persisted.
            settings.Reload();
            Assert.Equal(true, settings["ShowPassCode"]);
            Assert.All(new[] { "PauseMessage", "PassCodeQuestion", "PassCodeAnswer" }, name => Assert.Equal(settings.Properties[name].DefaultValue, settings[name]));
            settings["ShowPassCode"] = false; // for the tests that follow
            settings.Save();
        }

        /// <summary>
        /// A subclass only to reach the protected WndProc, so a message can be handed to the form's
        /// window procedure.
        /// </summary>
        private class TrayForm : Form1
        {
            public void Deliver(uint message)
            {
                Message m = Message.Create(Handle, (int)message, IntPtr.Zero, IntPtr.Zero);
                WndProc(ref m);
            }
        }

        [Fact]
        public void TheShutdownMessageClosesTheForm()
        {
            // Mono has no window messages between processes: the message StopICE broadcasts is handed
            // to the window procedure here, as Windows would.
            using (var form = new TrayForm())
            {
                form.Show();
                // An id one above the registered one is expected to be ignored, leaving the form
                // shown.
                form.Deliver(UsefulFunctions.RegisterWindowMessage("ShutdownQuataLix") + 1);
                Assert.True(form.Visible);
                form.Deliver(UsefulFunctions.RegisterWindowMessage("ShutdownQuataLix"));
                Assert.True(form.IsDisposed);
            }
        }
    }
}
