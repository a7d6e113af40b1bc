/*
 * Edits the domain, user name and password the service logs in with. Load reads the values from
 * the service, each field edit re-gates OK, and OK tests the credentials before writing them back.
 * The refresh interval and group flag read on Load are kept in fields and passed back untouched,
 * so the service's group settings survive the edit. A blank domain skips the test and counts as
 * valid.
 */
using System;
using System.Windows.Forms;
using FileSureCommon;
using FileSureInterface;
using Utility;

namespace FileSureCSharp.Generic_Dialogs
{
    /// <summary>
    /// The network credentials the service uses, without the group-membership settings: those are
    /// kept as the service has them.
    /// </summary>
    public partial class NetworkCredNoGroupDlg : Form
    {
        private IFileSureService m_iFileSureService;
        /// <summary>
        /// Both this field and the next are filled by reference on Load and returned unchanged by
        /// OK. The dialog never shows or edits them.
        /// </summary>
        private int m_refreshInterval;
        private bool m_bdontLoadGroups;

        public NetworkCredNoGroupDlg(IFileSureService iFileSureService)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_iFileSureService = iFileSureService;
                InitializeComponent();
            }
        }

        private void NetworkCredNoGroupDlg_Load(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                string domain = "";
                string username = "";
                string password = "";
                string securityDomain = "";
                m_iFileSureService.GetLoginInformation(ref domain, ref username, ref password, ref m_refreshInterval, ref m_bdontLoadGroups, ref securityDomain);
                DomainName.Text = domain;
                Username.Text = username;
                Password.Text = password;
                // This call is needed for empty values: assigning an empty text to an empty box
                // raises no TextChanged, so OK would otherwise keep its initial state.
                HandleGrayItems();
            }
        }

        /// <summary>True without asking the service when the domain is blank (this computer only).</summary>
        private bool TestLoginCreds()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                if (DomainName.Text.Trim() == "")
                    return true;
                Cursor = Cursors.WaitCursor;
                bool success = m_iFileSureService.TestLoginInformation(DomainName.Text.Trim(), Username.Text.Trim(), Password.Text.Trim());
                Cursor = Cursors.Arrow;
                return success;
            }
        }

        private void HandleGrayItems()
        {
            // For example, domain "CORP", user "x" and password "" give false. A blank domain
            // gives true whatever the other fields hold.
            bnOK.Enabled = DomainName.Text.Trim().Length == 0 || (Username.Text.Trim().Length > 0 && Password.Text.Trim().Length > 0);
        }

        private void Field_TextChanged(object sender, EventArgs e)
        {
            HandleGrayItems();
        }

        private void TestLogin_Click(object sender, EventArgs e)
        {
            if (TestLoginCreds())
                MessageBox.Show("Login Test Passed!", FileSureConfiguration.ProductName);
            else
                MessageBox.Show("Login Test Failed!", FileSureConfiguration.ProductName);
        }

        private void bnOK_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                // If the test fails, nothing is written to the service and the dialog stays open
                // with focus on the domain box.
                if (TestLoginCreds())
                {
                    m_iFileSureService.SetLoginInformation(DomainName.Text.Trim(), Username.Text.Trim(), Password.Text.Trim(), m_refreshInterval, m_bdontLoadGroups);
                    // bnOK has no DialogResult of its own, so the result is set here before
                    // closing.
                    DialogResult = DialogResult.OK;
                    Close();
                }
                else
                {
                    MessageBox.Show("Login credentials are invalid. Please try again.");
                    DomainName.Focus();
                }
            }
        }
    }
}
