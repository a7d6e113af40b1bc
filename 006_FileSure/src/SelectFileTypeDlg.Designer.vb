<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectFileTypeDlg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectFileTypeDlg))
        Dim ugTypes_DisplayLayout_Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Band0 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Extensions")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim scrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Dim appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.bnOK = New Infragistics.Win.Misc.UltraButton
        Me.bnCancel = New Infragistics.Win.Misc.UltraButton
        Me.ugTypes = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.PanelEx1.SuspendLayout()
        CType(Me.ugTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.Controls.Add(Me.bnOK)
        Me.PanelEx1.Controls.Add(Me.bnCancel)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelEx1.Location = New System.Drawing.Point(0, 391)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(455, 34)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 0
        '
        'bnOK
        '
        Me.bnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        appearance5.BackColor = System.Drawing.Color.White
        appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        appearance5.Image = Global.FileSure.My.Resources.Resources.OK16x16
        Me.bnOK.Appearance = appearance5
        Me.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bnOK.Location = New System.Drawing.Point(296, 5)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(75, 23)
        Me.bnOK.TabIndex = 1
        Me.bnOK.Text = "OK"
        Me.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnCancel
        '
        Me.bnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        appearance2.Image = Global.FileSure.My.Resources.Resources.Close16x16
        appearance2.ImageBackground = CType(resources.GetObject("Appearance2.ImageBackground"), System.Drawing.Image)
        appearance2.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        appearance2.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        appearance2.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.bnCancel.Appearance = appearance2
        Me.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Location = New System.Drawing.Point(377, 5)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(75, 23)
        Me.bnCancel.TabIndex = 0
        Me.bnCancel.Text = "Cancel"
        Me.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ugTypes
        '
        Me.ugTypes.DisplayLayout.AddNewBox.Appearance = appearance5
        Me.ugTypes.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.ugTypes.DisplayLayout.AddNewBox.ButtonAppearance = appearance2
        Me.ugTypes.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.ugTypes.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        ugTypes_DisplayLayout_Appearance.BackColor = System.Drawing.Color.White
        Me.ugTypes.DisplayLayout.Appearance = ugTypes_DisplayLayout_Appearance
        Me.ugTypes.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn1.Header.VisiblePosition = 1
        UltraGridColumn3.Header.VisiblePosition = 0
        UltraGridColumn3.Width = 253
        Band0.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn3})
        Me.ugTypes.DisplayLayout.BandsSerializer.Add(Band0)
        appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        appearance14.FontData.Name = "Trebuchet MS"
        appearance14.FontData.SizeInPoints = 9.0!
        appearance14.ForeColor = System.Drawing.Color.White
        appearance14.TextHAlignAsString = "Right"
        Me.ugTypes.DisplayLayout.CaptionAppearance = appearance14
        Me.ugTypes.DisplayLayout.FixedHeaderOffImage = CType(resources.GetObject("ugTypes.DisplayLayout.FixedHeaderOffImage"), System.Drawing.Image)
        Me.ugTypes.DisplayLayout.FixedHeaderOnImage = CType(resources.GetObject("ugTypes.DisplayLayout.FixedHeaderOnImage"), System.Drawing.Image)
        Me.ugTypes.DisplayLayout.FixedRowOffImage = CType(resources.GetObject("ugTypes.DisplayLayout.FixedRowOffImage"), System.Drawing.Image)
        Me.ugTypes.DisplayLayout.FixedRowOnImage = CType(resources.GetObject("ugTypes.DisplayLayout.FixedRowOnImage"), System.Drawing.Image)
        appearance16.FontData.BoldAsString = "True"
        appearance16.FontData.Name = "Trebuchet MS"
        appearance16.FontData.SizeInPoints = 10.0!
        appearance16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        appearance16.ImageBackground = CType(resources.GetObject("appearance5.ImageBackground"), System.Drawing.Image)
        appearance16.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        appearance16.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugTypes.DisplayLayout.GroupByBox.Appearance = appearance16
        Me.ugTypes.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.ugTypes.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugTypes.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTypes.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugTypes.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTypes.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.ugTypes.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.ugTypes.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.ugTypes.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        appearance17.BackColor = System.Drawing.Color.Transparent
        Me.ugTypes.DisplayLayout.Override.CardAreaAppearance = appearance17
        appearance6.BorderColor = System.Drawing.Color.Transparent
        appearance6.FontData.Name = "Verdana"
        Me.ugTypes.DisplayLayout.Override.CellAppearance = appearance6
        appearance7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        appearance7.ImageBackground = CType(resources.GetObject("appearance8.ImageBackground"), System.Drawing.Image)
        appearance7.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        appearance7.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugTypes.DisplayLayout.Override.CellButtonAppearance = appearance7
        Me.ugTypes.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugTypes.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        appearance21.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.ugTypes.DisplayLayout.Override.FilterCellAppearance = appearance21
        appearance25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        appearance25.ImageBackground = CType(resources.GetObject("appearance10.ImageBackground"), System.Drawing.Image)
        appearance25.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.ugTypes.DisplayLayout.Override.FilterClearButtonAppearance = appearance25
        Me.ugTypes.DisplayLayout.Override.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnCellValueChange
        Me.ugTypes.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains
        appearance26.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        appearance26.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugTypes.DisplayLayout.Override.FilterRowPromptAppearance = appearance26
        Me.ugTypes.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.None
        appearance1.FontData.BoldAsString = "True"
        appearance1.FontData.Name = "Trebuchet MS"
        appearance1.FontData.SizeInPoints = 10.0!
        appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        appearance1.ImageBackground = CType(resources.GetObject("appearance12.ImageBackground"), System.Drawing.Image)
        appearance1.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        appearance1.TextHAlignAsString = "Left"
        appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.ugTypes.DisplayLayout.Override.HeaderAppearance = appearance1
        Me.ugTypes.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.ugTypes.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        appearance3.BorderColor = System.Drawing.Color.Transparent
        Me.ugTypes.DisplayLayout.Override.RowAppearance = appearance3
        appearance4.BackColor = System.Drawing.Color.White
        Me.ugTypes.DisplayLayout.Override.RowSelectorAppearance = appearance4
        appearance13.BorderColor = System.Drawing.Color.Transparent
        appearance13.ForeColor = System.Drawing.Color.Black
        Me.ugTypes.DisplayLayout.Override.SelectedCellAppearance = appearance13
        appearance10.BorderColor = System.Drawing.Color.Transparent
        appearance10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        appearance10.ImageBackground = CType(resources.GetObject("appearance16.ImageBackground"), System.Drawing.Image)
        appearance10.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        appearance10.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugTypes.DisplayLayout.Override.SelectedRowAppearance = appearance10
        Me.ugTypes.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugTypes.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        appearance9.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        appearance9.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        scrollBarLook1.Appearance = appearance9
        appearance18.ImageBackground = CType(resources.GetObject("appearance18.ImageBackground"), System.Drawing.Image)
        appearance18.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        scrollBarLook1.AppearanceHorizontal = appearance18
        appearance19.ImageBackground = CType(resources.GetObject("appearance19.ImageBackground"), System.Drawing.Image)
        appearance19.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        appearance19.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        scrollBarLook1.AppearanceVertical = appearance19
        appearance20.ImageBackground = CType(resources.GetObject("appearance20.ImageBackground"), System.Drawing.Image)
        appearance20.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        scrollBarLook1.TrackAppearanceHorizontal = appearance20
        appearance11.ImageBackground = CType(resources.GetObject("appearance21.ImageBackground"), System.Drawing.Image)
        appearance11.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        appearance11.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        scrollBarLook1.TrackAppearanceVertical = appearance11
        Me.ugTypes.DisplayLayout.ScrollBarLook = scrollBarLook1
        Me.ugTypes.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ugTypes.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugTypes.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugTypes.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugTypes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ugTypes.Location = New System.Drawing.Point(0, 0)
        Me.ugTypes.Name = "ugTypes"
        Me.ugTypes.Size = New System.Drawing.Size(455, 391)
        Me.ugTypes.TabIndex = 5
        Me.ugTypes.Text = "Registered types"
        Me.ugTypes.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'SelectFileTypeDlg
        '
        Me.AcceptButton = Me.bnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bnCancel
        Me.ClientSize = New System.Drawing.Size(455, 425)
        Me.Controls.Add(Me.ugTypes)
        Me.Controls.Add(Me.PanelEx1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SelectFileTypeDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Registered File Types"
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.ugTypes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents bnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ugTypes As Infragistics.Win.UltraWinGrid.UltraGrid
End Class
