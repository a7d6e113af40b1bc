using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Wizards
{
    partial class RecordAUsersActivityWizardDlg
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
            this.tbRuleName = new TextBox { Location = new Point(100, 48), Size = new Size(300, 20), Name = "tbRuleName", TabIndex = 0 };
            this.cbUser = new ComboBox { Location = new Point(100, 74), Size = new Size(300, 21), Name = "cbUser", TabIndex = 1, Sorted = true };
            this.bnFinish = new Button { Location = new Point(240, 110), Size = new Size(78, 27), Name = "bnFinish", TabIndex = 2, Text = "Finish" };
            this.bnCancel = new Button { Location = new Point(322, 110), Size = new Size(78, 27), Name = "bnCancel", TabIndex = 3, Text = "Cancel", DialogResult = DialogResult.Cancel };
            this.SuspendLayout();
            this.tbRuleName.TextChanged += new System.EventHandler(this.Field_TextChanged);
            this.cbUser.TextChanged += new System.EventHandler(this.Field_TextChanged);
            this.bnFinish.Click += new System.EventHandler(this.bnFinish_Click);
            this.Controls.Add(new Label { Location = new Point(12, 12), Size = new Size(390, 30), Text = "Record every file a user opens, creates, renames or deletes. Pick the user (domain\\user, wildcards allowed)." });
            this.Controls.Add(new Label { Location = new Point(12, 51), Size = new Size(85, 15), Text = "Rule name:" });
            this.Controls.Add(new Label { Location = new Point(12, 77), Size = new Size(85, 15), Text = "User:" });
            this.Controls.AddRange(new Control[] { this.tbRuleName, this.cbUser, this.bnFinish, this.bnCancel });
            // 
            // RecordAUsersActivityWizardDlg
            // 
            this.AcceptButton = this.bnFinish;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(414, 149);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "RecordAUsersActivityWizardDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Watch a User's Activity";
            this.ResumeLayout(false);
        }

        #endregion

        private TextBox tbRuleName;
        private ComboBox cbUser;
        private Button bnFinish;
        private Button bnCancel;
    }
}
