using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp
{
    partial class EventDetailsDlg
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
            this.lvValues = new ListView { Location = new Point(12, 12), Size = new Size(460, 120), Name = "lvValues", TabIndex = 0, FullRowSelect = true, View = View.Details, HeaderStyle = ColumnHeaderStyle.None };
            this.tbDetails = new TextBox { Location = new Point(12, 138), Size = new Size(460, 150), Name = "tbDetails", TabIndex = 1, Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Vertical };
            this.bnClose = new Button { Location = new Point(394, 298), Size = new Size(78, 27), Name = "bnClose", TabIndex = 2, Text = "Close", DialogResult = DialogResult.OK };
            this.SuspendLayout();
            this.lvValues.Columns.Add("Name", 100);
            this.lvValues.Columns.Add("Value", 340);
            this.Controls.AddRange(new Control[] { this.lvValues, this.tbDetails, this.bnClose });
            // 
            // EventDetailsDlg
            // 
            this.AcceptButton = this.bnClose;
            this.CancelButton = this.bnClose;
            this.ClientSize = new Size(484, 337);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "EventDetailsDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Event Details";
            this.ResumeLayout(false);
        }

        #endregion

        private ListView lvValues;
        private TextBox tbDetails;
        private Button bnClose;
    }
}
