using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace EnterpriseMonitor.Generic_dialogs
{
    /// <summary>
    /// Shows the fields of one message, a name and a value on each line.
    /// </summary>
    public class ShowDictionaryDlg : Form
    {
        private ListView lvFields;
        private ColumnHeader chName;
        private ColumnHeader chValue;
        private Button bnClose;

        public ShowDictionaryDlg(Dictionary<string, string> dict)
        {
            InitializeComponent();
            foreach (KeyValuePair<string, string> kv in dict)
                lvFields.Items.Add(new ListViewItem(new string[] { kv.Key, kv.Value }));
        }

        private void InitializeComponent()
        {
            this.lvFields = new System.Windows.Forms.ListView();
            this.chName = new System.Windows.Forms.ColumnHeader();
            this.chValue = new System.Windows.Forms.ColumnHeader();
            this.bnClose = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lvFields
            // 
            this.lvFields.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lvFields.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.chName,
            this.chValue});
            this.lvFields.FullRowSelect = true;
            this.lvFields.Location = new System.Drawing.Point(12, 12);
            this.lvFields.Name = "lvFields";
            this.lvFields.Size = new System.Drawing.Size(460, 250);
            this.lvFields.TabIndex = 0;
            this.lvFields.View = System.Windows.Forms.View.Details;
            // 
            // chName
            // 
            this.chName.Text = "Field";
            this.chName.Width = 110;
            // 
            // chValue
            // 
            this.chValue.Text = "Value";
            this.chValue.Width = 330;
            // 
            // bnClose
            // 
            this.bnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.bnClose.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnClose.Location = new System.Drawing.Point(397, 270);
            this.bnClose.Name = "bnClose";
            this.bnClose.Size = new System.Drawing.Size(75, 23);
            this.bnClose.TabIndex = 1;
            this.bnClose.Text = "Close";
            // 
            // ShowDictionaryDlg
            // 
            this.AcceptButton = this.bnClose;
            this.CancelButton = this.bnClose;
            this.ClientSize = new System.Drawing.Size(484, 305);
            this.Controls.Add(this.lvFields);
            this.Controls.Add(this.bnClose);
            this.Name = "ShowDictionaryDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Message details";
            this.ResumeLayout(false);
        }
    }
}
