' Linking Project tasks and symbols to a schedule, picking a Project Server project, the custom Project
' template, going back to the wizard, the check for Project, enterprise fields and an unknown job type.
Public Class LinkAndOtherJobsTests
    Private Const ProgramMessage As String = "Message from Project to Milestones Wizard"
    Private Const ChartMessage As String = "Schedule"

    ' Starts a job with Project running, link-plan.xml open and the tasks with these IDs selected.
    Private Shared Function StartWithProject(folder As String, selected As String, ParamArray settings As String()) As Process
        Environment.SetEnvironmentVariable("MSPROJECT_OPEN_FILES", DataFile("link-plan.xml", folder))
        Environment.SetEnvironmentVariable("MSPROJECT_SELECTED_TASKS", selected)
        Try
            Return Start(Path.Combine(folder, "chart.xml"), settings)
        Finally
            Environment.SetEnvironmentVariable("MSPROJECT_OPEN_FILES", Nothing)
            Environment.SetEnvironmentVariable("MSPROJECT_SELECTED_TASKS", Nothing)
        End Try
    End Function

    Private Shared Sub RunToEnd(program As Process, Optional steps As Action = Nothing)
        Try
            If steps IsNot Nothing Then steps()
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
    End Sub

    Private Shared Function Lines(file As String) As List(Of XElement)
        Return Driver.Schedule(file).Root.Elements("line").ToList()
    End Function

    ' A value of a <props>, <cells>, <tags> or <symbol> bag.
    Private Shared Function Value(bag As XElement, key As String) As String
        Return If(bag?.Elements("p").FirstOrDefault(Function(p) CStr(p.Attribute("k")) = key)?.Value, "")
    End Function

    ' Types a file name into the open dialog with this title (the dialog, not its button of the same name).
    Private Shared Sub TypeIntoDialog(title As String, text As String)
        Window(title)
        Dim dialog As String = Xdotool("search --onlyvisible --name ""^" & title & "$""").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).
            OrderByDescending(Function(w) CInt(System.Text.RegularExpressions.Regex.Match(Xdotool("getwindowgeometry " & w), "Geometry: (\d+)x").Groups(1).Value)).First()
        Xdotool("windowfocus " & dialog)
        Threading.Thread.Sleep(300)
        Driver.Type(text)
        Xdotool("key Return")
    End Sub

    <Fact>
    Public Sub CheckForProjectSavesThatProjectIsThere()
        RunToEnd(Start(Path.Combine(NewFolder(), "chart.xml"), "projectinterfacetype=checkforproject"))
        Assert.Equal("true", Setting("projectexists"))
    End Sub

    ' ---- linking the selected Project tasks as schedule lines ----

    <Fact>
    Public Sub LinkTaskRowInsertsTheSelectedTasksAsTaggedLinesWithBars()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("link-schedule.xml", folder)
        RunToEnd(StartWithProject(folder, "2,3", "projectinterfacetype=linktaskrow", "refreshmilestonesfilename=" & schedule, "milestonesrow=2",
                                  "iaddsymbology=1", "usestandardsymbology=1", "symbologytypeindex=5", "toolbox_row=2"))
        Dim found As List(Of XElement) = Lines(schedule)
        Assert.Equal({"Preparation", "Strip out", "New roof", "Roof works"}, found.Select(Function(l) Value(l.Element("cells"), "1")))
        Assert.Equal({"", "12", "15", ""}, found.Select(Function(l) Value(l.Element("tags"), "1")))
        Assert.Equal("03/13/2026", Value(found(2).Element("cells"), "2")) ' the column tagged "finish"
        ' Start and finish of each task, joined by a bar, tagged with the task's unique ID.
        Dim roof As List(Of XElement) = found(2).Elements("symbol").ToList()
        Assert.Equal({"02/16/2026", "03/13/2026"}, roof.Select(Function(s) Value(s, "date")))
        Assert.Equal({"15,start,,,,,none", "15,finish,,,,,none"}, roof.Select(Function(s) Value(s, "symboltag")))
        Assert.Equal("2", Value(roof(0), "horizontalconnection"))
    End Sub

    <Fact>
    Public Sub LinkTaskRowWithNoTaskSelectedSaysSoAndLeavesTheSchedule()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("link-schedule.xml", folder)
        RunToEnd(StartWithProject(folder, "none", "projectinterfacetype=linktaskrow", "refreshmilestonesfilename=" & schedule, "milestonesrow=2"),
                 Sub() Answer(ProgramMessage))
        Assert.Equal(2, Lines(schedule).Count)
    End Sub

    <Fact>
    Public Sub LinkTaskRowDialogLinksTheTaskToTheChosenLine()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("link-schedule.xml", folder)
        RunToEnd(StartWithProject(folder, "4", "projectinterfacetype=linktaskrowdialog", "refreshmilestonesfilename=" & schedule, "milestonesrow=1",
                                  "iaddsymbology=1", "usestandardsymbology=1", "symbologytypeindex=1"),
                 Sub()
                     Window("Link Project tasks")
                     Click("Link them to the Milestones row")
                     Click("ok")
                 End Sub)
        Dim found As List(Of XElement) = Lines(schedule)
        Assert.Equal(2, found.Count)
        Dim milestone As XElement = Assert.Single(found(0).Elements("symbol"))
        Assert.Equal("03/27/2026", Value(milestone, "date"))
        Assert.Equal("17,finish,,,,,none", Value(milestone, "symboltag"))
        ' A single task's row is retagged with its id and its columns take the task's values.
        Assert.Equal("17", Value(found(0).Element("tags"), "1"))
        Assert.Equal("Reopening", Value(found(0).Element("cells"), "1"))
        Assert.Equal("0", Setting("iinsertnewtasks"))
    End Sub

    ' ---- linking a schedule symbol to the active Project task ----

    <Fact>
    Public Sub LinkSymbolTagsTheSymbolAndTakesTheTasksDateAndName()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("link-schedule.xml", folder)
        RunToEnd(StartWithProject(folder, "3", "projectinterfacetype=linksymbol", "refreshmilestonesfilename=" & schedule, "milestonesrow=2",
                                  "milestonessymbol=1", "tagsymboltextandnotes=1", "startsymboltextline1=name", "startsymboltextline2=none",
                                  "startsymboltextline3=none", "startsymbolnote=none"))
        Dim symbol As XElement = Assert.Single(Lines(schedule)(1).Elements("symbol"))
        Assert.Equal("03/13/2026", Value(symbol, "date"))
        Assert.Equal("New roof", Value(symbol, "symboltext"))
        Assert.StartsWith("15,finish,name,", Value(symbol, "symboltag"))
    End Sub

    <Fact>
    Public Sub LinkSymbolDialogTagsTheSymbolWithTheTextChosenThere()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("link-schedule.xml", folder)
        RunToEnd(StartWithProject(folder, "2", "projectinterfacetype=linksymboldialog", "refreshmilestonesfilename=" & schedule, "milestonesrow=2",
                                  "milestonessymbol=1"),
                 Sub()
                     Window("Link a symbol")
                     Click("Tag the symbol with these text and note fields")
                     Click("ok")
                 End Sub)
        Dim symbol As XElement = Assert.Single(Lines(schedule)(1).Elements("symbol"))
        Assert.Equal("02/13/2026", Value(symbol, "date"))
        Assert.Equal("Strip out", Value(symbol, "symboltext"))
        Assert.Equal("1", Setting("tagsymboltextandnotes"))
    End Sub

    ' A keyed unique ID is only written into the symbol's tag: its date stays.
    <Fact>
    Public Sub LinkSymbolDialogWithAKeyedIDTagsTheSymbolWithIt()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("link-schedule.xml", folder)
        RunToEnd(StartWithProject(folder, "3", "projectinterfacetype=linksymboldialog", "refreshmilestonesfilename=" & schedule, "milestonesrow=2",
                                  "milestonessymbol=1", "iusekeyeduniqueid=1", "keyeduniqueid=K-77"),
                 Sub() Click("ok"))
        Dim symbol As XElement = Assert.Single(Lines(schedule)(1).Elements("symbol"))
        Assert.Equal("2/20/2026", Value(symbol, "date"))
        Assert.Equal("K-77,finish , , , , , none", Value(symbol, "symboltag"))
    End Sub

    ' The chart refuses a symbol the line lacks; the program logs it in the chart's log and ends, leaving
    ' the line as it was (it shows no message for this).
    <Fact>
    Public Sub LinkSymbolPastTheLinesSymbolsLogsItAndLeavesTheLineAsItWas()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("link-schedule.xml", folder)
        Dim log As String = Path.Combine(Path.GetTempPath(), "chart-host.log")
        Dim logged As Long = If(File.Exists(log), New FileInfo(log).Length, 0)
        RunToEnd(StartWithProject(folder, "3", "projectinterfacetype=linksymbol", "refreshmilestonesfilename=" & schedule, "milestonesrow=2",
                                  "milestonessymbol=3"))
        Assert.Contains("in function: linksymbols E3", File.ReadAllText(log).Substring(CInt(logged)))
        Dim symbol As XElement = Assert.Single(Lines(schedule)(1).Elements("symbol"))
        Assert.Equal("2/20/2026", Value(symbol, "date"))
        Assert.Equal("", Value(symbol, "symboltag"))
    End Sub

    ' ---- picking a project in Project's open dialog for a master schedule ----

    <Fact>
    Public Sub ProjectServerPickSavesTheProjectNameAndTellsTheSchedule()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("project-server-schedule.xml", folder)
        Dim plan As String = DataFile("plan.xml", folder)
        RunToEnd(Start(Path.Combine(folder, "chart.xml"), "projectinterfacetype=getmsprojectserverfile", "currentmilestonesfilename=" & schedule),
                 Sub() TypeIntoDialog("Open", plan))
        Assert.Equal("plan.xml", Setting("projectserverfilename"))
        Assert.Equal("1", Setting("projectserverfilenameselectok"))
        Assert.Equal("Fleet plan||||plan.xml||||", Value(Driver.Schedule(schedule).Root.Element("props"), "masterschedulelist"))
    End Sub

    <Fact>
    Public Sub ProjectServerPickWithoutItsScheduleSavesTheError()
        Dim folder As String = NewFolder()
        RunToEnd(Start(Path.Combine(folder, "chart.xml"), "projectinterfacetype=getmsprojectserverfile", "currentmilestonesfilename=" & Path.Combine(folder, "gone.xml")))
        Assert.StartsWith("errorgetprojectserverselection", Setting("projectserverfilename"))
        Assert.Equal("2", Setting("projectserverfilenameselectok"))
    End Sub

    ' ---- a chart on the custom Project template ----

    <Fact>
    Public Sub CustomProjectTemplateBuildsTheChartOnTheTemplate()
        Dim folder As String = NewFolder()
        Dim chart As String = Path.Combine(folder, "chart.xml")
        RunToEnd(Start(chart, "projectinterfacetype=msprojectcustom", "invokedfrom=msprojectcustom", "customprojecttemplate=" & DataFile("custom-project-template.xml", folder),
                       "msprojectfilename2=" & DataFile("link-plan.xml", folder), "whichmain=builtin", "minortypestring=basicgantt"),
                 Sub() Answer(ChartMessage)) ' Import Complete
        Assert.Equal("Depot programme", Value(Driver.Schedule(chart).Root.Element("props"), "title1"))
        Assert.Equal({"1", "12", "15", "17"}, Lines(chart).Select(Function(l) Value(l.Element("tags"), "1")))
    End Sub

    <Fact>
    Public Sub CustomProjectTemplateWithNoNameSaysItCannotLoadIt()
        Dim folder As String = NewFolder()
        Dim chart As String = Path.Combine(folder, "chart.xml")
        RunToEnd(Start(chart, "projectinterfacetype=msprojectcustom", "invokedfrom=msprojectcustom", "customprojecttemplate=",
                       "msprojectfilename2=" & DataFile("link-plan.xml", folder)),
                 Sub() Answer(ProgramMessage)) ' Unable to load a needed template
        Assert.False(File.Exists(chart))
    End Sub

    ' ---- back to the wizard, from the schedule ----

    ' buildppt: the wizard's chart types again (built-in templates chosen in an earlier run), whose
    ' Finish builds the chart from the project the settings name (at outline level 1: its summary task)
    ' and copies it to slides; started with no caller named, the run copies and ends.
    <Fact>
    Public Sub BuildFromTheScheduleShowsTheWizardsChartTypesAgainAndFinishCopiesTheChart()
        Dim folder As String = NewFolder()
        Dim chart As String = Path.Combine(folder, "chart.xml")
        Dim deck As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Presentation1.xml")
        File.Delete(deck)
        RunToEnd(Start(chart, "projectinterfacetype=buildppt", "invokedfrom=milestones", "minorstring=finishdates", "whichmain=builtin",
                       "msprojectfilename=" & DataFile("plan.xml", folder)),
                 Sub()
                     Window("Project to Milestones Wizard - Try a built-in template")
                     Window("Finish Dates")
                     Click("finish")
                     Answer("Schedule") ' Import Complete
                     Answer("Milestones Professional") ' Yes: a new presentation
                     Answer("Schedule") ' Copy to PowerPoint complete
                 End Sub)
        Assert.Equal("mpcwiz", Setting("invokedfrom"))
        Assert.Equal("Site build", Value(Lines(chart).Single().Element("cells"), "1"))
        Assert.NotEmpty(XDocument.Load(deck).Root.Elements("slide"))
        File.Delete(deck)
        RunToEnd(Start(Path.Combine(folder, "other.xml"), "projectinterfacetype=buildppt"),
                 Sub()
                     Answer("Milestones Professional")
                     Answer("Schedule")
                 End Sub)
        Assert.True(File.Exists(deck))
    End Sub

    ' ---- enterprise (project server) fields ----

    <Fact>
    Public Sub EnterpriseFieldsAreReadFromTheProjectAndOfferedOnTheMainWindow()
        Dim folder As String = NewFolder()
        RunToEnd(Start(Path.Combine(folder, "chart.xml"), "projectinterfacetype=build", "msprojectfilename=" & DataFile("enterprise-plan.xml", folder),
                       "selectionflag=Approved Flag"),
                 Sub()
                     Click("Built-in templates") ' keeps the flag chosen before, if the list still offers it
                     Window("Project to Milestones Wizard - Try a built-in template")
                     Click("cancel")
                 End Sub)
        Assert.Equal("Region,Approved Flag,Budget Cost,Budget Cost", Setting("enterprisefieldlist"))
        Assert.Equal("188776449,188776450,188776452,188776452", Setting("enterprisefieldconstants"))
        Assert.Equal("2", Setting("enterprisefieldscount"))
        Assert.Equal("1", Setting("ienterprisefieldsloaded"))
        Assert.Equal("Approved Flag", Setting("selectionflag"))
    End Sub

    <Fact>
    Public Sub ReloadReplacesEnterpriseFieldsSavedEarlier()
        Dim folder As String = NewFolder()
        RunToEnd(Start(Path.Combine(folder, "chart.xml"), "projectinterfacetype=build", "msprojectfilename=" & DataFile("enterprise-plan.xml", folder),
                       "ienterprisefieldsloaded=1", "enterprisefieldlist=Old Flag,Old Flag", "enterprisefieldconstants=188776460,188776460"),
                 Sub()
                     Click("Reload enterprise fields")
                     Click("OK")
                     Window("Built-in templates")
                     Click("cancel")
                     Answer(ChartMessage) ' Process Cancelled
                 End Sub)
        Assert.Equal("Region,Approved Flag,Budget Cost,Budget Cost", Setting("enterprisefieldlist"))
        Assert.Equal("188776449,188776450,188776452,188776452", Setting("enterprisefieldconstants"))
    End Sub

    ' ---- an unknown job type ----

    <Fact>
    Public Sub UnknownTypeKeepsANewScheduleOpenAndEnds()
        Dim chart As String = Path.Combine(NewFolder(), "chart.xml")
        RunToEnd(Start(chart, "projectinterfacetype=nosuchjob"))
        Assert.Equal("20", Value(Driver.Schedule(chart).Root.Element("props"), "columns"))
        Assert.Empty(Lines(chart))
    End Sub
End Class
