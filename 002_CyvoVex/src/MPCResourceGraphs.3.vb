' Fills the milestones grid with one outline-level-1 row per project resource (name, cost, work)
' followed by child rows for that resource's assignments, then refreshes and keeps the schedule
' open. Row placement is tracked by a running row counter, and module-level state (tasks,
' totaltasks, task fields, ptemplatename) is shared with the helpers it calls. The template name
' chooses the variant: for "unstartedtasksbyresource" assignments whose task has an actual start
' are dropped, and for "resourcesummary" task lines are rolled up and detail columns hidden.
' Projects with more than one subproject are handed to TasksForEachResource2 instead.
Imports MSProject = Microsoft.Office.Interop.MSProject
Partial Module MPCResourceGraphs

    #Region "Resource Graphs"


    Sub UnstartedTasksbyResource()
        Dim tskcount As Integer
        Dim milestones As Object : milestones = objmilestones
        totaltasks = 0
        Dim currentrow As Integer = 0
        FNname = "UnstartedTasksbyResource"
        errortext = "start"
        ApplyAGanttView()
        tasks = objproject.Application.ActiveSelection.Tasks
        ' Multi-subproject files skip all grid building here and jump straight to the shared
        ' cleanup at Finished.
        If objproject.Subprojects.Count > 1 Then
            TasksForEachResource2()
            GoTo Finished
        End If
        resourcename = milestones.getresourcename

        Try
            objproject.Application.OutlineShowAllTasks()
            ApplyAResourceView()
        Catch ex As Exception
            Logerrormessage("E1", "UnstartedTasksbyResource")
        End Try

        Try
            SetResourceValuesetAlignment()
            milestones.use20columns()
            tskcount = 0
            bGettingAssignmentData = True
        Catch ex As Exception
            Logerrormessage("E2", "UnstartedTasksbyResource")
        End Try

        For Each taskres As MSProject.Resource In objproject.Resources
            Try
                If taskres Is Nothing Then Continue For
                Checkforescapekey()
                If bcanceltasks = True Then GoTo Finished
                ' Counts every non-null resource visited, not assignments, so the empty-project
                ' message below appears only when no resource row was produced.
                tskcount = tskcount + 1
                Dim taskcollection As MSProject.Assignments = taskres.Assignments
                ' A resource without assignments still gets its header row plus a single
                ' explanatory child row, using two rows in total.
                If taskcollection.Count <= 0 Then
                    currentrow = currentrow + 1
                    milestones.putcell(currentrow, 1, " " & taskres.Name)
                    milestones.putcell(currentrow, 11, taskres.Cost)
                    tempdoublevar = Smartobjecttostringtodouble2(taskres.Work)
                    milestones.putcell(currentrow, 12, GetWorkString(tempdoublevar, 1))
                    milestones.setoutlinelevel(currentrow, 1)
                    currentrow = currentrow + 1
                    If ptemplatename = "unstartedtasksbyresource" Then
                        milestones.putcell(currentrow, 1, " No Unstarted Assignments")
                    Else
                        milestones.putcell(currentrow, 1, " No Assignments")
                    End If

                    milestones.setoutlinelevel(currentrow, 2)
                    Continue For
                End If
                currentrow = currentrow + 1
                milestones.putcell(currentrow, 1, " " & taskres.Name)
                milestones.putcell(currentrow, 11, taskres.Cost)
                tempdoublevar = Smartobjecttostringtodouble2(taskres.Work)
                milestones.putcell(currentrow, 12, GetWorkString(tempdoublevar, 1))
                milestones.setoutlinelevel(currentrow, 1)
                milestones.settasklinegrid(currentrow, 0, 8, 0)
                milestones.settasklinegrid(currentrow, 1, 8, 0)
                milestones.settasklinegrid(currentrow, 2, 8, 0)
                If taskres.Overallocated = True Then
                    ' Column 11 normally holds cost; for an overallocated resource it is
                    ' overwritten with 1.
                    milestones.putcell(currentrow, 11, 1)
                End If
                ' Holds the header row of the most recent resource, not the last row written, and
                ' is what SetDateHeadings receives.
                totaltasks = currentrow
                'now do for each task
                For Each assign As MSProject.Assignment In taskcollection
                    taskuniqueid = assign.TaskUniqueID
                    taskid = assign.TaskID
                    taskname = assign.TaskName
                    taskstart = assign.Start
                    taskfinish = assign.Finish
                    currentrow = currentrow + 1
                    TS = objproject.Tasks.Item(assign.TaskID)
                    If ptemplatename = "unstartedtasksbyresource" Then
                        ' A task counts as started when its actual start converts to text other
                        ' than "NA" or empty; such rows are undone by stepping the counter back,
                        ' e.g. header at row 5, started assignment takes row 6 then returns to 5,
                        ' so the next unstarted one lands on row 6.
                        If CStr(TS.ActualStart) <> "NA" And CStr(TS.ActualStart) <> Nothing Then
                            currentrow = currentrow - 1
                            Err.Clear()
                            Continue For
                        End If
                    End If
                    ' Set True during setup and cleared here before the first PutOutColumnValues
                    ' call; nothing in this loop sets it back.
                    bGettingAssignmentData = False
                    currenttask = currentrow
                    PutOutColumnValues(TS, currentrow)

                    taskuniqueid = assign.TaskUniqueID
                    wbsstring = TS.WBS
                    milestones.putcell(currentrow, 2, wbsstring)
                    milestones.putcell(currentrow, 7, " " & taskres.Name)
                    milestones.putcell(currentrow, 11, CStr(assign.Cost))
                    tempdoublevar = Smartobjecttostringtodouble2(assign.Work)
                    milestones.putcell(currentrow, 12, GetWorkString(tempdoublevar, 1))
                    ' The detailed template leaves assignment rows at whatever outline level
                    ' PutOutColumnValues produced.
                    If ptemplatename <> "tasksbyresourcedetailed" Then
                        milestones.setoutlinelevel(currentrow, 2)
                    End If
                    ' Start and finish dates are placed as short-format symbols on the
                    ' assignment's row.
                    milestones.AddSymbol(currentrow, FormatTheDateStringShort(taskstart), 3, 2, 2)
                    milestones.AddSymbol(currentrow, FormatTheDateStringShort(taskfinish), 3)
                    milestones.settasklinegrid(currentrow, 0, 8, 1)
                    milestones.settasklinegrid(currentrow, 1, 8, 1)
                    milestones.settasklinegrid(currentrow, 2, 8, 1)
                    Refreshstatusform("row: " & currentrow)
                Next
            Catch ex As Exception
                Logerrormessage("E3", "UnstartedTasksbyResource")
            End Try
        Next
        SetDateHeadings((totaltasks))
        Refreshmilestones()
        ' A cancel via the escape key has already jumped past this check.
        If tskcount < 1 Then
            milestones.DisplayMessageBox("Nothing to show in this Project")
            GoTo Finished
        End If
        If ptemplatename = "resourcesummary" Then
            milestones.RollUpTaskLines(1)
            ' Columns 2 through 10 are given zero width so only the name and the cost and work
            ' columns remain visible after roll-up.
            milestones.setcolumnwidth(2, 0)
            milestones.setcolumnwidth(3, 0)
            milestones.setcolumnwidth(4, 0)
            For x = 3 To 10 'do first 10 cols
                milestones.setcolumnwidth(x, 0)
            Next x
        End If
' Every path, including cancel and the subproject hand-off, ends here so the grid is refreshed and
' left open.
Finished:
        Refreshmilestones()
        milestones.KeepScheduleOpen()
        errortext = "finish"
        ' Only the local reference is cleared; objmilestones still refers to the same object.
        milestones = Nothing
    End Sub

#End Region  'done with tasks by resource
End Module
