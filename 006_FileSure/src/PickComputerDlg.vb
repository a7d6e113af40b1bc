''' <summary>
''' Shows the computer names passed to the constructor in a list and preselects m_currentMachine
''' when it matches an entry exactly. The caller can set m_title and m_description before showing
''' the dialog, then read the chosen name from m_currentMachine after OK or a double-click.
''' </summary>
Public Class PickComputerDlg
    Public m_currentMachine As String
    Private m_computerList As List(Of String)
    Public m_title As String = "Select Master Server"
    Public m_description As String = "Select the computer that will serve as the rules master for this computer."

    Public Sub New(ByVal computers As List(Of String))
        InitializeComponent()
        m_computerList = computers
    End Sub

    Private Sub PickComputerDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = m_title
        Me.ulDescription.Text = m_description

        For Each item As String In m_computerList
            Me.lbComputers.Items.Add(item)
        Next

        'Now set the current item
        Dim index As Integer = Me.lbComputers.FindStringExact(m_currentMachine)
        If (index <> ListBox.NoMatches) Then Me.lbComputers.SetSelected(index, True)
    End Sub

    Private Sub HandleGreyItems()
        Dim enableOK As Boolean = True

        If (Me.lbComputers.SelectedItem = -1) Then enableOK = False
        Me.bnOK.Enabled = enableOK
    End Sub

    Private Sub bnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click
        m_currentMachine = Me.lbComputers.SelectedItem
    End Sub

    Private Sub lbComputers_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbComputers.MouseDoubleClick
        ' With nothing selected, the dialog stays open.
        If (Me.lbComputers.SelectedItem Is Nothing) Then Exit Sub
        m_currentMachine = Me.lbComputers.SelectedItem
        ' Lets the ShowDialog caller treat a double-click like pressing OK.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
