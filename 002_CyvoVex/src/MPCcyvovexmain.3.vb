' Walks the tasks of the active project and writes each slipping task to the milestones chart. A
' task counts as slipping when its start variance is above zero and its outline level is within
' the user's limit. PutOutSlippingTasks resets shared module state, configures the chart and then
' loops over the tasks. For each kept task it grows the shared path arrays, works out the
' subproject file name and hands the task to PutOutSingleTask and PutOutColumnValues. After every
' entry, Setthecurrentpagefortask moves the chart to the page holding that task line.
Option Strict Off
Option Explicit On
Partial Module MPCcyvovexmain


    Public Sub PutOutSlippingTasks()
        Dim i As Integer

        ' Index 1 must exist before the project's full name is stored there further down, ahead of
        ' any task.
        ReDim Preserve fullpath(1)
        ReDim Preserve fullpathonly(1)
        ReDim Preserve fullpathindex(1)
        ReDim Preserve plannedfinishsymbolindex(1)
        FNname = "PutOutSlippingTasks"
        Logthis("1", "PutOutSlippingTasks")
        With objmilestones
            Try
                FNname = "PutOutSlippingTasks"
                errortext = "start"
                currentpage = 1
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
            Catch ex As Exception
                Logerrormessage("E1", "PutOutSlippingTasks")
            End Try
            Try
                Dim summary As Integer
                summary = 0
                If isDateSensitive = 1 Then
                    .setsymbolfilltostatus("on")
                    .setconnectorfilltostatus("on")
                End If
                ' The user's summary bar setting is read here, before it is overridden to 2 below;
                ' a value of 0, or text that won't convert, sets bSummary.
                summary = SmartStringToInt(.getsummarybardisplay, 0)
                If summary = 0 Then
                    bSummary = True 'project summary
                End If
            Catch ex As Exception
                Logerrormessage("E2", "PutOutSlippingTasks")


            End Try
            Try
                ' Lines per page is only passed on when it is between 1 and 299 and the major type
                ' is not "custom".
                If LinesPerPage > 0 And LinesPerPage < 300 Then
                    If majortypestring = "custom" Then
                    Else
                        .setlinesperpage(LinesPerPage)
                    End If
                End If
            Catch ex As Exception
                Logerrormessage("E3", "PutOutSlippingTasks")


            End Try
            newPage = 1
            currentpage = 1
            fullpathindex(1) = 1
            fullpath(1) = objproject.FullName
            fullpathonly(1) = objproject.FullName
            .ResetEscapeKey()
            currenttask = 0
            .SetSummaryBarDisplay(2)
            .SetHideBaselineSummaryBar("off")
            totaltasks = 0

            Dim Selection As Object
            Dim objT As Object
            Dim lastcurrenttask As Integer
            Selection = tasks
            lastcurrenttask = currenttask
            currenttask = 0
            Currentsubprojectname = objproject.FullName
            ' The earlier value of Selection is replaced here; lastcurrenttask takes the full task
            ' count and is used as the "of" total in the status text.
            Selection = objproject.Tasks
            lastcurrenttask = Selection.Count
            For Each objT In Selection
                Try
                    Checkforescapekey()
                    ' Empty entries in the task collection still take a row, counted and written
                    ' as a blank row at forgetthistask.
                    If objT Is Nothing Then
                        totaltasks = totaltasks + 1
                        currenttask = currenttask + 1
                        GoTo forgetthistask
                    End If
                    If objT.StartVariance <= 0 Then GoTo nexttask
                    If objT.OutlineLevel > useroutlinelevel Then GoTo nexttask
                    ' Cancelling jumps to ReturnHere, which skips both the "no slipping tasks"
                    ' message and Refreshmilestones.
                    If bcanceltasks Then GoTo ReturnHere
                    ' 'don't output all the tasks between two summary tasks if one doesn't meet the flags
                    If Len(SelectionFlag) > 3 And TaskSelectFlag(objT) = False Then GoTo nexttask
                    ' The counters only advance after the variance, outline and selection filters
                    ' pass, so currenttask is the chart row for this task.
                    totaltasks = totaltasks + 1
                    currenttask = currenttask + 1
                    If objT Is Nothing Then GoTo forgetthistask
                    ' Preserve keeps the entries of earlier tasks while each array grows to one
                    ' slot past the current row.
                    ReDim Preserve fullpath(currenttask + 1)
                    ReDim Preserve fullpathonly(currenttask + 1)
                    ReDim Preserve fullpathindex(currenttask + 1)
                    ReDim Preserve UniqueID(currenttask + 1)
                    ReDim Preserve plannedfinishsymbolindex(currenttask + 1)
                    If Not objT.Parent Is Nothing Then


                        ' With subprojects present, the name comes from the task's Project plus
                        ' ".mpp", and the parent path step is skipped.
                        If objproject.Subprojects.Count > 0 Then
                            Currentsubprojectname = objT.Project + ".mpp"
                            GoTo leavequickly
                        End If
                        ParentPath = objT.Parent.Path
                    End If

                Catch ex As Exception
                    Logerrormessage("E4", "PutOutSlippingTasks")
                End Try
                Try
                    Currentsubprojectname = ParentPath & "\" + objT.Project + ".mpp"
                Catch ex As Exception
                    ' If building the path fails, the name falls back to the task's Subproject, or
                    ' else to the main project's full name.
                    If objT Is Nothing Then
                        GoTo forgetthistask
                    ElseIf objT.Parent Is Nothing And CStr(objT.Subproject) = "" Then
                        i = 1
                    ElseIf objT.Subproject > "" Then
                        Currentsubprojectname = objT.Subproject
                    Else
                        Currentsubprojectname = objproject.FullName
                    End If
                End Try

leavequickly:

                Try
                    If Len(SelectionFlag) > 3 And TaskSelectFlag(objT) = False Then
                        ' Rolling the counter back lets the next kept task reuse this row.
                        currenttask = currenttask - 1
                        GoTo nexttask
                    End If
                    ReDim Preserve fullpath(currenttask + 1)
                    ReDim Preserve fullpathonly(currenttask + 1)
                    ReDim Preserve plannedfinishsymbolindex(currenttask + 1)
                    ' The running totaltasks count is passed here, not the row number currenttask.
                    PutOutSingleTask(objT, totaltasks)
                    PutOutColumnValues(objT, totaltasks)

                Catch ex As Exception
                    Logerrormessage("E5", "PutOutSlippingTasks")
                End Try
                GoTo nexttask
forgetthistask:


                .putcell(currenttask, 20, "Blank Row")
                ' A blank row is indented one level below lastoutlinelevel.
                SetFixOutlineLevel((currenttask), lastoutlinelevel + 1)
nexttask:

                ' Skipped tasks also reach this point, so NTotalTasksImported counts every entry
                ' visited, not only those written.
                currentrow = currenttask
                Refreshstatusform("Task: " & Str(currenttask) & " of: " & Str(lastcurrenttask))
                Setthecurrentpagefortask(currenttask)
                NTotalTasksImported = NTotalTasksImported + 1

            Next

            ' currentrow follows currenttask after each entry, so it is still 0 here when the loop
            ' ran but kept no task.
            If currentrow = 0 Then
                .displaymessagebox("No slipping tasks in this project!")

            End If
            Refreshmilestones()
ReturnHere:

        End With
        errortext = "Finish"
    End Sub


    Public Sub Setthecurrentpagefortask(ByVal taskno As Integer)
        Dim tp As Integer
        With objmilestones
            Try

                ' The page is only changed when the task's page differs from the one shown; errors
                ' are logged and not raised.
                tp = .getpageoftaskline(taskno)
                currentpage = .getcurrentpage
                If tp <> currentpage Then
                    .setcurrentpage(tp)

                End If
            Catch ex As Exception
                Logerrormessage("E1", "setthecurrentpagefortask")
            End Try
        End With
    End Sub
End Module
