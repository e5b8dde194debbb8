' Builds a three-level resource variance outline in the milestones chart object held in
' objmilestones. The first row is a level-1 "Summary" row. Each project resource then gets a
' level-2 row with its work, baseline work and work variance. Each of that resource's assignments
' gets a level-3 row with start and finish symbols and the same three figures. A single counter,
' summaryid, numbers the rows, so rows appear in enumeration order. Each phase, and each resource,
' runs in its own Try block that logs a code from E1 to E5 and carries on, so one failure does not
' stop the rest of the outline.
Partial Module MPCResourceGraphs

    Public Sub Resourcevariance()
        ' writes an outline in MPC Milestones for Resource Variance analysis
        Dim resource As Microsoft.Office.Interop.MSProject.Resource
        Dim assg As Microsoft.Office.Interop.MSProject.Assignment
        Dim nonressum As Integer
        Dim assignments As Microsoft.Office.Interop.MSProject.Assignments
        ' cyvovex is typed Object, so putcell, AddSymbol and the other calls are bound at run
        ' time. A bad member name only fails when it runs, and is caught by the surrounding Catch.
        Dim cyvovex As Object = objmilestones
        ' loopctr is never changed below, so SetDateHeadings receives 0.
        Dim loopctr As Integer = 0
        With cyvovex
            Dim summaryid As Integer
            Try
                ' summaryid is the row number written next. Row 1 is the Summary row, so the first
                ' resource lands on row 2.
                summaryid = 0
                FNname = "resourcevariance"
                errortext = "start"
                tasks = objProject.Application.ActiveSelection.Tasks
            Catch ex As Exception
                Call Logerrormessage("E1", "resourcevariance")
            End Try
            Try
                resourcename = cyvovex.getresourcename
                ApplyAResourceView()
                objProject.Application.OutlineShowAllTasks()
            Catch ex As Exception
                Call Logerrormessage("E2", "resourcevariance")
            End Try
            Try
                cyvovex.use20columns()
                ' The smart column on column 13 is switched off while rows are filled and set back
                ' to "Values" after the loop.
                cyvovex.setcolumnproperty(13, "SmartColumn", "None")
                'resourceview: ressumhdr: create the summary task
                summaryid = summaryid + 1
                'resource view summary tasks
                cyvovex.putcell(summaryid, 1, "Summary")
                cyvovex.setoutlinelevel(summaryid, 1)
                cyvovex.settasklinegrid(summaryid, 0, 8, 0)
                cyvovex.settasklinegrid(summaryid, 1, 8, 0)
                cyvovex.settasklinegrid(summaryid, 2, 8, 0)
                ' nonressum counts resources that got a row. If it stays 0, a message box is shown
                ' at the end.
                nonressum = 0
                ' hide the WBS column when there are subprojects
                If objProject.Subprojects.Count > 1 Then
                    ' Hiding the WBS column with more than one subproject matches the detail rows,
                    ' which skip the WBS lookup in that case.
                    cyvovex.setcolumnwidth(2, 0)
                End If
                cyvovex.ResetEscapeKey()
            Catch ex As Exception
                Call Logerrormessage("E3", "resourcevariance")
            End Try
            For Each resource In objProject.Resources
                Try
                    ' Nothing entries in Resources are skipped without using up a row number.
                    If Not resource Is Nothing Then
                        summaryid = summaryid + 1
                        cyvovex.putcell(summaryid, 1, resource.Name)
                        cyvovex.putcell(summaryid, 2, " ")
                        ' Work, baseline work and variance go through the same conversion. The
                        ' second argument of GetWorkString is 1 for the first two and 2 for
                        ' variance.
                        tempdoublevar = Smartobjecttostringtodouble2(resource.Work)
                        cyvovex.putcell(summaryid, 11, GetWorkString(tempdoublevar, 1))
                        cyvovex.setoutlinelevel(summaryid, 2)
                        tempdoublevar = Smartobjecttostringtodouble2(resource.BaselineWork)
                        cyvovex.putcell(summaryid, 12, GetWorkString(tempdoublevar, 1))
                        tempdoublevar = Smartobjecttostringtodouble2(resource.WorkVariance)
                        cyvovex.putcell(summaryid, 13, GetWorkString(tempdoublevar, 2))
                        assignments = resource.Assignments
                        ' Each assignment adds one row. For example, a resource on row 2 with
                        ' three assignments fills rows 3 to 5, and the next resource starts on row
                        ' 6.
                        For Each assg In assignments
                            taskname = assg.TaskName
                            taskid = assg.TaskID

                            Dim taskuniqueid As Integer
                            taskuniqueid = assg.TaskUniqueID

                            taskstart = assg.Start
                            taskfinish = assg.Finish
                            summaryid = summaryid + 1
                            ' resource view detail tasks
                            cyvovex.putcell(summaryid, 1, taskname)
                            ' for subprojects, make sure the task is set correctly (if needed)
                            If objProject.Subprojects.Count > 1 Then
                                ' do nothing
                            Else
                                ' When the resource pool name differs from the project's full
                                ' name, the task is found by ID. Otherwise it is found by unique
                                ' ID.
                                If objProject.ResourcePoolName <> objProject.FullName Then
                                    TS = objProject.Tasks(taskid)
                                Else
                                    TS = objProject.Tasks.Item(uniqueid:=taskuniqueid)
                                End If
                                If FinishSymbolTextLine1 <> "none" Then
                                    colvalue = GetTaskValue(TS, FinishSymbolTextLine1)
                                    cyvovex.putcell(summaryid, 3, colvalue)
                                    If FinishSymbolTextLine2 <> "none" Then
                                        colvalue = GetTaskValue(TS, FinishSymbolTextLine2)
                                        cyvovex.putcell(summaryid, 4, colvalue)
                                    End If
                                End If
                                x = 1
                                cyvovex.putcell(summaryid, 2, TS.WBS)
                            End If
                            cyvovex.setoutlinelevel(summaryid, 3)
                            cyvovex.AddSymbol(summaryid, FormatTheDateStringShort(CDate(taskstart)), 3, 2, 2)
                            cyvovex.AddSymbol(summaryid, FormatTheDateStringShort(CDate(taskfinish)), 4)
                            tempdoublevar = Smartobjecttostringtodouble2(assg.Work)
                            cyvovex.putcell(summaryid, 11, GetWorkString(tempdoublevar, 1))
                            tempdoublevar = Smartobjecttostringtodouble2(assg.BaselineWork)
                            cyvovex.putcell(summaryid, 12, GetWorkString(tempdoublevar, 1))
                            tempdoublevar = Smartobjecttostringtodouble2(assg.WorkVariance)
                            cyvovex.putcell(summaryid, 13, GetWorkString(tempdoublevar, 2))
                            ' gridcells after each row
                            cyvovex.settasklinegrid(summaryid, 0, 8, 1)
                            cyvovex.settasklinegrid(summaryid, 1, 8, 1)
                            cyvovex.settasklinegrid(summaryid, 2, 8, 1)
                            Refreshstatusform("row: " & summaryid)
                        Next
                        ' The escape key is checked once per resource, after all of its
                        ' assignments.
                        Checkforescapekey()
                        nonressum = nonressum + 1
                    End If
                Catch ex As Exception
                    ' A failure inside one resource leaves the rows it already wrote in place.
                    ' summaryid keeps its value, so the next resource continues below them.
                    Call Logerrormessage("E4", "resourcevariance")
                End Try
            Next
            Try
                'resourceview
                cyvovex.setcolumnproperty(13, "SmartColumn", "Values")
                SetDateHeadings(loopctr)
                'resourceview: hdrwk: put column header in WBS column
                cyvovex.setcolumnproperty(2, "ColumnHeadingLine1", "WBS")
                'resourceview: hdrwk: blank out the title in WBS column
                cyvovex.setcolumnproperty(2, "ColumnHeadingLine2", "")
                Refreshmilestones()
                If nonressum < 1 Then
                    cyvovex.DisplayMessageBox("No Resources in this Project")
                    GoTo finish
                End If
            Catch ex As Exception
                Call Logerrormessage("E5", "resourcevariance")
            End Try
finish:
            ' On the normal path Refreshmilestones has already run once in the block above, so it
            ' runs twice.
            Refreshmilestones()
            cyvovex.KeepScheduleOpen()
            'prevents excel from opening when close cps
            cyvovex = Nothing
            errortext = "finish"
        End With
    End Sub
End Module
