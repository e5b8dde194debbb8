' The build job (projectinterfacetype=build) on its "design your own chart" and coded (swimlane) paths,
' driven as a user does over tests/data/plan.xml (Text1 holds the codes Civil, Admin and Services).
Public Class BuildWizardCodedTests

    ' edit, when given, rewrites the copy of plan.xml first.
    Private Function StartOnPlan(folder As String, Optional edit As Func(Of String, String) = Nothing) As Process
        Dim plan As String = DataFile("plan.xml", folder)
        If edit IsNot Nothing Then File.WriteAllText(plan, edit(File.ReadAllText(plan)))
        Return Start(Path.Combine(folder, "chart.xml"), "projectinterfacetype=build", "msprojectfilename=" & plan)
    End Function

    Private Sub Keys(keys As String)
        Xdotool("key --delay 150 " & keys)
        Threading.Thread.Sleep(500)
    End Sub

    ' Types slower than Driver.Type: the title and code boxes redraw the preview on every key.
    Private Sub Slowly(text As String)
        Xdotool("type --delay 150 """ & text & """")
        Threading.Thread.Sleep(800)
    End Sub

    ' Moves the drop-down list named by the text it first showed "downs" entries down. The
    ' symbology list starts with no entry chosen, so its first Down picks its first entry.
    Private Sub Pick(list As String, downs As Integer)
        Click(list)
        Keys("Escape")
        For i As Integer = 1 To downs
            Keys("Down")
        Next
        Threading.Thread.Sleep(2000)
    End Sub

    ' Presses Finish and answers the host's "Import Complete", then waits for the program to end.
    Private Sub Finish(program As Process, finishButton As String)
        Click(finishButton)
        Click("OK")
        WaitExit(program)
    End Sub

    ' The saved schedule's task lines that show a title in column 1.
    Private Function TitledLines(file As String) As List(Of XElement)
        Return Schedule(file).Root.Elements("line").Where(Function(l) Cell(l, 1).Trim() <> "").ToList()
    End Function

    Private Function Cell(line As XElement, column As Integer) As String
        Return If(line.Element("cells")?.Elements("p").FirstOrDefault(Function(p) CStr(p.Attribute("k")) = CStr(column))?.Value, "")
    End Function

    Private Function Prop(element As XElement, key As String) As String
        Return If(element?.Elements("p").FirstOrDefault(Function(p) String.Equals(CStr(p.Attribute("k")), key, StringComparison.OrdinalIgnoreCase))?.Value, "")
    End Function

    ' "date text" of each symbol of a line that carries a text.
    Private Function TextedSymbols(line As XElement) As String()
        Return line.Elements("symbol").Where(Function(s) Prop(s, "symboltext") <> "").Select(Function(s) Prop(s, "date") & " " & Prop(s, "symboltext")).ToArray()
    End Function

    Private Function Dates(line As XElement) As String()
        Return line.Elements("symbol").Select(Function(s) Prop(s, "date")).ToArray()
    End Function

    ' The program's settings as it left them (Mono keeps them in an XML file under HOME).
    Private Function SavedSetting(key As String) As String
        Dim file As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".mono/registry/CurrentUser/software/vb and vba program settings/milestones/cyvovex/values.xml")
        Dim value As XElement = XDocument.Load(file).Root.Elements("value").FirstOrDefault(Function(v) String.Equals(CStr(v.Attribute("name")), key, StringComparison.OrdinalIgnoreCase))
        Return If(value?.Value, "")
    End Function

    <Fact>
    Public Sub DesignYourOwnChartPutsTheChosenColumnsSymbolsTitleAndLegend()
        Dim folder As String = NewFolder()
        Dim chart As String = Path.Combine(folder, "chart.xml")
        Dim program As Process = StartOnPlan(folder)
        Try
            Click("Design your own chart")
            Window("Project to Milestones Wizard - Choose symbology")
            Pick("Gantt bars - current ", 2) ' current and baseline
            Click("next >>")
            Click("Show dependencies")
            Click("next >>")
            Window("Project to Milestones Wizard - Set up columns")
            Click("Name")
            Keys("Escape Tab")
            Slowly("Start")
            Keys("Tab Tab Tab Tab")
            Slowly("% Complete")
            Keys("Tab")
            Click("next >>")
            Window("Data graph 1")
            Click("next >>")
            Window("Data graph 2")
            Click("next >>")
            Click("Add Stoplight Column")
            Click("Project status field")
            Click("next >>")
            Click("Enter a new title")
            ClickAt("Enter a new title", 30, 35)
            Keys("ctrl+a")
            Slowly("Site build report")
            ' The preview is redrawn for each key of a title; the page is left once it has caught up.
            Threading.Thread.Sleep(5000)
            Click("next >>")
            Window("Project to Milestones Wizard - Add symbol text and notes")
            Click("next >>")
            Window("Project to Milestones Wizard - Set schedule size and rows")
            Click("next >>")
            Window("Project to Milestones Wizard - Apply a color theme")
            Finish(program, "finish")
        Finally
            [Stop](program)
        End Try

        Dim doc As XDocument = Schedule(chart)
        Dim lines As List(Of XElement) = TitledLines(chart)
        Assert.Equal({"Site build", "Survey", "Permits approved", "Foundations", "Frame", "Frame inspected", "Electrical", "Plumbing", "Fit-out", "Handover", "Snagging"}, lines.Select(Function(l) Cell(l, 1)).ToArray())
        ' Start on the left, % complete and the status stoplight on the right.
        Dim columns As IEnumerable(Of XElement) = doc.Root.Elements("table").First(Function(t) CStr(t.Attribute("name")) = "column").Elements("item")
        Assert.Equal("start", Prop(columns.First(Function(c) CStr(c.Attribute("id")) = "2"), "columntag"))
        Assert.Equal("%complete", Prop(columns.First(Function(c) CStr(c.Attribute("id")) = "11"), "columntag"))
        Assert.Equal("stoplight", Prop(columns.First(Function(c) CStr(c.Attribute("id")) = "12"), "columntag"))
        Dim frame As XElement = lines(4)
        Assert.Equal({"04/07/2025", "60"}, {Cell(frame, 2), Cell(frame, 11)})
        Assert.NotEqual("", Cell(frame, 12))
        ' Current bars at the task's dates and its baseline (04/03 to 04/22).
        Assert.Subset(New HashSet(Of String)(Dates(frame)), New HashSet(Of String)({"04/07/2025", "04/25/2025", "04/03/2025", "04/22/2025"}))
        Assert.Contains("03/14/2025", Dates(lines(2)))
        Assert.Equal("Site build report", Prop(doc.Root.Element("props"), "title1"))
        Assert.Equal("on", Prop(doc.Root.Element("props"), "showlinks"))
        Dim legend As XElement = doc.Root.Elements("table").First(Function(t) CStr(t.Attribute("name")) = "legend").Element("item")
        Assert.True(Val(Prop(legend, "height")) > 0, "no legend")
    End Sub

    <Fact>
    Public Sub CustomSymbologyPutsTheCustomisedSymbolsText()
        Dim folder As String = NewFolder()
        Dim chart As String = Path.Combine(folder, "chart.xml")
        Dim program As Process = StartOnPlan(folder)
        Try
            Click("Design your own chart")
            Window("Project to Milestones Wizard - Choose symbology")
            Pick("Gantt bars - current ", 5) ' custom symbology
            Click("Customize")
            Window("Project to Milestones Wizard - Design your own import symbology")
            ' Symbol 2 (the finish date) gets the task's name as its text.
            ClickAt("2", 4, 30)
            Window("Customize a symbol")
            Keys("Tab Tab ctrl+a")
            Slowly("Name")
            Click("OK")
            Window("Project to Milestones Wizard - Design your own import symbology")
            Click("OK")
            Window("Project to Milestones Wizard - Choose symbology")
            Finish(program, "finish")
        Finally
            [Stop](program)
        End Try

        Assert.Equal("none,Name,none,none,none,none,none", SavedSetting("CCSymText1String"))
        Dim lines As List(Of XElement) = TitledLines(chart)
        Assert.Equal(11, lines.Count)
        ' Only the finish symbols carry text; the start and baseline symbols are still drawn.
        Assert.Equal({"03/07/2025 Survey"}, TextedSymbols(lines(1)))
        Assert.Subset(New HashSet(Of String)(Dates(lines(1))), New HashSet(Of String)({"03/03/2025", "03/07/2025"}))
        Assert.Equal({"05/30/2025 Handover"}, TextedSymbols(lines(9)))
    End Sub

    <Fact>
    Public Sub CustomSymbology2AddsTheOptionalSymbolAtItsDateField()
        Dim folder As String = NewFolder()
        Dim chart As String = Path.Combine(folder, "chart.xml")
        Dim program As Process = StartOnPlan(folder)
        Try
            Click("Design your own chart")
            Window("Project to Milestones Wizard - Choose symbology")
            Pick("Gantt bars - current ", 6) ' custom symbology 2
            Click("Customize")
            Window("Customize symbology")
            ' Optional symbol 1: at the baseline finish, with the % complete as its text.
            ClickAt("Symbol 1", 120, 5)
            Keys("Escape")
            For i As Integer = 1 To 14
                Keys("Down")
            Next
            ClickAt("Symbol 1", 430, 5)
            Keys("Escape Down")
            Click("ok")
            Window("Project to Milestones Wizard - Choose symbology")
            Finish(program, "finish")
        Finally
            [Stop](program)
        End Try

        Dim lines As List(Of XElement) = TitledLines(chart)
        Dim frame As XElement = lines(4)
        Assert.Equal("Frame", Cell(frame, 1))
        ' The task's own bar, then symbol 19 at its baseline finish.
        Assert.Subset(New HashSet(Of String)(Dates(frame)), New HashSet(Of String)({"04/07/2025", "04/25/2025"}))
        Dim extra As XElement = frame.Elements("symbol").Single(Function(s) Prop(s, "symboltype") = "19")
        Assert.Equal({"04/22/2025", "60%"}, {Prop(extra, "date"), Prop(extra, "symboltext")})
    End Sub

    <Fact>
    Public Sub CodedChartPutsOneLinePerCodeWithItsTasks()
        Dim folder As String = NewFolder()
        Dim chart As String = Path.Combine(folder, "chart.xml")
        Dim program As Process = StartOnPlan(folder)
        Try
            Click("Coded (swimlane) charts")
            Window("Create a swimlane schedule")
            Pick("Birds on the Wire", 8) ' coded symbols with slips
            SetCodeNames()
            Click("NEXT >")
            Window("Project to Milestones Wizard - Coded Symbols with Slips")
            ClickAt("Column Heading", 13, 29)
            Keys("ctrl+a")
            Slowly("Discipline")
            Click("next  >>")
            Window("Project to Milestones Wizard - Set schedule size and rows")
            Click("next >>")
            Window("Project to Milestones Wizard - Apply a color theme")
            Finish(program, "finish")
        Finally
            [Stop](program)
        End Try

        Dim lines As List(Of XElement) = TitledLines(chart)
        Assert.Equal({"Civil works", "Administration", "Building services"}, lines.Select(Function(l) Cell(l, 1)).ToArray())
        Assert.Equal({"03/07/2025 Survey", "04/04/2025 Foundations", "04/25/2025 Frame", "05/29/2025 Snagging"}, TextedSymbols(lines(0)).OrderBy(Function(s) CDate(s.Substring(0, 10))).ToArray())
        Assert.Equal({"03/14/2025 Permits approved", "04/28/2025 Frame inspected", "05/30/2025 Handover"}, TextedSymbols(lines(1)).OrderBy(Function(s) CDate(s.Substring(0, 10))).ToArray())
        Assert.Equal({"05/09/2025 Electrical", "05/14/2025 Plumbing", "05/28/2025 Fit-out"}, TextedSymbols(lines(2)).OrderBy(Function(s) CDate(s.Substring(0, 10))).ToArray())
        Dim heading As XElement = Schedule(chart).Root.Elements("table").First(Function(t) CStr(t.Attribute("name")) = "column").Elements("item").First(Function(c) CStr(c.Attribute("id")) = "1")
        Assert.Equal("Discipline", Prop(heading, "columnheadingline1"))
    End Sub

    ' The rollup and Gantt types set their codes' names on the third code definitions screen.
    <Fact>
    Public Sub CodedGanttBarsTitleTheLinesWithTheCodeNamesSet()
        Dim chart As String = FinishOnTheCodedPage(2, setCodeNames:=True) ' coded Gantt bars
        Assert.Equal({"Civil works", "Administration", "Building services"}, TitledLines(chart).Select(Function(l) Cell(l, 1)).ToArray())
    End Sub

    ' Starts on plan.xml and opens the coded page; picks the type "downs" entries below Birds on the
    ' Wire (0: Birds on the Wire), sets the code names if asked and finishes there; the chart's file.
    Private Function FinishOnTheCodedPage(downs As Integer, Optional setCodeNames As Boolean = False, Optional edit As Func(Of String, String) = Nothing) As String
        Dim folder As String = NewFolder()
        Dim program As Process = StartOnPlan(folder, edit)
        Try
            Click("Coded (swimlane) charts")
            Window("Create a swimlane schedule")
            If downs > 0 Then Pick("Birds on the Wire", downs)
            If setCodeNames Then Me.SetCodeNames()
            Finish(program, "FINISH")
        Finally
            [Stop](program)
        End Try
        Return Path.Combine(folder, "chart.xml")
    End Function

    ' On the coded page: codes compared on up to 8 characters ("Services"), and the names of the three
    ' codes of plan.xml's Text1 set on their code definitions screen.
    Private Sub SetCodeNames()
        ClickAt("Field length", 23, 29)
        Keys("ctrl+a")
        Slowly("8")
        Keys("Tab")
        Click("Set Code Names and Colors")
        Dim codes As String() = {"Civil", "Admin", "Services"}, titles As String() = {"Civil works", "Administration", "Building services"}
        For i As Integer = 0 To 2 ' the screens' rows lie 26 or 27 pixels apart
            ClickAt("For this code:", 13, 28 + 53 * i \ 2)
            Slowly(codes(i))
            ClickAt("Use this title:", 7, 28 + 53 * i \ 2)
            Slowly(titles(i))
        Next
        Click("ok")
    End Sub

    ' The coded page's own first type, finished at once: the timeline groups by the chosen code field.
    <Fact>
    Public Sub BirdsOnTheWireGroupsTasksByTheCodeField()
        Dim chart As String = FinishOnTheCodedPage(0)
        Dim lines As List(Of XElement) = TitledLines(chart)
        Assert.Equal({"Civil", "Admin", "Services"}, lines.Select(Function(l) Cell(l, 1)).ToArray())
        Assert.Equal({"03/07/2025 Survey", "04/04/2025 Foundations", "04/25/2025 Frame", "05/29/2025 Snagging"}, TextedSymbols(lines(0)))
        Assert.Equal({"05/09/2025 Electrical", "05/14/2025 Plumbing", "05/28/2025 Fit-out"}, TextedSymbols(lines(2)))
    End Sub

    ' A line's span ends at its latest finish, even when a later task of the list finishes a year
    ' earlier (its date is the greater text).
    <Fact>
    Public Sub BirdsOnTheWireEndsEachLineAtItsLatestFinish()
        Dim chart As String = FinishOnTheCodedPage(0, edit:=Function(plan) plan.Replace("<Start>2025-05-19T08:00:00</Start><Finish>2025-05-29T17:00:00</Finish>", "<Start>2024-12-16T08:00:00</Start><Finish>2024-12-20T17:00:00</Finish>"))
        Dim civil As XElement = TitledLines(chart)(0)
        Assert.Equal("04/25/2025", Prop(civil.Elements("symbol").Single(Function(s) Prop(s, "symboltype") = "10"), "date"))
    End Sub

    ' A code with more tasks than a line holds (20) goes on to a new line, where each symbol keeps
    ' its own task's text.
    <Fact>
    Public Sub BirdsOnTheWireWrapsALongLineWithEachTasksText()
        Dim chart As String = FinishOnTheCodedPage(0, edit:=Function(plan)
                                                                 Dim survey As String = plan.Split({vbLf}, StringSplitOptions.None).Single(Function(l) l.Contains("<Name>Survey</Name>"))
                                                                 Return plan.Replace("</Tasks>", String.Concat(Enumerable.Range(1, 18).Select(Function(k) survey.Replace("<UID>2</UID><ID>2</ID><Name>Survey</Name>", "<UID>" & (11 + k) & "</UID><ID>" & (11 + k) & "</ID><Name>Extra " & k & "</Name>") & vbLf)) & "</Tasks>")
                                                             End Function)
        Dim wrapped As XElement = Schedule(chart).Root.Elements("line").Single(Function(l) l.Elements("symbol").Any(Function(s) Prop(s, "symboltag").Trim() = "29,finish"))
        Assert.Equal({"03/07/2025 Extra 17", "03/07/2025 Extra 18"}, TextedSymbols(wrapped))
    End Sub

    ' Without code definitions each code (its first 4 characters) opens a line; the project summary,
    ' which has no code, opens none.
    <Fact>
    Public Sub CodedFinishDatesGiveTasksWithoutACodeNoLine()
        Dim chart As String = FinishOnTheCodedPage(1) ' coded finish dates
        Dim lines As List(Of XElement) = Schedule(chart).Root.Elements("line").Where(Function(l) l.Elements("symbol").Any()).ToList()
        Assert.Equal({"civi", "admi", "serv"}, lines.Select(Function(l) Cell(l, 1)).ToArray())
        Assert.Equal({"03/14/2025 Permits approved", "04/28/2025 Frame inspected", "05/30/2025 Handover"}, TextedSymbols(lines(1)))
    End Sub

    ' Named code sets: saved under their name, retrieved over cleared codes, deleted from the list.
    <Fact>
    Public Sub CodeSetsAreSavedRetrievedAndDeleted()
        Dim folder As String = NewFolder()
        Dim program As Process = StartOnPlan(folder)
        Try
            Click("Coded (swimlane) charts")
            Click("Set Code Names and Colors")
            Window("Set up swimlane codes")
            ClickAt("For this code:", 13, 28)
            Slowly("Civil")
            Keys("Tab")
            Slowly("Admin")
            ClickAt("Use this title:", 7, 28)
            Slowly("Civil works")
            Click("Set 1")
            Keys("ctrl+a")
            Slowly("Site codes")
            Click("SAVE")
            Click("Yes")
            Click("clear")
            Click("Yes")
            Click("RETRIEVE")
            Click("Yes")
            Click("DELETE")
            Click("Yes")
            Click("ok")
            Click("CANCEL")
            WaitExit(program)
        Finally
            [Stop](program)
        End Try

        Assert.StartsWith("Civil,Admin,,", SavedSetting("Site codes"))
        Assert.Equal({"Civil", "Admin", "Civil works"}, {SavedSetting("codedcode1"), SavedSetting("codedcode2"), SavedSetting("codedtitle1")})
        Assert.DoesNotContain("Site codes", SavedSetting("codedsavedsets").Split(","c))
        Assert.Contains("Set 1", SavedSetting("codedsavedsets").Split(","c))
    End Sub

    <Fact>
    Public Sub CancelEndsWithoutAChart()
        Dim folder As String = NewFolder()
        Dim chart As String = Path.Combine(folder, "chart.xml")
        Dim program As Process = StartOnPlan(folder)
        Try
            Click("Design your own chart")
            Click("next >>")
            Window("Symbology options")
            Click("cancel")
            WaitExit(program)
        Finally
            [Stop](program)
        End Try

        Assert.True(Not File.Exists(chart) OrElse Not Schedule(chart).Root.Elements("line").Any(), "a chart was made")
    End Sub
End Class
