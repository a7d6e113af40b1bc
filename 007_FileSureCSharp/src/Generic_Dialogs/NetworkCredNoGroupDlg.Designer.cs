using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Generic_Dialogs
{
    partial class NetworkCredNoGroupDlg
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
            this.DomainName = new TextBox { Location = new Point(99, 12), Size = new Size(300, 20), Name = "DomainName", TabIndex = 0 };
            this.Username = new TextBox { Location = new Point(99, 38), Size = new Size(300, 20), Name = "Username", TabIndex = 1 };
            this.Password = new TextBox { Location = new Point(99, 64), Size = new Size(300, 20), Name = "Password", TabIndex = 2, UseSystemPasswordChar = true };
            this.TestLogin = new Button { Location = new Point(410, 12), Size = new Size(75, 72), Name = "TestLogin", TabIndex = 3, Text = "Test Login Credentials" };
            this.bnOK = new Button { Location = new Point(325, 98), Size = new Size(78, 27), Name = "bnOK", TabIndex = 4, Text = "OK" };
            this.bnCancel = new Button { Location = new Point(407, 98), Size = new Size(78, 27), Name = "bnCancel", TabIndex = 5, Text = "Cancel", DialogResult = DialogResult.Cancel };
            this.SuspendLayout();
            this.DomainName.TextChanged += new System.EventHandler(this.Field_TextChanged);
            this.Username.TextChanged += new System.EventHandler(this.Field_TextChanged);
            this.Password.TextChanged += new System.EventHandler(this.Field_TextChanged);
            this.TestLogin.Click += new System.EventHandler(this.TestLogin_Click);
            this.bnOK.Click += new System.EventHandler(this.bnOK_Click);
            this.Controls.Add(new Label { Location = new Point(12, 15), Size = new Size(85, 15), Text = "Domain Name:" });
            this.Controls.Add(new Label { Location = new Point(12, 41), Size = new Size(85, 15), Text = "User Name:" });
            this.Controls.Add(new Label { Location = new Point(12, 67), Size = new Size(85, 15), Text = "Password:" });
            this.Controls.AddRange(new Control[] { this.DomainName, this.Username, this.Password, this.TestLogin, this.bnOK, this.bnCancel });
            // 
            // NetworkCredNoGroupDlg
            // 
            this.AcceptButton = this.bnOK;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(497, 137);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "NetworkCredNoGroupDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Network Login Information";
            this.Load += new System.EventHandler(this.NetworkCredNoGroupDlg_Load);
            this.ResumeLayout(false);
        }

        #endregion

        private TextBox DomainName;
        private TextBox Username;
        private TextBox Password;
        private Button TestLogin;
        private Button bnOK;
        private Button bnCancel;
    }
}
