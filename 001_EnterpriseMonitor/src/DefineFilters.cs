/*
 * Edits one view's name, icon and condition rows for the caller, which sets FilterSet,
 * SmallImages, ImageIndex and FilterName before showing the dialog and reads them back after OK.
 * The conditions exist only as rows in flpConditions, and the FilterSet getter rebuilds a
 * FilterSetOr from those rows on every read. The requested icon is kept in m_imageIndex, so
 * ImageIndex and SmallImages can be set in either order.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Utility;

namespace EnterpriseMonitor
{
    /// <summary>
    /// Dialog that defines a view: its name, its icon and its filter conditions, any one of which
    /// lets a message into the view.
    /// </summary>
    public class DefineFilters : Form
    {
        List<String> m_fields;
        /// <summary>
        /// Holds the requested icon even when no list item exists for it yet; the SmallImages
        /// setter applies it again after filling the list.
        /// </summary>
        int m_imageIndex;

        private Label lbName;
        private TextBox tbName;
        private Label lbConditions;
        private FlowLayoutPanel flpConditions;
        private Button bnAddCondition;
        private Button bnPasteCondition;
        private Label lbIcon;
        private ListView lvIcons;
        private Button bnOK;
        private Button bnCancel;

        /// <summary>
        /// Rows with no criteria are left out, so a view with none lets every message in.
        /// </summary>
        public FilterSetOr FilterSet
        {
            get
            {
                FilterSetOr fso = new FilterSetOr();
                // Every control in the panel is a condition row, since only AddCondition adds
                // controls to it.
                foreach (DefineFilterConditionUC uc in flpConditions.Controls)
                {
                    if (uc.IsValid)
                        fso.Add(uc.Filter);
                }
                return fso;
            }
            set
            {
                flpConditions.Controls.Clear();
                foreach (FilterCondition fc in value)
                    AddCondition(fc);
                // An empty set still leaves one blank row, so the user always has a row to fill
                // in.
                if (flpConditions.Controls.Count == 0)
                    AddCondition(null);
            }
        }

        public ImageList SmallImages
        {
            get { return lvIcons.SmallImageList; }
            set
            {
                lvIcons.SmallImageList = value;
                lvIcons.Items.Clear();
                // One item per image, captioned with its index; for example, 3 images give items
                // "0", "1" and "2" showing images 0 to 2.
                for (int i = 0; i < value.Images.Count; i++)
                    lvIcons.Items.Add(new ListViewItem(i.ToString(), i));
                ImageIndex = m_imageIndex;
            }
        }

        public int ImageIndex
        {
            get
            {
                // A selected icon wins; with nothing selected, the last value set is returned,
                // even if it is out of range.
                if (lvIcons.SelectedIndices.Count > 0)
                    return lvIcons.SelectedIndices[0];
                return m_imageIndex;
            }
            set
            {
                m_imageIndex = value;
                // An out-of-range value, such as -1 or any index set before icons are loaded, is
                // stored but selects nothing.
                if (value >= 0 && value < lvIcons.Items.Count)
                {
                    lvIcons.Items[value].Selected = true;
                    lvIcons.Items[value].EnsureVisible();
                }
            }
        }

        public string FilterName
        {
            get { return tbName.Text; }
            set { tbName.Text = value; }
        }

        public DefineFilters(List<String> fields)
        {
            m_fields = fields;
            InitializeComponent();
        }

        /// <summary>
        /// Each row gets its own copy of the field list, so the rows' field combos don't share one
        /// selection.
        /// </summary>
        private void AddCondition(FilterCondition fc)
        {
            DefineFilterConditionUC uc = new DefineFilterConditionUC(new List<String>(m_fields));
            uc.OnFilterDeleted += uc_OnFilterDeleted;
            flpConditions.Controls.Add(uc);
            if (fc != null)
                uc.Filter = fc;
        }

        private void uc_OnFilterDeleted(object sender, ObjectEventArgs e)
        {
            // The removed row no longer contributes to the next FilterSet read.
            flpConditions.Controls.Remove((Control)sender);
        }

        private void bnAddCondition_Click(object sender, EventArgs e)
        {
            AddCondition(null);
        }

        private void bnPasteCondition_Click(object sender, EventArgs e)
        {
            // The condition rows copy themselves to the clipboard under this format name.
            FilterCondition fc = Clipboard.GetData("BSSDF") as FilterCondition;
            if (fc != null)
                AddCondition(fc);
        }

        private void InitializeComponent()
        {
            this.lbName = new System.Windows.Forms.Label();
            this.tbName = new System.Windows.Forms.TextBox();
            this.lbConditions = new System.Windows.Forms.Label();
            this.flpConditions = new System.Windows.Forms.FlowLayoutPanel();
            this.bnAddCondition = new System.Windows.Forms.Button();
            this.bnPasteCondition = new System.Windows.Forms.Button();
            this.lbIcon = new System.Windows.Forms.Label();
            this.lvIcons = new System.Windows.Forms.ListView();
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
            this.tbName.Location = new System.Drawing.Point(90, 12);
            this.tbName.Name = "tbName";
            this.tbName.Size = new System.Drawing.Size(250, 20);
            this.tbName.TabIndex = 0;
            // 
            // lbConditions
            // 
            this.lbConditions.AutoSize = true;
            this.lbConditions.Location = new System.Drawing.Point(12, 44);
            this.lbConditions.Name = "lbConditions";
            this.lbConditions.Text = "Show messages that match any of:";
            // 
            // flpConditions
            // 
            this.flpConditions.AutoScroll = true;
            this.flpConditions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.flpConditions.FlowDirection = System.Windows.Forms.FlowDirection.TopDown;
            this.flpConditions.Location = new System.Drawing.Point(12, 62);
            this.flpConditions.Name = "flpConditions";
            this.flpConditions.Size = new System.Drawing.Size(275, 280);
            this.flpConditions.TabIndex = 1;
            this.flpConditions.WrapContents = false;
            // 
            // bnAddCondition
            // 
            this.bnAddCondition.Location = new System.Drawing.Point(12, 348);
            this.bnAddCondition.Name = "bnAddCondition";
            this.bnAddCondition.Size = new System.Drawing.Size(100, 23);
            this.bnAddCondition.TabIndex = 2;
            this.bnAddCondition.Text = "Add condition";
            this.bnAddCondition.Click += new System.EventHandler(this.bnAddCondition_Click);
            // 
            // bnPasteCondition
            // 
            this.bnPasteCondition.Location = new System.Drawing.Point(118, 348);
            this.bnPasteCondition.Name = "bnPasteCondition";
            this.bnPasteCondition.Size = new System.Drawing.Size(100, 23);
            this.bnPasteCondition.TabIndex = 3;
            this.bnPasteCondition.Text = "Paste condition";
            this.bnPasteCondition.Click += new System.EventHandler(this.bnPasteCondition_Click);
            // 
            // lbIcon
            // 
            this.lbIcon.AutoSize = true;
            this.lbIcon.Location = new System.Drawing.Point(300, 44);
            this.lbIcon.Name = "lbIcon";
            this.lbIcon.Text = "Icon:";
            // 
            // lvIcons
            // 
            this.lvIcons.HideSelection = false;
            this.lvIcons.Location = new System.Drawing.Point(300, 62);
            this.lvIcons.MultiSelect = false;
            this.lvIcons.Name = "lvIcons";
            this.lvIcons.Size = new System.Drawing.Size(180, 280);
            this.lvIcons.TabIndex = 4;
            this.lvIcons.View = System.Windows.Forms.View.SmallIcon;
            // 
            // bnOK
            // 
            this.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnOK.Location = new System.Drawing.Point(324, 384);
            this.bnOK.Name = "bnOK";
            this.bnOK.Size = new System.Drawing.Size(75, 23);
            this.bnOK.TabIndex = 5;
            this.bnOK.Text = "OK";
            // 
            // bnCancel
            // 
            this.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.bnCancel.Location = new System.Drawing.Point(405, 384);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.Size = new System.Drawing.Size(75, 23);
            this.bnCancel.TabIndex = 6;
            this.bnCancel.Text = "Cancel";
            // 
            // DefineFilters
            // 
            this.AcceptButton = this.bnOK;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new System.Drawing.Size(492, 419);
            this.Controls.Add(this.lbName);
            this.Controls.Add(this.tbName);
            this.Controls.Add(this.lbConditions);
            this.Controls.Add(this.flpConditions);
            this.Controls.Add(this.bnAddCondition);
            this.Controls.Add(this.bnPasteCondition);
            this.Controls.Add(this.lbIcon);
            this.Controls.Add(this.lvIcons);
            this.Controls.Add(this.bnOK);
            this.Controls.Add(this.bnCancel);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "DefineFilters";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Define view";
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
