' Lets the user pick a chart symbology, such as a kind of Gantt bars, milestones or a summary
' timeline, and loads the matching .mlq template into objmilestonestemp for preview. On load, the
' form fills the combo with six choices for XML input or eleven otherwise, reloads the stored
' choice in wizard mode, and reads the optional-symbol settings from the registry. Picking a
' choice saves its fixed-up text to the registry. LoadTemplateForWizardAndApplySettings then reads
' that value back to choose the template file and the visible controls.
' bChooseSymbologyInitialized keeps the event handlers idle while Load is still setting controls.
' Back, Next and Finish hand over to another form through Shownewform or build the chart.
Imports System.Runtime.InteropServices

Public Class FormWizardChooseSymbology
    Const HH_DISPLAY_TOPIC = &H0
    Const HH_HELP_CONTEXT = &HF
    Private ReadOnly whichsym As Integer
    Private ReadOnly whichconn As Integer
    ''' <summary>
    ''' Set by the navigation handlers just before the form is passed to Shownewform.
    ''' </summary>
    Private newwindowtoshow As Form

    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (
                                        ByVal hWndCaller As Integer,
                                        ByVal pszFile As String,
                                        ByVal uCommand As Integer,
                                        ByRef dwData As Double) As Integer

    ''' <summary>
    ''' Closing the window ends the same way as Cancel, through CleanupAndEnd.
    ''' </summary>
    Private Sub FormChooseSymbology_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        CleanupAndEnd()
    End Sub


    ''' <summary>
    ''' The flag is cleared first so that SelectedIndexChanged and ValueChanged return at once when
    ''' Load and LoadTemplateForWizardAndApplySettings set CBsymbology.Text and other controls; it
    ''' becomes True again further down.
    ''' </summary>
    Private Sub FormChooseSymbology_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        ' set up when the form loads

        bChooseSymbologyInitialized = False

        If WhichMain = "wizard" Then
            ' In wizard mode the last saved symbology is loaded from the registry before the combo
            ' list is filled.
            LoadTemplateForWizardAndApplySettings()
        End If

        BTNOptionalSymbols.Hide()
        ' The optional-symbols button appears only for the custom Gantt symbology types; every
        ' other type keeps it hidden.
        If WizardSymbologyType = "ganttbars-custom" Or WizardSymbologyType = "ganttbars-customsymbology" Or WizardSymbologyType = "ganttbars-customsymbology2" Or WizardSymbologyType = "ganttbars-custom2" Then
            BTNOptionalSymbols.Show()
        End If

        ' This first preview runs while bChooseSymbologyInitialized is still False; the second
        ' call below runs after the settings are loaded.
        ShowPreview3()

        ' The item texts are what CBsymbology_SelectedIndexChanged passes through FixedUpText, so
        ' they must match the Case strings in LoadTemplateForWizardAndApplySettings.
        If bIsFileXML = True Then
            CBsymbology.Items.Clear()
            CBsymbology.Items.Add("Gantt bars - current")
            CBsymbology.Items.Add("Gantt bars - current and baseline")
            CBsymbology.Items.Add("Gantt bars - custom symbology")
            CBsymbology.Items.Add("Milestones - finish dates")
            CBsymbology.Items.Add("Milestones - finish and baseline")
            CBsymbology.Items.Add("Milestones - finish dates rolled up to summary level")
        Else
            CBsymbology.Items.Clear()
            CBsymbology.Items.Add("Gantt bars - current")
            CBsymbology.Items.Add("Gantt bars - current and baseline")
            CBsymbology.Items.Add("Gantt bars - compact sequential")
            CBsymbology.Items.Add("Gantt bars - spacesaver")
            CBsymbology.Items.Add("Gantt bars - custom symbology")
            CBsymbology.Items.Add("Gantt bars - custom symbology 2")
            CBsymbology.Items.Add("Milestones - condensed finish dates")
            CBsymbology.Items.Add("Milestones - finish dates")
            CBsymbology.Items.Add("Milestones - finish and baseline")
            CBsymbology.Items.Add("Milestones - finish dates rolled up to summary level")
            CBsymbology.Items.Add("Summary - presentation timeline")
        End If
        FNname = "frmChooseSymbology_Load"
        ' initialize variables
        numberofvaluesetsonDataGraph1 = 0
        numberofvaluesetsonDataGraph2 = 0

        Try
            MoveTheForm(Me)
        Catch ex As Exception
            Logerrormessage("E1", "frmChooseSymbology_Load")
        End Try

        FNname = "load choosesymbology"

        ' A carried-over value of 2 or 3 picks the matching radio button on FormOptionalSymbology;
        ' any other value leaves both buttons as they are. The value is cleared here and read
        ' again from the registry below.
        Select Case iOptionalSymbology
            Case 2
                FormOptionalSymbology.RBShowOptionAndNormal.Checked = True
            Case 3
                FormOptionalSymbology.RBShowThisSymbologyOnly.Checked = True
        End Select
        iOptionalSymbology = 0
        bChooseSymbologyInitialized = True
        bNeedtoShowPreview = True

        Dim j As Integer
        Dim valuename As String

        ' Ten optional-symbol slots each get a text, a type (default 1) and a field (default
        ' "none"). For j = 3 the keys are "ganttoptionalSymbolText13", "GanttOptionalSymbolsType3"
        ' and "GanttOptionalSymbolsField3"; for j = 10 the text key is
        ' "ganttoptionalSymbolText110".
        For j = 1 To 10
            valuename = "ganttoptionalSymbolText1" & j
            ganttoptionalSymbolText(j) = Getregistrysetting(valuename, "none")
            valuename = "GanttOptionalSymbolsType" & j
            ganttoptionalsymbolstype(j) = Getregistrysettinginteger(valuename, "1")
            valuename = "GanttOptionalSymbolsField" & j
            ganttoptionalsymbolsField(j) = Getregistrysetting(valuename, "none")
        Next
        ganttoptionalsymbolsdatestatusfield = Getregistrysetting("ganttoptionalsymbolsdatestatusfield", "none")
        ganttoptionalsymbolsnumericstatusfield = Getregistrysetting("ganttoptionalsymbolsnumericstatusfield", "none")
        ' Five optional-bar flags, each defaulting to 0 when the key is absent.
        For j = 1 To 5
            valuename = "GanttShowOptionalBar" & j
            GanttShowOptionalBar(j) = Getregistrysettinginteger(valuename, "0")
        Next

        iOptionalSymbology = Getregistrysettinginteger("optionalsymbology", "0")
        ShowPreview3()


        SetDateFields()
    End Sub

    ''' <summary>
    ''' Reloads the template when the symbology set number changes. Only the two plain Gantt types
    ''' have numbered template files, so for every other type this method only refreshes the
    ''' pictures.
    ''' </summary>
    Public Sub Showsymbologypic()
        Dim x As Object
        Dim multisymbolfilename As String
        Dim symbologyset As Integer

        FNname = "showsymbologypic"
        If bChooseSymbologyInitialized = False Then Exit Sub
        FNname = "showsymbologypic"

        ' set up initialization code
        symbologyset = Convert.ToInt32(Updownsymbologyset.Value)
        ' An out-of-range set falls back to 1 here, whereas HandleNext and the finish handlers
        ' clamp it to maxsymbologychoices.
        If symbologyset < 1 Then symbologyset = 1
        If symbologyset > maxsymbologychoices Then symbologyset = 1
        WhichSymbologyToolbox = symbologyset
        ' load new template if needed and needed shapes
        If LCase(WizardSymbologyType) = "ganttbars-current" Then
            ' Set 3, for example, gives "Ganttwizard3.mlq", loaded from sysfolder & "msp\".
            multisymbolfilename = "Ganttwizard" & Trim(Str(symbologyset)) & ".mlq"
            standardtemplatesfolder = objmilestonestemp.getstandardtemplatesfolder
            templatefilename = sysfolder & "msp\" & multisymbolfilename
            x = SmartStringToInt(objmilestonestemp.LoadFileAsTemplate(templatefilename), 0)
        End If
        If LCase(WizardSymbologyType) = "ganttbars-currentandbaseline" Then
            multisymbolfilename = "Ganttplusbaselinewizard" & Trim(Str(symbologyset)) & ".mlq"
            standardtemplatesfolder = objmilestonestemp.getstandardtemplatesfolder
            templatefilename = sysfolder & "msp\" & multisymbolfilename
            x = SmartStringToInt(objmilestonestemp.LoadFileAsTemplate(templatefilename), 0)
        End If

        ' The current-only type turns baseline display off on the loaded template and refreshes it
        ' so the preview omits baselines.
        If LCase(WizardSymbologyType) = "ganttbars-current" Then
            objmilestonestemp.setmiscproperty("Hidebaseline", 1)
            objmilestonestemp.refresh()
        End If

        Refreshpictures()
    End Sub

    Private Sub BTNOptionalSymbols_Click(sender As Object, e As EventArgs) Handles BTNOptionalSymbols.Click
        Dim newwindowasform As Form
        Dim oldwindowasform As Form

        If bChooseSymbologyInitialized = False Then Exit Sub
        ' Custom symbology 2 opens FormOptionalSymbology; the other custom types open
        ' FormCustomConstructs.
        If WizardSymbologyType = "ganttbars-customsymbology2" Then
            newwindowtoshow = FormOptionalSymbology
        Else
            newwindowtoshow = FormCustomConstructs
        End If
        newwindowasform = CType(newwindowtoshow, Form)
        oldwindowasform = Me

        Shownewform(newwindowasform, oldwindowasform)
        Exit Sub

    End Sub

    Private Sub CBsymbology_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBsymbology.SelectedIndexChanged

        If bChooseSymbologyInitialized = False Then Exit Sub
        ' A new symbology resets the colour theme on the later page to "none", but only once that
        ' page has been initialized.
        If bFinalOptions2Initialized = True Then FormWizardColorTheme.CBcolortheme.Text = "none"

        ' If the set was not already 1, this raises Updownsymbologyset_ValueChanged, which runs
        ' before WizardSymbologyType is updated on the next line.
        Updownsymbologyset.Value = 1
        ' This holds the registry key form of the selected text in every mode.
        WizardSymbologyType = FixedUpText(CBsymbology.Text)
        bNeedtoShowPreview = True

        SetControlsForWizard()
        ' The registry write must come before LoadTemplateForWizardAndApplySettings, which reads
        ' the type back from the registry rather than from the combo.
        Saveregistrysetting("WizardSymbologyType", FixedUpText(CBsymbology.Text))

        If WhichMain = "wizard" Then
            LoadTemplateForWizardAndApplySettings()
        End If
        ShowPreview3()
    End Sub
    ''' <summary>
    ''' Maps the symbology type stored in the registry to a template file name, combo text and
    ''' control visibility, then saves the choices and loads the template. A type that matches no
    ''' Case keeps the "ganttwizard.mlq" default.
    ''' </summary>
    Sub LoadTemplateForWizardAndApplySettings()
        Dim ganttwizardfilename As String
        Dim x As Integer

        FNname = "LoadTemplateForWizardAndApplySettings"
        ganttwizardfilename = "ganttwizard.mlq"

        WizardSymbologyType = FixedUpText(Getregistrysetting("wizardsymbologytype", "ganttbars-current"))
        Select Case WizardSymbologyType
            Case "ganttbars-current"
                ganttwizardfilename = "Ganttwizard1.mlq"
                CBsymbology.Text = "Gantt bars - Current"
                Updownsymbologyset.Show()
                Label1.Show()
                BTNOptionalSymbols.Hide()
            Case "ganttbars-currentandbaseline"
                ganttwizardfilename = "Ganttplusbaselinewizard1.mlq"
                CBsymbology.Text = "Gantt bars - Current and Baseline"
                ' Choosing current-and-baseline also turns baseline display on, both in memory and
                ' in the registry.
                iShowBaseline = 1
                Saveregistrysetting("ishowbaseline", "1")
                Updownsymbologyset.Show()
                Label1.Show()
                BTNOptionalSymbols.Hide()
            Case "ganttbars-customsymbology2"
                CBsymbology.Text = "Gantt bars - Custom Symbology 2"
                BTNOptionalSymbols.Show()
                Updownsymbologyset.Hide()
                Label1.Hide()
                ganttwizardfilename = "Ganttcustomwizard2.mlq"
            Case "ganttbars-customsymbology"
                CBsymbology.Text = "Gantt bars - Custom Symbology"
                BTNOptionalSymbols.Show()
                Updownsymbologyset.Hide()
                Label1.Hide()
                ganttwizardfilename = "Ganttcustomwizard.mlq"
            Case "ganttbars-compactsequential"
                CBsymbology.Text = "Gantt bars - Compact Sequential"
                ganttwizardfilename = "CompactSequentialTasksWizard.mlq"
                Updownsymbologyset.Hide()
                Label1.Hide()
                BTNOptionalSymbols.Hide()
            Case "ganttbars-spacesaver"
                CBsymbology.Text = "Gantt bars - SpaceSaver"
                ganttwizardfilename = "SpaceSaverWizard.mlq"
                Updownsymbologyset.Hide()
                Label1.Hide()
                BTNOptionalSymbols.Hide()
            Case "milestones-condensedfinishdates"
                CBsymbology.Text = "Milestones - Condensed Finish Dates"
                ganttwizardfilename = "CondensedFinishDatesWizard.mlq"
                Updownsymbologyset.Hide()
                Label1.Hide()
                BTNOptionalSymbols.Hide()
            ' Both spellings are normalized to "finishdates", and that form is what gets saved
            ' below.
            Case "milestones-finishdates", "finishdates"
                CBsymbology.Text = "Milestones - Finish Dates"
                ganttwizardfilename = "FinishDates.mlq"
                WizardSymbologyType = "finishdates"
                Updownsymbologyset.Hide()
                Label1.Hide()
                BTNOptionalSymbols.Hide()
            Case "milestones-finishandbaseline"
                CBsymbology.Text = "Milestones - Finish and Baseline"
                ganttwizardfilename = "FinishDatesplusBaselineWizard.mlq"
                Updownsymbologyset.Hide()
                Label1.Hide()
                BTNOptionalSymbols.Hide()
            Case "milestones-finishdatesrolleduptosummarylevel"
                CBsymbology.Text = "Milestones - Finish Dates Rolled Up to Summary Level"
                ganttwizardfilename = "finishdatesrolledup.mlq"
                Updownsymbologyset.Hide()
                Label1.Hide()
                BTNOptionalSymbols.Hide()
            Case "summary-presentationtimeline"
                CBsymbology.Text = "Summary - Presentation Timeline"
                ganttwizardfilename = "presentationtimelinewizard.mlq"
                Updownsymbologyset.Hide()
                Label1.Hide()
                BTNOptionalSymbols.Hide()
        End Select


        Try
            ' Saves the normalized type, the template file name and the main mode before loading,
            ' so later steps read consistent values. Any failure in this block is only logged with
            ' "E1".
            Saveregistrysetting("wizardsymbologytype", WizardSymbologyType)
            Saveregistrysetting("symbologytemplatename", ganttwizardfilename)
            Saveregistrysetting("whichmain", WhichMain)
            standardtemplatesfolder = objmilestonestemp.getstandardtemplatesfolder
            templatefilename = sysfolder & "msp\" & ganttwizardfilename
            x = SmartStringToInt(objmilestonestemp.LoadFileAsTemplate(templatefilename), 0)

            iShowLegend = Getregistrysettinginteger("ishowlegend", "0")
            ' The legend gets a height of 0.7 whenever "ishowlegend" is non-zero; a value of 0
            ' collapses it to height 0.
            If iShowLegend = 0 Then
                objmilestonestemp.setlegendheight(0.0)
            Else
                objmilestonestemp.setlegendheight(0.7)
            End If
        Catch ex As Exception
            Logerrormessage("E1", "LoadTemplateForWizardAndApplySettings")
        End Try
    End Sub

    Private Sub Updownsymbologyset_ValueChanged(sender As Object, e As EventArgs) Handles Updownsymbologyset.ValueChanged
        If bChooseSymbologyInitialized = False Then Exit Sub
        bNeedtoShowPreview = True

        ' The preview is redrawn only while the form is visible, so setting the value in code
        ' while it is hidden only stores the number.
        WhichSymbologyToolbox = Convert.ToInt32(Updownsymbologyset.Value)
        If Me.Visible = True Then Showsymbologypic()
    End Sub

    Private Sub HandleHelp()
        HelpTopicName = "Microsoft_Project_Import_-_Choose_symbology.htm"
        Showthehelp(Me)
        Exit Sub
    End Sub
    Private Sub HandleCancel()

        CleanupAndEnd()

        Exit Sub
    End Sub

    ''' <summary>
    ''' Prepares the later wizard pages, then moves on. Spacesaver skips the symbology options page
    ''' and goes straight to FormWizardChooseColumns; every other type goes to
    ''' FormWizardSymbologyOptions.
    ''' </summary>
    Private Sub HandleNext()
        Dim newwindowasform As Form
        Dim oldwindowasform As Form

        FNname = "frmChooseSymbology_NextButton_Click"
        If bChooseSymbologyInitialized = False Then Exit Sub

        SetsymbologychoicesEnabledOrDisabled()

        FormWizardDatagraphs.Initnums()

        WhichSymbologyToolbox = Convert.ToInt32(Updownsymbologyset.Value)
        ' A set of 0, or one above the limit, becomes maxsymbologychoices.
        If WhichSymbologyToolbox < 1 Or WhichSymbologyToolbox > maxsymbologychoices Then WhichSymbologyToolbox = maxsymbologychoices

        newwindowtoshow = FormWizardSymbologyOptions

        If WizardSymbologyType = "ganttbars-spacesaver" Then newwindowtoshow = FormWizardChooseColumns

        ' Setcriticalred is called only when the options form has already been initialized.
        If bSymbologyOptionsInitialized = True Then FormWizardSymbologyOptions.Setcriticalred()

        ' Exceptions while setting up the controls are ignored, so navigation still goes ahead.
        Try
            SetControlsForWizard()
            FormWizardSymbologyOptions.SetControlsOnorOff()

        Catch ex As Exception
        End Try

        newwindowasform = CType(newwindowtoshow, Form)
        oldwindowasform = Me

        Shownewform(newwindowasform, oldwindowasform)
        Exit Sub
    End Sub

    Private Sub HandleBack()
        Dim newwindowasform As Form
        Dim oldwindowasform As Form

        FNname = "frmChooseSymbology_Back_Click_1"
        If bChooseSymbologyInitialized = False Then Exit Sub

        'Show next in sequence 
        newwindowtoshow = FormMainWindow

        newwindowasform = CType(newwindowtoshow, Form)
        oldwindowasform = Me
        Shownewform(newwindowasform, oldwindowasform)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Runs on each showing, while Load runs only on the first, so the control state tracks changes
    ''' made on other pages.
    ''' </summary>
    Private Sub FormWizardChooseSymbology_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        SetControlsForWizard()
        SetsymbologychoicesEnabledOrDisabled()
    End Sub
    Private Sub TXTNext_Click(sender As Object, e As EventArgs)
        HandleNext()
    End Sub
    Private Sub TXTFinish_Click(sender As Object, e As EventArgs)
        handlefinish()
    End Sub
    ''' <summary>
    ''' The form is hidden before the flag check, so it disappears even when nothing else runs.
    ''' </summary>
    Private Sub handlefinish()

        FNname = "frmChooseSymbology_Finish_Click_1"
        Me.Hide()

        If bChooseSymbologyInitialized = False Then Exit Sub
        WhichSymbologyToolbox = Convert.ToInt32(Updownsymbologyset.Value)

        ' The schedule is restored before the set number is clamped and the chart is built by
        ' MakeMPchart.
        Putschedulebackaftersymbology()

        If WhichSymbologyToolbox < 1 Or WhichSymbologyToolbox > maxsymbologychoices Then WhichSymbologyToolbox = maxsymbologychoices

        MakeMPchart()
        Exit Sub
    End Sub

    Private Sub BTNFinish_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub BTNCancel_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TXTCancel_Click(sender As Object, e As EventArgs)
        HandleCancel()
    End Sub

    Private Sub TXTHelp_Click(sender As Object, e As EventArgs)
        HandleHelp()
    End Sub

    Private Sub BACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        HandleBack()
    End Sub


    Private Sub CANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub

    ''' <summary>
    ''' Follows the same steps as handlefinish, except that it ends by passing objproject and
    ''' objmilestonestemp to common2.HandleFinishx instead of calling MakeMPchart.
    ''' </summary>
    Private Sub FINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click

        FNname = "frmChooseSymbology_Finish_Click_1"
        Me.Hide()

        If bChooseSymbologyInitialized = False Then Exit Sub
        WhichSymbologyToolbox = Convert.ToInt32(Updownsymbologyset.Value)

        Putschedulebackaftersymbology()

        If WhichSymbologyToolbox < 1 Or WhichSymbologyToolbox > maxsymbologychoices Then WhichSymbologyToolbox = maxsymbologychoices

        common2.HandleFinishx(objproject, objmilestonestemp)

        Exit Sub

    End Sub

    Private Sub HELPBUTTON_Click(sender As Object, e As EventArgs)
        HandleHelp()
    End Sub


    Private Sub NEXTBUTTON_Click(sender As Object, e As EventArgs) Handles WIZNEXTBUTTON.Click
        HandleNext()
    End Sub
End Class
