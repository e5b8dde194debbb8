' Builds a resource report in the shared milestone grid from the active project. A first pass
' counts the non-empty tasks for the progress text. A second pass writes one row per task and one
' row under it per resource assignment, with work, progress and date symbols. Rows are numbered by
' one running counter across tasks and assignments. Pressing Escape can stop the second pass.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.MSProject
Partial Module MPCResourceGraphs

    Public Sub Resourcereport2()
        Dim objmilestones As Object
        Dim objtask As MSProject.Task
        Dim maxlevel As Integer
        Dim objresource As MSProject.Assignment
        Dim celltext As String
        Dim repeatloop As Integer
        Dim numberoftasks As Integer
        'start it up
        objmilestones = MPCcyvovexmain.objmilestones
        repeatloop = 0
        MPCWizMain.FNname = "resourcereport2"
        maxlevel = 0
        numberoftasks = 0
        ' Blank task rows come through the Tasks collection as Nothing, so they are skipped here
        ' and in the second pass.
        For Each objtask In MPCWizMain.objproject.Tasks
            If Not objtask Is Nothing Then
                numberoftasks = numberoftasks + 1
                celltext = "Scanning task: " & numberoftasks
                MPCWizFns.Refreshstatusform(celltext)
                If objtask.OutlineLevel > maxlevel Then
                    maxlevel = objtask.OutlineLevel
                End If
            End If
        Next
        ' The running row counter: a task with two assignments fills rows 1 to 3, and the next
        ' task starts on row 4.
        For Each objtask In MPCWizMain.objproject.Tasks
            MPCWizMain.Checkforescapekey()
            If MPCcyvovexmain.bcanceltasks = True Then GoTo check
            If Not objtask Is Nothing Then
                repeatloop = repeatloop + 1
                celltext = "Task: " & repeatloop & " of: " & numberoftasks
                MPCWizFns.Refreshstatusform(celltext)
                objmilestones.putcell(repeatloop, 1, objtask.Name)
                'work
                objmilestones.putcell(repeatloop, 12, (objtask.Work / 480) & " Days")
                'actualwork
                objmilestones.putcell(repeatloop, 13, (objtask.ActualWork / 480) & " Days")
                'percentcomplete
                objmilestones.putcell(repeatloop, 14, CStr(objtask.PercentComplete))
                objmilestones.setoutlinelevel(repeatloop, CStr(objtask.OutlineLevel))

                ' Columns 11 to 14 hold resource name, work, actual work and percent complete for
                ' each assignment row.
                For Each objresource In objtask.Assignments
                    'store the taskdetails away
                    repeatloop = repeatloop + 1

                    ' If this block fails, the row has already been counted, so it stays partly
                    ' filled and a message shows the row number.
                    Try
                        objmilestones.putcell(repeatloop, 11, objresource.ResourceName)
                        objmilestones.putcell(repeatloop, 12, (objresource.Work / 480) & " Days")
                        objmilestones.putcell(repeatloop, 13, (objresource.ActualWork / 480) & " Days")
                        objmilestones.putcell(repeatloop, 14, CStr(objresource.PercentWorkComplete))

                        taskstart = objresource.Start
                        taskfinish = objresource.Finish
                        objmilestones.AddSymbol(repeatloop, MPCWizFns.FormatTheDateStringShort(CDate(taskstart)), 3, 2, 2)
                        objmilestones.AddSymbol(repeatloop, MPCWizFns.FormatTheDateStringShort(CDate(taskfinish)), 3)
                        ' Indents the assignment one level below its task.
                        objmilestones.setoutlinelevel(repeatloop, objtask.OutlineLevel + 1)
                    Catch Ex As Exception
                        MsgBox("1 " & repeatloop)
                    End Try
                    Try
                        taskstart = objresource.ActualStart
                        Dim str As String = LCase(objresource.ActualFinish.GetType().Name)
                        Dim str2 As String = LCase(objresource.ActualStart.GetType().Name)
                        taskfinish = objresource.ActualFinish
                        If taskstart <> vbNullString And taskfinish <> vbNullString Then
                            ' A date that comes back as a string counts as not set, so CDate is
                            ' only reached when both actual dates are real dates.
                            If str <> "string" And str2 <> "string" Then

                                objmilestones.AddSymbol(repeatloop, MPCWizFns.FormatTheDateStringShort(CDate(taskstart)), 7, 4, 4)
                                objmilestones.AddSymbol(repeatloop, MPCWizFns.FormatTheDateStringShort(CDate(taskfinish)), 8)
                            End If
                        End If
                    Catch Ex As Exception
                        MsgBox("2 " & repeatloop)
                    End Try
                Next
            End If
        Next
        objmilestones = Nothing
' A cancel jumps here without clearing the local reference, but the shared grid is kept open
' either way.
check:
        With MPCcyvovexmain.objmilestones
            .KeepScheduleOpen()
        End With
    End Sub
End Module
