' Shows one picture (the filter syntax help images) in a window of its size.
Public Class ViewPictureDlg
    Inherits System.Windows.Forms.Form

    Friend WithEvents pbPicture As System.Windows.Forms.PictureBox

    Sub New(ByVal picture As Image)
        pbPicture = New System.Windows.Forms.PictureBox
        pbPicture.Dock = DockStyle.Fill
        pbPicture.SizeMode = PictureBoxSizeMode.CenterImage
        pbPicture.Image = picture
        Me.Controls.Add(pbPicture)
        ' With no picture the form keeps its default client size; otherwise the client area
        ' matches the image exactly, so CenterImage shows it uncropped.
        If picture IsNot Nothing Then
            Me.ClientSize = picture.Size
        End If
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = FormStartPosition.CenterParent
        ' KeyPreview lets the form's KeyDown see keys first, whatever control has focus, so any
        ' key closes the window, as a click on the picture does.
        Me.KeyPreview = True
    End Sub

    Private Sub pbPicture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbPicture.Click
        Me.Close()
    End Sub

    Private Sub ViewPictureDlg_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Me.Close()
    End Sub
End Class
