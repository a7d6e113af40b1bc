using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Alert_dialogs
{
    partial class EmailAlertDlg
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
            this.cbSummary = new ComboBox { Location = new Point(130, 12), Size = new Size(300, 21), Name = "cbSummary", TabIndex = 0 };
            this.tbMachines = new TextBox { Location = new Point(130, 39), Size = new Size(300, 20), Name = "tbMachines", TabIndex = 1 };
            this.nudThreshold = new NumericUpDown { Location = new Point(130, 65), Size = new Size(80, 20), Name = "nudThreshold", TabIndex = 2, Minimum = 1, Maximum = 100000 };
            this.nudStormLimit = new NumericUpDown { Location = new Point(350, 65), Size = new Size(80, 20), Name = "nudStormLimit", TabIndex = 3, Minimum = 1, Maximum = 100000 };
            this.tbEmailTo = new TextBox { Location = new Point(130, 91), Size = new Size(300, 20), Name = "tbEmailTo", TabIndex = 4 };
            this.tbSubject = new TextBox { Location = new Point(130, 117), Size = new Size(300, 20), Name = "tbSubject", TabIndex = 5 };
            this.tbBody = new TextBox { Location = new Point(130, 143), Size = new Size(300, 80), Name = "tbBody", TabIndex = 6, Multiline = true, ScrollBars = ScrollBars.Vertical };
            this.cbEnabled = new CheckBox { Location = new Point(130, 229), Size = new Size(200, 20), Name = "cbEnabled", TabIndex = 7, Text = "Alert enabled" };
            this.bnOK = new Button { Location = new Point(270, 258), Size = new Size(78, 27), Name = "bnOK", TabIndex = 8, Text = "OK" };
            this.bnCancel = new Button { Location = new Point(352, 258), Size = new Size(78, 27), Name = "bnCancel", TabIndex = 9, Text = "Cancel", DialogResult = DialogResult.Cancel };
            this.SuspendLayout();
            this.cbSummary.TextChanged += new System.EventHandler(this.Field_Changed);
            this.tbEmailTo.TextChanged += new System.EventHandler(this.Field_Changed);
            this.bnOK.Click += new System.EventHandler(this.bnOK_Click);
            string[] labels = { "Summary:", "Machines (;):", "Threshold:", "E-mail to:", "Subject:", "Message:" };
            int[] rows = { 15, 42, 68, 94, 120, 146 };
            for (int i = 0; i < labels.Length; i++)
                this.Controls.Add(new Label { Location = new Point(12, rows[i]), Size = new Size(115, 15), Text = labels[i] });
            this.Controls.Add(new Label { Location = new Point(230, 68), Size = new Size(115, 15), Text = "Mails at most:" });
            this.Controls.AddRange(new Control[] { this.cbSummary, this.tbMachines, this.nudThreshold, this.nudStormLimit, this.tbEmailTo, this.tbSubject, this.tbBody, this.cbEnabled, this.bnOK, this.bnCancel });
            // 
            // EmailAlertDlg
            // 
            this.AcceptButton = this.bnOK;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(444, 297);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "EmailAlertDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "E-mail Alert";
            this.Load += new System.EventHandler(this.EmailAlertDlg_Load);
            this.ResumeLayout(false);
        }

        #endregion

        private ComboBox cbSummary;
        private TextBox tbMachines;
        private NumericUpDown nudThreshold;
        private NumericUpDown nudStormLimit;
        private TextBox tbEmailTo;
        private TextBox tbSubject;
        private TextBox tbBody;
        private CheckBox cbEnabled;
        private Button bnOK;
        private Button bnCancel;
    }
}
