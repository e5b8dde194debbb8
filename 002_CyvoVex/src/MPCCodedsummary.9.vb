Option Strict Off
Option Explicit On

Partial Module MPCCodedSummary

    ''' <summary>
    ''' 1 draws a task's forecast finish against its baseline finish (slip symbols, see
    ''' PutOutCodedSlipSymbols and PutOutTasksdynamicrollup); 0 draws the finish alone. The rollup
    ''' builders set it when they open a row.
    ''' </summary>
    Private showslips As Integer = 1

    ''' <summary>
    ''' The task field that identifies a task on the chart for refresh: the refresh variable of
    ''' this run, else the saved "projectrefreshvariable", else "uniqueid".
    ''' </summary>
    Public Function UniqueIdForDynamicRollup() As String
        Dim idfield As String = projectrefreshvariable
        If IsBlank(idfield) OrElse Len(Trim(idfield)) < 3 Then
            idfield = Getregistrysetting("projectrefreshvariable", "uniqueid")
        End If
        If IsBlank(idfield) OrElse Len(Trim(idfield)) < 3 Then idfield = "uniqueid"
        Return Trim(idfield)
    End Function

    ''' <summary>
    ''' Writes the schedule tag a coded (rolled-up) chart is refreshed from, in the layout the
    ''' refresh reads back (GetScheduleTagAndOpenFile): refreshable flag, start and finish text
    ''' fields, chart type, template, Project version, code field, refresh id field.
    ''' </summary>
    Public Sub Tagthescheduledynamicrollup()
        Dim fields(7) As String
        Dim i As Integer
        FNname = "Tagthescheduledynamicrollup"
        Logthis("1", "Tagthescheduledynamicrollup")
        Try
            If IsBlank(CodeFieldforDynamicRollup) Then
                CodeFieldforDynamicRollup = Getregistrysetting("CodeFieldforDynamicRollup", "text1")
            End If
            fields(0) = "Refreshable"
            fields(1) = StartSymbolTextLine1Field
            fields(2) = FinishSymbolTextLine1Field
            fields(3) = majortypestring
            If IsBlank(fields(3)) Then fields(3) = "codedsummary"
            fields(4) = ptemplatename
            fields(5) = CStr(msprojectversion)
            fields(6) = CodeFieldforDynamicRollup
            fields(7) = UniqueIdForDynamicRollup()
            ' Commas inside a value would shift every later field, and an empty value is written
            ' as "none".
            For i = 0 To 7
                fields(i) = Trim(Replace(fields(i) & "", ",", " "))
                If fields(i) = "" Then fields(i) = "none"
            Next i
            objmilestones.setexpandedscheduletag(Join(fields, ","))
        Catch ex As Exception
            Logerrormessage("E1", "Tagthescheduledynamicrollup")
        End Try
    End Sub

    ''' <summary>
    ''' One line per code value: each task of the code is a finish symbol (filled once finished)
    ''' in the code's toolbox symbol and colour, with its symbol text and note; with baselines on,
    ''' a differing baseline finish is added.
    ''' </summary>
    Public Sub PutOutTasksCodedFinishDates()
        Dim s, n, x As Integer
        Dim tb, shape As Integer
        Dim rowcolor As Integer
        Dim fin, base, tagf As String
        FNname = "PutOutTasksCodedFinishDates"
        Logthis("1 - rows: " & CStr(Listmax), "PutOutTasksCodedFinishDates")
        With objmilestones
            For s = 1 To Listmax
                Try
                    Checkforescapekey()
                    Setthecurrentpagefortask(s)
                    .putcell(s, 1, CodedRowTitle(s))
                    tb = CodedToolboxRow(s)
                    rowcolor = CodedRowRGB(s)
                    For n = 1 To Numberofmilestones(s)
                        fin = Finishdates(s, n)
                        If Not CodedHasDate(fin) Then Continue For
                        x = SmartStringToInt(.getnumberofsymbolsinline(s), 0)
                        If x > 496 Then Exit For
                        ' The toolbox pair of the code's row: the even symbol is the finish,
                        ' the odd one marks a finished task.
                        shape = tb * 2
                        If CodedHasDate(Actualfinishdates(s, n)) Or Percentcompletes(s, n) >= 100 Then shape = tb * 2 - 1
                        tagf = GetSymbolTagString(Uniqueids(s, n), "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
                        .AddSymbol(s, CodedDateText(fin), shape, tb, 0, 1, 0, 1, CodedHour(fin), CodedMinute(fin), SymbolText(s, n), "", "", tagf)
                        AddNoteToLastSymbolOnRow(objmilestones, s, SymbolNote2(s, n))
                        .setsymbolproperty(s, x + 1, "Percent1Override", Percentcompletes(s, n))
                        If rowcolor <> -1 Then .setsymbolproperty(s, x + 1, "symbolcolor", rowcolor)
                        base = Baselinefinishdates(s, n)
                        If iShowBaseline = 1 AndAlso CodedHasDate(base) AndAlso DateDiff("d", CDate(base), CDate(fin)) <> 0 Then
                            .AddSymbol(s, CodedDateText(base), CodedBaselineShape(tb), tb, 0, 1, 0, 1, CodedHour(base), CodedMinute(base), "", "", "",
                                       GetSymbolTagString(Uniqueids(s, n), "baselinefinish", "none", "none", "none", "none"))
                            .setsymbolproperty(s, x + 2, "Percent1Override", 100)
                        End If
                    Next n
                    .sortsymbols(s)
                    .refreshtask(s)
                Catch ex As Exception
                    Logerrormessage("E1 - row " & CStr(s), "PutOutTasksCodedFinishDates")
                End Try
                Refreshstatusform("Generating Row: " & CStr(s))
            Next s
        End With
    End Sub

    ''' <summary>
    ''' One line per code value holding a bar (start to finish) for each of its tasks, drawn with
    ''' the code's toolbox row and filled to the task's percent complete; baseline bars use the
    ''' next toolbox row when baselines are shown. The line's percent is the duration-weighted
    ''' progress of its tasks.
    ''' </summary>
    Public Sub PutOutTasksCodedGanttChart()
        Dim s, n, x As Integer
        Dim tb As Integer
        Dim totaldays, donedays As Double
        FNname = "PutOutTasksCodedGanttChart"
        Logthis("1 - rows: " & CStr(Listmax), "PutOutTasksCodedGanttChart")
        With objmilestones
            For s = 1 To Listmax
                Try
                    Checkforescapekey()
                    Setthecurrentpagefortask(s)
                    .putcell(s, 1, CodedRowTitle(s))
                    tb = CodedToolboxRow(s)
                    totaldays = 0
                    donedays = 0
                    For n = 1 To Numberofmilestones(s)
                        If Not (CodedHasDate(Startdates(s, n)) And CodedHasDate(Finishdates(s, n))) Then Continue For
                        x = SmartStringToInt(.getnumberofsymbolsinline(s), 0)
                        If x > 496 Then Exit For
                        PutOutCodedRowBar(s, Startdates(s, n), Finishdates(s, n), tb, Percentcompletes(s, n), Uniqueids(s, n), "start", "finish", SymbolText(s, n))
                        AddNoteToLastSymbolOnRow(objmilestones, s, SymbolNote2(s, n))
                        If iShowBaseline = 1 AndAlso CodedHasDate(Baselinestartdates(s, n)) AndAlso CodedHasDate(Baselinefinishdates(s, n)) Then
                            PutOutCodedRowBar(s, Baselinestartdates(s, n), Baselinefinishdates(s, n), Math.Min(tb + 1, 32), 100, Uniqueids(s, n), "baselinestart", "baselinefinish", "")
                        End If
                        totaldays += Durations(s, n)
                        donedays += Dayscomplete(s, n)
                    Next n
                    .sortsymbols(s)
                    .refreshtask(s)
                    If totaldays > 0 Then
                        currenttask = s
                        MilesSetPercentCompleteCodedSummary2(100 * donedays / totaldays)
                    End If
                Catch ex As Exception
                    Logerrormessage("E1 - row " & CStr(s), "PutOutTasksCodedGanttChart")
                End Try
                Refreshstatusform("Generating Row: " & CStr(s))
            Next s
        End With
    End Sub

    ''' <summary>
    ''' One line per code value with a single bar from the earliest start to the latest finish of
    ''' its tasks, in the code's colour (one toolbox bar row per colour), filled to the
    ''' duration-weighted progress of the tasks.
    ''' </summary>
    Public Sub PutOutTasksCodedGanttChartColorBars()
        Dim s, n, x, tb As Integer
        Dim totaldays, donedays, pct As Double
        Dim usedcolors(32) As Integer
        Dim nusedcolors As Integer = 0
        FNname = "PutOutTasksCodedGanttChartColorBars"
        Logthis("1 - rows: " & CStr(Listmax), "PutOutTasksCodedGanttChartColorBars")
        With objmilestones
            For s = 1 To Listmax
                Try
                    Checkforescapekey()
                    If Numberofmilestones(s) < 1 Then Continue For
                    If Not (CodedHasDate(Rowstartdates(s)) And CodedHasDate(Rowfinishdates(s))) Then Continue For
                    If CDate(Rowstartdates(s)) > CDate(Rowfinishdates(s)) Then Continue For
                    Setthecurrentpagefortask(s)
                    .putcell(s, 1, CodedRowTitle(s))
                    totaldays = 0
                    donedays = 0
                    For n = 1 To Numberofmilestones(s)
                        totaldays += Durations(s, n)
                        donedays += Dayscomplete(s, n)
                    Next n
                    pct = 0
                    If totaldays > 0 Then pct = 100 * donedays / totaldays
                    tb = CodedColorConnectorRow(CodedRowRGB(s), usedcolors, nusedcolors)
                    x = SmartStringToInt(.getnumberofsymbolsinline(s), 0)
                    PutOutCodedRowBar(s, Rowstartdates(s), Rowfinishdates(s), tb, pct, CodedTypes(s), "start", "finish", "")
                    If CodedRowRGB(s) <> -1 Then
                        .setsymbolproperty(s, x + 1, "symbolcolor", CodedRowRGB(s))
                        .setsymbolproperty(s, x + 2, "symbolcolor", CodedRowRGB(s))
                    End If
                    .sortsymbols(s)
                    .refreshtask(s)
                    currenttask = s
                    MilesSetPercentCompleteCodedSummary2(pct)
                Catch ex As Exception
                    Logerrormessage("E1 - row " & CStr(s), "PutOutTasksCodedGanttChartColorBars")
                End Try
                Refreshstatusform("Generating Row: " & CStr(s))
            Next s
        End With
    End Sub

    ''' <summary>
    ''' One line per code value; each selected task of the code shows its finish against its
    ''' baseline finish (on time, early or slipped, joined when they differ) at the vertical level
    ''' read from the level field (codedsymbolsDropDown2).
    ''' </summary>
    Public Sub Putouttaskscodedwithslips()
        Dim tsk As Microsoft.Office.Interop.MSProject.Task
        Dim s, level, cyclelevel As Integer
        Dim levelfield, code, uid As String
        FNname = "Putouttaskscodedwithslips"
        Logthis("1 - rows: " & CStr(Listmax), "Putouttaskscodedwithslips")
        levelfield = codedsymbolsDropDown2
        If IsBlank(levelfield) Then levelfield = Getregistrysetting("codedsymbolsDropDown2", "number1")
        For s = 1 To Listmax
            Try
                objmilestones.putcell(s, 1, CodedRowTitle(s))
            Catch ex As Exception
                Logerrormessage("E1 - row " & CStr(s), "Putouttaskscodedwithslips")
            End Try
        Next s
        cyclelevel = 0
        For Each tsk In tasks
            If tsk Is Nothing Then Continue For
            If Len(SelectionFlag) > 3 AndAlso TaskSelectFlag(tsk) = False Then Continue For
            Try
                Checkforescapekey()
                code = GetTaskValue(tsk, CodeFieldforDynamicRollup)
                s = CodedSectionForCode(code)
                If s < 1 Then Continue For
                level = 0
                If LCase(levelfield) <> "none" Then level = SmartStringToInt(GetTaskValue(tsk, levelfield), 0)
                ' A missing or out-of-range level takes the next of 1 to 6 in turn, so
                ' neighbouring symbols do not all sit on one level.
                If level < 1 Or level > 6 Then
                    cyclelevel = cyclelevel Mod 6 + 1
                    level = cyclelevel
                End If
                uid = GetTaskValue(tsk, FixedUpText(projectrefreshvariable))
                Setthecurrentpagefortask(s)
                PutOutCodedSlipSymbols(s, CStr(tsk.Finish), CStr(tsk.BaselineFinish), Smartobjecttostringtodouble2(tsk.PercentComplete),
                                       Getformattedsymbolornotetext(tsk, FinishSymbolTextLine1), Getformattedsymbolornotetext(tsk, FinishSymbolNoteField), uid, level)
            Catch ex As Exception
                Logerrormessage("E2", "Putouttaskscodedwithslips")
            End Try
            Refreshstatusform("Task: " & CStr(s))
        Next tsk
        CodedJoinRows()
        ' The heading chosen on the slips page, as the coded symbols chart puts it.
        objmilestones.setcolumnproperty(1, "columnheadingline1", codedsymbolscolumnheading)
    End Sub

    ''' <summary>
    ''' Puts one task's symbols on absoluterow in layout symbologytype (1 to 12, the same layouts
    ''' as the XML version): finish, start, start and finish, bars with baselines, slips or status.
    ''' Symbols use the pair of toolbox symbols of Toolbox_Row and are tagged from the task field
    ''' tagwith; the row is then sorted and refreshed and the task counted.
    ''' </summary>
    Public Sub PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars(ByVal Toolbox_Row As Integer, ByVal tagwith As String, ByVal symbologytype As Integer, ByVal absoluterow As Integer, ByVal MilestonesObject As Object, ByVal tsk As Microsoft.Office.Interop.MSProject.Task)
        Dim x, sym1, sym2, tb2 As Integer
        Dim pct As Double
        Dim sS, sF, sBS, sBF, sAS, statusdate As String
        Dim ft1, ft2, ft3, fnote, st1, st2, st3, snote As String
        Dim tagid, tagF, tagS, tagBF, tagBS, tagStatus As String
        Dim hasbaseline As Boolean
        FNname = "PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars"
        If tsk Is Nothing Then Exit Sub
        With MilestonesObject
            Try
                currentpage = SmartStringToInt(.getcurrentpage(), 1)
                If SmartStringToInt(.GetNumberOfLines(), 10) < absoluterow Then
                    .putcell(absoluterow, 20, "xxxx")
                    .refreshtask(absoluterow)
                End If
                x = SmartStringToInt(.getnumberofsymbolsinline(absoluterow), 0)
                ' At most four symbols are added, so a row stops at 500.
                If x > 496 Then Exit Sub
                sS = CStr(tsk.Start)
                sF = CStr(tsk.Finish)
                sBS = CStr(tsk.BaselineStart)
                sBF = CStr(tsk.BaselineFinish)
                sAS = CStr(tsk.ActualStart)
                hasbaseline = CodedHasDate(sBS) And CodedHasDate(sBF)
                ft1 = Getformattedsymbolornotetext(tsk, FinishSymbolTextLine1)
                ft2 = Getformattedsymbolornotetext(tsk, FinishSymbolTextLine2)
                ft3 = Getformattedsymbolornotetext(tsk, FinishSymbolTextLine3)
                fnote = Getformattedsymbolornotetext(tsk, FinishSymbolNoteField)
                FinishSymbolNoteString = fnote
                st1 = Getformattedsymbolornotetext(tsk, StartSymbolTextLine1)
                st2 = Getformattedsymbolornotetext(tsk, StartSymbolTextLine2)
                st3 = Getformattedsymbolornotetext(tsk, StartSymbolTextLine3)
                snote = Getformattedsymbolornotetext(tsk, StartSymbolNoteField)
                StartSymbolNoteString = snote
                tagid = GetTaskValue(tsk, tagwith)
                tagF = GetSymbolTagString(tagid, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
                tagS = GetSymbolTagString(tagid, "start", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField)
                tagBF = GetSymbolTagString(tagid, "baselinefinish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
                tagBS = GetSymbolTagString(tagid, "baselinestart", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField)
                tagStatus = GetSymbolTagString(tagid, codedsymbolsandbarsStatusField, "none", "none", "none", "none")
                ' Each toolbox row owns a pair of symbols (row 3: 5 and 6); baselines use the pair
                ' of the next row. Rows above 32 share the last pair.
                sym1 = Toolbox_Row * 2 - 1
                sym2 = Toolbox_Row * 2
                If sym1 > 63 Then
                    sym1 = 63
                    sym2 = 64
                End If
                tb2 = Toolbox_Row + 1
                ' A date status field gives the status date and the percent comes from %complete;
                ' any other status field is the percent itself.
                statusdate = " "
                If Isstatusdatefield(codedsymbolsandbarsStatusField) Then
                    statusdate = GetTaskValue(tsk, codedsymbolsandbarsStatusField)
                    pct = Getpercentcompletevalue("%complete", tsk)
                Else
                    pct = Getpercentcompletevalue(FixedUpText(codedsymbolsandbarsStatusField), tsk)
                End If
                If pct < 0 Or pct > 100 Then pct = 0

                Select Case symbologytype
                    Case 1
                        .AddSymbol(absoluterow, CodedDateText(sF), sym2, Toolbox_Row, 0, 1, 0, 1, CodedHour(sF), CodedMinute(sF), ft1, ft2, ft3, tagF)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, fnote)
                        .setsymbolproperty(absoluterow, x + 1, "100PercentNeededToFillMilestones", 1)
                        .setsymbolproperty(absoluterow, x + 1, "Percent1Override", pct)
                    Case 2
                        .AddSymbol(absoluterow, CodedDateText(sS), sym1, Toolbox_Row, 0, 0, 0, 0, CodedHour(sS), CodedMinute(sS), st1, st2, st3, tagS)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, snote)
                        .setsymbolproperty(absoluterow, x + 1, "Percent1Override", pct)
                    Case 3, 4, 5, 8, 10
                        ' Start and finish; 5, 8 and 10 join them into a bar.
                        .AddSymbol(absoluterow, CodedDateText(sS), sym1, Toolbox_Row, If(symbologytype = 5 Or symbologytype = 8 Or symbologytype = 10, x + 2, 0), 0, 0, 0, CodedHour(sS), CodedMinute(sS), st1, st2, st3, tagS)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, snote)
                        .setsymbolproperty(absoluterow, x + 1, "Percent1Override", pct)
                        .AddSymbol(absoluterow, CodedDateText(sF), sym2, Toolbox_Row, 0, 1, 0, 1, CodedHour(sF), CodedMinute(sF), ft1, ft2, ft3, tagF)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, fnote)
                        .setsymbolproperty(absoluterow, x + 2, "100PercentNeededToFillMilestones", 1)
                        .setsymbolproperty(absoluterow, x + 2, "Percent1Override", pct)
                        If (symbologytype = 4 Or symbologytype = 8 Or symbologytype = 10) And hasbaseline Then
                            .AddSymbol(absoluterow, CodedDateText(sBS), sym1 + 2, tb2, If(symbologytype = 8, x + 4, 0), 0, 0, 0, CodedHour(sBS), CodedMinute(sBS), st1, st2, st3, tagBS)
                            .setsymbolproperty(absoluterow, x + 3, "Percent1Override", 100)
                            .AddSymbol(absoluterow, CodedDateText(sBF), sym2 + 2, tb2, 0, 1, 0, 1, CodedHour(sBF), CodedMinute(sBF), ft1, ft2, ft3, tagBF)
                            .setsymbolproperty(absoluterow, x + 4, "Percent1Override", 100)
                            If symbologytype = 10 Then
                                ' Slips: each baseline symbol is joined back to its forecast.
                                .setsymbolproperty(absoluterow, x + 3, "HorizontalConnection", x + 1, 2)
                                .setsymbolproperty(absoluterow, x + 3, "HorizontalConnectorType", tb2, 2)
                                .setsymbolproperty(absoluterow, x + 4, "HorizontalConnection", x + 2, 2)
                                .setsymbolproperty(absoluterow, x + 4, "HorizontalConnectorType", tb2, 2)
                            End If
                        End If
                    Case 6
                        ' The baseline bar alone.
                        If hasbaseline Then
                            .AddSymbol(absoluterow, CodedDateText(sBS), sym1, Toolbox_Row, x + 2, 0, 0, 0, CodedHour(sBS), CodedMinute(sBS), st1, st2, st3, tagBS)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, snote)
                            .AddSymbol(absoluterow, CodedDateText(sBF), sym2, Toolbox_Row, 0, 1, 0, 1, CodedHour(sBF), CodedMinute(sBF), ft1, ft2, ft3, tagBF)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, fnote)
                            .setsymbolproperty(absoluterow, x + 1, "Percent1Override", 100)
                            .setsymbolproperty(absoluterow, x + 2, "Percent1Override", 100)
                        End If
                    Case 7
                        ' The finish joined to the baseline finish (the slip).
                        If hasbaseline Then
                            .AddSymbol(absoluterow, CodedDateText(sF), sym1, Toolbox_Row, x + 2, 0, 0, 0, CodedHour(sF), CodedMinute(sF), ft1, ft2, ft3, tagF)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, fnote)
                            .AddSymbol(absoluterow, CodedDateText(sBF), sym2, Toolbox_Row, 0, 1, 0, 1, CodedHour(sBF), CodedMinute(sBF), ft1, ft2, ft3, tagBF)
                            .setsymbolproperty(absoluterow, x + 1, "100PercentNeededToFillMilestones", 1)
                            .setsymbolproperty(absoluterow, x + 1, "Percent1Override", pct)
                            .setsymbolproperty(absoluterow, x + 2, "Percent1Override", 100)
                        End If
                    Case 9, 12
                        ' Start, a status marker (at the status date when there is one) and the
                        ' finish; 12 adds the baseline bar.
                        Dim startdate As String = sS
                        If Isstatusdatefield(codedsymbolsandbarsStatusField) AndAlso CodedHasDate(sAS) Then startdate = sAS
                        .AddSymbol(absoluterow, CodedDateText(startdate), sym1, Toolbox_Row, x + 2, 0, 0, 0, CodedHour(startdate), CodedMinute(startdate), st1, st2, st3, tagS)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, snote)
                        .setsymbolproperty(absoluterow, x + 1, "Percent1Override", pct)
                        If Isstatusdatefield(codedsymbolsandbarsStatusField) Then
                            If CodedHasDate(statusdate) AndAlso DateDiff("d", CDate(startdate), CDate(statusdate)) > 0 Then
                                .AddSymbol(absoluterow, CodedDateText(statusdate), sym2, Toolbox_Row, x + 3, 1, 0, 1, 0, 0, "", "", "", tagStatus)
                            Else
                                .AddSymbol(absoluterow, CodedDateText(startdate), sym1, Toolbox_Row, x + 3, 1, 0, 1, CodedHour(startdate), CodedMinute(startdate), "", "", "", tagStatus)
                            End If
                            .setsymbolproperty(absoluterow, x + 2, "Percent1Override", 0)
                        End If
                        .AddSymbol(absoluterow, CodedDateText(sF), sym1, Toolbox_Row, 0, 1, 0, 1, CodedHour(sF), CodedMinute(sF), ft1, ft2, ft3, tagF)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, fnote)
                        If symbologytype = 12 And hasbaseline Then
                            x = SmartStringToInt(.getnumberofsymbolsinline(absoluterow), 0)
                            .AddSymbol(absoluterow, CodedDateText(sBS), sym1 + 2, tb2, x + 2, 0, 0, 0, CodedHour(sBS), CodedMinute(sBS), st1, st2, st3, tagBS)
                            .AddSymbol(absoluterow, CodedDateText(sBF), sym2 + 2, tb2, 0, 1, 0, 1, CodedHour(sBF), CodedMinute(sBF), ft1, ft2, ft3, tagBF)
                            .setsymbolproperty(absoluterow, x + 1, "Percent1Override", 100)
                            .setsymbolproperty(absoluterow, x + 2, "Percent1Override", 100)
                        End If
                    Case 11
                        ' Baseline bar first, then the forecast bar joined back to it.
                        If hasbaseline Then
                            .AddSymbol(absoluterow, CodedDateText(sBS), sym1, Toolbox_Row, x + 2, 0, 0, 0, CodedHour(sBS), CodedMinute(sBS), st1, st2, st3, tagBS)
                            .setsymbolproperty(absoluterow, x + 1, "Percent1Override", 100)
                            .AddSymbol(absoluterow, CodedDateText(sBF), sym2, Toolbox_Row, 0, 1, 0, 1, CodedHour(sBF), CodedMinute(sBF), ft1, ft2, ft3, tagBF)
                            .setsymbolproperty(absoluterow, x + 2, "Percent1Override", 100)
                            .AddSymbol(absoluterow, CodedDateText(sS), sym1 + 2, tb2, 0, 0, 0, 0, CodedHour(sS), CodedMinute(sS), st1, st2, st3, tagS)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, snote)
                            .setsymbolproperty(absoluterow, x + 3, "Percent1Override", pct)
                            .setsymbolproperty(absoluterow, x + 3, "HorizontalConnection", x + 1, 2)
                            .setsymbolproperty(absoluterow, x + 3, "HorizontalConnectorType", tb2, 2)
                            .AddSymbol(absoluterow, CodedDateText(sF), sym2 + 2, tb2, 0, 1, 0, 1, CodedHour(sF), CodedMinute(sF), ft1, ft2, ft3, tagF)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, fnote)
                            .setsymbolproperty(absoluterow, x + 4, "100PercentNeededToFillMilestones", 1)
                            .setsymbolproperty(absoluterow, x + 4, "Percent1Override", pct)
                            .setsymbolproperty(absoluterow, x + 4, "HorizontalConnection", x + 2, 2)
                            .setsymbolproperty(absoluterow, x + 4, "HorizontalConnectorType", tb2, 2)
                        End If
                End Select
            Catch ex As Exception
                Logerrormessage("E5", "PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars")
            End Try
        End With
        NTotalTasksImported = NTotalTasksImported + 1
        Try
            MilestonesObject.sortsymbols(absoluterow)
            MilestonesObject.refreshtask(absoluterow)
        Catch ex As Exception
            Logerrormessage("E6", "PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars")
        End Try
    End Sub

#Region "Shared drawing steps of the coded builders (also used by MPCCodedsummaryXML)"

    ''' <summary>
    ''' True for text that is a real date (not empty, "NA" or an unset year-1 date).
    ''' </summary>
    Friend Function CodedHasDate(ByVal datetext As String) As Boolean
        If IsBlank(datetext) OrElse LCase(Trim(datetext)) = "na" Then Return False
        If Not SmarterIsDate(datetext) OrElse Not IsDate(datetext) Then Return False
        Return CDate(datetext).Year > 1900
    End Function

    Friend Function CodedDateText(ByVal datetext As String) As String
        Return FormatTheDateString(CDate(datetext))
    End Function

    Friend Function CodedHour(ByVal datetext As String) As Integer
        If IgnoreTimes <> 0 OrElse Not CodedHasDate(datetext) Then Return 0
        Return Hour(CDate(datetext))
    End Function

    Friend Function CodedMinute(ByVal datetext As String) As Integer
        If IgnoreTimes <> 0 OrElse Not CodedHasDate(datetext) Then Return 0
        Return Minute(CDate(datetext))
    End Function

    ''' <summary>
    ''' The baseline finish symbol: the finish of the next toolbox row's pair (row 32 keeps 64).
    ''' </summary>
    Friend Function CodedBaselineShape(ByVal toolboxrow As Integer) As Integer
        Return Math.Min(toolboxrow * 2 + 2, 64)
    End Function

    ''' <summary>
    ''' Adds a start and a finish symbol on row, joined into a bar of toolbox row tb and filled
    ''' to pct; the tags are idvalue with the two date kinds, the text goes on the finish.
    ''' </summary>
    Friend Sub PutOutCodedRowBar(ByVal row As Integer, ByVal startdate As String, ByVal finishdate As String, ByVal tb As Integer, ByVal pct As Double,
                                 ByVal idvalue As String, ByVal startkind As String, ByVal finishkind As String, ByVal finishtext As String)
        Dim x As Integer
        Dim sym1 As Integer = Math.Min(tb * 2 - 1, 63)
        Dim sym2 As Integer = sym1 + 1
        With objmilestones
            x = SmartStringToInt(.getnumberofsymbolsinline(row), 0)
            .AddSymbol(row, CodedDateText(startdate), sym1, tb, x + 2, 0, 0, 0, CodedHour(startdate), CodedMinute(startdate), "", "", "",
                       GetSymbolTagString(idvalue, startkind, "none", "none", "none", "none"))
            .AddSymbol(row, CodedDateText(finishdate), sym2, tb, 0, 1, 0, 1, CodedHour(finishdate), CodedMinute(finishdate), finishtext, "", "",
                       GetSymbolTagString(idvalue, finishkind, FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField))
            If pct < 0 Or pct > 100 Then pct = 0
            .setsymbolproperty(row, x + 1, "Percent1Override", pct)
            .setsymbolproperty(row, x + 2, "100PercentNeededToFillMilestones", 1)
            .setsymbolproperty(row, x + 2, "Percent1Override", pct)
        End With
    End Sub

    ''' <summary>
    ''' One task of the slips chart: a done task shows its finish (7); without a baseline, or
    ''' with slips off, a plain finish (3); on time one symbol (5); early the finish (4) joined
    ''' to the baseline (5); late the baseline (5) joined to the finish (8). The symbols sit at
    ''' vertical level min(level, 3) - 1.
    ''' </summary>
    Friend Sub PutOutCodedSlipSymbols(ByVal row As Integer, ByVal finishdate As String, ByVal baselinefinish As String, ByVal pct As Double,
                                      ByVal symtext As String, ByVal note As String, ByVal idvalue As String, ByVal level As Integer)
        Dim x, nsym, i, days As Integer
        Dim tagF, tagB As String
        If Not CodedHasDate(finishdate) Then Exit Sub
        tagF = GetSymbolTagString(idvalue, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
        tagB = GetSymbolTagString(idvalue, "baselinefinish", "none", "none", "none", "none")
        With objmilestones
            x = SmartStringToInt(.getnumberofsymbolsinline(row), 0)
            If x > 126 Then Exit Sub
            If pct >= 100 Then
                .AddSymbol(row, CodedDateText(finishdate), 7, 0, 0, 0, 0, 0, CodedHour(finishdate), CodedMinute(finishdate), symtext, "", "", tagF)
            ElseIf showslips = 0 OrElse Not CodedHasDate(baselinefinish) Then
                .AddSymbol(row, CodedDateText(finishdate), 3, 0, 0, 0, 0, 0, CodedHour(finishdate), CodedMinute(finishdate), symtext, "", "", tagF)
            Else
                days = DateDiff("d", CDate(baselinefinish), CDate(finishdate))
                If days = 0 Then
                    .AddSymbol(row, CodedDateText(baselinefinish), 5, 0, 0, 0, 0, 0, CodedHour(baselinefinish), CodedMinute(baselinefinish), symtext, "", "", tagB)
                ElseIf days < 0 Then
                    .AddSymbol(row, CodedDateText(finishdate), 4, 4, x + 2, 0, 0, 0, CodedHour(finishdate), CodedMinute(finishdate), symtext, "", "", tagF)
                    .AddSymbol(row, CodedDateText(baselinefinish), 5, 0, 0, 0, 0, 0, CodedHour(baselinefinish), CodedMinute(baselinefinish), "", "", "", tagB)
                Else
                    .AddSymbol(row, CodedDateText(baselinefinish), 5, 4, x + 2, 0, 0, 0, CodedHour(baselinefinish), CodedMinute(baselinefinish), "", "", "", tagB)
                    .AddSymbol(row, CodedDateText(finishdate), 8, 0, 0, 0, 0, 0, CodedHour(finishdate), CodedMinute(finishdate), symtext, "", "", tagF)
                End If
            End If
            AddNoteToLastSymbolOnRow(objmilestones, row, note)
            nsym = SmartStringToInt(.getnumberofsymbolsinline(row), 0)
            For i = x + 1 To nsym
                .setsymbolproperty(row, i, "verticallevel", Math.Min(level, 3) - 1)
            Next i
            .sortsymbols(row)
        End With
    End Sub

    ''' <summary>
    ''' With the join option (codedsymbolsCheckbox1) on, the first symbol of every line holding
    ''' two or more is joined to the last.
    ''' </summary>
    Friend Sub CodedJoinRows()
        Dim line, nsym As Integer
        If codedsymbolsCheckbox1 <> 1 Then Exit Sub
        With objmilestones
            For line = 1 To SmartStringToInt(.getnumberoflines, 0)
                nsym = SmartStringToInt(.getnumberofsymbolsinline(line), 0)
                If nsym >= 2 Then
                    .setsymbolproperty(line, 1, "HorizontalConnectorType", 1)
                    .setsymbolproperty(line, 1, "HorizontalConnection", nsym)
                End If
            Next line
        End With
    End Sub

    ''' <summary>
    ''' The toolbox bar row that draws rgbcolor: the first row of a colour fills that row's bar
    ''' colour, later rows of the same colour reuse it. After 32 colours the last row is shared.
    ''' -1 (no colour of its own) uses row 1 unchanged.
    ''' </summary>
    Friend Function CodedColorConnectorRow(ByVal rgbcolor As Integer, ByRef usedcolors() As Integer, ByRef nusedcolors As Integer) As Integer
        Dim i As Integer
        If rgbcolor = -1 Then Return 1
        For i = 1 To nusedcolors
            If usedcolors(i) = rgbcolor Then Return i
        Next i
        If nusedcolors >= 32 Then Return 32
        nusedcolors += 1
        usedcolors(nusedcolors) = rgbcolor
        objmilestones.settoolboxhorizontalconnectorproperty(nusedcolors, "FillColor", rgbcolor)
        Return nusedcolors
    End Function

#End Region

#Region "Row lookups over the sections gathered by PutOutTasksCoded"

    ''' <summary>
    ''' The line's title: its code's title, else the code itself.
    ''' </summary>
    Private Function CodedRowTitle(ByVal s As Integer) As String
        If Not IsBlank(Sectiontitles(s)) Then Return Sectiontitles(s)
        Return GetTaskTitle(CodedTypes(s))
    End Function

    ''' <summary>
    ''' The code's colour as RGB, or -1 when the code has none (an unset colour).
    ''' </summary>
    Private Function CodedRowRGB(ByVal s As Integer) As Integer
        Dim c As System.Drawing.Color = Sectioncolors(s)
        If c.ToArgb() = 0 Then
            c = GetTaskColor(CodedTypes(s))
            If c.ToArgb() = 0 Then Return -1
        End If
        Return RGB(c.R, c.G, c.B)
    End Function

    Private Function CodedToolboxRow(ByVal s As Integer) As Integer
        Dim tb As Integer = SectionMilestonestoolboxRow(s)
        If tb < 1 Or tb > 32 Then tb = 1
        Return tb
    End Function

    ''' <summary>
    ''' The line of a task's code value, matched the way PutOutTasksCoded groups them (the first
    ''' CompareCodeLength characters, ignoring case and spaces); 0 when none.
    ''' </summary>
    Private Function CodedSectionForCode(ByVal fullcode As String) As Integer
        Dim s As Integer
        Dim key As String = Trim(fullcode & "")
        If key = "" Then Return 0
        If CompareCodeLength < 3 Or CompareCodeLength > 20 Then CompareCodeLength = 5
        If CompareCodeLength < Len(key) Then key = Left(key, CompareCodeLength)
        key = Replace(LCase(key), " ", "")
        For s = 1 To Listmax
            If key = Replace(LCase(CodedTypes(s)), " ", "") Then Return s
        Next s
        Return 0
    End Function

#End Region

End Module
