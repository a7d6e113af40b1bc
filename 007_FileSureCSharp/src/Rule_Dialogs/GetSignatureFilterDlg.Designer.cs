using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Rule_Dialogs
{
    partial class GetSignatureFilterDlg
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
            this.tbName = new TextBox { Location = new Point(90, 12), Size = new Size(300, 20), Name = "tbName", TabIndex = 0 };
            this.tbSignature = new TextBox { Location = new Point(90, 38), Size = new Size(300, 20), Name = "tbSignature", TabIndex = 1 };
            this.rbInclude = new RadioButton { Location = new Point(90, 64), Size = new Size(100, 20), Name = "rbInclude", TabIndex = 2, Text = "Include" };
            this.rbExclude = new RadioButton { Location = new Point(200, 64), Size = new Size(100, 20), Name = "rbExclude", TabIndex = 3, Text = "Exclude" };
            this.bnOK = new Button { Location = new Point(230, 94), Size = new Size(78, 27), Name = "bnOK", TabIndex = 4, Text = "OK" };
            this.bnCancel = new Button { Location = new Point(312, 94), Size = new Size(78, 27), Name = "bnCancel", TabIndex = 5, Text = "Cancel", DialogResult = DialogResult.Cancel };
            this.SuspendLayout();
            this.tbName.TextChanged += new System.EventHandler(this.Field_TextChanged);
            this.tbSignature.TextChanged += new System.EventHandler(this.Field_TextChanged);
            this.bnOK.Click += new System.EventHandler(this.bnOK_Click);
            this.Controls.Add(new Label { Location = new Point(12, 15), Size = new Size(75, 15), Text = "Name:" });
            this.Controls.Add(new Label { Location = new Point(12, 41), Size = new Size(75, 15), Text = "Signature:" });
            this.Controls.AddRange(new Control[] { this.tbName, this.tbSignature, this.rbInclude, this.rbExclude, this.bnOK, this.bnCancel });
            // 
            // GetSignatureFilterDlg
            // 
            this.AcceptButton = this.bnOK;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(402, 133);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "GetSignatureFilterDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Signature Filter";
            this.ResumeLayout(false);
        }

        #endregion

        private TextBox tbName;
        private TextBox tbSignature;
        private RadioButton rbInclude;
        private RadioButton rbExclude;
        private Button bnOK;
        private Button bnCancel;
    }
}
