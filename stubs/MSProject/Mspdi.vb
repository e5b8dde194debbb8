' Plain stand-in for Microsoft Project (the program is not on these machines): reading and writing a
' project as Microsoft Project XML (MSPDI, namespace http://schemas.microsoft.com/project), whatever
' the file's extension. Other stand-ins read project files through ReadProject.
' Tasks, resources and assignments keep their fields under the MSPDI element names. A baseline is a
' Baseline element with its Number (0 is the plain baseline, stored as BaselineStart, BaselineCost ...;
' 1-10 as Baseline1Start ...). Custom fields (Text1-30, Number1-20, Flag1-20, Date1-10, Start1-10,
' Finish1-10) are ExtendedAttribute elements: FieldID plus Value. A file's ExtendedAttributes
' definitions (FieldID, FieldName, Alias) name its FieldIDs; without them FieldIDs below apply.
' Definitions with FieldIDs in Project's range of enterprise task fields (EnterpriseFirst-EnterpriseLast)
' are a project server's enterprise custom fields, named by their Alias or FieldName.
' Durations and work are minutes in memory and PT#H#M#S in the file.
Public Module Mspdi
    Friend ReadOnly Ns As XNamespace = "http://schemas.microsoft.com/project"

    Friend ReadOnly ProjectElements As String() = Split("Name Title Subject Author Comments CreationDate StartDate FinishDate StatusDate CurrentDate MinutesPerDay MinutesPerWeek DaysPerMonth DurationFormat WorkFormat WeekStartDay DefaultTaskType")
    Friend ReadOnly TaskElements As String() = Split("Name CreateDate WBS Start Finish Duration Work ActualWork Cost ActualCost BCWS BCWP ACWP PercentComplete PercentWorkComplete PhysicalPercentComplete Milestone Critical Estimated ConstraintDate Deadline EarlyStart EarlyFinish LateStart LateFinish ActualStart ActualFinish Resume Stop SubprojectName HyperlinkAddress Notes")
    Friend ReadOnly ResourceElements As String() = Split("Name MaxUnits PeakUnits Work ActualWork Cost Overallocated")
    Friend ReadOnly AssignmentElements As String() = Split("Units PeakUnits Work ActualWork Cost Start Finish ActualStart ActualFinish PercentWorkComplete")
    Private ReadOnly BaselineElements As String() = Split("Start Finish Duration Work Cost")

    ' FieldIDs of the custom task fields: Text1-Text5 with the Start and Finish fields between them as
    ' Microsoft documents them, Date1-Date10 likewise; the others in blocks of their own.
    Friend ReadOnly FieldIDs As Dictionary(Of String, Integer) = MakeFieldIDs()
    Friend Const EnterpriseFirst As Integer = 188776448, EnterpriseLast As Integer = 188841983

    ' Every other task field that has a property gets a constant after these (FieldConstant).
    Private Const OtherFieldBase As Integer = 188760000
    Private ReadOnly OtherFields As String() = GetType(Task).GetProperties().
        Where(Function(p) p.GetIndexParameters().Length = 0 AndAlso Not FieldIDs.ContainsKey(p.Name)).
        Select(Function(p) p.Name).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()

    Private Function MakeFieldIDs() As Dictionary(Of String, Integer)
        Dim ids As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        For i = 1 To 30
            ids("Text" & i) = If(i <= 5, 188743731 + 3 * (i - 1), 188750000 + i)
        Next
        For i = 1 To 10
            ids("Start" & i) = If(i <= 5, 188743732 + 3 * (i - 1), 188750100 + i)
            ids("Finish" & i) = If(i <= 5, 188743733 + 3 * (i - 1), 188750200 + i)
            ids("Date" & i) = 188743944 + i
        Next
        For i = 1 To 20
            ids("Number" & i) = 188750300 + i
            ids("Flag" & i) = 188750400 + i
        Next
        Return ids
    End Function

    ''' <summary>Reads a Microsoft Project XML file into a project that is not open in any application.</summary>
    Public Function ReadProject(fileName As String) As Project
        Dim root As XElement = XDocument.Load(fileName).Root
        If root Is Nothing OrElse root.Name <> Ns + "Project" Then
            Throw New InvalidDataException(fileName & " is not a Microsoft Project XML file.")
        End If
        Dim p As New Project(IO.Path.GetFullPath(fileName))
        ReadFields(root, p.Values, ProjectElements)

        For Each x In root.Elements(Ns + "ExtendedAttributes").Elements(Ns + "ExtendedAttribute")
            Dim field As String = CustomField(CStr(x.Element(Ns + "FieldName")))
            Dim id As Integer? = CType(x.Element(Ns + "FieldID"), Integer?)
            If id >= EnterpriseFirst AndAlso id <= EnterpriseLast Then p.EnterpriseFields(id.Value) = If(CStr(x.Element(Ns + "Alias")), CStr(x.Element(Ns + "FieldName")))
            If field Is Nothing Then Continue For
            If id.HasValue Then p.CustomIDs(id.Value) = field
            Dim aliasName As String = CStr(x.Element(Ns + "Alias"))
            If Not String.IsNullOrWhiteSpace(aliasName) Then p.Aliases(Squeeze(aliasName)) = field
        Next

        Dim calendars = root.Elements(Ns + "Calendars").Elements(Ns + "Calendar").ToList()
        Dim calendar = calendars.FirstOrDefault(Function(c) CStr(c.Element(Ns + "UID")) = CStr(root.Element(Ns + "CalendarUID")))
        If calendar Is Nothing Then calendar = calendars.FirstOrDefault()
        If calendar IsNot Nothing Then
            p.CalendarName = If(CStr(calendar.Element(Ns + "Name")), p.CalendarName)
            For Each d In calendar.Elements(Ns + "WeekDays").Elements(Ns + "WeekDay")
                Dim dayType As Integer = If(CType(d.Element(Ns + "DayType"), Integer?), 0)
                If dayType >= 1 AndAlso dayType <= 7 Then p.WorkingDays(dayType - 1) = CStr(d.Element(Ns + "DayWorking")) = "1"
            Next
        End If

        For Each x In root.Elements(Ns + "Tasks").Elements(Ns + "Task")
            Dim id As Integer = If(CType(x.Element(Ns + "ID"), Integer?), p.Rows.Count + 1)
            If CStr(x.Element(Ns + "IsNull")) = "1" Then
                PlaceRow(p.Rows, id, Nothing)
                Continue For
            End If
            Dim t As New Task(p, If(CType(x.Element(Ns + "UID"), Integer?), 0))
            ReadFields(x, t.Values, TaskElements)
            t.Values("OutlineLevel") = If(CType(x.Element(Ns + "OutlineLevel"), Integer?), 1)
            ReadBaselines(x, t.Values, BaselineElements)
            For Each a In x.Elements(Ns + "ExtendedAttribute")
                Dim field As String = Nothing
                Dim fieldId As Integer = If(CType(a.Element(Ns + "FieldID"), Integer?), 0)
                If Not p.CustomIDs.TryGetValue(fieldId, field) Then field = FieldIDs.FirstOrDefault(Function(f) f.Value = fieldId).Key
                If field IsNot Nothing Then t.Values(field) = ParseValue(field, CStr(a.Element(Ns + "Value")))
            Next
            For Each l In x.Elements(Ns + "PredecessorLink")
                Dim pred As Integer? = CType(l.Element(Ns + "PredecessorUID"), Integer?)
                If pred.HasValue Then t.PredecessorUIDs.Add(pred.Value)
            Next
            If CInt(t.Values("OutlineLevel")) = 0 Then p.SummaryTask = t Else PlaceRow(p.Rows, id, t)
        Next

        For Each x In root.Elements(Ns + "Resources").Elements(Ns + "Resource")
            Dim id As Integer = If(CType(x.Element(Ns + "ID"), Integer?), p.ResourceRows.Count + 1)
            If id = 0 Then Continue For ' the placeholder for work nobody is assigned to
            Dim r As New Resource(p, If(CType(x.Element(Ns + "UID"), Integer?), 0))
            ReadFields(x, r.Values, ResourceElements)
            ReadBaselines(x, r.Values, BaselineElements)
            PlaceRow(p.ResourceRows, id, r)
        Next

        For Each x In root.Elements(Ns + "Assignments").Elements(Ns + "Assignment")
            Dim a As New Assignment(p, If(CType(x.Element(Ns + "TaskUID"), Integer?), -1), If(CType(x.Element(Ns + "ResourceUID"), Integer?), -1))
            ReadFields(x, a.Values, AssignmentElements)
            ReadBaselines(x, a.Values, BaselineElements)
            p.AssignmentList.Add(a)
        Next
        p.Changed = False
        Return p
    End Function

    ''' <summary>Writes a project as Microsoft Project XML.</summary>
    Public Sub WriteProject(project As Project, fileName As String)
        Dim p As Project = project
        Dim root As New XElement(Ns + "Project", FieldElements(p.Values, ProjectElements), New XElement(Ns + "CalendarUID", 1))

        Dim used = p.AllTasks().SelectMany(Function(t) t.Values.Keys).Where(Function(k) FieldIDs.ContainsKey(k)).
            Distinct(StringComparer.OrdinalIgnoreCase).OrderBy(Function(k) p.FieldIdOf(k)).ToList()
        If used.Count > 0 OrElse p.EnterpriseFields.Count > 0 Then
            root.Add(New XElement(Ns + "ExtendedAttributes", used.Select(Function(k) New XElement(Ns + "ExtendedAttribute",
                New XElement(Ns + "FieldID", p.FieldIdOf(k)), New XElement(Ns + "FieldName", CustomField(k)),
                p.Aliases.Where(Function(a) a.Value = CustomField(k)).Select(Function(a) New XElement(Ns + "Alias", a.Key)).FirstOrDefault())),
                p.EnterpriseFields.Select(Function(e) New XElement(Ns + "ExtendedAttribute", New XElement(Ns + "FieldID", e.Key), New XElement(Ns + "FieldName", e.Value)))))
        End If

        root.Add(New XElement(Ns + "Calendars", New XElement(Ns + "Calendar", New XElement(Ns + "UID", 1),
            New XElement(Ns + "Name", p.CalendarName), New XElement(Ns + "IsBaseCalendar", 1),
            New XElement(Ns + "WeekDays", Enumerable.Range(1, 7).Select(Function(d) New XElement(Ns + "WeekDay",
                New XElement(Ns + "DayType", d), New XElement(Ns + "DayWorking", If(p.WorkingDays(d - 1), 1, 0))))))))

        Dim nextUid As Integer = p.NextTaskUid()
        Dim tasks As New XElement(Ns + "Tasks", TaskElement(p, p.ProjectSummaryTask, 0))
        For i = 0 To p.Rows.Count - 1
            If p.Rows(i) Is Nothing Then
                tasks.Add(New XElement(Ns + "Task", New XElement(Ns + "UID", nextUid), New XElement(Ns + "ID", i + 1), New XElement(Ns + "IsNull", 1)))
                nextUid += 1
            Else
                tasks.Add(TaskElement(p, p.Rows(i), i + 1))
            End If
        Next
        root.Add(tasks)

        root.Add(New XElement(Ns + "Resources", p.ResourceRows.Select(Function(r, i) If(r Is Nothing, Nothing,
            New XElement(Ns + "Resource", New XElement(Ns + "UID", r.UniqueID), New XElement(Ns + "ID", i + 1),
                FieldElements(r.Values, ResourceElements), BaselineElementsOf(r.Values))))))
        root.Add(New XElement(Ns + "Assignments", p.AssignmentList.Select(Function(a, i) New XElement(Ns + "Assignment",
            New XElement(Ns + "UID", i + 1), New XElement(Ns + "TaskUID", a.TaskUID), New XElement(Ns + "ResourceUID", a.ResourceUID),
            FieldElements(a.Values, AssignmentElements), BaselineElementsOf(a.Values)))))

        Dim document As New XDocument(New XDeclaration("1.0", "UTF-8", "yes"), root)
        document.Save(fileName)
    End Sub

    Private Function TaskElement(p As Project, t As Task, id As Integer) As XElement
        Dim custom = t.Values.Keys.Where(Function(k) FieldIDs.ContainsKey(k)).OrderBy(Function(k) p.FieldIdOf(k))
        Return New XElement(Ns + "Task", New XElement(Ns + "UID", t.UniqueID), New XElement(Ns + "ID", id),
            FieldElements(t.Values, TaskElements),
            New XElement(Ns + "OutlineLevel", t.OutlineLevel), New XElement(Ns + "Summary", If(t.Summary, 1, 0)),
            If(t.Subproject = "", Nothing, New XElement(Ns + "IsSubproject", 1)),
            t.PredecessorUIDs.Select(Function(u) New XElement(Ns + "PredecessorLink", New XElement(Ns + "PredecessorUID", u), New XElement(Ns + "Type", 1))),
            custom.Select(Function(k) New XElement(Ns + "ExtendedAttribute", New XElement(Ns + "FieldID", p.FieldIdOf(k)), New XElement(Ns + "Value", FormatValue(k, t.Values(k))))),
            BaselineElementsOf(t.Values))
    End Function

    Private Sub ReadFields(x As XElement, values As Dictionary(Of String, Object), names As String())
        For Each name In names
            Dim e As XElement = x.Element(Ns + name)
            If e IsNot Nothing Then
                Dim v As Object = ParseValue(name, e.Value)
                If v IsNot Nothing Then values(name) = v
            End If
        Next
    End Sub

    Private Function FieldElements(values As Dictionary(Of String, Object), names As String()) As IEnumerable(Of XElement)
        Return names.Where(Function(n) values.ContainsKey(n)).Select(Function(n) New XElement(Ns + n, FormatValue(n, values(n))))
    End Function

    ' Baseline Number n: Start, Finish ... stored as Baseline[n]Start ...
    Private Sub ReadBaselines(x As XElement, values As Dictionary(Of String, Object), names As String())
        For Each b In x.Elements(Ns + "Baseline")
            Dim n As Integer = If(CType(b.Element(Ns + "Number"), Integer?), 0)
            For Each name In names
                Dim e As XElement = b.Element(Ns + name)
                If e IsNot Nothing Then
                    Dim v As Object = ParseValue(BaselineField(n, name), e.Value)
                    If v IsNot Nothing Then values(BaselineField(n, name)) = v
                End If
            Next
        Next
    End Sub

    Private Function BaselineElementsOf(values As Dictionary(Of String, Object)) As IEnumerable(Of XElement)
        Return Enumerable.Range(0, 11).Where(Function(n) BaselineElements.Any(Function(e) values.ContainsKey(BaselineField(n, e)))).
            Select(Function(n) New XElement(Ns + "Baseline", New XElement(Ns + "Number", n),
                BaselineElements.Where(Function(e) values.ContainsKey(BaselineField(n, e))).
                    Select(Function(e) New XElement(Ns + e, FormatValue(BaselineField(n, e), values(BaselineField(n, e)))))))
    End Function

    Friend Function BaselineField(number As Integer, name As String) As String
        Return "Baseline" & If(number = 0, "", CStr(number)) & name
    End Function

    ' D date, M minutes (duration, work), B flag, S text, N number.
    Friend Function KindOf(name As String) As Char
        Select Case True
            Case name Like "Baseline*Start", name Like "Baseline*Finish", name Like "Date#*", name Like "Start#*", name Like "Finish#*",
                 Array.IndexOf(Split("Start Finish ActualStart ActualFinish CreateDate ConstraintDate Deadline EarlyStart EarlyFinish LateStart LateFinish Resume Stop CreationDate StartDate FinishDate StatusDate CurrentDate"), name) >= 0
                Return "D"c
            Case name Like "Baseline*Work", name Like "Baseline*Duration", name = "Duration", name = "Work", name = "ActualWork"
                Return "M"c
            Case name Like "Flag#*", name = "Milestone", name = "Critical", name = "Estimated", name = "Overallocated"
                Return "B"c
            Case name Like "Text#*", Array.IndexOf(Split("Name WBS Notes HyperlinkAddress SubprojectName Title Subject Author Comments"), name) >= 0
                Return "S"c
            Case Else
                Return "N"c
        End Select
    End Function

    Friend Function ParseValue(name As String, text As String) As Object
        Dim kind As Char = KindOf(name)
        If kind = "S"c Then Return text
        text = Trim(text)
        Select Case kind
            Case "D"c
                Dim d As Date
                If Date.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Case "M"c
                Dim m As Match = Regex.Match(text, "^(-)?P(?:([\d.]+)D)?T?(?:([\d.]+)H)?(?:([\d.]+)M)?(?:([\d.]+)S)?$")
                If m.Success Then
                    Dim minutes As Double = Num(m.Groups(2).Value) * 1440 + Num(m.Groups(3).Value) * 60 + Num(m.Groups(4).Value) + Num(m.Groups(5).Value) / 60
                    Return If(m.Groups(1).Success, -minutes, minutes)
                End If
            Case "B"c
                Return text = "1" OrElse String.Equals(text, "true", StringComparison.OrdinalIgnoreCase)
            Case Else
                Dim n As Double
                If Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, n) Then Return n
        End Select
        Return Nothing
    End Function

    Friend Function FormatValue(name As String, value As Object) As String
        Select Case KindOf(name)
            Case "D"c
                Return CDate(value).ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture)
            Case "M"c
                Dim minutes As Double = Math.Abs(CDbl(value))
                Return If(CDbl(value) < 0, "-", "") & "PT" & Math.Floor(minutes / 60) & "H" & Math.Floor(minutes Mod 60) & "M" &
                    Math.Round((minutes - Math.Floor(minutes)) * 60).ToString(CultureInfo.InvariantCulture) & "S"
            Case "B"c
                Return If(CBool(value), "1", "0")
            Case "N"c
                Return CDbl(value).ToString("R", CultureInfo.InvariantCulture)
            Case Else
                Return CStr(value)
        End Select
    End Function

    Private Function Num(text As String) As Double
        Return If(text = "", 0, Double.Parse(text, CultureInfo.InvariantCulture))
    End Function

    Private Sub PlaceRow(Of T)(rows As List(Of T), id As Integer, item As T)
        While rows.Count < id - 1
            rows.Add(Nothing)
        End While
        If id >= 1 AndAlso id <= rows.Count AndAlso rows(id - 1) Is Nothing Then rows(id - 1) = item Else rows.Add(item)
    End Sub

    ' "Unique ID" -> "UniqueID": names as the user or Project's dialogs write them.
    Friend Function Squeeze(name As String) As String
        Return Replace(Trim(name), " ", "")
    End Function

    ' The custom field a name means (any case), or Nothing.
    Friend Function CustomField(name As String) As String
        If name Is Nothing Then Return Nothing
        Return FieldIDs.Keys.FirstOrDefault(Function(k) String.Equals(k, Squeeze(name), StringComparison.OrdinalIgnoreCase))
    End Function

    ' The task field a name means: an alias the project defines, a custom field, or a task property
    ' ("% Complete" for PercentComplete); Nothing for none.
    Friend Function TaskField(name As String, p As Project) As String
        Dim key As String = Squeeze(name)
        If p IsNot Nothing AndAlso p.Aliases.ContainsKey(key) Then Return p.Aliases(key)
        key = Replace(key, "%", "Percent")
        If CustomField(key) IsNot Nothing Then Return CustomField(key)
        Return OtherFields.FirstOrDefault(Function(f) String.Equals(f, key, StringComparison.OrdinalIgnoreCase))
    End Function

    Friend Function FieldConstant(field As String, p As Project) As Integer
        If FieldIDs.ContainsKey(field) Then Return If(p Is Nothing, FieldIDs(field), p.FieldIdOf(field))
        Return OtherFieldBase + Array.IndexOf(OtherFields, field)
    End Function

    Friend Function FieldOfConstant(constant As Integer, p As Project) As String
        If p IsNot Nothing AndAlso p.CustomIDs.ContainsKey(constant) Then Return p.CustomIDs(constant)
        If constant >= OtherFieldBase AndAlso constant < OtherFieldBase + OtherFields.Length Then Return OtherFields(constant - OtherFieldBase)
        Return FieldIDs.FirstOrDefault(Function(f) f.Value = constant).Key
    End Function
End Module
