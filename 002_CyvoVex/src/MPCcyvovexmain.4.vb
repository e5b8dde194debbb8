' Sends project tasks to a milestones chart object. PutOutUnstartedTasks first resets the page,
' file and column counters and sets summary-bar, lines-per-page and fill options. It then walks
' the task collection, filters out tasks, records each accepted task's subproject file name and
' writes it through PutOutSingleTask and PutOutColumnValues. Buildlegendforcustomsymbology and
' PutOutSingleRowOfCustomSymbology both read the same seven per-slot setting arrays, one to build
' legend entries and the other to add one symbol per slot onto a task row. The module fields pass
' state to the row routine: the name column, the interface mode that controls notes, the
' refresh-append flag, and the date and time of the symbol being added.
Partial Module MPCcyvovexmain
    ''' <summary>
    ''' When True, each symbol the row routine adds is flagged with value 2 through Setsymbolflag.
    ''' </summary>
    Public bAppendingTasksDuringRefresh As Boolean
    ''' <summary>
    ''' Read only in the two link-task-row interface modes, where a value of 1 is needed before the
    ''' symbol note is attached; other modes attach the note without checking it.
    ''' </summary>
    Public TagSymbolTextAndNotes As Integer
    ''' <summary>
    ''' Column name passed to ColumnValue to get the task name used in symbol tags and log messages.
    ''' </summary>
    Public projectrefreshvariable As String
    ''' <summary>
    ''' The values "linktaskrow" and "linktaskrowdialog" make note attachment depend on
    ''' TagSymbolTextAndNotes.
    ''' </summary>
    Public ProjectInterfaceType As String
    ''' <summary>
    ''' Hour and minute of the current symbol's date, passed to AddSymbol apart from the date
    ''' string.
    ''' </summary>
    Public nhour As Integer
    Public nMinute As Integer
    Public milesdatestring As String

    Public Sub PutOutUnstartedTasks()
        ' Index 1 of these arrays is filled below with the project's full name, and the loop grows
        ' them to currenttask + 1 as tasks are accepted.
        ReDim Preserve fullpath(1)
        ReDim Preserve fullpathonly(1)
        ReDim Preserve fullpathindex(1)
        ReDim Preserve plannedfinishsymbolindex(1)

        FNname = "PutOutUnstartedTasks"
        Logthis("1", "PutOutUnstartedTasks")
        Dim task As Object
        Dim nTasksToDo As Integer
        Dim bCancelled As Boolean = False

        With objmilestones
            FNname = "PutOutUnstartedTasks"
            errortext = "start"
            currentpage = 1
            fileindex = 1
            iAddProjectSummaryBars = 1
            columncharsleft1 = 0
            columncharsleft2 = 0
            columncharsleft3 = 0
            columncharsleft4 = 0
            columncharsleft5 = 0
            columncharsright1 = 0
            columncharsright2 = 0
            columncharsright3 = 0
            columncharsright4 = 0
            columncharsright5 = 0

            Dim isite As Integer = 0
            Dim isummary As Integer
            ' In date-sensitive mode, symbol and connector fills follow task status.
            If isDateSensitive = 1 Then
                .setsymbolfilltostatus("on")
                .setconnectorfilltostatus("on")
            End If
            Try
                ' A summary bar display setting of 0 sets bSummary; 0 is also the fallback passed
                ' to SmartStringToInt.
                isummary = SmartStringToInt(.getsummarybardisplay(), 0)
                If isummary = 0 Then bSummary = True

                ' A lines-per-page value is applied only when it lies from 1 to 299 and the major
                ' type is not "custom".
                If LinesPerPage > 0 And LinesPerPage < 300 Then
                    If majortypestring <> "custom" Then
                        .setlinesperpage(LinesPerPage)
                    End If
                End If
                newPage = 1
                currentpage = 1
                fullpathindex(1) = 1
                fullpath(1) = objproject.FullName
                fullpathonly(1) = objproject.FullName

                objmilestones.ResetEscapeKey()
            Catch ex1 As Exception
                Logerrormessage("E1", "PutOutUnstartedTasks")
            End Try

            currenttask = 0
            ' Summary bar display is forced to 2 for the export, after the earlier value has been
            ' read into bSummary.
            objmilestones.SetSummaryBarDisplay(2)
            objmilestones.SetHideBaselineSummaryBar("off")
            totaltasks = 0

            task = tasks
            nTasksToDo = tasks.Count
            currenttask = 0
            Currentsubprojectname = objproject.FullName
            task = tasks

            For Each task In tasks
                If Not task Is Nothing Then
                    Checkforescapekey()
                    Dim bBlankRow As Boolean = False
                    ' The empty branches skip a task without counting it: any progress above 0%,
                    ' an outline level deeper than useroutlinelevel, or a selection flag longer
                    ' than three characters that TaskSelectFlag rejects. For example, with
                    ' useroutlinelevel 2, a level 3 task at 0% is skipped. If bcanceltasks is set,
                    ' the loop stops and the final refresh is suppressed.
                    If task Is Nothing Then
                        bBlankRow = True
                    ElseIf task.PercentComplete > 0 Then ' check if pc is less than selected
                    ElseIf task.OutlineLevel > useroutlinelevel Then ' check if level is outdented too far
                    ElseIf bcanceltasks Then
                        bCancelled = True
                        Exit For
                    ElseIf Len(SelectionFlag) > 3 And Not TaskSelectFlag(task) Then
                    Else
                        ' Both counters count accepted tasks; totaltasks is the row number handed
                        ' to the output routines.
                        totaltasks += 1
                        currenttask += 1

                        If task Is Nothing Then
                            bBlankRow = True
                        Else
                            ' Preserve keeps earlier entries while making sure index currenttask +
                            ' 1 exists for this task.
                            ReDim Preserve fullpath(currenttask + 1)
                            ReDim Preserve fullpathonly(currenttask + 1)
                            ReDim Preserve fullpathindex(currenttask + 1)
                            ReDim Preserve UniqueID(currenttask + 1)
                            ReDim Preserve plannedfinishsymbolindex(currenttask + 1)

                            Dim bNameSet As Boolean = False
                            ' If the project has subprojects, a parented task is named from
                            ' task.Project plus ".mpp". Otherwise the parent's path is saved in
                            ' ParentPath for the name built below, for example Plans and Site
                            ' giving Plans\Site.mpp.
                            If Not task.Parent Is Nothing Then
                                If objproject.Subprojects.Count > 0 Then
                                    Currentsubprojectname = task.Project + ".mpp"
                                    bNameSet = True
                                Else
                                    ParentPath = task.Parent.Path
                                End If
                            End If
                            ' ParentPath is module state, so a task without a parent reuses the
                            ' path saved for an earlier task.
                            If Not bNameSet Then
                                Try
                                    Currentsubprojectname = ParentPath & "\" & CStr(task.Project) & ".mpp"
                                    bNameSet = True
                                Catch ex2 As Exception
                                    Logerrormessage("E2", "PutOutUnstartedTasks")
                                End Try
                            End If
                            If Not bNameSet Then
                                If task Is Nothing Then
                                    bBlankRow = True
                                ElseIf task.Parent Is Nothing And CStr(task.Subproject) = "" Then
                                    isite = 1
                                ElseIf task.Subproject > "" Then
                                    Currentsubprojectname = task.Subproject
                                Else
                                    Currentsubprojectname = objproject.FullName
                                End If
                            End If

                            If Not bBlankRow Then
                                'check if taskselectflag returns true
                                If Len(SelectionFlag) > 3 And Not TaskSelectFlag(task) Then
                                    currenttask -= 1

                                Else
                                    ReDim Preserve fullpath(currenttask + 1)
                                    ReDim Preserve fullpathonly(currenttask + 1)
                                    ReDim Preserve plannedfinishsymbolindex(currenttask + 1)
                                    ' The task bar is written first, then its column values, both
                                    ' on row totaltasks.
                                    PutOutSingleTask(task, totaltasks)
                                    PutOutColumnValues(task, totaltasks)

                                End If
                            End If
                        End If
                    End If
                    If bBlankRow Then
                        ' A blank row is marked in column 20 and indented one level below
                        ' lastoutlinelevel.
                        objmilestones.putcell(currenttask, 20, "Blank Row")
                        SetFixOutlineLevel((currenttask), lastoutlinelevel + 1)
                    End If
                End If
                ' The status text and NTotalTasksImported are updated on every iteration, skipped
                ' tasks included.
                currentrow = currenttask
                Refreshstatusform("Task: " + Str(currenttask) + " of: " + Str(nTasksToDo))
                NTotalTasksImported = NTotalTasksImported + 1
            Next
            ' The chart is refreshed only when no cancellation occurred; links are switched off
            ' either way.
            If Not bCancelled Then
                Refreshmilestones()
            End If
            .SetShowLinks("off")
            errortext = "Finish"
        End With

    End Sub
    ''' <summary>
    ''' Runs only in the wizard with the custom-symbology template. It clears the legend and numbers
    ''' entries consecutively over the slots whose date field is not "none", so if slots 1 and 3 are
    ''' set and slot 2 is "none", entries 1 and 2 take the fields and shapes of slots 1 and 3.
    ''' </summary>
    Public Sub Buildlegendforcustomsymbology()

        If WhichMain = "wizard" Then
            Dim shape, barstyle, i, linksymbol As Integer
            Dim colorsymbol, linestyle, linetickmark As Integer
            Dim datafield As String
            i = 0

            ' add entries in the legend for the custom symbology
            If ptemplatename = "ganttbars-customsymbology" Then

                objmilestones.setlegendproperty("Clearlegend", 0, 0)
                For k As Integer = 1 To 7
                    datafield = CCDateField(k)
                    If LCase(datafield) = "none" Then Continue For
                    shape = CCSymShape(k)

                    i = i + 1
                    objmilestones.setlegendtext(i, datafield)
                    objmilestones.SetLegendSymbology(i, shape, 0, 0)
                    barstyle = CCBarType(k)
                Next
            End If

        End If

    End Sub
    ''' <summary>
    ''' Adds one symbol per configured slot to row taskno, dated from that slot's date field, with
    ''' text, note, level and optional percent taken from the slot's settings.
    ''' </summary>
    Public Sub PutOutSingleRowOfCustomSymbology(ByRef tsk As Object, ByRef taskno As Integer, ByVal MilestonesObject As Object)
        'This puts out custom symbols for a singlerow of a task using the symbology set within the column properites frame

        Dim nEndHour As Integer
        Dim nEndMinute As Integer
        Dim barstyle As Integer
        Dim linkdisplay As Integer
        Dim symbolcolor As Integer
        Dim iShowSymbolNote As Integer
        Dim startdatestring As String
        Dim enddatestring As String
        Dim taskname As String
        Dim sfullname As String
        Dim barID As Integer
        Dim startcolumnvaluetext As String = "none"
        Dim midcolumnvaluetext As String = "none"
        Dim endcolumnvaluetext As String = "none"
        Dim symbolnotetext As String = "none"
        Dim shape As Integer
        Dim Pnum As Double
        Dim pc As Integer
        Dim showsymbolnote As Integer
        Dim datafield As String = "none"
        Dim level As Integer
        Dim i As Integer
        Dim barteksttas As String
        Dim teksttas As String
        Dim global_vba_Err As Object
        Dim tasktext As String

        ' Summary tasks are left out only when iAddProjectSummaryBars is 0; PutOutUnstartedTasks
        ' sets it to 1.
        If iAddProjectSummaryBars = 0 And tsk.summary = True Then
            'skip if "on-site" toggle is off and this is summary task
            Return
        End If

        ' Percent complete is computed once per task and applied only to slots whose percent
        ' setting is 1.
        Pnum = Getpercentcompletevalue(PercentCompleteField, tsk)
        ' The slot arrays are loaded on first use, detected by slot 1's date field being Nothing.
        If CCDateField(1) Is Nothing Then
            Getcustomconstructsettings()
        End If

        Try
            Dim dateandtimestr As Date
            With MilestonesObject
                nEndHour = 1800
                nEndMinute = 0
                ' i starts one past the symbols already on the row, so it is the index of the next
                ' symbol AddSymbol appends.
                i = .getnumberofsymbolsinline(taskno) + 1
                For k As Integer = 1 To 7
                    datafield = CCDateField(k)
                    If FixedUpText(datafield) = "none" Then Continue For
                    pc = CCPercentComplete(k)
                    showsymbolnote = CCSymShowNote(k)
                    startcolumnvaluetext = CCSymText1(k)
                    midcolumnvaluetext = CCSymText2(k)
                    endcolumnvaluetext = CCSymText3(k)
                    symbolnotetext = CCSymbolNote(k)
                    shape = CCSymShape(k)
                    barstyle = CCBarType(k)
                    level = CCLevel(k)

                    ' A slot with bar style 0 gets bar ID 0; otherwise the bar ID is i + 1, so
                    ' with 2 symbols already on the row, i is 3 and barID is 4.
                    If barstyle = 0 Then
                        barID = 0
                    Else
                        barID = i + 1
                    End If
                    ' The slot's show-note setting is copied into the global iShowNotesOnSchedule
                    ' before the symbol is added.
                    iShowNotesOnSchedule = showsymbolnote
                    TempStartSymText1 = GetSymbolNoteorText(startcolumnvaluetext, tsk)
                    TempStartSymtext2 = GetSymbolNoteorText(midcolumnvaluetext, tsk)
                    TempStartSymtext3 = GetSymbolNoteorText(endcolumnvaluetext, tsk)
                    barteksttas = GetSymbolNoteorText(symbolnotetext, tsk)
                    dateandtimestr = ColumnValueDate(tsk, datafield)
                    milesdatestring = FormatTheDateStringShort(dateandtimestr)

                    taskname = ColumnValue(tsk, (projectrefreshvariable))

                    ' A slot with no valid date for this task is logged and skipped without
                    ' changing i.
                    If Not BColumnValueDateValid Then
                        Logthis("Project Task" & taskname & " no date for field: " & datafield, "PutOutRowOfCustomSymbology")
                        Continue For
                    End If

                    milesdatestring = FormatTheDateStringShort(dateandtimestr)

                    taskname = ColumnValue(tsk, (projectrefreshvariable))

                    teksttas = GetSymbolTagString(taskname, datafield, startcolumnvaluetext, midcolumnvaluetext, endcolumnvaluetext, symbolnotetext)

                    nhour = Hour(dateandtimestr)
                    nMinute = Minute(dateandtimestr)
                    Try
                        .AddSymbol(taskno, milesdatestring, shape, barstyle, barID, 1, 0, 1, nhour, nMinute, _
                                   TempStartSymText1, TempStartSymtext2, TempStartSymtext3, teksttas)

                        If pc = 1 Then
                            ' The override goes to symbol i, the one AddSymbol just appended.
                            .setsymbolproperty(taskno, i, "Percent1override", Pnum)
                        End If
                        Setleveloflastsymbolonrow(MilestonesObject, taskno, level)

                        If ProjectInterfaceType = "linktaskrow" Or _
                        ProjectInterfaceType = "linktaskrowdialog" Then
                            If TagSymbolTextAndNotes = 1 Then
                                AddNoteToLastSymbolOnRow(MilestonesObject, taskno, barteksttas)

                            End If
                        Else
                            AddNoteToLastSymbolOnRow(MilestonesObject, taskno, barteksttas)

                        End If

                        ' Flagging uses index i before it is advanced, so it marks the symbol just
                        ' added.
                        If bAppendingTasksDuringRefresh Then
                            Setsymbolflag(taskno, i, 2)

                        End If
                        ' i advances here once the follow-up calls succeed; if a slot throws, the
                        ' handler below recounts the row so i stays past every symbol added.
                        i = i + 1 'need to keep counting the number of task symbols put out.

                    Catch ex As Exception
                        Logerrormessage("E1", "PutOutSingleRowOfCustomSymbology")
                        i = .getnumberofsymbolsinline(taskno) + 1
                    End Try
                Next k

                ' After all slots, the symbols on row currenttask are sorted, and
                ' NTotalTasksImported is incremented once for the whole row.
                .sortsymbols(currenttask)
                NTotalTasksImported = NTotalTasksImported + 1
            End With

        Catch ex As Exception
            ' An error outside the per-slot handler ends the remaining slots for this task and is
            ' logged as E2.
            Logerrormessage("E2", "PutOutSingleRowOfCustomSymbology")
        End Try
    End Sub
End Module
