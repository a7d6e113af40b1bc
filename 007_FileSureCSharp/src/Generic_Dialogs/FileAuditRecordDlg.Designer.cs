using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Generic_Dialogs
{
    partial class FileAuditRecordDlg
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
            this.lvValues = new ListView { Location = new Point(12, 12), Size = new Size(560, 220), Name = "lvValues", TabIndex = 0, FullRowSelect = true, View = View.Details, HeaderStyle = ColumnHeaderStyle.None };
            this.bnClose = new Button { Location = new Point(494, 242), Size = new Size(78, 27), Name = "bnClose", TabIndex = 1, Text = "Close", DialogResult = DialogResult.OK };
            this.SuspendLayout();
            this.lvValues.Columns.Add("Name", 110);
            this.lvValues.Columns.Add("Value", 430);
            this.Controls.AddRange(new Control[] { this.lvValues, this.bnClose });
            // 
            // FileAuditRecordDlg
            // 
            this.AcceptButton = this.bnClose;
            this.CancelButton = this.bnClose;
            this.ClientSize = new Size(584, 281);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FileAuditRecordDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "File Access";
            this.ResumeLayout(false);
        }

        #endregion

        private ListView lvValues;
        private Button bnClose;
    }
}
