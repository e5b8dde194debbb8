' Builds a resource-and-assignment grid in the milestones chart object from the open Microsoft
' Project plan. Resourcegraph1 switches views, then walks the project's resources, writing one
' outline-level-1 row per resource and one level-2 row per assignment beneath it. Start and finish
' dates go in as symbols, and cost and work go in columns 11 and 12. The module fields declared
' here are scratch values reused for every row. Escape checks let the user cancel partway, which
' jumps straight to the closing refresh.
Imports MSProject = Microsoft.Office.Interop.MSProject

Partial Module MPCResourceGraphs
    ''' <summary>
    ''' Holds each row's work value after conversion to Double, just before GetWorkString formats
    ''' it.
    ''' </summary>
    Dim tempdoublevar As Double
    Dim dayspan As Integer
    Dim asscount As Integer
    Dim colvalue As String
    Dim totaltasks As Integer
    Dim taskname As String
    Dim taskstart As String
    Dim wbsstring As String
    Dim taskfinish As String
    Dim x As Integer
    '-------------------------------------------------------------------
    '
    '     SUBROUTINE/FUNCTION: resourcegraph1
    '
    '-------------------------------------------------------------------
    Public Sub Resourcegraph1()
        FNname = "resourcegraph1"
        Dim y As String
        Dim tn As String
        Dim tf As String
        Dim tstart As String
        Dim tu As Integer
        Dim i As Integer
        Dim ti As Integer
        Dim r As MSProject.Resource
        Dim ass As MSProject.Assignment
        Dim finerrorstring As String
        Dim done As Integer
        ' The resource filter further down compares this against FixedUpText of each resource
        ' name, so only a matching resource is plotted; the default is "none".
        Dim singleresourcename As String = Getregistrysetting("singleresource", "none")
        With objmilestones
            ' i is the last row written and is raised before each PutCell, so the first row is 1.
            ' ti keeps the row of the most recent resource header that has assignments.
            ti = 0
            ptemplatename = "singleresource"
            i = 0
            FNname = "resourcegraph1"
            errortext = "start"
            ' The Gantt view is applied before ActiveSelection.Tasks is read. All outline levels
            ' are then shown and the resource view applied. A failure there is logged as E1 and
            ' the graph still proceeds.
            ApplyAGanttView()
            tasks = objproject.Application.ActiveSelection.Tasks
            Try
                objproject.Application.OutlineShowAllTasks()
                ApplyAResourceView()
            Catch ex2 As Exception
                finerrorstring = "E1"
                Logerrormessage(finerrorstring, "resourcegraph1")
            End Try
            Try
                SetResourceValuesetAlignment()
                ' Counts resources that pass the template filters. If it is still zero after the
                ' loop, the no-resources message is shown.
                done = 0
                Refreshmilestones()
                .ResetEscapeKey()
            Catch ex4 As Exception
                finerrorstring = "E4"
                Logerrormessage(finerrorstring, "resourcegraph1")
            End Try
            For Each r In objproject.Resources
                If r Is Nothing Then Continue For
                If ptemplatename = "overallocated" And Not CBool(r.Overallocated) Then Continue For
                If ptemplatename = "singleresource" And FixedUpText(r.Name) <> _
                    singleresourcename Then Continue For
                Checkforescapekey()
                done = done + 1
                Try
                    ' A resource without assignments gets one plain row, and Continue For skips
                    ' its grid lines and the assignment loop. If reading Count throws, the error
                    ' is logged as E5 and the resource falls through to the full header path
                    ' below.
                    If r.Assignments.Count <= 0 Then
                        i = i + 1
                        .PutCell(i, 1, " " & r.Name)
                        .PutCell(i, 11, r.Cost)
                        tempdoublevar = Smartobjecttostringtodouble2(r.Work)
                        .PutCell(i, 12, GetWorkString(tempdoublevar, 1))
                        .SetOutlineLevel(i, 1)
                        Continue For
                    End If
                Catch ex5 As Exception
                    finerrorstring = "E5"
                    Logerrormessage(finerrorstring, "resourcegraph1")
                End Try
                Try
                    i = i + 1
                    .PutCell(i, 1, " " & r.Name)
                    .PutCell(i, 11, r.Cost)
                    tempdoublevar = Smartobjecttostringtodouble2(r.Work)
                    .PutCell(i, 12, GetWorkString(tempdoublevar, 1))
                    .SetOutlineLevel(i, 1)
                    ' Header rows get grid lines with a final argument of 0, while assignment rows
                    ' use 1.
                    .SetTaskLineGrid(i, 0, 8, 0)
                    .SetTaskLineGrid(i, 1, 8, 0)
                    .SetTaskLineGrid(i, 2, 8, 0)
                    ti = i
                Catch ex6 As Exception
                    finerrorstring = "E6"
                    Logerrormessage(finerrorstring, "resourcegraph1")
                End Try
                For Each ass In r.Assignments
                    Try
                        Checkforescapekey()
                        ' Cancelling jumps to Finishgraph, skipping date headings and the result
                        ' messages, but still refreshes and keeps the schedule open.
                        If bcanceltasks Then GoTo Finishgraph
                        taskuniqueid = ass.TaskUniqueID
                        taskid = ass.TaskID
                        tn = ass.TaskName
                        tu = ass.TaskUniqueID
                        tstart = ass.Start
                        tf = ass.Finish
                        i = i + 1
                        .PutCell(i, 1, " " & tn)
                        ' The task is looked up by the assignment's TaskID for GetTaskValue. The
                        ' second text field is read only when the first is configured.
                        TS = objproject.Tasks.Item(ass.TaskID)
                        If FinishSymbolTextLine1 <> "none" Then
                            bGettingAssignmentData = True
                            y = GetTaskValue(TS, FinishSymbolTextLine1)
                            .PutCell(i, 3, y)
                            If FinishSymbolTextLine2 <> "none" Then
                                bGettingAssignmentData = True
                                y = GetTaskValue(TS, FinishSymbolTextLine2)
                                .PutCell(i, 4, y)
                            End If
                        End If
                        x = 1
                        taskuniqueid = ass.TaskUniqueID
                        tu = ass.TaskUniqueID
                        ' When subprojects exist, column 2 is collapsed to width 0 and no WBS
                        ' lookup is made.
                        If objproject.Subprojects.Count > 0 Then
                            .SetColumnWidth(2, 0)
                        Else
                            wbsstring = GetWBSString(tu, taskid)
                            .PutCell(i, 2, wbsstring)
                        End If


                        .SetOutlineLevel(i, 2)
                        ' Example: a resource with two assignments fills rows 1, 2 and 3, each
                        ' assignment row carrying its own start and finish symbols, and ti stays
                        ' 1.
                        .AddSymbol(i, FormatTheDateStringShort(tstart), 3, 2, 2)
                        .AddSymbol(i, FormatTheDateStringShort(tf), 3)
                        .PutCell(i, 11, CStr(ass.Cost))
                        tempdoublevar = Smartobjecttostringtodouble2(ass.Work)
                        .PutCell(i, 12, GetWorkString(tempdoublevar, 1))
                        .SetTaskLineGrid(i, 0, 8, 1)
                        .SetTaskLineGrid(i, 1, 8, 1)
                        .SetTaskLineGrid(i, 2, 8, 1)
                        Refreshstatusform("row: " & CStr(i))
                    Catch ex8 As Exception
                        ' Reuses the header block's E6 code, so the log does not tell these two
                        ' failures apart.
                        finerrorstring = "E6"
                        Logerrormessage(finerrorstring, "resourcegraph1")
                    End Try
                Next

            Next
            ' ti is 0 when no written resource had assignments.
            SetDateHeadings(ti)
            Refreshmilestones()
            If done < 1 Then
                If ptemplatename <> "overallocated" Then
                    .DisplayMessageBox("No Resources in this Project")
                Else
                    .DisplayMessageBox("No Overallocated Resources in this Project")
                End If
            Else
                .Refresh()
                ' For the summary template, lines are rolled up to level 1 and the WBS column is
                ' hidden.
                If ptemplatename = "resourcesummary" Then
                    .RollUpTaskLines(1)
                    .setcolumnwidth(2, 0)
                End If
            End If
' Reached both on normal completion and on cancellation from the assignment loop.
Finishgraph:
            Refreshmilestones()
            .KeepScheduleOpen()
        End With
    End Sub


End Module
