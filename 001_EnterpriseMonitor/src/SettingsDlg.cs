/*
 * Shows a view settings dialog with a column chooser bound to the caller's grid, two path
 * checkboxes and a group-by checkbox, and reports each change through OnSettingChanged. Where a
 * change is stored depends on ViewConfig. A caller-supplied ViewConfig receives all three
 * settings, while one created by the dialog receives only group-by, and the path settings go to
 * the global EMConfiguration. The caller must assign ViewConfig after construction and before the
 * dialog loads, because Load decides ownership and fills the checkboxes from it.
 */
using System;
using System.Windows.Forms;
using Utility;
using TracerX;

namespace EnterpriseMonitor
{
    /// <summary>
    /// Dialog for changing display settings.
    /// </summary>
    public class SettingsDlg : Form
    {
        /// <summary>
        /// Event raised when a setting is changed through the dialog.
        /// </summary>
        public event EventHandler<SettingsChangedEventArgs> OnSettingChanged;

        /// <summary>
        /// Null after construction; Load creates one when the caller has not assigned it, so it is
        /// non-null while the dialog is shown.
        /// </summary>
        public ViewConfig ViewConfig { get; set; }

        private System.ComponentModel.IContainer components;
        private Infragistics.Win.UltraWinGrid.UltraGridColumnChooser ugccColumns;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor cbShowFilePath;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor cbShowExePath;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor cbGroupBy;
        private Button bnClose;
        /// <summary>
        /// False while the constructor sets the path checkboxes, so their CheckedChanged handlers
        /// skip storing and notifying for those initial values.
        /// </summary>
        private bool m_bLoadComplete;
        /// <summary>
        /// True only when Load created ViewConfig itself, which sends path edits to EMConfiguration
        /// instead.
        /// </summary>
        private bool m_bOwnViewConfig;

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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(SettingsDlg));
            this.ugccColumns = new Infragistics.Win.UltraWinGrid.UltraGridColumnChooser();
            this.cbShowFilePath = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.cbShowExePath = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.cbGroupBy = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.bnClose = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.ugccColumns)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbShowFilePath)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbShowExePath)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbGroupBy)).BeginInit();
            this.SuspendLayout();
            // 
            // ugccColumns
            // 
            this.ugccColumns.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns;
            this.ugccColumns.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.ugccColumns.DisplayLayout.MaxColScrollRegions = 1;
            this.ugccColumns.DisplayLayout.MaxRowScrollRegions = 1;
            this.ugccColumns.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.ugccColumns.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.ugccColumns.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
            this.ugccColumns.DisplayLayout.Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
            this.ugccColumns.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            this.ugccColumns.DisplayLayout.Override.CellPadding = 2;
            this.ugccColumns.DisplayLayout.Override.ExpansionIndicator = Infragistics.Win.UltraWinGrid.ShowExpansionIndicator.Never;
            this.ugccColumns.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select;
            this.ugccColumns.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.ugccColumns.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFixed;
            this.ugccColumns.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugccColumns.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugccColumns.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugccColumns.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.ugccColumns.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ugccColumns.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ugccColumns.Location = new System.Drawing.Point(14, 26);
            this.ugccColumns.Name = "ugccColumns";
            this.ugccColumns.Size = new System.Drawing.Size(241, 245);
            this.ugccColumns.StyleLibraryName = "";
            this.ugccColumns.StyleSetName = "";
            this.ugccColumns.TabIndex = 1;
            this.ugccColumns.Text = "ultraGridColumnChooser1";
            // 
            // cbShowFilePath
            // 
            this.cbShowFilePath.Location = new System.Drawing.Point(14, 302);
            this.cbShowFilePath.Name = "cbShowFilePath";
            this.cbShowFilePath.Size = new System.Drawing.Size(120, 20);
            this.cbShowFilePath.TabIndex = 2;
            this.cbShowFilePath.Text = "Show file path";
            this.cbShowFilePath.CheckedChanged += new System.EventHandler(this.cbShowFilePath_CheckedChanged);
            // 
            // cbShowExePath
            // 
            this.cbShowExePath.Location = new System.Drawing.Point(14, 327);
            this.cbShowExePath.Name = "cbShowExePath";
            this.cbShowExePath.Size = new System.Drawing.Size(120, 20);
            this.cbShowExePath.TabIndex = 3;
            this.cbShowExePath.Text = "Show program path";
            this.cbShowExePath.CheckedChanged += new System.EventHandler(this.cbShowExePath_CheckedChanged);
            // 
            // ultraLabel2
            // 
            this.ultraLabel2.AutoSize = true;
            this.ultraLabel2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.ultraLabel2.Location = new System.Drawing.Point(2, 5);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(103, 14);
            this.ultraLabel2.TabIndex = 6;
            this.ultraLabel2.Text = "Show grid columns:";
            // 
            // cbGroupBy
            // 
            this.cbGroupBy.Location = new System.Drawing.Point(14, 277);
            this.cbGroupBy.Name = "cbGroupBy";
            this.cbGroupBy.Size = new System.Drawing.Size(173, 20);
            this.cbGroupBy.TabIndex = 7;
            this.cbGroupBy.Text = "Show Outlook Group by";
            this.cbGroupBy.CheckedChanged += new System.EventHandler(this.cbGroupBy_CheckedChanged);
            // 
            // bnClose
            // 
            this.bnClose.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnClose.Location = new System.Drawing.Point(180, 329);
            this.bnClose.Name = "bnClose";
            this.bnClose.Size = new System.Drawing.Size(75, 23);
            this.bnClose.TabIndex = 8;
            this.bnClose.Text = "Close";
            this.bnClose.UseVisualStyleBackColor = true;
            this.bnClose.Click += new System.EventHandler(this.bnClose_Click);
            // 
            // SettingsDlg
            // 
            this.AcceptButton = this.bnClose;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.bnClose;
            this.ClientSize = new System.Drawing.Size(263, 360);
            this.Controls.Add(this.bnClose);
            this.Controls.Add(this.cbGroupBy);
            this.Controls.Add(this.ultraLabel2);
            this.Controls.Add(this.cbShowExePath);
            this.Controls.Add(this.cbShowFilePath);
            this.Controls.Add(this.ugccColumns);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "SettingsDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Customize view";
            this.Load += new System.EventHandler(this.SettingsDlg_Load);
            ((System.ComponentModel.ISupportInitialize)(this.ugccColumns)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbShowFilePath)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbShowExePath)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbGroupBy)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="ug">Grid whose columns are shown in the column chooser</param>
        /// <param name="bShowFileSettings">Show settings for file path and program path</param>
        public SettingsDlg(Infragistics.Win.UltraWinGrid.UltraGrid ug, bool bShowFileSettings)
        {
            m_bLoadComplete = false;
            InitializeComponent();
            // The chooser works on the given grid's columns; those edits raise no
            // OnSettingChanged.
            this.ugccColumns.SourceGrid = ug;
            this.cbShowExePath.Visible = bShowFileSettings;
            this.cbShowFilePath.Visible = bShowFileSettings;
            this.cbShowExePath.Checked = EMConfiguration.ShowExePath;
            this.cbShowFilePath.Checked = EMConfiguration.ShowFilePath;
            this.ViewConfig = null;
            // The guard is open from here, so when Load changes a path checkbox's state, its
            // handler runs, writes back the value just loaded and raises the event.
            m_bLoadComplete = true;
        }

        private void SettingsDlg_Load(object sender, EventArgs e)
        {
            // Without a caller-supplied ViewConfig, a new one is seeded from the global settings.
            // After this, path checkbox edits still go to EMConfiguration.
            if (this.ViewConfig == null)
            {
                m_bOwnViewConfig = true;
                this.ViewConfig = new ViewConfig();
                this.ViewConfig.ShowExePath = EMConfiguration.ShowExePath;
                this.ViewConfig.ShowFilePath = EMConfiguration.ShowFilePath;
            }
            this.cbShowExePath.Checked = this.ViewConfig.ShowExePath;
            this.cbShowFilePath.Checked = this.ViewConfig.ShowFilePath;
            this.cbGroupBy.Checked = this.ViewConfig.ShowGroupBy;
        }

        /// <summary>
        /// Notify parent form that a setting has changed.
        /// </summary>
        /// <param name="eventName"></param>
        private void SettingChanged(string eventName)
        {
            // Subscribers can tell settings apart only by this name string.
            if (OnSettingChanged != null)
                OnSettingChanged(this, new SettingsChangedEventArgs(eventName));
        }

        private void cbShowFilePath_CheckedChanged(object sender, EventArgs e)
        {
            if (!m_bLoadComplete) return;
            if (this.ViewConfig == null || m_bOwnViewConfig)
            {
                EMConfiguration.ShowFilePath = cbShowFilePath.Checked;
            }
            else
            {
                this.ViewConfig.ShowFilePath = cbShowFilePath.Checked;
            }
            SettingChanged("ShowFilePath");
        }

        private void cbShowExePath_CheckedChanged(object sender, EventArgs e)
        {
            if (!m_bLoadComplete) return;
            if (this.ViewConfig == null || m_bOwnViewConfig)
            {
                EMConfiguration.ShowExePath = cbShowExePath.Checked;
            }
            else
            {
                this.ViewConfig.ShowExePath = cbShowExePath.Checked;
            }
            SettingChanged("ShowExePath");
        }

        private void uteViewTitle_ValueChanged(object sender, EventArgs e)
        {
            if (!m_bLoadComplete) return;
            SettingChanged("ViewTitle");
        }

        private void cbGroupBy_CheckedChanged(object sender, EventArgs e)
        {
            // Unlike the path handlers, this has no load guard, so if Load checks the box, the
            // handler writes back the loaded value and raises the event.
            this.ViewConfig.ShowGroupBy = cbGroupBy.Checked;
            SettingChanged("GroupBy");
        }



        private void bnClose_Click(object sender, EventArgs e)
        {
            // This button is also the form's Accept and Cancel button, so Enter and Escape both
            // end with OK.
            this.DialogResult = DialogResult.OK;
            Close();
        }
    }
}
