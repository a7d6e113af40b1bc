using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Wizards
{
    partial class ProtectIPWizardDlg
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
            this.tbRuleName = new TextBox { Location = new Point(110, 48), Size = new Size(300, 20), Name = "tbRuleName", TabIndex = 0 };
            this.tbFolder = new TextBox { Location = new Point(110, 74), Size = new Size(300, 20), Name = "tbFolder", TabIndex = 1 };
            this.bnBrowse = new Button { Location = new Point(414, 72), Size = new Size(30, 23), Name = "bnBrowse", TabIndex = 2, Text = "..." };
            this.tbTrustedUsers = new TextBox { Location = new Point(110, 100), Size = new Size(300, 20), Name = "tbTrustedUsers", TabIndex = 3 };
            this.bnFinish = new Button { Location = new Point(284, 136), Size = new Size(78, 27), Name = "bnFinish", TabIndex = 4, Text = "Finish" };
            this.bnCancel = new Button { Location = new Point(366, 136), Size = new Size(78, 27), Name = "bnCancel", TabIndex = 5, Text = "Cancel", DialogResult = DialogResult.Cancel };
            this.SuspendLayout();
            this.tbRuleName.TextChanged += new System.EventHandler(this.Field_TextChanged);
            this.tbFolder.TextChanged += new System.EventHandler(this.Field_TextChanged);
            this.bnBrowse.Click += new System.EventHandler(this.bnBrowse_Click);
            this.bnFinish.Click += new System.EventHandler(this.bnFinish_Click);
            this.Controls.Add(new Label { Location = new Point(12, 12), Size = new Size(430, 30), Text = "Only the trusted users may open, read or move the files of the folder that holds your intellectual property." });
            this.Controls.Add(new Label { Location = new Point(12, 51), Size = new Size(95, 15), Text = "Rule name:" });
            this.Controls.Add(new Label { Location = new Point(12, 77), Size = new Size(95, 15), Text = "Folder:" });
            this.Controls.Add(new Label { Location = new Point(12, 103), Size = new Size(95, 15), Text = "Trusted users (;):" });
            this.Controls.AddRange(new Control[] { this.tbRuleName, this.tbFolder, this.bnBrowse, this.tbTrustedUsers, this.bnFinish, this.bnCancel });
            // 
            // ProtectIPWizardDlg
            // 
            this.AcceptButton = this.bnFinish;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(456, 175);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "ProtectIPWizardDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Stop File Theft";
            this.ResumeLayout(false);
        }

        #endregion

        private TextBox tbRuleName;
        private TextBox tbFolder;
        private Button bnBrowse;
        private TextBox tbTrustedUsers;
        private Button bnFinish;
        private Button bnCancel;
    }
}
