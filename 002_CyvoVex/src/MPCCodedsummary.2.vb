' Builds the row data for coded-summary charts from Microsoft Project tasks. Each task's code
' field, cut to a set length, picks the row (section) the task lands in. The task's dates, column
' values, symbol texts and progress are then stored in shared arrays indexed by row and by
' position within that row. Rows from the predefined code table come first, in table order, when
' Project's Find reports a task carrying that code; any other code adds a new row in the order
' first met. Each row keeps its earliest start, latest finish, earliest finish and, for summary
' bars or dynamic rollup, its baseline range, while two locals track the range over all tasks.
' Once every task is scanned, a template-specific routine draws the rows and RecomputeDateRanges
' runs; XML input and the outlined template are handed off before any scanning.
Imports Microsoft.Office.Interop

Partial Module MPCCodedsummary
    ''' <summary>
    ''' Reads module-level state set elsewhere (tasks, ptemplatename, the coded tables, column and
    ''' symbol settings) and fills the module arrays that the template routines read; Listmax ends
    ''' as the row count and Numberofmilestones(row) as the number of entries in each row.
    ''' </summary>
    Public Sub PutOutTasksCoded()
        Dim f As Boolean
        Dim Earliestfinishdate As String
        Dim Latestenddate As String
        ' One flag per predefined code slot, set when Project finds a task with that code; slots 1
        ' to 30 are used.
        Dim codedmatch(36) As Boolean
        Dim columnvalue As String
        Dim baselineFinishdate As String
        Dim taskk As MSProject.Task
        Dim Listmax2 As Integer
        Dim megamax As Integer
        Dim ttx As Integer
        Dim Barstart As String
        Dim barfinish As String
        Dim hidden As Integer
        Dim durationvalue As Integer
        Dim k As Integer

        ' Holds one task's column values in slots 1 to 20 until the task's row is known; a slot is
        ' written only for columns with a tag, and nothing is cleared between tasks.
        Dim myarray(0 To 22) As String
        FNname = "PutOutTasksCoded"
        Logthis("1", "PutOutTasksCoded")
        Dim baselinestartdate As String
        Dim actualfinish As String
        Dim Currentuniqueid As String
        Dim sFinishSymbolText1 As String
        Dim sFinishSymbolText2 As String
        Dim sFinishSymbolText3 As String
        Dim sStartSymbolText1 As String
        Dim sStartSymbolText2 As String
        Dim sStartSymbolText3 As String
        Dim sStartSymbolNote As String
        Dim FinishSymbolNoteText As String

        Earliestfinishdate = ""
        Latestenddate = ""

        ' An XML file has no Project session; its twin reads the file's tasks.
        If bIsFileXML Then
            PutOutTasksCodedXML()
            Exit Sub
        End If

        ' With no task list given, the tasks selected in the active Project view are scanned.
        If tasks Is Nothing Then
            tasks = objproject.Application.ActiveSelection.Tasks
        End If

        ' The outlined template builds its own rows, so it skips the scan below after resetting
        ' the current date.
        If ptemplatename = "codedoutlined" Then
            objmilestones.setcurrentdate("reset")
            PutOutTasksCodedOutlined()
            Exit Sub
        End If

        With objmilestones
            ' try to set the current date to the project status date
            Try
                ' If the status date can't be converted to a date, the chart's current date is
                ' reset instead.
                SetTheCurrentDate(FormatTheDateStringShort(CDate(projectstatusdate)), objmilestones)
            Catch ex As Exception
                objmilestones.setcurrentdate("reset")
            End Try
            ' megamax caps the number of rows; going past it ends the run.
            megamax = Maxsections
            Projtask = 0
            FNname = "PutOutTasksCoded"

            Codenamesx = Getregistrysetting("dynamiccodenames", "")

            Try
                ' Seeded inverted: the earliest mark starts at the project finish and the latest
                ' at the project start, so any task start before the finish and any finish after
                ' the start replaces them.
                Earliestfinishdate = CStr(ProjectFinishDate)
                Latestenddate = CStr(ProjectStartDate)
            Catch ex As Exception
                Logerrormessage("E1", "PutOutTasksCoded")
            End Try


            Logthis("2", "PutOutTasksCoded")

            .setmiscproperty("ShowStatusDateLine", 0)

            ' Number of leading characters of a task's code that decide its row; values outside 3
            ' to 20 are changed to 5 in the task loop.
            CompareCodeLength = Getregistrysettinginteger("comparecodelength", "4")
            projectrefreshvariable = Getregistrysetting("projectrefreshvariable", "uniqueid")
            Setcommonuniqueid(projectrefreshvariable)
            CodeFieldforDynamicRollup = Getregistrysetting("CodeFieldforDynamicRollup", "text1")
            GetTitles()

            bDebugMessages = True
            bDebugMessages = False

            ' Rows 1 to 29 get the same inverted seed, so each row's tasks narrow it to their own
            ' range; rows past 29 are seeded from their first task through the Nothing checks
            ' below.
            For i As Integer = 1 To 29
                Rowstartdates(i) = CStr(ProjectFinishDate)
                Rowfinishdates(i) = CStr(ProjectStartDate)
            Next i
            Dim j As Integer
            For j = 1 To 20
                ' A column with zero width that isn't hidden loses its tag, so ColumnTypes(j) is
                ' empty and no task data is gathered for it.
                hidden = SmartStringToInt(.getcolumnproperty(j, "hidden"), 0)
                Width = Smartstringtodouble(.getcolumnproperty(j, "width"))

                If Width = 0 And hidden = 0 Then
                    .setcolumnproperty(j, "ColumnTag", "")
                End If
                ColumnTypes(j) = .getcolumnproperty(j, "columntag")
            Next j

            .setmiscproperty("IncludeShadingOnPrintsMetafiles", 1)
            Logthis("3", "PutOutTasksCoded")

            ' Display setup for templates other than the two symbols-and-bars ones and custom
            ' templates: page numbers and dependency lines off, and transparent text and date
            ' backgrounds on toolbox symbols 1 to 64.
            If ptemplatename <> "codedsymbolsandbars" And ptemplatename <> "codedsymbolsandbars2" Then
                If Not WhichMain = "customtemplate" Then
                    .setmiscproperty("ShowPageNumber", 0)
                    .setautomationdependencymode("off")
                    .setmiscproperty("DependencyMode", 0)
                    .setmiscproperty("UseOutlineLevelAttributes", 0)
                    .setconnectorfilltostatus("on")


                    .settoolboxsymbolproperty(1, "Special", "Normal")
                    .settoolboxsymbolproperty(2, "Special", "Normal")
                    If ptemplatename = "dynamicrollup" Then
                    End If
                    .setfontstyle(2, 0, 8)

                    .settoolboxproperty("Combo", 7)
                    For k = 1 To 64
                        .settoolboxsymbolproperty(k, "TextBack", "Transparent")
                        .settoolboxsymbolproperty(k, "DateBack", "Transparent")
                    Next k
                End If

            End If

            .ResetEscapeKey()

            ' msgstringsub names the current step; the E2 error log below includes it.
            msgstringsub = " PutOutTasksdynamicrollup-2"
            Logthis("4 - Number of MS Project Tasks: " & tasks.Count, "PutOutTasksCoded")
            msgstringsub = " PutOutTaskscoded-3"
            msgstringsub = " PutOutTaskscoded-4"
            bcanceltasks = False
            Listmax = 0
            Tagthescheduledynamicrollup()

            msgstringsub = " PutOutTaskscoded-5"

            For i As Integer = 0 To 30
                codedmatch(i) = False
            Next i

            ' Asks Project's Find whether any task's code field holds each predefined code: for
            ' numeric fields (names starting with num) it tries an equals test, then an = test,
            ' and only when the code itself is numeric; text fields use a contains test.
            Try
                For i As Integer = 1 To 30
                    If Not codedcode(i) = vbNullString Or codedcode(i) = " " Then
                        If Left(LCase(CodeFieldforDynamicRollup), 3) = "num" Then
                            If IsNumeric(codedcode(i)) Then
                                f = objproject.Application.Find(FixedUpText(CodeFieldforDynamicRollup), "equals", codedcode(i))
                                If Not f Then
                                    f = objproject.Application.Find(FixedUpText(CodeFieldforDynamicRollup), "=", codedcode(i))
                                End If
                            End If
                        Else
                            f = objproject.Application.Find(FixedUpText(CodeFieldforDynamicRollup), "contains", codedcode(i))
                        End If
                        If f Then
                            codedmatch(i) = True
                        End If
                    End If
                Next i
            Catch ex As Exception
                Logerrormessage("E5", "PutOutTasksCoded")
            End Try
            ' Row numbering restarts at zero here; predefined codes that Find matched become rows
            ' 1 onward in table order, lowercased with spaces removed, carrying their title,
            ' colour, symbology and toolbox and milestones rows.
            Listmax = 0
            For i As Integer = 1 To 30
                codedcode(i) = Replace(codedcode(i), " ", "")
                Refreshstatusform("scanning project titles " & i)
                If Len(codedcode(i)) > 0 Then
                    If codedmatch(i) Then
                        Listmax += 1

                        CodedTypes(Listmax) = LCase(codedcode(i))
                        Sectiontitles(Listmax) = codedtitle(i)
                        Sectioncolors(Listmax) = Color.FromArgb(codedcolor(i))
                        Sectionsymbology(Listmax) = codedsymbology(i)
                        SectionMilestonestoolboxRow(Listmax) = codedtoolboxrow(i)
                        SectionMilestonesRow(Listmax) = codedmilestonesrow(i)
                    End If
                End If
            Next i
            ' Clears the entry count of each predefined row before tasks are added.
            If Listmax > 0 Then
                For i As Integer = 1 To Listmax
                    Numberofmilestones(i) = 0
                Next i
            End If
            Logthis("5", "PutOutTasksCoded")

            For Each taskk In tasks

                ' When a selection flag longer than three characters is set, tasks that
                ' TaskSelectFlag rejects are skipped without being counted.
                If Len(SelectionFlag) > 3 And TaskSelectFlag(taskk) = False Then
                Else

                    Projtask = Projtask + 1
                    Refreshstatusform("scanning task: " & Projtask)
                    msgstringsub = " PutOutTaskscoded-6, task: " & Projtask
                    Checkforescapekey()
                    If Not taskk Is Nothing Then
                        msgstringsub = " PutOutTaskscoded-7, task: " & Projtask
                        Barstart = taskk.Start
                        ' Column values are gathered before the row is known; a failing read is
                        ' logged and the slot keeps what it held.
                        For i As Integer = 1 To 20
                            Try
                                If Not ColumnTypes(i) = vbNullString Then
                                    columnvalue = GetTaskValue(taskk, ColumnTypes(i))
                                    myarray(i) = columnvalue
                                End If
                                y = i
                            Catch ex As Exception
                                Logerrormessage("E1", "PutOutTasksCoded")
                            End Try
                        Next i

                        barfinish = taskk.Finish
                        baselineFinishdate = taskk.BaselineFinish
                        baselinestartdate = taskk.BaselineStart
                        Percentcomplete = taskk.PercentComplete
                        durationvalue = taskk.Duration
                        baselinestartdate = taskk.BaselineStart

                        msgstringsub = " PutOutTaskscoded-8, task: " & Projtask

                        baselineFinishdate = taskk.BaselineFinish


                        actualfinish = taskk.ActualFinish
                        ' The task's identifier comes from the field named by the
                        ' projectrefreshvariable setting, unique ID by default.
                        Currentuniqueid = GetTaskValue(taskk, projectrefreshvariable)
                        msgstringsub = " PutOutTaskscoded-9, task: " & Projtask

                        sFinishSymbolText1 = Getformattedsymbolornotetext(taskk, FinishSymbolTextLine1)
                        sFinishSymbolText2 = Getformattedsymbolornotetext(taskk, FinishSymbolTextLine2)
                        sFinishSymbolText3 = Getformattedsymbolornotetext(taskk, FinishSymbolTextLine3)


                        sStartSymbolText1 = Getformattedsymbolornotetext(taskk, StartSymbolTextLine1)
                        sStartSymbolText2 = Getformattedsymbolornotetext(taskk, StartSymbolTextLine2)
                        sStartSymbolText3 = Getformattedsymbolornotetext(taskk, StartSymbolTextLine3)
                        sStartSymbolNote = Getformattedsymbolornotetext(taskk, StartSymbolNoteField)
                        FinishSymbolNoteText = Getformattedsymbolornotetext(taskk, FinishSymbolNoteField)
                        ' The full code is lowercased so the row comparison below ignores case.
                        Fullcodetext = LCase(GetTaskValue(taskk, CodeFieldforDynamicRollup))
                        FinishSymbolNoteString = Getformattedsymbolornotetext(taskk, FinishSymbolNoteField)
                        SymText = Getformattedsymbolornotetext(taskk, FinishSymbolTextLine1)
                        If CompareCodeLength < 3 Or CompareCodeLength > 20 Then CompareCodeLength = 5
                        CodeLen = Len(Fullcodetext)

                        ' With CompareCodeLength 4, a code of ENG-Design becomes eng-design and is
                        ' cut to eng-, so every task whose code starts with eng- lands in one row;
                        ' a code of 4 characters or fewer is used whole.
                        If CompareCodeLength < CodeLen Then
                            CodeText = Left(Fullcodetext, CompareCodeLength)
                        Else
                            CodeText = Fullcodetext
                        End If

                        Logthis("6", "PutOutTasksCoded")

                        msgstringsub = " PutOutTaskscoded-10, task: " & Projtask
                        ' A task with a blank code (such as the project summary) jumps past all row
                        ' handling, so it adds no row and no data.
                        If IsBlank(CodeText) Then GoTo 30
                        ' Looks for an existing row whose code equals this task's cut code, spaces
                        ' ignored; a match jumps to label 32 with Listmax2 set to that row. A
                        ' predefined code with more non-space characters than CompareCodeLength
                        ' can't equal a cut code, so such a row gets no tasks.
                        If Listmax > 0 Then
                            For i As Integer = 1 To Listmax
                                Listmax2 = i
                                If IsBlank(CodeText) Then GoTo 30
                                If CodeText = "" Then GoTo 30
                                Logthis("3 - comparing: " & LCase(CodeText) & " and: " & LCase(CodedTypes(i)), "PutOutTasksCoded")
                                If Replace(LCase(CodeText), " ", "") = Replace(LCase(CodedTypes(i)), " ", "") Then
                                    Logthis("4 - match", "PutOutTasksCoded")
                                    GoTo 32
                                End If
                            Next i
                        End If
                        ' No row matched, so a new row is added, titled with the cut code.
                        Listmax += 1
                        Sectiontitles(Listmax) = CodeText
                        CodedTypes(Listmax) = CodeText

                        ' Going past megamax shows a message and ends the run through
                        ' CleanupAndEnd.
                        If Listmax > megamax Then
                            DoStandardMessageBox("Max number of sections(300) exceeded.  Please check your project coding.")
                            CleanupAndEnd()
                        End If
                        msgstringsub = " PutOutTaskscoded-11, task: " & Projtask
                        Logthis("5 - Finished Scanning, number of milestones rows: " & Listmax, "PutOutTasksCoded")
                        Numberofmilestones(Listmax) = 0

                        ' The new-row path and the match jump meet below with Listmax2 as the
                        ' target row.
                        Listmax2 = Listmax
32:

                        ' Entries per row are capped at 499: the 500th and later tasks of a row
                        ' are counted, then uncounted, and their data and dates are dropped.
                        Numberofmilestones(Listmax2) = Numberofmilestones(Listmax2) + 1

                        If Numberofmilestones(Listmax2) > 499 Then
                            Numberofmilestones(Listmax2) -= 1
                        Else
                            msgstringsub = "task: " & Projtask
                            NMilestonexx = Numberofmilestones(Listmax2)

                            For i As Integer = 1 To 20
                                Try
                                    If Not ColumnTypes(i) = vbNullString Then
                                        ' ColumnData is indexed by row, entry within the row and
                                        ' column.
                                        ColumnData(Listmax2, NMilestonexx, i) = myarray(i)
                                    End If
                                Catch ex As Exception
                                    Logerrormessage("E2 - " & msgstringsub, "PutOutTasksCoded")
                                End Try
                            Next i
                            Logthis("7", "PutOutTasksCoded")

                            FinishSymbolText1(Listmax2, NMilestonexx) = sFinishSymbolText1
                            FinishSymbolText2(Listmax2, NMilestonexx) = sFinishSymbolText2
                            FinishSymbolText3(Listmax2, NMilestonexx) = sFinishSymbolText3

                            StartSymbolText1(Listmax2, NMilestonexx) = sStartSymbolText1
                            StartSymbolText2(Listmax2, NMilestonexx) = sStartSymbolText2
                            StartSymbolText3(Listmax2, NMilestonexx) = sStartSymbolText3
                            StartSymbolNote(Listmax2, NMilestonexx) = sStartSymbolNote
                            FinishSymbolNote(Listmax2, NMilestonexx) = FinishSymbolNoteText
                            Finishdates(Listmax2, NMilestonexx) = barfinish
                            Startdates(Listmax2, NMilestonexx) = Barstart

                            Baselinefinishdates(Listmax2, NMilestonexx) = baselineFinishdate
                            Baselinestartdates(Listmax2, NMilestonexx) = baselinestartdate
                            SymbolText(Listmax2, NMilestonexx) = SymText
                            SymbolNote2(Listmax2, NMilestonexx) = FinishSymbolNoteString
                            Actualfinishdates(Listmax2, NMilestonexx) = actualfinish
                            Uniqueids(Listmax2, NMilestonexx) = Currentuniqueid

                            ' Durations holds the result of ComputeDays3 on the task's Duration;
                            ' Dayscomplete scales it by percent complete, so 10 at 40 percent
                            ' gives 4.
                            ttx = ComputeDays3(CDbl(durationvalue), 1, 2)
                            Durations(Listmax2, NMilestonexx) = ttx

                            Percentcompletes(Listmax2, NMilestonexx) = Percentcomplete
                            Dayscomplete(Listmax2, NMilestonexx) = ttx * (Percentcomplete / 100)

                            ' Rowearliestfinishdates has no seed, so a row's first entry sets it;
                            ' after that it keeps the smallest finish.
                            If Rowearliestfinishdates(Listmax2) Is Nothing Then
                                Rowearliestfinishdates(Listmax2) = barfinish
                            End If
                            If Rowstartdates(Listmax2) Is Nothing Then
                                Rowstartdates(Listmax2) = Barstart
                            End If

                            ' Rowstartdates keeps the earliest start in the row and
                            ' Rowfinishdates, below, the latest finish.
                            If CDate(Barstart) < CDate(Rowstartdates(Listmax2)) Then
                                Rowstartdates(Listmax2) = Barstart
                            End If

                            msgstringsub = " PutOutTaskscoded-13, task: " & Projtask

                            If Rowfinishdates(Listmax2) Is Nothing Then
                                Rowfinishdates(Listmax2) = barfinish
                            End If

                            If CDate(barfinish) > CDate(Rowfinishdates(Listmax2)) Then
                                Rowfinishdates(Listmax2) = barfinish
                            End If
                            If CDate(barfinish) < CDate(Rowearliestfinishdates(Listmax2)) Then
                                Rowearliestfinishdates(Listmax2) = barfinish
                            End If

                            ' Earliestfinishdate holds the earliest start over all stored tasks
                            ' and Latestenddate the latest finish; baseline dates can widen both
                            ' below.
                            If CDate(Barstart) < CDate(Earliestfinishdate) Then
                                Earliestfinishdate = Barstart
                            End If

                            If CDate(barfinish) > CDate(Latestenddate) Then
                                Latestenddate = barfinish
                            End If

                            ' Baseline ranges per row are kept only when summary bars are on or
                            ' the template is dynamic rollup.
                            If iAddProjectSummaryBars = 1 Or FixedUpText(ptemplatename) = "dynamicrollup" Then
                                ' new baseline start date code
                                If Rowbaselinestartdates(Listmax2) Is Nothing Or LCase(Rowbaselinestartdates(Listmax2)) = "na" Then
                                    Rowbaselinestartdates(Listmax2) = baselinestartdate
                                Else
                                    ' An empty or na row value takes the task's baseline start as
                                    ' is; otherwise only a real date earlier than the row's
                                    ' replaces it, and it may also lower Earliestfinishdate.
                                    If IsDate(baselinestartdate) AndAlso IsDate(Rowbaselinestartdates(Listmax2)) AndAlso CDate(baselinestartdate) < CDate(Rowbaselinestartdates(Listmax2)) Then
                                        Rowbaselinestartdates(Listmax2) = baselinestartdate
                                        If CDate(baselinestartdate) < CDate(Earliestfinishdate) Then
                                            Earliestfinishdate = baselinestartdate
                                        End If
                                    End If
                                End If

                                ' new baseline finish date code
                                If Rowbaselinefinishdates(Listmax2) Is Nothing Or LCase(Rowbaselinefinishdates(Listmax2)) = "na" Then
                                    Rowbaselinefinishdates(Listmax2) = baselineFinishdate
                                Else
                                    ' Same rule for baseline finish, keeping the latest and
                                    ' possibly raising Latestenddate.
                                    If IsDate(baselineFinishdate) AndAlso IsDate(Rowbaselinefinishdates(Listmax2)) AndAlso CDate(baselineFinishdate) > CDate(Rowbaselinefinishdates(Listmax2)) Then
                                        Rowbaselinefinishdates(Listmax2) = baselineFinishdate
                                        If CDate(baselineFinishdate) > CDate(Latestenddate) Then Latestenddate = baselineFinishdate
                                    End If
                                End If
                                Logthis("8", "PutOutTasksCoded")
                                ' Dynamic rollup also widens the row's own start and finish to
                                ' cover the baseline dates, when neither baseline value is na.
                                If FixedUpText(ptemplatename) = "dynamicrollup" Then
                                    If Not FixedUpText(baselineFinishdate) = "na" And Not FixedUpText(baselinestartdate) = "na" Then

                                        If Not baselineFinishdate = Nothing And CDate(baselineFinishdate) > CDate(Rowfinishdates(Listmax2)) Then
                                            Rowfinishdates(Listmax2) = baselineFinishdate
                                        End If
                                        If Not baselinestartdate = Nothing And CDate(baselinestartdate) < CDate(Rowstartdates(Listmax2)) Then
                                            Rowstartdates(Listmax2) = baselinestartdate
                                        End If

                                    End If
                                End If


                            End If

                        End If ' end of processing for summary pages
                    End If '  If Not taskk Is Nothing Then
                End If
30:
                ' Label 30 lands here, so skipped and blank-code tasks still show their number on
                ' the status line.
                msgstringsub = " PutOutTaskscoded-14, task: " & Projtask
                Refreshstatusform("Scanning Project task: " & Projtask)
            Next taskk
            ' With no rows found, no output routine runs and date ranges are not recomputed.
            If Listmax <> 0 Then

                Logthis("9 - done scanning, ready to put out tasks, number of tasks: " & Listmax, "PutOutTasksCoded")
                ResetDates = 1




                ' Hands the filled arrays to the routine for the template; a template name not
                ' listed here gets no output from this call.
                Select Case FixedUpText(ptemplatename)
                    Case "dynamicrollup"
                        Putouttasksdynamicrollup(False)
                    Case "codedfinishdates"
                        PutOutTasksCodedFinishDates()
                    Case "codedpresentationtimeline", "birdsonthewire"
                        PutOutTaskscodedpresentationtimeline()
                    Case "codedsymbolsandbars2"
                        PutOutTasksCodedSymbolsAndBars2()
                    Case "codedoutlined"
                        PutOutTasksCodedOutlined()
                    Case "codedganttbars"
                        ' The coloured-bar Gantt template turns baseline display off before
                        ' drawing.
                        iShowBaseline = 0
                        PutOutTasksCodedGanttChartColorBars()
                    Case "codedganttchart"
                        PutOutTasksCodedGanttChart()
                    Case "codedsymbolswithslips"
                        Putouttaskscodedwithslips()
                End Select


                Logthis("10", "PutOutTasksCoded")
                ' Runs after the template routine, once all rows are out.
                RecomputeDateRanges()
            End If

            errortext = "DynRollup setmiscp depmode"
            ' Dependency mode is set off again at the end, whatever the template routine left.
            .setmiscproperty("DependencyMode", 0)
        End With

    End Sub


End Module
