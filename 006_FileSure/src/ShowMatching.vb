' Lists which groups and users match the view filters supplied before the form loads. Callers add
' user and group filters through the Add methods, and the Load handler then fills three list boxes
' in one pass: groups matching the group filters, candidate items, and items that satisfy both
' kinds of filter. Group membership is refreshed from the service first, so the group-based user
' list reflects current data. Each list is sorted before display.
Imports System.Data.SQLite
Imports TracerX
Imports Utility.RALRAREXLog
Imports Microsoft.Win32

Public Class ShowMatching
    Public filters As New ArrayList
    ''' <summary>
    ''' When True, candidates come from the two context user-name lists and are checked against the
    ''' user filters; when False, candidates are the users found through the group filters.
    ''' </summary>
    Public bCheckUsers As Boolean = True
    Public m_userFilters As New List(Of GlobalFuncs.ViewFilter)
    Public m_groupFilters As New List(Of GlobalFuncs.ViewFilter)

    Public Sub AddUserFilter(ByVal vf As GlobalFuncs.ViewFilter)
        m_userFilters.Add(vf)
    End Sub
    Public Sub AddGroupFilter(ByVal vf As GlobalFuncs.ViewFilter)
        m_groupFilters.Add(vf)
    End Sub
    Public Sub AddFilter(ByVal filterStr As String, ByVal isInclude As Boolean)

        Dim vf As New GlobalFuncs.ViewFilter(filterStr, isInclude)
        filters.Add(vf)
    End Sub
    Private Sub ShowMatching_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Using Log.InfoCall
            Dim bContine As Boolean
            Dim curUsers As New List(Of String)
            Dim curGroups As New List(Of String)
            Dim allFilteredUsers As New List(Of String)
            Dim retVal As Boolean

            ' Both domain names are set to empty rather than Nothing, so the filter tests in the
            ' else branch receive a string.
            If SoxCommon.gFileSureContext.m_DomainName Is Nothing Then
                SoxCommon.gFileSureContext.m_DomainName = ""
            End If

            If SoxCommon.gFileSureContext.m_DomainName2 Is Nothing Then
                SoxCommon.gFileSureContext.m_DomainName2 = ""
            End If
            SoxCommon.LoadGroupMembershipFromSoxService()

            ' retVal is set by this call; when True, user names are compared in the qualified form
            ' NetBIOS\name, so the loops below prefix each name before looking it up in curUsers.
            Dim matchingUsers As List(Of String) = SoxCommon.BuildGroupViewUserList(m_groupFilters, False, retVal)
            curUsers.AddRange(matchingUsers)
            Dim matchingGroups As List(Of String) = SoxCommon.BuildGroupList(m_groupFilters, False)
            matchingGroups.Sort()
            For Each s As String In matchingGroups
                lbMatchingGroups.Items.Add(s)
            Next
            If bCheckUsers Then
                For Each currentUsername As String In SoxCommon.gFileSureContext.m_UserNames
                    bContine = SoxCommon.TestAgainestUserViews(currentUsername, SoxCommon.gFileSureContext.m_netBIOSName, m_userFilters, False)
                    If bContine Then
                        Dim uu As String = currentUsername
                        If retVal Then
                            uu = SoxCommon.gFileSureContext.m_netBIOSName & "\" & currentUsername
                        End If
                        ' A user reaches the both-filters list only if it also came out of the
                        ' group filters; every user passing the user filters still appears in the
                        ' matching items list.
                        If curUsers.Contains(uu) Then
                            allFilteredUsers.Add(uu)
                        End If

                        curGroups.Add(uu)

                    End If
                Next
                ' Same steps for the second domain's users, qualified with that domain's own
                ' NetBIOS name.
                For Each currentUsername As String In SoxCommon.gFileSureContext.m_UserNames2
                    bContine = SoxCommon.TestAgainestUserViews(currentUsername, SoxCommon.gFileSureContext.m_netBIOSName2, m_userFilters, False)
                    If bContine Then
                        Dim uu As String = currentUsername
                        If retVal Then
                            uu = SoxCommon.gFileSureContext.m_netBIOSName2 & "\" & currentUsername
                        End If
                        If curUsers.Contains(uu) Then
                            allFilteredUsers.Add(uu)
                        End If

                        curGroups.Add(uu)
                    End If
                Next

            Else
                For Each u As String In curUsers
                    ' With no user filters, nothing reaches the both-filters list. A user counts
                    ' if the filters accept it under either domain name, and Or evaluates both
                    ' tests.
                    If m_userFilters.Count > 0 AndAlso (SoxCommon.TestAgainestUserViews(u, SoxCommon.gFileSureContext.m_DomainName, m_userFilters, False) Or SoxCommon.TestAgainestUserViews(u, SoxCommon.gFileSureContext.m_DomainName2, m_userFilters, False)) Then
                        allFilteredUsers.Add(u)
                    End If
                    curGroups.Add(u)

                Next
            End If
            curGroups.Sort()
            allFilteredUsers.Sort()
            For Each s As String In curGroups
                lbMatchingItems.Items.Add(s)
            Next
            For Each s As String In allFilteredUsers
                lbOtherFiltersApplied.Items.Add(s)
            Next
        End Using
    End Sub
End Class
