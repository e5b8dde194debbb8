' Provides chart-building helpers that read and write module-level state shared with the rest of
' the program: chart text defaults, date validation, page width, preview setup, month boundaries,
' SPI column setup, column compaction and loading coded settings. Most routines record entry with
' logthis and catch exceptions, passing them to logerrormessage instead of raising them.
' ShowPreview3 resolves ptemplatename, majortypestring and templatefilename from the chart-type
' forms, and getevspistuff later compares ptemplatename against fixed names. Code that reads the
' chart-type forms picks frmcharttypesxml or frmChartTypes according to bIsFileXML.
Partial Module pcwizfns

    Public Sub checkcharttextfields()
        logthis("1", "checkcharttextfields")
        Try
            fnname = "checkcharttextfields"

            ' The form controls are touched only once the chart text form has been initialized.
            If bChartTextInitialized Then
                ' In a single-line If, the Else binds to the inner If. So a start text shorter
                ' than 3 characters takes the field's upper-cased text when the field name is
                ' longer than 3 characters, and "none" otherwise. For example, field "Name" is
                ' used, but field "abc" gives "none".
                If Len(frmChartText.cbStartText.Text) < 3 Then If Len(StartSymbolTextLine1Field) > 3 Then frmChartText.cbStartText.Text = GetFullUpperCaseText(StartSymbolTextLine1Field, StartSymbolTextLine1Field) Else frmChartText.cbStartText.Text = "none"
                If Len(frmChartText.cbFinishText.Text) < 3 Then If Len(FinishSymbolTextLine1Field) > 3 Then frmChartText.cbFinishText.Text = GetFullUpperCaseText(FinishSymbolTextLine1Field, FinishSymbolTextLine1Field) Else frmChartText.cbFinishText.Text = "none"
            End If

        Catch ex As Exception
            logerrormessage("E1", "checkcharttextfields")
        End Try
    End Sub
    ''' <summary>
    ''' Starts at True and turns False for placeholders, short strings, the 12/31/0000 sentinel,
    ''' text that cannot be parsed, or a year outside 1800 to 3333.
    ''' </summary>
    Public Function SmarterIsDate(ByVal indate As String) As Boolean
        logthis("1", "SmarterIsDate")

        SmarterIsDate = True
        Try
            ' Len(indate) < 7 already rejects "" and "na". A short form such as "1/1/24" has 6
            ' characters and is rejected before any parsing.
            If indate = "na" Or indate = "NA" Or indate = "" Or Len(indate) < 7 Then SmarterIsDate = False : Exit Function
            If indate = "12/31/0000" Then SmarterIsDate = False : Exit Function
        Catch ex As Exception
            SmarterIsDate = False
            logerrormessage("E1", "SmarterIsDate: " & indate)
            Exit Function
        End Try
        Try
            Dim iyear As Integer
            ' DatePart converts the string to a date first, so unparseable text throws and the
            ' catch returns False.
            iyear = DatePart("yyyy", indate)
            ' A parsed year such as 1799 fails this range check and returns False.
            If DatePart("yyyy", indate) < 1800 Or DatePart("yyyy", indate) > 3333 Then SmarterIsDate = False
        Catch ex As Exception
            SmarterIsDate = False
            logerrormessage("E1", "SmarterIsDate: " & indate)
        End Try
    End Function

    ''' <summary>
    ''' Sums the widths of left columns 1 to 5 and right columns 11 to 15, and widens the page only
    ''' when the total exceeds 9. It never shrinks the page.
    ''' </summary>
    Public Sub setminpagewidth()
        fnname = "setminpagewidth"
        logthis("1", "setminpagewidth")

        Try
            Dim currentpagewidth As Double = 0.0#, cwshifted As Double

            Dim curolumnwidth As Double
            For x = 1 To 5
                curolumnwidth = smartstringtodouble(objmilestonestemp.getcolumnproperty(x, "width")) : currentpagewidth += curolumnwidth
            Next
            For x = 11 To 15
                curolumnwidth = smartstringtodouble(objmilestonestemp.getcolumnproperty(x, "width")) : currentpagewidth += curolumnwidth
                ' Because x ascends, nextrightcolumn ends one past the highest right column with a
                ' nonzero width. For example, widths at 11 and 12 only give 13. If no right column
                ' has width, the previous value stays.
                If curolumnwidth > 0.0# Then nextrightcolumn = x + 1
            Next
            If currentpagewidth > 9.0# Then
                ' With a total width of 10, the page becomes 15 by 8.5. The new width is saved to
                ' the registry and shown on the final options form only if that form is
                ' initialized.
                cwshifted = currentpagewidth + 5.0#
                objmilestonestemp.setpagesize(cwshifted, 8.5)
                pagesizex = cwshifted
                saveregistrysetting("pagesizex", pagesizex)
                If bFinalOptionsInitialized Then frmFinalOptions.tbpagesizex.Text = cwshifted
            End If
        Catch ex As Exception
            logerrormessage("E1", "setminpagewidth")
        End Try
    End Sub
    Public Sub ShowPreview3()
        Dim var As Integer
        Dim whichminor As Integer

        Dim displaywidth As Integer

        Dim charttype As String = ""
        Dim fulltemplatename As String
        Dim i As Integer
        Dim toolboxsymbol As Integer
        Dim result As String

        Dim y As String

        fnname = "ShowPreview3"
        logthis("1", "ShowPreview3")
        ' The built-in mode with an uninitialized chart types form skips template resolution but
        ' still runs the major-type cleanup at theend.
        If frmMainWindow.whichmain = "builtin" And bChartTypesInitialized = False Then GoTo theend

        ' With no preview pending, control jumps straight to minimizepreview, which skips the
        ' theend cleanup.
        If bNeedtoShowPreview Then
            Try
                objmilestonestemp.setdatagraphproperty(3, "height", 0.0#)
            Catch ex As Exception
                logerrormessage("E1", "ShowPreview3")
            End Try

            fulltemplatename = " "
            If bIsFileXML Then
                whichminor = frmcharttypesxml.cbMinorType.SelectedIndex
            Else
                whichminor = frmChartTypes.cbMinorType.SelectedIndex
            End If
            ' Clamps an index of -1 or 0 to 1. whichminor is recomputed as a 1-based index near
            ' the end.
            If whichminor < 1 Then whichminor = 1
            If LCase(majortypestring) = "custom" Then
                Try
                    If IsNothing(customtemplatex) Then Templatedescrip = "No custom templates defined" : GoTo theend

                    ' An array whose upper bound is 0 counts as having no custom templates.
                    If UBound(customtemplatex) = 0 Then Templatedescrip = "No custom templates defined" : GoTo theend
                    If bIsFileXML Then
                        i = frmcharttypesxml.cbMinorType.SelectedIndex
                    Else
                        i = frmChartTypes.cbMinorType.SelectedIndex
                    End If
                    ' No selection (-1) falls back to the first entry.
                    If i <= 0 Then i = 0
                    ' A customtemplatestring shorter than 6 characters is treated as empty, even
                    ' when customtemplatex holds entries.
                    If Len(customtemplatestring) < 6 Then
                        Templatedescrip = "No custom templates defined"
                    Else
                        fulltemplatename = customtemplatex(i)
                        Templatedescrip = objmilestonestemp.GetMSProjectTemplateDesc
                        saveregistrysetting("customtemplatename", fulltemplatename)
                    End If

                Catch ex As Exception
                    logerrormessage("E2", "ShowPreview3")
                End Try
            Else
                'set up the full template name
                If Not bIsFileXML Then
                    Try
                        If frmMainWindow.whichmain = "coded" Then
                            charttype = "coded"
                            ptemplatename = Trim(LCase(frmCoded.cbcustomtype.Text))
                        Else
                            ' Updating majortypestring here means every later comparison in this
                            ' method uses the current major type selection.
                            charttype = Trim(LCase(frmChartTypes.cbMajorType.Text))
                            charttype = FixedUpText(charttype)
                            ptemplatename = Trim(LCase(frmChartTypes.cbMinorType.Text))
                            majortypestring = LCase(charttype)
                        End If
                    Catch ex As Exception
                        logerrormessage("E3", "ShowPreview3")
                    End Try
                End If

                Try
                    ptemplatename = FixedUpText(ptemplatename)
                    ' On the XML path charttype stays "", so it falls back to majortypestring.
                    ' ptemplatename there keeps whatever value it was given elsewhere.
                    If Len(charttype) < 5 Then charttype = majortypestring
                    If majortypestring = "custom" And Len(fulltemplatename) < 9 Then GoTo theend

                    ' For ptemplatename "gantt", both names become "gantt.mlg", and
                    ' templatefilename then becomes sysfolder & "msp\gantt.mlg".
                    fulltemplatename = ptemplatename & ".mlg"
                    templatefilename = ptemplatename & ".mlg"

                    standardtemplatesfolder = objmilestonestemp.getstandardtemplatesfolder
                    templatefilename = sysfolder & "msp\" & templatefilename
                Catch ex As Exception
                    logerrormessage("E4", "ShowPreview3")
                End Try
            End If


            Try
                saveregistrysetting("ptemplatename", ptemplatename)

                ' Custom charts replace the path built above with customptemplatename.
                If LCase(majortypestring) = "custom" Then templatefilename = customptemplatename
                If LCase(majortypestring) = "customtemplate" Then
                    y = objmilestonestemp.GetExpandedScheduleTag
                    ' The expanded tag is comma-separated, and its fifth field is taken as the
                    ' custom template type. Fewer than five fields throws, is logged as E5, and
                    ' leaves currenttemplatename unchanged.
                    Dim nnn() As String = Split(y, ",")
                    CustomTemplateType = nnn(4)
                End If

                currenttemplatename = templatefilename
            Catch ex As Exception
                logerrormessage("E5", "ShowPreview3")
            End Try

            Try
                var = var + 1
                ' Clears the highlight on toolbox symbols 1 to 64 before the pictures are redrawn.
                For toolboxsymbol = 1 To 64
                    objmilestonestemp.settoolboxsymbolproperty(toolboxsymbol, "Highlight", "0")
                Next
                refreshpictures()

                ' Clearing the flag stops a repeated call from redoing this work until the flag is
                ' set again.
                bNeedtoShowPreview = False
                displaywidth = 0

                If bIsFileXML Then
                    whichminor = frmcharttypesxml.cbMinorType.SelectedIndex + 1
                Else
                    whichminor = frmChartTypes.cbMinorType.SelectedIndex + 1
                End If
            Catch ex As Exception
                logerrormessage("E6", "ShowPreview3")
            End Try
        Else
            GoTo minimizepreview
        End If

theend:
        Try
            ' Reached by normal flow and by the early GoTo exits. It normalizes the major type
            ' text with "Gantt" as the second argument and replaces the "Main Type" placeholder
            ' with "Milestones".
            bNeedtoShowPreview = False
            If bIsFileXML Then
                result = frmcharttypesxml.cbMajorType.Text
                frmcharttypesxml.cbMajorType.Text = GetFullUpperCaseText(result, "Gantt")
                If frmcharttypesxml.cbMajorType.Text = "Main Type" Then frmcharttypesxml.cbMajorType.Text = "Milestones"
            Else
                result = frmChartTypes.cbMajorType.Text
                frmChartTypes.cbMajorType.Text = GetFullUpperCaseText(result, "Gantt")
                If frmChartTypes.cbMajorType.Text = "Main Type" Then frmChartTypes.cbMajorType.Text = "Milestones"
            End If
        Catch ex As Exception
            logerrormessage("E7", "ShowPreview3")
        End Try

minimizepreview:
        ' Every path through the method ends by minimizing the objmilestonestemp window.
        objmilestonestemp.minimizewindow()
    End Sub
    Public Function dhFirstDayInMonth(ByVal dtmDate As Date) As Date
        logthis("1", "dhfirstdayinmonth")
        dhFirstDayInMonth = dtmDate
        Try
            ' On failure the input date is returned unchanged.
            dhFirstDayInMonth = DateSerial(Year(dtmDate), Month(dtmDate), 1)
        Catch ex As Exception
            dhFirstDayInMonth = dtmDate
        End Try
    End Function
    Public Function dhLastDayInMonth(ByVal dtmDate As Date) As Date
        logthis("1", "dhlastdayinmonth")
        dhLastDayInMonth = dtmDate
        Try
            ' Day 0 of the next month is the last day of the given month. For a February in a leap
            ' year, month 3 day 0 gives the 29th. For December, month 13 rolls into January of the
            ' next year, and day 0 gives the 31st.
            dhLastDayInMonth = DateSerial(Year(dtmDate), Month(dtmDate) + 1, 0)
        Catch ex As Exception
            dhLastDayInMonth = dtmDate
        End Try
    End Function
    ''' <summary>
    ''' Changes column 2 only for the two SPI percentage-bar templates, matched by exact string. XML
    ''' files get an "SPI" heading only. Other files also set smartcolumn, a two-line heading and
    ''' the spibarstring tag, depending on whether spibartype is "date".
    ''' </summary>
    Public Sub getevspistuff()
        fnname = "getevspistuff"
        logthis("1", "getevspistuff")

        Try
            With objmilestonestemp
                If bIsFileXML Then
                    If ptemplatename = "evspipercentagebar" Or ptemplatename = "evspipercentagebar(timephased)" Then
                        .setcolumnproperty(2, "columnheadingline1", "SPI")
                        .setcolumnproperty(2, "columnheadingline2", "")
                    End If
                Else
                    If ptemplatename = "evspipercentagebar" Or ptemplatename = "evspipercentagebar(timephased)" Then
                        If spibartype = "date" Then
                            .setcolumnproperty(2, "smartcolumn", "none")

                            .setcolumnproperty(2, "columnheadingline1", "Date")
                            .setcolumnproperty(2, "columnheadingline2", "Field")
                            .setcolumnproperty(2, "columntag", spibarstring)
                        Else
                            .setcolumnproperty(2, "smartcolumn", "values")
                            .setcolumnproperty(2, "columnheadingline1", "Number")
                            .setcolumnproperty(2, "columnheadingline2", "Field")
                            .setcolumnproperty(2, "columntag", spibarstring)
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            logerrormessage("E1", "getevspistuff")
        End Try
    End Sub

    Public Sub makenicknamestringfortag()
        nicknamestringfortag = ""
        ' The "none" sentinel maps to an empty tag string.
        If nicknameforbuild <> "none" Then nicknamestringfortag = nicknameforbuild
    End Sub
    ''' <summary>
    ''' Returns "" for the field "none" or the value "NA". Values of one character or fewer are
    ''' returned without FormatSymbolText. An exception returns whatever value had been reached,
    ''' without logging.
    ''' </summary>
    Public Function GetSymbolNoteorText(ByVal symboltextfield As String, tsk) As String
        GetSymbolNoteorText = ""
        Try
            If symboltextfield <> "none" Then
                GetSymbolNoteorText = ColumnValue(tsk, symboltextfield)
                If Len(GetSymbolNoteorText) > 1 Then GetSymbolNoteorText = FormatSymbolText(GetSymbolNoteorText, symboltextfield)
            Else
                GetSymbolNoteorText = ""
            End If
            If GetSymbolNoteorText = "NA" Then GetSymbolNoteorText = ""
        Catch ex As Exception

        End Try
    End Function
    Public Sub checkfororspecialblankcolumns()
        Dim x As Integer
        For x = 1 To 5
            ' Entries equal to "special" in any letter case become blank "none" slots before
            ' compaction.
            If LCase(columnleft(x)) = "special" Then columnleft(x) = "none"
            If LCase(columnright(x)) = "special" Then columnright(x) = "none"
        Next
        ' The backward pass moves a name with more than 2 characters down into a "none" slot just
        ' before it. Left columns A,none,none,B,none become A,B,none,none,none, because B moves
        ' from 4 to 3 and then from 3 to 2.
        For x = 4 To 1 Step -1
            If columnleft(x) = "none" And columnleft(x + 1) <> "none" And Len(columnleft(x + 1)) > 2 Then columnleft(x) = columnleft(x + 1) : columnleft(x + 1) = "none"
            If columnright(x) = "none" And columnright(x + 1) <> "none" And Len(columnright(x + 1)) > 2 Then columnright(x) = columnright(x + 1) : columnright(x + 1) = "none"
        Next
    End Sub
    ''' <summary>
    ''' Loads 15 slots, indexed 1 to 15, for each of five arrays from keys such as "codedcode1".
    ''' Strings default to "", toolbox rows to 1 and colors to 0. An exception stops loading, and
    ''' earlier slots keep the values already read.
    ''' </summary>
    Public Sub getcodesettingsfromregistry()
        fnname = "getcodesettings"

        Dim stringkey As String
        Dim x As Integer

        Try
            For x = 1 To 15
                stringkey = "codedcode" & x : codedcode(x) = getregistrysetting(stringkey, "")
            Next
            For x = 1 To 15
                stringkey = "codedtitle" & x : codedtitle(x) = getregistrysetting(stringkey, "")
            Next
            For x = 1 To 15
                stringkey = "codedsymbology" & x : codedsymbology(x) = getregistrysetting(stringkey, "")
            Next
            For x = 1 To 15
                ' The key prefix is "codedtoolbox", while the array is codedtoolboxrow.
                stringkey = "codedtoolbox" & x : codedtoolboxrow(x) = getregistrysettinginteger(stringkey, "1")
            Next
            For x = 1 To 15
                stringkey = "codedcolor" & x : codedcolor(x) = getregistrysettinginteger(stringkey, "0")
            Next
        Catch ex As Exception
            logerrormessage("E1", "getcodesettings")

        End Try
    End Sub

End Module
