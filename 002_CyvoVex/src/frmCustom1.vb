' Runs the wizard page where the user picks a saved custom template and sets symbol text, note and
' date-range options before the chart is built. On load it splits the template string on "|",
' lists each file name in the drop-down, loads one template into objmilestonestemp and fills the
' option controls. Selection changes only reload a template once load has finished and set
' bCustom1Initialized. Next and Finish both go through getcustomoptions, which copies enabled
' controls into shared globals and saves them to the registry. Next then opens the coded or
' general options page, and Finish draws the chart.
Imports CyvoVex.pcwizfns
Imports CyvoVex.pcwizmain
Imports CyvoVex.setcolumnsettings

Friend Class FrmCustom1


    Dim numitemstodisplay As Integer
    ''' <summary>
    ''' Loop index and string positions shared by the load code for cutting template paths down to
    ''' file names.
    ''' </summary>
    Dim xx As Integer
    Dim nLen As Integer
    Dim nPos As Integer

    ''' <summary>
    ''' After load, holds the display name of the template that was loaded, which is then written
    ''' into the drop-down text.
    ''' </summary>
    Dim tempstring As String

    ''' <summary>
    ''' Full path of the template loaded at startup; it is copied back into customptemplatename at
    ''' the end of load.
    ''' </summary>
    Dim lastcustomtemplate As String
    ''' <summary>
    ''' Target form handed to shownewform by the navigation buttons.
    ''' </summary>
    Dim newformtoshow As Form


	''' <summary>
	''' Closing the window runs the same Cleanup as the Cancel button.
	''' </summary>
	Private Sub FrmCustom1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
		Cleanup()
    End Sub
	Private Sub Custom1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fnname = "frmCustom1_Load"

        Try
            ' Cleared first so SelectedIndexChanged ignores the events raised while the combobox
            ' is being filled.
            bCustom1Initialized = False

            ' NextButton_Click reads this value to lock the template-type choice on frmCoded.
            WhichMain = "customtemplate"

        Catch ex As Exception
            logerrormessage("E1", "frmCustom1_Load")
        End Try


        If nCustomTemplates > 0 Then
            Try
                logthis("customtemplatestring from registry: " & customtemplatestring, " frmCustom1")
                ' nCustomTemplates, not the split length, sets how many entries are read; if the
                ' split gives fewer, the index error is caught and logged as E2.
                customtemplatex = Split(customtemplatestring, "|")
                cbcustomtemplate.Items.Clear()
                ' fill the combobox with any custom templates from the registry
                For xx = 0 To nCustomTemplates - 1


                    logthis("customtemplate: " & xx & " " & customtemplatex(xx), " frmCustom1")
                    nLen = Len(customtemplatex(xx))
                    nPos = InStrRev(customtemplatex(xx), "\")
                    ' Keeps only the text after the last backslash, e.g. "C:\t\a.ext" gives nLen
                    ' 10 and nPos 5, so Right(..., 5) is "a.ext"; with no backslash nPos is 0 and
                    ' the whole string is kept.
                    tempstring = Microsoft.VisualBasic.Right(customtemplatex(xx), nLen - nPos)
                    cbcustomtemplate.Items.Add(tempstring)

                    logthis("Adding string to dialog box", " frmCustom1")

                Next xx
                ' now set the custom template

                customptemplatename = customtemplatex(nCustomTemplates - 1)
                If objmilestonestemp Is Nothing Then
                    logthis("object is nothing 1", " frmCustom1_Load")
                End If
            Catch ex As Exception
                logerrormessage("E2", "frmCustom1_Load")
            End Try
        End If


        Try
            If (nCustomTemplates > 0) Then
                ' An entry of five characters or fewer, such as an empty one after a trailing "|",
                ' is not loaded, and the first template is used instead; otherwise tempstring
                ' keeps the last name set in the loop.
                If Len(customtemplatex(nCustomTemplates - 1)) > 5 Then

                    objmilestonestemp.LoadFile(customtemplatex(nCustomTemplates - 1))
                Else
                    objmilestonestemp.LoadFile(customtemplatex(0))
                    tempstring = CStr(cbcustomtemplate.Items(0))
                End If

            End If

            GetScheduleTags()

            setcustomwizardoptions()
            iResetDateRangeCustomImport = getregistrysettingInteger("iResetDateRangeCustomImport", "1")

			If iResetDateRangeCustomImport = 1 Then
                chkResetDateRange.Checked = True
            Else
                chkResetDateRange.Checked = False

            End If

            bCustom1Initialized = True

            refreshpictures()

            If (nCustomTemplates > 0) Then
                ' Picks the same index as the LoadFile branch above, so the stored path matches
                ' the template that was loaded.
                lastcustomtemplate = customtemplatex(If(Len(customtemplatex(nCustomTemplates - 1)) > 5, nCustomTemplates - 1, 0))
            End If

            ' tempstring holds the display name of the loaded template.
            cbcustomtemplate.Text = tempstring
        Catch ex As Exception
            logerrormessage("E3", "frmCustom1_Load")
        End Try

        ' These run again outside the Try, so the options and previews are still refreshed when a
        ' step above failed.
        setcustomwizardoptions()
        customptemplatename = lastcustomtemplate
        refreshpictures()

        bCustom1Initialized = True

    End Sub


    Private Sub Back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        newformtoshow = frmMainWindow


        shownewform(newformtoshow, Me)
    End Sub
    Private Sub MainMenuButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        newformtoshow = frmMainWindow
        shownewform(newformtoshow, Me)
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Cleanup()
    End Sub

    Private Sub Finish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        ' The form is hidden before the chart is built, and getcustomoptions runs first so
        ' MakeMPchart sees the current selections.
        Me.Hide()
        fnname = "charttext_Finish_Click"

        getcustomoptions()
        MakeMPchart()

    End Sub


	''' <summary>
	''' Only enabled controls overwrite their globals; a disabled control leaves the earlier value,
	''' which is still saved to the registry below along with the checkbox and radio-button values.
	''' </summary>
	Private Sub getcustomoptions()
		Dim param As String

		If chkResetDateRange.Checked Then
			iResetDateRangeCustomImport = 1
		Else
			iResetDateRangeCustomImport = 0
		End If
		' effect of scheduletags
		If cbStartSymbolTextLine1.Enabled Then
			StartSymbolTextLine1Field = pcwizfns.FixedUpText(cbStartSymbolTextLine1.Text)
		End If

		If cbStartSymbolTextLine2.Enabled Then
			StartSymbolTextLine2Field = pcwizfns.FixedUpText(cbStartSymbolTextLine2.Text)
		End If

		If cbStartSymbolTextLine3.Enabled Then
			StartSymbolTextLine3Field = pcwizfns.FixedUpText(cbStartSymbolTextLine3.Text)
		End If

		If cbFinishSymbolTextLine1.Enabled Then
			FinishSymbolTextLine1Field = pcwizfns.FixedUpText(cbFinishSymbolTextLine1.Text)
		End If

		If cbFinishSymbolTextLine2.Enabled Then
			FinishSymbolTextLine2Field = pcwizfns.FixedUpText(cbFinishSymbolTextLine2.Text)
		End If

		If cbFinishSymbolTextLine3.Enabled Then
			FinishSymbolTextLine3Field = pcwizfns.FixedUpText(cbFinishSymbolTextLine3.Text)
		End If
		' end effect of scheduletags

		' notes
		If cbfinishsymbolnote.Enabled Then
			FinishSymbolNoteField = pcwizfns.FixedUpText(cbfinishsymbolnote.Text)
		End If

		If cbStartSymbolNote.Enabled Then
			StartSymbolNoteField = pcwizfns.FixedUpText(cbStartSymbolNote.Text)
		End If


        param = "symbolnotefinishfield"
        saveregistrysetting(param, FinishSymbolNoteField)
        param = "StartSymbolNoteField"
		saveregistrysetting(param, StartSymbolNoteField)

        param = "StartSymbolTextLine1"
        saveregistrysetting(param, StartSymbolTextLine1Field)

        param = "StartSymbolTextLine2"
        saveregistrysetting(param, StartSymbolTextLine2Field)

        param = "StartSymbolTextLine3"
        saveregistrysetting(param, StartSymbolTextLine3Field)

        param = "iResetDateRangeCustomImport"
        saveregistrysetting(param, CStr(iResetDateRangeCustomImport))

        param = "FinishSymbolTextLine1"
        saveregistrysetting(param, FinishSymbolTextLine1Field)

        param = "FinishSymbolTextLine2"
        saveregistrysetting(param, FinishSymbolTextLine2Field)

        param = "FinishSymbolTextLine3"
        saveregistrysetting(param, FinishSymbolTextLine3Field)

        param = "iAddProjectSummaryBars"
        saveregistrysetting(param, CStr(iAddProjectSummaryBars))

        param = "icriticaltasksRed"
        saveregistrysetting(param, CStr(icriticaltasksRed))

    End Sub

    Private Sub NextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim ptemptemplatename As String


        ' The template type is normalised first so it can be matched against the six coded
        ' template names below.
        ptemptemplatename = fixeduptext(CustomTemplateType)
        getcustomoptions()

        ' codedganttbars

        If ptemptemplatename = "codedpresentationtimeline" Or ptemptemplatename = "birdsonthewire" Or ptemptemplatename = "codedganttchart" Or ptemptemplatename = "codedfinishdates" Or ptemptemplatename = "dynamicrollup" Or ptemptemplatename = "codedganttbars" Then
            ' Coming from this page the template type is already fixed, so the type combobox on
            ' frmCoded is disabled.
            If WhichMain = "customtemplate" Then
                frmCoded.cbcustomtype.Enabled = False
            Else
                frmCoded.cbcustomtype.Enabled = True
            End If
            newformtoshow = frmCoded

        Else
            newformtoshow = frmCustomOptions

        End If


        shownewform(newformtoshow, Me)
    End Sub

    Private Sub CriticalTasksRed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkColorCriticalTasksRed.CheckedChanged
        ' Keeps frmSymbologyOptions in step with this checkbox; the value reaches the registry in
        ' getcustomoptions.
        icriticaltasksRed = getcheckboxvalue(chkColorCriticalTasksRed, "icriticaltasksRed")
        frmSymbologyOptions.setcriticalred()

    End Sub

	Private Sub Customtemplate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbcustomtemplate.SelectedIndexChanged
		Dim tempindex As Integer
		Dim nxsize As Double
		Dim nysize As Double
		fnname = "frmcustom1_customtemplate_selectIndexchanged"
		' The preview flag is set even while loading, before the guard exits.
		bNeedtoShowPreview = True
		If Not bCustom1Initialized Then
			Exit Sub
		End If
		tempindex = cbcustomtemplate.SelectedIndex
		If nCustomTemplates > 0 Then


			' the template was changed in the drop down combo
			customptemplatename = cbcustomtemplate.Text

			Try


				objmilestonestemp.refresh()


				' The combobox index is used directly into customtemplatex, which works because
				' Load added the items in the same order; the full path replaces the display text
				' set just above.
				customptemplatename = customtemplatex(tempindex)


				objmilestonestemp.LoadFile(customptemplatename)


                If ptemplatename <> "codedsymbolsandbars" Then
                    GetScheduleTags()
                End If


                valuesetalignment = objmilestonestemp.getvaluesetdatealignment()

				' Page size is read from the loaded template as text and converted before being
				' stored in the shared page-size values.
				nysize = smartstringtodouble(objmilestonestemp.getpageheight)
				nxsize = smartstringtodouble(objmilestonestemp.getpagewidth)

				pagesizey = nysize
				pagesizex = nxsize
				objmilestonestemp.setcurrentdate("reset")


				setcustomwizardoptions()

                If ptemplatename <> "codedsymbolsandbars" And ptemplatename <> "codedoutlined" Then
                    frmSymbologyOptions.setcriticalred()

                End If
				refreshpictures()

			Catch ex As Exception
				logerrormessage("E1", "frmcustom1_customtemplate_selectIndexchanged")

				' If the failure happens before the path is looked up, the message shows the
				' drop-down text instead of the path.
				objmilestonestemp.displaymessagebox("Template: " & customptemplatename & " not found.")
			End Try
		Else
			' With no templates there is nothing to choose, so the user is sent back to the main
			' window.
			objmilestonestemp.displaymessagebox("No custom templates can be found.")
			newformtoshow = frmMainWindow
			shownewform(newformtoshow, Me)


			Exit Sub

		End If
	End Sub

    Private Sub ProjectSummaryDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbProjectSummaryBars.CheckedChanged
        ' This handler and the one for rbMilestonesSummaryBars both write iAddProjectSummaryBars;
        ' when the choice switches, both fire and both set the same value, so the order does not
        ' matter.
        If rbProjectSummaryBars.Checked Then
            iAddProjectSummaryBars = 1
        Else
            iAddProjectSummaryBars = 0
        End If


    End Sub

    Private Sub MilestonesSummaryDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMilestonesSummaryBars.CheckedChanged
        If rbMilestonesSummaryBars.Checked Then
            iAddProjectSummaryBars = 0
        Else
            iAddProjectSummaryBars = 1
        End If


    End Sub
    Private Sub HelpMePlease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        ' Topic 1 is the help page shown for this form.
        HelpTopicNumber = 1

        showthehelp(Me)

    End Sub

    ''' <summary>
    ''' Empty on purpose in effect: the checkbox is only read when getcustomoptions runs.
    ''' </summary>
    Private Sub ChkResetDateRange_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkResetDateRange.CheckedChanged

    End Sub

End Class
