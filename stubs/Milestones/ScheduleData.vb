' Plain stand-in for the charting host these machines lack: the schedule it keeps and its file format.
' A schedule file is XML of the whole schedule:
'   <schedule>
'     <props><p k="title1">…</p>…</props>          schedule-wide values (titles, page, dates, flags, lists)
'     <misc>…</misc>                                 setmiscproperty values
'     <table name="column"><item id="3"><p k="width">1</p></item></table>   columns, toolbox, legend, …
'     <line><props/><cells/><tags/><grid/><symbol><p k="date">…</p>…</symbol>…</line>   task lines in order
'   </schedule>
' Keys are compared without regard to case. An empty <schedule/> is a new, empty schedule.
Namespace ChartHost

    ' Named string values; a missing key reads as "".
    Friend Class Bag
        Inherits Dictionary(Of String, String)

        Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub

        Function Value(key As String) As String
            Dim v As String = Nothing
            Return If(TryGetValue(key, v), v, "")
        End Function

        Function ToXml(name As XName) As XElement
            If Count = 0 AndAlso name <> "symbol" AndAlso name <> "item" Then Return Nothing
            Return New XElement(name, Me.Select(Function(kv) New XElement("p", New XAttribute("k", kv.Key), kv.Value)))
        End Function

        Sub Fill(e As XElement)
            If e Is Nothing Then Return
            For Each p As XElement In e.Elements("p")
                Me(CStr(p.Attribute("k"))) = p.Value
            Next
        End Sub

        Shared Function FromXml(e As XElement) As Bag
            Dim b As New Bag
            b.Fill(e)
            Return b
        End Function
    End Class

    ' One task line: its own values, its cells and cell tags by column, its grid lines and its symbols in order.
    Friend Class TaskLine
        Friend ReadOnly Props As New Bag, Cells As New Bag, Tags As New Bag, Grid As New Bag
        Friend ReadOnly Symbols As New List(Of Bag)

        Function Used() As Boolean
            Return Symbols.Count > 0 OrElse Cells.Values.Any(Function(v) v <> "") OrElse Tags.Values.Any(Function(v) v <> "")
        End Function

        Function ToXml() As XElement
            Return New XElement("line", Props.ToXml("props"), Cells.ToXml("cells"), Tags.ToXml("tags"), Grid.ToXml("grid"),
                                Symbols.Select(Function(s) s.ToXml("symbol")))
        End Function

        Shared Function FromXml(e As XElement) As TaskLine
            Dim t As New TaskLine
            t.Props.Fill(e.Element("props")) : t.Cells.Fill(e.Element("cells"))
            t.Tags.Fill(e.Element("tags")) : t.Grid.Fill(e.Element("grid"))
            t.Symbols.AddRange(e.Elements("symbol").Select(AddressOf Bag.FromXml))
            Return t
        End Function
    End Class

    ' The whole schedule.
    Friend Class ScheduleData
        Friend ReadOnly Props As New Bag, Misc As New Bag
        Friend ReadOnly Tables As New Dictionary(Of String, Dictionary(Of String, Bag))(StringComparer.OrdinalIgnoreCase)
        Friend ReadOnly Lines As New List(Of TaskLine)

        ' The row of a table (column 3, toolbox symbol 5, legend entry 2, …), made when first used.
        Function Item(table As String, id As Object) As Bag
            Dim rows As Dictionary(Of String, Bag) = Nothing
            If Not Tables.TryGetValue(table, rows) Then
                rows = New Dictionary(Of String, Bag)(StringComparer.OrdinalIgnoreCase)
                Tables(table) = rows
            End If
            Dim key As String = CStr(id), b As Bag = Nothing
            If Not rows.TryGetValue(key, b) Then
                b = New Bag
                rows(key) = b
            End If
            Return b
        End Function

        ' The row of a table for reading: an empty one (not kept) when there is none.
        Function Find(table As String, id As Object) As Bag
            Dim b As Bag = Nothing
            Return If(Rows(table).TryGetValue(CStr(id), b), b, New Bag)
        End Function

        Function Rows(table As String) As Dictionary(Of String, Bag)
            Dim r As Dictionary(Of String, Bag) = Nothing
            Return If(Tables.TryGetValue(table, r), r, New Dictionary(Of String, Bag))
        End Function

        Sub Save(fileName As String)
            Dim dir As String = Path.GetDirectoryName(Path.GetFullPath(fileName))
            Directory.CreateDirectory(dir)
            Dim root As New XElement("schedule", Props.ToXml("props"), Misc.ToXml("misc"),
                Tables.Select(Function(t) New XElement("table", New XAttribute("name", t.Key),
                    t.Value.Select(Function(r) r.Value.ToXml("item").WithId(r.Key)))),
                Lines.Select(Function(l) l.ToXml()))
            root.Save(fileName)
        End Sub

        Shared Function Load(fileName As String) As ScheduleData
            Dim root As XElement = XDocument.Load(fileName).Root
            If root.Name <> "schedule" Then Throw New InvalidDataException(fileName & " is not a schedule file")
            Dim d As New ScheduleData
            d.Props.Fill(root.Element("props"))
            d.Misc.Fill(root.Element("misc"))
            For Each t As XElement In root.Elements("table")
                For Each r As XElement In t.Elements("item")
                    d.Item(CStr(t.Attribute("name")), CStr(r.Attribute("id"))).Fill(r)
                Next
            Next
            d.Lines.AddRange(root.Elements("line").Select(AddressOf TaskLine.FromXml))
            Return d
        End Function
    End Class

    Friend Module XmlId
        <Runtime.CompilerServices.Extension>
        Function WithId(e As XElement, id As String) As XElement
            e.Add(New XAttribute("id", id))
            Return e
        End Function
    End Module

    Friend Module HostPaths
        ' A path as the code writes it (Windows separators, any letter case) to the file that is there:
        ' backslashes become the system's separator and each part is matched without regard to case.
        Function Resolve(fileName As String) As String
            If String.IsNullOrWhiteSpace(fileName) Then Return fileName
            Dim p As String = fileName.Trim().Replace("\"c, Path.DirectorySeparatorChar)
            If File.Exists(p) OrElse Path.GetPathRoot(p) = "" Then Return p
            Dim found As String = Path.GetPathRoot(p)
            For Each part As String In p.Substring(found.Length).Split({Path.DirectorySeparatorChar}, StringSplitOptions.RemoveEmptyEntries)
                Dim nextPath As String = Path.Combine(found, part)
                If Not File.Exists(nextPath) AndAlso Not Directory.Exists(nextPath) AndAlso Directory.Exists(found) Then
                    nextPath = If(Directory.EnumerateFileSystemEntries(found).FirstOrDefault(
                        Function(x) String.Equals(Path.GetFileName(x), part, StringComparison.OrdinalIgnoreCase)), nextPath)
                End If
                found = nextPath
            Next
            Return found
        End Function

        ' The host's template folder (setting sysfolder): files loaded from there are templates, and so are
        ' the schedules the host lists as custom templates (setting customtemplates, "file|file|").
        Function IsTemplate(fileName As String) As Boolean
            Dim custom As String() = GetSetting("milestones", "cyvovex", "customtemplates", "").Split("|"c)
            If custom.Any(Function(c) c.Trim() <> "" AndAlso Path.GetFullPath(Resolve(c)) = Path.GetFullPath(fileName)) Then Return True
            Dim sys As String = GetSetting("milestones", "cyvovex", "sysfolder", "")
            If sys.Trim() = "" Then Return False
            Dim folder As String = Path.GetFullPath(Resolve(sys)).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            Return Path.GetFullPath(fileName).StartsWith(folder, StringComparison.OrdinalIgnoreCase)
        End Function

        ' Where a new schedule is written: the file named by MILESTONES_SCHEDULE_FILE, else a fixed temp file.
        Function NewScheduleFile() As String
            Dim named As String = Environment.GetEnvironmentVariable("MILESTONES_SCHEDULE_FILE")
            Return If(String.IsNullOrEmpty(named), Path.Combine(Path.GetTempPath(), "chart-schedule.xml"), named)
        End Function
    End Module
End Namespace
