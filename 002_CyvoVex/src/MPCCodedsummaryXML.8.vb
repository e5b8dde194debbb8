Option Strict Off
Option Explicit On

Partial Module MPCCodedsummaryXML

    ''' <summary>
    ''' XML twin of PutOutTasksCodedFinishDates, over the sections PutOutTasksCodedXML gathered:
    ''' one line per code value with a finish symbol per task (filled once finished) in the code's
    ''' toolbox symbol and colour; with baselines on, a differing baseline finish is added.
    ''' </summary>
    Public Sub PutOutTasksCodedFinishDatesXML()
        Dim s, n, x As Integer
        Dim tb, shape, rowcolor As Integer
        Dim fin, base As String
        FNname = "PutOutTasksCodedFinishDatesXML"
        Logthis("1 - rows: " & CStr(Listmax), "PutOutTasksCodedFinishDatesXML")
        With objmilestones
            For s = 1 To Listmax
                Try
                    Checkforescapekey()
                    Setthecurrentpagefortask(s)
                    .putcell(s, 1, CodedRowTitleXML(s))
                    tb = CodedToolboxRowXML(s)
                    rowcolor = CodedRowRGBXML(s)
                    For n = 1 To Numberofmilestones(s)
                        fin = Finishdates(s, n)
                        If Not CodedHasDate(fin) Then Continue For
                        x = SmartStringToInt(.getnumberofsymbolsinline(s), 0)
                        If x > 496 Then Exit For
                        shape = tb * 2
                        If CodedHasDate(Actualfinishdates(s, n)) Or Percentcompletes(s, n) >= 100 Then shape = tb * 2 - 1
                        .AddSymbol(s, CodedDateText(fin), shape, tb, 0, 1, 0, 1, CodedHour(fin), CodedMinute(fin), SymbolText(s, n), "", "",
                                   GetSymbolTagString(Uniqueids(s, n), "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField))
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
                    Logerrormessage("E1 - row " & CStr(s), "PutOutTasksCodedFinishDatesXML")
                End Try
                Refreshstatusform("Generating Row: " & CStr(s))
            Next s
        End With
    End Sub

    ''' <summary>
    ''' XML twin of PutOutTasksCodedGanttChart: one line per code value with a bar per task in
    ''' the code's toolbox row, filled to its percent complete, and baseline bars on the next row
    ''' when baselines are shown; the line's percent is the duration-weighted progress.
    ''' </summary>
    Public Sub PutOutTasksCodedGanttChartXML()
        Dim s, n, x, tb As Integer
        Dim totaldays, donedays As Double
        FNname = "PutOutTasksCodedGanttChartXML"
        Logthis("1 - rows: " & CStr(Listmax), "PutOutTasksCodedGanttChartXML")
        With objmilestones
            For s = 1 To Listmax
                Try
                    Checkforescapekey()
                    Setthecurrentpagefortask(s)
                    .putcell(s, 1, CodedRowTitleXML(s))
                    tb = CodedToolboxRowXML(s)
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
                    Logerrormessage("E1 - row " & CStr(s), "PutOutTasksCodedGanttChartXML")
                End Try
                Refreshstatusform("Generating Row: " & CStr(s))
            Next s
        End With
    End Sub

    ''' <summary>
    ''' XML twin of PutOutTasksCodedGanttChartColorBars: one bar per code value from the earliest
    ''' start to the latest finish of its tasks, in the code's colour, filled to the
    ''' duration-weighted progress.
    ''' </summary>
    Public Sub PutOutTasksCodedGanttChartColorBarsXML()
        Dim s, n, x, tb, rowcolor As Integer
        Dim totaldays, donedays, pct As Double
        Dim usedcolors(32) As Integer
        Dim nusedcolors As Integer = 0
        FNname = "PutOutTasksCodedGanttChartColorBarsXML"
        Logthis("1 - rows: " & CStr(Listmax), "PutOutTasksCodedGanttChartColorBarsXML")
        With objmilestones
            For s = 1 To Listmax
                Try
                    Checkforescapekey()
                    If Numberofmilestones(s) < 1 Then Continue For
                    If Not (CodedHasDate(Rowstartdates(s)) And CodedHasDate(Rowfinishdates(s))) Then Continue For
                    If CDate(Rowstartdates(s)) > CDate(Rowfinishdates(s)) Then Continue For
                    Setthecurrentpagefortask(s)
                    .putcell(s, 1, CodedRowTitleXML(s))
                    totaldays = 0
                    donedays = 0
                    For n = 1 To Numberofmilestones(s)
                        totaldays += Durations(s, n)
                        donedays += Dayscomplete(s, n)
                    Next n
                    pct = 0
                    If totaldays > 0 Then pct = 100 * donedays / totaldays
                    rowcolor = CodedRowRGBXML(s)
                    tb = CodedColorConnectorRow(rowcolor, usedcolors, nusedcolors)
                    x = SmartStringToInt(.getnumberofsymbolsinline(s), 0)
                    PutOutCodedRowBar(s, Rowstartdates(s), Rowfinishdates(s), tb, pct, CodedTypes(s), "start", "finish", "")
                    If rowcolor <> -1 Then
                        .setsymbolproperty(s, x + 1, "symbolcolor", rowcolor)
                        .setsymbolproperty(s, x + 2, "symbolcolor", rowcolor)
                    End If
                    .sortsymbols(s)
                    .refreshtask(s)
                    currenttask = s
                    MilesSetPercentCompleteCodedSummary2(pct)
                Catch ex As Exception
                    Logerrormessage("E1 - row " & CStr(s), "PutOutTasksCodedGanttChartColorBarsXML")
                End Try
                Refreshstatusform("Generating Row: " & CStr(s))
            Next s
        End With
    End Sub

    ''' <summary>
    ''' XML twin of Putouttaskscodedwithslips: each selected task of the XML project goes on its
    ''' code's line as its finish against its baseline finish, at the level read from the level
    ''' field (codedsymbolsDropDown2).
    ''' </summary>
    Public Sub PutouttaskscodedwithslipsXML()
        Dim j, s, level, cyclelevel As Integer
        Dim levelfield As String
        FNname = "PutouttaskscodedwithslipsXML"
        Logthis("1 - rows: " & CStr(Listmax), "PutouttaskscodedwithslipsXML")
        levelfield = codedsymbolsDropDown2
        If IsBlank(levelfield) Then levelfield = Getregistrysetting("codedsymbolsDropDown2", "number1")
        For s = 1 To Listmax
            Try
                objmilestones.putcell(s, 1, CodedRowTitleXML(s))
            Catch ex As Exception
                Logerrormessage("E1 - row " & CStr(s), "PutouttaskscodedwithslipsXML")
            End Try
        Next s
        cyclelevel = 0
        For j = 1 To XMLnumberoftasks
            Try
                If Len(SelectionFlag) > 3 AndAlso TaskSelectFlagXML(j) = "0" Then Continue For
                Checkforescapekey()
                s = CodedSectionForCodeXML(GetTaskValuexml(j, CodeFieldforDynamicRollup))
                If s < 1 Then Continue For
                level = 0
                If LCase(levelfield) <> "none" Then level = SmartStringToInt(GetTaskValuexml(j, levelfield), 0)
                If level < 1 Or level > 6 Then
                    cyclelevel = cyclelevel Mod 6 + 1
                    level = cyclelevel
                End If
                Setthecurrentpagefortask(s)
                PutOutCodedSlipSymbols(s, CStr(xmlFinishDate(j)), CStr(xmlBaselineFinishDate(j)), xmlPercentComplete(j),
                                       GetSymbolNoteorTextXML(FinishSymbolTextLine1, j), GetSymbolNoteorTextXML(FinishSymbolNoteField, j),
                                       GetTaskValuexml(j, projectrefreshvariable), level)
            Catch ex As Exception
                Logerrormessage("E2 - task " & CStr(j), "PutouttaskscodedwithslipsXML")
            End Try
            Refreshstatusform("Task: " & CStr(j))
        Next j
        CodedJoinRows()
        ' The heading chosen on the slips page, as the coded symbols chart puts it.
        objmilestones.setcolumnproperty(1, "columnheadingline1", codedsymbolscolumnheading)
    End Sub

    ''' <summary>
    ''' XML twin of PutOutTaskscodedpresentationtimeline: the XML tasks are grouped into lines by
    ''' the whole value of codedpresentationtimelineCodeField (at most 127 per code); each task
    ''' adds a finish (type 1), start (2), joined bar (3) or start and finish (4) symbol, from
    ''' codedpresentationtimelineSymbologyTypeField, with its text from
    ''' codedpresentationtimelineSymbolTextField. A line wraps after the symbols-per-row limit,
    ''' and each line gets span symbols 9 and 10 over its dates.
    ''' </summary>
    Public Sub PutOutTaskscodedpresentationtimelineXML()
        Dim codes As New List(Of String)
        Dim members As New List(Of List(Of Integer))
        Dim j, r, k, line, perrow, symtype, textpos, x, nsym As Integer
        Dim code, tagid, symtext, sdate, fdate As String
        Dim linestart, linefinish As String
        FNname = "PutOutTaskscodedpresentationtimelineXML"
        Logthis("1", "PutOutTaskscodedpresentationtimelineXML")
        line = 1
        With objmilestones
            Try
                .setmiscproperty("IncludeShadingOnPrintsMetafiles", 1)
                .setmiscproperty("ShowPageNumber", 0)
                .ResetEscapeKey()
                .setautomationdependencymode("off")
                .setmiscproperty("DependencyMode", 0)
                .setmiscproperty("UseOutlineLevelAttributes", 0)
                .setconnectorfilltostatus("on")
                ' Unless set for the timeline, its rows come from the wizard's code field and its
                ' text from the wizard's symbol text field.
                If Len(codedpresentationtimelineCodeField & "") = 0 Then codedpresentationtimelineCodeField = CodeFieldforDynamicRollup
                If Len(codedpresentationtimelineSymbolTextField & "") = 0 Then codedpresentationtimelineSymbolTextField = FinishSymbolTextLine1
                ' The code field of this chart is the one its refresh rolls up by.
                CodeFieldforDynamicRollup = codedpresentationtimelineCodeField
                For j = 1 To XMLnumberoftasks
                    Checkforescapekey()
                    If Len(SelectionFlag) > 3 AndAlso TaskSelectFlagXML(j) = "0" Then Continue For
                    code = Trim(GetTaskValuexml(j, codedpresentationtimelineCodeField))
                    If code = "" Then Continue For
                    r = -1
                    For k = 0 To codes.Count - 1
                        If LCase(codes(k)) = LCase(code) Then
                            r = k
                            Exit For
                        End If
                    Next k
                    If r < 0 Then
                        codes.Add(code)
                        members.Add(New List(Of Integer))
                        r = codes.Count - 1
                    End If
                    If members(r).Count < 127 Then members(r).Add(j)
                    Refreshstatusform("Scanning Project task: " & CStr(j))
                Next j
                perrow = codedpresentationtimelinemilestonesperrow
                If perrow < 5 Or perrow > 250 Then perrow = 20
                For r = 0 To codes.Count - 1
                    Setthecurrentpagefortask(line)
                    .putcell(line, 1, GetTaskTitle(codes(r)))
                    nsym = 0
                    textpos = 1
                    linestart = ""
                    linefinish = ""
                    For k = 0 To members(r).Count - 1
                        j = members(r)(k)
                        symtype = SmartStringToInt(GetTaskValuexml(j, codedpresentationtimelineSymbologyTypeField), 1)
                        If symtype < 1 Or symtype > 4 Then symtype = 1
                        sdate = CStr(xmlStartDate(j))
                        fdate = CStr(xmlFinishDate(j))
                        If Not (CodedHasDate(sdate) And CodedHasDate(fdate)) Then Continue For
                        tagid = GetTaskValuexml(j, projectrefreshvariable)
                        symtext = GetTaskValuexml(j, codedpresentationtimelineSymbolTextField)
                        x = SmartStringToInt(.getnumberofsymbolsinline(line), 0)
                        Select Case symtype
                            Case 1
                                .AddSymbol(line, CodedDateText(fdate), 3, 1, 0, 0, 0, 0, CodedHour(fdate), CodedMinute(fdate), symtext, "", "", GetSymbolTagString(tagid, "finish", "none", "none", "none", "none"))
                                CodedWidenSpan(linestart, linefinish, fdate)
                            Case 2
                                .AddSymbol(line, CodedDateText(sdate), 4, 1, 0, 0, 0, 0, CodedHour(sdate), CodedMinute(sdate), symtext, "", "", GetSymbolTagString(tagid, "start", "none", "none", "none", "none"))
                                CodedWidenSpan(linestart, linefinish, sdate)
                            Case Else
                                ' 3 joins the two symbols into a bar, 4 leaves them apart.
                                .AddSymbol(line, CodedDateText(sdate), 1, 1, If(symtype = 3, x + 2, 0), 0, 0, 0, CodedHour(sdate), CodedMinute(sdate), "", "", "", GetSymbolTagString(tagid, "start", "none", "none", "none", "none"))
                                .AddSymbol(line, CodedDateText(fdate), 1, 1, 0, 0, 0, 0, CodedHour(fdate), CodedMinute(fdate), symtext, "", "", GetSymbolTagString(tagid, "finish", "none", "none", "none", "none"))
                                CodedWidenSpan(linestart, linefinish, sdate)
                                CodedWidenSpan(linestart, linefinish, fdate)
                        End Select
                        ' The text positions take turns (2 to 6, then 1) so neighbouring labels do
                        ' not sit on top of each other.
                        textpos = textpos Mod 6 + 1
                        nsym = SmartStringToInt(.getnumberofsymbolsinline(line), 0)
                        .setsymbolproperty(line, nsym, "Symboltextposition", textpos)
                        If nsym > perrow And k < members(r).Count - 1 Then
                            CodedCloseTimelineLine(line, linestart, linefinish)
                            line += 1
                            Setthecurrentpagefortask(line)
                            linestart = ""
                            linefinish = ""
                        End If
                    Next k
                    CodedCloseTimelineLine(line, linestart, linefinish)
                    line += 1
                    Refreshstatusform("Generating Row: " & CStr(line - 1))
                Next r
                If CodedHasDate(codedpresentationtimelinestartdate) And CodedHasDate(codedpresentationtimelinefinishdate) Then
                    .setstartandenddates(CodedDateText(codedpresentationtimelinestartdate), CodedDateText(codedpresentationtimelinefinishdate))
                End If
            Catch ex As Exception
                Logerrormessage("E1", "PutOutTaskscodedpresentationtimelineXML")
            End Try
            Try
                .setcolumnwidth(1, 2)
                ' The page never shows more lines than were written (at least 3).
                If SmartStringToInt(.getlinesperpage(), 0) > line Then .setlinesperpage(Math.Max(line, 3))
                .setmiscproperty("DependencyMode", 0)
            Catch ex As Exception
                Logerrormessage("E2", "PutOutTaskscodedpresentationtimelineXML")
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Widens the span linestart..linefinish (empty = not started) to cover datetext.
    ''' </summary>
    Private Sub CodedWidenSpan(ByRef linestart As String, ByRef linefinish As String, ByVal datetext As String)
        If linestart = "" OrElse CDate(datetext) < CDate(linestart) Then linestart = datetext
        If linefinish = "" OrElse CDate(datetext) > CDate(linefinish) Then linefinish = datetext
    End Sub

    ''' <summary>
    ''' Ends a timeline line: symbols 9 and 10 joined over the line's span, then the symbols are
    ''' sorted.
    ''' </summary>
    Private Sub CodedCloseTimelineLine(ByVal line As Integer, ByVal linestart As String, ByVal linefinish As String)
        Dim x As Integer
        With objmilestones
            If linestart <> "" And linefinish <> "" Then
                x = SmartStringToInt(.getnumberofsymbolsinline(line), 0)
                .AddSymbol(line, CodedDateText(linestart), 9, 1, x + 2, 0, 0, 0, 0, 0, "", "", "", "")
                .AddSymbol(line, CodedDateText(linefinish), 10, 1, 0, 0, 0, 0, 0, 0, "", "", "", "")
            End If
            .sortsymbols(line)
            .refreshtask(line)
        End With
    End Sub

    Private Function CodedRowTitleXML(ByVal s As Integer) As String
        If Not IsBlank(Sectiontitles(s)) Then Return Sectiontitles(s)
        Return GetTaskTitle(CodedTypes(s))
    End Function

    ''' <summary>
    ''' The code's colour as RGB, or -1 when the code has none.
    ''' </summary>
    Private Function CodedRowRGBXML(ByVal s As Integer) As Integer
        Dim c As Color = Sectioncolors(s)
        If c.ToArgb() = 0 Then
            c = GetTaskColor(CodedTypes(s))
            If c.ToArgb() = 0 Then Return -1
        End If
        Return RGB(c.R, c.G, c.B)
    End Function

    Private Function CodedToolboxRowXML(ByVal s As Integer) As Integer
        Dim tb As Integer = SectionMilestonestoolboxRow(s)
        If tb < 1 Or tb > 32 Then tb = 1
        Return tb
    End Function

    ''' <summary>
    ''' The line of a code value, matched as PutOutTasksCodedXML groups them (the first
    ''' CompareCodeLength characters, ignoring case and spaces); 0 when none.
    ''' </summary>
    Private Function CodedSectionForCodeXML(ByVal fullcode As String) As Integer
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

End Module
