''' <summary>
''' Lets the user pick items from a list passed to the constructor. Callers may replace the public
''' title and instruction fields before showing the form, because Load copies them and the items
''' into the controls. After OK, m_selectedList holds the chosen strings.
''' </summary>
Public Class MultiSelectListDlg
    Private m_list As List(Of String)
    Public m_instructions As String
    Public m_title As String
    Public m_selectedList As List(Of String)

    Public Sub New(ByVal items As List(Of String))

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_list = items
        m_instructions = "Select the computer that will serve as the rules master for this computer."
        m_title = "Select Master Server"
        m_selectedList = New List(Of String)
    End Sub

    Private Sub PickComputerDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = m_title
        ulInstructions.Text = m_instructions
        For Each item As String In m_list
            lbList.Items.Add(item)
        Next
    End Sub

    Private Sub HandleGreyItems()
        Dim enableOK As Boolean = True
        If lbList.SelectedItem = -1 Then
            enableOK = False
        End If
        bnOK.Enabled = enableOK
    End Sub

    Private Sub bnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click
        ' Cleared first so the result reflects only the most recent OK press, not earlier ones.
        m_selectedList.Clear()
        For Each item As String In lbList.SelectedItems
            m_selectedList.Add(item)
        Next
    End Sub
End Class
