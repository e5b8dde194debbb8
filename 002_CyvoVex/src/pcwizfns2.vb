' Formatting and conversion helpers shared by the import code: they turn field values, dates and
' page sizes into display text, and parse numbers with fallback defaults. Most routines write
' their name into the shared fnname variable before working, and catch their own exceptions so
' that they return the input or a default rather than failing. The SPI bar routines read task
' column values and write symbols through objmilestones, with the date variant called from the
' plain one when spibartype is "date". Both SPI bar paths add to the shared nTotalTasksImported
' count, and the other routines depend only on their inputs and the registry.
Partial Module pcwizfns


    ''' <summary>
    ''' whichvalue is ByRef, so the caller's variable is left in its normalised form (for example
    ''' "SV %" becomes "sv%"). A field name that matches no case returns SymbolText unchanged.
    ''' </summary>
    Public Function FormatSymbolText(ByRef SymbolText As String, ByRef whichvalue As String) As String
        fnname = "FormatSymbolText"
        Dim formatsymboltext2 As String

        formatsymboltext2 = SymbolText
        Try

            whichvalue = FixedUpText(whichvalue)
            Select Case whichvalue
                Case "none"
                    formatsymboltext2 = ""
                ' Percent fields get a "%" appended and any doubled sign collapsed, so "12" and
                ' "12%" both give "12%".
                Case "svpercent", "sv%", "%workcomplete", "%complete", "percentcomplete", "percentworkcomplete", _
                 "cv%", "cvpercent", "physical%complete", "physicalpercentcomplete"
                    formatsymboltext2 = formatsymboltext2 & "%"
                    formatsymboltext2 = Replace(formatsymboltext2, "%%", "%")
                Case "baselinecost", "acwp", "actualovertimecost", "actualcost", "baseline1cost", _
                 "baseline2cost", "baseline3cost", "baseline4cost", "baseline5cost", _
                 "baseline6cost", "baseline7cost", "baseline8cost", "baseline9cost", _
                 "baseline10cost", "eac"
                    formatsymboltext2 = FormatCurrencyxx(SymbolText)
                Case "bcwp", "bcws", "cost", "cost2", "cost3", "cost4", "cost5", _
                 "cost6", "cost7", "cost8", "cost9", "cost10", "costvariance"
                    formatsymboltext2 = FormatCurrencyxx(SymbolText)
                Case "fixedcost", "fixed cost", "overtimecost", "remainingcost", _
                 "remainingovertimecost"
                    formatsymboltext2 = FormatCurrencyxx(SymbolText)
            End Select

        Catch ex As Exception

            logerrormessage("E1", "FormatSymboltext")
        End Try
        Return formatsymboltext2

    End Function

    Public Function FormatTheDateString(datein As DateTime) As String


        ' The DateTime is converted to text first so that SmarterIsDate can test it. If the test
        ' fails, or formatting throws, that default text is returned.
        FormatTheDateString = datein
        Try

            If SmarterIsDate(FormatTheDateString) Then
                FormatTheDateString = Format(datein, "Short Date")

            End If

        Catch ex As Exception


            logerrormessage("E1 - converting: " & datein & "To date", "FormatTheDateString")
        End Try
        Return FormatTheDateString

    End Function
    Public Function FormatTheDateString2(datein As DateTime) As String


        ' Same as FormatTheDateString, except that the short-date format is applied to the
        ' converted text and not to the DateTime itself.
        FormatTheDateString2 = datein
        Try

            If SmarterIsDate(FormatTheDateString2) Then
                FormatTheDateString2 = Format(FormatTheDateString2, "Short Date")

            End If

        Catch ex As Exception


            logerrormessage("E1 - converting: " & datein & "To date", "FormatTheDateString2")
        End Try
        Return FormatTheDateString2

    End Function
    Public Function FormatTheDateStringShort(datein As DateTime) As String


        FormatTheDateStringShort = datein
        Try

            If SmarterIsDate(FormatTheDateStringShort) Then
                FormatTheDateStringShort = Format(FormatTheDateStringShort, "Short Date")

            End If

        Catch ex As Exception


            logerrormessage("E1 - converting: " & datein & "To date", "FormatTheDateStringShort")
        End Try
        Return FormatTheDateStringShort

    End Function
    Public Function FormatTheDateStringshortOLD(datestringin As String) As String

        FormatTheDateStringshortOLD = datestringin

        Try
            ' The conversion runs before the SmarterIsDate check, so text that is not a date
            ' throws here and is caught, and datestringin is returned unchanged.
            Dim outdate As Date = datestringin

            If SmarterIsDate(datestringin) Then
                FormatTheDateStringshortOLD = Format(outdate, "Short Date")

            End If

        Catch ex As Exception


            logerrormessage("E1 - converting: " & datestringin & "To date", "FormatTheDateStringshortOLD")
        End Try
        Return FormatTheDateStringshortOLD

    End Function


    Public Sub getdebuggingflag()
        ' bDebugging is cleared on every call, but bDebugMessages is only ever set, never cleared
        ' here. The registry value is compared case-insensitively, so "TRUE" also counts.
        bDebugging = False
        Dim res As String
        res = getregistrysetting("debugging", "false")
        If LCase(res) = "true" Then
            logthis("debugging", "getdebuggingflag")
            bDebugging = True
            bDebugMessages = True

        Else
            logthis("not debugging", "getdebuggingflag")
        End If
    End Sub

    Public Function FixedUpText(ByRef instring As String) As String
        fnname = "FixedUpText"
        FixedUpText = instring
        Try
            ' The result is lower-cased with every space removed, so "Fixed Cost" becomes
            ' "fixedcost". Field-name matching elsewhere compares against this form.
            FixedUpText = LCase(instring)
            FixedUpText = Replace(FixedUpText, " ", "")

        Catch ex As Exception

            logerrormessage("E1", "FixedUpText")

        End Try


    End Function


    Public Function FormatCurrencyxx(ByRef SymbolText As String) As String
        fnname = "FormatCurrencyxx"

        FormatCurrencyxx = SymbolText
        Try

            ' This is a string comparison, not a numeric one: text that sorts before "0" (the
            ' empty string, for example) comes back unchanged unless it starts with a minus sign.
            ' Text that FormatCurrency cannot parse throws and is caught, which also leaves
            ' SymbolText as the result.
            If SymbolText < "0" AndAlso Left(SymbolText, 1) <> "-" Then Exit Function

            FormatCurrencyxx = FormatCurrency(SymbolText, 2)

        Catch ex As Exception
            logerrormessage("E1", "FormatCurrencyxx")
        End Try

    End Function
    Public Function gettagvalue(ByRef whichtype As String) As String
        fnname = "gettagvalue"
        ' String comparison again: the empty string, and text starting with a character that sorts
        ' below a space, are treated like "none" and give "".
        If whichtype < " " Or whichtype = "none" Then
            gettagvalue = ""

            Exit Function
        End If
        gettagvalue = whichtype

    End Function


    Public Function getpagedimensionsfromsize(pagesizex As Double, pagesizey As Double) As String
        getpagedimensionsfromsize = "Custom"
        fnname = "getpagedimensionsfromsize"


        ' Matching uses exact Double equality with the larger dimension first, so 11 by 8.5 gives
        ' Letter while 8.5 by 11 falls through to "Custom".
        Select Case pagesizex
            Case 11
                If pagesizey = 8.5 Then
                    getpagedimensionsfromsize = "Letter Size(11 by 8.5 in)"
                End If
            Case 14
                If pagesizey = 8.5 Then
                    getpagedimensionsfromsize = "Legal Size(14 by 8.5 in)"
                End If
            Case 17
                If pagesizey = 11 Then
                    getpagedimensionsfromsize = "Ansi B(17 by 11 in)"
                End If
            Case 22
                If pagesizey = 17 Then
                    getpagedimensionsfromsize = "Ansi C(22 by 27 in)"
                End If
            Case 34
                If pagesizey = 22 Then
                    getpagedimensionsfromsize = "Ansi D(34 by 22 in)"
                End If
            Case 44
                If pagesizey = 34 Then
                    getpagedimensionsfromsize = "Ansi E(44 by 34 in)"
                End If
            Case 11.69
                If pagesizey = 8.27 Then
                    getpagedimensionsfromsize = "A4(29.7 by 21 cm)"
                End If
            Case 16.53
                If pagesizey = 11.69 Then
                    getpagedimensionsfromsize = "A3(42 by 29.7 cm)"
                End If
            Case 23.38
                If pagesizey = 16.93 Then
                    getpagedimensionsfromsize = "A2(59.4 by 43 cm)"
                End If
            Case 33.11
                If pagesizey = 23.38 Then
                    getpagedimensionsfromsize = "A1(84.1 by 59.4 cm)"
                End If
            Case 46.46
                If pagesizey = 33.11 Then
                    getpagedimensionsfromsize = "A0(118 by 84.1 cm)"
                End If
            Case 10.75
                If pagesizey = 7.25 Then
                    getpagedimensionsfromsize = "Executive Size(10.75 by 7.25 in)"
                End If
        End Select

    End Function
    Public Sub waitloop(howlong As Integer)
        fnname = "waitloop"
        Dim ntime As Integer
        ' Out-of-range values are replaced with 5 and the count is scaled by 200, so 3 passes 600
        ' to Sleep, 11 passes 1000 and 0 skips the call.
        If howlong < 0 Or howlong > 10 Then howlong = 5
        ntime = howlong * 200

        If ntime > 0 Then Sleep(ntime)

    End Sub

    Public Sub PutOutSpiPercentageBar(ByRef tsk As Object, ByRef taskno As Integer)
        fnname = "PutOutSPIPercentageBar"
        logthis("1", "PutOutSPIPercentageBar")
        errortext = "start, taskno: " & Str(taskno)

        ' In the non-date branch the column named by spibarstring is parsed as a Double and stored
        ' with SetSpi. The import count rises on both branches, even when the date routine exits
        ' early.
        If spibartype = "date" Then
            PutOutSpiPercentageBarDate(tsk, taskno)
        Else

            Dim spi As Double
            spi = smartstringtodouble(ColumnValue(tsk, spibarstring))
            SetSpi(taskno, spi)
        End If

        nTotalTasksImported = nTotalTasksImported + 1
        errortext = "finish"
    End Sub

    Public Sub PutOutSpiPercentageBarDate(ByRef tsk As Object, ByRef taskno As Integer)
        fnname = "PutOutSpiPercentageBarDate"
        logthis("1", "PutOutSpiPercentageBarDate")

        Dim nLines As Integer
        Dim tasktype As Integer
        Dim curcontents As String
        Dim SpiDate As String
        Dim usenewspibar As Boolean

        Dim currentdata As String

        With objmilestones

            usenewspibar = False
            fnname = "PutOutSpiPercentageBarDate"
            Try
                ' A non-numeric line count defaults to 1, and a count below 1 leaves the task
                ' untouched.
                nLines = SmartStringToInt(.getnumberofsymbolsinline(taskno), 1)

                If nLines < 1 Then Exit Sub


                currentdata = ""
                currentdata = ColumnValue(tsk, projectrefreshvariable)

                ' The text saved with a newly added symbol joins the refresh column value and
                ' spibarstring with a comma, normalised by FixedUpText.
                curcontents = Trim(currentdata & "," & spibarstring)
                curcontents = FixedUpText(curcontents)


                SpiDate = ColumnValue(tsk, spibarstring)
                ' A value of "na" in any letter case means no SPI date, so no symbol is changed or
                ' added.
                If LCase(SpiDate) = "na" Then Exit Sub

                For x = 1 To nLines

                    tasktype = SmartStringToInt(.getsymbolproperty(taskno, x, "symboltype"), 1)


                    ' Every existing symbol of type 32 on the line has its date replaced. A new
                    ' type-32 symbol is added only when none is found, so repeated imports update
                    ' the symbol rather than stacking copies.
                    If tasktype = 32 Then
                        .setsymbolproperty(taskno, x, "date", SpiDate)
                        usenewspibar = True
                    End If

                Next

                If usenewspibar = False Then
                    .addsymbol(taskno, SpiDate, 32, 0, 0, 0, 0, 0, 12, 0, "", "", "", curcontents)
                End If

            Catch ex As Exception

                logerrormessage("E1", "PutOutSpiPercentageBarDate")
            End Try

        End With

    End Sub
    Public Function SmartStringToInt(stringin As String, defaultreturn As Integer) As Integer
        SmartStringToInt = defaultreturn
        Try
            ' Values IsNumeric accepts but CInt cannot hold, such as "99999999999", throw and keep
            ' the default. CInt rounds halves to even, so "2.5" gives 2.
            If IsNumeric(stringin) Then SmartStringToInt = CInt(stringin)

        Catch ex As Exception

            dodebugmessage("1", "SmartStringToInt")

        End Try

    End Function
    Public Function SmarterC1INT(stringin As VariantType) As Integer
        SmarterC1INT = 0
        Try
            If IsNumeric(stringin) Then SmarterC1INT = stringin

        Catch ex As Exception

            dodebugmessage("1", "SmarterC1INT")

        End Try

    End Function


    'makes the current page the one that holds task line tasknumber
    'first gets the current page, then the page of the task line
    ' if they differ will set the correct page
    Public Sub setcorrectpagenumber(tasknumber As Integer, milestonesobject As Object)
        fnname = "setcorrectpagenumber"

        Dim nwrongpage As Integer
        nwrongpage = 1
        Dim nnewcurpage As Integer
        nnewcurpage = 1

        Dim getpagetext As String

        ' Each step has its own Try, and a failure in either lookup exits without changing the
        ' page. Page text that is not numeric becomes 1, so the task line is then treated as being
        ' on page 1.
        Try
            'start off with current page
            nwrongpage = SmartStringToInt(milestonesobject.getcurrentpage, 1)

        Catch ex As Exception

            logerrormessage("E1", "setcorrectpagenumber")
            Exit Sub
        End Try
        Try
            getpagetext = milestonesobject.getpageoftaskline(tasknumber)
            nnewcurpage = SmartStringToInt(getpagetext, 1)

        Catch ex As Exception

            logerrormessage("E2", "setcorrectpagenumber")
            Exit Sub

        End Try


        Try
            ' The page is set only when it differs from the current one, which skips a redundant
            ' call for tasks already on the shown page.
            If Not nwrongpage = nnewcurpage Then milestonesobject.setcurrentpage(nnewcurpage)

        Catch ex As Exception

            logerrormessage("E3", "setcorrectpagenumber, nnewcurpage:" & nnewcurpage)
        End Try


    End Sub

    Public Sub showthehelp(formname As System.Windows.Forms.Form)
        ' Forwards the form to showthehelpbytopicnumber, which picks the topic.
        showthehelpbytopicnumber(formname)
    End Sub

End Module
