using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp
{
    partial class EditEventFiltersDlg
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
            this.cbEnabled = new CheckBox { Location = new Point(12, 12), Size = new Size(300, 20), Name = "cbEnabled", TabIndex = 0, Text = "Monitor the event log" };
            this.dgvFilters = new DataGridView { Location = new Point(12, 38), Size = new Size(460, 200), Name = "dgvFilters", TabIndex = 1 };
            this.bnOK = new Button { Location = new Point(312, 248), Size = new Size(78, 27), Name = "bnOK", TabIndex = 2, Text = "OK", DialogResult = DialogResult.OK };
            this.bnCancel = new Button { Location = new Point(394, 248), Size = new Size(78, 27), Name = "bnCancel", TabIndex = 3, Text = "Cancel", DialogResult = DialogResult.Cancel };
            this.SuspendLayout();
            this.Controls.AddRange(new Control[] { this.cbEnabled, this.dgvFilters, this.bnOK, this.bnCancel });
            // 
            // EditEventFiltersDlg
            // 
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(484, 287);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "EditEventFiltersDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Event Log Monitoring";
            this.ResumeLayout(false);
        }

        #endregion

        private CheckBox cbEnabled;
        private DataGridView dgvFilters;
        private Button bnOK;
        private Button bnCancel;
    }
}
