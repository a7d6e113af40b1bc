using System;
using System.Windows.Forms;
using FileSureCommon;
using Utility;

namespace FileSureCSharp.Endpoint_management
{
    /// <summary>
    /// Registers this server with the install helper: the server that workstations installed through
    /// the helper report to, kept in the setting InstallHelperServer.
    /// </summary>
    public partial class RegsterWithInstallHelperDlg : Form
    {
        public RegsterWithInstallHelperDlg()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                InitializeComponent();
                tbServer.Text = FileSureConfiguration.GetStringValue("InstallHelperServer", Environment.MachineName);
            }
        }

        private void tbServer_TextChanged(object sender, EventArgs e)
        {
            bnOK.Enabled = tbServer.Text.Trim().Length > 0;
        }

        private void bnOK_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                FileSureConfiguration.SetStringValue("InstallHelperServer", tbServer.Text.Trim());
                DialogResult = DialogResult.OK;
                Close();
            }
        }
    }
}
