' Lets the user pick a custom template from a pipe-separated list of paths, loads the chosen file
' into objmilestonestemp, and moves chart options between this form's controls and shared settings
' stored through Getregistrysetting and Saveregistrysetting. On load, the list is filtered to
' files that pass FileExistsCheck and compacted so that combo positions match array positions. The
' last entry found is loaded, and the saved values are pushed into the controls. Changing the
' combo reloads the template, but only once bCustom1Initialized is set. Next, Finish and Back call
' Getcustomoptions to save values before showing another form or building the chart.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Drawing.Drawing2D

Public Class FormWizardCustomTemplate
    ''' <summary>
    ''' Full paths of the templates that passed the existence check, filled from index 0 upward so
    ''' that combo item i and entry i name the same file; indexes run from 0 to 200.
    ''' </summary>
    Public realcustomtemplatelist(200) As String
    ''' <summary>
    ''' Index of the last filled slot in realcustomtemplatelist, -1 when none is filled; the count
    ''' of templates found is this value plus 1.
    ''' </summary>
    Public nRealCustomTemplates As Integer

    Private ReadOnly numitemstodisplay As Integer
    Private ReadOnly xx As Integer
    ''' <summary>
    ''' nLen, nPos and tempstring are scratch values used to cut a full path down to its file name.
    ''' </summary>
    Private nLen As Integer
    Private nPos As Integer
    Private tempstring As String

    ''' <summary>
    ''' Full path of the template chosen during Load; it is copied to customptemplatename only when
    ''' Load finishes without an exception.
    ''' </summary>
    Private lastcustomtemplate As String

    Private newformtoshow As Form
    ''' <summary>
    ''' Closing the window runs the same cleanup as the Cancel button.
    ''' </summary>
    Private Sub FormCustom1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' Builds the template combo, loads a template, then restores saved options into the controls,
    ''' keeping the combo handler disabled until the list and text are in place.
    ''' </summary>
    Private Sub Custom1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        FNname = "frmCustom1_Load"

        Dim i As Integer
        Dim ex As Exception

        Try
            ' Cleared first so that CBcustomtemplate_SelectedIndexChanged, which can fire while
            ' items are cleared, added or given text, exits early instead of loading templates
            ' while the list is being built.
            bCustom1Initialized = False
            WhichMain = "customtemplate"
        Catch ex1 As Exception
            Logerrormessage("E1", "frmCustom1_Load")
        End Try


        ' Starts at -1 so that the first template found is stored at index 0.
        nRealCustomTemplates = -1

        If nCustomTemplates > 0 Then
            Try
                ' Only the first nCustomTemplates pieces of the split string are read by the loop
                ' below.
                customtemplatex = Split(customtemplatestring, "|")
                CBcustomtemplate.Items.Clear()
                For i = 0 To (nCustomTemplates - 1)
                    'since some template are missing for a particular version of the software we will make a temporary array that cleans up and it's empty for the ones we don't
                    nLen = Len(customtemplatex(i)) 'for backslash insert
                    ' nPos is the position of the last "\" or "/", or 0 when there is none, so
                    ' Right keeps only the file name: for "C:\t\a.xml" the length is 10 and the
                    ' last "\" is at 5, so Right keeps the 5 characters "a.xml".
                    nPos = Math.Max(InStrRev(customtemplatex(i), "\"), InStrRev(customtemplatex(i), "/"))
                    tempstring = Microsoft.VisualBasic.Right((customtemplatex(i)), nLen - nPos)

                    Try
                        ' An entry whose check throws is skipped silently, like a missing file,
                        ' and the loop goes on.
                        If FileExistsCheck(customtemplatex(i)) Then
                            CBcustomtemplate.Items.Add(tempstring)
                            nRealCustomTemplates += 1
                            realcustomtemplatelist(nRealCustomTemplates) = customtemplatex(i) 'if the template doesn't exist then this name will be blank in the splint template list and will not be displayed
                        End If
                    Catch err As Exception
                    End Try
                Next

                ' Copies the compacted paths over the front of customtemplatex so that combo index
                ' i maps to customtemplatex(i); slots after nRealCustomTemplates keep their old
                ' values.
                For i = 0 To nRealCustomTemplates
                    customtemplatex(i) = realcustomtemplatelist(i)
                Next


                ' From here nCustomTemplates equals the number of templates found. With three
                ' templates found it becomes 3, and index 2 is used below.
                nCustomTemplates = nRealCustomTemplates + 1


                ' The last template found becomes the current one; if none was found,
                ' nCustomTemplates is 0, the index -1 throws, and the exception is logged as E2.
                customptemplatename = customtemplatex(nCustomTemplates - 1)
                If objmilestonestemp Is Nothing Then
                    Logerrormessage("object is nothing 1", " frmCustom1_Load")
                End If
            Catch ex1 As Exception
                Logerrormessage("E2", "frmCustom1_Load")
            End Try
        End If

        Try
            If nCustomTemplates > 0 Then
                ' A path of five characters or fewer is not loaded; the first entry is loaded
                ' instead.
                If Len(customtemplatex(nCustomTemplates - 1)) > 5 Then
                    objmilestonestemp.loadfile(customtemplatex(nCustomTemplates - 1))
                Else
                    objmilestonestemp.loadfile(customtemplatex(0))
                End If
            End If

            GetScheduleTags()
            CurrentCodesGetSet(2) 'get the current Project field (or DFM) 
            ptemplatename = CustomTemplateType

            Dim savestring As String

            SetCustomWizardOptions()

            savestring = "iResetDateRangeCustomImport"
            ' The default "1" means the reset-date box starts checked when nothing is saved.
            iResetDateRangeCustomImport = Getregistrysettinginteger(savestring, "1")
            If iResetDateRangeCustomImport = 1 Then
                CHKResetDateRange.Checked = True
            Else
                CHKResetDateRange.Checked = False
            End If

            bCustom1Initialized = True 'set this flag; start watching for combo changes
            Refreshpictures()
            If nCustomTemplates > 0 Then
                ' Uses the same rule as the load above, so the combo text names the file that was
                ' actually loaded.
                lastcustomtemplate = customtemplatex(If(Len(customtemplatex(nCustomTemplates - 1)) > 5, nCustomTemplates - 1, 0))
                tempstring = Microsoft.VisualBasic.Right(lastcustomtemplate, Len(lastcustomtemplate) - Math.Max(InStrRev(lastcustomtemplate, "\"), InStrRev(lastcustomtemplate, "/")))
            Else
                tempstring = ""
            End If
            ' tempstring holds the file name of the template that was loaded.
            CBcustomtemplate.Text = tempstring

        Catch ex2 As Exception
            Logerrormessage("E3", "frmCustom1_Load")
            ' On failure, setcustomvalues and the customptemplatename update are skipped, but the
            ' pictures are still refreshed and the flag is still set at Skip2.
            GoTo Skip
        End Try

        ' setcustomvalues writes only to controls that are enabled at this point, so it runs after
        ' SetCustomWizardOptions.
        SetCustomWizardOptions()
        setcustomvalues()
        customptemplatename = lastcustomtemplate
        GoTo Skip2

Skip:

Skip2:

        Refreshpictures()

        ' Reached on both the success path and the failure path, so the combo handler becomes
        ' active either way.
        bCustom1Initialized = True 'set this flag; start watching for combo changes


    End Sub

    Private Sub BTNMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        newformtoshow = FormMainWindow
        Shownewform(newformtoshow, Me)


    End Sub

    ''' <summary>
    ''' Reads the saved chart options into the shared variables, using "none" or "0" when a setting
    ''' is absent, then copies each one into its control only if that control is enabled.
    ''' </summary>
    Private Sub setcustomvalues()
        ResetDates = Getregistrysettinginteger("resetdates", "0")
        StartSymbolTextLine1 = Getregistrysetting("StartSymbolTextLine1", "none")
        StartSymbolTextLine2 = Getregistrysetting("StartSymbolTextLine2", "none")
        StartSymbolTextLine3 = Getregistrysetting("StartSymbolTextLine3", "none")
        FinishSymbolTextLine1 = Getregistrysetting("FinishSymbolTextLine1", "none")
        FinishSymbolTextLine2 = Getregistrysetting("FinishSymbolTextLine2", "none")
        FinishSymbolTextLine3 = Getregistrysetting("FinishSymbolTextLine3", "none")

        FinishSymbolNoteField = Getregistrysetting("FinishSymbolNote", "none")
        StartSymbolNoteField = Getregistrysetting("StartSymbolNote", "none")
        If CBStartSymbolTextLine1.Enabled Then
            CBStartSymbolTextLine1.Text = GetFullUpperCaseText(StartSymbolTextLine1, "none")
        End If
        If CBStartSymbolTextLine2.Enabled Then
            CBStartSymbolTextLine2.Text = GetFullUpperCaseText(StartSymbolTextLine2, "none")
        End If
        If CBStartSymbolTextLine3.Enabled Then
            CBStartSymbolTextLine3.Text = GetFullUpperCaseText(StartSymbolTextLine3, "none")
        End If
        If CBFinishSymbolTextLine1.Enabled Then
            CBFinishSymbolTextLine1.Text = GetFullUpperCaseText(FinishSymbolTextLine1, "none")
        End If
        If CBFinishSymbolTextLine2.Enabled Then
            CBFinishSymbolTextLine2.Text = GetFullUpperCaseText(FinishSymbolTextLine2, "none")
        End If
        If CBFinishSymbolTextLine3.Enabled Then
            CBFinishSymbolTextLine3.Text = GetFullUpperCaseText(FinishSymbolTextLine3, "none")
        End If
        If CBfinishsymbolnote.Enabled Then
            CBfinishsymbolnote.Text = GetFullUpperCaseText(FinishSymbolNoteField, "none")
        End If
        If CBStartSymbolNote.Enabled Then
            CBStartSymbolNote.Text = GetFullUpperCaseText(StartSymbolNoteField, "none")
        End If


        ' icriticaltasksRed is not reread from settings here; its current value is shown, and
        ' changing Checked raises CHKColorCriticalTasksRed_CheckedChanged.
        If CHKColorCriticalTasksRed.Enabled Then
            If icriticaltasksRed = 1 Then
                CHKColorCriticalTasksRed.Checked = True
            Else
                CHKColorCriticalTasksRed.Checked = False
            End If
        End If

        iAddProjectSummaryBars = Getregistrysettinginteger("iAddProjectSummaryBars", "0")
        ' Checking either radio button raises its handler, and each handler sets
        ' iAddProjectSummaryBars to the same value.
        If iAddProjectSummaryBars = 1 Then
            RBProjectSummaryBars.Checked = True
        Else
            RBMilestonesSummaryBars.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Does the reverse of setcustomvalues: enabled controls overwrite the shared variables, and
    ''' then every value is saved, so a disabled control's setting is saved back unchanged.
    ''' </summary>
    Private Sub Getcustomoptions()
        If CHKResetDateRange.Checked Then
            ResetDates = 1
        Else
            ResetDates = 0
        End If

        If CBStartSymbolTextLine1.Enabled Then
            StartSymbolTextLine1 = FixedUpText(CBStartSymbolTextLine1.Text)
        End If

        If CBStartSymbolTextLine2.Enabled Then
            StartSymbolTextLine2 = FixedUpText(CBStartSymbolTextLine2.Text)
        End If

        If CBStartSymbolTextLine3.Enabled Then
            StartSymbolTextLine3 = FixedUpText(CBStartSymbolTextLine3.Text)
        End If

        If CBFinishSymbolTextLine1.Enabled Then
            FinishSymbolTextLine1 = FixedUpText(CBFinishSymbolTextLine1.Text)
        End If

        If CBFinishSymbolTextLine2.Enabled Then
            FinishSymbolTextLine2 = FixedUpText(CBFinishSymbolTextLine2.Text)
        End If

        If CBFinishSymbolTextLine3.Enabled Then
            FinishSymbolTextLine3 = FixedUpText(CBFinishSymbolTextLine3.Text)
        End If


        If CBfinishsymbolnote.Enabled Then
            FinishSymbolNoteField = FixedUpText(CBfinishsymbolnote.Text)
        End If

        If CBStartSymbolNote.Enabled Then
            StartSymbolNoteField = FixedUpText(CBStartSymbolNote.Text)
        End If
        Saveregistrysetting("FinishSymbolNote", FinishSymbolNoteField)
        Saveregistrysetting("StartSymbolNote", StartSymbolNoteField)

        Saveregistrysetting("StartSymbolTextLine1", StartSymbolTextLine1)
        Saveregistrysetting("StartSymbolTextLine2", StartSymbolTextLine2)
        Saveregistrysetting("StartSymbolTextLine3", StartSymbolTextLine3)
        Saveregistrysetting("ResetDates", CStr(ResetDates))
        Saveregistrysetting("FinishSymbolTextLine1", FinishSymbolTextLine1)
        Saveregistrysetting("FinishSymbolTextLine2", FinishSymbolTextLine2)
        Saveregistrysetting("FinishSymbolTextLine3", FinishSymbolTextLine3)

        Saveregistrysetting("iAddProjectSummaryBars", CStr(iAddProjectSummaryBars))

        Saveregistrysetting("icriticaltasksRed", CStr(icriticaltasksRed))


    End Sub
    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

    End Sub

    Private Sub CHKColorCriticalTasksRed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKColorCriticalTasksRed.CheckedChanged
        ' The value returned for the checkbox and its setting key replaces icriticaltasksRed
        ' before the symbology form is updated.
        icriticaltasksRed = Getcheckboxvalue(CHKColorCriticalTasksRed, "icriticaltasksRed")
        FormWizardSymbologyOptions.Setcriticalred()
    End Sub

    Private Sub CBcustomtemplate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcustomtemplate.SelectedIndexChanged
        Dim i As Integer
        Dim savestring As String
        FNname = "frmcustom1_customtemplate_selectIndexchanged"
        ' Set before the initialization check, so the preview flag is raised even for changes made
        ' during Load.
        bNeedtoShowPreview = True

        If bCustom1Initialized = False Then
            Exit Sub
        End If

        i = CBcustomtemplate.SelectedIndex
        ' This test also passes when nCustomTemplates is 0, so the no-templates message below
        ' appears only for negative counts.
        If nCustomTemplates > -1 Then
            ' This display name is replaced on the next line by the full path, but it is what the
            ' "not found" message shows if refresh or the array lookup throws.
            customptemplatename = CBcustomtemplate.Text
            Try
                objmilestonestemp.refresh()
                ' Relies on the compaction in Load: combo index i is the position of the full path
                ' in customtemplatex.
                customptemplatename = customtemplatex(i)
                objmilestonestemp.loadfile(customptemplatename)
                GetScheduleTags()
                CurrentCodesGetSet(2) 'get the current Project or DFM field

                valuesetalignment = objmilestonestemp.getvaluesetdatealignment
                Dim tempstring As String
                Dim pageheight As Double
                Dim pagewidth As Double
                tempstring = objmilestonestemp.getpageheight
                ' The page size strings from the template are converted and stored as the shared
                ' page height and width.
                pageheight = Smartstringtodouble(tempstring)
                tempstring = objmilestonestemp.getpagewidth
                pagewidth = Smartstringtodouble(tempstring)

                pagesizey = pageheight
                pagesizex = pagewidth

                SetTheCurrentDate("reset", objmilestones)

                SetCustomWizardOptions()


                ' The two coded template types skip the critical-red update.
                If ptemplatename <> "codedsymbolsandbars" And ptemplatename <> "codedoutlined" Then
                    FormWizardSymbologyOptions.Setcriticalred() 'not doing it for codedsymbolsandbars because it has a field dropdown
                End If

                savestring = "currentcustomtemplate"
                ' Remembers the chosen template path under the key currentcustomtemplate.
                Saveregistrysetting(savestring, customptemplatename)

                Refreshpictures()
            Catch err As Exception
                savestring = "E1"
                Logerrormessage(savestring, "frmcustom1_customtemplate_selectIndexchanged")
                GoTo skipafterbad
            End Try
            Exit Sub
        End If

        ' Reached only when nCustomTemplates is negative; the user is sent back to the main
        ' window.
        objmilestonestemp.displaymessagebox("No custom templates can be found.")
        newformtoshow = FormMainWindow
        Shownewform(newformtoshow, Me)
        Exit Sub
skipafterbad:
        objmilestonestemp.displaymessagebox("Template: " & customptemplatename & " not found.")

    End Sub


    ''' <summary>
    ''' RBProjectSummaryBars and RBMilestonesSummaryBars both write iAddProjectSummaryBars, and the
    ''' two handlers always agree on its value.
    ''' </summary>
    Private Sub RBProjectSummaryBars_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBProjectSummaryBars.CheckedChanged
        If RBProjectSummaryBars.Checked Then
            iAddProjectSummaryBars = 1
        Else
            iAddProjectSummaryBars = 0
        End If
    End Sub


    Private Sub RBMilestonesSummaryBars_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBMilestonesSummaryBars.CheckedChanged

        If RBMilestonesSummaryBars.Checked Then
            iAddProjectSummaryBars = 0
        Else
            iAddProjectSummaryBars = 1
        End If

    End Sub

    ''' <summary>
    ''' Saves the options, then sends the six coded template types to FormWizardCodedMain and every
    ''' other type to FormWizardCustomOptions.
    ''' </summary>
    Private Sub HandleNext()
        Dim templatecode As String

        templatecode = FixedUpText(CustomTemplateType)

        Getcustomoptions()
        If templatecode = "codedpresentationtimeline" Or templatecode = "birdsonthewire" Or templatecode = "codedganttchart" Or templatecode = "codedfinishdates" Or templatecode = "dynamicrollup" Or templatecode = "codedganttbars" Then
            ' Load sets WhichMain to "customtemplate", so the coded-type dropdown is locked when
            ' the user arrives from this form.
            If WhichMain = "customtemplate" Then
                FormWizardCodedMain.CBcodedtype.Enabled = False
            Else
                FormWizardCodedMain.CBcodedtype.Enabled = True
            End If
            newformtoshow = FormWizardCodedMain
        Else
            newformtoshow = FormWizardCustomOptions
        End If


        Shownewform(newformtoshow, Me)
    End Sub

    ''' <summary>
    ''' Hides the form and saves the options before MakeMPchart runs.
    ''' </summary>
    Private Sub HandleFinish()
        Me.Hide()
        FNname = "charttext_Finish_Click"
        Getcustomoptions()
        MakeMPchart()
    End Sub

    Private Sub HandleCancel()
        CleanupAndEnd()
    End Sub

    Private Sub HandleHelp()
        HelpTopicName = "Microsoft_Project_Import_-_Custom_Project_import_templates.htm"
        Showthehelp(Me)
    End Sub

    Private Sub HandleBack()
        newformtoshow = FormMainWindow
        Shownewform(newformtoshow, Me)

    End Sub
    Private Sub TXTBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleBack()
    End Sub

    Private Sub TXTHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleHelp()
    End Sub

    Private Sub TXTCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleCancel()
    End Sub

    Private Sub TXTFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleFinish()

    End Sub

    Private Sub BACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        HandleBack()
    End Sub

    ''' <summary>
    ''' Does the same steps as HandleFinish, but ends with HandleFinishx, which is given objproject
    ''' and the loaded template object instead of calling MakeMPchart.
    ''' </summary>
    Private Sub FINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click

        Me.Hide()
        FNname = "charttext_Finish_Click"
        Getcustomoptions()
        HandleFinishx(objproject, objmilestonestemp)
    End Sub

    Private Sub CANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub

    Private Sub HELPBUTTON_Click(sender As Object, e As EventArgs)
        HandleHelp()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub


End Class
