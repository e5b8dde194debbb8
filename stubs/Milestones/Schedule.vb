' Plain stand-in for the charting host these machines lack: its automation object, made by
' CreateObject("milestones") (the default of the setting automationname) or by GetObject on a schedule file.
' It keeps the schedule the code builds (task lines, cells, symbols, columns, toolbox, legend, titles,
' value sets, pages and settings) and writes it to a file, so that each job's result can be read.
' No scheduling engine and no renderer: pictures are blank images of the right size.
' Where the schedule is written (by KeepScheduleOpen):
'  - a schedule opened from a file (GetObject, loadfile, loadfilerc) goes back to that file, unless the
'    file lies in the host's template folder (setting sysfolder) or is a custom template (setting customtemplates);
'  - a new schedule (CreateObject, a template, LoadFileAsTemplate/LoadFileAsTemplateRC) goes to the file
'    named by the environment variable MILESTONES_SCHEDULE_FILE, else to chart-schedule.xml in the temp folder.
' This part: task lines, cells and symbols. Indices are as the callers use them: rows, columns and
' symbols count from 1, and a line's symbols are numbered in order (the one just added is the last).
Namespace ChartHost

    <Runtime.InteropServices.ProgId("milestones")>
    Public Class Schedule
        Private Data As New ScheduleData
        Private FileName As String

        ' Keys whose extra argument (setsymbolproperty's 5th, getsymbolproperty's 4th) numbers a text line
        ' or a connection; for any other key it is an option kept beside the value (set) or a default (get).
        Private Shared ReadOnly Numbered As String() = {"symboltext", "horizontalconnection", "horizontalconnectortype",
            "verticalconnectionlineindex", "verticalconnectionsymbolindex", "verticalconnectortype"}

        ' The line of a row, made (with the lines before it) when first written.
        Private Function Line(row As Integer) As TaskLine
            If row < 1 Then Throw New ArgumentOutOfRangeException(NameOf(row), row, "Rows count from 1")
            While Data.Lines.Count < row
                Data.Lines.Add(New TaskLine)
            End While
            Return Data.Lines(row - 1)
        End Function

        ' The line of a row for reading: an empty one when the row is past the last line.
        Private Function Peek(row As Integer) As TaskLine
            Return If(row >= 1 AndAlso row <= Data.Lines.Count, Data.Lines(row - 1), New TaskLine)
        End Function

        Private Function Symbol(row As Integer, sym As Integer) As Bag
            Dim l As TaskLine = Peek(row)
            If sym < 1 OrElse sym > l.Symbols.Count Then
                Throw New ArgumentOutOfRangeException(NameOf(sym), sym, "Line " & row & " has " & l.Symbols.Count & " symbols")
            End If
            Return l.Symbols(sym - 1)
        End Function

        Private Shared Function KeyOf(key As String, index As Object) As String
            Dim k As String = Trim(key).ToLowerInvariant()
            If index Is Nothing OrElse Not Numbered.Contains(k) OrElse CInt(index) = 1 Then Return k
            Return k & "|" & CInt(index)
        End Function

        Private Shared Function Text(value As Object) As String
            Return If(value Is Nothing, "", CStr(value))
        End Function

        ' A date as the code writes it (short date of the current culture, or a date value).
        Friend Shared Function ToDate(value As Object) As Date?
            If TypeOf value Is Date Then Return CDate(value)
            Dim d As Date, s As String = Text(value).Trim()
            If Date.TryParse(s, d) OrElse Date.TryParse(s, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        Friend Shared Function DateText(d As Date?) As String
            Return If(d.HasValue, d.Value.ToShortDateString(), "")
        End Function

        ' When a symbol stands: its date plus its hour and minute.
        Private Shared Function SymbolTime(s As Bag) As Date?
            Dim d As Date? = ToDate(s.Value("date"))
            If d Is Nothing Then Return Nothing
            Return d.Value.Date.AddHours(Val(s.Value("symbolhour"))).AddMinutes(Val(s.Value("symbolminute")))
        End Function

        Private Function Usage(s As Bag) As String
            Return LCase(gettoolboxsymbolproperty(CInt(Val(s.Value("symboltype"))), "usage"))
        End Function

        ' Renumbers the references to the symbols of a line (horizontal connections inside it and vertical
        ' connections from any line into it); newIndex gives 0 for a symbol that is gone.
        Private Sub RenumberSymbols(row As Integer, newIndex As Func(Of Integer, Integer))
            For r As Integer = 1 To Data.Lines.Count
                For Each s As Bag In Data.Lines(r - 1).Symbols
                    For Each k As String In s.Keys.ToList()
                        If r = row AndAlso k.StartsWith("horizontalconnection") AndAlso Not k.StartsWith("horizontalconnectortype") Then
                            If Val(s(k)) > 0 Then s(k) = CStr(newIndex(CInt(Val(s(k)))))
                        ElseIf k.StartsWith("verticalconnectionlineindex") AndAlso Val(s(k)) = row Then
                            Dim target As String = k.Replace("lineindex", "symbolindex")
                            If Val(s.Value(target)) > 0 Then s(target) = CStr(newIndex(CInt(Val(s(target)))))
                        End If
                    Next
                Next
            Next
        End Sub

        ' Renumbers the vertical connections' line references after lines are inserted or deleted.
        Private Sub RenumberLines(newIndex As Func(Of Integer, Integer))
            For Each l As TaskLine In Data.Lines
                For Each s As Bag In l.Symbols
                    For Each k As String In s.Keys.ToList()
                        If k.StartsWith("verticalconnectionlineindex") AndAlso Val(s(k)) > 0 Then s(k) = CStr(newIndex(CInt(Val(s(k)))))
                    Next
                Next
            Next
        End Sub

        ' ---- task lines and cells ----

        Public Sub putcell(row As Integer, col As Integer, text As String)
            Line(row).Cells(CStr(col)) = text
        End Sub

        Public Function getcelltext(row As Integer, col As Integer) As String
            Return Peek(row).Cells.Value(CStr(col))
        End Function

        Public Sub putcelltag(row As Integer, col As Integer, tag As String)
            Line(row).Tags(CStr(col)) = tag
        End Sub

        Public Function getcelltag(row As Integer, col As Integer) As String
            Return Peek(row).Tags.Value(CStr(col))
        End Function

        Public Function getnumberoflines() As Integer
            Return Data.Lines.Count
        End Function

        Public Function getlastusedline() As Integer
            For r As Integer = Data.Lines.Count To 1 Step -1
                If Data.Lines(r - 1).Used() Then Return r
            Next
            Return 0
        End Function

        Public Sub inserttaskline(row As Integer)
            If row > Data.Lines.Count Then
                Line(row)
                Return
            End If
            Data.Lines.Insert(Math.Max(row, 1) - 1, New TaskLine)
            RenumberLines(Function(r) If(r >= row, r + 1, r))
        End Sub

        Public Sub deletetaskline(row As Integer)
            If row < 1 OrElse row > Data.Lines.Count Then Return
            Data.Lines.RemoveAt(row - 1)
            RenumberLines(Function(r) If(r = row, 0, If(r > row, r - 1, r)))
        End Sub

        Public Sub DeleteAllTaskLines()
            Data.Lines.Clear()
        End Sub

        Public Sub setoutlinelevel(row As Integer, level As Integer)
            Line(row).Props("outlinelevel") = CStr(level)
        End Sub

        Public Function getoutlinelevel(row As Integer) As Integer
            Dim v As String = Peek(row).Props.Value("outlinelevel")
            Return If(v = "", 1, CInt(v))
        End Function

        Public Sub setpercentcomplete(row As Integer, percent As Double, Optional mode As Object = Nothing)
            Line(row).Props("percentcomplete") = CStr(percent)
            If mode IsNot Nothing Then Line(row).Props("percentcompletemode") = CStr(mode)
        End Sub

        Public Function getpercentcomplete(row As Integer) As Double
            Return Val(Peek(row).Props.Value("percentcomplete"))
        End Function

        Public Sub settasklinegrid(row As Integer, col As Integer, style As Object, color As Object)
            Line(row).Grid(CStr(col)) = Text(style) & "," & Text(color)
        End Sub

        Public Sub settasklineshade(row As Integer, kind As Object, color As Object)
            Line(row).Props("shade") = Text(color)
            Line(row).Props("shadekind") = Text(kind)
        End Sub

        Public Sub SetTasklineHyperlink(row As Integer, url As String)
            Line(row).Props("hyperlink") = url
        End Sub

        ' Lines below this outline level are shown rolled up into their summary lines.
        Public Sub RollUpTaskLines(level As Integer)
            Data.Props("rolluplevel") = CStr(level)
        End Sub

        Public Sub autosizerows(onOff As Integer)
            Data.Props("autosizerows") = CStr(onOff)
        End Sub

        ' Redraws one line: nothing to do without a renderer.
        Public Sub refreshtask(row As Integer)
        End Sub

        ' "count|row|column|row|column…" for the cells whose tag starts with the unique id ("uid" or "uid,nickname").
        Public Function FindUniqueIDInCell(uid As String) As String
            Dim found As New List(Of String)
            For r As Integer = 1 To Data.Lines.Count
                For Each kv In Data.Lines(r - 1).Tags
                    If TagId(kv.Value) = LCase(Trim(uid)) Then found.Add(r & "|" & kv.Key)
                Next
            Next
            Return String.Join("|", {CStr(found.Count)}.Concat(found))
        End Function

        Private Shared Function TagId(tag As String) As String
            Return LCase(Trim(Split(tag, ",")(0)))
        End Function

        ' ---- symbols ----

        ' (row, date, symbol type[, horizontal connector type, symbol it connects to, 3 options, hour, minute,
        ' text lines 1-3, tag]): appends a symbol to the line; it is then number getnumberofsymbolsinline(row).
        Public Sub AddSymbol(row As Integer, datestring As Object, symboltype As Integer, Optional connectortype As Object = Nothing,
                             Optional connectto As Object = Nothing, Optional option1 As Object = Nothing, Optional option2 As Object = Nothing,
                             Optional option3 As Object = Nothing, Optional hour As Object = Nothing, Optional minute As Object = Nothing,
                             Optional text1 As Object = Nothing, Optional text2 As Object = Nothing, Optional text3 As Object = Nothing,
                             Optional tag As Object = Nothing)
            Dim s As New Bag
            s("date") = If(TypeOf datestring Is Date, DateText(CDate(datestring)), Text(datestring))
            s("symboltype") = CStr(symboltype)
            Dim given As Object() = {connectortype, connectto, option1, option2, option3, hour, minute, text1, text2, text3, tag}
            Dim names As String() = {"horizontalconnectortype", "horizontalconnection", "option1", "option2", "option3",
                                     "symbolhour", "symbolminute", "symboltext", "symboltext|2", "symboltext|3", "symboltag"}
            For i As Integer = 0 To given.Length - 1
                If given(i) IsNot Nothing Then s(names(i)) = Text(given(i))
            Next
            Line(row).Symbols.Add(s)
        End Sub

        ' (row, start, start symbol type, connector type, symbol it connects to, finish symbol type, duration, unit):
        ' a bar from the start to the start plus the duration, as two connected symbols.
        Public Sub addtaskusingduration(row As Integer, startText As Object, startsymbol As Integer, connectortype As Integer,
                                        connectto As Integer, finishsymbol As Integer, duration As Double, unit As String)
            Dim start As Date = ToDate(startText).Value
            Dim finish As Date
            Select Case LCase(Trim(unit))
                Case "week", "weeks" : finish = start.AddDays(7 * duration)
                Case "month", "months" : finish = start.AddMonths(CInt(duration))
                Case "year", "years" : finish = start.AddYears(CInt(duration))
                Case "hour", "hours" : finish = start.AddHours(duration)
                Case "minute", "minutes" : finish = start.AddMinutes(duration)
                Case Else : finish = start.AddDays(duration)
            End Select
            Dim n As Integer = Peek(row).Symbols.Count
            AddSymbol(row, startText, startsymbol, connectortype, If(connectto > 0, connectto, n + 2))
            AddSymbol(row, DateText(finish), finishsymbol)
        End Sub

        Public Function getnumberofsymbolsinline(row As Integer) As Integer
            Return Peek(row).Symbols.Count
        End Function

        Public Sub setsymbolproperty(row As Integer, sym As Integer, key As String, value As Object, Optional index As Object = Nothing)
            Dim s As Bag = Symbol(row, sym), k As String = KeyOf(key, index)
            s(k) = If(TypeOf value Is Date, DateText(CDate(value)), Text(value))
            If index IsNot Nothing AndAlso Not Numbered.Contains(k.Split("|"c)(0)) Then s(k & "|option") = Text(index)
        End Sub

        Public Function getsymbolproperty(row As Integer, sym As Integer, key As String, Optional index As Object = Nothing) As String
            Dim s As Bag = Symbol(row, sym), k As String = KeyOf(key, index)
            If s.ContainsKey(k) Then Return s(k)
            If index IsNot Nothing AndAlso Not Numbered.Contains(k.Split("|"c)(0)) Then Return Text(index)
            Select Case k.Split("|"c)(0)
                Case "percent1override" : Return "-1" ' no override set
                Case "automationint", "horizontalconnection", "horizontalconnectortype", "verticalconnectionlineindex",
                     "verticalconnectionsymbolindex", "verticalconnectortype" : Return "0"
            End Select
            Return ""
        End Function

        Public Function GetSymbolPropertyStringWithValues(row As Integer, sym As Integer, key As String, index As Object) As String
            Return getsymbolproperty(row, sym, key, index)
        End Function

        Public Sub setsymbolhyperlink(row As Integer, sym As Integer, url As String)
            Symbol(row, sym)("hyperlink") = url
        End Sub

        Public Sub deletesymbol(row As Integer, sym As Integer)
            Symbol(row, sym)
            Peek(row).Symbols.RemoveAt(sym - 1)
            RenumberSymbols(row, Function(i) If(i = sym, 0, If(i > sym, i - 1, i)))
        End Sub

        ' Orders a line's symbols by date and time (row 0: every line); connections follow their symbols.
        Public Sub sortsymbols(row As Integer)
            If row = 0 Then
                For r As Integer = 1 To Data.Lines.Count
                    sortsymbols(r)
                Next
                Return
            End If
            Dim syms As List(Of Bag) = Peek(row).Symbols
            Dim order As List(Of Bag) = syms.OrderBy(Function(s) SymbolTime(s).HasValue = False).ThenBy(Function(s) SymbolTime(s)).ToList()
            Dim oldIndex As List(Of Bag) = syms.ToList()
            syms.Clear()
            syms.AddRange(order)
            RenumberSymbols(row, Function(i) If(i > oldIndex.Count, i, order.IndexOf(oldIndex(i - 1)) + 1))
        End Sub

        ' "count|row|symbol|row|symbol…" for the symbols whose tag starts with the unique id.
        Public Function finduniqueidinsymbol(uid As String) As String
            Dim found As New List(Of String)
            For r As Integer = 1 To Data.Lines.Count
                Dim syms As List(Of Bag) = Data.Lines(r - 1).Symbols
                For i As Integer = 1 To syms.Count
                    If TagId(syms(i - 1).Value("symboltag")) = LCase(Trim(uid)) Then found.Add(r & "|" & i)
                Next
            Next
            Return String.Join("|", {CStr(found.Count)}.Concat(found))
        End Function

        ' 1 when the symbol stands alone: no connection from it and none to it.
        Public Function ismilestone(row As Integer, sym As Integer) As Integer
            Dim s As Bag = Symbol(row, sym)
            If s.Keys.Any(Function(k) k.StartsWith("horizontalconnection") AndAlso Not k.StartsWith("horizontalconnectortype") AndAlso Val(s(k)) > 0) Then Return 0
            Dim others As List(Of Bag) = Peek(row).Symbols
            Return If(others.Any(Function(o) o.Keys.Any(Function(k) k.StartsWith("horizontalconnection") AndAlso
                Not k.StartsWith("horizontalconnectortype") AndAlso Val(o(k)) = sym)), 0, 1)
        End Function

        ' Removes the symbols whose toolbox symbol is used for status.
        Public Sub deleteallstatussymbols()
            For r As Integer = 1 To Data.Lines.Count
                Dim syms As List(Of Bag) = Data.Lines(r - 1).Symbols
                For i As Integer = syms.Count To 1 Step -1
                    If Usage(syms(i - 1)) = "status" Then deletesymbol(r, i)
                Next
            Next
        End Sub

        ' A line's dates: its earliest and latest symbol, either among the baseline symbols or the others.
        Private Function LineDate(row As Integer, baseline As Boolean, latest As Boolean) As String
            Dim times = From s In Peek(row).Symbols Where (Usage(s) = "baseline") = baseline AndAlso Usage(s) <> "status"
                        Let t = SymbolTime(s) Where t.HasValue Select t.Value
            If Not times.Any() Then Return ""
            Return DateText(If(latest, times.Max(), times.Min()))
        End Function

        Public Function gettaskstartdate(row As Integer) As String
            Return LineDate(row, False, False)
        End Function

        Public Function gettaskenddate(row As Integer) As String
            Return LineDate(row, False, True)
        End Function

        Public Function gettaskbaselinestartdate(row As Integer) As String
            Return LineDate(row, True, False)
        End Function

        Public Function gettaskbaselineenddate(row As Integer) As String
            Return LineDate(row, True, True)
        End Function
    End Class
End Namespace
