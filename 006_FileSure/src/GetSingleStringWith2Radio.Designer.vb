Partial Class GetSingleStringWith2Radio
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GetSingleStringWith2Radio))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.EditTitle = New System.Windows.Forms.Label
        Me.EditString = New System.Windows.Forms.TextBox
        Me.Radio2 = New System.Windows.Forms.RadioButton
        Me.Radio1 = New System.Windows.Forms.RadioButton
        Me.bnCancel = New Infragistics.Win.Misc.UltraButton
        Me.bnOK = New Infragistics.Win.Misc.UltraButton
        Me.SuspendLayout
        '
        'EditTitle
        '
        Me.EditTitle.Location = New System.Drawing.Point(16, 8)
        Me.EditTitle.Name = "EditTitle"
        Me.EditTitle.Size = New System.Drawing.Size(488, 23)
        Me.EditTitle.TabIndex = 0
        Me.EditTitle.Text = "Label1"
        '
        'EditString
        '
        Me.EditString.Location = New System.Drawing.Point(16, 32)
        Me.EditString.Name = "EditString"
        Me.EditString.Size = New System.Drawing.Size(488, 20)
        Me.EditString.TabIndex = 1
        Me.EditString.Text = "TextBox1"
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
        'bnCancel
        '
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"),Object)
        Me.bnCancel.Appearance = Appearance1
        Me.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.OfficeXPButton
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Location = New System.Drawing.Point(426, 63)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(78, 27)
        Me.bnCancel.TabIndex = 11
        Me.bnCancel.Text = "Cancel"
        Me.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnOK
        '
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"),Object)
        Me.bnOK.Appearance = Appearance2
        Me.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.OfficeXPButton
        Me.bnOK.Location = New System.Drawing.Point(342, 63)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(78, 27)
        Me.bnOK.TabIndex = 10
        Me.bnOK.Text = "OK"
        Me.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'GetSingleStringWith2Radio
        '
        Me.AcceptButton = Me.bnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.bnCancel
        Me.ClientSize = New System.Drawing.Size(514, 96)
        Me.Controls.Add(Me.bnCancel)
        Me.Controls.Add(Me.bnOK)
        Me.Controls.Add(Me.Radio2)
        Me.Controls.Add(Me.Radio1)
        Me.Controls.Add(Me.EditString)
        Me.Controls.Add(Me.EditTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "GetSingleStringWith2Radio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "GetSingleStringWith2Radio"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents EditTitle As System.Windows.Forms.Label
    Friend WithEvents EditString As System.Windows.Forms.TextBox
    Friend WithEvents Radio2 As System.Windows.Forms.RadioButton
    Friend WithEvents bnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Radio1 As System.Windows.Forms.RadioButton
End Class
