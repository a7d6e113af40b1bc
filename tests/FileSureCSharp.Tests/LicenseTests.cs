/*
 * Checks the two licensing dialogs with a FileSureCryptoLicense whose StorageMode is None, so no
 * license is read or stored and the trial shows no days left. The key-entry test gives
 * EnterLicenseDlg a RealProxy-based service that only records the names of the calls made on it.
 * That record shows a refused key never reaches LicenseApplied.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.Remoting.Messaging;
using System.Runtime.Remoting.Proxies;
using System.Text;
using System.Windows.Forms;
using FileSureCommon;
using FileSureCSharp.License;
using FileSureInterface;
using LogicNP.CryptoLicensing;
using Xunit;

namespace Tests
{
    public class LicenseTests
    {
        [Fact]
        public void TrialReminderOffersNoWayOnWithTheExpiredEvaluation()
        {
            // With nothing stored, the evaluation shows 0 of 30 days left, and Continue is
            // disabled.
            var license = new FileSureCryptoLicense { StorageMode = LicenseStorageMode.None };
            using (var dlg = new TrialReminderDlg(null, license))
            {
                dlg.Show();
                Application.DoEvents();
                var bnContinue = (Button)Ui.Find(dlg, "bnContinue");
                Assert.False(bnContinue.Enabled);
                Assert.Contains("0 of 30 days", Ui.Find(dlg, "lblDaysLeft").Text);

                // Continue (also the Esc button) does nothing while disabled.
                bnContinue.PerformClick();
                Assert.Equal(DialogResult.None, dlg.DialogResult);

                // Entering a licence leaves an evaluation, so the reminder stays.
                Ui.CloseWhenOpen<EnterLicenseDlg>();
                ((Button)Ui.Find(dlg, "bnEnterLicense")).PerformClick();
                // EnterLicenseDlg was closed without a key, so the reminder stays open with no
                // result.
                Assert.True(dlg.Visible);
                Assert.Equal(DialogResult.None, dlg.DialogResult);

                ((Button)Ui.Find(dlg, "bnExit")).PerformClick();
                // Exit closes the reminder with Abort.
                Assert.Equal(DialogResult.Abort, dlg.DialogResult);
            }
        }

        [Theory]
        [InlineData("CompanyName=Acme#ContactName=Ann")]
        [InlineData("CompanyName=Acme#RenewalProfile=Yearly")]
        public void EnterLicenseRefusesATypedKey(string userData)
        {
            var service = new RecordingService();
            var license = new FileSureCryptoLicense { StorageMode = LicenseStorageMode.None };
            using (var dlg = new EnterLicenseDlg((IFileSureService)service.GetTransparentProxy(), license))
            {
                dlg.Show();
                Application.DoEvents();
                // The key is base64 of plain name=value text joined by '#', not a signed license,
                // so it must be refused whatever fields it carries.
                Ui.Find(dlg, "tbLicenseKey").Text = Convert.ToBase64String(Encoding.UTF8.GetBytes(userData));
                var bnActivate = (Button)Ui.Find(dlg, "bnActivate");
                // Activate is enabled for the typed key, so the refusal below comes from checking
                // the key and not from the button's state.
                Assert.True(bnActivate.Enabled);

                string message = null;
                Ui.CloseWhenOpen<Form>(f => message = Ui.MessageText(f), f => f.GetType().Name == "MessageBoxForm");
                // The message box is modal, so the handler armed above captures its text and
                // closes it before PerformClick returns.
                bnActivate.PerformClick();

                Assert.StartsWith("The license is invalid.", message);
                Assert.NotEqual(LicenseStatus.Valid, license.Status);
                // The service received no LicenseApplied call for the refused key.
                Assert.DoesNotContain("LicenseApplied", service.Calls);
            }
        }

        /// <summary>An IFileSureService that records the names of the calls made on it.</summary>
        private class RecordingService : RealProxy
        {
            /// <summary>
            /// Method names in the order they were called, with duplicates kept.
            /// </summary>
            public readonly List<string> Calls = new List<string>();

            public RecordingService() : base(typeof(IFileSureService))
            {
            }

            /// <summary>
            /// Every call on the transparent proxy arrives here; it is recorded and answered with a
            /// null return value and no out arguments.
            /// </summary>
            public override IMessage Invoke(IMessage msg)
            {
                var call = (IMethodCallMessage)msg;
                Calls.Add(call.MethodName);
                // The ReturnMessage carries the caller's logical call context back with the null
                // result.
                return new ReturnMessage(null, null, 0, call.LogicalCallContext, call);
            }
        }
    }
}
