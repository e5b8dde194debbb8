' Jobs between a schedule and Microsoft Project: update a project from a tagged schedule
' (updateprojectfrommilestones), make projects from a schedule (export), fill a schedule column from
' the open project (populatecolumn).
Public Class ProjectUpdateTests
    Private Const Message As String = "Message from Project to Milestones Wizard"
    Private Shared ReadOnly Ns As XNamespace = "http://schemas.microsoft.com/project"
    Private Const Text2 As String = "188743734" ' its FieldID

    ' ---- update a project from a schedule ----

    <Fact>
    Public Sub UpdateWritesTheMovedSymbolsIntoTheProject()
        Dim project As String = Update("Text 2", "Start Date", notes:=True)
        Dim survey As XElement = Task(project, "Survey")
        Assert.Equal({"2025-03-05T00:00:00", "2025-03-12T00:00:00", "Survey starts late", "Surveyor booked"},
                     {Field(survey, "Start"), Field(survey, "Finish"), Field(survey, Text2), Field(survey, "Notes")})
        Dim inspected As XElement = Task(project, "Frame inspected")
        Assert.Equal({"2025-05-02T00:00:00", "2025-05-02T00:00:00", "Inspection", "Inspector moved it"},
                     {Field(inspected, "Start"), Field(inspected, "Finish"), Field(inspected, Text2), Field(inspected, "Notes")})
        Dim foundations As XElement = Task(project, "Foundations")
        Assert.Equal({"2025-03-17T08:00:00", "2025-04-04T17:00:00", Nothing}, {Field(foundations, "Start"), Field(foundations, "Finish"), Field(foundations, Text2)})
        Assert.Equal(11, Tasks(project).Count) ' the symbol tagged 99 matches no task and adds none
    End Sub

    ' Only symbols tagged with the chosen date give their text; symbol notes stay out unless asked for.
    ' The schedule is tagged by WBS, chosen under "Update Using:".
    <Fact>
    Public Sub UpdateTakesTextOnlyFromSymbolsTaggedWithTheChosenDate()
        Dim project As String = Update("Note", "Finish Date", notes:=False, byWbs:=True)
        Dim survey As XElement = Task(project, "Survey")
        Assert.Equal({"Survey done", Nothing, "2025-03-05T00:00:00"}, {Field(survey, "Notes"), Field(survey, Text2), Field(survey, "Start")})
        Dim inspected As XElement = Task(project, "Frame inspected")
        Assert.Equal({Nothing, "2025-05-02T00:00:00"}, {Field(inspected, "Notes"), Field(inspected, "Start")})
    End Sub

    ' Runs the update of a copy of plan.xml from update-schedule.xml (its tags by unique ID, or by WBS)
    ' as a user does; the saved project file.
    Private Function Update(fieldToUpdate As String, dateKind As String, notes As Boolean, Optional byWbs As Boolean = False) As String
        Dim folder As String = NewFolder()
        Dim project As String = DataFile("plan.xml", folder)
        Dim schedule As String = DataFile("update-schedule.xml", folder)
        If byWbs Then File.WriteAllText(schedule, File.ReadAllText(schedule).Replace(">2,", ">1.1,").Replace(">6,", ">1.5,"))
        Dim program As Process = Start(Path.Combine(folder, "chart.xml"), "projectinterfacetype=updateprojectfrommilestones",
                                       "exportmilestonesfilename=" & schedule, "exportupdateprojectfilename=" & project)
        Try
            If byWbs Then Choose("UniqueID", "WBS") : Xdotool("key Return") ' its list closed
            ClickAt("Project Field to Update:", 40, 35) ' the field's box lies under its label
            Type(fieldToUpdate)
            Click("Update Project field with symbol text from symbol tagged with " & dateKind)
            If notes Then Click("Update Project note field ")
            Click("UPDATE")
            AnswerMessage() ' save the project first
            Window("Refresh Report")
            Click("OK")
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Return project
    End Function

    <Fact>
    Public Sub UpdateAndExportSaySoAndEndWhenAFileIsMissing()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("update-schedule.xml", folder)
        Dim program As Process = Start(Path.Combine(folder, "chart.xml"), "projectinterfacetype=updateprojectfrommilestones",
                                       "exportmilestonesfilename=" & schedule, "exportupdateprojectfilename=" & Path.Combine(folder, "gone.xml"))
        Try
            Click("UPDATE")
            AnswerMessage(AnswerMessage()) ' save first; then: no such project
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        program = Start(Path.Combine(folder, "chart.xml"), "projectinterfacetype=export", "exportmilestonesfilename=" & Path.Combine(folder, "gone.xml"))
        Try
            AnswerMessage() ' no such schedule
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
    End Sub

    ' ---- export a schedule to new projects ----

    <Fact>
    Public Sub ExportMakesAProjectOfTheScheduleAndTagsItsSymbols()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("export-schedule.xml", folder)
        Dim project As String = Export(schedule, "Tag This Schedule for later Refresh", "Set % complete in Project").Single()
        Assert.Equal({"Office move", "Plan the move", "Lease signed", "Pack and move"}, Tasks(project).Select(Function(t) Trim(Field(t, "Name"))))
        Assert.Equal({"1", "1", "2", "2"}, Tasks(project).Select(Function(t) Field(t, "OutlineLevel")))
        Dim lease As XElement = Task(project, "Lease signed"), pack As XElement = Task(project, "Pack and move")
        Assert.Equal({"2025-03-20T00:00:00", "2025-03-20T00:00:00", "Ben"}, {Field(lease, "Start"), Field(lease, "Finish"), Field(lease, Text2)})
        Assert.Equal({"2025-03-24T00:00:00", "2025-04-18T00:00:00", "25"}, {Field(pack, "Start"), Field(pack, "Finish"), Field(pack, "PercentComplete")})
        Assert.Equal({"2025-03-17T00:00:00", "2025-04-11T00:00:00"}, {Field(pack.Element(Ns + "Baseline"), "Start"), Field(pack.Element(Ns + "Baseline"), "Finish")})
        Dim packId As String = Field(pack, "UID")
        Assert.Equal({packId & ",start,name", packId & ",finish,name", packId & ",baselinestart,name", packId & ",baselinefinish,name"},
                     Symbols(schedule, 3).Select(Function(s) SymbolValue(s, "symboltag")))
    End Sub

    <Fact>
    Public Sub ExportOfAMasterScheduleMakesAProjectOfEachSchedule()
        Dim folder As String = NewFolder()
        Dim siteA As String = DataFile("export-schedule.xml", folder), siteB As String = Path.Combine(folder, "site-b.xml")
        File.WriteAllText(siteB, File.ReadAllText(siteA).Replace("Office move", "Site B").Replace("Pack and move", "Fit out"))
        Dim master As String = Path.Combine(folder, "master.xml")
        File.WriteAllText(master, "<schedule><props><p k=""masterschedulelist"">" & siteA & "||||" & siteB & "||||</p></props>" &
                          "<line><cells><p k=""1"">A</p></cells></line><line><cells><p k=""1"">B</p></cells></line></schedule>")
        Dim projects As String() = Export(master, "This is a Milestones master schedule.  Generate multiple Project schedules.")
        Assert.Equal({"Office move|Plan the move|Lease signed|Pack and move", "Site B|Plan the move|Lease signed|Fit out"},
                     projects.Select(Function(p) String.Join("|", Tasks(p).Select(Function(t) Trim(Field(t, "Name"))))))
        Assert.Equal({"2025-03-24T00:00:00", "2025-04-18T00:00:00"}, {Field(Task(projects(1), "Fit out"), "Start"), Field(Task(projects(1), "Fit out"), "Finish")})
    End Sub

    ' Each row's symbols become tasks one level below it: a bar (two connected symbols) one task with the
    ' row's dates, baselines and percent complete; a lone symbol a milestone on its date.
    <Fact>
    Public Sub ExportPutsIndependentMilestonesOnTasksOfTheirOwn()
        Dim folder As String = NewFolder()
        Dim project As String = Export(DataFile("export-schedule.xml", folder), "Place all independent milestones on separate tasks in Project", "Set % complete in Project").Single()
        Dim made As List(Of XElement) = Tasks(project)
        Assert.Equal({"Office move|1", "Plan the move|1", "Plan the move|2", "Lease signed|2", "Task 2 - 1|3", "Pack and move|2", "Pack and move|3"},
                     made.Select(Function(t) Trim(Field(t, "Name")) & "|" & Field(t, "OutlineLevel")))
        Assert.Equal({"2025-03-03T00:00:00", "2025-03-14T00:00:00", "50"}, {Field(made(2), "Start"), Field(made(2), "Finish"), Field(made(2), "PercentComplete")})
        Assert.Equal({"2025-03-20T00:00:00", "2025-03-20T00:00:00", "1"}, {Field(made(4), "Start"), Field(made(4), "Finish"), Field(made(4), "Milestone")})
        Dim baseline As XElement = made(6).Element(Ns + "Baseline")
        Assert.Equal({"2025-03-24T00:00:00", "2025-04-18T00:00:00", "25", "2025-03-17T00:00:00", "2025-04-11T00:00:00"},
                     {Field(made(6), "Start"), Field(made(6), "Finish"), Field(made(6), "PercentComplete"), Field(baseline, "Start"), Field(baseline, "Finish")})
    End Sub

    ' Exports the schedule with these boxes ticked; the new projects' files (Project saves them in Documents).
    Private Function Export(schedule As String, ParamArray boxes As String()) As String()
        Dim documents As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Dim made As String() = {Path.Combine(documents, "Project1.xml"), Path.Combine(documents, "Project2.xml")}
        For Each f In made
            File.Delete(f)
        Next
        Dim program As Process = Start(Path.Combine(Path.GetDirectoryName(schedule), "chart.xml"), "projectinterfacetype=export", "exportmilestonesfilename=" & schedule)
        Try
            Window("create schedule")
            For Each box In boxes
                Click(box)
            Next
            Click("create schedule")
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Return made.Where(AddressOf File.Exists).ToArray()
    End Function

    ' ---- populate a schedule column from the open project ----

    <Fact>
    Public Sub PopulateFillsTheColumnFromTheTasksTheLinesName()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("populate-schedule.xml", folder)
        Environment.SetEnvironmentVariable("MSPROJECT_OPEN_FILES", DataFile("plan.xml", folder)) ' Project is running with it open
        Dim program As Process = Start(Path.Combine(folder, "chart.xml"), "projectinterfacetype=populatecolumn", "refreshmilestonesfilename=" & schedule,
                                       "populatecolumnnumber=3", "populatecolumntype=Text1")
        Environment.SetEnvironmentVariable("MSPROJECT_OPEN_FILES", Nothing)
        Try
            Click("finish")
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        ' Tagged 2, 3, 99 (no task), 7 in column 10 (used when column 3 has no tag), untagged.
        Assert.Equal({"Civil", "Admin", "", "Services", ""}, Driver.Schedule(schedule).Root.Elements("line").Select(Function(l) Cell(l, 3)))
    End Sub

    <Fact>
    Public Sub PopulateWithNoOpenProjectSaysSoAndEnds()
        Dim folder As String = NewFolder()
        Dim schedule As String = DataFile("populate-schedule.xml", folder)
        Dim program As Process = Start(Path.Combine(folder, "chart.xml"), "projectinterfacetype=populatecolumn", "refreshmilestonesfilename=" & schedule, "populatecolumnnumber=3")
        Try
            AnswerMessage()
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Assert.All(Driver.Schedule(schedule).Root.Elements("line"), Sub(l) Assert.Equal("", Cell(l, 3)))
    End Sub

    ' ---- helpers ----

    ' Answers the program's next message box (not the one answered before, which may still be closing).
    Private Shared Function AnswerMessage(Optional previous As String = Nothing) As String
        Dim until As Date = Now.AddSeconds(60)
        Dim box As String = Window(Message)
        While box = previous
            If Now > until Then Throw New TimeoutException("no new message")
            Threading.Thread.Sleep(300)
            box = Window(Message)
        End While
        Xdotool("windowfocus " & box & " key Return")
        Threading.Thread.Sleep(500)
        Return box
    End Function

    ' A saved project's tasks in order, without the project summary task.
    Private Shared Function Tasks(project As String) As List(Of XElement)
        Return XDocument.Load(project).Root.Element(Ns + "Tasks").Elements(Ns + "Task").Where(Function(t) Field(t, "OutlineLevel") <> "0").ToList()
    End Function

    Private Shared Function Task(project As String, name As String) As XElement
        Return Tasks(project).Single(Function(t) Field(t, "Name") = name)
    End Function

    ' A task's element, or its custom field by FieldID; Nothing when the file has none.
    Private Shared Function Field(task As XElement, name As String) As String
        If IsNumeric(name) Then Return task.Elements(Ns + "ExtendedAttribute").Where(Function(a) CStr(a.Element(Ns + "FieldID")) = name).Select(Function(a) CStr(a.Element(Ns + "Value"))).FirstOrDefault()
        Return CStr(task.Element(Ns + name))
    End Function

    Private Shared Function Cell(line As XElement, column As Integer) As String
        Return If(line.Element("cells")?.Elements("p").Where(Function(p) CStr(p.Attribute("k")) = CStr(column)).Select(Function(p) p.Value).FirstOrDefault(), "")
    End Function

    Private Shared Function Symbols(schedule As String, row As Integer) As IEnumerable(Of XElement)
        Return Driver.Schedule(schedule).Root.Elements("line")(row - 1).Elements("symbol")
    End Function

    Private Shared Function SymbolValue(symbol As XElement, key As String) As String
        Return symbol.Elements("p").Where(Function(p) CStr(p.Attribute("k")) = key).Select(Function(p) p.Value).FirstOrDefault()
    End Function
End Class
