using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Wizards
{
    partial class ExportToMDBWizard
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
            this.nudDays = new NumericUpDown { Location = new Point(150, 48), Size = new Size(70, 20), Name = "nudDays", TabIndex = 0, Minimum = 1, Maximum = 3650, Value = 7 };
            this.rbThisMachine = new RadioButton { Location = new Point(12, 78), Size = new Size(300, 20), Name = "rbThisMachine", TabIndex = 1, Text = "This machine" };
            this.rbAllMachines = new RadioButton { Location = new Point(12, 100), Size = new Size(300, 20), Name = "rbAllMachines", TabIndex = 2, Text = "This machine and the managed workstations" };
            this.bnFinish = new Button { Location = new Point(224, 132), Size = new Size(78, 27), Name = "bnFinish", TabIndex = 3, Text = "Export" };
            this.bnCancel = new Button { Location = new Point(306, 132), Size = new Size(78, 27), Name = "bnCancel", TabIndex = 4, Text = "Cancel", DialogResult = DialogResult.Cancel };
            this.SuspendLayout();
            this.bnFinish.Click += new System.EventHandler(this.bnFinish_Click);
            this.Controls.Add(new Label { Location = new Point(12, 12), Size = new Size(370, 30), Text = "Export the recorded file activity to an Access database on the desktop." });
            this.Controls.Add(new Label { Location = new Point(12, 51), Size = new Size(135, 15), Text = "Activity of the last (days):" });
            this.Controls.AddRange(new Control[] { this.nudDays, this.rbThisMachine, this.rbAllMachines, this.bnFinish, this.bnCancel });
            // 
            // ExportToMDBWizard
            // 
            this.AcceptButton = this.bnFinish;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(396, 171);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "ExportToMDBWizard";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Export to Access";
            this.ResumeLayout(false);
        }

        #endregion

        private NumericUpDown nudDays;
        private RadioButton rbThisMachine;
        private RadioButton rbAllMachines;
        private Button bnFinish;
        private Button bnCancel;
    }
}
