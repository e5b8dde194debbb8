' Collects the tasks of a loaded XML project into coded sections and hands them to the output
' routine for the selected template. PutOutTasksCodedXML first sets up the milestone sheet and
' reads registry settings. It then seeds the section list with the preset codes that actually
' occur in the project's rollup code field, using FindCodedFieldXML. Next it files every selected
' task under the section whose code matches the start of its code, creating sections as new codes
' appear. While filing, it widens shared per-row and whole-project date ranges that the template
' routine in the final Select Case reads afterwards.
Partial Module MPCCodedsummaryXML

    Public Sub PutOutTasksCodedXML()
        'This is the main driver for the codedsummary templates.
        '   The types are selected from the main project scan screen and the
        '   right template logic is imbedded in this subroutine.
        Dim Endproject As String
        Dim Startproject As String

        ' Marks which preset slots (1 to 30) hold a code that at least one task carries; only
        ' marked slots become sections.
        Dim selectsurvivors(36) As Boolean

        Dim start1 As String
        Dim basefinish As String

        Dim nsection As Integer
        Dim sectionlimit As Integer
        Dim durationdays As Integer
        Dim linetext As String
        Dim CodeNames(22) As String

        Dim Duration As Integer
        Dim earliestnewfinish As String

        MPCWizMain.fnname = "PutOutTasksCodedXML"

        Endproject = ""
        Startproject = ""

        ' The outlined template does its own scanning, so it leaves before any sheet setup or
        ' section building happens here.
        If ptemplatename = "codedoutlined" Then
            PutOutTasksCodedOutlinedXML()
            Exit Sub
        End If

        Dim milestonesheet As Object

        milestonesheet = objmilestones
        sectionlimit = Maxsections

        Projtask = 0

        MPCWizMain.fnname = "PutOutTasksCodedXML"

        Codenamesx = Getregistrysetting("dynamiccodenames", "")

        Try
            ' The project range is seeded reversed (start from the finish date, end from the start
            ' date) so the first task compared later moves both ends outward.
            Startproject = ProjectFinishDate 'CStr(projenddate)
            Endproject = ProjectStartDate ' CStr(projstartdate)
        Catch ex As System.Exception
            Logerrormessage("E1", "PutOutTasksCodedXML")

        End Try

        milestonesheet.setmiscproperty("ShowStatusDateLine", 0)

        ' Registry values with defaults: how many leading characters of a code identify a section,
        ' which field gives the task id, and which field holds the rollup code.
        CompareCodeLength = Getregistrysettinginteger("comparecodelength", "4")
        projectrefreshvariable = Getregistrysetting("projectrefreshvariable", "uniqueid")
        Setcommonuniqueid(projectrefreshvariable)
        CodeFieldforDynamicRollup = Getregistrysetting("CodeFieldforDynamicRollup", "text1")

        GetTitles()

        Dim i As Integer

        ' Row bounds for the first 29 rows are seeded reversed as well, so the first task's start
        ' and finish replace them by the comparisons below.
        For i = 1 To 29
            Rowstartdates(i) = CStr(ProjectFinishDate)
            Rowfinishdates(i) = CStr(ProjectStartDate)
        Next i

        For i = 1 To 20
            Dim kk As Integer
            ' A column that is not hidden but has zero width loses its tag, which leaves its
            ' ColumnTypes entry empty so no data is collected for it.
            kk = SmartStringToInt(CStr(milestonesheet.getcolumnproperty(i, "hidden")), 0)
            Width = Smartstringtodouble(CStr(milestonesheet.getcolumnproperty(i, "width")))
            If Width = 0 And kk = 0 Then
                milestonesheet.setcolumnproperty(i, "ColumnTag", "")
            End If
            ColumnTypes(i) = CStr(milestonesheet.getcolumnproperty(i, "columntag"))

        Next i

        milestonesheet.setmiscproperty("IncludeShadingOnPrintsMetafiles", 1)
        ' Toolbox, font and dependency settings are applied only for templates other than the two
        ' symbols-and-bars ones and only when the main mode is not a custom template.
        If Not (ptemplatename = "codedsymbolsandbars") Then
            If Not (ptemplatename = "codedsymbolsandbars2") Then
                If Not (WhichMain = "customtemplate") Then
                    milestonesheet.setmiscproperty("ShowPageNumber", 0)
                    milestonesheet.setautomationdependencymode("off")

                    milestonesheet.setmiscproperty("DependencyMode", 0)
                    milestonesheet.setmiscproperty("UseOutlineLevelAttributes", 0)
                    milestonesheet.setconnectorfilltostatus("on")

                    milestonesheet.settoolboxsymbolproperty(1, "Special", "Normal")
                    milestonesheet.settoolboxsymbolproperty(2, "Special", "Normal")

                    milestonesheet.setfontstyle(2, 0, 8)

                    milestonesheet.settoolboxproperty("Combo", 7)

                    ' Makes the text and date backgrounds transparent for toolbox symbols 1
                    ' through 64.
                    For i = 1 To 64
                        milestonesheet.settoolboxsymbolproperty(i, "TextBack", "Transparent")
                        milestonesheet.settoolboxsymbolproperty(i, "DateBack", "Transparent")
                    Next

                End If

            End If


        End If

        milestonesheet.ResetEscapeKey()

        msgstringsub = " PutOutTaskscodedXML-3"
        msgstringsub = " PutOutTaskscodedXML-4"

        bcanceltasks = False


        Listmax = 0
        Call Tagthescheduledynamicrollup()
        msgstringsub = " PutOutTaskscodedXML-5"
        For i = 0 To 30
            selectsurvivors(i) = False
        Next

        Try

            ' Each preset code is checked against every task's rollup field, so this step costs
            ' presets times tasks; a failure anywhere is logged and leaves the remaining flags
            ' false.
            For i = 1 To 30
                If codedcode(i) <> Nothing Or codedcode(i) = " " Then
                    Dim X As Integer
                    X = FindCodedFieldXML(CodeFieldforDynamicRollup, codedcode(i))
                    If X > 0 Then
                        selectsurvivors(i) = True
                    End If
                End If
            Next

        Catch ex As System.Exception
            Call Logerrormessage("E5", "PutOutTasksCoded")

        End Try

        Listmax = 0

        ' Builds the first sections from the marked presets, packed from 1 with no gaps, keeping
        ' their titles, colours, symbology and rows. Spaces are removed from each code before it
        ' is stored, after the search above used it unchanged.
        For i = 1 To 30

            codedcode(i) = Replace(codedcode(i), " ", "")
            Call Refreshstatusform("scanning project titles " & i)

            If Len(codedcode(i)) > 0 Then

                If selectsurvivors(i) Then

                    Listmax = Listmax + 1
                    CodedTypes(Listmax) = LCase(codedcode(i))
                    Sectiontitles(Listmax) = codedtitle(i)
                    Sectioncolors(Listmax) = System.Drawing.Color.FromArgb(codedcolor(i))
                    Sectionsymbology(Listmax) = codedsymbology(i)

                    SectionMilestonestoolboxRow(Listmax) = codedtoolboxrow(i)
                    SectionMilestonesRow(Listmax) = codedmilestonesrow(i)

                End If

            End If


        Next

        Dim j As Integer

        ' Resets the milestone count of each preset section before tasks are filed.
        If Listmax > 0 Then

            For i = 1 To Listmax
                Numberofmilestones(i) = 0
            Next
        End If

        For j = 1 To XMLnumberoftasks
            ' A SelectionFlag longer than 3 characters turns filtering on; a task whose select
            ' flag is "0" is then skipped. The same test is repeated in the filing loop below.
            If Len(SelectionFlag) > 3 And TaskSelectFlagXML(j) = "0" Then
                Continue For
            End If

            Projtask = Projtask + 1
            Call Refreshstatusform("scanning task: " & Projtask)

            msgstringsub = " PutOutTaskscoded-6, task: " & Projtask
            Checkforescapekey()

            start1 = CStr(xmlStartDate(1))

            For i = 1 To 20

                Try
                    If Not ColumnTypes(i) = Nothing Then

                        linetext = GetTaskValuexml(j, ColumnTypes(i))
                        CodeNames(i) = linetext

                    End If

                    y = i
                Catch ex As System.Exception

                    Call Logerrormessage("E1", "PutOutTasksCoded")

                End Try

            Next


        Next

        ' Files each selected task into a section and records its dates, column values and
        ' progress under the section's next milestone number.
        For j = 1 To XMLnumberoftasks
            If Len(SelectionFlag) > 3 AndAlso TaskSelectFlagXML(j) = "0" Then Continue For

            earliestnewfinish = CStr(xmlFinishDate(j))
            start1 = CStr(xmlStartDate(j))
            basefinish = CStr(xmlBaselineFinishDate(j))
            Dim baselinestart As String
            baselinestart = CStr(xmlBaselineStartDate(j))
            Percentcomplete = xmlPercentComplete(j)
            Duration = CInt(xmlDuration(j))
            Dim actualfinish As String
            actualfinish = CStr(xmlActualFinishDate(j))
            Dim uniqueid As String
            uniqueid = GetTaskValuexml(j, projectrefreshvariable)


            msgstringsub = " PutOutTaskscoded-9, task: " & Projtask
            Fullcodetext = GetTaskValuexml(j, CodeFieldforDynamicRollup)

            MPCWizMain.finishsymbolnotestring = GetSymbolNoteorTextXML(MPCWizMain.finishsymbolnotefield, j)
            SymText = GetSymbolNoteorTextXML(MPCWizMain.FinishSymbolTextLine1, j)

            ' Values outside 3 to 20 fall back to 5. With a length of 4, the code "ABCD12" is
            ' shortened to "ABCD", so every code starting "ABCD" lands in one section.
            If CompareCodeLength < 3 Or CompareCodeLength > 20 Then
                CompareCodeLength = 5

            End If

            CodeLen = Len(Fullcodetext)
            If CompareCodeLength < CodeLen Then
                CodeText = Left(Fullcodetext, CompareCodeLength)
            Else
                CodeText = Fullcodetext
            End If

            msgstringsub = " PutOutTaskscoded-10, task: " & Projtask
            Dim k As Integer
            ' A task with a blank code (such as the project summary) opens no section.
            If isBlank(CodeText) Then GoTo nextj
            If Listmax > 0 Then

                ' Compares codes case-insensitively with spaces removed, so "ab cd" matches a
                ' stored "ABCD"; on a match nsection holds that section's index.
                For k = 1 To Listmax
                    nsection = k

                    If isBlank(CodeText) Then
                        GoTo nextj
                    End If

                    If CodeText = "" Then
                        GoTo nextj
                    End If

                    If Replace(LCase(CodeText), " ", "") = Replace(LCase(CodedTypes(k)), " ", "") Then


                        GoTo AlreadyHave
                    End If
                Next
            End If

            ' No section matched, so a new one is appended, titled with the shortened code itself.
            Listmax = Listmax + 1

            Sectiontitles(Listmax) = CodeText

            CodedTypes(Listmax) = CodeText
            ' The size check runs after Listmax has already grown; crossing sectionlimit shows a
            ' message and calls CleanupAndEnd.
            If Listmax > sectionlimit Then
                Call DoStandardMessageBox("Max number of sections(300) exceeded.  Please check your project coding.")
                Call CleanupAndEnd()
            End If


            msgstringsub = " PutOutTaskscoded-11, task: " & Projtask
            Call Logthis("5 - Finished Scanning, number of milestones rows: " & Listmax, "PutOutTasksCoded")

            Numberofmilestones(Listmax) = 0

            nsection = Listmax
            ' find number of milestones for this section


AlreadyHave:

            ' Each section holds at most 499 milestones; the count is taken back and the task
            ' dropped when it would go beyond that.
            Numberofmilestones(nsection) = Numberofmilestones(nsection) + 1

            If Numberofmilestones(nsection) > 499 Then
                Numberofmilestones(nsection) -= 1
                ' milestone limit per section
                GoTo nextj
            End If

            msgstringsub = "task: " & Projtask
            NMilestonexx = Numberofmilestones(nsection)

            ' Copies the task's value for each tagged column into the three-way grid of section,
            ' milestone and column.
            For k = 1 To 20
                Try
                    If Not ColumnTypes(k) = Nothing Then
                        ColumnData(nsection, NMilestonexx, k) = GetTaskValuexml(j, ColumnTypes(k))

                    End If
                Catch ex As System.Exception
                    Call Logerrormessage("E2 - " & msgstringsub, "PutOutTasksCoded")
                End Try
            Next

            Finishdates(nsection, NMilestonexx) = earliestnewfinish
            Startdates(nsection, NMilestonexx) = start1
            Baselinefinishdates(nsection, NMilestonexx) = basefinish
            Baselinestartdates(nsection, NMilestonexx) = baselinestart
            SymbolText(nsection, NMilestonexx) = SymText
            SymbolNote2(nsection, NMilestonexx) = MPCWizMain.finishsymbolnotestring

            Actualfinishdates(nsection, NMilestonexx) = actualfinish

            Uniqueids(nsection, NMilestonexx) = uniqueid


            ' The duration is passed through ComputeDays3 and truncated to whole days. The days
            ' complete figure follows from the percentage: 10 days at 40 percent gives 4.
            durationdays = CInt(ComputeDays3(CDbl(Duration), 1, 2))
            Durations(nsection, NMilestonexx) = durationdays
            Percentcompletes(nsection, NMilestonexx) = Percentcomplete

            Dayscomplete(nsection, NMilestonexx) = durationdays * (Percentcomplete / 100)
            ' The earliest finish of a row starts at its first task's finish and is lowered by
            ' later tasks.
            If Rowearliestfinishdates(nsection) Is Nothing Then
                Rowearliestfinishdates(nsection) = earliestnewfinish
            End If

            ' Row start keeps the minimum and row finish the maximum of the filed tasks. The
            ' checks for Nothing matter only for rows above 29, which were not seeded.
            If Rowstartdates(nsection) Is Nothing Then
                Rowstartdates(nsection) = start1
            End If
            If CDate(start1) < CDate(Rowstartdates(nsection)) Then
                Rowstartdates(nsection) = start1
            End If
            msgstringsub = " PutOutTaskscoded-13, task: " & Projtask
            If Rowfinishdates(nsection) Is Nothing Then
                Rowfinishdates(nsection) = earliestnewfinish
            End If
            If CDate(earliestnewfinish) > CDate(Rowfinishdates(nsection)) Then
                Rowfinishdates(nsection) = earliestnewfinish
            End If
            If CDate(earliestnewfinish) < CDate(Rowearliestfinishdates(nsection)) Then
                Rowearliestfinishdates(nsection) = earliestnewfinish
            End If
            ' Widens the overall project range, which began reversed, with this task's start and
            ' finish.
            If CDate(start1) < CDate(Startproject) Then
                Startproject = start1
            End If
            If CDate(earliestnewfinish) > CDate(Endproject) Then
                Endproject = earliestnewfinish
            End If

            ' Baseline row ranges are kept only when summary bars are requested or the template is
            ' dynamicrollup. A value of "na" or Nothing counts as no baseline: the stored row
            ' value is replaced outright, and a task with no baseline never narrows it.
            If iAddProjectSummaryBars = 1 Or FixedUpText(ptemplatename) = "dynamicrollup" Then

                If Rowbaselinestartdates(nsection) Is Nothing Or LCase(Rowbaselinestartdates(nsection)) = "na" Then
                    Rowbaselinestartdates(nsection) = baselinestart
                Else
                    If baselinestart <> Nothing AndAlso LCase(baselinestart) <> "na" AndAlso CDate(baselinestart) < CDate(Rowbaselinestartdates(nsection)) Then
                        Rowbaselinestartdates(nsection) = baselinestart
                        If CDate(baselinestart) < CDate(Startproject) Then
                            Startproject = baselinestart
                        End If
                    End If
                End If

                If Rowbaselinefinishdates(nsection) Is Nothing Or LCase(Rowbaselinefinishdates(nsection)) = "na" Then
                    Rowbaselinefinishdates(nsection) = basefinish
                Else
                    If basefinish <> Nothing AndAlso LCase(basefinish) <> "na" AndAlso CDate(basefinish) > CDate(Rowbaselinefinishdates(nsection)) Then
                        Rowbaselinefinishdates(nsection) = basefinish

                        If CDate(basefinish) > CDate(Endproject) Then
                            Endproject = basefinish
                        End If

                    End If
                End If

                ' For dynamicrollup, the row's own bar is stretched to cover the task's baseline
                ' dates, but only when neither baseline date is "na".
                If FixedUpText(ptemplatename) = "dynamicrollup" Then

                    If Not (FixedUpText(basefinish) = "na") And Not (FixedUpText(baselinestart) = "na") Then
                        If basefinish <> Nothing AndAlso CDate(basefinish) > CDate(Rowfinishdates(nsection)) Then
                            Rowfinishdates(nsection) = basefinish
                        End If

                        If baselinestart <> Nothing AndAlso CDate(baselinestart) < CDate(Rowstartdates(nsection)) Then
                            Rowstartdates(nsection) = baselinestart
                        End If
                    End If

                End If

            End If


' Target for every task that is skipped, dropped or filed into an existing section.
nextj:  ' skip to next task


        Next

        ' Runs only when at least one section exists. It picks the output routine by the tidied
        ' template name, and the chosen routine reads the arrays filled above.
        If Listmax <> 0 Then

            Call Logthis("9 - done scanning, ready to put out tasks, number of tasks: " & Listmax, "PutOutTasksCoded")


            ResetDates = 1

            Select Case FixedUpText(ptemplatename)
                Case "codedfinishdates"

                    PutOutTasksCodedFinishDatesXML()
                Case "codedpresentationtimeline", "birdsonthewire"
                    PutOutTaskscodedpresentationtimelineXML()
                Case "codedsymbolsandbars2"

                    PutOutTasksCodedSymbolsAndBars2XML()

                Case "codedoutlined"
                    PutOutTasksCodedOutlinedXML()
                Case "codedganttbars"
                    ' The colour-bar Gantt output is always produced without baselines.
                    iShowBaseline = 0
                    PutOutTasksCodedGanttChartColorBarsXML()
                Case "codedganttchart"

                    PutOutTasksCodedGanttChartXML()


                Case "codedsymbolswithslips"
                    PutouttaskscodedwithslipsXML()

            End Select

            ' Date ranges are recomputed after the template routine has written its output.
            Call RecomputeDateRanges()

        End If

        errortext = "DynRollup setmiscp depmode"
        ' Dependency mode is turned off again, and the sheet reference is released before
        ' returning.
        milestonesheet.setmiscproperty("DependencyMode", 0)

        milestonesheet = Nothing
    End Sub
    ''' <summary>
    ''' Reports whether any task's value in the given field equals stringIN, ignoring case. It scans
    ''' tasks in order and returns 1 at the first match, or 0 when nothing matches or the project
    ''' has no tasks.
    ''' </summary>
    Function FindCodedFieldXML(ByVal field As String, ByVal stringIN As String) As Integer

        Dim i As Integer

        Dim textx As String

        For i = 1 To XMLnumberoftasks

            textx = GetTaskValuexml(i, field)

            If LCase(textx) = LCase(stringIN) Then
                Return 1
            End If

        Next

        Return 0


    End Function

End Module
