using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Generic_Dialogs
{
    partial class ConfigureSMTPDlg
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.tbServer = new TextBox { Location = new Point(130, 12), Size = new Size(250, 20), Name = "tbServer", TabIndex = 0 };
            this.nudPort = new NumericUpDown { Location = new Point(130, 38), Size = new Size(80, 20), Name = "nudPort", TabIndex = 1, Minimum = 1, Maximum = 65535, Value = 25 };
            this.cbSSL = new CheckBox { Location = new Point(230, 38), Size = new Size(150, 20), Name = "cbSSL", TabIndex = 2, Text = "Use SSL" };
            this.tbFrom = new TextBox { Location = new Point(130, 64), Size = new Size(250, 20), Name = "tbFrom", TabIndex = 3 };
            this.tbUser = new TextBox { Location = new Point(130, 90), Size = new Size(250, 20), Name = "tbUser", TabIndex = 4 };
            this.tbPassword = new TextBox { Location = new Point(130, 116), Size = new Size(250, 20), Name = "tbPassword", TabIndex = 5, UseSystemPasswordChar = true };
            this.tbDomain = new TextBox { Location = new Point(130, 142), Size = new Size(250, 20), Name = "tbDomain", TabIndex = 6 };
            this.bnOK = new Button { Location = new Point(220, 178), Size = new Size(78, 27), Name = "bnOK", TabIndex = 7, Text = "OK" };
            this.bnCancel = new Button { Location = new Point(302, 178), Size = new Size(78, 27), Name = "bnCancel", TabIndex = 8, Text = "Cancel", DialogResult = DialogResult.Cancel };
            this.SuspendLayout();
            this.tbServer.TextChanged += new System.EventHandler(this.tbServer_TextChanged);
            this.tbFrom.TextChanged += new System.EventHandler(this.tbServer_TextChanged);
            this.bnOK.Click += new System.EventHandler(this.bnOK_Click);
            string[] labels = { "SMTP server:", "Port:", "Sender address:", "User name:", "Password:", "Domain:" };
            int[] rows = { 15, 41, 67, 93, 119, 145 };
            for (int i = 0; i < labels.Length; i++)
                this.Controls.Add(new Label { Location = new Point(12, rows[i]), Size = new Size(115, 15), Text = labels[i] });
            this.Controls.AddRange(new Control[] { this.tbServer, this.nudPort, this.cbSSL, this.tbFrom, this.tbUser, this.tbPassword, this.tbDomain, this.bnOK, this.bnCancel });
            // 
            // ConfigureSMTPDlg
            // 
            this.AcceptButton = this.bnOK;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(394, 217);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "ConfigureSMTPDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "E-mail (SMTP) Settings";
            this.Load += new System.EventHandler(this.ConfigureSMTPDlg_Load);
            this.ResumeLayout(false);
        }

        #endregion

        private TextBox tbServer;
        private NumericUpDown nudPort;
        private CheckBox cbSSL;
        private TextBox tbFrom;
        private TextBox tbUser;
        private TextBox tbPassword;
        private TextBox tbDomain;
        private Button bnOK;
        private Button bnCancel;
    }
}
