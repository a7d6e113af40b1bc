using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Rule_Dialogs
{
    partial class GetSizeDlg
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
            this.cbCompare = new ComboBox { Location = new Point(90, 12), Size = new Size(120, 21), Name = "cbCompare", TabIndex = 0, DropDownStyle = ComboBoxStyle.DropDownList };
            this.nudSize = new NumericUpDown { Location = new Point(216, 12), Size = new Size(140, 20), Name = "nudSize", TabIndex = 1, Maximum = decimal.MaxValue, ThousandsSeparator = true };
            this.rbInclude = new RadioButton { Location = new Point(90, 40), Size = new Size(100, 20), Name = "rbInclude", TabIndex = 2, Text = "Include" };
            this.rbExclude = new RadioButton { Location = new Point(200, 40), Size = new Size(100, 20), Name = "rbExclude", TabIndex = 3, Text = "Exclude" };
            this.bnOK = new Button { Location = new Point(196, 70), Size = new Size(78, 27), Name = "bnOK", TabIndex = 4, Text = "OK" };
            this.bnCancel = new Button { Location = new Point(278, 70), Size = new Size(78, 27), Name = "bnCancel", TabIndex = 5, Text = "Cancel", DialogResult = DialogResult.Cancel };
            this.SuspendLayout();
            this.cbCompare.Items.AddRange(new object[] { "less than", "equal to", "greater than" });
            this.bnOK.Click += new System.EventHandler(this.bnOK_Click);
            this.Controls.Add(new Label { Location = new Point(12, 15), Size = new Size(75, 15), Text = "File size:" });
            this.Controls.Add(new Label { Location = new Point(360, 15), Size = new Size(40, 15), Text = "bytes" });
            this.Controls.AddRange(new Control[] { this.cbCompare, this.nudSize, this.rbInclude, this.rbExclude, this.bnOK, this.bnCancel });
            // 
            // GetSizeDlg
            // 
            this.AcceptButton = this.bnOK;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(404, 109);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "GetSizeDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Size Filter";
            this.ResumeLayout(false);
        }

        #endregion

        private ComboBox cbCompare;
        private NumericUpDown nudSize;
        private RadioButton rbInclude;
        private RadioButton rbExclude;
        private Button bnOK;
        private Button bnCancel;
    }
}
