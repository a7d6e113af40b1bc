Imports LogicNP.CryptoLicensing
Imports Utility
Imports FileSureCommon
Imports FileSureInterface
Imports FileSureCSharp

Namespace My
Partial Class MyApplication
    Private Sub BeforeStartup() Handles Me.Startup

        ' Check the licensing:
        Dim lic As New FileSureCryptoLicense()
        lic.StorageMode = LicenseStorageMode.ToRegistry ' Use the Windows Registry
        lic.LicenseServiceURL = "https://activation.example/Service.asmx"

        ' Use the Validation Key of your Product to verify
        ' that the license you're loading is YOUR license
        ' and not somebody else's.
        lic.ValidationKey = "<validation-key>"

        Dim bLicensed As Boolean = lic.Load()
        Dim product As String
        If True Then
            Dim userDataHash As Hashtable = lic.ParseUserData("#")
            product = CStr(userDataHash!Product)
        End If

        Dim bSox As Boolean = True
        Select Case product
            Case "Office"
            Case "PCI"
                bSox = False
            Case Else
                bSox = True
        End Select

        ' Holding down the left control key reverses the condition
        If System.Windows.Forms.Control.ModifierKeys = Keys.Control Then
            bSox = Not bSox
        End If

        If bSox Then
            MainForm = My.Forms.SoxConsole
        Else
            MainForm = My.Forms.OfficeSureForm
        End If

    End Sub

    Private Sub MyApplication_UnhandledException( _
            ByVal sender As Object, _
            ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) _
            Handles Me.UnhandledException
        RALRAREXLog.Error(e.Exception)
        My.Application.Log.WriteException(e.Exception, TraceEventType.Critical, "Unhandled Exception.")
    End Sub

End Class
End Namespace
