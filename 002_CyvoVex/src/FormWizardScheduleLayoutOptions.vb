''' <summary>
''' Lets the user pick the paper size, lines per page, best fit, row reduction and legend for a
''' schedule chart, and previews each change on objmilestonestemp. Initfinaloptions loads stored
''' settings into the controls on Load and on GotFocus. Showfinal passes the page size and lines per
''' page to the chart object and redraws the preview. The shared flag bFinalOptionsInitialized makes
''' most change handlers do nothing until loading is done. Back, Next and Finish first run
''' Getfinalsettings, which copies the controls into shared variables and saves them, and then move
''' to another form or build the chart.
''' </summary>
Public Class FormWizardScheduleLayoutOptions

    ''' <summary>
    ''' Both declarations call the same HtmlHelpA entry point. This one passes dwData by reference
    ''' as a Double, while the next passes an Integer by value, which is the form the context-id
    ''' call below uses.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer

    Private Declare Function HtmlHelpContext Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer

    Private Const HH_DISPLAY_TOPIC As Integer = &H0

    ''' <summary>
    ''' Tells HtmlHelp to open the topic whose numeric context id is passed in dwData.
    ''' </summary>
    Private Const HH_HELP_CONTEXT As Integer = &HF      '15
    ''' <summary>
    ''' Set in Load to the lines-per-page value read back from the stored settings.
    ''' </summary>
    Dim ScrollSaved As Integer

    ''' <summary>
    ''' Reads the controls back into the shared variables, then saves each value as a string with
    ''' Saveregistrysetting. The keys iShowLegend, pagedimensions, linesperpage and iBestFit match
    ''' those that Initfinaloptions reads back, so the choices carry over to the next visit.
    ''' </summary>
    Private Sub Getfinalsettings()
        iShowLegend = Getcheckboxvalue(CHKLegend, "showlegend")
        iSetBestFit = Getcheckboxvalue(CHKSetBestFit, "SetBestFit")
        iReduceRows = Getcheckboxvalue(CHKreducerows, "reducerows")
        papersizestring = CBPaperSizes.Text
        Dim it As String
        it = UpdownLinesPerPage.Text
        ' CInt throws on text that is not numeric and rounds fractions, so the up-down control
        ' must hold a number here.
        LinesPerPage = CInt(it)
        pagesizex = Smartstringtodouble(TBpagesizex.Text)
        pagesizey = Smartstringtodouble(TBpagesizey.Text)
        ' This can be "custom" after the width box is edited, and Getpagesizesfrompagedimensions
        ' then keeps the typed sizes when the page loads again.
        pagedimensions = CBPaperSizes.Text
        Saveregistrysetting("iShowLegend", CStr(iShowLegend))
        Saveregistrysetting("iShowTaskShading", CStr(iShowTaskShading))
        Saveregistrysetting("pagedimensions", pagedimensions)
        Saveregistrysetting("pagesizex", CStr(pagesizex))
        Saveregistrysetting("pagesizey", CStr(pagesizey))
        Saveregistrysetting("linesperpage", CStr(LinesPerPage))
        Saveregistrysetting("reducerows", CStr(iReduceRows))
        Saveregistrysetting("iBestFit", CStr(iSetBestFit))
    End Sub

    Private Sub FormFinalOptions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing the form by any route runs the same cleanup as the Cancel button.
        CleanupAndEnd()
    End Sub

    Private Sub FormFinalOptions_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        ' Reloads the stored settings and resets the controls, so edits that Getfinalsettings has
        ' not yet saved are replaced.
        Initfinaloptions()
    End Sub

    ''' <summary>
    ''' Initfinaloptions runs first so that LinesPerPage and the page size are loaded before the
    ''' up-down control and the preview use them. The flag is set before Showfinal so that Showfinal
    ''' also pushes the text-box page size to the chart.
    ''' </summary>
    Private Sub FormFinalOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Initfinaloptions()
        Setnumberfields()
        UpdownLinesPerPage.Text = CStr(LinesPerPage)
        ScrollSaved = LinesPerPage
        bFinalOptionsInitialized = True
        Call Showfinal()
        bFinalOptionsInitialized = True
        Call Refreshpictures()
    End Sub

    ''' <summary>
    ''' Sets up the Next button for the current mode and loads the stored settings, with defaults
    ''' for missing keys. It derives the page size from the saved paper name and sets the
    ''' checkboxes. For the two coded-symbols-and-bars templates it takes lines per page from the
    ''' chart and disables the best-fit, legend and lines-per-page controls.
    ''' </summary>
    Sub Initfinaloptions()
        Dim colorwhite As System.Drawing.Color
        colorwhite = Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))

        WIZNEXTBUTTON.Enabled = True
        WIZNEXTBUTTON.Visible = True
        WIZNEXTBUTTON.ForeColor = SystemColors.ControlText
        ' Because Or does not short-circuit, both comparisons always run. In wizard and builtin
        ' modes the Next text colour is replaced.
        If WhichMain = "wizard" Or WhichMain = "builtin" Then WIZNEXTBUTTON.ForeColor = colorwhite
        ' With this template the Next button is hidden and disabled, so it cannot be used.
        If ptemplatename = "basicgantt3" Then
            WIZNEXTBUTTON.Enabled = False
            WIZNEXTBUTTON.Visible = False
        End If

        ' The defaults are given as strings. On a first run with no stored keys, best fit is on
        ' (1), lines per page is 10 and the legend is on.
        iSetBestFit = Getregistrysettinginteger("iBestFit", "1")
        applyshadowsandhighlights = Getregistrysettinginteger("applyshadowsandhighlights", "1")
        LinesPerPage = Getregistrysettinginteger("linesperpage", "10")
        iAddProjectSummaryBars = Getregistrysettinginteger("iAddProjectSummaryBars", "1")

        iShowLegend = Getregistrysettinginteger("iShowLegend", "1")
        icriticaltasksRed = Getregistrysettinginteger("icriticaltasksRed", "1")
        ' The default name matches the first paper case in Getpagesizesfrompagedimensions, so a
        ' first run gives 11 by 8.5.
        pagedimensions = Getregistrysetting("pagedimensions", "Letter Size(11 by 8.5 in)")
        ' If the stored name is empty, pagesizex and pagesizey keep their earlier values, and
        ' those are written into the text boxes below.
        If pagedimensions <> "" Then
            CBPaperSizes.Text = pagedimensions
            Getpagesizesfrompagedimensions(pagedimensions)
        End If

        TBpagesizex.Text = CStr(pagesizex)
        TBpagesizey.Text = CStr(pagesizey)
        Call MoveTheForm(Me)
        CHKSetBestFit.Enabled = True
        CHKSetBestFit.CheckState = System.Windows.Forms.CheckState.Unchecked
        If ptemplatename <> "codedsymbolsandbars" And ptemplatename <> "codedsymbolsandbars2" Then
            ' With best fit on, manual lines per page and its label Li are disabled and row
            ' reduction can be chosen. The reduce-rows box is only checked if iReduceRows is
            ' already 1, because that value is not reloaded here.
            If iSetBestFit = 1 Then
                CHKSetBestFit.CheckState = System.Windows.Forms.CheckState.Checked
                UpdownLinesPerPage.Enabled = False
                CHKreducerows.Enabled = True
                UpdownLinesPerPage.Enabled = False
                Li.Enabled = False
                If iReduceRows = 1 Then CHKreducerows.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                CHKSetBestFit.CheckState = System.Windows.Forms.CheckState.Unchecked
                CHKreducerows.Enabled = False
                UpdownLinesPerPage.Enabled = True
                UpdownLinesPerPage.Enabled = True
                Li.Enabled = True
            End If

            CHKLegend.Enabled = True
            CHKSetBestFit.Enabled = True
            ' The legend reserves a height of 0.7 on the chart object; turning it off sets that
            ' height to 0.
            If iShowLegend = 1 Then
                CHKLegend.CheckState = System.Windows.Forms.CheckState.Checked
                objmilestonestemp.setlegendheight(0.7)

            Else
                CHKLegend.CheckState = System.Windows.Forms.CheckState.Unchecked
                objmilestonestemp.setlegendheight(0.0)
            End If
        Else
            ' Assigning Value raises ValueChanged. A number outside the control's Minimum and
            ' Maximum throws ArgumentOutOfRangeException.
            LinesPerPage = CInt(objmilestonestemp.getlinesperpage())
            UpdownLinesPerPage.Value = LinesPerPage
            CHKSetBestFit.Enabled = False
            CHKLegend.CheckState = System.Windows.Forms.CheckState.Unchecked
            CHKreducerows.Enabled = False
            UpdownLinesPerPage.Enabled = False
            UpdownLinesPerPage.Enabled = False
            Li.Enabled = False
            CHKLegend.Enabled = False
            ' Matches the unchecked box, so Getfinalsettings also saves 0 for the legend.
            iShowLegend = 0
        End If
    End Sub

    ''' <summary>
    ''' Ignored until loading finishes. It reads the legend box, sets the chart's legend height to
    ''' 0.7 or 0, and redraws through Showfinal.
    ''' </summary>
    Private Sub Legend_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If Not bFinalOptionsInitialized Then Exit Sub
        iShowLegend = Getcheckboxvalue(CHKLegend, "showlegend")
        If iShowLegend = 1 Then

            objmilestonestemp.SetLegendHeight(0.7)


        Else

            objmilestonestemp.SetLegendHeight(0)
        End If
        Showfinal()

    End Sub

    Private Sub BTNMainMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Shownewform(FormMainWindow, Me)
    End Sub

    ''' <summary>
    ''' Maps a known paper name to width-first sizes in inches in the text boxes, then parses both
    ''' boxes into pagesizex and pagesizey. For example, "A4(29.7 by 21 cm)" gives 11.69 by 8.27. An
    ''' unknown name matches no case, so whatever the boxes already hold is parsed.
    ''' </summary>
    Sub Getpagesizesfrompagedimensions(ByVal pagedimensions As String)

        ' LCase makes "Custom" and "CUSTOM" leave here too. In that case neither the text boxes
        ' nor the shared sizes change.
        If LCase(pagedimensions) = "custom" Then Exit Sub

        Select Case pagedimensions
            Case "Letter Size(11 by 8.5 in)"
                TBpagesizex.Text = "11.0"
                TBpagesizey.Text = "8.5"
            Case "Legal Size(14 by 8.5 in)"
                TBpagesizex.Text = "14.0"
                TBpagesizey.Text = "8.5"
            Case "Ansi B(17 by 11 in)"
                TBpagesizex.Text = "17.0"
                TBpagesizey.Text = "11.0"
            Case "Ansi C(22 by 27 in)"
                TBpagesizex.Text = "22.0"
                TBpagesizey.Text = "17.0"
            Case "Ansi D(34 by 22 in)"
                TBpagesizex.Text = "34.0"
                TBpagesizey.Text = "22.0"
            Case "Ansi E(44 by 34 in)"
                TBpagesizex.Text = "44.0"
                TBpagesizey.Text = "34.0"
            Case "A4(29.7 by 21 cm)"
                TBpagesizex.Text = "11.69"
                TBpagesizey.Text = "8.27"
            Case "A3(42 by 29.7 cm)"
                TBpagesizex.Text = "16.53"
                TBpagesizey.Text = "11.69"
            Case "A2(59.4 by 43 cm)"
                TBpagesizex.Text = "23.38"
                TBpagesizey.Text = "16.93"
            Case "A1(84.1 by 59.4 cm)"
                TBpagesizex.Text = "33.11"
                TBpagesizey.Text = "23.38"
            Case "A0(118 by 84.1 cm)"
                TBpagesizex.Text = "46.46"
                TBpagesizey.Text = "33.11"
            Case "Executive Size(10.75 by 7.25 in)"
                TBpagesizex.Text = "10.75"
                TBpagesizey.Text = "7.25"
            Case Else

        End Select
        pagesizex = Smartstringtodouble(TBpagesizex.Text)
        pagesizey = Smartstringtodouble(TBpagesizey.Text)

    End Sub

    ''' <summary>
    ''' Ignored until loading finishes. It fills in the chosen paper size, widens the page if the
    ''' listed columns do not fit, saves the width and height, updates the shared sizes and redraws.
    ''' </summary>
    Private Sub PaperSizes_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBPaperSizes.SelectedIndexChanged
        If Not bFinalOptionsInitialized Then Exit Sub

        Dim pind, neededy As Double
        Dim i As Integer
        Dim fffirst As Double
        Dim colwidth As Double
        Select Case CBPaperSizes.Text
            Case "Letter Size(11 by 8.5 in)"
                TBpagesizex.Text = "11.0"
                TBpagesizey.Text = "8.5"
            Case "Legal Size(14 by 8.5 in)"
                TBpagesizex.Text = "14.0"
                TBpagesizey.Text = "8.5"
            Case "Ansi B(17 by 11 in)"
                TBpagesizex.Text = "17.0"
                TBpagesizey.Text = "11.0"
            Case "Ansi C(22 by 27 in)"
                TBpagesizex.Text = "22.0"
                TBpagesizey.Text = "17.0"
            Case "Ansi D(34 by 22 in)"
                TBpagesizex.Text = "34.0"
                TBpagesizey.Text = "22.0"
            Case "Ansi E(44 by 34 in)"
                TBpagesizex.Text = "44.0"
                TBpagesizey.Text = "34.0"
            Case "A4(29.7 by 21 cm)"
                TBpagesizex.Text = "11.69"
                TBpagesizey.Text = "8.27"
            Case "A3(42 by 29.7 cm)"
                TBpagesizex.Text = "16.53"
                TBpagesizey.Text = "11.69"
            Case "A2(59.4 by 43 cm)"
                TBpagesizex.Text = "23.38"
                TBpagesizey.Text = "16.93"
            Case "A1(84.1 by 59.4 cm)"
                TBpagesizex.Text = "33.11"
                TBpagesizey.Text = "23.38"
            Case "A0(118 by 84.1 cm)"
                TBpagesizex.Text = "46.46"
                TBpagesizey.Text = "33.11"
            Case "Executive Size(10.75 by 7.25 in)"
                TBpagesizex.Text = "10.75"
                TBpagesizey.Text = "7.25"
            Case Else

        End Select
        fffirst = 0.0
        pind = Smartstringtodouble(TBpagesizex.Text)
        neededy = Smartstringtodouble(TBpagesizey.Text)
        ' A width below 5 or above 300 is treated as 11; for example, a custom width of 2 becomes
        ' 11 before the column check.
        If pind < 5.0 Or pind > 300.0 Then pind = 11.0
        ' Adds the widths that getcolumnproperty reports for columns 1 to 5 and 11 to 15; columns
        ' 6 to 10 are not counted.
        For i = 1 To 5
            colwidth = Smartstringtodouble(objmilestonestemp.getcolumnproperty(i, "width"))
            fffirst = fffirst + colwidth
        Next i
        For i = 11 To 15
            colwidth = Smartstringtodouble(objmilestonestemp.getcolumnproperty(i, "width"))
            fffirst = fffirst + colwidth
        Next i

        ' Widens the page when the listed columns plus a 3 inch margin do not fit. For example, if
        ' columns sum to 9.6, it is rounded up to 10 and the width becomes 13 instead of 11.
        If fffirst + 3.0 > pind Then
            Dim ppage As Integer
            ppage = CInt(Math.Ceiling(fffirst)) + 3
            TBpagesizex.Text = CStr(ppage)
            pind = CDbl(ppage)
        End If
        ' Saves the possibly widened width and the unchanged height straight away, not waiting for
        ' Getfinalsettings.
        Saveregistrysetting("pagesizex", CStr(pind))
        Saveregistrysetting("pagesizey", CStr(neededy))
        pagesizex = pind
        pagesizey = neededy
        Call Showfinal()


    End Sub

    ''' <summary>
    ''' Uses the same paper mapping but skips the column-width check, the saving and the loading
    ''' guard, then redraws.
    ''' </summary>
    Private Sub PaperSizes_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Select Case CBPaperSizes.Text
            Case "Letter Size(11 by 8.5 in)"
                TBpagesizex.Text = "11.0"
                TBpagesizey.Text = "8.5"
            Case "Legal Size(14 by 8.5 in)"
                TBpagesizex.Text = "14.0 "
                TBpagesizey.Text = "8.5"
            Case "Ansi B(17 by 11 in)"
                TBpagesizex.Text = "17.0"
                TBpagesizey.Text = "11.0"
            Case "Ansi C(22 by 27 in)"
                TBpagesizex.Text = "22.0"
                TBpagesizey.Text = "17.0"
            Case "Ansi D(34 by 22 in)"
                TBpagesizex.Text = "34.0"
                TBpagesizey.Text = "22.0"
            Case "Ansi E(44 by 34 in)"
                TBpagesizex.Text = "44.0"
                TBpagesizey.Text = "34.0"
            Case "A4(29.7 by 21 cm)"
                TBpagesizex.Text = "11.69"
                TBpagesizey.Text = "8.27"
            Case "A3(42 by 29.7 cm)"
                TBpagesizex.Text = "16.53"
                TBpagesizey.Text = "11.69"
            Case "A2(59.4 by 43 cm)"
                TBpagesizex.Text = "23.38"
                TBpagesizey.Text = "16.93"
            Case "A1(84.1 by 59.4 cm)"
                TBpagesizex.Text = "33.11"
                TBpagesizey.Text = "23.38"
            Case "A0(118 by 84.1 cm)"
                TBpagesizex.Text = "46.46"
                TBpagesizey.Text = "33.11"
            Case "Executive Size(10.75 by 7.25 in)"
                TBpagesizex.Text = "10.75"
                TBpagesizey.Text = "7.25"
            Case Else

        End Select
        Showfinal()

    End Sub

    ''' <summary>
    ''' Raises the preview-pending flag and, if the form is visible, sends the page size and the
    ''' lines-per-page text to the chart and draws the preview with ShowPreview3. Any exception is
    ''' logged as "E1" and not passed on, so an event handler that calls this keeps running.
    ''' </summary>
    Sub Showfinal()
        FNname = "showfinal"
        Try
            bNeedtoShowPreview = True
            ' The flag is set before this check, so a hidden form still records that a preview is
            ' owed.
            If Not Me.Visible Then Exit Sub
            Dim PinWidth As Double
            Dim PinDepth As Double
            If bFinalOptionsInitialized = True Then
                PinWidth = Smartstringtodouble(TBpagesizex.Text)
                PinDepth = Smartstringtodouble(TBpagesizey.Text)
                ' A size of 100 or more in either direction is not passed on. For example, 120 by
                ' 11 leaves the chart's previous page size in place, while lines per page is still
                ' updated.
                If PinDepth < 100 And PinWidth < 100 Then
                    objmilestonestemp.setpagesize(PinWidth, PinDepth)
                End If
            End If

            objmilestonestemp.setlinesperpage(UpdownLinesPerPage.Text)

            ShowPreview3()

        Catch exc As Exception
            Logerrormessage("E1", "showfinal")
        End Try
    End Sub


    ''' <summary>
    ''' Ignored until loading finishes. It records best fit as 1 or 0 and swaps which of the
    ''' best-fit-dependent controls are enabled.
    ''' </summary>
    Private Sub SetBestFit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If Not bFinalOptionsInitialized Then Exit Sub
        If CHKSetBestFit.CheckState = System.Windows.Forms.CheckState.Checked Then
            CHKreducerows.Enabled = True
            UpdownLinesPerPage.Enabled = False
            Li.Enabled = False
            iSetBestFit = 1

        Else

            CHKreducerows.Enabled = False
            UpdownLinesPerPage.Enabled = True
            Li.Enabled = True
            iSetBestFit = 0
        End If

    End Sub

    Private Sub Shrink_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If Not bFinalOptionsInitialized Then Exit Sub

        ' Stores the CheckState enum as a number: Unchecked is 0, Checked is 1 and Indeterminate
        ' is 2.
        iReduceRows = CHKreducerows.CheckState

    End Sub

    Private Sub Helpbutton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim rname As Double
        rname = 7
        ' Opens help topic context id 7; the Double is converted to Integer for the by-value
        ' declaration.
        HtmlHelpContext(Me.Handle.ToInt32, helpfilename, HH_HELP_CONTEXT, CInt(rname))
    End Sub

    ''' <summary>
    ''' Wired to the best-fit box and runs even while the form is loading. It does not change
    ''' iSetBestFit, but Getfinalsettings reads the box when saving, so the saved value still
    ''' follows the box.
    ''' </summary>
    Private Sub SetBestFit_CheckedChanged(sender As Object, e As EventArgs) Handles CHKSetBestFit.CheckedChanged
        If CHKSetBestFit.CheckState = System.Windows.Forms.CheckState.Checked Then
            UpdownLinesPerPage.Enabled = False
            CHKreducerows.Enabled = True
        Else
            UpdownLinesPerPage.Enabled = True
            CHKreducerows.Enabled = False
        End If
        Refreshpictures()
    End Sub

    ''' <summary>
    ''' Ignored until loading finishes. It sets the chart's legend height from the box and redraws
    ''' with Refreshpictures, not Showfinal.
    ''' </summary>
    Private Sub Legend_CheckedChanged(sender As Object, e As EventArgs)
        If Not bFinalOptionsInitialized Then Exit Sub
        If CHKLegend.CheckState = System.Windows.Forms.CheckState.Checked Then
            objmilestonestemp.setlegendheight(0.7)
            Refreshpictures()
        Else
            objmilestonestemp.setlegendheight(0.0)
            Refreshpictures()
        End If

    End Sub

    ''' <summary>
    ''' Formats 345 with the system number format. If the result contains a comma, which can only be
    ''' a decimal separator for this value, every dot in the input is replaced, so "11.69" becomes
    ''' "11,69".
    ''' </summary>
    Function GetInternationalNumberstring(ByVal StringIn As String) As String
        Dim UIStr As String
        UIStr = Format$(345, "n") ' Use system setting.
        If InStr(UIStr, ",") > 0 Then
            ' UI uses "," as decimal separator.
            StringIn = Replace(StringIn, ".", ",")
        End If
        Return (StringIn)
    End Function ' GetInternationalNumberstring(StringIn)


    ''' <summary>
    ''' Convert.ToInt32 on a Decimal rounds halves to even, which matters only if the control allows
    ''' decimal places.
    ''' </summary>
    Private Sub LinesPerPage_ValueChanged(sender As Object, e As EventArgs)
        If Not Me.Visible Then Exit Sub
        LinesPerPage = Convert.ToInt32(UpdownLinesPerPage.Value)
        Showfinal()
    End Sub


    Private Sub HelpMePlease_Click(sender As Object, e As EventArgs)
        HelpTopicName = "Microsoft_Project_(or_XML)_Import_-_Choose_layout_options.htm"
        Showthehelp(Me)
    End Sub

    ''' <summary>
    ''' Marks the paper size as custom once a width is typed, so the typed value is kept rather than
    ''' replaced by a named size on reload.
    ''' </summary>
    Private Sub Pagesizex_Validated(sender As Object, e As EventArgs)
        CBPaperSizes.Text = "custom"
    End Sub

    ''' <summary>
    ''' Maximizes the chart window before showing its logarithmic dialog, then refreshes the
    ''' pictures to show the result.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        objmilestonestemp.maximizewindow()
        objmilestonestemp.showlogarithmicdialog()
        Refreshpictures()
    End Sub

    Private Sub HandleHelp()
        HelpTopicName = "Microsoft_Project_(or_XML)_Import_-_Choose_layout_options.htm"
        Showthehelp(Me)
    End Sub
    ''' <summary>
    ''' Saves the settings first, then picks the previous page from WhichMain and the template or
    ''' symbology. A mode not listed here leads to no navigation.
    ''' </summary>
    Private Sub HandleBack()
        Call Getfinalsettings()
        wizardpath = WhichMain

        Select Case wizardpath
            Case "wizard"

                If WizardSymbologyType = "ganttbars-customsymbology" Or
                    WizardSymbologyType = "ganttbars-customsymbology2" Then
                    Shownewform(FormWizardChartTitle, Me)
                Else
                    Shownewform(FormWizardAddText, Me)
                End If

            Case "builtin"
                Select Case ptemplatename
                    ' These builtin templates go back to the chart-title page; every other builtin
                    ' template goes back to the add-text page.
                    Case "presentationtimeline", "spacesaver", "condensedfinishdates", "scatterchart",
                            "presentationtimeline-angledtext"
                        Select Case ptemplatename
                            Case "presentationtimeline"
                            Case "condensedfinishdates"
                            Case "scatterchart"
                            Case "presentationtimeline-angledtext"
                        End Select
                        Shownewform(FormWizardChartTitle, Me)
                    Case Else

                        Shownewform(FormWizardAddText, Me)
                End Select
            ' In coded mode, codedsymbols returns to its own symbols page, the listed bar and
            ' outline templates return to add-text, and any other template returns to the coded
            ' main page.
            Case "coded"
                Select Case ptemplatename
                    Case "codedsymbols"
                        Shownewform(FormWizardCodedSymbolsNew, Me)
                    Case "codedsymbolsandbars", "codedsymbolsandbars2", "codedoutlined", "codedganttbars", "codedsymbolswithslips"
                        Shownewform(FormWizardAddText, Me)
                    Case Else
                        Shownewform(FormWizardCodedMain, Me)
                End Select
            Case "customtemplate"
                Shownewform(FormWizardCustomTemplate, Me)

        End Select
    End Sub

    ''' <summary>
    ''' Saves the settings before moving on so the colour-theme page sees the current choices.
    ''' </summary>
    Private Sub HandleNext()
        Getfinalsettings()


        Shownewform(FormWizardColorTheme, Me)

    End Sub

    ''' <summary>
    ''' Hides the form, saves the settings, then builds the chart with MakeMPchart.
    ''' </summary>
    Private Sub HandleFinish()
        Me.Hide()
        Getfinalsettings()

        MakeMPchart()
    End Sub

    Private Sub HandleCancel()
        CleanupAndEnd()
    End Sub


    Private Sub TXTNext_Click(sender As Object, e As EventArgs)
        HandleNext()
    End Sub

    Private Sub TXTBack_Click(sender As Object, e As EventArgs)
        HandleBack()
    End Sub

    Private Sub TXTHelp_Click(sender As Object, e As EventArgs)
        HandleHelp()
    End Sub

    Private Sub TXTCancel_Click(sender As Object, e As EventArgs)
        HandleCancel()
    End Sub

    Private Sub TXTFinish_Click(sender As Object, e As EventArgs)
        HandleFinish()
    End Sub

    Private Sub FormWizardScheduleLayoutOptions_Shown(sender As Object, e As EventArgs) Handles Me.Shown


    End Sub

    Private Sub HELPBUTTON_Click(sender As Object, e As EventArgs)
        HandleHelp()
    End Sub

    Private Sub CANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub

    ''' <summary>
    ''' The Finish button is wired here rather than to HandleFinish. It saves the settings and hands
    ''' the project and chart objects to HandleFinishx.
    ''' </summary>
    Private Sub FINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        Me.Hide()
        Getfinalsettings()
        HandleFinishx(objproject, objmilestonestemp)
    End Sub

    Private Sub BACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        HandleBack()
    End Sub

    Private Sub NEXTBUTTON_Click(sender As Object, e As EventArgs) Handles WIZNEXTBUTTON.Click
        HandleNext()
    End Sub

    ''' <summary>
    ''' Ignored while the form is hidden. It copies the value into LinesPerPage and redraws, and
    ''' Showfinal passes the control's text to setlinesperpage.
    ''' </summary>
    Private Sub UpdownLinesPerPage_ValueChanged(sender As Object, e As EventArgs) Handles UpdownLinesPerPage.ValueChanged
        If Not Me.Visible Then Exit Sub
        LinesPerPage = Convert.ToInt32(UpdownLinesPerPage.Value)
        Showfinal()
    End Sub

End Class
