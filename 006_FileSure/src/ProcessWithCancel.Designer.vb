<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProcessWithCancel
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
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProcessWithCancel))
        Me.lblStatusString = New System.Windows.Forms.Label
        Me.pbar = New System.Windows.Forms.ProgressBar
        Me.bnCancel = New Infragistics.Win.Misc.UltraButton
        Me.SuspendLayout()
        '
        'lblStatusString
        '
        Me.lblStatusString.Location = New System.Drawing.Point(3, 4)
        Me.lblStatusString.Name = "lblStatusString"
        Me.lblStatusString.Size = New System.Drawing.Size(371, 23)
        Me.lblStatusString.TabIndex = 0
        Me.lblStatusString.Text = "Label1"
        Me.lblStatusString.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbar
        '
        Me.pbar.Location = New System.Drawing.Point(2, 30)
        Me.pbar.Name = "pbar"
        Me.pbar.Size = New System.Drawing.Size(372, 23)
        Me.pbar.TabIndex = 2
        '
        'bnCancel
        '
        Me.bnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Appearance7.Image = My.Resources.Resources.Close16x16
        Me.bnCancel.Appearance = Appearance7
        Me.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.OfficeXPButton
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Location = New System.Drawing.Point(117, 57)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(144, 27)
        Me.bnCancel.TabIndex = 7
        Me.bnCancel.Text = "Cancel"
        Me.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ProcessWithCancel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 86)
        Me.Controls.Add(Me.bnCancel)
        Me.Controls.Add(Me.pbar)
        Me.Controls.Add(Me.lblStatusString)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "ProcessWithCancel"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Status"
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents lblStatusString As System.Windows.Forms.Label
    Friend WithEvents pbar As System.Windows.Forms.ProgressBar
    Friend WithEvents bnCancel As Infragistics.Win.Misc.UltraButton
End Class
