<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GetSingleStringComboWith2RadioAndFolderBrowse
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents EditTitle As System.Windows.Forms.Label
    Friend WithEvents EditCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Radio2 As System.Windows.Forms.RadioButton
    Friend WithEvents upbInfo As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents uttmTip As Infragistics.Win.UltraWinToolTip.UltraToolTipManager

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GetSingleStringComboWith2RadioAndFolderBrowse))
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.EditTitle = New System.Windows.Forms.Label
        Me.EditCombo = New System.Windows.Forms.ComboBox
        Me.Radio2 = New System.Windows.Forms.RadioButton
        Me.Radio1 = New System.Windows.Forms.RadioButton
        Me.upbInfo = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.uttmTip = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.bnCancel = New Infragistics.Win.Misc.UltraButton
        Me.bnOK = New Infragistics.Win.Misc.UltraButton
        Me.bnBrowseForFolder = New Infragistics.Win.Misc.UltraButton
        Me.SuspendLayout()
        '
        'EditTitle
        '
        Me.EditTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.EditTitle.Location = New System.Drawing.Point(16, 8)
        Me.EditTitle.Name = "EditTitle"
        Me.EditTitle.Size = New System.Drawing.Size(403, 23)
        Me.EditTitle.TabIndex = 0
        Me.EditTitle.Text = "Label1"
        '
        'EditCombo
        '
        Me.EditCombo.Location = New System.Drawing.Point(16, 32)
        Me.EditCombo.Name = "EditCombo"
        Me.EditCombo.Size = New System.Drawing.Size(387, 21)
        Me.EditCombo.TabIndex = 1
        Me.EditCombo.Text = "TextBox1"
        '
        'Radio2
        '
        Me.Radio2.Location = New System.Drawing.Point(32, 74)
        Me.Radio2.Name = "Radio2"
        Me.Radio2.Size = New System.Drawing.Size(296, 16)
        Me.Radio2.TabIndex = 7
        Me.Radio2.Text = "Radio2"
        '
        'Radio1
        '
        Me.Radio1.Location = New System.Drawing.Point(32, 56)
        Me.Radio1.Name = "Radio1"
        Me.Radio1.Size = New System.Drawing.Size(296, 16)
        Me.Radio1.TabIndex = 6
        Me.Radio1.Text = "Radio1"
        '
        'upbInfo
        '
        Me.upbInfo.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbInfo.Image = CType(resources.GetObject("upbInfo.Image"), Object)
        Me.upbInfo.Location = New System.Drawing.Point(486, 8)
        Me.upbInfo.Name = "upbInfo"
        Me.upbInfo.Size = New System.Drawing.Size(16, 16)
        Me.upbInfo.TabIndex = 8
        '
        'uttmTip
        '
        Me.uttmTip.ContainingControl = Me
        '
        'bnCancel
        '
        Appearance3.Image = My.Resources.Resources.Close16x16
        Me.bnCancel.Appearance = Appearance3
        Me.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003Button
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Location = New System.Drawing.Point(424, 63)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(78, 27)
        Me.bnCancel.TabIndex = 11
        Me.bnCancel.Text = "Cancel"
        Me.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnOK
        '
        Appearance1.Image = My.Resources.Resources.OK16x16
        Me.bnOK.Appearance = Appearance1
        Me.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003Button
        Me.bnOK.Location = New System.Drawing.Point(342, 63)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(78, 27)
        Me.bnOK.TabIndex = 10
        Me.bnOK.Text = "OK"
        Me.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnBrowseForFolder
        '
        Appearance2.Image = My.Resources.Resources.Browse16x16
        Me.bnBrowseForFolder.Appearance = Appearance2
        Me.bnBrowseForFolder.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003Button
        Me.bnBrowseForFolder.Location = New System.Drawing.Point(409, 30)
        Me.bnBrowseForFolder.Name = "bnBrowseForFolder"
        Me.bnBrowseForFolder.Size = New System.Drawing.Size(93, 23)
        Me.bnBrowseForFolder.TabIndex = 12
        Me.bnBrowseForFolder.Text = "Browse"
        Me.bnBrowseForFolder.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'GetSingleStringComboWith2RadioAndFolderBrowse
        '
        Me.AcceptButton = Me.bnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.bnCancel
        Me.ClientSize = New System.Drawing.Size(514, 96)
        Me.Controls.Add(Me.bnBrowseForFolder)
        Me.Controls.Add(Me.bnCancel)
        Me.Controls.Add(Me.bnOK)
        Me.Controls.Add(Me.upbInfo)
        Me.Controls.Add(Me.Radio2)
        Me.Controls.Add(Me.Radio1)
        Me.Controls.Add(Me.EditCombo)
        Me.Controls.Add(Me.EditTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "GetSingleStringComboWith2RadioAndFolderBrowse"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "GetSingleStringComboWith2Radio"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Radio1 As System.Windows.Forms.RadioButton
    Friend WithEvents bnBrowseForFolder As Infragistics.Win.Misc.UltraButton
End Class
