<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResellerAbout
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
        Dim Appearance1 As Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ResellerAbout))
        Appearance1 = New Infragistics.Win.Appearance()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BuildNo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LicensedTo = New System.Windows.Forms.Label()
        Me.bnClose = New Infragistics.Win.Misc.UltraButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblPartnershipInfo = New System.Windows.Forms.Label()
        Me.lblSupportInfo = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lnkLSupportEmail = New System.Windows.Forms.LinkLabel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(405, 256)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblVersion.Location = New System.Drawing.Point(7, 406)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(208, 16)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "FileSure 3.0"
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(7, 422)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Build Number:"
        '
        'BuildNo
        '
        Me.BuildNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BuildNo.Location = New System.Drawing.Point(87, 422)
        Me.BuildNo.Name = "BuildNo"
        Me.BuildNo.Size = New System.Drawing.Size(40, 16)
        Me.BuildNo.TabIndex = 4
        Me.BuildNo.Text = "215"
        Me.BuildNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(7, 439)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(314, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Copyright (c) 2003-2011 Contoso Ltd"
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(7, 463)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Licensed to:"
        '
        'LicensedTo
        '
        Me.LicensedTo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LicensedTo.Location = New System.Drawing.Point(23, 479)
        Me.LicensedTo.Name = "LicensedTo"
        Me.LicensedTo.Size = New System.Drawing.Size(259, 37)
        Me.LicensedTo.TabIndex = 7
        Me.LicensedTo.Text = "Trial Version"
        '
        'bnClose
        '
        Appearance1.Image = My.Resources.Close16x16
        Me.bnClose.Appearance = Appearance1
        Me.bnClose.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Me.bnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bnClose.Location = New System.Drawing.Point(311, 491)
        Me.bnClose.Name = "bnClose"
        Me.bnClose.Size = New System.Drawing.Size(85, 27)
        Me.bnClose.TabIndex = 10
        Me.bnClose.Text = "Close"
        Me.bnClose.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.InitialImage = CType(resources.GetObject("PictureBox2.InitialImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 262)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(140, 140)
        Me.PictureBox2.TabIndex = 12
        Me.PictureBox2.TabStop = False
        '
        'lblPartnershipInfo
        '
        Me.lblPartnershipInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPartnershipInfo.Location = New System.Drawing.Point(146, 278)
        Me.lblPartnershipInfo.Name = "lblPartnershipInfo"
        Me.lblPartnershipInfo.Size = New System.Drawing.Size(250, 33)
        Me.lblPartnershipInfo.TabIndex = 13
        Me.lblPartnershipInfo.Text = "Fabrikam Ltd in partership with Contoso Ltd"
        '
        'lblSupportInfo
        '
        Me.lblSupportInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSupportInfo.Location = New System.Drawing.Point(146, 311)
        Me.lblSupportInfo.Name = "lblSupportInfo"
        Me.lblSupportInfo.Size = New System.Drawing.Size(240, 16)
        Me.lblSupportInfo.TabIndex = 14
        Me.lblSupportInfo.Text = "For support call: 555-010-0199"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(146, 330)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "or email us at: "
        '
        'lnkLSupportEmail
        '
        Me.lnkLSupportEmail.AutoSize = True
        Me.lnkLSupportEmail.Location = New System.Drawing.Point(219, 330)
        Me.lnkLSupportEmail.Name = "lnkLSupportEmail"
        Me.lnkLSupportEmail.Size = New System.Drawing.Size(126, 13)
        Me.lnkLSupportEmail.TabIndex = 16
        Me.lnkLSupportEmail.TabStop = True
        Me.lnkLSupportEmail.Text = "support@fabrikam.example"
        '
        'ResellerAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.bnClose
        Me.ClientSize = New System.Drawing.Size(403, 527)
        Me.Controls.Add(Me.lnkLSupportEmail)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblSupportInfo)
        Me.Controls.Add(Me.lblPartnershipInfo)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.bnClose)
        Me.Controls.Add(Me.LicensedTo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BuildNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ResellerAbout"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About FileSure"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BuildNo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LicensedTo As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblPartnershipInfo As System.Windows.Forms.Label
    Friend WithEvents lblSupportInfo As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lnkLSupportEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents bnClose As Infragistics.Win.Misc.UltraButton
End Class
