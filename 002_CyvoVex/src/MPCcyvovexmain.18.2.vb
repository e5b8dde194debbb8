Option Strict Off
Option Explicit On

''' <summary>
''' The milestone builders for Project input: finish dates, date comparison, finish plus status
''' and baseline milestones. Each writes one row per task and hands XML input to its XML twin
''' (Finishdatesxml, DateComparisonXML, FinishPlusStatusXML, TasksBaselineMilestonesXML).
''' </summary>
Partial Module MPCcyvovexmain

    ''' <summary>
    ''' Finish dates (also finish dates rolled up and project report): a summary task gets its
    ''' start (symbol 1, text from the finish text field or its name) joined by bar 1 to its
    ''' finish (2); any other task gets a finish symbol, 3, or 4 for a critical task when
    ''' icriticaltasksRed = 1, rolled up to the summary bar.
    ''' </summary>
    Public Sub Finishdates()
        FNname = "Finishdates"
        Logthis("1", "Finishdates")
        If bIsFileXML Then
            MPCMilestoneGraphs.Finishdatesxml()
            Exit Sub
        End If
        Dim row As Integer = 0
        Dim s As Integer
        Dim txt As String
        errortext = "start"
        Try
            PrepareBuilderChart()
            For Each bt As BuilderTask In ReadBuilderTasks(False, useroutlinelevel)
                If bcanceltasks Then Exit For
                row = row + 1
                StartBuilderRow(bt, row)
                CountBuilderTask(bt)
                If Not bt.HasDates Then Continue For
                txt = bt.Text(FinishSymbolTextLine1)
                If txt = "" Or ptemplatename = "projectreport" Then txt = bt.Name
                If bt.Summary Then
                    s = AddBuilderSymbol(row, bt, bt.StartDate, 1, 1, SymbolsOnBuilderRow(row) + 2, "start", txt)
                    AddBuilderSymbol(row, bt, bt.FinishDate, 2, 0, 0, "finish", "")
                Else
                    s = AddBuilderSymbol(row, bt, bt.FinishDate, If(bt.Critical And icriticaltasksRed = 1, 4, 3), 0, 0, "finish", txt)
                    objmilestones.setsymbolproperty(row, s, "RollUpToSummaryBar", "On")
                End If
                SetBuilderPercent(row, bt, s, SymbolsOnBuilderRow(row), True)
            Next
        Catch ex As Exception
            Logerrormessage("E1", "Finishdates")
        End Try
        FinishBuilderChart("Finishdates")
    End Sub

    ''' <summary>
    ''' Date comparison: summary tasks get start (1) and finish (2); other tasks get start (3),
    ''' finish (4), baseline start and finish (5, 6), actual start and finish (7, 8) and their
    ''' deadline (9), each only when that date is set.
    ''' </summary>
    Public Sub DateComparison()
        FNname = "DateComparison"
        Logthis("1", "DateComparison")
        If bIsFileXML Then
            DateComparisonXML()
            Exit Sub
        End If
        Dim row As Integer = 0
        Dim tsk As Object
        errortext = "start"
        Try
            PrepareBuilderChart()
            For Each bt As BuilderTask In ReadBuilderTasks(False, useroutlinelevel)
                If bcanceltasks Then Exit For
                row = row + 1
                StartBuilderRow(bt, row)
                CountBuilderTask(bt)
                tsk = bt.Src
                Try
                    If bt.Summary Then
                        If bt.HasDates Then
                            AddBuilderSymbol(row, bt, bt.StartDate, 1, 1, SymbolsOnBuilderRow(row) + 2, "start")
                            AddBuilderSymbol(row, bt, bt.FinishDate, 2, 0, 0, "finish", "")
                        End If
                        Continue For
                    End If
                    If bt.HasDates Then
                        AddBuilderSymbol(row, bt, bt.StartDate, 3, 0, 0, "start")
                        AddBuilderSymbol(row, bt, bt.FinishDate, 4, 0, 0, "finish")
                    End If
                    If bt.HasBaseline Then
                        AddDateComparisonSymbol(row, bt, bt.BaseStart, 5, "baselinestart")
                        AddDateComparisonSymbol(row, bt, bt.BaseFinish, 6, "baselinefinish")
                    End If
                    If MDateChk(tsk.ActualStart) Then AddDateComparisonSymbol(row, bt, CDate(tsk.ActualStart), 7, "actualstart")
                    If MDateChk(tsk.ActualFinish) Then AddDateComparisonSymbol(row, bt, CDate(tsk.ActualFinish), 8, "actualfinish")
                    If MDateChk(tsk.Deadline) Then AddDateComparisonSymbol(row, bt, CDate(tsk.Deadline), 9, "deadline")
                Catch ex As Exception
                    Logerrormessage("E2", "DateComparison")
                End Try
            Next
        Catch ex As Exception
            Logerrormessage("E1", "DateComparison")
        End Try
        FinishBuilderChart("DateComparison")
    End Sub

    ''' <summary>
    ''' A symbol without text, tagged with the key and the date it shows.
    ''' </summary>
    Private Sub AddDateComparisonSymbol(ByVal row As Integer, ByVal bt As BuilderTask, ByVal whichdate As Date, ByVal shape As Integer, ByVal datetype As String)
        objmilestones.AddSymbol(row, FormatTheDateStringShort(whichdate), shape, 0, 0, 0, 0, 0, Hour(whichdate), Minute(whichdate), "", "", "",
                                GetSymbolTagString(bt.Key, datetype, "none", "none", "none", "none"))
    End Sub

    ''' <summary>
    ''' Finish dates plus status: column 2 gets a status code from percent complete (2 not
    ''' started, 1 complete, 3 under way). Summary tasks get start (1) and finish (2) joined by
    ''' bar 1; other tasks a finish symbol, 4 when critical and 3 otherwise.
    ''' </summary>
    Public Sub Finishplusstatus()
        FNname = "FinishPlusStatus"
        Logthis("1", "FinishPlusStatus")
        If bIsFileXML Then
            FinishPlusStatusXML()
            Exit Sub
        End If
        Dim row As Integer = 0
        Dim status, txt As String
        errortext = "start"
        Try
            PrepareBuilderChart()
            For Each bt As BuilderTask In ReadBuilderTasks(False, useroutlinelevel)
                If bcanceltasks Then Exit For
                row = row + 1
                StartBuilderRow(bt, row)
                CountBuilderTask(bt)
                If bt.Percent = 0 Then
                    status = "2"
                ElseIf bt.Percent = 100 Then
                    status = "1"
                Else
                    status = "3"
                End If
                objmilestones.putcell(row, 2, status)
                If Not bt.HasDates Then Continue For
                txt = bt.Text(FinishSymbolTextLine1)
                If txt = "" Then txt = bt.Name
                If bt.Summary Then
                    AddBuilderSymbol(row, bt, bt.StartDate, 1, 1, SymbolsOnBuilderRow(row) + 2, "start", txt)
                    AddBuilderSymbol(row, bt, bt.FinishDate, 2, 0, 0, "finish", "")
                Else
                    AddBuilderSymbol(row, bt, bt.FinishDate, If(bt.Critical, 4, 3), 0, 0, "finish", txt)
                End If
            Next
        Catch ex As Exception
            Logerrormessage("E1", "FinishPlusStatus")
        End Try
        FinishBuilderChart("FinishPlusStatus")
    End Sub

    ''' <summary>
    ''' Baseline milestones (finish and baseline, finish variance 2): each task gets its baseline
    ''' finish (symbol 1, start text) and its finish (symbol 2, finish text), tagged
    ''' "key,BaselineFinish" and "key,Finish". With a custom template, summary rows keep only
    ''' their columns.
    ''' </summary>
    Public Sub TasksBaselinemilestones()
        FNname = "TasksBaselinemilestones"
        Logthis("1", "TasksBaselinemilestones")
        If bIsFileXML Then
            TasksBaselineMilestonesXML()
            Exit Sub
        End If
        Dim row As Integer = 0
        errortext = "start"
        Try
            PrepareBuilderChart()
            If LinesPerPage > 3 And LinesPerPage < 300 And WhichMain = "customtemplate" Then
                objmilestones.setlinesperpage(LinesPerPage)
            End If
            For Each bt As BuilderTask In ReadBuilderTasks(False, useroutlinelevel)
                If bcanceltasks Then Exit For
                row = row + 1
                StartBuilderRow(bt, row)
                CountBuilderTask(bt)
                If bt.Summary And WhichMain = "customtemplate" Then Continue For
                If bt.HasBaseline Then
                    objmilestones.AddSymbol(row, FormatTheDateStringShort(bt.BaseFinish), 1, 0, 0, 0, 0, 0, Hour(bt.BaseFinish), Minute(bt.BaseFinish),
                                            bt.Text(StartSymbolTextLine1), "", "", bt.Key & ",BaselineFinish")
                End If
                If bt.HasDates Then
                    objmilestones.AddSymbol(row, FormatTheDateStringShort(bt.FinishDate), 2, 0, 0, 0, 0, 0, Hour(bt.FinishDate), Minute(bt.FinishDate),
                                            bt.Text(FinishSymbolTextLine1), "", "", bt.Key & ",Finish")
                End If
            Next
        Catch ex As Exception
            Logerrormessage("E1", "TasksBaselinemilestones")
        End Try
        FinishBuilderChart("TasksBaselinemilestones")
    End Sub

End Module
