Partial Class OfficeSureForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents upbConfigure As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents uttmTips As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents comboMachinePipe As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx

    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents utcMonitor As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage3 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl7 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents GaugeControl1 As DevExpress.XtraGauges.Win.GaugeControl
    Friend WithEvents ttcMachineStatus As DevExpress.Utils.ToolTipController
    Friend WithEvents ugRealTime As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents udsRealTime As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents cmsOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NetworkCredentialsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterLicenseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraPictureBox1 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents tsmiManageWorkStations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsReporting As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiViewData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiRunReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiReportJobs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEmailAddress As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents upbWarning As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents llWarning As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bnWorkSure As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents llWorkSure As System.Windows.Forms.LinkLabel
    Friend WithEvents bnSearchAuditLogs As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents llSearchAuditLogs As System.Windows.Forms.LinkLabel
    Friend WithEvents bnRunReport As Infragistics.Win.Misc.UltraButton
    Friend WithEvents llRunAReport As System.Windows.Forms.LinkLabel

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tmStatusUpdate As System.Windows.Forms.Timer
    Friend WithEvents tmCheckPipe As System.Windows.Forms.Timer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OfficeSureForm))
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Time")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Username")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Operation")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("File")
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Time", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Username")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Operation")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("File")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim ToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("View data and Run reports", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ToolTipInfo2 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("View data and Run reports", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim ToolTipInfo3 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Configuration", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.ugRealTime = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.udsRealTime = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx
        Me.upbWarning = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.llWarning = New System.Windows.Forms.LinkLabel
        Me.UltraPictureBox1 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.upbConfigure = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.comboMachinePipe = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GaugeControl1 = New DevExpress.XtraGauges.Win.GaugeControl
        Me.ttcMachineStatus = New DevExpress.Utils.ToolTipController(Me.components)
        Me.tmStatusUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.tmCheckPipe = New System.Windows.Forms.Timer(Me.components)
        Me.uttmTips = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.utcMonitor = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage3 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.cmsOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiEmailAddress = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiManageWorkStations = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.EnterLicenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NetworkCredentialsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsReporting = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiViewData = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiRunReport = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiReportJobs = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.bnSearchAuditLogs = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.llSearchAuditLogs = New System.Windows.Forms.LinkLabel
        Me.bnRunReport = New Infragistics.Win.Misc.UltraButton
        Me.llRunAReport = New System.Windows.Forms.LinkLabel
        Me.bnWorkSure = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.llWorkSure = New System.Windows.Forms.LinkLabel
        Me.UltraTabPageControl6.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        CType(Me.ugRealTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udsRealTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx2.SuspendLayout()
        Me.UltraTabPageControl7.SuspendLayout()
        CType(Me.utcMonitor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcMonitor.SuspendLayout()
        Me.cmsOptions.SuspendLayout()
        Me.cmsReporting.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.PanelEx1)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(1, 22)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(782, 339)
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.Controls.Add(Me.ugRealTime)
        Me.PanelEx1.Controls.Add(Me.Panel1)
        Me.PanelEx1.Controls.Add(Me.PanelEx2)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(782, 339)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 36
        Me.PanelEx1.Text = "PanelEx1"
        '
        'ugRealTime
        '
        Me.ugRealTime.DataSource = Me.udsRealTime
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.ugRealTime.DisplayLayout.AddNewBox.Appearance = Appearance1
        Me.ugRealTime.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance50.ImageBackground = CType(resources.GetObject("Appearance2.ImageBackground"), System.Drawing.Image)
        Appearance50.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance50.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance50.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugRealTime.DisplayLayout.AddNewBox.ButtonAppearance = Appearance50
        Me.ugRealTime.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.ugRealTime.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance44.BackColor = System.Drawing.Color.White
        Me.ugRealTime.DisplayLayout.Appearance = Appearance44
        Me.ugRealTime.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn1.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn1.Format = "MM/dd/yy hh:mm:ss tt"
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Width = 154
        UltraGridColumn2.Header.Caption = "User"
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Width = 143
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Width = 97
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4})
        Me.ugRealTime.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ugRealTime.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Appearance45.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance45.FontData.Name = "Trebuchet MS"
        Appearance45.FontData.SizeInPoints = 9.0!
        Appearance45.ForeColor = System.Drawing.Color.White
        Appearance45.TextHAlignAsString = "Right"
        Me.ugRealTime.DisplayLayout.CaptionAppearance = Appearance45
        Me.ugRealTime.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugRealTime.DisplayLayout.FixedHeaderOffImage = CType(resources.GetObject("ugRealTime.DisplayLayout.FixedHeaderOffImage"), System.Drawing.Image)
        Me.ugRealTime.DisplayLayout.FixedHeaderOnImage = CType(resources.GetObject("ugRealTime.DisplayLayout.FixedHeaderOnImage"), System.Drawing.Image)
        Me.ugRealTime.DisplayLayout.FixedRowOffImage = CType(resources.GetObject("ugRealTime.DisplayLayout.FixedRowOffImage"), System.Drawing.Image)
        Me.ugRealTime.DisplayLayout.FixedRowOnImage = CType(resources.GetObject("ugRealTime.DisplayLayout.FixedRowOnImage"), System.Drawing.Image)
        Appearance52.FontData.BoldAsString = "True"
        Appearance52.FontData.Name = "Trebuchet MS"
        Appearance52.FontData.SizeInPoints = 10.0!
        Appearance52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance52.ImageBackground = CType(resources.GetObject("Appearance5.ImageBackground"), System.Drawing.Image)
        Appearance52.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance52.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugRealTime.DisplayLayout.GroupByBox.Appearance = Appearance52
        Appearance43.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugRealTime.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance43
        Me.ugRealTime.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugRealTime.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance53.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance53.BackColor2 = System.Drawing.SystemColors.Control
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance53.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugRealTime.DisplayLayout.GroupByBox.PromptAppearance = Appearance53
        Me.ugRealTime.DisplayLayout.MaxColScrollRegions = 1
        Me.ugRealTime.DisplayLayout.MaxRowScrollRegions = 1
        Appearance46.BackColor = System.Drawing.SystemColors.Window
        Appearance46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugRealTime.DisplayLayout.Override.ActiveCellAppearance = Appearance46
        Appearance47.BackColor = System.Drawing.SystemColors.Highlight
        Appearance47.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugRealTime.DisplayLayout.Override.ActiveRowAppearance = Appearance47
        Me.ugRealTime.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugRealTime.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugRealTime.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugRealTime.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugRealTime.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugRealTime.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugRealTime.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugRealTime.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.ugRealTime.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Appearance3.BorderColor = System.Drawing.Color.Transparent
        Appearance3.FontData.Name = "Verdana"
        Me.ugRealTime.DisplayLayout.Override.CellAppearance = Appearance3
        Appearance4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance4.ImageBackground = CType(resources.GetObject("Appearance12.ImageBackground"), System.Drawing.Image)
        Appearance4.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance4.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugRealTime.DisplayLayout.Override.CellButtonAppearance = Appearance4
        Me.ugRealTime.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugRealTime.DisplayLayout.Override.CellPadding = 0
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.ugRealTime.DisplayLayout.Override.FilterCellAppearance = Appearance5
        Appearance6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance6.ImageBackground = CType(resources.GetObject("Appearance47.ImageBackground"), System.Drawing.Image)
        Appearance6.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.ugRealTime.DisplayLayout.Override.FilterClearButtonAppearance = Appearance6
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance7.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.ugRealTime.DisplayLayout.Override.FilterRowPromptAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.SystemColors.Control
        Appearance8.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance8.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance8.BorderColor = System.Drawing.SystemColors.Window
        Me.ugRealTime.DisplayLayout.Override.GroupByRowAppearance = Appearance8
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.FontData.Name = "Trebuchet MS"
        Appearance10.FontData.SizeInPoints = 10.0!
        Appearance10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance10.ImageBackground = CType(resources.GetObject("Appearance50.ImageBackground"), System.Drawing.Image)
        Appearance10.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        Appearance10.TextHAlignAsString = "Left"
        Appearance10.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugRealTime.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.ugRealTime.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugRealTime.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance11.BorderColor = System.Drawing.Color.Transparent
        Me.ugRealTime.DisplayLayout.Override.RowAppearance = Appearance11
        Appearance12.BackColor = System.Drawing.Color.White
        Me.ugRealTime.DisplayLayout.Override.RowSelectorAppearance = Appearance12
        Me.ugRealTime.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance13.BorderColor = System.Drawing.Color.Transparent
        Appearance13.ForeColor = System.Drawing.Color.Black
        Me.ugRealTime.DisplayLayout.Override.SelectedCellAppearance = Appearance13
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance14.BorderColor = System.Drawing.Color.Transparent
        Appearance14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance14.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance14.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugRealTime.DisplayLayout.Override.SelectedRowAppearance = Appearance14
        Me.ugRealTime.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugRealTime.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugRealTime.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugRealTime.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
        Appearance15.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugRealTime.DisplayLayout.Override.TemplateAddRowAppearance = Appearance15
        Appearance16.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance16.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.Appearance = Appearance16
        Appearance17.ImageBackground = CType(resources.GetObject("Appearance57.ImageBackground"), System.Drawing.Image)
        Appearance17.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook1.AppearanceHorizontal = Appearance17
        Appearance18.ImageBackground = CType(resources.GetObject("Appearance58.ImageBackground"), System.Drawing.Image)
        Appearance18.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance18.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.AppearanceVertical = Appearance18
        Appearance19.ImageBackground = CType(resources.GetObject("Appearance59.ImageBackground"), System.Drawing.Image)
        Appearance19.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook1.TrackAppearanceHorizontal = Appearance19
        Appearance20.ImageBackground = CType(resources.GetObject("Appearance60.ImageBackground"), System.Drawing.Image)
        Appearance20.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance20.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.TrackAppearanceVertical = Appearance20
        Me.ugRealTime.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.ugRealTime.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugRealTime.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugRealTime.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextRow
        Me.ugRealTime.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugRealTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugRealTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ugRealTime.Location = New System.Drawing.Point(0, 33)
        Me.ugRealTime.Name = "ugRealTime"
        Me.ugRealTime.Size = New System.Drawing.Size(782, 237)
        Me.ugRealTime.TabIndex = 12
        Me.ugRealTime.Text = "Grid Caption Area"
        Me.ugRealTime.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'udsRealTime
        '
        UltraDataColumn1.DataType = GetType(Date)
        Me.udsRealTime.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4})
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.Controls.Add(Me.upbWarning)
        Me.PanelEx2.Controls.Add(Me.llWarning)
        Me.PanelEx2.Controls.Add(Me.UltraPictureBox1)
        Me.PanelEx2.Controls.Add(Me.upbConfigure)
        Me.PanelEx2.Controls.Add(Me.comboMachinePipe)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx2.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(782, 33)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 0
        '
        'upbWarning
        '
        Me.upbWarning.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbWarning.Image = CType(resources.GetObject("upbWarning.Image"), Object)
        Me.upbWarning.Location = New System.Drawing.Point(326, 6)
        Me.upbWarning.Name = "upbWarning"
        Me.upbWarning.Size = New System.Drawing.Size(16, 21)
        Me.upbWarning.TabIndex = 30
        ToolTipInfo1.ToolTipText = "View data and Run reports"
        Me.uttmTips.SetUltraToolTip(Me.upbWarning, ToolTipInfo1)
        Me.upbWarning.Visible = False
        '
        'llWarning
        '
        Me.llWarning.AutoSize = True
        Me.llWarning.Location = New System.Drawing.Point(346, 10)
        Me.llWarning.Name = "llWarning"
        Me.llWarning.Size = New System.Drawing.Size(226, 13)
        Me.llWarning.TabIndex = 29
        Me.llWarning.TabStop = True
        Me.llWarning.Text = "The default email is not set. Click here to set it."
        Me.llWarning.Visible = False
        '
        'UltraPictureBox1
        '
        Me.UltraPictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraPictureBox1.BorderShadowColor = System.Drawing.Color.Empty
        Me.UltraPictureBox1.Image = CType(resources.GetObject("UltraPictureBox1.Image"), Object)
        Me.UltraPictureBox1.Location = New System.Drawing.Point(734, 6)
        Me.UltraPictureBox1.Name = "UltraPictureBox1"
        Me.UltraPictureBox1.Size = New System.Drawing.Size(16, 21)
        Me.UltraPictureBox1.TabIndex = 28
        ToolTipInfo2.ToolTipText = "View data and Run reports"
        Me.uttmTips.SetUltraToolTip(Me.UltraPictureBox1, ToolTipInfo2)
        '
        'upbConfigure
        '
        Me.upbConfigure.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.upbConfigure.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbConfigure.Image = CType(resources.GetObject("upbConfigure.Image"), Object)
        Me.upbConfigure.Location = New System.Drawing.Point(758, 6)
        Me.upbConfigure.Name = "upbConfigure"
        Me.upbConfigure.Size = New System.Drawing.Size(16, 21)
        Me.upbConfigure.TabIndex = 27
        ToolTipInfo3.ToolTipText = "Configuration"
        Me.uttmTips.SetUltraToolTip(Me.upbConfigure, ToolTipInfo3)
        '
        'comboMachinePipe
        '
        Me.comboMachinePipe.DisplayMember = "Text"
        Me.comboMachinePipe.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comboMachinePipe.FormattingEnabled = True
        Me.comboMachinePipe.Location = New System.Drawing.Point(2, 6)
        Me.comboMachinePipe.Name = "comboMachinePipe"
        Me.comboMachinePipe.Size = New System.Drawing.Size(287, 21)
        Me.comboMachinePipe.TabIndex = 0
        '
        'UltraTabPageControl7
        '
        Me.UltraTabPageControl7.Controls.Add(Me.GaugeControl1)
        Me.UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.UltraTabPageControl7.Size = New System.Drawing.Size(782, 339)
        '
        'GaugeControl1
        '
        Me.GaugeControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaugeControl1.Location = New System.Drawing.Point(0, 0)
        Me.GaugeControl1.Name = "GaugeControl1"
        Me.GaugeControl1.Size = New System.Drawing.Size(782, 339)
        Me.GaugeControl1.TabIndex = 0
        Me.GaugeControl1.ToolTipController = Me.ttcMachineStatus
        '
        'ttcMachineStatus
        '
        Me.ttcMachineStatus.AutoPopDelay = 50000
        Me.ttcMachineStatus.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'tmStatusUpdate
        '
        Me.tmStatusUpdate.Interval = 1000
        '
        'uttmTips
        '
        Me.uttmTips.ContainingControl = Me
        '
        'utcMonitor
        '
        Me.utcMonitor.Controls.Add(Me.UltraTabSharedControlsPage3)
        Me.utcMonitor.Controls.Add(Me.UltraTabPageControl6)
        Me.utcMonitor.Controls.Add(Me.UltraTabPageControl7)
        Me.utcMonitor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcMonitor.Location = New System.Drawing.Point(0, 0)
        Me.utcMonitor.Name = "utcMonitor"
        Me.utcMonitor.SharedControlsPage = Me.UltraTabSharedControlsPage3
        Me.utcMonitor.Size = New System.Drawing.Size(784, 362)
        Me.utcMonitor.TabIndex = 37
        UltraTab1.TabPage = Me.UltraTabPageControl6
        UltraTab1.Text = "Real-time monitor"
        UltraTab2.TabPage = Me.UltraTabPageControl7
        UltraTab2.Text = "Computer status"
        Me.utcMonitor.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        Me.utcMonitor.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage3
        '
        Me.UltraTabSharedControlsPage3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage3.Name = "UltraTabSharedControlsPage3"
        Me.UltraTabSharedControlsPage3.Size = New System.Drawing.Size(782, 339)
        '
        'cmsOptions
        '
        Me.cmsOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEmailAddress, Me.ToolStripSeparator4, Me.tsmiManageWorkStations, Me.ToolStripSeparator2, Me.EnterLicenseToolStripMenuItem, Me.NetworkCredentialsToolStripMenuItem, Me.ToolStripSeparator1, Me.AboutToolStripMenuItem})
        Me.cmsOptions.Name = "cmsOptions"
        Me.cmsOptions.Size = New System.Drawing.Size(190, 154)
        '
        'tsmiEmailAddress
        '
        Me.tsmiEmailAddress.Image = CType(resources.GetObject("tsmiEmailAddress.Image"), System.Drawing.Image)
        Me.tsmiEmailAddress.Name = "tsmiEmailAddress"
        Me.tsmiEmailAddress.Size = New System.Drawing.Size(189, 22)
        Me.tsmiEmailAddress.Text = "Default email &Address"
        Me.tsmiEmailAddress.ToolTipText = "Set the default email address for scheduled reports and alerts"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(186, 6)
        '
        'tsmiManageWorkStations
        '
        Me.tsmiManageWorkStations.Image = CType(resources.GetObject("tsmiManageWorkStations.Image"), System.Drawing.Image)
        Me.tsmiManageWorkStations.Name = "tsmiManageWorkStations"
        Me.tsmiManageWorkStations.Size = New System.Drawing.Size(189, 22)
        Me.tsmiManageWorkStations.Text = "Manage workstations"
        Me.tsmiManageWorkStations.ToolTipText = "Manage FileSure thoughout your company"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(186, 6)
        '
        'EnterLicenseToolStripMenuItem
        '
        Me.EnterLicenseToolStripMenuItem.Image = CType(resources.GetObject("EnterLicenseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EnterLicenseToolStripMenuItem.Name = "EnterLicenseToolStripMenuItem"
        Me.EnterLicenseToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.EnterLicenseToolStripMenuItem.Text = "&Enter license"
        Me.EnterLicenseToolStripMenuItem.ToolTipText = "Enter your registration license"
        '
        'NetworkCredentialsToolStripMenuItem
        '
        Me.NetworkCredentialsToolStripMenuItem.Image = CType(resources.GetObject("NetworkCredentialsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NetworkCredentialsToolStripMenuItem.Name = "NetworkCredentialsToolStripMenuItem"
        Me.NetworkCredentialsToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.NetworkCredentialsToolStripMenuItem.Text = "&Configure credentials"
        Me.NetworkCredentialsToolStripMenuItem.ToolTipText = "Change the network credentials that your workstations use"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        Me.AboutToolStripMenuItem.ToolTipText = "About FileSure"
        '
        'cmsReporting
        '
        Me.cmsReporting.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiViewData, Me.ToolStripSeparator3, Me.tsmiRunReport, Me.tsmiReportJobs})
        Me.cmsReporting.Name = "cmsOptions"
        Me.cmsReporting.Size = New System.Drawing.Size(231, 76)
        '
        'tsmiViewData
        '
        Me.tsmiViewData.Image = My.Resources.Resources.Search
        Me.tsmiViewData.Name = "tsmiViewData"
        Me.tsmiViewData.Size = New System.Drawing.Size(230, 22)
        Me.tsmiViewData.Text = "View recorded activity"
        Me.tsmiViewData.ToolTipText = "Filter and see precvisely what you want"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(227, 6)
        '
        'tsmiRunReport
        '
        Me.tsmiRunReport.Image = My.Resources.Resources.Report24x24
        Me.tsmiRunReport.Name = "tsmiRunReport"
        Me.tsmiRunReport.Size = New System.Drawing.Size(230, 22)
        Me.tsmiRunReport.Text = "&Run a report"
        Me.tsmiRunReport.ToolTipText = "Quickly run a report"
        '
        'tsmiReportJobs
        '
        Me.tsmiReportJobs.Image = My.Resources.Resources.Report24x24
        Me.tsmiReportJobs.Name = "tsmiReportJobs"
        Me.tsmiReportJobs.Size = New System.Drawing.Size(230, 22)
        Me.tsmiReportJobs.Text = "&Schedule an automatic report"
        Me.tsmiReportJobs.ToolTipText = "Schedule a automatic report"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.bnWorkSure)
        Me.Panel1.Controls.Add(Me.UltraLabel1)
        Me.Panel1.Controls.Add(Me.llWorkSure)
        Me.Panel1.Controls.Add(Me.bnSearchAuditLogs)
        Me.Panel1.Controls.Add(Me.UltraLabel6)
        Me.Panel1.Controls.Add(Me.UltraLabel3)
        Me.Panel1.Controls.Add(Me.llSearchAuditLogs)
        Me.Panel1.Controls.Add(Me.bnRunReport)
        Me.Panel1.Controls.Add(Me.llRunAReport)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 270)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(782, 69)
        Me.Panel1.TabIndex = 13
        '
        'bnSearchAuditLogs
        '
        Appearance25.Image = My.Resources.Resources.Search
        Me.bnSearchAuditLogs.Appearance = Appearance25
        Me.bnSearchAuditLogs.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnSearchAuditLogs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnSearchAuditLogs.ImageSize = New System.Drawing.Size(28, 28)
        Me.bnSearchAuditLogs.Location = New System.Drawing.Point(280, 10)
        Me.bnSearchAuditLogs.Margin = New System.Windows.Forms.Padding(0)
        Me.bnSearchAuditLogs.Name = "bnSearchAuditLogs"
        Me.bnSearchAuditLogs.Size = New System.Drawing.Size(37, 37)
        Me.bnSearchAuditLogs.TabIndex = 32
        Me.bnSearchAuditLogs.UseAppStyling = False
        Me.bnSearchAuditLogs.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnSearchAuditLogs.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnSearchAuditLogs.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraLabel6
        '
        Appearance31.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Appearance = Appearance31
        Me.UltraLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(325, 31)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(167, 34)
        Me.UltraLabel6.TabIndex = 35
        Me.UltraLabel6.Text = "Find exactly what activity you’re looking for."
        '
        'UltraLabel3
        '
        Appearance26.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Appearance = Appearance26
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(57, 31)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(191, 34)
        Me.UltraLabel3.TabIndex = 34
        Me.UltraLabel3.Text = "Get File Activity Reports delivered directly to your inbox."
        '
        'llSearchAuditLogs
        '
        Me.llSearchAuditLogs.AutoSize = True
        Me.llSearchAuditLogs.BackColor = System.Drawing.Color.Transparent
        Me.llSearchAuditLogs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llSearchAuditLogs.ForeColor = System.Drawing.Color.Red
        Me.llSearchAuditLogs.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llSearchAuditLogs.LinkColor = System.Drawing.Color.Red
        Me.llSearchAuditLogs.Location = New System.Drawing.Point(325, 10)
        Me.llSearchAuditLogs.Name = "llSearchAuditLogs"
        Me.llSearchAuditLogs.Size = New System.Drawing.Size(164, 20)
        Me.llSearchAuditLogs.TabIndex = 33
        Me.llSearchAuditLogs.TabStop = True
        Me.llSearchAuditLogs.Text = "View recorded data"
        '
        'bnRunReport
        '
        Appearance27.Image = My.Resources.Resources.Report24x24
        Me.bnRunReport.Appearance = Appearance27
        Me.bnRunReport.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnRunReport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnRunReport.ImageSize = New System.Drawing.Size(28, 28)
        Me.bnRunReport.Location = New System.Drawing.Point(17, 10)
        Me.bnRunReport.Margin = New System.Windows.Forms.Padding(0)
        Me.bnRunReport.Name = "bnRunReport"
        Me.bnRunReport.Size = New System.Drawing.Size(37, 37)
        Me.bnRunReport.TabIndex = 30
        Me.bnRunReport.UseAppStyling = False
        Me.bnRunReport.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnRunReport.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnRunReport.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'llRunAReport
        '
        Me.llRunAReport.AutoSize = True
        Me.llRunAReport.BackColor = System.Drawing.Color.Transparent
        Me.llRunAReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llRunAReport.ForeColor = System.Drawing.Color.Red
        Me.llRunAReport.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llRunAReport.LinkColor = System.Drawing.Color.Red
        Me.llRunAReport.Location = New System.Drawing.Point(57, 10)
        Me.llRunAReport.Name = "llRunAReport"
        Me.llRunAReport.Size = New System.Drawing.Size(110, 20)
        Me.llRunAReport.TabIndex = 31
        Me.llRunAReport.TabStop = True
        Me.llRunAReport.Text = "Run a report"
        '
        'bnWorkSure
        '
        Appearance28.Image = CType(resources.GetObject("Appearance25.Image"), Object)
        Me.bnWorkSure.Appearance = Appearance28
        Me.bnWorkSure.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnWorkSure.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnWorkSure.ImageSize = New System.Drawing.Size(28, 28)
        Me.bnWorkSure.Location = New System.Drawing.Point(546, 10)
        Me.bnWorkSure.Margin = New System.Windows.Forms.Padding(0)
        Me.bnWorkSure.Name = "bnWorkSure"
        Me.bnWorkSure.Size = New System.Drawing.Size(37, 37)
        Me.bnWorkSure.TabIndex = 36
        Me.bnWorkSure.UseAppStyling = False
        Me.bnWorkSure.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnWorkSure.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnWorkSure.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraLabel1
        '
        Appearance29.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Appearance = Appearance29
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(591, 31)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(167, 34)
        Me.UltraLabel1.TabIndex = 38
        Me.UltraLabel1.Text = "See what your employees are doing all day."
        '
        'llWorkSure
        '
        Me.llWorkSure.AutoSize = True
        Me.llWorkSure.BackColor = System.Drawing.Color.Transparent
        Me.llWorkSure.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llWorkSure.ForeColor = System.Drawing.Color.Red
        Me.llWorkSure.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llWorkSure.LinkColor = System.Drawing.Color.Red
        Me.llWorkSure.Location = New System.Drawing.Point(591, 10)
        Me.llWorkSure.Name = "llWorkSure"
        Me.llWorkSure.Size = New System.Drawing.Size(181, 20)
        Me.llWorkSure.TabIndex = 37
        Me.llWorkSure.TabStop = True
        Me.llWorkSure.Text = "Try WorkSure for free"
        '
        'OfficeSureForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(784, 362)
        Me.Controls.Add(Me.utcMonitor)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 300)
        Me.Name = "OfficeSureForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FileSure for Office from Example Vendor"
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.ugRealTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udsRealTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx2.PerformLayout()
        Me.UltraTabPageControl7.ResumeLayout(False)
        CType(Me.utcMonitor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcMonitor.ResumeLayout(False)
        Me.cmsOptions.ResumeLayout(False)
        Me.cmsReporting.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
