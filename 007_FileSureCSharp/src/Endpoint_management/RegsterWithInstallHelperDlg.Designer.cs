using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Endpoint_management
{
    partial class RegsterWithInstallHelperDlg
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
            this.tbServer = new TextBox { Location = new Point(12, 34), Size = new Size(360, 20), Name = "tbServer", TabIndex = 0 };
            this.bnOK = new Button { Location = new Point(212, 66), Size = new Size(78, 27), Name = "bnOK", TabIndex = 1, Text = "Register" };
            this.bnCancel = new Button { Location = new Point(294, 66), Size = new Size(78, 27), Name = "bnCancel", TabIndex = 2, Text = "Cancel", DialogResult = DialogResult.Cancel };
            this.SuspendLayout();
            this.tbServer.TextChanged += new System.EventHandler(this.tbServer_TextChanged);
            this.bnOK.Click += new System.EventHandler(this.bnOK_Click);
            this.Controls.Add(new Label { Location = new Point(12, 12), Size = new Size(360, 18), Text = "Server that workstations installed by the install helper report to:" });
            this.Controls.AddRange(new Control[] { this.tbServer, this.bnOK, this.bnCancel });
            // 
            // RegsterWithInstallHelperDlg
            // 
            this.AcceptButton = this.bnOK;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(384, 105);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "RegsterWithInstallHelperDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Install Helper";
            this.ResumeLayout(false);
        }

        #endregion

        private TextBox tbServer;
        private Button bnOK;
        private Button bnCancel;
    }
}
