' Refreshes a chart held in objmilestones from a Microsoft Project schedule held in objproject.
' GetScheduleTagAndOpenFile calls IsFileRefreshable to check that the chart carries tags in cells
' or on symbols. It then parses the comma-separated schedule tag into module and global refresh
' settings and opens the project. AppendTasks walks the project's tasks, looks each one up in the
' chart by the value of the refresh field, and passes unmatched tasks to AppendSingleTask, which
' writes cell tags, symbology and columns for one row. ReportProjectTasksNotMatched does the same
' lookup over the selected tasks and builds a text report through WriteOutRefreshRecord, and
' RecomputeDateRanges stretches the chart's date range to fit its symbols.
Imports vb = Microsoft.VisualBasic


Module MPCmilesrefreshaux


    'Last modified: December 11, 2021
    Dim lastmilestonetask As Integer
    ''' <summary>
    ''' Expanded schedule tag loaded by IsFileRefreshable. GetScheduleTagAndOpenFile reads these
    ''' comma-separated fields from it: 1 start text field, 2 finish text field, 4 template name, 5
    ''' creation version, 6 rollup code field, 7 refresh field.
    ''' </summary>
    Dim RefreshScheduleTag As String
    ''' <summary>
    ''' UBound of the split tag, i.e. field count minus one ("a,b,c" gives 2). It is left unchanged
    ''' when the tag is under three characters.
    ''' </summary>
    Dim RefreshScheduleTagsize As Integer

    Public Sub AppendTasks(ByVal maxoutlinelevel As Integer) 'Last modified: November 5, 2021
        Dim taskcount As Integer
        Dim taskobj As Object
        Dim taski As Integer
        Dim taskx As Object
        Dim UseridStep As Integer
        Dim symbolrowno As Integer
        Dim idfieldname As String
        Dim idstring As String

        getcustomconstructsettings()

        ' AppendFlag is copied into SelectionFlag for each task, where TaskSelectFlag can read it.
        AppendFlag = getregistrysetting("appendflag", "none")

        With objmilestones
            projectrefreshvariable = fixedUptext(getregistrysetting("projectrefreshvariable", "uniqueid"))
            ' Appended rows start after this line unless merge mode picks the row.
            lastmilestonetask = smartstringtoint(.getlastusedline, 1)
            taskcount = nProjectTaskCount

            ' Returns before the project is touched when nProjectTaskCount is zero or negative.
            If taskcount < 1 Then
                Return
            End If

            idstring = " "

            bAppendingTasksDuringRefresh = True
            Try
                taskobj = objproject.tasks
                ' UseridStep is the loop bound over the 1-based task collection.
                UseridStep = taskobj.Count
                If UseridStep > 0 Then
                    For taski = 1 To UseridStep
                        taskx = taskobj(taski)
                        SelectionFlag = AppendFlag
                        ' A flag longer than three characters filters tasks through TaskSelectFlag
                        ' unless iAppendAllTasks is 1. For example the default "none" has length
                        ' 4, so filtering applies, while an empty flag lets every task through.
                        If Len(SelectionFlag) > 3 And Not TaskSelectFlag(taskx) And iAppendAllTasks <> 1 Then
                            Continue For
                        End If

                        '9/12/2017 begin change block #1
                        idfieldname = ColumnValue(taskx, projectrefreshvariable)
                        ' If the lookup throws, idstring keeps its previous value (a single space
                        ' at first), and that value decides whether this task counts as matched.
                        Try
                            idstring = .finduniqueidinsymbol(idfieldname)
                        Catch ex As Exception
                            logerrormessage("E1", "AppendTasks")
                        End Try

                        '9/12/2017 end change block #1

                        If Len(idstring) < 3 Then
                            ' A lookup result under three characters means no chart row carries
                            ' this id. In merge mode (iAppendMergeMode = 1) the task's
                            ' AppendSymbologyRowNumberfield column names the target row, and a row
                            ' of 0 or an unreadable value skips the task. Otherwise the task goes
                            ' on the line after lastmilestonetask.
                            If iAppendMergeMode = 1 Then
                                Try
                                    symbolrowno = CInt(ColumnValue(taskx, AppendSymbologyRowNumberfield)) 'Long
                                    If symbolrowno = 0 Then
                                        Continue For
                                    End If
                                Catch ex As Exception
                                    Dodebugmessage("Trouble appending using field: " & AppendSymbologyRowNumberfield, "AppendTasks")
                                    Continue For
                                End Try

                                Try
                                    ' currenttask must be set before AppendSingleTask runs,
                                    ' because that routine writes cell tags and the outline level
                                    ' to currenttask rather than to its taskno argument.
                                    currenttask = symbolrowno
                                    AppendSingleTask(taskx, symbolrowno)

                                Catch ex As Exception
                                    Dodebugmessage("Trouble appending to row " & symbolrowno, "AppendTasks")
                                    Continue For
                                End Try
                            Else
                                lastmilestonetask = lastmilestonetask + 1
                                currenttask = lastmilestonetask
                                AppendSingleTask(taskx, currenttask) 'rows appended = +new tasks added

                            End If
                        End If
                        ' The status is updated for matched and appended tasks, but tasks skipped
                        ' by Continue For get no update.
                        .setstatusmessage("Appending task #:" & LTrim(Str(taski)) & " of:" & LTrim(Str(UseridStep)))
                    Next taski
                End If

            Catch ex As Exception
                ' Any failure outside the per-task handlers ends the whole append, and later tasks
                ' are not processed.
                logerrormessage("E1", "AppendTasks")
                Return
            End Try
        End With


    End Sub
    Public Sub ReportProjectTasksNotMatched()
        Dim taskcount As Integer    'Long
        Dim taskobj As Object
        Dim taski As Integer    'Long
        Dim taskx As Object
        Dim totaltasks As Integer    'Long
        Dim var2 As String
        Dim name As String
        Dim projectname As String
        Dim percentjob As Integer    'Long
        Dim var3 As Integer    'Long
        Dim idfieldname As String
        Dim idstring As String
        Dim msg As String

        projectname = UCase(objproject.name)
        WriteOutRefreshRecord("  ")
        ' A blank line, then a header naming the upper-cased project, are added to the report
        ' before any task lines.
        WriteOutRefreshRecord("Tasks in Microsoft Project schedule:  " & projectname & "  which are not on the Milestones schedule:")

        With objmilestones
            projectrefreshvariable = fixedUptext(getregistrysetting("projectrefreshvariable", "uniqueid"))
            lastmilestonetask = smartstringtoint(.getlastusedline, 1)
            taskcount = nProjectTaskCount
            ' The guard uses the project task count, but the loop below works on the active
            ' selection.
            If taskcount < 1 Then
                Return
            End If

            '3/12/16 begin change block #1
            Try

                ' Only tasks in the application's active selection are checked, whereas
                ' AppendTasks walks every task in the project.
                taskobj = objproject.application.activeselection.tasks
                taskcount = taskobj.Count
                totaltasks = taskcount

                idstring = " "
                If taskcount > 0 Then
                    For taski = 1 To taskcount
                        ' Percent is rounded by CType. For example, task 3 of 8 gives 37.5, which
                        ' rounds to 38. The result is capped at 100.
                        var3 = CType(taski / taskcount * 100, Integer)
                        percentjob = var3
                        If percentjob > 100 Then percentjob = 100
                        objmilestones.SetStatusMessage("Checking for Project Tasks Not Matched:" & percentjob & "%")

                        objmilestones.SetStatusMessage("Pass 3-Task:" & taski & " of:" & taskcount & " " & percentjob & "%")
                        taskx = taskobj(taski)
                        name = ColumnValue(taskx, "name")
                        idfieldname = ColumnValue(taskx, projectrefreshvariable)
                        var2 = ColumnValue(taskx, "uniqueid")
                        ' An empty refresh-field value is replaced by a single space before the
                        ' lookup.
                        If Len(idfieldname) < 1 Then
                            idfieldname = " "
                        End If
                        Try
                            idstring = .finduniqueidinsymbol(idfieldname)
                        Catch ex As Exception
                            logerrormessage("E1", "ReportProjectTasksNotMatched")
                        End Try


                        ' The same under-three-characters rule as AppendTasks marks a task as
                        ' unmatched. The refresh id is added to the message only when the refresh
                        ' field is not uniqueid.
                        If Len(idstring) < 3 Then
                            lastmilestonetask = lastmilestonetask + 1
                            currenttask = lastmilestonetask
                            If LCase(projectrefreshvariable) = "uniqueid" Then
                                msg = "Project row: " & taski & " Unique ID: " & var2 & " Name: " & name
                            Else
                                msg = "Project row: " & taski & " Refresh ID: " & idfieldname & " Unique ID: " & var2 & " Name: " & name
                            End If

                            WriteOutRefreshRecord(msg)

                        End If

                        .setstatusmessage("Checking for Project tasks not matched:" & LTrim(Str(taski)) & " of:" & LTrim(Str(totaltasks)))
                    Next taski
                End If
            Catch ex As Exception
                logerrormessage("E1", "ReportProjectTasksNotMatched")
                Return
            End Try
        End With

    End Sub


    ''' <summary>
    ''' Returns the argument unchanged when TypeName reports "String". Otherwise, for example when
    ''' TypeName gives "Nothing", it returns smartstringtodouble of the argument formatted by Str.
    ''' </summary>
    Private Function Correctedstring(ByRef invar As String) As String
        Dim var2 As String
        FNname = "correctedstring"

        var2 = TypeName(invar)
        If var2 = "String" Then
            Return invar
        Else
            Return Str(smartstringtodouble(invar))
        End If
    End Function

    ''' <summary>
    ''' Also loads RefreshScheduleTag and its size for GetScheduleTagAndOpenFile, and sets
    ''' ptemplatename from field 4 when present. It returns True at the first line that has any
    ''' non-empty cell tag in columns 1–20 or a symbol tag longer than three characters, and False
    ''' for a chart with no lines or no such tags.
    ''' </summary>
    Function IsFileRefreshable() As Boolean
        Dim success As Boolean = True
        Dim search1 As String
        Dim tasklines As Integer
        Dim taskline As Integer
        Dim symbolloc As Integer
        Dim symbolnum As Integer

        With objmilestones
            FNname = "gettag"
            RefreshScheduleTag = .getexpandedscheduletag
            If Len(RefreshScheduleTag) < 3 Then

            Else
                refreshsplitinfo = Split(RefreshScheduleTag, ",")
                Logthis("FN:Gettag, info: ", RefreshScheduleTag)
                RefreshScheduleTagsize = UBound(refreshsplitinfo)
                If RefreshScheduleTagsize > 3 Then
                    ptemplatename = refreshsplitinfo(4)
                End If
            End If
            search1 = ""
            tasklines = .getnumberoflines
            If tasklines < 1 Then

            Else
                ' The chart is switched to 20 columns before the scan reads cell tags from columns
                ' 1 through 20.
                .use20columns()

                For taskline = 1 To tasklines
                    For symbolloc = 1 To 20
                        search1 = .getcelltag(taskline, symbolloc)
                        If Len(search1) > 0 Then
                            Return success
                        End If
                    Next
                    Dim nsymbols As Integer
                    nsymbols = .GetNumberOfSymbolsInLine(taskline)
                    If nsymbols > 0 Then
                        For symbolnum = 1 To nsymbols
                            search1 = .getsymbolproperty(taskline, symbolnum, "SymbolTag") 'esc_gets tag For single symbol
                            If Len(search1) > 3 Then
                                Return success
                            End If
                        Next
                    End If
                Next
            End If
        End With

        success = False
        Return success

    End Function
    Public Sub GetScheduleTagAndOpenFile()
        Dim myobj As Object

        myobj = objmilestones
        If IsFileRefreshable() = False Then

        Else
            FNname = "gettag"
            ' Depends on IsFileRefreshable having just set RefreshScheduleTagsize. A size of 0
            ' means the tag has at most one field, so the defaults below are used.
            If RefreshScheduleTagsize > 0 Then
                Try
                    refreshsplitinfo = Split(RefreshScheduleTag, ",")
                    ' A first field of "NonRefreshable" (exact case) or "non-refreshable" (any
                    ' case) shows the message and ends the program with End, which is the same
                    ' path taken when IsFileRefreshable returns False.
                    If refreshsplitinfo(0) = "NonRefreshable" Or LCase(refreshsplitinfo(0)) = "non-refreshable" Then
                        GoTo quitquickly
                    End If
                    Logthis("1 - " & RefreshScheduleTag, "GetTag")
                    RefreshScheduleTagsize = UBound(refreshsplitinfo)

                    If RefreshScheduleTagsize > 3 Then
                        ptemplatename = refreshsplitinfo(4)
                    End If
                    ' Fields are read in order, and Exit Try stops at the first one that is
                    ' missing, so later settings keep their earlier values. For example, a
                    ' five-field tag (size 4) sets the start and finish fields, then exits before
                    ' the version, rollup and refresh fields are read.
                    Try
                        StartSymbolTextLine1Field = refreshsplitinfo(1)
                        If RefreshScheduleTagsize < 2 Then
                            'bad smartview tag format.
                            Exit Try
                        End If
                        FinishSymbolTextLine1Field = refreshsplitinfo(2)
                        If RefreshScheduleTagsize < 4 Then
                            Exit Try
                        End If
                        If RefreshScheduleTagsize < 5 Then
                            Exit Try
                        End If
                        Try
                            ' A version field that is not numeric falls back to msprojectversion.
                            chartcreationversion = CShort(refreshsplitinfo(5))
                        Catch ex As Exception
                            chartcreationversion = msprojectversion
                        End Try

                        If RefreshScheduleTagsize < 6 Then
                            Exit Try
                        End If
                        CodeFieldforDynamicRollup = refreshsplitinfo(6)

                        If RefreshScheduleTagsize < 7 Then
                            Exit Try
                        End If
                        projectrefreshvariable = refreshsplitinfo(7)
                    Catch ex As Exception
                        StartSymbolTextLine1Field = "none"
                        FinishSymbolTextLine1Field = "none"
                        chartcreationversion = msprojectversion
                        CodeFieldforDynamicRollup = "name"
                        projectrefreshvariable = "uniqueid"
                        GoTo finished
                    End Try

                Catch ex As Exception
                End Try
            Else
                Try
                    StartSymbolTextLine1Field = "none"
                    FinishSymbolTextLine1Field = "none"
                    chartcreationversion = msprojectversion
                    CodeFieldforDynamicRollup = "name"
                    projectrefreshvariable = "uniqueid"
                Catch ex As Exception
                    logerrormessage("E2", "GetTag")
                End Try
            End If
            ' The multi-refresh interface does not open the project here.
            If ProjectInterfaceType = "refreshmulti" Then

            Else
                Call Fileopenprojectobjectrefresh()
            End If
            ' Starts at 20, and AppendSingleTask raises it when a task's outline level is deeper.
            useroutlinelevel = 20

            GoTo finished
        End If
quitquickly:

        myobj.displaymessagebox("This schedule can't be refreshed.  To be refreshed, a schedule needs to have tags on symbols or in columns.")
        End
finished:
        myobj = Nothing

    End Sub
    ''' <summary>
    ''' True for an empty string or one made only of spaces. Tabs and other whitespace count as
    ''' content, so "   " gives True and " x" gives False.
    ''' </summary>
    Public Function IsBlank(ByRef MyString As String) As Boolean 'Long
        Dim i As Integer
        FNname = "IsBlank"

        IsBlank = True
        If Len(MyString) < 1 Then
            IsBlank = True
            Return IsBlank
        End If

        For i = 1 To Len(MyString)
            If vb.Mid(MyString, i, 1) <> " " Then
                Return False
            End If
        Next

        Return IsBlank

    End Function

    Public Sub RecomputeDateRanges()
        Dim Changed As Integer
        Dim DateToExamine As New System.DateTime   'Date
        Dim BeginDate As New System.DateTime   'Date
        Dim FinishDate As New System.DateTime   'Date
        Dim nLines As Integer    'Long
        Dim nSymbolsInLine As Integer    'Long
        Dim jj As Integer    'Long
        Dim ii As Integer    'Long

        FNname = "RecomputeDateRanges"

        Changed = 0

        With objmilestones
            ' Does nothing unless ResetDates is 1.
            If ResetDates <> 1 Then
                Exit Sub
            End If

            ' FinishDate starts at the project start and tracks the earliest symbol date, while
            ' BeginDate starts at the project finish and tracks the latest. The range therefore
            ' stays the project span, stretched to cover any symbols that fall outside it.
            FinishDate = ProjectStartDate
            BeginDate = ProjectFinishDate
            nLines = smartstringtoint(.GetNumberOfLines, 1)

            Try
                If nLines < 1 Then
                    Exit Try

                End If

                For jj = 1 To nLines
                    nSymbolsInLine = smartstringtoint(.GetNumberOfSymbolsInLine(jj), 1)

                    If nSymbolsInLine > 0 Then
                        For ii = 1 To nSymbolsInLine
                            DateToExamine = .GetSymbolproperty(jj, ii, "date")
                            ' A positive day difference means the symbol date is before
                            ' FinishDate. For example, a symbol on the 3rd against a FinishDate of
                            ' the 5th gives 2, so FinishDate becomes the 3rd.
                            If DateDiff("d", DateToExamine, FinishDate) > 0 Then
                                FinishDate = DateToExamine
                                Changed = Changed + 1
                            End If
                            If DateDiff("d", DateToExamine, BeginDate) < 0 Then
                                BeginDate = DateToExamine
                                Changed = Changed + 1
                            End If

                        Next ii
                    End If
                Next jj

            Catch ex As Exception
                logerrormessage("E1", "RecomputeDateRanges")
            End Try

            ' If no symbol fell outside the project span, the range is reset only when the chart
            ' has no lines.
            If Changed = 0 Then
                GoTo resetrange
            End If
            Try
                ' FinishDate (earliest) is passed as the start and BeginDate (latest) as the end.
                .setstartandenddates(FormatTheDateStringShort(FinishDate), FormatTheDateStringShort(BeginDate))
                .refresh()
            Catch ex As Exception
                logerrormessage("E2", "RecomputeDateRanges")
            End Try
            Exit Sub
resetrange:
            Try
                If nLines < 1 Then
                    FinishDate = ProjectStartDate
                    BeginDate = ProjectFinishDate
                    .setstartandenddates(FormatTheDateStringShort(FinishDate), FormatTheDateStringShort(BeginDate))
                    .refresh()
                End If
            Catch ex As Exception
                logerrormessage("E3", "RecomputeDateRanges")
            End Try
        End With


    End Sub

    Public Sub WriteOutRefreshRecord(ByRef refreshstring As String)
        FNname = "writeoutrefreshrecord"
        Dim newline As String
        newline = vbNewLine
        Try
            MakeReport = 1

            If MakeReport = 1 Then
                ' Each record is preceded by a line break, so the accumulated report begins with
                ' one.
                refreshstringxxx = refreshstringxxx & vbNewLine & refreshstring
            End If

        Catch ex As Exception
            logerrormessage("E1", "writeoutrefreshrecord")
        End Try
    End Sub
    Public Sub AppendSingleTask(ByRef tasksin As Object, ByRef taskno As Integer) 'Last modified: August 15, 2021
        '8/10/17 begin change block #1
        Dim idfieldname As String
        Dim var21 As Integer
        Dim varx As String
        Dim myobj As Object
        myobj = objmilestones
        Try
            FNname = "AppendSingleTask"
            errortext = "start, taskno: " & Str(taskno)
            currentpage = smartstringtoint(myobj.getcurrentpage, 1) 'long
        Catch ex As Exception
            logerrormessage("E1", "AppendSingleTask")
        End Try

        If taskno < 2 Then
        End If
        checkforescapekey()
        Try
            ' A Nothing task jumps to finishup without writing anything or being counted.
            If tasksin Is Nothing Then
                '2/20/14
                GoTo finishup
            Else
                var21 = tasksin.outlinelevel
                ' useroutlinelevel records the deepest outline level seen so far.
                If var21 > useroutlinelevel Then
                    useroutlinelevel = var21
                End If

            End If

        Catch ex As Exception
            logerrormessage("E2", "AppendSingleTask")

        End Try
        Try
            'varx 8/10/17
            varx = ColumnValue(tasksin, (projectrefreshvariable))
            'end of change block #1
            errortext = "PutCell 1"

            'place coding for creating new line

            Putouttaskcelltags((currenttask), tasksin)
            ' The outline level is written only for interfaces whose name starts with "refr" and
            ' only outside merge mode.
            If LCase(vb.Left(ProjectInterfaceType, 4)) = "refr" And iAppendMergeMode <> 1 Then
                SetFixOutlineLevel((currenttask), CShort(tasksin.OutlineLevel))
                lastoutlinelevel = tasksin.OutlineLevel
            End If
            hyperlinkstring = tasksin.HyperlinkAddress
            ' Hyperlinks of three characters or fewer are not copied.
            If Len(hyperlinkstring) > 3 Then
                myobj.SetTasklineHyperlink(currenttask, hyperlinkstring)
            End If
            ptemplatename = FixedUpText(ptemplatename)
            ' Roadmap templates get a full line of symbology through PutOutRoadMap using taskno as
            ' passed. Other templates first set taskno to currenttask, and because taskno is ByRef
            ' this also overwrites the caller's variable.
            If vb.Left(ptemplatename, 7) = "roadmap" Then
                PutOutRoadMap(tasksin, taskno)  'Full line of symbology for a Roadmap type chart
            Else
                taskno = currenttask
                getcustomconstructsettings()
                PutOutSingleRowOfCustomSymbology(tasksin, taskno, objmilestones)
                PutOutColumnValues(tasksin, taskno)
            End If
            ' Counted only when every write above it succeeded.
            nTasksAppended = nTasksAppended + 1

            Try
                setcorrectpagenumber(taskno, objmilestones)
            Catch ex As Exception
                logerrormessage("E3", "AppendSingleTask")
            End Try

        Catch ex As Exception
            ' A failure while writing the row skips the refresh-field read below and goes straight
            ' to finishup.
            logerrormessage("E4", "AppendSingleTask")
            GoTo finishup
        End Try
        idfieldname = ColumnValue(tasksin, projectrefreshvariable)
finishup:
        errortext = "finish"
        myobj = Nothing

    End Sub
End Module
