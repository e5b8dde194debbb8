' Building a chart from a Microsoft Project XML file through the charting host's XML reader
' (projectxml=yes), copying a chart to PowerPoint, and opening a presentation at a slide.
' data/xml-build-from-xer.xml is the XER converter's output for a hand-made XER file (project BRIDGE:
' two WBS groups, three activities, one a milestone); data/plan.xml is made by hand.
Public Class XmlAndPowerPointTests
    Private Const XmlPicker As String = "Open a Microsoft Project XML file"

    ' Where the PowerPoint stand-in keeps a new presentation (the Documents folder, $HOME under Mono).
    Private Shared ReadOnly NewDeck As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Presentation1.xml")

    ' Types the file's name into the host's XML file picker and opens it.
    Private Shared Sub PickXmlFile(file As String)
        Xdotool("windowfocus " & Window(XmlPicker))
        Type(file)
        Answer(XmlPicker)
    End Sub

    ' The task a chart line shows: the first text on its symbols.
    Private Shared Function LineName(line As XElement) As String
        Return line.Elements("symbol").Elements("p").Where(Function(p) CStr(p.Attribute("k")) = "symboltext" AndAlso p.Value <> "").Select(Function(p) p.Value).FirstOrDefault()
    End Function

    Private Shared Function Prop(chart As XDocument, key As String) As String
        Return chart.Root.Element("props").Elements("p").Single(Function(p) CStr(p.Attribute("k")) = key).Value
    End Function

    ' Each slide's pictures must fit the slide and stand in its middle.
    Private Shared Sub AssertPicturesFit(deck As XElement, slides As IEnumerable(Of XElement))
        Dim width As Double = CDbl(deck.Attribute("slideWidth")), height As Double = CDbl(deck.Attribute("slideHeight"))
        For Each picture In slides.Select(Function(s) s.Elements("picture").Single())
            Assert.Equal("0", CStr(picture.Attribute("linked")))
            Assert.NotEqual("", picture.Value)
            Assert.InRange(CDbl(picture.Attribute("width")), 1, width)
            Assert.InRange(CDbl(picture.Attribute("height")), 1, height)
            Assert.InRange(2 * CDbl(picture.Attribute("left")) + CDbl(picture.Attribute("width")), width - 2, width + 2)
        Next
    End Sub

    ' Builds a built-in chart (the first a new user sees, or the category's first) from the XER
    ' converter's output, picked in the host's XML file picker; the saved schedule.
    Private Shared Function BuildFromTheConvertedXer(Optional category As String = Nothing) As XDocument
        Dim folder As String = NewFolder()
        Dim chartFile As String = Path.Combine(folder, "chart.xml")
        Dim program As Process = Start(chartFile, "projectinterfacetype=build", "projectxml=yes")
        Try
            PickXmlFile(DataFile("xml-build-from-xer.xml", folder))
            Click("Built-in templates")
            If category IsNot Nothing Then Choose("Gantt", category)
            Click("finish")
            Answer("Schedule") ' Import Complete
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Return Schedule(chartFile)
    End Function

    <Fact>
    Public Sub AnXmlProjectTheConverterWroteBuildsAChartWithItsTasksOnTheLines()
        Dim chart As XDocument = BuildFromTheConvertedXer()
        Dim lines As XElement() = chart.Root.Elements("line").ToArray()
        Assert.Equal({"Design", "Survey site", "Design approved", "Build", "Pour footings"}, lines.Select(AddressOf LineName))
        Dim milestone As XElement = lines(2).Elements("symbol").Single(Function(s) s.Elements("p").Any(Function(p) CStr(p.Attribute("k")) = "symboltype" AndAlso p.Value = "7"))
        Assert.Equal(#2/16/2024#, Date.Parse(milestone.Elements("p").Single(Function(p) CStr(p.Attribute("k")) = "date").Value))
        ' The chart's date range takes in every task.
        Assert.True(Date.Parse(Prop(chart, "startdate")) <= #2/1/2024#)
        Assert.True(Date.Parse(Prop(chart, "enddate")) >= #3/22/2024#)
    End Sub

    ' Milestone / Finish Dates from an XML file: each task's line shows its name and its own finish.
    <Fact>
    Public Sub AnXmlProjectsFinishDatesChartPutsEachTasksSymbolOnItsOwnLine()
        Dim lines As XElement() = BuildFromTheConvertedXer("Milestone").Root.Elements("line").ToArray() ' Finish Dates
        Assert.Equal({"Design 2/16/2024", "Survey site 2/9/2024", "Design approved 2/16/2024", "Build 3/22/2024", "Pour footings 3/22/2024"},
                     lines.Select(Function(l) l.Element("cells").Elements("p").First(Function(p) CStr(p.Attribute("k")) = "1").Value & " " &
                                              l.Elements("symbol").Max(Function(s) Date.Parse(s.Elements("p").Single(Function(p) CStr(p.Attribute("k")) = "date").Value)).ToString("M/d/yyyy", Globalization.CultureInfo.InvariantCulture)))
    End Sub

    ' Builds a coded (swimlane) chart of the type "downs" entries below the coded page's first, Birds on
    ' the Wire, from plan.xml, rewritten by edit when given, picked in the host's XML file picker, with
    ' these key=value settings; the saved schedule.
    Private Shared Function BuildCodedFromThePlan(Optional downs As Integer = 0, Optional edit As Func(Of String, String) = Nothing, Optional settings As String() = Nothing) As XDocument
        Dim folder As String = NewFolder()
        Dim chartFile As String = Path.Combine(folder, "chart.xml")
        Dim plan As String = DataFile("plan.xml", folder)
        If edit IsNot Nothing Then File.WriteAllText(plan, edit(File.ReadAllText(plan)))
        Dim program As Process = Start(chartFile, {"projectinterfacetype=build", "projectxml=yes"}.Concat(If(settings, {})).ToArray())
        Try
            PickXmlFile(plan)
            Click("Coded (swimlane) charts")
            Window("Create a swimlane schedule")
            If downs > 0 Then
                Click("Birds on the Wire")
                Xdotool("key --delay 500 Escape" & String.Concat(Enumerable.Repeat(" Down", downs)))
                Threading.Thread.Sleep(2000)
            End If
            Click("FINISH")
            Answer("Schedule") ' Import Complete
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Return Schedule(chartFile)
    End Function

    ' Birds on the Wire from an XML file: a line for each code of Text1, with its tasks' symbols.
    <Fact>
    Public Sub AnXmlProjectsCodedChartPutsOneLinePerCodeWithItsTasks()
        Assert.Equal({"Civil Survey Foundations Frame Snagging", "Admin Permits approved Frame inspected Handover", "Services Electrical Plumbing Fit-out"},
                     BuildCodedFromThePlan().Root.Elements("line").Take(3).Select(Function(l) String.Join(" ", l.Descendants("p").Where(Function(p) {"1", "symboltext"}.Contains(CStr(p.Attribute("k"))) AndAlso p.Value <> "").Select(Function(p) p.Value))))
    End Sub

    ' Coded Outlined (the coded page's last type) from an XML file, every task with symbology (Number2) and toolbox row (Number3)
    ' 1: each task is drawn on its own line at its own finish.
    <Fact>
    Public Sub AnXmlProjectsCodedOutlinedChartDrawsEachTaskOnItsOwnLine()
        Dim chart As XDocument = BuildCodedFromThePlan(10, Function(plan) plan.
            Replace("</ExtendedAttributes>", "<ExtendedAttribute><FieldID>188743768</FieldID><FieldName>Number2</FieldName></ExtendedAttribute><ExtendedAttribute><FieldID>188743769</FieldID><FieldName>Number3</FieldName></ExtendedAttribute></ExtendedAttributes>").
            Replace("</Summary>", "</Summary><ExtendedAttribute><FieldID>188743768</FieldID><Value>1</Value></ExtendedAttribute><ExtendedAttribute><FieldID>188743769</FieldID><Value>1</Value></ExtendedAttribute>"))
        Assert.Equal({"Survey 03/07/2025", "Permits approved 03/14/2025", "Foundations 04/04/2025", "Frame 04/25/2025", "Frame inspected 04/28/2025", "Electrical 05/09/2025", "Plumbing 05/14/2025", "Fit-out 05/28/2025", "Handover 05/30/2025", "Snagging 05/29/2025"},
                     chart.Root.Elements("line").Where(Function(l) l.Elements("symbol").Any()).Select(Function(l) LineName(l) & " " & l.Element("symbol").Elements("p").Single(Function(p) CStr(p.Attribute("k")) = "date").Value))
    End Sub

    ' Coded Symbols and Bars 2 from an XML file, with a line for each of plan.xml's three codes: each
    ' task's finish is drawn on its code's line whatever the status field holds, and with a date
    ' status field a task's own percent complete marks it done.
    <Fact>
    Public Sub AnXmlProjectsCodedSymbolsAndBars2ChartMarksTheTasksThatAreDone()
        Dim codes As String() = {"codedcode1=Civil", "codedcode2=Admin", "codedcode3=Services", "comparecodelength=8"}
        For Each c In {(Status:="none", Lines:={"Survey, Foundations, Frame, Snagging", "Permits approved, Frame inspected, Handover", "Electrical, Plumbing, Fit-out"}),
                       (Status:="date1", Lines:={"Survey done, Foundations done, Frame, Snagging", "Permits approved done, Frame inspected, Handover", "Electrical, Plumbing, Fit-out"})}
            Assert.Equal(c.Lines, BuildCodedFromThePlan(9, settings:=codes.Concat({"codedsymbolsandbarsstatusfield=" & c.Status}).ToArray()).Root.Elements("line").Take(3).
                Select(Function(l) String.Join(", ", l.Elements("symbol").Select(Function(s) s.Elements("p").Single(Function(p) CStr(p.Attribute("k")) = "symboltext").Value & If(s.Elements("p").Any(Function(p) CStr(p.Attribute("k")) = "percent1override" AndAlso p.Value = "100"), " done", "")))))
        Next
    End Sub

    ' Coded Gantt Bars from an XML file, with only the tasks whose Flag1 is set (the Civil ones)
    ' chosen on the main window: only their code gets a line.
    <Fact>
    Public Sub AnXmlProjectsCodedChartTakesOnlyTheFlaggedTasks()
        Dim chart As XDocument = BuildCodedFromThePlan(2, Function(plan) plan.
            Replace("</ExtendedAttributes>", "<ExtendedAttribute><FieldID>188743752</FieldID><FieldName>Flag1</FieldName></ExtendedAttribute></ExtendedAttributes>").
            Replace("<Value>Civil</Value></ExtendedAttribute>", "<Value>Civil</Value></ExtendedAttribute><ExtendedAttribute><FieldID>188743752</FieldID><Value>1</Value></ExtendedAttribute>"), {"selectionflag=Flag1"})
        Assert.Equal({"Civi"}, chart.Root.Elements("line").Where(Function(l) l.Elements("symbol").Any()).Select(Function(l) l.Element("cells").Elements("p").First(Function(p) CStr(p.Attribute("k")) = "1").Value))
    End Sub

    <Fact>
    Public Sub CancellingTheXmlFilePickerEndsTheProgramWithoutAChart()
        Dim folder As String = NewFolder()
        Dim chartFile As String = Path.Combine(folder, "chart.xml")
        Dim program As Process = Start(chartFile, "projectinterfacetype=build", "projectxml=yes")
        Try
            Window(XmlPicker)
            Click("Cancel")
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Assert.False(File.Exists(chartFile))
    End Sub

    <Fact>
    Public Sub AnXmlProjectBuiltWithPowerPointGivesTheChartAndASlideForEachPage()
        Dim folder As String = NewFolder()
        Dim chartFile As String = Path.Combine(folder, "chart.xml")
        File.Delete(NewDeck)
        Dim program As Process = Start(chartFile, "projectinterfacetype=build", "projectxml=yes", "powerpoint=yes")
        Try
            PickXmlFile(DataFile("plan.xml", folder))
            Click("Built-in templates")
            Click("finish")
            Answer("Milestones Professional") ' Yes: a new presentation
            Answer("Schedule") ' Copy to PowerPoint complete
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Dim chart As XDocument = Schedule(chartFile)
        Dim lines As XElement() = chart.Root.Elements("line").ToArray()
        Assert.Equal({"Site build", "Survey", "Permits approved", "Foundations", "Frame", "Frame inspected", "Electrical", "Plumbing", "Fit-out", "Handover", "Snagging"},
                     lines.Select(AddressOf LineName))
        Dim pages As Integer = CInt(Math.Ceiling(lines.Length / CInt(Prop(chart, "linesperpage"))))
        Dim deck As XElement = XDocument.Load(NewDeck).Root
        Assert.Equal(pages, deck.Elements("slide").Count())
        AssertPicturesFit(deck, deck.Elements("slide"))
    End Sub

    <Fact>
    Public Sub ATwoPageScheduleCopiedToANewPresentationGivesTwoSlidesWithThePagesPictures()
        Dim folder As String = NewFolder()
        File.Delete(NewDeck)
        Dim program As Process = Start(Path.Combine(folder, "unused.xml"), "projectinterfacetype=copytopowerpointfrommilestones",
                                       "milestonesfilename=" & DataFile("copy-to-powerpoint-schedule.xml", folder))
        Try
            Answer("Milestones Professional") ' Yes: a new presentation
            Answer("Schedule") ' Copy to PowerPoint complete
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Dim deck As XElement = XDocument.Load(NewDeck).Root
        Dim slides As XElement() = deck.Elements("slide").ToArray()
        Assert.Equal(2, slides.Length)
        AssertPicturesFit(deck, slides)
        Assert.NotEqual(CStr(slides(0).Element("picture").Attribute("file")), CStr(slides(1).Element("picture").Attribute("file")))
    End Sub

    <Fact>
    Public Sub CopiedIntoAnOpenPresentationThePagesLandAfterTheSlideItShows()
        Dim folder As String = NewFolder()
        Dim deckFile As String = DataFile("powerpoint-deck.xml", folder) ' three slides, showing slide 2
        Environment.SetEnvironmentVariable("POWERPOINT_PRESENTATION", deckFile)
        Dim program As Process
        Try
            program = Start(Path.Combine(folder, "unused.xml"), "projectinterfacetype=copytopowerpointfrommilestones",
                            "milestonesfilename=" & DataFile("copy-to-powerpoint-schedule.xml", folder))
        Finally
            Environment.SetEnvironmentVariable("POWERPOINT_PRESENTATION", Nothing)
        End Try
        Try
            Window("Milestones Professional")
            Click("No") ' after the selected slide
            Answer("Schedule")
            WaitExit(program)
        Finally
            [Stop](program)
        End Try
        Dim deck As XElement = XDocument.Load(deckFile).Root
        Dim slides As XElement() = deck.Elements("slide").ToArray()
        Assert.Equal({"/decks/title.png", "/decks/plan.png", Nothing, Nothing, "/decks/questions.png"},
                     slides.Select(Function(s) If(CStr(s.Element("picture").Attribute("linked")) = "1", CStr(s.Element("picture").Attribute("file")), Nothing)))
        AssertPicturesFit(deck, slides.Skip(2).Take(2))
    End Sub

    <Fact>
    Public Sub OpenPowerPointShowsTheAskedSlideOfThePresentation()
        Dim folder As String = NewFolder()
        Dim deckFile As String = DataFile("powerpoint-deck.xml", folder) ' three slides, showing slide 2
        Dim program As Process = Start(Path.Combine(folder, "unused.xml"), "projectinterfacetype=openpowerpoint", "pptfile=" & deckFile, "pptpage=3")
        Try
            WaitExit(program, 60)
        Finally
            [Stop](program)
        End Try
        Dim deck As XElement = XDocument.Load(deckFile).Root
        Assert.Equal("3", CStr(deck.Attribute("shownSlide")))
        Assert.Equal(3, deck.Elements("slide").Count())
    End Sub

    <Fact>
    Public Sub ACopyFromAScheduleFileThatIsNotThereEndsWithTheProgramsMessage()
        Dim folder As String = NewFolder()
        File.Delete(NewDeck)
        Dim program As Process = Start(Path.Combine(folder, "unused.xml"), "projectinterfacetype=copytopowerpointfrommilestones",
                                       "milestonesfilename=" & Path.Combine(folder, "missing.xml"))
        Try
            Answer("Message from Milestones") ' Trouble creating connection to Milestones Object
            WaitExit(program, 60)
        Finally
            [Stop](program)
        End Try
        Assert.Equal(0, program.ExitCode)
        Assert.False(File.Exists(NewDeck))
    End Sub
End Class
