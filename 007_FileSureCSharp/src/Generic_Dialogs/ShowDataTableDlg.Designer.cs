using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Generic_Dialogs
{
    partial class ShowDataTableDlg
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
            this.dgvTable = new DataGridView { Dock = DockStyle.Fill, Name = "dgvTable", TabIndex = 0, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false };
            this.bnClose = new Button { Dock = DockStyle.Bottom, Height = 27, Name = "bnClose", TabIndex = 1, Text = "Close", DialogResult = DialogResult.OK };
            this.SuspendLayout();
            this.Controls.Add(this.dgvTable);
            this.Controls.Add(this.bnClose);
            // 
            // ShowDataTableDlg
            // 
            this.CancelButton = this.bnClose;
            this.ClientSize = new Size(700, 450);
            this.Name = "ShowDataTableDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.ResumeLayout(false);
        }

        #endregion

        private DataGridView dgvTable;
        private Button bnClose;
    }
}
