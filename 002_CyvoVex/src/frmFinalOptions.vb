' Final wizard step that collects the chart's layout options (legend, best fit, reduced rows,
' paper size and lines per page), shows them in a preview and stores them. Load calls
' initfinaloptions to fill the controls from registry values and shared globals. It then sets
' bFinalOptionsInitialized, which the change handlers check before reacting, and calls showfinal
' to push the page size and lines per page into objmilestonestemp. Back, Next and Finish each call
' getfinalsettings first, which copies the controls into the shared globals and the registry.
' Finish then builds the chart with MakeMPchart.
Option Strict Off
Option Explicit On

Friend Class frmFinalOptions
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Command codes for the HtmlHelp uCommand argument; the help handler below passes
	''' HH_HELP_CONTEXT.
	''' </summary>
	Private Const HH_DISPLAY_TOPIC As Integer = &H0
	Private Const HH_HELP_CONTEXT As Integer = &HF

	''' <summary>
	''' Set during Load to the lines-per-page value the form opened with.
	''' </summary>
	Dim ScrollSaved As Integer


	''' <summary>
	''' ANSI entry point of the HTML Help control; dwData carries the context id when uCommand is
	''' HH_HELP_CONTEXT.
	''' </summary>
	Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer

	''' <summary>
	''' Saves the current choices before leaving, so returning to this step restores them from the
	''' registry. It then picks the previous step from the path the wizard took.
	''' </summary>
	Private Sub Back_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBack.Click
		getfinalsettings()
		wizardpath = WhichMain
        ' XML projects always go back to the chart text step, whatever the path.
        If bIsFileXML Then
            shownewform(frmChartText, Me)
        Else
            Select Case wizardpath
                Case "wizard"
                    ' Only these two custom Gantt symbology types have the title step just before
                    ' this one.
                    If WizardSymbologyType = "ganttbars-customsymbology" Or WizardSymbologyType = "ganttbars-customsymbology2" Then
                        shownewform(frmTitle, Me)
                    Else
                        shownewform(frmChartText, Me)
                    End If
                Case "builtin"
                    shownewform(frmChartText, Me)
                Case "coded"
                    ' On the coded path the previous step depends on the template. Templates not
                    ' listed fall back to frmCoded.
                    Select Case ptemplatename
                        Case "codedsymbols"
                            shownewform(frmCodedSymbols, Me)
                        Case "codedsymbolsandbars", "codedsymbolsandbars2", "codedoutlined"
                            shownewform(frmChartText, Me)
                        Case Else
                            shownewform(frmCoded, Me)
                    End Select
                ' A wizardpath value that matches no case opens no form.
                Case "customtemplate"
                    shownewform(FrmCustom1, Me)
            End Select
        End If
	End Sub

	''' <summary>
	''' Copies the control values into the shared globals and writes them to the registry, where
	''' initfinaloptions reads them on the next visit.
	''' </summary>
	Private Sub getfinalsettings()
		iShowLegend = getcheckboxvalue(chkLegend, "showlegend")

		iSetBestFit = getcheckboxvalue(chkSetBestFit, "SetBestFit")
		iReduceRows = getcheckboxvalue(chkreducerows, "reducerows")

		logthis("1", "getfinalsettings iShowLegend = " & iShowLegend & " iSetbestfit = " & iSetBestFit)

		papersizestring = cbPaperSizes.Text
		Dim fs As String = updownLinesPerPage.Text
		' CInt throws on empty or non-numeric text, so the up-down box must hold a number when
		' this runs.
		LinesPerPage = CInt(fs)
		pagesizex = smartstringtodouble((tbpagesizex.Text))
		pagesizey = smartstringtodouble((tbpagesizey.Text))
        ' Stores the combo text as typed, so "custom" or any free text is saved too.
        ' getpagesizesfrompagedimensions ignores text it does not know.
        pagedimensions = cbPaperSizes.Text
        saveregistrysetting("iShowLegend", CStr(iShowLegend))
        ' iShowTaskShading is not set on this form; whatever value it already holds is saved.
        saveregistrysetting("iShowTaskShading", CStr(iShowTaskShading))
        saveregistrysetting("pagedimensions", pagedimensions)
        saveregistrysetting("pagesizex", CStr(pagesizex))
        saveregistrysetting("pagesizey", CStr(pagesizey))
        saveregistrysetting("linesperpage", CStr(LinesPerPage))
        saveregistrysetting("reducerows", CStr(iReduceRows))
        ' Saved under "iBestFit", the key initfinaloptions reads back.
        saveregistrysetting("iBestFit", CStr(iSetBestFit))

	End Sub

	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
		Cleanup()
	End Sub

	Private Sub Finish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnFinish.Click
        ' Hides the form first, then collects the settings so the globals and registry are current
        ' before the chart is built.
        Me.Hide()
        getfinalsettings()
        MakeMPchart()
	End Sub

	Private Sub frmFinalOptions_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged

	End Sub

	Private Sub frmFinalOptions_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		' Closing the window cleans up the same way as Cancel.
		Cleanup()
	End Sub


    ''' <summary>
    ''' Re-runs initfinaloptions on every focus gain. The controls are reset from saved registry
    ''' values, so edits not yet saved by getfinalsettings or a paper size change are replaced.
    ''' </summary>
    Private Sub frmFinalOptions_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        initfinaloptions()
    End Sub

	''' <summary>
	''' The order matters: the controls are filled before the flag is set, so handlers that check
	''' the flag ignore the changes made during setup. Only then is the preview drawn.
	''' </summary>
	Private Sub FinalOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		logthis("1", "FinalOptions_Load")

		initfinaloptions()
		logthis("2", "FinalOptions_Load")

        setnumberfields()
		logthis("3", "FinalOptions_Load")

        ' Str puts a leading space before positive numbers, e.g. 10 becomes " 10".
        updownLinesPerPage.Text = Str(LinesPerPage)
		logthis("4", "FinalOptions_Load")

		ScrollSaved = LinesPerPage
        bFinalOptionsInitialized = True

		logthis("5", "FinalOptions_Load")

		' Sends the text box page size and the lines per page to objmilestonestemp and redraws the
		' preview.
		showfinal()
		logthis("6", "FinalOptions_Load")


        bFinalOptionsInitialized = True
		refreshpictures()
	End Sub

    ''' <summary>
    ''' Loads saved options into the controls. If nothing is saved, the defaults are best fit on, 10
    ''' lines per page, legend on and Letter paper. The two codedsymbolsandbars templates lock the
    ''' layout controls.
    ''' </summary>
    Sub initfinaloptions()
        ' Next is offered only on the wizard and builtin paths.
        If WhichMain = "wizard" Or WhichMain = "builtin" Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
        iSetBestFit = getregistrysettinginteger("iBestFit", "1")
        applyshadowsandhighlights = getregistrysettinginteger("applyshadowsandhighlights", "1")
        LinesPerPage = getregistrysettinginteger("linesperpage", "10")
        iAddProjectSummaryBars = getregistrysettinginteger("iAddProjectSummaryBars", "1")
        iShowLegend = getregistrysettinginteger("iShowLegend", "1")
        icriticaltasksRed = getregistrysettinginteger("icriticaltasksRed", "1")
        pagedimensions = getregistrysetting("pagedimensions", "Letter Size(11 by 8.5 in)")

        ' For a named paper size the page size globals are recalculated. For "custom" they keep
        ' their current values, which the next two lines copy into the text boxes.
        If pagedimensions <> "" Then
            cbPaperSizes.Text = pagedimensions
            getpagesizesfrompagedimensions(pagedimensions)
        End If
        tbpagesizex.Text = CStr(pagesizex)
        tbpagesizey.Text = CStr(pagesizey)
        ' Only X and Y are applied; the zero width and height are ignored because of the
        ' BoundsSpecified mask.
        Me.SetBounds(Milesxpos, Milesypos, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
        If bIsFileXML Then
            Me.Text = "XML Project to Milestones Wizard - Choose Layout Options"
        End If
        chkSetBestFit.Enabled = True
        chkSetBestFit.CheckState = CheckState.Unchecked
        ' Best fit and manual lines per page exclude each other. With best fit on, only the reduce
        ' rows box is enabled.
        If ptemplatename <> "codedsymbolsandbars" And ptemplatename <> "codedsymbolsandbars2" Then
            If iSetBestFit = 1 Then
                chkSetBestFit.CheckState = CheckState.Checked
                updownLinesPerPage.Enabled = False
                chkreducerows.Enabled = True
                updownLinesPerPage.Enabled = False
                Li.Enabled = False
                ' iReduceRows is not read from the registry here; its current value is used. This
                ' branch only ever checks the box, never clears it.
                If iReduceRows = 1 Then
                    chkreducerows.CheckState = CheckState.Checked
                End If
            Else
                chkSetBestFit.CheckState = CheckState.Unchecked
                chkreducerows.Enabled = False
                updownLinesPerPage.Enabled = True
                updownLinesPerPage.Enabled = True
                Li.Enabled = True
            End If
            chkLegend.Enabled = True
            chkSetBestFit.Enabled = True
            logthis("1", "initfinaloptions - iShowLegend = " & iShowLegend)
            If iShowLegend = 1 Then
                logthis("2", "initfinaloptions - setting checkbox to Checked")
                chkLegend.CheckState = CheckState.Checked
                ' The legend takes 0.7 of height in the preview object when shown and 0 when
                ' hidden.
                objmilestonestemp.setlegendheight(0.7)
            Else
                chkLegend.CheckState = CheckState.Unchecked
                objmilestonestemp.setlegendheight(0.0)
            End If
        Else
            ' Under these templates lines per page comes from the chart object. The legend is
            ' forced off, and every layout control is disabled.
            LinesPerPage = objmilestonestemp.getlinesperpage()
            ' NumericUpDown throws if the value is outside its Minimum to Maximum range.
            updownLinesPerPage.Value = LinesPerPage
            chkSetBestFit.Enabled = False
            chkLegend.CheckState = CheckState.Unchecked
            chkreducerows.Enabled = False
            updownLinesPerPage.Enabled = False
            updownLinesPerPage.Enabled = False
            Li.Enabled = False
            chkLegend.Enabled = False
            iShowLegend = 0
        End If
	End Sub

	''' <summary>
	''' Unlike Legend_CheckedChanged, also updates iShowLegend and redraws through showfinal.
	''' </summary>
	Private Sub Legend_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If Not bFinalOptionsInitialized Then
			Exit Sub
        End If
        iShowLegend = getcheckboxvalue(chkLegend, "showlegend")
        If iShowLegend = 1 Then
            objmilestonestemp.SetLegendHeight(0.7)
        Else
            objmilestonestemp.SetLegendHeight(0)
        End If
        showfinal()
    End Sub

	''' <summary>
	''' Returns to the start form that matches the input type.
	''' </summary>
	Private Sub MainMenuButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMainMenu.Click
        Dim frm As Form
        If bIsFileXML Then
            frm = frmcharttypesxml
        Else
            frm = frmMainWindow
        End If
        shownewform(frm, Me)
	End Sub


	''' <summary>
	''' Maps a preset paper name to width and height in inches, landscape, width first. A-series
	''' sizes are converted from cm, e.g. A4 29.7 cm / 2.54 = 11.69 in. An unknown name leaves the
	''' text boxes unchanged, and the globals are parsed again from them. "custom", in any letter
	''' case, exits before anything changes.
	''' </summary>
	Public Sub getpagesizesfrompagedimensions(ByVal pagedimensions As String)
		If LCase(pagedimensions) = "custom" Then Exit Sub
		Select Case pagedimensions
			Case "Letter Size(11 by 8.5 in)"
				tbpagesizex.Text = "11.0"
				tbpagesizey.Text = "8.5"
			Case "Legal Size(14 by 8.5 in)"
				tbpagesizex.Text = "14.0"
				tbpagesizey.Text = "8.5"
			Case "Ansi B(17 by 11 in)"
				tbpagesizex.Text = "17.0"
				tbpagesizey.Text = "11.0"
			Case "Ansi C(22 by 27 in)"
				tbpagesizex.Text = "22.0"
				tbpagesizey.Text = "17.0"
			Case "Ansi D(34 by 22 in)"
				tbpagesizex.Text = "34.0"
				tbpagesizey.Text = "22.0"
			Case "Ansi E(44 by 34 in)"
				tbpagesizex.Text = "44.0"
				tbpagesizey.Text = "34.0"
			Case "A4(29.7 by 21 cm)"
				tbpagesizex.Text = "11.69"
				tbpagesizey.Text = "8.27"
			Case "A3(42 by 29.7 cm)"
				tbpagesizex.Text = "16.53"
				tbpagesizey.Text = "11.69"
			Case "A2(59.4 by 43 cm)"
				tbpagesizex.Text = "23.38"
				tbpagesizey.Text = "16.93"
			Case "A1(84.1 by 59.4 cm)"
				tbpagesizex.Text = "33.11"
				tbpagesizey.Text = "23.38"
			Case "A0(118 by 84.1 cm)"
				tbpagesizex.Text = "46.46"
				tbpagesizey.Text = "33.11"
			Case "Executive Size(10.75 by 7.25 in)"
				tbpagesizex.Text = "10.75"
				tbpagesizey.Text = "7.25"
		End Select
		pagesizex = smartstringtodouble((tbpagesizex.Text))
		pagesizey = smartstringtodouble((tbpagesizey.Text))
	End Sub

	''' <summary>
	''' Runs only after setup. It applies the preset size, widens the page to fit the chart columns,
	''' saves the result at once and redraws.
	''' </summary>
	Private Sub PaperSizes_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbPaperSizes.SelectedIndexChanged


		If Not bFinalOptionsInitialized Then
			Exit Sub
		End If
		Select Case cbPaperSizes.Text
			Case "Letter Size(11 by 8.5 in)"
				tbpagesizex.Text = "11.0"
				tbpagesizey.Text = "8.5"
			Case "Legal Size(14 by 8.5 in)"
				tbpagesizex.Text = "14.0"
				tbpagesizey.Text = "8.5"
			Case "Ansi B(17 by 11 in)"
				tbpagesizex.Text = "17.0"
				tbpagesizey.Text = "11.0"
			Case "Ansi C(22 by 27 in)"
				tbpagesizex.Text = "22.0"
				tbpagesizey.Text = "17.0"
			Case "Ansi D(34 by 22 in)"
				tbpagesizex.Text = "34.0"
				tbpagesizey.Text = "22.0"
			Case "Ansi E(44 by 34 in)"
				tbpagesizex.Text = "44.0"
				tbpagesizey.Text = "34.0"
			Case "A4(29.7 by 21 cm)"
				tbpagesizex.Text = "11.69"
				tbpagesizey.Text = "8.27"
			Case "A3(42 by 29.7 cm)"
				tbpagesizex.Text = "16.53"
				tbpagesizey.Text = "11.69"
			Case "A2(59.4 by 43 cm)"
				tbpagesizex.Text = "23.38"
				tbpagesizey.Text = "16.93"
			Case "A1(84.1 by 59.4 cm)"
				tbpagesizex.Text = "33.11"
				tbpagesizey.Text = "23.38"
			Case "A0(118 by 84.1 cm)"
				tbpagesizex.Text = "46.46"
				tbpagesizey.Text = "33.11"
			Case "Executive Size(10.75 by 7.25 in)"
				tbpagesizex.Text = "10.75"
				tbpagesizey.Text = "7.25"
		End Select
		Dim narrowestwidth As Double = 0
		Dim pagesizexinpoints As Double = smartstringtodouble((tbpagesizex.Text))
		Dim pagesizeyinpoints As Double = smartstringtodouble((tbpagesizey.Text))
		' A width outside 5 to 300 is replaced by Letter's 11 before the fit check.
		If (pagesizexinpoints < 5) Or (pagesizexinpoints > 300) Then pagesizexinpoints = 11
		Dim colwidth As Double
		Dim inewstringwidth As Integer
		For x = 1 To 5
			colwidth = smartstringtodouble(objmilestonestemp.getcolumnproperty(x, "width"))
			narrowestwidth = narrowestwidth + colwidth
		Next x
		For x = 11 To 15
			colwidth = smartstringtodouble(objmilestonestemp.getcolumnproperty(x, "width"))
			narrowestwidth = narrowestwidth + colwidth
		Next x
		' Widens the page to fit columns 1 to 5 and 11 to 15 plus a 3 unit margin. For example,
		' widths summing to 12.4 on Letter give 12.4 + 3 = 15.4 > 11, so the width becomes
		' 13 + 3 = 16 (the sum rounded up) and the width text box is overwritten with it.
		If narrowestwidth + 3 > pagesizexinpoints Then
			inewstringwidth = CInt(Math.Ceiling(narrowestwidth)) + 3
			tbpagesizex.Text = CStr(inewstringwidth)
			pagesizexinpoints = inewstringwidth
		End If
		' Saved straight away, unlike the other options, which wait for getfinalsettings.
		saveregistrysetting("pagesizex", CStr(pagesizexinpoints))
		saveregistrysetting("pagesizey", CStr(pagesizeyinpoints))
		pagesizex = pagesizexinpoints
		pagesizey = pagesizeyinpoints
		showfinal()
	End Sub

	''' <summary>
	''' Returns 1 when the combo text is one of the twelve preset names and 0 otherwise. The result
	''' depends on cbPaperSizes.Text, not on instring.
	''' </summary>
	Function checkPaperSizestring(ByRef instring As String) As Integer
		checkPaperSizestring = 0
		Select Case cbPaperSizes.Text
			Case "Letter Size(11 by 8.5 in)"
				checkPaperSizestring = 1
			Case "Legal Size(14 by 8.5 in)"
				checkPaperSizestring = 1
			Case "Ansi B(17 by 11 in)"
				checkPaperSizestring = 1
			Case "Ansi C(22 by 27 in)"
				checkPaperSizestring = 1
			Case "Ansi D(34 by 22 in)"
				checkPaperSizestring = 1
			Case "Ansi E(44 by 34 in)"
				checkPaperSizestring = 1
			Case "A4(29.7 by 21 cm)"
				checkPaperSizestring = 1
			Case "A3(42 by 29.7 cm)"
				checkPaperSizestring = 1
			Case "A2(59.4 by 43 cm)"
				checkPaperSizestring = 1
			Case "A1(84.1 by 59.4 cm)"
				checkPaperSizestring = 1
			Case "A0(118 by 84.1 cm)"
				checkPaperSizestring = 1
			Case "Executive Size(10.75 by 7.25 in)"
				checkPaperSizestring = 1
		End Select
	End Function

	''' <summary>
	''' Fills the size boxes for a preset name and redraws. No column fit check is made and nothing
	''' is saved. The globals are not updated here, but showfinal reads the text boxes directly.
	''' </summary>
	Private Sub PaperSizes_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Select Case cbPaperSizes.Text
            Case "Letter Size(11 by 8.5 in)"
                tbpagesizex.Text = "11.0"
                tbpagesizey.Text = "8.5"
            Case "Legal Size(14 by 8.5 in)"
                tbpagesizex.Text = "14.0 "
                tbpagesizey.Text = "8.5"
            Case "Ansi B(17 by 11 in)"
                tbpagesizex.Text = "17.0"
                tbpagesizey.Text = "11.0"
            Case "Ansi C(22 by 27 in)"
                tbpagesizex.Text = "22.0"
                tbpagesizey.Text = "17.0"
            Case "Ansi D(34 by 22 in)"
                tbpagesizex.Text = "34.0"
                tbpagesizey.Text = "22.0"
            Case "Ansi E(44 by 34 in)"
                tbpagesizex.Text = "44.0"
                tbpagesizey.Text = "34.0"
            Case "A4(29.7 by 21 cm)"
                tbpagesizex.Text = "11.69"
                tbpagesizey.Text = "8.27"
            Case "A3(42 by 29.7 cm)"
                tbpagesizex.Text = "16.53"
                tbpagesizey.Text = "11.69"
            Case "A2(59.4 by 43 cm)"
                tbpagesizex.Text = "23.38"
                tbpagesizey.Text = "16.93"
            Case "A1(84.1 by 59.4 cm)"
                tbpagesizex.Text = "33.11"
                tbpagesizey.Text = "23.38"
            Case "A0(118 by 84.1 cm)"
                tbpagesizex.Text = "46.46"
                tbpagesizey.Text = "33.11"
            Case "Executive Size(10.75 by 7.25 in)"
                tbpagesizex.Text = "10.75"
                tbpagesizey.Text = "7.25"
        End Select

        showfinal()
    End Sub

    ''' <summary>
    ''' Sends the text box page size and the lines per page to the preview object and redraws.
    ''' Errors are logged and not rethrown.
    ''' </summary>
    Public Sub showfinal()
        fnname = "showfinal"
        Try
            ' Set before the visibility check, so a hidden form still marks the preview as
            ' pending.
            bNeedtoShowPreview = True
            If Not Me.Visible Then Exit Sub
            ' These locals hide the pagesizex and pagesizey globals; only the preview object
            ' receives these values.
            Dim pagesizex, pagesizey As Double
            If bFinalOptionsInitialized Then
                pagesizex = smartstringtodouble((tbpagesizex.Text))
                pagesizey = smartstringtodouble((tbpagesizey.Text))
                ' The size is sent only when both sides are under 100. Otherwise the preview keeps
                ' its previous size.
                If pagesizey < 100 And pagesizex < 100 Then
                    objmilestonestemp.setpagesize(pagesizex, pagesizey)
                End If
            End If
            ' The text is passed as is; Option Strict Off lets it convert to whatever type the
            ' method expects.
            objmilestonestemp.setlinesperpage(updownLinesPerPage.Text)
            ShowPreview3()
        Catch ex As Exception
            logerrormessage("E1", "showfinal")
        End Try
    End Sub

	''' <summary>
	''' Also sets iSetBestFit and the Li label, which SetBestFit_CheckedChanged does not.
	''' </summary>
	Private Sub SetBestFit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If Not bFinalOptionsInitialized Then
			Exit Sub
		End If
		If chkSetBestFit.CheckState = System.Windows.Forms.CheckState.Checked Then
			chkreducerows.Enabled = True
			updownLinesPerPage.Enabled = False
			Li.Enabled = False
			iSetBestFit = 1
		Else
			chkreducerows.Enabled = False
			updownLinesPerPage.Enabled = True
			Li.Enabled = True
			iSetBestFit = 0
		End If
	End Sub

	Private Sub Shrink_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If Not bFinalOptionsInitialized Then
			Exit Sub
		End If
		' CheckState converts to 0 for Unchecked, 1 for Checked and 2 for Indeterminate.
		iReduceRows = CInt(chkreducerows.CheckState)
	End Sub

	Private Sub Helpbutton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim HelpResult As Integer
        ' Option Strict Off converts the 7.0 literal to the Integer context id.
        HelpResult = HtmlHelp(MyBase.Handle.ToInt32(), helpfilename, HH_HELP_CONTEXT, 7.0)
    End Sub


    ''' <summary>
    ''' Unlike the other best fit handlers, this one does not check bFinalOptionsInitialized, so it
    ''' also runs while initfinaloptions sets the box. iSetBestFit is not changed here;
    ''' getfinalsettings reads the box later.
    ''' </summary>
    Private Sub SetBestFit_CheckedChanged(sender As Object, e As EventArgs) Handles chkSetBestFit.CheckedChanged
        If chkSetBestFit.CheckState = System.Windows.Forms.CheckState.Checked Then
            updownLinesPerPage.Enabled = False
            chkreducerows.Enabled = True
        Else
            updownLinesPerPage.Enabled = True
            chkreducerows.Enabled = False
        End If
        refreshpictures()
    End Sub


    ''' <summary>
    ''' Changes only the preview legend height. iShowLegend is updated later, when getfinalsettings
    ''' reads the box.
    ''' </summary>
    Private Sub Legend_CheckedChanged(sender As Object, e As EventArgs) Handles chkLegend.CheckedChanged
        logthis("1", "legend_checkedChanged")
        If Not bFinalOptionsInitialized Then
            Exit Sub
        End If
        If chkLegend.CheckState = System.Windows.Forms.CheckState.Checked Then
            logthis("2", "legend_checkedChanged TRUE")
            objmilestonestemp.setlegendheight(0.7)
            logthis("3", "legend_checkedChanged before refreshpictures")
            refreshpictures()
            logthis("4", "legend_checkedChanged after refreshpictures")
        Else
            logthis("5", "legend_checkedChanged FALSE")
            objmilestonestemp.setlegendheight(0.0)
            logthis("6", "legend_checkedChanged before refreshpictures")
            refreshpictures()
            logthis("7", "legend_checkedChanged after refreshpictures")
        End If
    End Sub

    ''' <summary>
    ''' Detects a comma decimal separator by formatting 345, which has no thousands group. "345.00"
    ''' has no comma, but "345,00" does. In that case the dots in the input become commas, e.g.
    ''' "8.5" becomes "8,5". CDbl throws if the result does not parse. Otherwise the input is
    ''' returned unchanged.
    ''' </summary>
    Function getInternationalNumberstring(StringIn As String) As String

        Dim dTest As Double
        getInternationalNumberstring = StringIn
        Dim sTest As String = Format(345, "n")
        Dim iCommas As Integer = InStr(sTest, ",")
        If iCommas > 0 Then

            StringIn = Replace(StringIn, ".", ",")
            dTest = CDbl(StringIn)

            getInternationalNumberstring = StringIn

        End If



    End Function

    Private Sub LinesPerPage_ValueChanged(sender As Object, e As EventArgs) Handles updownLinesPerPage.ValueChanged
        ' Ignored while the form is hidden, so setting the value during setup does not redraw the
        ' preview.
        If Not Me.Visible Then Exit Sub
        LinesPerPage = Convert.ToInt32(updownLinesPerPage.Value)
        showfinal()
    End Sub


    Private Sub HelpMePlease_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        HelpTopicNumber = 69
        ' showthehelp reads the HelpTopicNumber global set on the line before.
        pcwizfns.showthehelp(Me)
    End Sub


    ''' <summary>
    ''' Typing a size marks the paper as "custom", so getpagesizesfrompagedimensions will not
    ''' overwrite the typed values.
    ''' </summary>
    Private Sub pagesizex_Validated(sender As Object, e As EventArgs)
        cbPaperSizes.Text = "custom"
    End Sub

    Private Sub NextButton_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        ' Saves before moving on, so the next options page and later visits see these values.
        getfinalsettings()
        shownewform(frmFinalOptions2, Me)
    End Sub


    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles btnButton1.Click
        ' Maximizes the preview object's window and opens its logarithmic dialog before the
        ' pictures are refreshed.
        objmilestonestemp.maximizewindow()

        objmilestonestemp.showlogarithmicdialog()
        refreshpictures()

    End Sub


End Class
