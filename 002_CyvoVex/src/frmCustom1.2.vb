''' <summary>
''' Windows form that lists the custom templates and loads the chosen one into objmilestonestemp. It
''' gathers the start and finish symbol text options, saves them to the registry, and then either
''' opens the next wizard form or builds the chart. Load splits the pipe-separated
''' customtemplatestring into full paths, shows only their file names, and loads one template.
''' bCustom1Initialized stays False until loading ends, so the selection handler ignores changes
''' made during setup. Next and Finish both call getcustomoptions first, so the globals and the
''' registry match the controls before the next step runs.
''' </summary>
Friend Class frmCustom1
    Private numitemstodisplay As Integer
    ''' <summary>
    ''' Scratch fields shared by the loop in Load. tempstring keeps the display name of the template
    ''' that ends up loaded.
    ''' </summary>
    Dim xx As Integer
    Dim nLen As Integer
    Dim nPos As Integer
    Dim tempstring As String
    ''' <summary>
    ''' Full path of the template loaded in Load. It is copied back into customptemplatename once
    ''' setup is done.
    ''' </summary>
    Dim lastcustomtemplate As String
    Dim newformtoshow As Form

    ''' <summary>
    ''' Closing the window runs the same Cleanup as the Cancel button.
    ''' </summary>
    Private Sub frmCustom1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Cleanup()
    End Sub
    Private Sub Custom1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fnname = "frmCustom1_Load"
        Try
            ' Kept False until the end of Load, so customtemplate_SelectedIndexChanged exits early
            ' for any selection change raised while the combo box is being filled or set.
            bCustom1Initialized = False
            WhichMain = "customtemplate" ' set which is being used in MPC
        Catch ex As Exception
            logerrormessage(("E1"), "frmCustom1_Load")
        End Try
        If nCustomTemplates > 0 Then
            Try
                logthis("customtemplatestring from registry: " & customtemplatestring, " frmCustom1")
                ' customtemplatex holds full paths. The loop reads only the first nCustomTemplates
                ' entries, so the split must give at least that many.
                customtemplatex = Split(customtemplatestring, "|")
                cbcustomtemplate.Items.Clear()
                For xx = 0 To nCustomTemplates - 1
                    logthis("customtemplate: " & xx & " " & customtemplatex(xx), " frmCustom1")
                    ' This keeps the text after the last backslash. For "C:\Templates\a.mpt", nLen
                    ' is 18 and nPos is 13, so the 5 characters "a.mpt" are shown. With no
                    ' backslash, nPos is 0 and the whole string is kept.
                    nLen = Len(customtemplatex(xx))
                    nPos = InStrRev(customtemplatex(xx), "\")
                    tempstring = Right(customtemplatex(xx), nLen - nPos)
                    cbcustomtemplate.Items.Add(tempstring)
                    logthis("Adding string to dialog box", " frmCustom1")
                Next
                ' The last listed template is the default choice.
                customptemplatename = customtemplatex(nCustomTemplates - 1)
                If objmilestonestemp Is Nothing Then
                    logthis("object is nothing 1", " frmCustom1_Load")
                End If
            Catch ex As Exception
                logerrormessage(("E2"), "frmCustom1_Load")
            End Try
        End If ' If nCustomTemplates > 0 Then
        Try
            If nCustomTemplates > 0 Then
                ' The last entry is used if it is longer than 5 characters. Otherwise the first
                ' entry is loaded, and tempstring is set to its display name so the box matches
                ' it. In the first case tempstring still holds the last name from the loop.
                If Len(customtemplatex(nCustomTemplates - 1)) > 5 Then
                    objmilestonestemp.loadfile(customtemplatex(nCustomTemplates - 1))
                Else
                    objmilestonestemp.loadfile(customtemplatex(0))
                    customptemplatename = customtemplatex(0)
                    tempstring = CStr(cbcustomtemplate.Items(0))
                End If
            End If
            GetScheduleTags()
            SetColumnSettings.SetCustomWizardOptions()
            ' "1" is passed as the default value, so the check box starts ticked when nothing has
            ' been saved.
            iResetDateRangeCustomImport = CInt(getregistrysettinginteger("iResetDateRangeCustomImport", "1"))
            If iResetDateRangeCustomImport = 1 Then
                chkResetDateRange.Checked = True
            Else
                chkResetDateRange.Checked = False
            End If
            bCustom1Initialized = True
            refreshpictures()
            If nCustomTemplates > 0 Then
                ' The same index choice as above, so lastcustomtemplate is the path that was
                ' actually loaded.
                lastcustomtemplate = customtemplatex(If(Len(customtemplatex(nCustomTemplates - 1)) > 5, nCustomTemplates - 1, 0))
            End If
            ' tempstring holds the display name of the loaded template, so the box shows that
            ' template.
            cbcustomtemplate.Text = tempstring
        Catch ex As Exception
            logerrormessage(("E3"), "frmCustom1_Load")
            ' On error this jumps past the second SetCustomWizardOptions call and past the restore
            ' of customptemplatename. It still refreshes the pictures and marks the form
            ' initialized.
            GoTo showpictures
        End Try
        SetColumnSettings.SetCustomWizardOptions()
        ' Sets customptemplatename back to the loaded template's path after SetCustomWizardOptions
        ' has run a second time.
        customptemplatename = lastcustomtemplate
showpictures:
        refreshpictures()
        bCustom1Initialized = True
    End Sub
    Private Sub Back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Back and Main Menu both return to the main window.
        newformtoshow = My.Forms.frmMainWindow
        shownewform(newformtoshow, Me)
    End Sub
    Private Sub MainMenuButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        newformtoshow = My.Forms.frmMainWindow
        shownewform(newformtoshow, Me)
    End Sub
    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Cleanup()
    End Sub
    Private Sub Finish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        ' Options are gathered before MakeMPchart so the chart uses the current control values.
        Me.Hide()
        fnname = "charttext_Finish_Click"
        getcustomoptions()
        MakeMPchart()
    End Sub
    ''' <summary>
    ''' Each enabled combo box has its text cleaned by FixedUpText and stored in its global field. A
    ''' disabled box leaves its field unchanged. Every field is then written to the registry whether
    ''' or not its box was enabled, along with the reset-date, summary-bar and critical-red flags.
    ''' </summary>
    Private Sub getcustomoptions()
        If chkResetDateRange.Checked Then
            iResetDateRangeCustomImport = 1
        Else
            iResetDateRangeCustomImport = 0
        End If
        Dim mtemptextbox As ComboBox
        If cbStartSymbolTextLine1.Enabled = True Then
            mtemptextbox = cbStartSymbolTextLine1
            StartSymbolTextLine1Field = FixedUpText(mtemptextbox.Text)
        End If
        If cbStartSymbolTextLine2.Enabled = True Then
            mtemptextbox = cbStartSymbolTextLine2
            StartSymbolTextLine2Field = FixedUpText(mtemptextbox.Text)
        End If
        If cbStartSymbolTextLine3.Enabled = True Then
            mtemptextbox = cbStartSymbolTextLine3
            StartSymbolTextLine3Field = FixedUpText(mtemptextbox.Text)
        End If

        If cbFinishSymbolTextLine1.Enabled = True Then
            mtemptextbox = cbFinishSymbolTextLine1
            FinishSymbolTextLine1Field = FixedUpText(mtemptextbox.Text)
        End If
        If cbFinishSymbolTextLine2.Enabled = True Then
            mtemptextbox = cbFinishSymbolTextLine2
            FinishSymbolTextLine2Field = FixedUpText(mtemptextbox.Text)
        End If
        If cbFinishSymbolTextLine3.Enabled = True Then
            mtemptextbox = cbFinishSymbolTextLine3
            FinishSymbolTextLine3Field = FixedUpText(mtemptextbox.Text)
        End If
        If cbfinishsymbolnote.Enabled = True Then
            mtemptextbox = cbfinishsymbolnote
            FinishSymbolNoteField = FixedUpText(mtemptextbox.Text)
        End If
        If cbStartSymbolNote.Enabled = True Then
            mtemptextbox = cbStartSymbolNote
            StartSymbolNoteField = FixedUpText(mtemptextbox.Text)
        End If

        saveregistrysetting("symbolnotefinishfield", FinishSymbolNoteField)
        saveregistrysetting("StartSymbolNoteField", StartSymbolNoteField)
        saveregistrysetting("StartSymbolTextLine1", StartSymbolTextLine1Field)
        saveregistrysetting("StartSymbolTextLine2", StartSymbolTextLine2Field)
        saveregistrysetting("StartSymbolTextLine3", StartSymbolTextLine3Field)
        saveregistrysetting("iResetDateRangeCustomImport", CStr(iResetDateRangeCustomImport))
        saveregistrysetting("FinishSymbolTextLine1", FinishSymbolTextLine1Field)
        saveregistrysetting("FinishSymbolTextLine2", FinishSymbolTextLine2Field)
        saveregistrysetting("FinishSymbolTextLine3", FinishSymbolTextLine3Field)
        saveregistrysetting("iAddProjectSummaryBars", CStr(iAddProjectSummaryBars))
        saveregistrysetting("icriticaltasksRed", CStr(icriticaltasksRed))
    End Sub
    Private Sub NextButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim t As String
        ' The type is run through FixedUpText before it is compared. The six coded types go to
        ' frmCoded and every other type goes to frmCustomOptions.
        t = FixedUpText(CustomTemplateType)
        getcustomoptions()
        If t = "codedpresentationtimeline" Or t = "birdsonthewire" Or _
            t = "codedganttchart" Or t = "codedfinishdates" Or t = "dynamicrollup" _
            Or t = "codedganttbars" Then
            ' Load sets WhichMain to "customtemplate", so arriving from this form disables the
            ' type box on frmCoded.
            If WhichMain = "customtemplate" Then
                My.Forms.frmCoded.cbcustomtype.Enabled = False
            Else
                My.Forms.frmCoded.cbcustomtype.Enabled = True
            End If
            newformtoshow = My.Forms.frmCoded
        Else
            newformtoshow = My.Forms.frmCustomOptions
        End If
        shownewform(newformtoshow, Me)
    End Sub
    Private Sub CriticalTasksRed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkColorCriticalTasksRed.CheckedChanged
        ' Stores the check box result, then has frmSymbologyOptions apply it.
        icriticaltasksRed = getcheckboxvalue(chkColorCriticalTasksRed, "icriticaltasksRed")
        My.Forms.frmSymbologyOptions.setcriticalred()
    End Sub


    Private Sub customtemplate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbcustomtemplate.SelectedIndexChanged
        fnname = "frmcustom1_customtemplate_selectIndexchanged"
        Dim catchup As Integer
        bNeedtoShowPreview = True
        ' The preview flag is raised even during initialization, before this guard returns.
        If Not bCustom1Initialized Then Exit Sub
        ' Items were added in the same order as customtemplatex, so the selected index also
        ' indexes the path array.
        catchup = cbcustomtemplate.SelectedIndex
        If Not nCustomTemplates > 0 Then
            objmilestonestemp.displaymessagebox("No custom templates can be found.")
            ' With no templates, the user sees a message and goes back to the main window.
            newformtoshow = My.Forms.frmMainWindow : shownewform(newformtoshow, Me) : Exit Sub
        End If
        ' customptemplatename holds the display text until it is replaced by the full path just
        ' below. The "not found" message at the end shows whichever value was set last.
        customptemplatename = cbcustomtemplate.Text
        Try
            objmilestonestemp.refresh()
            customptemplatename = customtemplatex(catchup)
            objmilestonestemp.loadfile(customptemplatename)
            GetScheduleTags()
            valuesetalignment = CStr(objmilestonestemp.getvaluesetdatealignment)
            ' Page height and width come from the template as strings and are converted into the
            ' global page size.
            Dim pageheight As Double = smartstringtodouble((objmilestonestemp.getpageheight))
            Dim pagewidth As Double = smartstringtodouble((objmilestonestemp.getpagewidth))
            pagesizey = pageheight
            pagesizex = pagewidth
            objmilestonestemp.setcurrentdate("reset")
            SetColumnSettings.SetCustomWizardOptions()
            ' setcriticalred is skipped for these two ptemplatename values.
            If Not ptemplatename = "codedsymbolsandbars" And Not ptemplatename = "codedoutlined" Then
                My.Forms.frmSymbologyOptions.setcriticalred()
            End If
            refreshpictures()
            ' Returning here means the "not found" message is shown only after an exception.
            Exit Sub
        Catch ex As Exception
            logerrormessage(("E1"), "frmcustom1_customtemplate_selectIndexchanged")
        End Try
        objmilestonestemp.displaymessagebox("Template: " & customptemplatename & " not found.")
    End Sub
    Private Sub ProjectSummaryDates_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbProjectSummaryBars.CheckedChanged
        ' This radio button and rbMilestonesSummaryBars both set iAddProjectSummaryBars. A project
        ' selection gives 1 and a milestones selection gives 0.
        If rbProjectSummaryBars.Checked Then
            iAddProjectSummaryBars = 1
        Else
            iAddProjectSummaryBars = 0
        End If
    End Sub
    Private Sub MilestonesSummaryDates_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbMilestonesSummaryBars.CheckedChanged
        ' This is the inverse test, so checking milestones gives 0 and unchecking it gives 1.
        If rbMilestonesSummaryBars.Checked = False Then
            iAddProjectSummaryBars = 1
        Else
            iAddProjectSummaryBars = 0
        End If
    End Sub
    Private Sub HelpMePlease_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens help topic 1 for this form.
        HelpTopicNumber = 1
        showthehelp(Me)
    End Sub
    ''' <summary>
    ''' Nothing happens on change. The box is read only when getcustomoptions runs.
    ''' </summary>
    Private Sub chkResetDateRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkResetDateRange.CheckedChanged
    End Sub
End Class
