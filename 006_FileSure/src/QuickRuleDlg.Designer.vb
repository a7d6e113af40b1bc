<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuickRuleDlg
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QuickRuleDlg))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.uteRuleName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.upnWildcard = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.upbStarting = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.upbEnding = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.bnSelectType = New Infragistics.Win.Misc.UltraButton
        Me.uteWildcard = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.uteStarting = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.uteEnding = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.uteType = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.rbType = New System.Windows.Forms.RadioButton
        Me.rbWildcard = New System.Windows.Forms.RadioButton
        Me.rbStarting = New System.Windows.Forms.RadioButton
        Me.rbEnding = New System.Windows.Forms.RadioButton
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.bnBrowseForFolder = New Infragistics.Win.Misc.UltraButton
        Me.uteFolder = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.rbAnywhere = New System.Windows.Forms.RadioButton
        Me.rbFolder = New System.Windows.Forms.RadioButton
        Me.uttmTips = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.bnCancel = New Infragistics.Win.Misc.UltraButton
        Me.bnOK = New Infragistics.Win.Misc.UltraButton
        CType(Me.uteRuleName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.uteWildcard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uteStarting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uteEnding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uteType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.uteFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraLabel1
        '
        Me.UltraLabel1.AutoSize = True
        Me.UltraLabel1.Location = New System.Drawing.Point(12, 12)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(62, 14)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Rule name:"
        '
        'uteRuleName
        '
        Me.uteRuleName.Location = New System.Drawing.Point(87, 8)
        Me.uteRuleName.Name = "uteRuleName"
        Me.uteRuleName.Size = New System.Drawing.Size(432, 21)
        Me.uteRuleName.TabIndex = 1
        Me.uteRuleName.Text = "Test rule"
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.upnWildcard)
        Me.UltraGroupBox1.Controls.Add(Me.upbStarting)
        Me.UltraGroupBox1.Controls.Add(Me.upbEnding)
        Me.UltraGroupBox1.Controls.Add(Me.bnSelectType)
        Me.UltraGroupBox1.Controls.Add(Me.uteWildcard)
        Me.UltraGroupBox1.Controls.Add(Me.uteStarting)
        Me.UltraGroupBox1.Controls.Add(Me.uteEnding)
        Me.UltraGroupBox1.Controls.Add(Me.uteType)
        Me.UltraGroupBox1.Controls.Add(Me.rbType)
        Me.UltraGroupBox1.Controls.Add(Me.rbWildcard)
        Me.UltraGroupBox1.Controls.Add(Me.rbStarting)
        Me.UltraGroupBox1.Controls.Add(Me.rbEnding)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(12, 35)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(615, 132)
        Me.UltraGroupBox1.TabIndex = 2
        Me.UltraGroupBox1.Text = "Files to Audit"
        '
        'upnWildcard
        '
        Me.upnWildcard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.upnWildcard.BorderShadowColor = System.Drawing.Color.Empty
        Me.upnWildcard.Image = CType(resources.GetObject("upnWildcard.Image"), Object)
        Me.upnWildcard.Location = New System.Drawing.Point(514, 104)
        Me.upnWildcard.Name = "upnWildcard"
        Me.upnWildcard.Size = New System.Drawing.Size(16, 21)
        Me.upnWildcard.TabIndex = 30
        '
        'upbStarting
        '
        Me.upbStarting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.upbStarting.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbStarting.Image = CType(resources.GetObject("upbStarting.Image"), Object)
        Me.upbStarting.Location = New System.Drawing.Point(514, 76)
        Me.upbStarting.Name = "upbStarting"
        Me.upbStarting.Size = New System.Drawing.Size(16, 21)
        Me.upbStarting.TabIndex = 29
        '
        'upbEnding
        '
        Me.upbEnding.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.upbEnding.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbEnding.Image = CType(resources.GetObject("upbEnding.Image"), Object)
        Me.upbEnding.Location = New System.Drawing.Point(514, 48)
        Me.upbEnding.Name = "upbEnding"
        Me.upbEnding.Size = New System.Drawing.Size(16, 21)
        Me.upbEnding.TabIndex = 28
        '
        'bnSelectType
        '
        Me.bnSelectType.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003Button
        Me.bnSelectType.Location = New System.Drawing.Point(513, 19)
        Me.bnSelectType.Name = "bnSelectType"
        Me.bnSelectType.Size = New System.Drawing.Size(96, 23)
        Me.bnSelectType.TabIndex = 1
        Me.bnSelectType.Text = "Select File Type"
        Me.bnSelectType.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'uteWildcard
        '
        Me.uteWildcard.Location = New System.Drawing.Point(138, 104)
        Me.uteWildcard.Name = "uteWildcard"
        Me.uteWildcard.Size = New System.Drawing.Size(370, 21)
        Me.uteWildcard.TabIndex = 7
        '
        'uteStarting
        '
        Me.uteStarting.Location = New System.Drawing.Point(137, 76)
        Me.uteStarting.Name = "uteStarting"
        Me.uteStarting.Size = New System.Drawing.Size(370, 21)
        Me.uteStarting.TabIndex = 5
        '
        'uteEnding
        '
        Me.uteEnding.Location = New System.Drawing.Point(137, 48)
        Me.uteEnding.Name = "uteEnding"
        Me.uteEnding.Size = New System.Drawing.Size(370, 21)
        Me.uteEnding.TabIndex = 3
        '
        'uteType
        '
        Me.uteType.Location = New System.Drawing.Point(137, 20)
        Me.uteType.Name = "uteType"
        Me.uteType.Size = New System.Drawing.Size(370, 21)
        Me.uteType.TabIndex = 4
        '
        'rbType
        '
        Me.rbType.AutoSize = True
        Me.rbType.Checked = True
        Me.rbType.Location = New System.Drawing.Point(24, 22)
        Me.rbType.Name = "rbType"
        Me.rbType.Size = New System.Drawing.Size(84, 17)
        Me.rbType.TabIndex = 0
        Me.rbType.TabStop = True
        Me.rbType.Text = "Files of type:"
        Me.rbType.UseVisualStyleBackColor = True
        '
        'rbWildcard
        '
        Me.rbWildcard.AutoSize = True
        Me.rbWildcard.Location = New System.Drawing.Point(24, 106)
        Me.rbWildcard.Name = "rbWildcard"
        Me.rbWildcard.Size = New System.Drawing.Size(70, 17)
        Me.rbWildcard.TabIndex = 6
        Me.rbWildcard.Text = "Wildcard:"
        Me.rbWildcard.UseVisualStyleBackColor = True
        '
        'rbStarting
        '
        Me.rbStarting.AutoSize = True
        Me.rbStarting.Location = New System.Drawing.Point(24, 78)
        Me.rbStarting.Name = "rbStarting"
        Me.rbStarting.Size = New System.Drawing.Size(108, 17)
        Me.rbStarting.TabIndex = 4
        Me.rbStarting.Text = "Files starting with:"
        Me.rbStarting.UseVisualStyleBackColor = True
        '
        'rbEnding
        '
        Me.rbEnding.AutoSize = True
        Me.rbEnding.Location = New System.Drawing.Point(24, 50)
        Me.rbEnding.Name = "rbEnding"
        Me.rbEnding.Size = New System.Drawing.Size(106, 17)
        Me.rbEnding.TabIndex = 2
        Me.rbEnding.Text = "Files ending with:"
        Me.rbEnding.UseVisualStyleBackColor = True
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Controls.Add(Me.bnBrowseForFolder)
        Me.UltraGroupBox2.Controls.Add(Me.uteFolder)
        Me.UltraGroupBox2.Controls.Add(Me.rbAnywhere)
        Me.UltraGroupBox2.Controls.Add(Me.rbFolder)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(12, 173)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(615, 95)
        Me.UltraGroupBox2.TabIndex = 3
        Me.UltraGroupBox2.Text = "File Location"
        '
        'bnBrowseForFolder
        '
        Appearance2.Image = My.Resources.Resources.Browse16x16
        Me.bnBrowseForFolder.Appearance = Appearance2
        Me.bnBrowseForFolder.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003Button
        Me.bnBrowseForFolder.Location = New System.Drawing.Point(512, 64)
        Me.bnBrowseForFolder.Name = "bnBrowseForFolder"
        Me.bnBrowseForFolder.Size = New System.Drawing.Size(93, 23)
        Me.bnBrowseForFolder.TabIndex = 3
        Me.bnBrowseForFolder.Text = "Browse"
        Me.bnBrowseForFolder.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'uteFolder
        '
        Me.uteFolder.Location = New System.Drawing.Point(44, 66)
        Me.uteFolder.Name = "uteFolder"
        Me.uteFolder.Size = New System.Drawing.Size(462, 21)
        Me.uteFolder.TabIndex = 2
        '
        'rbAnywhere
        '
        Me.rbAnywhere.AutoSize = True
        Me.rbAnywhere.Checked = True
        Me.rbAnywhere.Location = New System.Drawing.Point(24, 21)
        Me.rbAnywhere.Name = "rbAnywhere"
        Me.rbAnywhere.Size = New System.Drawing.Size(234, 17)
        Me.rbAnywhere.TabIndex = 0
        Me.rbAnywhere.TabStop = True
        Me.rbAnywhere.Text = "Anywhere on the server (all mounted drives)."
        Me.rbAnywhere.UseVisualStyleBackColor = True
        '
        'rbFolder
        '
        Me.rbFolder.AutoSize = True
        Me.rbFolder.Location = New System.Drawing.Point(24, 43)
        Me.rbFolder.Name = "rbFolder"
        Me.rbFolder.Size = New System.Drawing.Size(165, 17)
        Me.rbFolder.TabIndex = 1
        Me.rbFolder.Text = "In folder (includes subfolders):"
        Me.rbFolder.UseVisualStyleBackColor = True
        '
        'uttmTips
        '
        Me.uttmTips.ContainingControl = Me
        '
        'bnCancel
        '
        Appearance3.Image = My.Resources.Resources.Close16x16
        Me.bnCancel.Appearance = Appearance3
        Me.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003Button
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Location = New System.Drawing.Point(549, 276)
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
        Me.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bnOK.Location = New System.Drawing.Point(467, 276)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(78, 27)
        Me.bnOK.TabIndex = 10
        Me.bnOK.Text = "OK"
        Me.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'QuickRuleDlg
        '
        Me.AcceptButton = Me.bnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bnCancel
        Me.ClientSize = New System.Drawing.Size(635, 306)
        Me.Controls.Add(Me.bnCancel)
        Me.Controls.Add(Me.bnOK)
        Me.Controls.Add(Me.UltraGroupBox2)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.uteRuleName)
        Me.Controls.Add(Me.UltraLabel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "QuickRuleDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create Auditing Rule"
        CType(Me.uteRuleName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.uteWildcard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uteStarting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uteEnding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uteType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.uteFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents uteRuleName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents rbWildcard As System.Windows.Forms.RadioButton
    Friend WithEvents rbStarting As System.Windows.Forms.RadioButton
    Friend WithEvents rbEnding As System.Windows.Forms.RadioButton
    Friend WithEvents bnSelectType As Infragistics.Win.Misc.UltraButton
    Friend WithEvents uteWildcard As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents uteStarting As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents uteEnding As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents uteType As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents rbType As System.Windows.Forms.RadioButton
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents bnBrowseForFolder As Infragistics.Win.Misc.UltraButton
    Friend WithEvents uteFolder As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents rbAnywhere As System.Windows.Forms.RadioButton
    Friend WithEvents rbFolder As System.Windows.Forms.RadioButton
    Friend WithEvents upnWildcard As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents upbStarting As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents upbEnding As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents uttmTips As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents bnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnOK As Infragistics.Win.Misc.UltraButton
End Class
