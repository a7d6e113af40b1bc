using System;
using System.Windows.Forms;

namespace EnterpriseMonitor
{
    /// <summary>
    /// Asks for the name of a new view and the message list it reads from.
    /// </summary>
    public class PickLogSourceDlg : Form
    {
        private Label lbName;
        private TextBox tbName;
        private Label lbSource;
        private ComboBox cbSource;
        private Button bnOK;
        private Button bnCancel;

        public string ViewName
        {
            get { return tbName.Text; }
            set { tbName.Text = value; }
        }

        public ViewLogType LogSource
        {
            get { return (ViewLogType)cbSource.SelectedItem; }
            set { cbSource.SelectedItem = value; }
        }

        public PickLogSourceDlg()
        {
            InitializeComponent();
            foreach (ViewLogType lt in Enum.GetValues(typeof(ViewLogType)))
                cbSource.Items.Add(lt);
            cbSource.SelectedIndex = 0;
        }

        private void InitializeComponent()
        {
            this.lbName = new System.Windows.Forms.Label();
            this.tbName = new System.Windows.Forms.TextBox();
            this.lbSource = new System.Windows.Forms.Label();
            this.cbSource = new System.Windows.Forms.ComboBox();
            this.bnOK = new System.Windows.Forms.Button();
            this.bnCancel = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lbName
            // 
            this.lbName.AutoSize = true;
            this.lbName.Location = new System.Drawing.Point(12, 15);
            this.lbName.Name = "lbName";
            this.lbName.Text = "View name:";
            // 
            // tbName
            // 
            this.tbName.Location = new System.Drawing.Point(100, 12);
            this.tbName.Name = "tbName";
            this.tbName.Size = new System.Drawing.Size(180, 20);
            this.tbName.TabIndex = 0;
            this.tbName.Text = "New view";
            // 
            // lbSource
            // 
            this.lbSource.AutoSize = true;
            this.lbSource.Location = new System.Drawing.Point(12, 44);
            this.lbSource.Name = "lbSource";
            this.lbSource.Text = "Messages from:";
            // 
            // cbSource
            // 
            this.cbSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbSource.Location = new System.Drawing.Point(100, 41);
            this.cbSource.Name = "cbSource";
            this.cbSource.Size = new System.Drawing.Size(180, 21);
            this.cbSource.TabIndex = 1;
            // 
            // bnOK
            // 
            this.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnOK.Location = new System.Drawing.Point(124, 76);
            this.bnOK.Name = "bnOK";
            this.bnOK.Size = new System.Drawing.Size(75, 23);
            this.bnOK.TabIndex = 2;
            this.bnOK.Text = "OK";
            // 
            // bnCancel
            // 
            this.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.bnCancel.Location = new System.Drawing.Point(205, 76);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.Size = new System.Drawing.Size(75, 23);
            this.bnCancel.TabIndex = 3;
            this.bnCancel.Text = "Cancel";
            // 
            // PickLogSourceDlg
            // 
            this.AcceptButton = this.bnOK;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new System.Drawing.Size(292, 111);
            this.Controls.Add(this.lbName);
            this.Controls.Add(this.tbName);
            this.Controls.Add(this.lbSource);
            this.Controls.Add(this.cbSource);
            this.Controls.Add(this.bnOK);
            this.Controls.Add(this.bnCancel);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "PickLogSourceDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "New View";
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
