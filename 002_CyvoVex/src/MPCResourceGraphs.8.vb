' Fills the milestones grid with one outline-level-1 row per Project resource and one level-2 row
' under it for each of that resource's assignments. The template name chosen earlier decides which
' grid columns get the name, cost, work, ID and date values. Row numbers grow in the shared
' totalrows counter across all resources. After the loop it sets date headings and refreshes the
' grid. The resourcesummary template then rolls the grid up to resource lines.
Imports MSProject = Microsoft.Office.Interop.MSProject

Partial Module MPCResourceGraphs

#Region "Tasks List for Each Resource2"

    Sub TasksForEachResource2()
        'This gets several views of the Data - Detailed,summary, Unstarted Tasks only
        'Tasks for Each Resource and Each Tasks Dates, Work,

        'TasksbyResourcedetailed
        'TasksbyResource
        'UnStartedtasksbyResource

        Dim objmilestones As Object
        objmilestones = MPCcyvovexmain.objmilestones
        Dim R As Integer
        Dim x As Integer
        Dim trow As Integer, TRES As Integer, TCOST As Integer
        Dim tuid, tid As Integer
        Dim twork, tstart, tfinish As Object
        Dim proj As MSProject.Project
        Dim rproj As Object
        Dim completework As Object = 0
        Dim remainingwork As Object
        Dim totalrows As Integer
        TRES = 0
        trow = 0
        TCOST = 0
        twork = 0
        tstart = 0
        tfinish = 0
        remainingwork = 0
        Dim vname As String
        vname = ptemplatename

        ' Column numbers for each template. Zero means the value is not written. Templates not
        ' listed here keep every column at 0. They only write the resource name into column 0 and
        ' leave task names, cost and work blank. Example for tasksbyresourcedetailed: an
        ' assignment row gets finish in 2, start in 3, work in 4 and 12, name in 5, task ID in 6,
        ' resource in 7 and cost in 11.
        Select Case vname

            Case Is = "tasksbyresourcedetailed"
                TRES = 7
                TCOST = 11
                trow = 12
                remainingwork = 6
                completework = 5
                twork = 4
                tstart = 3
                tfinish = 2

            Case Is = "tasksbyresource"
                completework = 1
                TCOST = 11
                trow = 12
                TRES = 1

            ' Only the name columns are set here. No assignment is filtered out by start state in
            ' this method.
            Case Is = "unstartedtasksbyresource"

                TRES = 1
                completework = 1
        End Select



        totaltasks = 0
        totalrows = 0
        FNname = "tasksforeachresource2"
        errortext = "start"
        MPCWizMain.tasks = objproject.Application.ActiveSelection.Tasks

        ' Read before the loop, because the singleresource template keeps only the resource whose
        ' name matches this value.
        resourcename = objmilestones.getresourcename
        Try
            ApplyAResourceView()
        Catch ex As Exception
            Logerrormessage("1", "TasksForEachResource2")

        End Try

        ' Any failure in this setup block is swallowed, so the resource loop still runs.
        Try

            rproj = MPCcyvovexmain.objmilestones
            proj = MPCWizMain.objproject
            SetResourceValuesetAlignment()

            objmilestones.use20columns()

            R = 0

            bGettingAssignmentData = True

        Catch ex As Exception

        End Try

        Try

            Dim ctr2 As MSProject.Resource
            ' Blank resource lines in a Project come back as Nothing and are skipped without using
            ' a row.
            For Each ctr2 In objproject.Resources
                If ctr2 Is Nothing Then
                    Continue For
                End If
                Checkforescapekey()
                If bcanceltasks = True Then
                    ' Jumping to Finishline skips the headings and the summary step, but the grid
                    ' is still refreshed and kept open.
                    GoTo FinishLine
                End If
                If ptemplatename = "overallocated" And CBool(ctr2.Overallocated) = False Then
                    Continue For
                End If
                If ptemplatename = "singleresource" And ctr2.Name <> resourcename Then
                    Continue For
                End If


                Checkforescapekey()
                ' R counts only resources that pass the template filters. So the no-resources
                ' message also shows when every resource was filtered out.
                R = R + 1
                Dim taskAssignments As MSProject.Assignments
                taskAssignments = ctr2.Assignments


                ' A resource without assignments still gets its own row for name, cost and work,
                ' then moves on with no child rows or grid line settings.
                If taskAssignments.Count <= 0 Then
                    totalrows = totalrows + 1

                    objmilestones.putcell(totalrows, completework, " " & ctr2.Name)
                    If TCOST > 0 Then
                        objmilestones.putcell(totalrows, TCOST, ctr2.Cost)
                    End If
                    tempdoublevar = Smartobjecttostringtodouble2(ctr2.Work)
                    If trow > 0 Then
                        objmilestones.putcell(totalrows, trow, GetWorkString(tempdoublevar, 1))
                    End If
                    objmilestones.setoutlinelevel(totalrows, 1)
                    Continue For
                End If
                totalrows = totalrows + 1


                objmilestones.putcell(totalrows, completework, " " & ctr2.Name)

                objmilestones.setoutlinelevel(totalrows, 1)
                If ptemplatename = "unstartedtasksbyresource" Then

                    ' In this template TCOST is 0, so column 11 is free to hold the overallocation
                    ' marker.
                    If ctr2.Overallocated = True Then objmilestones.putcell(totalrows, 11, "1")

                End If
                If TCOST > 0 Then
                    objmilestones.putcell(totalrows, TCOST, ctr2.Cost)
                End If
                tempdoublevar = Smartobjecttostringtodouble2(ctr2.Work)
                If trow > 0 Then
                    objmilestones.putcell(totalrows, trow, GetWorkString(tempdoublevar, 1))
                End If
                objmilestones.setoutlinelevel(totalrows, 1)
                objmilestones.settasklinegrid(totalrows, 0, 8, 0)
                objmilestones.settasklinegrid(totalrows, 1, 8, 0)
                objmilestones.settasklinegrid(totalrows, 2, 8, 0)
                ' Holds the row number of the latest resource header, not a task count.
                ' SetDateHeadings later receives the last header's row.
                totaltasks = totalrows


                Dim tassn As MSProject.Assignment
                For Each tassn In taskAssignments
                    taskuniqueid = tassn.TaskUniqueID
                    taskid = tassn.TaskID
                    taskname = tassn.TaskName
                    tid = tassn.TaskID
                    tuid = tassn.TaskUniqueID
                    taskstart = tassn.Start
                    taskfinish = tassn.Finish
                    ' Assignment rows follow their resource row directly. For example, a resource
                    ' at row 4 with two assignments puts them at rows 5 and 6, and the next
                    ' resource starts at row 7.
                    totalrows = totalrows + 1
                    currenttask = totalrows

                    bGettingAssignmentData = True

                    If completework > 0 Then
                        objmilestones.putcell(totalrows, completework, " " & taskname)
                    End If
                    objmilestones.setoutlinelevel(totalrows, 2)
                    If TCOST > 0 Then
                        objmilestones.putcell(totalrows, TCOST, CStr(tassn.Cost))
                    End If

                    tempdoublevar = Smartobjecttostringtodouble2(tassn.Work)
                    If trow > 0 Then
                        objmilestones.putcell(totalrows, trow, GetWorkString(tempdoublevar, 1))
                    End If
                    If twork > 0 Then
                        objmilestones.putcell(totalrows, twork, GetWorkString(tempdoublevar, 1))
                    End If
                    If remainingwork > 0 Then
                        ' The column held in remainingwork receives the task ID, not a work value.
                        objmilestones.putcell(totalrows, remainingwork, tid)
                    End If
                    If ptemplatename = "tasksbyresourcedetailed" Then
                        If TRES > 0 Then
                            With ctr2
                                objmilestones.putcell(totalrows, TRES, .Name)
                            End With
                        End If
                    End If
                    If tstart > 0 Then
                        objmilestones.putcell(totalrows, tstart, taskstart)
                    End If
                    If tfinish > 0 Then
                        objmilestones.putcell(totalrows, tfinish, taskfinish)
                    End If

                    If ptemplatename <> "tasksbyresourcedetailed" Then objmilestones.setoutlinelevel(totalrows, 2)
                    ' Both dates are added as short date strings. Only the start call passes the
                    ' extra 2, 2 arguments.
                    objmilestones.AddSymbol(totalrows, formatthedatestringshort(taskstart), 3, 2, 2)
                    objmilestones.AddSymbol(totalrows, formatthedatestringshort(taskfinish), 3)
                    ' Assignment rows pass 1 as the last argument on grid columns 0–2, while
                    ' resource rows pass 0.
                    objmilestones.settasklinegrid(totalrows, 0, 8, 1)
                    objmilestones.settasklinegrid(totalrows, 1, 8, 1)
                    objmilestones.settasklinegrid(totalrows, 2, 8, 1)
                    Refreshstatusform("row: " & totalrows)

                Next tassn

            Next ctr2

            SetDateHeadings(totaltasks)
            Refreshmilestones()
            If R < 1 Then
                objmilestones.DisplayMessageBox("No Resources in this Project")
                GoTo finishline
            End If

            ' The summary keeps only level-1 resource lines and sets columns 2 through 10 to zero
            ' width.
            If ptemplatename = "resourcesummary" Then

                objmilestones.RollUpTaskLines(1)
                objmilestones.setcolumnwidth(2, 0)
                objmilestones.setcolumnwidth(3, 0)
                objmilestones.setcolumnwidth(4, 0)
                For x = 3 To 10
                    objmilestones.setcolumnwidth(x, 0)

                Next
            End If


        Catch ex As Exception
            Logerrormessage("1", "TasksForEachResource2")

        End Try

' Reached both by normal completion and by cancel or no-resources jumps. The grid is always
' refreshed and kept open before the local reference is released.
Finishline:
        MPCcyvovexaux.Refreshmilestones()
        objmilestones.KeepScheduleOpen()
        objmilestones = Nothing
    End Sub

#End Region

End Module
