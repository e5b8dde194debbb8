' Places one project task as symbols on the row chart held in objmilestones, and sets the vertical
' level of a row's last symbol. PutOutRoadMap reads the task's dates and fields and adds a
' start/finish symbol pair. It adds baseline symbols when baseline dates exist, then hyperlinks,
' notes and percent complete, always writing to the row given by the shared currenttask.
' Setleveloflastsymbolonrow only acts on whatever symbol was added last on its row, so it has to
' be called after that symbol is added. Errors in either routine are caught rather than passed to
' the caller.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module MPCcyvovexmain


    ''' <summary>
    ''' Deepest outline level still drawn; tasks with a larger OutlineLevel are skipped by
    ''' PutOutRoadMap.
    ''' </summary>
    Public LowestOutlineLevel As Integer


    ''' <summary>
    ''' Maps a signed level onto the "Verticallevel" value of the last symbol on row taskno, using
    ''' the symbol count as that symbol's index.
    ''' </summary>
    Public Sub Setleveloflastsymbolonrow(ByVal MilestonesObject As Object, ByVal taskno As Integer, ByVal currentsymbollevel As Integer)

        Dim n1, teltoolbox As Integer
        ' Level 0 stays 0, level k above zero becomes 2k-1 and level -k becomes 2k. For example, 2
        ' gives 3 and -2 gives 4, so the two signs never share a value. Levels outside -5..5 match
        ' no case and leave teltoolbox at its default of 0.
        Select Case currentsymbollevel
            Case 0
                teltoolbox = 0
            Case 1
                teltoolbox = 1
            Case 2
                teltoolbox = 3
            Case 3
                teltoolbox = 5
            Case 4
                teltoolbox = 7
            Case 5
                teltoolbox = 9
            Case -1
                teltoolbox = 2
            Case -2
                teltoolbox = 4
            Case -3
                teltoolbox = 6
            Case -4
                teltoolbox = 8
            Case -5
                teltoolbox = 10
        End Select
        Try
            With MilestonesObject
                ' Symbol indices on a row start at 1, so the count is also the index of the last
                ' symbol; any failure here is swallowed.
                n1 = .GetNumberOfSymbolsInLine(taskno)
                .setsymbolproperty(taskno, n1, "Verticallevel", teltoolbox)
            End With
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The task is drawn on the row currenttask, not the taskno argument, which only appears in
    ''' errortext.
    ''' </summary>
    Public Sub PutOutRoadMap(ByRef tsk As Object, ByRef taskno As Integer)
        Dim n1 As Integer
        Dim symboltag As String
        Dim n As Integer
        Dim indicat As Integer
        Dim sd As String
        Dim fd As String
        Dim crdate As String
        Dim cc As String
        Dim nn As Integer
        Dim ct, tb, st, ft, ss, sf, na As String
        Dim o As Object
        Dim entrytype As String
        Dim pc As Double
        Dim indipos As Integer
        FNname = "PutOutRoadMap"
        Call Logthis("1", FNname)
        Try
            o = objmilestones

            ss = ""
            sf = ""
            errortext = "start, taskno: " & Str(taskno)
            ' NTotalTasksImported and the toolbox text positions below are still updated for
            ' skipped rows, because they sit after this If.
            If tsk.OutlineLevel > LowestOutlineLevel Then
                'rows below the lowest outline level are not drawn
            Else
                cc = ColumnValue(tsk, projectrefreshvariable)

                Call CheckEarlyLateDates(tsk.Start)

                Call CheckEarlyLateDates(tsk.Finish)

                If StartSymbolTextLine1Field <> "none" Then
                    na = ColumnValue(tsk, StartSymbolTextLine1Field)
                    na = FormatSymbolText(na, StartSymbolTextLine1Field)
                Else
                    na = ""
                End If

                If FinishSymbolTextLine1Field <> "none" Then
                    ft = ColumnValue(tsk, FinishSymbolTextLine1Field)
                    ft = FormatSymbolText(ft, FinishSymbolTextLine1Field)


                Else
                    ft = ""
                End If
                ' The planned-finish symbol for this row is recorded as index 2.
                plannedfinishsymbolindex(currenttask) = 2

                errortext = "non-summary"
                ' Midpoint of the task: a 10-day span gives nn = 10 and sd = Start + 5 days.
                nn = SmartStringToInt(DateDiff("d", tsk.Start, tsk.Finish), 0)
                sd = DateAdd("d", nn / 2, tsk.Start)
                nhour = Hour(tsk.Start)
                nMinute = Minute(tsk.Start)
                milesdatestring = Hour(sd)
                na = tsk.Name
                ' Summary tasks use symbol types 1 and 2, other tasks use types 3 and 4. Each pair
                ' is a start symbol carrying the task name and a finish symbol with no text.
                If tsk.Summary = True Then
                    milesdatestring = FormatTheDateStringShort(tsk.Start)
                    symboltag = GetSymbolTagString(cc, "start", "name", "", "", ss)
                    'Add symbol 1 (start date) at "start date" + "milestone start"
                    With o
                        .AddSymbol(currenttask, milesdatestring, 1, 1, 2, 0, 0, 1, 12, 0, na, "", "", symboltag)
                    End With

                    milesdatestring = FormatTheDateStringShort(tsk.Finish)
                    symboltag = GetSymbolTagString(cc, "finish", "", "", "", sf)
                    'Add symbol 2 at the finish date
                    With o
                        .AddSymbol(currenttask, milesdatestring, 2, 0, 0, 0, 0, 1, 12, 0, "", "", "", symboltag)
                    End With

                    milesdatestring = FormatTheDateStringShort(tsk.Start)
                    symboltag = cc & ",start"
                Else

                    milesdatestring = FormatTheDateStringShort(tsk.Start)
                    symboltag = GetSymbolTagString(cc, "start", "name", "", "", ss)

                    'Add symbol 3 (milestone start) at "start date" + "milestone start"
                    With o
                        .AddSymbol(currenttask, milesdatestring, 3, 2, 2, 0, 0, 1, 12, 0, na, "", "", symboltag)
                    End With

                    symboltag = GetSymbolTagString(cc, "finish", "", "", "", sf)
                    milesdatestring = FormatTheDateStringShort(tsk.Finish)
                    'Add symbol 4 (milestone finish) at "milestone finish" + "milestone finish"
                    With o
                        .AddSymbol(currenttask, milesdatestring, 4, 0, 0, 0, 0, 1, 12, 0, "", "", "", symboltag)
                    End With

                End If '/summary

                ' An unset baseline comes through as a string rather than a date. Only non-string
                ' values lead to baseline symbols 5 and 6.
                entrytype = LCase(tsk.BaselineStart.GetType.Name)
                If entrytype <> "string" Then  '---baseline dates needed
                    ' Baseline symbols are added only when the row already holds symbols. The
                    ' count n is passed on as n + 2 in the baseline start call.
                    n = SmartStringToInt(o.GetNumberOfSymbolsInLine(currenttask), 0)
                    '--there are symbols on this row
                    If n > 0 Then
                        milesdatestring = FormatTheDateStringShort(tsk.baselinestart)
                        symboltag = GetSymbolTagString(cc, "baselinestart", "none", "none", "none", "none")
                        'baseline start symbol (5)
                        With o
                            .AddSymbol(currenttask, milesdatestring, 5, 3, (n + 2), 0, 0, 1, 12, 0, "", "", "", symboltag)
                        End With

                        milesdatestring = FormatTheDateStringShort(tsk.BaselineFinish)
                        symboltag = GetSymbolTagString(cc, "baselineFinish", "none", "none", "none", "none")
                        'baseline finish symbol (6)
                        With o
                            .AddSymbol(currenttask, milesdatestring, 6, 0, 0, 0, 0, 1, 12, 0, "", "", "", symboltag)
                        End With

                    End If '/n>0

                End If '/baseline test

                milesdatestring = FormatTheDateStringShort(tsk.Start)
                ' Scans every symbol on the row, including the baseline ones just added.
                n = SmartStringToInt(o.GetNumberOfSymbolsInLine(currenttask), 1)
                '--there are symbols on this row
                For indicat = 1 To n
                    symboltag = o.getsymbolproperty(currenttask, indicat, "symboltag")
                    ' Tags containing ",fin" receive the task's hyperlink, but only when it is
                    ' longer than 3 characters.
                    indipos = InStr(symboltag, ",fin")
                    If indipos > 0 Then
                        hyperlinkstring = tsk.hyperlinkaddress
                        If Len(hyperlinkstring) > 3 Then
                            'Change the hyperlink string in the symbol (assuming it has one
                            o.setsymbolhyperlink(currenttask, indicat, hyperlinkstring)
                        End If
                    End If
                Next

                ' The note texts are read here, after the symbols have already been tagged with ss
                ' and sf.
                If StartSymbolNoteField <> "none" Then
                    ss = ColumnValue(tsk, StartSymbolNoteField)
                    ss = FormatSymbolText(ss, StartSymbolNoteField)
                End If
                If FinishSymbolNoteField <> "none" Then
                    sf = ColumnValue(tsk, FinishSymbolNoteField)
                    sf = FormatSymbolText(sf, FinishSymbolNoteField)
                End If

                ' Start and finish notes are placed with mirrored offsets, (-3, 3) for start and
                ' (3, -3) for finish.
                PutOutNotesOnSchedule(currenttask, "start", ss, -3, 3)
                PutOutNotesOnSchedule(currenttask, "finish", sf, 3, -3)

                pc = Smartstringtodouble(tsk.percentcomplete)
                ' A value above 100 or below 0 is not written, so the chart keeps whatever it already
                ' shows.
                If pc >= 0 And pc <= 100 Then
                    o.setpercentcomplete(currenttask, pc)
                End If
            End If
            ' Toolbox symbols 1 and 2 get text positions 10 and 13 on every call, whether or not
            ' the task was drawn.
            o.settoolboxsymbolproperty(1, "TextPosition", 10)
            NTotalTasksImported = NTotalTasksImported + 1
            o.settoolboxsymbolproperty(2, "TextPosition", 13)
            o = Nothing

        Catch ex As Exception
            ' Any exception in the body is logged under "E1". Whatever was already added to the
            ' row stays in place.
            Call Logerrormessage("E1", "putoutroadmap")
        End Try
        errortext = "finish"

    End Sub


End Module
