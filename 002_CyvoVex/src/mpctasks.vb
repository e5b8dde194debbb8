Imports Microsoft.Office.Interop

Partial Module MPCTasks
    Dim successor1() As String
    Dim successor2() As String
    Dim successor3() As String
    Dim successor4() As String
    Dim successor5() As String
    Dim successor1type() As String
    Dim successor2type() As String
    Dim successor3type() As String
    Dim successor4type() As String
    Dim successor5type() As String
    Public nsuccessors() As Integer
    Dim fullpathindex() As Integer
    Dim fullpath() As String
    Dim fullpathonly() As String
    Dim plannedfinishsymbolindex() As Integer
    Dim fileindex As Integer
    Dim ParentPath As String

    Dim UniqueID() As String
    Dim tempstring As String
    Dim Currentsubprojectname As String
    Dim numberofsuccessors As Integer
    Public bCycleColors As Boolean
    Public iCurrentColor As Integer
    Public iStartTBSymbol As Integer
    Public iFinishTBSymbol As Integer
    Public iBar As Integer

    ''' <summary>
    ''' Returns the colour row after currentcolor, skipping rows 4 to 5 and 8, and wrapping from 32
    ''' back to 1. For example, 3 gives 6, 7 gives 9 and 32 gives 1. The toolbox symbol pair comes
    ''' from the incoming colour: 3 gives symbols 5 and 6.
    ''' </summary>
    Function NextColorRow(ByVal currentcolor As Integer) As Integer
        Dim nextrow As Integer
        nextrow = currentcolor + 1
        If nextrow = 4 Then nextrow = 6
        If nextrow = 8 Then nextrow = 9
        If nextrow > 32 Then nextrow = 1
        iStartTBSymbol = (currentcolor - 1) * 2 + 1
        iFinishTBSymbol = iStartTBSymbol + 1
        iBar = nextrow
        NextColorRow = nextrow
    End Function


    ''' <summary>
    ''' Two passes over the same task collection. The first counts the rows that pass the filters so
    ''' the arrays can be sized. The second writes one row per task. Both passes must apply the same
    ''' filters, or row numbers and array sizes disagree.
    ''' </summary>
    Public Sub PutOutTasks()
        'tasks are held in the object MPCMainA.objmilestones
        ReDim Preserve fullpath(1)
        ReDim Preserve fullpathonly(1)
        ReDim Preserve fullpathindex(1)
        ReDim Preserve plannedfinishsymbolindex(1)
        FNname = "PutOutTasks"
        Logthis("1", "PutOutTasks")

        If MPCMainA.bIsFileXML Then
            PutOutTasksXML()
        Else
            Dim objmilestones As Object = MPCMainA.objmilestones


            MPCMainA.errortext = "start"

            MPCMainA.currentpage = 1

            fileindex = 1
            columncharsleft1 = 0
            columncharsleft2 = 0
            columncharsleft3 = 0
            columncharsleft4 = 0
            columncharsleft5 = 0

            columncharsright1 = 0
            columncharsright2 = 0
            columncharsright3 = 0
            columncharsright4 = 0
            columncharsright5 = 0

            objmilestones.setmiscproperty("Use4DigitYears", "1")
            objmilestones.refresh()
            MPCMainA.earliestday = MPCMainA.ProjectFinishDate
            MPCMainA.latestday = MPCMainA.ProjectStartDate


            objmilestones.settoolboxsymbolproperty(1, "usage", "normal")
            objmilestones.settoolboxsymbolproperty(2, "usage", "normal")
            objmilestones.settoolboxsymbolproperty(3, "usage", "normal")
            objmilestones.settoolboxsymbolproperty(4, "usage", "normal")

            If isDateSensitive = 1 Then
                objmilestones.setsymbolfilltostatus("on")

                objmilestones.setconnectorfilltostatus("on")
            End If

            Dim whichlineistaskon As Integer
            Dim whichcolumn As Integer

            Dim tempstring As String
            Dim tsk As Microsoft.Office.Interop.MSProject.Task
            Dim previousall As Integer
            Dim tmpTasks As Microsoft.Office.Interop.MSProject.Tasks
            Dim numberoflines As Integer
            Dim numsymbs As Integer
            Dim MaxReRefreshTasks As Integer

            whichlineistaskon = 0
            whichcolumn = SmartStringToInt(objmilestones.getsummarybardisplay, 0)

            If LinesPerPage > 0 And LinesPerPage < 300 Then


                If WhichMain <> "customtemplate" Then
                    objmilestones.setlinesperpage(LinesPerPage)
                End If
            End If
            MPCMainA.newPage = 1

            MPCMainA.currentpage = 1

            fullpathindex(1) = 1
            fullpath(1) = objproject.FullName

            fullpathonly(1) = objproject.FullName


            objmilestones.ResetEscapeKey()
            currenttask = 0  'currenttask gets incremented to refer to the list of tasks
            Try
                If iAddProjectSummaryBars = 0 Then
                    objmilestones.SetSummaryBarDisplay(2)
                Else
                    objmilestones.SetSummaryBarDisplay(0)
                End If
                objmilestones.SetHideBaselineSummaryBar("off")
                MPCMainA.totaltasks = 0
            Catch ex As Exception
                Dim temp As String = "1a"
                Dodebugmessage(temp, "PutOutTasks")
            End Try

            Try
                tmpTasks = objproject.Application.ActiveSelection.Tasks
                If tmpTasks Is Nothing Then GoTo usedefault
                ' A selection of fewer than three tasks is treated as no selection, and the whole
                ' project's task list is used instead.
                If tmpTasks.Count() < 3 Then GoTo usedefault
            Catch ex1 As Exception
                Dim temp As String = "1b"

                Dodebugmessage(temp, "PutOutTasks")
                GoTo 1
            End Try

            GoTo 3
1:
            'gets here if currently selected tasks are none, e.g. the active view is a sheet or the selected tasks are resources
usedefault:
            tmpTasks = objproject.Tasks
3:          '      ok what happens if the action is selected tasks, but there are no selected tasks ?

            currenttask = 0  'currenttask gets incremented to refer to the list of tasks

            Try
                If tmpTasks Is Nothing Then
                    objmilestones.displaymessagebox("No tasks in current selection.  Current Flag: " & SelectionFlag)
                    CleanupAndEnd()
                End If
                For Each tsk In tmpTasks
                    If tsk Is Nothing Then Continue For

                    If ptemplatename = "criticaltasks" Then
                        If tsk.Critical = False Then Continue For
                    End If

                    If Len(SelectionFlag) > 3 And TaskSelectFlag(tsk) = False Then Continue For
                    'Special code for "active selection flag"

                    If tsk.OutlineLevel > useroutlinelevel Then
                        Continue For
                    End If
                    currenttask = currenttask + 1
                    Checkforescapekey()
                    Refreshstatusform("Scanning Tasks " & currenttask)
                    ' Once the count passes 20000 the run ends through CleanupAndEnd.
                    If currenttask > 20000 Then
                        objmilestones.DisplayMessageBox("Microsoft Project File Exceeds 20000 Tasks")
                        CleanupAndEnd()

                    End If


                Next tsk
            Catch ex As Exception
                Logerrormessage("E1", "PutOutTasks")
                GoTo 4
            End Try
            If currenttask < 1 Then
                objmilestones.DisplayMessageBox("No tasks in current selection.  Current Flag: " & SelectionFlag)
                CleanupAndEnd()

            End If

            ' Arrays are sized once from the first-pass count. The + 1 leaves room for the row
            ' after the last one.
            AllocTaskMemory(currenttask)
            ReDim Preserve fullpath(currenttask + 1)
            ReDim Preserve fullpathonly(currenttask + 1)
            ReDim Preserve fullpathindex(currenttask + 1)
            ReDim Preserve UniqueID(currenttask + 1)
            ReDim Preserve plannedfinishsymbolindex(currenttask + 1)
            previousall = currenttask
4:
            currenttask = 0
            Refreshstatusform("Allocating memory" & whichlineistaskon)
            Currentsubprojectname = objproject.FullName
            'Here we go through the tasks and put out one row of symbols for each task

            For Each tsk In tmpTasks
                If tsk Is Nothing Then GoTo 6

                Try
                    'this section keeps track of what project name, for a subproject

                    Checkforescapekey()

                    If ptemplatename = "criticaltasks" Then
                        If tsk.Critical = False Then GoTo 6
                    End If
                    'check this as well, deals with subsummary tasks

                    If tsk Is Nothing Then GoTo 5
                    If tsk.OutlineLevel > useroutlinelevel Then GoTo 6
                    Checkforescapekey()

                    If MPCMainA.bcanceltasks = True Then
                        GoTo 10
                    End If

                    If Len(SelectionFlag) > 3 And TaskSelectFlag(tsk) = False Then GoTo 6
                    'Special code for "active selection flag"

                    MPCMainA.totaltasks = MPCMainA.totaltasks + 1

                    currenttask = currenttask + 1

                    If tsk Is Nothing Then GoTo 5  'MSPRoject does not return an object, just a tasks collection

                    If tsk.Parent IsNot Nothing Then
                        ' With subprojects inserted, the file name comes from tsk.Project alone.
                        ' Otherwise the parent's folder is prefixed. Both forms feed fullpath,
                        ' which successor lookups match against.
                        If objproject.Subprojects.Count > 0 Then

                            'inside of the Tag, put the project name, then its tag.  Show the project name on the schedule
                            Currentsubprojectname = tsk.Project & ".mpp"
                            GoTo 8
                        Else
                            ParentPath = tsk.Parent.Path
                        End If
                    End If
                Catch ex As Exception
                    Logerrormessage("E2", "PutOutTasks")
                    GoTo 7
                End Try
                Try
                    Currentsubprojectname = ParentPath & "\" & tsk.Project & ".mpp"
                    GoTo 8
                Catch ex As Exception
                    Logerrormessage("E3", "PutOutTasks")
                End Try
7:
                If tsk Is Nothing Then GoTo 5
                ' Fallback when the path could not be built. A task inside a subproject uses that
                ' subproject's name, and any other uses the master file's name.
                If Not CBool(tsk.Parent) And tsk.Subproject = "" Then
                    whichlineistaskon = 1
                Else
                    If tsk.Subproject > "" Then
                        Currentsubprojectname = tsk.Subproject
                    Else
                        Currentsubprojectname = objproject.FullName
                    End If
                End If
8:
                ' Undoes the row count for a task the selection filter rejects, so the next
                ' accepted task reuses the row.
                If Len(SelectionFlag) > 3 And TaskSelectFlag(tsk) = False Then
                    currenttask = currenttask - 1
                    GoTo 6
                End If

                Try

                    PutOutSingleTask(tsk, MPCMainA.totaltasks)
                    PutOutColumnValues(tsk, MPCMainA.totaltasks)

                    Setthecurrentpagefortask(MPCMainA.totaltasks)
                    GoTo 6
                Catch ex As Exception
                    Dodebugmessage("4a", "PutOutTasks")
                End Try
5:
                'we get here when task is nothing or doesn't get put out most likely.  Puts a blank line out at least
                Try
                    ' Holds the row with a placeholder in cell 20 and an outline level one below
                    ' the last task. Later rows then stay in place.
                    objmilestones.putcell(currenttask, 20, "Blank Row")
                    SetFixOutlineLevel(currenttask, MPCMainA.lastoutlinelevel + 1)
                Catch ex As Exception
                    Dodebugmessage("4b", "PutOutTasks")
                End Try

6:
                currentrow = currenttask
                Refreshstatusform("Task: " & currenttask & " of: " & previousall)
            Next tsk
            ' Connectors can only be drawn after every row exists, because targets may lie on
            ' later rows.
            If ganttshowdependencies = 1 Then

                DoSuccessors()
            End If
            Refreshmilestones()

            SetTheStartAndEndDatesAfterMakingSchedule()

            Dim linenumber As Integer
            numberoflines = SmartStringToInt(objmilestones.getnumberoflines, 10)
            Try
                ' Deletes empty lines from the bottom up. It stops at the first line that has a
                ' symbol, or text in any of cells 1 to 20, so empty lines between tasks stay.
                For linenumber = numberoflines To 1 Step -1
                    'Scanning the file from the bottom to the top
                    numsymbs = CInt(CStr(objmilestones.getnumberofsymbolsinline(linenumber)))
                    Dim j1 As Integer
                    If numsymbs < 1 Then
                        For j1 = 1 To 20
                            'scanning the cells from left to right
                            tempstring = objmilestones.getcelltext(linenumber, j1)
                            If Len(tempstring) > 0 Then
                                GoTo 9
                            End If
                        Next
                        objmilestones.deletetaskline(linenumber)
                    Else
                        GoTo 9
                    End If

                Next
            Catch ex As Exception
                Logerrormessage("E5", "PutOutTasks")
            End Try

9:
            Try
                previousall = 0
                ' Limits status updates to about 200 during sorting. For example, 1000 lines gives
                ' a step of 5, and under 200 lines gives a step of 1.
                MaxReRefreshTasks = SmarterC1INT(numberoflines / 200)
                If MaxReRefreshTasks < 1 Then MaxReRefreshTasks = 1
                Refreshstatusform("Sorting")
                Dim ist As Integer
                bNeedToSortSymbols = False
                For ist = 1 To numberoflines
                    Checkforescapekey()
                    'Need to be sure that the space can be added between symbols
                    objmilestones.SortSymbols(ist)
                    'works especially well with an added space between symbols
                    If ist > previousall Then
                        Refreshstatusform("Sorting: " & ist)
                        previousall = previousall + MaxReRefreshTasks
                    End If
                Next

                Refreshstatusform("Finished Sorting")
            Catch ex As Exception
                Logerrormessage("E6", "PutOutTasks")
            End Try
10:
            'Now get the current date.
            Try
                MPCMainA.ProjectCurrentDate = CDate(objproject.CurrentDate)
                SetTheCurrentDate(FormatTheDateStringShort(MPCMainA.ProjectCurrentDate), MPCMainA.objmilestones)
            Catch ex As Exception
                Logerrormessage("E7", "PutOutTasks")

            End Try

            MPCMainA.errortext = "Finish"
            objmilestones = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Writes only tasks whose start variance is above 0. There is no counting pass, so the path
    ''' arrays grow by one row per accepted task.
    ''' </summary>
    Public Sub PutOutSlippingTasks()

        ReDim Preserve fullpath(1)
        ReDim Preserve fullpathonly(1)
        ReDim Preserve fullpathindex(1)
        ReDim Preserve plannedfinishsymbolindex(1)
        FNname = "PutOutSlippingTasks"
        Logthis("1", "PutOutSlippingTasks")
        Dim objmilestones As Object
        objmilestones = MPCMainA.objmilestones
        Try
            FNname = "PutOutSlippingTasks"
            MPCMainA.errortext = "start"

            MPCMainA.currentpage = 1

            fileindex = 1
            ' Summary bars are always on for this report, whatever the caller set.
            iAddProjectSummaryBars = 1
            columncharsleft1 = 0
            columncharsleft2 = 0
            columncharsleft3 = 0
            columncharsleft4 = 0
            columncharsleft5 = 0
            columncharsright1 = 0
            columncharsright2 = 0
            columncharsright3 = 0
            columncharsright4 = 0
            columncharsright5 = 0


        Catch ex As Exception
            Logerrormessage("E1", "PutOutSlippingTasks")

        End Try
        Dim tsk As Microsoft.Office.Interop.MSProject.Task
        Dim previousall As Integer
        Dim whichcolumn As Integer
        Dim whichlineistaskon As Integer
        Try
            whichcolumn = 0
            If isDateSensitive = 1 Then
                objmilestones.setsymbolfilltostatus("on")

                objmilestones.setconnectorfilltostatus("on")

            End If

            whichcolumn = SmartStringToInt(objmilestones.getsummarybardisplay, 0)
            If whichcolumn = 0 Then
                bSummary = True
            End If

        Catch ex As Exception
            Logerrormessage("E2", "PutOutSlippingTasks")
        End Try
        Try

            If LinesPerPage > 0 And LinesPerPage < 300 Then


                If majortypestring <> "custom" Then
                    objmilestones.setlinesperpage(LinesPerPage)
                End If
            End If

        Catch ex As Exception
            Logerrormessage("E3", "PutOutSlippingTasks")

        End Try

        MPCMainA.newPage = 1

        MPCMainA.currentpage = 1

        fullpathindex(1) = 1
        fullpath(1) = objproject.FullName

        fullpathonly(1) = objproject.FullName

        objmilestones.ResetEscapeKey()

        currenttask = 0  'currenttask gets incremented to refer to the list of tasks
        objmilestones.SetSummaryBarDisplay(2)
        objmilestones.SetHideBaselineSummaryBar("off")
        MPCMainA.totaltasks = 0

        previousall = currenttask
        currenttask = 0
        Currentsubprojectname = objproject.FullName
        'Here we go through the tasks and put out one row of symbols for each task

        For Each tsk In objproject.Tasks

            Try

                Checkforescapekey()

                If tsk Is Nothing Then GoTo 9

                ' A start variance of 0 or less means the task is not slipping, and the task gets
                ' no row.
                If tsk.StartVariance <= 0 Then GoTo 10
                If tsk.OutlineLevel > useroutlinelevel Then GoTo 10


                If MPCMainA.bcanceltasks = True Then
                    GoTo 8
                End If
                If Len(SelectionFlag) > 3 And TaskSelectFlag(tsk) = False Then GoTo 10
                'Special code for "active selection flag"

                MPCMainA.totaltasks = MPCMainA.totaltasks + 1

                currenttask = currenttask + 1

                If tsk Is Nothing Then GoTo 9  'MSPRoject does not return an object, just a tasks collection
                ReDim Preserve fullpath(currenttask + 1)
                ReDim Preserve fullpathonly(currenttask + 1)
                ReDim Preserve fullpathindex(currenttask + 1)
                ReDim Preserve UniqueID(currenttask + 1)
                ReDim Preserve plannedfinishsymbolindex(currenttask + 1)

                If tsk.Parent IsNot Nothing Then
                    If objproject.Subprojects.Count > 0 Then

                        'inside of the Tag, put the project name, then its tag.  Show the project name on the schedule
                        Currentsubprojectname = tsk.Project & ".mpp"
                        GoTo 7
                    Else
                        ParentPath = tsk.Parent.Path
                    End If

                End If

            Catch ex As Exception
                Logerrormessage("E4", "PutOutSlippingTasks")
            End Try
            Try
                Currentsubprojectname = ParentPath & "\" & tsk.Project & ".mpp"
            Catch ex As Exception
                If tsk Is Nothing Then GoTo 9
                If Not CBool(tsk.Parent) And tsk.Subproject = "" Then
                    whichlineistaskon = 1
                Else
                    If tsk.Subproject > "" Then
                        Currentsubprojectname = tsk.Subproject
                    Else
                        Currentsubprojectname = objproject.FullName
                    End If
                End If
            End Try
7:
            Try
                If Len(SelectionFlag) > 3 And TaskSelectFlag(tsk) = False Then
                    currenttask = currenttask - 1
                    GoTo 10
                End If

                ReDim Preserve fullpath(currenttask + 1)
                ReDim Preserve fullpathonly(currenttask + 1)

                ReDim Preserve plannedfinishsymbolindex(currenttask + 1)

                PutOutSingleTask(tsk, MPCMainA.totaltasks)

                PutOutColumnValues(tsk, MPCMainA.totaltasks)

            Catch ex As Exception
                Logerrormessage("E5", "PutOutSlippingTasks")

            End Try
            GoTo 10


9:
            'we get here when task is nothing
            'This serves as a blank line if the task is nothing
            objmilestones.putcell(currenttask, 20, "Blank Row")
            SetFixOutlineLevel(currenttask, MPCMainA.lastoutlinelevel + 1)

10:
            currentrow = currenttask
            Refreshstatusform("Task: " & currenttask & " of: " & previousall)
            ' Runs for every task, including skipped ones, so the page follows the last row
            ' written.
            Setthecurrentpagefortask(currenttask)

            NTotalTasksImported = NTotalTasksImported + 1

        Next tsk
        ' currentrow stays 0 only when no task passed the filters.
        If currentrow = 0 Then
            objmilestones.displaymessagebox("No slipping tasks in this project!")
        End If

        Refreshmilestones()

8:

        objmilestones = Nothing

        MPCMainA.errortext = "Finish"
    End Sub
    ''' <summary>
    ''' Switches the chart's page only when the row lies on a page other than the one shown.
    ''' </summary>
    Public Sub Setthecurrentpagefortask(ByVal taskno As Integer)
        Dim tmppage As Integer
        Dim objmilestones As Object
        objmilestones = MPCMainA.objmilestones
        Try
            tmppage = objmilestones.getpageoftaskline(taskno)
            MPCMainA.currentpage = CInt(objmilestones.getcurrentpage())
            If tmppage <> MPCMainA.currentpage Then
                objmilestones.setcurrentpage(tmppage)
            End If

        Catch ex As Exception
            Dim temp As String = "E1"
            Logerrormessage(temp, "setthecurrentpagefortask")
        End Try
        objmilestones = Nothing
    End Sub
    ''' <summary>
    ''' Writes only tasks with 0 percent complete. Links are turned off at the end, so this report
    ''' never shows dependency lines.
    ''' </summary>
    Public Sub PutOutUnstartedTasks()
        ReDim Preserve fullpath(1)
        ReDim Preserve fullpathonly(1)
        ReDim Preserve fullpathindex(1)
        ReDim Preserve plannedfinishsymbolindex(1)
        FNname = "PutOutUnstartedTasks"
        Logthis("1", "PutOutUnstartedTasks")

        Dim objmilestones As Object = MPCMainA.objmilestones

        FNname = "PutOutUnstartedTasks"
        MPCMainA.errortext = "start"

        MPCMainA.currentpage = 1

        fileindex = 1
        iAddProjectSummaryBars = 1
        columncharsleft1 = 0
        columncharsleft2 = 0
        columncharsleft3 = 0
        columncharsleft4 = 0
        columncharsleft5 = 0

        columncharsright1 = 0
        columncharsright2 = 0
        columncharsright3 = 0
        columncharsright4 = 0
        columncharsright5 = 0

        If isDateSensitive = 1 Then
            objmilestones.setsymbolfilltostatus("on")

            objmilestones.setconnectorfilltostatus("on")

        End If

        Dim whichcolumn As Integer
        Dim whichlineistaskon As Integer

        Try
            whichcolumn = SmartStringToInt(objmilestones.getsummarybardisplay, 0)
            If whichcolumn = 0 Then
                bSummary = True
            End If


            If LinesPerPage > 0 And LinesPerPage < 300 Then


                If majortypestring <> "custom" Then
                    objmilestones.setlinesperpage(LinesPerPage)
                End If
            End If

            MPCMainA.newPage = 1

            MPCMainA.currentpage = 1

            fullpathindex(1) = 1
            fullpath(1) = objproject.FullName

            fullpathonly(1) = objproject.FullName


            objmilestones.ResetEscapeKey()

        Catch ex As Exception
            Logerrormessage("E1", "PutOutUnstartedTasks")

        End Try
        currenttask = 0  'currenttask gets incremented to refer to the list of tasks
        objmilestones.SetSummaryBarDisplay(2)
        objmilestones.SetHideBaselineSummaryBar("off")
        MPCMainA.totaltasks = 0


        Dim temptotaltasks As Integer
        Dim tsk As Microsoft.Office.Interop.MSProject.Task

        temptotaltasks = currenttask
        currenttask = 0
        Currentsubprojectname = objproject.FullName
5:      'Here we go through the tasks and put out one row of symbols for each task
        For Each tsk In tasks
            If tsk Is Nothing Then GoTo 91
            Checkforescapekey()
            If tsk Is Nothing Then GoTo 90
            ' Any progress at all drops the task from this report.
            If tsk.PercentComplete > 0 Then GoTo 91
            If tsk.OutlineLevel > useroutlinelevel Then GoTo 91

            If MPCMainA.bcanceltasks = True Then
                GoTo 8
            End If
            If Len(SelectionFlag) > 3 And TaskSelectFlag(tsk) = False Then GoTo 91
            'Special code for "active selection flag"

            MPCMainA.totaltasks = MPCMainA.totaltasks + 1

            currenttask = currenttask + 1
            If tsk Is Nothing Then GoTo 90  'MSPRoject does not return an object, just a tasks collection
            ReDim Preserve fullpath(currenttask + 1)
            ReDim Preserve fullpathonly(currenttask + 1)
            ReDim Preserve fullpathindex(currenttask + 1)
            ReDim Preserve UniqueID(currenttask + 1)
            ReDim Preserve plannedfinishsymbolindex(currenttask + 1)
            If tsk.Parent IsNot Nothing Then
                If objproject.Subprojects.Count > 0 Then

                    'inside of the Tag, put the project name, then its tag.  Show the project name on the schedule
                    Currentsubprojectname = tsk.Project & ".mpp"
                    GoTo 2
                Else
                    ParentPath = tsk.Parent.Path
                End If
            End If
            Try
                Currentsubprojectname = ParentPath & "\" & tsk.Project & ".mpp"
                GoTo 2
            Catch ex As Exception
                Logerrormessage("E2", "PutOutUnstartedTasks")
            End Try
            If tsk Is Nothing Then GoTo 90
            If Not CBool(tsk.Parent) And tsk.Subproject = "" Then
                whichlineistaskon = 1
            Else
                If tsk.Subproject > "" Then
                    Currentsubprojectname = tsk.Subproject
                Else
                    Currentsubprojectname = objproject.FullName

                End If
            End If
2:
            If Len(SelectionFlag) > 3 And TaskSelectFlag(tsk) = False Then
                currenttask = currenttask - 1
                GoTo 91
            End If

            ReDim Preserve fullpath(currenttask + 1)
            ReDim Preserve fullpathonly(currenttask + 1)
            ReDim Preserve plannedfinishsymbolindex(currenttask + 1)

            PutOutSingleTask(tsk, MPCMainA.totaltasks)

            PutOutColumnValues(tsk, MPCMainA.totaltasks)

            GoTo 91
90:
            'we get here when task is nothing
            'This serves as a blank line if the task is nothing
            objmilestones.putcell(currenttask, 20, "Blank Row")
            SetFixOutlineLevel(currenttask, MPCMainA.lastoutlinelevel + 1)
91:
            currentrow = currenttask
            Refreshstatusform("Task: " & currenttask & " of: " & temptotaltasks)
            NTotalTasksImported = NTotalTasksImported + 1
        Next tsk

        Refreshmilestones()

8:

        objmilestones.SetShowLinks("off")
        MPCMainA.errortext = "Finish"
        objmilestones = Nothing
    End Sub

    ''' <summary>
    ''' Fills the legend only for the wizard's custom-symbology template. Legend rows are numbered
    ''' in sequence over the fields not set to "none". If fields 1 and 3 are used, they get legend
    ''' rows 1 and 2.
    ''' </summary>
    Public Sub Buildlegendforcustomsymbology()
        Dim ilegendrow As Integer
        Dim legendtext As String
        Dim shapeindex As Integer

        If WhichMain <> "wizard" Then Exit Sub
        ilegendrow = 0
        'when we get here, the variables in MPCWizmain have been filled in
        If ptemplatename = "ganttbars-customsymbology" Then
            MPCMainA.objmilestones.setlegendproperty("Clearlegend", 0, 0)

            Dim i As Integer
            For i = 1 To 7
                legendtext = CCDateField(i)
                If LCase(legendtext) = "none" Then Continue For
                shapeindex = CCSymShape(i)
                ilegendrow = ilegendrow + 1

                MPCMainA.objmilestones.setlegendtext(ilegendrow, legendtext)
                MPCMainA.objmilestones.SetLegendSymbology(ilegendrow, shapeindex, 0, 0)
                Dim barpresent As Integer
                barpresent = CCBarType(i)

            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds one symbol per custom date field (1 to 7) to the row, skipping fields set to "none" and
    ''' fields with no valid date. With iAddProjectSummaryBars at 0, summary tasks get no symbols.
    ''' </summary>
    Public Sub PutOutSingleRowOfCustomSymbology(ByRef tsk As Microsoft.Office.Interop.MSProject.Task, ByRef taskno As Integer, ByVal MilestonesObject As Object)
        '.  this outputs symbols for milestone-ish items

        If iAddProjectSummaryBars = 0 And tsk.Summary = True Then
            Exit Sub
        End If
        Dim taskpercentcomplete As Double
        Dim tempstring As String
        Dim tempdate As Date
        Dim symboltext1, symboltext2, symboltext3, finishsymbolnote As String
        Dim symbolshape, symboltype As Integer
        Dim symbolfill, noteonschedule As Integer
        Dim tempcellsymbols, temppercentcomplete, tempindex As Integer
        Dim symbollevel As Integer
        Dim taskvaluestring As String
        Dim tagstring As String

        taskpercentcomplete = Getpercentcompletevalue(PercentCompleteField, tsk)

        ' The custom settings load on first use. After that, CCDateField(1) is no longer Nothing.
        If CCDateField(1) Is Nothing Then
            Getcustomconstructsettings()
        End If
        Try
            With MilestonesObject
                ' Index the next added symbol will get on this row. It only advances after a
                ' successful add, so the percent override and flag reach the symbol just placed.
                tempcellsymbols = .getnumberofsymbolsinline(taskno) + 1
                For tempindex = 1 To 7
                    'There is going to be one symbol for TaskStartField1 to TaskStartField7 if they are not "None"

                    tempstring = CCDateField(tempindex)
                    If (FixedUpText(tempstring) = "none") Then Continue For

                    'The percent complete value of the construct
                    temppercentcomplete = CCPercentComplete(tempindex)

                    noteonschedule = CCSymShowNote(tempindex)

                    symboltext1 = CCSymText1(tempindex)
                    symboltext2 = CCSymText2(tempindex)
                    symboltext3 = CCSymText3(tempindex)
                    finishsymbolnote = CCSymbolNote(tempindex)

                    symbolshape = CCSymShape(tempindex)
                    symboltype = CCBarType(tempindex)
                    symbollevel = CCLevel(tempindex)

                    ' Bar type 0 means a lone symbol. Otherwise the fill points at the symbol one
                    ' after this one, the next one added.
                    If symboltype = 0 Then
                        symbolfill = 0
                    Else
                        symbolfill = tempcellsymbols + 1
                    End If

                    iShowNotesOnSchedule = noteonschedule

                    TempStartSymText1 = GetSymbolNoteorText(symboltext1, tsk)
                    TempStartSymtext2 = GetSymbolNoteorText(symboltext2, tsk)
                    TempStartSymtext3 = GetSymbolNoteorText(symboltext3, tsk)
                    FinishSymbolNoteString = GetSymbolNoteorText(finishsymbolnote, tsk)
                    tempdate = GetTaskValueDate(tsk, tempstring)
                    MPCMainA.milesdatestring = FormatTheDateStringShort(tempdate)

                    taskvaluestring = GetTaskValue(tsk, MPCMainA.projectrefreshvariable)
                    ' A field with no valid date for this task is logged and skipped, and no
                    ' symbol index is used up.
                    If (Not (BGetTaskValueDateValid)) Then
                        Logthis("Project Task" & taskvaluestring & " no date for field: " & tempstring, "PutOutRowOfCustomSymbology")
                        Continue For
                    End If
                    'DateField1 is converted into a milestones date


                    MPCMainA.milesdatestring = FormatTheDateStringShort(tempdate)

                    taskvaluestring = GetTaskValue(tsk, MPCMainA.projectrefreshvariable)

                    tagstring = GetSymbolTagString(taskvaluestring, tempstring, symboltext1, symboltext2, symboltext3, finishsymbolnote)

                    MPCMainA.nhour = Hour(tempdate)
                    MPCMainA.nMinute = Minute(tempdate)

                    Try
                        .AddSymbol(taskno, MPCMainA.milesdatestring, symbolshape, symboltype, symbolfill, 1, 0, 1, MPCMainA.nhour, MPCMainA.nMinute, TempStartSymText1, TempStartSymtext2, TempStartSymtext3, tagstring)

                        ' A construct with percent-complete set to 1 shows the task's own percent
                        ' complete on this symbol.
                        If temppercentcomplete = 1 Then
                            .setsymbolproperty(taskno, tempcellsymbols, "Percent1override", taskpercentcomplete)
                        End If
                        Setleveloflastsymbolonrow(MilestonesObject, taskno, symbollevel)
                        ' In the link-task-row modes, notes are attached only when
                        ' TagSymbolTextAndNotes is 1. In all other modes they always are.
                        If MPCMainA.ProjectInterfaceType = "linktaskrow" Or MPCMainA.ProjectInterfaceType = "linktaskrowdialog" Then
                            If MPCMainA.TagSymbolTextAndNotes = 1 Then
                                AddNoteToLastSymbolOnRow(MilestonesObject, taskno, FinishSymbolNoteString)
                            End If
                        Else
                            AddNoteToLastSymbolOnRow(MilestonesObject, taskno, FinishSymbolNoteString)
                        End If
                        If MPCMainA.bAppendingTasksDuringRefresh = True Then
                            Setsymbolflag(taskno, tempcellsymbols, 2) 'The refresh symbol flag
                        End If
                        tempcellsymbols = tempcellsymbols + 1
                    Catch ex As Exception
                        Logerrormessage("E1", "PutOutSingleRowOfCustomSymbology")
                    End Try
                Next
                .sortsymbols(currenttask)


            End With
            NTotalTasksImported = NTotalTasksImported + 1

        Catch ex As Exception
            Logerrormessage("E2", "PutOutSingleRowOfCustomSymbology")
        End Try
    End Sub
    ''' <summary>
    ''' Draws the task as a start and finish pair, shapes 1 and 2 for summary tasks or 3 and 4 for
    ''' others. A baseline pair, shapes 5 and 6, is added when a baseline exists. The tags end in
    ''' ",start" and ",finish" so GetStartSymbolIndex, GetFinishSymbolIndex and DoSuccessors can
    ''' find them.
    ''' </summary>
    Public Sub PutOutRoadMap(ByRef tsk As Microsoft.Office.Interop.MSProject.Task, ByRef taskno As Integer)
        FNname = "PutOutRoadMap"
        Logthis("1", "PutOutRoadMap")

        Dim chartaddressjoin, interimlastdate, tempstring1, tempstring2, taskrefreshid As String
        Dim str As Double
        Try

            With MPCMainA.objmilestones
                StartSymbolNoteString = ""
                FinishSymbolNoteString = ""
                MPCMainA.errortext = "start, taskno: " & taskno
                taskrefreshid = GetTaskValue(tsk, MPCMainA.projectrefreshvariable)
                CheckEarlyLateDates(tsk.Start)
                CheckEarlyLateDates(tsk.Finish)


                If StartSymbolTextLine1 <> "none" Then
                    tempstring1 = GetTaskValue(tsk, StartSymbolTextLine1)

                    tempstring1 = FormatSymbolText(tempstring1, StartSymbolTextLine1)
                Else
                    tempstring1 = ""
                End If
                If FinishSymbolTextLine1 <> "none" Then
                    tempstring2 = GetTaskValue(tsk, FinishSymbolTextLine1)

                    tempstring2 = FormatSymbolText(tempstring2, FinishSymbolTextLine1)
                Else
                    tempstring2 = ""
                End If

                ' DoSuccessors uses this as the default finish symbol index for connectors from
                ' this row.
                plannedfinishsymbolindex(currenttask) = 2

                MPCMainA.errortext = "non-summary"
                Dim tasklength As Integer
                ' Half the task length in whole days. For example, a 10-day task gives a point 5
                ' days after the start.
                tasklength = SmartStringToInt(DateDiff("d", tsk.Start, tsk.Finish), 0)
                interimlastdate = DateAdd("d", tasklength / 2, tsk.Start)

                MPCMainA.nhour = Hour(tsk.Start)
                MPCMainA.nMinute = Minute(tsk.Start)
                MPCMainA.milesdatestring = Hour(interimlastdate)
                Dim tempname As String
                tempname = tsk.Name

                If tsk.Summary = True Then
                    MPCMainA.milesdatestring = FormatTheDateStringShort(tsk.Start)
                    chartaddressjoin = GetSymbolTagString(taskrefreshid, "start", "name", "", "", StartSymbolNoteField)
                    .AddSymbol(currenttask, MPCMainA.milesdatestring, 1, 1, 2, 0, 0, 1, 12, 0, tempname, "", "", chartaddressjoin)
                    MPCMainA.milesdatestring = FormatTheDateStringShort(tsk.Finish)


                    chartaddressjoin = GetSymbolTagString(taskrefreshid, "finish", "", "", "", FinishSymbolNoteField)

                    .AddSymbol(currenttask, MPCMainA.milesdatestring, 2, 0, 0, 0, 0, 1, 12, 0, "", "", "", chartaddressjoin)

                    'Do stuff for last section of row
                    MPCMainA.milesdatestring = FormatTheDateStringShort(tsk.Start)
                    chartaddressjoin = taskrefreshid & ",start"
                Else
                    MPCMainA.milesdatestring = FormatTheDateStringShort(tsk.Start)

                    chartaddressjoin = GetSymbolTagString(taskrefreshid, "start", "name", "", "", StartSymbolNoteField)
                    .AddSymbol(currenttask, MPCMainA.milesdatestring, 3, 2, 2, 0, 0, 1, 12, 0, tempname, "", "", chartaddressjoin)
                    chartaddressjoin = GetSymbolTagString(taskrefreshid, "finish", "", "", "", FinishSymbolNoteField)
                    MPCMainA.milesdatestring = FormatTheDateStringShort(tsk.Finish)

                    .AddSymbol(currenttask, MPCMainA.milesdatestring, 4, 0, 0, 0, 0, 1, 12, 0, "", "", "", chartaddressjoin)

                End If

                Dim datechecking As String
                ' A baseline field that comes back as text instead of a date is treated as no
                ' baseline, and the baseline symbols are skipped.
                datechecking = LCase(tsk.BaselineStart.GetType().Name)

                Dim tempcountsymbols As Integer
                If datechecking <> "string" Then

                    tempcountsymbols = SmartStringToInt(.GetNumberOfSymbolsInLine(currenttask), 0)

                    If tempcountsymbols > 0 Then

                        MPCMainA.milesdatestring = FormatTheDateStringShort(tsk.BaselineStart)

                        chartaddressjoin = GetSymbolTagString(taskrefreshid, "baselinestart", "none", "none", "none", "none")

                        ' The baseline start will land at index count + 1, so its fill points at
                        ' count + 2, the baseline finish added next.
                        .AddSymbol(currenttask, MPCMainA.milesdatestring, 5, 3, tempcountsymbols + 2, 0, 0, 1, 12, 0, "", "", "", chartaddressjoin)

                        MPCMainA.milesdatestring = FormatTheDateStringShort(tsk.BaselineFinish)

                        chartaddressjoin = GetSymbolTagString(taskrefreshid, "baselineFinish", "none", "none", "none", "none")

                        .AddSymbol(currenttask, MPCMainA.milesdatestring, 6, 0, 0, 0, 0, 1, 12, 0, "", "", "", chartaddressjoin)
                    End If
                End If
                MPCMainA.milesdatestring = FormatTheDateStringShort(tsk.Start)

                Dim tempcountsymbols1 As Integer
                Dim tempstring As String
                tempcountsymbols = SmartStringToInt(.GetNumberOfSymbolsInLine(currenttask), 1)
                For tempcountsymbols1 = 1 To tempcountsymbols
                    tempstring = .getsymbolproperty(currenttask, tempcountsymbols1, "symboltag")
                    'the convention I am using is to have each symbol label end with the ",type" at the end
                    Dim Tagstringlength As Integer
                    ' The task hyperlink goes only on symbols whose tag contains ",fin".
                    Tagstringlength = InStr(tempstring, ",fin")
                    If Tagstringlength > 0 Then
                        hyperlinkstring = tsk.HyperlinkAddress
                        If Len(hyperlinkstring) > 3 Then
                            .setsymbolhyperlink(currenttask, tempcountsymbols1, hyperlinkstring)
                        End If
                    End If
                Next
                'This takes care of the special symbols in the notes column

                If StartSymbolNoteString <> "none" Then
                    StartSymbolNoteString = GetTaskValue(tsk, StartSymbolNoteField)
                    StartSymbolNoteString = FormatSymbolText(StartSymbolNoteString, StartSymbolNoteField)
                End If

                If FinishSymbolNoteString <> "none" Then
                    FinishSymbolNoteString = GetTaskValue(tsk, FinishSymbolNoteField)
                    FinishSymbolNoteString = FormatSymbolText(FinishSymbolNoteString, FinishSymbolNoteField)
                End If
                PutOutNotesOnSchedule(currenttask, "start", StartSymbolNoteString, -3, 3)
                PutOutNotesOnSchedule(currenttask, "finish", FinishSymbolNoteString, 3, -3)

                str = Smartstringtodouble(tsk.PercentComplete)

                ' Percent complete is shown only from 0 up to, but not including, 100.
                If str >= 0 And str < 100 Then
                    .setpercentcomplete(currenttask, str)
                End If

                .settoolboxsymbolproperty(1, "TextPosition", 10)
                NTotalTasksImported = NTotalTasksImported + 1

                .settoolboxsymbolproperty(2, "TextPosition", 13)

            End With
        Catch ex As Exception
            Logerrormessage("E1", "putoutroadmap")
        End Try
        MPCMainA.errortext = "finish"
    End Sub
    ''' <summary>
    ''' Writes one task row: successors, path key, outline level, hyperlink, then the symbols for
    ''' the current template, then column values, stoplight cells and the page break. The row is
    ''' currenttask, while taskno is passed on to the template writers.
    ''' </summary>
    Public Sub PutOutSingleTask(ByRef tsk As Microsoft.Office.Interop.MSProject.Task, ByRef taskno As Integer)

        'This routine puts out one row of tasks, starting on row "taskno"
        Dim statusstring As String
        FNname = "PutOutSingleTask"
        Logthis("1", "PutOutSingleTask")
        Dim objmilestones As Object = MPCMainA.objmilestones

        MPCMainA.errortext = "start, taskno: " & taskno

        numberofsuccessors = 0

        MPCMainA.bcanceltasks = False

        '.  currenttask starts incrementing at 1

        '.  can cancel if user presses abort
        Checkforescapekey()
        If tsk Is Nothing Then GoTo 99
        Dim tmpoutlinelevel As Integer
        tmpoutlinelevel = SmartStringToInt(tsk.OutlineLevel, 1)
        ' Raises the global outline limit when a deeper task arrives. The limit holds for later
        ' tasks too.
        If tmpoutlinelevel > useroutlinelevel Then
            useroutlinelevel = tmpoutlinelevel
        End If

        ' Must run before fullpath is set and after Currentsubprojectname is final for this task.
        ' Successor names are prefixed with that same project name.
        GetSuccessors(tsk)
        '.  this path is inside of a subproject under the master project
        fullpathindex(currenttask) = fileindex
        ' UniqueID and fullpath are indexed by currenttask, not taskno. The callers must have
        ' grown these arrays to at least currenttask before this runs.
        UniqueID(currenttask) = GetTaskValue(tsk, MPCMainA.projectrefreshvariable)
        Dim tempuniqueID As String
        tempuniqueID = GetTaskValue(tsk, MPCMainA.projectrefreshvariable)
        Dim taskuniqueid As String
        taskuniqueid = GetTaskValue(tsk, "uniqueid")
        Dim SuccessorTaskName As String
        Dim tmppath As String
5:
        MPCMainA.errortext = "PutCell 1"
        tmppath = fullpath(fullpathindex(currenttask))
        fullpathonly(currenttask) = tmppath
        SuccessorTaskName = taskuniqueid
        ' This is the key TargetTask searches for. It must keep the same shape as the successor
        ' names built in GetSuccessors, e.g. "C:\plans\a.mpp\42". Any change on one side means no
        ' connector finds its target.
        tmppath = Currentsubprojectname & "\" & SuccessorTaskName
        fullpath(currenttask) = tmppath

        tempstring = ""

        If nsuccessors Is Nothing Then
            'do nothing
        Else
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

        PutOutTaskCellTags(currenttask, tsk)
        SetFixOutlineLevel(currenttask, tsk.OutlineLevel)


        MPCMainA.lastoutlinelevel = SmartStringToInt(tsk.OutlineLevel, 1)

        MPCMainA.milesdatestring = FormatTheDateStringShort(tsk.Start)

        hyperlinkstring = tsk.HyperlinkAddress
        If Len(hyperlinkstring) > 3 Then
            objmilestones.SetTasklineHyperlink(currenttask, hyperlinkstring)
        End If

        ptemplatename = FixedUpText(ptemplatename)

        ' Roadmap templates are matched by their first 7 characters, so any name starting with
        ' "roadmap" takes this path.
        If Left(ptemplatename, 7) = "roadmap" Then
            PutOutRoadMap(tsk, taskno)
            GoTo 3
        End If

        If ptemplatename = "aheadbehindschedule" Then
            PutOutAheadBehind(tsk, taskno)
            GoTo 3
        End If

        PutOutSingleRowOfSymbology(tsk, taskno)
        GoTo 3
3:
        '.  added 2.0k
        If majortypestring = "earnedvalue" And ptemplatename = "graphonschedule" Then

            Try
                '.   11 is the BCWS
                If tsk.OutlineChildren.Count = 0 Then
                    objmilestones.putcell(currenttask, 11, tsk.BaselineCost)
                    objmilestones.putcell(currenttask, 12, tsk.ACWP)
                    objmilestones.putcell(currenttask, 13, tsk.BCWP)
                    objmilestones.putcell(currenttask, 14, tsk.BCWS)
                End If

            Catch ex As Exception
                Logerrormessage("E1", "putoutsingletask")
                GoTo 99
            End Try
            Try
                ' Both branches write the absolute CV, so column 2 shows no sign.
                If tsk.CV >= 0 Then
                    objmilestones.putcell(currenttask, 2, Format(tsk.CV, "$#,##0.00;($#,##0.00)"))
                Else
                    objmilestones.putcell(currenttask, 2, Format(Math.Abs(tsk.CV), "$#,##0.00;($#,##0.00)"))
                End If
                If tsk.SV >= 0 Then
                    objmilestones.putcell(currenttask, 3, Format(tsk.SV, "$#,##0.00;($#,##0.00)"))
                Else
                    objmilestones.putcell(currenttask, 3, Format(Math.Abs(tsk.SV), "$#,##0.00;($#,##0.00)"))
                End If
                ' This last write decides column 3: the signed SV, with negatives in parentheses.
                ' For example, -250 shows as ($250.00).
                objmilestones.putcell(currenttask, 3, Format(tsk.SV, "$#,##0.00;($#,##0.00)"))
            Catch ex As Exception
                Logerrormessage("E2", "putoutsingletask")
                GoTo 99
            End Try
        Else
            ' taskno is ByRef, so this can also change the caller's argument.
            taskno = currenttask
            PutOutColumnValues(tsk, taskno)
        End If

        Dim tempcellsymbols As Integer
        Dim temppercentcomplete As Integer
        Dim stopsignalstatus As Boolean

        stopsignalstatus = False
        ' Cost stoplight codes: 1 for within baseline cost, 2 for no valid baseline start, 3 for
        ' cost above baseline cost.
        If MDateChk(tsk.BaselineStart) = False Then stopsignalstatus = True
        '.  this reflects whether the task's start as done vs. the baseline start was a problem
        Try
            If CostStoplightcolumn > -1 Then
                tempcellsymbols = 1
                If stopsignalstatus = True Then
                    tempcellsymbols = 2
                Else
                    If tsk.BaselineCost < tsk.Cost Then
                        tempcellsymbols = 3
                    End If
                End If
                objmilestones.putcell(currenttask, CostStoplightcolumn, CStr(tempcellsymbols))
            End If
        Catch ex As Exception
            Logerrormessage("E3", "putoutsingletask")
            GoTo 99
        End Try

        stopsignalstatus = False
        Try
            If ScheduleStopLightColumn > -1 Then
                '.  set to 1 if task currently has no problem
                'set to 2 if changed in the past/todo
                'set to 3 if changed to be later
                If MDateChk(tsk.Start) = False Then
                    temppercentcomplete = 4
                Else
                    If MDateChk(tsk.BaselineStart) = False Then
                        stopsignalstatus = True
                        temppercentcomplete = 2
                    End If
                    If stopsignalstatus = False Then
                        If MDateChk(tsk.BaselineStart) = False Or tsk.BaselineFinish = tsk.Finish Then
                            temppercentcomplete = 2
                        Else
                            If tsk.BaselineFinish > tsk.Finish Then
                                temppercentcomplete = 3
                            Else
                                temppercentcomplete = 1
                            End If
                        End If
                    End If
                End If
                objmilestones.putcell(currenttask, ScheduleStopLightColumn, CStr(temppercentcomplete))
            End If
        Catch ex As Exception
            Logerrormessage("E4", "putoutsingletask")
            GoTo 99
        End Try

        Try
            If MPCMainA.numberofrows > currenttask Then
                statusstring = "Task: " & currenttask & " Of: " & MPCMainA.numberofrows
            Else
                statusstring = "Task: " & currenttask
            End If
            Refreshstatusform(statusstring)

            LinesPerPage = SmartStringToInt(objmilestones.getlinesperpage, 10)
        Catch ex As Exception
            Logerrormessage("E5", "putoutsingletask")
            GoTo 99
        End Try
        Try
            currentrow = currenttask
            ' Guards the division below. A page size under 3 is treated as 12 lines.
            If LinesPerPage < 3 Then LinesPerPage = 12
            ' Page of this row. With 12 lines per page, row 24 gives page 3.
            MPCMainA.newPage = SmarterC1INT(Fix((currenttask / LinesPerPage)) + 1)

            If MPCMainA.newPage > MPCMainA.currentpage Then
                ' Puts a spacer cell on the next row when a new page starts.
                objmilestones.putcell(currenttask + 1, 1, "  ")
                MPCMainA.currentpage = MPCMainA.newPage
            End If
            If ptemplatename = "evspipercentagebar(timephased)" Or ptemplatename = "evspipercentagebar" Then

                PutOutSpiPercentageBar(tsk, taskno)
            End If
        Catch ex As Exception
            Logerrormessage("E6", "putoutsingletask")
        End Try

99:
        MPCMainA.errortext = "finish"
        objmilestones = Nothing
    End Sub
    ''' <summary>
    ''' Reads up to five successors of tsk into the row arrays at currenttask as full path keys with
    ''' link types.
    ''' </summary>
    Public Sub GetSuccessors(ByRef tsk As Microsoft.Office.Interop.MSProject.Task)


        FNname = "GetSuccessors"
        Logthis("1", "GetSuccessors")


        Dim successortasknames(5) As String
        Dim separatorchar As String

        'say which project the task is on, use the task name


        Dim successortype(5) As Integer


        separatorchar = objproject.Application.ListSeparator
        Try

            Dim tempnumberofsuccessors, i, foundat As Integer

            Dim listofsuccessors() As String

            tempnumberofsuccessors = 0
            FNname = "GetSuccessors"
            MPCMainA.errortext = "Start"

            ' The separator starts as Project's list separator. A comma in the list replaces it,
            ' and a semicolon replaces that, so ";" wins when both appear.
            If InStr(tsk.UniqueIDSuccessors, ",") > 0 Then
                separatorchar = ","
            End If

            If InStr(tsk.UniqueIDSuccessors, ";") > 0 Then
                separatorchar = ";"
            End If
            numberofsuccessors = SmarterC1INT(tsk.SuccessorTasks.Count)


            If numberofsuccessors > 5 Then numberofsuccessors = 5
            If tsk.Successors = "" Then
                Dim nosuccessors As Boolean = True

            End If

            If numberofsuccessors > 0 Then

                'Here we set the array of dependent tasks for later processing

                listofsuccessors = Split(tsk.UniqueIDSuccessors, separatorchar)
                ' Split of an empty string returns an empty array, whose UBound is -1, giving a
                ' count of 0. Only then is the split retried with ";".
                numberofsuccessors = UBound(listofsuccessors) + 1
                If numberofsuccessors < 1 Then
                    separatorchar = ";"
                    listofsuccessors = Split(tsk.UniqueIDSuccessors, separatorchar)
                    numberofsuccessors = UBound(listofsuccessors) + 1


                End If
                ' At most five successors are kept per task. Any others get no connector.
                If numberofsuccessors > 5 Then numberofsuccessors = 5

                If numberofsuccessors > 0 Then
                    For i = 1 To numberofsuccessors
                        ' Type codes: 1 finish-to-start, 2 start-to-start, 3 start-to-finish, 4
                        ' finish-to-finish. AddVerticalConnector's Select Case uses the same
                        ' numbers.
                        successortype(i) = 1
                        Dim findit As Integer
                        'add the subproject path if it is not here

                        If InStr(1, listofsuccessors(i - 1), ".mpp") < 1 Then
                            successortasknames(i) = Currentsubprojectname & "\" & CStr(listofsuccessors(i - 1))
                        Else
                            successortasknames(i) = CStr(listofsuccessors(i - 1))
                        End If
                        ' A dependency suffix only counts when it lies after ".mpp" and past
                        ' position 5. Letters such as "FS" inside the path prefix are then not
                        ' taken for a link type.
                        foundat = InStr(successortasknames(i), ".mpp")

                        'first look for , next look for ;
                        'Then look for FS, SS, SF, FF and chop off the string at that point
                        findit = InStr(successortasknames(i), "FS")

                        If findit > 5 And findit > foundat Then
                            successortasknames(i) = Left(successortasknames(i), findit - 1)
                            successortype(i) = 1
                        End If

                        findit = InStr(successortasknames(i), "SS")

                        If findit > 5 And findit > foundat Then
                            successortasknames(i) = Left(successortasknames(i), findit - 1)
                            successortype(i) = 2
                        End If
                        findit = InStr(successortasknames(i), "SF")
                        If findit > 5 And findit > foundat Then
                            successortasknames(i) = Left(successortasknames(i), findit - 1)
                            successortype(i) = 3
                        End If
                        findit = InStr(successortasknames(i), "FF")
                        If findit > 5 And findit > foundat Then
                            successortasknames(i) = Left(successortasknames(i), findit - 1)
                            successortype(i) = 4

                        End If
                    Next
                End If
            End If
            ' The per-row successor arrays only grow to currenttask + 1. Slots past the count keep
            ' whatever was stored before, so readers must stay within nsuccessors.
            ReDim Preserve successor1(currenttask + 1)
            ReDim Preserve successor2(currenttask + 1)
            ReDim Preserve successor3(currenttask + 1)
            ReDim Preserve successor4(currenttask + 1)
            ReDim Preserve successor5(currenttask + 1)

            ReDim Preserve successor1type(currenttask + 1)
            ReDim Preserve successor2type(currenttask + 1)
            ReDim Preserve successor3type(currenttask + 1)
            ReDim Preserve successor4type(currenttask + 1)
            ReDim Preserve successor5type(currenttask + 1)
            ReDim Preserve nsuccessors(currenttask + 1)

            nsuccessors(currenttask) = numberofsuccessors
            If numberofsuccessors > 0 Then
                successor1(currenttask) = successortasknames(1)
                ' Types are stored as text such as "1". AddVerticalConnector compares them against
                ' numeric cases through implicit conversion.
                successor1type(currenttask) = CStr(successortype(1))

            End If
            If numberofsuccessors > 1 Then
                successor2(currenttask) = successortasknames(2)
                successor2type(currenttask) = CStr(successortype(2))
            End If
            If numberofsuccessors > 2 Then
                successor3(currenttask) = successortasknames(3)
                successor3type(currenttask) = CStr(successortype(3))
            End If
            If numberofsuccessors > 3 Then
                successor4(currenttask) = successortasknames(4)
                successor4type(currenttask) = CStr(successortype(4))
            End If
            If numberofsuccessors > 4 Then
                successor5(currenttask) = successortasknames(5)
                successor5type(currenttask) = CStr(successortype(5))
            End If
            nsuccessors(currenttask) = numberofsuccessors

        Catch ex As Exception
            Dim temp As String = "E1"
            Logerrormessage(temp, "getsuccessors")
        End Try
        MPCMainA.errortext = "finish"

    End Sub
    ''' <summary>
    ''' Second pass over the finished rows. For each row, up to five successors are resolved to rows
    ''' and a connector is added for each. A failure in any block leaves the loop, so no row after
    ''' it gets connectors.
    ''' </summary>
    Public Sub DoSuccessors()
        FNname = "DoSuccessors"
        Logthis("1", "DoSuccessors")

        Dim objmilestones As Object = MPCMainA.objmilestones

        If DontDoLinks = 1 Then GoTo 4
        Dim i, foundat As Integer
        Dim numberofsymbols As Integer
        Dim types As Object
        Dim numsymbs As Object
        Dim tempstring As String
        Dim fromsymbolcount As Integer
        Dim targetstartindex, targetfinishindex As Integer

        Try

            FNname = "DoSuccessors"
            If Len(SelectionFlag) > 3 Then
                If FixedUpText(SelectionFlag) <> "alltasks" Then
                End If
            End If

            'Next we draw the vertical connector lines from / to the appropriate symbols on the gantt chart
            'This is for dependent lines as well as summary rollup

            If ganttshowdependencies = 0 Then
                objmilestones.SetShowLinks("off")
            Else
                objmilestones.SetShowLinks("on")
            End If
        Catch ex As Exception
            Logerrormessage("E1", "DoSuccessors")
            GoTo 4
        End Try
        Dim j As Integer
        Dim symbolscount, collasttaskfromcell, coltarget1, collasttarget As Integer
        Dim tmpfromcell As Integer

        For j = 1 To MPCMainA.totaltasks
            Try
                '.  for each line item, there may be up to five successors.
                MPCMainA.errortext = "Start"
                Refreshstatusform("Pass 2. Task: " & j & " Of: " & MPCMainA.totaltasks)
                numberofsymbols = SmartStringToInt(objmilestones.GetNumberOfSymbolsInLine(j), 1)
                ' Falls back to the planned finish index that PutOutRoadMap stores as 2. A value
                ' below 1 is raised to 1.
                collasttaskfromcell = plannedfinishsymbolindex(j)
                coltarget1 = 1
                If collasttaskfromcell < 1 Then collasttaskfromcell = 1


                If numberofsymbols > 0 Then
                    For i = 1 To numberofsymbols

                        tempstring = objmilestones.getsymbolproperty(j, i, "Date")
                        types = objmilestones.getsymbolproperty(j, i, "SymbolType")
                        tmpfromcell = SmartStringToInt(types, 1)
                        ' Symbol types 2 and 4 count as finish symbols and 1 and 3 as start
                        ' symbols. Type 11 serves as both.
                        If tmpfromcell = 2 Or tmpfromcell = 4 Then
                            collasttaskfromcell = i
                        End If
                        If tmpfromcell = 1 Or tmpfromcell = 3 Then coltarget1 = i
                        If tmpfromcell = 11 Then
                            collasttaskfromcell = i
                            coltarget1 = i
                        End If
                    Next
                End If
            Catch ex As Exception
                Logerrormessage("E2", "DoSuccessors")
                Exit For
            End Try
            Try
                If nsuccessors Is Nothing Then
                    'do nothing
                Else

                    If nsuccessors(j) > 0 Then

                        foundat = 1

                        i = TargetTask(j, foundat)
                        ' A successor not found among the placed rows, for example one filtered
                        ' out by selection or outline level, is skipped without a line.
                        If i < 0 Then GoTo 2

                        'Now that targettask is defined, look for what kind of symbol to draw the vertical line to 
                        collasttarget = 2 'this refers to the finish symbol
                        coltarget1 = 1
                        numsymbs = objmilestones.getnumberofsymbolsinline(i)
                        symbolscount = SmartStringToInt(numsymbs, 0)
                        If symbolscount > 0 Then
                            targetstartindex = GetStartSymbolIndex(i, symbolscount)
                            targetfinishindex = GetFinishSymbolIndex(i, symbolscount)

                            For fromsymbolcount = 1 To symbolscount

                                tempstring = objmilestones.getsymbolproperty(i, fromsymbolcount, "Date")
                                types = objmilestones.getsymbolproperty(i, fromsymbolcount, "SymbolType")

                                tmpfromcell = SmartStringToInt(types, 1)

                                If tmpfromcell = 3 Or tmpfromcell = 1 Then coltarget1 = fromsymbolcount
                                If tmpfromcell = 4 Or tmpfromcell = 2 Then collasttarget = fromsymbolcount
                            Next
                        End If

                        foundat = 1
                        'Can have multiple successor lines at this point
                        AddVerticalConnector(j, foundat, successor1type(j), i)
                    End If
                End If
            Catch ex As Exception
                Dim temp As String = "E3"
                Logerrormessage(temp, "DoSuccessors")
                Exit For
            End Try
2:
            'If task has two successors, put out the second vertical line

            Try
                If nsuccessors Is Nothing Then
                    'do nothing
                Else
                    If nsuccessors(j) > 1 Then

                        foundat = 2

                        i = TargetTask(j, foundat)
                        If i < 0 Then GoTo 3

                        '.  at this point i has the row number of the successor
                        collasttaskfromcell = 1
                        collasttarget = 2
                        numsymbs = objmilestones.getnumberofsymbolsinline(i)
                        symbolscount = SmartStringToInt(numsymbs, 1)
                        Dim fromindentvalues3 As Integer
                        If symbolscount > 0 Then
                            For fromsymbolcount = 1 To symbolscount

                                tempstring = objmilestones.getsymbolproperty(i, fromsymbolcount, "Date")

                                types = objmilestones.getsymbolproperty(i, fromsymbolcount, "SymbolType")
                                fromindentvalues3 = SmartStringToInt(types, 1)
                                If fromindentvalues3 = 3 Or fromindentvalues3 = 1 Then collasttaskfromcell = fromsymbolcount
                                If fromindentvalues3 = 4 Or fromindentvalues3 = 2 Then collasttarget = fromsymbolcount
                            Next
                        End If

                        AddVerticalConnector(j, 2, successor2type(j), i)
                    End If
                End If
            Catch ex As Exception
                Dim temp As String = "E5"
                Logerrormessage(temp, "DoSuccessors")
                Exit For

            End Try
3:

            Try
                If nsuccessors Is Nothing Then
                    'do nothing
                Else
                    If nsuccessors(j) > 2 Then

                        foundat = 3
                        i = TargetTask(j, foundat)
                        If i < 0 Then GoTo 5
                        collasttaskfromcell = 1
                        collasttarget = 2
                        numsymbs = objmilestones.getnumberofsymbolsinline(i)
                        symbolscount = SmartStringToInt(numsymbs, 1)
                        Dim fromindentvalues3 As Integer
                        If symbolscount > 0 Then
                            For fromsymbolcount = 1 To symbolscount

                                tempstring = objmilestones.getsymbolproperty(i, fromsymbolcount, "Date")

                                types = objmilestones.getsymbolproperty(i, fromsymbolcount, "SymbolType")
                                fromindentvalues3 = SmartStringToInt(types, 1)
                                If fromindentvalues3 = 3 Or fromindentvalues3 = 1 Then collasttaskfromcell = fromsymbolcount
                                If fromindentvalues3 = 4 Or fromindentvalues3 = 2 Then collasttarget = fromsymbolcount
                            Next
                        End If

                        AddVerticalConnector(j, 3, successor3type(j), i)
                    End If
                End If
            Catch ex As Exception
                Dim temp As String = "E6"
                Logerrormessage(temp, "DoSuccessors")
                Exit For
            End Try
5:

            Try
                If nsuccessors Is Nothing Then
                    'do nothing
                Else
                    If nsuccessors(j) > 3 Then
                        foundat = 4

                        i = TargetTask(j, foundat)
                        If i < 0 Then GoTo 9

                        '.  at this point i has the row number of the successor
                        numsymbs = objmilestones.getnumberofsymbolsinline(i)
                        symbolscount = SmartStringToInt(numsymbs, 1)
                        Dim fromindentvalues3 As Integer
                        If symbolscount > 0 Then
                            For fromsymbolcount = 1 To symbolscount

                                tempstring = objmilestones.getsymbolproperty(i, fromsymbolcount, "Date")

                                types = objmilestones.getsymbolproperty(i, fromsymbolcount, "SymbolType")
                                fromindentvalues3 = SmartStringToInt(types, 1)
                                If fromindentvalues3 = 3 Or fromindentvalues3 = 1 Then collasttaskfromcell = fromsymbolcount
                                If fromindentvalues3 = 4 Or fromindentvalues3 = 2 Then collasttarget = fromsymbolcount
                            Next
                        End If

                        AddVerticalConnector(j, 4, successor4type(j), i)
                    End If
                End If
            Catch ex As Exception
                Dim temp As String = "E7"
                Logerrormessage(temp, "DoSuccessors")
                Exit For

            End Try

9:                   'This clause covers more than one successor
            Try
                If nsuccessors Is Nothing Then
                    'do nothing
                Else
                    If nsuccessors(j) > 4 Then

                        foundat = 5


                        i = TargetTask(j, foundat)
                        If i < 0 Then

                        Else

                            '.  at this point i has the row number of the successor

                            numsymbs = objmilestones.getnumberofsymbolsinline(i)

                            symbolscount = SmartStringToInt(numsymbs, 1)

                            Dim fromindentvalues3 As Integer


                            If symbolscount > 0 Then
                                For fromsymbolcount = 1 To symbolscount

                                    tempstring = objmilestones.getsymbolproperty(i, fromsymbolcount, "Date")

                                    types = objmilestones.getsymbolproperty(i, fromsymbolcount, "SymbolType")
                                    fromindentvalues3 = SmartStringToInt(types, 1)
                                    If fromindentvalues3 = 3 Or fromindentvalues3 = 1 Then collasttaskfromcell = fromsymbolcount
                                    If fromindentvalues3 = 4 Or fromindentvalues3 = 2 Then collasttarget = fromsymbolcount
                                Next
                            End If

                            AddVerticalConnector(j, 5, successor5type(j), i)
                        End If
                    End If
                End If
            Catch ex As Exception
                Dim temp As String = "E8"
                Logerrormessage(temp, "DoSuccessors")
                Exit For

            End Try
        Next j
4:
        MPCMainA.errortext = "finish"

        objmilestones = Nothing
    End Sub


    ''' <summary>
    ''' Attaches one dependency line to a symbol on row starttask, pointing at a symbol on row
    ''' targettask. The which argument (1 to 5) picks the connector slot, so one symbol can carry up
    ''' to five lines.
    ''' </summary>
    Public Sub AddVerticalConnector(ByRef starttask As Integer, ByRef which As Integer, ByRef successortype As String, ByRef targettask As Integer) 'This will add one line to the gantt chart
        FNname = "AddVerticalConnector"
        Logthis("1", "AddVerticalConnector")

        Dim startsymbolindex As Integer
        Dim finishsymbolindex As Integer
        Dim targetstartindex As Integer
        Dim targetfinishindex As Integer
        Dim numbersymbols As Integer
        Dim numbertargetsymbols As Integer
        Dim symboltype As Integer
        Dim symbolcount As Integer
        Dim objmilestones As Object = MPCMainA.objmilestones

        'targettask is computed in the calling routine and refers to the row of the successor task
        Try
            MPCMainA.errortext = "Start"
            numbertargetsymbols = SmartStringToInt(objmilestones.getnumberofsymbolsinline(targettask), 1)
            numbersymbols = SmartStringToInt(objmilestones.getnumberofsymbolsinline(starttask), 1)

            startsymbolindex = GetStartSymbolIndex(starttask, numbersymbols)
            finishsymbolindex = GetFinishSymbolIndex(starttask, numbersymbols)

            'critical task symbols draw red connectors
            icriticaltasksRed = 0
            For symbolcount = 1 To numbersymbols
                symboltype = SmartStringToInt(objmilestones.getsymbolproperty(starttask, symbolcount, "symboltype"), 1)
                ' Symbol types 13 to 17 on the source row mark it critical, and every connector
                ' drawn from it then uses connector type 2.
                If symboltype >= 13 And symboltype < 18 Then icriticaltasksRed = 1
            Next

            targetstartindex = GetStartSymbolIndex(targettask, numbertargetsymbols)
            targetfinishindex = GetFinishSymbolIndex(targettask, numbertargetsymbols)
            ' When a row lacks a start-tagged symbol its finish is used, and the reverse. A row
            ' with neither ends up below 1 and gets no line.
            If targetstartindex = 0 Then targetstartindex = targetfinishindex
            If finishsymbolindex < 1 Then finishsymbolindex = startsymbolindex
            If targetfinishindex < 1 Then targetfinishindex = targetstartindex
            If finishsymbolindex < 1 Or targetfinishindex < 1 Or startsymbolindex < 1 Or targetfinishindex < 1 Then GoTo 88
        Catch ex As Exception
            Logerrormessage("E1", "AddVerticalConnector")
            GoTo 88
        End Try

        Try
            Select Case successortype
                ' Connector types used here: 1 for finish-to-start, 3 start-to-start, 4
                ' start-to-finish, 5 finish-to-finish, and 2 for any critical source row.
                Case 1
                    'finish of this task connected to the start of the successor task
                    If numbertargetsymbols < targetstartindex Then GoTo 88
                    objmilestones.setsymbolproperty(starttask, finishsymbolindex, "VerticalConnectionLineIndex", targettask, which)

                    objmilestones.setsymbolproperty(starttask, finishsymbolindex, "VerticalConnectionSymbolIndex", targetstartindex, which)

                    If icriticaltasksRed = 1 Then
                        objmilestones.setsymbolproperty(starttask, finishsymbolindex, "VerticalConnectorType", 2)
                    Else
                        objmilestones.setsymbolproperty(starttask, finishsymbolindex, "VerticalConnectorType", 1)
                    End If
                Case 2
                    'start of this task connected to the start of the successor task

                    If numbertargetsymbols < targetstartindex Then GoTo 88

                    objmilestones.setsymbolproperty(starttask, startsymbolindex, "VerticalConnectionLineIndex", targettask, which)

                    objmilestones.setsymbolproperty(starttask, startsymbolindex, "VerticalConnectionSymbolIndex", targetstartindex, which)

                    If icriticaltasksRed = 1 Then
                        objmilestones.setsymbolproperty(starttask, finishsymbolindex, "VerticalConnectorType", 2)
                    Else
                        objmilestones.setsymbolproperty(starttask, finishsymbolindex, "VerticalConnectorType", 3)
                    End If

                Case 3
                    'start of this task connected to the finish of the successor task

                    If numbertargetsymbols < targetfinishindex Then GoTo 88
                    objmilestones.setsymbolproperty(starttask, startsymbolindex, "VerticalConnectionLineIndex", targettask, which)

                    objmilestones.setsymbolproperty(starttask, startsymbolindex, "VerticalConnectionSymbolIndex", targetfinishindex, which)

                    If icriticaltasksRed = 1 Then
                        objmilestones.setsymbolproperty(starttask, finishsymbolindex, "VerticalConnectorType", 2)
                    Else
                        objmilestones.setsymbolproperty(starttask, finishsymbolindex, "VerticalConnectorType", 4)
                    End If
                Case 4
                    'finish of this task connected to the finish of the successor task

                    If numbertargetsymbols < targetfinishindex Then GoTo 88

                    objmilestones.setsymbolproperty(starttask, finishsymbolindex, "VerticalConnectionLineIndex", targettask, which)
                    objmilestones.setsymbolproperty(starttask, finishsymbolindex, "VerticalConnectionSymbolIndex", targetfinishindex, which)

                    If icriticaltasksRed = 1 Then
                        objmilestones.setsymbolproperty(starttask, finishsymbolindex, "VerticalConnectorType", 2)
                    Else
                        objmilestones.setsymbolproperty(starttask, finishsymbolindex, "VerticalConnectorType", 5)
                    End If
            End Select
        Catch ex As Exception
            Logerrormessage("E2", "AddVerticalConnector")
        End Try
88:
        MPCMainA.errortext = "finish"

        objmilestones = Nothing
    End Sub

    ''' <summary>
    ''' Resolves a successor slot (1 to 5) of a row into the row number of the task it points at, or
    ''' -1 when the slot is empty or matches no row. The match is a case-insensitive comparison
    ''' against fullpath, so GetSuccessors and PutOutSingleTask must build both strings the same
    ''' way, as Currentsubprojectname &amp; "\" &amp; unique ID.
    ''' </summary>
    Public Function TargetTask(ByRef whichtask As Integer, ByRef whichsuccess As Integer) As Integer 'This one extracts the target successor task information chartaddress
        FNname = "TargetTask"
        Logthis("1", "TargetTask")

        Dim targetwholechartaddress As String 'This is a look up string
        MPCMainA.errortext = "Start"
        Try
            Dim totaltaskaddress As String
            Dim this As Integer
            'if chartaddress does not exist return -1 i.e the target task could not be found
            TargetTask = -1

            targetwholechartaddress = "none"
            Select Case whichsuccess
                Case 1
                    If successor1 Is Nothing Then
                        GoTo 27
                    End If
                    targetwholechartaddress = successor1(whichtask)
                Case 2
                    If successor2 Is Nothing Then
                        GoTo 27
                    End If
                    targetwholechartaddress = successor2(whichtask)
                Case 3
                    If successor3 Is Nothing Then
                        GoTo 27
                    End If
                    targetwholechartaddress = successor3(whichtask)
                Case 4
                    If successor4 Is Nothing Then
                        GoTo 27
                    End If
                    targetwholechartaddress = successor4(whichtask)
                Case 5
                    If successor5 Is Nothing Then
                        GoTo 27
                    End If
                    targetwholechartaddress = successor5(whichtask)
            End Select

            If targetwholechartaddress = "none" Then
                TargetTask = -1
                GoTo 27
            End If
            Dim separatorstring As String

            ' Linear scan over every row for each successor. A chart of n rows with up to five
            ' successors each costs up to 5 * n * n string comparisons, e.g. 2000 rows gives up to
            ' 20 million.
            For this = 1 To MPCMainA.totaltasks
                separatorstring = StrConv(targetwholechartaddress, VbStrConv.Lowercase)
                totaltaskaddress = StrConv(fullpath(this), VbStrConv.Lowercase)
                If separatorstring = totaltaskaddress Then
                    TargetTask = this
                    GoTo 27
                End If

            Next
        Catch ex As Exception
            Dim temp As String = "E1"
            Logerrormessage(temp, "TargetTask")
        End Try
27:
        'This typically runs thousands of times on a moderately sized section of a chart
        MPCMainA.errortext = "finish"

    End Function

    ''' <summary>
    ''' Returns the first symbol on the row whose tag contains ",finish" at position 2 or later, or
    ''' 0 when there is none. A tag starting with ",finish" has no task ID before it and is ignored.
    ''' </summary>
    Public Function GetFinishSymbolIndex(ByRef target As Integer, ByRef numbsymbs As Integer) As Integer
        GetFinishSymbolIndex = 0
        FNname = "GetFinishSymbolIndex"
        Logthis("1", "GetFinishSymbolIndex")

        Dim symboltextid As String
        Dim tagstringlength As Integer
        Dim tempindex As Integer

        Try

            GetFinishSymbolIndex = 0

            For tempindex = 1 To numbsymbs
                symboltextid = MPCMainA.objmilestones.getsymbolproperty(target, tempindex, "symboltag")
                tagstringlength = InStr(1, symboltextid, ",finish")
                '.  to take out current row stuff e.g. "task14,finish, etc
                If tagstringlength > 1 Then
                    GetFinishSymbolIndex = tempindex
                    GoTo 1
                End If

            Next
        Catch ex As Exception
            Dim temp As String = "E1"
            Logerrormessage(temp, "GetFinishSymbolIndex")
        End Try
1:
    End Function

    ''' <summary>
    ''' Same rule as GetFinishSymbolIndex, for ",start". It depends on symbol tags of the form
    ''' "id,start..." as built by the row writers.
    ''' </summary>
    Public Function GetStartSymbolIndex(ByRef target As Integer, ByRef numbsymbs As Integer) As Integer
        FNname = "GetStartSymbolIndex"
        Logthis("1", "GetStartSymbolIndex")

        Dim tagstringlength As Integer
        Dim tempindex As Integer
        Dim symboltextid As String


        GetStartSymbolIndex = 0
        Try


            For tempindex = 1 To numbsymbs

                symboltextid = MPCMainA.objmilestones.getsymbolproperty(target, tempindex, "symboltag")
                tagstringlength = InStr(1, symboltextid, ",start")
                '.  to take out current row stuff e.g. "task14,start, etc
                If tagstringlength > 1 Then
                    GetStartSymbolIndex = tempindex
                    GoTo 1
                End If

            Next
        Catch ex As Exception
            Dim temp As String = "E1"
            Logerrormessage(temp, "GetStartSymbolIndex")
        End Try
1:
    End Function

    ''' <summary>
    ''' Fills columns 1 to 20 from the field named in each column's tag. Columns tagged "leave" or
    ''' "special" are read but not written. A failure in one column is ignored and the next column
    ''' is tried.
    ''' </summary>
    Public Sub PutOutColumnValues(ByRef taskin As Microsoft.Office.Interop.MSProject.Task, ByRef taskno As Integer)

        Dim objmilestones As Object = MPCMainA.objmilestones


        MPCMainA.errortext = "Start"
        MPCMainA.errortext = "taskno: " & taskno

        Dim tmpvalue As String
        Dim columnstring As String
        Dim i, nofcolumns As Integer
        Dim icolumnscount As Integer
        icolumnscount = 0
        FNname = "PutOutColumnValues"
        Logthis("1", "PutOutColumnValues")

        nofcolumns = 20

        For i = 1 To nofcolumns
            'Use the columnleft upper left value for the column position
            Try
                columnstring = objmilestones.getcolumnproperty(i, "ColumnTag")
                If columnstring > "" Then
                    MPCMainA.errortext = "column 1, taskno: " & currentrow & " columnleft1: " & columnleft(1)

                    tmpvalue = GetTaskValue(taskin, columnstring)
                    If columnstring <> "leave" And columnstring <> "special" Then
                        objmilestones.putcell(taskno, i, tmpvalue)
                    End If
                    icolumnscount = icolumnscount + 1
                End If


            Catch ex As Exception

            End Try
        Next

        objmilestones = Nothing
        ' Resource charts get no stoplight column.
        If majortypestring <> "resource" Then PutOutSpecialIndicatorColumns(taskin, taskno)

        MPCMainA.errortext = "finish"
    End Sub

    ''' <summary>
    ''' Sets cell 11 for the cost-and-schedule stoplight template: 4 for 100% complete, 1 when start
    ''' and finish are both fine, 3 when both are bad, and 2 otherwise. A positive cost variance
    ''' marks the start as bad, and late status marks the finish as bad.
    ''' </summary>
    Public Sub PutOutSpecialIndicatorColumns(ByRef taskin As Microsoft.Office.Interop.MSProject.Task, ByRef taskno As Integer)
        'puts out the cost and schedule stoplight value for the row
        Dim bStartTimelyAndUnchanged, bFinishTimelyAndUnchanged As Boolean
        Dim objectcamefrom As String
        Dim tminvalue, tminvalue2 As Double
        Dim taskuniqueid As String = ""
        Try
            taskuniqueid = taskin.UniqueID
        Catch ex As Exception

        End Try
        Try
            bFinishTimelyAndUnchanged = True
            bStartTimelyAndUnchanged = True
            FNname = "PutOutSpecialIndicatorColumns"
            objectcamefrom = TypeName(taskin.CostVariance)
            ' A variance that comes back as text counts as 0.
            If LCase(objectcamefrom) = "string" Then
                tminvalue2 = 0
            Else
                tminvalue2 = Smartobjecttostringtodouble2(taskin.CostVariance)
            End If
        Catch ex As Exception
            Logerrormessage("E1 - " & taskno & " uniqueid: " & taskuniqueid, "PutOutSpecialIndicatorColumns")
        End Try
        Try
            objectcamefrom = TypeName(taskin.FinishVariance)
            If objectcamefrom = "string" Then
                tminvalue = 0
            Else
                tminvalue = Smartobjecttostringtodouble2(taskin.FinishVariance)
            End If

            If taskin.Status = Microsoft.Office.Interop.MSProject.PjStatusType.pjOnSchedule Then
                bFinishTimelyAndUnchanged = True
            End If
            If taskin.Status = Microsoft.Office.Interop.MSProject.PjStatusType.pjComplete Then
                bFinishTimelyAndUnchanged = True
            End If
            If taskin.Status = Microsoft.Office.Interop.MSProject.PjStatusType.pjLate Then
                'Is late
                bFinishTimelyAndUnchanged = False
            End If
            If taskin.Status = Microsoft.Office.Interop.MSProject.PjStatusType.pjFutureTask Then
                bFinishTimelyAndUnchanged = True
            End If


            Dim bCritical_Constraint As Boolean

            If taskin.Critical = True Then
                bCritical_Constraint = True
            Else
                bCritical_Constraint = False
            End If

            'a positive cost variance means the start is not timely
            If tminvalue2 > 0 Then
                bStartTimelyAndUnchanged = False
            End If

            Dim bcomplete As Boolean
            If taskin.Status = Microsoft.Office.Interop.MSProject.PjStatusType.pjComplete Then
                bcomplete = True
            Else
                bcomplete = False
            End If
            Dim tmpstring As String
            If ptemplatename = "costandschedulestoplight" Then
                tmpstring = "2" 'Neither stop or start is good

                If taskin.PercentComplete = 100 Then
                    tmpstring = "4"
                Else
                    If bStartTimelyAndUnchanged And bFinishTimelyAndUnchanged Then
                        'start ok, finish ok
                        tmpstring = "1"
                    End If
                    If bFinishTimelyAndUnchanged = False And bStartTimelyAndUnchanged Then
                        tmpstring = "2"
                    End If
                    If bFinishTimelyAndUnchanged = False And bStartTimelyAndUnchanged = False Then
                        tmpstring = "3"
                    End If
                End If
                MPCMainA.objmilestones.putcell(taskno, 11, tmpstring)
            End If
        Catch ex As Exception
            Logerrormessage("E2 - task:" & taskno, "PutOutSpecialIndicatorColumns")
        End Try
    End Sub
End Module
