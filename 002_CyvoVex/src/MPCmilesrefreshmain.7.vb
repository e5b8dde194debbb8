' Refreshes a milestones chart from an open project schedule, then writes a results record and log
' lines. RefreshASingleMilestonesSchedule opens the project file if none is held, reads both task
' counts and configures the chart. It then makes two passes over the project's tasks: the first
' updates chart symbols for each task with a non-empty key value, and the second recomputes their
' baselines. Every path ends by refreshing value sets and writing the completion line. State flows
' through module-level fields such as objproject, objmilestones, tsk, refreshoutputstring and
' dateschanged; the two smaller routines test a symbol's tag for a nickname field and dump symbol
' flags to the log.
Imports System.IO
Imports System.Threading

Partial Module MPCmilesrefreshmain
    Public Sub RefreshASingleMilestonesSchedule()
        Dim DateFormat1 As Integer
        Dim DateFormat2 As String
        Dim dctr As Integer
        Dim ntaskcount As Integer
        Dim idvariablerefreshed As String
        Dim processctr As Integer
        Dim psctr As Integer
        Dim ncountervarref As Integer
        Dim nPercentage As Double
        Dim naccuratepercentage As Integer
        Dim x As Integer
        ' A project already held in objproject is reused; only when it is Nothing is the file
        ' bound by name through GetObject.
        If objproject Is Nothing Then
            Try
                Logthis("getting Microsoft Project file" + MSProjectFileName, "RefreshASingleMilestonesSchedule")
                objproject = GetObject(MSProjectFileName)
            Catch ex As Exception
                Logerrormessage("0.1", "RefreshASingleMilestonesSchedule")
                x = MsgBox("Trouble opening file: " & MSProjectFileName, vbOKCancel)
                ' Cancel skips all task processing. Value sets are still refreshed and the result
                ' line is still written. Choosing OK carries on, but task processing is still
                ' skipped while no project is open.
                If x = vbCancel Then
                    GoTo doneall
                End If
            End Try
        End If
        Try
            Logthis("getting Project task count", "RefreshASingleMilestonesSchedule")
            ' This count is the denominator of the progress percentage in both passes; if reading
            ' it throws, it becomes 0.
            nProjectTaskCount = SmartStringToInt(objproject.tasks.count, 0)
        Catch ex As Exception
            nProjectTaskCount = 0
            Logerrormessage("0.2", "RefreshASingleMilestonesSchedule")
        End Try
        FNname = "RefreshTheUsersChartNotUniqueID"
        ' Names the project column whose value links each task to chart rows, with uniqueid passed
        ' as the fallback.
        projectrefreshvariable = Getregistrysetting("projectrefreshvariable", "uniqueid")
        obsoletesymbolindex = Unusedsymbol()
        Logthis("getting Milestones task count", "RefreshASingleMilestonesSchedule")
        Try
            ' If this throws, the count becomes 0 and the run jumps to doneall at the ntaskcount
            ' check, so no task is refreshed.
            ntaskcount = SmartStringToInt(objmilestones.getnumberoflines(), 1)
        Catch ex As Exception
            ntaskcount = 0
            Logerrormessage("0.3", "RefreshASingleMilestonesSchedule")
        End Try
        ' The header is written before the open-project check, so the results record always begins
        ' with it.
        refreshoutputstring = "Refresh Results " + vbCrLf + " " + vbCrLf
        WriteOutRefreshRecord((refreshoutputstring))
        If objproject Is Nothing Then GoTo doneall
        refreshoutputstring = "Refreshing with: " + UCase(objproject.name) + " " + vbCrLf + " " + vbCrLf
        MilesSetStatusMessage(refreshoutputstring)
        WriteOutRefreshRecord((refreshoutputstring))
        Logthis2("Refreshing " + UCase(MilestonesFileName) + " with: " + UCase(objproject.name))
        refreshoutputstring = "Refreshing Milestones Professional file: " + MilestonesFileName + " " + vbCrLf
        WriteOutRefreshRecord((refreshoutputstring))
        If chartcreationversion < 9 Then chartcreationversion = 9

        objmilestones.ResetEscapeKey()


        DateFormat1 = GetDateFormat()
        If RefreshPC = 1 Then
            ' Status symbols are cleared when both flags are 1, and before the line-count check,
            ' so this happens even on a chart with no lines.
            If SetIndividualPercentComplete = 1 Then objmilestones.DeleteAllStatusSymbols()
        End If
        If ntaskcount < 1 Then GoTo doneall
        If RefreshDependentSymbols = 1 Then
            objmilestones.SetAutomationDependencyMode("on")
            objmilestones.SetMiscProperty("DependencyMode", 1)
        Else
            objmilestones.SetAutomationDependencyMode("off")
        End If
        objmilestones.use20columns()
        GetProjectInformation(objproject)
        bdynamicrollup = False
        If majortypestring = "codedsummary" And ptemplatename = "dynamicrollup" Then
            bdynamicrollup = True
        End If
        ' An index of 0 or less skips this; otherwise the obsolete-milestone toolbox symbol gets
        ' one of two types depending on HighlightObsoleteMilestones.
        If obsoletesymbolindex > 0 Then
            If HighlightObsoleteMilestones = 1 Then
                objmilestones.settoolboxsymbolproperty(obsoletesymbolindex, "Type", 59)
            Else
                objmilestones.settoolboxsymbolproperty(obsoletesymbolindex, "type", 28)
            End If
        End If
        ' Progress is measured against the full project task count. For example, the 50th of 250
        ' tasks shows 20%; if more items are iterated than counted, values above 100 are capped.
        psctr = nProjectTaskCount

        ' The summary task is refreshed first, with the baseline before the dates; the per-task
        ' passes below do the reverse, setting dates in the first pass and baselines in the
        ' second.
        idvariablerefreshed = ColumnValue(objproject.projectsummarytask, projectrefreshvariable)
        If Len(idvariablerefreshed) < 1 Then
        Else
            tsk = objproject.projectsummarytask
            RefreshFoundTasksBaseline(idvariablerefreshed, True, True, objproject.projectsummarytask)
            Refreshfoundtasks(idvariablerefreshed, True, True, objproject.projectsummarytask)
        End If
        processctr = 0


        'need to refresh by column value

        Dim TASKS2 As Object
        ' In refreshmulti mode, all tasks are used. Otherwise the visible selection is used when
        ' iRefreshOnlyVisibleTasks is 1, widened to all tasks when it holds fewer than 2. If
        ' reading that count throws, the selection is kept.
        If ProjectInterfaceType = "refreshmulti" Then


            TASKS2 = objproject.tasks
        Else

            If iRefreshOnlyVisibleTasks = 1 Then
                TASKS2 = objproject.tasks.application.activeselection.tasks
                'if we have only excerpted then select all of them
                '10/23/2019 TDL-62997
                Try
                    If objproject.tasks.application.activeselection.tasks.count < 2 Then TASKS2 = objproject.tasks

                Catch ex As Exception

                End Try
            Else
                TASKS2 = objproject.tasks
            End If
        End If
        ' Pass 1 updates the dates of every chart symbol matched by the task's cleaned key value.
        For Each tsk In TASKS2
            processctr = processctr + 1
            nPercentage = (processctr / psctr * 100)
            naccuratepercentage = SmarterC1INT(nPercentage)
            If naccuratepercentage > 100 Then naccuratepercentage = 100
            objmilestones.SetStatusMessage("Pass 1-Task:" & processctr & " of:" & psctr & " " & naccuratepercentage & "%")
            ' Blank entries in the task collection are Nothing. They are skipped, but the counter
            ' has already advanced, so they still count toward the percentage.
            If tsk Is Nothing Then
                GoTo skipout
            End If
            idvariablerefreshed = ColumnValue(tsk, projectrefreshvariable)
            idvariablerefreshed = FixedUpText(idvariablerefreshed)
            refreshreportProjectID = idvariablerefreshed
            If Len(idvariablerefreshed) < 1 Then
                GoTo skipout
            End If
            MPCWizMain.Checkforescapekey()


            ' ALWAYS lock the baseline on subtasks regardless of daynamic rollup or not...

            If RefreshDependentSymbols = 1 Then
                objmilestones.setmiscproperty("LockBaseline", 1) 'lock the chart baseline
                objmilestones.setautomationdependencymode("1") 'set the task dependencies
                objmilestones.SetMiscProperty("DependencyMode", 1) 'lock automation symbols 
            End If


            MPCWizMain.Checkforescapekey()
            Refreshfoundtasks(idvariablerefreshed, True, True, tsk)

skipout:
        Next
        processctr = 0
        ' Pass 2 walks the same collection with the same skip rules, so baselines are computed
        ' only after every task's dates were set in pass 1.
        For Each tsk In TASKS2
            processctr = processctr + 1
            nPercentage = (processctr / psctr * 100)
            naccuratepercentage = SmarterC1INT(nPercentage)
            If naccuratepercentage > 100 Then naccuratepercentage = 100
            objmilestones.SetStatusMessage("Pass 1-Task:" & processctr & " of:" & psctr & " " & naccuratepercentage & "%")
            If tsk Is Nothing Then
                GoTo skipout3
            End If

            idvariablerefreshed = ColumnValue(tsk, projectrefreshvariable)
            refreshreportProjectID = idvariablerefreshed
            If Len(idvariablerefreshed) < 1 Then
                GoTo skipout3

            End If
            MPCWizMain.Checkforescapekey()

            Rem #Compute-the-baseline-and-lock-the-tasks

            ' 10/03/2019 TDL-62846
            ' LOCK the baseline on the symbol AFTER setting the actual symbol dates
            ' For DYNAMIC SUBTASKS these dates were computed BEFORE we got to the subtask
            ' but that should be ok since we are just going to go through and brute-force
            ' RE-SET all of the subtask dates anyway

            If RefreshDependentSymbols = 1 Then
                objmilestones.setmiscproperty("LockBaseline", 0)
                objmilestones.setautomationdependencymode("0")
                objmilestones.SetMiscProperty("DependencyMode", 0)
            End If


            RefreshFoundTasksBaseline(idvariablerefreshed, True, True, tsk)
skipout3:
        Next

        If AppendNewTasks = 1 Then
            objmilestones.SetStatusMessage("Checking for tasks to be appended")
            AppendTasks(20)
        End If
' Every early exit lands here, so value sets are refreshed and the completion line is written even
' when no task was processed.
doneall:
        objmilestones.SetStatusMessage("Refreshing ValueSets")
        Refreshvaluesets()

        ' all ValueSets are now global in scope, so refresh all of them


        If ProjectInterfaceType <> "refreshmulti" Then
            ' The unmatched-task report runs only outside refreshmulti mode and only when a
            ' project is open.
            If iReportProjectTasksNotMatched = 1 And Not objproject Is Nothing Then ReportProjectTasksNotMatched()
        End If
        ' Str gives a leading space for positive numbers, so 3 changes and 2 appended tasks
        ' produce "Refresh Complete. 3 date(s) changed  2 Tasks appended", with two spaces before
        ' the 2.
        refreshoutputstring = "Refresh Complete." + Str(dateschanged) + " date(s) changed"
        If nTasksAppended > 0 Then refreshoutputstring = refreshoutputstring + " " + Str(nTasksAppended) + " Tasks appended"
        objmilestones.SetStatusMessage("100%")
        ' Keeps a running total of changed dates across successive refreshes held in this module.
        multiNsymbolsChanged = multiNsymbolsChanged + dateschanged
        WriteOutRefreshRecord((refreshoutputstring))
        Logthis2(refreshoutputstring)
        Logthis2(" -------------------------------------------")
        ' Task rows are sorted after each refresh except in the two multi-project refresh modes.
        If ProjectInterfaceType <> "refreshmulti" And ProjectInterfaceType <> "refreshmultipserver" Then
            Sortalltaskrows()
        Else
            If ProjectInterfaceType <> "refreshmulti" And ProjectInterfaceType <> "refreshmultipserver" Then
                objproject = Nothing
                objprojectnew = Nothing
            End If
            If ProjectInterfaceType <> "refreshmulti" And ProjectInterfaceType <> "refreshmultipserver" And ProjectInterfaceType <> "psrefreshmenu" Then Call CleanupAndEnd()
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Returns 1 when the seventh comma-separated field of the symbol's SymbolTag has more than one
    ''' character; otherwise it returns 0, including when the read throws. For example,
    ''' "a,b,c,d,e,f,xy" gives 1, while "a,b,c,d,e,f,x", or any tag with fewer than seven fields,
    ''' gives 0.
    ''' </summary>
    Public Function Checksymbolfornickname(ByVal ntask As Integer, ByVal nsymbol As Integer, ByVal nObject As Object) As Integer
        Dim sSymboltagarray() As String

        Dim sSymboltagstring As String
        Checksymbolfornickname = 0
        Try
            sSymboltagstring = objmilestones.getsymbolproperty(ntask, nsymbol, "SymbolTag")
            'make sure you check the tags of this symbol and if the symbol has a
            'nickname, then create a collection of tasks with the nickname in F4097
            sSymboltagarray = Split(sSymboltagstring, ",")
            ' UBound above 5 means at least seven fields, so index 6 exists.
            If UBound(sSymboltagarray) > 5 Then
                'if the nickname textlen parameter is > 1 then this symbol has a nickname
                If Len(sSymboltagarray(6)) > 1 Then
                    Checksymbolfornickname = 1
                End If
            End If
        Catch ex As Exception
            Logerrormessage("E1", "Checksymbolfornickname")
        End Try

    End Function

    ''' <summary>
    ''' Logs every symbol's flag on every chart line as one text block under the given location, and
    ''' only when bDebugging is True.
    ''' </summary>
    Public Sub Writeoutdebugautomationint(ByVal location As String)
        Dim nnumbersymbols As Integer
        Dim numline As Integer
        Dim v As Integer
        Dim numsym As Integer
        If bDebugging = False Then Exit Sub
        Try
            If objmilestones Is Nothing = True Then Exit Sub
            ' Lines and symbols are numbered from 1, so both loops start at 1. An empty chart logs
            ' an empty string.
            nnumbersymbols = objmilestones.getnumberoflines()
            Dim final As String
            final = ""
            For numline = 1 To nnumbersymbols
                v = objmilestones.getnumberofsymbolsinline(numline)
                For numsym = 1 To v
                    ' tempflagval is a shared field, so this overwrites whatever value it held
                    ' before the call.
                    tempflagval = Getsymbolflag(numline, numsym)
                    final = final & "  task:" & numline & "   sym:" & numsym & "  flag: " & tempflagval & vbCrLf
                Next
            Next
            Logthis(final, location)
        Catch ex As Exception
            Logerrormessage("1", "Writeoutdebugautomationint")
        End Try
    End Sub






End Module
