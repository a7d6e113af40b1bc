namespace LogViewer
{
  partial class Form1
  {
    private System.ComponentModel.IContainer components;
    internal Infragistics.Win.UltraWinDataSource.UltraDataSource udsEvents;
    private Infragistics.Win.UltraWinDataSource.UltraDataSource udsEventLogData;
    internal Infragistics.Win.UltraWinGrid.UltraGrid uAuditGrid;
    internal Infragistics.Win.UltraWinGrid.UltraGrid ugEvents;
    internal Infragistics.Win.UltraWinGrid.UltraGrid ugEventLog;
    private System.Windows.Forms.DateTimePicker dtStartDate;
    private System.Windows.Forms.DateTimePicker dtEndDate;
    private System.Windows.Forms.TabControl tabControl1;
    private System.Windows.Forms.TabPage tabPage1;
    private System.Windows.Forms.TabPage tabPage2;
    private System.Windows.Forms.TabPage tabPage3;
    private System.Windows.Forms.Button bnClose;
    private System.Windows.Forms.Button bnExport;
    private System.Windows.Forms.Button bnApply;
    private System.Windows.Forms.Label label2;
    private System.Windows.Forms.Label label1;
    private System.Windows.Forms.Panel panel1;
    private Infragistics.Win.UltraWinDataSource.UltraDataSource uDataSource;

    protected override void Dispose( bool disposing )
    {
      if ( disposing && ( components != null ) )
      {
        components.Dispose();
      }
      base.Dispose( disposing );
    }

    private void InitializeComponent()
    {
      this.components = new System.ComponentModel.Container();
      Infragistics.Win.Appearance appearance94 = new Infragistics.Win.Appearance();
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager( typeof( Form1 ) );
      Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand( "Band 0", -1 );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "Time" );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "Filename" );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "Operation" );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "User" );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "OperationNo" );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn6 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "OperationContext" );
      Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand( "OperationContext", -1 );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn7 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "Details" );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn8 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "Program Used" );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn9 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "Computer" );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn10 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "DriveType", 0 );
      Infragistics.Win.Appearance appearance95 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance96 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance97 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance67 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance68 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance69 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand3 = new Infragistics.Win.UltraWinGrid.UltraGridBand( "Band 0", -1 );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn11 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "Time" );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn12 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "Level" );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn13 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "Details" );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn14 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "Machine", 0 );
      Infragistics.Win.Appearance appearance70 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance71 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance72 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance73 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance74 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance75 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance76 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance77 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance78 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance79 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance80 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance81 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance82 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook1 = new Infragistics.Win.UltraWinScrollBar.ScrollBarLook();
      Infragistics.Win.Appearance appearance83 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance84 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance85 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance86 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance87 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance98 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance99 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance100 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand4 = new Infragistics.Win.UltraWinGrid.UltraGridBand( "Band 0", -1 );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn15 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "Time", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, false );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn16 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "Level" );
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn17 = new Infragistics.Win.UltraWinGrid.UltraGridColumn( "Details" );
      Infragistics.Win.Appearance appearance101 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance102 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance103 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance104 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance105 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance106 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance107 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance108 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance109 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance110 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance111 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance112 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance113 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook2 = new Infragistics.Win.UltraWinScrollBar.ScrollBarLook();
      Infragistics.Win.Appearance appearance114 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance115 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance116 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance117 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance118 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn1 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn( "machine" );
      Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn2 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn( "indexID" );
      Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn3 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn( "eventTime" );
      Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn4 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn( "category" );
      Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn5 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn( "eventType" );
      Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn6 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn( "eventID" );
      Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn7 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn( "source" );
      Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn8 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn( "username" );
      Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn9 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn( "eventText" );
      this.uAuditGrid = new Infragistics.Win.UltraWinGrid.UltraGrid();
      this.ugEventLog = new Infragistics.Win.UltraWinGrid.UltraGrid();
      this.ugEvents = new Infragistics.Win.UltraWinGrid.UltraGrid();
      this.udsEvents = new Infragistics.Win.UltraWinDataSource.UltraDataSource( this.components );
      this.udsEventLogData = new Infragistics.Win.UltraWinDataSource.UltraDataSource( this.components );
      this.bnClose = new System.Windows.Forms.Button();
      this.bnExport = new System.Windows.Forms.Button();
      this.bnApply = new System.Windows.Forms.Button();
      this.label2 = new System.Windows.Forms.Label();
      this.label1 = new System.Windows.Forms.Label();
      this.dtEndDate = new System.Windows.Forms.DateTimePicker();
      this.dtStartDate = new System.Windows.Forms.DateTimePicker();
      this.tabControl1 = new System.Windows.Forms.TabControl();
      this.tabPage1 = new System.Windows.Forms.TabPage();
      this.tabPage2 = new System.Windows.Forms.TabPage();
      this.tabPage3 = new System.Windows.Forms.TabPage();
      this.panel1 = new System.Windows.Forms.Panel();
      this.uDataSource = new Infragistics.Win.UltraWinDataSource.UltraDataSource( this.components );
      ( (System.ComponentModel.ISupportInitialize)( this.uAuditGrid ) ).BeginInit();
      ( (System.ComponentModel.ISupportInitialize)( this.ugEventLog ) ).BeginInit();
      ( (System.ComponentModel.ISupportInitialize)( this.ugEvents ) ).BeginInit();
      ( (System.ComponentModel.ISupportInitialize)( this.udsEvents ) ).BeginInit();
      ( (System.ComponentModel.ISupportInitialize)( this.udsEventLogData ) ).BeginInit();
      this.tabControl1.SuspendLayout();
      this.tabPage1.SuspendLayout();
      this.tabPage2.SuspendLayout();
      this.tabPage3.SuspendLayout();
      this.panel1.SuspendLayout();
      ( (System.ComponentModel.ISupportInitialize)( this.uDataSource ) ).BeginInit();
      this.SuspendLayout();
      // 
      // uAuditGrid
      // 
      appearance94.BackColor = System.Drawing.SystemColors.Window;
      appearance94.BorderColor = System.Drawing.SystemColors.InactiveCaption;
      appearance94.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance94.ImageBackground" ) ) );
      appearance94.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 2, 3, 2, 3 );
      appearance94.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      this.uAuditGrid.DisplayLayout.Appearance = appearance94;
      this.uAuditGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
      ultraGridColumn1.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
      ultraGridColumn1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
      ultraGridColumn1.CellActivation = (Infragistics.Win.UltraWinGrid.Activation)3;
      ultraGridColumn1.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False;
      ultraGridColumn1.FilterOperandStyle = (Infragistics.Win.UltraWinGrid.FilterOperandStyle)1;
      ultraGridColumn1.FilterOperatorDefaultValue = (Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue)1;
      ultraGridColumn1.FilterOperatorDropDownItems = (Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems)0;
      ultraGridColumn1.FilterOperatorLocation = (Infragistics.Win.UltraWinGrid.FilterOperatorLocation)1;
      ultraGridColumn1.Format = "G";
      ultraGridColumn1.Header.VisiblePosition = 0;
      ultraGridColumn1.Width = 146;
      ultraGridColumn2.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
      ultraGridColumn2.AutoCompleteMode = (Infragistics.Win.AutoCompleteMode)1;
      ultraGridColumn2.CellActivation = (Infragistics.Win.UltraWinGrid.Activation)3;
      ultraGridColumn2.FilterEvaluationTrigger = (Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger)2;
      ultraGridColumn2.FilterOperandStyle = (Infragistics.Win.UltraWinGrid.FilterOperandStyle)3;
      ultraGridColumn2.FilterOperatorDefaultValue = (Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue)15;
      ultraGridColumn2.FilterOperatorDropDownItems = (Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems)130304;
      ultraGridColumn2.Header.Caption = "File";
      ultraGridColumn2.Header.VisiblePosition = 1;
      ultraGridColumn2.Width = 327;
      ultraGridColumn3.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
      ultraGridColumn3.FilterEvaluationTrigger = (Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger)1;
      ultraGridColumn3.FilterOperandStyle = (Infragistics.Win.UltraWinGrid.FilterOperandStyle)5;
      ultraGridColumn3.FilterOperatorDefaultValue = (Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue)1;
      ultraGridColumn3.FilterOperatorDropDownItems = (Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems)6;
      ultraGridColumn3.Header.VisiblePosition = 2;
      ultraGridColumn3.Width = 156;
      ultraGridColumn4.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
      ultraGridColumn4.FilterOperatorDropDownItems = (Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems)130304;
      ultraGridColumn4.Header.VisiblePosition = 3;
      ultraGridColumn4.Width = 198;
      ultraGridColumn5.Header.VisiblePosition = 5;
      ultraGridColumn5.Hidden = true;
      ultraGridColumn6.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False;
      ultraGridColumn6.Header.VisiblePosition = 4;
      ultraGridBand1.Columns.AddRange( new object[] {
            ultraGridColumn1,
            ultraGridColumn2,
            ultraGridColumn3,
            ultraGridColumn4,
            ultraGridColumn5,
            ultraGridColumn6} );
      ultraGridBand1.Override.FilterEvaluationTrigger = (Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger)2;
      ultraGridBand1.Override.FilterOperandStyle = (Infragistics.Win.UltraWinGrid.FilterOperandStyle)3;
      ultraGridBand1.Override.FilterOperatorDefaultValue = (Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue)15;
      ultraGridBand1.Override.FilterUIType = (Infragistics.Win.UltraWinGrid.FilterUIType)2;
      ultraGridColumn7.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False;
      ultraGridColumn7.FilterOperandStyle = (Infragistics.Win.UltraWinGrid.FilterOperandStyle)1;
      ultraGridColumn7.FilterOperatorLocation = (Infragistics.Win.UltraWinGrid.FilterOperatorLocation)1;
      ultraGridColumn7.Header.VisiblePosition = 0;
      ultraGridColumn7.Width = 146;
      ultraGridColumn8.FilterOperatorLocation = (Infragistics.Win.UltraWinGrid.FilterOperatorLocation)1;
      ultraGridColumn8.Header.Caption = "Program  Used";
      ultraGridColumn8.Header.VisiblePosition = 1;
      ultraGridColumn8.Width = 327;
      ultraGridColumn9.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False;
      ultraGridColumn9.FilterOperandStyle = (Infragistics.Win.UltraWinGrid.FilterOperandStyle)1;
      ultraGridColumn9.FilterOperatorDropDownItems = (Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems)0;
      ultraGridColumn9.FilterOperatorLocation = (Infragistics.Win.UltraWinGrid.FilterOperatorLocation)1;
      ultraGridColumn9.Header.Caption = "Machine";
      ultraGridColumn9.Header.VisiblePosition = 2;
      ultraGridColumn10.Header.Caption = "Drive Type";
      ultraGridColumn10.Header.VisiblePosition = 3;
      ultraGridBand2.Columns.AddRange( new object[] {
            ultraGridColumn7,
            ultraGridColumn8,
            ultraGridColumn9,
            ultraGridColumn10} );
      ultraGridBand2.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
      this.uAuditGrid.DisplayLayout.BandsSerializer.Add( ultraGridBand1 );
      this.uAuditGrid.DisplayLayout.BandsSerializer.Add( ultraGridBand2 );
      this.uAuditGrid.DisplayLayout.BorderStyle = (Infragistics.Win.UIElementBorderStyle)4;
      this.uAuditGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
      appearance95.BackColor = System.Drawing.SystemColors.ActiveBorder;
      appearance95.BackColor2 = System.Drawing.SystemColors.ControlDark;
      appearance95.BackGradientStyle = (Infragistics.Win.GradientStyle)2;
      appearance95.BorderColor = System.Drawing.SystemColors.Window;
      appearance95.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance95.ImageBackground" ) ) );
      appearance95.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 0, 2, 0, 1 );
      this.uAuditGrid.DisplayLayout.GroupByBox.Appearance = appearance95;
      appearance96.ForeColor = System.Drawing.SystemColors.GrayText;
      appearance96.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance96.ImageBackground" ) ) );
      appearance96.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 2, 0, 1, 0 );
      appearance96.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      this.uAuditGrid.DisplayLayout.GroupByBox.BandLabelAppearance = appearance96;
      this.uAuditGrid.DisplayLayout.GroupByBox.BorderStyle = (Infragistics.Win.UIElementBorderStyle)4;
      appearance97.BackColor = System.Drawing.SystemColors.ControlLightLight;
      appearance97.BackColor2 = System.Drawing.SystemColors.Control;
      appearance97.BackGradientStyle = (Infragistics.Win.GradientStyle)3;
      appearance97.ForeColor = System.Drawing.SystemColors.GrayText;
      this.uAuditGrid.DisplayLayout.GroupByBox.PromptAppearance = appearance97;
      this.uAuditGrid.DisplayLayout.LoadStyle = (Infragistics.Win.UltraWinGrid.LoadStyle)1;
      this.uAuditGrid.DisplayLayout.MaxColScrollRegions = 1;
      this.uAuditGrid.DisplayLayout.MaxRowScrollRegions = 1;
      appearance1.BackColor = System.Drawing.SystemColors.Window;
      appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
      this.uAuditGrid.DisplayLayout.Override.ActiveCellAppearance = appearance1;
      appearance2.BackColor = System.Drawing.SystemColors.Highlight;
      appearance2.ForeColor = System.Drawing.SystemColors.HighlightText;
      this.uAuditGrid.DisplayLayout.Override.ActiveRowAppearance = appearance2;
      this.uAuditGrid.DisplayLayout.Override.AllowMultiCellOperations = (Infragistics.Win.UltraWinGrid.AllowMultiCellOperation)6;
      this.uAuditGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
      this.uAuditGrid.DisplayLayout.Override.BorderStyleCell = (Infragistics.Win.UIElementBorderStyle)2;
      this.uAuditGrid.DisplayLayout.Override.BorderStyleRow = (Infragistics.Win.UIElementBorderStyle)2;
      appearance3.BackColor = System.Drawing.SystemColors.Window;
      this.uAuditGrid.DisplayLayout.Override.CardAreaAppearance = appearance3;
      appearance4.BorderColor = System.Drawing.Color.Silver;
      appearance4.TextTrimming = (Infragistics.Win.TextTrimming)3;
      this.uAuditGrid.DisplayLayout.Override.CellAppearance = appearance4;
      this.uAuditGrid.DisplayLayout.Override.CellClickAction = (Infragistics.Win.UltraWinGrid.CellClickAction)2;
      this.uAuditGrid.DisplayLayout.Override.CellPadding = 0;
      this.uAuditGrid.DisplayLayout.Override.ExpansionIndicator = (Infragistics.Win.UltraWinGrid.ShowExpansionIndicator)1;
      this.uAuditGrid.DisplayLayout.Override.FixedRowsLimit = 0;
      appearance5.BackColor = System.Drawing.SystemColors.Control;
      appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark;
      appearance5.BackGradientAlignment = (Infragistics.Win.GradientAlignment)1;
      appearance5.BackGradientStyle = (Infragistics.Win.GradientStyle)3;
      appearance5.BorderColor = System.Drawing.SystemColors.Window;
      this.uAuditGrid.DisplayLayout.Override.GroupByRowAppearance = appearance5;
      this.uAuditGrid.DisplayLayout.Override.GroupBySummaryDisplayStyle = (Infragistics.Win.UltraWinGrid.GroupBySummaryDisplayStyle)2;
      appearance6.TextHAlignAsString = "Left";
      this.uAuditGrid.DisplayLayout.Override.HeaderAppearance = appearance6;
      this.uAuditGrid.DisplayLayout.Override.HeaderClickAction = (Infragistics.Win.UltraWinGrid.HeaderClickAction)1;
      this.uAuditGrid.DisplayLayout.Override.HeaderStyle = (Infragistics.Win.HeaderStyle)3;
      appearance7.BackColor = System.Drawing.SystemColors.Window;
      appearance7.BorderColor = System.Drawing.Color.Silver;
      this.uAuditGrid.DisplayLayout.Override.RowAppearance = appearance7;
      this.uAuditGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
      this.uAuditGrid.DisplayLayout.Override.SummaryDisplayArea = (Infragistics.Win.UltraWinGrid.SummaryDisplayAreas)0;
      appearance8.BackColor = System.Drawing.SystemColors.ControlLight;
      this.uAuditGrid.DisplayLayout.Override.TemplateAddRowAppearance = appearance8;
      this.uAuditGrid.DisplayLayout.ScrollBounds = (Infragistics.Win.UltraWinGrid.ScrollBounds)0;
      this.uAuditGrid.DisplayLayout.ScrollStyle = (Infragistics.Win.UltraWinGrid.ScrollStyle)1;
      this.uAuditGrid.Dock = System.Windows.Forms.DockStyle.Fill;
      this.uAuditGrid.Font = new System.Drawing.Font( "Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( (byte)( 0 ) ) );
      this.uAuditGrid.Location = new System.Drawing.Point( 3, 3 );
      this.uAuditGrid.Name = "uAuditGrid";
      this.uAuditGrid.Size = new System.Drawing.Size( 797, 517 );
      this.uAuditGrid.TabIndex = 0;
      // 
      // ugEventLog
      // 
      appearance67.BackColor = System.Drawing.Color.White;
      appearance67.BackColor2 = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 221 ) ) ) ), ( (int)( ( (byte)( 221 ) ) ) ), ( (int)( ( (byte)( 221 ) ) ) ) );
      appearance67.BackGradientStyle = (Infragistics.Win.GradientStyle)2;
      appearance67.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 21 ) ) ) ), ( (int)( ( (byte)( 27 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      this.ugEventLog.DisplayLayout.AddNewBox.Appearance = appearance67;
      this.ugEventLog.DisplayLayout.AddNewBox.BorderStyle = (Infragistics.Win.UIElementBorderStyle)1;
      appearance68.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 21 ) ) ) ), ( (int)( ( (byte)( 27 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      appearance68.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance68.ImageBackground" ) ) );
      appearance68.ImageBackgroundAlpha = (Infragistics.Win.Alpha)1;
      appearance68.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 6, 3, 6, 3 );
      appearance68.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      this.ugEventLog.DisplayLayout.AddNewBox.ButtonAppearance = appearance68;
      this.ugEventLog.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 21 ) ) ) ), ( (int)( ( (byte)( 27 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      this.ugEventLog.DisplayLayout.AddNewBox.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)4;
      appearance69.BackColor = System.Drawing.Color.White;
      this.ugEventLog.DisplayLayout.Appearance = appearance69;
      this.ugEventLog.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
      ultraGridColumn11.Format = "g";
      ultraGridColumn11.Header.VisiblePosition = 1;
      ultraGridColumn11.Width = 140;
      ultraGridColumn12.Header.VisiblePosition = 2;
      ultraGridColumn13.Header.VisiblePosition = 3;
      ultraGridColumn14.Header.VisiblePosition = 0;
      ultraGridBand3.Columns.AddRange( new object[] {
            ultraGridColumn11,
            ultraGridColumn12,
            ultraGridColumn13,
            ultraGridColumn14} );
      this.ugEventLog.DisplayLayout.BandsSerializer.Add( ultraGridBand3 );
      appearance70.BackColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 21 ) ) ) ), ( (int)( ( (byte)( 27 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      appearance70.FontData.Name = "Trebuchet MS";
      appearance70.FontData.SizeInPoints = 9F;
      appearance70.ForeColor = System.Drawing.Color.White;
      appearance70.TextHAlignAsString = "Right";
      this.ugEventLog.DisplayLayout.CaptionAppearance = appearance70;
      this.ugEventLog.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
      this.ugEventLog.DisplayLayout.FixedHeaderOffImage = ( (System.Drawing.Image)( resources.GetObject( "ugEventLog.DisplayLayout.FixedHeaderOffImage" ) ) );
      this.ugEventLog.DisplayLayout.FixedHeaderOnImage = ( (System.Drawing.Image)( resources.GetObject( "ugEventLog.DisplayLayout.FixedHeaderOnImage" ) ) );
      this.ugEventLog.DisplayLayout.FixedRowOffImage = ( (System.Drawing.Image)( resources.GetObject( "ugEventLog.DisplayLayout.FixedRowOffImage" ) ) );
      this.ugEventLog.DisplayLayout.FixedRowOnImage = ( (System.Drawing.Image)( resources.GetObject( "ugEventLog.DisplayLayout.FixedRowOnImage" ) ) );
      appearance71.FontData.BoldAsString = "True";
      appearance71.FontData.Name = "Trebuchet MS";
      appearance71.FontData.SizeInPoints = 10F;
      appearance71.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 60 ) ) ) ), ( (int)( ( (byte)( 127 ) ) ) ), ( (int)( ( (byte)( 177 ) ) ) ) );
      appearance71.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance71.ImageBackground" ) ) );
      appearance71.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 0, 2, 0, 3 );
      appearance71.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      this.ugEventLog.DisplayLayout.GroupByBox.Appearance = appearance71;
      this.ugEventLog.DisplayLayout.GroupByBox.ButtonBorderStyle = (Infragistics.Win.UIElementBorderStyle)1;
      this.ugEventLog.DisplayLayout.Override.AllowAddNew = (Infragistics.Win.UltraWinGrid.AllowAddNew)2;
      this.ugEventLog.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
      this.ugEventLog.DisplayLayout.Override.AllowMultiCellOperations = (Infragistics.Win.UltraWinGrid.AllowMultiCellOperation)4;
      this.ugEventLog.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
      this.ugEventLog.DisplayLayout.Override.BorderStyleCell = (Infragistics.Win.UIElementBorderStyle)1;
      this.ugEventLog.DisplayLayout.Override.BorderStyleHeader = (Infragistics.Win.UIElementBorderStyle)1;
      this.ugEventLog.DisplayLayout.Override.BorderStyleRow = (Infragistics.Win.UIElementBorderStyle)1;
      this.ugEventLog.DisplayLayout.Override.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)4;
      appearance72.BackColor = System.Drawing.Color.Transparent;
      this.ugEventLog.DisplayLayout.Override.CardAreaAppearance = appearance72;
      appearance73.BorderColor = System.Drawing.Color.Transparent;
      appearance73.FontData.Name = "Verdana";
      this.ugEventLog.DisplayLayout.Override.CellAppearance = appearance73;
      appearance74.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 21 ) ) ) ), ( (int)( ( (byte)( 27 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      appearance74.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance74.ImageBackground" ) ) );
      appearance74.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 6, 3, 6, 3 );
      appearance74.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      this.ugEventLog.DisplayLayout.Override.CellButtonAppearance = appearance74;
      this.ugEventLog.DisplayLayout.Override.CellClickAction = (Infragistics.Win.UltraWinGrid.CellClickAction)2;
      this.ugEventLog.DisplayLayout.Override.ColumnAutoSizeMode = (Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode)4;
      appearance75.BackColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 240 ) ) ) ), ( (int)( ( (byte)( 248 ) ) ) ), ( (int)( ( (byte)( 251 ) ) ) ) );
      this.ugEventLog.DisplayLayout.Override.FilterCellAppearance = appearance75;
      appearance76.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 21 ) ) ) ), ( (int)( ( (byte)( 27 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      appearance76.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance76.ImageBackground" ) ) );
      appearance76.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 6, 3, 6, 3 );
      this.ugEventLog.DisplayLayout.Override.FilterClearButtonAppearance = appearance76;
      appearance77.BackColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 251 ) ) ) ), ( (int)( ( (byte)( 251 ) ) ) ), ( (int)( ( (byte)( 251 ) ) ) ) );
      appearance77.BackColorAlpha = (Infragistics.Win.Alpha)2;
      this.ugEventLog.DisplayLayout.Override.FilterRowPromptAppearance = appearance77;
      appearance78.BackGradientStyle = (Infragistics.Win.GradientStyle)1;
      appearance78.FontData.BoldAsString = "True";
      appearance78.FontData.Name = "Trebuchet MS";
      appearance78.FontData.SizeInPoints = 10F;
      appearance78.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 85 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      appearance78.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance78.ImageBackground" ) ) );
      appearance78.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)3;
      appearance78.TextHAlignAsString = "Left";
      appearance78.ThemedElementAlpha = (Infragistics.Win.Alpha)3;
      this.ugEventLog.DisplayLayout.Override.HeaderAppearance = appearance78;
      this.ugEventLog.DisplayLayout.Override.HeaderStyle = (Infragistics.Win.HeaderStyle)3;
      appearance79.BorderColor = System.Drawing.Color.Transparent;
      this.ugEventLog.DisplayLayout.Override.RowAppearance = appearance79;
      appearance80.BackColor = System.Drawing.Color.White;
      this.ugEventLog.DisplayLayout.Override.RowSelectorAppearance = appearance80;
      this.ugEventLog.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
      appearance81.BorderColor = System.Drawing.Color.Transparent;
      appearance81.ForeColor = System.Drawing.Color.Black;
      this.ugEventLog.DisplayLayout.Override.SelectedCellAppearance = appearance81;
      appearance82.BorderColor = System.Drawing.Color.Transparent;
      appearance82.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 21 ) ) ) ), ( (int)( ( (byte)( 27 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      appearance82.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance82.ImageBackground" ) ) );
      appearance82.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 1, 1, 1, 4 );
      appearance82.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      this.ugEventLog.DisplayLayout.Override.SelectedRowAppearance = appearance82;
      this.ugEventLog.DisplayLayout.Override.SelectTypeCell = (Infragistics.Win.UltraWinGrid.SelectType)1;
      this.ugEventLog.DisplayLayout.Override.SelectTypeCol = (Infragistics.Win.UltraWinGrid.SelectType)1;
      appearance83.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 2, 4, 2, 4 );
      appearance83.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      scrollBarLook1.Appearance = appearance83;
      appearance84.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance84.ImageBackground" ) ) );
      appearance84.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 3, 2, 3, 2 );
      scrollBarLook1.AppearanceHorizontal = appearance84;
      appearance85.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance85.ImageBackground" ) ) );
      appearance85.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 2, 3, 2, 3 );
      appearance85.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      scrollBarLook1.AppearanceVertical = appearance85;
      appearance86.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance86.ImageBackground" ) ) );
      appearance86.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 0, 2, 0, 1 );
      scrollBarLook1.TrackAppearanceHorizontal = appearance86;
      appearance87.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance87.ImageBackground" ) ) );
      appearance87.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 2, 0, 1, 0 );
      appearance87.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      scrollBarLook1.TrackAppearanceVertical = appearance87;
      this.ugEventLog.DisplayLayout.ScrollBarLook = scrollBarLook1;
      this.ugEventLog.DisplayLayout.ScrollBounds = (Infragistics.Win.UltraWinGrid.ScrollBounds)0;
      this.ugEventLog.DisplayLayout.ScrollStyle = (Infragistics.Win.UltraWinGrid.ScrollStyle)1;
      this.ugEventLog.DisplayLayout.TabNavigation = (Infragistics.Win.UltraWinGrid.TabNavigation)1;
      this.ugEventLog.DisplayLayout.ViewStyle = (Infragistics.Win.UltraWinGrid.ViewStyle)0;
      this.ugEventLog.DisplayLayout.ViewStyleBand = (Infragistics.Win.UltraWinGrid.ViewStyleBand)2;
      this.ugEventLog.Dock = System.Windows.Forms.DockStyle.Fill;
      this.ugEventLog.Font = new System.Drawing.Font( "Microsoft Sans Serif", 8.25F );
      this.ugEventLog.Location = new System.Drawing.Point( 3, 3 );
      this.ugEventLog.Name = "ugEventLog";
      this.ugEventLog.Size = new System.Drawing.Size( 797, 517 );
      this.ugEventLog.TabIndex = 72;
      this.ugEventLog.Text = "Grid Caption Area";
      this.ugEventLog.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
      // 
      // ugEvents
      // 
      appearance98.BackColor = System.Drawing.Color.White;
      appearance98.BackColor2 = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 221 ) ) ) ), ( (int)( ( (byte)( 221 ) ) ) ), ( (int)( ( (byte)( 221 ) ) ) ) );
      appearance98.BackGradientStyle = (Infragistics.Win.GradientStyle)2;
      appearance98.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 21 ) ) ) ), ( (int)( ( (byte)( 27 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      this.ugEvents.DisplayLayout.AddNewBox.Appearance = appearance98;
      this.ugEvents.DisplayLayout.AddNewBox.BorderStyle = (Infragistics.Win.UIElementBorderStyle)1;
      appearance99.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 21 ) ) ) ), ( (int)( ( (byte)( 27 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      appearance99.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance99.ImageBackground" ) ) );
      appearance99.ImageBackgroundAlpha = (Infragistics.Win.Alpha)1;
      appearance99.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 6, 3, 6, 3 );
      appearance99.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      this.ugEvents.DisplayLayout.AddNewBox.ButtonAppearance = appearance99;
      this.ugEvents.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 21 ) ) ) ), ( (int)( ( (byte)( 27 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      this.ugEvents.DisplayLayout.AddNewBox.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)4;
      appearance100.BackColor = System.Drawing.Color.White;
      this.ugEvents.DisplayLayout.Appearance = appearance100;
      this.ugEvents.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
      ultraGridColumn15.Format = "g";
      ultraGridColumn15.Header.VisiblePosition = 0;
      ultraGridColumn15.Width = 140;
      ultraGridColumn16.Header.VisiblePosition = 1;
      ultraGridColumn17.Header.VisiblePosition = 2;
      ultraGridBand4.Columns.AddRange( new object[] {
            ultraGridColumn15,
            ultraGridColumn16,
            ultraGridColumn17} );
      this.ugEvents.DisplayLayout.BandsSerializer.Add( ultraGridBand4 );
      appearance101.BackColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 21 ) ) ) ), ( (int)( ( (byte)( 27 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      appearance101.FontData.Name = "Trebuchet MS";
      appearance101.FontData.SizeInPoints = 9F;
      appearance101.ForeColor = System.Drawing.Color.White;
      appearance101.TextHAlignAsString = "Right";
      this.ugEvents.DisplayLayout.CaptionAppearance = appearance101;
      this.ugEvents.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
      this.ugEvents.DisplayLayout.FixedHeaderOffImage = ( (System.Drawing.Image)( resources.GetObject( "ugEvents.DisplayLayout.FixedHeaderOffImage" ) ) );
      this.ugEvents.DisplayLayout.FixedHeaderOnImage = ( (System.Drawing.Image)( resources.GetObject( "ugEvents.DisplayLayout.FixedHeaderOnImage" ) ) );
      this.ugEvents.DisplayLayout.FixedRowOffImage = ( (System.Drawing.Image)( resources.GetObject( "ugEvents.DisplayLayout.FixedRowOffImage" ) ) );
      this.ugEvents.DisplayLayout.FixedRowOnImage = ( (System.Drawing.Image)( resources.GetObject( "ugEvents.DisplayLayout.FixedRowOnImage" ) ) );
      appearance102.FontData.BoldAsString = "True";
      appearance102.FontData.Name = "Trebuchet MS";
      appearance102.FontData.SizeInPoints = 10F;
      appearance102.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 60 ) ) ) ), ( (int)( ( (byte)( 127 ) ) ) ), ( (int)( ( (byte)( 177 ) ) ) ) );
      appearance102.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance102.ImageBackground" ) ) );
      appearance102.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 0, 2, 0, 3 );
      appearance102.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      this.ugEvents.DisplayLayout.GroupByBox.Appearance = appearance102;
      this.ugEvents.DisplayLayout.GroupByBox.ButtonBorderStyle = (Infragistics.Win.UIElementBorderStyle)1;
      this.ugEvents.DisplayLayout.Override.AllowAddNew = (Infragistics.Win.UltraWinGrid.AllowAddNew)2;
      this.ugEvents.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
      this.ugEvents.DisplayLayout.Override.AllowMultiCellOperations = (Infragistics.Win.UltraWinGrid.AllowMultiCellOperation)4;
      this.ugEvents.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
      this.ugEvents.DisplayLayout.Override.BorderStyleCell = (Infragistics.Win.UIElementBorderStyle)1;
      this.ugEvents.DisplayLayout.Override.BorderStyleHeader = (Infragistics.Win.UIElementBorderStyle)1;
      this.ugEvents.DisplayLayout.Override.BorderStyleRow = (Infragistics.Win.UIElementBorderStyle)1;
      this.ugEvents.DisplayLayout.Override.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)4;
      appearance103.BackColor = System.Drawing.Color.Transparent;
      this.ugEvents.DisplayLayout.Override.CardAreaAppearance = appearance103;
      appearance104.BorderColor = System.Drawing.Color.Transparent;
      appearance104.FontData.Name = "Verdana";
      this.ugEvents.DisplayLayout.Override.CellAppearance = appearance104;
      appearance105.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 21 ) ) ) ), ( (int)( ( (byte)( 27 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      appearance105.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance105.ImageBackground" ) ) );
      appearance105.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 6, 3, 6, 3 );
      appearance105.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      this.ugEvents.DisplayLayout.Override.CellButtonAppearance = appearance105;
      this.ugEvents.DisplayLayout.Override.CellClickAction = (Infragistics.Win.UltraWinGrid.CellClickAction)2;
      this.ugEvents.DisplayLayout.Override.ColumnAutoSizeMode = (Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode)4;
      appearance106.BackColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 240 ) ) ) ), ( (int)( ( (byte)( 248 ) ) ) ), ( (int)( ( (byte)( 251 ) ) ) ) );
      this.ugEvents.DisplayLayout.Override.FilterCellAppearance = appearance106;
      appearance107.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 21 ) ) ) ), ( (int)( ( (byte)( 27 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      appearance107.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance107.ImageBackground" ) ) );
      appearance107.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 6, 3, 6, 3 );
      this.ugEvents.DisplayLayout.Override.FilterClearButtonAppearance = appearance107;
      appearance108.BackColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 251 ) ) ) ), ( (int)( ( (byte)( 251 ) ) ) ), ( (int)( ( (byte)( 251 ) ) ) ) );
      appearance108.BackColorAlpha = (Infragistics.Win.Alpha)2;
      this.ugEvents.DisplayLayout.Override.FilterRowPromptAppearance = appearance108;
      appearance109.BackGradientStyle = (Infragistics.Win.GradientStyle)1;
      appearance109.FontData.BoldAsString = "True";
      appearance109.FontData.Name = "Trebuchet MS";
      appearance109.FontData.SizeInPoints = 10F;
      appearance109.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 85 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      appearance109.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance109.ImageBackground" ) ) );
      appearance109.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)3;
      appearance109.TextHAlignAsString = "Left";
      appearance109.ThemedElementAlpha = (Infragistics.Win.Alpha)3;
      this.ugEvents.DisplayLayout.Override.HeaderAppearance = appearance109;
      this.ugEvents.DisplayLayout.Override.HeaderClickAction = (Infragistics.Win.UltraWinGrid.HeaderClickAction)3;
      this.ugEvents.DisplayLayout.Override.HeaderStyle = (Infragistics.Win.HeaderStyle)3;
      appearance110.BorderColor = System.Drawing.Color.Transparent;
      this.ugEvents.DisplayLayout.Override.RowAppearance = appearance110;
      appearance111.BackColor = System.Drawing.Color.White;
      this.ugEvents.DisplayLayout.Override.RowSelectorAppearance = appearance111;
      this.ugEvents.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
      appearance112.BorderColor = System.Drawing.Color.Transparent;
      appearance112.ForeColor = System.Drawing.Color.Black;
      this.ugEvents.DisplayLayout.Override.SelectedCellAppearance = appearance112;
      appearance113.BorderColor = System.Drawing.Color.Transparent;
      appearance113.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 21 ) ) ) ), ( (int)( ( (byte)( 27 ) ) ) ), ( (int)( ( (byte)( 85 ) ) ) ) );
      appearance113.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance113.ImageBackground" ) ) );
      appearance113.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 1, 1, 1, 4 );
      appearance113.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      this.ugEvents.DisplayLayout.Override.SelectedRowAppearance = appearance113;
      this.ugEvents.DisplayLayout.Override.SelectTypeCell = (Infragistics.Win.UltraWinGrid.SelectType)1;
      this.ugEvents.DisplayLayout.Override.SelectTypeCol = (Infragistics.Win.UltraWinGrid.SelectType)1;
      appearance114.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 2, 4, 2, 4 );
      appearance114.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      scrollBarLook2.Appearance = appearance114;
      appearance115.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance115.ImageBackground" ) ) );
      appearance115.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 3, 2, 3, 2 );
      scrollBarLook2.AppearanceHorizontal = appearance115;
      appearance116.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance116.ImageBackground" ) ) );
      appearance116.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 2, 3, 2, 3 );
      appearance116.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      scrollBarLook2.AppearanceVertical = appearance116;
      appearance117.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance117.ImageBackground" ) ) );
      appearance117.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 0, 2, 0, 1 );
      scrollBarLook2.TrackAppearanceHorizontal = appearance117;
      appearance118.ImageBackground = ( (System.Drawing.Image)( resources.GetObject( "Appearance118.ImageBackground" ) ) );
      appearance118.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins( 2, 0, 1, 0 );
      appearance118.ImageBackgroundStyle = (Infragistics.Win.ImageBackgroundStyle)2;
      scrollBarLook2.TrackAppearanceVertical = appearance118;
      this.ugEvents.DisplayLayout.ScrollBarLook = scrollBarLook2;
      this.ugEvents.DisplayLayout.ScrollBounds = (Infragistics.Win.UltraWinGrid.ScrollBounds)0;
      this.ugEvents.DisplayLayout.ScrollStyle = (Infragistics.Win.UltraWinGrid.ScrollStyle)1;
      this.ugEvents.DisplayLayout.TabNavigation = (Infragistics.Win.UltraWinGrid.TabNavigation)1;
      this.ugEvents.DisplayLayout.ViewStyle = (Infragistics.Win.UltraWinGrid.ViewStyle)0;
      this.ugEvents.DisplayLayout.ViewStyleBand = (Infragistics.Win.UltraWinGrid.ViewStyleBand)2;
      this.ugEvents.Dock = System.Windows.Forms.DockStyle.Fill;
      this.ugEvents.Font = new System.Drawing.Font( "Microsoft Sans Serif", 8.25F );
      this.ugEvents.Location = new System.Drawing.Point( 0, 0 );
      this.ugEvents.Name = "ugEvents";
      this.ugEvents.Size = new System.Drawing.Size( 803, 523 );
      this.ugEvents.TabIndex = 71;
      this.ugEvents.Text = "Grid Caption Area";
      this.ugEvents.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
      // 
      // udsEvents
      // 
      this.udsEvents.AllowAdd = false;
      this.udsEvents.AllowDelete = false;
      this.udsEvents.ReadOnly = true;
      this.udsEvents.CellDataRequested += new Infragistics.Win.UltraWinDataSource.CellDataRequestedEventHandler( this.udsEvents_CellDataRequested );
      // 
      // udsEventLogData
      // 
      ultraDataColumn2.DataType = typeof( int );
      ultraDataColumn3.DataType = typeof( long );
      ultraDataColumn4.DataType = typeof( int );
      ultraDataColumn5.DataType = typeof( int );
      ultraDataColumn6.DataType = typeof( int );
      this.udsEventLogData.Band.Columns.AddRange( new object[] {
            ultraDataColumn1,
            ultraDataColumn2,
            ultraDataColumn3,
            ultraDataColumn4,
            ultraDataColumn5,
            ultraDataColumn6,
            ultraDataColumn7,
            ultraDataColumn8,
            ultraDataColumn9} );
      this.udsEventLogData.CellDataRequested += new Infragistics.Win.UltraWinDataSource.CellDataRequestedEventHandler( this.udsEventLogData_CellDataRequested );
      // 
      // bnClose
      // 
      this.bnClose.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right ) ) );
      this.bnClose.DialogResult = System.Windows.Forms.DialogResult.OK;
      this.bnClose.Location = new System.Drawing.Point( 730, 3 );
      this.bnClose.Name = "bnClose";
      this.bnClose.Size = new System.Drawing.Size( 75, 23 );
      this.bnClose.TabIndex = 4;
      this.bnClose.Text = "Close";
      this.bnClose.UseVisualStyleBackColor = true;
      this.bnClose.Click += new System.EventHandler( this.bnClose_Click_1 );
      // 
      // bnExport
      // 
      this.bnExport.Location = new System.Drawing.Point( 649, 3 );
      this.bnExport.Name = "bnExport";
      this.bnExport.Size = new System.Drawing.Size( 75, 23 );
      this.bnExport.TabIndex = 3;
      this.bnExport.Text = "Export data";
      this.bnExport.UseVisualStyleBackColor = true;
      this.bnExport.Click += new System.EventHandler( this.bnExport_Click );
      // 
      // bnApply
      // 
      this.bnApply.Location = new System.Drawing.Point( 568, 3 );
      this.bnApply.Name = "bnApply";
      this.bnApply.Size = new System.Drawing.Size( 75, 23 );
      this.bnApply.TabIndex = 2;
      this.bnApply.Text = "Apply";
      this.bnApply.UseVisualStyleBackColor = true;
      this.bnApply.Click += new System.EventHandler( this.bnApply_Click );
      // 
      // label2
      // 
      this.label2.AutoSize = true;
      this.label2.Font = new System.Drawing.Font( "Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ( (byte)( 0 ) ) );
      this.label2.Location = new System.Drawing.Point( 294, 8 );
      this.label2.Name = "label2";
      this.label2.Size = new System.Drawing.Size( 62, 13 );
      this.label2.TabIndex = 18;
      this.label2.Text = "End date:";
      // 
      // label1
      // 
      this.label1.AutoSize = true;
      this.label1.Font = new System.Drawing.Font( "Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ( (byte)( 0 ) ) );
      this.label1.Location = new System.Drawing.Point( 7, 8 );
      this.label1.Name = "label1";
      this.label1.Size = new System.Drawing.Size( 67, 13 );
      this.label1.TabIndex = 17;
      this.label1.Text = "Start date:";
      // 
      // dtEndDate
      // 
      this.dtEndDate.Location = new System.Drawing.Point( 362, 4 );
      this.dtEndDate.Name = "dtEndDate";
      this.dtEndDate.Size = new System.Drawing.Size( 200, 20 );
      this.dtEndDate.TabIndex = 1;
      // 
      // dtStartDate
      // 
      this.dtStartDate.Location = new System.Drawing.Point( 80, 4 );
      this.dtStartDate.Name = "dtStartDate";
      this.dtStartDate.Size = new System.Drawing.Size( 200, 20 );
      this.dtStartDate.TabIndex = 0;
      // 
      // tabControl1
      // 
      this.tabControl1.Controls.Add( this.tabPage1 );
      this.tabControl1.Controls.Add( this.tabPage2 );
      this.tabControl1.Controls.Add( this.tabPage3 );
      this.tabControl1.Dock = System.Windows.Forms.DockStyle.Fill;
      this.tabControl1.Location = new System.Drawing.Point( 0, 33 );
      this.tabControl1.Name = "tabControl1";
      this.tabControl1.SelectedIndex = 0;
      this.tabControl1.Size = new System.Drawing.Size( 811, 549 );
      this.tabControl1.TabIndex = 1;
      // 
      // tabPage1
      // 
      this.tabPage1.Controls.Add( this.uAuditGrid );
      this.tabPage1.Location = new System.Drawing.Point( 4, 22 );
      this.tabPage1.Name = "tabPage1";
      this.tabPage1.Padding = new System.Windows.Forms.Padding( 3 );
      this.tabPage1.Size = new System.Drawing.Size( 803, 523 );
      this.tabPage1.TabIndex = 0;
      this.tabPage1.Text = "Recorded file activity";
      this.tabPage1.UseVisualStyleBackColor = true;
      // 
      // tabPage2
      // 
      this.tabPage2.Controls.Add( this.ugEventLog );
      this.tabPage2.Location = new System.Drawing.Point( 4, 22 );
      this.tabPage2.Name = "tabPage2";
      this.tabPage2.Padding = new System.Windows.Forms.Padding( 3 );
      this.tabPage2.Size = new System.Drawing.Size( 803, 523 );
      this.tabPage2.TabIndex = 1;
      this.tabPage2.Text = "Recorded event log activity";
      this.tabPage2.UseVisualStyleBackColor = true;
      // 
      // tabPage3
      // 
      this.tabPage3.Controls.Add( this.ugEvents );
      this.tabPage3.Location = new System.Drawing.Point( 4, 22 );
      this.tabPage3.Name = "tabPage3";
      this.tabPage3.Size = new System.Drawing.Size( 803, 523 );
      this.tabPage3.TabIndex = 2;
      this.tabPage3.Text = "System activity";
      this.tabPage3.UseVisualStyleBackColor = true;
      // 
      // panel1
      // 
      this.panel1.Controls.Add( this.bnClose );
      this.panel1.Controls.Add( this.label1 );
      this.panel1.Controls.Add( this.bnExport );
      this.panel1.Controls.Add( this.dtStartDate );
      this.panel1.Controls.Add( this.bnApply );
      this.panel1.Controls.Add( this.dtEndDate );
      this.panel1.Controls.Add( this.label2 );
      this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
      this.panel1.Location = new System.Drawing.Point( 0, 0 );
      this.panel1.Name = "panel1";
      this.panel1.Size = new System.Drawing.Size( 811, 33 );
      this.panel1.TabIndex = 76;
      // 
      // uDataSource
      // 
      this.uDataSource.CellDataRequested += new Infragistics.Win.UltraWinDataSource.CellDataRequestedEventHandler( this.uDataSource_CellDataRequested );
      this.uDataSource.InitializeRowsCollection += new Infragistics.Win.UltraWinDataSource.InitializeRowsCollectionEventHandler( this.uDataSource_InitializeRowsCollection );
      // 
      // Form1
      // 
      this.AutoScaleDimensions = new System.Drawing.SizeF( 6F, 13F );
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
      this.CancelButton = this.bnClose;
      this.ClientSize = new System.Drawing.Size( 811, 582 );
      this.Controls.Add( this.tabControl1 );
      this.Controls.Add( this.panel1 );
      this.Icon = ( (System.Drawing.Icon)( resources.GetObject( "$this.Icon" ) ) );
      this.MinimumSize = new System.Drawing.Size( 652, 620 );
      this.Name = "Form1";
      this.Text = "FileSure View";
      this.Load += new System.EventHandler( this.Form1_Load );
      ( (System.ComponentModel.ISupportInitialize)( this.uAuditGrid ) ).EndInit();
      ( (System.ComponentModel.ISupportInitialize)( this.ugEventLog ) ).EndInit();
      ( (System.ComponentModel.ISupportInitialize)( this.ugEvents ) ).EndInit();
      ( (System.ComponentModel.ISupportInitialize)( this.udsEvents ) ).EndInit();
      ( (System.ComponentModel.ISupportInitialize)( this.udsEventLogData ) ).EndInit();
      this.tabControl1.ResumeLayout( false );
      this.tabPage1.ResumeLayout( false );
      this.tabPage2.ResumeLayout( false );
      this.tabPage3.ResumeLayout( false );
      this.panel1.ResumeLayout( false );
      this.panel1.PerformLayout();
      ( (System.ComponentModel.ISupportInitialize)( this.uDataSource ) ).EndInit();
      this.ResumeLayout( false );

    }
  }
}
