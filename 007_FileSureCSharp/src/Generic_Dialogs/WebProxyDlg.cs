/*
 * Loads the proxy settings from the product's registry key into the form on Load and writes them
 * back when OK is clicked. Cancel writes nothing. The address and port boxes are enabled only
 * while the proxy box is ticked.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using FileSureCommon;
using Microsoft.Win32;

namespace FileSureCSharp.Generic_Dialogs
{
    /// <summary>
    /// Edits the web proxy the product uses for licensing and downloads: the settings ProxyEnabled
    /// ("True"/"False"), ProxyAddress and ProxyPort (a DWORD), which GetHttpProxy and the
    /// configuration report read.
    /// </summary>
    public class WebProxyDlg : Form
    {
        private CheckBox cbProxyEnabled;
        private Label lblAddress;
        private TextBox tbAddress;
        private Label lblPort;
        private NumericUpDown nudPort;
        private Button bnOK;
        private Button bnCancel;

        public WebProxyDlg()
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                InitializeComponent();
            }
        }

        private void WebProxyDlg_Load(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                using (RegistryKey key = FileSureConfiguration.GetFileSureKey())
                {
                    // Absent values read as enabled, an empty address and port 0.
                    cbProxyEnabled.Checked = (string)key.GetValue("ProxyEnabled", "True") == "True";
                    tbAddress.Text = (string)key.GetValue("ProxyAddress", "");
                    // The value is clamped because assigning a Value outside the control's 0–65535
                    // range throws. For example, a stored 70000 shows as 65535.
                    nudPort.Value = Math.Max(0, Math.Min(65535, Convert.ToInt32(key.GetValue("ProxyPort", 0))));
                }
                // This call is needed when the stored setting is False: the box starts unticked,
                // so no CheckedChanged fires to grey the fields.
                HandleGreyItems();
            }
        }

        private void HandleGreyItems()
        {
            tbAddress.Enabled = cbProxyEnabled.Checked;
            nudPort.Enabled = cbProxyEnabled.Checked;
        }

        private void cbProxyEnabled_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void bnOK_Click(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                using (RegistryKey key = FileSureConfiguration.GetFileSureKey())
                {
                    // This handler runs before the form closes on bnOK's DialogResult, so the
                    // values are saved first.
                    key.SetValue("ProxyEnabled", cbProxyEnabled.Checked ? "True" : "False");
                    key.SetValue("ProxyAddress", tbAddress.Text.Trim());
                    // The port is written as a DWORD, which Load reads back through
                    // Convert.ToInt32.
                    key.SetValue("ProxyPort", (int)nudPort.Value, RegistryValueKind.DWord);
                }
            }
        }

        private void InitializeComponent()
        {
            this.cbProxyEnabled = new CheckBox();
            this.lblAddress = new Label();
            this.tbAddress = new TextBox();
            this.lblPort = new Label();
            this.nudPort = new NumericUpDown();
            this.bnOK = new Button();
            this.bnCancel = new Button();
            ((System.ComponentModel.ISupportInitialize)(this.nudPort)).BeginInit();
            this.SuspendLayout();
            this.cbProxyEnabled.AutoSize = true;
            this.cbProxyEnabled.Location = new Point(12, 12);
            this.cbProxyEnabled.Name = "cbProxyEnabled";
            this.cbProxyEnabled.Text = "Use a web proxy";
            this.cbProxyEnabled.CheckedChanged += new EventHandler(this.cbProxyEnabled_CheckedChanged);
            this.lblAddress.AutoSize = true;
            this.lblAddress.Location = new Point(12, 44);
            this.lblAddress.Name = "lblAddress";
            this.lblAddress.Text = "Address:";
            this.tbAddress.Location = new Point(80, 41);
            this.tbAddress.Size = new Size(220, 20);
            this.tbAddress.Name = "tbAddress";
            this.lblPort.AutoSize = true;
            this.lblPort.Location = new Point(12, 72);
            this.lblPort.Name = "lblPort";
            this.lblPort.Text = "Port:";
            this.nudPort.Location = new Point(80, 69);
            this.nudPort.Maximum = 65535;
            this.nudPort.Size = new Size(80, 20);
            this.nudPort.Name = "nudPort";
            this.bnOK.DialogResult = DialogResult.OK;
            this.bnOK.Location = new Point(144, 104);
            this.bnOK.Size = new Size(75, 23);
            this.bnOK.Name = "bnOK";
            this.bnOK.Text = "OK";
            this.bnOK.Click += new EventHandler(this.bnOK_Click);
            this.bnCancel.DialogResult = DialogResult.Cancel;
            this.bnCancel.Location = new Point(225, 104);
            this.bnCancel.Size = new Size(75, 23);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.Text = "Cancel";
            this.AcceptButton = this.bnOK;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(312, 139);
            this.Controls.AddRange(new Control[] { this.cbProxyEnabled, this.lblAddress, this.tbAddress, this.lblPort, this.nudPort, this.bnOK, this.bnCancel });
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "WebProxyDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Web proxy";
            this.Load += new EventHandler(this.WebProxyDlg_Load);
            ((System.ComponentModel.ISupportInitialize)(this.nudPort)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
