using System;
using System.Windows.Forms;

namespace EnterpriseMonitor.Generic_dialogs
{
    /// <summary>
    /// Asks for one line of text.
    /// </summary>
    public class GetSingleString : Form
    {
        private Label lbEditTitle;
        private TextBox tbEditString;
        private Button bnOK;
        private Button bnCancel;

        public string DialogTitle
        {
            get { return Text; }
            set { Text = value; }
        }

        public string EditTitle
        {
            get { return lbEditTitle.Text; }
            set { lbEditTitle.Text = value; }
        }

        public string EditString
        {
            get { return tbEditString.Text; }
            set { tbEditString.Text = value; }
        }

        public GetSingleString()
        {
            InitializeComponent();
        }

        private void InitializeComponent()
        {
            this.lbEditTitle = new System.Windows.Forms.Label();
            this.tbEditString = new System.Windows.Forms.TextBox();
            this.bnOK = new System.Windows.Forms.Button();
            this.bnCancel = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lbEditTitle
            // 
            this.lbEditTitle.Location = new System.Drawing.Point(12, 9);
            this.lbEditTitle.Name = "lbEditTitle";
            this.lbEditTitle.Size = new System.Drawing.Size(268, 20);
            // 
            // tbEditString
            // 
            this.tbEditString.Location = new System.Drawing.Point(12, 32);
            this.tbEditString.Name = "tbEditString";
            this.tbEditString.Size = new System.Drawing.Size(268, 20);
            this.tbEditString.TabIndex = 0;
            // 
            // bnOK
            // 
            this.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnOK.Location = new System.Drawing.Point(124, 64);
            this.bnOK.Name = "bnOK";
            this.bnOK.Size = new System.Drawing.Size(75, 23);
            this.bnOK.TabIndex = 1;
            this.bnOK.Text = "OK";
            // 
            // bnCancel
            // 
            this.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.bnCancel.Location = new System.Drawing.Point(205, 64);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.Size = new System.Drawing.Size(75, 23);
            this.bnCancel.TabIndex = 2;
            this.bnCancel.Text = "Cancel";
            // 
            // GetSingleString
            // 
            this.AcceptButton = this.bnOK;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new System.Drawing.Size(292, 99);
            this.Controls.Add(this.lbEditTitle);
            this.Controls.Add(this.tbEditString);
            this.Controls.Add(this.bnOK);
            this.Controls.Add(this.bnCancel);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "GetSingleString";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
