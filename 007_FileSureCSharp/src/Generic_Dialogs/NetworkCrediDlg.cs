/*
 * Loads, edits and saves the network login through an IFileSureService: domain, user name,
 * password, group-membership refresh interval and the load-groups flag. It works on the primary
 * login, or on the secondary one when constructed with altCreds true. Load reads the values with
 * GetLoginInformation or GetLoginInformation2 and turns the interval from seconds into minutes. OK
 * turns it back into seconds, tests the credentials, then writes them with the matching Set call.
 * Each text or checkbox change runs HandleGrayItems to re-evaluate which controls are enabled. A
 * blank domain counts as valid and skips the service test.
 */
using System;
using System.Windows.Forms;
using TracerX;
using Utility;

using FileSureCommon;
using FileSureInterface;

namespace FileSureCSharp.Generic_Dialogs
{
    public partial class NetworkCrediDlg : Form
    {
        private IFileSureService m_iFileSureService;
        /// <summary>
        /// True routes Load and OK to the secondary-domain calls and forces group loading on.
        /// </summary>
        private bool m_alternateDomain;
        /// <summary>
        /// Holds the inverse of the Load Group Membership checkbox; only the primary-domain Get/Set
        /// calls carry it.
        /// </summary>
        private bool m_bdontLoadGroups;

        public NetworkCrediDlg(IFileSureService iFileSureService)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_iFileSureService = iFileSureService;
                m_alternateDomain = false;

                InitializeComponent();
            }
        }

        public NetworkCrediDlg(IFileSureService iFileSureService, bool altCreds)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_iFileSureService = iFileSureService;
                m_alternateDomain = altCreds;

                InitializeComponent();
                this.Text += " - secondary domain";
            }
        }

        /// <summary>
        /// A blank domain returns true without calling the service. Otherwise the trimmed fields go
        /// to TestLoginInformation, with a wait cursor shown during the call.
        /// </summary>
        private bool TestLoginCreds()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                //leave the login blank if nothing is specified
                if (DomainName.Text.Trim() == "")
                    return true;

                string domain, username, password;
                domain = DomainName.Text.Trim();
                username = Username.Text.Trim();
                password = Password.Text.Trim();

                Cursor = Cursors.WaitCursor;
                bool success = m_iFileSureService.TestLoginInformation(domain, username, password);
                Cursor = Cursors.Arrow;

                return success;
            }
        } 
        
        private void TestLogin_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                bool success = TestLoginCreds();

                if (success)
                    MessageBox.Show("Login Test Passed!", FileSureConfiguration.ProductName);
                else
                    MessageBox.Show("Login Test Failed!", FileSureConfiguration.ProductName);
            }
        }

        /// <summary>
        /// OK is enabled when the domain is blank, or when both user name and password are
        /// non-blank. Example: domain "X", user "u", empty password gives a disabled OK.
        /// </summary>
        private void HandleGrayItems()
        {
            refreshGroupLabel1.Enabled = cbLoadGroupMembership.Checked;
            refreshGroupLabel2.Enabled = cbLoadGroupMembership.Checked;
            this.RefreshRate.Enabled = cbLoadGroupMembership.Checked;

            bool enabled = true;
            if (Username.Text.Trim().Length == 0)
                enabled = false;

            if (Password.Text.Trim().Length == 0)
                enabled = false;

            //when this is blank nothing is done (localcomputer only domain)
            if (DomainName.Text.Trim().Length == 0)
                enabled = true;

            bnOK.Enabled = enabled;
        }

        private void DomainName_TextChanged(object sender, EventArgs e)
        {
            HandleGrayItems();
        }

        private void Username_TextChanged(object sender, EventArgs e)
        {
            HandleGrayItems();
        }

        private void Password_TextChanged(object sender, EventArgs e)
        {
            HandleGrayItems();
        }

        private void NetworkCrediDlg_Load(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                string domain = "";
                string username = "";
                string password = "";
                int refreshInterval = 0;
                string securityDomain = "";

                if (!m_alternateDomain)
                    m_iFileSureService.GetLoginInformation(ref domain, ref username, ref password, ref refreshInterval, ref m_bdontLoadGroups, ref securityDomain);
                else
                    m_iFileSureService.GetLoginInformation2(ref domain, ref username, ref password, ref refreshInterval, ref securityDomain);

                // The service value is in seconds; integer division truncates, so 5400 gives 90
                // and 30 gives 0.
                refreshInterval /= 60;                

                DomainName.Text = domain;
                Username.Text = username;
                Password.Text = password;

                // Raises 0 to 1, the lowest value the RefreshRate field accepts.
                if (refreshInterval < 1)
                    refreshInterval = 1;

                RefreshRate.Text = refreshInterval.ToString();

                // The secondary login always loads groups, so the checkbox is shown checked and
                // locked.
                if (m_alternateDomain)
                {
                    m_bdontLoadGroups = false;
                    cbLoadGroupMembership.Checked = true;
                    cbLoadGroupMembership.Enabled = false;
                }
                else
                    cbLoadGroupMembership.Checked = !m_bdontLoadGroups;

                HandleGrayItems();
            }
        }

        private void bnOK_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                string domain = DomainName.Text.Trim();
                string username = Username.Text.Trim();
                string password = Password.Text.Trim();
                // RefreshRate uses an "nnn" mask limited to 1–999 and is not nullable; 90 minutes
                // becomes 5400 seconds below.
                int refreshInterval = Convert.ToInt32(RefreshRate.Text.Trim());

                refreshInterval = refreshInterval * 60;
                m_bdontLoadGroups = !cbLoadGroupMembership.Checked;

                //let it through anyway, user holding ctrl and alt down when clicking ok
                if (ModifierKeys == (Keys.Control | Keys.Alt) || TestLoginCreds())
                {
                    if (!m_alternateDomain)
                        m_iFileSureService.SetLoginInformation(domain, username, password, refreshInterval, m_bdontLoadGroups);
                    else
                        m_iFileSureService.SetLoginInformation2(domain, username, password, refreshInterval);

                    DialogResult = DialogResult.OK;
                    Close();
                }
                else
                {
                    MessageBox.Show("Login credentials are invalid. Please try again.");
                    // None keeps the dialog open so the user can correct the entries, starting
                    // from the domain field.
                    DialogResult = DialogResult.None;
                    DomainName.Focus();
                }

                HandleGrayItems();
            }
        }

        private void cbLoadGroupMembership_CheckedChanged(object sender, EventArgs e)
        {
            HandleGrayItems();
        }
    }
}
