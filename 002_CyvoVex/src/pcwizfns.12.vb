' Maps a color index to an RGB value and provides helpers that check or switch the active project
' view. The view helpers share module state: the project object, the current view name, the
' XML-file flag and the name held in fnname for logging. IsCurrentViewATaskView and
' ApplyAGanttView reload the current view name from the project before using it.
' IsCurrentViewAresourceView and IsCurrentViewANetworkView read that name as it stands, so it must
' be set first. Each routine catches exceptions and logs them under code "E1" with its own name.
Partial Module pcwizfns

#Region "colors"

    ''' <summary>
    ''' The index is ByRef, so clamping it changes the caller's variable too. For example, -3
    ''' becomes 0 (white) and 25 becomes 18 (black).
    ''' </summary>
    Public Function getrgbcolor(ByRef indexcolor As Integer) As Long
        fnname = "getrgbcolor"
        logthis("1", "getrgbcolor")
        ' Black is the starting value, and it is what gets returned if an exception is raised
        ' before a case matches.
        Dim getrgbcolorRet As Long = RGB(0, 0, 0)
        Try
            If indexcolor < 0 Then indexcolor = 0
            If indexcolor > 18 Then indexcolor = 18
            Select Case indexcolor
                Case 0
                    getrgbcolorRet = RGB(255, 255, 255)
                Case 1
                    getrgbcolorRet = RGB(0, 255, 255)
                Case 2
                    getrgbcolorRet = RGB(255, 0, 255)
                Case 3
                    getrgbcolorRet = RGB(0, 0, 255)
                Case 4
                    getrgbcolorRet = RGB(255, 255, 0)
                Case 5
                    getrgbcolorRet = RGB(0, 255, 0)
                Case 6
                    getrgbcolorRet = RGB(255, 0, 0)
                Case 7
                    getrgbcolorRet = RGB(192, 192, 192)
                Case 8
                    getrgbcolorRet = RGB(128, 128, 128)
                Case 9
                    getrgbcolorRet = RGB(0, 128, 128)
                Case 10
                    getrgbcolorRet = RGB(128, 0, 128)
                Case 11
                    getrgbcolorRet = RGB(0, 0, 128)
                Case 12
                    getrgbcolorRet = RGB(128, 128, 0)
                Case 13
                    getrgbcolorRet = RGB(0, 128, 0)
                Case 14
                    getrgbcolorRet = RGB(128, 0, 0)
                Case 15
                    getrgbcolorRet = RGB(255, 255, 128)
                Case 16
                    getrgbcolorRet = RGB(0, 255, 128)
                Case 17
                    getrgbcolorRet = RGB(128, 255, 255)
                Case 18
                    getrgbcolorRet = RGB(0, 0, 0)
            End Select
        Catch ex As Exception
            Dim errornumber As String = "E1"
            logerrormessage(errornumber, "getrgbcolor")

        End Try
        Return getrgbcolorRet
    End Function
#End Region
    

#Region "miscellaneous"
    Public Function IsCurrentViewAresourceView() As Boolean

        fnname = "IsCurrentViewAresourceView"
        logthis("1", "IsCurrentViewAresourceView")
        Dim IsCurrentViewAresourceViewRet As Boolean = False
        Try
            Dim rvname As String
            ' The count is read before the XML check. The loop that follows indexes the list from
            ' 1 through this count.
            Dim rvnumber As Integer = SmarterC1INT(objproject.resourceviewlist.count)
            If bIsFileXML = True Then
                ' When an XML file is loaded, this exits early with the default result of False.
                Exit Function
            End If
            fnname = "IsCurrentViewAresourceView"
            logthis("1", "IsCurrentViewAresourceView")
            Dim rvindex As Integer
            For rvindex = 1 To rvnumber
                rvname = objproject.resourceviewlist(rvindex)
                ' This is an exact, case-sensitive comparison against currentprojectview, which
                ' this function does not refresh.
                If rvname = currentprojectview Then
                    IsCurrentViewAresourceViewRet = True
                    Exit For
                End If
            Next rvindex
        Catch ex As Exception
            Dim errornumber As String = "E1"
            logerrormessage(errornumber, "IsCurrentViewAresourceView")
        End Try
        Return IsCurrentViewAresourceViewRet
    End Function
    Public Function IsCurrentViewANetworkView() As Boolean
        fnname = "IsCurrentViewANetworkView"
        logthis("1", "IsCurrentViewANetworkView")
        Dim IsCurrentViewANetworkViewRet As Boolean = False
        Try
            Dim str As String = currentprojectview
            ' InStr returns 0 when there is no match. Only the spellings "Network" and "network"
            ' are tested, so a view named "NETWORK DIAGRAM" gives False.
            If InStr(str, "Network") > 0 Or InStr(str, "network") > 0 Then
                IsCurrentViewANetworkViewRet = True
            End If
        Catch ex As Exception
            Dim errornumber As String = "E1"
            logerrormessage(errornumber, "IsCurrentViewANetworkView")

        End Try
        Return IsCurrentViewANetworkViewRet
    End Function
    Public Function IsCurrentViewATaskView() As Boolean

        fnname = "IsCurrentViewATaskView"
        logthis("1", "IsCurrentViewATaskView")
        Dim IsCurrentViewATaskViewRet As Boolean = False
        ' The global view name is refreshed here, before the XML check. That means it is updated
        ' even when the function exits early.
        currentprojectview = objproject.CurrentView
        If bIsFileXML = True Then
            Exit Function
        End If

        Dim tvname As String
        Try
            For Each tvname In objproject.TaskViewList
                If (tvname = currentprojectview) Then
                    IsCurrentViewATaskViewRet = True
                    Exit For
                End If
            Next tvname
        Catch ex As Exception
            Dim errornumber As String = "E1"
            logerrormessage(errornumber, "IsCurrentViewATaskView")
        End Try
        Return IsCurrentViewATaskViewRet
    End Function
    Public Sub ApplyAGanttView()

        fnname = "ApplyAGanttView"
        logthis("1", "ApplyAGanttView")
        currentprojectview = objproject.CurrentView
        ' If a task view is already showing, it is left in place and no Gantt view is applied.
        If IsCurrentViewATaskView() = True Then
            Exit Sub
        End If
        Try
            Dim tvname As String
            If bIsFileXML = True Then
                Exit Sub
            End If
            fnname = "ApplyAGanttView"
            Dim gantt As String
            Dim tvnumber As Integer = SmarterC1INT(objproject.TaskViewList.count)
            ' The first task view is the fallback when no view name contains "gantt".
            gantt = objproject.TaskViewList(1)
            For x = 1 To tvnumber
                ' The name is lowercased before matching, so the lowercased form is what ViewApply
                ' receives.
                tvname = LCase(objproject.TaskViewList(x))
                If InStr(tvname, "gantt") > 0 Then
                    gantt = tvname
                    Exit For
                End If
            Next x
            objproject.Application.ViewApply(gantt)
        Catch ex As Exception
            Dim errornumber As String = "E1"
            logerrormessage(errornumber, "ApplyAGanttView")
        End Try
    End Sub
    Public Sub ApplyAResourceView()
        logthis("1", "Applyaresourceview")
        Try
            ' The view is applied only when WhichMain is "builtin". For any other value this
            ' routine does nothing.
            If WhichMain <> "builtin" Then
            Else
                If bIsFileXML = True Then
                    Exit Sub
                End If
                fnname = "ApplyAResourceView"
                Dim rvname As String
                ' The first entry in the resource view list is always the one applied.
                rvname = objproject.ResourceViewList(1)
                objproject.Application.ViewApply(rvname)
            End If
        Catch ex As Exception
            Dim errornumber As String = "E1"
            logerrormessage(errornumber, "ApplyAResourceView")
        End Try
    End Sub
    Public Sub setcommonuniqueid(ByVal refreshwith As String)
        Dim s As String
        ' A blank value, or one shorter than three characters, falls back to "uniqueid". For
        ' example, "id" becomes "uniqueid".
        If IsBlank(refreshwith) Or Len(refreshwith) < 3 Then
            refreshwith = "uniqueid"
        End If
        s = "projectrefreshvariable"
        ' The same value is saved under both setting names, so the refresh variable and the
        ' link-tasks ID field always hold the same field name.
        saveregistrysetting(s, refreshwith)
        s = "linktasksidfield"
        saveregistrysetting(s, refreshwith)

    End Sub


#End Region
End Module
