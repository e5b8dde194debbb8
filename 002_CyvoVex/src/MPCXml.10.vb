' Lays out one schedule row on the shared milestones chart from the parsed XML task arrays. It
' picks a milestone, summary-bar or ordinary-bar layout, and hands two templates to their own row
' routines. Control moves through labels: milestones jump to nextrow1, summary and ordinary bars
' pass through nextrow, and each path that does not throw ends at nextrow1, where the colour index
' advances. The row written is the module-level currenttask, which this routine never sets, while
' ntask selects the task data. Most steps sit in their own Try block that logs a coded message and
' carries on, so a failing step can leave a row holding only some of its symbols.
Option Strict Off
Option Explicit On

Imports MilesProjD
Imports System
Imports System.Windows.Forms

Partial Module MPCXml
    ''' <summary>
    ''' ntask indexes the xml task arrays. taskno only feeds errortext and is passed to the two
    ''' delegated template routines.
    ''' </summary>
    Public Sub PutOutSingleRowOfSymbologyXML _
       (ByRef ntask As Integer,
        ByRef taskno As Integer)
        ' Cleared before the lookup so that, if GetTaskValuexml throws, the tags built below do
        ' not reuse the previous row's id.
        UniqueidstringXML = ""
        Dim i, j, k, istat As Integer
        Dim symboltag As String
        Dim TempHour As Integer
        Dim TempMinute As Integer
        Try
            UniqueidstringXML = GetTaskValuexml(ntask, projectrefreshvariable)
        Catch exc As Exception
            Logerrormessage("E1a", "PutOutSingleRowOfSymbologyXML")
        End Try

        GetAllTextandNotesxml(ntask)
        ' The chart's date range takes in each task drawn, as in the Project-file rows.
        If MDateChkxml(xmlStartDate(ntask)) And MDateChkxml(xmlFinishDate(ntask)) Then
            CheckEarlyLateDates(xmlStartDate(ntask))
            CheckEarlyLateDates(xmlFinishDate(ntask))
        End If

        ' Local late-bound alias of the module chart object; Option Strict Off lets its AddSymbol
        ' and setsymbolproperty calls compile.
        Dim objmilestonesl As Object
        objmilestonesl = objmilestones


        ' These two templates draw the whole row in their own routines and then only advance the
        ' colour at nextrow1.
        If ptemplatename = "ganttbars-customsymbology" Then
            PutOutSingleRowOfCustomSymbologyXML(ntask, taskno)
            GoTo nextrow1
        End If

        If ptemplatename = "baselineplusactualswithstatus" Then
            PutOutRowBlPlusActualWithStatusXML(ntask, taskno)
            GoTo nextrow1
        End If

        ' k counts the symbols already placed on this row; the bar paths pass k+2 when they add a
        ' start symbol.
        k = 0

        Try
            ' errortext is appended to each log code, so "E2" plus "start, taskno: 12" logs as
            ' "E2start, taskno: 12"; later steps replace it with "milestone", "non-summary" and
            ' finally "finish".
            errortext = "start, taskno: " & taskno
            ' Fix to eliminate spurious cost totals taht can show up for row 1 in summary
            If majortypestring = "summary" And ptemplatename = "costsummarywithgraph" And xmlISsummary(ntask) = True Then
                ' With LowestOutlineLevel 2, a level-1 summary row is dropped with no symbols,
                ' though it still advances the colour.
                If xmlOutlineLevel(ntask) < LowestOutlineLevel Then
                    GoTo nextrow1
                End If
            End If

            If ptemplatename = "schedulevariance" And xmlISsummary(ntask) = True Then
                GoTo nextrow1
            End If
            If ptemplatename <> "slippingtasks" Then
                ' With useroutlinelevel 3, a level-2 summary jumps straight to the summary-bar
                ' layout; slippingtasks skips this test, but the check below still sends summaries
                ' to the same label.
                If xmlISsummary(ntask) = True And xmlOutlineLevel(ntask) < useroutlinelevel Then
                    GoTo onlysummarybars
                End If
            End If
        Catch exc As Exception
            Logerrormessage("E2" + errortext, "PutOutSingleRowOfSymbologyXML")
        End Try

        Try
            ' Summaries bypass the milestone block, so a task flagged as both summary and
            ' milestone is drawn as a summary.
            If xmlISsummary(ntask) = True Then GoTo nonmilestoneandnonsummarybars
        Catch exc As Exception
            Logerrormessage("E2" + errortext, "PutOutSingleRowOfSymbologyXML")
        End Try

        If xmlISMilestone(ntask) = True Then
            Try

                errortext = "milestone"

                ' The finish time of day travels with the date into AddSymbol.
                TempHour = xmlFinishHour(ntask)
                TempMinute = xmlFinishMinute(ntask)

                milesdatestring = FormatTheDateString(xmlFinishDate(ntask))
                ' The tag string combines the task id with the finish text-line and note-field
                ' settings, and it is stored on the symbol.
                symboltag = GetSymbolTagString(UniqueidstringXML, "finish", FinishSymbolTextLine1,
                                               FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
                ' A milestone gets a single symbol at its finish date; its fifth argument is 0,
                ' where a bar's start symbol passes k+2.
                objmilestonesl.AddSymbol(currenttask, milesdatestring, 7, 0, 0, 0, 0, 0, TempHour, TempMinute,
                                         TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, symboltag)

                ' Notes are added after the symbol exists, with the same offsets that bar finish
                ' notes use.
                PutOutNotesOnSchedule(currenttask, "finish", FinishSymbolNoteString, 3, -3)

                'milestone critical tasks
                If xmlISCritical(ntask) = True Then
                    If icriticaltasksRed = 1 Then
                        milesdatestring = FormatTheDateString(xmlFinishDate(ntask))

                        ' Only symbol 1 changes type and horizontal connector; the loop then sets
                        ' the vertical connector on every symbol the chart reports for the row at
                        ' this point, so the baseline symbol added below does not get it.
                        objmilestonesl.setsymbolproperty(currenttask, 1, "Symboltype", 15)
                        objmilestonesl.setsymbolproperty(currenttask, 1, "HorizontalConnectorType", 7)
                        j = SmartStringToInt(CStr(objmilestonesl.getnumberofsymbolsinline(currenttask)), 1)

                        For i = 1 To j
                            objmilestonesl.setsymbolproperty(currenttask, i, "VerticalConnectorType", 2, 1)
                        Next i
                    End If       '  If icriticaltasksRed = 1 Then
                End If
            Catch exc As Exception
                Logerrormessage("E3" + errortext, "PutOutSingleRowOfSymbologyXML")
            End Try

            Try
                ' Milestones draw only a baseline finish, and only when the baseline finish date
                ' passes MDateChkxml.
                If iShowBaseline = 1 Then

                    If MDateChkxml(xmlBaselineFinishDate(ntask)) = True Then

                        TempHour = xmlBaselineFinishHour(ntask)
                        TempMinute = xmlBaselineFinishMinute(ntask)

                        milesdatestring = FormatTheDateString(xmlBaselineFinishDate(ntask))

                        symboltag = GetSymbolTagString(UniqueidstringXML, "baselinefinish", "none", "none", "none", "none")
                        objmilestonesl.AddSymbol(currenttask, milesdatestring, 8, 0, 0, 0, 0, 0, TempHour, TempMinute,
                                                 "", "", "", symboltag)

                    End If
                End If
                ' Percent complete is set here because milestones jump past nextrow.
                MilesSetPercentComplete(xmlPercentComplete(ntask))
            Catch exc As Exception
                Logerrormessage("E4" + errortext, "PutOutSingleRowOfSymbologyXML")
            End Try


            GoTo nextrow1
        End If      '  If xmlISMilestone(ntask) = True Then


nonmilestoneandnonsummarybars:

        ' Summary tasks from either earlier check land on onlysummarybars; every other task goes
        ' to the ordinary-bar code.
        If xmlISsummary(ntask) = True Then GoTo onlysummarybars
        GoTo notonlysummarybars


onlysummarybars:

        k = 0

        ' When summary bars are off, a summary row gets no symbols but still goes through nextrow
        ' for its percent complete.
        If iAddProjectSummaryBars = 1 Then
            Try

                objmilestonesl.SetSummaryBarDisplay(0)

                ' Records that the planned finish is the second symbol, matching the
                ' start-then-finish order of the AddSymbol calls below.
                plannedfinishsymbolindex(currenttask) = 2

                TempHour = xmlstarthour(ntask)
                TempMinute = xmlstartminute(ntask)

                symboltag = GetSymbolTagString(UniqueidstringXML, "start", StartSymbolTextLine1, StartSymbolTextLine2,
                                               StartSymbolTextLine3, StartSymbolNoteField)
                milesdatestring = FormatTheDateString(xmlStartDate(ntask))

                ' With colour cycling, the start symbol takes iStartTBSymbol and the row's
                ' iCurrentColor, while the finish keeps 2 in that argument; otherwise both use
                ' literal values.
                If bCycleColors = True Then
                    objmilestonesl.AddSymbol(currenttask, milesdatestring, iStartTBSymbol, iCurrentColor, 2, 2, 0, 1,
                                             TempHour, TempMinute, TempStartSymText1, TempStartSymtext2,
                                             TempStartSymtext3, symboltag)
                Else
                    objmilestonesl.AddSymbol(currenttask, milesdatestring, 1, 1, 2, 2, 0, 1, TempHour, TempMinute,
                                             TempStartSymText1, TempStartSymtext2, TempStartSymtext3, symboltag)
                End If

                TempHour = xmlFinishHour(ntask)
                TempMinute = xmlFinishMinute(ntask)
                milesdatestring = FormatTheDateString(xmlFinishDate(ntask))

                symboltag = GetSymbolTagString(UniqueidstringXML, "Finish", FinishSymbolTextLine1, FinishSymbolTextLine2,
                                               FinishSymbolTextLine3, FinishSymbolNoteField)

                If bCycleColors = True Then
                    objmilestonesl.AddSymbol(currenttask, milesdatestring, iFinishTBSymbol, 2, 0, 1, 0, 1, TempHour,
                                             TempMinute, TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3,
                                             symboltag)
                Else
                    objmilestonesl.AddSymbol(currenttask, milesdatestring, 2, 2, 0, 1, 0, 1, TempHour, TempMinute,
                                             TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, symboltag)
                End If

                ' k becomes 2 after start and finish, so the baseline start below passes k+2 = 4,
                ' the position its baseline finish will take.
                k = 2
                If xmlISCritical(ntask) = True Then

                    ' Critical summaries get a vertical connector on both symbols; the red option
                    ' also sets symbol type 15 and horizontal connector 8, where milestones use 7.
                    objmilestonesl.setsymbolproperty(currenttask, 1, "VerticalConnectorType", 2, 1)
                    objmilestonesl.setsymbolproperty(currenttask, 2, "VerticalConnectorType", 2, 1)

                    If icriticaltasksRed = 1 Then
                        objmilestonesl.setsymbolproperty(currenttask, 1, "Symboltype", 15)
                        objmilestonesl.setsymbolproperty(currenttask, 2, "Symboltype", 15)

                        objmilestonesl.setsymbolproperty(currenttask, 1, "HorizontalConnectorType", 8)
                        objmilestonesl.setsymbolproperty(currenttask, 2, "HorizontalConnectorType", 8)
                    End If      '  If icriticaltasksRed = 1 Then

                End If      '  If xmlISCritical(ntask) = True Then

                ' Start notes use offsets (-3, 3) and finish notes (3, -3), both added after their
                ' symbols.
                PutOutNotesOnSchedule(currenttask, "start", StartSymbolNoteString, -3, 3)
                PutOutNotesOnSchedule(currenttask, "finish", FinishSymbolNoteString, 3, -3)

            Catch exc As Exception
                Logerrormessage("E5" + errortext, "PutOutSingleRowOfSymbologyXML")
            End Try

            ' This block sits inside the summary-bar test, so baseline symbols appear on summary
            ' rows only when summary bars are on.
            If iShowBaseline = 1 Then
                Try
                    If MDateChkxml(xmlBaselineStartDate(ntask)) = True Then
                        If MDateChkxml(xmlBaselineStartDate(ntask)) = True Then
                            TempHour = xmlBaselineStartHour(ntask)
                            TempMinute = xmlBaselineStartMinute(ntask)

                            symboltag = GetSymbolTagString(UniqueidstringXML, "baselinestart", "none", "none", "none", "none")
                            ' Summary baselines use symbol values 11 and 12, while ordinary bars
                            ' use 5 and 6.
                            objmilestonesl.AddSymbol(currenttask, FormatTheDateString(xmlBaselineStartDate(ntask)), 11, 6,
                                                     k + 2, 0, 0, 0, TempHour, TempMinute, "", "", "", symboltag)

                            k = k + 1
                            If TempHour > 0 Then
                                TempHour = Hour(xmlBaselineFinishDate(ntask)) - 1
                            End If

                            TempHour = xmlBaselineFinishHour(ntask)
                            TempMinute = xmlBaselineFinishMinute(ntask)

                            symboltag = GetSymbolTagString(UniqueidstringXML, "baselinefinish", "none", "none", "none",
                                                           "none")
                            objmilestonesl.AddSymbol(currenttask, FormatTheDateString(xmlBaselineFinishDate(ntask)), 12, 0, 0,
                                                     0, 0, 0, TempHour, TempMinute, "", "", "", symboltag)

                            k = k + 1
                        End If
                    End If
                Catch exc As Exception
                    Logerrormessage("E6" + errortext, "PutOutSingleRowOfSymbologyXML")
                End Try
                Try
                    ' Replaces the local tally with the chart's own count of symbols on the row,
                    ' which still holds if one of the Try blocks above failed.
                    k = SmartStringToInt(CStr(objmilestonesl.getnumberofsymbolsinline(currenttask)), 1)
                Catch exc As Exception
                    Logerrormessage("E7" + errortext, "PutOutSingleRowOfSymbologyXML")
                End Try
            End If

            Try
                MilesSetPercentComplete(xmlPercentComplete(ntask))
            Catch exc As Exception
                Logerrormessage("E8" + errortext, "PutOutSingleRowOfSymbologyXML")
            End Try
        End If

        ' Summary rows pass through nextrow, unlike milestones.
        GoTo nextrow

notonlysummarybars:
        Try
            ' An ordinary task without a valid start and finish gets no symbols and no percent
            ' complete, but it still advances the colour.
            If MDateChkxml(xmlStartDate(ntask)) = False Then GoTo nextrow1
            If MDateChkxml(xmlFinishDate(ntask)) = False Then GoTo nextrow1

            ' As for summaries, the finish is the second symbol added.
            plannedfinishsymbolindex(currenttask) = 2

            errortext = "non-summary"

            TempHour = xmlstarthour(ntask)
            TempMinute = xmlstartminute(ntask)
            milesdatestring = FormatTheDateString(xmlStartDate(ntask))

            symboltag = GetSymbolTagString(UniqueidstringXML, "start", StartSymbolTextLine1, StartSymbolTextLine2,
                                           StartSymbolTextLine3, StartSymbolNoteField)

            ' k is still 0 on this path, so k+2 = 2, the position the finish symbol takes next;
            ' colour cycling changes only the start symbol's values, and the finish keeps 5.
            If bCycleColors = True Then
                objmilestonesl.AddSymbol(currenttask, milesdatestring, iStartTBSymbol, iCurrentColor, k + 2, 0, 0, 1,
                                         TempHour, TempMinute, TempStartSymText1, TempStartSymtext2, TempStartSymtext3,
                                         symboltag)
            Else
                objmilestonesl.AddSymbol(currenttask, milesdatestring, 3, 2, k + 2, 0, 0, 1, TempHour, TempMinute,
                                         TempStartSymText1, TempStartSymtext2, TempStartSymtext3, symboltag)
            End If

            ' k reaches 1 after the start symbol and 2 after the finish symbol.
            k = k + 1
            TempHour = xmlFinishHour(ntask)
            TempMinute = xmlFinishMinute(ntask)
            milesdatestring = FormatTheDateString(xmlFinishDate(ntask))

            istat = 0
            symboltag = GetSymbolTagString(UniqueidstringXML, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2,
                                           FinishSymbolTextLine3, FinishSymbolNoteField)

            If bCycleColors = True Then
                objmilestonesl.AddSymbol(currenttask, milesdatestring, iFinishTBSymbol, 5, 0, 1, 0, 1, TempHour,
                                         TempMinute, TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3,
                                         symboltag)
            Else
                objmilestonesl.AddSymbol(currenttask, milesdatestring, 4, 5, 0, 1, 0, 1, TempHour, TempMinute,
                                         TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, symboltag)
            End If

            k = k + 1

            PutOutNotesOnSchedule(currenttask, "start", StartSymbolNoteString, -3, 3)
            PutOutNotesOnSchedule(currenttask, "finish", FinishSymbolNoteString, 3, -3)
        Catch exc As Exception
            Logerrormessage("E9" + errortext, "PutOutSingleRowOfSymbologyXML")
        End Try

        Try
            ' This runs in its own Try, so it is attempted even when the symbol block above
            ' failed; it addresses symbols 1 and 2 by position.
            If xmlISCritical(ntask) = True Then

                objmilestonesl.setsymbolproperty(currenttask, 1, "VerticalConnectorType", 2, 1)
                objmilestonesl.setsymbolproperty(currenttask, 2, "VerticalConnectorType", 2, 1)

                If icriticaltasksRed = 1 Then
                    objmilestonesl.setsymbolproperty(currenttask, 1, "Symboltype", 15)
                    objmilestonesl.setsymbolproperty(currenttask, 2, "Symboltype", 15)

                    objmilestonesl.setsymbolproperty(currenttask, 1, "HorizontalConnectorType", 8)
                    objmilestonesl.setsymbolproperty(currenttask, 2, "HorizontalConnectorType", 8)

                End If      '  If icriticaltasksRed = 1 Then
            End If      '  If xmlISCritical(ntask) = True Then
        Catch exc As Exception
            Logerrormessage("E10" + errortext, "PutOutSingleRowOfSymbologyXML")
        End Try

        Try
            If iShowBaseline = 1 Then
                If MDateChkxml(xmlBaselineStartDate(ntask)) = True Then
                    TempHour = xmlBaselineStartHour(ntask)
                    TempMinute = xmlBaselineStartMinute(ntask)

                    symboltag = GetSymbolTagString(UniqueidstringXML, "baselinestart", "none", "none", "none", "none")
                    ' With k = 2 after the bar, the baseline start passes 4, the position of the
                    ' baseline finish added next; both are drawn only when the baseline start date
                    ' passes MDateChkxml.
                    objmilestonesl.AddSymbol(currenttask, FormatTheDateString(xmlBaselineStartDate(ntask)), 5, 3, k + 2,
                                             0, 0, 0, TempHour, TempMinute, "", "", "", symboltag)

                    k = k + 1
                    TempHour = xmlBaselineFinishHour(ntask)
                    TempMinute = xmlBaselineFinishMinute(ntask)

                    symboltag = GetSymbolTagString(UniqueidstringXML, "baselinefinish", "none", "none", "none", "none")
                    objmilestonesl.AddSymbol(currenttask, FormatTheDateString(xmlBaselineFinishDate(ntask)), 6, 0, 0, 0,
                                             0, 0, TempHour, TempMinute, "", "", "", symboltag)

                    k = k + 1


                End If
            End If
        Catch exc As Exception
            Logerrormessage("E11" + errortext, "PutOutSingleRowOfSymbologyXML")
        End Try

nextrow:
        Try
            ' Summary and ordinary rows finish with milesdatestring holding their formatted start
            ' date; milestone rows keep the last date formatted in their block.
            milesdatestring = FormatTheDateString(xmlStartDate(ntask))
        Catch exc As Exception
            Logerrormessage("E12" + errortext, "PutOutSingleRowOfSymbologyXML")
        End Try

        Try
            ' Percent complete for summary and ordinary rows is applied here.
            MilesSetPercentComplete(xmlPercentComplete(ntask))
        Catch exc As Exception
            Logerrormessage("E13" + errortext, "PutOutSingleRowOfSymbologyXML")
        End Try

nextrow1:

        ' Every row that reaches this point, drawn or skipped, moves iCurrentColor on through
        ' NextColorRow, so the next row's colour-cycled start depends on how many rows came
        ' before.
        iCurrentColor = NextColorRow(iCurrentColor)


        ' Resets errortext so that a later log message does not carry this row's step text.
        errortext = "finish"

        ' Only the local alias is cleared; the module's objmilestones keeps the chart for the next
        ' row.
        objmilestonesl = Nothing
    End Sub
End Module
