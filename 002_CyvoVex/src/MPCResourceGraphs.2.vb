' Builds a resource-by-resource report in the milestones chart object from the active Microsoft
' Project. Each resource that passes the template's filter gets a summary row with cost and work,
' followed by one child row per assignment carrying column values, work, cost and start/finish
' date symbols. A Gantt view is made active first so the selected tasks can be read. Projects with
' more than one subproject are handed to TasksForEachResource2 instead. The row counter c1 runs
' across all resources, and after the loop the chart is refreshed, an empty result is reported,
' and the resource summary template collapses its columns.
#Region "Imports"
Imports System
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports vb = Microsoft.VisualBasic
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.MSProject
#End Region 'Imports

Partial Module MPCResourceGraphs

    Public Sub TasksForEachResource()

        MPCWizMain.FNname = "TasksForEachResource"
        Dim mymilestones As Object
        mymilestones = MPCcyvovexmain.objmilestones
        totaltasks = 0
        Dim c1 As Integer
        c1 = 0
        MPCcyvovexmain.errortext = "start"
        Dim howmany As Integer
        Dim tempstring As String
        Dim Assigns As Microsoft.Office.Interop.MSProject.Assignments
        Dim tempassign As Microsoft.Office.Interop.MSProject.Assignment
        Dim intGanttLoc As Integer
        ' InStr compares case-insensitively and returns 0 when "gantt" is absent from the view
        ' name, so "Gantt Chart" counts as a Gantt view.
        intGanttLoc = InStr(1, MPCWizMain.objproject.CurrentView, "gantt", vb.CompareMethod.Text)
        Try
            If intGanttLoc < 1 Then
                MPCWizFns.ApplyAGanttView()
                ' After switching views everything is selected, so the Tasks read below cover the
                ' whole project; in an existing Gantt view the current selection is used as it
                ' stands.
                MPCcyvovexmain.MicrosoftProjectObject.Application.SelectAll()
            End If
            MPCWizMain.tasks = MPCWizMain.objproject.Application.ActiveSelection.Tasks
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "TasksForEachResource")
        End Try
        If MPCWizMain.objproject.Subprojects.Count > 1 Then
            TasksForEachResource2()
            ' Jumping to done skips cleanup, so neither Refreshmilestones nor KeepScheduleOpen
            ' runs on this path.
            GoTo done
        End If
        ' The first column's indent is reset here; the tasksbyresource template raises it to 0.14
        ' further down.
        mymilestones.setcolumnproperty(1, "Indent", 0)
        MPCcyvovexmain.resourcename = mymilestones.getresourcename()
        Try
            ' Failures while switching views are ignored, because the loop reads Resources
            ' directly rather than through the view.
            MPCWizFns.ApplyAResourceView()
        Catch ex As Exception
        End Try
        Dim iQty As Integer
        Try
            SetResourceValuesetAlignment()

            mymilestones.use20columns()
            ' iQty counts the resources that pass the template filters; a value of zero after the
            ' loop triggers the "Nothing to show" message.
            iQty = 0
            If MPCWizMain.ptemplatename = "tasksbyresource" Then mymilestones.setcolumnproperty(1, "indent", 0.14)
            MPCcyvovexmain.bGettingAssignmentData = True
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "TasksForEachResource")
        End Try

        ' now get number of assignments for each resource in the project
        ' if none, print this, and if some print the tasks for that assignment
        Dim theres As Microsoft.Office.Interop.MSProject.Resource
        ' The stored name is compared against the FixedUpText form of each resource name; the
        ' default "none" is used when no setting exists.
        Dim selectedresource As String = MPCWizMain.Getregistrysetting("singleresource", "none")
        For Each theres In MPCWizMain.objproject.Resources
            Try
                ' Blank entries in the Resources collection come back as Nothing and are skipped
                ' without being counted.
                If theres Is Nothing Then
                Else
                    MPCWizMain.Checkforescapekey()
                    ' Cancelling jumps to cleanup, so the partly filled chart is still refreshed
                    ' and kept open.
                    If MPCcyvovexmain.bcanceltasks Then GoTo cleanup
                    ' The empty branches act as filters: the overallocated template skips
                    ' resources that are not overallocated, and singleresource skips every other
                    ' name.
                    If MPCWizMain.ptemplatename = "overallocated" And (CBool(theres.Overallocated) = False) Then
                    ElseIf (MPCWizMain.ptemplatename = "singleresource") And (MPCWizFns.FixedUpText((theres.Name)) <> selectedresource) Then
                    Else
                        MPCWizMain.Checkforescapekey()
                        iQty = iQty + 1
                        Assigns = theres.Assignments
                        ' For the two tasksbyresource templates, a resource without assignments
                        ' gets a level-1 name row and a level-2 "No Assignments" row. Detailed
                        ' writes to column 5, the plain template to column 1. Other templates fall
                        ' through and write a summary row with no children.
                        If Assigns.Count <= 0 Then
                            If MPCWizMain.ptemplatename = "tasksbyresourcedetailed" Then
                                c1 = c1 + 1
                                mymilestones.putcell(c1, 5, theres.Name)
                                mymilestones.setoutlinelevel(c1, 1)
                                c1 = c1 + 1
                                mymilestones.putcell(c1, 5, "No Assignments")
                                mymilestones.setoutlinelevel(c1, 2)
                                GoTo Nextresource
                            ElseIf MPCWizMain.ptemplatename = "tasksbyresource" Then
                                c1 = c1 + 1
                                mymilestones.putcell(c1, 1, theres.Name)
                                mymilestones.setoutlinelevel(c1, 1)
                                c1 = c1 + 1
                                mymilestones.putcell(c1, 1, "No Assignments")
                                mymilestones.setoutlinelevel(c1, 2)
                                GoTo Nextresource
                            End If
                        End If
                        ' Example: if the previous resource ended on row 4, this summary row is 5
                        ' and its first assignment lands on row 6.
                        c1 = c1 + 1
                        If MPCWizMain.ptemplatename = "tasksbyresource" Then
                            mymilestones.putcell(c1, 1, " " & theres.Name)
                        End If
                        If MPCWizMain.ptemplatename = "tasksbyresourcedetailed" Then
                            mymilestones.putcell(c1, 5, " " & theres.Name)
                        End If

                        mymilestones.putcell(c1, 11, theres.Cost)
                        ' Resource work is formatted with mode 1, while assignment rows below use
                        ' mode 2.
                        tempdoublevar = Smartobjecttostringtodouble2(theres.Work)
                        mymilestones.putcell(c1, 12, GetWorkString(tempdoublevar, 1))
                        mymilestones.setoutlinelevel(c1, 1)

                        ' Summary rows pass 0 as the last grid argument; assignment rows pass 1.
                        mymilestones.settasklinegrid(c1, 0, 8, 0)
                        mymilestones.settasklinegrid(c1, 1, 8, 0)
                        mymilestones.settasklinegrid(c1, 2, 8, 0)

                        ' totaltasks records the latest summary row, and SetDateHeadings later
                        ' receives that value.
                        totaltasks = c1

                        If MPCWizMain.ptemplatename = "unstartedtasksbyresource" Then
                            If theres.Overallocated = True Then
                                ' For unstartedtasksbyresource, an overallocated resource has "1"
                                ' written over its cost cell.
                                mymilestones.putcell(c1, 11, "1")
                            End If
                        End If

                        mymilestones.setcolumnproperty(1, "TextAlign", 0)
                        mymilestones.setcolumnproperty(12, "ColumnHeadingLine1", "Work")
                        mymilestones.setcolumnproperty(11, "ColumnHeadingLine1", "Cost")

                        For Each tempassign In Assigns
                            MPCcyvovexmain.taskuniqueid = tempassign.TaskUniqueID
                            MPCcyvovexmain.taskid = tempassign.TaskID
                            taskname = tempassign.TaskName

                            Dim taskbarleft As String
                            Dim taskbarright As String

                            taskbarleft = ""
                            taskbarright = ""
                            taskstart = tempassign.Start
                            taskfinish = tempassign.Finish
                            c1 = c1 + 1
                            ' The task is looked up by TaskID so that PutOutColumnValues can fill
                            ' the row's standard columns.
                            MPCWizMain.TS = MPCWizMain.objproject.Tasks.Item(tempassign.TaskID)
                            ' The flag was set true before the loop and is cleared on the first
                            ' assignment; it is not set back for later resources.
                            MPCcyvovexmain.bGettingAssignmentData = False
                            MPCWizMain.currenttask = c1
                            MPCcyvovexmain.PutOutColumnValues((MPCWizMain.TS), c1)
                            ' note VERY ANNOYING!  outputColumnValues RESETS the taskuniqueID to zero each time!
                            MPCcyvovexmain.taskuniqueid = tempassign.TaskUniqueID
                            ' The WBS is read after the column output, which this code follows for
                            ' taskuniqueid as well.
                            wbsstring = MPCWizMain.TS.WBS
                            mymilestones.SetOutlineLevel(c1, 2)
                            mymilestones.putcell(c1, 7, " " & theres.Name)
                            Select Case MPCWizMain.ptemplatename
                                Case "tasksbyresource"
                                    tempstring = GetWorkString(Smartobjecttostringtodouble2(tempassign.Work), 2)
                                    mymilestones.putcell(c1, 12, tempstring)
                                    mymilestones.putcell(c1, 11, CStr(tempassign.Cost))
                                Case "tasksbyresourcedetailed"
                                    tempstring = GetWorkString(Smartobjecttostringtodouble2(tempassign.Work), 2)
                                    mymilestones.putcell(c1, 12, tempstring)
                                    mymilestones.putcell(c1, 11, CStr(tempassign.Cost))
                            End Select

                            If MPCWizMain.ptemplatename <> "tasksbyresourcedetailed" Then
                                mymilestones.setoutlinelevel(c1, 2)
                            End If

                            ' The start symbol and the finish symbol go on the same row, each
                            ' using the short date format.
                            mymilestones.AddSymbol(c1, FormatTheDateStringShort(taskstart), 3, 2, 2, 0, 0, 0, 12, 0, "", "", "", taskbarleft)
                            mymilestones.AddSymbol(c1, FormatTheDateStringShort(taskfinish), 3, 0, 0, 0, 0, 0, 12, 0, "", "", "", taskbarright)
                            mymilestones.settasklinegrid(c1, 0, 8, 1)
                            mymilestones.settasklinegrid(c1, 1, 8, 1)
                            mymilestones.settasklinegrid(c1, 2, 8, 1)
                            If c1 = 91 Then howmany = 1
                            tempstring = "row: " & c1
                            MPCWizFns.Refreshstatusform(tempstring)
Nextassignment:
                        Next
                    End If
Nextresource:
                End If
            Catch ex As Exception
                ' An error on one resource is logged, and the loop continues with the next
                ' resource.
                MPCWizFns.Logerrormessage("E2", "TasksForEachResource")
            End Try
        Next
        SetDateHeadings(totaltasks)
        MPCcyvovexaux.Refreshmilestones()
        ' When no resource qualified, the message is shown and the resource summary layout is
        ' skipped.
        If iQty < 1 Then
            mymilestones.DisplayMessageBox("Nothing to show in this Project")
            GoTo cleanup
        End If
        ' The resource summary template rolls up to level-1 rows and hides columns 2 through 10 by
        ' setting their width to zero.
        If MPCWizMain.ptemplatename = "resourcesummary" Then
            mymilestones.RollUpTaskLines(1)
            mymilestones.setcolumnwidth(2, 0)
            mymilestones.setcolumnwidth(3, 0)
            mymilestones.setcolumnwidth(4, 0)
            For x = 3 To 10
                mymilestones.setcolumnwidth(x, 0)
            Next
        End If
' Reached both after a normal finish and after a cancel.
cleanup:
        MPCcyvovexaux.Refreshmilestones()
        mymilestones.KeepScheduleOpen()
done:
        ' Also reached from the subproject path, so errortext always ends as "finish".
        MPCcyvovexmain.errortext = "finish"
        mymilestones = Nothing
    End Sub

End Module
