' Builds a resource summary in the objmilestones grid, writing one outline-level-1 row per project
' resource with its name, cost and formatted work. It counts each resource's assignments, and only
' resources with at least one assignment get symbols at the project start and finish dates. Setup
' steps and each resource are wrapped in their own Try blocks, so a failure is logged and the
' build carries on. When the loop ends, date headings are set from the last row written. Then
' either a no-resources message is shown or the spare columns are hidden. Cancelling with Escape
' skips that final formatting but still refreshes and keeps the schedule open.
Partial Module MPCResourceGraphs

    Sub ResourceSummary()
        'This set of graphs checks resource work
        Dim ResourceCount As Integer = 0, row, lastassignmentrow As Integer
        Dim myresource As Microsoft.Office.Interop.MSProject.Resource
        Dim myassignment As Microsoft.Office.Interop.MSProject.Assignment

        FNname = "ResourceSummary"

        With objmilestones
            lastassignmentrow = 0
            row = 0
            errortext = "start"

            tasks = objproject.Tasks
            resourcename = .getresourcename

            Try
                ' A failure to apply the view is only logged as E1; the grid is still filled.
                ApplyAResourceView()
            Catch ex As Exception
                Logerrormessage("E1", "ResourceSummary")
            End Try

            Try

                SetResourceValuesetAlignment()
                .setcolumnwidth(7, 1.2)

                ResourceCount = 0


                bGettingAssignmentData = True

            Catch ex As Exception
                Logerrormessage("E1", "ResourceSummary")
            End Try

            ' Errors for one resource are logged as E3 and the loop moves on, so one bad resource
            ' leaves a partly written row rather than stopping the summary.
            For Each myresource In objproject.Resources
                Try
                    If myresource Is Nothing Then
                        Continue For
                    End If
                    Checkforescapekey()
                    ' Jumping to Apply2Ends skips the date headings and column formatting below.
                    If bcanceltasks = True Then GoTo Apply2Ends

                    ResourceCount = ResourceCount + 1
                    row = row + 1
                    .putcell(row, 1, " " & myresource.Name)
                    .putcell(row, 11, myresource.Cost)

                    ' Work is converted to a Double first so GetWorkString can format it for the
                    ' Work column.
                    tempdoublevar = Smartobjecttostringtodouble2(myresource.Work)
                    .putcell(row, 12, GetWorkString(tempdoublevar, 1))
                    .setoutlinelevel(row, 1)
                    .settasklinegrid(row, 0, 8, 0)
                    .settasklinegrid(row, 1, 8, 0)
                    .settasklinegrid(row, 2, 8, 0)

                    ' Holds the last row written, which SetDateHeadings later uses as the row
                    ' count.
                    lastassignmentrow = row
                    .setcolumnproperty(1, "Indent", 0.1)
                    .setcolumnproperty(1, "TextAlign", 0)
                    .setcolumnproperty(12, "ColumnHeadingLine1", "Work")
                    .setcolumnproperty(11, "ColumnHeadingLine1", "Cost")
                    asscount = 0
                    For Each myassignment In myresource.Assignments
                        taskstart = myassignment.Start
                        taskfinish = myassignment.Finish
                        If taskstart Is Nothing Or taskfinish Is Nothing Then
                        End If
                        asscount = asscount + 1
                    Next
                    ' Resources with no assignments keep their row but get no start or finish
                    ' symbols.
                    If asscount = 0 Then Continue For
                    .AddSymbol(row, (FormatTheDateStringShort(ProjectStartDate)), 3, 2, 2)
                    .AddSymbol(row, (FormatTheDateStringShort(ProjectFinishDate)), 3)

                Catch ex As Exception
                    Logerrormessage("E3", "ResourceSummary")
                End Try
            Next

            SetDateHeadings(lastassignmentrow)

            Refreshmilestones()
            ' Null resources are skipped before counting, so a project holding only null entries
            ' also shows the message.
            If ResourceCount < 1 Then
                .DisplayMessageBox("No Resources in this Project")
            Else
                ' A width of zero hides columns 2 to 10, leaving the name, cost and work columns
                ' visible.
                For x = 2 To 10
                    .setcolumnwidth(x, 0)
                Next x

                .setcolumnproperty(1, "Textalign", 1)
                .setcolumnproperty(1, "ColumnHeadingLine1", "Resource")
                .setcolumnproperty(1, "ColumnHeadingLine2", "")

                .setcolumnwidth(1, 2)
                .Refresh()
            End If
' Reached both after normal completion and on cancel.
Apply2Ends:
            Refreshmilestones()
            .KeepScheduleOpen()
            errortext = "finish"
        End With
    End Sub

End Module
