using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Wizards
{
    partial class LockDownAFileWizardDlg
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
            this.tbFile = new TextBox { Location = new Point(100, 74), Size = new Size(300, 20), Name = "tbFile", TabIndex = 1 };
            this.bnBrowse = new Button { Location = new Point(404, 72), Size = new Size(30, 23), Name = "bnBrowse", TabIndex = 2, Text = "..." };
            this.bnFinish = new Button { Location = new Point(274, 110), Size = new Size(78, 27), Name = "bnFinish", TabIndex = 3, Text = "Finish" };
            this.bnCancel = new Button { Location = new Point(356, 110), Size = new Size(78, 27), Name = "bnCancel", TabIndex = 4, Text = "Cancel", DialogResult = DialogResult.Cancel };
            this.SuspendLayout();
            this.tbRuleName.TextChanged += new System.EventHandler(this.Field_TextChanged);
            this.tbFile.TextChanged += new System.EventHandler(this.Field_TextChanged);
            this.bnBrowse.Click += new System.EventHandler(this.bnBrowse_Click);
            this.bnFinish.Click += new System.EventHandler(this.bnFinish_Click);
            this.Controls.Add(new Label { Location = new Point(12, 12), Size = new Size(420, 30), Text = "Nobody may change, rename or delete the file, or change its permissions." });
            this.Controls.Add(new Label { Location = new Point(12, 51), Size = new Size(85, 15), Text = "Rule name:" });
            this.Controls.Add(new Label { Location = new Point(12, 77), Size = new Size(85, 15), Text = "File:" });
            this.Controls.AddRange(new Control[] { this.tbRuleName, this.tbFile, this.bnBrowse, this.bnFinish, this.bnCancel });
            // 
            // LockDownAFileWizardDlg
            // 
            this.AcceptButton = this.bnFinish;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(446, 149);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "LockDownAFileWizardDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Lock Down a File";
            this.ResumeLayout(false);
        }

        #endregion

        private TextBox tbRuleName;
        private TextBox tbFile;
        private Button bnBrowse;
        private Button bnFinish;
        private Button bnCancel;
    }
}
