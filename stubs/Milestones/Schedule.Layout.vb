' Plain stand-in for the charting host these machines lack (see Schedule.vb).
' This part: columns, toolbox, legend, titles, value sets and data graphs, pages and dates, and the
' schedule's settings and lists. Values are kept as the code gives them and read back from there.
Namespace ChartHost

    Partial Public Class Schedule

        Private Sub Keep(name As String, ParamArray values As Object())
            Data.Props(name) = String.Join(",", values.Select(Function(v) Text(v)))
        End Sub

        Private Function Kept(name As String, Optional dflt As String = "") As String
            Dim v As String = Data.Props.Value(name)
            Return If(v = "", dflt, v)
        End Function

        ' ---- columns ----

        Public Sub setcolumnproperty(col As Integer, key As String, value As Object)
            Data.Item("column", col)(Trim(key)) = Text(value)
        End Sub

        Public Function getcolumnproperty(col As Integer, key As String) As String
            Dim k As String = LCase(Trim(key))
            If k = "doescolumnhavedata" Then
                Return If(Data.Lines.Any(Function(l) l.Cells.Value(CStr(col)) <> ""), "yes", "no")
            End If
            Select Case k
                Case "headingline1", "headingline2" : k = "column" & k
                Case "indentamount" : k = "indent"
            End Select
            Dim v As String = Data.Find("column", col).Value(k)
            If v <> "" Then Return v
            Select Case k
                Case "hidden", "indent" : Return "0"
                Case "width" : Return "1"
                Case "fontsize" : Return "10"
            End Select
            Return ""
        End Function

        Public Sub setcolumnwidth(col As Integer, width As Double)
            Data.Item("column", col)("width") = CStr(width)
        End Sub

        Public Sub setfontsize(col As Integer, size As Double)
            Data.Item("column", col)("fontsize") = CStr(size)
        End Sub

        Public Function getfontsize(col As Integer) As String
            Return getcolumnproperty(col, "fontsize")
        End Function

        Public Sub setfontstyle(col As Integer, style As Object, Optional size As Object = Nothing)
            Data.Item("column", col)("fontstyle") = Text(style)
            If size IsNot Nothing Then Data.Item("column", col)("fontsize") = Text(size)
        End Sub

        Public Sub setcalculationcolumnproperties(col As Integer, key As String, value As Object)
            Data.Item("calculationcolumn", col)(Trim(key)) = Text(value)
        End Sub

        Public Sub use20columns()
            Keep("columns", 20)
        End Sub

        ' ---- toolbox ----

        Public Sub settoolboxsymbolproperty(row As Integer, key As String, value As Object)
            Data.Item("toolboxsymbol", row)(Trim(key)) = Text(value)
        End Sub

        Public Function gettoolboxsymbolproperty(row As Integer, key As String) As String
            Dim v As String = Data.Find("toolboxsymbol", row).Value(Trim(key))
            If v <> "" Then Return v
            Select Case LCase(Trim(key))
                Case "usage" : Return "normal"
                Case "verticallevel" : Return "0"
            End Select
            Return ""
        End Function

        Public Sub settoolboxhorizontalconnectorproperty(row As Integer, key As String, value As Object)
            Data.Item("horizontalconnector", row)(Trim(key)) = Text(value)
        End Sub

        Public Sub SetToolboxVerticalConnectorProperty(row As Integer, key As String, value As Object)
            Data.Item("verticalconnector", row)(Trim(key)) = Text(value)
        End Sub

        Public Sub settoolboxproperty(key As String, value As Object)
            Data.Item("toolbox", 1)(Trim(key)) = Text(value)
        End Sub

        ' ---- legend and titles ----

        Public Sub setlegendheight(height As Double)
            Data.Item("legend", 1)("height") = CStr(height)
        End Sub

        Public Function getlegendproperty(legend As Integer, key As String) As String
            Return Data.Find("legend", legend).Value(Trim(key))
        End Function

        ' ("ClearLegend", 0, 0) empties the legend; (entry, left symbol, connector, right symbol) sets an
        ' entry's symbols; (key, value) sets a legend value.
        Public Sub setlegendproperty(what As Object, value As Object, Optional value2 As Object = Nothing, Optional value3 As Object = Nothing)
            If IsNumeric(what) Then
                SetLegendSymbology(CInt(what), value, value2, value3)
            ElseIf LCase(Trim(Text(what))) = "clearlegend" Then
                Data.Tables.Remove("legendentry")
            Else
                Data.Item("legend", 1)(Trim(Text(what))) = Text(value)
            End If
        End Sub

        Public Sub SetLegendSymbology(entry As Integer, symbol1 As Object, connector As Object, symbol2 As Object)
            Dim e As Bag = Data.Item("legendentry", entry)
            e("symbol1") = Text(symbol1) : e("connector") = Text(connector) : e("symbol2") = Text(symbol2)
        End Sub

        Public Sub setlegendtext(entry As Integer, legendtext As String)
            Data.Item("legendentry", entry)("text") = legendtext
        End Sub

        Public Sub settitle1(title As String)
            Data.Props("title1") = title
        End Sub

        Public Sub settitle2(title As String)
            Data.Props("title2") = title
        End Sub

        Public Sub settitle3(title As String)
            Data.Props("title3") = title
        End Sub

        Public Function gettitle1() As String
            Return Kept("title1")
        End Function

        Public Function gettitle2() As String
            Return Kept("title2")
        End Function

        Public Function gettitle3() As String
            Return Kept("title3")
        End Function

        Public Sub settitleproperty(key As String, value As Object)
            Data.Item("title", 1)(Trim(key)) = Text(value)
        End Sub

        ' ---- value sets and data graphs ----

        ' A value set by number or by name; a new name makes a new set (when writing).
        Private Function ValueSet(vs As Object, Optional make As Boolean = True) As String
            If IsNumeric(vs) Then Return CStr(CInt(vs))
            Dim sets As Dictionary(Of String, Bag) = Data.Rows("valueset")
            For Each kv In sets
                If String.Equals(kv.Value.Value("name"), Trim(Text(vs)), StringComparison.OrdinalIgnoreCase) Then Return kv.Key
            Next
            Dim id As String = CStr(If(sets.Count = 0, 0, sets.Keys.Max(Function(k) CInt(k))) + 1)
            If make Then Data.Item("valueset", id)("name") = Trim(Text(vs))
            Return id
        End Function

        Public Sub Setvaluesetname(vs As Integer, name As String)
            Data.Item("valueset", vs)("name") = name
        End Sub

        ' "Show" takes switches such as "GraphCumulativeOn"/"GraphCumulativeOff", kept one by one.
        Public Sub setvaluesetproperty(vs As Object, key As String, value As Object)
            Dim s As Bag = Data.Item("valueset", ValueSet(vs)), v As String = Trim(Text(value))
            If LCase(Trim(key)) = "show" AndAlso v.EndsWith("On", StringComparison.OrdinalIgnoreCase) Then
                s("show " & v.Substring(0, v.Length - 2)) = "on"
            ElseIf LCase(Trim(key)) = "show" AndAlso v.EndsWith("Off", StringComparison.OrdinalIgnoreCase) Then
                s("show " & v.Substring(0, v.Length - 3)) = "off"
            Else
                s(Trim(key)) = v
            End If
        End Sub

        Public Sub clearvalueset(vs As Object)
            Dim id As String = ValueSet(vs, False)
            Data.Find("valueset", id).Clear()
            Data.Find("valuesetvalues", id).Clear()
        End Sub

        Public Sub resetvaluesetdatesandvalues(vs As Object)
            Data.Find("valuesetvalues", ValueSet(vs, False)).Clear()
        End Sub

        Public Sub SetglobalValueSetValue(vs As Object, datestring As Object, value As Double)
            Data.Item("valuesetvalues", ValueSet(vs))(DateText(ToDate(datestring))) = CStr(value)
        End Sub

        Public Function getglobalvaluesetvalue(vs As Object, datestring As Object) As String
            Return Data.Find("valuesetvalues", ValueSet(vs, False)).Value(DateText(ToDate(datestring)))
        End Function

        Public Sub setvaluesetdatealignment(alignment As String)
            Data.Props("valuesetdatealignment") = alignment
        End Sub

        Public Function getvaluesetdatealignment() As String
            Return Kept("valuesetdatealignment", "weekly")
        End Function

        ' The end of the first week of the chart: the last day (before the misc WeekStartDay, 1 = Sunday)
        ' of the week holding the chart's start date.
        Public Function getfirstweeklyvaluesetdate() As String
            Dim start As Date = If(ToDate(getstartdate()), Today)
            Dim weekStart As Integer = CInt(Val(If(getmiscproperty("WeekStartDay") = "", "1", getmiscproperty("WeekStartDay"))))
            Dim weekEnd As DayOfWeek = CType((weekStart + 5) Mod 7, DayOfWeek)
            While start.DayOfWeek <> weekEnd
                start = start.AddDays(1)
            End While
            Return DateText(start)
        End Function

        Public Sub setdatagraphproperty(graph As Integer, key As String, value As Object)
            Data.Item("datagraph", graph)(Trim(key)) = Text(value)
        End Sub

        ' ---- pages and dates ----

        Public Sub setpagesize(width As Double, height As Double)
            Keep("pagewidth", width)
            Keep("pageheight", height)
        End Sub

        Public Function getpagewidth() As Double
            Return Val(Kept("pagewidth", "11"))
        End Function

        Public Function getpageheight() As Double
            Return Val(Kept("pageheight", "8.5"))
        End Function

        Public Sub setlinesperpage(lines As Integer)
            If lines > 0 Then Keep("linesperpage", lines)
        End Sub

        Public Function getlinesperpage() As Integer
            Return CInt(Kept("linesperpage", "30"))
        End Function

        Public Sub setcurrentpage(page As Integer)
            Keep("currentpage", Math.Max(1, page))
        End Sub

        Public Function getcurrentpage() As Integer
            Return CInt(Kept("currentpage", "1"))
        End Function

        Public Function getnumberofpages() As Integer
            Return Math.Max(1, CInt(Math.Ceiling(Data.Lines.Count / getlinesperpage())))
        End Function

        Public Function getpageoftaskline(row As Integer) As Integer
            Return Math.Max(row - 1, 0) \ getlinesperpage() + 1
        End Function

        ' Deletes the lines of the current page.
        Public Sub deletecurrentpage()
            Dim first As Integer = (getcurrentpage() - 1) * getlinesperpage() + 1
            For r As Integer = Math.Min(first + getlinesperpage() - 1, Data.Lines.Count) To first Step -1
                deletetaskline(r)
            Next
            Keep("currentpage", Math.Min(getcurrentpage(), getnumberofpages()))
        End Sub

        Public Sub SetDateHeading(level As Integer, kind As String, count As Object)
            Dim h As Bag = Data.Item("dateheading", level)
            h("type") = kind : h("count") = Text(count)
        End Sub

        Public Sub setstartandenddates(startdate As Object, enddate As Object)
            setstartdate(startdate)
            setenddate(enddate)
        End Sub

        Public Sub setstartdate(startdate As Object)
            Data.Props("startdate") = AsDate(startdate)
        End Sub

        Public Sub setenddate(enddate As Object)
            Data.Props("enddate") = AsDate(enddate)
        End Sub

        ' A date as a short date; text that is no date as it is.
        Private Shared Function AsDate(value As Object) As String
            Return If(ToDate(value).HasValue, DateText(ToDate(value)), Text(value))
        End Function

        ' The chart's date range: as set, else the range of its symbols, else (an empty schedule) its current date.
        Public Function getstartdate() As String
            Dim times = AllSymbolTimes()
            Return Kept("startdate", If(times.Any(), DateText(times.Min()), getcurrentdate()))
        End Function

        Public Function getenddate() As String
            Dim times = AllSymbolTimes()
            Return Kept("enddate", If(times.Any(), DateText(times.Max()), getcurrentdate()))
        End Function

        Private Function AllSymbolTimes() As List(Of Date)
            Return (From l In Data.Lines From s In l.Symbols Let t = SymbolTime(s) Where t.HasValue Select t.Value).ToList()
        End Function

        ' The chart's current (status) date; "reset" returns it to today's date.
        Public Sub setcurrentdate(datestring As Object)
            Data.Props("currentdate") = If(LCase(Trim(Text(datestring))) = "reset", "", AsDate(datestring))
        End Sub

        Public Function getcurrentdate() As String
            Return Kept("currentdate", DateText(Today))
        End Function

        Public Sub ResetPageDateOverrides()
            Data.Tables.Remove("pagedates")
        End Sub

        Public Sub SetWorkdayStartendTimes(start As Object, Optional middle As Object = Nothing, Optional finish As Object = Nothing)
            Keep("workdaytimes", start, middle, finish)
        End Sub

        ' ---- settings ----

        Public Sub setmiscproperty(key As String, value As Object)
            Data.Misc(Trim(key)) = Text(value)
        End Sub

        Public Function getmiscproperty(key As String) As String
            Dim v As String = Data.Misc.Value(Trim(key))
            If v = "" AndAlso LCase(Trim(key)) Like "work*day" Then Return "0"
            Return v
        End Function

        Public Sub SetShowLinks(onOff As String)
            Keep("showlinks", onOff)
            Data.Misc("TaskLinksVisible") = If(LCase(Trim(onOff)) = "on", "1", "0")
        End Sub

        Public Sub setsymbolfilltostatus(onOff As String)
            Keep("symbolfilltostatus", onOff)
        End Sub

        Public Sub setconnectorfilltostatus(onOff As String)
            Keep("connectorfilltostatus", onOff)
        End Sub

        Public Sub SetHideBaselineSummaryBar(onOff As String)
            Keep("hidebaselinesummarybar", onOff)
        End Sub

        Public Sub SetSummaryBarDisplay(display As Integer)
            Keep("summarybardisplay", display)
        End Sub

        Public Function getsummarybardisplay() As Integer
            Return CInt(Kept("summarybardisplay", "0"))
        End Function

        Public Sub setlogarithmicview(onOff As Integer)
            Keep("logarithmicview", onOff)
        End Sub

        Public Function GetLogarithmicView() As Integer
            Return CInt(Kept("logarithmicview", "0"))
        End Function

        Public Sub setglobalsymbolsize(size As Double)
            Keep("globalsymbolsize", size)
        End Sub

        Public Sub setautomationdependencymode(mode As Object)
            Keep("automationdependencymode", mode)
        End Sub

        Public Sub RemoveSymbolCommands(onOff As String)
            Keep("removesymbolcommands", onOff)
        End Sub

        Public Sub SetMaxAllocatedTask(count As Integer)
            Keep("maxallocatedtask", count)
        End Sub

        Public Sub SetInternetPublishingOptions(ParamArray options As Object())
            Keep("internetpublishingoptions", options)
        End Sub

        Public Sub SetLastUsedMPPFile(projectfile As String)
            Keep("lastusedmppfile", projectfile)
        End Sub

        Public Sub setschedulegridlinesandshades(ParamArray values As Object())
            Keep("gridlinesandshades", values)
        End Sub

        Public Sub setscheduleverticalgridlines(index As Integer, color As Object, width As Object, style As Object)
            Dim g As Bag = Data.Item("verticalgridline", index)
            g("color") = Text(color) : g("width") = Text(width) : g("style") = Text(style)
        End Sub

        Public Sub setbaselinesummarysymbols(startsymbol As Object, connector As Object, finishsymbol As Object)
            Keep("baselinesummarysymbols", startsymbol, connector, finishsymbol)
        End Sub

        Public Sub setsummarysymbols(startsymbol As Object, connector As Object, finishsymbol As Object)
            Keep("summarysymbols", startsymbol, connector, finishsymbol)
        End Sub

        Public Sub allcolorsarergb()
            Keep("colors", "rgb")
        End Sub

        Public Sub notooltips()
            Keep("tooltips", "off")
        End Sub

        Public Function GetmilestonesDateFormat() As Integer
            Return CInt(Val(getmiscproperty("DateFormat")))
        End Function

        ' The schedule's custom colours (white until one is stored).
        Public Function getMilestonesColor(index As Integer) As Integer
            Dim v As String = Data.Find("color", index).Value("color")
            Return If(v = "", &HFFFFFF, CInt(v))
        End Function

        ' A colour theme is the toolbox's colours, saved under a name.
        Public Sub SaveColorTheme(name As String)
            Dim theme As Bag = Data.Item("colortheme", name)
            theme.Clear()
            For Each table As String In {"toolboxsymbol", "horizontalconnector", "verticalconnector"}
                For Each row In Data.Rows(table)
                    For Each kv In row.Value.Where(Function(x) x.Key.ToLowerInvariant().Contains("color") OrElse x.Key.EndsWith("back", StringComparison.OrdinalIgnoreCase))
                        theme(table & "|" & row.Key & "|" & kv.Key) = kv.Value
                    Next
                Next
            Next
        End Sub

        ' Applies a saved theme: 1 if there is one by that name, else 0.
        Public Function applycolorthemeex(name As String, shading As Object, includetoolbox As Object, leaveoutgridlines As Object,
                                          Optional refreshnow As Object = Nothing) As Integer
            Keep("colortheme", name, shading, includetoolbox, leaveoutgridlines)
            If Not Data.Rows("colortheme").ContainsKey(name) Then Return 0
            If LCase(Text(includetoolbox)) = "true" Then
                For Each kv In Data.Item("colortheme", name)
                    Dim part As String() = kv.Key.Split("|"c)
                    Data.Item(part(0), part(1))(part(2)) = kv.Value
                Next
            End If
            Return 1
        End Function

        Public Function getcolorthemelist() As String
            Return String.Concat(Data.Rows("colortheme").Keys.Select(Function(k) k & "|"))
        End Function

        Public Function GetMSProjectTemplateDesc() As String
            Return Kept("msprojecttemplatedesc")
        End Function

        Public Function getresourcename() As String
            Return Kept("resourcename")
        End Function

        Public Function getstandardtemplatesfolder() As String
            Return HostPaths.Resolve(GetSetting("milestones", "cyvovex", "sysfolder", "") & "msp")
        End Function

        Public Function GetMyDocumentsFolder() As String
            Return Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        End Function

        Public Sub setscheduletag(tag As String)
            Keep("scheduletag", tag)
        End Sub

        Public Sub setexpandedscheduletag(tag As String)
            Data.Props("expandedscheduletag") = tag
        End Sub

        Public Function GetExpandedScheduleTag() As String
            Return Kept("expandedscheduletag")
        End Function

        ' "A||||B||||": the schedules of a master schedule.
        Public Function getmasterschedulelist() As String
            Return Kept("masterschedulelist")
        End Function

        ' The code has saved the chosen server schedule's name (setting projectserverfilename): it joins the list.
        Public Sub masterschedulenameisready()
            If GetSetting("milestones", "cyvovex", "projectserverfilenameselectok", "") = "1" Then
                Data.Props("masterschedulelist") = Kept("masterschedulelist") & GetSetting("milestones", "cyvovex", "projectserverfilename", "") & "||||"
            End If
        End Sub

        ' "<nickname>file||||<nickname2>file2||||": the project files this schedule is refreshed from.
        Public Function GetProjectRefreshList() As String
            Return Kept("refreshlist")
        End Function
    End Class
End Namespace
