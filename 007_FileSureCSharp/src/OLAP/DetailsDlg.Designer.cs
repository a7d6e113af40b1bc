namespace FileSureCSharp.OLAP
{
    partial class DetailsDlg
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("FileDetails", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn11 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Time");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn12 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Filename");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn13 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Operation");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn14 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("User");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn15 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("OperationNo");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn16 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("OperationContext");
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand3 = new Infragistics.Win.UltraWinGrid.UltraGridBand("OperationContext", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn17 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Details");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn18 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Program Used");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn19 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Computer");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn20 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("DriveType", 0);
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(DetailsDlg));
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance65 = new Infragistics.Win.Appearance();
            this.uAuditGrid = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.panel2 = new System.Windows.Forms.Panel();
            this.AuditRecordCount = new Infragistics.Win.Misc.UltraLabel();
            this.bnExportToExcel = new Infragistics.Win.Misc.UltraButton();
            this.bnPrintPreview = new Infragistics.Win.Misc.UltraButton();
            this.bnExpandAll = new Infragistics.Win.Misc.UltraButton();
            this.bnClose = new Infragistics.Win.Misc.UltraButton();
            this.bnExport = new Infragistics.Win.Misc.UltraButton();
            this.panel1 = new System.Windows.Forms.Panel();
            this.lblInstructions = new Infragistics.Win.Misc.UltraLabel();
            this.uDataSource = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.uAuditGrid)).BeginInit();
            this.panel2.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uDataSource)).BeginInit();
            this.SuspendLayout();
            // 
            // uAuditGrid
            // 
            appearance17.BackColor = System.Drawing.SystemColors.Window;
            appearance17.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.uAuditGrid.DisplayLayout.Appearance = appearance17;
            this.uAuditGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            ultraGridColumn11.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn11.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn11.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn11.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn11.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.None;
            ultraGridColumn11.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Equals;
            ultraGridColumn11.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.None;
            ultraGridColumn11.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Hidden;
            ultraGridColumn11.Format = "G";
            ultraGridColumn11.Header.VisiblePosition = 0;
            ultraGridColumn11.Width = 146;
            ultraGridColumn12.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn12.AutoEdit = false;
            ultraGridColumn12.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn12.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnEnterKey;
            ultraGridColumn12.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.Combo;
            ultraGridColumn12.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains;
            ultraGridColumn12.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.StringDefaultSet;
            ultraGridColumn12.Header.Caption = "File";
            ultraGridColumn12.Header.VisiblePosition = 1;
            ultraGridColumn12.Width = 419;
            ultraGridColumn13.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn13.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnCellValueChange;
            ultraGridColumn13.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.None;
            ultraGridColumn13.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Equals;
            ultraGridColumn13.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Contains;
            ultraGridColumn13.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Hidden;
            ultraGridColumn13.Header.VisiblePosition = 2;
            ultraGridColumn13.Width = 156;
            ultraGridColumn14.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn14.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.StringDefaultSet;
            ultraGridColumn14.Header.VisiblePosition = 3;
            ultraGridColumn14.Width = 198;
            ultraGridColumn15.Header.VisiblePosition = 5;
            ultraGridColumn15.Hidden = true;
            ultraGridColumn16.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn16.Header.VisiblePosition = 4;
            ultraGridBand2.Columns.AddRange(new object[] {
            ultraGridColumn11,
            ultraGridColumn12,
            ultraGridColumn13,
            ultraGridColumn14,
            ultraGridColumn15,
            ultraGridColumn16});
            ultraGridBand2.Override.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnEnterKey;
            ultraGridBand2.Override.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.Combo;
            ultraGridBand2.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains;
            ultraGridBand2.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow;
            ultraGridColumn17.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn17.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.None;
            ultraGridColumn17.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Hidden;
            ultraGridColumn17.Header.VisiblePosition = 0;
            ultraGridColumn17.Width = 146;
            ultraGridColumn18.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Hidden;
            ultraGridColumn18.Header.Caption = "Program  Used";
            ultraGridColumn18.Header.VisiblePosition = 1;
            ultraGridColumn18.Width = 419;
            ultraGridColumn19.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn19.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.None;
            ultraGridColumn19.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.None;
            ultraGridColumn19.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Hidden;
            ultraGridColumn19.Header.Caption = "Machine";
            ultraGridColumn19.Header.VisiblePosition = 2;
            ultraGridColumn20.Header.Caption = "Drive Type";
            ultraGridColumn20.Header.VisiblePosition = 3;
            ultraGridBand3.Columns.AddRange(new object[] {
            ultraGridColumn17,
            ultraGridColumn18,
            ultraGridColumn19,
            ultraGridColumn20});
            ultraGridBand3.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.uAuditGrid.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
            this.uAuditGrid.DisplayLayout.BandsSerializer.Add(ultraGridBand3);
            this.uAuditGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.uAuditGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance18.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance18.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance18.BorderColor = System.Drawing.SystemColors.Window;
            this.uAuditGrid.DisplayLayout.GroupByBox.Appearance = appearance18;
            appearance19.ForeColor = System.Drawing.SystemColors.GrayText;
            this.uAuditGrid.DisplayLayout.GroupByBox.BandLabelAppearance = appearance19;
            this.uAuditGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance20.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance20.BackColor2 = System.Drawing.SystemColors.Control;
            appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance20.ForeColor = System.Drawing.SystemColors.GrayText;
            this.uAuditGrid.DisplayLayout.GroupByBox.PromptAppearance = appearance20;
            this.uAuditGrid.DisplayLayout.LoadStyle = Infragistics.Win.UltraWinGrid.LoadStyle.LoadOnDemand;
            this.uAuditGrid.DisplayLayout.MaxColScrollRegions = 1;
            this.uAuditGrid.DisplayLayout.MaxRowScrollRegions = 1;
            appearance21.BackColor = System.Drawing.SystemColors.Window;
            appearance21.ForeColor = System.Drawing.SystemColors.ControlText;
            this.uAuditGrid.DisplayLayout.Override.ActiveCellAppearance = appearance21;
            appearance22.BackColor = System.Drawing.SystemColors.Highlight;
            appearance22.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.uAuditGrid.DisplayLayout.Override.ActiveRowAppearance = appearance22;
            this.uAuditGrid.DisplayLayout.Override.AllowMultiCellOperations = ((Infragistics.Win.UltraWinGrid.AllowMultiCellOperation)((Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.Copy | Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.CopyWithHeaders)));
            this.uAuditGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.uAuditGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.uAuditGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance23.BackColor = System.Drawing.SystemColors.Window;
            this.uAuditGrid.DisplayLayout.Override.CardAreaAppearance = appearance23;
            appearance24.BorderColor = System.Drawing.Color.Silver;
            appearance24.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.uAuditGrid.DisplayLayout.Override.CellAppearance = appearance24;
            this.uAuditGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            this.uAuditGrid.DisplayLayout.Override.CellPadding = 0;
            this.uAuditGrid.DisplayLayout.Override.ExpansionIndicator = Infragistics.Win.UltraWinGrid.ShowExpansionIndicator.CheckOnDisplay;
            this.uAuditGrid.DisplayLayout.Override.FixedRowsLimit = 0;
            appearance25.BackColor = System.Drawing.SystemColors.Control;
            appearance25.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance25.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance25.BorderColor = System.Drawing.SystemColors.Window;
            this.uAuditGrid.DisplayLayout.Override.GroupByRowAppearance = appearance25;
            this.uAuditGrid.DisplayLayout.Override.GroupBySummaryDisplayStyle = Infragistics.Win.UltraWinGrid.GroupBySummaryDisplayStyle.SummaryCells;
            appearance26.TextHAlignAsString = "Left";
            this.uAuditGrid.DisplayLayout.Override.HeaderAppearance = appearance26;
            this.uAuditGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle;
            this.uAuditGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance27.BackColor = System.Drawing.SystemColors.Window;
            appearance27.BorderColor = System.Drawing.Color.Silver;
            this.uAuditGrid.DisplayLayout.Override.RowAppearance = appearance27;
            this.uAuditGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.uAuditGrid.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance28.BackColor = System.Drawing.SystemColors.ControlLight;
            this.uAuditGrid.DisplayLayout.Override.TemplateAddRowAppearance = appearance28;
            this.uAuditGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.uAuditGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Deferred;
            this.uAuditGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.uAuditGrid.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.uAuditGrid.Location = new System.Drawing.Point(0, 27);
            this.uAuditGrid.Name = "uAuditGrid";
            this.uAuditGrid.Size = new System.Drawing.Size(1034, 427);
            this.uAuditGrid.TabIndex = 76;
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.AuditRecordCount);
            this.panel2.Controls.Add(this.bnExportToExcel);
            this.panel2.Controls.Add(this.bnPrintPreview);
            this.panel2.Controls.Add(this.bnExpandAll);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel2.Location = new System.Drawing.Point(0, 0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(1034, 27);
            this.panel2.TabIndex = 75;
            // 
            // AuditRecordCount
            // 
            this.AuditRecordCount.AutoSize = true;
            this.AuditRecordCount.Location = new System.Drawing.Point(855, 6);
            this.AuditRecordCount.Name = "AuditRecordCount";
            this.AuditRecordCount.Size = new System.Drawing.Size(51, 14);
            this.AuditRecordCount.TabIndex = 12;
            this.AuditRecordCount.Text = "0 records";
            // 
            // bnExportToExcel
            // 
            this.bnExportToExcel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance37.Image = ((object)(resources.GetObject("Appearance37.Image")));
            appearance37.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance37.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.bnExportToExcel.Appearance = appearance37;
            this.bnExportToExcel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007CommandButton;
            this.bnExportToExcel.Location = new System.Drawing.Point(981, 4);
            this.bnExportToExcel.Name = "bnExportToExcel";
            this.bnExportToExcel.ShowFocusRect = false;
            this.bnExportToExcel.ShowOutline = false;
            this.bnExportToExcel.Size = new System.Drawing.Size(19, 18);
            this.bnExportToExcel.TabIndex = 11;
            this.bnExportToExcel.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnExportToExcel.Click += new System.EventHandler(this.bnExportToExcel_Click);
            // 
            // bnPrintPreview
            // 
            this.bnPrintPreview.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance38.Image = ((object)(resources.GetObject("Appearance38.Image")));
            appearance38.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance38.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.bnPrintPreview.Appearance = appearance38;
            this.bnPrintPreview.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007CommandButton;
            this.bnPrintPreview.Location = new System.Drawing.Point(1004, 4);
            this.bnPrintPreview.Name = "bnPrintPreview";
            this.bnPrintPreview.ShowFocusRect = false;
            this.bnPrintPreview.ShowOutline = false;
            this.bnPrintPreview.Size = new System.Drawing.Size(19, 18);
            this.bnPrintPreview.TabIndex = 10;
            this.bnPrintPreview.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnPrintPreview.Click += new System.EventHandler(this.bnPrintPreview_Click);
            // 
            // bnExpandAll
            // 
            this.bnExpandAll.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance39.Image = ((object)(resources.GetObject("Appearance39.Image")));
            appearance39.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance39.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.bnExpandAll.Appearance = appearance39;
            this.bnExpandAll.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007CommandButton;
            this.bnExpandAll.Location = new System.Drawing.Point(956, 4);
            this.bnExpandAll.Name = "bnExpandAll";
            this.bnExpandAll.ShowFocusRect = false;
            this.bnExpandAll.ShowOutline = false;
            this.bnExpandAll.Size = new System.Drawing.Size(19, 18);
            this.bnExpandAll.TabIndex = 9;
            this.bnExpandAll.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnExpandAll.Visible = false;
            // 
            // bnClose
            // 
            this.bnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance42.Image = global::FileSureCSharp.Properties.Resources.Close16x16;
            this.bnClose.Appearance = appearance42;
            this.bnClose.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.bnClose.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnClose.Location = new System.Drawing.Point(926, 6);
            this.bnClose.Name = "bnClose";
            this.bnClose.Size = new System.Drawing.Size(96, 27);
            this.bnClose.TabIndex = 8;
            this.bnClose.Text = "Close";
            this.bnClose.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            // 
            // bnExport
            // 
            this.bnExport.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance65.Image = ((object)(resources.GetObject("Appearance65.Image")));
            this.bnExport.Appearance = appearance65;
            this.bnExport.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.bnExport.Location = new System.Drawing.Point(824, 6);
            this.bnExport.Name = "bnExport";
            this.bnExport.Size = new System.Drawing.Size(96, 27);
            this.bnExport.TabIndex = 7;
            this.bnExport.Text = "Export Data";
            this.bnExport.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnExport.Click += new System.EventHandler(this.bnExport_Click);
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.lblInstructions);
            this.panel1.Controls.Add(this.bnExport);
            this.panel1.Controls.Add(this.bnClose);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(0, 454);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1034, 39);
            this.panel1.TabIndex = 74;
            // 
            // lblInstructions
            // 
            this.lblInstructions.AutoSize = true;
            this.lblInstructions.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.lblInstructions.Location = new System.Drawing.Point(12, 9);
            this.lblInstructions.Name = "lblInstructions";
            this.lblInstructions.Size = new System.Drawing.Size(143, 14);
            this.lblInstructions.TabIndex = 13;
            this.lblInstructions.Text = "Write something to go here.";
            this.lblInstructions.Visible = false;
            // 
            // uDataSource
            // 
            this.uDataSource.AllowAdd = false;
            this.uDataSource.AllowDelete = false;
            this.uDataSource.ReadOnly = true;
            this.uDataSource.InitializeRowsCollection += new Infragistics.Win.UltraWinDataSource.InitializeRowsCollectionEventHandler(this.uDataSource_InitializeRowsCollection);
            this.uDataSource.CellDataRequested += new Infragistics.Win.UltraWinDataSource.CellDataRequestedEventHandler(this.uDataSource_CellDataRequested);
            // 
            // DetailsDlg
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.bnClose;
            this.ClientSize = new System.Drawing.Size(1034, 493);
            this.Controls.Add(this.uAuditGrid);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.panel1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "DetailsDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Research  - Level 3";
            this.Load += new System.EventHandler(this.DetailsDlg_Load);
            ((System.ComponentModel.ISupportInitialize)(this.uAuditGrid)).EndInit();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uDataSource)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        internal Infragistics.Win.UltraWinGrid.UltraGrid uAuditGrid;
        private System.Windows.Forms.Panel panel2;
        internal Infragistics.Win.Misc.UltraLabel AuditRecordCount;
        private Infragistics.Win.Misc.UltraButton bnExportToExcel;
        private Infragistics.Win.Misc.UltraButton bnPrintPreview;
        private Infragistics.Win.Misc.UltraButton bnExpandAll;
        internal Infragistics.Win.Misc.UltraButton bnClose;
        internal Infragistics.Win.Misc.UltraButton bnExport;
        private System.Windows.Forms.Panel panel1;
        internal Infragistics.Win.UltraWinDataSource.UltraDataSource uDataSource;
        internal Infragistics.Win.Misc.UltraLabel lblInstructions;
    }
}
