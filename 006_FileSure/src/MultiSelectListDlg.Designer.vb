<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiSelectListDlg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MultiSelectListDlg))
        Me.ulInstructions = New Infragistics.Win.Misc.UltraLabel
        Me.lbList = New System.Windows.Forms.ListBox
        Me.ulTitle = New Infragistics.Win.Misc.UltraLabel
        Me.bnCancel = New Infragistics.Win.Misc.UltraButton
        Me.bnOK = New Infragistics.Win.Misc.UltraButton
        Me.SuspendLayout()
        '
        'ulInstructions
        '
        Me.ulInstructions.Location = New System.Drawing.Point(5, 6)
        Me.ulInstructions.Name = "ulInstructions"
        Me.ulInstructions.Size = New System.Drawing.Size(435, 29)
        Me.ulInstructions.TabIndex = 1
        Me.ulInstructions.Text = "Select the computer that will serve as the rules master for this computer."
        '
        'lbList
        '
        Me.lbList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
                    Or System.Windows.Forms.AnchorStyles.Left)  _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbList.FormattingEnabled = True
        Me.lbList.Location = New System.Drawing.Point(5, 58)
        Me.lbList.Name = "lbList"
        Me.lbList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbList.Size = New System.Drawing.Size(351, 355)
        Me.lbList.TabIndex = 3
        '
        'ulTitle
        '
        Me.ulTitle.AutoSize = True
        Me.ulTitle.Location = New System.Drawing.Point(5, 41)
        Me.ulTitle.Name = "ulTitle"
        Me.ulTitle.Size = New System.Drawing.Size(94, 14)
        Me.ulTitle.TabIndex = 4
        Me.ulTitle.Text = "Computers found:"
        '
        'bnCancel
        '
        Me.bnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Appearance5.Image = My.Resources.Resources.Close16x16
        Me.bnCancel.Appearance = Appearance5
        Me.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.OfficeXPButton
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Location = New System.Drawing.Point(362, 88)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(78, 27)
        Me.bnCancel.TabIndex = 11
        Me.bnCancel.Text = "Cancel"
        Me.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnOK
        '
        Me.bnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Appearance6.Image = My.Resources.Resources.OK16x16
        Me.bnOK.Appearance = Appearance6
        Me.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.OfficeXPButton
        Me.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bnOK.Location = New System.Drawing.Point(362, 58)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(78, 27)
        Me.bnOK.TabIndex = 10
        Me.bnOK.Text = "OK"
        Me.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'MultiSelectListDlg
        '
        Me.AcceptButton = Me.bnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bnCancel
        Me.ClientSize = New System.Drawing.Size(442, 415)
        Me.Controls.Add(Me.bnCancel)
        Me.Controls.Add(Me.bnOK)
        Me.Controls.Add(Me.ulTitle)
        Me.Controls.Add(Me.lbList)
        Me.Controls.Add(Me.ulInstructions)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "MultiSelectListDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Workstations"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents ulInstructions As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lbList As System.Windows.Forms.ListBox
    Friend WithEvents ulTitle As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents bnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnOK As Infragistics.Win.Misc.UltraButton
End Class
