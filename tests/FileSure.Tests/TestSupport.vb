Imports System.IO
Imports System.Reflection
Imports FileSureCommon
Imports FileSureInterface
Imports Microsoft.Win32

''' <summary>What the console's test classes share: the service link, the product's settings, the forms' controls.</summary>
Public Module TestSupport

    Public Function Connect() As IFileSureService
        Dim err As String = ""
        Return Helper.ConnectToService("127.0.0.1", err)
    End Function

    ''' <summary>The product's settings of those names as they are (Nothing for one not set), for PutBackSettings.</summary>
    Public Function KeepSettings(ByVal names() As String) As Dictionary(Of String, Object)
        Using key As RegistryKey = FileSureConfiguration.GetFileSureKey()
            Return names.ToDictionary(Function(name) name, Function(name) key.GetValue(name))
        End Using
    End Function

    Public Sub PutBackSettings(ByVal settings As Dictionary(Of String, Object))
        Using key As RegistryKey = FileSureConfiguration.GetFileSureKey()
            For Each setting In settings
                If setting.Value Is Nothing Then
                    key.DeleteValue(setting.Key, False)
                Else
                    key.SetValue(setting.Key, setting.Value)
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Runs a modal loop of the test's own, which takes a quit that an Application.Exit of an earlier
    ''' test left for the thread's next modal loop (under Mono it would end the test's first dialog at once).
    ''' </summary>
    Public Sub TakeLeftQuit()
        Using form As New Form With {.ShowInTaskbar = False}, closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub() form.Close()
            closer.Start()
            form.ShowDialog()
        End Using
    End Sub

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    Public Function Find(ByVal parent As Control, ByVal name As String) As Control
        Return parent.Controls.Find(name, True)(0)
    End Function

    Public Iterator Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each grandChild As Control In AllControls(child)
                Yield grandChild
            Next
        Next
    End Function

    ''' <summary>Waits for the end of the program's threads of that name (Mono names the system's threads after them).</summary>
    Public Sub WaitForThreads(ByVal name As String)
        Dim giveUp As DateTime = DateTime.Now.AddSeconds(30)
        While DateTime.Now < giveUp AndAlso Directory.GetDirectories("/proc/self/task").Any(Function(t) File.Exists(Path.Combine(t, "comm")) AndAlso name.StartsWith(File.ReadAllText(Path.Combine(t, "comm")).Trim()))
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>The message of a MessageBox window (Mono draws it from a field of its form).</summary>
    Public Function MessageText(ByVal box As Form) As String
        Dim field As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field Is Nothing, box.Text, CStr(field.GetValue(box)))
    End Function

    ''' <summary>Types the path as the file name of Mono's file dialog (a form with a file-name combo box) and presses its button.</summary>
    Public Sub FillFileDialog(ByVal dlg As Form, ByVal path As String, ByVal button As String)
        AllControls(dlg).OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
        AllControls(dlg).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
    End Sub

End Module
