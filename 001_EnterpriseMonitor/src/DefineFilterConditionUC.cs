/*
 * Edits one filter condition through three inputs: a field picked from a sorted list, one of eight
 * comparisons, and criteria text. The comparison combo packs two facts into one index: entries 0–3
 * are the plain comparisons and 4–7 are the same four negated, so GetCompareType and FilterToForm
 * are inverse mappings over that layout. Setting Filter pushes a condition into the controls, and
 * reading Filter builds a new FilterCondition from them, as the copy button also does before
 * placing it on the clipboard. The delete button only raises OnFilterDeleted, so removing the
 * control is left to the subscriber.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Utility;

namespace EnterpriseMonitor
{
    /// <summary>
    /// User Control to define filter condition
    /// </summary>
    public class DefineFilterConditionUC : UserControl
    {
        /// <summary>
        /// Time to delete this criteria
        /// </summary>
        public event EventHandler<ObjectEventArgs> OnFilterDeleted;

        #region Private Properties
        /// <summary>
        /// Holds the condition last assigned or rebuilt; every read of Filter replaces it with a
        /// fresh object built from the controls.
        /// </summary>
        FilterCondition m_filter;
        /// <summary>
        /// The caller's field list, sorted by the constructor and bound as the field combo's data
        /// source.
        /// </summary>
        List<String> m_fields;
        #endregion

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.ComboBox cbField;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.ComboBox cbCompare;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.TextBox tbCriteria;
        private Infragistics.Win.Misc.UltraButton bnDelete;
        private System.Windows.Forms.ToolTip toolTip1;
        private Infragistics.Win.Misc.UltraButton bnCopy;

        /// <summary>
        /// Only the criteria text is checked, so an empty field or comparison selection still
        /// counts as valid.
        /// </summary>
        public bool IsValid
        {
            get
            {
                return (!String.IsNullOrEmpty(tbCriteria.Text));
            }
        }

        /// <summary>
        /// Set or get filter.
        /// </summary>
        public FilterCondition Filter
        {
            // The value must not be null, because FilterToForm reads its members at once to fill
            // the controls.
            set
            {
                m_filter = value;
                FilterToForm();
            }
            // Returns a new object on each read, so the instance given to the setter is not the
            // one returned.
            get
            {
                FormToFilter();
                return m_filter;
            }
        }

        #region Constructor and element initialization
        /// <summary>
        /// Default constructor
        /// </summary>
        public DefineFilterConditionUC()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Constructor to create new filter condition UC with objects with the given property names
        /// </summary>
        /// <param name="fields">Field names for Filter condition</param>
        public DefineFilterConditionUC(List<String> fields)
            : this()
        {
            m_fields = fields;
            // List.Sort reorders in place, so the caller's own list is sorted too.
            m_fields.Sort();
            this.cbField.DataSource = m_fields;
            // select default comparison in the combo control
            this.cbCompare.SelectedIndex = 0;
        }
        #endregion

        private void DefineFilterConditionUC_Load(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Convert from UI comparison type to ComparisonType enum in FilterCondition class
        /// </summary>
        /// <param name="bIsNot">whether this is an Is Not condition</param>
        /// <returns>ComparisonType enum</returns>
        private FilterCondition.ComparisonType GetCompareType(ref bool bIsNot)
        {
            // Indexes 4 and above are the "Doesn't" entries; -1 (nothing selected, as after the
            // default constructor) counts as a plain comparison.
            if (this.cbCompare.SelectedIndex < 4)
                bIsNot = false;
            else
                bIsNot = true;

            switch (cbCompare.SelectedIndex)
            {
                case 0:
                case 4: return FilterCondition.ComparisonType.CONTAINS;
                case 1:
                case 5: return FilterCondition.ComparisonType.STARTS;
                case 2:
                case 6: return FilterCondition.ComparisonType.ENDS;
                case 3:
                case 7: return FilterCondition.ComparisonType.WILDCARD;
                // Reached for -1 or any index past 7, so an unselected combo reads as a plain
                // Contains.
                default: return FilterCondition.ComparisonType.CONTAINS;
            }
        }


        /// <summary>
        /// Assigned corresponding combo index to comparison combo based on ComparisonType
        /// </summary>
        private void FilterToForm()
        {
            this.tbCriteria.Text = m_filter.CheckStr;
            this.cbField.Text = m_filter.FieldName;
            // Negated entries sit four places after their plain counterparts; for example, IsNot
            // with ENDS selects 2 + 4 = 6.
            if (!m_filter.IsNot)
            {
                switch (m_filter.CompareType)
                {
                    // NONE and unlisted values leave the current comparison selection unchanged.
                    case FilterCondition.ComparisonType.NONE:  // never
                        break;
                    case FilterCondition.ComparisonType.CONTAINS:
                        cbCompare.SelectedIndex = 0;
                        break;
                    case FilterCondition.ComparisonType.STARTS:
                        cbCompare.SelectedIndex = 1;
                        break;
                    case FilterCondition.ComparisonType.ENDS:
                        cbCompare.SelectedIndex = 2;
                        break;
                    case FilterCondition.ComparisonType.WILDCARD:
                        cbCompare.SelectedIndex = 3;
                        break;
                    default:
                        break;
                }
            }
            else
            {
                switch (m_filter.CompareType)
                {
                    case FilterCondition.ComparisonType.NONE:  // never
                        break;
                    case FilterCondition.ComparisonType.CONTAINS:
                        cbCompare.SelectedIndex = 4;
                        break;
                    case FilterCondition.ComparisonType.STARTS:
                        cbCompare.SelectedIndex = 5;
                        break;
                    case FilterCondition.ComparisonType.ENDS:
                        cbCompare.SelectedIndex = 6;
                        break;
                    case FilterCondition.ComparisonType.WILDCARD:
                        cbCompare.SelectedIndex = 7;
                        break;
                    default:
                        break;
                }
            }
        }

        /// <summary>
        /// Convert fields on the form to a FilterCondition object
        /// </summary>
        private void FormToFilter()
        {
            // Only the four properties set below come from the form; anything else on the new
            // object keeps its constructor defaults.
            m_filter = new FilterCondition();
            bool bIsNot = false;
            m_filter.CompareType = GetCompareType(ref bIsNot);
            m_filter.IsNot = bIsNot;
            m_filter.CheckStr = tbCriteria.Text;
            m_filter.FieldName = cbField.Text;
        }


        /// <summary>
        /// Passes itself as sender with an empty payload, so handlers identify the condition to
        /// remove from the sender.
        /// </summary>
        private void bnDelete_Click(object sender, EventArgs e)
        {
            if (OnFilterDeleted != null)
                OnFilterDeleted(this, new ObjectEventArgs(null));
        }

        private void bnCopy_Click(object sender, EventArgs e)
        {
            FormToFilter();
            // Stored under a custom clipboard format name, so pasting code must ask for that same
            // name; FormToFilter runs first so the copy reflects current edits.
            Clipboard.SetData("BSSDF", m_filter);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.cbField = new System.Windows.Forms.ComboBox();
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.cbCompare = new System.Windows.Forms.ComboBox();
            this.label3 = new System.Windows.Forms.Label();
            this.tbCriteria = new System.Windows.Forms.TextBox();
            this.bnDelete = new Infragistics.Win.Misc.UltraButton();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.bnCopy = new Infragistics.Win.Misc.UltraButton();
            this.SuspendLayout();
            // 
            // cbField
            // 
            this.cbField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbField.FormattingEnabled = true;
            this.cbField.Location = new System.Drawing.Point(80, 2);
            this.cbField.Name = "cbField";
            this.cbField.Size = new System.Drawing.Size(158, 21);
            this.cbField.TabIndex = 0;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(42, 6);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(32, 13);
            this.label1.TabIndex = 1;
            this.label1.Text = "Field:";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(22, 29);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(52, 13);
            this.label2.TabIndex = 3;
            this.label2.Text = "Compare:";
            this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // cbCompare
            // 
            this.cbCompare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbCompare.FormattingEnabled = true;
            this.cbCompare.Items.AddRange(new object[] {
            "Contains",
            "Starts with",
            "Ends with",
            "Matches wildcard",
            "Doesn’t Contain",
            "Doesn’t start with",
            "Doesn’t end with",
            "Doesn’t match wildcard"});
            this.cbCompare.Location = new System.Drawing.Point(80, 25);
            this.cbCompare.Name = "cbCompare";
            this.cbCompare.Size = new System.Drawing.Size(158, 21);
            this.cbCompare.TabIndex = 2;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(35, 52);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(39, 13);
            this.label3.TabIndex = 4;
            this.label3.Text = "Criteria";
            this.label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // tbCriteria
            // 
            this.tbCriteria.Location = new System.Drawing.Point(80, 48);
            this.tbCriteria.Name = "tbCriteria";
            this.tbCriteria.Size = new System.Drawing.Size(158, 20);
            this.tbCriteria.TabIndex = 5;
            // 
            // bnDelete
            // 
            appearance1.Image = global::EnterpriseMonitor.Properties.Resources.Delete;
            this.bnDelete.Appearance = appearance1;
            this.bnDelete.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.bnDelete.Location = new System.Drawing.Point(2, 0);
            this.bnDelete.Margin = new System.Windows.Forms.Padding(0);
            this.bnDelete.Name = "bnDelete";
            this.bnDelete.ShowOutline = false;
            this.bnDelete.Size = new System.Drawing.Size(21, 21);
            this.bnDelete.TabIndex = 6;
            this.toolTip1.SetToolTip(this.bnDelete, "Delete filter");
            this.bnDelete.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnDelete.Click += new System.EventHandler(this.bnDelete_Click);
            // 
            // bnCopy
            // 
            appearance2.Image = global::EnterpriseMonitor.Properties.Resources.Copy16x16;
            this.bnCopy.Appearance = appearance2;
            this.bnCopy.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.bnCopy.Location = new System.Drawing.Point(2, 49);
            this.bnCopy.Margin = new System.Windows.Forms.Padding(0);
            this.bnCopy.Name = "bnCopy";
            this.bnCopy.ShowOutline = false;
            this.bnCopy.Size = new System.Drawing.Size(21, 21);
            this.bnCopy.TabIndex = 7;
            this.toolTip1.SetToolTip(this.bnCopy, "Copy filter to Clipboard");
            this.bnCopy.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnCopy.Click += new System.EventHandler(this.bnCopy_Click);
            // 
            // DefineFilterConditionUC
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.bnCopy);
            this.Controls.Add(this.bnDelete);
            this.Controls.Add(this.tbCriteria);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.cbCompare);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.cbField);
            this.Name = "DefineFilterConditionUC";
            this.Size = new System.Drawing.Size(244, 75);
            this.Load += new System.EventHandler(this.DefineFilterConditionUC_Load);
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
