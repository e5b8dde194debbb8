Option Strict Off
Option Explicit On

' Options every chart build applies before its rows are written: the wizard's display choices,
' the page layout, fonts and symbol sizes, the title, the columns and the stoplight column.
Partial Module MPCcyvovexmain

    Private Const ToolboxRows As Integer = 50

    ''' <summary>
    ''' The standard options of a build, from the wizard settings: task links, current-date and
    ''' status-date lines and fill to status (custom templates keep their own),
    ''' the status date as the chart's current date, headings for the template's task columns
    ''' (once per build, when the build asks for it; the wizard sets its columns in SetUpColumns)
    ''' and the page layout.
    ''' </summary>
    Public Sub StandardOpts2()
        MPCWizMain.FNname = "StandardOpts2"
        MPCWizFns.Logthis("1", "StandardOpts2")
        Try
            With objmilestones
                If WhichMain <> "customtemplate" Then
                    If ganttshowdependencies = 1 Then .SetShowLinks("on") Else .SetShowLinks("off")
                    .setmiscproperty("ShowCurrentDate", ganttshowcurrentdateline)
                    .setmiscproperty("ShowStatusDateLine", ganttshowstatusline)
                    .setsymbolfilltostatus("on")
                    .setconnectorfilltostatus("on")
                End If
                If Not bIsFileXML AndAlso SmarterIsDate(projectstatusdate) Then
                    SetTheCurrentDate(FormatTheDateStringShort(CDate(projectstatusdate)), objmilestones)
                End If
            End With
            If bsetupthecolumns And WhichMain <> "wizard" Then
                bsetupthecolumns = False
                Headtemplatecolumns()
            End If
            If WhichMain <> "customtemplate" And Not BUsingCustomConstructTemplate Then FormatTheSchedule()
        Catch ex As Exception
            Logerrormessage("E1", "StandardOpts2")
        End Try
    End Sub

    ' Columns a template (or the template case) tagged with a task field but left without a heading
    ' get the heading of that field; headings already there are kept.
    Private Sub Headtemplatecolumns()
        Dim col As Integer
        Dim columntag As String
        With objmilestones
            For col = 1 To 20
                columntag = FixedUpText(CStr(.getcolumnproperty(col, "columntag") & ""))
                Select Case columntag
                    Case "", "none", "leave", "special", "values", "stoplight"
                        Continue For
                End Select
                If Len(Trim(CStr(.getcolumnproperty(col, "HeadingLine1") & ""))) > 0 Then Continue For
                SetColumnProperties(columntag)
                .setcolumnproperty(col, "ColumnHeadingLine1", Heading1)
                .setcolumnproperty(col, "ColumnHeadingLine2", Heading2)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Lays the page out from the layout page of the wizard: paper size, lines per page, the
    ''' legend (hidden unless chosen; custom templates keep theirs) and the fonts and symbol sizes
    ''' that fit those rows.
    ''' </summary>
    Public Sub FormatTheSchedule()
        MPCWizMain.FNname = "FormatTheSchedule"
        MPCWizFns.Logthis("1", "FormatTheSchedule")
        Try
            With objmilestones
                If pagesizex >= 5 And pagesizey >= 5 Then .setpagesize(pagesizex, pagesizey)
                If LinesPerPage > 0 Then .setlinesperpage(LinesPerPage)
                If WhichMain <> "customtemplate" And iShowLegend = 0 Then .setlegendheight(0.0)
            End With
            Setfontandsymbolsizes()
        Catch ex As Exception
            Logerrormessage("E1", "FormatTheSchedule")
        End Try
    End Sub

    ''' <summary>
    ''' Sizes the column font, the symbol text font and the symbols to the height of one row: the
    ''' page height less title, date headings and legend, shared by the lines per page. For example
    ''' 8.5 in with 20 lines gives rows of 0.35 in, 11 pt text and symbols at 1.0.
    ''' </summary>
    Public Sub Setfontandsymbolsizes()
        Dim pageheight, usable, rowheight, symbolsize As Double
        Dim lines, fontsize As Integer
        MPCWizMain.FNname = "Setfontandsymbolsizes"
        MPCWizFns.Logthis("1", "Setfontandsymbolsizes")
        Try
            With objmilestones
                pageheight = pagesizey
                If pageheight < 5 Then pageheight = Smartstringtodouble(CStr(.getpageheight))
                If pageheight < 5 Then pageheight = 8.5
                lines = LinesPerPage
                If lines < 1 Then lines = SmartStringToInt(CStr(.getlinesperpage), 20)
                If lines < 1 Then lines = 20
                usable = pageheight - 1.5
                If iShowLegend = 1 Then usable = usable - If(LegendHeight > 0, LegendHeight, 1.0)
                If usable < 1 Then usable = 1
                rowheight = usable / lines
                fontsize = CInt(Math.Round(rowheight * 72 * 0.45))
                If fontsize < 6 Then fontsize = 6
                If fontsize > 12 Then fontsize = 12
                symbolsize = Math.Round(rowheight / 0.35, 2)
                If symbolsize < 0.5 Then symbolsize = 0.5
                If symbolsize > 1.25 Then symbolsize = 1.25
                columnfontsize = fontsize
                .setfontsize(1, fontsize)
                .setfontsize(2, Math.Max(6, fontsize - 1))
                .setglobalsymbolsize(symbolsize)
            End With
        Catch ex As Exception
            Logerrormessage("E1", "Setfontandsymbolsizes")
        End Try
    End Sub

    ''' <summary>
    ''' The chart title: the three lines typed in the wizard when the title is overridden, else the
    ''' project's title (or its file name) and subject.
    ''' </summary>
    Public Sub PutOutTitle()
        Dim line1, line2, line3, filename As String
        Dim slash As Integer
        MPCWizMain.FNname = "PutOutTitle"
        MPCWizFns.Logthis("1", "PutOutTitle")
        Try
            If iOverrideTitle = 1 Then
                line1 = title1override & ""
                line2 = title2override & ""
                line3 = title3override & ""
            Else
                line1 = Trim(ProjectTitle & "")
                If line1 = "" Then
                    filename = MSProjectFileName & ""
                    slash = Math.Max(InStrRev(filename, "\"), InStrRev(filename, "/"))
                    line1 = Mid(filename, slash + 1)
                    If InStrRev(line1, ".") > 1 Then line1 = Left(line1, InStrRev(line1, ".") - 1)
                    If LCase(line1) = "none" Then line1 = ""
                End If
                line2 = Trim(ProjectSubject & "")
                line3 = ""
            End If
            With objmilestones
                .settitle1(line1)
                .settitle2(line2)
                .settitle3(line3)
            End With
        Catch ex As Exception
            Logerrormessage("E1", "PutOutTitle")
        End Try
    End Sub

    ''' <summary>
    ''' The columns the wizard chose (left 1-5, right 11-15), formatted by the choose-columns page;
    ''' it also works out the next free right-hand column.
    ''' </summary>
    Public Sub SetUpColumns()
        MPCWizMain.FNname = "SetUpColumns"
        MPCWizFns.Logthis("1", "SetUpColumns")
        Try
            FormWizardChooseColumns.Formatcolumnswizard()
        Catch ex As Exception
            Logerrormessage("E1", "SetUpColumns")
        End Try
    End Sub

    Private Function Isadatefieldname(ByVal fieldname As String) As Boolean
        If System.Text.RegularExpressions.Regex.IsMatch(fieldname, "^(start|finish)\d*$|^baseline\d*(start|finish)$|^date\d+$|^(actual|early|late)(start|finish)$|^prelevel(ed|ing)(start|finish)$") Then Return True
        Select Case fieldname
            Case "deadline", "constraintdate", "created", "resume", "stop"
                Return True
        End Select
        Return Isavaliddatefield(fieldname)
    End Function

    ''' <summary>
    ''' Heading lines (Heading1, Heading2) and format (ColumnFormatting) of a column showing the
    ''' field columntypex. Long headings are split at the space nearest the middle. Formats:
    ''' 2 text, 3 money, 4 name, 5 percent, 6 ratio, 7 number or duration, 8 date, 9 hidden.
    ''' </summary>
    Public Sub SetColumnProperties(ByVal columntypex As String)
        Dim fieldname As String = FixedUpText(columntypex & "")
        Dim lookupname As String = fieldname
        Dim shown As String
        Dim i, split As Integer
        MPCWizMain.FNname = "SetColumnProperties"
        Heading1 = ""
        Heading2 = ""
        ColumnFormatting = 2
        Try
            If fieldname = "" Or fieldname = "none" Then
                ColumnFormatting = 9
                Exit Sub
            End If
            shown = GetFullUpperCaseText(lookupname, columntypex)
            If fieldname = "name" Then
                ColumnFormatting = 4
            ElseIf Isadatefieldname(fieldname) Then
                ColumnFormatting = 8
            ElseIf System.Text.RegularExpressions.Regex.IsMatch(fieldname, "cost|^bcw[ps]$|^acwp$|^cv$|^sv$|^eac$|^vac$") Then
                ColumnFormatting = 3
            ElseIf InStr(fieldname, "%") > 0 Or InStr(fieldname, "percent") > 0 Then
                ColumnFormatting = 5
            ElseIf fieldname = "spi" Or fieldname = "cpi" Or fieldname = "tcpi" Then
                ColumnFormatting = 6
            ElseIf System.Text.RegularExpressions.Regex.IsMatch(fieldname, "^number\d+$|duration|work|slack|variance") Then
                ColumnFormatting = 7
            End If
            Heading1 = shown
            If Len(shown) > 12 And InStr(shown, " ") > 0 Then
                split = 0
                For i = 1 To Len(shown)
                    If Mid(shown, i, 1) = " " Then
                        If split = 0 OrElse Math.Abs(i - Len(shown) / 2) < Math.Abs(split - Len(shown) / 2) Then split = i
                    End If
                Next
                Heading1 = Trim(Left(shown, split - 1))
                Heading2 = Trim(Mid(shown, split + 1))
            End If
        Catch ex As Exception
            Logerrormessage("E1 - column: " & columntypex, "SetColumnProperties")
        End Try
    End Sub

    ''' <summary>
    ''' Adds the wizard's stoplight column in the next free right-hand column (11-20): headed with
    ''' the chosen title, tagged "stoplight" so each task row gets its stoplight code (ColumnValue),
    ''' and shown as an indicator.
    ''' </summary>
    Public Sub AddAStoplightColumn()
        Dim col As Integer
        Dim heading As String
        MPCWizMain.FNname = "AddAStoplightColumn"
        MPCWizFns.Logthis("1", "AddAStoplightColumn")
        Try
            If LCase(Stoplighttype & "") = "none" Or Len(Stoplighttype & "") < 1 Then Exit Sub
            col = nextrightcolumn
            If col < 11 Or col > 20 Then col = 16
            heading = Trim(ganttstoplighttitle & "")
            If heading = "" Then heading = "Stoplight"
            With objmilestones
                .setcolumnproperty(col, "Hidden", "no")
                .setcolumnproperty(col, "columntag", "stoplight")
                .setcolumnproperty(col, "ColumnHeadingLine1", heading)
                .setcolumnproperty(col, "ColumnHeadingLine2", "")
                .setcolumnproperty(col, "SmartColumn", "Values")
                .setcolumnproperty(col, "numberDecimals", "0")
                .setcolumnproperty(col, "textalign", 1)
                .setcalculationcolumnproperties(col, "IndicatorType", 1)
                .setcalculationcolumnproperties(col, "IndicatorAlign", 1)
                .setcalculationcolumnproperties(col, "DisplayNumberAlso", 0)
                .setcolumnwidth(col, 0.7)
            End With
            StoplightColumnnumber = col
            nextrightcolumn = col + 1
            Setminpagewidth()
        Catch ex As Exception
            Logerrormessage("E1", "AddAStoplightColumn")
        End Try
    End Sub

    ''' <summary>
    ''' Makes the text and date backgrounds of every toolbox symbol transparent, so symbol text of
    ''' a custom template does not hide the bars and grid behind it.
    ''' </summary>
    Public Sub Settbtrans()
        Dim i As Integer
        MPCWizMain.FNname = "Settbtrans"
        Try
            With objmilestones
                For i = 1 To ToolboxRows
                    .settoolboxsymbolproperty(i, "TextBack", "Transparent")
                    .settoolboxsymbolproperty(i, "DateBack", "Transparent")
                Next
            End With
        Catch ex As Exception
            Logerrormessage("E1", "Settbtrans")
        End Try
    End Sub

    ''' <summary>
    ''' Toolbox set-up of the dashboard templates: transparent text and date backgrounds
    ''' (Settbtrans) and no symbol shadows, which crowd the indicator rows.
    ''' </summary>
    Public Sub SetToolBoxTrans()
        Dim i As Integer
        Settbtrans()
        MPCWizMain.FNname = "SetToolBoxTrans"
        Try
            With objmilestones
                For i = 1 To ToolboxRows
                    .settoolboxsymbolproperty(i, "ShowShadow", 0)
                Next
            End With
        Catch ex As Exception
            Logerrormessage("E1", "SetToolBoxTrans")
        End Try
    End Sub

End Module
