''' <summary>
''' Shared helpers for a Windows Forms application. It declares kernel32 named-pipe functions that
''' CReadPipe uses as a pipe client, either polling on demand or filling a synchronized queue from a
''' background thread. It provides owner-drawn list controls whose visible rows are tied by index to
''' separate data (ItemImageNo, viewFilters). A grid and a list view keep column widths in registry
''' subkeys named after each control. Standalone routines export a DataTable to delimited text or
''' XML, match strings against wildcard or regex filters, and make names unique with a "Copy of "
''' prefix.
''' </summary>
Public Module GlobalFuncs
    'Pipe constants
    Public Const FILE_ATTRIBUTE_NORMAL As Short = &H80
    Public Const FILE_FLAG_NO_BUFFERING = &H20000000
    ''' <summary>
    ''' A hex literal is an Integer, so this high-bit value is stored as -2147483648.
    ''' </summary>
    Public Const FILE_FLAG_WRITE_THROUGH As Integer = &H80000000

    Public Const PIPE_ACCESS_DUPLEX As Short = &H3
    Public Const PIPE_ACCESS_INBOUND As Short = &H1
    Public Const PIPE_ACCESS_OUTBOUND As Short = &H2
    Public Const PIPE_READMODE_MESSAGE As Short = &H2
    Public Const PIPE_TYPE_MESSAGE As Short = &H4
    Public Const PIPE_WAIT As Short = &H0
    Public Const INVALID_HANDLE_VALUE As Short = -1
    Private Const GENERIC_READ As Long = &H80000000
    Private Const GENERIC_WRITE As Long = &H40000000
    ''' <summary>
    ''' FILE_SHARE_READ and OPEN_EXISTING are narrowed from Long to Integer when CheckForMessages
    ''' passes them to CreateFile.
    ''' </summary>
    Private Const FILE_SHARE_READ As Long = &H1
    Private Const FILE_SHARE_WRITE As Long = &H2
    Private Const OPEN_EXISTING As Long = 3

    'Pipe functions
    Public Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, _
            ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, _
            ByVal lpSecurityAttributes As IntPtr, ByVal dwCreationDisposition As Integer, _
            ByVal dwFlagsAndAttributesas As Integer, ByVal hTemplateFileas As Integer) As Integer

    ''' <summary>
    ''' CReadPipe does not call this; it connects as a client through WaitNamedPipe and CreateFile.
    ''' </summary>
    Public Declare Function CreateNamedPipe Lib "kernel32" _
     Alias "CreateNamedPipeA" (ByVal lpName As String, _
     ByVal dwOpenMode As Integer, _
     ByVal dwPipeMode As Integer, _
     ByVal nMaxInstances As Integer, _
     ByVal nOutBufferSize As Integer, _
     ByVal nInBufferSize As Integer, _
     ByVal nDefaultTimeOut As Integer, _
     ByVal lpSecurityAttributes As IntPtr) As Integer

    ''' <summary>
    ''' Handles are declared as Integer throughout, and callers here pass 0 for lpOverlapped, so
    ''' every pipe call is synchronous.
    ''' </summary>
    Public Declare Function ConnectNamedPipe Lib "kernel32" _
    (ByVal hNamedPipe As Integer, _
    ByVal lpOverlapped As Integer) As Integer

    Public Declare Function DisconnectNamedPipe Lib "kernel32" _
    (ByVal hNamedPipe As Integer) As Integer


    Public Declare Function WriteFile Lib "kernel32" _
        (ByVal hFile As Integer, _
         ByRef lpBuffer As Byte(), _
         ByVal nNumberOfBytesToWrite As Integer, _
         ByRef lpNumberOfBytesWritten As Integer, _
         ByVal lpOverlapped As Integer) As Integer


    ''' <summary>
    ''' This ReadFile overload reads into one Integer, which ReadPipeString uses for its 4-byte
    ''' length prefix. The Byte overload below passes a reference to a single array element, so the
    ''' bytes that are read land in Buffer starting at that element.
    ''' </summary>
    Public Declare Function ReadFile Lib "kernel32" _
      (ByVal hFile As Integer, _
       ByRef lpBuffer As Integer, _
        ByVal nNumberOfBytesToRead As Integer, _
        ByRef lpNumberOfBytesRead As Integer, _
        ByVal lpOverlapped As Integer) As Integer

    Public Declare Function ReadFile Lib "kernel32" _
       (ByVal hFile As Integer, _
        ByRef lpBuffer As Byte, _
         ByVal nNumberOfBytesToRead As Integer, _
         ByRef lpNumberOfBytesRead As Integer, _
         ByVal lpOverlapped As Integer) As Integer

    Public Declare Function FlushFileBuffers Lib "kernel32" _
     (ByVal hFile As Integer) As Integer

    Public Declare Function CloseHandle Lib "kernel32" _
      (ByVal hObject As Integer) As Integer

    ''' <summary>
    ''' Each call site here reads this right after the kernel32 call whose failure it reports,
    ''' before any other call can change the code.
    ''' </summary>
    Public Declare Function GetLastError Lib "kernel32" () As Integer

    Public Declare Function CallNamedPipe Lib "kernel32" _
    Alias "CallNamedPipeA" _
    (ByVal lpNamedPipeName As String, _
     ByRef lpInBuffer As Integer, _
     ByVal nInBufferSize As Integer, _
     ByRef lpOutBuffer As Byte, _
     ByVal nOutBufferSize As Integer, _
     ByRef lpBytesRead As Integer, _
     ByVal nTimeOut As Integer) As Integer

    ''' <summary>
    ''' CheckForMessages calls this with a 100 ms timeout to test whether a server instance can be
    ''' opened before calling CreateFile.
    ''' </summary>
    Public Declare Function WaitNamedPipe Lib "kernel32" _
            Alias "WaitNamedPipeA" _
        (ByVal lpNamedPipeName As String, _
         ByVal nTimeOut As Integer) As Integer

    ''' <summary>
    ''' CheckForMessages passes Buffer(0) and BUFFSIZE, so peeked bytes are copied into Buffer
    ''' without being consumed; only bAvail, the total bytes waiting, is used afterwards.
    ''' </summary>
    Public Declare Function PeekNamedPipe Lib "kernel32" _
        (ByVal hNamedPipe As Integer, _
         ByRef lpBuffer As Byte, _
         ByVal nBufferSize As Integer, _
         ByRef lpBytesRead As Integer, _
         ByRef lpTotalBytesAvail As Integer, _
         ByRef lpBytesLeftThisMessage As Integer) As Integer

    'message function
    Public Declare Auto Function SendMessage Lib "user32.dll" _
        (ByVal handle As Integer, ByVal messg As Integer, _
        ByVal wparam As Integer, ByVal lparam As Integer) As Integer

    ''' <summary>
    ''' Client-side reader for one named pipe. The handle opens lazily in CheckForMessages and drops
    ''' back to 0 when a peek fails, so the next poll reconnects. Callers either call GetMessages,
    ''' which polls on the calling thread, or call StartBackgroundThread first, after which
    ''' GetMessages only drains the queue. Close stops that thread before it closes the handle.
    ''' </summary>
    Public Class CReadPipe
        Dim m_backgroundThread As System.Threading.Thread
        ''' <summary>
        ''' Set by Close and checked by LoadMessagesFromPipe once per pass, so the thread notices it
        ''' after at most one CheckForMessages call and one 500 ms sleep.
        ''' </summary>
        Dim m_stopBackgroundThread As Boolean
        Dim m_pipeName As String
        ''' <summary>
        ''' 0 means not connected; the read and peek paths treat any positive value as an open
        ''' handle.
        ''' </summary>
        Dim m_pHandle As Integer
        Private Const BUFFSIZE As Short = 4096
        ''' <summary>
        ''' The bound 4096 gives 4097 bytes. The array is shared by PeekNamedPipe and ReadFile, so a
        ''' peek leaves message bytes in it that the following read can see.
        ''' </summary>
        Dim Buffer(BUFFSIZE) As Byte
        ''' <summary>
        ''' The synchronized wrapper lets the background thread Enqueue while another thread calls
        ''' Count and Dequeue.
        ''' </summary>
        Dim m_backgroundMessages As Queue

        ''' <summary>
        ''' Only records the name; no pipe is opened until the first CheckForMessages call.
        ''' </summary>
        Public Sub New(ByVal pipename As String)
            m_pipeName = pipename
            m_stopBackgroundThread = False
            m_backgroundMessages = Queue.Synchronized(New Queue)
        End Sub

        ''' <summary>
        ''' Gives the background loop about one second to see the stop flag (ten rounds of a 100 ms
        ''' sleep plus a 1 ms Join), then aborts it. The handle is closed only after that, and
        ''' CloseHandle runs even when no thread was started or no handle is open.
        ''' </summary>
        Public Sub Close()
            If m_backgroundThread IsNot Nothing Then
                m_stopBackgroundThread = True
                Dim i As Integer = 0
                ' And evaluates both sides; the loop ends as soon as the thread has exited or
                ' after the tenth pass.
                Do While m_backgroundThread.IsAlive And i < 10
                    System.Threading.Thread.Sleep(100)
                    m_backgroundThread.Join(1)
                    i += 1
                Loop
                If m_backgroundThread.IsAlive Then
                    m_backgroundThread.Abort()
                End If
            End If
            Dim res = CloseHandle(m_pHandle)
        End Sub

        ''' <summary>
        ''' Reads one message. The first ReadFile puts a 4-byte length prefix into lth, and its
        ''' return value res picks how the body is read. A nonzero res, or a length above 1000, uses
        ''' a loop of two-byte reads; a zero res reads the rest of the message using lth. Only
        ''' called by CheckForMessages after a successful peek found data, so m_pHandle is positive
        ''' on entry.
        ''' </summary>
        Private Function ReadPipeString() As String
            Dim i As Integer
            Dim res As Integer
            Dim bErrorCode As Integer
            Dim bDone As Integer
            Dim msg As String
            Dim lth As Integer
            msg = ""
            If m_pHandle > 0 Then
                ' bDone receives how many prefix bytes were actually read; the Else branch uses it
                ' as the offset for the rest of the body.
                res = ReadFile(m_pHandle, lth, 4, bDone, 0)
                ' A length above 1000 is not used to size a read; the same two-byte loop as below
                ' collects characters until the message ends.
                If lth > 1000 Then
                    bErrorCode = 234 ' ERROR_MORE_DATA
                    ' Each pass reads 2 bytes into Buffer(0) and keeps only Buffer(0). The loop
                    ' repeats only while ReadFile fails with ERROR_MORE_DATA, so a successful read
                    ' appends its last character and stops, and any other error also stops.
                    ' Example: remaining bytes "O",0,"K",0 give one failing read that adds "O",
                    ' then a succeeding read that adds "K", so the result is "OK".
                    Do While bErrorCode = 234
                        Dim c As Char
                        Dim nBytesToRead As Integer = 2
                        res = ReadFile(m_pHandle, Buffer(0), nBytesToRead, bDone, 0)
                        If res = 0 Then
                            bErrorCode = GetLastError()
                        Else
                            bErrorCode = 0
                        End If
                        ' Convert.ToChar on a byte yields character codes 0 to 255, so each
                        ' two-byte unit contributes only its first byte.
                        c = Convert.ToChar(Buffer(0))
                        msg = msg + c
                    Loop
                    Return msg
                End If
                If res > 0 Then
                    bErrorCode = 234 ' ERROR_MORE_DATA
                    Do While bErrorCode = 234
                        Dim c As Char
                        Dim nBytesToRead As Integer = 2
                        res = ReadFile(m_pHandle, Buffer(0), nBytesToRead, bDone, 0)
                        If res = 0 Then
                            bErrorCode = GetLastError()
                        Else
                            bErrorCode = 0
                        End If
                        c = Convert.ToChar(Buffer(0))
                        msg = msg + c
                    Loop
                    Return msg
                Else
                    bErrorCode = GetLastError()
                    ' Reads lth - bDone bytes into Buffer at offset bDone, so body bytes sit at
                    ' their offsets within the message, and bDone is then overwritten with the new
                    ' count. Buffer(0) to Buffer(bDone - 1) are not written by this read; they
                    ' still hold what PeekNamedPipe copied in.
                    If bDone <> lth Then
                        res = ReadFile(m_pHandle, Buffer(bDone), (lth - bDone), bDone, 0)
                    End If
                    If res > 0 Then
                        ' Takes every even-indexed byte from 0 to lth - 1 as one character.
                        ' Example: lth = 10 reads Buffer(0), (2), (4), (6) and (8), giving five
                        ' characters.
                        For i = 0 To lth - 1 Step 2
                            If i < lth Then
                                msg = msg + Chr(Buffer(i))
                            End If
                        Next
                        Return msg
                    Else
                        ' The returned text is "Error " followed by the Win32 code; callers see a
                        ' non-empty string and queue or return it like any other message.
                        bDone = GetLastError()
                        Return "Error " & bDone.ToString
                    End If
                End If
            Else
                If msg < 10 Then
                    bDone = 0
                End If
                Return msg
            End If
        End Function
        ''' <summary>
        ''' Returns the next message, or an empty string when none can be read. A live handle is
        ''' peeked and read if bytes are waiting. A failed peek closes and clears the handle; a
        ''' cleared handle then gets one connection attempt through WaitNamedPipe and CreateFile,
        ''' after which the loop peeks again. The call exits empty when a live handle has nothing
        ''' waiting, when no instance answers within 100 ms, or when opening fails.
        ''' </summary>
        Function CheckForMessages() As String
            Dim res As Integer
            Dim bDone As Integer
            Dim bAvail As Integer
            Dim bRemaining As Integer
            Dim msg As String

            msg = ""
            While True
                If m_pHandle > 0 Then
                    ' Peeking does not remove data, so ReadPipeString still sees the whole message
                    ' afterwards.
                    res = PeekNamedPipe(m_pHandle, Buffer(0), BUFFSIZE, bDone, bAvail, bRemaining)
                    If res <> 0 Then
                        If bAvail > 0 Then
                            msg = ReadPipeString()
                            Return msg
                        End If
                    Else
                        ' A failed peek is treated as a lost connection; clearing m_pHandle sends
                        ' the code below into a reconnect attempt within this same call.
                        res = GetLastError()
                        res = CloseHandle(m_pHandle)
                        m_pHandle = 0
                    End If
                End If
                If m_pHandle = 0 Then
                    ' Zero means no instance became available within 100 ms, which ends this poll
                    ' with an empty result.
                    If WaitNamedPipe(m_pipeName, 100) > 0 Then
                        ' OPEN_EXISTING means the client never creates the pipe; it only opens an
                        ' instance a server already has waiting.
                        m_pHandle = CreateFile(m_pipeName, FILE_FLAG_WRITE_THROUGH, FILE_SHARE_READ, IntPtr.Zero, OPEN_EXISTING, FILE_ATTRIBUTE_NORMAL, 0)
                        ' The failure value -1 is turned back into 0 so the next poll retries the
                        ' connection.
                        If m_pHandle = INVALID_HANDLE_VALUE Then
                            m_pHandle = 0
                            Exit While
                        End If
                    Else
                        Exit While 'break out of loop
                    End If
                Else
                    ' Reached with a live handle whose peek showed no bytes, so there is nothing
                    ' to read yet.
                    Exit While 'break out of loop
                End If
            End While
            Return ""
        End Function
        ''' <summary>
        ''' Both loops run from 0 to maxMessages inclusive, so up to maxMessages + 1 messages come
        ''' back; for example, 5 allows 6. Once a background thread exists, this only drains the
        ''' queue and never touches the handle, so the pipe is polled from one thread. Without one,
        ''' it polls directly and stops at the first empty result.
        ''' </summary>
        Function GetMessages(ByVal maxMessages As Integer) As ArrayList
            Dim i As Integer
            Dim msg As String
            Dim getMsg As String
            Dim msgList As New ArrayList

            If m_backgroundThread IsNot Nothing Then
                For i = 0 To maxMessages
                    If m_backgroundMessages.Count > 0 Then
                        getMsg = m_backgroundMessages.Dequeue
                        msgList.Add(getMsg)
                    Else
                        Return msgList
                    End If
                Next
                Return msgList
            End If

            For i = 0 To maxMessages
                msg = CheckForMessages()
                If msg.Length = 0 Then
                    Return msgList
                Else
                    msgList.Add(msg)
                End If
            Next
            Return msgList
        End Function
        ''' <summary>
        ''' Background thread body. It sleeps 500 ms only after an empty poll and loops at once
        ''' after a message, so queued bursts are drained quickly. Each poll can also block up to
        ''' 100 ms in WaitNamedPipe.
        ''' </summary>
        Private Sub LoadMessagesFromPipe()
            Dim nextMsg As String
            While Not m_stopBackgroundThread
                nextMsg = CheckForMessages()
                If nextMsg.Length = 0 Then
                    System.Threading.Thread.Sleep(500)
                Else
                    m_backgroundMessages.Enqueue(nextMsg)
                End If
            End While
        End Sub
        ''' <summary>
        ''' Setting m_backgroundThread switches GetMessages to queue mode and lets Close stop the
        ''' thread. IsBackground stays False, so this foreground thread keeps the process running
        ''' until Close ends it.
        ''' </summary>
        Sub StartBackgroundThread()
            m_backgroundThread = New System.Threading.Thread(AddressOf LoadMessagesFromPipe)
            m_backgroundThread.Name = "LoadMessagesFromPipe"
            m_backgroundThread.Start()
        End Sub
    End Class


    ''' <summary>
    ''' Owner-drawn checked list box. Each row shows a check-state image (Images index 0 when
    ''' unchecked, 1 when checked), then a per-row icon chosen by ItemImageNo at the same index,
    ''' then the text. ItemImageNo is a fixed array and is not kept in step with Items by this
    ''' class.
    ''' </summary>
    Public Class CheckedImageListBox
        Inherits CheckedListBox


        Public Images As New ImageList  ' Holds images to display
        ''' <summary>
        ''' The bound 100 gives slots for item indexes 0 to 100; the constructor sets each one to
        ''' image 2.
        ''' </summary>
        Public ItemImageNo(100) As Short
        Public Sub New()
            MyBase.New()
            Me.DrawMode = Windows.Forms.DrawMode.OwnerDrawFixed
            For ii As Short = 0 To 100
                ItemImageNo(ii) = 2
            Next
        End Sub
        ''' <summary>
        ''' Layout uses fixed 16-pixel steps: check image at Left, icon at Left + 16, text at Left +
        ''' ImageSize.Width + 16, background filled from Left + 32. With 16x16 images, text and fill
        ''' both start at Left + 32.
        ''' </summary>
        Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
            e.DrawFocusRectangle()

            ' While the image list is empty, only the focus rectangle is drawn, not even the text.
            If Me.Images.Images.Count = 0 Then
                Exit Sub
            End If

            Dim size1 As New Size
            Dim rect1 As New Rectangle

            size1 = Images.ImageSize  ' Retrieve image size
            rect1 = e.Bounds          ' Retrieve the bounds of one box

            ' WinForms can call this with index -1, for example when the list is empty but
            ' focused.
            If e.Index < 0 Then
                Exit Sub
            End If
            ' Items are converted implicitly to String, so items are expected to be strings.
            Dim txt As String = Me.Items.Item(e.Index)

            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                e.Graphics.FillRectangle(New SolidBrush(SystemColors.ActiveCaption), rect1.Left + 32, rect1.Top, rect1.Right, rect1.Height)
            Else
                e.Graphics.FillRectangle(New SolidBrush(Color.White), rect1.Left + 32, rect1.Top, rect1.Right, rect1.Height)
            End If
            If Not Me.GetItemChecked(e.Index) Then
                Me.Images.Draw(e.Graphics, rect1.Left, rect1.Top, 0) 'unchecked
                Me.Images.Draw(e.Graphics, rect1.Left + 16, rect1.Top, ItemImageNo(e.Index))
                e.Graphics.DrawString(txt, e.Font, _
                     New SolidBrush(e.ForeColor), _
                     rect1.Left + size1.Width + 16, rect1.Top + 1)
            Else
                Me.Images.Draw(e.Graphics, rect1.Left, rect1.Top, 1) 'checked
                Me.Images.Draw(e.Graphics, rect1.Left + 16, rect1.Top, ItemImageNo(e.Index))
                e.Graphics.DrawString(txt, e.Font, _
                     New SolidBrush(e.ForeColor), _
                     rect1.Left + size1.Width + 16, rect1.Top + 1)

            End If
        End Sub
        ''' <summary>
        ''' A row matches only when both its text (VB = comparison) and its icon number match, so
        ''' the same name can appear once per icon. Returns the first match, or -1.
        ''' </summary>
        Public Function FindStringAndImageNo(ByVal name As String, ByVal imageNo As Short) As Short
            Dim i As Short, item As String
            For i = 0 To Items.Count - 1
                item = CType(Items.Item(i), String)
                If item = name AndAlso ItemImageNo(i) = imageNo Then
                    Return i
                End If
            Next
            Return -1
        End Function
    End Class

    ''' <summary>
    ''' Filters single keystrokes only. Each allowed character is accepted at any position and any
    ''' number of times, and pasted text does not go through OnKeyPress, so IntValue and
    ''' DecimalValue parse whatever text ends up in the box.
    ''' </summary>
    Public Class NumericTextBox
        Inherits Windows.Forms.TextBox

        Private SpaceOK As Boolean = False

        ''' <summary>
        ''' The base call raises KeyPress to handlers first; setting Handled afterwards still stops
        ''' the TextBox from inserting the character.
        ''' </summary>
        Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim sDecimal As String
            Dim sGroup As String
            Dim keyInput As String
            Dim sNeg As String
            Dim nfo As System.Globalization.NumberFormatInfo = _
                System.Globalization.CultureInfo.CurrentCulture.NumberFormat
            ' These are the current culture's strings, while keyInput is one character, so a
            ' separator or sign longer than one character never matches and its key is rejected.
            sDecimal = nfo.NumberDecimalSeparator
            sGroup = nfo.NumberGroupSeparator
            sNeg = nfo.NegativeSign
            keyInput = e.KeyChar.ToString()
            If Char.IsDigit(e.KeyChar) Then 'Digits are OK
            ElseIf keyInput.Equals(sDecimal) Then  '  Decimal separator is OK
            ElseIf keyInput.Equals(sGroup) Then  '  Grouping separator is OK
            ElseIf keyInput.Equals(sNeg) Then   'Minus sign is OK
            ElseIf e.KeyChar = vbBack Then  'Backspace key is OK
            ElseIf SpaceOK AndAlso e.KeyChar = " "c Then
                ' Space is OK depending upon property.
            Else
                ' Consume this invalid key.
                e.Handled = True
            End If
        End Sub
        ''' <summary>
        ''' Empty text reads as 0. Int32.Parse uses integer style, so text that includes a group or
        ''' decimal separator (both allowed by the key filter) throws FormatException.
        ''' </summary>
        Public ReadOnly Property IntValue() As Integer
            Get
                If String.IsNullOrEmpty(Me.Text) Then
                    Return 0
                Else
                    Return Int32.Parse(Me.Text)
                End If
            End Get
        End Property

        ''' <summary>
        ''' Empty text reads as 0. Decimal.Parse uses number style, so with a culture using "," and
        ''' "." a text like "1,234.5" parses to 1234.5.
        ''' </summary>
        Public ReadOnly Property DecimalValue() As Decimal
            Get
                ' You may wish to use other properties of NumberFormatInfo.
                If String.IsNullOrEmpty(Me.Text) Then
                    Return Decimal.Zero
                Else
                    Return Decimal.Parse(Me.Text)
                End If
            End Get
        End Property

        Public Property AllowSpace() As Boolean
            Get
                Return SpaceOK
            End Get
            Set(ByVal value As Boolean)
                SpaceOK = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A pattern plus whether matches are included or excluded; ViewListBox stores these in
    ''' viewFilters and draws them.
    ''' </summary>
    Public Class ViewFilter
        Public specification As String
        Public isInclude As Boolean
        Public Sub New(ByVal spec As String, ByVal include As Boolean)
            specification = spec
            isInclude = include
        End Sub
    End Class

    ''' <summary>
    ''' Size rule. m_compareType is read only by sign: any negative value means less than, any
    ''' positive value means greater than, and 0 means equal.
    ''' </summary>
    Public Class FileSizeFilter
        Public m_fileSize As ULong
        Public m_compareType As Short ' -1 less, 0 equal, +1 greater
        Public m_bIsInclude As Boolean
        Public Sub New(ByVal fileSize As ULong, ByVal compareType As Short, ByVal include As Boolean)
            m_fileSize = fileSize
            m_compareType = compareType
            m_bIsInclude = include
        End Sub
        Public Overrides Function ToString() As String
            Dim workString As String
            Dim InclStr As String
            ' The custom # format prints an empty string for 0 and uses the culture's group
            ' separator otherwise. For example, 1500000 with compare -1 and include False gives
            ' "Size not less than 1,500,000", and 0 with equal and include gives "Size equal to "
            ' with nothing after it.
            workString = String.Format("{0:###,###,###,###}", m_fileSize)
            InclStr = ""
            If m_bIsInclude Then
                InclStr = " "
            Else
                InclStr = " not "
            End If
            If m_compareType < 0 Then
                Return "Size" & InclStr & "less than " & workString
            ElseIf m_compareType > 0 Then
                Return "Size" & InclStr & "greater than " & workString
            End If
            Return "Size" & InclStr & "equal to " & workString
        End Function
    End Class

    ''' <summary>
    ''' Adds a display name; ToString shows "name : specification", for instance "Logs : *.log".
    ''' </summary>
    Public Class ViewFilterWithName
        Inherits ViewFilter
        Public filterName As String
        Public Sub New(ByVal fName As String, ByVal spec As String, ByVal include As Boolean)
            MyBase.New(spec, include)
            filterName = fName
        End Sub
        Public Overrides Function ToString() As String
            Return filterName & " : " & specification
        End Function
    End Class

    ''' <summary>
    ''' Owner-drawn list box. Items holds only placeholder numbers, and the drawn text comes from
    ''' viewFilters at the same row index. Add, Remove and Clear change both lists together, and any
    ''' other change to Items leaves rows without a matching filter, which then draw blank.
    ''' RefreshItem and SetItemsCore are overridden with empty bodies, so base item refreshes and
    ''' bulk item replacement, such as DataSource binding, do nothing here.
    ''' </summary>
    Public Class ViewListBox
        Inherits Windows.Forms.ListBox
        Public viewFilters As New ArrayList()

        ''' <summary>
        ''' These words build dialog titles, radio captions and error messages; Init replaces the
        ''' defaults.
        ''' </summary>
        Protected ViewFilterType As String = "type"
        Protected ViewFilterClass As String = "Class"
        Protected ViewFilterClassPlurar As String = "Classes"
        ''' <summary>
        ''' Field initializers run in order, so until Init runs this is built from the default and
        ''' reads "Class Specification".
        ''' </summary>
        Public editPrompt As String = ViewFilterClass & " Specification"
        Public Sub New()
            MyBase.New()
            Me.DrawMode = Windows.Forms.DrawMode.OwnerDrawFixed
        End Sub
        ''' <summary>
        ''' The plural just appends "s", so "Folder" becomes "Folders".
        ''' </summary>
        Public Sub Init(ByVal classStr As String, ByVal typeStr As String)
            ViewFilterType = typeStr
            ViewFilterClass = classStr
            ViewFilterClassPlurar = classStr + "s"
            editPrompt = ViewFilterClass + " Specification"
        End Sub
        ''' <summary>
        ''' toolTip and ttImage are handed only to the combo dialog used by the registry-backed
        ''' AddViewFilter and EditSelected.
        ''' </summary>
        Public toolTip As String = ""
        Public ttImage As System.Drawing.Image = Nothing
        ''' <summary>
        ''' Each row draws "Include:" or "Exclude:" followed by the filter's specification; the
        ''' placeholder in Items is never drawn.
        ''' </summary>
        Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
            If e.Index < 0 Then
                Return
            End If
            e.DrawFocusRectangle()

            If Me.Items.Count < 1 Then
                Exit Sub
            End If

            Dim rect1 As Rectangle = e.Bounds          ' Retrieve the bounds of one box

            ' A row whose index has no filter is left blank apart from the focus rectangle.
            If e.Index >= viewFilters.Count Then
                Return
            End If

            Dim viewFilter As ViewFilter = CType(viewFilters(e.Index), ViewFilter)
            Dim specification As String = viewFilter.specification

            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                e.Graphics.FillRectangle(New SolidBrush(SystemColors.ActiveCaption), rect1.Left, rect1.Top, rect1.Right, rect1.Height)
            Else
                e.Graphics.FillRectangle(New SolidBrush(Color.White), rect1.Left, rect1.Top, rect1.Right, rect1.Height)
            End If
            Dim InclStr As String
            If viewFilter.isInclude Then
                InclStr = "Include:"
            Else
                InclStr = "Exclude:"
            End If
            e.Graphics.DrawString(InclStr & " " & specification, e.Font, _
                         New SolidBrush(e.ForeColor), _
                         CType(rect1.Left, Single), rect1.Top)
        End Sub
        ''' <summary>
        ''' ArrayList.Add returns the new position, which becomes the placeholder. After removals
        ''' these numbers no longer equal positions, but drawing and lookups use row positions, not
        ''' the stored numbers.
        ''' </summary>
        Public Sub Add(ByVal spec As ViewFilter)
            Dim ii As Short

            ii = viewFilters.Add(spec)
            Me.Items.Add(ii)

        End Sub
        Protected Overrides Sub RefreshItem(ByVal index As Integer)
        End Sub
        Protected Overrides Sub SetItemsCore(ByVal items As System.Collections.IList)
        End Sub
        ''' <summary>
        ''' String.Compare without options is case-sensitive and culture-aware. The returned
        ''' position in viewFilters is also the row index.
        ''' </summary>
        Public Function FindStringExact(ByVal aStr As String) As Integer
            Dim ii As Short = 0
            For Each viewFilter As ViewFilter In viewFilters
                If String.Compare(viewFilter.specification, aStr) = 0 Then
                    Return ii
                End If
                ii += 1
            Next
            Return -1
        End Function
        ''' <summary>
        ''' Skips the row being edited, so saving a filter with unchanged text does not count as a
        ''' duplicate of itself.
        ''' </summary>
        Public Function FindStringExactSkip(ByVal aStr As String, ByVal skipNo As Short) As Integer
            Dim ii As Short = 0
            For Each viewFilter As ViewFilter In viewFilters
                If ii <> skipNo Then
                    If String.Compare(viewFilter.specification, aStr) = 0 Then
                        Return ii
                    End If
                End If
                ii += 1
            Next
            Return -1
        End Function
        ''' <summary>
        ''' Both lists drop the same index, so later rows shift together and stay paired.
        ''' </summary>
        Public Sub Remove(ByVal i As Short)
            Me.Items.RemoveAt(i)
            viewFilters.RemoveAt(i)
        End Sub
        Public Sub Clear()
            Me.Items.Clear()
            viewFilters.Clear()
        End Sub
        ''' <summary>
        ''' Shows its own message on rejection, so callers just show the dialog again. Overridable
        ''' so subclasses can add checks.
        ''' </summary>
        Public Overridable Function IsValidAddView(ByVal workStr As String) As Boolean
            If workStr.Length = 0 Then
                MessageBox.Show("Blank " & ViewFilterType & " can't be added.  Please try again.")
                Return False
            End If
            If FindStringExact(workStr) <> -1 Then
                MessageBox.Show("Duplicate " & ViewFilterType & " are not allowed. Please try again.")
                Return False
            End If
            Return True
        End Function
        Public Overridable Function IsValidEditView(ByVal workStr As String, ByVal index As Short) As Boolean
            If workStr.Length = 0 Then
                MessageBox.Show("Blank " & ViewFilterType & " can't be added.  Please try again.")
                Return False
            End If
            If (FindStringExactSkip(workStr, index) <> -1) Then
                MessageBox.Show("Duplicate " & ViewFilterType & " are not allowed. Please try again.")
                Return False
            End If
            Return True
        End Function
        ''' <summary>
        ''' The combo offers a history of specifications kept as values of filtersKey. Saved values
        ''' are trimmed and added once each, in the order GetValueNames returns. The dialog repeats
        ''' until the input passes IsValidAddView or the user cancels. On success, the entry moves
        ''' to the top of the history and the whole list is written back before the filter is added.
        ''' </summary>
        Public Overridable Function AddViewFilter(ByVal filtersKey As Microsoft.Win32.RegistryKey) As System.Windows.Forms.DialogResult
            Dim inputQuery As New GetSingleStringComboWith2Radio
            inputQuery.Text = "Add " & ViewFilterClass & " " & ViewFilterType
            inputQuery.EditTitle.Text = editPrompt
            inputQuery.toolTip = toolTip
            inputQuery.ttImage = ttImage
            Dim ii As Short
            Dim savedVFStrs() As String

            savedVFStrs = filtersKey.GetValueNames

            For ii = 0 To savedVFStrs.Length - 1
                Dim savedVFStr As String = CStr(filtersKey.GetValue(savedVFStrs(ii))).Trim
                If Not inputQuery.EditCombo.Items.Contains(savedVFStr) Then
                    'add item to combo box
                    inputQuery.EditCombo.Items.Add(savedVFStr)
                End If
            Next
            ' The edit box starts at "*" rather than at a saved entry.
            inputQuery.EditCombo.Text = "*"
            inputQuery.Radio1.Text = "Include matching " & ViewFilterClassPlurar & " in " & ViewFilterType
            inputQuery.Radio2.Text = "Exclude " & ViewFilterClassPlurar & " in " & ViewFilterType
            inputQuery.Radio1.Checked = True
            inputQuery.EditCombo.Focus()
            Dim aStr As String
            Dim existingIndex As Short
            Dim saveStr As String
            ' The same form instance is shown again after a rejected entry, so the user's text and
            ' radio choice are still there.
            While inputQuery.ShowDialog() = Windows.Forms.DialogResult.OK
                aStr = inputQuery.EditCombo.Text.Trim()
                If IsValidAddView(aStr) Then
                    'add to combo
                    existingIndex = inputQuery.EditCombo.Items.IndexOf(aStr)
                    If existingIndex > -1 Then
                        inputQuery.EditCombo.Items.RemoveAt(existingIndex)
                    End If
                    inputQuery.EditCombo.Items.Insert(0, aStr)
                    'add to registry
                    For ii = 0 To inputQuery.EditCombo.Items.Count - 1
                        saveStr = CStr(inputQuery.EditCombo.Items.Item(ii))
                        ' Str of a non-negative number has a leading space, so values are named "
                        ' 0", " 1" and so on; rewriting all of them keeps the registry order the
                        ' same as the combo.
                        filtersKey.SetValue(Str(ii), saveStr)
                    Next
                    'create view filter
                    Dim aViewFilter As New ViewFilter(aStr, inputQuery.Radio1.Checked)

                    'add to viewfilters
                    Me.Add(aViewFilter)

                    Return DialogResult.OK
                End If
            End While
            Return DialogResult.Cancel
        End Function
        ''' <summary>
        ''' Same loop as the registry overload, but with a plain text box and no saved history.
        ''' </summary>
        Public Function AddViewFilter() As System.Windows.Forms.DialogResult
            Dim inputQuery As New GetSingleStringWith2Radio
            inputQuery.Text = "Add " & ViewFilterClass & " " & ViewFilterType
            inputQuery.EditTitle.Text = editPrompt
            inputQuery.EditString.Text = "*"
            inputQuery.Radio1.Text = "Include matching " & ViewFilterClassPlurar & " in " & ViewFilterType
            inputQuery.Radio2.Text = "Exclude matching " & ViewFilterClassPlurar & " in " & ViewFilterType
            inputQuery.Radio1.Checked = True
            inputQuery.EditString.Focus()
            Dim aStr As String
            While inputQuery.ShowDialog() = Windows.Forms.DialogResult.OK
                aStr = inputQuery.EditString.Text.Trim()
                If IsValidAddView(aStr) Then
                    'create view filter
                    Dim aViewFilter As New ViewFilter(inputQuery.EditString.Text.Trim(), _
                                        inputQuery.Radio1.Checked)


                    'add to viewfilter list
                    Me.Add(aViewFilter)

                    Return DialogResult.OK
                End If
            End While
            Return DialogResult.Cancel
        End Function
        ''' <summary>
        ''' Edits the selected filter in place. The ViewFilter object in viewFilters is changed, not
        ''' replaced, and the history in filtersKey is updated the same way as in AddViewFilter.
        ''' Returns Cancel when nothing is selected or the dialog is cancelled.
        ''' </summary>
        Public Overridable Function EditSelected(ByVal filtersKey As Microsoft.Win32.RegistryKey) As System.Windows.Forms.DialogResult
            Dim i As Short = Me.SelectedIndex
            If i < 0 Then
                Return DialogResult.Cancel
            End If

            ' see if there is a viewFilter at i
            Dim viewFilter As ViewFilter = CType(Me.viewFilters(i), ViewFilter)
            Dim ii As Short
            Dim inputQuery As New GetSingleStringComboWith2Radio
            inputQuery.Text = "Edit " & ViewFilterClass & " " & ViewFilterType
            inputQuery.EditTitle.Text = editPrompt
            inputQuery.toolTip = toolTip
            inputQuery.ttImage = ttImage
            Dim savedVFStrs() As String

            savedVFStrs = filtersKey.GetValueNames

            For ii = 0 To savedVFStrs.Length - 1
                Dim savedVFStr As String = CStr(filtersKey.GetValue(savedVFStrs(ii))).Trim
                If Not inputQuery.EditCombo.Items.Contains(savedVFStr) Then
                    'add item to combo box
                    inputQuery.EditCombo.Items.Add(savedVFStr)
                End If
            Next
            inputQuery.EditCombo.Text = viewFilter.specification
            inputQuery.Radio1.Text = "Include matching " & ViewFilterClassPlurar & " in " & ViewFilterType
            inputQuery.Radio2.Text = "Exclude " & ViewFilterClassPlurar & " in " & ViewFilterType
            If viewFilter.isInclude Then
                inputQuery.Radio1.Checked = True
            Else
                inputQuery.Radio2.Checked = True
            End If
            inputQuery.EditCombo.Focus()
            Dim aStr As String
            Dim existingIndex As Short
            Dim saveStr As String
            While inputQuery.ShowDialog() = Windows.Forms.DialogResult.OK
                aStr = inputQuery.EditCombo.Text.Trim()
                ' Passing i lets the unchanged specification of this same row pass the duplicate
                ' check.
                If IsValidEditView(aStr, i) Then
                    'add to combo
                    existingIndex = inputQuery.EditCombo.Items.IndexOf(aStr)
                    If existingIndex > -1 Then
                        inputQuery.EditCombo.Items.RemoveAt(existingIndex)
                    End If
                    inputQuery.EditCombo.Items.Insert(0, aStr)
                    'add to registry
                    For ii = 0 To inputQuery.EditCombo.Items.Count - 1
                        saveStr = CStr(inputQuery.EditCombo.Items.Item(ii))
                        filtersKey.SetValue(Str(ii), saveStr)
                    Next
                    viewFilter.specification = aStr
                    viewFilter.isInclude = inputQuery.Radio1.Checked
                    ' Items is unchanged and RefreshItem does nothing, so a full Refresh is what
                    ' repaints the changed text.
                    Me.Refresh()
                    Return DialogResult.OK
                End If
            End While
            Return DialogResult.Cancel
        End Function
        ''' <summary>
        ''' Same as the registry overload, using the plain text dialog with no history.
        ''' </summary>
        Public Overridable Function EditSelected() As System.Windows.Forms.DialogResult
            Dim i As Short = Me.SelectedIndex
            If i < 0 Then
                Return DialogResult.Cancel
            End If

            ' see if there is a viewFilter at i
            Dim viewFilter As ViewFilter = CType(Me.viewFilters.Item(i), ViewFilter)

            Dim inputQuery As New GetSingleStringWith2Radio
            inputQuery.Text = "Edit " & ViewFilterClass & " " & ViewFilterType
            inputQuery.EditTitle.Text = editPrompt
            inputQuery.EditString.Text = viewFilter.specification
            inputQuery.Radio1.Text = "Include matching " & ViewFilterClassPlurar & " in " & ViewFilterType
            inputQuery.Radio2.Text = "Exclude " & ViewFilterClassPlurar & " in " & ViewFilterType
            If viewFilter.isInclude Then
                inputQuery.Radio1.Checked = True
            Else
                inputQuery.Radio2.Checked = True
            End If
            inputQuery.EditString.Focus()
            Dim aStr As String
            While inputQuery.ShowDialog() = Windows.Forms.DialogResult.OK
                aStr = inputQuery.EditString.Text.Trim()
                If IsValidEditView(aStr, i) Then
                    viewFilter.specification = inputQuery.EditString.Text.Trim()
                    viewFilter.isInclude = inputQuery.Radio1.Checked
                    Me.Refresh()
                    Return DialogResult.OK
                End If
            End While
            Return DialogResult.Cancel
        End Function
        ''' <summary>
        ''' A single prompt covers the removal. The loop then removes the selected row and reads
        ''' SelectedIndex again, repeating until no row is selected, so in multi-select mode every
        ''' selected row goes. ProductName is used as the message box caption.
        ''' </summary>
        Public Sub RemoveSelected(ByVal withPrompt As Boolean)
            Dim bContinue As Boolean = False

            Dim i As Short = Me.SelectedIndex

            If i > -1 Then
                If withPrompt Then
                    If MessageBox.Show("Are you sure that you want to remove this filter?", Me.ProductName, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        bContinue = True
                    End If
                Else
                    bContinue = True
                End If
                If bContinue Then
                    While i > -1
                        Me.Remove(i)
                        i = Me.SelectedIndex
                    End While
                End If
            End If
        End Sub

        ''' <summary>
        ''' An empty list gives False; True needs at least one filter and every filter set to
        ''' exclude.
        ''' </summary>
        Public Function AllExcludeRules() As Boolean
            If Me.viewFilters.Count = 0 Then
                Return False
            End If
            For Each viewFilter As ViewFilter In Me.viewFilters
                If viewFilter.isInclude Then
                    Return False
                End If
            Next
            Return True
        End Function
    End Class
    ''' <summary>
    ''' DataGrid that keeps the widths of its first table style's columns under a registry subkey
    ''' named after the control. colWidths holds one width per column, by position, for restoring
    ''' hidden columns and for saving them. It is filled only by LoadColumnWidthsFromRegistry, and
    ''' the hide, show, save and reapply methods do nothing while it is empty.
    ''' </summary>
    Public Class DorleMexDataGrid
        Inherits System.Windows.Forms.DataGrid
        Dim colWidths As ArrayList = New ArrayList

        Public Sub LoadColumnWidthsFromRegistry(ByVal openKey As Microsoft.Win32.RegistryKey)
            Dim myDataGridTableStyle As DataGridColumnStyle
            Dim i As Short

            If Me.TableStyles.Count = 0 Then
                Exit Sub
            End If
            ' A missing subkey is created empty, so a later SaveColumnWidthsToRegistry always
            ' finds a subkey to delete.
            Dim sectionKey As Microsoft.Win32.RegistryKey = openKey.OpenSubKey(Me.Name)
            If sectionKey Is Nothing Then
                sectionKey = openKey.CreateSubKey(Me.Name)
            Else
                Dim savedColNames() As String

                savedColNames = sectionKey.GetValueNames

                For i = 0 To savedColNames.Length - 1
                    Dim w As Short = CShort(sectionKey.GetValue(savedColNames(i)))
                    ' Contains and the string indexer look columns up by MappingName, while saving
                    ' names values by HeaderText, so a saved width comes back only for columns
                    ' whose header text equals their mapping name.
                    Dim colNameExists As Boolean = Me.TableStyles(0).GridColumnStyles.Contains(savedColNames(i))
                    If colNameExists Then
                        Me.TableStyles(0).GridColumnStyles(savedColNames(i)).Width = w
                    End If
                Next
            End If
            ' The snapshot is taken after saved widths are applied, so colWidths(i) starts as the
            ' loaded width of column i.
            For Each myDataGridTableStyle In Me.TableStyles(0).GridColumnStyles
                colWidths.Add(myDataGridTableStyle.Width)
            Next
            sectionKey.Close()
        End Sub
        ''' <summary>
        ''' Deleting and recreating the subkey drops values for columns that no longer exist. A
        ''' hidden column (width 0) is saved with its remembered width from colWidths, so it reopens
        ''' visible. That lookup needs colWidths to have been filled by
        ''' LoadColumnWidthsFromRegistry.
        ''' </summary>
        Public Sub SaveColumnWidthsToRegistry(ByVal openKey As Microsoft.Win32.RegistryKey)
            Dim i As Short
            Dim cols As Short

            If Me.TableStyles.Count = 0 Then
                Exit Sub
            End If
            openKey.DeleteSubKeyTree(Me.Name)
            Dim sectionKey As Microsoft.Win32.RegistryKey = openKey.CreateSubKey(Me.Name)
            Dim w As Short
            cols = CShort(Me.TableStyles(0).GridColumnStyles.Count)
            For i = 0 To cols - 1
                w = CShort(Me.TableStyles(0).GridColumnStyles(i).Width)
                If w = 0 Then
                    w = CShort(colWidths.Item(i))
                End If
                sectionKey.SetValue(Me.TableStyles(0).GridColumnStyles(i).HeaderText, w)
            Next
            sectionKey.Close()

        End Sub

        ''' <summary>
        ''' Matches MappingName ignoring case. The width is remembered only if it is positive, so
        ''' hiding a column twice keeps the width from before the first hide.
        ''' </summary>
        Public Sub HideDataGridColumn(ByVal colName As String)
            If colWidths.Count = 0 Then
                Exit Sub
            End If
            Dim myDataGridTableStyle As DataGridColumnStyle
            Dim i As Short = 0
            For Each myDataGridTableStyle In Me.TableStyles(0).GridColumnStyles
                If String.Compare(myDataGridTableStyle.MappingName, colName, True) = 0 Then
                    ' put width into column width array
                    If myDataGridTableStyle.Width > 0 Then
                        colWidths.Item(i) = myDataGridTableStyle.Width
                    End If
                    myDataGridTableStyle.Width = 0
                    Exit Sub
                End If
                i += 1
            Next
        End Sub
        ''' <summary>
        ''' Restores the remembered width for the column whose MappingName matches, ignoring case;
        ''' unknown names change nothing.
        ''' </summary>
        Public Sub ShowDataGridColumn(ByVal colName As String)
            If colWidths.Count = 0 Then
                Exit Sub
            End If
            Dim myDataGridTableStyle As DataGridColumnStyle
            Dim i As Short = 0
            For Each myDataGridTableStyle In Me.TableStyles(0).GridColumnStyles
                If String.Compare(myDataGridTableStyle.MappingName, colName, True) = 0 Then
                    ' set new width based upon array values
                    myDataGridTableStyle.Width = CType(colWidths.Item(i), Integer)
                    Exit Sub
                End If
                i += 1
            Next
        End Sub
        ''' <summary>
        ''' Records every current width, including 0 for hidden columns. After this,
        ''' ShowDataGridColumn or ReapplyColumnWidths would restore 0 for those columns.
        ''' </summary>
        Public Sub SaveColumnWidths()
            If colWidths.Count = 0 Then
                Exit Sub
            End If
            Dim myDataGridTableStyle As DataGridColumnStyle
            Dim i As Short = 0
            For Each myDataGridTableStyle In Me.TableStyles(0).GridColumnStyles
                ' put width into column width array
                colWidths.Item(i) = myDataGridTableStyle.Width
                i += 1
            Next
        End Sub

        ''' <summary>
        ''' Writes each remembered width back to the column at the same position.
        ''' </summary>
        Public Sub ReapplyColumnWidths()
            If colWidths.Count = 0 Then
                Exit Sub
            End If
            Dim myDataGridTableStyle As DataGridColumnStyle
            Dim i As Short = 0
            For Each myDataGridTableStyle In Me.TableStyles(0).GridColumnStyles
                ' set new width based upon array values
                myDataGridTableStyle.Width = CType(colWidths.Item(i), Integer)
                i += 1
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Comma-separated form of DataTable2DSV.
    ''' </summary>
    Public Sub DataTable2CSV(ByVal table As DataTable, ByVal filename As String)
        DataTable2DSV(table, filename, ",")
    End Sub

    ''' <summary>
    ''' Writes a header line of column names, then one line per row. Fields are written as-is with
    ''' no quoting, so a value containing sepChar or a line break changes how the columns and lines
    ''' of the file split. StreamWriter overwrites an existing file. Example: columns Name and Size
    ''' with one row give "Name,Size" and "a.txt,12".
    ''' </summary>
    Public Sub DataTable2DSV(ByVal table As DataTable, ByVal filename As String, ByVal sepChar As String)
        Dim writer As System.IO.StreamWriter = Nothing
        Try
            writer = New System.IO.StreamWriter(filename)
            Dim sep As String = ""
            Dim builder As New System.Text.StringBuilder
            For Each col As DataColumn In table.Columns
                builder.Append(sep).Append(col.ColumnName)
                sep = sepChar
            Next
            writer.WriteLine(builder.ToString())
            For Each row As DataRow In table.Rows
                sep = ""
                builder = New System.Text.StringBuilder
                For Each rowCol As DataColumn In table.Columns
                    ' Append(Object) calls ToString, so DBNull values come out as empty fields.
                    builder.Append(sep).Append(row(rowCol.ColumnName))
                    sep = sepChar
                Next
                writer.WriteLine(builder.ToString())
            Next
        Finally
            ' The writer may be Nothing if opening the file threw; the Finally still runs.
            If writer IsNot Nothing Then
                writer.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' In regex mode, both strings are trimmed and the match ignores case; the pattern is not
    ''' anchored, so it can match anywhere in str. In wildcard mode, an empty filter passes
    ''' everything, and otherwise each ";"-separated part is tried with Like. Example: "report.TXT"
    ''' against "*.doc; *.txt" fails "*.DOC" and passes "*.TXT".
    ''' </summary>
    Public Function PassesFilter(ByVal str As String, ByVal subStr As String, ByVal useRegEx As Boolean) As Boolean
        If useRegEx Then
            Return System.Text.RegularExpressions.Regex.IsMatch(str.Trim(), subStr.Trim(), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        End If
        Dim upperStr As String = str.ToUpper().Trim()
        Dim upperSub As String = subStr.ToUpper().Trim()
        If upperSub.Length = 0 Then
            Return True
        End If
        Dim specs As String = upperSub
        Dim spec As String
        Dim parts() As String
        ' The limit of 100 puts everything after the 99th ";" into the last part; an empty part,
        ' as from a trailing ";", matches only an empty str.
        parts = specs.Split(New Char() {";"c}, 100)
        For Each spec In parts
            upperSub = spec.ToUpper().Trim()
            ' Both sides are already uppercase, so Like's wildcards (*, ?, #, [ ]) match without
            ' regard to case.
            If upperStr Like upperSub Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Matches a user name against a filter while handling domain prefixes. A filter containing "\"
    ''' is compared with the full "domain\name", adding the domain when str lacks one. Otherwise, a
    ''' name carrying "DOMAIN\" is tried without it. If that fails, the name is retried with the
    ''' domain prefixed, so for domain "CORP", "bob" fails "CORP*" and then "CORP\bob" passes.
    ''' </summary>
    Public Function PassesUserNameFilter(ByVal domain As String, ByVal str As String, ByVal subStr As String, ByVal useRegEx As Boolean) As Boolean
        If subStr.Contains("\") Then
            If str.Contains("\") Then
                Return PassesFilter(str, subStr, useRegEx)
            End If
            Return PassesFilter(domain & "\" & str, subStr, useRegEx)
        End If
        Dim passes As Boolean, filterHasDomain As Boolean
        Dim domainPos As Short
        Dim domainPrefix As String
        Dim upperStr As String = str.ToUpper().Trim()
        domainPrefix = domain.ToUpper().Trim() & "\"
        domainPos = CShort(InStr(upperStr, domainPrefix))
        filterHasDomain = InStr(subStr.ToUpper(), domainPrefix) > 0
        If domainPos > 0 And Not filterHasDomain Then
            ' Mid from domainPrefix.Length + 1 drops that many leading characters; for domain
            ' "CORP", "CORP\ALICE" gives "ALICE".
            Dim nameOnly As String = Mid(upperStr, domainPrefix.Length + 1)
            passes = PassesFilter(nameOnly, subStr, useRegEx)
        Else
            passes = PassesFilter(str, subStr, useRegEx)
        End If
        If Not passes Then
            str = domainPrefix & str
            passes = PassesFilter(str, subStr, useRegEx)
        End If
        Return passes
    End Function

    ''' <summary>
    ''' Same registry layout as DorleMexDataGrid, but under the application key. Zero-width columns
    ''' are skipped, so hidden columns load at their default width. DeleteSubKeyTree throws if the
    ''' section is missing; LoadColumnWidthsFromRegistry creates it.
    ''' </summary>
    Public Sub SaveColumnWidthsToRegistry(ByVal DataGrid1 As System.Windows.Forms.DataGrid)
        If DataGrid1.TableStyles.Count = 0 Then
            Exit Sub
        End If
        Dim sectionKey As Microsoft.Win32.RegistryKey
        Dim i As Short, cols As Short
        ' Values go under a subkey of the application key returned here, named after the grid.
        Dim fileSureKey As Microsoft.Win32.RegistryKey = FileSureCommon.FileSureConfiguration.GetFileSureKey()
        fileSureKey.DeleteSubKeyTree(DataGrid1.Name)
        sectionKey = fileSureKey.CreateSubKey(DataGrid1.Name)
        cols = CShort(DataGrid1.TableStyles(0).GridColumnStyles.Count)
        Dim w As Short
        For i = 0 To cols - 1
            w = CShort(DataGrid1.TableStyles(0).GridColumnStyles(i).Width)
            If w > 0 Then
                ' Values are named by HeaderText while LoadColumnWidthsFromRegistry looks columns
                ' up by mapping name, so a width comes back only where the two are the same.
                sectionKey.SetValue(DataGrid1.TableStyles(0).GridColumnStyles(i).HeaderText, w)
            End If
        Next
        sectionKey.Close()
        fileSureKey.Close()
    End Sub

    ''' <summary>
    ''' Applies saved widths to the grid's first table style. Unlike DorleMexDataGrid, nothing is
    ''' remembered in memory. A missing subkey is created empty.
    ''' </summary>
    Public Sub LoadColumnWidthsFromRegistry(ByVal DataGrid1 As System.Windows.Forms.DataGrid)
        If DataGrid1.TableStyles.Count = 0 Then
            Exit Sub
        End If
        Dim sectionKey As Microsoft.Win32.RegistryKey
        Dim fileSureKey As Microsoft.Win32.RegistryKey = FileSureCommon.FileSureConfiguration.GetFileSureKey()
        sectionKey = fileSureKey.OpenSubKey(DataGrid1.Name)
        If sectionKey Is Nothing Then
            sectionKey = fileSureKey.CreateSubKey(DataGrid1.Name)
        Else
            Dim i As Short
            Dim savedColNames() As String = sectionKey.GetValueNames
            For i = 0 To savedColNames.Length - 1
                Dim w As Short = CShort(sectionKey.GetValue(savedColNames(i)))
                Dim colNameExists As Boolean = DataGrid1.TableStyles(0).GridColumnStyles.Contains(savedColNames(i))
                If colNameExists Then
                    ' The string indexer finds the column by MappingName; saved names with no
                    ' matching column are ignored.
                    DataGrid1.TableStyles(0).GridColumnStyles(savedColNames(i)).Width = w
                End If
            Next
        End If
        sectionKey.Close()
        fileSureKey.Close()
    End Sub

    ''' <summary>
    ''' Only spaces are replaced, so "File Size" becomes "File_Size"; any other character not
    ''' allowed in an element name makes CreateElement throw.
    ''' </summary>
    Public Function MakeStringXMLSafe(ByVal inStr As String) As String
        inStr = inStr.Replace(" ", "_")
        Return inStr
    End Function

    ''' <summary>
    ''' Builds the whole document in memory as a TableDataSet root with one Row element per row and
    ''' one child per column, named from the column caption, then writes it to fileName. For
    ''' example, a caption "File Size" with value 12 yields "File_Size" containing 12.
    ''' </summary>
    Public Sub WriteToXML(ByVal dt As DataTable, ByVal fileName As String)
        Dim doc As System.Xml.XmlDocument
        Dim root As System.Xml.XmlElement
        Dim row As DataRow
        Dim xmlStr As String = "<?xml version=""1.0"" standalone=""yes""?>"
        xmlStr &= "<TableDataSet></TableDataSet>"
        doc = New System.Xml.XmlDocument
        doc.LoadXml(xmlStr)
        Dim writer As New System.Xml.XmlTextWriter(fileName, System.Text.Encoding.UTF8)
        Try
            root = doc.DocumentElement
            Dim col As Short
            Dim rowElement As System.Xml.XmlElement
            Dim colName As String
            Dim colElement As System.Xml.XmlElement
            For Each row In dt.Rows
                rowElement = doc.CreateElement("Row")
                For col = 0 To dt.Columns.Count - 1
                    colName = MakeStringXMLSafe(dt.Columns(col).Caption)
                    colElement = doc.CreateElement(colName)
                    ' InnerText escapes characters such as < and &, and DBNull values become empty
                    ' elements.
                    colElement.InnerText = row(col).ToString()
                    rowElement.AppendChild(colElement)
                Next
                root.AppendChild(rowElement)
            Next
            ' WriteTo also writes the declaration node parsed from xmlStr.
            doc.WriteTo(writer)
        Finally
            writer.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rows are expected to look like "label - name"; only the text after the first " - " is
    ''' compared, ignoring case. A row without " - " gets IndexOf -1, so Substring(2) drops its
    ''' first two characters, and "Backup" is compared as "ckup".
    ''' </summary>
    Public Function CountInstancesOfString(ByVal str As String, ByVal listbx As System.Windows.Forms.ListBox) As Short
        Dim count As Short = 0
        Dim i As Short
        Dim name As String
        Dim pos As Integer
        Dim item As String
        For i = 0 To listbx.Items.Count - 1
            item = listbx.Items(i).ToString()
            pos = item.IndexOf(" - ")
            name = item.Substring(pos + 3)
            If name.ToUpper() = str.ToUpper() Then
                count += 1
            End If
        Next
        Return count
    End Function

    ''' <summary>
    ''' Prefixes "Copy of " until the name is free. When editing, one existing match counts as the
    ''' item itself and is accepted. Example: with rows "A - Report" and "B - Copy of Report" and
    ''' isEdit False, "Report" and then "Copy of Report" are taken, so "Copy of Copy of Report" is
    ''' returned.
    ''' </summary>
    Public Function GenCopyofInNecceary(ByVal str As String, ByVal listbx As System.Windows.Forms.ListBox, ByVal isEdit As Boolean) As String
        Dim newStr As String = str
        Do
            Dim count As Short = CountInstancesOfString(newStr, listbx)
            If count = 0 Then
                Return newStr
            End If
            If isEdit And count = 1 Then
                Return newStr
            End If
            newStr = "Copy of " & newStr
        Loop
    End Function

    ''' <summary>
    ''' isEdit is ignored here, so this behaves like GenCopyofInNecceary with isEdit False.
    ''' </summary>
    Public Function GenCopyofInNeccearyNotEditing(ByVal str As String, ByVal listbx As System.Windows.Forms.ListBox, ByVal isEdit As Boolean) As String
        Dim newStr As String = str
        Do
            Dim count As Short = CountInstancesOfString(newStr, listbx)
            If count = 0 Then
                Return newStr
            End If
            newStr = "Copy of " & newStr
        Loop
    End Function

    ''' <summary>
    ''' Changes the caller's variable: "C:\Temp " becomes "C:\Temp\", and an empty string becomes
    ''' "\".
    ''' </summary>
    Public Sub CleanFolder(ByRef aPath As String)
        aPath = aPath.Trim()
        If Right(aPath, 1) <> "\" Then
            aPath = aPath & "\"
        End If
    End Sub

    ''' <summary>
    ''' ListView message numbers for SendMessage; LVM_FIRST + 54 is &amp;H1036 and + 55 is
    ''' &amp;H1037.
    ''' </summary>
    Public Enum LVM As Integer
        LVM_FIRST = &H1000
        LVM_SETEXTENDEDLISTVIEWSTYLE = LVM_FIRST + 54
        LVM_GETEXTENDEDLISTVIEWSTYLE = LVM_FIRST + 55
    End Enum

    ''' <summary>
    ''' Each value is a separate bit, so styles can be combined with Or.
    ''' </summary>
    Public Enum LVS_EX As Integer
        LVS_EX_GRIDLINES = &H1
        LVS_EX_SUBITEMIMAGES = &H2
        LVS_EX_CHECKBOXES = &H4
        LVS_EX_TRACKSELECT = &H8
        LVS_EX_HEADERDRAGDROP = &H10
        LVS_EX_FULLROWSELECT = &H20
        LVS_EX_ONECLICKACTIVATE = &H40
        LVS_EX_TWOCLICKACTIVATE = &H80
        LVS_EX_FLATSB = &H100
        LVS_EX_REGIONAL = &H200
        LVS_EX_INFOTIP = &H400
        LVS_EX_UNDERLINEHOT = &H800
        LVS_EX_UNDERLINECOLD = &H1000
        LVS_EX_MULTIWORKAREAS = &H2000
        LVS_EX_LABELTIP = &H4000
        LVS_EX_BORDERSELECT = &H8000
        LVS_EX_DOUBLEBUFFER = &H10000
        LVS_EX_HIDELABELS = &H20000
        LVS_EX_SINGLEROW = &H40000
        LVS_EX_SNAPTOGRID = &H80000
        LVS_EX_SIMPLESELECT = &H100000
    End Enum

    ''' <summary>
    ''' ListView that keeps column widths by header text under a registry subkey named after the
    ''' control. DoubleBuffered is set in the constructor to reduce flicker while repainting. For
    ''' columns of width 0, SaveColumnWidthsToRegistry takes the width from colWidths at the same
    ''' position.
    ''' </summary>
    Public Class DorleMexListView
        Inherits System.Windows.Forms.ListView

        Dim colWidths As ArrayList = New ArrayList

        Public Sub New()
            MyBase.new()

            DoubleBuffered = True

        End Sub
        Public Sub LoadColumnWidthsFromRegistry(ByVal openKey As Microsoft.Win32.RegistryKey)

            Dim i As Short

            ' A missing subkey is created empty so later saves find an existing subkey.
            Dim sectionKey As Microsoft.Win32.RegistryKey = openKey.OpenSubKey(Me.Name)
            If sectionKey Is Nothing Then
                sectionKey = openKey.CreateSubKey(Me.Name)
            Else
                Dim savedColNames() As String

                savedColNames = sectionKey.GetValueNames

                For i = 0 To savedColNames.Length - 1
                    Dim w As Short = CShort(sectionKey.GetValue(savedColNames(i)))

                    Dim colFound As Boolean = False
                    Dim column As System.Windows.Forms.ColumnHeader
                    Dim ii As Integer = -1
                    ' Finds the first column whose Text equals the saved name (VB = comparison);
                    ' ii is then that column's index. Saved names with no matching column are
                    ' skipped.
                    For Each column In Me.Columns
                        ii += 1
                        If column.Text = savedColNames(i) And Not colFound Then
                            colFound = True
                            Exit For
                        End If

                    Next
                    If colFound Then
                        Me.Columns.Item(ii).Width = w
                    End If
                Next
            End If
            sectionKey.Close()
        End Sub

        ''' <summary>
        ''' Rewrites the subkey from scratch. Names come from header text, so when two columns share
        ''' a header, the later column's width replaces the earlier one.
        ''' </summary>
        Public Sub SaveColumnWidthsToRegistry(ByVal openKey As Microsoft.Win32.RegistryKey)

            Try
                ' DeleteSubKeyTree throws when the subkey does not exist yet, so on a first save
                ' that exception is swallowed and the subkey is created below.
                openKey.DeleteSubKeyTree(Me.Name)
            Catch ex As Exception

            End Try
            Dim sectionKey As Microsoft.Win32.RegistryKey = openKey.CreateSubKey(Me.Name)
            Dim i As Short
            Dim cols As Short
            Dim w As Short
            cols = CShort(Me.Columns.Count)
            For i = 0 To cols - 1
                w = CShort(Me.Columns(i).Width)
                If w = 0 Then
                    w = CShort(colWidths.Item(i))
                End If
                sectionKey.SetValue(Me.Columns(i).Text, w)
            Next
            sectionKey.Close()

        End Sub
    End Class

End Module
