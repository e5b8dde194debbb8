' Draws one task from a project schedule as a row of symbols on the milestone chart held in
' objmilestones: a start and a finish symbol for the planned dates, then baseline start and finish
' symbols and an optional Finish5 symbol. The task is skipped early if it is a summary task while
' iAddProjectSummaryBars is 0, if it sits deeper than useroutlinelevel, or if reading it raises an
' error. Each added symbol gets a tag built from the task's refresh column. Symbols are coloured
' after they are added, using the row's symbol count, and the row is refreshed only when the
' routine runs to its end. NTotalTasksImported rises for every call, skipped tasks included.
Partial Module MPCcyvovexmain


    Public Sub PutOutRowBlPlusActualWithStatus(ByRef taskin As Object, ByRef taskno As Integer)
        FNname = "PutOutRowBlPlusActualWithStatus"

        Logthis("1", "PutOutRowBlPlusActualWithStatus")
        With objmilestones
        Dim startsymbolstring As String = ""
        Dim finishsymbolstring As String = ""
        Dim symbolindex As Integer

        Dim temptagstring As String

        Dim symboltagstring As String

        Dim newsymboltagstring As String

        Dim checkstring As String

        Dim tempstring2 As String

        ' Symbol and connector fill are switched on before any skip test, so they stay on even
        ' when this task is not drawn.
        objmilestones.setsymbolfilltostatus("on")
        objmilestones.setconnectorfilltostatus("on")

        FNname = "PutOutRowBlPlusActualWithStatus"

        symbolindex = 0
        Dim tempprojectrefresh As String
        ' errortext is reset at each stage so a later error log shows how far the routine got.
        errortext = "start, taskno: " & Str(taskno)

        Try 'section begins
            If taskin.summary = True Then
                If iAddProjectSummaryBars = 0 Then

                    GoTo FinishOfMainFor

                End If



            End If
            ' The tag is built from whichever column projectrefreshvariable names, and when that
            ' column is uniqueid the value is passed through Str first.
            tempstring = ColumnValue(taskin, projectrefreshvariable)
            tempprojectrefresh = LCase(projectrefreshvariable)
            If tempprojectrefresh = "uniqueid" Then
                symboltagstring = Str(tempstring)
            Else
                symboltagstring = tempstring
            End If
        Catch ex As Exception
            ' On any failure the task is counted but not drawn, because the jump lands past every
            ' AddSymbol call.
            Logerrormessage("E1", "putoutrowblPlusActualWithStatus")
            GoTo FinishOfMainFor

        End Try


        Try
            If (taskin.OutlineLevel > useroutlinelevel) Then
                GoTo FinishOfMainFor
            End If
            ' Both planned dates are checked before anything is added to the chart.
            CheckEarlyLateDates(taskin.start)
            CheckEarlyLateDates(taskin.Finish)


        Catch ex As Exception
            Logerrormessage("E2", "putoutrowblPlusActualWithStatus")

            GoTo FinishOfMainFor


        End Try

        ' All six symbol text lines are read up front, because the start and finish AddSymbol
        ' calls below use them.
        TempStartSymText1 = GetSymbolNoteorText(StartSymbolTextLine1Field, taskin)
        TempStartSymtext2 = GetSymbolNoteorText(StartSymbolTextLine2Field, taskin)
        TempStartSymtext3 = GetSymbolNoteorText(StartSymbolTextLine3Field, taskin)

        TempFinishSymtext1 = GetSymbolNoteorText(FinishSymbolTextLine1Field, taskin)
        TempFinishSymtext2 = GetSymbolNoteorText(FinishSymbolTextLine2Field, taskin)
        TempFinishSymtext3 = GetSymbolNoteorText(FinishSymbolTextLine3Field, taskin)

        'if milestone then
        If taskin.Milestone Then


            errortext = "milestone"

            nhour = Hour(taskin.Start)
            nMinute = Minute(taskin.Start)


            temptagstring = Trim(symboltagstring & ",Start,") & Gettagvalue(StartSymbolTextLine1Field)

            newsymboltagstring = FixedUpText(temptagstring)

        End If

        ' This runs for every task, not only milestones, since it sits after the milestone block.
        plannedfinishsymbolindex(currenttask) = 2

        'end of the milestone bit and the start of the main bit
        errortext = "non-summary"


        nhour = Hour(taskin.Start)
        nMinute = Minute(taskin.Start)

        milesdatestring = FormatTheDateStringShort(CType(taskin.Start, Date))

        ' A note field set to "none" leaves its note string empty.
        If StartSymbolNoteField <> "none" Then

            startsymbolstring = ColumnValue(taskin, (StartSymbolNoteField))
            startsymbolstring = FormatSymbolText(startsymbolstring, StartSymbolNoteField)

        End If
        If FinishSymbolNoteField <> "none" Then
            finishsymbolstring = ColumnValue(taskin, (FinishSymbolNoteField))
            finishsymbolstring = FormatSymbolText(finishsymbolstring, FinishSymbolNoteField)

        End If

        newsymboltagstring = GetSymbolTagString(symboltagstring, "start", StartSymbolTextLine1Field, StartSymbolTextLine2Field, StartSymbolTextLine3Field, StartSymbolNoteField)

        ' symbolindex is still 0 here, so the fifth argument is 2.
        objmilestones.AddSymbol(currenttask, milesdatestring, 3, 2, symbolindex + 2, 0, 0, 1, nhour, nMinute, TempStartSymText1, TempStartSymtext2, TempStartSymtext3, newsymboltagstring)

        ' The symbol count read back is used as the index for setsymbolproperty, so the colour
        ' goes on the symbol that was just added.
        symbolindex = SmartStringToInt(objmilestones.getnumberofsymbolsinline(currenttask), 0)


        checkstring = LCase(taskin.ActualStart)


        checkstring = LCase(taskin.ActualStart.GetType.Name)

        ' ActualStart holds a string while no actual start is set, so any other type means the
        ' task has started and its start symbol is recoloured.
        If checkstring <> "string" Then

            .setsymbolproperty(currenttask, symbolindex, "SymbolColor", Getrgbcolor(18))

        End If

        symbolindex = symbolindex + 1

        nhour = Hour(taskin.Finish)
        nMinute = Minute(taskin.Finish)

        milesdatestring = FormatTheDateStringShort(CType(taskin.Finish, Date))

        Dim plannedfinishsymbolstatusindex As Integer = 0

        newsymboltagstring = GetSymbolTagString(symboltagstring, "finish", FinishSymbolTextLine1Field, FinishSymbolTextLine2Field, FinishSymbolTextLine3Field, FinishSymbolNoteField)
        objmilestones.AddSymbol(currenttask, milesdatestring, 4, 5, plannedfinishsymbolstatusindex, 1, 0, 1, nhour, nMinute, TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, newsymboltagstring)

        symbolindex = SmartStringToInt(objmilestones.getnumberofsymbolsinline(currenttask), 0)

        ' A task at 100 percent complete has its finish symbol recoloured with the same colour as
        ' a started task's start symbol.
        If taskin.PercentComplete = 100 Then
            .setsymbolproperty(currenttask, symbolindex, "SymbolColor", Getrgbcolor(18))
        End If

        ' The start and finish notes are passed with opposite offset pairs.
        PutOutNotesOnSchedule(currenttask, "start", startsymbolstring, -3, 3)
        PutOutNotesOnSchedule(currenttask, "finish", finishsymbolstring, 3, -3)

        symbolindex = SmartStringToInt(objmilestones.getnumberofsymbolsinline(currenttask), 0)

        ' end of putting out the actual stuff, start putting out the baseline bits

        tempstring2 = taskin.BaselineStart
        checkstring = LCase(taskin.BaselineStart.GetType.Name) '' most of them are strings, until we hit BL populate or some one has got real with one of the date fields then string date is unpredictable
        ' Baseline symbols are drawn only when BaselineStart holds a non-string value.
        If checkstring <> "string" Then
            nhour = Hour(taskin.BaselineStart)
            nMinute = Minute(taskin.BaselineStart)
            newsymboltagstring = GetSymbolTagString(symboltagstring, "baselinestart", "none", "none", "none", "none")
            objmilestones.AddSymbol(currenttask, FormatTheDateStringShort(CType(taskin.BaselineStart, Date)), 11, 6, symbolindex + 2, 0, 0, 0, nhour, nMinute, "", "", "", newsymboltagstring)

            ' The baseline finish hour, if it is above zero, is moved back by one. For example,
            ' a 08:00 start and a 17:30 finish give 16:30. If the finish hour is zero, the hour
            ' stays 0.
            nhour = Hour(taskin.BaselineFinish)
            If nhour > 0 Then
                nhour = nhour - 1
            End If
            nMinute = Minute(taskin.BaselineFinish)

            newsymboltagstring = GetSymbolTagString(symboltagstring, "baselinefinish", "none", "none", "none", "none")


            ' The baseline finish symbol uses the hour adjusted above but the unchanged minute.
            objmilestones.AddSymbol(currenttask, FormatTheDateStringShort(CType(taskin.BaselineFinish, Date)), 12, 0, 0, 0, 0, 0, nhour, nMinute, "", "", "", newsymboltagstring)

            symbolindex = symbolindex + 1


            tempstring2 = taskin.Finish5
            checkstring = LCase(taskin.Finish5.GetType.Name)
            ' Finish5 is checked only inside the baseline branch, so a Finish5 date is not drawn
            ' when the task has no baseline start.
            If checkstring <> "string" Then
                nhour = Hour(taskin.Finish5)
                nMinute = Minute(taskin.Finish5)

                newsymboltagstring = GetSymbolTagString(symboltagstring, "finish5", "none", "none", "none", "none")

                objmilestones.AddSymbol(currenttask, FormatTheDateStringShort(CType(taskin.Finish5, Date)), 16, 0, 0, 0, 0, 0, nhour, nMinute, "", "", "", newsymboltagstring)

            End If

        End If

        ' The refresh is reached only when the task is drawn, because each early jump goes
        ' straight to the label below.
        objmilestones.refreshtask(currenttask)

FinishOfMainFor:

        ' Drawn and skipped tasks both reach this line, so the total counts every task passed in.
        NTotalTasksImported = NTotalTasksImported + 1


        errortext = "finish"

        End With

    End Sub
End Module
