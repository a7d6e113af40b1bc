<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DefineFileView
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ViewList As SoxCommon.FileViewListBox
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents EditMenu As System.Windows.Forms.MenuItem
    Friend WithEvents bnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnRemove As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEdit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAdd As Infragistics.Win.Misc.UltraButton
    Friend WithEvents RemoveMenu As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DefineFileView))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.bnRemove = New Infragistics.Win.Misc.UltraButton
        Me.bnEdit = New Infragistics.Win.Misc.UltraButton
        Me.bnAdd = New Infragistics.Win.Misc.UltraButton
        Me.ViewList = New SoxCommon.FileViewListBox
        Me.ListContextMenu = New System.Windows.Forms.ContextMenu
        Me.EditMenu = New System.Windows.Forms.MenuItem
        Me.RemoveMenu = New System.Windows.Forms.MenuItem
        Me.bnCancel = New Infragistics.Win.Misc.UltraButton
        Me.bnOK = New Infragistics.Win.Misc.UltraButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.bnRemove)
        Me.GroupBox1.Controls.Add(Me.bnEdit)
        Me.GroupBox1.Controls.Add(Me.bnAdd)
        Me.GroupBox1.Controls.Add(Me.ViewList)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(640, 232)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "File View"
        '
        'bnRemove
        '
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Me.bnRemove.Appearance = Appearance1
        Me.bnRemove.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnRemove.Location = New System.Drawing.Point(370, 199)
        Me.bnRemove.Name = "bnRemove"
        Me.bnRemove.Size = New System.Drawing.Size(78, 27)
        Me.bnRemove.TabIndex = 3
        Me.bnRemove.Text = "Remove"
        Me.bnRemove.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnEdit
        '
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Me.bnEdit.Appearance = Appearance2
        Me.bnEdit.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnEdit.Location = New System.Drawing.Point(281, 199)
        Me.bnEdit.Name = "bnEdit"
        Me.bnEdit.Size = New System.Drawing.Size(78, 27)
        Me.bnEdit.TabIndex = 2
        Me.bnEdit.Text = "Edit"
        Me.bnEdit.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnAdd
        '
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        Me.bnAdd.Appearance = Appearance3
        Me.bnAdd.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnAdd.Location = New System.Drawing.Point(192, 199)
        Me.bnAdd.Name = "bnAdd"
        Me.bnAdd.Size = New System.Drawing.Size(78, 27)
        Me.bnAdd.TabIndex = 1
        Me.bnAdd.Text = "Add"
        Me.bnAdd.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ViewList
        '
        Me.ViewList.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ViewList.Location = New System.Drawing.Point(8, 19)
        Me.ViewList.Name = "ViewList"
        Me.ViewList.Size = New System.Drawing.Size(624, 173)
        Me.ViewList.TabIndex = 0
        '
        'ListContextMenu
        '
        Me.ListContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.EditMenu, Me.RemoveMenu})
        '
        'EditMenu
        '
        Me.EditMenu.Index = 0
        Me.EditMenu.Text = "&Edit"
        '
        'RemoveMenu
        '
        Me.RemoveMenu.Index = 1
        Me.RemoveMenu.Text = "&Remove"
        '
        'bnCancel
        '
        Appearance4.Image = Global.FileSure.My.Resources.Resources.Close16x16
        Me.bnCancel.Appearance = Appearance4
        Me.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Location = New System.Drawing.Point(570, 239)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(78, 27)
        Me.bnCancel.TabIndex = 1
        Me.bnCancel.Text = "Cancel"
        Me.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnOK
        '
        Appearance5.Image = Global.FileSure.My.Resources.Resources.OK16x16
        Me.bnOK.Appearance = Appearance5
        Me.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bnOK.Location = New System.Drawing.Point(488, 239)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(78, 27)
        Me.bnOK.TabIndex = 2
        Me.bnOK.Text = "OK"
        Me.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'DefineFileView
        '
        Me.AcceptButton = Me.bnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.bnCancel
        Me.ClientSize = New System.Drawing.Size(656, 270)
        Me.Controls.Add(Me.bnCancel)
        Me.Controls.Add(Me.bnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DefineFileView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Define File View"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
