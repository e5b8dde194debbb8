' Builds a rolled-up milestone chart on objmilestones from the MS Project tasks collection,
' putting tasks whose code-field prefix matches, ignoring case, into one group each. The first
' part configures columns and toolbox symbols. It then scans the tasks and stores, for each group,
' arrays of finish, baseline finish, actual finish, unique id, symbol text, duration and progress.
' It also keeps each group's earliest baseline start and latest baseline finish. The second part
' writes the rows: with finishdatesonly each grouped task gets its own shaded line with one finish
' symbol, otherwise each group gets one line with an optional baseline bar, slip symbols per task
' and a duration-weighted percent complete. Group slot 0 is never filled, so groups run
' 1..numberofmilestones, and errors end the program through one of two handlers.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms.ToolBar
Imports System.Windows.Forms
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Module MPCCodedSummary
    ''' <summary>
    ''' finishdatesonly picks the layout: True gives one chart line per grouped task showing only
    ''' its finish, with a shade per group. False gives one line per group with baseline and slip
    ''' symbols. Reads the tasks collection and the configured field settings, and writes only to
    ''' objmilestones.
    ''' </summary>
    Public Sub PutOutTasksdynamicrollup(ByVal finishdatesonly As Boolean)
        'This is a modified output subroutine that puts out the tasks in the order they are organized in MS Project.
        Dim lineshadecolor As Integer
        Dim Slearlystart() As String
        Dim indexer() As Short
        Dim lowstart() As String
        Dim string6 As String
        Dim matchup() As String
        Dim milebaselinefinish(,) As String
        Dim milebaselinestart(,) As String
        Dim slbaselinefinish() As String
        Dim slbaselineuid() As String
        Dim slcode() As String
        Dim slfinish() As String
        Dim actualfinished As Boolean
        Dim finishincontributor As Boolean
        Dim origuniqueid As String
        Dim totalinitialcount As Integer
        Dim y As Integer
        Dim pagenumber As Integer
        Dim progress(,) As Double
        Dim taskduration As Integer
        Dim mileduration(,) As Integer
        Dim earliestdateall As String
        Dim tfinishdate As String
        Dim latestdateall As String
        Dim numberofmilestones As Integer
        ' Fixes the first dimension of every two-dimensional per-task array; the cap of 127
        ' entries per group at writemilesindx keeps indexes inside it.
        Dim maxtasksallowed As Integer = 200
        Dim milestoneindex As Integer
        Dim cellindexer As Integer
        Dim tpc As Double
        Dim m As Integer
        Dim pagecount As Integer
        Dim obcwp As Double
        Dim arraynumber As Integer
        Dim tstartdate As String
        Dim correcteduid As String
        Dim tempcolor As Integer
        Dim cocode(,) As String
        Dim mtext As Integer
        Dim symboltextcode As String
        Dim totalprogress As Double
        Dim totalduration As Integer
        Dim mtask As Object
        Dim tcolor As Integer
        ' Every per-group array starts with only slot 0. New groups grow them together, so one
        ' index addresses the same group in all of them.
        ReDim Preserve matchup(0)
        ReDim Preserve lowstart(0)
        ReDim Preserve Slearlystart(0)
        ' Two-dimensional arrays are indexed (entry within group, group). The group is the last
        ' dimension because it is the only one ReDim Preserve can resize.
        Dim lowfin(maxtasksallowed, 0) As String
        ReDim milebaselinestart(maxtasksallowed, 0)
        Dim milebcwp(maxtasksallowed, 0) As Double
        ReDim mileduration(maxtasksallowed, 0)
        ReDim progress(maxtasksallowed, 0)
        ReDim slcode(0)
        ReDim milebaselinefinish(maxtasksallowed, 0)
        Dim milestonedate(maxtasksallowed, 0) As String
        ReDim slbaselineuid(0)
        ReDim slfinish(0)
        ReDim slbaselinefinish(0)
        ReDim cocode(maxtasksallowed, 0)
        ReDim Preserve indexer(0)
        arraynumber = 0
        fnname = "PutOutTasksdynamicrollup"
        ' Until the output phase switches handlers, any runtime error, including CDate failing on
        ' a baseline text, lands at CatchError, which shows a message and ends the program.
        On Error GoTo CatchError
        ' Seeded with the project dates and widened during the scan; the output phase prints them
        ' only in a debug message.
        earliestdateall = MPCcyvovexmain.projectstartdate
        latestdateall = MPCcyvovexmain.projectfinishdate
        msgstringsub = " PutOutTasksdynamicrollup-1"
        bDebugMessages = True
        bDebugMessages = False
        objmilestones.setmiscproperty("IncludeShadingOnPrintsMetafiles", 1)
        putdebugmessage("Entering Dynamic Rollup Function")
        objmilestones.setmiscproperty("ShowPageNumber", 0)
        objmilestones.ResetEscapeKey()
        msgstringsub = " PutOutTasksdynamicrollup-2"
        ' Dependency handling is switched off for the build; DependencyMode is set back to 0 again
        ' at exitoutput.
        objmilestones.setautomationdependencymode("off")
        objmilestones.setmiscproperty("DependencyMode", 0)
        objmilestones.setmiscproperty("UseOutlineLevelAttributes", 0)

        putdebugmessage("Number of MS Project Tasks: " & Str(tasks.Count))
        objmilestones.setconnectorfilltostatus("on")
        msgstringsub = " PutOutTasksdynamicrollup-3"
        ' Column 11 becomes the percent-complete column with a "%" heading. setpercentcomplete
        ' fills it per row, and the property is reapplied after all rows are written.
        objmilestones.setcolumnproperty(11, "SmartColumn", "PercentComplete")
        objmilestones.setcolumnproperty(11, "ColumnHeadingLine1", "%")

        msgstringsub = " PutOutTasksdynamicrollup-4"
        objmilestones.settoolboxsymbolproperty(1, "Special", "Normal")
        objmilestones.settoolboxsymbolproperty(2, "Special", "Normal")
        'Assign Additional Symbols
        For x = 3 To 14
            objmilestones.settoolboxsymbolproperty(x, "Special", "Comment")
        Next x
        objmilestones.setlegendheight(0.7)
        bcanceltasks = False
        numberofmilestones = 0
        tagthescheduledynamicrollup()

        msgstringsub = " PutOutTasksdynamicrollup-5"
        objmilestones.setfontstyle(2, 0, 8)
        objmilestones.settoolboxproperty("Combo", 7)

        For x = 1 To 16
            objmilestones.settoolboxsymbolproperty(x, "TextBack", "Transparent")
            objmilestones.settoolboxsymbolproperty(x, "DateBack", "Transparent")
        Next x

        ' First pass: each non-Nothing task is assigned to a group by its code prefix and its
        ' values are stored; nothing is drawn yet. arraynumber numbers the tasks for status and
        ' error text.
        For Each mtask In tasks
            arraynumber = arraynumber + 1
            msgstringsub = " PutOutTasksdynamicrollup-6, task: " & Str(arraynumber)
            checkforescapekey()
            If mtask Is Nothing Then GoTo dontwritemilestones
            Actualfinish = mtask.Actualfinish

            msgstringsub = " PutOutTasksdynamicrollup-7, task: " & Str(arraynumber)
            tstartdate = mtask.start
            tfinishdate = mtask.Finish
            ' baselinedate and baselinefinishdate both hold the baseline finish. baselinedate is
            ' stored in milebaselinestart and is later read back as the comparison date bfinish.
            baselinedate = mtask.baselinefinish
            obcwp = mtask.percentcomplete
            taskduration = mtask.duration
            baselinestartdate = mtask.baselinestart

            msgstringsub = " PutOutTasksdynamicrollup-8, task: " & Str(arraynumber)
            baselinefinishdate = mtask.baselinefinish
            actualfinishdate = mtask.Actualfinish

            ' The unique id, the grouping code and the symbol text all come from configurable
            ' columns read through ColumnValue.
            oneuniqueid = ColumnValue(mtask, UniqueIdForDynamicRollup)
            msgstringsub = " PutOutTasksdynamicrollup-9, task: " & Str(arraynumber)
            fullcodetext = ColumnValue(mtask, CodeFieldforDynamicRollup)
            symboltextcode = ColumnValue(mtask, FinishSymbolTextLine1Field)
            ' A compare length outside 3..20 is reset to 5. Example: with 5, the code "ABCDE-17"
            ' groups as "ABCDE", while "XYZ" is used whole because it is not longer than the
            ' limit.
            If CompareCodeLength < 3 Or CompareCodeLength > 20 Then CompareCodeLength = 5
            codelen = Len(fullcodetext)
            If CompareCodeLength < codelen Then
                codetext = Microsoft.VisualBasic.Left(fullcodetext, CompareCodeLength)
            Else
                codetext = fullcodetext
            End If
            finishincontributor = False
            msgstringsub = " PutOutTasksdynamicrollup-10, task: " & Str(arraynumber)
            ' Linear, case-insensitive search of the groups found so far, starting at slot 0,
            ' which never matches because empty codes leave before any comparison. A match jumps
            ' to writemilesindx with matchline set to that group.
            For x = 0 To numberofmilestones
                matchline = x
                ' A task with an empty code is skipped entirely and appears on no row; the loop
                ' always runs at least once, so this check is always reached.
                If codetext = "" Then GoTo dontwritemilestones
                putdebugmessage("comparing: " & LCase(codetext) & " and: " & LCase(matchup(x)))
                If LCase(codetext) = LCase(matchup(x)) Then
                    finishincontributor = True
                    putdebugmessage("match")
                    GoTo writemilesindx
                End If
            Next
            ' No match: a new group is appended at index numberofmilestones, and every per-group
            ' array is grown to one slot past it so all arrays stay the same length.
            numberofmilestones = numberofmilestones + 1
            msgstringsub = " PutOutTasksdynamicrollup-11, task: " & Str(arraynumber)
            putdebugmessage("Finished Scanning, number of milestones rows: " & Str(numberofmilestones))
            ReDim Preserve slfinish(numberofmilestones + 1), slbaselineuid(numberofmilestones + 1), matchup(numberofmilestones + 1), lowstart(numberofmilestones + 1), Slearlystart(numberofmilestones + 1)
            ReDim Preserve lowfin(maxtasksallowed, numberofmilestones + 1), milebaselinestart(maxtasksallowed, numberofmilestones + 1), milebcwp(maxtasksallowed, numberofmilestones + 1), mileduration(maxtasksallowed, numberofmilestones + 1), progress(maxtasksallowed, numberofmilestones + 1), milebaselinefinish(maxtasksallowed, numberofmilestones + 1)
            ReDim Preserve milestonedate(maxtasksallowed, numberofmilestones + 1), slcode(numberofmilestones + 1), slbaselinefinish(numberofmilestones + 1), cocode(maxtasksallowed, numberofmilestones + 1)
            ReDim Preserve indexer(numberofmilestones + 1)
            indexer(numberofmilestones) = 0
            ' showslips is set to 1 whenever a group is created, so once output runs the slip
            ' classes below are not overridden.
            showslips = 1
            matchup(numberofmilestones) = codetext
            matchline = numberofmilestones
writemilesindx:
            ' indexer counts entries per group, and the new entry is stored at that count, so
            ' entries occupy 1..count. Past 127 the increment is undone and the task's values are
            ' dropped; for example, the 128th task of a group leaves the count at 127.
            indexer(matchline) += 1
            If indexer(matchline) > 127 Then
                indexer(matchline) -= 1
            Else
                msgstringsub = " PutOutTasksdynamicrollup-12, task: " & Str(arraynumber)
                xxx = indexer(matchline)
                ' Per-entry storage: lowfin holds the finish, milebaselinestart the baseline
                ' finish, milebaselinefinish the actual finish, milestonedate the unique id and
                ' cocode the symbol text. The output pass reads each array back with these
                ' meanings.
                lowfin(xxx, matchline) = tfinishdate
                milebaselinestart(xxx, matchline) = baselinedate
                cocode(xxx, matchline) = symboltextcode
                milebaselinefinish(xxx, matchline) = actualfinishdate
                milestonedate(xxx, matchline) = oneuniqueid

                ' ComputeDays3 gives the duration in days. progress is the completed part in days,
                ' e.g. 10 days at 40 percent gives 4, and the output sums these for a weighted
                ' percent complete.
                durationdays = ComputeDays3(taskduration, 1, 2)

                mileduration(xxx, matchline) = CStr(durationdays)
                milebcwp(xxx, matchline) = obcwp
                progress(xxx, matchline) = durationdays * (obcwp / 100)
                ' lowstart and Slearlystart keep the smallest start and the largest finish seen
                ' for the group, compared as strings.
                If tstartdate < lowstart(matchline) Then lowstart(matchline) = tstartdate

                msgstringsub = " PutOutTasksdynamicrollup-13, task: " & Str(arraynumber)
                If tfinishdate > Slearlystart(matchline) Then Slearlystart(matchline) = tfinishdate
                If tstartdate < earliestdateall Then earliestdateall = tstartdate
                If tfinishdate > latestdateall Then latestdateall = tfinishdate
                ' slcode and slfinish hold the group's earliest baseline start and the unique id
                ' of the task that has it. An empty or "na" holder takes whatever value comes
                ' next, even one that is itself empty or "na".
                If slcode(matchline) = (vbNullString) Or LCase(slcode(matchline)) = "na" Then
                    slcode(matchline) = baselinestartdate
                    slfinish(matchline) = oneuniqueid
                Else
                    ' Later values replace it only when present and earlier by CDate; text that
                    ' CDate cannot parse raises an error that goes to CatchError.
                    If Not baselinestartdate = (vbNullString) AndAlso Not LCase(baselinestartdate) = "na" AndAlso CDate(baselinestartdate) < CDate(slcode(matchline)) Then
                        slcode(matchline) = baselinestartdate
                        slfinish(matchline) = oneuniqueid
                        If baselinestartdate < earliestdateall Then earliestdateall = baselinestartdate
                    End If
                End If
                ' Same pattern for the latest baseline finish and its unique id in
                ' slbaselinefinish and slbaselineuid; a later baseline finish also widens
                ' latestdateall.
                If slbaselinefinish(matchline) = (vbNullString) Or LCase(slbaselinefinish(matchline)) = "na" Then
                    slbaselinefinish(matchline) = baselinefinishdate
                    slbaselineuid(matchline) = oneuniqueid
                Else
                    If Not baselinefinishdate = (vbNullString) AndAlso Not LCase(baselinefinishdate) = "na" AndAlso CDate(baselinefinishdate) > CDate(slbaselinefinish(matchline)) Then
                        slbaselinefinish(matchline) = baselinefinishdate
                        slbaselineuid(matchline) = oneuniqueid
                        If baselinefinishdate > latestdateall Then
                            latestdateall = baselinefinishdate
                        End If
                    End If
                End If
            End If
dontwritemilestones:
            msgstringsub = " PutOutTasksdynamicrollup-14, task: " & Str(arraynumber)
            refreshstatusform("Scanning Project task: " & Str(arraynumber))
        Next mtask
        ' Output runs only when at least one group exists; otherwise no rows or date range are
        ' written, and only DependencyMode is reset at exitoutput.
        If numberofmilestones <> 0 Then
            putdebugmessage("done scanning, ready to put out tasks, number of tasks: " & Str(numberofmilestones))
            x = UBound(matchup)
            ' From here, errors go to batcherror, which calls handleerrors and then stops the
            ' program with End.
            On Error GoTo batcherror
            msgstringsub = " PutOutTasksdynamicrollup-15, task: " & Str(arraynumber)
            putdebugmessage("Setting the start and end dates earliest date is : " & VB6.Format(earliestdateall, dateformatstring) _
            & " latestdate is: " & VB6.Format(latestdateall, dateformatstring))
            LinesPerPage = objmilestones.getlinesperpage
            ' Lines per page changes only when there are fewer than 3 groups, and is then raised
            ' to 3. For example, 2 groups on a 10-line page set it to 3, while 5 groups keep 10.
            If numberofmilestones < LinesPerPage Then
                If numberofmilestones < 3 Then LinesPerPage = 3
                objmilestones.setlinesperpage(LinesPerPage)
            End If
            ' cellindexer is the next free chart line in the finishdatesonly layout, where lines
            ' no longer match group numbers; totalinitialcount cycles 1..4 to pick each group's
            ' shade.
            cellindexer = 1
            totalinitialcount = 1
            For m = 1 To numberofmilestones
                totalduration = 0
                totalprogress = 0
                Const comma As String = ","
                putdebugmessage("Putting out milestones row: " & Str(m) & " with " & Str(indexer(m)) & " milestones")
                msgstringsub = " PutOutTasksdynamicrollup-16, task: " & Str(m)
                If finishdatesonly = False Then
                    ' The group code is written first and then replaced by the task title below
                    ' when gettasktitle returns one.
                    objmilestones.putcell(m, 1, matchup(m))
                End If
                y = m
                symbolnumber = 0
                tasktitle = gettasktitle(matchup(m))
                If finishdatesonly = True Then
                    nmilestones = indexer(m)
                    ' Comparing with a single space treats an empty title as missing, so the line
                    ' falls back to the group code.
                    If tasktitle > " " Then
                        objmilestones.putcell(cellindexer, 1, tasktitle)
                    Else
                        objmilestones.putcell(cellindexer, 1, matchup(m))
                    End If
                    ' Each grouped task gets its own line with one type 4 symbol at its finish and
                    ' the group's shade on shade slots 0 to 2.
                    For nmiles = 1 To nmilestones
                        symboltextcode = cocode(nmiles, m)
                        objmilestones.AddSymbol(cellindexer, VB6.Format(lowfin(nmiles, m), dateformatstring), 4, 0, 0, 0, 0, 0, 12, 0, symboltextcode, "", string6)
                        Select Case totalinitialcount - 1
                            Case 0
                                lineshadecolor = RGB(255, 255, 255)
                            Case 1
                                lineshadecolor = RGB(255, 255, 153)
                            Case 2
                                lineshadecolor = RGB(153, 204, 255)
                            Case 3
                                lineshadecolor = RGB(174, 255, 136)
                        End Select
                        objmilestones.settasklineshade(cellindexer, 0, lineshadecolor)
                        objmilestones.settasklineshade(cellindexer, 1, lineshadecolor)
                        objmilestones.settasklineshade(cellindexer, 2, lineshadecolor)

                        ' Only the last line of a group gets black grid lines, which marks where
                        ' each group ends.
                        If nmiles = nmilestones Then
                            objmilestones.settasklinegrid(cellindexer, 0, RGB(0, 0, 0), 0)
                            objmilestones.settasklinegrid(cellindexer, 1, RGB(0, 0, 0), 0)
                            objmilestones.settasklinegrid(cellindexer, 2, RGB(0, 0, 0), 0)
                        End If
                        cellindexer = cellindexer + 1
                    Next
                    totalinitialcount += 1
                    If totalinitialcount > 4 Then totalinitialcount = 1
                Else
                    'write out the task name:
                    If tasktitle > " " Then
                        objmilestones.putcell(m, 1, tasktitle)
                    End If
                    'write out baselinebar if field present
                    If Not LCase(slcode(m)) = "na" And Not LCase(slbaselinefinish(m)) = "na" Then
                        If Not slcode(m) = (vbNullString) And Not slbaselinefinish(m) = (vbNullString) Then
                            uid = slfinish(m)
                            correcteduid = correctedstring(uid)
                            origuniqueid = uid
                            putdebugmessage("draw baseline bar")
                            ' Symbol tags have the form "<corrected uid>,<role>", and the same
                            ' string is passed to setsymbolcolor and setsymboldateshow for that
                            ' symbol.
                            string6 = Trim(correcteduid & comma & "baselinestart")
                            objmilestones.AddSymbol(m, VB6.Format(slcode(m), dateformatstring), 1, 1, symbolnumber + 2, 0, 0, 0, 12, 0, "", "", "", string6)
                            symbolnumber = symbolnumber + 1
                            uid = slbaselineuid(m)
                            msgstringsub = " PutOutTasksdynamicrollup-17, task: " & Str(m)
                            correcteduid = correctedstring(uid)
                            string6 = Trim(correcteduid & comma & "baselinefinish")
                            objmilestones.AddSymbol(m, VB6.Format(slbaselinefinish(m), dateformatstring), 2, 0, 0, 0, 0, 0, 12, 0, "", "", "", string6)
                            symbolnumber = symbolnumber + 1
                        End If
                    End If
                    msgstringsub = " PutOutTasksdynamicrollup-18, task: " & Str(m)
                    nmilestones = indexer(m)
                    ' Per-task symbols for the group's line. totalduration and totalprogress
                    ' accumulate here for the line's percent complete.
                    If nmilestones >= 1 Then
                        ' tempcolor steps through matching colours 1..17 for baseline/finish pairs
                        ' when usematchingcolors is 1, and restarts at 1 on each line.
                        tempcolor = 1
                        For nmiles = 1 To nmilestones
                            milestoneindex = nmiles
                            actualfinished = False
                            totalduration = totalduration + mileduration(nmiles, m)
                            totalprogress = totalprogress + progress(nmiles, m)
                            mdate = lowfin(nmiles, m)
                            bfinish = milebaselinestart(nmiles, m)
                            afinish = milebaselinefinish(nmiles, m)
                            symboltextcode = cocode(nmiles, m)
                            If Not afinish = (vbNullString) And Not LCase(afinish) = "na" Then
                                actualfinished = True
                            End If

                            tcolor = 0

                            ' Slip class: 1 when the finish text equals the baseline text, 4 when
                            ' there is no baseline, 2 when the finish is earlier by CDate, 3 when
                            ' later. Dates equal by CDate but written differently pass none of
                            ' these tests, so tcolor stays 0 and no Case draws a symbol.
                            If bfinish = mdate Then
                                tcolor = 1
                            ElseIf bfinish = vbNullString Or LCase(bfinish) = "na" Then
                                tcolor = 4
                            ElseIf CDate(mdate) < CDate(bfinish) Then
                                tcolor = 2
                            ElseIf CDate(mdate) > CDate(bfinish) Then
                                tcolor = 3
                            End If

                            uid = milestonedate(nmiles, m)
                            correcteduid = correctedstring(uid)
                            If showslips = 0 Then tcolor = 4
                            Select Case tcolor
                                ' On time: one symbol, type 7 while unfinished, or type 8 coloured
                                ' black once an actual finish exists.
                                Case 1
                                    msgstringsub = " PutOutTasksdynamicrollup-19a, task: " & Str(m)
                                    'draw single milestone:
                                    putdebugmessage("draw single milestone " & symboltextcode)
                                    If afinish = (vbNullString) Or LCase(afinish) = "na" Then
                                        string6 = Trim(correcteduid & comma & "finish")
                                        objmilestones.AddSymbol(m, VB6.Format(mdate, dateformatstring), 7, 2, 0, 0, 0, 0, 12, 0, symboltextcode, "", "", string6)
                                    Else
                                        string6 = Trim(correcteduid & comma & "finish")
                                        msgstringsub = ""
                                        objmilestones.AddSymbol(m, VB6.Format(mdate, dateformatstring), 8, 2, 0, 0, 0, 0, 12, 0, symboltextcode, "", "", string6)
                                        mtext = objmilestones.getnumberofsymbolsinline(m)
                                        setsymbolcolor(m, string6, RGB(0, 0, 0))
                                    End If
                                    setsymboldateshow(m, string6)
                                    symbolnumber = symbolnumber + 1

                                Case 2
                                    'early and late finish dates, main symbol, baseline symbol, match-no match
                                    msgstringsub = " PutOutTasksdynamicrollup-19b, task: " & Str(m)
                                    ' Unfinished early task: finish symbol type 5 and baseline
                                    ' symbol type 6 share colour tempcolor, which wraps from 17
                                    ' back to 1 before use; symbolnumber advances by 2 for the
                                    ' pair.
                                    If afinish = (vbNullString) Or LCase(afinish) = "na" Then
                                        If usematchingcolors = 1 AndAlso tempcolor > 17 Then tempcolor = 1
                                        string6 = Trim(correcteduid & comma & "finish")
                                        objmilestones.AddSymbol(m, VB6.Format(mdate, dateformatstring), 5, 3, symbolnumber + 2, 0, 0, 0, 12, 0, symboltextcode, "", "", string6)
                                        If usematchingcolors = 1 Then
                                            setsymbolcolor(m, string6, getrgbcolor((tempcolor)))
                                        End If
                                        setsymboldateshow(m, string6)

                                        If bfinish <> "NA" Then
                                            string6 = Trim(correcteduid & comma & "baselinefinish")
                                            objmilestones.AddSymbol(m, VB6.Format(bfinish, dateformatstring), 6, 0, 0, 0, 0, 0, 12, 0, "", "", "", string6)
                                            If usematchingcolors = 1 Then
                                                setsymbolcolor(m, string6, getrgbcolor(tempcolor))
                                            End If
                                            If usematchingcolors = 1 Then tempcolor = tempcolor + 1

                                            symbolnumber = symbolnumber + 2
                                        Else
                                            symbolnumber = symbolnumber + 1
                                        End If
                                    Else
                                        ' Finished early task: the same pair, but both symbols use
                                        ' colour 18 and tempcolor does not advance.
                                        msgstringsub = " PutOutTasksdynamicrollup-19c, task: " & Str(m)
                                        string6 = Trim(correcteduid & comma & "finish")
                                        msgstringsub = " PutOutTasksdynamicrollup-19c1, task: " & Str(m)
                                        objmilestones.AddSymbol(m, VB6.Format(mdate, dateformatstring), 5, 3, symbolnumber + 2, 0, 0, 0, 12, 0, symboltextcode, "", "", string6)
                                        msgstringsub = " PutOutTasksdynamicrollup-19c2, task: " & Str(m)
                                        setsymboldateshow(m, string6)
                                        msgstringsub = " PutOutTasksdynamicrollup-19c3, task: " & Str(m)
                                        setsymbolcolor(m, string6, getrgbcolor(18))
                                        string6 = Trim(correcteduid & comma & "baselinefinish")
                                        msgstringsub = " PutOutTasksdynamicrollup-19c4, task: " & Str(m)
                                        If bfinish <> "NA" Then
                                            objmilestones.AddSymbol(m, VB6.Format(bfinish, dateformatstring), 6, 0, 0, 0, 0, 0, 12, 0, "", "", "", string6)
                                            msgstringsub = " PutOutTasksdynamicrollup-19c5, task: " & Str(m)
                                            setsymbolcolor(m, string6, getrgbcolor(18))
                                            symbolnumber = symbolnumber + 2
                                        Else
                                            symbolnumber = symbolnumber + 1
                                        End If
                                    End If


                                Case 3
                                    msgstringsub = " PutOutTasksdynamicrollup-19d, task: " & Str(m)
                                    'baseline first symbol, late finish second symbol
                                    If afinish = (vbNullString) Or LCase(afinish) = "na" Then
                                        ' Unfinished late task: baseline symbol type 3 is added
                                        ' before finish symbol type 4, both in the current
                                        ' matching colour. Finished late tasks below use colour 18
                                        ' for both.
                                        If usematchingcolors = 1 AndAlso tempcolor > 17 Then tempcolor = 1
                                        string6 = Trim(correcteduid & comma & "baselinefinish")
                                        objmilestones.AddSymbol(m, VB6.Format(bfinish, dateformatstring), 3, 2, symbolnumber + 2, 0, 0, 0, 12, 0, "", "", "", string6)
                                        If usematchingcolors = 1 Then
                                            setsymbolcolor(m, string6, getrgbcolor(tempcolor))
                                        End If
                                        string6 = Trim(correcteduid & comma & "finish")
                                        objmilestones.AddSymbol(m, VB6.Format(mdate, dateformatstring), 4, 0, 0, 0, 0, 0, 12, 0, symboltextcode, "", "", string6)
                                        If usematchingcolors = 1 Then
                                            setsymbolcolor(m, string6, getrgbcolor(tempcolor))
                                        End If
                                        If usematchingcolors = 1 Then tempcolor = tempcolor + 1
                                        setsymboldateshow(m, string6)
                                        symbolnumber = symbolnumber + 2
                                    Else
                                        msgstringsub = " PutOutTasksdynamicrollup-19e, task: " & Str(m)
                                        string6 = Trim(correcteduid & comma & "baselinefinish")
                                        objmilestones.AddSymbol(m, VB6.Format(bfinish, dateformatstring), 3, 2, symbolnumber + 2, 0, 0, 0, 12, 0, "", "", "", string6)
                                        setsymbolcolor(m, string6, getrgbcolor(18))
                                        string6 = Trim(correcteduid & comma & "finish")
                                        objmilestones.AddSymbol(m, VB6.Format(mdate, dateformatstring), 4, 0, 0, 0, 0, 0, 12, 0, symboltextcode, "", "", string6)
                                        setsymbolcolor(m, string6, getrgbcolor(18))
                                        setsymboldateshow(m, string6)
                                        symbolnumber = symbolnumber + 2
                                    End If

                                ' No baseline: a single finish symbol, type 9 while unfinished, or
                                ' type 4 in colour 18 once finished.
                                Case 4
                                    msgstringsub = " PutOutTasksdynamicrollup-19f, task: " & Str(m)
                                    putdebugmessage("no baseline" & symboltextcode)
                                    string6 = Trim(correcteduid & comma & "finish")
                                    If afinish = (vbNullString) Or LCase(afinish) = "na" Then
                                        objmilestones.AddSymbol(m, VB6.Format(mdate, dateformatstring), 9, 0, 0, 0, 0, 0, 12, 0, symboltextcode, "", "", string6)
                                    Else
                                        objmilestones.AddSymbol(m, VB6.Format(mdate, dateformatstring), 4, 0, 0, 0, 0, 0, 12, 0, symboltextcode, "", "", string6)
                                        setsymbolcolor(m, string6, getrgbcolor(18))
                                    End If
                                    setsymboldateshow(m, string6)
                                    symbolnumber = symbolnumber + 1
                            End Select
                        Next nmiles
                        msgstringsub = " PutOutTasksdynamicrollup-20, task: " & Str(m)
                        objmilestones.sortsymbols(m)
                        ' When adding rows has gone past the current page, the chart is moved to
                        ' the last page before the status text is shown.
                        pagenumber = objmilestones.getcurrentpage
                        pagecount = objmilestones.getnumberofpages
                        If pagenumber <> pagecount Then
                            objmilestones.setcurrentpage(pagecount)
                        End If
                        refreshstatusform("Generating Page: " & Str(pagenumber) & " Row: " & Str(m))
                        ' Percent complete is weighted by duration. Durations of 10 and 30 days at
                        ' 50 and 100 percent give (5 + 30) / 40 = 0.875, written as 87.5. A zero
                        ' total duration or a ratio outside 0..1 writes nothing.
                        If totalduration > 0 Then
                            tpc = totalprogress / totalduration
                            If tpc >= 0 And tpc <= 1 Then
                                objmilestones.setpercentcomplete(m, tpc * 100)
                            End If
                        End If
                    End If
                    objmilestones.sortsymbols(m)
                End If

            Next m
            ' The chart range is taken from the project start and finish dates of MPCcyvovexmain.
            objmilestones.setstartandenddates(VB6.Format(MPCcyvovexmain.ProjectStartDate, dateformatstring), VB6.Format(MPCcyvovexmain.projectfinishdate, dateformatstring))
            objmilestones.setcolumnproperty(11, "SmartColumn", "PercentComplete")
        End If

        GoTo exitoutput
' Output-phase handler: handleerrors runs, then End stops the program.
batcherror:
        handleerrors()
        End
        putdebugmessage("Exiting Dynamic Rollup Function")
' Normal exit: DependencyMode is put back to 0, with batcherror still handling any error from that
' call.
exitoutput:
        On Error GoTo batcherror
        errortext = "DynRollup setmiscp depmode"
        objmilestones.setmiscproperty("DependencyMode", 0)

        Exit Sub


' Scan-phase handler: shows a general message about the project's coding, then ends the program
' through Endprogram.
CatchError: objmilestones.DisplayMessageBox(" An error was encountered.  Please check to make sure the project file is coded correctly.")
        Endprogram()
    End Sub

End Module
