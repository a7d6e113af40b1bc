/*
 * Drives the console's dialogs the way a user would, then checks what each dialog left in the
 * service, the configuration or the ServiceStandIn's data files. Tests fill named controls, click
 * buttons and call protected grid handlers by reflection, with the service reached through
 * Helper.ConnectToService. The per-test constructor saves the registry values listed in
 * SettingsTouched, and Dispose writes them back, so mail settings or DataPath changed by one test
 * do not carry into the next. Message boxes and child dialogs are closed by handlers armed before
 * the click that opens them.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using FileSureCommon;
using FileSureCSharp;
using FileSureCSharp.Alert_dialogs;
using FileSureCSharp.Generic_Dialogs;
using FileSureCSharp.Wizards;
using FileSureInterface;
using Microsoft.Win32;
using Utility;
using Xunit;

namespace Tests
{
    /// <summary>The dialogs the console (006) opens, used as it uses them, against the service stand-in.</summary>
    public class ConsoleDialogTests : IDisposable
    {
        /// <summary>
        /// The registry values under the FileSure key that these tests may change; a value missing
        /// from this list is left changed after the test.
        /// </summary>
        private static readonly string[] SettingsTouched = { "SlaveMachines", "DataPath", "SMTPServer", "SMTPPort", "SMTPFrom", "SMTPUser", "SMTPPassword", "SMTPDomain", "SMTPUseSSL" };
        /// <summary>
        /// Holds the values read before the test, keyed by name; a null entry means the value was
        /// absent.
        /// </summary>
        private readonly Dictionary<string, object> m_settings = new Dictionary<string, object>();

        static ConsoleDialogTests()
        {
            // The product's settings (HKEY_LOCAL_MACHINE) go to a registry store of these tests' own,
            // unless an earlier test of the process opened the registry already.
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(TestSupport.NewTempFolder(), "registry"));
        }

        /// <summary>The settings the dialogs write are put back as they were after each test.</summary>
        public ConsoleDialogTests()
        {
            // xUnit builds a new instance for each test, so this snapshot is taken fresh before
            // every test.
            using (RegistryKey key = FileSureConfiguration.GetFileSureKey())
                foreach (string name in SettingsTouched)
                    m_settings[name] = key.GetValue(name);
        }

        public void Dispose()
        {
            // Absent values are deleted rather than written as null, and DeleteValue's false
            // argument keeps that from throwing when the test never created the value.
            using (RegistryKey key = FileSureConfiguration.GetFileSureKey())
                foreach (string name in SettingsTouched)
                    if (m_settings[name] == null)
                        key.DeleteValue(name, false);
                    else
                        key.SetValue(name, m_settings[name]);
        }

        /// <summary>
        /// Fails the test with the connection's error text when no service comes back, instead of
        /// letting a later call throw on null.
        /// </summary>
        private static IFileSureService Connect()
        {
            string error = "";
            IFileSureService service = Helper.ConnectToService("localhost", ref error);
            Assert.True(service != null, error);
            return service;
        }

        /// <summary>
        /// PerformClick does nothing when the button cannot be selected, for example when it is
        /// disabled, so a click on a disabled button has no effect.
        /// </summary>
        private static void Click(Control form, string button)
        {
            ((Button)Ui.Find(form, button)).PerformClick();
        }

        [Fact]
        public void ManageWorkStationsAddsAndRemovesMachinesUpToTheEndpointLimit()
        {
            using (new ServiceStandIn())
            {
                IFileSureService service = Connect();
                // Starts from an empty list, so the limit of 2 given below is reached by exactly
                // the two names added here.
                FileSureConfiguration.SetManagedMachines(new List<string>());
                using (var dlg = new ManageWorkStationDlg(service, 2))
                {
                    // Show creates the form's handle and runs its Load handling, so the controls
                    // hold their loaded state before the test touches them.
                    dlg.Show();
                    Control machine = Ui.Find(dlg, "tbMachine");
                    foreach (string name in new[] { "WS1", "WS2" })
                    {
                        machine.Text = name;
                        Click(dlg, "bnAdd");
                    }
                    // A third name with two already listed leaves Add disabled, so the limit
                    // applies before any click.
                    machine.Text = "WS3";
                    Assert.False(Ui.Find(dlg, "bnAdd").Enabled);
                    Click(dlg, "bnOK");
                }
                // The managed list is checked in both places it lives: the service's machine
                // statuses and FileSureConfiguration's list.
                Assert.Equal(new[] { "WS1", "WS2" }, service.GetRemoteMachineStatuses().Cast<ManagedMachineStatus>().Select(s => s.MachineName));
                Assert.Equal(new[] { "WS1", "WS2" }, FileSureConfiguration.GetManagedMachines());

                using (var dlg = new ManageWorkStationDlg(service, 2))
                {
                    dlg.Show();
                    ((ListBox)Ui.Find(dlg, "lbMachines")).SelectedItem = "WS1";
                    // Remove acts on the list box selection, which is why WS1 is selected first.
                    Click(dlg, "bnRemove");
                    Click(dlg, "bnOK");
                }
                Assert.Equal(new[] { "WS2" }, service.GetRemoteMachineStatuses().Cast<ManagedMachineStatus>().Select(s => s.MachineName));
                Assert.Equal(new[] { "WS2" }, FileSureConfiguration.GetManagedMachines());
            }
        }

        [Fact]
        public void NetworkCredNoGroupSetsOnlyCredentialsThatLogOn()
        {
            using (var standIn = new ServiceStandIn())
            {
                // Login.txt gives the service an existing login; its domain, refresh rate and
                // DontLoadGroups should come back unchanged once the dialog edits only the user
                // and password.
                File.WriteAllLines(Path.Combine(standIn.DataFolder, "Login.txt"), new[] { "Domain=CORP", "User=old", "Password=x", "RefreshRate=5400", "DontLoadGroups=True" });
                // Accounts.txt holds the one account whose logon succeeds: CORP\ann with password
                // secret.
                File.WriteAllLines(Path.Combine(standIn.DataFolder, "Accounts.txt"), new[] { @"CORP\ann=secret" });
                IFileSureService service = Connect();
                using (var dlg = new NetworkCredNoGroupDlg(service))
                {
                    dlg.Show();
                    // Lets pending messages run so the login fetched from the service is in the
                    // text boxes before they are read.
                    Application.DoEvents();
                    Assert.Equal("old", Ui.Find(dlg, "Username").Text);
                    Ui.Find(dlg, "Username").Text = "ann";
                    Ui.Find(dlg, "Password").Text = "wrong";
                    string message = null;
                    // Armed before the click, because the modal message box keeps PerformClick
                    // from returning until something closes it; this handler records the box's
                    // text and closes it.
                    Ui.CloseWhenOpen<Form>(f => message = Ui.MessageText(f), f => f.GetType().Name == "MessageBoxForm");
                    Click(dlg, "bnOK");
                    Assert.Equal("Login credentials are invalid. Please try again.", message);
                    // A failed logon keeps the dialog open with no result, so the user can try
                    // again.
                    Assert.True(dlg.Visible);

                    Ui.Find(dlg, "Password").Text = "secret";
                    Click(dlg, "bnOK");
                    Assert.Equal(DialogResult.OK, dlg.DialogResult);
                }
                string domain = "", user = "", password = "", securityDomain = "";
                int refresh = 0;
                bool dontLoadGroups = false;
                service.GetLoginInformation(ref domain, ref user, ref password, ref refresh, ref dontLoadGroups, ref securityDomain);
                // securityDomain is not compared; the 5400 and true come from Login.txt, which
                // shows the dialog kept them.
                Assert.Equal(new object[] { "CORP", "ann", "secret", 5400, true }, new object[] { domain, user, password, refresh, dontLoadGroups });
            }
        }

        [Fact]
        public void TimeSlotsSetTheServicesPushBlackoutCells()
        {
            using (new ServiceStandIn())
            {
                IFileSureService service = Connect();
                // OnCellClick is protected, so it is called by reflection to act as a click on one
                // cell without a mouse.
                MethodInfo cellClick = typeof(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic | BindingFlags.Instance);
                // The dialog starts from the service's current cells, and its result is read back
                // from Slots.
                using (var dlg = new TimeSlotsDlg(service.PushBlackoutCells))
                {
                    dlg.Show();
                    var grid = (DataGridView)Ui.Find(dlg, "dgvSlots");
                    // Sunday 00:00 and Monday 09:00.
                    cellClick.Invoke(grid, new object[] { new DataGridViewCellEventArgs(0, 0) });
                    // Column 18 of row 1 is 18 half-hours after midnight on the second row's day,
                    // which is Monday 09:00.
                    cellClick.Invoke(grid, new object[] { new DataGridViewCellEventArgs(18, 1) });
                    Click(dlg, "bnOK");
                    Assert.Equal(DialogResult.OK, dlg.DialogResult);
                    // The dialog does not store the cells in the service; the test writes Slots
                    // back itself after OK.
                    service.PushBlackoutCells = dlg.Slots;
                }
                List<byte> cells = service.PushBlackoutCells;
                // 42 bytes hold 336 bits, one for each half-hour of 7 days (7 × 48).
                Assert.Equal(42, cells.Count);
                // Bits run from the most significant down: slot 0 (Sunday 00:00) is the top bit of
                // byte 0, which gives 0x80.
                Assert.Equal(0x80, cells[0]);
                // Monday 09:00 is slot 48 + 18 = 66. That is byte 66 / 8 = 8 at bit 66 % 8 = 2
                // from the top, so 0x80 >> 2 = 0x20.
                Assert.Equal(0x20, cells[(48 + 18) / 8]);
                Assert.Equal(2, cells.Count(b => b != 0));
                // Only push cells were set here, and the publish blackout list stays empty.
                Assert.Empty(service.PublishBlackoutCells);
            }
        }

        [Fact]
        public void ConfigureSmtpWritesTheMailSettingsThatSmtpPoolReads()
        {
            // Needs no service, because the dialog writes the mail settings to the product's
            // configuration, and Dispose restores them afterwards.
            using (var dlg = new ConfigureSMTPDlg())
            {
                dlg.Show();
                Application.DoEvents();
                Ui.Find(dlg, "tbServer").Text = "mail.example.com";
                ((NumericUpDown)Ui.Find(dlg, "nudPort")).Value = 2525;
                Ui.Find(dlg, "tbFrom").Text = "filesure@example.com";
                Ui.Find(dlg, "tbUser").Text = "mailer";
                Ui.Find(dlg, "tbPassword").Text = "pw";
                ((CheckBox)Ui.Find(dlg, "cbSSL")).Checked = true;
                Click(dlg, "bnOK");
                Assert.Equal(DialogResult.OK, dlg.DialogResult);
            }
            string server = "", from = "", user = "", password = "", domain = "";
            int port = 0;
            bool ssl = false;
            // SMTPPool reads the settings back by the product key name, which shows the dialog and
            // the reader agree on value names and types; the port comes back as the int 2525, and
            // the domain is not compared.
            SMTPPool.GetMailSetup(FileSureConfiguration.ProductKeyName(), ref server, ref port, ref from, ref user, ref password, ref domain, ref ssl);
            Assert.Equal(new object[] { "mail.example.com", 2525, "filesure@example.com", "mailer", "pw", true }, new object[] { server, port, from, user, password, ssl });
        }

        [Fact]
        public void RecordAUsersActivityCommitsAnAuditRuleForTheUser()
        {
            using (var standIn = new ServiceStandIn())
            {
                IFileSureService service = Connect();
                // The dialog gets the rule name and the users offered in its combo box.
                using (var dlg = new RecordAUsersActivityWizardDlg(service, "Watch a Users Activity", new List<string> { @"CORP\ann", @"CORP\bob" }))
                {
                    dlg.Show();
                    // Finish stays disabled until a user is chosen.
                    Assert.False(Ui.Find(dlg, "bnFinish").Enabled);
                    Ui.Find(dlg, "cbUser").Text = @"CORP\bob";
                    Click(dlg, "bnFinish");
                    Assert.Equal(DialogResult.OK, dlg.DialogResult);
                    // A non-zero m_ruleID shows that the rule was committed and given an ID.
                    Assert.NotEqual(0UL, dlg.m_ruleID);
                }
                // The ServiceStandIn keeps rules in Rules.txt in its DataFolder, so the committed
                // rule is read from there.
                string rules = File.ReadAllText(Path.Combine(standIn.DataFolder, "Rules.txt"));
                Assert.Contains("RuleName=Watch a Users Activity", rules);
                Assert.Contains(@"CORP\bob", rules);
            }
        }

        [Fact]
        public void EmailAlertSavesAnAlertOnTheChosenSummaryThatManageAlertsDisables()
        {
            using (var standIn = new ServiceStandIn())
            {
                IFileSureService service = Connect();
                // A fresh DataPath keeps summaries and alerts from other runs out, so LoadAlerts
                // below holds only the alert made here; Dispose restores DataPath afterwards.
                FileSureConfiguration.SetStringValue("DataPath", TestSupport.NewTempFolder());
                // The alert built from this summary should carry the summary's rule ID, 77.
                new SummaryConfig { m_summaryName = "Budget reads", m_SQLQuery = "select 1 count, fileName from AuditRecords", m_ruleID = 77 }.Save();
                using (var dlg = new EmailAlertDlg(service))
                {
                    dlg.Show();
                    Application.DoEvents();
                    ((ComboBox)Ui.Find(dlg, "cbSummary")).SelectedIndex = 0;
                    Ui.Find(dlg, "tbEmailTo").Text = "security@example.com";
                    Click(dlg, "bnOK");
                }
                EmailAlert alert = FileSureConfiguration.LoadAlerts().Single();
                Assert.Equal(new object[] { "Budget reads", 77UL, "security@example.com", true }, new object[] { alert.m_summaryName, alert.m_ruleID, alert.m_emailAddresses, alert.m_bEnabled });
                // The service records the creation in EventLog.txt in its DataFolder.
                Assert.Contains("created the e-mail alert: Budget reads", File.ReadAllText(Path.Combine(standIn.DataFolder, "EventLog.txt")));

                using (var dlg = new ManageAlertsDlg(service))
                {
                    dlg.Show();
                    Application.DoEvents();
                    ((ListView)Ui.Find(dlg, "lvAlerts")).Items[0].Checked = false;
                }
                Assert.False(FileSureConfiguration.LoadAlerts().Single().m_bEnabled);
            }
        }
    }
}
