using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Generic_Dialogs
{
    partial class TimeSlotsDlg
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
            this.dgvSlots = new DataGridView { Location = new Point(12, 12), Size = new Size(780, 200), Name = "dgvSlots", TabIndex = 0, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false, AllowUserToResizeColumns = false, AllowUserToResizeRows = false, RowHeadersWidth = 50, ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing, ScrollBars = ScrollBars.None, MultiSelect = false };
            this.bnClear = new Button { Location = new Point(12, 222), Size = new Size(78, 27), Name = "bnClear", TabIndex = 1, Text = "Clear all" };
            this.bnOK = new Button { Location = new Point(632, 222), Size = new Size(78, 27), Name = "bnOK", TabIndex = 2, Text = "OK", DialogResult = DialogResult.OK };
            this.bnCancel = new Button { Location = new Point(714, 222), Size = new Size(78, 27), Name = "bnCancel", TabIndex = 3, Text = "Cancel", DialogResult = DialogResult.Cancel };
            this.SuspendLayout();
            this.dgvSlots.CellClick += new DataGridViewCellEventHandler(this.dgvSlots_CellClick);
            this.bnClear.Click += new System.EventHandler(this.bnClear_Click);
            this.Controls.AddRange(new Control[] { this.dgvSlots, this.bnClear, this.bnOK, this.bnCancel });
            // 
            // TimeSlotsDlg
            // 
            this.AcceptButton = this.bnOK;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(804, 261);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "TimeSlotsDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Blackout Times";
            this.ResumeLayout(false);
        }

        #endregion

        private DataGridView dgvSlots;
        private Button bnClear;
        private Button bnOK;
        private Button bnCancel;
    }
}
