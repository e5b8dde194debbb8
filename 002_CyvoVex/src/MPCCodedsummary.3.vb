' Rebuilds every symbol on a late-bound milestone chart from the tasks of a Microsoft Project
' file. It runs in three passes. The first clears each chart line's symbols. The second finds the
' highest chart row used by any selected coded task and writes a placeholder cell there. The third
' maps each task through its code index to a chart row, symbology and toolbox row, and adds start,
' finish, actual, status-date or baseline symbols as chosen by one of twelve actions. After each
' task is plotted its row is sorted and refreshed, and the whole chart is refreshed at the end.
' The passes share module-level lookups and settings such as SelectionFlag, IgnoreTimes and
' codedsymbolsandbarsStatusField.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop.MSProject
Partial Module MPCCodedsummary

    ''' <summary>
    ''' Clears the chart and redraws one group of symbols per coded task. Symbols are addressed by
    ''' 1-based index within a row. Each row's count is read once, as symbol_count, before the
    ''' task's symbols are added. New symbols are then set as symbol_count + 1, + 2 and so on, so
    ''' property calls depend on AddSymbol appending at the end of the row in call order. Errors are
    ''' logged with a short code, E1 to E13, and the failing task is skipped.
    ''' </summary>
    Public Sub PutOutTasksCodedSymbolsAndBars2()
        Dim Actual_Milestones_row, symbol_count, Action_to_take As Integer
        Dim sublines As Integer
        Dim newsymbolline As Integer
        Dim newline As String
        Dim toptextline1 As String
        Dim toptextline2 As String
        Dim linecount As Integer
        Dim toprow As Integer
        Dim newargnum As Integer
        Dim toolboxrow As Integer
        Dim Symbol_color As String
        Dim Disregardtask As Boolean
        Dim nextline As String
        Dim searchstring As String
        Dim fieldname As String
        Dim daysafter As Integer
        Dim legstart As Integer
        Dim legfinish As Integer
        ' Counts the tasks whose symbols reached the sort-and-refresh step; if it is still 0 at
        ' the end, a "Nothing to display" message is shown.
        Dim count As Integer = 0
        ' Holds the current task's unique ID so that any error logged in the second or third pass
        ' names the task being processed.
        Dim diagstring As String = ""
        Dim tr As Task
        Dim annotationcount As Integer
        Dim pathpercent As Double
        Dim taskstatus As String
        Dim tmstartminutes As Integer
        Dim sthour As Integer
        Dim tmfinishminutes As Integer
        Dim fnhour As Integer
        Dim blstartminutes As Integer
        Dim blfinishminutes As Integer
        Dim blstarthour As Integer
        Dim blfinishhour As Integer
        Dim stminutes As Integer
        Dim stshourstart As Integer
        Dim xaltbaseline2 As String
        Dim baseline2startstring, baseline2finishstring As String
        ' FNname is module-level state and is set before any work, so later logging can identify
        ' this routine.
        FNname = "PutOutTasksCodedSymbolsAndBars2"
        CurrentCodesGetSet(1)
        ' The chart is declared As Object, and Option Strict Off allows late binding, so every
        ' call on it below is resolved by name at run time and a misspelled member only fails when
        ' reached.
        Dim Actual_Milestones As Object = objmilestones
        Logthis("1", "PutOutTasksCodedSymbolsAndBars2")
        ' This line count bounds the clearing loop that follows and is read again after clearing,
        ' before plotting starts.
        linecount = SmartStringToInt(Actual_Milestones.getnumberoflines, 10)
        ' One Try covers the whole clearing loop, so an exception on any line stops clearing of
        ' all later lines, logs E1, and plotting still goes ahead.
        Try
            '**************************  Refresh the whole display ********************
            For sublines = 1 To linecount
                ' Called with the line number before that line's symbols are touched; the plotting
                ' pass does the same with each task's row.
                Setthecurrentpagefortask(sublines)
                symbol_count = SmartStringToInt(Actual_Milestones.getnumberofsymbolsinline(sublines), 0)
                ' A line with no symbols skips both the deletes and its refresh.
                If symbol_count < 1 Then GoTo label5
                ' Deleting from the highest index down keeps each index valid when reached, even
                ' if a delete renumbers the symbols after it.
                For newsymbolline = symbol_count To 1 Step -1
                    Actual_Milestones.deletesymbol(sublines, newsymbolline)
                Next newsymbolline
                Actual_Milestones.refreshtask(sublines)
label5:
            Next sublines
        Catch ex124 As Exception
            fieldname = "E1"
            Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2")
        End Try
        Try
            linecount = SmartStringToInt(Actual_Milestones.getnumberoflines, 10)
            ' Any length outside 3 to 20 is reset to 5; for example, 0 or 25 both become 5.
            If CompareCodeLength < 3 Or CompareCodeLength > 20 Then CompareCodeLength = 5
            Actual_Milestones.setcurrentpage(1)  'set the Actual_Milestones variable and pointer
            '**************************  Find the last row with a coded task ********************
            toprow = 0
            ' Takes the maximum of codedmilestonesrow over the selected tasks. The plotting pass
            ' uses SectionMilestonesRow, so the two lookups are used for different purposes.
            For Each tr In tasks
                If tr Is Nothing Then GoTo label2
                diagstring = "tsk unique ID" & tr.UniqueID
                MPCRefreshmain.MilesSetStatusMessage("Scanning Project File: " & tr.UniqueID, "", "")
                newargnum = GetCodeIndexforTask(tr)
                ' A selection is active only when SelectionFlag is longer than three characters;
                ' then tasks that TaskSelectFlag rejects are left out of the maximum.
                If Len(SelectionFlag) > 3 And Not TaskSelectFlag(tr) Then GoTo label2
                Actual_Milestones_row = codedmilestonesrow(newargnum)
                If Actual_Milestones_row > toprow Then toprow = Actual_Milestones_row
label2:
            Next tr
        Catch ex123 As Exception
            fieldname = "E2"
            Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2 " & diagstring)
        End Try
        ' With no coded row found, all plotting is skipped and control jumps to the final
        ' messages, where count is 0 and "Nothing to display" is shown.
        If toprow < 1 Then GoTo label23
        Actual_Milestones.putcell(toprow, 15, "x")   'This fixes a problem where the actual milestones program doesn't refresh properly
        'and forgets it has symbols drawn at the far end.  This row won't be changed, and the x will not show up on the schedule.
        'Actually, the best value for this
        'is the result from the getnumberoflines property.  However, if the last row of the coded field
        'has no condition, the highest number is not returned.  The solution seems to be this.  Find the highest
        ' condition row by parsing.  Put a blank alpha in at wide column 15, assuming that it will never be used.
        ' do this in both places.
        '****************************  Plot the tasks ***************************************
        newline = FixedUpText(projectrefreshvariable)
        ' diagstring is replaced by each task's ID a few lines later. The final message box shows
        ' it only when annotationcount is above 0.
        diagstring = " Possible coding errors found on these tasks: "
        annotationcount = 0
        ' Plotting pass: each task is looked up, filtered, its times and tag strings are gathered,
        ' the symbols for its action are added, and then its row is sorted and refreshed.
        For Each tr In tasks
            If tr Is Nothing Then GoTo label1

            diagstring = "tsk unique ID" & tr.UniqueID

            Try
                ' Called once per task, before any work on that task.
                Checkforescapekey()
                newargnum = GetCodeIndexforTask(tr)
                ' An index of 0 means the task has no code, so it is not plotted.
                If newargnum = 0 Then GoTo label1
                Actual_Milestones_row = SectionMilestonesRow(newargnum)   'pick up info on the task regarding the symbol
                If Actual_Milestones_row < 1 Then GoTo label1
                Symbol_color = Sectionsymbology(newargnum)
                TaskTitle = Sectiontitles(newargnum)
                ' Symbologyindex turns the task's symbology value into the action number used by
                ' the Select Case below; values outside 1 to 12 are later forced to 1.
                Action_to_take = Symbologyindex(Symbol_color)
                toolboxrow = SectionMilestonestoolboxRow(newargnum)
                Disregardtask = False
                ' Same selection filter as in the scan pass, applied after the task's section data
                ' has been read.
                If Len(SelectionFlag) > 3 And Not TaskSelectFlag(tr) Then GoTo label1
                If tr Is Nothing Then GoTo label1
                ' Tasks with an empty name are skipped.
                If Len(tr.Name) < 1 Then GoTo label1
            Catch ex240 As Exception
                fieldname = "E3"
                Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2 " & diagstring)
                GoTo label1
            End Try
            ' Every hour and minute is reset for each task, so values from the previous task never
            ' carry over when IgnoreTimes is non-zero or a date is missing.
            tmstartminutes = 0    'default
            tmfinishminutes = 0    'default
            sthour = 0    'default
            fnhour = 0    'default
            blstartminutes = 0    'default
            blfinishminutes = 0    'default
            blstarthour = 0    'default
            blfinishhour = 0    'default
            stminutes = 0
            stshourstart = 0
            Try
                ' Only when IgnoreTimes is 0 are clock times taken from the task; otherwise every
                ' symbol is given hour 0 and minute 0.
                If IgnoreTimes = 0 Then
                    fnhour = Hour(tr.Finish)
                    tmfinishminutes = Minute(tr.Finish)
                    sthour = Hour(tr.Start)
                    tmstartminutes = Minute(tr.Start)
                    ' Baseline and actual times are read only when SmarterIsDate accepts the
                    ' field; otherwise they stay 0.
                    If SmarterIsDate(tr.BaselineStart) = True Then
                        blstarthour = Hour(tr.BaselineStart)
                        blstartminutes = Minute(tr.BaselineStart)
                    End If
                    If SmarterIsDate(tr.ActualStart) = True Then
                        stshourstart = Hour(tr.ActualStart)
                        stminutes = Minute(tr.ActualStart)
                    End If
                    If SmarterIsDate(tr.BaselineStart) = True Then
                        blstarthour = Hour(tr.BaselineStart)
                        blstartminutes = Minute(tr.BaselineStart)
                    End If
                    If SmarterIsDate(tr.BaselineFinish) = True Then
                        blfinishhour = Hour(tr.BaselineFinish)
                        blfinishminutes = Minute(tr.BaselineFinish)
                    End If
                End If
            Catch ex17 As Exception
                fieldname = "E1a"
                Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2")
            End Try
            ' The value of the field named by FinishSymbolTextLine1 becomes the text given to the
            ' first symbol each case adds.
            toptextline1 = GetTaskValue(tr, FinishSymbolTextLine1)

            '*********  Plot the symbol or text as indicated for this action category.
            If Actual_Milestones_row < 1 Then GoTo label1
            symbol_count = SmartStringToInt(Actual_Milestones.getnumberofsymbolsinline(Actual_Milestones_row), 0)
            ' A row that already holds more than 498 symbols gets nothing more for this task.
            If symbol_count > 498 Then GoTo label1
            ' newline holds the field name built from projectrefreshvariable. That field's value
            ' is a tag string, and GetSymbolTagString pulls a per-symbol string for the finish,
            ' start, baseline start, baseline finish and status symbols out of it.
            toptextline2 = GetTaskValue(tr, newline)
            nextline = GetSymbolTagString(toptextline2, "finish", FinishSymbolTextLine1, "", "", "")
            xaltbaseline2 = GetSymbolTagString(toptextline2, "start", "", "", "", "")
            baseline2finishstring = GetSymbolTagString(toptextline2, "baselinefinish", "none", "none", "none", "none")
            baseline2startstring = GetSymbolTagString(toptextline2, "baselinestart", "none", "none", "none", "none")
            ' The status-date symbol's string is looked up under the status field's own name, with
            ' "none" passed for the remaining arguments.
            searchstring = GetSymbolTagString(toptextline2, codedsymbolsandbarsStatusField, "none", "none", "none", "none")


            Setthecurrentpagefortask(Actual_Milestones_row)

            ' Each toolbox row has a pair of legend slots: toolbox row 1 uses 1 and 2, and row 5
            ' uses 9 and 10. Baseline symbols use legstart + 2 and legfinish + 2, which is the
            ' pair for toolboxrow + 1. Any legstart above 63 is clamped to the last pair: row 40
            ' would give 79 but becomes 63 and 64.
            legstart = (toolboxrow * 2) - 1
            legfinish = toolboxrow * 2
            If legstart > 63 Then
                legstart = 63
                legfinish = 64
            End If


            ' taskstatus stays a single space unless the status field is a date field, so the
            ' SmarterIsDate(taskstatus) checks in the actual cases only pass for date fields.
            taskstatus = " "
            If Isstatusdatefield(codedsymbolsandbarsStatusField) Then
                taskstatus = GetTaskValue(tr, codedsymbolsandbarsStatusField)
            Else
                pathpercent = Getpercentcompletevalue(codedsymbolsandbarsStatusField, tr)
            End If
            ' The net effect is this: for a date status field the percent comes from "%complete",
            ' and for any other field it comes from that field itself.
            If Isstatusdatefield(codedsymbolsandbarsStatusField) = False Then
                pathpercent = Getpercentcompletevalue(codedsymbolsandbarsStatusField, tr)
            Else
                pathpercent = Getpercentcompletevalue("%complete", tr)
            End If
            ' Any action outside 1 to 12 falls back to 1, which plots only the finish.
            If Action_to_take < 1 Or Action_to_take > 12 Then
                Action_to_take = 1
            End If

            '**************************  Bar Graph Code *********************************
            Select Case Action_to_take
                ' Finish only. The new symbol is symbol_count + 1, and its Percent1Override is 100
                ' only when the task is fully complete, else 0; for example, 60 percent gives 0.
                Case 1  'finish
                    '*************   Plot the date only at the finish in any case
                    '****** Output the end and the legend that goes with it.
                    Try
                        ' In the AddSymbol calls throughout, the argument after the toolbox row is
                        ' either 0 or the index that a later symbol in the same call sequence will
                        ' get, such as symbol_count + 2 for the finish that follows.
                        Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Finish),
                        legfinish, toolboxrow, 0, 1, 0, 1, fnhour, tmfinishminutes, toptextline1, "", "", nextline)
                        '**** added for version38
                        If pathpercent = 100.0 Then
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", 100)
                        Else
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", 0)
                        End If
                        '********************
                    Catch ex187 As Exception
                        fieldname = "E3"
                        Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2 " & diagstring)
                        GoTo label1
                    End Try
                ' Start only, using the left legend slot. Its Percent1Override is the task's
                ' percent as it stands, so 40 percent gives 40.
                Case 2  'start
                    '*************   Plot the date only at the start in any case
                    '****** Output the end and the legend that goes with it.
                    Try
                        Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Start),
                        legstart, toolboxrow, 0, 0, 0, 0, sthour, tmstartminutes, toptextline1, "", "", xaltbaseline2)
                        '********************************
                        Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", pathpercent)
                        '**************
                    Catch ex188 As Exception
                        fieldname = "E4"
                        Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2 " & diagstring)
                        GoTo label1
                    End Try

                ' The finish is added first, as symbol_count + 1, and gets the percent; the start
                ' is second, as symbol_count + 2, and gets 100 or 0. That is the reverse of the
                ' order used by case 4.
                Case 3  'start &finish
                    Try
                        Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Finish),
                        legfinish, toolboxrow, 0, 1, 0, 1, fnhour, tmfinishminutes, toptextline1, "", "", nextline)
                        Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", pathpercent)
                        Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Start),
                        legstart, toolboxrow, 0, 0, 0, 0, sthour, tmstartminutes, toptextline1, "", "", xaltbaseline2)
                        If pathpercent = 100.0 Then
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 100)
                        Else
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 0)
                        End If
                    Catch ex189 As Exception
                        fieldname = "E5"
                        Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2 " & diagstring)
                        GoTo label1
                    End Try


                ' Start at symbol_count + 1 gets the percent, and finish at + 2 gets 100 or 0.
                ' When a baseline start exists, baseline start and finish follow at + 3 and + 4 on
                ' the next toolbox row and legend pair, each set to 100.
                Case 4  'start, line, finish
                    Try
                        Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Start),
                        legstart, toolboxrow, 0, 0, 0, 0, sthour, tmstartminutes, toptextline1, "", "", xaltbaseline2)
                        Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", pathpercent)
                        Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Finish),
                        legfinish, toolboxrow, 0, 1, 0, 1, fnhour, tmfinishminutes, "", "", "", nextline)
                        If pathpercent = 100.0 Then
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 100)
                        Else
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 0)
                        End If
                        ' The baseline pair is added only when the baseline start is a date; the
                        ' baseline finish is not checked separately.
                        If SmarterIsDate(tr.BaselineStart) = True Then
                            '***********************************   Now do the optional baselines
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.BaselineStart),
                                    legstart + 2, toolboxrow + 1, 0, 0, 0, 0, blstarthour, blstartminutes, toptextline1, "", "", baseline2startstring)
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 3, "Percent1Override", 100)

                            '****************************  This code puts the baseline finish
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.BaselineFinish),
                            legfinish + 2, toolboxrow + 1, 0, 1, 0, 1, blfinishhour, blfinishminutes, "", "", "", baseline2finishstring)
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 4, "Percent1Override", 100)
                            '*************************************************************************

                        End If
                    Catch ex190 As Exception
                        fieldname = "E6"
                        Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2 " & diagstring)
                        GoTo label1
                    End Try

                ' The start symbol is linked to symbol_count + 2, the finish added next. The
                ' percent is set on the start only when it lies within 0 to 100, and the finish
                ' gets no override.
                Case 5  'onoffline
                    Try
                        Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Start),
                        legstart, toolboxrow, symbol_count + 2, 0, 0, 0, sthour, tmstartminutes, toptextline1, "", "", xaltbaseline2)

                        Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Finish),
                        legfinish, toolboxrow, 0, 1, 0, 1, fnhour, tmfinishminutes, "", "", "", nextline)
                        If pathpercent >= 0.0 And pathpercent <= 100.0 Then
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", pathpercent)
                        End If
                    Catch ex191 As Exception
                        fieldname = "E7"
                        Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2 " & diagstring)
                        GoTo label1
                    End Try

                ' Baseline start and finish only, on the task's own toolbox row, both at 100. A
                ' task with no baseline start adds no symbols but is still counted, sorted and
                ' refreshed.
                Case 6  'both
                    Try
                        If SmarterIsDate(tr.BaselineStart) = True Then
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.BaselineStart),
                                    legstart, toolboxrow, symbol_count + 2, 0, 0, 0, blstarthour, blstartminutes, toptextline1, "", "", baseline2startstring)

                            '****************************  This code puts the baseline finish
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.BaselineFinish),
                            legfinish, toolboxrow, 0, 1, 0, 1, blfinishhour, blfinishminutes, "", "", "", baseline2finishstring)
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", 100)
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 100)
                        End If
                    Catch ex192 As Exception
                        fieldname = "E8"
                        Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2 " & diagstring)
                        GoTo label1
                    End Try

                ' Current finish, placed with the left legend slot and linked to the next symbol,
                ' paired with the baseline finish. The whole pair depends on the baseline start
                ' being a date, not the baseline finish.
                Case 7  'bothfinish
                    Try
                        If SmarterIsDate(tr.BaselineStart) = True Then
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Finish),
                            legstart, toolboxrow, symbol_count + 2, 0, 0, 0, fnhour, tmfinishminutes, toptextline1, "", "", nextline)
                            '****************************  This code puts the baseline finish
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.BaselineFinish),
                            legfinish, toolboxrow, 0, 1, 0, 1, blfinishhour, blfinishminutes, "", "", "", baseline2finishstring)
                            If pathpercent = 100.0 Then
                                Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", 100)
                            Else
                                Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", 0)
                            End If

                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 100)


                        End If
                    Catch ex193 As Exception
                        fieldname = "E9"
                        Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2 " & diagstring)
                        GoTo label1
                    End Try

                ' Start (+1, with percent) and finish (+2) on the task's row. An optional baseline
                ' start (+3) linked to the baseline finish (+4) goes one toolbox row lower, and
                ' both baseline symbols are set to 100.
                Case 8  'all four

                    Try
                        Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Start),
                        legstart, toolboxrow, symbol_count + 2, 0, 0, 0, sthour, tmstartminutes, toptextline1, "", "", xaltbaseline2)
                        Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", pathpercent)

                        Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Finish),
                        legfinish, toolboxrow, 0, 1, 0, 1, fnhour, tmfinishminutes, "", "", "", nextline)
                        If SmarterIsDate(tr.BaselineStart) = True Then
                            '***********************************   Now do the optional baselines
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.BaselineStart),
                                    legstart + 2, toolboxrow + 1, symbol_count + 4, 0, 0, 0, blstarthour, blstartminutes, toptextline1, "", "", baseline2startstring)

                            '****************************  This code puts the baseline finish
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.BaselineFinish),
                            legfinish + 2, toolboxrow + 1, 0, 1, 0, 1, blfinishhour, blfinishminutes, "", "", "", baseline2finishstring)

                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 3, "Percent1Override", 100)


                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 4, "Percent1Override", 100)

                        End If
                    Catch ex194 As Exception
                        fieldname = "E10"
                        Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2 " & diagstring)
                        GoTo label1
                    End Try

                    'put actual as function top 9
                Case 9  'actual
                    Try
                        If Isstatusdatefield(codedsymbolsandbarsStatusField) Then
                            If SmarterIsDate(tr.ActualStart) = True And SmarterIsDate(taskstatus) Then
                                Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.ActualStart),
                                legstart, toolboxrow, symbol_count + 2, 0, 0, 0, stshourstart, stminutes, toptextline1, "", "", xaltbaseline2)
                                Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", 100)

                                ' DateDiff counts calendar-day boundaries between the two
                                ' formatted dates. An actual start two days before the status date
                                ' gives 2 and places the marker at the status date; 0 or less puts
                                ' the marker at the actual start instead.
                                daysafter = DateDiff("d", FormatTheDateString(tr.ActualStart), FormatTheDateString(taskstatus))
                                If daysafter > 0 Then
                                    Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(taskstatus),
                                    legfinish, toolboxrow, symbol_count + 3, 1, 0, 1, 0, 0, "", "", "", searchstring)
                                    Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 0)
                                Else
                                    Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.ActualStart),
                                    legstart, toolboxrow, symbol_count + 3, 1, 0, 1, stshourstart, stminutes, "", "", "", searchstring)
                                    Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 0)
                                End If
                                ' The finish is placed with legstart in every path of this case,
                                ' and that slot is also used by the start symbol.
                                Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Finish), legstart,
                                toolboxrow, 0, 1, 0, 1, fnhour, tmfinishminutes, "", "", "", nextline)
                            Else
                                ' Without an actual start, the planned start stands in for it. The
                                ' marker goes to the status date when that is a date, and
                                ' otherwise to the planned start.
                                Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Start),
                                legstart, toolboxrow, symbol_count + 2, 0, 0, 0, sthour, tmstartminutes, toptextline1, "", "", xaltbaseline2)
                                Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", 100)
                                If SmarterIsDate(taskstatus) Then
                                    Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(taskstatus),
                                    legfinish, toolboxrow, symbol_count + 3, 1, 0, 1, 0, 0, "", "", "", searchstring)
                                Else
                                    Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Start),
                                    legfinish, toolboxrow, symbol_count + 3, 1, 0, 1, sthour, tmstartminutes, "", "", "", searchstring)
                                End If
                                Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 0)
                                Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Finish), legstart,
                                toolboxrow, 0, 1, 0, 1, fnhour, tmfinishminutes, "", "", "", nextline)
                            End If

                        Else
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Start),
                            legstart, toolboxrow, symbol_count + 2, 0, 0, 0, sthour, tmstartminutes, toptextline1, "", "", xaltbaseline2)
                            If pathpercent >= 0.0 And pathpercent <= 100.0 Then
                                Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", pathpercent)
                            End If
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Finish), legstart,
                            toolboxrow, 0, 1, 0, 1, fnhour, tmfinishminutes, "", "", "", nextline)
                        End If
                    Catch ex195 As Exception
                        fieldname = "E11"
                        Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2 " & diagstring)
                        GoTo label1
                    End Try
                ' Like case 4, but each baseline symbol is also joined horizontally to its
                ' counterpart: baseline start (+3) to the start (+1), and baseline finish (+4) to
                ' the finish (+2). The connector type is the baseline's toolbox row, toolboxrow +
                ' 1.
                Case 10 'linest
                    Try
                        Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Start),
                        legstart, toolboxrow, symbol_count + 2, 0, 0, 0, sthour, tmstartminutes, toptextline1, "", "", xaltbaseline2)

                        Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", pathpercent)

                        Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Finish),
                        legfinish, toolboxrow, 0, 1, 0, 1, fnhour, tmfinishminutes, "", "", "", nextline)

                        If pathpercent = 100.0 Then
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 100)
                        Else
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 0)
                        End If

                        '###########
                        If SmarterIsDate(tr.BaselineStart) = True Then
                            '******************************************************************

                            ' was using legstart-2, legfinsh-2.

                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.BaselineStart),
                                    legstart + 2, toolboxrow + 1, 0, 0, 0, 0, blstarthour, blstartminutes, toptextline1, "", "", baseline2startstring)

                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 3, "Percent1Override", 100)

                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 3, "HorizontalConnection", symbol_count + 1, 2)
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 3, "HorizontalConnectorType", toolboxrow + 1, 2)

                            '****************************  This code puts the baseline finish
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.BaselineFinish),
                            legfinish + 2, toolboxrow + 1, 0, 1, 0, 1, blfinishhour, blfinishminutes, "", "", "", baseline2finishstring)

                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 4, "Percent1Override", 100)

                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 4, "HorizontalConnection", symbol_count + 2, 2)
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 4, "HorizontalConnectorType", toolboxrow + 1, 2)
                            '******************************************************************

                        End If
                    Catch ex250 As Exception
                        fieldname = "E11.5"
                        Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2 " & diagstring)
                        GoTo label1
                    End Try


                ' The baseline is plotted on the task's own row and legends, and the current
                ' schedule goes one toolbox row lower. Everything in this case depends on the
                ' baseline start being a date.
                Case 11  'baseline
                    '***************** baseline
                    Try
                        If SmarterIsDate(tr.BaselineStart) = True Then
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.BaselineStart),
                                    legstart, toolboxrow, symbol_count + 2, 0, 0, 0, blstarthour, blstartminutes, toptextline1, "", "", xaltbaseline2)
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", 100)

                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.BaselineFinish),
                            legfinish, toolboxrow, 0, 1, 0, 1, blfinishhour, blfinishminutes, "", "", "", nextline)
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 100)

                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Start),
                            legstart + 2, toolboxrow + 1, 0, 0, 0, 0, sthour, tmstartminutes, toptextline1, "", "", xaltbaseline2)

                            '###########
                            If pathpercent > 0.0 Then
                                Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 3, "Percent1Override", 100)

                            Else
                                Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 3, "Percent1Override", 0)

                            End If
                            ' This line puts the connection to the last activity finish
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 3, "HorizontalConnection", symbol_count + 1, 2)
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 3, "HorizontalConnectorType", toolboxrow + 1, 2)

                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Finish), legfinish + 2,
                           toolboxrow + 1, 0, 1, 0, 1, fnhour, tmfinishminutes, "", "", "", nextline)

                            If pathpercent = 100.0 Then
                                Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 4, "Percent1Override", 100)
                            Else
                                Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 4, "Percent1Override", 0)
                            End If
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 4, "HorizontalConnection", symbol_count + 2, 2)
                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 4, "HorizontalConnectorType", toolboxrow + 1, 2)

                        End If
                    Catch ex196 As Exception
                        fieldname = "E12"
                        Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2 " & diagstring)
                        GoTo label1
                    End Try

                ' Combines case 9's actual-start, status and finish symbols with case 8's optional
                ' baseline pair on the next toolbox row.
                Case 12  'actualbaseline
                    Try
                        If Isstatusdatefield(codedsymbolsandbarsStatusField) Then
                            If SmarterIsDate(tr.ActualStart) = True And SmarterIsDate(taskstatus) Then
                                Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.ActualStart),
                                legstart, toolboxrow, symbol_count + 2, 0, 0, 0, stshourstart, stminutes, toptextline1, "", "", xaltbaseline2)
                                Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", 100)

                                daysafter = DateDiff("d", FormatTheDateString(tr.ActualStart), FormatTheDateString(taskstatus))
                                If daysafter > 0 Then
                                    Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(taskstatus),
                                    legfinish, toolboxrow, symbol_count + 3, 1, 0, 1, 0, 0, "", "", "", searchstring)
                                    Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 0)
                                Else
                                    Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.ActualStart),
                                    legstart, toolboxrow, symbol_count + 3, 1, 0, 1, stshourstart, stminutes, "", "", "", searchstring)
                                    Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 0)
                                End If
                                Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Finish), legstart,
                                toolboxrow, 0, 1, 0, 1, fnhour, tmfinishminutes, "", "", "", nextline)
                            Else
                                Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Start),
                                legstart, toolboxrow, symbol_count + 2, 0, 0, 0, sthour, tmstartminutes, toptextline1, "", "", xaltbaseline2)
                                Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", 100)
                                If SmarterIsDate(taskstatus) Then
                                    Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(taskstatus),
                                    legfinish, toolboxrow, symbol_count + 3, 1, 0, 1, 0, 0, "", "", "", searchstring)
                                Else
                                    Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Start),
                                    legfinish, toolboxrow, symbol_count + 3, 1, 0, 1, sthour, tmstartminutes, "", "", "", searchstring)
                                End If
                                Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 2, "Percent1Override", 0)
                                Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Finish), legstart,
                                toolboxrow, 0, 1, 0, 1, fnhour, tmfinishminutes, "", "", "", nextline)
                            End If

                        Else
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Start),
                            legstart, toolboxrow, symbol_count + 2, 0, 0, 0, sthour, tmstartminutes, toptextline1, "", "", xaltbaseline2)
                            ' For a non-date status field, the percent is applied only when the
                            ' field is not named "none", compared without regard to case, and the
                            ' value lies within 0 to 100.
                            If LCase(codedsymbolsandbarsStatusField) <> "none" Then
                                If pathpercent >= 0.0 And pathpercent <= 100.0 Then
                                    Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 1, "Percent1Override", pathpercent)
                                End If
                            End If
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.Finish), legstart,
                            toolboxrow, 0, 1, 0, 1, fnhour, tmfinishminutes, "", "", "", nextline)
                        End If
                        ' Unlike the other cases, the baseline pair here is added after a variable
                        ' number of actual symbols. When three were added, symbol_count is moved
                        ' up by one so symbol_count + 3 and symbol_count + 4 match the baseline
                        ' symbols.
                        If Isstatusdatefield(codedsymbolsandbarsStatusField) Then symbol_count = symbol_count + 1
                        If SmarterIsDate(tr.BaselineStart) = True Then
                            '***********************************   Now do the optional baselines
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.BaselineStart),
                                    legstart + 2, toolboxrow + 1, symbol_count + 4, 0, 0, 0, blstarthour, blstartminutes, toptextline1, "", "", baseline2startstring)

                            '****************************  This code puts the baseline finish
                            Actual_Milestones.AddSymbol(Actual_Milestones_row, FormatTheDateString(tr.BaselineFinish),
                            legfinish + 2, toolboxrow + 1, 0, 1, 0, 1, blfinishhour, blfinishminutes, "", "", "", baseline2finishstring)


                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 3, "Percent1Override", 100)

                            Actual_Milestones.setsymbolproperty(Actual_Milestones_row, symbol_count + 4, "Percent1Override", 100)

                        End If
                    Catch ex197 As Exception
                        fieldname = "E13"
                        Logerrormessage(fieldname, "PutOutTasksCodedSymbolsAndBars2 " & diagstring)
                        GoTo label1
                    End Try

            End Select
            '                                       fix for the problem with a line with actual and percent complete.
            '                         The problem is that the symbol start day is not necessarily the start row.
            'There is a bug in 'time4' plotting.  Each symbol gets its own point based on time.  If they start on different
            'days, then the order is not selected based on the line number, but rather some date variable that wasn't the line number.
            ' This creates confusing results if the order of the lines is not by date.  The solution is to run S2 before plotting.
            'This wouldn't catch all possible cases, but should be sufficient.
            count = count + 1
            ' Sorting runs after every task that reaches this point, whatever the action, so a row
            ' shared by several tasks is re-sorted each time one of them adds symbols.
            Actual_Milestones.sortsymbols(Actual_Milestones_row)
            Actual_Milestones.refreshtask(Actual_Milestones_row)
' Every skip and every caught plotting error jumps here, so such tasks neither add to count nor
' trigger a sort or refresh.
label1:
        Next tr
label23:
        ' nextline is reused here as the text of the empty-chart message.
        nextline = "Nothing to display.  Check to make sure fields are numeric.  " &
                  "For symbology, values must be 1 through 6.  For toolbox row values must be 1 through 16"
        If annotationcount > 0 Then
            DoStandardMessageBox(diagstring)
        End If
        ' Shown when no task reached the sort step, including when the scan found no coded row.
        If count < 1 Then DoStandardMessageBox(nextline)
        ' Runs on every exit path, including the early jump when no coded row exists.
        Actual_Milestones.setmiscproperty("hidebaseline", 0)
        Actual_Milestones.refresh()
        Actual_Milestones.KeepScheduleOpen()
        ' The local reference is dropped after the chart is kept open; objmilestones itself is
        ' left as it was.
        Actual_Milestones = Nothing
    End Sub

End Module
