<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomRangeDlg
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomRangeDlg))
        Me.PreviousNo = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.Previous = New System.Windows.Forms.RadioButton
        Me.PreviousCombo = New System.Windows.Forms.ComboBox
        Me.StartTime = New System.Windows.Forms.DateTimePicker
        Me.CustomRange = New System.Windows.Forms.RadioButton
        Me.EndTime = New System.Windows.Forms.DateTimePicker
        Me.EndDate = New System.Windows.Forms.DateTimePicker
        Me.StartDate = New System.Windows.Forms.DateTimePicker
        Me.bnCancel = New Infragistics.Win.Misc.UltraButton
        Me.bnOK = New Infragistics.Win.Misc.UltraButton
        Me.SuspendLayout()
        '
        'PreviousNo
        '
        Me.PreviousNo.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Int16
        Me.PreviousNo.InputMask = "nnn"
        Me.PreviousNo.Location = New System.Drawing.Point(79, 10)
        Me.PreviousNo.MaxValue = "999"
        Me.PreviousNo.MinValue = "1"
        Me.PreviousNo.Name = "PreviousNo"
        Me.PreviousNo.Size = New System.Drawing.Size(41, 20)
        Me.PreviousNo.TabIndex = 38
        Me.PreviousNo.Text = "1"
        '
        'UltraLabel2
        '
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Appearance1.TextHAlignAsString = "Right"
        Me.UltraLabel2.Appearance = Appearance1
        Me.UltraLabel2.Location = New System.Drawing.Point(40, 94)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(33, 16)
        Me.UltraLabel2.TabIndex = 37
        Me.UltraLabel2.Text = "To:"
        '
        'UltraLabel1
        '
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Appearance2.TextHAlignAsString = "Right"
        Me.UltraLabel1.Appearance = Appearance2
        Me.UltraLabel1.Location = New System.Drawing.Point(40, 69)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(33, 16)
        Me.UltraLabel1.TabIndex = 36
        Me.UltraLabel1.Text = "From:"
        '
        'Previous
        '
        Me.Previous.Location = New System.Drawing.Point(12, 12)
        Me.Previous.Name = "Previous"
        Me.Previous.Size = New System.Drawing.Size(72, 16)
        Me.Previous.TabIndex = 29
        Me.Previous.Text = "Previous"
        '
        'PreviousCombo
        '
        Me.PreviousCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PreviousCombo.Items.AddRange(New Object() {"hours", "days", "weeks", "months", "years"})
        Me.PreviousCombo.Location = New System.Drawing.Point(126, 10)
        Me.PreviousCombo.Name = "PreviousCombo"
        Me.PreviousCombo.Size = New System.Drawing.Size(79, 21)
        Me.PreviousCombo.TabIndex = 32
        '
        'StartTime
        '
        Me.StartTime.CausesValidation = False
        Me.StartTime.Checked = False
        Me.StartTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.StartTime.Location = New System.Drawing.Point(177, 67)
        Me.StartTime.Name = "StartTime"
        Me.StartTime.ShowUpDown = True
        Me.StartTime.Size = New System.Drawing.Size(96, 20)
        Me.StartTime.TabIndex = 33
        '
        'CustomRange
        '
        Me.CustomRange.AutoSize = True
        Me.CustomRange.Location = New System.Drawing.Point(13, 45)
        Me.CustomRange.Name = "CustomRange"
        Me.CustomRange.Size = New System.Drawing.Size(57, 17)
        Me.CustomRange.TabIndex = 30
        Me.CustomRange.Text = "Range"
        '
        'EndTime
        '
        Me.EndTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.EndTime.Location = New System.Drawing.Point(177, 92)
        Me.EndTime.Name = "EndTime"
        Me.EndTime.ShowUpDown = True
        Me.EndTime.Size = New System.Drawing.Size(96, 20)
        Me.EndTime.TabIndex = 35
        '
        'EndDate
        '
        Me.EndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.EndDate.Location = New System.Drawing.Point(79, 92)
        Me.EndDate.Name = "EndDate"
        Me.EndDate.Size = New System.Drawing.Size(96, 20)
        Me.EndDate.TabIndex = 34
        '
        'StartDate
        '
        Me.StartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.StartDate.Location = New System.Drawing.Point(79, 67)
        Me.StartDate.Name = "StartDate"
        Me.StartDate.Size = New System.Drawing.Size(96, 20)
        Me.StartDate.TabIndex = 31
        '
        'bnCancel
        '
        Appearance8.Image = Global.FileSure.My.Resources.Resources.Close16x16
        Me.bnCancel.Appearance = Appearance8
        Me.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPButton
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Location = New System.Drawing.Point(195, 123)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(78, 27)
        Me.bnCancel.TabIndex = 40
        Me.bnCancel.Text = "Cancel"
        Me.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnOK
        '
        Appearance3.Image = Global.FileSure.My.Resources.Resources.OK16x16
        Me.bnOK.Appearance = Appearance3
        Me.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPButton
        Me.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bnOK.Location = New System.Drawing.Point(111, 123)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(78, 27)
        Me.bnOK.TabIndex = 39
        Me.bnOK.Text = "OK"
        Me.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'CustomRangeDlg
        '
        Me.AcceptButton = Me.bnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bnCancel
        Me.ClientSize = New System.Drawing.Size(282, 155)
        Me.Controls.Add(Me.bnCancel)
        Me.Controls.Add(Me.bnOK)
        Me.Controls.Add(Me.PreviousNo)
        Me.Controls.Add(Me.UltraLabel2)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.Previous)
        Me.Controls.Add(Me.PreviousCombo)
        Me.Controls.Add(Me.StartTime)
        Me.Controls.Add(Me.CustomRange)
        Me.Controls.Add(Me.EndTime)
        Me.Controls.Add(Me.EndDate)
        Me.Controls.Add(Me.StartDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CustomRangeDlg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Custom Date Range"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents PreviousNo As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Previous As System.Windows.Forms.RadioButton
    Friend WithEvents PreviousCombo As System.Windows.Forms.ComboBox
    Friend WithEvents StartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents CustomRange As System.Windows.Forms.RadioButton
    Friend WithEvents EndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents EndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents StartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents bnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnOK As Infragistics.Win.Misc.UltraButton
End Class
