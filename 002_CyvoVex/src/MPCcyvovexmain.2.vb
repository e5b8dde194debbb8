Imports System.Math
Imports Microsoft.VisualBasic.ControlChars
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Xml

Partial Module MPCcyvovexmain

    Public bcanceltasks As Boolean                      'Def global cancel flag
    Public currentpage As Integer                       'Def current page number

    Public lastoutlinelevel As Integer                  'Def last outline level of a task

    Public ProjectStartDate As Date                     'Def project start date
    Public ProjectFinishDate As Date                    'Def project finish date
    Public ProjectCurrentDate As Date                   'Def project current date

    Public newPage As Integer                           'var used temporarily to set if there is a new page when putting out blank lines at the bottom of the page

    Sub PutOutTasks()
        'Main gantt subroutine; put out the tasks for this project
        Dim totaltasksfound As Integer   'total tasks
        Dim rownum As Integer            'Realig number
        Dim i As Integer                 'Loop counter
        Dim cellstring As String         'String to break tasks into
        Dim ptask As Object

        'Make room for the proect names
        ReDim Preserve fullpath(1)
        ReDim Preserve fullpathonly(1)
        ReDim Preserve fullpathindex(1)
        ReDim Preserve plannedfinishsymbolindex(1)
        MPCWizMain.FNname = "PutOutTasks"
        Logthis("1", "PutOutTasks")

        With objmilestones
            errortext = "start"
            currentpage = 1
            fileindex = 1
            MPCWizMain.columncharsleft1 = 0
            MPCWizMain.columncharsleft2 = 0
            MPCWizMain.columncharsleft3 = 0
            MPCWizMain.columncharsleft4 = 0
            MPCWizMain.columncharsleft5 = 0
            MPCWizMain.columncharsright1 = 0
            MPCWizMain.columncharsright2 = 0
            MPCWizMain.columncharsright3 = 0
            MPCWizMain.columncharsright4 = 0
            MPCWizMain.columncharsright5 = 0
            .setmiscproperty("Use4DigitYears", "1")

            ' Seeded crossed: earliest takes the finish date and latest takes the start date.
            earliestday = ProjectFinishDate     'First Monday Project Starts
            latestday = ProjectStartDate        'Last Friday Project Finishes

            If bIsFileXML Then
                PutOutTasksXML()     'This is to print this project from an XML file
                ' The XML path skips all task reading, connectors, trimming and sorting, but still
                ' reaches the date reset at Finish.
                GoTo Finish
            End If

            Dim tasklooppercount As Integer  'current number of times thru readfile loop

            tasklooppercount = 0
            .settoolboxsymbolproperty(1, "usage", "normal")      'Milestone on
            .settoolboxsymbolproperty(2, "usage", "normal")      'task
            .settoolboxsymbolproperty(3, "usage", "normal")      'planned finish
            .settoolboxsymbolproperty(4, "usage", "normal")      'subproject

            If MPCWizMain.isDateSensitive = 1 Then    'Set a symbol to do fill or not if status date sensitive
                .setsymbolfilltostatus("on")
                .setconnectorfilltostatus("on")
            End If
            Dim SummaryBarPos As Integer    'Position of summary bar

            ' Falls back to 0 if the summary bar setting cannot be parsed.
            SummaryBarPos = SmartStringToInt(.getsummarybardisplay, 0)

            ' Lines per page is applied only for values from 1 to 299 and not for the custom
            ' template. Otherwise the chart keeps its own setting.
            If LinesPerPage > 0 And LinesPerPage < 300 Then
                If WhichMain <> "customtemplate" Then
                    .setlinesperpage(LinesPerPage)
                End If
            End If
            newPage = 1
            'Make sure the array is dimensioned right
            currentpage = 1  'This is the first page in our file
            fullpathindex(1) = 1
            fullpath(1) = objproject.FullName       'Current Project (maybe subproject later)
            fullpathonly(1) = objproject.FullName   'Current Project (maybe subproject later)
            objmilestones.ResetEscapeKey()
            currenttask = 0                  'Reset the task counter
            Dim reccount As Integer          'count of tasks

            Try
                If (iAddProjectSummaryBars = 0) Then
                    'OK, add the main project summary Bar only if the project summary bar is not already there
                    objmilestones.SetSummaryBarDisplay(2)
                Else
                    'Set the summary bar to follow the view
                    objmilestones.SetSummaryBarDisplay(0)
                End If

                objmilestones.SetHideBaselineSummaryBar("off")    'Show baseline summary bar

                totaltasks = 0

            Catch ex As Exception  'Keep going even if something does'nt work out

                Dodebugmessage("1a", "PutOutTasks")

            End Try

            'Get the tasks of the current selection, or of the whole project if fewer than 3 are selected
            Dim ptasks As Object
            Try

                ptasks = objproject.Application.ActiveSelection.Tasks
                ' An empty selection, or one that cannot be read, falls back to all tasks in the
                ' project.
                If ptasks Is Nothing Then GoTo Usetasks
                If ptasks.count < 3 Then GoTo Usetasks

            Catch ex As Exception
                Dodebugmessage("1b", "PutOutTasks")
                GoTo Usetasks
            End Try
            ' Jumps past the Usetasks assignment so the selection is kept when it holds 3 or more
            ' tasks.
            GoTo Notasks

Usetasks:
            ptasks = objproject.Tasks

Notasks:
            currenttask = 0

            Try   'Get Current Count

                If ptasks Is Nothing Then

                    MPCcyvovexmain.objmilestones.DisplayMessageBox("No tasks in current selection.  Current Flag: " & SelectionFlag)
                    CleanupAndEnd()

                End If
                ' This counting pass only sizes the task arrays, so it must apply the same filters
                ' as the output loop below (critical, selection flag, outline level). If the two
                ' drift apart, more tasks could be put out than were allocated.
                For Each ptask In ptasks
                    If ptask Is Nothing Then Continue For
                    If ptemplatename = "criticaltasks" AndAlso ptask.Critical = False Then Continue For
                    If Len(SelectionFlag) > 3 And Not TaskSelectFlag(ptask) Then Continue For
                    If (ptask.OutlineLevel) > useroutlinelevel Then Continue For

                    currenttask += 1
                    Checkforescapekey()    'See if the user wants to abort this before we begin printing it
                    Refreshstatusform("Scanning Tasks" & Str(currenttask))
                    ' Stops scanning once more than 20000 matching tasks are counted.
                    If currenttask > 20000 Then
                        MPCcyvovexmain.objmilestones.DisplayMessageBox("Microsoft Project File Exceeds 20000 Tasks")
                        CleanupAndEnd()
                    End If
                Next

            Catch ex As Exception    'Can count tasks in project - or can actually get tasks
                Logerrormessage("E1", "PutOutTasks")
                ' If the scan fails, allocation and the ReDims are skipped. The arrays stay at
                ' size 1 and reccount stays 0, so progress shows "of: 0".
                GoTo Allocdone

            End Try

            If currenttask < 1 Then
                'No Tasks found in current selection
                MPCcyvovexmain.objmilestones.DisplayMessageBox("No tasks in current selection.  Current Flag: " & SelectionFlag)
                CleanupAndEnd()
            End If
            'Make room for all of the tasks
            AllocTaskMemory(currenttask)
            ' The arrays are used from index 1, so the count plus one leaves room for every task.
            ' Preserve keeps the first entries set before the scan. For example, 50 matching tasks
            ' give arrays with bounds 0 to 51.
            ReDim Preserve fullpath(currenttask + 1)
            ReDim Preserve fullpathonly(currenttask + 1)
            ReDim Preserve fullpathindex(currenttask + 1)
            ReDim Preserve UniqueID(currenttask + 1)
            ReDim Preserve plannedfinishsymbolindex(currenttask + 1)
            reccount = currenttask

Allocdone:
            ' currenttask was used as the scan counter and must restart at 0 before rows are
            ' numbered.
            currenttask = 0

            Refreshstatusform("Allocating memory" & Str(tasklooppercount))
            Currentsubprojectname = objproject.FullName

            Dim taskcounter As Integer    'current task in memory
            Dim totaltasksprinted As Integer
            Dim v_OutlineLevel As Integer      'Outline level of task
            totaltasksprinted = 0
            totaltasksfound = reccount
            taskcounter = 0    'Reset the task array count
            For Each ptask In ptasks

                If ptask Is Nothing Then GoTo Cont

                Try
                    Checkforescapekey()    'See if the user wants to abort this before we begin printing it

                    If ptemplatename = "criticaltasks" Then If ptask.Critical = False Then GoTo Cont
                    If ptask Is Nothing Then GoTo Blankrow

                    If ptask.OutlineLevel > useroutlinelevel Then GoTo Cont
                    Checkforescapekey()     'See if the user wants to abort this before we begin printing it
                    ' Cancelling also skips connectors, trimming and sorting, yet the status date
                    ' is still restored.
                    If bcanceltasks Then GoTo Finish
                    If Len(SelectionFlag) > 3 And Not TaskSelectFlag(ptask) Then GoTo Cont

                    totaltasks = totaltasks + 1
                    'Total tasks printed from memory
                    currenttask += 1
                    If ptask Is Nothing Then GoTo Blankrow    'Not a very useful task

                    If ptask.Parent IsNot Nothing Then
                        'This is a task that has a parent, so the parent might be a subproject or not
                        If objproject.Subprojects.Count > 0 Then

                            ' When the plan has subprojects, a task with a parent takes its file
                            ' name from ptask.Project plus ".mpp". It then jumps straight to
                            ' output, skipping the subproject test below.
                            Currentsubprojectname = ptask.Project + ".mpp"            'Subprojectname
                            GoTo Nexttask                                        'Skip the rest
                        Else
                            'No Subprojects found, so it is a child but does not have an external project as a parent
                            ParentPath = ptask.Parent.Path   'Path of parent project
                        End If
                    End If
                Catch ex As Exception   'Is part of parent project so set path

                    Logerrormessage("E2", "PutOutTasks")
                    ' If reading the parent fails, the task falls through to the Subproject field
                    ' test instead of the ParentPath name.
                    GoTo Testsubproject  'Looking for subprojects
                End Try
                Try
                    Currentsubprojectname = ParentPath + "\" + ptask.Project + ".mpp"   'Is subproject so filename
                    GoTo Nexttask
                Catch ex As Exception                    'Is subproject
                    Logerrormessage("E3", "PutOutTasks")   'Oops
                End Try
Testsubproject:
                If ptask Is Nothing Then GoTo Blankrow

                Dim bHasParent As Boolean
                Try
                    bHasParent = ptask.Parent IsNot Nothing
                Catch ex As Exception
                    bHasParent = False
                End Try
                If Not bHasParent And CStr(ptask.Subproject) = "" Then
                    v_OutlineLevel = 1               'Cant be subproject
                Else

                    If ptask.Subproject > "" Then
                        Currentsubprojectname = ptask.Subproject
                    Else
                        Currentsubprojectname = objproject.FullName          'Current project
                    End If
                End If
Nexttask:
                If Not Len(SelectionFlag) > 3 Or TaskSelectFlag(ptask) Then

                    Try
                        'Make the current task undergo whatever has to happen to it.
                        PutOutSingleTask(ptask, totaltasks)      'This will show the actual gantt progress
                        'Update the task info
                        PutOutColumnValues(ptask, totaltasks)    'Show the columns and actual information (task cell fields)
                        ' All three calls are keyed by totaltasks, the running count of accepted
                        ' tasks, and not by currenttask.
                        Setthecurrentpagefortask(totaltasks) 'Determine the current page for a particular task
                        GoTo Cont

                    Catch ex As Exception
                        Dodebugmessage("4a", "PutOutTasks")
                    End Try
                Else
                    currenttask -= 1
                    GoTo Cont
                End If
Blankrow:
                Try
                    objmilestones.putcell(currenttask, 20, "Blank Row")
                    rownum = currenttask
                    ' A blank row is placed one outline level below the last task's level so it
                    ' sits under that task.
                    SetFixOutlineLevel(rownum, lastoutlinelevel + 1)
                Catch ex As Exception
                    Dodebugmessage("4b", "PutOutTasks")
                End Try
Cont:
                ' currentrow follows currenttask after every pass, including tasks that were
                ' skipped.
                currentrow = currenttask
                Refreshstatusform("Task: " & Str(currenttask) & " of: " & Str(reccount))
            Next

            If ganttshowdependencies = 1 Then

                'Draw the connectors between successors when called for
                DoSuccessors()
            End If


            'Fix Milestones
            Refreshmilestones()

            'Make Sure Start and End Dates are the same on all tasks
            SetTheStartAndEndDatesAfterMakingSchedule()

            Dim forcounter As Integer
            ' Falls back to 10 lines if the chart's line count cannot be parsed.
            forcounter = SmartStringToInt(.getnumberoflines, 10)

            Try
                ' Walks upward from the last line and deletes each line that has no symbols and
                ' nothing in cells 1 to 20. It stops at the first line with a symbol or any cell
                ' text, so blank lines above real content are kept. Going bottom-up means a
                ' deletion never shifts a line still to be checked.
                For i = forcounter To 1 Step -1
                    Dim symbolcount As Integer
                    symbolcount = CStr(.getnumberofsymbolsinline(i))

                    If symbolcount < 1 Then
                        Dim j As Integer
                        For j = 1 To 20
                            cellstring = (.getcelltext(i, j))
                            ' Leaves both loops at once, so trimming ends at the first line that
                            ' holds text.
                            If Len(cellstring) > 0 Then GoTo Sortlines
                        Next
                        .deletetaskline(i)
                    Else
                        Exit For
                    End If
                Next
            Catch ex As Exception
                Logerrormessage("E5", "PutOutTasks")
            End Try

Sortlines:
            'Sort symbols
            Try
                Dim incre As Integer
                Dim totallines As Integer
                incre = 0
                totallines = SmarterC1INT(forcounter / 200)
                If totallines < 1 Then totallines = 1

                Refreshstatusform("Sorting")
                ' Sorting runs after trimming, so deleted lines are not sorted.
                .sortsymbols(0)
                ' Cleared only after the sort returns without an exception.
                MPCWizMain.bNeedToSortSymbols = False
            Catch ex As Exception
                Logerrormessage("E6", "PutOutTasks")
            End Try

Finish:
            'Reset the Project Status date back to its original value
            Try

                If bIsFileXML Then

                    ' XML charts reset the date inside the chart. MPP charts get back the saved
                    ' project current date in short form.
                    .setcurrentdate("reset")    'Reset current date in milestones

                Else
                    .SetCurrentDate(FormatTheDateStringShort(ProjectCurrentDate))  '(for Mpp files)
                End If

            Catch ex As Exception
                Logerrormessage("E7", "PutOutTasks")
            End Try

            errortext = "Finish"
        End With

    End Sub

End Module
