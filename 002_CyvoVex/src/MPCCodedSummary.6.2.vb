' Turns the project's tasks into a coded presentation timeline drawn through objmilestones, in two
' passes. The first pass walks tasks and groups them into rows keyed by the case-insensitive text
' of the timeline's code field, keeping each task's symbol type, symbol text, unique id, start and
' finish in parallel arrays. The second pass writes each row's heading, adds start, finish or bar
' symbols with their text, and wraps onto a new chart line when a line holds too many symbols.
' Every line is closed with type 9 and 10 symbols at its earliest and latest dates and then
' sorted. Module-level state is shared with the rest of MPCCodedSummary: tasks, objproject,
' objmilestones and the codedpresentationtimeline settings. An error while scanning ends the
' program, while one raised later runs cleanup and then the shared exit steps.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module MPCCodedSummary

    Public Sub PutOutTaskscodedpresentationtimeline()

        Dim line As Integer
        Dim latestdate As String
        Dim milestones() As Short
        Dim colheader() As String
        ReDim Preserve colheader(0)
        Dim matchcode As Boolean
        Dim where As Integer
        Dim duration As Integer
        Dim earliestdate As String
        Dim latedate As String
        Dim milestonerows As Integer
        Dim currentlinesperpage As Integer
        ' Sizes the first dimension of the per-slot arrays to 0..200, which is above the cap of
        ' 127 symbols per row applied during the scan.
        Dim codedpresentationtimelinetotalmilestones As Integer = 200
        Dim onepercompleted As Double
        Dim milerow As Integer
        Dim myNumberofPages As Integer
        Dim completedpercent As Double
        Dim tasknumber As Integer
        Dim mindate As String
        Dim maxdate As String
        Dim maxfinishdate As String
        Dim numberstring As String
        Dim tasksymboltype As Integer
        Dim symboltext As String
        Dim firsttaskdone As Integer
        Dim symbolname As String
        Dim totalpercentmilestonescompleted As Double
        Dim nsymbolsperline As Integer
        Dim objtask As Object

        ' Row number is the second dimension because ReDim Preserve can only resize the last
        ' dimension of a multi-dimensional array, and rows are added one at a time during the
        ' scan.
        Dim xxdate(codedpresentationtimelinetotalmilestones, 0) As String
        Dim yydate(codedpresentationtimelinetotalmilestones, 0) As String
        Dim tuid(codedpresentationtimelinetotalmilestones, 0) As String
        Dim othersymbol(codedpresentationtimelinetotalmilestones, 0) As Integer
        Dim othercodetext(codedpresentationtimelinetotalmilestones, 0) As String
        ReDim Preserve milestones(0)

        tasknumber = 0
        symbolname = " "

        fnname = "putouttaskscodedpresentationtimeline"

        On Error GoTo ErrorHandler
        bDebugMessages = True

        ' Setting the flag to True and then straight back to False leaves debug messages off for
        ' this run.
        bDebugMessages = False
        objmilestones.SetMiscProperty("IncludeShadingOnPrintsMetafiles", 1)

        putdebugmessage("Entering Coded Presentation Timeline Function")

        objmilestones.SetMiscProperty("ShowPageNumber", 0)
        ' Escape state is reset before the scan loop calls checkforescapekey once for each task.
        objmilestones.ResetEscapeKey()
        objmilestones.setautomationdependencymode("off")

        objmilestones.SetMiscProperty("DependencyMode", 0)
        objmilestones.SetMiscProperty("UseOutlineLevelAttributes", 0)

        putdebugmessage("Number of MS Project Tasks: " & Str(tasks.Count))
        ' Unless set for the timeline, its rows come from the wizard's code field and its text
        ' from the wizard's symbol text field.
        If Len(codedpresentationtimelineCodeField & "") = 0 Then codedpresentationtimelineCodeField = CodeFieldforDynamicRollup
        If Len(codedpresentationtimelineSymbolTextField & "") = 0 Then codedpresentationtimelineSymbolTextField = FinishSymbolTextLine1

        objmilestones.setconnectorfilltostatus("on")

        bcanceltasks = False

        milestonerows = 0

        For Each objtask In tasks
            tasknumber = tasknumber + 1

            'this allows escape key to work
            checkforescapekey()

            'check to see if we actually have a task yet
            If objtask Is Nothing Then
            Else
                Actualfinish = objtask.Actualfinish

                'get the start and finish of a task
                maxfinishdate = CStr(objtask.start)
                latedate = objtask.Finish

                'get the baseline finish of a task(if any)
                baselinedate = objtask.baselinefinish

                'get the percent complete of a task
                completedpercent = CDbl(objtask.percentcomplete)

                'get the duration of a task
                duration = CInt(objtask.duration)

                'This allows us to dynamically rollup the symbols on each line
                CodeFieldforDynamicRollup = codedpresentationtimelineCodeField

                'get the actual finish date
                actualfinishdate = objtask.Actualfinish

                'get the unique id of the task
                oneuniqueid = ColumnValue(objtask, "uniqueid")

                'get the symbol type
                tasksymboltype = SmartStringToInt(ColumnValue(objtask, codedpresentationtimelineSymbologyTypeField), 1)
                ' Symbol types above 4 (and a field left empty) are drawn as type 1, a single finish symbol.
                If tasksymboltype > 4 Then tasksymboltype = 1

                fullcodetext = ColumnValue(objtask, codedpresentationtimelineCodeField)

                'get the symbol text
                symboltext = ColumnValue(objtask, codedpresentationtimelineSymbolTextField)

                'get the first five characters of the codefield
                codelen = 30
                ' With both lengths set to 30 the test is false, so the whole code text is used as
                ' the row key and the five-character branch is not taken.
                CompareCodeLength = 30
                If CompareCodeLength < codelen Then
                    codetext = Left(fullcodetext, 5)
                Else
                    codetext = fullcodetext
                End If

                matchcode = False

                'scan for the matching milestone row
                For x = 0 To milestonerows
                    ' Row slot 0 is never given a heading, so a non-empty code cannot match it and
                    ' real rows are numbered from 1. Example: the first task with code "A" finds
                    ' no match, which creates row 1 with heading "A", and a later task coded "a"
                    ' then matches row 1.
                    matchline = x

                    ' A task with an empty code field is not placed in any row and draws nothing.
                    If codetext = "" Then Exit For

                    ' compare the whole code or just the first 5 letters
                    putdebugmessage("comparing: " & LCase(codetext) & " and: " & LCase(colheader(x)))
                    If LCase(codetext) = LCase(colheader(x)) Then
                        matchcode = True
                        putdebugmessage("match")
                        Exit For
                    End If
                Next x

                If codetext <> "" Then
                    If matchcode = False Then
                        ' A new row grows every parallel array by one row, keeping one spare slot
                        ' past the new row number, and starts its symbol count at zero.
                        milestonerows = milestonerows + 1
                        putdebugmessage("Finished Scanning, number of milestones rows: " & Str(milestonerows))
                        ReDim Preserve colheader(milestonerows + 1)
                        ReDim Preserve xxdate(codedpresentationtimelinetotalmilestones, milestonerows + 1)
                        ReDim Preserve yydate(codedpresentationtimelinetotalmilestones, milestonerows + 1)
                        ReDim Preserve tuid(codedpresentationtimelinetotalmilestones, milestonerows + 1)
                        ReDim Preserve othersymbol(codedpresentationtimelinetotalmilestones, milestonerows + 1)
                        ReDim Preserve othercodetext(codedpresentationtimelinetotalmilestones, milestonerows + 1)
                        ReDim Preserve milestones(milestonerows + 1)
                        milestones(milestonerows) = 0

                        ShowSlips = 1

                        colheader(milestonerows) = codetext
                        symboltype = 4
                        matchline = milestonerows
                    End If

                    ' The count is stored as Short and held at 127: once a row has 127 symbols the
                    ' increment is undone and further tasks with that code are dropped.
                    milestones(matchline) = milestones(matchline) + 1

                    If milestones(matchline) > 127 Then
                        milestones(matchline) = milestones(matchline) - 1
                    Else
                        ' Slots are numbered from 1 by the row's count, so slot 0 of each row
                        ' stays empty, and the second pass reads slots 1 through the count.
                        xxx = milestones(matchline)
                        othercodetext(xxx, matchline) = symboltext
                        othersymbol(xxx, matchline) = tasksymboltype
                        tuid(xxx, matchline) = CStr(oneuniqueid)
                        ' The start date is stored under xxdate and the finish under yydate, and
                        ' the second pass reads them back in that order.
                        xxdate(xxx, matchline) = CStr(maxfinishdate)
                        yydate(xxx, matchline) = latedate

                        earliestdate = " "
                        If maxfinishdate < earliestdate Then earliestdate = maxfinishdate
                        If latedate > latestdate Then latestdate = latedate
                    End If
                End If
            End If
            ' Status is refreshed for every task, including ones skipped because they are Nothing
            ' or have no code.
            MPCWizFns.refreshstatusform("Scanning Project task: " & Str(tasknumber))
        Next objtask
        ' With no coded tasks nothing is drawn, but the column-width, lines-per-page and
        ' dependency-mode steps at Exit_Sub still run.
        If milestonerows = 0 Then GoTo Exit_Sub
        putdebugmessage("done scanning, ready to put out tasks, number of tasks: " & Str(milestonerows))
        x = UBound(colheader, 1)
        ' From here an error no longer ends the program; it runs handleerrors and Cleanup and then
        ' falls into Exit_Sub.
        On Error GoTo ErrorCleanup
        earliestdate = " "
        putdebugmessage("Setting the start and end dates earliest date is : " & VB6.Format(earliestdate, dateformatstring) & " latestdate is: " & VB6.Format(latestdate, dateformatstring))

        LinesPerPage = objmilestones.getlinesperpage()
        ' Lines per page is only changed when there are fewer rows than the current setting, and
        ' at least 3 lines are kept. Example: 2 rows with 40 lines per page sets it to 3, while 10
        ' rows leaves it at 40.
        If milestonerows < LinesPerPage Then
            If milestonerows < 3 Then LinesPerPage = 3
            objmilestones.setlinesperpage(LinesPerPage)
        End If
        ' A per-line symbol limit outside 5 to 250 is replaced by 20.
        If codedpresentationtimelinemilestonesperrow < 5 Or codedpresentationtimelinemilestonesperrow > 250 Then
            codedpresentationtimelinemilestonesperrow = 20
        End If
        line = 1
        ' Bounds start inverted, at project finish and project start, so the first symbol on a
        ' line pulls both of them to its own dates.
        mindate = CStr(objproject.ProjectFinish)
        maxdate = CStr(objproject.ProjectStart)

        For milerow = 1 To milestonerows
            nsymbolsperline = 0
            totalpercentmilestonescompleted = 0
            firsttaskdone = 1

            putdebugmessage("Putting out milestones row: " & Str(milerow) & " with " & CStr(milestones(milerow)) & " milestones")

            objmilestones.putcell(milerow, 1, colheader(milerow))

            symbolnumber = 1

            ' The title only replaces the code heading when it compares greater than a single
            ' space, so an empty or blank title keeps the code as the heading.
            tasktitle = gettasktitle(colheader(milerow))

            If tasktitle > " " Then
                objmilestones.putcell(milerow, 1, tasktitle)
            End If

            nmilestones = milestones(milerow)

            If nmilestones >= 1 Then

                For nmiles = 1 To nmilestones

                    If symboltype = 3 Then
                        symboltype = 4
                    Else
                        symboltype = 3
                    End If

                    ' Starts at 1 and is raised before use, so the values passed with the symbol
                    ' text run 2, 3, 4, 5, 6, 1, 2 and so on.
                    firsttaskdone = firsttaskdone + 1

                    If firsttaskdone > 6 Then firsttaskdone = 1
                    tasksymboltype = othersymbol(nmiles, milerow)
                    symboltext = othercodetext(nmiles, milerow)
                    uid = tuid(nmiles, milerow)
                    latedate = CStr(yydate(nmiles, milerow))
                    maxfinishdate = CStr(xxdate(nmiles, milerow))
                    numberstring = correctedstring(uid)

                    'keeps track of the earliest early start date and the
                    'latest late finish date
                    If DateDiff("d", CDate(latedate), CDate(maxdate)) < 0 Then maxdate = latedate
                    If DateDiff("d", CDate(maxfinishdate), CDate(mindate)) > 0 Then mindate = maxfinishdate

                    maxfinishdate = CStr(xxdate(nmiles, milerow))
                    latedate = CStr(yydate(nmiles, milerow))
                    ' A symbol type of 0 or below passes the earlier check but matches no case
                    ' here, so no symbol is added for that task and symbolnumber is not advanced.
                    Select Case tasksymboltype
                        Case 1

                            'keep track of the latest finish date
                            If CDate(latedate) > CDate(maxdate) Then maxdate = latedate

                            ' Str puts a leading space before a non-negative number, so a uid of
                            ' "42" gives " 42,finish". CDbl fails on a uid that is not numeric,
                            ' which sends control to ErrorCleanup.
                            symbolname = Str(CDbl(uid)) & "," & "finish"

                            putdebugmessage("draw finish date")
                            objmilestones.AddSymbol(line, VB6.Format(latedate, dateformatstring), 3, 1, 0, 0, 0, 0, 12, 0, "", "", "", symbolname)
                            symbolnumber = symbolnumber + 1

                        Case 2

                            symbolname = Str(CDbl(uid)) & "," & "start"

                            'keeps track of the earliest date
                            If CDate(maxfinishdate) < CDate(mindate) Then mindate = maxfinishdate

                            putdebugmessage("draw start date")
                            objmilestones.AddSymbol(line, VB6.Format(maxfinishdate, dateformatstring), 4, 1, 0, 0, 0, 0, 12, 0, "", "", "", symbolname)

                            symbolnumber = symbolnumber + 1

                        Case 3  'bar symbol connecting both dates

                            putdebugmessage("draw bar")
                            symbolname = Str(CDbl(uid)) & "," & "start"

                            ' This differs from case 4 only in passing symbolnumber + 2, instead
                            ' of 0, as the fifth argument of the start symbol.
                            objmilestones.AddSymbol(line, VB6.Format(maxfinishdate, dateformatstring), 1, 1, symbolnumber + 2, 0, 0, 0, 12, 0, "", "", "", symbolname)
                            symbolname = Str(CDbl(uid)) & "," & "finish"

                            objmilestones.AddSymbol(line, VB6.Format(latedate, dateformatstring), 1, 1, 0, 0, 0, 0, 12, 0, "", "", "", symbolname)
                            symbolnumber = symbolnumber + 2

                        Case 4

                            putdebugmessage("draw bar")
                            symbolname = Str(CDbl(uid)) & "," & "start"

                            objmilestones.AddSymbol(line, VB6.Format(maxfinishdate, dateformatstring), 1, 1, 0, 0, 0, 0, 12, 0, "", "", "", symbolname)

                            symbolname = Str(CDbl(uid)) & "," & "finish"

                            objmilestones.AddSymbol(line, VB6.Format(latedate, dateformatstring), 1, 1, 0, 0, 0, 0, 12, 0, "", "", "", symbolname)
                            symbolnumber = symbolnumber + 2

                    End Select

                    ' symbolnumber has already moved past the symbols just added, so symbolnumber
                    ' - 1 is the last of them. Example: a bar added at symbolnumber 1 takes
                    ' numbers 1 and 2, symbolnumber becomes 3, and the text goes to symbol 2.
                    PutOutSymbolText(line, symbolnumber - 1, symboltext, firsttaskdone)
                    If nmiles < nmilestones Then
                        ' Wrapping happens only while more symbols remain for the row. The full
                        ' line is closed with its own date span and sorted, the bounds are reset,
                        ' and the next symbol starts a new chart line at number 1.
                        If symbolnumber > codedpresentationtimelinemilestonesperrow And symbolnumber <> nmiles Then
                            objmilestones.AddSymbol(line, VB6.Format(mindate, dateformatstring), 9, 1, symbolnumber + 1, 0, 0, 0, 12, 0, "", "", "", symbolname)

                            objmilestones.AddSymbol(line, VB6.Format(maxdate, dateformatstring), 10, 1, 0, 0, 0, 0, 12, 0, "", "", "", symbolname)

                            objmilestones.sortsymbols(line)

                            mindate = CStr(objproject.ProjectFinish)
                            maxdate = CStr(objproject.ProjectStart)
                            line = line + 1
                            symbolnumber = 1
                        End If
                    End If
                Next nmiles

                where = SmartStringToInt(CStr(objmilestones.getcurrentpage()), 1)
                myNumberofPages = SmartStringToInt(CStr(objmilestones.getnumberofpages()), 1)
                ' Moves to the last page so that what follows works on the page where the newest
                ' lines went. The status message reports the page number read before any move.
                If where <> myNumberofPages Then
                    objmilestones.setcurrentpage(myNumberofPages)
                End If

                MPCWizFns.refreshstatusform("Generating Page: " & Str(where) & " Row: " & Str(milerow))

                ' The average is only formed when symbols were counted, which avoids a division by
                ' zero, and it is applied only when the average lies between 0 and 100.
                If nsymbolsperline > 0 Then
                    onepercompleted = totalpercentmilestonescompleted / nsymbolsperline
                    If onepercompleted >= 0 And onepercompleted <= 100 Then
                        objmilestones.setpercentcomplete(line, onepercompleted * 100)
                    End If
                End If
            End If

            ' Each row ends with type 9 and 10 symbols at the line's earliest and latest dates,
            ' sorted together with the others, before the next row starts on a fresh line with
            ' reset bounds.
            objmilestones.AddSymbol(line, VB6.Format(mindate, dateformatstring), 9, 1, symbolnumber + 2, 0, 0, 0, 12, 0, "", "", "", symbolname)

            objmilestones.AddSymbol(line, VB6.Format(maxdate, dateformatstring), 10, 1, 0, 0, 0, 0, 12, 0, "", "", "", symbolname)

            objmilestones.sortsymbols(line)

            line = line + 1
            symbolnumber = 0
            mindate = CStr(objproject.ProjectFinish)
            maxdate = CStr(objproject.ProjectStart)
        Next milerow

        ' A failure to set the chart dates is ignored: control jumps to necksection and then to
        ' the normal exit.
        On Error GoTo necksection
        objmilestones.setstartandenddates(VB6.Format(codedpresentationtimelinestartdate, dateformatstring), VB6.Format(codedpresentationtimelinefinishdate, dateformatstring))

necksection:
        GoTo Exit_Sub

' After cleanup, control runs on into Exit_Sub, so the final chart settings are applied on error
' as well.
ErrorCleanup:
        handleerrors()
        Cleanup()
        putdebugmessage("Exiting PutOutTaskscodedpresentationtimeline")

Exit_Sub:
        objmilestones.setcolumnwidth(1, 2)

        ' line is one past the last line used, so lines per page shrinks to fit. Example: 3 rows
        ' with no wrapping leave line at 4, and a setting of 40 becomes 4.
        currentlinesperpage = objmilestones.getlinesperpage()
        If currentlinesperpage > line Then
            objmilestones.setlinesperpage(line)
        End If

        On Error GoTo ErrorCleanup
        ' Labels this step in errortext so that a failure here can be traced through ErrorCleanup.
        errortext = "DynRollup setmiscp depmode"
        objmilestones.SetMiscProperty("DependencyMode", 0)
        Exit Sub

ErrorHandler:
        ' Only errors from the scan pass come here; after the message, Endprogram runs and End
        ' stops the whole application.
        objmilestones.DisplayMessageBox(" An error was encountered.  Please check to make sure the project file is coded correctly.")
        Endprogram()
        End

    End Sub
End Module
