' The About box shown when no reseller text is set (ResellerAbout shows the reseller's): the version,
' the company and the state of the licence.
Public Class About
    Inherits System.Windows.Forms.Form

    Private m_iFileSureService As FileSureInterface.IFileSureService
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblLicense As System.Windows.Forms.Label
    Friend WithEvents bnOK As System.Windows.Forms.Button

    ''' <summary>
    ''' Builds every control in code and only stores the service. The labels stay empty until the
    ''' Load handler fills them.
    ''' </summary>
    Sub New(ByVal iFileSureService As FileSureInterface.IFileSureService)
        m_iFileSureService = iFileSureService

        lblVersion = New System.Windows.Forms.Label
        lblVersion.SetBounds(12, 12, 300, 20)
        lblCompany = New System.Windows.Forms.Label
        lblCompany.SetBounds(12, 36, 300, 20)
        lblLicense = New System.Windows.Forms.Label
        lblLicense.SetBounds(12, 60, 300, 20)
        bnOK = New System.Windows.Forms.Button
        bnOK.SetBounds(237, 90, 75, 23)
        bnOK.Text = "OK"
        ' Setting DialogResult on the button makes a click close a modal ShowDialog with OK, with
        ' no click handler needed.
        bnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Controls.AddRange(New Control() {lblVersion, lblCompany, lblLicense, bnOK})
        ' Pressing Enter anywhere in the box also triggers OK.
        Me.AcceptButton = bnOK
        Me.ClientSize = New System.Drawing.Size(324, 124)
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

        ' The licence is loaded as Help > Register loads it.
        Dim license As New FileSureCommon.FileSureCryptoLicense()
        license.StorageMode = CType(2, LogicNP.CryptoLicensing.LicenseStorageMode)
        license.ValidationKey = "YOUR_VALIDATION_KEY"
        license.Load()
        ' The trial check comes first, so a trial licence shows its remaining days whatever its
        ' Status. Only licences that are not trials reach the validity test.
        If license.IsEvaluationLicense() Then
            lblLicense.Text = "Trial Version. " & license.RemainingUsageDays.ToString() & " days left in trial."
        ElseIf license.Status <> LogicNP.CryptoLicensing.LicenseStatus.Valid Then
            lblLicense.Text = "The license is not valid: " & license.Status.ToString()
        Else
            ' Convert.ToString turns a Nothing entry into an empty string, so a missing company
            ' value shows just "Licensed to ".
            lblLicense.Text = "Licensed to " & Convert.ToString(license.ParseUserData("#").Item("CompanyName"))
        End If
    End Sub
End Class
