Option Strict Off
Option Explicit On

''' <summary>
''' Chart builders that place several tasks, or parts of tasks, on one chart row: compact
''' sequential, space saver, scatter, presentation timeline, combination and condensed finish
''' dates, plus the all-tasks Gantt used by the cost summary templates. They read their tasks
''' through ReadBuilderTasks, so Project and XML input are handled the same way.
''' </summary>
Partial Module MPCcyvovexmain

    ''' <summary>
    ''' One task as the builders read it: from a Project task (Src) or from the XML task arrays
    ''' (XmlNo). The dates count only when HasDates or HasBaseline is set. Parent is the nearest
    ''' summary task before it in the list with a lower outline level, or Nothing at the top.
    ''' </summary>
    Friend Class BuilderTask
        Public Src As Object
        Public XmlNo As Integer
        Public Key As String = ""
        Public Name As String = ""
        Public Level As Integer = 1
        Public Summary As Boolean
        Public Milestone As Boolean
        Public Critical As Boolean
        Public StartDate As Date
        Public FinishDate As Date
        Public HasDates As Boolean
        Public BaseStart As Date
        Public BaseFinish As Date
        Public HasBaseline As Boolean
        Public Percent As Double
        Public Duration As Double
        Public Parent As BuilderTask

        ''' <summary>
        ''' The formatted value of a task field for symbol text or a note. "none" or an empty
        ''' field name gives "".
        ''' </summary>
        Public Function Text(ByVal field As String) As String
            If Len(field) < 1 OrElse LCase(field) = "none" Then Return ""
            If Src IsNot Nothing Then Return GetSymbolNoteorText(field, Src)
            Return GetSymbolNoteorTextXML(field, XmlNo)
        End Function
    End Class

    ''' <summary>
    ''' Reads the tasks in project order with the filters PutOutTasks uses: outline level up to
    ''' maxlevel and the selection flag. Project input takes the current selection when it holds
    ''' 3 or more tasks, otherwise every task; wholeproject always takes every task. XML input
    ''' reads the task arrays that Xmlreadfile filled.
    ''' </summary>
    Friend Function ReadBuilderTasks(ByVal wholeproject As Boolean, ByVal maxlevel As Integer) As List(Of BuilderTask)
        Dim found As New List(Of BuilderTask)
        Dim summaries As New List(Of BuilderTask)
        Dim bt As BuilderTask
        Dim n As Integer

        Try
            If bIsFileXML Then
                ' The task arrays hold at most 4999 tasks; slots Xmlreadfile left empty have no name.
                n = Math.Min(SmartStringToInt(CStr(objmilestones.milesXMLGetNumberOfTasks()), 0), 4999)
                For i As Integer = 1 To n
                    If Len(xmlTaskName(i)) < 1 Then Continue For
                    If xmlOutlineLevel(i) > maxlevel Then Continue For
                    If Len(SelectionFlag) > 3 AndAlso TaskSelectFlagXML(i) = "0" Then Continue For
                    bt = New BuilderTask
                    bt.XmlNo = i
                    bt.Key = GetTaskValuexml(i, projectrefreshvariable)
                    bt.Name = xmlTaskName(i)
                    bt.Level = xmlOutlineLevel(i)
                    bt.Summary = xmlISsummary(i)
                    bt.Milestone = xmlISMilestone(i)
                    bt.Critical = xmlISCritical(i)
                    bt.HasDates = MDateChkxml(xmlStartDate(i)) AndAlso MDateChkxml(xmlFinishDate(i))
                    bt.StartDate = xmlStartDate(i)
                    bt.FinishDate = xmlFinishDate(i)
                    bt.HasBaseline = MDateChkxml(xmlBaselineStartDate(i)) AndAlso MDateChkxml(xmlBaselineFinishDate(i))
                    bt.BaseStart = xmlBaselineStartDate(i)
                    bt.BaseFinish = xmlBaselineFinishDate(i)
                    bt.Percent = xmlPercentComplete(i)
                    bt.Duration = xmlDuration(i)
                    AddBuilderTask(found, summaries, bt)
                Next
            Else
                Dim source As Object = Nothing
                If Not wholeproject Then
                    Try
                        source = objproject.Application.ActiveSelection.Tasks
                        If source IsNot Nothing AndAlso source.Count < 3 Then source = Nothing
                    Catch ex As Exception
                        source = Nothing
                    End Try
                End If
                If source Is Nothing Then source = objproject.Tasks
                For Each tsk As Object In source
                    If tsk Is Nothing Then Continue For
                    Checkforescapekey()
                    bt = New BuilderTask
                    bt.Src = tsk
                    bt.Level = SmartStringToInt(CStr(tsk.OutlineLevel), 1)
                    If bt.Level > maxlevel Then Continue For
                    If Len(SelectionFlag) > 3 AndAlso Not TaskSelectFlag(tsk) Then Continue For
                    bt.Key = GetTaskValue(tsk, projectrefreshvariable)
                    bt.Name = CStr(tsk.Name)
                    bt.Summary = CBool(tsk.Summary)
                    bt.Milestone = CBool(tsk.Milestone)
                    bt.Critical = CBool(tsk.Critical)
                    bt.HasDates = MDateChk(tsk.Start) AndAlso MDateChk(tsk.Finish)
                    If bt.HasDates Then
                        bt.StartDate = CDate(tsk.Start)
                        bt.FinishDate = CDate(tsk.Finish)
                    End If
                    bt.HasBaseline = MDateChk(tsk.BaselineStart) AndAlso MDateChk(tsk.BaselineFinish)
                    If bt.HasBaseline Then
                        bt.BaseStart = CDate(tsk.BaselineStart)
                        bt.BaseFinish = CDate(tsk.BaselineFinish)
                    End If
                    bt.Percent = Smartstringtodouble(CStr(tsk.PercentComplete))
                    bt.Duration = Smartstringtodouble(CStr(tsk.Duration))
                    AddBuilderTask(found, summaries, bt)
                Next
            End If
        Catch ex As Exception
            Logerrormessage("E1", "ReadBuilderTasks")
        End Try
        Refreshstatusform("Tasks found: " & CStr(found.Count))
        Return found
    End Function

    ''' <summary>
    ''' Appends bt and links it to the nearest open summary task with a lower outline level.
    ''' </summary>
    Private Sub AddBuilderTask(ByVal found As List(Of BuilderTask), ByVal summaries As List(Of BuilderTask), ByVal bt As BuilderTask)
        Do While summaries.Count > 0 AndAlso summaries(summaries.Count - 1).Level >= bt.Level
            summaries.RemoveAt(summaries.Count - 1)
        Loop
        If summaries.Count > 0 Then bt.Parent = summaries(summaries.Count - 1)
        If bt.Summary Then summaries.Add(bt)
        found.Add(bt)
    End Sub

    ''' <summary>
    ''' Resets the row and page counters and applies lines per page (1 to 299, not for custom
    ''' templates) before a builder writes its first row.
    ''' </summary>
    Private Sub PrepareBuilderChart()
        With objmilestones
            currentpage = 1
            newPage = 1
            currentrow = 0
            currenttask = 0
            totaltasks = 0
            bcanceltasks = False
            .ResetEscapeKey()
            If isDateSensitive = 1 Then
                .setsymbolfilltostatus("on")
                .setconnectorfilltostatus("on")
            End If
            If LinesPerPage > 0 And LinesPerPage < 300 And WhichMain <> "customtemplate" Then
                .setlinesperpage(LinesPerPage)
            End If
            .SetHideBaselineSummaryBar("off")
        End With
    End Sub

    ''' <summary>
    ''' Redraws the chart, sorts the symbols once every positional property has been set and
    ''' goes back to page 1.
    ''' </summary>
    Private Sub FinishBuilderChart(ByVal fname As String)
        Try
            Refreshmilestones()
            objmilestones.sortsymbols(0)
            bNeedToSortSymbols = False
            objmilestones.setcurrentpage(1)
            currentpage = 1
        Catch ex As Exception
            Logerrormessage("E9", fname)
        End Try
        errortext = "finish"
    End Sub

    ''' <summary>
    ''' Opens chart row `row` for bt: refresh tags in the cells, the column values and the
    ''' outline level, then moves to the row's page.
    ''' </summary>
    Friend Sub StartBuilderRow(ByVal bt As BuilderTask, ByVal row As Integer)
        currentrow = row
        currenttask = row
        totaltasks = row
        If bt.Src IsNot Nothing Then
            Putouttaskcelltags(row, bt.Src)
            PutOutColumnValues(bt.Src, row)
        Else
            Putouttaskcelltagsxml(row, bt.XmlNo)
            PutOutColumnValuesxml(bt.XmlNo, row)
        End If
        SetFixOutlineLevel(row, CShort(bt.Level))
        lastoutlinelevel = bt.Level
        Refreshstatusform("Task: " & CStr(row))
        Checkfornewpage()
    End Sub

    ''' <summary>
    ''' Counts bt as imported and widens the chart's date range to its dates.
    ''' </summary>
    Friend Sub CountBuilderTask(ByVal bt As BuilderTask)
        NTotalTasksImported = NTotalTasksImported + 1
        If bt.HasDates Then
            CheckEarlyLateDates(bt.StartDate)
            CheckEarlyLateDates(bt.FinishDate)
        End If
    End Sub

    Friend Function SymbolsOnBuilderRow(ByVal row As Integer) As Integer
        Return SmartStringToInt(CStr(objmilestones.getnumberofsymbolsinline(row)), 0)
    End Function

    ''' <summary>
    ''' Adds one symbol for bt and returns its index on the row (symbols are numbered in the order
    ''' they are added until the row is sorted). side "start" takes the start text fields and note,
    ''' any other side the finish ones, and side is also the tag's date type. text1 replaces the
    ''' first text line when given. connectto is the index of the symbol the bar runs to (0 = no
    ''' bar).
    ''' </summary>
    Friend Function AddBuilderSymbol(ByVal row As Integer, ByVal bt As BuilderTask, ByVal whichdate As Date,
                                     ByVal shape As Integer, ByVal barstyle As Integer, ByVal connectto As Integer,
                                     ByVal side As String, Optional ByVal text1 As String = Nothing) As Integer
        Dim f1, f2, f3, fnote As String
        Dim t1, note As String
        If side = "start" Then
            f1 = StartSymbolTextLine1
            f2 = StartSymbolTextLine2
            f3 = StartSymbolTextLine3
            fnote = StartSymbolNoteField
        Else
            f1 = FinishSymbolTextLine1
            f2 = FinishSymbolTextLine2
            f3 = FinishSymbolTextLine3
            fnote = FinishSymbolNoteField
        End If
        t1 = text1
        If t1 Is Nothing Then t1 = bt.Text(f1)
        objmilestones.AddSymbol(row, FormatTheDateStringShort(whichdate), shape, barstyle, connectto,
                                If(side = "start", 0, 1), 0, 1, Hour(whichdate), Minute(whichdate),
                                t1, bt.Text(f2), bt.Text(f3), GetSymbolTagString(bt.Key, side, f1, f2, f3, fnote))
        note = bt.Text(fnote)
        If Len(note) > 0 Then AddNoteToLastSymbolOnRow(objmilestones, row, note)
        Return SymbolsOnBuilderRow(row)
    End Function

    ''' <summary>
    ''' Puts bt on the row as a start symbol joined by a bar to a finish symbol, or as a single
    ''' milestone symbol (7) when it is a milestone or has no length. Returns the index of its
    ''' first symbol.
    ''' </summary>
    Private Function PutBuilderBar(ByVal row As Integer, ByVal bt As BuilderTask, ByVal startshape As Integer,
                                   ByVal barstyle As Integer, ByVal finishshape As Integer) As Integer
        Dim n As Integer
        If bt.Milestone OrElse DateDiff("n", bt.StartDate, bt.FinishDate) <= 0 Then
            Dim t As String = bt.Text(FinishSymbolTextLine1)
            If t = "" Then t = bt.Text(StartSymbolTextLine1)
            Return AddBuilderSymbol(row, bt, bt.FinishDate, 7, 0, 0, "finish", t)
        End If
        n = SymbolsOnBuilderRow(row)
        AddBuilderSymbol(row, bt, bt.StartDate, startshape, barstyle, n + 2, "start")
        AddBuilderSymbol(row, bt, bt.FinishDate, finishshape, 0, 0, "finish")
        Return n + 1
    End Function

    ''' <summary>
    ''' With icriticaltasksRed = 1, the symbols firstsym to lastsym of a critical task become
    ''' type 15 and its bar gets connector type 8, as the Gantt rows do.
    ''' </summary>
    Private Sub MarkBuilderCritical(ByVal row As Integer, ByVal bt As BuilderTask, ByVal firstsym As Integer, ByVal lastsym As Integer)
        If Not bt.Critical Or icriticaltasksRed <> 1 Then Exit Sub
        For s As Integer = firstsym To lastsym
            objmilestones.setsymbolproperty(row, s, "Symboltype", 15)
        Next
        objmilestones.setsymbolproperty(row, firstsym, "HorizontalConnectorType", 8)
    End Sub

    ''' <summary>
    ''' Percent complete of bt. A row holding one task takes it for the whole row; a row shared
    ''' by several tasks takes it on the task's own symbols (Percent1Override).
    ''' </summary>
    Private Sub SetBuilderPercent(ByVal row As Integer, ByVal bt As BuilderTask, ByVal firstsym As Integer, ByVal lastsym As Integer, ByVal onetaskrow As Boolean)
        If bt.Percent < 0 Or bt.Percent > 100 Then Exit Sub
        If onetaskrow Then
            objmilestones.setpercentcomplete(row, bt.Percent, setpercentcompleteforindividualbars)
        Else
            For s As Integer = firstsym To lastsym
                objmilestones.setsymbolproperty(row, s, "Percent1Override", bt.Percent)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Compact sequential tasks: in project order, each task goes on the current line as long as
    ''' it starts no earlier than the previous task on that line finishes; an overlapping task
    ''' opens a new line. Summary tasks get a line of their own with their bar.
    ''' </summary>
    Public Sub PutOutTasksCompactSequential()
        FNname = "PutOutTasksCompactSequential"
        Logthis("1", "PutOutTasksCompactSequential")
        PackTasksOnRows(False, "PutOutTasksCompactSequential")
    End Sub

    ''' <summary>
    ''' Space saver: the tasks below each summary task are sorted by start and packed first-fit
    ''' onto as few lines as possible, a task going on the first of the group's lines whose last
    ''' finish is not after its start. Summary tasks get a line of their own with their bar.
    ''' </summary>
    Public Sub PutOutTasksSpaceSaver()
        FNname = "PutOutTasksSpaceSaver"
        Logthis("1", "PutOutTasksSpaceSaver")
        PackTasksOnRows(True, "PutOutTasksSpaceSaver")
    End Sub

    Private Sub PackTasksOnRows(ByVal firstfit As Boolean, ByVal fname As String)
        Dim group As New List(Of BuilderTask)
        Dim row As Integer = 0
        Dim s As Integer
        errortext = "start"
        Try
            PrepareBuilderChart()
            objmilestones.SetSummaryBarDisplay(2)
            For Each bt As BuilderTask In ReadBuilderTasks(False, useroutlinelevel)
                If bcanceltasks Then Exit For
                If bt.Summary Then
                    PackGroupOnRows(group, row, firstfit)
                    group.Clear()
                    row = row + 1
                    StartBuilderRow(bt, row)
                    CountBuilderTask(bt)
                    If bt.HasDates Then
                        s = PutBuilderBar(row, bt, 1, 1, 2)
                        SetBuilderPercent(row, bt, s, SymbolsOnBuilderRow(row), True)
                    End If
                ElseIf bt.HasDates Then
                    group.Add(bt)
                End If
            Next
            PackGroupOnRows(group, row, firstfit)
        Catch ex As Exception
            Logerrormessage("E1", fname)
        End Try
        FinishBuilderChart(fname)
    End Sub

    ''' <summary>
    ''' Writes one group of tasks onto lines after `row`. firstfit False only tries the group's
    ''' latest line (compact sequential); True sorts by start and tries every line of the group
    ''' (space saver). Each line takes its refresh tags and columns from its first task.
    ''' </summary>
    Private Sub PackGroupOnRows(ByVal group As List(Of BuilderTask), ByRef row As Integer, ByVal firstfit As Boolean)
        Dim lanerow As New List(Of Integer)
        Dim laneend As New List(Of Date)
        Dim ordered As List(Of BuilderTask) = group
        Dim lane, firstlane, s As Integer
        If group.Count = 0 Then Exit Sub
        If firstfit Then ordered = group.OrderBy(Function(t) t.StartDate).ToList()
        For Each bt As BuilderTask In ordered
            If bcanceltasks Then Exit For
            lane = -1
            firstlane = If(firstfit, 0, lanerow.Count - 1)
            For j As Integer = Math.Max(firstlane, 0) To lanerow.Count - 1
                If DateDiff("n", laneend(j), bt.StartDate) >= 0 Then
                    lane = j
                    Exit For
                End If
            Next
            If lane < 0 Then
                row = row + 1
                StartBuilderRow(bt, row)
                lanerow.Add(row)
                laneend.Add(bt.FinishDate)
                lane = lanerow.Count - 1
            End If
            CountBuilderTask(bt)
            s = PutBuilderBar(lanerow(lane), bt, 3, 2, 4)
            MarkBuilderCritical(lanerow(lane), bt, s, SymbolsOnBuilderRow(lanerow(lane)))
            SetBuilderPercent(lanerow(lane), bt, s, SymbolsOnBuilderRow(lanerow(lane)), False)
            laneend(lane) = bt.FinishDate
        Next
    End Sub

    ''' <summary>
    ''' Scatter chart: each summary task gets a line with its bar, and the tasks below it come in
    ''' as finish symbols (7 for milestones, 3 otherwise) on that line, stepped up and down
    ''' through vertical levels so their text does not collide. A line holds at most scattersyms
    ''' symbols (5 to 20, default 8) before a new line is started. Top-level tasks share lines.
    ''' </summary>
    Public Sub PutOutTasksScatter()
        FNname = "PutOutTasksScatter"
        Logthis("1", "PutOutTasksScatter")
        Dim levels() As Integer = {1, -1, 2, -2, 3, -3}
        Dim row As Integer = 0
        Dim onrow As Integer = 0
        Dim s As Integer
        Dim owner As BuilderTask = Nothing
        errortext = "start"
        If scattersyms < 5 Or scattersyms > 20 Then scattersyms = SmartStringToInt(Getregistrysetting("scattersyms", "8"), 8)
        If scattersyms < 5 Or scattersyms > 20 Then scattersyms = 8
        Try
            PrepareBuilderChart()
            objmilestones.SetSummaryBarDisplay(2)
            For Each bt As BuilderTask In ReadBuilderTasks(False, useroutlinelevel)
                If bcanceltasks Then Exit For
                CountBuilderTask(bt)
                If bt.Summary Then
                    row = row + 1
                    StartBuilderRow(bt, row)
                    owner = bt
                    onrow = 0
                    If bt.HasDates Then
                        s = AddBuilderSymbol(row, bt, bt.StartDate, 1, 1, SymbolsOnBuilderRow(row) + 2, "start", bt.Name)
                        AddBuilderSymbol(row, bt, bt.FinishDate, 2, 0, 0, "finish", "")
                        SetBuilderPercent(row, bt, s, s + 1, False)
                    End If
                    Continue For
                End If
                If Not bt.HasDates Then Continue For
                If row = 0 OrElse onrow >= scattersyms OrElse bt.Parent IsNot owner Then
                    row = row + 1
                    StartBuilderRow(bt, row)
                    owner = bt.Parent
                    onrow = 0
                End If
                s = AddBuilderSymbol(row, bt, bt.FinishDate, If(bt.Milestone, 7, 3), 0, 0, "finish")
                Setleveloflastsymbolonrow(objmilestones, row, levels(onrow Mod 6))
                SetBuilderPercent(row, bt, s, s, False)
                onrow = onrow + 1
            Next
        Catch ex As Exception
            Logerrormessage("E1", "PutOutTasksScatter")
        End Try
        FinishBuilderChart("PutOutTasksScatter")
    End Sub

    ''' <summary>
    ''' Presentation timeline: one line per summary task with its start (named) and finish joined
    ''' by a bar; the finish dates of the tasks directly below it are rolled up onto that line as
    ''' symbols (7 for milestones, 3 otherwise) texted with the finish text field or the name.
    ''' With iScatterSymbolsonPresentationTimeline = 1 they are spread over vertical levels.
    ''' Tasks with no summary above them get a line with start and finish, or their milestone.
    ''' </summary>
    Public Sub PutOutTasksPresentationTimeline()
        FNname = "PutOutTasksPresentationTimeline"
        Logthis("1", "PutOutTasksPresentationTimeline")
        Dim levels() As Integer = {1, -1, 2, -2, 3, -3}
        Dim rowof As New Dictionary(Of BuilderTask, Integer)
        Dim rolled As New Dictionary(Of Integer, Integer)
        Dim row As Integer = 0
        Dim r, s As Integer
        Dim txt As String
        errortext = "start"
        Try
            PrepareBuilderChart()
            objmilestones.SetSummaryBarDisplay(2)
            For Each bt As BuilderTask In ReadBuilderTasks(False, useroutlinelevel)
                If bcanceltasks Then Exit For
                CountBuilderTask(bt)
                txt = bt.Text(FinishSymbolTextLine1)
                If txt = "" Then txt = bt.Name
                If bt.Summary Then
                    row = row + 1
                    StartBuilderRow(bt, row)
                    rowof(bt) = row
                    rolled(row) = 0
                    If bt.HasDates Then
                        s = AddBuilderSymbol(row, bt, bt.StartDate, 1, 1, SymbolsOnBuilderRow(row) + 2, "start", bt.Name)
                        AddBuilderSymbol(row, bt, bt.FinishDate, 2, 0, 0, "finish", "")
                        SetBuilderPercent(row, bt, s, s + 1, False)
                    End If
                ElseIf Not bt.HasDates Then
                    Continue For
                ElseIf bt.Parent IsNot Nothing AndAlso rowof.ContainsKey(bt.Parent) Then
                    r = rowof(bt.Parent)
                    s = AddBuilderSymbol(r, bt, bt.FinishDate, If(bt.Milestone, 7, 3), 0, 0, "finish", txt)
                    objmilestones.setsymbolproperty(r, s, "RollUpToSummaryBar", "On")
                    If iScatterSymbolsonPresentationTimeline = 1 Then
                        Setleveloflastsymbolonrow(objmilestones, r, levels(rolled(r) Mod 6))
                    End If
                    rolled(r) = rolled(r) + 1
                    SetBuilderPercent(r, bt, s, s, False)
                Else
                    row = row + 1
                    StartBuilderRow(bt, row)
                    If bt.Milestone Then
                        s = AddBuilderSymbol(row, bt, bt.FinishDate, 7, 0, 0, "finish", txt)
                    Else
                        s = AddBuilderSymbol(row, bt, bt.StartDate, 3, 2, SymbolsOnBuilderRow(row) + 2, "start", bt.Name)
                        AddBuilderSymbol(row, bt, bt.FinishDate, 4, 0, 0, "finish")
                    End If
                    SetBuilderPercent(row, bt, s, SymbolsOnBuilderRow(row), False)
                End If
            Next
        Catch ex As Exception
            Logerrormessage("E1", "PutOutTasksPresentationTimeline")
        End Try
        FinishBuilderChart("PutOutTasksPresentationTimeline")
    End Sub

    ''' <summary>
    ''' Combination summary: a line for every task down to useroutlinelevel (summary tasks with
    ''' symbol 1 at both ends of bar 1, other tasks 3 and 4 with bar 2, milestones 7); the finish
    ''' date of every deeper task is rolled up onto the line above it as toolbox symbol 2.
    ''' </summary>
    Public Sub TasksComboSummary()
        FNname = "TasksComboSummary"
        Logthis("1", "TasksComboSummary")
        Dim row As Integer = 0
        Dim owner As Integer = 0
        Dim s As Integer
        errortext = "start"
        Try
            PrepareBuilderChart()
            objmilestones.SetSummaryBarDisplay(2)
            For Each bt As BuilderTask In ReadBuilderTasks(False, 20)
                If bcanceltasks Then Exit For
                If bt.Level <= useroutlinelevel Then
                    row = row + 1
                    owner = row
                    StartBuilderRow(bt, row)
                    CountBuilderTask(bt)
                    If Not bt.HasDates Then Continue For
                    If bt.Summary Then
                        s = PutBuilderBar(row, bt, 1, 1, 1)
                    Else
                        s = PutBuilderBar(row, bt, 3, 2, 4)
                        MarkBuilderCritical(row, bt, s, SymbolsOnBuilderRow(row))
                    End If
                    SetBuilderPercent(row, bt, s, SymbolsOnBuilderRow(row), True)
                ElseIf owner > 0 AndAlso bt.HasDates AndAlso Not bt.Summary Then
                    CountBuilderTask(bt)
                    s = AddBuilderSymbol(owner, bt, bt.FinishDate, 2, 0, 0, "finish")
                    objmilestones.setsymbolproperty(owner, s, "RollUpToSummaryBar", "On")
                End If
            Next
        Catch ex As Exception
            Logerrormessage("E1", "TasksComboSummary")
        End Try
        FinishBuilderChart("TasksComboSummary")
    End Sub

    ''' <summary>
    ''' Condensed finish dates: one line per task with small start (1) and finish (2) symbols
    ''' joined by bar 1, text on the finish only; milestones get the finish symbol alone. Critical
    ''' tasks are marked when icriticaltasksRed = 1.
    ''' </summary>
    Public Sub CondensedFinishDates()
        FNname = "CondensedFinishDates"
        Logthis("1", "CondensedFinishDates")
        Dim row As Integer = 0
        Dim s, e As Integer
        errortext = "start"
        Try
            PrepareBuilderChart()
            objmilestones.SetSummaryBarDisplay(2)
            For Each bt As BuilderTask In ReadBuilderTasks(False, useroutlinelevel)
                If bcanceltasks Then Exit For
                row = row + 1
                StartBuilderRow(bt, row)
                CountBuilderTask(bt)
                If Not bt.HasDates Then Continue For
                If bt.Milestone Then
                    s = AddBuilderSymbol(row, bt, bt.FinishDate, 2, 0, 0, "finish")
                Else
                    s = AddBuilderSymbol(row, bt, bt.StartDate, 1, 1, SymbolsOnBuilderRow(row) + 2, "start", "")
                    AddBuilderSymbol(row, bt, bt.FinishDate, 2, 0, 0, "finish")
                End If
                e = SymbolsOnBuilderRow(row)
                MarkBuilderCritical(row, bt, s, e)
                SetBuilderPercent(row, bt, s, e, True)
            Next
        Catch ex As Exception
            Logerrormessage("E1", "CondensedFinishDates")
        End Try
        FinishBuilderChart("CondensedFinishDates")
    End Sub

    ''' <summary>
    ''' The Gantt of the cost summary templates: every task of the project (not just the
    ''' selection), each written through PutOutSingleTask with its columns, so cost and work
    ''' columns fill from their column tags. For "costsummarywithgraph" on Project input the Cost
    ''' and Baseline Cost value sets are set up first and graphed afterwards. XML input goes
    ''' through PutOutTasksXML, which reads every XML task.
    ''' </summary>
    Public Sub PutOutAllTasksStandardOptions()
        FNname = "PutOutAllTasksStandardOptions"
        Logthis("1", "PutOutAllTasksStandardOptions")
        Dim withgraph As Boolean
        Dim n As Integer
        Dim ptasks As Object

        withgraph = ptemplatename = "costsummarywithgraph" And Not bIsFileXML And WhichMain <> "customtemplate"
        errortext = "start"
        If withgraph Then
            SetupTHEevvaluesets()
            AddValueSet("Cost")
            AddValueSet("Baseline Cost")
        End If
        If bIsFileXML Then
            PutOutTasksXML()
            Exit Sub
        End If

        With objmilestones
            Try
                PrepareBuilderChart()
                fileindex = 1
                If iAddProjectSummaryBars = 0 Then
                    .SetSummaryBarDisplay(2)
                Else
                    .SetSummaryBarDisplay(0)
                End If
                ptasks = objproject.Tasks
                n = 0
                For Each tsk As Object In ptasks
                    If tsk IsNot Nothing Then n = n + 1
                Next
                If n < 1 Then
                    .DisplayMessageBox("No tasks in this project.")
                    Exit Sub
                End If
                AllocTaskMemory(n)
                ReDim Preserve fullpath(n + 1)
                ReDim Preserve fullpathonly(n + 1)
                ReDim Preserve fullpathindex(n + 1)
                ReDim Preserve UniqueID(n + 1)
                ReDim Preserve plannedfinishsymbolindex(n + 1)
                fullpathindex(1) = 1
                fullpath(1) = objproject.FullName
                fullpathonly(1) = objproject.FullName
                Currentsubprojectname = objproject.FullName

                For Each tsk As Object In ptasks
                    If tsk Is Nothing Then Continue For
                    Checkforescapekey()
                    If bcanceltasks Then Exit For
                    If SmartStringToInt(CStr(tsk.OutlineLevel), 1) > useroutlinelevel Then Continue For
                    If Len(SelectionFlag) > 3 AndAlso Not TaskSelectFlag(tsk) Then Continue For
                    totaltasks = totaltasks + 1
                    currenttask = totaltasks
                    PutOutSingleTask(tsk, totaltasks)
                    PutOutColumnValues(tsk, totaltasks)
                    Setthecurrentpagefortask(totaltasks)
                    NTotalTasksImported = NTotalTasksImported + 1
                    currentrow = currenttask
                Next
                If ganttshowdependencies = 1 And DontDoLinks = 0 Then DoSuccessors()
            Catch ex As Exception
                Logerrormessage("E1", "PutOutAllTasksStandardOptions")
            End Try
        End With
        FinishBuilderChart("PutOutAllTasksStandardOptions")
        If withgraph Then Setglobalvaluesets()
    End Sub

End Module
