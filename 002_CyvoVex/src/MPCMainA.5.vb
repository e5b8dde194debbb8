' Turns one Microsoft Project task into a row of symbols on the shared objmilestones chart, then
' checks afterward that any rows were produced. PutOutRowBlPlusActualWithStatus works on the line
' numbered by currenttask, which the caller sets. It adds a start symbol, a finish symbol, notes,
' and, when a baseline start date exists, baseline start and finish symbols plus a Finish5 symbol.
' Status shows as colour. Checkfornotasks reads currentrow and the chart's line count to warn the
' user, or to stop, when the selection gave too few rows.
Imports Microsoft.Office.Interop

Imports MilesProjD
Partial Module MPCMainA


    ''' <summary>
    ''' Symbols go onto the line currenttask, not taskno, so the caller must set currenttask first.
    ''' Every exit reaches FinishTask, so NTotalTasksImported grows by one for every task passed in,
    ''' including skipped ones.
    ''' </summary>
    Public Sub PutOutRowBlPlusActualWithStatus(ByRef taskin As MSProject.Task, ByRef taskno As Integer)


        FNname = "PutOutRowBlPlusActualWithStatus"
        Logthis("1", "PutOutRowBlPlusActualWithStatus")


        Dim strValue1 As String

        Dim newsymbolnumber As Integer

        Dim finishflag As Integer

        Dim tempobject As Object

        Dim schedulevals As String

        ' tempobject refers to the same chart object and is used only to set symbol colours.
        tempobject = objmilestones
        ' Both strings are cleared so that a field set to "none" writes empty notes, not text left
        ' over from the previous task.
        StartSymbolNoteString = ""
        FinishSymbolNoteString = ""

        objmilestones.setsymbolfilltostatus("on")
        objmilestones.setconnectorfilltostatus("on")

        FNname = "PutOutRowBlPlusActualWithStatus"

        newsymbolnumber = 0

        Dim schedulepercent As String


        Dim sEventTypes As String
        errortext = "start, taskno: " & taskno
        Try

            ' Summary tasks are skipped unless iAddProjectSummaryBars is non-zero.
            If taskin.Summary = True Then
                If iAddProjectSummaryBars = 0 Then GoTo FinishTask
            End If

            ' The value of the field named by projectrefreshvariable becomes the identifier passed
            ' into each symbol's tag string.
            tempstring = GetTaskValue(taskin, projectrefreshvariable)


            schedulepercent = LCase(projectrefreshvariable)
            Select Case schedulepercent
                Case "uniqueid" : schedulepercent = tempstring
                Case Else : schedulepercent = tempstring
            End Select


        Catch ex As Exception
            Logerrormessage("E1", "putoutrowblPlusActualWithStatus")
            GoTo FinishTask
        End Try

        Try
            ' Tasks nested deeper than useroutlinelevel are skipped. For example, with
            ' useroutlinelevel 2, a level-3 task adds no symbols.
            If taskin.OutlineLevel > useroutlinelevel Then GoTo FinishTask
            CheckEarlyLateDates(taskin.Start)
            CheckEarlyLateDates(taskin.Finish)
        Catch ex As Exception
            Logerrormessage("E2", "putoutrowblPlusActualWithStatus")
            GoTo FinishTask
        End Try


        ' Each text line is resolved here, before any symbol is added, and feeds the start and
        ' finish AddSymbol calls.
        TempStartSymText1 = GetSymbolNoteorText(StartSymbolTextLine1, taskin)
        TempStartSymtext2 = GetSymbolNoteorText(StartSymbolTextLine2, taskin)
        TempStartSymtext3 = GetSymbolNoteorText(StartSymbolTextLine3, taskin)

        TempFinishSymtext1 = GetSymbolNoteorText(FinishSymbolTextLine1, taskin)
        TempFinishSymtext2 = GetSymbolNoteorText(FinishSymbolTextLine2, taskin)
        TempFinishSymtext3 = GetSymbolNoteorText(FinishSymbolTextLine3, taskin)

        If taskin.Milestone Then
            errortext = "milestone"
            nhour = Hour(taskin.Start)
            nMinute = Minute(taskin.Start)
        End If


        errortext = "non-summary"
        nhour = Hour(taskin.Start)
        nMinute = Minute(taskin.Start)
        milesdatestring = FormatTheDateStringShort(taskin.Start)

        ' "none" means no note field was chosen, so no value is read or formatted.
        If StartSymbolNoteField <> "none" Then
            StartSymbolNoteString = GetTaskValue(taskin, StartSymbolNoteField)

            StartSymbolNoteString = FormatSymbolText(StartSymbolNoteString, StartSymbolNoteField)
        End If


        If FinishSymbolNoteField <> "none" Then
            FinishSymbolNoteString = GetTaskValue(taskin, FinishSymbolNoteField)
            FinishSymbolNoteString = FormatSymbolText(FinishSymbolNoteString, FinishSymbolNoteField)
        End If


        sEventTypes = GetSymbolTagString(schedulepercent, "start", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField)

        objmilestones.AddSymbol(currenttask, milesdatestring, 3, 2, newsymbolnumber + 2, 0, 0, 1, nhour, nMinute, TempStartSymText1, TempStartSymtext2, TempStartSymtext3, sEventTypes)

        ' The line's symbol count is used as the index of the symbol just added, which the colour
        ' call below relies on.
        newsymbolnumber = SmartStringToInt(objmilestones.getnumberofsymbolsinline(currenttask), 0)

        'if actualstart =partial status


        strValue1 = taskin.ActualStart.GetType().Name
        strValue1 = LCase(strValue1)

        ' A string-typed ActualStart is treated as no actual date. Any other type means the task
        ' has started, and the start symbol is recoloured.
        If strValue1 <> "string" Then

            tempobject.setsymbolproperty(currenttask, newsymbolnumber, "SymbolColor", Getrgbcolor(18))

        End If


        ' This value is overwritten by the next count read, so the increment has no lasting
        ' effect.
        newsymbolnumber = newsymbolnumber + 1




        nhour = Hour(taskin.Finish)
        nMinute = Minute(taskin.Finish)
        milesdatestring = FormatTheDateStringShort(taskin.Finish)

        finishflag = 0


        sEventTypes = GetSymbolTagString(schedulepercent, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)

        ' finishflag is always 0 here, while the start symbol passed newsymbolnumber + 2, which is
        ' 0 + 2 = 2.
        objmilestones.AddSymbol(currenttask, milesdatestring, 4, 5, finishflag, 1, 0, 1, nhour, nMinute, TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, sEventTypes)

        newsymbolnumber = SmartStringToInt(objmilestones.getnumberofsymbolsinline(currenttask), 0)

        ' Only a fully complete task gets its finish symbol recoloured. At 99 percent the default
        ' colour stays.
        If taskin.PercentComplete = 100 Then
            tempobject.setsymbolproperty(currenttask, newsymbolnumber, "SymbolColor", Getrgbcolor(18))
        End If


        PutOutNotesOnSchedule(currenttask, "start", StartSymbolNoteString, -3, 3)
        PutOutNotesOnSchedule(currenttask, "finish", FinishSymbolNoteString, 3, -3)

        ' The count is read again after the notes, so the baseline start's argument is based on
        ' the current line size. For example, a count of 4 passes 6.
        newsymbolnumber = SmartStringToInt(objmilestones.getnumberofsymbolsinline(currenttask), 0)

        schedulevals = taskin.BaselineStart


        strValue1 = taskin.BaselineStart.GetType().Name
        strValue1 = LCase(strValue1)

        ' Baseline symbols, and the Finish5 symbol nested below, appear only when BaselineStart is
        ' not string-typed.
        If strValue1 <> "string" Then

            nhour = Hour(taskin.BaselineStart)
            nMinute = Minute(taskin.BaselineStart)

            sEventTypes = GetSymbolTagString(schedulepercent, "baselinestart", "none", "none", "none", "none")
            objmilestones.AddSymbol(currenttask, FormatTheDateStringShort(taskin.BaselineStart), 11, 6, newsymbolnumber + 2, 0, 0, 0, nhour, nMinute, "", "", "", sEventTypes)

            ' The baseline finish hour, if it is above zero, is moved back by one. For a finish
            ' at 17:00 the finish uses hour 16. A finish at hour 0 stays 0.
            nhour = Hour(taskin.BaselineFinish)
            If nhour > 0 Then
                nhour = nhour - 1
            End If

            nMinute = Minute(taskin.BaselineFinish)
            sEventTypes = GetSymbolTagString(schedulepercent, "baselinefinish", "none", "none", "none", "none")
            objmilestones.AddSymbol(currenttask, FormatTheDateStringShort(taskin.BaselineFinish), 12, 0, 0, 0, 0, 0, nhour, nMinute, "", "", "", sEventTypes)



            schedulevals = taskin.Finish5

            strValue1 = taskin.Finish5.GetType().Name
            strValue1 = LCase(strValue1)

            ' Finish5 uses the same string-type check, so an unset Finish5 adds nothing.
            If strValue1 <> "string" Then

                nhour = Hour(taskin.Finish5)
                nMinute = Minute(taskin.Finish5)
                sEventTypes = GetSymbolTagString(schedulepercent, "finish5", "none", "none", "none", "none")
                objmilestones.AddSymbol(currenttask, FormatTheDateStringShort(taskin.Finish5), 16, 0, 0, 0, 0, 0, nhour, nMinute, "", "", "", sEventTypes)


            End If
        End If
        ' The chart line is refreshed only on the normal path. Jumps to FinishTask bypass it.
        objmilestones.refreshtask(currenttask)
FinishTask:
        NTotalTasksImported = NTotalTasksImported + 1
        errortext = "finish"
        tempobject = Nothing
    End Sub

    ''' <summary>
    ''' currentrow below 1 with an empty chart means nothing was imported, so the user is told and
    ''' CleanupAndEnd runs.
    ''' </summary>
    Public Sub Checkfornotasks()

        FNname = "checkfornotasks"
        Logthis("1", "checkfornotasks")
        Try
            If currentrow < 1 Then
                If CInt(objmilestones.getnumberoflines()) < 1 Then

                    objmilestones.DisplayMessageBox("No tasks in current selection.  Current Flag: " & SelectionFlag)
                    CleanupAndEnd()
                End If
            Else
                ' A currentrow of exactly 1 shows only a hint about flags and outline levels, and
                ' processing goes on.
                If currentrow < 2 Then
                    With objmilestones
                        .DisplayMessageBox("Check the Flag and Outline levels on the main Project to Milestones wizard window if you did not get the number of tasks expected.")
                    End With
                End If
            End If
        Catch ex As Exception
            Logerrormessage("E1", "checkfornotasks")
            Exit Sub
        End Try

    End Sub

End Module
