' Two routines turn the tasks loaded from XML into rows and date symbols on the milestones chart
' object held in MPCMainA.objmilestones. Each reads the task count from that object, then walks
' the tasks in order. It skips tasks with an empty name, tasks deeper than the user's outline
' level, and unselected tasks when a selection flag is set. For each kept task it advances the
' shared row counter MPCWizMain.currentrow and writes the column values. Module-level fields such
' as UniqueidstringXML, tagstring, nhour and nMinute carry values from one step into the next
' AddSymbol call. errortext is set to "start" on entry and to "finish" at the end.
Partial Module MPCXml

#Region "Common Code"

#End Region

    ''' <summary>
    ''' Plots one baseline finish symbol and one finish symbol per kept task. Each is plotted only
    ''' when its date passes MDateChkxml.
    ''' </summary>
    Public Sub TasksBaselineMilestonesXML()
        Dim numTasks As Integer = 0
        Dim symbolText As String
        Dim i As Integer
        Dim lastOutlineLevel As Integer
        Dim objMiles As Object = MPCMainA.objmilestones
        Dim cancelled As Boolean = False
        Dim skipSymbols As Boolean

        ' Reset so a tag from an earlier run cannot leak into the first symbol of this run.
        UniqueidstringXML = ""
        MPCWizMain.FNname = "TasksBaselinemilestones"
        MPCMainA.errortext = "start"

        Try
            ' If this call throws, numTasks keeps its initial 0, so the loop below never runs and
            ' only errortext changes.
            numTasks = MPCWizFns.SmartStringToInt(CStr(objMiles.milesXMLGetNumberOfTasks()), 1)
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "TasksBaselinemilestones")
        End Try

        ' This is the unfiltered count. The status text "Task: x of: y" can therefore show a y
        ' larger than the number of rows actually plotted.
        MPCMainA.numberofrows = numTasks

        ' The page size is handed to the chart only for values from 4 to 299, and only in
        ' customtemplate mode.
        If MPCWizMain.LinesPerPage > 3 And MPCWizMain.LinesPerPage < 300 Then
            If MPCWizMain.WhichMain = "customtemplate" Then
                objMiles.setlinesperpage(MPCWizMain.LinesPerPage)
            End If
        End If

        For i = 1 To numTasks
            skipSymbols = False
            Try
                GetAllTextandNotesxml(i)
                ' These Continue For jumps happen before the row counter moves, so filtered tasks
                ' take up no chart row.
                If xmlTaskName(i) = "" Then Continue For
                If xmlOutlineLevel(i) > MPCWizMain.useroutlinelevel Then Continue For
                ' The selection filter applies only when SelectionFlag is longer than three
                ' characters.
                If Len(MPCWizMain.SelectionFlag) > 3 And TaskSelectFlagXML(i) = "0" Then Continue For

                ' currentrow is not reset in this method, so numbering continues from whatever
                ' value the caller left.
                MPCWizMain.currentrow = MPCWizMain.currentrow + 1
                MPCWizMain.currenttask = MPCWizMain.currentrow
                ' A cancel leaves cancelled set, so errortext stays "start" instead of becoming
                ' "finish".
                If MPCMainA.bcanceltasks Then
                    cancelled = True
                    Exit For
                End If
                MPCWizMain.Checkforescapekey()
                ' The value read from the field named in projectrefreshvariable becomes the prefix
                ' of both symbol tags below.
                UniqueidstringXML = GetTaskValuexml(i, MPCMainA.projectrefreshvariable)
                PutOutColumnValuesxml(i, MPCWizMain.currentrow)
            Catch ex As Exception
                MPCWizFns.Logerrormessage("E2", "TasksBaselinemilestones")
            End Try

            Try
                ' In customtemplate mode, summary tasks get neither symbols nor the page check
                ' further down.
                If xmlISsummary(i) And MPCWizMain.WhichMain = "customtemplate" Then
                    skipSymbols = True
                Else
                    MPCcyvovexmain.SetFixOutlineLevel((MPCWizMain.currentrow), CShort(xmlOutlineLevel(i)))

                    symbolText = GetTaskValuexml(i, MPCWizMain.StartSymbolTextLine1)
                    symbolText = MPCWizFns.FormatSymbolText(symbolText, (MPCWizMain.StartSymbolTextLine1))
                    ' The shared hour and minute fields are set just before they are passed to
                    ' AddSymbol. Symbol code 1 marks the baseline finish and code 2 the current
                    ' finish.
                    MPCMainA.nhour = xmlBaselineFinishHour(i)
                    MPCMainA.nMinute = xmlBaselineFinishMinute(i)
                    If MDateChkxml(xmlBaselineFinishDate(i)) Then
                        objMiles.AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateString(xmlBaselineFinishDate(i)), 1, 0, 0, 0, 0, 0, MPCMainA.nhour, MPCMainA.nMinute, symbolText, "", "", UniqueidstringXML & ",BaselineFinish")
                    End If

                    symbolText = GetTaskValuexml(i, MPCWizMain.FinishSymbolTextLine1)
                    symbolText = MPCWizFns.FormatSymbolText(symbolText, (MPCWizMain.FinishSymbolTextLine1))
                    MPCMainA.nhour = xmlFinishHour(i)
                    MPCMainA.nMinute = xmlFinishMinute(i)
                    If MDateChkxml(xmlFinishDate(i)) Then
                        objMiles.AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateString(xmlFinishDate(i)), 2, 0, 0, 0, 0, 0, MPCMainA.nhour, MPCMainA.nMinute, symbolText, "", "", UniqueidstringXML & ",Finish")
                    End If
                End If
            Catch ex As Exception
                MPCWizFns.Logerrormessage("E3", "TasksBaselinemilestones")
            End Try

            If Not skipSymbols Then
                Try
                    MPCWizFns.Refreshstatusform("Task:" & MPCWizMain.currentrow & " of: " & MPCMainA.numberofrows)
                    ' Raising a page size below 2 to 12 keeps the division below from dividing by
                    ' zero.
                    If MPCWizMain.LinesPerPage < 2 Then MPCWizMain.LinesPerPage = 12
                    ' The page number is the 1-based row divided by the page size, rounded down,
                    ' plus one. With 12 lines, row 12 gives Fix(11/12)+1 = 1 and row 13 gives
                    ' Fix(12/12)+1 = 2.
                    MPCMainA.newPage = CInt(Fix((MPCWizMain.currentrow - 1) / MPCWizMain.LinesPerPage) + 1)
                    ' The page only moves forward; rows never send the chart back to an earlier
                    ' page.
                    If MPCMainA.newPage > MPCMainA.currentpage Then
                        objMiles.setcurrentpage(MPCMainA.newPage)
                        MPCMainA.currentpage = MPCMainA.newPage
                    End If
                Catch ex As Exception
                    MPCWizFns.Logerrormessage("E4", "TasksBaselinemilestones")
                End Try
            End If

            Try
                lastOutlineLevel = xmlOutlineLevel(i)
            Catch ex As Exception
                MPCWizFns.Logerrormessage("E5", "TasksBaselinemilestones")
            End Try
        Next

        If Not cancelled Then
            MPCMainA.errortext = "finish"
        End If
        objMiles = Nothing
    End Sub

    ''' <summary>
    ''' Writes a completion code for each kept task and adds finish symbols. Ordinary tasks get a
    ''' single finish symbol, and summary tasks get a start and finish pair.
    ''' </summary>
    Public Sub FinishPlusStatusXML()
        Dim numTasks As Integer = 0
        MPCWizMain.FNname = "FinishPlusStatus"
        MPCMainA.errortext = "start"
        Dim symbolText As String
        Dim i As Integer
        Dim lastOutlineLevel As Integer
        Dim isTask As Boolean
        Dim objMiles As Object = MPCMainA.objmilestones

        Try
            numTasks = MPCWizFns.SmartStringToInt(CStr(objMiles.milesXMLGetNumberOfTasks()), 1)
            If MPCWizMain.LinesPerPage > 3 And MPCWizMain.LinesPerPage < 300 Then
                If MPCWizMain.WhichMain = "customtemplate" Then
                    objMiles.setlinesperpage(MPCWizMain.LinesPerPage)
                End If
            End If
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "FinishPlusStatus")
        End Try

        For i = 1 To numTasks
            Try
                GetAllTextandNotesxml(i)
                If xmlTaskName(i) = "" Then Continue For
                If xmlOutlineLevel(i) > MPCWizMain.useroutlinelevel Then Continue For
                If Len(MPCWizMain.SelectionFlag) > 3 And TaskSelectFlagXML(i) = "0" Then Continue For

                MPCWizMain.currentrow = MPCWizMain.currentrow + 1
                MPCWizMain.currenttask = MPCWizMain.currentrow
                ' Unlike the baseline routine, a cancel here still ends with errortext set to
                ' "finish".
                If MPCMainA.bcanceltasks Then Exit For
                MPCWizMain.Checkforescapekey()
                UniqueidstringXML = CStr(xmlUniqueID(i))
                PutOutColumnValuesxml(i, MPCWizMain.currentrow)

                ' Maps percent complete to a code written into column 2 of the row. 0 gives "2",
                ' 100 gives "1", and any other value, such as 40, gives "3".
                If xmlPercentComplete(i) = 0 Then
                    symbolText = "2"
                ElseIf xmlPercentComplete(i) = 100 Then
                    symbolText = "1"
                Else
                    symbolText = "3"
                End If
                objMiles.putcell(MPCWizMain.currentrow, 2, symbolText)

                If xmlISsummary(i) Then
                    MPCcyvovexmain.CheckEarlyLateDates(xmlFinishDate(i))
                    MPCcyvovexmain.CheckEarlyLateDates(xmlStartDate(i))
                End If

                MPCcyvovexmain.SetFixOutlineLevel((MPCWizMain.currentrow), CShort(xmlOutlineLevel(i)))

                ' Ordinary tasks use symbol code 4 when critical and 3 otherwise. Their tag falls
                ' back to the "name" field when the finish text field is "none".
                If Not xmlISsummary(i) Then
                    isTask = True
                    If MPCWizMain.FinishSymbolTextLine1 <> "none" Then
                        tagstring = MPCWizFns.GetSymbolTagString(UniqueidstringXML, "finish", MPCWizMain.FinishSymbolTextLine1, "none", "none", MPCWizMain.FinishSymbolNoteField)
                    Else
                        tagstring = MPCWizFns.GetSymbolTagString(UniqueidstringXML, "finish", "name", "none", "none", MPCWizMain.FinishSymbolNoteField)
                    End If
                    MPCMainA.nhour = xmlFinishHour(i)
                    MPCMainA.nMinute = xmlFinishMinute(i)
                    If xmlISCritical(i) Then
                        objMiles.AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateString(xmlFinishDate(i)), 4, 0, 0, 0, 0, 0, MPCMainA.nhour, MPCMainA.nMinute, MPCWizMain.TempFinishSymtext1, "", "", tagstring)
                    Else
                        objMiles.AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateString(xmlFinishDate(i)), 3, 0, 0, 0, 0, 0, MPCMainA.nhour, MPCMainA.nMinute, MPCWizMain.TempFinishSymtext1, "", "", tagstring)
                    End If
                End If

                ' A summary task gets a start symbol with code 1 and extra arguments 1 and 2, plus
                ' a finish symbol with code 2 and empty text.
                If xmlISsummary(i) Then
                    If MPCWizMain.FinishSymbolTextLine1 <> "none" Then
                        startSymbolText = GetTaskValuexml(i, MPCWizMain.FinishSymbolTextLine1)
                        startSymbolText = MPCWizFns.FormatSymbolText(startSymbolText, (MPCWizMain.FinishSymbolTextLine1))
                        ' The start tag is the unique ID, then ",Start,", then the tag value of
                        ' the chosen field, all passed through FixedUpText.
                        tagstringstart = MPCWizFns.FixedUpText(UniqueidstringXML & ",Start," & MPCWizFns.Gettagvalue((MPCWizMain.FinishSymbolTextLine1)))
                    Else
                        startSymbolText = xmlTaskName(i)
                        tagstringstart = MPCWizFns.FixedUpText(UniqueidstringXML & ",Start," & MPCWizFns.Gettagvalue("name"))
                    End If
                    MPCMainA.nhour = xmlstarthour(i)
                    MPCMainA.nMinute = xmlstartminute(i)
                    objMiles.AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateString(xmlStartDate(i)), 1, 1, 2, 0, 0, 0, MPCMainA.nhour, MPCMainA.nMinute, MPCWizMain.TempFinishSymtext1, MPCWizMain.TempFinishSymtext2, MPCWizMain.TempFinishSymtext3, tagstringstart)

                    MPCMainA.nhour = xmlFinishHour(i)
                    MPCMainA.nMinute = xmlFinishMinute(i)
                    objMiles.AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateString(xmlFinishDate(i)), 2, 0, 0, 0, 0, 0, MPCMainA.nhour, MPCMainA.nMinute, "", "", "", UniqueidstringXML & ",Finish")
                End If

                MPCWizFns.Refreshstatusform("Task:" & MPCWizMain.currentrow & " of: " & MPCMainA.numberofrows)
                ' Paging is left to Checkfornewpage here, not worked out inline as in the baseline
                ' routine.
                MPCWizFns.Checkfornewpage()
                lastOutlineLevel = xmlOutlineLevel(i)
            Catch ex As Exception
                ' Any failure skips the rest of that task, though the row counter may already have
                ' advanced.
                MPCWizFns.Logerrormessage("E2", "FinishPlusStatus")
            End Try
        Next

        objMiles = Nothing
        MPCMainA.errortext = "finish"
    End Sub

End Module
