namespace QuataLix {
    partial class ViewHistoryDlg {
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
        private void InitializeComponent() {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("FileDetails", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn9 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("eventTime");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn10 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("fileName");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn11 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("operationName");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn12 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("userName");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn13 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("exePath");
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ViewHistoryDlg));
            this.panel1 = new System.Windows.Forms.Panel();
            this.UltraGroupBox6 = new Infragistics.Win.Misc.UltraGroupBox();
            this.umePreviousNo = new Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit();
            this.UltraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.UltraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.dtpStartTime = new System.Windows.Forms.DateTimePicker();
            this.rbCustomRange = new System.Windows.Forms.RadioButton();
            this.dtpEndDate = new System.Windows.Forms.DateTimePicker();
            this.comboPrevious = new System.Windows.Forms.ComboBox();
            this.dtpEndTime = new System.Windows.Forms.DateTimePicker();
            this.rbPrevious = new System.Windows.Forms.RadioButton();
            this.dtpStartDate = new System.Windows.Forms.DateTimePicker();
            this.bnClose = new Infragistics.Win.Misc.UltraButton();
            this.bnApply = new Infragistics.Win.Misc.UltraButton();
            this.panel2 = new System.Windows.Forms.Panel();
            this.lblExecutionHistoryDetails = new Infragistics.Win.Misc.UltraLabel();
            this.lblAuditRecordCount = new Infragistics.Win.Misc.UltraLabel();
            this.bnExportToExcel = new Infragistics.Win.Misc.UltraButton();
            this.bnPrintPreview = new Infragistics.Win.Misc.UltraButton();
            this.uAuditGrid = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.UltraGroupBox6)).BeginInit();
            this.UltraGroupBox6.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uAuditGrid)).BeginInit();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.bnClose);
            this.panel1.Controls.Add(this.bnApply);
            this.panel1.Controls.Add(this.UltraGroupBox6);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(779, 76);
            this.panel1.TabIndex = 2;
            // 
            // UltraGroupBox6
            // 
            this.UltraGroupBox6.Controls.Add(this.umePreviousNo);
            this.UltraGroupBox6.Controls.Add(this.UltraLabel3);
            this.UltraGroupBox6.Controls.Add(this.UltraLabel2);
            this.UltraGroupBox6.Controls.Add(this.dtpStartTime);
            this.UltraGroupBox6.Controls.Add(this.rbCustomRange);
            this.UltraGroupBox6.Controls.Add(this.dtpEndDate);
            this.UltraGroupBox6.Controls.Add(this.comboPrevious);
            this.UltraGroupBox6.Controls.Add(this.dtpEndTime);
            this.UltraGroupBox6.Controls.Add(this.rbPrevious);
            this.UltraGroupBox6.Controls.Add(this.dtpStartDate);
            this.UltraGroupBox6.Location = new System.Drawing.Point(7, 2);
            this.UltraGroupBox6.Name = "UltraGroupBox6";
            this.UltraGroupBox6.Size = new System.Drawing.Size(541, 69);
            this.UltraGroupBox6.TabIndex = 0;
            this.UltraGroupBox6.Text = "Date range";
            // 
            // umePreviousNo
            // 
            this.umePreviousNo.AutoSize = false;
            this.umePreviousNo.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Integer;
            this.umePreviousNo.InputMask = "nnnn";
            this.umePreviousNo.Location = new System.Drawing.Point(36, 38);
            appearance1.TextHAlignAsString = "Right";
            this.umePreviousNo.MaskLiteralsAppearance = appearance1;
            this.umePreviousNo.MaxValue = 9999;
            this.umePreviousNo.MinValue = 1;
            this.umePreviousNo.Name = "umePreviousNo";
            this.umePreviousNo.PromptChar = ' ';
            this.umePreviousNo.Size = new System.Drawing.Size(58, 20);
            this.umePreviousNo.SpinButtonDisplayStyle = Infragistics.Win.SpinButtonDisplayStyle.OnRight;
            this.umePreviousNo.TabIndex = 1;
            this.umePreviousNo.Text = "1";
            // 
            // UltraLabel3
            // 
            appearance2.BackColor = System.Drawing.Color.Transparent;
            this.UltraLabel3.Appearance = appearance2;
            this.UltraLabel3.AutoSize = true;
            this.UltraLabel3.Location = new System.Drawing.Point(318, 41);
            this.UltraLabel3.Name = "UltraLabel3";
            this.UltraLabel3.Size = new System.Drawing.Size(17, 14);
            this.UltraLabel3.TabIndex = 25;
            this.UltraLabel3.Text = "To";
            // 
            // UltraLabel2
            // 
            appearance3.BackColor = System.Drawing.Color.Transparent;
            this.UltraLabel2.Appearance = appearance3;
            this.UltraLabel2.AutoSize = true;
            this.UltraLabel2.Location = new System.Drawing.Point(304, 19);
            this.UltraLabel2.Name = "UltraLabel2";
            this.UltraLabel2.Size = new System.Drawing.Size(31, 14);
            this.UltraLabel2.TabIndex = 24;
            this.UltraLabel2.Text = "From";
            // 
            // dtpStartTime
            // 
            this.dtpStartTime.CausesValidation = false;
            this.dtpStartTime.Checked = false;
            this.dtpStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Time;
            this.dtpStartTime.Location = new System.Drawing.Point(434, 16);
            this.dtpStartTime.Name = "dtpStartTime";
            this.dtpStartTime.ShowUpDown = true;
            this.dtpStartTime.Size = new System.Drawing.Size(96, 20);
            this.dtpStartTime.TabIndex = 5;
            // 
            // rbCustomRange
            // 
            this.rbCustomRange.AutoSize = true;
            this.rbCustomRange.BackColor = System.Drawing.Color.Transparent;
            this.rbCustomRange.Location = new System.Drawing.Point(201, 18);
            this.rbCustomRange.Name = "rbCustomRange";
            this.rbCustomRange.Size = new System.Drawing.Size(90, 17);
            this.rbCustomRange.TabIndex = 3;
            this.rbCustomRange.Text = "Custom range";
            this.rbCustomRange.UseVisualStyleBackColor = false;
            // 
            // dtpEndDate
            // 
            this.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dtpEndDate.Location = new System.Drawing.Point(338, 38);
            this.dtpEndDate.Name = "dtpEndDate";
            this.dtpEndDate.Size = new System.Drawing.Size(96, 20);
            this.dtpEndDate.TabIndex = 6;
            // 
            // comboPrevious
            // 
            this.comboPrevious.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboPrevious.Items.AddRange(new object[] {
            "hours",
            "days",
            "weeks",
            "months",
            "years"});
            this.comboPrevious.Location = new System.Drawing.Point(103, 38);
            this.comboPrevious.Name = "comboPrevious";
            this.comboPrevious.Size = new System.Drawing.Size(77, 21);
            this.comboPrevious.TabIndex = 2;
            // 
            // dtpEndTime
            // 
            this.dtpEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Time;
            this.dtpEndTime.Location = new System.Drawing.Point(434, 38);
            this.dtpEndTime.Name = "dtpEndTime";
            this.dtpEndTime.ShowUpDown = true;
            this.dtpEndTime.Size = new System.Drawing.Size(96, 20);
            this.dtpEndTime.TabIndex = 7;
            // 
            // rbPrevious
            // 
            this.rbPrevious.BackColor = System.Drawing.Color.Transparent;
            this.rbPrevious.Checked = true;
            this.rbPrevious.Location = new System.Drawing.Point(19, 18);
            this.rbPrevious.Name = "rbPrevious";
            this.rbPrevious.Size = new System.Drawing.Size(72, 16);
            this.rbPrevious.TabIndex = 0;
            this.rbPrevious.TabStop = true;
            this.rbPrevious.Text = "Previous";
            this.rbPrevious.UseVisualStyleBackColor = false;
            // 
            // dtpStartDate
            // 
            this.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dtpStartDate.Location = new System.Drawing.Point(338, 16);
            this.dtpStartDate.Name = "dtpStartDate";
            this.dtpStartDate.Size = new System.Drawing.Size(96, 20);
            this.dtpStartDate.TabIndex = 4;
            // 
            // bnClose
            // 
            this.bnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance4.Image = ((object)(resources.GetObject("Appearance66.Image")));
            this.bnClose.Appearance = appearance4;
            this.bnClose.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnClose.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnClose.Location = new System.Drawing.Point(675, 42);
            this.bnClose.Name = "bnClose";
            this.bnClose.Size = new System.Drawing.Size(96, 27);
            this.bnClose.TabIndex = 1;
            this.bnClose.Text = "Close";
            this.bnClose.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            // 
            // bnApply
            // 
            this.bnApply.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance5.Image = ((object)(resources.GetObject("appearance14.Image")));
            this.bnApply.Appearance = appearance5;
            this.bnApply.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnApply.Location = new System.Drawing.Point(676, 9);
            this.bnApply.Name = "bnApply";
            this.bnApply.Size = new System.Drawing.Size(96, 27);
            this.bnApply.TabIndex = 2;
            this.bnApply.Text = "Apply";
            this.bnApply.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnApply.Click += new System.EventHandler(this.bnApply_Click);
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.LightGray;
            this.panel2.Controls.Add(this.lblExecutionHistoryDetails);
            this.panel2.Controls.Add(this.lblAuditRecordCount);
            this.panel2.Controls.Add(this.bnExportToExcel);
            this.panel2.Controls.Add(this.bnPrintPreview);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel2.Location = new System.Drawing.Point(0, 76);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(779, 26);
            this.panel2.TabIndex = 0;
            // 
            // lblExecutionHistoryDetails
            // 
            this.lblExecutionHistoryDetails.AutoSize = true;
            this.lblExecutionHistoryDetails.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.lblExecutionHistoryDetails.Location = new System.Drawing.Point(-241, 6);
            this.lblExecutionHistoryDetails.Name = "lblExecutionHistoryDetails";
            this.lblExecutionHistoryDetails.Size = new System.Drawing.Size(65, 14);
            this.lblExecutionHistoryDetails.TabIndex = 13;
            this.lblExecutionHistoryDetails.Text = "UltraLabel5";
            // 
            // lblAuditRecordCount
            // 
            this.lblAuditRecordCount.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblAuditRecordCount.AutoSize = true;
            this.lblAuditRecordCount.Location = new System.Drawing.Point(628, 6);
            this.lblAuditRecordCount.Name = "lblAuditRecordCount";
            this.lblAuditRecordCount.Size = new System.Drawing.Size(51, 14);
            this.lblAuditRecordCount.TabIndex = 12;
            this.lblAuditRecordCount.Text = "0 records";
            // 
            // bnExportToExcel
            // 
            this.bnExportToExcel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance6.BackColor = System.Drawing.Color.Transparent;
            appearance6.BorderColor = System.Drawing.Color.Transparent;
            appearance6.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance6.Image = ((object)(resources.GetObject("Appearance97.Image")));
            appearance6.ImageBackground = ((System.Drawing.Image)(resources.GetObject("Appearance97.ImageBackground")));
            appearance6.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4);
            appearance6.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            appearance6.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance6.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.bnExportToExcel.Appearance = appearance6;
            this.bnExportToExcel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.bnExportToExcel.Location = new System.Drawing.Point(729, 2);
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
            appearance7.Image = ((object)(resources.GetObject("Appearance121.Image")));
            appearance7.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4);
            appearance7.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            appearance7.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance7.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.bnPrintPreview.Appearance = appearance7;
            this.bnPrintPreview.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.bnPrintPreview.Location = new System.Drawing.Point(752, 2);
            this.bnPrintPreview.Name = "bnPrintPreview";
            this.bnPrintPreview.ShowFocusRect = false;
            this.bnPrintPreview.ShowOutline = false;
            this.bnPrintPreview.Size = new System.Drawing.Size(19, 18);
            this.bnPrintPreview.TabIndex = 10;
            this.bnPrintPreview.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnPrintPreview.Click += new System.EventHandler(this.bnPrintPreview_Click);
            // 
            // uAuditGrid
            // 
            appearance22.BackColor = System.Drawing.SystemColors.Window;
            appearance22.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            appearance22.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance2.ImageBackground")));
            appearance22.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3);
            appearance22.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.uAuditGrid.DisplayLayout.Appearance = appearance22;
            this.uAuditGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            appearance28.TextHAlignAsString = "Left";
            ultraGridColumn9.Header.Caption = "Time";
            ultraGridColumn9.Header.VisiblePosition = 0;
            ultraGridColumn10.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn10.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None;
            ultraGridColumn10.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
            ultraGridColumn10.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnEnterKeyOrLeaveCell;
            ultraGridColumn10.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.Combo;
            ultraGridColumn10.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains;
            ultraGridColumn10.FilterOperatorDropDownItems = ((Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems)((((((((Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.NotLike | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.StartsWith)
                        | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotStartWith)
                        | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.EndsWith)
                        | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotEndWith)
                        | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Contains)
                        | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotContain)
                        | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Custom)));
            ultraGridColumn10.Header.Caption = "File";
            ultraGridColumn10.Header.VisiblePosition = 3;
            ultraGridColumn10.Width = 419;
            ultraGridColumn11.Header.Caption = "Operation";
            ultraGridColumn11.Header.VisiblePosition = 2;
            ultraGridColumn12.Header.Caption = "User";
            ultraGridColumn12.Header.VisiblePosition = 1;
            ultraGridColumn13.Header.Caption = "Program";
            ultraGridColumn13.Header.VisiblePosition = 4;
            ultraGridBand2.Columns.AddRange(new object[] {
            ultraGridColumn9,
            ultraGridColumn10,
            ultraGridColumn11,
            ultraGridColumn12,
            ultraGridColumn13});
            ultraGridBand2.Override.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnEnterKeyOrLeaveCell;
            ultraGridBand2.Override.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.Combo;
            ultraGridBand2.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains;
            ultraGridBand2.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow;
            this.uAuditGrid.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
            this.uAuditGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft;
            this.uAuditGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance13.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance13.BorderColor = System.Drawing.SystemColors.Window;
            appearance13.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance3.ImageBackground")));
            appearance13.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1);
            this.uAuditGrid.DisplayLayout.GroupByBox.Appearance = appearance13;
            appearance19.ForeColor = System.Drawing.SystemColors.GrayText;
            appearance19.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance4.ImageBackground")));
            appearance19.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0);
            appearance19.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.uAuditGrid.DisplayLayout.GroupByBox.BandLabelAppearance = appearance19;
            this.uAuditGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft;
            appearance17.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance17.BackColor2 = System.Drawing.SystemColors.Control;
            appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance17.ForeColor = System.Drawing.SystemColors.GrayText;
            this.uAuditGrid.DisplayLayout.GroupByBox.PromptAppearance = appearance17;
            this.uAuditGrid.DisplayLayout.LoadStyle = Infragistics.Win.UltraWinGrid.LoadStyle.LoadOnDemand;
            this.uAuditGrid.DisplayLayout.MaxColScrollRegions = 1;
            this.uAuditGrid.DisplayLayout.MaxRowScrollRegions = 1;
            appearance31.BackColor = System.Drawing.SystemColors.Window;
            appearance31.ForeColor = System.Drawing.SystemColors.ControlText;
            this.uAuditGrid.DisplayLayout.Override.ActiveCellAppearance = appearance31;
            appearance15.BackColor = System.Drawing.SystemColors.Highlight;
            appearance15.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.uAuditGrid.DisplayLayout.Override.ActiveRowAppearance = appearance15;
            this.uAuditGrid.DisplayLayout.Override.AllowMultiCellOperations = ((Infragistics.Win.UltraWinGrid.AllowMultiCellOperation)((Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.Copy | Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.CopyWithHeaders)));
            this.uAuditGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.uAuditGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid;
            this.uAuditGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance27.BackColor = System.Drawing.SystemColors.Window;
            this.uAuditGrid.DisplayLayout.Override.CardAreaAppearance = appearance27;
            appearance16.BorderColor = System.Drawing.Color.Silver;
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.uAuditGrid.DisplayLayout.Override.CellAppearance = appearance16;
            this.uAuditGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            this.uAuditGrid.DisplayLayout.Override.CellPadding = 0;
            this.uAuditGrid.DisplayLayout.Override.ExpansionIndicator = Infragistics.Win.UltraWinGrid.ShowExpansionIndicator.Always;
            this.uAuditGrid.DisplayLayout.Override.FixedRowsLimit = 0;
            appearance21.BackColor = System.Drawing.SystemColors.Control;
            appearance21.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance21.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance21.BorderColor = System.Drawing.SystemColors.Window;
            this.uAuditGrid.DisplayLayout.Override.GroupByRowAppearance = appearance21;
            this.uAuditGrid.DisplayLayout.Override.GroupBySummaryDisplayStyle = Infragistics.Win.UltraWinGrid.GroupBySummaryDisplayStyle.SummaryCells;
            this.uAuditGrid.DisplayLayout.Override.HeaderAppearance = appearance28;
            this.uAuditGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select;
            this.uAuditGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance20.BackColor = System.Drawing.SystemColors.Window;
            appearance20.BorderColor = System.Drawing.Color.Silver;
            this.uAuditGrid.DisplayLayout.Override.RowAppearance = appearance20;
            this.uAuditGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.uAuditGrid.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance29.BackColor = System.Drawing.SystemColors.ControlLight;
            this.uAuditGrid.DisplayLayout.Override.TemplateAddRowAppearance = appearance29;
            this.uAuditGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.uAuditGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.uAuditGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.uAuditGrid.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,
            ((byte)(0)));
            this.uAuditGrid.Location = new System.Drawing.Point(0, 102);
            this.uAuditGrid.Name = "uAuditGrid";
            this.uAuditGrid.Size = new System.Drawing.Size(779, 298);
            this.uAuditGrid.TabIndex = 1;
            this.uAuditGrid.Text = "1";
            // 
            // ViewHistoryDlg
            // 
            this.AcceptButton = this.bnApply;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.bnClose;
            this.ClientSize = new System.Drawing.Size(779, 400);
            this.Controls.Add(this.uAuditGrid);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.panel1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MinimumSize = new System.Drawing.Size(795, 438);
            this.Name = "ViewHistoryDlg";
            this.Text = "View History";
            this.Load += new System.EventHandler(this.ViewHistoryDlg_Load);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.UltraGroupBox6)).EndInit();
            this.UltraGroupBox6.ResumeLayout(false);
            this.UltraGroupBox6.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uAuditGrid)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion

        private System.Windows.Forms.Panel panel1;
        internal Infragistics.Win.Misc.UltraGroupBox UltraGroupBox6;
        internal Infragistics.Win.Misc.UltraLabel UltraLabel3;
        internal Infragistics.Win.Misc.UltraLabel UltraLabel2;
        internal System.Windows.Forms.DateTimePicker dtpStartTime;
        internal System.Windows.Forms.RadioButton rbCustomRange;
        internal System.Windows.Forms.DateTimePicker dtpEndDate;
        internal System.Windows.Forms.ComboBox comboPrevious;
        internal System.Windows.Forms.DateTimePicker dtpEndTime;
        internal System.Windows.Forms.RadioButton rbPrevious;
        internal System.Windows.Forms.DateTimePicker dtpStartDate;
        private System.Windows.Forms.Panel panel2;
        internal Infragistics.Win.Misc.UltraLabel lblExecutionHistoryDetails;
        internal Infragistics.Win.Misc.UltraLabel lblAuditRecordCount;
        private Infragistics.Win.Misc.UltraButton bnExportToExcel;
        private Infragistics.Win.Misc.UltraButton bnPrintPreview;
        internal Infragistics.Win.UltraWinGrid.UltraGrid uAuditGrid;
        internal Infragistics.Win.Misc.UltraButton bnApply;
        private Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit umePreviousNo;
        internal Infragistics.Win.Misc.UltraButton bnClose;
    }
}
