using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using FileSureInterface;
using QuataLix;
using Utility;
using Xunit;

namespace Tests
{
    public class QuataLixTests
    {
        static QuataLixTests()
        {
            // ICE keeps its config and recent activity in the user's config folder: a new one for the tests.
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", TestSupport.NewTempFolder());
        }

        /// <summary>The tray form, shown as Application.Run shows it, once it has connected to the service.</summary>
        private static Form1 StartTray()
        {
            var form = new Form1();
            form.Show();
            Pump(() => Field<IFileSureService>(form, "m_iFileSure") != null);
            return form;
        }

        private static T Field<T>(object owner, string name)
        {
            return (T)owner.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(owner);
        }

        private static void Pump(Func<bool> done, int timeoutMs = 15000)
        {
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
            var timer = new Timer { Interval = 200 };
            timer.Tick += delegate
            {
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

        private static List<IFileSureRule> ServiceRules()
        {
            string error = "";
            return Helper.ConnectToService("127.0.0.1", ref error).LocalRules;
        }

        [Fact]
        public void PauseThenResumeTurnsTheServiceRulesOffAndOn()
        {
            string folder = WriteRules(TestSupport.NewTempFolder(), "[Rule]\nRuleName=Zero day\nActive=True\n[Rule]\nRuleName=Block writes\nActive=True\n");
            using (new ServiceStandIn(folder))
            using (Form1 form = StartTray())
            {
                var titles = new List<string>();
                using (AnswerDialogs(DialogResult.Yes, titles))
                {
                    Field<ToolStripMenuItem>(form, "for15MinutesToolStripMenuItem1").PerformClick();
                    Assert.Equal(new[] { "Are you sure?" }, titles);
                    Assert.All(ServiceRules(), r => Assert.False(r.Active));
                    Assert.Contains("Active=False", File.ReadAllText(Path.Combine(folder, "Rules.txt")));
                    Assert.True(ICECommon.PauseEndTime > DateTime.Now.AddMinutes(14));

                    Field<ToolStripMenuItem>(form, "resumeProtectionToolStripMenuItem").PerformClick();
                    Assert.All(ServiceRules(), r => Assert.True(r.Active));
                    Assert.DoesNotContain("Active=False", File.ReadAllText(Path.Combine(folder, "Rules.txt")));
                    Assert.True(ICECommon.PauseEndTime < DateTime.Now);
                }
            }
        }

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
                form.Deliver(UsefulFunctions.RegisterWindowMessage("ShutdownQuataLix") + 1);
                Assert.True(form.Visible);
                form.Deliver(UsefulFunctions.RegisterWindowMessage("ShutdownQuataLix"));
                Assert.True(form.IsDisposed);
            }
        }
    }
}
