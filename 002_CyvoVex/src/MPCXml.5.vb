' Turns tasks read from a project XML export into rows of the milestone chart object held in
' MPCMainA.objmilestones. PutOutSingleTaskXML drives each row: it stops on an empty task name,
' writes tags and outline level, hands the symbols to a template-specific routine, then fills
' either earned value cells or the tagged columns. The tagged columns are filled by
' PutOutColumnValuesxml, which then calls PutOutSpecialIndicatorColumnsXML for the stoplight icon.
' The routines share state through MPCWizMain and MPCMainA, notably currenttask, ptemplatename,
' the current page and errortext, which is updated at each stage so a logged error shows how far
' the row got. The smaller helpers convert durations, read the XML-mode registry flag, choose the
' selection flag value and fetch symbol text.
Option Explicit On

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports MilesProjD
Imports Microsoft.Office.Interop.Excel


Partial Module MPCXml
    'start for XML project export issues

    'global minutes per day used for XML translation - calculate another way if not present - added May 21st 2011

    '2012 XML tactical fields

    Public Function GetXMLdurationfield(ByVal indouble As Double) As Double

        'routine to work out durations - MPC columns now high level only - 5/21/2011

        Try
            Dim minutesperday As Integer

            minutesperday = xmlGlobalMinutesPerDay

            ' Minutes are divided by the global minutes-per-day figure to give days; with 480
            ' minutes per day, 960 becomes 2.
            GetXMLdurationfield = indouble / minutesperday

        Catch ex As Exception
            ' If reading or dividing by the global figure throws, the fallback divides by 60 and
            ' then by 8, so 960 minutes still gives 2.
            GetXMLdurationfield = indouble / 60 / 8


        End Try

    End Function

    ''' <summary>
    ''' Returns True only when the Projectxml registry setting reads yes in any letter case; a
    ''' missing setting defaults to No and so gives False.
    ''' </summary>
    Public Function AreWeOpeninganXMLfile() As Boolean
        Dim xmlflag As String

        xmlflag = MPCWizMain.Getregistrysetting("Projectxml", "No")
        If LCase(xmlflag) = "yes" Then

            AreWeOpeninganXMLfile = True

        Else
            AreWeOpeninganXMLfile = False

        End If

    End Function

    Public Function TaskSelectFlagXML(ByRef ntask As Integer) As String
        ' The caller gets this default of 1 for alltasks, for a short selection flag, for a task
        ' number below 1 and for any flag text not matched below.
        TaskSelectFlagXML = "1"

        MPCWizMain.FNname = "TaskSelectFlag"
        ' A selection flag shorter than four characters cannot name one of the flags, so the task
        ' is treated as selected.
        If Len(MPCWizMain.SelectionFlag) < 4 Or ntask < 1 Then
            TaskSelectFlagXML = "1"
            Exit Function
        End If

        Try
            ' For flag1 to flag20, the task's own value for that flag decides selection; the flag
            ' text goes through FixedUpText before it is matched against the lowercase names.
            Select Case MPCWizFns.FixedUpText(MPCWizMain.SelectionFlag)
                Case "flag1"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag1")
                Case "flag2"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag2")
                Case "flag3"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag3")
                Case "alltasks"
                    TaskSelectFlagXML = "1"
                Case "flag4"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag4")
                Case "flag5"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag5")
                Case "flag6"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag6")
                Case "flag7"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag7")
                Case "flag8"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag8")
                Case "flag9"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag9")
                Case "flag10"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag10")
                Case "flag11"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag11")
                Case "flag12"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag12")
                Case "flag13"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag13")
                Case "flag14"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag14")
                Case "flag15"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag15")
                Case "flag16"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag16")
                Case "flag17"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag17")
                Case "flag18"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag18")
                Case "flag19"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag19")
                Case "flag20"
                    TaskSelectFlagXML = GetTaskValuexml(ntask, "flag20")

            End Select

        Catch ex As Exception
            ' A failure is logged with the flag text, and the function returns whatever value it
            ' already held, normally the default 1.
            MPCWizFns.Logerrormessage("E3 - flag: " & MPCWizMain.SelectionFlag, "TaskSelectFlag")

        End Try

    End Function
    Public Function GetSymbolNoteorTextXML(ByVal SymbolTextfield As String, ByVal taskno As Integer) As String
        'this is the generic routine for symbol notes and symbol text - it works out which one to print out..

        If SymbolTextfield = "none" Then
            GetSymbolNoteorTextXML = ""
        Else
            GetSymbolNoteorTextXML = GetTaskValuexml(taskno, SymbolTextfield)

            ' Values of one character or less skip FormatSymbolText and are returned as read.
            If Len(GetSymbolNoteorTextXML) > 1 Then
                GetSymbolNoteorTextXML = MPCWizFns.FormatSymbolText(GetSymbolNoteorTextXML, SymbolTextfield)
            End If
        End If

        ' A value of NA is shown as blank, whether it was read directly or produced by formatting.
        If GetSymbolNoteorTextXML = "NA" Then
            GetSymbolNoteorTextXML = ""

        End If

    End Function

    Public Sub PutOutSingleTaskXML(ByVal ntask As Integer, ByRef taskno As Integer)
        'XML task row were pushing out
        'this routine (like putouttaskxml) does not have experience prior knowledge so rows increase monotonically - one row per task
        'however while we call it is best to query the XML Array because ot this add prior knowledge isamilestonedrawn()- i.e. has it already been drawn?
        'Routine pushes out one task row allowing gantts and columns

        Dim objmilestones
        Dim currenttaskstring As String

        objmilestones = MPCMainA.objmilestones
        MPCWizMain.FNname = "PutOutSingleTask"
        ' errortext is updated at each stage so that an error logged here reports how far the row
        ' got.
        MPCMainA.errortext = "start, taskno: " & taskno

        ' The cancel flag is cleared before the escape key check for this task.
        MPCMainA.bcanceltasks = False
        Checkforescapekey()

        'test to see if we have reached the end of the tasks
        Try
            ' An empty task name marks the end of the XML task list, and no row is written.
            If xmlTaskName(ntask) = "" Then
                MPCMainA.errortext = "finish"
                objmilestones = Nothing
                Exit Sub
            End If

            ' useroutlinelevel keeps the deepest outline level met so far; for example, levels 1,
            ' 3 and 2 leave it at 3.
            If xmlOutlineLevel(ntask) > MPCWizMain.useroutlinelevel Then
                MPCWizMain.useroutlinelevel = xmlOutlineLevel(ntask)
            End If
        Catch ex As Exception
            ' An error here is logged, but the output block below still runs.
            MPCWizFns.Logerrormessage("E1 - task number: " & ntask, "PutOutSingleTask")

        End Try

        Try
            symbolcount = 0

            MPCMainA.errortext = "PutCell 1"

            ' The value in the field named by projectrefreshvariable is stored in
            ' UniqueidstringXML before the cell tags are written.
            UniqueidstringXML = GetTaskValuexml(ntask, MPCMainA.projectrefreshvariable)
            Putouttaskcelltagsxml(MPCWizMain.currenttask, ntask)
            SetFixOutlineLevel((MPCWizMain.currenttask), CShort(xmlOutlineLevel(ntask)))

            MPCMainA.lastoutlinelevel = xmlOutlineLevel(ntask)
            'Puts the task name into the Milestone template

            milesdatestring = xmlStartDate(ntask)
            ' Only the formatted start date is kept in milesdatestring.
            milesdatestring = FormatTheDateString2(xmlStartDate(ntask))

            ' The template name is written back after FixedUpText so the comparisons here and in
            ' later calls see the same form.
            MPCWizMain.ptemplatename = FixedUpText(MPCWizMain.ptemplatename)
            ' Templates whose names start with roadmap, and the aheadbehindschedule template, draw
            ' symbols their own way; all others use the generic symbology row.
            If Left(MPCWizMain.ptemplatename, 7) = "roadmap" Then
                PutOutRoadMapXML(ntask, taskno)

            ElseIf MPCWizMain.ptemplatename = "aheadbehindschedule" Then
                PutOutAheadBehindXML(ntask, taskno)

            Else
                PutOutSingleRowOfSymbologyXML(ntask, taskno)

            End If

            GetSuccessorsXML(ntask)

            ' Earned value graph rows get cost figures instead of the tagged columns, and taskno
            ' is left as the caller passed it.
            If MPCWizMain.majortypestring = "earnedvalue" And MPCWizMain.ptemplatename = "graphonschedule" Then

                'put a placeholder so we have the correct scaling on graph rows for EV
                If MPCWizMain.TS.OutlineChildren.Count = 0 Then
                    objmilestones.putcell(MPCWizMain.currenttask, 11, MPCWizMain.TS.BaselineCost)
                    objmilestones.putcell(MPCWizMain.currenttask, 12, MPCWizMain.TS.ACWP)
                    objmilestones.putcell(MPCWizMain.currenttask, 13, MPCWizMain.TS.BCWP)
                    objmilestones.putcell(MPCWizMain.currenttask, 14, MPCWizMain.TS.BCWS)
                End If

                'put the cost variance on the line with the bar
                If xmlCV(ntask) >= 0 Then
                    ' Cost variance goes to column 2 as currency with negatives in brackets; for
                    ' example, -1234.5 becomes ($1,234.50).
                    objmilestones.putcell(MPCWizMain.currenttask, 2, Format(xmlCV(ntask), "$#,##0.00;($#,##0.00)"))

                Else
                    objmilestones.putcell(MPCWizMain.currenttask, 2, Format(xmlCV(ntask), "$#,##0.00;($#,##0.00)"))
                End If

                'put the schedule variance on the line with the bar
                If xmlSV(ntask) >= 0 Then
                    ' Schedule variance goes to column 3 in the same currency format.
                    objmilestones.putcell(MPCWizMain.currenttask, 3, Format(xmlSV(ntask), "$#,##0.00;($#,##0.00)"))

                Else
                    objmilestones.putcell(MPCWizMain.currenttask, 3, Format(xmlSV(ntask), "$#,##0.00;($#,##0.00)"))
                End If

                'put the cost and schedule variance on the summary row - no matter what

                objmilestones.putcell(MPCWizMain.currenttask, 3, Format(xmlSV(ntask), "$#,##0.00;($#,##0.00)"))

            Else

                ' taskno is ByRef, so the caller's variable is set to the current row before the
                ' tagged columns are filled.
                taskno = MPCWizMain.currenttask
                PutOutColumnValuesxml(ntask, taskno)

            End If

            ' The status text shows the total only while the row count is larger than the current
            ' task.
            If MPCMainA.numberofrows > MPCWizMain.currenttask Then
                currenttaskstring = "Task: " & MPCWizMain.currenttask & " Of: " & MPCMainA.numberofrows

            Else
                currenttaskstring = "Task: " & MPCWizMain.currenttask

            End If

            MPCWizFns.Refreshstatusform(currenttaskstring)

            ' Lines per page come from the chart object and default to 10 when its text will not
            ' convert; any result under 3 is replaced by 12.
            MPCWizMain.LinesPerPage = MPCWizFns.SmartStringToInt(objmilestones.getlinesperpage, 10)
            MPCWizMain.currentrow = MPCWizMain.currenttask

            If MPCWizMain.LinesPerPage < 3 Then
                MPCWizMain.LinesPerPage = 12

            End If

            ' The quotient is truncated; with 12 lines per page, tasks 1 to 11 stay on page 1 and
            ' task 12 (1.0) moves to page 2.
            MPCMainA.newPage = CInt(Int(MPCWizMain.currenttask / MPCWizMain.LinesPerPage)) + 1
            ' When the page number grows, two spaces are written in column 1 of the next row, and
            ' currentpage catches up so this happens once per page.
            If MPCMainA.newPage > MPCMainA.currentpage Then
                'this is where page breaks would go in
                objmilestones.putcell(MPCWizMain.currenttask + 1, 1, "  ")
                MPCMainA.currentpage = MPCMainA.newPage

            End If


            ' Setcorrectpagenumber runs for every row, not only when the page changes.
            Call Setcorrectpagenumber(MPCWizMain.currenttask, MPCMainA.objmilestones)


            ' The SPI percentage bar template adds its output after paging is settled.
            If MPCWizMain.ptemplatename = "evspipercentagebar" Then
                PutOutSpiPercentageBarXML(ntask, taskno)
            End If

        Catch ex As Exception

            MPCWizFns.Logerrormessage("E2 - task number: " & ntask, "PutOutSingleTask")

        End Try

        MPCMainA.errortext = "finish"

        objmilestones = Nothing
    End Sub
    ''' <summary>
    ''' Only the costandschedulestoplight template writes anything: a status icon code in column 11
    ''' of row taskno.
    ''' </summary>
    Public Sub PutOutSpecialIndicatorColumnsXML(ByRef ntask As Integer, ByRef taskno As Integer)


        Dim objmilestones
        Dim booleancost, booleandate As Boolean

        objmilestones = MPCMainA.objmilestones
        booleancost = True

        MPCWizMain.FNname = "PutOutSpecialIndicatorColumnsXML"


        Try
            Dim costdifference As Double
            Dim datedifference As Double
            Dim booleandateBeforeFinish As Boolean
            Dim percentcomplete As Double

            ' A positive cost difference means actual cost is above baseline cost.
            costdifference = xmlActualCost(ntask) - xmlBaselineCost(ntask)
            ' DateDiff gives baseline finish minus finish in days, so a positive value means the
            ' task finishes before its baseline; for example, a finish on the 10th with a baseline
            ' finish on the 12th gives 2.
            datedifference = DateDiff("d", xmlFinishDate(ntask), xmlBaselineFinishDate(ntask))

            If datedifference > 0 Then
                booleandateBeforeFinish = True
            Else
                booleandateBeforeFinish = False

            End If

            If xmlISCritical(ntask) = True Then
                booleandate = True

            Else
                booleandate = False

            End If

            percentcomplete = xmlPercentComplete(ntask)

            If MPCWizMain.ptemplatename = "costandschedulestoplight" Then

                If costdifference > 0 Then
                    booleancost = False

                End If

                If datedifference > 0 Then
                    booleandateBeforeFinish = True

                End If

                Dim selecticonstring1 As String

                selecticonstring1 = "2"

                ' Icon 4 marks finished tasks. Otherwise, 1 needs cost within baseline and an
                ' earlier finish, 3 needs both over cost and no earlier finish, and a mix stays at
                ' 2. For example, actual cost 1200 against a baseline of 1000, with finish equal
                ' to baseline, gives 3.
                If xmlPercentComplete(ntask) = 100 Then
                    selecticonstring1 = "4"
                Else
                    If booleancost And booleandateBeforeFinish Then selecticonstring1 = "1"
                    If Not booleandateBeforeFinish And Not booleancost Then selecticonstring1 = "3"
                End If

                objmilestones.putcell(taskno, 11, selecticonstring1)

            End If

        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1 - task: " & taskno, "PutOutSpecialIndicatorColumnsXML")


        End Try

    End Sub

    Public Sub PutOutColumnValuesxml(ByVal xmltaskno As Integer, ByRef taskno As Integer)

        Dim objmilestones
        Dim tagtypestring As String
        Dim celltextstring As String
        Dim columnsDone As Integer
        Dim columncounter As Integer

        objmilestones = MPCMainA.objmilestones

        MPCWizMain.FNname = "PutOutColumnValuesxml"
        MPCMainA.errortext = "Start"

        MPCMainA.errortext = "taskno: " & taskno

        columnsDone = 0
        ' Each of the 20 columns is handled in its own Try, so a failure on one column is logged
        ' and the loop moves on.
        For columncounter = 1 To 20

            Try

                ' A column with no ColumnTag is skipped; a tag names the task field whose value
                ' fills that column.
                tagtypestring = objmilestones.getcolumnproperty(columncounter, "ColumnTag")

                If tagtypestring > "" Then

                    MPCMainA.errortext = "column 1, taskno: " & MPCWizMain.currentrow & " columnleft1: " & MPCWizMain.columnleft(1)
                    celltextstring = GetTaskValuexml(xmltaskno, tagtypestring)

                    ' Tags leave and special are still read and counted, but their cells are not
                    ' written.
                    If tagtypestring <> "leave" And tagtypestring <> "special" Then
                        objmilestones.putcell(taskno, columncounter, celltextstring)

                    End If

                    columnsDone = columnsDone + 1

                End If

            Catch ex As Exception
                MPCWizFns.Logerrormessage("E1 - taskno: " & taskno, "PutOutColumnValuesxml")

            End Try

        Next

        ' Resource exports skip the stoplight indicator column.
        If MPCWizMain.majortypestring <> "resource" Then
            PutOutSpecialIndicatorColumnsXML(xmltaskno, taskno)

        End If

        MPCMainA.errortext = "finish"

        objmilestones = Nothing

    End Sub

End Module
