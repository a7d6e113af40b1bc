#Region " Option Statements "
' // Force explicit variable declaration. This forces the developer to declare the 
' // type of variable that they want to use BEFORE trying to put a value in that
' // variable. This helps reduce runtime bugs
Option Explicit On
' // Use to control how string comparisons are made. When set to Text, string comparisons 
' // are done on the basis of a case-insensitive text sort order determined by your 
' // application's current culture. When set to Binary, string comparisons are based 
' // on a sort order derived from the internal binary representations of the characters. 
Option Compare Binary
#End Region

Public Class ResellerAbout
    Private m_iFileSureService As FileSureInterface.IFileSureService

    Sub New(ByVal iFileSureService As FileSureInterface.IFileSureService)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_iFileSureService = iFileSureService
    End Sub
    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim iCryptoLicense As New FileSureCommon.FileSureCryptoLicense()
        Dim bRet As Boolean
        Dim iEvaluationDaysLeft As Integer
        Dim bEvaluationLicense As Boolean

        iCryptoLicense.StorageMode = CType(2, LogicNP.CryptoLicensing.LicenseStorageMode)
        iCryptoLicense.LicenseServiceURL = "https://activation.contoso.example/Service.asmx"
        iCryptoLicense.ValidationKey = "<ValidationKey>"
        bRet = iCryptoLicense.Load()

        'get a flag that indicates whether we are loading an evaluation license
        bEvaluationLicense = iCryptoLicense.IsEvaluationLicense()
        If bEvaluationLicense Then
            'If we are loading an evaluation license. This will return a value > 0 if the total number 
            'of evaluation days have already not been exeeded. Note that even if the evaluation period has 
            'expired Load() will return true, but IsValid() will return false 
            iEvaluationDaysLeft = iCryptoLicense.RemainingUsageDays
        End If

        If bEvaluationLicense Then
            ' The days left are only set for evaluation licenses, so they are always read from the
            ' license here.
            LicensedTo.Text = "Trial Version. " + iEvaluationDaysLeft.ToString + " days left in trial."
        Else
            ' A key missing from the user data reads as Nothing, which Convert turns into an empty
            ' string or 0.
            Dim iUserData As Hashtable = iCryptoLicense.ParseUserData("#")
            Dim strCompanyName As String = Convert.ToString(iUserData.Item("CompanyName"))
            Dim strContactName As String = Convert.ToString(iUserData.Item("ContactName"))
            Dim strContactEmail As String = Convert.ToString(iUserData.Item("ContactEmail"))
            Dim iServers As Integer = Convert.ToInt32(iUserData.Item("Servers"))
            Dim iWorkstations As Integer = Convert.ToInt32(iUserData.Item("Workstations"))
            ' it should be noted here that the decimal value is converted
            ' using US standards. Thus the System.Globalization.CultureInfo("en-US"). This was
            ' necessary as the conversion was being done using the Irish 
            ' standard, which produced an error (CTO)
            Dim dblMaxVersion As Decimal = Convert.ToDecimal(iUserData.Item("MaxVersion"), New System.Globalization.CultureInfo("en-US"))

            If iCryptoLicense.HasDateExpires = True Then
                ' this is a "dat limited Version.
                LicensedTo.Text = strCompanyName + ". License expires on " + iCryptoLicense.DateExpires.ToString
            Else
                ' this is a standard non dtae limited version
                LicensedTo.Text = strCompanyName
            End If

        End If

        'Split the Version
        Dim astrVersion() As String = Application.ProductVersion.Split("."c)

        'This will display FileSure 2.9 85
        lblVersion.Text = String.Format("{0} {1}.{2}", FileSureCommon.FileSureConfiguration.ProductName, astrVersion(0), astrVersion(1))
        BuildNo.Text = astrVersion(2)

        ' These reseller values replace the designer's sample text and logo each time the form
        ' loads.
        PictureBox2.Image = FileSureCommon.FileSureConfiguration.AboutLogoImage
        lblPartnershipInfo.Text = FileSureCommon.FileSureConfiguration.PartnershipText
        lblSupportInfo.Text = FileSureCommon.FileSureConfiguration.SupportInfo
        lnkLSupportEmail.Text = FileSureCommon.FileSureConfiguration.SupportEmail


    End Sub
    Private Sub Purchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim strEllavikPurchaseURL As String = FileSureCommon.FileSureConfiguration.OrderOnLine
        Process.Start(strEllavikPurchaseURL)

    End Sub
    ''' <summary>
    ''' Returns False only when Process.Start throws.
    ''' </summary>
    Function OpenEmail(ByVal EmailAddress As String, Optional ByVal Subject As String = "", Optional ByVal Body As String = "") As Boolean
        Dim strURL As String
        OpenEmail = True
        strURL = EmailAddress
        ' Left returns the whole string when it is shorter than 7 characters, and LCase makes the
        ' check ignore case, so "MAILTO:" is not prefixed twice.
        If LCase(Strings.Left(strURL, 7)) <> "mailto:" Then
            strURL = "mailto:" & strURL
        End If
        If Subject <> "" Then
            strURL = strURL & "?subject=" & Subject
        End If
        If Body <> "" Then
            ' The first query field takes "?" and any later one "&", e.g. subject "FileSure" and
            ' body "Hi" give "mailto:a@b?subject=FileSure&body=Hi".
            strURL = strURL & IIf(Subject = "", "?", "&")
            strURL = strURL & "body=" & Body
        End If
        ' A failure to start the mail handler returns False instead of throwing; the link handler
        ' ignores the result.
        Try
            Process.Start(strURL)
        Catch
            OpenEmail = False
        End Try
    End Function

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLSupportEmail.LinkClicked
        OpenEmail(lnkLSupportEmail.Text, "FileSure")
    End Sub

End Class
