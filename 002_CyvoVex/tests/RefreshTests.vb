' The refresh family (projectinterfacetype refresh, refreshmulti …): a schedule is brought up to date from
' the project files its symbols were tagged from.
Public Class RefreshTests
    Private Const Options As String = "Refresh a Milestones schedule from Microsoft Project"

    ' A refresh of the schedule from the project, as the host starts it from its menu.
    Private Shared Function StartRefresh(schedule As String, project As String, ParamArray settings As String()) As Process
        Return Start(schedule, {"projectinterfacetype=refresh", "refreshmilestonesfilename=" & schedule, "refreshmsprojectfilename=" & project}.Concat(settings).ToArray())
    End Function

    ' A refresh of the schedule from the files of its refresh list.
    Private Shared Function StartRefreshMulti(schedule As String) As Process
        Return Start(schedule, "projectinterfacetype=refreshmulti", "refreshmilestonesfilename=" & schedule)
    End Function

    ' The schedule's refresh list: nickname, file, nickname, file …
    Private Shared Sub SetRefreshList(schedule As String, ParamArray entries As String())
        Dim doc As XDocument = XDocument.Load(schedule)
        Dim list As String = String.Concat(Enumerable.Range(0, entries.Length \ 2).Select(Function(i) "<" & entries(2 * i) & ">" & entries(2 * i + 1) & "||||"))
        doc.Root.Element("props").Elements("p").Single(Function(p) CStr(p.Attribute("k")) = "refreshlist").Value = list
        doc.Save(schedule)
    End Sub

    ' The text of the refresh report the program shows, waited for.
    Private Shared Function Report() As String
        Window("Refresh Report")
        Return Xdotool("search --onlyvisible --name ""Refresh Complete""").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).
            Select(Function(w) Xdotool("getwindowname " & w)).OrderByDescending(Function(t) t.Length).First()
    End Function

    ' Clicks refresh on the options screen, then OK under the report; the report's text.
    Private Shared Function RefreshAndReport(program As Process) As String
        Click("refresh")
        Dim text As String = Report()
        Click("OK")
        WaitExit(program)
        Return text
    End Function

    ' A value (<p k="key">) of a line's props, a symbol or a toolbox item.
    Private Shared Function P(e As XElement, key As String) As String
        Return e.Elements("p").Where(Function(x) String.Equals(CStr(x.Attribute("k")), key, StringComparison.OrdinalIgnoreCase)).Select(Function(x) x.Value).FirstOrDefault()
    End Function

    ' The line whose first cell is tagged with the task's id (and nickname).
    Private Shared Function Line(schedule As XDocument, tag As String) As XElement
        Return schedule.Root.Elements("line").Single(Function(l) l.Element("tags") IsNot Nothing AndAlso P(l.Element("tags"), "1") = tag)
    End Function

    Private Shared Function Symbol(line As XElement, tag As String) As XElement
        Return line.Elements("symbol").Single(Function(s) P(s, "symboltag") = tag)
    End Function

    Private Shared Function DateOf(symbol As XElement) As Date
        Return CDate(P(symbol, "date"))
    End Function

    Private Shared Function Percent(line As XElement) As String
        Return P(line.Element("props"), "percentcomplete")
    End Function

    <Fact>
    Public Sub RefreshesABuiltScheduleFromItsChangedProject()
        Dim folder As String = NewFolder()
        Dim chart As String = Path.Combine(folder, "chart.xml")
        Dim project As String = DataFile("plan.xml", folder)
        Dim program As Process = Start(chart, "projectinterfacetype=build", "msprojectfilename=" & project)
        Try
            Click("Built-in templates")
            Click("finish")
            Answer("Schedule")
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        ' Frame finishes a week later at 80 %, Plumbing (8) is gone, Landscaping (12) is new.
        File.Copy(Path.Combine(Bin, "data", "refresh-plan-changed.xml"), project, True)
        Dim text As String
        program = StartRefresh(chart, project, "highlightobsoletemilestones=1", "ireportexceptions=1")
        Try
            Window(Options)
            Click("Refresh percent complete")
            Click("Append new tasks")
            Click("Highlight Changed Dates")
            Click("Refresh tagged columns")
            text = RefreshAndReport(program)
        Finally
            [Stop](program)
        End Try
        Dim result As XDocument = Schedule(chart)
        Dim frame As XElement = Line(result, "5")
        Dim moved As XElement = Symbol(frame, "5,finish,name,,,,")
        Assert.Equal(#5/2/2025#, DateOf(moved))
        Assert.Equal("1", P(moved, "highlight"))
        Assert.Equal("0", P(Symbol(frame, "5,start,name,,,,"), "highlight"))
        Assert.Equal("80", Percent(frame))
        Assert.Equal(#5/2/2025#, CDate(P(frame.Element("cells"), "12")))
        Assert.Equal({#5/19/2025#, #5/23/2025#}, Line(result, "12").Elements("symbol").Select(AddressOf DateOf))
        Dim gone As List(Of String) = Line(result, "8").Elements("symbol").Select(Function(s) P(s, "symboltype")).Distinct().ToList()
        Dim obsolete As XElement = result.Root.Elements("table").Single(Function(t) CStr(t.Attribute("name")) = "toolboxsymbol").
            Elements("item").Single(Function(i) CStr(i.Attribute("id")) = gone.Single())
        Assert.Equal("59", P(obsolete, "type"))
        Assert.Contains("For Microsoft Project UniqueID: 5 (Frame)", text)
        Assert.Contains("Finish Date change  Old date: " & Format(#4/25/2025#, "Short Date") & " New date: " & Format(#5/2/2025#, "Short Date"), text)
        Assert.Contains("UID: 5 Old:  60% New:  80%", text)
        Assert.Contains("1 date(s) changed  1 Tasks appended", text)
        Assert.Contains("Row: 8 Symbol: 4 Tag: 8,finish,name,,,, not found.", text)
        Assert.Equal("1", Setting("refreshappendtasks"))
    End Sub

    <Fact>
    Public Sub RefreshesEachLineFromItsOwnProjectByNickname()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("refresh-multi.xml", folder)
        SetRefreshList(schedule, "alpha", DataFile("refresh-plan-changed.xml", folder), "beta", DataFile("plan.xml", folder))
        Dim program As Process = StartRefreshMulti(schedule)
        Try
            Window(Options)
            Click("Refresh percent complete")
            RefreshAndReport(program)
        Finally
            [Stop](program)
        End Try
        Dim result As XDocument = Driver.Schedule(schedule)
        Dim alpha As XElement = Line(result, "5,alpha"), beta As XElement = Line(result, "5,beta")
        Assert.Equal(#5/2/2025#, DateOf(Symbol(alpha, "5,finish,name,,,,alpha")))
        Assert.Equal("80", Percent(alpha))
        Assert.Equal(#4/25/2025#, DateOf(Symbol(beta, "5,finish,name,,,,beta")))
        Assert.Equal("60", Percent(beta))
    End Sub

    <Fact>
    Public Sub AMissingFileOfTheRefreshListIsReportedAndTheNextFileStillRefreshes()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("refresh-multi.xml", folder)
        Dim missing As String = Path.Combine(folder, "gone.xml")
        SetRefreshList(schedule, "alpha", missing, "beta", DataFile("plan.xml", folder))
        Dim program As Process = StartRefreshMulti(schedule)
        Try
            Window(Options)
            Click("refresh")
            Answer("CyvoVex")
            Report()
            Click("OK")
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Assert.Contains("File listed on refresh file list is missing: " & missing, File.ReadAllText(Path.Combine(Path.GetTempPath(), "chart-host.log")))
        Dim result As XDocument = Driver.Schedule(schedule)
        Assert.Equal(#4/11/2025#, DateOf(Symbol(Line(result, "5,alpha"), "5,finish,name,,,,alpha")))
        Assert.Equal(#4/25/2025#, DateOf(Symbol(Line(result, "5,beta"), "5,finish,name,,,,beta")))
    End Sub

    <Fact>
    Public Sub AScheduleWithoutTagsIsNotRefreshed()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("refresh-schedule.xml", folder)
        Dim doc As XDocument = XDocument.Load(schedule)
        doc.Descendants("tags").Remove()
        doc.Descendants("p").Where(Function(x) CStr(x.Attribute("k")) = "symboltag").Remove()
        doc.Save(schedule)
        Dim before As String = File.ReadAllText(schedule)
        Dim program As Process = StartRefresh(schedule, DataFile("refresh-plan-changed.xml", folder))
        Try
            Answer("Schedule")
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Assert.Equal(before, File.ReadAllText(schedule))
    End Sub

    <Fact>
    Public Sub SavedSettingsRefreshWithoutTheOptionsScreen()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("refresh-schedule.xml", folder)
        Dim program As Process = StartRefresh(schedule, DataFile("refresh-plan-changed.xml", folder), "usecurrentsettings=yes")
        Dim text As String
        Try
            Answer("Refresh Using this file?")
            text = Report()
            Click("OK")
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Dim frame As XElement = Line(Driver.Schedule(schedule), "5")
        Assert.Equal(#5/2/2025#, DateOf(Symbol(frame, "5,finish,name,,,,")))
        Assert.Equal("80", Percent(frame))
        Assert.Contains("1 date(s) changed", text)
    End Sub

    ' Cancel to the saved-settings prompt ends the run and the schedule stays as it was.
    <Fact>
    Public Sub SavedSettingsRefreshCancelledLeavesTheSchedule()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("refresh-schedule.xml", folder)
        Dim program As Process = StartRefresh(schedule, DataFile("refresh-plan-changed.xml", folder), "usecurrentsettings=yes")
        Try
            Answer("Refresh Using this file?", "Escape")
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Assert.Equal(#4/25/2025#, DateOf(Symbol(Line(Driver.Schedule(schedule), "5"), "5,finish,name,,,,")))
    End Sub

    ' A chart file that does not open is reported and the run ends.
    <Fact>
    Public Sub AChartFileThatDoesNotOpenIsReportedAndTheRunEnds()
        Dim folder As String = NewFolder()
        Dim program As Process = StartRefresh(Path.Combine(folder, "missing.xml"), DataFile("plan.xml", folder))
        Try
            Answer("Message from Project to Milestones Wizard")
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
    End Sub

    ' Only a change of date counts while times are ignored (the default); with the box cleared, a finish
    ' moved to another hour of the same day moves the symbol's hour.
    <Fact>
    Public Sub ATimeChangeCountsWhenTimesAreNotIgnored()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("refresh-schedule.xml", folder)
        Dim project As String = DataFile("plan.xml", folder)
        File.WriteAllText(project, File.ReadAllText(project).Replace("<Finish>2025-03-07T17:00:00</Finish><Duration>", "<Finish>2025-03-07T12:00:00</Finish><Duration>"))
        Dim program As Process = StartRefresh(schedule, project)
        Dim text As String
        Try
            Window(Options)
            Click("Ignore times (compare date only)")
            text = RefreshAndReport(program)
        Finally
            [Stop](program)
        End Try
        Dim survey As XElement = Symbol(Line(Driver.Schedule(schedule), "2"), "2,finish,name,,,,")
        Assert.Equal(#3/7/2025#, DateOf(survey))
        Assert.Equal("12", P(survey, "symbolhour"))
        Assert.Contains("1 date(s) changed", text)
    End Sub

    ' With "Update individual bars & symbols" the percent complete goes onto each symbol of the task's line,
    ' not onto the line.
    <Fact>
    Public Sub IndividualPercentCompleteGoesToTheSymbols()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("refresh-schedule.xml", folder)
        Dim program As Process = StartRefresh(schedule, DataFile("refresh-plan-changed.xml", folder))
        Try
            Window(Options)
            Click("Refresh percent complete")
            Click("Update individual bars && symbols")
            RefreshAndReport(program)
        Finally
            [Stop](program)
        End Try
        Dim frame As XElement = Line(Driver.Schedule(schedule), "5")
        Assert.All(frame.Elements("symbol"), Sub(s) Assert.Equal("80", P(s, "percent1override")))
        Assert.Equal("60", Percent(frame))
    End Sub
End Class
