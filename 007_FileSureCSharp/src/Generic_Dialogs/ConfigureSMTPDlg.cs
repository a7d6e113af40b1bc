using System;
using System.Windows.Forms;
using FileSureCommon;
using Microsoft.Win32;
using Utility;

namespace FileSureCSharp.Generic_Dialogs
{
    /// <summary>
    /// The mail server the product sends through: the SMTP values under the product key that
    /// SMTPPool.GetMailSetup reads. OK writes them and returns DialogResult.OK.
    /// </summary>
    public partial class ConfigureSMTPDlg : Form
    {
        public ConfigureSMTPDlg()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                InitializeComponent();
            }
        }

        private void ConfigureSMTPDlg_Load(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                string server = "";
                int port = 25;
                string from = "";
                string user = "";
                string password = "";
                string domain = "";
                bool ssl = false;
                SMTPPool.GetMailSetup(FileSureConfiguration.ProductKeyName(), ref server, ref port, ref from, ref user, ref password, ref domain, ref ssl);

                tbServer.Text = server;
                nudPort.Value = Math.Max(nudPort.Minimum, Math.Min(nudPort.Maximum, port));
                tbFrom.Text = from;
                tbUser.Text = user;
                tbPassword.Text = password;
                tbDomain.Text = domain;
                cbSSL.Checked = ssl;
                HandleGreyItems();
            }
        }

        private void HandleGreyItems()
        {
            bnOK.Enabled = tbServer.Text.Trim().Length > 1 && tbFrom.Text.Trim().Length > 0;
        }

        private void tbServer_TextChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void bnOK_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                using (RegistryKey key = Registry.LocalMachine.CreateSubKey(FileSureConfiguration.ProductKeyName()))
                {
                    key.SetValue("SMTPServer", tbServer.Text.Trim());
                    key.SetValue("SMTPPort", (int)nudPort.Value, RegistryValueKind.DWord);
                    key.SetValue("SMTPFrom", tbFrom.Text.Trim());
                    key.SetValue("SMTPUser", tbUser.Text.Trim());
                    key.SetValue("SMTPPassword", tbPassword.Text);
                    key.SetValue("SMTPDomain", tbDomain.Text.Trim());
                    key.SetValue("SMTPUseSSL", cbSSL.Checked ? 1 : 0, RegistryValueKind.DWord);
                }
                DialogResult = DialogResult.OK;
                Close();
            }
        }
    }
}
