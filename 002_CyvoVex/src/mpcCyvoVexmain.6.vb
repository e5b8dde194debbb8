' Writes one project task as one row of the output grid held by objMilestones. It records the
' task's path, ID and successors in shared per-row arrays, then picks a row layout from the
' template name and fills either earned-value cells or column values. It then sets the cost and
' schedule stoplight codes, updates the status form and marks page breaks. The caller must set
' module state such as currenttask, which is the output row, along with ptemplatename, currentpage
' and fileindex. Each stage has its own Try block, and in most of them a failure logs a code and
' skips to finishup.
Partial Module MPCcyvovexmain

    ''' <summary>
    ''' Total row count, used only in the status text, and shown only while it exceeds currenttask.
    ''' </summary>
    Public numberofrows As Integer

    ''' <summary>
    ''' tsk is late-bound, so members such as OutlineLevel, BaselineCost or CV are resolved at run
    ''' time. Taskno is ByRef and can be overwritten with currenttask.
    ''' </summary>
    Public Sub PutOutSingleTask(ByRef tsk As Object, ByRef Taskno As Integer)
        FNname = "PutOutSingleTask"
        Logthis("1", "PutOutSingleTask")

        Dim tempvar As String
        Dim tmpidstring As String
        Dim UniqueIDstring As String
        Dim UniqueIDcol As Integer
        Dim statusstring As String

        With objMilestones

            errortext = "start, taskno: " + Str(Taskno)

            'make sure these are initialized
            numberofsuccessors = 0
            bcanceltasks = False
            Checkforescapekey()

            ' A missing task writes nothing but still reaches finishup.
            If tsk Is Nothing Then
                GoTo finishup
            End If

            Dim lineoutlinelevel As Integer
            lineoutlinelevel = SmartStringToInt(tsk.OutlineLevel, 1)
            ' useroutlinelevel only ever grows, so across calls it keeps the deepest outline level
            ' seen.
            If lineoutlinelevel > useroutlinelevel Then
                useroutlinelevel = lineoutlinelevel
            End If

            GetSuccessors(tsk, Taskno)
            'this is to allow them to delete the subprojects and keep the file pathnames
            'on the tabs constant

            fullpathindex(currenttask) = fileindex
            UniqueID(currenttask) = ColumnValue(tsk, projectrefreshvariable)
            UniqueIDstring = ColumnValue(tsk, projectrefreshvariable)
            tmpidstring = ColumnValue(tsk, "uniqueid")

            UniqueIDcol = 0

            errortext = "PutCell 1"
            ' fullpathonly must read fullpath at fileindex before the next line overwrites
            ' fullpath(currenttask). If currenttask equals fileindex, reversing the two lines
            ' would lose the file path.
            fullpathonly(currenttask) = fullpath(fullpathindex(currenttask))
            fullpath(currenttask) = Currentsubprojectname & "\" & tmpidstring


            tempstring = ""
            ' Builds a comma-separated list of at most five successors from the arrays indexed by
            ' currenttask. For example, nsuccessors = 3 gives successor1,successor2,successor3,
            ' and counts above five are cut to five.
            If Not nsuccessors Is Nothing Then
                If nsuccessors(currenttask) > 0 Then
                    tempstring = tempstring & successor1(currenttask)
                End If
                If nsuccessors(currenttask) > 1 Then
                    tempstring = tempstring & "," & successor2(currenttask)
                End If
                If nsuccessors(currenttask) > 2 Then
                    tempstring = tempstring & "," & successor3(currenttask)
                End If
                If nsuccessors(currenttask) > 3 Then
                    tempstring = tempstring & "," & successor4(currenttask)
                End If
                If nsuccessors(currenttask) > 4 Then
                    tempstring = tempstring & "," & successor5(currenttask)
                End If
            End If


            tempvar = UniqueIDstring

            Putouttaskcelltags(currenttask, tsk)
            SetFixOutlineLevel(currenttask, tsk.OutlineLevel)
            lastoutlinelevel = SmartStringToInt(tsk.OutlineLevel, 1)

            milesdatestring = FormatTheDateStringShort(tsk.Start)
            hyperlinkstring = tsk.HyperlinkAddress
            If Len(hyperlinkstring) > 3 Then
                .SetTasklineHyperlink(currenttask, hyperlinkstring)
            End If
            'convert to new standard template names
            ptemplatename = FixedUpText(ptemplatename)

            ' Any name starting with "roadmap" gets the roadmap layout, only the exact name
            ' "aheadbehindschedule" gets the ahead/behind layout, and every other name gets a
            ' single row of symbols.
            If Left(ptemplatename, 7) = "roadmap" Then
                PutOutRoadMap(tsk, Taskno)
            Else
                If ptemplatename = "aheadbehindschedule" Then
                    PutOutAheadBehind(tsk, Taskno)
                Else
                    PutOutSingleRowOfSymbology(tsk, Taskno)
                End If
            End If

            ' Only leaf tasks get cost columns 11 to 14, but every task here gets CV and SV in
            ' columns 2 and 3. The format puts negatives in parentheses, so -1234.5 becomes
            ' ($1,234.50).
            If majortypestring = "earnedvalue" And ptemplatename = "graphonschedule" Then
                Try
                    If tsk.OutlineChildren.Count = 0 Then
                        'if you are outputing spi data on one row, then show current values here as well
                        .putcell(currenttask, 11, tsk.BaselineCost)
                        .putcell(currenttask, 12, tsk.ACWP)
                        .putcell(currenttask, 13, tsk.BCWP)
                        .putcell(currenttask, 14, tsk.BCWS)
                    End If
                Catch ex As Exception
                    LogErrorMessage("E1", "putoutsingletask")
                    GoTo finishup
                End Try

                Try
                    If tsk.CV >= 0 Then
                        .putcell(currenttask, 2, Format(tsk.CV, "$#,##0.00;($#,##0.00)"))
                    Else
                        .putcell(currenttask, 2, Format(tsk.CV, "$#,##0.00;($#,##0.00)"))
                    End If

                    If tsk.SV >= 0 Then
                        .putcell(currenttask, 3, Format(tsk.SV, "$#,##0.00;($#,##0.00)"))
                    Else
                        .putcell(currenttask, 3, Format(tsk.SV, "$#,##0.00;($#,##0.00)"))
                    End If
                Catch ex As Exception
                    LogErrorMessage("E2", "putoutsingletask")
                    GoTo finishup
                End Try
            Else
                ' Because Taskno is ByRef, the caller sees the value of currenttask after this
                ' path.
                Taskno = currenttask
                Call PutOutColumnValues(tsk, Taskno)
            End If

            Dim baselineslipstring As Boolean = False

            ' A BaselineStart that MDateChk rejects is treated as "no baseline" by the cost
            ' stoplight.
            If MDateChk(tsk.BaselineStart) = False Then
                baselineslipstring = True
            End If
            Dim Costvariance As Integer
            Try
                ' The cost code is 1 by default, 2 with no baseline, and 3 when the baseline cost
                ' is below the current cost. Str writes positive numbers with a leading space,
                ' such as " 3".
                If CostStoplightcolumn > -1 Then
                    Costvariance = 1
                    If baselineslipstring = True Then
                        Costvariance = 2
                    Else
                        If tsk.baselinecost < tsk.Cost Then
                            Costvariance = 3
                        End If
                    End If
                    .putcell(currenttask, CostStoplightcolumn, Str(Costvariance))
                End If
            Catch ex As Exception
                LogErrorMessage("E3", "putoutsingletask")
                GoTo finishup
            End Try
            baselineslipstring = False
            Try

                'do a stop light column if a schedule variance is present
                If ScheduleStopLightColumn > -1 Then
                    ' The schedule code is 4 with no start date and 2 with no baseline or when the
                    ' baseline finish equals the finish. It is 3 when the baseline finish is later
                    ' than the finish, and 1 when the finish runs past the baseline.
                    If MDateChk(tsk.Start) = False Then
                        Costvariance = 4
                    Else
                        If MDateChk(tsk.BaselineStart) = False Then
                            baselineslipstring = True
                            Costvariance = 2
                        End If
                        If baselineslipstring = False Then
                            If MDateChk(tsk.BaselineStart) = False Or tsk.BaselineFinish = tsk.Finish Then
                                Costvariance = 2
                            Else
                                If tsk.BaselineFinish > tsk.Finish Then
                                    Costvariance = 3
                                Else
                                    Costvariance = 1
                                End If
                            End If

                        End If
                    End If 'start date not entered
                    .putcell(currenttask, ScheduleStopLightColumn, Str(Costvariance))
                End If
            Catch ex As Exception
                LogErrorMessage("E4", "putoutsingletask")
                GoTo finishup
            End Try
            Try

                If numberofrows > currenttask Then
                    statusstring = "Task: " + Str(currenttask) + " Of: " + Str(numberofrows)
                Else
                    statusstring = "Task: " + Str(currenttask)
                End If

                Refreshstatusform(statusstring)

                ' Lines per page come from the grid. Any value below 3 is replaced by 12 on the
                ' next step.
                linesperpage = SmartStringToInt(.getlinesperpage, 10)

            Catch ex As Exception
                LogErrorMessage("E5", "putoutsingletask")
                GoTo finishup
            End Try


            Try
                currentrow = currenttask

                If linesperpage < 3 Then linesperpage = 12

                ' The page number is derived from the row. For example, row 25 with 12 lines per
                ' page gives Fix(2.08) + 1 = 3. When this exceeds currentpage, a blank cell goes
                ' into column 1 of the next row and currentpage advances.
                newPage = SmarterC1INT(Fix(currenttask / linesperpage) + 1)
                If newPage > currentpage Then

                    .putcell(currenttask + 1, 1, "  ")
                    currentpage = newPage
                End If
                ' Both SPI percentage-bar templates add a bar after all the other cells are
                ' written.
                If ptemplatename = "evspipercentagebar(timephased)" Or ptemplatename = "evspipercentagebar" Then
                    PutOutSpiPercentageBar(tsk, Taskno)
                End If
            Catch ex As Exception
                ' Unlike the earlier blocks, this failure does not jump, because finishup follows
                ' directly anyway.
                LogErrorMessage("E6", "putoutsingletask")

            End Try

' Every early exit lands here, and errortext is left as "finish" for later logging.
finishup:
            errortext = "finish"

        End With

    End Sub

End Module
