' The About box shown when no reseller text is set (ResellerAbout shows the reseller's).
Public Class About
    Inherits System.Windows.Forms.Form

    Private m_iFileSureService As FileSureInterface.IFileSureService
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents bnOK As System.Windows.Forms.Button

    Sub New(ByVal iFileSureService As FileSureInterface.IFileSureService)
        m_iFileSureService = iFileSureService

        lblVersion = New System.Windows.Forms.Label
        lblVersion.SetBounds(12, 12, 300, 20)
        lblCompany = New System.Windows.Forms.Label
        lblCompany.SetBounds(12, 36, 300, 20)
        bnOK = New System.Windows.Forms.Button
        bnOK.SetBounds(237, 66, 75, 23)
        bnOK.Text = "OK"
        bnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Controls.AddRange(New Control() {lblVersion, lblCompany, bnOK})
        Me.AcceptButton = bnOK
        Me.ClientSize = New System.Drawing.Size(324, 100)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim astrVersion() As String = Application.ProductVersion.Split("."c)
        Me.Text = "About " & FileSureCommon.FileSureConfiguration.ProductName
        lblVersion.Text = String.Format("{0} {1}.{2} build {3}", FileSureCommon.FileSureConfiguration.ProductName, astrVersion(0), astrVersion(1), astrVersion(2))
        lblCompany.Text = FileSureCommon.FileSureConfiguration.CompanyName
    End Sub
End Class
