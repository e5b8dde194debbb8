' Builds an overallocated-resources schedule in the shared objmilestones chart object from the
' active Microsoft Project data, then sets its date headings from the project's length. It also
' dumps task IDs and names to a temporary text file, and reads the resource name back from the
' chart. The methods share module-level state: objproject, the objmilestones instance held by
' MPCcyvovexmain, and FNname/errortext, which track the current routine for logging. Overallocated
' fills rows first and then calls SetDateHeadings, passing the row of the last resource header.
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Microsoft.Office.Core

Partial Module MPCResourceGraphs
    ''' <summary>
    ''' Writes one outline-level-1 row per overallocated resource that has assignments. Under it go
    ''' level-2 rows, one per assignment. Errors inside one resource are logged as E3 and the loop
    ''' moves on to the next resource.
    ''' </summary>
    Public Sub Overallocated()
        Dim currentrowint As Integer
        currentrowint = 0
        Dim k As Integer
        k = 0
        Dim MSresource As MSProject.Resource
        Dim resourceassignment As MSProject.Assignments
        Dim currentassignment As MSProject.Assignment
        Dim taskuniqueid As Integer
        FNname = "overallocated"
        Dim objmilestones
        objmilestones = MPCcyvovexmain.objmilestones
        tasks = objproject.Application.ActiveSelection.Tasks
        objmilestones.setmiscproperty("SummaryBarIgnoreFillToStatus", 0)
        resourcename = objmilestones.getresourcename()
        Try
            ' Expanding all outline tasks and applying the resource view can fail; that is logged
            ' as E1 and row building still goes ahead.
            objproject.Application.OutlineShowAllTasks()
            ApplyAResourceView()
        Catch e As Exception
            Logerrormessage("E1", "overallocated")
        End Try
        Dim numberofresources As Integer
        Try
            objmilestones.use20columns()
            numberofresources = 0
            SetResourceValuesetAlignment()
            objmilestones.ResetEscapeKey()
            ' Any finish-symbol text other than "none" is set to "none" before rows are built.
            If FinishSymbolTextLine1 <> "none" Then
                If FinishSymbolTextLine1 <> "none" Then
                    FinishSymbolTextLine1 = FinishSymbolTextLine1
                    FinishSymbolTextLine1 = "none"
                End If
            End If
        Catch ex As Exception
            Logerrormessage("E2", "overallocated")
        End Try
        ' Resources that are Nothing or not overallocated are skipped. numberofresources counts
        ' overallocated resources even when they have no assignments, so the message test at the
        ' end depends on overallocation, not on rows written.
        For Each MSresource In objproject.Resources
            Try
                If MSresource Is Nothing Then
                    ' do nothing
                ElseIf MSresource.Overallocated = False Then
                Else
                    ' The escape key is checked once per overallocated resource, not once per
                    ' assignment.
                    Checkforescapekey()
                    numberofresources = numberofresources + 1
                    resourceassignment = MSresource.Assignments
                    If resourceassignment.Count <= 0 Then
                        ' do nothing
                    Else
                        currentrowint = currentrowint + 1
                        objmilestones.putcell(currentrowint, 1, MSresource.Name)
                        ' Peak units are shown as a percentage; for example, PeakUnits 1.5 becomes
                        ' "150%".
                        objmilestones.putcell(currentrowint, 11, CStr(MSresource.PeakUnits * 100) + "%")
                        objmilestones.setoutlinelevel(currentrowint, 1)
                        tempdoublevar = Smartobjecttostringtodouble2(MSresource.Work)
                        objmilestones.putcell(currentrowint, 12, GetWorkString(tempdoublevar, 1))
                        ' Resource rows use grid flag 0 on columns 0 to 2, while assignment rows
                        ' use flag 1.
                        objmilestones.settasklinegrid(currentrowint, 0, 8, 0)
                        objmilestones.settasklinegrid(currentrowint, 1, 8, 0)
                        objmilestones.settasklinegrid(currentrowint, 2, 8, 0)
                        ' k ends up holding the row of the most recent resource header, not the
                        ' total row count. For example, a resource with three assignments fills
                        ' rows 1 to 4 and the next resource header lands on row 5, so k is 5.
                        k = currentrowint
                        For Each currentassignment In resourceassignment
                            taskname = currentassignment.TaskName
                            ' The shared MPCcyvovexmain.taskid is overwritten for each assignment
                            ' and passed with the unique ID to GetWBSString.
                            MPCcyvovexmain.taskid = currentassignment.TaskID
                            taskuniqueid = currentassignment.TaskUniqueID
                            taskstart = currentassignment.Start
                            taskfinish = currentassignment.Finish
                            currentrowint = currentrowint + 1
                            objmilestones.putcell(currentrowint, 1, taskname)
                            TS = currentassignment
                            x = 1
                            wbsstring = GetWBSString(taskuniqueid, MPCcyvovexmain.taskid)
                            objmilestones.putcell(currentrowint, 2, wbsstring)

                            objmilestones.setoutlinelevel(currentrowint, 2)
                            ' The start date is added with extra symbol arguments, while the
                            ' finish date uses the call's defaults.
                            objmilestones.AddSymbol(currentrowint, FormatTheDateStringShort(CDate(taskstart)), 3, 2, 2)
                            objmilestones.AddSymbol(currentrowint, FormatTheDateStringShort(CDate(taskfinish)), 3)
                            objmilestones.putcell(currentrowint, 11, CStr(currentassignment.Peak * 100) + "%")
                            tempdoublevar = Smartobjecttostringtodouble2(currentassignment.Work)
                            objmilestones.putcell(currentrowint, 12, GetWorkString(tempdoublevar, 1))
                            objmilestones.settasklinegrid(currentrowint, 0, 8, 1)
                            objmilestones.settasklinegrid(currentrowint, 1, 8, 1)
                            objmilestones.settasklinegrid(currentrowint, 2, 8, 1)
                            Refreshstatusform("row: " & currentrowint)
                        Next
                    End If
                End If
            Catch e As Exception
                Logerrormessage("E3", "overallocated")
            End Try
        Next MSresource
        ' Headings are set only after all rows exist, because SetDateHeadings may read the chart's
        ' line count.
        SetDateHeadings(k)
        Refreshmilestones()
        ' With no overallocated resources the user gets a message; otherwise level-1 lines are
        ' rolled up.
        If numberofresources < 1 Then
            objmilestones.DisplayMessageBox("No Overallocated Resources in this Project")
        Else
            objmilestones.RollUpTaskLines(1)
        End If
        Refreshmilestones()
        objmilestones.KeepScheduleOpen()
        objmilestones = Nothing
        errortext = "finish"
    End Sub
    ''' <summary>
    ''' Clears all four date headings, then picks the top and second headings from the number of
    ''' days between project start and finish. totaltasks is ByRef, so the caller's value may be
    ''' replaced.
    ''' </summary>
    Public Sub SetDateHeadings(ByRef totaltasks As Integer)
        Dim objmilestones
        objmilestones = MPCcyvovexmain.objmilestones
        FNname = "setdateheadings"
        errortext = "start"

        ' For the performance percent-complete bar graph the headings are left untouched.
        If majortypestring = "performance" And ptemplatename = "percentcompletebargraph" Then
        Else
            Try
                objmilestones.SetDateHeading(1, "None", 0)
                objmilestones.SetDateHeading(2, "None", 0)
                objmilestones.SetDateHeading(3, "None", 0)
                objmilestones.SetDateHeading(4, "None", 0)
                ' Examples: a 10-day span gives Weekly/Daily and a 365-day span gives
                ' Yearly/quarterly. A zero span is treated as 200, which gives Monthly/Weekly.
                dayspan = DateDiff("d", ProjectStartDate, ProjectFinishDate)
                If dayspan = 0 Then
                    dayspan = 200
                End If
                If dayspan <= 2 Then
                    objmilestones.SetDateHeading(1, "Daily", 1)
                    objmilestones.SetDateHeading(2, "Hourly", 1)

                ElseIf dayspan <= 14 Then

                    objmilestones.SetDateHeading(1, "Weekly", 1)
                    objmilestones.SetDateHeading(2, "Daily", 1)
                ElseIf dayspan <= 31 Then
                    objmilestones.SetDateHeading(1, "Monthly", 1)
                    objmilestones.SetDateHeading(2, "Daily", 1)
                ElseIf dayspan <= 200 Then
                    objmilestones.SetDateHeading(1, "Monthly", 1)
                    objmilestones.SetDateHeading(2, "Weekly", 1)
                ElseIf dayspan <= 1900 Then

                    objmilestones.SetDateHeading(1, "Yearly", 3)
                    objmilestones.SetDateHeading(2, "quarterly", 4)
                Else
                    objmilestones.SetDateHeading(1, "Yearly", 3)
                    objmilestones.SetDateHeading(2, "Custom", 1)
                End If
                ' Only when at least three rows were passed in is the value replaced by the
                ' chart's line count, raised to a minimum of 3. Lines per page is then reduced to
                ' that count if it is currently larger.
                If totaltasks >= 3 Then
                    totaltasks = SmartStringToInt(objmilestones.getnumberoflines, 1)
                    If totaltasks < 3 Then
                        totaltasks = 3
                    End If
                    If LinesPerPage > totaltasks Then
                        objmilestones.setlinesperpage(totaltasks)
                    End If
                End If
            Catch e As Exception
                Logerrormessage("E1", "setdateheadings")
            End Try
        End If
        errortext = "finish"
        objmilestones = Nothing
    End Sub
    ''' <summary>
    ''' Opens the project file named in the registry and writes one "UniqueID,Name" line per task to
    ''' a new temporary .txt file. It then ends the application.
    ''' </summary>
    Public Sub Writeouttasks()
        Dim tsfile
        Dim filesystem
        Dim projectfilename As String
        Dim recordcount As Integer
        Try
            projectfilename = Getregistrysetting("msprojectfilename", "none")
            ' If the project cannot be obtained or the temp name cannot be made, E1 is logged and
            ' nothing is written.
            objproject = GetObject(projectfilename)
            FNname = "writeouttasks"
            errortext = "start"
            taskfilename = MakeTempFileName("txt")
        Catch e As Exception
            Logerrormessage("E1", "writeouttasks")
            Exit Sub
        End Try
        Logthis("In WriteOuttasks CreateObject ", "WriteOuttasks")
        filesystem = CreateObject("Scripting.FileSystemObject")
        ' Passing True overwrites any existing file of that name.
        tsfile = filesystem.CreateTextFile(taskfilename, True)
        Logthis("In WriteOutResources, cycling through resources", "WriteOuttasks")
        For Each TS In objproject.Tasks
            If TS Is Nothing Then

            Else
                Try
                    ' Str puts a leading space before positive numbers, so UniqueID 12 with name
                    ' Design writes " 12,Design".
                    tsfile.WriteLine(Str(TS.UniqueID) & "," & TS.Name)
                    If TS.UniqueID = 400 Then
                        recordcount = 1
                    End If
                Catch e As Exception

                End Try
            End If
        Next TS
        Logthis("close file", "WriteOuttasks")
        tsfile.Close()
        ' The End statement that follows stops the whole program, so control never returns to the
        ' caller.
        Logthis("In WriteOuttasks  ", "Normalexit")
        End
    End Sub
    ''' <summary>
    ''' Returns " " if reading from the chart object fails; on success it also updates the
    ''' module-level resourcename.
    ''' </summary>
    Function GetResourceName() As String
        FNname = "getresourcename"
        errortext = "start"
        GetResourceName = " "
        Try
            Dim objmilestones
            objmilestones = MPCcyvovexmain.objmilestones
            resourcename = objmilestones.getresourcename
            objmilestones = Nothing
            errortext = "finish"
            GetResourceName = resourcename
        Catch e As Exception
            Logerrormessage("1", "getresourcename")
        End Try
    End Function
End Module
