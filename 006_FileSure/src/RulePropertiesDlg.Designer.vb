<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RulePropertiesDlg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RulePropertiesDlg))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Comments = New System.Windows.Forms.Label
        Me.CreatedBy = New System.Windows.Forms.Label
        Me.ModifiedTime = New System.Windows.Forms.Label
        Me.CreateTime = New System.Windows.Forms.Label
        Me.RuleName = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.bnClose = New Infragistics.Win.Misc.UltraButton
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Comments)
        Me.GroupBox2.Controls.Add(Me.CreatedBy)
        Me.GroupBox2.Controls.Add(Me.ModifiedTime)
        Me.GroupBox2.Controls.Add(Me.CreateTime)
        Me.GroupBox2.Controls.Add(Me.RuleName)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(596, 144)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Rule Details:"
        '
        'Comments
        '
        Me.Comments.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Comments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comments.Location = New System.Drawing.Point(72, 80)
        Me.Comments.Name = "Comments"
        Me.Comments.Size = New System.Drawing.Size(516, 56)
        Me.Comments.TabIndex = 9
        Me.Comments.Text = "Comments"
        '
        'CreatedBy
        '
        Me.CreatedBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CreatedBy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CreatedBy.Location = New System.Drawing.Point(72, 64)
        Me.CreatedBy.Name = "CreatedBy"
        Me.CreatedBy.Size = New System.Drawing.Size(516, 16)
        Me.CreatedBy.TabIndex = 8
        Me.CreatedBy.Text = "CreatedBy"
        '
        'ModifiedTime
        '
        Me.ModifiedTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ModifiedTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ModifiedTime.Location = New System.Drawing.Point(72, 48)
        Me.ModifiedTime.Name = "ModifiedTime"
        Me.ModifiedTime.Size = New System.Drawing.Size(516, 16)
        Me.ModifiedTime.TabIndex = 7
        Me.ModifiedTime.Text = "Modified Time"
        '
        'CreateTime
        '
        Me.CreateTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CreateTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CreateTime.Location = New System.Drawing.Point(72, 32)
        Me.CreateTime.Name = "CreateTime"
        Me.CreateTime.Size = New System.Drawing.Size(516, 16)
        Me.CreateTime.TabIndex = 6
        Me.CreateTime.Text = "CreateTime"
        '
        'RuleName
        '
        Me.RuleName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RuleName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RuleName.Location = New System.Drawing.Point(72, 16)
        Me.RuleName.Name = "RuleName"
        Me.RuleName.Size = New System.Drawing.Size(516, 16)
        Me.RuleName.TabIndex = 5
        Me.RuleName.Text = "RuleName"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Location = New System.Drawing.Point(8, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 16)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Created by:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(8, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 16)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Comments:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(8, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 16)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Modified:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(8, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Created:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(8, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Name:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bnClose
        '
        Appearance1.Image = My.Resources.Resources.Close16x16
        Me.bnClose.Appearance = Appearance1
        Me.bnClose.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bnClose.Location = New System.Drawing.Point(533, 159)
        Me.bnClose.Name = "bnClose"
        Me.bnClose.Size = New System.Drawing.Size(75, 27)
        Me.bnClose.TabIndex = 21
        Me.bnClose.Text = "Close"
        '
        'RulePropertiesDlg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 191)
        Me.Controls.Add(Me.bnClose)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RulePropertiesDlg"
        Me.Text = "Rule Properties"
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Comments As System.Windows.Forms.Label
    Friend WithEvents CreatedBy As System.Windows.Forms.Label
    Friend WithEvents ModifiedTime As System.Windows.Forms.Label
    Friend WithEvents CreateTime As System.Windows.Forms.Label
    Friend WithEvents RuleName As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents bnClose As Infragistics.Win.Misc.UltraButton
End Class
