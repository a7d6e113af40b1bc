' Keeps domain group membership from two sources of the FileSure service in one shared context,
' and tests users, groups and files against include and exclude view filters. Each loader asks the
' service for stats and login data, has it dump membership to a temp file, and parses that file
' into index-aligned user and group lists plus a group-to-members dictionary. The loaders run one
' after the other, optionally on a background thread, and publish their results into
' gFileSureContext. The list builders and filter tests read those lists for source 1 and source 2
' separately and merge the results, prefixing NetBIOS names when both sources contribute.
' Date-range helpers, an Excel export, list boxes that edit registry-backed view filters, and
' RuleDetails, which copies a rule to and from a sequential file and a rule object, fill out the
' module.
Imports System.Text.RegularExpressions
Imports Utility
Imports FileSureInterface
Imports System.IO
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinGrid
Imports TracerX

Public Module SoxCommon
    ''' <summary>
    ''' Holds two parallel sets of membership state: the plain fields for source 1 and the fields
    ''' ending in 2 for source 2. The loaders write these fields and the filter and list builders
    ''' read them.
    ''' </summary>
    Class FileSureContext
        Public m_service As Object
        Public m_iFileSureService As FileSureInterface.IFileSureService
        ''' <summary>
        ''' Index-aligned with m_GroupsList: entry i of m_GroupsList is the ArrayList of group names
        ''' read for the user at index i here. PassesGroupFilter1 relies on this alignment.
        ''' </summary>
        Public m_UserNames As ArrayList = New ArrayList
        Public m_GroupsList As ArrayList = New ArrayList
        Public m_DomainName As String
        Public m_netBIOSName As String
        Public m_LoginUser As String
        Public m_PollRate As Integer
        Public m_bGroupMembership As Boolean
        ''' <summary>
        ''' Maps each group name to the user names listed under it in the dump file. It stays
        ''' Nothing until the first complete load, and the loaders treat Nothing as a reason to
        ''' refresh even when the poll interval has not passed.
        ''' </summary>
        Public m_dGroupMembership As Dictionary(Of String, ArrayList)

        ''' <summary>
        ''' Second-source copies of the fields above, filled only by
        ''' LoadGroupMembership2FromSoxService2 and read only by the functions whose names end in 2.
        ''' </summary>
        Public m_UserNames2 As ArrayList = New ArrayList
        Public m_GroupsList2 As ArrayList = New ArrayList
        Public m_DomainName2 As String
        Public m_netBIOSName2 As String
        Public m_LoginUser2 As String
        Public m_PollRate2 As Integer
        Public m_bGroupMembership2 As Boolean
        Public m_dGroupMembership2 As Dictionary(Of String, ArrayList)
        ''' <summary>
        ''' Merges the user names of every source whose membership flag is on. Names ending in "$"
        ''' are skipped, and names are qualified with their source's NetBIOS name only when both
        ''' sources are on, so the same account name from two domains stays distinct.
        ''' </summary>
        Public Function BuildCompleteUserList() As List(Of String)
            Using Utility.RALRAREXLog.Log.InfoCall()
                Dim fullusersList As New List(Of String)
                Dim bQualifyUserNames As Boolean
                bQualifyUserNames = False
                ' Example: with both flags on and NetBIOS names "CORP" and "LAB", user "alice"
                ' from source 1 becomes "CORP\alice". With only source 1 on, it stays "alice".
                If m_bGroupMembership And m_bGroupMembership2 Then

                    bQualifyUserNames = True
                End If
                If m_bGroupMembership Then
                    For Each name As String In m_UserNames
                        ' Indexing the last character picks out names that end in "$", and those
                        ' names are left out of the result.
                        If name(name.Length - 1) = "$" Then
                            'we aren't supporting computer names right now...
                        ElseIf bQualifyUserNames Then
                            fullusersList.Add(m_netBIOSName & "\" & name)
                        Else
                            fullusersList.Add(name)
                        End If
                    Next
                End If
                If m_bGroupMembership2 Then
                    For Each name As String In m_UserNames2
                        If name(name.Length - 1) = "$" Then
                            'we aren't supporting computer names right now...
                        ElseIf bQualifyUserNames Then
                            fullusersList.Add(m_netBIOSName2 & "\" & name)
                        Else
                            fullusersList.Add(name)
                        End If
                    Next
                End If
                ' A source whose flag is off adds nothing, so with both flags off the list is
                ' empty.
                Return fullusersList
            End Using
        End Function
    End Class

    ''' <summary>
    ''' The single shared context used by the whole module. m_iFileSureService must be assigned
    ''' before any loader, or GetUserAccess, is called.
    ''' </summary>
    Public gFileSureContext As New FileSureContext
    ''' <summary>
    ''' Operation bits, each a distinct power of two, so they can be OR'd into one mask. For
    ''' example, IFSREAD Or IFSWRITE gives &amp;H18.
    ''' </summary>
    Public Const IFSOPENREAD As Integer = &H1
    Public Const IFSOPENWRITE As Integer = &H2
    Public Const IFSOPENDELETE As Integer = &H4
    Public Const IFSREAD As Integer = &H8
    Public Const IFSWRITE As Integer = &H10
    Public Const IFSSETSECURITY As Integer = &H20
    Public Const IFSQUERYSECUTIRY As Integer = &H40
    Public Const IFSRENAME As Integer = &H80
    Public Const IFSDELETE As Integer = &H100
    Public Const BSSCREATE As Integer = &H200
    Public Const IFSCANCELDELETE As Integer = &H400

    ''' <summary>
    ''' Response bits. IFSRESPONSEPROCESSLOCK is &amp;H22, which sets both &amp;H20 and the &amp;H2
    ''' bit of IFSRESPONSEDENY, so a mask test for IFSRESPONSEDENY also succeeds on it.
    ''' </summary>
    Public Const IFSRESPONSEAUDIT As Integer = &H1
    Public Const IFSRESPONSEDENY As Integer = &H2
    Public Const IFSRESPONSEALLOW As Integer = &H4
    Public Const IFSRESPONSEVERSION As Integer = &H8
    Public Const IFSRESPONSEREDIRECT As Integer = &H10
    Public Const IFSRESPONSEPROCESSLOCK As Integer = &H22

    'don't use                        &H20

    'well known enums
    Public Const IFSAUDIT As Integer = 1
    ''' <summary>
    ''' Plain sequential values rather than bits, so they are compared for equality and not masked.
    ''' </summary>
    Public Const IFSDEFEND As Integer = 2
    Public Const IFSSPOOF As Integer = 3

    'for Local drive finder
    Public Const DRIVETYPEREMOVABLE As Integer = 1
    ''' <summary>
    ''' Drive-type bits are powers of two, so a mask such as DRIVETYPEFIXED Or DRIVETYPEREMOTE (10)
    ''' can select several kinds at once.
    ''' </summary>
    Public Const DRIVETYPEFIXED As Integer = 2
    Public Const DRIVETYPECDDVD As Integer = 4
    Public Const DRIVETYPEREMOTE As Integer = 8
    Public Const DRIVETYPEDRIVELESS As Integer = 16

    ''' <summary>
    ''' Refreshes source 1 in four steps: read stats, read login data, skip the refresh if it is
    ''' recent, then parse a fresh dump. Results are built in locals and assigned to the context
    ''' only after the whole file has been read, so the context keeps its previous lists while
    ''' parsing runs.
    ''' </summary>
    Public Sub LoadGroupMembershipFromSoxService1()
        Using Utility.RALRAREXLog.Log.InfoCall()
            Dim lastUpdated As DateTime = DateAndTime.Now
            Dim reset As Boolean = False

            ' Fills m_bGroupMembership, lastUpdated and reset through the service. The
            ' elapsed-time check further down is measured from whatever lastUpdated holds after
            ' this call.
            gFileSureContext.m_iFileSureService.GetGroupMembershipStats(gFileSureContext.m_bGroupMembership, lastUpdated, reset)

            ' Continues only when membership is turned on and reset is True. Otherwise the stored
            ' lists are left untouched.
            If Not gFileSureContext.m_bGroupMembership Or reset = False Then
                System.Diagnostics.Trace.WriteLine("Load isn't complete or group membership isn't turned on")
                Exit Sub
            End If

            Dim domain As String = ""
            Dim login As String = ""
            Dim password As String = ""
            Dim rate As Integer
            Dim dontLoadGroups As Boolean
            Dim netBIOSName As String = ""

            ' Only domain, login, rate and netBIOSName are kept. The password and dontLoadGroups
            ' values are read and not stored.
            gFileSureContext.m_iFileSureService.GetLoginInformation(domain, login, password, rate, dontLoadGroups, netBIOSName)

            gFileSureContext.m_DomainName = domain
            gFileSureContext.m_LoginUser = login
            gFileSureContext.m_PollRate = rate
            gFileSureContext.m_netBIOSName = netBIOSName

            ' The rate is divided by 60 before it is compared with whole minutes, so it is treated
            ' as seconds. With rate 3600, a refresh is skipped while fewer than 60 minutes have
            ' passed and a dictionary is already loaded. CInt rounds the minutes to the nearest
            ' whole number.
            Dim timeUsed As TimeSpan = DateTime.Now() - lastUpdated
            Dim minsUsed As Integer = CInt(timeUsed.TotalMinutes)
            If minsUsed < rate / 60 And Not gFileSureContext.m_dGroupMembership Is Nothing Then
                System.Diagnostics.Trace.WriteLine("No need to refresh groups")
                Exit Sub
            End If

            ' Path.GetTempFileName creates an empty, uniquely named file, which the service then
            ' fills with the dump.
            Dim tempFileName As String = Path.GetTempFileName()
            System.Diagnostics.Trace.WriteLine(tempFileName)

            gFileSureContext.m_iFileSureService.DumpGroupMembership(tempFileName)

            ' File number 2 is fixed and is also used by the source 2 loader, so the two loaders
            ' must not run at the same time. LoadGroupMembershipFromSoxService calls them one
            ' after the other.
            FileOpen(2, tempFileName, OpenMode.Input)

            Dim line As String

            Try
                ' The first line is read and discarded before parsing starts. If even that read
                ' fails, for example on an empty dump where LineInput reads past the end,
                ' membership for this source is switched off and the stored lists stay as they
                ' were.
                line = LineInput(2)
            Catch ex As Exception
                System.Diagnostics.Trace.Write(ex)
                gFileSureContext.m_bGroupMembership = False
                FileClose(2)
                Utility.DeleteWhenPossible.AddFile(tempFileName)
                Exit Sub
            End Try

            ' Dump format: a line containing "UserName:" (matched case-insensitively) starts a new
            ' user, and every other line is a group of the most recent user. Example: "UserName:
            ' alice", "Admins", "Users", "UserName: bob", "Users" gives UserNames [alice, bob],
            ' GroupsList [[Admins, Users], [Users]], and a dictionary with Admins mapped to
            ' [alice] and Users mapped to [alice, bob].
            Dim dGroupMembership As New Dictionary(Of String, ArrayList)
            Dim GroupList As ArrayList = Nothing
            Dim UserNames As New ArrayList
            Dim GroupsList As New ArrayList
            Dim UserNameSearch As String = "UserName:"
            Dim nextUserName As String = ""

            While Not EOF(2)
                line = LineInput(2)

                ' InStr is 1-based and returns 0 when the marker is absent, so a result of 0 marks
                ' a group line.
                Dim idx As Int16 = InStr(line, UserNameSearch, CompareMethod.Text)
                If idx = 0 Then
                    Dim gn As String = line.Trim()
                    ' GroupList is the same ArrayList object that was appended to GroupsList when
                    ' the user line was read, so adding here fills that user's slot.
                    GroupList.Add(gn)
                    Dim al As ArrayList = Nothing
                    ' The first occurrence of a group creates its member list. Later occurrences
                    ' append to it, and a group repeated under the same user adds that user again.
                    If Not dGroupMembership.ContainsKey(gn) Then
                        al = New ArrayList
                        dGroupMembership.Add(gn, al)
                    Else
                        al = dGroupMembership.Item(gn)
                    End If

                    al.Add(nextUserName)

                Else
                    ' Everything after the marker, trimmed, becomes the user name. For "UserName:
                    ' alice ", Mid starts just past "UserName:" and Trim leaves "alice".
                    nextUserName = Mid(line, idx + UserNameSearch.Length).Trim()
                    UserNames.Add(nextUserName)
                    GroupList = New ArrayList()
                    ' This appends to a local list that is published with UserNames. The entry
                    ' must be added in the same step as the UserNames entry to keep the two lists
                    ' aligned by index.
                    GroupsList.Add(GroupList)
                End If
            End While

            FileClose(2)

            ' The three published fields are replaced together, which keeps m_UserNames and
            ' m_GroupsList index-aligned for the readers.
            gFileSureContext.m_UserNames = UserNames
            gFileSureContext.m_GroupsList = GroupsList
            gFileSureContext.m_dGroupMembership = dGroupMembership

            ' The temp file is passed to Utility.DeleteWhenPossible instead of being deleted
            ' directly here.
            Utility.DeleteWhenPossible.AddFile(tempFileName)
        End Using
    End Sub

    ''' <summary>
    ''' Mirrors the source 1 loader step for step, but calls the service's 2-suffixed methods and
    ''' writes only the 2-suffixed context fields. It also uses file number 2.
    ''' </summary>
    Public Sub LoadGroupMembership2FromSoxService2()
        Using Utility.RALRAREXLog.Log.InfoCall()
            Dim lastUpdated As DateTime = DateAndTime.Now
            Dim reset As Boolean = False

            ' The stats call fills m_bGroupMembership2, lastUpdated and reset for source 2.
            gFileSureContext.m_iFileSureService.GetGroupMembershipStats2(gFileSureContext.m_bGroupMembership2, lastUpdated, reset)

            If Not gFileSureContext.m_bGroupMembership2 Or reset = False Then
                System.Diagnostics.Trace.WriteLine("Load isn't complete or group membership isn't turned on")
                Exit Sub
            End If

            Dim domain As String = ""
            Dim login As String = ""
            Dim password As String = ""
            Dim rate As Integer
            Dim netBiosName As String = ""

            ' GetLoginInformation2 takes no dontLoadGroups flag, unlike the first source's call.
            gFileSureContext.m_iFileSureService.GetLoginInformation2(domain, login, password, rate, netBiosName)

            ' Only domain, login, rate and NetBIOS name are kept for source 2. The password is
            ' read and dropped.
            gFileSureContext.m_DomainName2 = domain
            gFileSureContext.m_LoginUser2 = login
            gFileSureContext.m_PollRate2 = rate
            gFileSureContext.m_netBIOSName2 = netBiosName

            ' The same skip rule applies as for source 1: the rate is treated as seconds and
            ' compared with rounded elapsed minutes, and a missing dictionary forces a refresh.
            Dim timeUsed As TimeSpan = DateTime.Now() - lastUpdated
            Dim minsUsed As Integer = CInt(timeUsed.TotalMinutes)
            If minsUsed < rate / 60 And Not gFileSureContext.m_dGroupMembership2 Is Nothing Then
                System.Diagnostics.Trace.WriteLine("No need to refresh groups")
                Exit Sub
            End If

            ' A fresh temp file receives the source 2 dump.
            Dim tempFileName As String = Path.GetTempFileName()
            System.Diagnostics.Trace.WriteLine(tempFileName)

            gFileSureContext.m_iFileSureService.DumpGroupMembership2(tempFileName)

            ' The fixed file number 2 is shared with the source 1 loader, so the two must run one
            ' after the other.
            FileOpen(2, tempFileName, OpenMode.Input)

            Dim line As String

            Try
                line = LineInput(2)
            Catch ex As Exception
                System.Diagnostics.Trace.Write(ex)
                gFileSureContext.m_bGroupMembership2 = False
                FileClose(2)
                Utility.DeleteWhenPossible.AddFile(tempFileName)
                Exit Sub
            End Try

            ' The same "UserName:" line format is parsed as for source 1, into locals that are
            ' published only after the whole file has been read.
            Dim dGroupMembership As New Dictionary(Of String, ArrayList)
            Dim GroupList As ArrayList = Nothing
            Dim UserNames As New ArrayList
            Dim GroupsList As New ArrayList
            Dim UserNameSearch As String = "UserName:"
            Dim nextUserName As String = ""

            ' The loop reads until EOF. A user line starts a new group slot, and a group line is
            ' added to both that slot and the group's member list.
            While Not EOF(2)
                line = LineInput(2)

                Dim idx As Int16 = InStr(line, UserNameSearch, CompareMethod.Text)
                If idx = 0 Then
                    Dim gn As String = line.Trim()
                    GroupList.Add(gn)
                    Dim al As ArrayList = Nothing
                    If Not dGroupMembership.ContainsKey(gn) Then
                        al = New ArrayList
                        dGroupMembership.Add(gn, al)
                    Else
                        al = dGroupMembership.Item(gn)
                    End If

                    al.Add(nextUserName)

                Else
                    nextUserName = Mid(line, idx + UserNameSearch.Length).Trim()
                    UserNames.Add(nextUserName)
                    GroupList = New ArrayList()
                    GroupsList.Add(GroupList)
                End If
            End While

            FileClose(2)

            ' The three published source 2 fields are replaced together, keeping m_UserNames2 and
            ' m_GroupsList2 aligned by index.
            gFileSureContext.m_UserNames2 = UserNames
            gFileSureContext.m_GroupsList2 = GroupsList
            gFileSureContext.m_dGroupMembership2 = dGroupMembership

            Utility.DeleteWhenPossible.AddFile(tempFileName)
        End Using
    End Sub

    ''' <summary>
    ''' Runs the source 1 load and then the source 2 load on the calling thread. This order keeps
    ''' their shared file number 2 from being open twice at once.
    ''' </summary>
    Public Sub LoadGroupMembershipFromSoxService()
        Using Utility.RALRAREXLog.Log.InfoCall()
            LoadGroupMembershipFromSoxService1()
            LoadGroupMembership2FromSoxService2()
        End Using
    End Sub

    ''' <summary>
    ''' Starts both loads on a new named thread and returns at once. The caller gets no handle to
    ''' wait on, and the context fields are written from that thread while other code may read them.
    ''' </summary>
    Public Sub LoadGroupMembershipOnThread()
        Dim s As System.Threading.ThreadStart = New Threading.ThreadStart(AddressOf LoadGroupMembershipFromSoxService)
        Dim t As System.Threading.Thread = New System.Threading.Thread(s)
        t.Name = "LoadGroupMembership"
        t.Start()
    End Sub

    ''' <summary>
    ''' Decides group membership for one user of source 1. A "NETBIOS\" prefix is stripped first,
    ''' then the user is looked up in m_UserNames. If the lookup fails, the stripped user name
    ''' itself is matched against the group filter, without regex.
    ''' </summary>
    Public Function PassesGroupFilter1(ByVal userName As String, ByVal groupFilter As String, ByVal useRegEx As Boolean) As Boolean
        ' The upper-cased copy is used for the prefix search, so the NetBIOS name matches
        ' regardless of case. When a prefix is found, the remaining name is upper case: for
        ' "corp\alice" with NetBIOS "CORP", testUserName becomes "ALICE".
        Dim testName As String = userName.ToUpper.Trim()
        Dim testTemp As String = gFileSureContext.m_netBIOSName.ToUpper.Trim + "\"
        Dim idx As Int16 = InStr(testName, testTemp)
        Dim testUserName As String = userName
        If idx > 0 Then
            testUserName = Mid(testName, testTemp.Length + 1)
        End If

        Dim idxUserName As Int16 = 0
        ' Here the stored name is the value tested and testUserName acts as the pattern. This is
        ' the same argument order used for groupFilter below.
        For Each name As String In gFileSureContext.m_UserNames
            If PassesFilter(name, testUserName, useRegEx) Then
                ' idxUserName counts the loop position, so it indexes the matching user's group
                ' list in m_GroupsList.
                For Each gn As String In gFileSureContext.m_GroupsList(idxUserName)
                    If PassesFilter(gn, groupFilter, useRegEx) Then
                        Return True
                    End If
                Next
                ' Only the first stored name that matches decides the result. Later names that
                ' also match are never examined.
                Return False
            End If
            idxUserName += 1
        Next
        ' When no stored user matches, for example before any load or for an unknown account, the
        ' decision falls back to testing the user name against the group filter as a plain,
        ' non-regex pattern.
        Return PassesFilter(testUserName, groupFilter, False)
    End Function

    ''' <summary>
    ''' Mirrors PassesGroupFilter1 but strips m_netBIOSName2 and searches the source 2 lists.
    ''' </summary>
    Public Function PassesGroupFilter2(ByVal userName As String, ByVal groupFilter As String, ByVal useRegEx As Boolean) As Boolean
        Dim testName As String = userName.ToUpper.Trim()
        Dim testTemp As String = gFileSureContext.m_netBIOSName2.ToUpper.Trim + "\"
        Dim idx As Int16 = InStr(testName, testTemp)
        Dim testUserName As String = userName
        If idx > 0 Then
            testUserName = Mid(testName, testTemp.Length + 1)
        End If

        Dim idxUserName As Int16 = 0
        For Each name As String In gFileSureContext.m_UserNames2
            If PassesFilter(name, testUserName, useRegEx) Then
                For Each gn As String In gFileSureContext.m_GroupsList2(idxUserName)
                    If PassesFilter(gn, groupFilter, useRegEx) Then
                        Return True
                    End If
                Next
                Return False
            End If
            idxUserName += 1
        Next
        Return PassesFilter(testUserName, groupFilter, False)
    End Function

    ''' <summary>
    ''' VB's Or evaluates both sides, so both sources are always consulted. The result is True if
    ''' either one accepts the user.
    ''' </summary>
    Public Function PassesGroupFilter(ByVal userName As String, ByVal groupFilter As String, ByVal useRegEx As Boolean) As Boolean
        Return PassesGroupFilter1(userName, groupFilter, useRegEx) Or PassesGroupFilter2(userName, groupFilter, useRegEx)
    End Function

    ''' <summary>
    ''' Exclude filters are checked first and win. If any exclude matches, bFailedExcludeView is set
    ''' and False is returned. Otherwise the result is whether any include filter matches, so a list
    ''' of only exclude filters that none match still returns False.
    ''' </summary>
    Public Function TestAgainestFileViews(ByVal testStr As String, ByVal specs As ArrayList, ByVal bUseRegEx As Boolean, ByRef bFailedExcludeView As Boolean) As Boolean
        ' With no filters everything passes, and bFailedExcludeView keeps the value the caller
        ' passed in, because the reset below is never reached.
        If specs.Count = 0 Then
            Return True
        End If

        Dim bIncludeViewCheck As Boolean = False
        bFailedExcludeView = False

        Dim spec As ViewFilter
        ' bIncludeViewCheck first holds whether an exclude filter matched. Once it turns True, the
        ' "Not bIncludeViewCheck" condition stops further PassesFilter calls.
        For Each spec In specs
            If Not spec.isInclude And Not bIncludeViewCheck Then
                bIncludeViewCheck = PassesFilter(testStr, spec.specification, bUseRegEx)
            End If
        Next

        If bIncludeViewCheck Then
            bFailedExcludeView = True
            Return False
        End If

        ' This pass is reached only when no exclude filter matched, so bIncludeViewCheck starts
        ' False here, and the first include match ends the testing.
        For Each spec In specs
            If spec.isInclude And Not bIncludeViewCheck Then
                bIncludeViewCheck = PassesFilter(testStr, spec.specification, bUseRegEx)
            End If
        Next

        Return bIncludeViewCheck
    End Function

    ''' <summary>
    ''' Same exclude-first order as TestAgainestFileViews, but names are matched through
    ''' PassesUserNameFilter with the domain, and a list without include filters accepts any name
    ''' that no exclude filter rejects.
    ''' </summary>
    Public Function TestAgainestUserViews(ByVal testStr As String, ByVal domainName As String, ByVal specs As List(Of ViewFilter), ByVal bUseRegEx As Boolean) As Boolean
        If specs.Count = 0 Then
            Return True
        End If

        Dim bIncludeViewCheck As Boolean = False
        Dim spec As ViewFilter
        For Each spec In specs
            If Not spec.isInclude And Not bIncludeViewCheck Then
                bIncludeViewCheck = PassesUserNameFilter(domainName, testStr, spec.specification, bUseRegEx)
            End If
        Next

        If bIncludeViewCheck Then
            Return False
        End If

        ' bDefaultDeny stays True only when there is no include filter. Example: the filters
        ' [exclude "guest"] and the name "alice" pass the exclude pass, no include filter is seen,
        ' and the function returns True.
        Dim bDefaultDeny As Boolean = True
        For Each spec In specs
            If spec.isInclude And Not bIncludeViewCheck Then
                bDefaultDeny = False
                bIncludeViewCheck = PassesUserNameFilter(domainName, testStr, spec.specification, bUseRegEx)
            End If
        Next
        If bDefaultDeny Then
            Return True
        End If
        Return bIncludeViewCheck
    End Function

    ''' <summary>
    ''' Same logic as TestAgainestUserViews, except that a list holding only exclude filters returns
    ''' False for a name none of them matches.
    ''' </summary>
    Public Function NotUsedTestAgainestUserViews(ByVal testStr As String, ByVal domainName As String, ByVal specs As ArrayList, ByVal bUseRegEx As Boolean) As Boolean
        If specs.Count = 0 Then
            Return True
        End If

        Dim bIncludeViewCheck As Boolean = False
        Dim spec As ViewFilter
        For Each spec In specs
            If Not spec.isInclude And Not bIncludeViewCheck Then
                bIncludeViewCheck = PassesUserNameFilter(domainName, testStr, spec.specification, bUseRegEx)
            End If
        Next

        If bIncludeViewCheck Then
            Return False
        End If

        For Each spec In specs
            If spec.isInclude And Not bIncludeViewCheck Then
                bIncludeViewCheck = PassesUserNameFilter(domainName, testStr, spec.specification, bUseRegEx)
            End If
        Next

        Return bIncludeViewCheck
    End Function

    ''' <summary>
    ''' Builds the users of the include-matched groups of source 1 and removes the members of the
    ''' exclude-matched groups. It starts from every user when there is no include filter. Unlike
    ''' BuildGroupViewUserList1, it does not check the dictionary for Nothing and does not split a
    ''' domain prefix out of a filter.
    ''' </summary>
    Public Function NotUsedBuildGroupViewUserList(ByVal specs As ArrayList, ByVal bUseRegEx As Boolean) As List(Of String)
        Dim userList As New List(Of String)

        Dim includeSpecs As New ArrayList
        Dim excludeSpecs As New ArrayList
        Dim spec As ViewFilter
        For Each spec In specs
            If spec.isInclude Then
                includeSpecs.Add(spec)
            Else
                excludeSpecs.Add(spec)
            End If
        Next

        ' With only exclude filters, the candidates are all source 1 users, and the exclude pass
        ' below removes from them.
        If specs.Count = 0 Or includeSpecs.Count = 0 Then
            userList.AddRange(gFileSureContext.m_UserNames)
        End If

        If specs.Count = 0 Then
            Return userList
        End If
        ' Include pass: each group key that passes any include filter adds its members once,
        ' because Contains keeps the list free of duplicates.
        For Each keyValueGroupMembers As KeyValuePair(Of String, ArrayList) In gFileSureContext.m_dGroupMembership
            For Each spec In includeSpecs
                If PassesFilter(keyValueGroupMembers.Key, spec.specification, bUseRegEx) Then
                    For Each userName As String In keyValueGroupMembers.Value
                        If Not userList.Contains(userName) Then userList.Add(userName)
                    Next
                End If
            Next
        Next

        ' The exclude pass runs after every include has been applied, so an exclusion wins no
        ' matter where it sits in the filter list.
        For Each keyValueGroupMembers As KeyValuePair(Of String, ArrayList) In gFileSureContext.m_dGroupMembership
            For Each spec In excludeSpecs
                If PassesFilter(keyValueGroupMembers.Key, spec.specification, bUseRegEx) Then
                    For Each userName As String In keyValueGroupMembers.Value
                        If userList.Contains(userName) Then userList.Remove(userName)
                    Next
                End If
            Next
        Next

        Return userList
    End Function
    ''' <summary>
    ''' Same exclude-first shape as the user-view test, but each filter is applied through
    ''' PassesGroupFilter, which checks both sources.
    ''' </summary>
    Public Function NotUsedTestAgainestGroupViews(ByVal testStr As String, ByVal specs As ArrayList, ByVal bUseRegEx As Boolean) As Boolean
        If specs.Count = 0 Then
            Return True
        End If

        Dim bIncludeViewCheck As Boolean = False
        Dim spec As ViewFilter
        For Each spec In specs
            If Not spec.isInclude And Not bIncludeViewCheck Then
                bIncludeViewCheck = PassesGroupFilter(testStr, spec.specification, bUseRegEx)
            End If
        Next

        If bIncludeViewCheck Then
            Return False
        End If

        For Each spec In specs
            If spec.isInclude And Not bIncludeViewCheck Then
                bIncludeViewCheck = PassesGroupFilter(testStr, spec.specification, bUseRegEx)
            End If
        Next

        Return bIncludeViewCheck
    End Function

    ''' <summary>
    ''' Builds the source 1 users selected by group filters. It starts from all users when no
    ''' include filter exists, adds the members of groups that match include filters, then removes
    ''' the members of groups that match exclude filters. A filter with a domain prefix applies only
    ''' when that prefix matches m_netBIOSName.
    ''' </summary>
    Public Function BuildGroupViewUserList1(ByVal specs As List(Of ViewFilter), ByVal bUseRegEx As Boolean) As List(Of String)
        Dim userList As New List(Of String)

        Dim includeSpecs As New ArrayList
        Dim excludeSpecs As New ArrayList
        Dim spec As ViewFilter
        For Each spec In specs
            If spec.isInclude Then
                includeSpecs.Add(spec)
            Else
                excludeSpecs.Add(spec)
            End If
        Next

        ' These starting names come straight from m_UserNames, so names ending in "$" are included
        ' here, unlike in BuildCompleteUserList.
        If specs.Count = 0 Or includeSpecs.Count = 0 Then
            For Each user As String In gFileSureContext.m_UserNames
                userList.Add(user)
            Next
        End If

        If specs.Count = 0 Then
            Return userList
        End If

        ' With filters present but nothing loaded yet, the result is the starting list: all users
        ' (an empty m_UserNames before any load) when there is no include filter, or an empty list
        ' otherwise.
        If gFileSureContext.m_dGroupMembership Is Nothing Then
            Return userList
        End If

        For Each keyValueGroupMembers As KeyValuePair(Of String, ArrayList) In gFileSureContext.m_dGroupMembership
            For Each spec In includeSpecs
                Dim testString As String = spec.specification
                ' A filter like "CORP\Admins" is split into "CORP", which is tested against this
                ' source's NetBIOS name, and "Admins", which is tested against group names. A
                ' filter without a backslash is tested against group names as it is.
                Dim testIdx As Int16 = spec.specification.IndexOf("\")
                If testIdx > -1 Then
                    Dim domainName As String = testString.Substring(0, testIdx)
                    If testIdx < testString.Length Then
                        testString = testString.Substring(testIdx + 1)
                    End If
                    ' When the domain part does not match this source, the filter is skipped for
                    ' this group only, so a filter for another domain never touches these members.
                    If Not PassesFilter(gFileSureContext.m_netBIOSName, domainName, bUseRegEx) Then
                        Continue For
                    End If
                End If
                ' Members are added only if absent, so a user in several matching groups appears
                ' once.
                If PassesFilter(keyValueGroupMembers.Key, testString, bUseRegEx) Then
                    For Each userName As String In keyValueGroupMembers.Value
                        If Not userList.Contains(userName) Then userList.Add(userName)
                    Next
                End If
            Next
        Next

        ' The exclude pass splits domain prefixes the same way as the include pass, and it runs
        ' after all includes, so exclusion takes precedence.
        For Each keyValueGroupMembers As KeyValuePair(Of String, ArrayList) In gFileSureContext.m_dGroupMembership
            For Each spec In excludeSpecs
                Dim testString As String = spec.specification
                Dim testIdx As Int16 = testString.IndexOf("\")
                If testIdx > -1 Then
                    Dim domainName As String = spec.specification.Substring(0, testIdx)
                    If testIdx < testString.Length Then
                        testString = testString.Substring(testIdx + 1)
                    End If
                    If Not PassesFilter(gFileSureContext.m_netBIOSName, domainName, bUseRegEx) Then
                        Continue For
                    End If
                End If
                If PassesFilter(keyValueGroupMembers.Key, testString, bUseRegEx) Then
                    For Each userName As String In keyValueGroupMembers.Value
                        If userList.Contains(userName) Then userList.Remove(userName)
                    Next
                End If
            Next
        Next

        Return userList
    End Function

    ''' <summary>
    ''' Mirrors BuildGroupViewUserList1 over the source 2 users and dictionary, and matches domain
    ''' prefixes against m_netBIOSName2.
    ''' </summary>
    Public Function BuildGroupViewUserList2(ByVal specs As List(Of ViewFilter), ByVal bUseRegEx As Boolean) As List(Of String)
        Dim userList As New List(Of String)

        Dim includeSpecs As New ArrayList
        Dim excludeSpecs As New ArrayList
        Dim spec As ViewFilter
        For Each spec In specs
            If spec.isInclude Then
                includeSpecs.Add(spec)
            Else
                excludeSpecs.Add(spec)
            End If
        Next

        If specs.Count = 0 Or includeSpecs.Count = 0 Then
            For Each user As String In gFileSureContext.m_UserNames2
                userList.Add(user)
            Next
        End If

        If specs.Count = 0 Then
            Return userList
        End If

        ' An unloaded source 2 dictionary stops the build here, so only the starting list is
        ' returned.
        If gFileSureContext.m_dGroupMembership2 Is Nothing Then
            Return userList
        End If

        ' Include filters whose domain part does not match m_netBIOSName2 are skipped for this
        ' source.
        For Each keyValueGroupMembers As KeyValuePair(Of String, ArrayList) In gFileSureContext.m_dGroupMembership2
            For Each spec In includeSpecs
                Dim testString As String = spec.specification
                Dim testIdx As Int16 = spec.specification.IndexOf("\")
                If testIdx > -1 Then
                    Dim domainName As String = testString.Substring(0, testIdx)
                    If testIdx < testString.Length Then
                        testString = testString.Substring(testIdx + 1)
                    End If
                    If Not PassesFilter(gFileSureContext.m_netBIOSName2, domainName, bUseRegEx) Then
                        Continue For
                    End If
                End If
                If PassesFilter(keyValueGroupMembers.Key, testString, bUseRegEx) Then
                    For Each userName As String In keyValueGroupMembers.Value
                        If Not userList.Contains(userName) Then userList.Add(userName)
                    Next
                End If
            Next
        Next

        For Each keyValueGroupMembers As KeyValuePair(Of String, ArrayList) In gFileSureContext.m_dGroupMembership2
            For Each spec In excludeSpecs
                Dim testString As String = spec.specification
                Dim testIdx As Int16 = testString.IndexOf("\")
                If testIdx > -1 Then
                    Dim domainName As String = spec.specification.Substring(0, testIdx)
                    If testIdx < testString.Length Then
                        testString = testString.Substring(testIdx + 1)
                    End If
                    If Not PassesFilter(gFileSureContext.m_netBIOSName2, domainName, bUseRegEx) Then
                        Continue For
                    End If
                End If
                If PassesFilter(keyValueGroupMembers.Key, testString, bUseRegEx) Then
                    For Each userName As String In keyValueGroupMembers.Value
                        If userList.Contains(userName) Then userList.Remove(userName)
                    Next
                End If
            Next
        Next

        Return userList
    End Function

    ''' <summary>
    ''' Combines both sources' group-view users. bDomainAdded reports whether names were qualified
    ''' with their NetBIOS prefix, so callers know which form the names are in.
    ''' </summary>
    Public Function BuildGroupViewUserList(ByVal specs As List(Of ViewFilter), ByVal bUseRegEx As Boolean, ByRef bDomainAdded As Boolean) As List(Of String)
        Dim userList1 As List(Of String) = BuildGroupViewUserList1(specs, bUseRegEx)
        Dim userList2 As List(Of String) = BuildGroupViewUserList2(specs, bUseRegEx)
        ' Qualification happens only when both lists are non-empty. Example: [alice] and [bob]
        ' give ["CORP\alice", "LAB\bob"] for NetBIOS names CORP and LAB. [alice] and [] give
        ' ["alice"].
        bDomainAdded = userList1.Count > 0 And userList2.Count > 0
        Dim fullUserList As New List(Of String)
        ' Without qualification, the same name from both sources is added twice, once from each
        ' list.
        For Each user As String In userList1
            If bDomainAdded Then
                fullUserList.Add(gFileSureContext.m_netBIOSName & "\" & user)
            Else
                fullUserList.Add(user)
            End If
        Next

        For Each user As String In userList2
            If bDomainAdded Then
                fullUserList.Add(gFileSureContext.m_netBIOSName2 & "\" & user)
            Else
                fullUserList.Add(user)
            End If
        Next

        Return fullUserList
    End Function
    ''' <summary>
    ''' Returns the source 1 group names selected by the filters. All groups are used when no
    ''' include filter exists, then every copy of each group matching an exclude filter is removed.
    ''' An unloaded dictionary yields an empty list even when there are no filters.
    ''' </summary>
    Public Function BuildGroupList1(ByVal specs As List(Of ViewFilter), ByVal bUseRegEx As Boolean) As List(Of String)
        Dim groupList As New List(Of String)
        If gFileSureContext.m_dGroupMembership Is Nothing Then Return groupList

        Dim includeSpecs As New ArrayList
        Dim excludeSpecs As New ArrayList
        Dim spec As ViewFilter
        For Each spec In specs
            If spec.isInclude Then
                includeSpecs.Add(spec)
            Else
                excludeSpecs.Add(spec)
            End If
        Next

        Dim fullGroupList As New List(Of String)
        ' The candidate groups are the dictionary keys, so each group appears here once.
        For Each keyValueGroupMembers As KeyValuePair(Of String, ArrayList) In gFileSureContext.m_dGroupMembership
            fullGroupList.Add(keyValueGroupMembers.Key)
        Next

        ' With only exclude filters, every group starts in the result and the exclude pass removes
        ' from it.
        If specs.Count = 0 Or includeSpecs.Count = 0 Then
            For Each group As String In fullGroupList
                groupList.Add(group)
            Next
        End If

        If specs.Count = 0 Then
            Return groupList
        End If

        ' Each include filter appends the groups it matches, so a group matched by two include
        ' filters appears twice.
        For Each spec In includeSpecs
            Dim testString As String = spec.specification
            ' here we need to remove the domain name from the testString(if we pass the filter). 
            If String.IsNullOrEmpty(testString.Trim) Then
                Continue For
            End If
            ' Only a leading "*\" is stripped, so "*\Admins" is tested as "Admins". Any other
            ' domain prefix, such as "CORP\Admins", is kept and tested against bare group names.
            If testString.Length > 1 AndAlso testString.Substring(0, 2) = "*\" Then
                testString = testString.Substring(2)
            End If

            For Each group As String In fullGroupList
                If PassesFilter(group, testString, bUseRegEx) Then
                    groupList.Add(group)
                End If
            Next
        Next

        For Each spec In excludeSpecs
            Dim testString As String = spec.specification
            ' here we need to remove the domain name from the testString(if we pass the filter). 
            If String.IsNullOrEmpty(testString.Trim) Then
                Continue For
            End If
            If testString.Length > 1 AndAlso testString.Substring(0, 2) = "*\" Then
                testString = testString.Substring(2)
            End If
            For Each group As String In fullGroupList
                If PassesFilter(group, testString, bUseRegEx) Then
                    ' List.Remove drops one occurrence per call and returns False when none is
                    ' left, so this loop removes every copy added by several include filters.
                    While groupList.Remove(group)
                    End While
                End If
            Next
        Next

        Return groupList
    End Function
    ''' <summary>
    ''' Mirrors BuildGroupList1 over the source 2 dictionary, with the same blank-filter skip and
    ''' "*\" stripping.
    ''' </summary>
    Public Function BuildGroupList2(ByVal specs As List(Of ViewFilter), ByVal bUseRegEx As Boolean) As List(Of String)
        Dim groupList As New List(Of String)
        If gFileSureContext.m_dGroupMembership2 Is Nothing Then Return groupList

        Dim includeSpecs As New ArrayList
        Dim excludeSpecs As New ArrayList
        Dim spec As ViewFilter
        For Each spec In specs
            If spec.isInclude Then
                includeSpecs.Add(spec)
            Else
                excludeSpecs.Add(spec)
            End If
        Next

        Dim fullGroupList As New List(Of String)
        For Each keyValueGroupMembers As KeyValuePair(Of String, ArrayList) In gFileSureContext.m_dGroupMembership2
            fullGroupList.Add(keyValueGroupMembers.Key)
        Next

        If specs.Count = 0 Or includeSpecs.Count = 0 Then
            For Each group As String In fullGroupList
                groupList.Add(group)
            Next
        End If

        If specs.Count = 0 Then
            Return groupList
        End If

        For Each spec In includeSpecs
            Dim testString As String = spec.specification
            ' here we need to remove the domain name from the testString(if we pass the filter). 
            If String.IsNullOrEmpty(testString.Trim) Then
                Continue For
            End If
            If testString.Length > 1 AndAlso testString.Substring(0, 2) = "*\" Then
                testString = testString.Substring(2)
            End If

            For Each group As String In fullGroupList
                If PassesFilter(group, testString, bUseRegEx) Then
                    groupList.Add(group)
                End If
            Next
        Next

        For Each spec In excludeSpecs
            Dim testString As String = spec.specification
            ' here we need to remove the domain name from the testString(if we pass the filter). 
            If String.IsNullOrEmpty(testString.Trim) Then
                Continue For
            End If
            If testString.Length > 1 AndAlso testString.Substring(0, 2) = "*\" Then
                testString = testString.Substring(2)
            End If
            For Each group As String In fullGroupList
                If PassesFilter(group, testString, bUseRegEx) Then
                    While groupList.Remove(group)
                    End While
                End If
            Next
        Next

        Return groupList
    End Function
    ''' <summary>
    ''' Appends the source 2 groups after the source 1 groups, with no NetBIOS prefix and no removal
    ''' of duplicates, so a group name present in both sources appears twice.
    ''' </summary>
    Public Function BuildGroupList(ByVal specs As List(Of ViewFilter), ByVal bUseRegEx As Boolean) As List(Of String)
        Dim groupList As List(Of String) = BuildGroupList1(specs, bUseRegEx)
        Dim groupList2 As List(Of String) = BuildGroupList2(specs, bUseRegEx)
        For Each group As String In groupList2
            groupList.Add(group)
        Next

        Return groupList
    End Function

    ''' <summary>
    ''' Option codes 1 to 8 are preset ranges and 9 is custom. Any other value returns an empty
    ''' string.
    ''' </summary>
    Public Function DateFilterOptionToString(ByVal filterOption As Int16) As String
        Select Case filterOption
            Case 1 : Return "Previous 12 hours"
            Case 2 : Return "Previous day"
            Case 3 : Return "Previous week"
            Case 4 : Return "Previous 2 weeks"
            Case 5 : Return "Previous month"
            Case 6 : Return "Previous 3 months"
            Case 7 : Return "Previous 6 months"
            Case 8 : Return "Previous year"
            Case 9 : Return "Custom"
        End Select
        ' Reached for codes outside 1 to 9, such as 0.
        Return ""
    End Function
    Public Function StartDateFilterString(ByVal filterOption As Int16, ByVal startDateDT As DateTime) As String
        ' Any code below 9, including 0, shows the preset label, which is empty for 0. Only 9 and
        ' above format the given date.
        If filterOption < 9 Then
            Return DateFilterOptionToString(filterOption)
        End If
        Return startDateDT.ToShortDateString() & " " & startDateDT.ToShortTimeString()

    End Function
    ''' <summary>
    ''' Preset ranges always end at the present, so every code below 9 is labeled "Now".
    ''' </summary>
    Public Function EndDateFilterString(ByVal filterOption As Int16, ByVal endDateDT As DateTime) As String
        If filterOption < 9 Then
            Return "Now"
        End If
        Return endDateDT.ToShortDateString() & " " & endDateDT.ToShortTimeString()


    End Function

    ''' <summary>
    ''' Sets endTime to now and startTime to the preset offset before it. Both ByRef values are left
    ''' as the caller set them for the custom option 9.
    ''' </summary>
    Public Sub CalculateFilterTimes(ByVal filterOption As Int16, ByRef startTime As DateTime, ByRef endTime As DateTime)
        If filterOption = 9 Then Exit Sub

        endTime = DateTime.Now()
        ' Example: at 10:00, option 1 sets startTime to 22:00 the previous day. A code outside 1
        ' to 9, such as 0, still sets endTime to now but leaves startTime unchanged.
        Select Case filterOption
            Case 1 : startTime = endTime.AddHours(-12)
            Case 2 : startTime = endTime.AddDays(-1)
            Case 3 : startTime = endTime.AddDays(-7)
            Case 4 : startTime = endTime.AddDays(-14)
            Case 5 : startTime = endTime.AddMonths(-1)
            Case 6 : startTime = endTime.AddMonths(-3)
            Case 7 : startTime = endTime.AddMonths(-6)
            Case 8 : startTime = endTime.AddYears(-1)
        End Select
    End Sub

    ''' <summary>
    ''' The start of the previous count hours, days, weeks, months or years before endTime, unit being
    ''' the index in a Previous combo (0 hours to 4 years; any other index counts hours).
    ''' </summary>
    Public Function PreviousStartTime(ByVal endTime As DateTime, ByVal count As Integer, ByVal unit As Integer) As DateTime
        ' Example: count 2 with unit 2 goes back 14 days. AddMonths and AddYears clamp the day, so
        ' one month back from the 31st lands on the last day of a shorter month.
        Select Case unit
            Case 1 : Return endTime.AddDays(-count)
            Case 2 : Return endTime.AddDays(-7 * count)
            Case 3 : Return endTime.AddMonths(-count)
            Case 4 : Return endTime.AddYears(-count)
            Case Else : Return endTime.AddHours(-count)
        End Select
    End Function

    ''' <summary>
    ''' Returns True only when the user confirms the dialog and the export returns. A cancel returns
    ''' False, and an exception from Export reaches the caller.
    ''' </summary>
    Public Function SaveToExcelFile(ByVal grid As UltraGrid, ByVal defaultFileName As String) As Boolean
        Dim SFD As SaveFileDialog = New SaveFileDialog()
        SFD.Filter = "Microsoft Excel (*.xls)|*.xls"
        SFD.FilterIndex = 1
        SFD.RestoreDirectory = True
        SFD.FileName = defaultFileName

        ' RestoreDirectory puts the process's current directory back after the dialog, so browsing
        ' does not change relative paths elsewhere.
        If (SFD.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Dim uge As UltraGridExcelExporter = New UltraGridExcelExporter()
            uge.Export(grid, SFD.FileName)
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' A view-filter list box whose add and edit dialogs keep a most-recent-first history of
    ''' entered filters in a registry key. It warns before accepting a filter that
    ''' QuestionableFilter flags.
    ''' </summary>
    Public Class FileViewListBox
        Inherits SoxViewListBox


        ''' <summary>
        ''' Splits the text on ";" and checks each non-blank part. A part passes if it starts with
        ''' "?" or "*", a drive letter such as "C:\", or "\\". The first part that fails returns
        ''' True at once.
        ''' </summary>
        Public Function QuestionableFilter(ByVal wc As String) As Boolean
            Dim userWc As String = wc
            Dim bQuestionable As Boolean
            ' Example: "C:\data\*;*.log" returns False, and "data\*.txt" returns True.
            Dim filters() As String = userWc.Split(New Char() {";"c})
            bQuestionable = True
            For Each filter As String In filters
                Dim filterTrim As String = filter.Trim()
                If String.IsNullOrEmpty(filterTrim.Trim()) Then
                    Continue For
                End If

                ' Only the first character is checked, so "*" or "?*.txt" passes.
                Dim testStart As New Regex("^[?*].*")
                If testStart.Match(filterTrim).Success Then
                    bQuestionable = False
                    Continue For
                End If

                ' The drive-letter test ignores case, so "c:\temp" passes as well as "C:\temp".
                Dim testDriveLetter As New Regex("^[A-Z]:\\.*", RegexOptions.IgnoreCase)
                If testDriveLetter.Match(filterTrim).Success Then
                    bQuestionable = False
                    Continue For
                End If

                ' The pattern needs two literal backslashes at the start, as in a UNC path
                ' "\\server\share".
                Dim testMachine As New Regex("^\\\\.*")
                If testMachine.Match(filterTrim).Success Then
                    bQuestionable = False
                    Continue For
                End If

                ' Reaching this line means the part matched none of the three accepted forms.
                Return True
            Next

            ' Reached when every non-blank part passed, which gives False. An empty or all-blank
            ' input also reaches it and returns True, because bQuestionable starts True.
            Return bQuestionable
        End Function


        ''' <summary>
        ''' Shows the add dialog until the user cancels or enters a valid filter. An accepted filter
        ''' is moved to the top of the combo history, the history is written back to filtersKey, and
        ''' a new ViewFilter is added with the include flag taken from Radio1.
        ''' </summary>
        Public Overloads Overrides Function AddViewFilter(ByVal filtersKey As Microsoft.Win32.RegistryKey) As System.Windows.Forms.DialogResult
            Dim pathsBrowserWindow As New GetSingleStringComboWith2RadioAndFolderBrowse
            pathsBrowserWindow.Text = "Add " & ViewFilterClass & " " & ViewFilterType
            pathsBrowserWindow.EditTitle.Text = editPrompt
            pathsBrowserWindow.toolTip = toolTip
            pathsBrowserWindow.ttImage = ttImage

            ' Seeds the combo with the trimmed string values of filtersKey, skipping repeats, so
            ' earlier entries can be picked again.
            Dim names() As String = filtersKey.GetValueNames()
            Dim i As Int16
            For i = 0 To names.Length - 1
                Dim value As String = CType(filtersKey.GetValue(names(i)), String).Trim
                ' series of paths
                If Not pathsBrowserWindow.EditCombo.Items.Contains(value) Then
                    pathsBrowserWindow.EditCombo.Items.Add(value)
                End If
            Next
            ' The dialog opens with "*" and Include selected.
            pathsBrowserWindow.EditCombo.Text = "*"
            pathsBrowserWindow.Radio1.Text = "Include matching " & ViewFilterClassPlurar & " in " & ViewFilterType
            pathsBrowserWindow.Radio2.Text = "Exclude " & ViewFilterClassPlurar & " in " & ViewFilterType
            pathsBrowserWindow.Radio1.Checked = True
            pathsBrowserWindow.EditCombo.Focus()
            ' Each pass re-shows the dialog. Cancelling ends the loop and returns Cancel, while an
            ' invalid entry, or "No" at the warning, loops back to the dialog.
            While pathsBrowserWindow.ShowDialog() = System.Windows.Forms.DialogResult.OK
                Dim newFilter As String = pathsBrowserWindow.EditCombo.Text.Trim
                If IsValidAddView(newFilter) Then
                    ' A filter that passed validation but is flagged by QuestionableFilter is kept
                    ' only if the user answers Yes.
                    If QuestionableFilter(newFilter) Then
                        If MsgBox("While the filter: '" + newFilter + "' is technically valid;" + ControlChars.Lf + "it doesn’t appear that it will match any files." + ControlChars.Lf + ControlChars.Lf + "Are you sure that you want to use it?", MsgBoxStyle.YesNo, "Verify?") = MsgBoxResult.No Then
                            Continue While
                        End If

                    End If
                    ' Removing any existing copy before inserting at index 0 keeps the history
                    ' free of duplicates, with the newest filter first.
                    Dim existingPos As Int16 = pathsBrowserWindow.EditCombo.Items.IndexOf(newFilter)
                    If existingPos > -1 Then
                        pathsBrowserWindow.EditCombo.Items.RemoveAt(existingPos)
                    End If
                    pathsBrowserWindow.EditCombo.Items.Insert(0, newFilter)

                    For i = 0 To pathsBrowserWindow.EditCombo.Items.Count - 1
                        Dim value As String = CType(pathsBrowserWindow.EditCombo.Items(i), String)
                        ' Value names come from Str(i), which puts a leading space before
                        ' non-negative numbers, so entry 0 is stored under " 0". Every current
                        ' combo entry is rewritten in its new order.
                        filtersKey.SetValue(Str(i), value)
                    Next
                    ' The new filter's include flag comes from Radio1, and Add puts it into the
                    ' list box.
                    Dim newViewFilter As ViewFilter = New ViewFilter(newFilter, pathsBrowserWindow.Radio1.Checked)
                    Add(newViewFilter)
                    Return System.Windows.Forms.DialogResult.OK
                End If
            End While

            Return System.Windows.Forms.DialogResult.Cancel
        End Function

        ''' <summary>
        ''' Edits the selected ViewFilter in place through the same dialog and history handling as
        ''' AddViewFilter. It returns Cancel when nothing is selected or the user cancels.
        ''' </summary>
        Public Overloads Overrides Function EditSelected(ByVal filtersKey As Microsoft.Win32.RegistryKey) As System.Windows.Forms.DialogResult
            Dim pos As Int16 = SelectedIndex
            If pos < 0 Then
                Return System.Windows.Forms.DialogResult.Cancel
            End If

            ' existingView is changed directly below, so the list box's own entry is updated
            ' rather than replaced.
            Dim existingView As ViewFilter = viewFilters(pos)

            Dim pathsBrowserWindow As New GetSingleStringComboWith2RadioAndFolderBrowse
            pathsBrowserWindow.Text = "Edit " & ViewFilterClass & " " & ViewFilterType
            pathsBrowserWindow.EditTitle.Text = editPrompt
            pathsBrowserWindow.toolTip = toolTip
            pathsBrowserWindow.ttImage = ttImage

            Dim names() As String = filtersKey.GetValueNames()
            Dim i As Int16
            For i = 0 To names.Length - 1
                Dim value As String = CType(filtersKey.GetValue(names(i)), String).Trim
                ' series of paths
                If Not pathsBrowserWindow.EditCombo.Items.Contains(value) Then
                    pathsBrowserWindow.EditCombo.Items.Add(value)
                End If
            Next
            pathsBrowserWindow.EditCombo.Text = existingView.specification
            pathsBrowserWindow.Radio1.Text = "Include matching " & ViewFilterClassPlurar & " in " & ViewFilterType
            pathsBrowserWindow.Radio2.Text = "Exclude " & ViewFilterClassPlurar & " in " & ViewFilterType
            If existingView.isInclude Then
                pathsBrowserWindow.Radio1.Checked = True
            Else
                pathsBrowserWindow.Radio2.Checked = True
            End If
            pathsBrowserWindow.EditCombo.Focus()
            While pathsBrowserWindow.ShowDialog() = System.Windows.Forms.DialogResult.OK
                Dim newFilter As String = pathsBrowserWindow.EditCombo.Text.Trim
                newFilter = newFilter.Replace("/", "\")
                ' The selected position is passed along with the text, so validation can take the
                ' entry being edited into account.
                If IsValidEditView(newFilter, pos) Then
                    If QuestionableFilter(newFilter) Then
                        If MsgBox("While the filter: '" + newFilter + "' is technically valid;" + ControlChars.Lf + "it doesn’t appear that it will match any files." + ControlChars.Lf + ControlChars.Lf + "Are you sure that you want to use it?", MsgBoxStyle.YesNo, "Verify?") = MsgBoxResult.No Then
                            Continue While
                        End If

                    End If
                    Dim existingPos As Int16 = pathsBrowserWindow.EditCombo.Items.IndexOf(newFilter)
                    If existingPos > -1 Then
                        pathsBrowserWindow.EditCombo.Items.RemoveAt(existingPos)
                    End If
                    pathsBrowserWindow.EditCombo.Items.Insert(0, newFilter)

                    For i = 0 To pathsBrowserWindow.EditCombo.Items.Count - 1
                        Dim value As String = CType(pathsBrowserWindow.EditCombo.Items(i), String)
                        filtersKey.SetValue(Str(i), value)
                    Next

                    ' The specification and include flag are both overwritten. Refresh then
                    ' redraws the list box so it shows the new text.
                    existingView.specification = newFilter
                    existingView.isInclude = pathsBrowserWindow.Radio1.Checked
                    Refresh()
                    Return System.Windows.Forms.DialogResult.OK

                End If
            End While

            Return System.Windows.Forms.DialogResult.Cancel
        End Function

    End Class

    ''' <summary>
    ''' Adds a registry key name to ViewListBox. Its parameterless AddViewFilter and EditSelected
    ''' open that key under the FileSure key and pass it to the RegistryKey overloads, which
    ''' FileViewListBox overrides.
    ''' </summary>
    Public Class SoxViewListBox
        Inherits ViewListBox

        ''' <summary>
        ''' Init with a key name must be called before the parameterless AddViewFilter or
        ''' EditSelected, because both use keyName.
        ''' </summary>
        Public Overloads Sub Init(ByVal classStr As String, ByVal TypeStr As String, ByVal registrykeyName As String)
            Init(classStr, TypeStr)
            keyName = registrykeyName
        End Sub
        Private keyName As String

        ''' <summary>
        ''' With an empty keyName nothing is shown, and the result is the default DialogResult
        ''' value, None.
        ''' </summary>
        Public Overloads Function AddViewFilter() As System.Windows.Forms.DialogResult
            If keyName.Length > 0 Then
                Dim objKey As Microsoft.Win32.RegistryKey
                Dim subKey As Microsoft.Win32.RegistryKey = FileSureCommon.FileSureConfiguration.GetFileSureKey()
                ' The key is opened writable because the dialog writes its history back. It is
                ' created when missing, so a first use still has a key to write.
                objKey = subKey.OpenSubKey(keyName, True) ' this key should exist
                If objKey Is Nothing Then
                    objKey = subKey.CreateSubKey(keyName)
                End If
                ' Both keys are closed after the dialog returns. The registry handles live only
                ' for the length of one dialog.
                AddViewFilter = AddViewFilter(objKey)
                objKey.Close()
                subKey.Close()
            End If
        End Function
        ''' <summary>
        ''' Same key handling as the parameterless AddViewFilter, but it runs the edit dialog for
        ''' the selected entry.
        ''' </summary>
        Public Overloads Function EditSelected() As System.Windows.Forms.DialogResult
            If keyName.Length > 0 Then
                Dim objKey As Microsoft.Win32.RegistryKey
                Dim subKey As Microsoft.Win32.RegistryKey = FileSureCommon.FileSureConfiguration.GetFileSureKey()
                objKey = subKey.OpenSubKey(keyName, True) ' this key should exist
                If objKey Is Nothing Then
                    objKey = subKey.CreateSubKey(keyName)
                End If
                EditSelected = EditSelected(objKey)
                objKey.Close()
                subKey.Close()
            End If
        End Function

    End Class

    ''' <summary>
    ''' A plain copy of one rule's settings and its three include/exclude filter lists. It can be
    ''' filled from a late-bound rule object or a sequential file, and written back to either.
    ''' </summary>
    Public Class RuleDetails
        Public active As Boolean
        Public ruleName As String
        Public operation As Integer
        Public eventType As Integer
        Public comment As String
        Public userNameFilters As New ArrayList
        Public groupNameFilters As New ArrayList
        Public fileNameFilters As New ArrayList

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Rule is late bound, so every member below is resolved at run time against whatever
        ''' object is passed.
        ''' </summary>
        Public Sub New(ByVal Rule As Object)
            active = Rule.active
            ruleName = Rule.RuleName
            operation = Rule.Operations

            Dim i As Integer
            Dim str As String
            Dim bIsInclude As Boolean
            ' Each filter is read by index, with the include flag returned through bIsInclude, and
            ' stored as a ViewFilter in the same order.
            Dim count As Integer = Rule.GetUsernameFilterCount()
            For i = 0 To count - 1
                str = Rule.GetUsernameFilter(i, bIsInclude)
                userNameFilters.Add(New ViewFilter(str, bIsInclude))
            Next

            count = Rule.GetGroupnameFilterCount()
            For i = 0 To count - 1
                str = Rule.GetGroupnameFilter(i, bIsInclude)
                groupNameFilters.Add(New ViewFilter(str, bIsInclude))
            Next

            count = Rule.GetFilenameFilterCount()
            For i = 0 To count - 1
                str = Rule.GetFilenameFilter(i, bIsInclude)
                fileNameFilters.Add(New ViewFilter(str, bIsInclude))
            Next

            eventType = Rule.GenerateEventType()
            comment = Rule.comment()
        End Sub

        ''' <summary>
        ''' Writes through VB file number 1, which the caller must have opened for output. The field
        ''' order here must match LoadFromFile exactly: four scalars, then each filter list as a
        ''' count followed by specification and include pairs, then the comment.
        ''' </summary>
        Public Sub WriteToFile(ByVal fileNo As Integer)
            Write(1, active)
            Write(1, ruleName)
            Write(1, operation)
            Write(1, eventType)

            ' Each list is written as its count first, so the reader knows how many pairs follow.
            ' One include filter "alice" is written as 1, then "alice", then #TRUE#.
            Write(1, userNameFilters.Count)
            For Each vf As ViewFilter In userNameFilters
                Write(1, vf.specification, vf.isInclude)
            Next

            Write(1, groupNameFilters.Count)
            For Each vf As ViewFilter In groupNameFilters
                Write(1, vf.specification, vf.isInclude)
            Next

            Write(1, fileNameFilters.Count)
            For Each vf As ViewFilter In fileNameFilters
                Write(1, vf.specification, vf.isInclude)
            Next

            ' WriteLine ends the record after the comment, so one rule takes one line.
            WriteLine(1, comment)
        End Sub

        ''' <summary>
        ''' Reads through VB file number 1 in the order WriteToFile wrote. Filters are appended to
        ''' the existing lists, so this should be called on a RuleDetails made with the empty
        ''' constructor.
        ''' </summary>
        Public Sub LoadFromFile(ByVal fileNo As Integer)
            Input(1, active)
            Input(1, ruleName)
            Input(1, operation)
            Input(1, eventType)

            Dim str As String = ""
            Dim bISINclude As Boolean = True
            Dim count As Integer = 0

            Dim i As Integer = 0
            ' The count read here sets how many specification and flag pairs follow for this list.
            ' A count of 0 skips straight to the next list.
            Input(1, count)
            For i = 0 To count - 1
                Input(1, str)
                Input(1, bISINclude)
                userNameFilters.Add(New ViewFilter(str, bISINclude))
            Next
            Input(1, count)
            For i = 0 To count - 1
                Input(1, str)
                Input(1, bISINclude)
                groupNameFilters.Add(New ViewFilter(str, bISINclude))
            Next
            Input(1, count)
            For i = 0 To count - 1
                Input(1, str)
                Input(1, bISINclude)
                fileNameFilters.Add(New ViewFilter(str, bISINclude))
            Next

            Input(1, comment)
        End Sub

        ''' <summary>
        ''' Writes these settings into a late-bound rule between LockRule and UnlockRule. Each
        ''' filter list is emptied before it is refilled, so the rule ends up with exactly these
        ''' filters.
        ''' </summary>
        Public Sub SaveToRule(ByVal rule As Object)
            rule.LockRule()
            rule.RuleName = ruleName
            Dim vf As ViewFilter

            rule.EmptyUserFilters()
            rule.EmptyGroupFilters()
            rule.EmptyFilenameFilters()
            For Each vf In userNameFilters
                rule.AddUserFilter(vf.specification, vf.isInclude)
            Next
            For Each vf In groupNameFilters
                rule.AddGroupFilter(vf.specification, vf.isInclude)
            Next
            For Each vf In fileNameFilters
                rule.AddFileNameFilter(vf.specification, vf.isInclude)
            Next
            rule.operations = operation
            ' ResponseType is always set to IFSRESPONSEAUDIT, whatever the rule held before.
            rule.ResponseType = IFSRESPONSEAUDIT
            rule.GenerateEventType = eventType
            rule.comment = comment
            rule.UnlockRule()
        End Sub

        ''' <summary>
        ''' Asks the shared service which access the caller has, returned through the two ByRef
        ''' flags.
        ''' </summary>
        Public Sub GetUserAccess(ByRef fullAccess As Boolean, ByRef viewExport As Boolean)
            gFileSureContext.m_iFileSureService.GetCallerAccess(fullAccess, viewExport)
        End Sub
    End Class

    ''' <summary>Opens the file or link; a failure to open it is logged, as the How-to links do.</summary>
    Public Sub OpenOrLog(ByVal target As String)
        ' Process.Start opens the target through the shell, so a file path or a link opens in its
        ' associated program. An exception, such as a missing file or no associated program, is
        ' logged instead of reaching the caller.
        Try
            Process.Start(target)
        Catch ex As Exception
            RALRAREXLog.Error(ex)
        End Try
    End Sub

End Module
