' Building a chart from a project file through the wizard (projectinterfacetype=build): the built-in
' templates and the custom templates, as a user goes through the pages, and the rules the chart
' builders rest on. data/plan.xml: summary task, 10 tasks with baselines (3 milestones), two resources.
Public Class BuildWizardTests
    Private Shared ReadOnly PlanTasks As String() = {"Site build", "Survey", "Permits approved", "Foundations", "Frame", "Frame inspected",
                                                      "Electrical", "Plumbing", "Fit-out", "Handover", "Snagging"}

    Private Shared Function Values(e As XElement) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        If e IsNot Nothing Then
            For Each p As XElement In e.Elements("p")
                d(CStr(p.Attribute("k"))) = p.Value
            Next
        End If
        Return d
    End Function

    Private Shared Function Cell(line As XElement, column As Integer) As String
        Dim v As String = Nothing
        Return If(Values(line.Element("cells")).TryGetValue(CStr(column), v), v, "")
    End Function

    Private Shared Function Symbols(line As XElement) As List(Of Dictionary(Of String, String))
        Return line.Elements("symbol").Select(AddressOf Values).ToList()
    End Function

    ' A row of one of the schedule's tables (column, legendentry, valuesetvalues, ...).
    Private Shared Function Item(chart As XDocument, table As String, id As String) As Dictionary(Of String, String)
        Return Values(chart.Root.Elements("table").Where(Function(t) CStr(t.Attribute("name")) = table).Elements("item").
                      FirstOrDefault(Function(i) CStr(i.Attribute("id")) = id))
    End Function

    Private Shared Function Prop(chart As XDocument, section As String, key As String) As String
        Dim v As String = Nothing
        Return If(Values(chart.Root.Element(section)).TryGetValue(key, v), v, "")
    End Function

    ' Each key the title boxes take redraws the preview, which lets later events (a click on next) in
    ' before the keys still queued: the keys go one at a time, and the last has time to land.
    Private Shared Sub TypeSlowly(text As String)
        For Each c As Char In text
            Type(c)
            Threading.Thread.Sleep(400)
        Next
        Threading.Thread.Sleep(1500)
    End Sub

    ' Starts the wizard on a project file, picks the built-in templates and, from the first category
    ' and template a new user sees (Gantt, Basic Gantt), the category and template given; Finish, the
    ' host's "Import Complete" and the end of the program; the saved schedule.
    Private Shared Function BuildBuiltIn(category As String, template As String, defaultTemplate As String) As XDocument
        Dim folder As String = NewFolder()
        Dim chartFile As String = Path.Combine(folder, "chart.xml")
        Dim program As Process = Start(chartFile, "projectinterfacetype=build", "msprojectfilename=" & DataFile("plan.xml", folder))
        Try
            Click("Built-in templates")
            Choose("Gantt", category)
            If template <> defaultTemplate Then Choose(defaultTemplate, template)
            Click("finish")
            Answer("Schedule") ' Import Complete
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Return Schedule(chartFile)
    End Function

    <Fact>
    Public Sub ABuiltInGanttMadeThroughEveryPageHoldsTheTasksColumnsBarsTitleLegendAndTheme()
        Dim folder As String = NewFolder()
        Dim chartFile As String = Path.Combine(folder, "chart.xml")
        Dim program As Process = Start(chartFile, "projectinterfacetype=build", "msprojectfilename=" & DataFile("plan.xml", folder))
        Try
            Click("Built-in templates")
            Window("Basic Gantt")
            Click("next >>") ' Gantt, Basic Gantt
            Click("Show dependencies")
            Click("next >>")
            Click("Enter a new title")
            Xdotool("key shift+Tab shift+Tab shift+Tab") ' the first title line
            TypeSlowly("Site build plan")
            Click("next >>")
            Window("Start text and notes") ' symbol text: the task names
            Click("next >>")
            Window("Show the Legend") ' layout: letter size, with the legend; 8 rows a page, not best fit
            Click("Best fit for rows")
            ClickAt("Rows per page:", 40, 30) ' the rows box lies under its label
            Xdotool("key End BackSpace BackSpace BackSpace 8 Tab")
            Click("next >>")
            Window("Pick a theme")
            Choose("none", "Aqua")
            Click("finish")
            Answer("Schedule") ' Import Complete
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Dim chart As XDocument = Schedule(chartFile)
        Dim lines As XElement() = chart.Root.Elements("line").ToArray()
        ' The template's columns: the task name, its start and its finish.
        Assert.Equal(PlanTasks, lines.Select(Function(l) Cell(l, 1)))
        Assert.Equal(#3/17/2025#, Date.Parse(Cell(lines(3), 11)))
        Assert.Equal(#4/4/2025#, Date.Parse(Cell(lines(3), 12)))
        ' Foundations: its bar (3 to 4, joined) at its dates, named, and its baseline bar (5 to 6).
        Dim bar As List(Of Dictionary(Of String, String)) = Symbols(lines(3))
        Dim barStart As Dictionary(Of String, String) = bar.Single(Function(s) s("symboltype") = "3")
        Dim barFinish As Dictionary(Of String, String) = bar.Single(Function(s) s("symboltype") = "4")
        Assert.Equal(#3/17/2025#, Date.Parse(barStart("date")))
        Assert.Equal(#4/4/2025#, Date.Parse(barFinish("date")))
        Assert.Equal("Foundations", barStart("symboltext"))
        Assert.Equal(bar.IndexOf(barFinish) + 1, CInt(barStart("horizontalconnection")))
        Assert.Equal(#4/2/2025#, Date.Parse(bar.Single(Function(s) s("symboltype") = "6")("date")))
        ' A milestone is one symbol at its finish, with its baseline finish beside it.
        Dim permits As List(Of Dictionary(Of String, String)) = Symbols(lines(2))
        Assert.Equal(#3/14/2025#, Date.Parse(permits.Single(Function(s) s("symboltype") = "7")("date")))
        Assert.Equal(#3/12/2025#, Date.Parse(permits.Single(Function(s) s("symboltype") = "8")("date")))
        ' The chart's dates take in every task.
        Assert.Equal(#3/3/2025#, Date.Parse(Prop(chart, "props", "startdate")))
        Assert.Equal(#5/30/2025#, Date.Parse(Prop(chart, "props", "enddate")))
        ' Title, legend, links and theme as chosen on the pages, and the choices kept for the next run.
        Assert.Equal("Site build plan", Prop(chart, "props", "title1"))
        Assert.True(CDbl(Item(chart, "legend", "1")("height")) > 0)
        Assert.Equal("Current schedule", Item(chart, "legendentry", "2")("text"))
        Assert.Equal("1", Prop(chart, "misc", "TaskLinksVisible"))
        Assert.Equal("16776960", Item(chart, "toolboxsymbol", "3")("FillColor"))
        Assert.Equal("builtin", Setting("whichmain"))
        Assert.Equal("basicgantt", Setting("ptemplatename"))
        Assert.Equal("Site build plan", Setting("title1override"))
        Assert.Equal("1", Setting("ganttshowdependencies"))
        Assert.Equal({"0", "8"}, {Setting("ibestfit"), Setting("linesperpage")})
    End Sub

    <Fact>
    Public Sub ACustomTemplateGivesTheChartItsOwnColumnsAndTitleAndStaysAsItWas()
        Dim folder As String = NewFolder()
        Dim chartFile As String = Path.Combine(folder, "chart.xml")
        Dim template As String = DataFile("build-wizard-custom-template.xml", folder)
        Dim program As Process = Start(chartFile, "projectinterfacetype=build", "msprojectfilename=" & DataFile("plan.xml", folder),
                                       "customtemplates=" & template & "|")
        Try
            Click("Custom templates")
            Window("build-wizard-custom-template.xml") ' the list of custom templates
            Click("finish")
            Answer("Schedule") ' Import Complete
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Dim chart As XDocument = Schedule(chartFile)
        Dim lines As XElement() = chart.Root.Elements("line").ToArray()
        Assert.Equal(PlanTasks, lines.Select(Function(l) Cell(l, 1)))
        Assert.Equal({"100", "100", "100", "100", "60", "0", "20", "10", "0", "0", "0"}.Skip(1), lines.Skip(1).Select(Function(l) Cell(l, 11)))
        Assert.Equal("0 d", Cell(lines(2), 2)) ' a milestone's duration
        Assert.Equal(#3/17/2025#, Date.Parse(Symbols(lines(3)).Single(Function(s) s("symboltype") = "3")("date")))
        Assert.Equal("Site build - custom view", Prop(chart, "props", "title1"))
        Assert.Equal("Days", Item(chart, "column", "2")("ColumnHeadingLine1"))
        Assert.Equal(File.ReadAllText(Path.Combine(Bin, "data", "build-wizard-custom-template.xml")), File.ReadAllText(template))
    End Sub

    <Fact>
    Public Sub AnEarnedValueGraphTakesItsWeeklyValuesFromTheTasksCosts()
        Dim chart As XDocument = BuildBuiltIn("Earned Value", "Graph On Schedule (timephased)", "Graph On Schedule (timephased)")
        Assert.Equal(PlanTasks, chart.Root.Elements("line").Select(Function(l) Cell(l, 1)))
        Dim sets As XElement() = chart.Root.Elements("table").Single(Function(t) CStr(t.Attribute("name")) = "valueset").Elements("item").ToArray()
        Dim setOf = Function(name As String) CStr(sets.Single(Function(s) Values(s)("name") = name).Attribute("id"))
        Dim weekly = Function(name As String) Item(chart, "valuesetvalues", setOf(name))
        ' Actual cost: each task's cost times its % complete (1400 + 5400 + 60% of 5400 + 20% of 3400
        ' + 10% of 4850), spread over the weeks the work was done; the cost: all of it, 25300.
        Assert.Equal(11205, weekly("AC").Values.Sum(Function(v) CDbl(v)), 0)
        Assert.Equal(25300, weekly("Cost").Values.Sum(Function(v) CDbl(v)), 0)
        Assert.All(weekly("Cost").Keys, Sub(d) Assert.InRange(Date.Parse(d), #3/3/2025#, #6/6/2025#))
    End Sub

    <Fact>
    Public Sub AResourceSummaryGivesEachResourceItsAssignmentsCostAndWork()
        Dim chart As XDocument = BuildBuiltIn("Resource", "Resource Summary", "Resource Summary")
        Dim lines As XElement() = chart.Root.Elements("line").Where(Function(l) Values(l.Element("props"))("outlinelevel") = "1").ToArray()
        Assert.Equal({"Ann Builder", "Ben Sparks"}, lines.Select(Function(l) Cell(l, 1).Trim()))
        Assert.Equal({"12200", "13100"}, lines.Select(Function(l) Cell(l, 11)))
        Assert.Equal({"244 h", "262 h"}, lines.Select(Function(l) Cell(l, 12)))
    End Sub

    <Fact>
    Public Sub SlippingTasksAreTheTasksThatStartAfterTheirBaselineStart()
        Dim chart As XDocument = BuildBuiltIn("Status", "Slipping Tasks", "Status Stoplight")
        Dim lines As XElement() = chart.Root.Elements("line").ToArray()
        Assert.Equal({"Permits approved", "Frame", "Frame inspected", "Electrical", "Plumbing", "Fit-out", "Handover", "Snagging"},
                     lines.Select(Function(l) Cell(l, 1)))
        Assert.Equal("3 d", Cell(lines(1), 13)) ' Frame finishes 3 working days after its baseline finish
    End Sub

    <Fact>
    Public Sub AFinishDatesChartMarksEachTaskAtItsFinish()
        Dim chart As XDocument = BuildBuiltIn("Milestone", "Finish Dates", "Finish Dates")
        Dim lines As XElement() = chart.Root.Elements("line").ToArray()
        Assert.Equal(PlanTasks, lines.Select(Function(l) Cell(l, 1)))
        Assert.Equal(#4/25/2025#, Date.Parse(Cell(lines(4), 11)))
        Dim frame As Dictionary(Of String, String) = Symbols(lines(4)).Single()
        Assert.Equal(#4/25/2025#, Date.Parse(frame("date")))
        Assert.Equal("Frame", frame("symboltext"))
    End Sub

    <Fact>
    Public Sub AProjectWithoutTasksGetsTheProgramsMessageAndNoChart()
        Dim folder As String = NewFolder()
        Dim chartFile As String = Path.Combine(folder, "chart.xml")
        Dim program As Process = Start(chartFile, "projectinterfacetype=build", "msprojectfilename=" & DataFile("build-wizard-empty.xml", folder))
        Try
            Window("Project: Empty plan   (build-wizard-empty.xml)")
            Click("Built-in templates")
            Click("finish")
            Answer("Schedule") ' No tasks in current selection
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Assert.Empty(Schedule(chartFile).Root.Elements("line"))
    End Sub

    <Fact>
    Public Sub CancelOnAPageEndsTheProgramWithoutAChart()
        Dim folder As String = NewFolder()
        Dim chartFile As String = Path.Combine(folder, "chart.xml")
        Dim program As Process = Start(chartFile, "projectinterfacetype=build", "msprojectfilename=" & DataFile("plan.xml", folder))
        Try
            Click("Built-in templates")
            Click("next >>")
            Click("next >>")
            Click("cancel") ' on the title page
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        ' The host keeps what it shows open (the stand-in writes it): the template, with no task on it.
        Assert.True(Not File.Exists(chartFile) OrElse Not Schedule(chartFile).Root.Elements("line").Any())
    End Sub
End Class
