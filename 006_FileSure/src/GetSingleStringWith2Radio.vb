''' <summary>
''' Prompts for one non-blank string: OK closes the dialog only when the edit box holds more than
''' whitespace; otherwise it warns and refocuses the box, which also takes focus whenever the form
''' is activated.
''' </summary>
Public Class GetSingleStringWith2Radio

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click
        If EditString.Text.Trim.Length = 0 Then
            MessageBox.Show("Blank strings are not allowed.  Please try again")
            EditString.Focus()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub GetSingleStringWith2Radio_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        EditString.Focus()
    End Sub
End Class
