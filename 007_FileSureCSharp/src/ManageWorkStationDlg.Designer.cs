using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp
{
    partial class ManageWorkStationDlg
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
            this.lbMachines = new ListBox { Location = new Point(12, 12), Size = new Size(300, 200), Name = "lbMachines", TabIndex = 0, Sorted = true };
            this.bnRemove = new Button { Location = new Point(320, 12), Size = new Size(78, 27), Name = "bnRemove", TabIndex = 1, Text = "Remove" };
            this.tbMachine = new TextBox { Location = new Point(12, 220), Size = new Size(300, 20), Name = "tbMachine", TabIndex = 2 };
            this.bnAdd = new Button { Location = new Point(320, 216), Size = new Size(78, 27), Name = "bnAdd", TabIndex = 3, Text = "Add" };
            this.lbLimit = new Label { Location = new Point(12, 250), Size = new Size(300, 18), Name = "lbLimit" };
            this.bnOK = new Button { Location = new Point(238, 276), Size = new Size(78, 27), Name = "bnOK", TabIndex = 4, Text = "OK" };
            this.bnCancel = new Button { Location = new Point(320, 276), Size = new Size(78, 27), Name = "bnCancel", TabIndex = 5, Text = "Cancel", DialogResult = DialogResult.Cancel };
            this.SuspendLayout();
            this.lbMachines.SelectedIndexChanged += new System.EventHandler(this.lbMachines_SelectedIndexChanged);
            this.tbMachine.TextChanged += new System.EventHandler(this.tbMachine_TextChanged);
            this.bnAdd.Click += new System.EventHandler(this.bnAdd_Click);
            this.bnRemove.Click += new System.EventHandler(this.bnRemove_Click);
            this.bnOK.Click += new System.EventHandler(this.bnOK_Click);
            this.Controls.AddRange(new Control[] { this.lbMachines, this.bnRemove, this.tbMachine, this.bnAdd, this.lbLimit, this.bnOK, this.bnCancel });
            // 
            // ManageWorkStationDlg
            // 
            this.AcceptButton = this.bnOK;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(410, 315);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "ManageWorkStationDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Manage Workstations";
            this.ResumeLayout(false);
        }

        #endregion

        private ListBox lbMachines;
        private Button bnRemove;
        private TextBox tbMachine;
        private Button bnAdd;
        private Label lbLimit;
        private Button bnOK;
        private Button bnCancel;
    }
}
