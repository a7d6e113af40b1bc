Imports FileSure
Namespace Global.FileSure
Partial Class DefineRedirectRuleDlg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents bnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents uttmTips As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents bnRemoveFilename As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditFilename As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddFilename As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnDeleteUsername As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditUserName As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddUserName As Infragistics.Win.Misc.UltraButton
    Friend WithEvents tbRedirectTo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tmSlotFilters As Utility.TimeFrame
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents bnRemoveProgram As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditProgram As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddProgram As Infragistics.Win.Misc.UltraButton
    Friend ProgramNameFilterViewList As SoxCommon.SoxViewListBox
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UsernameFilterViewList As SoxCommon.SoxViewListBox
    Friend WithEvents GroupNameFilterViewList As SoxCommon.SoxViewListBox
    Friend WithEvents FilenameFilterViewList As SoxCommon.FileViewListBox
    Friend WithEvents bnDeleteGroup As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditGroup As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddGroup As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnBrowseForFolder As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnShowMatchingGroupMembers As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnShowMatchingUsers As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cbFixed As System.Windows.Forms.CheckBox
    Friend WithEvents cbEndpoints As System.Windows.Forms.CheckBox
    Friend WithEvents cbServers As System.Windows.Forms.CheckBox
    Friend WithEvents cbRemote As System.Windows.Forms.CheckBox
    Friend WithEvents cbAppliesToFolders As System.Windows.Forms.CheckBox
    Friend WithEvents cbAppliesToFiles As System.Windows.Forms.CheckBox
    Friend WithEvents cbDVDDrives As System.Windows.Forms.CheckBox
    Friend WithEvents cbRemovable As System.Windows.Forms.CheckBox
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents upbAlertIDInfo As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents lblAlertID As System.Windows.Forms.Label
    Friend WithEvents umeAlertID As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents comboEventType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RuleName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Comment As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DefineRedirectRuleDlg))
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tmSlotFilters = New Utility.TimeFrame()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.bnRemoveProgram = New Infragistics.Win.Misc.UltraButton()
        Me.bnEditProgram = New Infragistics.Win.Misc.UltraButton()
        Me.bnAddProgram = New Infragistics.Win.Misc.UltraButton()
        Me.ProgramNameFilterViewList = New SoxCommon.SoxViewListBox()
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.bnShowMatchingGroupMembers = New Infragistics.Win.Misc.UltraButton()
        Me.bnDeleteGroup = New Infragistics.Win.Misc.UltraButton()
        Me.bnEditGroup = New Infragistics.Win.Misc.UltraButton()
        Me.bnAddGroup = New Infragistics.Win.Misc.UltraButton()
        Me.GroupNameFilterViewList = New SoxCommon.SoxViewListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RuleName = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.bnRemoveFilename = New Infragistics.Win.Misc.UltraButton()
        Me.bnEditFilename = New Infragistics.Win.Misc.UltraButton()
        Me.bnAddFilename = New Infragistics.Win.Misc.UltraButton()
        Me.FilenameFilterViewList = New SoxCommon.FileViewListBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.bnShowMatchingUsers = New Infragistics.Win.Misc.UltraButton()
        Me.bnDeleteUsername = New Infragistics.Win.Misc.UltraButton()
        Me.bnEditUserName = New Infragistics.Win.Misc.UltraButton()
        Me.bnAddUserName = New Infragistics.Win.Misc.UltraButton()
        Me.UsernameFilterViewList = New SoxCommon.SoxViewListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Comment = New System.Windows.Forms.TextBox()
        Me.bnOK = New Infragistics.Win.Misc.UltraButton()
        Me.bnCancel = New Infragistics.Win.Misc.UltraButton()
        Me.uttmTips = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.tbRedirectTo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.bnBrowseForFolder = New Infragistics.Win.Misc.UltraButton()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cbFixed = New System.Windows.Forms.CheckBox()
        Me.cbEndpoints = New System.Windows.Forms.CheckBox()
        Me.cbServers = New System.Windows.Forms.CheckBox()
        Me.cbRemote = New System.Windows.Forms.CheckBox()
        Me.cbAppliesToFolders = New System.Windows.Forms.CheckBox()
        Me.cbAppliesToFiles = New System.Windows.Forms.CheckBox()
        Me.cbDVDDrives = New System.Windows.Forms.CheckBox()
        Me.cbRemovable = New System.Windows.Forms.CheckBox()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.upbAlertIDInfo = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.lblAlertID = New System.Windows.Forms.Label()
        Me.umeAlertID = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.comboEventType = New System.Windows.Forms.ComboBox()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox2)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 22)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(573, 165)
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.tmSlotFilters)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(573, 165)
        '
        'tmSlotFilters
        '
        Me.tmSlotFilters.Cells = New Boolean(335) {False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False}
        Me.tmSlotFilters.CellsAsBytes = New Byte() {CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte),
            CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte),
            CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte),
            CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte),
            CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte),
            CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte)}
        Me.tmSlotFilters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tmSlotFilters.GridBack = System.Drawing.Color.White
        Me.tmSlotFilters.HotTrack = System.Drawing.Color.Red
        Me.tmSlotFilters.Location = New System.Drawing.Point(0, 0)
        Me.tmSlotFilters.Name = "tmSlotFilters"
        Me.tmSlotFilters.Selected = System.Drawing.SystemColors.Highlight
        Me.tmSlotFilters.Size = New System.Drawing.Size(573, 165)
        Me.tmSlotFilters.TabIndex = 1
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.bnRemoveProgram)
        Me.UltraTabPageControl2.Controls.Add(Me.bnEditProgram)
        Me.UltraTabPageControl2.Controls.Add(Me.bnAddProgram)
        Me.UltraTabPageControl2.Controls.Add(Me.ProgramNameFilterViewList)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(573, 165)
        '
        'bnRemoveProgram
        '
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnRemoveProgram.Appearance = Appearance1
        Me.bnRemoveProgram.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnRemoveProgram.Location = New System.Drawing.Point(433, 109)
        Me.bnRemoveProgram.Name = "bnRemoveProgram"
        Me.bnRemoveProgram.Size = New System.Drawing.Size(60, 42)
        Me.bnRemoveProgram.TabIndex = 6
        Me.bnRemoveProgram.Text = "Remove"
        Me.bnRemoveProgram.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnEditProgram
        '
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnEditProgram.Appearance = Appearance2
        Me.bnEditProgram.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnEditProgram.Location = New System.Drawing.Point(433, 57)
        Me.bnEditProgram.Name = "bnEditProgram"
        Me.bnEditProgram.Size = New System.Drawing.Size(60, 42)
        Me.bnEditProgram.TabIndex = 5
        Me.bnEditProgram.Text = "Edit"
        Me.bnEditProgram.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnAddProgram
        '
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        Appearance3.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance3.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnAddProgram.Appearance = Appearance3
        Me.bnAddProgram.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnAddProgram.Location = New System.Drawing.Point(433, 5)
        Me.bnAddProgram.Name = "bnAddProgram"
        Me.bnAddProgram.Size = New System.Drawing.Size(60, 42)
        Me.bnAddProgram.TabIndex = 4
        Me.bnAddProgram.Text = "Add"
        Me.bnAddProgram.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ProgramNameFilterViewList
        '
        Me.ProgramNameFilterViewList.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ProgramNameFilterViewList.Location = New System.Drawing.Point(3, 5)
        Me.ProgramNameFilterViewList.Name = "ProgramNameFilterViewList"
        Me.ProgramNameFilterViewList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ProgramNameFilterViewList.Size = New System.Drawing.Size(424, 147)
        Me.ProgramNameFilterViewList.TabIndex = 1
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.bnShowMatchingGroupMembers)
        Me.UltraTabPageControl4.Controls.Add(Me.bnDeleteGroup)
        Me.UltraTabPageControl4.Controls.Add(Me.bnEditGroup)
        Me.UltraTabPageControl4.Controls.Add(Me.bnAddGroup)
        Me.UltraTabPageControl4.Controls.Add(Me.GroupNameFilterViewList)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(573, 165)
        '
        'bnShowMatchingGroupMembers
        '
        Me.bnShowMatchingGroupMembers.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnShowMatchingGroupMembers.Location = New System.Drawing.Point(502, 5)
        Me.bnShowMatchingGroupMembers.Name = "bnShowMatchingGroupMembers"
        Me.bnShowMatchingGroupMembers.Size = New System.Drawing.Size(64, 146)
        Me.bnShowMatchingGroupMembers.TabIndex = 5
        Me.bnShowMatchingGroupMembers.Text = "Show Matching Group Members"
        Me.bnShowMatchingGroupMembers.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnDeleteGroup
        '
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        Appearance4.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance4.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnDeleteGroup.Appearance = Appearance4
        Me.bnDeleteGroup.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnDeleteGroup.Location = New System.Drawing.Point(433, 109)
        Me.bnDeleteGroup.Name = "bnDeleteGroup"
        Me.bnDeleteGroup.Size = New System.Drawing.Size(60, 42)
        Me.bnDeleteGroup.TabIndex = 3
        Me.bnDeleteGroup.Text = "Remove"
        Me.bnDeleteGroup.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnEditGroup
        '
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        Appearance5.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance5.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnEditGroup.Appearance = Appearance5
        Me.bnEditGroup.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnEditGroup.Location = New System.Drawing.Point(433, 57)
        Me.bnEditGroup.Name = "bnEditGroup"
        Me.bnEditGroup.Size = New System.Drawing.Size(60, 42)
        Me.bnEditGroup.TabIndex = 2
        Me.bnEditGroup.Text = "Edit"
        Me.bnEditGroup.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnAddGroup
        '
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        Appearance6.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance6.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnAddGroup.Appearance = Appearance6
        Me.bnAddGroup.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnAddGroup.Location = New System.Drawing.Point(433, 5)
        Me.bnAddGroup.Name = "bnAddGroup"
        Me.bnAddGroup.Size = New System.Drawing.Size(60, 42)
        Me.bnAddGroup.TabIndex = 1
        Me.bnAddGroup.Text = "Add"
        Me.bnAddGroup.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'GroupNameFilterViewList
        '
        Me.GroupNameFilterViewList.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.GroupNameFilterViewList.Location = New System.Drawing.Point(3, 5)
        Me.GroupNameFilterViewList.Name = "GroupNameFilterViewList"
        Me.GroupNameFilterViewList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.GroupNameFilterViewList.Size = New System.Drawing.Size(424, 147)
        Me.GroupNameFilterViewList.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Rule Name:"
        '
        'RuleName
        '
        Me.RuleName.Location = New System.Drawing.Point(80, 4)
        Me.RuleName.Name = "RuleName"
        Me.RuleName.Size = New System.Drawing.Size(503, 20)
        Me.RuleName.TabIndex = 0
        Me.RuleName.Text = "RuleName"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.bnRemoveFilename)
        Me.GroupBox5.Controls.Add(Me.bnEditFilename)
        Me.GroupBox5.Controls.Add(Me.bnAddFilename)
        Me.GroupBox5.Controls.Add(Me.FilenameFilterViewList)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(8, 28)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(283, 248)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "File Name Filters"
        '
        'bnRemoveFilename
        '
        Appearance17.Image = CType(resources.GetObject("Appearance17.Image"), Object)
        Appearance17.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance17.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnRemoveFilename.Appearance = Appearance17
        Me.bnRemoveFilename.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnRemoveFilename.Location = New System.Drawing.Point(192, 167)
        Me.bnRemoveFilename.Name = "bnRemoveFilename"
        Me.bnRemoveFilename.Size = New System.Drawing.Size(85, 42)
        Me.bnRemoveFilename.TabIndex = 3
        Me.bnRemoveFilename.Text = "Remove"
        Me.bnRemoveFilename.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnEditFilename
        '
        Appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        Appearance13.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance13.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnEditFilename.Appearance = Appearance13
        Me.bnEditFilename.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnEditFilename.Location = New System.Drawing.Point(100, 167)
        Me.bnEditFilename.Name = "bnEditFilename"
        Me.bnEditFilename.Size = New System.Drawing.Size(85, 42)
        Me.bnEditFilename.TabIndex = 2
        Me.bnEditFilename.Text = "Edit"
        Me.bnEditFilename.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnAddFilename
        '
        Appearance18.Image = CType(resources.GetObject("Appearance18.Image"), Object)
        Appearance18.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance18.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnAddFilename.Appearance = Appearance18
        Me.bnAddFilename.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnAddFilename.Location = New System.Drawing.Point(8, 167)
        Me.bnAddFilename.Name = "bnAddFilename"
        Me.bnAddFilename.Size = New System.Drawing.Size(85, 42)
        Me.bnAddFilename.TabIndex = 1
        Me.bnAddFilename.Text = "Add"
        Me.bnAddFilename.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'FilenameFilterViewList
        '
        Me.FilenameFilterViewList.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.FilenameFilterViewList.Location = New System.Drawing.Point(8, 16)
        Me.FilenameFilterViewList.Name = "FilenameFilterViewList"
        Me.FilenameFilterViewList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.FilenameFilterViewList.Size = New System.Drawing.Size(269, 147)
        Me.FilenameFilterViewList.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.bnShowMatchingUsers)
        Me.GroupBox7.Controls.Add(Me.bnDeleteUsername)
        Me.GroupBox7.Controls.Add(Me.bnEditUserName)
        Me.GroupBox7.Controls.Add(Me.bnAddUserName)
        Me.GroupBox7.Controls.Add(Me.UsernameFilterViewList)
        Me.GroupBox7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox7.Location = New System.Drawing.Point(300, 28)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(283, 248)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "User Name Filters"
        '
        'bnShowMatchingUsers
        '
        Appearance10.Image = My.Resources.Resources.MatchingUsers16x16
        Me.bnShowMatchingUsers.Appearance = Appearance10
        Me.bnShowMatchingUsers.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnShowMatchingUsers.Location = New System.Drawing.Point(71, 215)
        Me.bnShowMatchingUsers.Name = "bnShowMatchingUsers"
        Me.bnShowMatchingUsers.Size = New System.Drawing.Size(140, 23)
        Me.bnShowMatchingUsers.TabIndex = 5
        Me.bnShowMatchingUsers.Text = "Show Matching Users"
        Me.bnShowMatchingUsers.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnDeleteUsername
        '
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        Appearance7.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance7.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnDeleteUsername.Appearance = Appearance7
        Me.bnDeleteUsername.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnDeleteUsername.Location = New System.Drawing.Point(192, 167)
        Me.bnDeleteUsername.Name = "bnDeleteUsername"
        Me.bnDeleteUsername.Size = New System.Drawing.Size(85, 42)
        Me.bnDeleteUsername.TabIndex = 3
        Me.bnDeleteUsername.Text = "Remove"
        Me.bnDeleteUsername.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnEditUserName
        '
        Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
        Appearance8.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance8.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnEditUserName.Appearance = Appearance8
        Me.bnEditUserName.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnEditUserName.Location = New System.Drawing.Point(100, 167)
        Me.bnEditUserName.Name = "bnEditUserName"
        Me.bnEditUserName.Size = New System.Drawing.Size(85, 42)
        Me.bnEditUserName.TabIndex = 2
        Me.bnEditUserName.Text = "Edit"
        Me.bnEditUserName.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnAddUserName
        '
        Appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
        Appearance9.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance9.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnAddUserName.Appearance = Appearance9
        Me.bnAddUserName.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnAddUserName.Location = New System.Drawing.Point(8, 167)
        Me.bnAddUserName.Name = "bnAddUserName"
        Me.bnAddUserName.Size = New System.Drawing.Size(85, 42)
        Me.bnAddUserName.TabIndex = 1
        Me.bnAddUserName.Text = "Add"
        Me.bnAddUserName.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UsernameFilterViewList
        '
        Me.UsernameFilterViewList.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.UsernameFilterViewList.Location = New System.Drawing.Point(8, 16)
        Me.UsernameFilterViewList.Name = "UsernameFilterViewList"
        Me.UsernameFilterViewList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.UsernameFilterViewList.Size = New System.Drawing.Size(269, 147)
        Me.UsernameFilterViewList.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 532)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Comment:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Comment
        '
        Me.Comment.Location = New System.Drawing.Point(62, 528)
        Me.Comment.Name = "Comment"
        Me.Comment.Size = New System.Drawing.Size(352, 20)
        Me.Comment.TabIndex = 7
        Me.Comment.Text = "TextBox1"
        '
        'bnOK
        '
        Appearance11.Image = My.Resources.Resources.OK16x16
        Me.bnOK.Appearance = Appearance11
        Me.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnOK.Location = New System.Drawing.Point(420, 525)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(78, 27)
        Me.bnOK.TabIndex = 9
        Me.bnOK.Text = "OK"
        Me.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnCancel
        '
        Appearance12.Image = My.Resources.Resources.Close16x16
        Me.bnCancel.Appearance = Appearance12
        Me.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Location = New System.Drawing.Point(505, 525)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(78, 27)
        Me.bnCancel.TabIndex = 8
        Me.bnCancel.Text = "Cancel"
        Me.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'uttmTips
        '
        Me.uttmTips.ContainingControl = Me
        '
        'tbRedirectTo
        '
        Me.tbRedirectTo.Location = New System.Drawing.Point(118, 294)
        Me.tbRedirectTo.Name = "tbRedirectTo"
        Me.tbRedirectTo.Size = New System.Drawing.Size(366, 20)
        Me.tbRedirectTo.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 298)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 13)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Redirect Files to:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl1.Location = New System.Drawing.Point(8, 330)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(575, 188)
        Me.UltraTabControl1.TabIndex = 39
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Options"
        UltraTab2.TabPage = Me.UltraTabPageControl3
        UltraTab2.Text = "Time Slot Filters"
        UltraTab3.TabPage = Me.UltraTabPageControl2
        UltraTab3.Text = "Program Name Filters"
        UltraTab4.TabPage = Me.UltraTabPageControl4
        UltraTab4.Text = "Group Name Filters"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4})
        Me.UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(573, 165)
        '
        'bnBrowseForFolder
        '
        Appearance14.Image = My.Resources.Resources.Browse16x16
        Me.bnBrowseForFolder.Appearance = Appearance14
        Me.bnBrowseForFolder.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.bnBrowseForFolder.Location = New System.Drawing.Point(490, 293)
        Me.bnBrowseForFolder.Name = "bnBrowseForFolder"
        Me.bnBrowseForFolder.Size = New System.Drawing.Size(93, 23)
        Me.bnBrowseForFolder.TabIndex = 40
        Me.bnBrowseForFolder.Text = "Browse"
        Me.bnBrowseForFolder.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraGroupBox1
        '
        Appearance15.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.Appearance = Appearance15
        Me.UltraGroupBox1.Controls.Add(Me.cbFixed)
        Me.UltraGroupBox1.Controls.Add(Me.cbEndpoints)
        Me.UltraGroupBox1.Controls.Add(Me.cbServers)
        Me.UltraGroupBox1.Controls.Add(Me.cbRemote)
        Me.UltraGroupBox1.Controls.Add(Me.cbAppliesToFolders)
        Me.UltraGroupBox1.Controls.Add(Me.cbAppliesToFiles)
        Me.UltraGroupBox1.Controls.Add(Me.cbDVDDrives)
        Me.UltraGroupBox1.Controls.Add(Me.cbRemovable)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(7, 18)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(227, 119)
        Me.UltraGroupBox1.TabIndex = 20
        Me.UltraGroupBox1.Text = "Rule Applies to"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'cbFixed
        '
        Me.cbFixed.AutoSize = True
        Me.cbFixed.Location = New System.Drawing.Point(8, 20)
        Me.cbFixed.Name = "cbFixed"
        Me.cbFixed.Size = New System.Drawing.Size(80, 17)
        Me.cbFixed.TabIndex = 8
        Me.cbFixed.Text = "Hard drives"
        '
        'cbEndpoints
        '
        Me.cbEndpoints.AutoSize = True
        Me.cbEndpoints.Location = New System.Drawing.Point(130, 80)
        Me.cbEndpoints.Name = "cbEndpoints"
        Me.cbEndpoints.Size = New System.Drawing.Size(88, 17)
        Me.cbEndpoints.TabIndex = 7
        Me.cbEndpoints.Text = "Workstations"
        '
        'cbServers
        '
        Me.cbServers.AutoSize = True
        Me.cbServers.Location = New System.Drawing.Point(130, 60)
        Me.cbServers.Name = "cbServers"
        Me.cbServers.Size = New System.Drawing.Size(62, 17)
        Me.cbServers.TabIndex = 6
        Me.cbServers.Text = "Servers"
        '
        'cbRemote
        '
        Me.cbRemote.AutoSize = True
        Me.cbRemote.Location = New System.Drawing.Point(8, 40)
        Me.cbRemote.Name = "cbRemote"
        Me.cbRemote.Size = New System.Drawing.Size(97, 17)
        Me.cbRemote.TabIndex = 3
        Me.cbRemote.Text = "Network drives"
        '
        'cbAppliesToFolders
        '
        Me.cbAppliesToFolders.AutoSize = True
        Me.cbAppliesToFolders.Location = New System.Drawing.Point(130, 40)
        Me.cbAppliesToFolders.Name = "cbAppliesToFolders"
        Me.cbAppliesToFolders.Size = New System.Drawing.Size(60, 17)
        Me.cbAppliesToFolders.TabIndex = 5
        Me.cbAppliesToFolders.Text = "Folders"
        '
        'cbAppliesToFiles
        '
        Me.cbAppliesToFiles.AutoSize = True
        Me.cbAppliesToFiles.Location = New System.Drawing.Point(130, 20)
        Me.cbAppliesToFiles.Name = "cbAppliesToFiles"
        Me.cbAppliesToFiles.Size = New System.Drawing.Size(47, 17)
        Me.cbAppliesToFiles.TabIndex = 2
        Me.cbAppliesToFiles.Text = "Files"
        '
        'cbDVDDrives
        '
        Me.cbDVDDrives.AutoSize = True
        Me.cbDVDDrives.Location = New System.Drawing.Point(8, 80)
        Me.cbDVDDrives.Name = "cbDVDDrives"
        Me.cbDVDDrives.Size = New System.Drawing.Size(100, 17)
        Me.cbDVDDrives.TabIndex = 4
        Me.cbDVDDrives.Text = "CD/DVD drives"
        '
        'cbRemovable
        '
        Me.cbRemovable.AutoSize = True
        Me.cbRemovable.Location = New System.Drawing.Point(8, 60)
        Me.cbRemovable.Name = "cbRemovable"
        Me.cbRemovable.Size = New System.Drawing.Size(111, 17)
        Me.cbRemovable.TabIndex = 1
        Me.cbRemovable.Text = "Removable drives"
        '
        'UltraGroupBox2
        '
        Appearance16.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox2.Appearance = Appearance16
        Me.UltraGroupBox2.Controls.Add(Me.upbAlertIDInfo)
        Me.UltraGroupBox2.Controls.Add(Me.lblAlertID)
        Me.UltraGroupBox2.Controls.Add(Me.umeAlertID)
        Me.UltraGroupBox2.Controls.Add(Me.Label4)
        Me.UltraGroupBox2.Controls.Add(Me.comboEventType)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(250, 18)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(318, 119)
        Me.UltraGroupBox2.TabIndex = 21
        Me.UltraGroupBox2.Text = "Other"
        '
        'upbAlertIDInfo
        '
        Me.upbAlertIDInfo.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbAlertIDInfo.Image = CType(resources.GetObject("upbAlertIDInfo.Image"), Object)
        Me.upbAlertIDInfo.Location = New System.Drawing.Point(151, 92)
        Me.upbAlertIDInfo.Name = "upbAlertIDInfo"
        Me.upbAlertIDInfo.Size = New System.Drawing.Size(16, 16)
        Me.upbAlertIDInfo.TabIndex = 16
        '
        'lblAlertID
        '
        Me.lblAlertID.AutoSize = True
        Me.lblAlertID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAlertID.Location = New System.Drawing.Point(9, 93)
        Me.lblAlertID.Name = "lblAlertID"
        Me.lblAlertID.Size = New System.Drawing.Size(45, 13)
        Me.lblAlertID.TabIndex = 15
        Me.lblAlertID.Text = "Alert ID:"
        '
        'umeAlertID
        '
        Me.umeAlertID.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Double
        Me.umeAlertID.InputMask = "{LOC}nn,nnn,nnn"
        Me.umeAlertID.Location = New System.Drawing.Point(60, 90)
        Me.umeAlertID.MaxValue = 999999999
        Me.umeAlertID.MinValue = 0
        Me.umeAlertID.Name = "umeAlertID"
        Me.umeAlertID.Nullable = False
        Me.umeAlertID.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.umeAlertID.Size = New System.Drawing.Size(87, 20)
        Me.umeAlertID.SpinButtonDisplayStyle = Infragistics.Win.SpinButtonDisplayStyle.OnRight
        Me.umeAlertID.SpinButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.umeAlertID.TabIndex = 14
        Me.umeAlertID.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(9, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(240, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Generate an Event Log Record for Rule Matches"
        '
        'comboEventType
        '
        Me.comboEventType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboEventType.FormattingEnabled = True
        Me.comboEventType.Items.AddRange(New Object() {"None", "Information", "Warning", "Error"})
        Me.comboEventType.Location = New System.Drawing.Point(12, 63)
        Me.comboEventType.Name = "comboEventType"
        Me.comboEventType.Size = New System.Drawing.Size(295, 21)
        Me.comboEventType.TabIndex = 3
        '
        'DefineRedirectRuleDlg
        '
        Me.AcceptButton = Me.bnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.bnCancel
        Me.ClientSize = New System.Drawing.Size(594, 560)
        Me.Controls.Add(Me.bnBrowseForFolder)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Controls.Add(Me.tbRedirectTo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.bnCancel)
        Me.Controls.Add(Me.bnOK)
        Me.Controls.Add(Me.Comment)
        Me.Controls.Add(Me.RuleName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(832, 4600)
        Me.MinimizeBox = False
        Me.Name = "DefineRedirectRuleDlg"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = FileSureCommon.FileSureConfiguration.SpoofProductName & " - Spoof Rule"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
