' The start-up screen both main windows show from a thread of its own while they connect and load.
' StartClose may come from another thread, and before the screen is shown or when it never is.
Public Class Splash
    Inherits System.Windows.Forms.Form

    Private m_owner As Form
    Private m_bClose As Boolean = False
    Friend WithEvents lblProduct As System.Windows.Forms.Label

    Sub New(ByVal owner As Form)
        m_owner = owner
        lblProduct = New System.Windows.Forms.Label
        lblProduct.Dock = DockStyle.Fill
        lblProduct.TextAlign = ContentAlignment.MiddleCenter
        lblProduct.Font = New Font(Me.Font.FontFamily, 14)
        lblProduct.Text = FileSureCommon.FileSureConfiguration.ProductName & Environment.NewLine & "Loading..."
        Me.Controls.Add(lblProduct)
        Me.ClientSize = New System.Drawing.Size(360, 160)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.BackColor = Color.White
    End Sub

    Public Sub StartClose()
        SyncLock Me
            m_bClose = True
            If IsHandleCreated Then
                BeginInvoke(New MethodInvoker(AddressOf Close))
            End If
        End SyncLock
    End Sub

    Private Sub Splash_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        SyncLock Me
            If m_bClose Then
                Close()
            End If
        End SyncLock
    End Sub
End Class
