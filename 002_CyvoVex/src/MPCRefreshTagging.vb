' Tags one row of the shared milestone grid (objmilestones) with a key that identifies a project
' task, either from an MSProject.Task or from an XML task index. Both subs build the key from the
' task's value for the field named in projectrefreshvariable, plus the build nickname when it
' qualifies. If the row lies beyond the grid's last used line, they first write a placeholder,
' then attach the same tag to columns 1 through 20.
Imports Microsoft.Office.Interop

Module MPCRefreshTagging
    Public Sub Putouttaskcelltags(ByRef currentrow As Integer, ByRef TS As MSProject.Task)
        Dim celltag As String
        Dim celltagstring As String
        Dim milestoneslin As Object
        Dim microcellcount As Integer
        Dim lastline As Integer
        milestoneslin = objmilestones
        Dim projectvalue As String

        projectvalue = GetTaskValue(TS, projectrefreshvariable)
        FNname = "putouttaskcelltags"
        'Need to append value and nickname if nickname defined

        If LCase(nicknameforbuild) <> "none" And nicknameforbuild <> "" And Len(nicknameforbuild) > 2 Then
            celltagstring = projectvalue & "," & nicknameforbuild
        Else
            celltagstring = projectvalue
        End If
        lastline = SmartStringToInt(milestoneslin.getlastusedline, 1)
        If currentrow = 0 Then Exit Sub ' don't tag summary tasks
        ' Rows past the last used line get ".." in column 1 before tagging, and rows already in
        ' use keep their first cell.
        If lastline < currentrow Then
            milestoneslin.putcell(currentrow, 1, "..")
        End If
        ' Every column from 1 to 20 gets the identical tag string.
        For microcellcount = 1 To 20
            milestoneslin.putcelltag(currentrow, microcellcount, celltagstring)

        Next
        milestoneslin = Nothing

    End Sub
    Public Sub Putouttaskcelltagsxml(ByRef currentrow As Integer, ByVal xmltask As Integer)
        Dim celltag As String
        Dim celltagstring As String
        Dim milestoneslin As Object
        Dim microcellcount As Integer
        Dim lastline As Integer
        milestoneslin = objmilestones
        Dim projectvalue As String
        ' An empty field name becomes "uniqueid", and because the variable is shared, the
        ' task-object version sees this value on later calls.
        If projectrefreshvariable = "" Then projectrefreshvariable = "uniqueid"
        projectvalue = GetTaskValuexml(xmltask, projectrefreshvariable)
        FNname = "putouttaskcelltags"
        'Need to append value and nickname if nickname defined

        If LCase(nicknameforbuild) <> "none" And nicknameforbuild <> "" And Len(nicknameforbuild) > 2 Then
            celltagstring = projectvalue & "," & nicknameforbuild
        Else
            celltagstring = projectvalue
        End If
        lastline = SmartStringToInt(milestoneslin.getlastusedline, 1)
        ' This version has no row-0 exit, and a last line of 0 also forces the placeholder.
        If lastline < currentrow Or lastline = 0 Then
            milestoneslin.putcell(currentrow, 1, "..")
        End If
        For microcellcount = 1 To 20
            milestoneslin.putcelltag(currentrow, microcellcount, celltagstring)

        Next
        milestoneslin = Nothing

    End Sub
End Module
