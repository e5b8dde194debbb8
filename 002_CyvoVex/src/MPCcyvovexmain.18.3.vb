Option Strict Off
Option Explicit On

''' <summary>
''' The per-row symbology PutOutSingleTask draws for a Project task: the standard Gantt row and
''' the ahead/behind row. The XML twins are PutOutSingleRowOfSymbologyXML and PutOutAheadBehindXML.
''' </summary>
Partial Module MPCcyvovexmain

    ''' <summary>
    ''' Draws the symbols of one task on row currenttask. Custom symbology and baseline plus
    ''' actuals go to their own routines. A milestone gets symbol 7 at its finish (and 8 at its
    ''' baseline finish); a summary task gets start 1 and finish 2 on bar 1 (baseline 11 and 12)
    ''' when iAddProjectSummaryBars = 1; any other task start 3 and finish 4 on bar 2 (baseline 5
    ''' and 6). Baselines are drawn when iShowBaseline = 1, critical tasks are marked, and with
    ''' bCycleColors the row's colour pair is used. The colour row advances on every path.
    ''' </summary>
    Public Sub PutOutSingleRowOfSymbology(ByRef tsk As Object, ByRef Taskno As Integer)
        Dim o As Object = objmilestones
        Dim uid As String = ""
        Dim k, level As Integer
        Dim issummary, ismilestone, iscritical As Boolean
        Dim startdate, finishdate, basestart, basefinish As Date
        Dim hasdates, hasbaseline As Boolean
        Dim pc As Double

        FNname = "PutOutSingleRowOfSymbology"
        errortext = "start, taskno: " & Str(Taskno)
        Try
            uid = GetTaskValue(tsk, projectrefreshvariable)
            issummary = CBool(tsk.Summary)
            ismilestone = CBool(tsk.Milestone)
            iscritical = CBool(tsk.Critical)
            level = SmartStringToInt(CStr(tsk.OutlineLevel), 1)
            hasdates = MDateChk(tsk.Start) And MDateChk(tsk.Finish)
            If hasdates Then
                startdate = CDate(tsk.Start)
                finishdate = CDate(tsk.Finish)
                CheckEarlyLateDates(startdate)
                CheckEarlyLateDates(finishdate)
            End If
            hasbaseline = MDateChk(tsk.BaselineStart) And MDateChk(tsk.BaselineFinish)
            If hasbaseline Then
                basestart = CDate(tsk.BaselineStart)
                basefinish = CDate(tsk.BaselineFinish)
            End If
            pc = Smartstringtodouble(CStr(tsk.PercentComplete))
            TempStartSymText1 = GetSymbolNoteorText(StartSymbolTextLine1, tsk)
            TempStartSymtext2 = GetSymbolNoteorText(StartSymbolTextLine2, tsk)
            TempStartSymtext3 = GetSymbolNoteorText(StartSymbolTextLine3, tsk)
            TempFinishSymtext1 = GetSymbolNoteorText(FinishSymbolTextLine1, tsk)
            TempFinishSymtext2 = GetSymbolNoteorText(FinishSymbolTextLine2, tsk)
            TempFinishSymtext3 = GetSymbolNoteorText(FinishSymbolTextLine3, tsk)
            StartSymbolNoteString = GetSymbolNoteorText(StartSymbolNoteField, tsk)
            FinishSymbolNoteString = GetSymbolNoteorText(FinishSymbolNoteField, tsk)
        Catch ex As Exception
            Logerrormessage("E1", "PutOutSingleRowOfSymbology")
            GoTo nextrow
        End Try

        If ptemplatename = "ganttbars-customsymbology" Then
            PutOutSingleRowOfCustomSymbology(tsk, currenttask, o)
            GoTo nextrow
        End If
        If ptemplatename = "baselineplusactualswithstatus" Then
            PutOutRowBlPlusActualWithStatus(tsk, Taskno)
            GoTo nextrow
        End If
        ' Summary rows above the lowest outline level stay empty in the cost summary, and summary
        ' rows get no symbols in the schedule variance chart.
        If issummary And majortypestring = "summary" And ptemplatename = "costsummarywithgraph" And level < LowestOutlineLevel Then GoTo nextrow
        If issummary And ptemplatename = "schedulevariance" Then GoTo nextrow
        If Not hasdates Then GoTo nextrow
        If ptemplatename = "ganttbars-customsymbology2" And iOptionalSymbology = 3 Then
            PutOutOptionalSymbols(tsk, uid)
            GoTo nextrow
        End If

        k = 0
        Try
            If issummary Then
                If iAddProjectSummaryBars <> 1 Then GoTo nextrow
                errortext = "summary"
                o.SetSummaryBarDisplay(0)
                SetPlannedFinishIndex(2)
                o.AddSymbol(currenttask, FormatTheDateStringShort(startdate), If(bCycleColors, iStartTBSymbol, 1), If(bCycleColors, iCurrentColor, 1), 2, 2, 0, 1,
                            Hour(startdate), Minute(startdate), TempStartSymText1, TempStartSymtext2, TempStartSymtext3,
                            GetSymbolTagString(uid, "start", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField))
                o.AddSymbol(currenttask, FormatTheDateStringShort(finishdate), If(bCycleColors, iFinishTBSymbol, 2), 2, 0, 1, 0, 1,
                            Hour(finishdate), Minute(finishdate), TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3,
                            GetSymbolTagString(uid, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField))
                k = 2
                MarkRowCritical(iscritical, 1, 2)
                PutOutNotesOnSchedule(currenttask, "start", StartSymbolNoteString, -3, 3)
                PutOutNotesOnSchedule(currenttask, "finish", FinishSymbolNoteString, 3, -3)
                If iShowBaseline = 1 And hasbaseline Then
                    AddBaselinePair(uid, basestart, basefinish, 11, 6, 12, k)
                End If
            ElseIf ismilestone Then
                errortext = "milestone"
                o.AddSymbol(currenttask, FormatTheDateStringShort(finishdate), 7, 0, 0, 0, 0, 0, Hour(finishdate), Minute(finishdate),
                            TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3,
                            GetSymbolTagString(uid, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField))
                PutOutNotesOnSchedule(currenttask, "finish", FinishSymbolNoteString, 3, -3)
                If iscritical And icriticaltasksRed = 1 Then
                    o.setsymbolproperty(currenttask, 1, "Symboltype", 15)
                    o.setsymbolproperty(currenttask, 1, "HorizontalConnectorType", 7)
                    For i As Integer = 1 To SmartStringToInt(CStr(o.getnumberofsymbolsinline(currenttask)), 1)
                        o.setsymbolproperty(currenttask, i, "VerticalConnectorType", 2, 1)
                    Next
                End If
                If iShowBaseline = 1 And hasbaseline Then
                    o.AddSymbol(currenttask, FormatTheDateStringShort(basefinish), 8, 0, 0, 0, 0, 0, Hour(basefinish), Minute(basefinish),
                                "", "", "", GetSymbolTagString(uid, "baselinefinish", "none", "none", "none", "none"))
                End If
            Else
                errortext = "non-summary"
                SetPlannedFinishIndex(2)
                o.AddSymbol(currenttask, FormatTheDateStringShort(startdate), If(bCycleColors, iStartTBSymbol, 3), If(bCycleColors, iCurrentColor, 2), k + 2, 0, 0, 1,
                            Hour(startdate), Minute(startdate), TempStartSymText1, TempStartSymtext2, TempStartSymtext3,
                            GetSymbolTagString(uid, "start", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField))
                o.AddSymbol(currenttask, FormatTheDateStringShort(finishdate), If(bCycleColors, iFinishTBSymbol, 4), 5, 0, 1, 0, 1,
                            Hour(finishdate), Minute(finishdate), TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3,
                            GetSymbolTagString(uid, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField))
                k = 2
                PutOutNotesOnSchedule(currenttask, "start", StartSymbolNoteString, -3, 3)
                PutOutNotesOnSchedule(currenttask, "finish", FinishSymbolNoteString, 3, -3)
                MarkRowCritical(iscritical, 1, 2)
                If iShowBaseline = 1 And hasbaseline Then
                    AddBaselinePair(uid, basestart, basefinish, 5, 3, 6, k)
                End If
            End If
            If pc >= 0 And pc <= 100 Then o.setpercentcomplete(currenttask, pc, setpercentcompleteforindividualbars)
        Catch ex As Exception
            Logerrormessage("E2" & errortext, "PutOutSingleRowOfSymbology")
        End Try
        If ptemplatename = "ganttbars-customsymbology2" Then PutOutOptionalSymbols(tsk, uid)

nextrow:
        ' The colour row advances for every row, drawn or not.
        iCurrentColor = NextColorRow(iCurrentColor)
        errortext = "finish"
        o = Nothing
    End Sub

    ''' <summary>
    ''' The optional symbols of custom symbology 2 (FormOptionalSymbology), after the row's own
    ''' symbols, or alone with "show these symbols only" (iOptionalSymbology 3): symbol n (1 to 8)
    ''' at the date in the task field ganttoptionalsymbolsField(n), drawn with toolbox symbol 18 + n
    ''' (the symbols FixUpOptionalSymbology sets up) and the text of field ganttoptionalSymbolText(n).
    ''' </summary>
    Private Sub PutOutOptionalSymbols(ByVal tsk As Object, ByVal uid As String)
        Dim n As Integer
        Dim field, textfield As String
        Dim d As Date
        Dim ok As Boolean
        For n = 1 To 8
            field = FixedUpText(ganttoptionalsymbolsField(n) & "")
            If field = "" Or field = "none" Then Continue For
            textfield = FixedUpText(ganttoptionalSymbolText(n) & "")
            If textfield = "" Then textfield = "none"
            Try
                d = TaskFieldDate(tsk, field, ok)
                If Not ok Then Continue For
                objmilestones.AddSymbol(currenttask, FormatTheDateStringShort(d), 18 + n, 0, 0, 0, 0, 0, Hour(d), Minute(d),
                                        GetSymbolNoteorText(textfield, tsk), "", "",
                                        GetSymbolTagString(uid, field, "none", "none", "none", "none"))
            Catch ex As Exception
                Logerrormessage("E1 - symbol " & CStr(n), "PutOutOptionalSymbols")
            End Try
        Next n
    End Sub

    ''' <summary>
    ''' Records which symbol of the current row is the planned finish, used when links are drawn.
    ''' </summary>
    Private Sub SetPlannedFinishIndex(ByVal index As Integer)
        Try
            plannedfinishsymbolindex(currenttask) = index
        Catch ex As Exception
            Logerrormessage("E1", "SetPlannedFinishIndex")
        End Try
    End Sub

    ''' <summary>
    ''' Critical task on the current row: symbols firstsym and lastsym get the vertical connector
    ''' and, with icriticaltasksRed = 1, symbol type 15 and connector type 8.
    ''' </summary>
    Private Sub MarkRowCritical(ByVal iscritical As Boolean, ByVal firstsym As Integer, ByVal lastsym As Integer)
        If Not iscritical Then Exit Sub
        With objmilestones
            .setsymbolproperty(currenttask, firstsym, "VerticalConnectorType", 2, 1)
            .setsymbolproperty(currenttask, lastsym, "VerticalConnectorType", 2, 1)
            If icriticaltasksRed = 1 Then
                .setsymbolproperty(currenttask, firstsym, "Symboltype", 15)
                .setsymbolproperty(currenttask, lastsym, "Symboltype", 15)
                .setsymbolproperty(currenttask, firstsym, "HorizontalConnectorType", 8)
                .setsymbolproperty(currenttask, lastsym, "HorizontalConnectorType", 8)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adds a baseline start joined by bar `barstyle` to a baseline finish on the current row,
    ''' after the k symbols already there.
    ''' </summary>
    Private Sub AddBaselinePair(ByVal uid As String, ByVal basestart As Date, ByVal basefinish As Date,
                                ByVal startshape As Integer, ByVal barstyle As Integer, ByVal finishshape As Integer, ByRef k As Integer)
        objmilestones.AddSymbol(currenttask, FormatTheDateStringShort(basestart), startshape, barstyle, k + 2, 0, 0, 0,
                                Hour(basestart), Minute(basestart), "", "", "", GetSymbolTagString(uid, "baselinestart", "none", "none", "none", "none"))
        objmilestones.AddSymbol(currenttask, FormatTheDateStringShort(basefinish), finishshape, 0, 0, 0, 0, 0,
                                Hour(basefinish), Minute(basefinish), "", "", "", GetSymbolTagString(uid, "baselinefinish", "none", "none", "none", "none"))
        k = k + 2
    End Sub

    ''' <summary>
    ''' Ahead/behind row: the baseline finish (symbol 6) joined by bar 3 to the current finish
    ''' (symbol 4), the finish coloured red when it is later than the baseline, green when it is
    ''' earlier and blue when they agree. A task without a baseline gets the finish alone; a
    ''' summary task gets start 1 and finish 2 on bar 1 when iAddProjectSummaryBars = 1.
    ''' </summary>
    Public Sub PutOutAheadBehind(ByRef tsk As Object, ByRef Taskno As Integer)
        Dim o As Object = objmilestones
        Dim uid, ftag As String
        Dim finishdate, basefinish As Date
        Dim n As Integer
        Dim pc As Double

        FNname = "PutOutAheadBehind"
        Logthis("1", "PutOutAheadBehind")
        errortext = "start, taskno: " & Str(Taskno)
        Try
            If Not (MDateChk(tsk.Start) And MDateChk(tsk.Finish)) Then GoTo done
            uid = GetTaskValue(tsk, projectrefreshvariable)
            TempFinishSymtext1 = GetSymbolNoteorText(FinishSymbolTextLine1, tsk)
            TempFinishSymtext2 = GetSymbolNoteorText(FinishSymbolTextLine2, tsk)
            TempFinishSymtext3 = GetSymbolNoteorText(FinishSymbolTextLine3, tsk)
            FinishSymbolNoteString = GetSymbolNoteorText(FinishSymbolNoteField, tsk)
            finishdate = CDate(tsk.Finish)
            ftag = GetSymbolTagString(uid, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
            pc = Smartstringtodouble(CStr(tsk.PercentComplete))

            If CBool(tsk.Summary) Then
                If iAddProjectSummaryBars = 1 Then
                    o.AddSymbol(currenttask, FormatTheDateStringShort(CDate(tsk.Start)), 1, 1, 2, 0, 0, 1, Hour(CDate(tsk.Start)), Minute(CDate(tsk.Start)),
                                "", "", "", GetSymbolTagString(uid, "start", "none", "none", "none", "none"))
                    o.AddSymbol(currenttask, FormatTheDateStringShort(finishdate), 2, 0, 0, 1, 0, 1, Hour(finishdate), Minute(finishdate),
                                TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, ftag)
                End If
            Else
                n = SmartStringToInt(CStr(o.getnumberofsymbolsinline(currenttask)), 0)
                If MDateChk(tsk.BaselineFinish) Then
                    basefinish = CDate(tsk.BaselineFinish)
                    o.AddSymbol(currenttask, FormatTheDateStringShort(basefinish), 6, 3, n + 2, 0, 0, 0, Hour(basefinish), Minute(basefinish),
                                "", "", "", GetSymbolTagString(uid, "baselinefinish", "none", "none", "none", "none"))
                    o.AddSymbol(currenttask, FormatTheDateStringShort(finishdate), 4, 0, 0, 1, 0, 1, Hour(finishdate), Minute(finishdate),
                                TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, ftag)
                    o.setsymbolproperty(currenttask, n + 2, "SymbolColor", AheadBehindColor(DateDiff("d", basefinish, finishdate)))
                Else
                    o.AddSymbol(currenttask, FormatTheDateStringShort(finishdate), 4, 0, 0, 1, 0, 1, Hour(finishdate), Minute(finishdate),
                                TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, ftag)
                End If
                PutOutNotesOnSchedule(currenttask, "finish", FinishSymbolNoteString, 3, -3)
            End If
            If pc >= 0 And pc <= 100 Then o.setpercentcomplete(currenttask, pc, setpercentcompleteforindividualbars)
        Catch ex As Exception
            Logerrormessage("E1", "PutOutAheadBehind")
        End Try
done:
        errortext = "finish"
        o = Nothing
    End Sub

    ''' <summary>
    ''' Colour of a finish that lies `slipdays` after its baseline finish: red (6) when late,
    ''' green (5) when early, blue (3) on the day.
    ''' </summary>
    Friend Function AheadBehindColor(ByVal slipdays As Long) As Long
        Dim index As Integer = 3
        If slipdays > 0 Then index = 6
        If slipdays < 0 Then index = 5
        Return Getrgbcolor(index)
    End Function

End Module
