' Provides the wizard step where the user picks the fields that supply up to three text lines and
' one note beside start and finish symbols on a chart. On load and on each focus it enables or
' disables the eight combo boxes from the shared WhichMain path and, for the wizard and
' custom-template paths, from WizardSymbologyType, then fills the boxes from shared variables and
' registry values. Getcharttextoptions reads the boxes back, cleans each value with FixedUpText,
' and stores the results in shared variables and the registry. The Next and Finish handlers call
' it before leaving. Navigation always goes through Shownewform, with the target chosen from
' WhichMain, ptemplatename and bIsFileXML.
Option Strict Off
Option Explicit On
Public Class FormWizardAddText
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by each navigation handler just before it is passed to Shownewform.
    ''' </summary>
    Dim newformtoshow As Form
    Const HH_DISPLAY_TOPIC As Integer = &H0
    Const HH_HELP_CONTEXT As Integer = &HF
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer

    ''' <summary>
    ''' Differs from BACKBUTTON_Click only in the bIsFileXML check, which sends XML sources back to
    ''' the column chooser whatever the path is.
    ''' </summary>
    Private Sub Back_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        FNname = "frmChartTypes - Back_Click"
        'this let's the new suppressafterform routine know what direction we are moving
        Try
            FNname = "charttext_Custom_Back_Click"
            ' Select Case compares strings case-sensitively here, so a WhichMain that differs only
            ' in letter case matches no branch and the form stays where it is.
            wizardpath = WhichMain
            If bIsFileXML = True Then
                newformtoshow = FormWizardChooseColumns
                Shownewform(newformtoshow, Me)
            Else
                ' The "builtin" and "wizard" paths both return to the chart title step, "coded"
                ' returns to the coded main step, and "customtemplate" returns to chart types.
                Select Case wizardpath
                    Case "builtin"
                        newformtoshow = FormWizardChartTitle
                        Shownewform(newformtoshow, Me)
                    Case "wizard"
                        newformtoshow = FormWizardChartTitle
                        Shownewform(newformtoshow, Me)
                    Case "coded"
                        newformtoshow = FormWizardCodedMain
                        Shownewform(newformtoshow, Me)

                    Case "customtemplate"
                        newformtoshow = FormWizardChartTypes
                        Shownewform(newformtoshow, Me)

                End Select
            End If
        Catch ex As Exception
            ' The error is logged and not rethrown, so a failed navigation leaves this step on
            ' screen.
            Logerrormessage("E1", "charttext_Custom_Back_Click")
        End Try
    End Sub
    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Cancel ends the same way as closing the window.
        CleanupAndEnd()
    End Sub
    Private Sub Finish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The form is hidden before the chart is built; if an error occurs it stays hidden here,
        ' whereas FINISHBUTTON_Click shows it again.
        Me.Hide()
        FNname = "charttext_Finish_Click"
        Try
            Getcharttextoptions()
            MakeMPchart()
        Catch ex As Exception
            Logerrormessage("E1", "charttext_Finish_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Any close, including the title-bar button, runs CleanupAndEnd.
    ''' </summary>
    Private Sub FrmChartText_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        CleanupAndEnd()
    End Sub
    ''' <summary>
    ''' Repeats the enablement rules of Charttext_Load each time the form gains focus, so a
    ''' WhichMain or WizardSymbologyType set on another step takes effect when the user returns;
    ''' both copies must be changed together.
    ''' </summary>
    Private Sub FormFinalOptions_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus

        ' LCase makes the path match ignore letter case here, while WizardSymbologyType below is
        ' compared exactly. The "coded" path matches no case, so the boxes keep their previous
        ' Enabled state.
        Select Case LCase(WhichMain)
            Case "wizard", "customtemplate"
                ' All eight boxes start enabled, and the inner Select disables those the symbology
                ' cannot use; the three plain gantt types and any unlisted type leave all eight
                ' enabled.
                CBStartSymbolTextLine1.Enabled = True
                CBStartSymbolTextLine2.Enabled = True
                CBStartSymbolTextLine3.Enabled = True
                CBFinishSymbolTextLine1.Enabled = True
                CBFinishSymbolTextLine2.Enabled = True
                CBFinishSymbolTextLine3.Enabled = True
                CBStartSymbolNote.Enabled = True
                CBSymbolNoteFinish.Enabled = True
                Select Case WizardSymbologyType
                    Case "ganttbars-current"
                    Case "ganttbars-currentandbaseline"
                    Case "ganttbars-customsymbology2"
                    Case "ganttbars-compactsequential", "compactsequential"
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine1.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False
                    Case "ganttbars-spacesaver", "spacesaver"
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine1.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False
                    Case "milestones-condensedfinishdates"
                        CBStartSymbolTextLine1.Enabled = False
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False

                    Case "milestones-finishdates", "finishdates"
                        CBStartSymbolTextLine1.Enabled = False
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False


                    Case "milestones-finishandbaseline"
                        CBStartSymbolTextLine1.Enabled = False
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False
                    Case "milestones-finishdatesrolleduptosummarylevel"
                        CBStartSymbolTextLine1.Enabled = False
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False

                End Select
            Case "builtin"
                ' SetControlsForBuiltInAndCoded runs first, then each box's Enabled mirrors its
                ' matching bShow flag.
                SetControlsForBuiltInAndCoded()
                CBFinishSymbolTextLine1.Enabled = bShowFinishTextControl1
                '    DEFAULT FOR CBFinishSymbolTextLine2 HAS NO TEXTBOX
                CBFinishSymbolTextLine2.Enabled = bShowFinishTextControl2
                CBFinishSymbolTextLine3.Enabled = bShowFinishTextControl3
                CBStartSymbolTextLine1.Enabled = bShowStartTextControl1
                CBStartSymbolTextLine2.Enabled = bShowStartTextControl2
                CBStartSymbolTextLine3.Enabled = bShowStartTextControl3
                '    DEFAULT FOR STARTNOTECONTROL HAS NO TEXTBOX
                CBStartSymbolNote.Enabled = bShowStartNoteControl
                CBSymbolNoteFinish.Enabled = bShowFinishNoteControl
        End Select

    End Sub

    ''' <summary>
    ''' Sets enablement, prepares the field lists, restores the saved selections into the boxes, and
    ''' then refreshes the pictures.
    ''' </summary>
    Private Sub Charttext_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FNname = "charttext_Load"
        ' Item lists are cleared first so that entries added by an earlier load do not pile up
        ' when Setupallfields and Setfields fill them again.
        CBStartSymbolTextLine1.Items.Clear()
        CBStartSymbolTextLine2.Items.Clear()
        CBStartSymbolTextLine3.Items.Clear()
        CBFinishSymbolTextLine1.Items.Clear()
        CBFinishSymbolTextLine2.Items.Clear()
        CBFinishSymbolTextLine3.Items.Clear()
        CBStartSymbolNote.Items.Clear()
        CBSymbolNoteFinish.Items.Clear()

        Select Case LCase(WhichMain)
            Case "wizard", "customtemplate"
                CBStartSymbolTextLine1.Enabled = True
                CBStartSymbolTextLine2.Enabled = True
                CBStartSymbolTextLine3.Enabled = True
                CBFinishSymbolTextLine1.Enabled = True
                CBFinishSymbolTextLine2.Enabled = True
                CBFinishSymbolTextLine3.Enabled = True
                CBStartSymbolNote.Enabled = True
                CBSymbolNoteFinish.Enabled = True
                Select Case WizardSymbologyType
                    Case "ganttbars-current"
                    Case "ganttbars-currentandbaseline"
                    Case "ganttbars-customsymbology2"
                    Case "ganttbars-compactsequential", "compactsequential"
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine1.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False
                    Case "ganttbars-spacesaver", "spacesaver"
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine1.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False
                    Case "milestones-condensedfinishdates"
                        CBStartSymbolTextLine1.Enabled = False
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False

                    Case "milestones-finishdates", "finishdates"
                        CBStartSymbolTextLine1.Enabled = False
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False


                    Case "milestones-finishandbaseline"
                        CBStartSymbolTextLine1.Enabled = False
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False
                    Case "milestones-finishdatesrolleduptosummarylevel"
                        CBStartSymbolTextLine1.Enabled = False
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False

                End Select
            Case "builtin"
                SetControlsForBuiltInAndCoded()
                CBFinishSymbolTextLine1.Enabled = bShowFinishTextControl1
                '    DEFAULT FOR CBFinishSymbolTextLine2 HAS NO TEXTBOX
                CBFinishSymbolTextLine2.Enabled = bShowFinishTextControl2
                CBFinishSymbolTextLine3.Enabled = bShowFinishTextControl3
                CBStartSymbolTextLine1.Enabled = bShowStartTextControl1
                CBStartSymbolTextLine2.Enabled = bShowStartTextControl2
                CBStartSymbolTextLine3.Enabled = bShowStartTextControl3
                '    DEFAULT FOR STARTNOTECONTROL HAS NO TEXTBOX
                CBStartSymbolNote.Enabled = bShowStartNoteControl
                CBSymbolNoteFinish.Enabled = bShowFinishNoteControl
        End Select

        Try
            Dim whichfield As Integer

            ' Fields 11, 12 and 13 are prepared one after another; StartText_DropDown uses the
            ' same three numbers with Setfields.
            whichfield = 11
            Setupallfields(whichfield)
            whichfield = 12
            Setupallfields(whichfield)
            whichfield = 13
            Setupallfields(whichfield)

            Dim objtemp As Object
            ' A late-bound alias, which Option Strict Off allows, so setcolumnproperty can be
            ' called on an Object.
            objtemp = objmilestonestemp
            ' Stays False while the boxes are being filled and turns True only after every text is
            ' set; an exception part-way leaves it False.
            bChartTextInitialized = False
            'SET CHECKBOXES
            iShowNotesOnSchedule = SetCheckBoxValue(CHKShowNotesOnSchedule, "iShowNotesOnSchedule")
            MoveTheForm(Me)
            ' Makes the program folder the current directory, so relative paths used later resolve
            ' against it.
            ChDir(My.Application.Info.DirectoryPath)
            ' Only the two step-by-step template names hide column 11; the comparison is exact,
            ' including case.
            If ptemplatename = "ganttstepbystep" Or ptemplatename = "stepbystep" Then
                objtemp.setcolumnproperty(11, "hidden", "yes")
            End If

            FNname = "load charttext form"

            Dim _sKeyName As String
            Dim _sKeySettingDefault As String
            ' The two note fields are read from the registry with "none" passed as the default,
            ' while the six text lines below come from shared variables that Getcharttextoptions
            ' also saves.
            _sKeyName = "StartSymbolNote"
            _sKeySettingDefault = "none"
            StartSymbolNoteField = Getregistrysetting(_sKeyName, _sKeySettingDefault)


            ' GetFullUpperCaseText receives the same variable as both arguments, and the box shows
            ' what it returns.
            CBStartSymbolNote.Text = GetFullUpperCaseText(StartSymbolNoteField, StartSymbolNoteField)
            _sKeyName = "FinishSymbolNote"
            _sKeySettingDefault = "none"
            FinishSymbolNoteField = Getregistrysetting(_sKeyName, _sKeySettingDefault)


            CBSymbolNoteFinish.Text = GetFullUpperCaseText(FinishSymbolNoteField, FinishSymbolNoteField)
            CBStartSymbolTextLine1.Text = GetFullUpperCaseText(StartSymbolTextLine1, StartSymbolTextLine1)
            CBStartSymbolTextLine2.Text = GetFullUpperCaseText(StartSymbolTextLine2, StartSymbolTextLine2)
            CBStartSymbolTextLine3.Text = GetFullUpperCaseText(StartSymbolTextLine3, StartSymbolTextLine3)
            CBFinishSymbolTextLine1.Text = GetFullUpperCaseText(FinishSymbolTextLine1, FinishSymbolTextLine1)
            CBFinishSymbolTextLine2.Text = GetFullUpperCaseText(FinishSymbolTextLine2, FinishSymbolTextLine2)
            CBFinishSymbolTextLine3.Text = GetFullUpperCaseText(FinishSymbolTextLine3, FinishSymbolTextLine3)
            bChartTextInitialized = True
            ' Runs after the flag is set, so the pictures reflect the fully restored selections.
            Refreshpictures()
            ' Only the alias is released; objmilestonestemp itself is not cleared.
            objtemp = Nothing


        Catch ex As Exception
            ' An error here leaves the remaining boxes unfilled and bChartTextInitialized False.
            Logerrormessage("E1", "charttext_Load")
        End Try
    End Sub
    ''' <summary>
    ''' Returns straight to the main window without saving this step's choices.
    ''' </summary>
    Private Sub MainMenuButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Shownewform(FormMainWindow, Me)

    End Sub

    ''' <summary>
    ''' Ends the same way as Cancel.
    ''' </summary>
    Private Sub Charttext_unload()
        CleanupAndEnd()
    End Sub


    ''' <summary>
    ''' Fills fields 11 to 13 the first time any box drops down; bOptionalFieldsSet is shared and
    ''' nothing here resets it, so later drop-downs skip the work.
    ''' </summary>
    Private Sub StartText_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        FNname = "charttext_StartText_DropDown"

        Try
            If bOptionalFieldsSet = False Then
                Setfields(11)
                Setfields(12)
                Setfields(13)
                bOptionalFieldsSet = True
            End If
        Catch ex As Exception
            Logerrormessage("E1", "charttext_StartText_DropDown")
        End Try


    End Sub
    ''' <summary>
    ''' Reads each box the same way. Its text is copied to mytemp, the value FixedUpText returns
    ''' becomes the stored variable, and the box is given mytemp back. What the user sees is
    ''' whatever FixedUpText leaves in mytemp, while the returned value is what gets stored and
    ''' saved.
    ''' </summary>
    Private Sub Getcharttextoptions()
        FNname = "getcharttextoptions"

        Try
            Dim mytemp As String
            ' The counterpart of SetCheckBoxValue at load, and both use the same name.
            iShowNotesOnSchedule = Getcheckboxvalue(Me.CHKShowNotesOnSchedule, "iShowNotesOnSchedule")

            mytemp = CBSymbolNoteFinish.Text
            FinishSymbolNoteField = FixedUpText(mytemp)
            CBSymbolNoteFinish.Text = mytemp

            mytemp = CBStartSymbolNote.Text
            StartSymbolNoteField = FixedUpText(mytemp)
            CBStartSymbolNote.Text = mytemp

            mytemp = CBStartSymbolTextLine1.Text
            StartSymbolTextLine1 = FixedUpText(mytemp)
            CBStartSymbolTextLine1.Text = mytemp

            mytemp = CBStartSymbolTextLine2.Text
            StartSymbolTextLine2 = FixedUpText(mytemp)
            CBStartSymbolTextLine2.Text = mytemp

            mytemp = CBStartSymbolTextLine3.Text
            StartSymbolTextLine3 = FixedUpText(mytemp)
            CBStartSymbolTextLine3.Text = mytemp

            mytemp = CBFinishSymbolTextLine1.Text
            FinishSymbolTextLine1 = FixedUpText(mytemp)
            CBFinishSymbolTextLine1.Text = mytemp

            mytemp = CBFinishSymbolTextLine2.Text
            FinishSymbolTextLine2 = FixedUpText(mytemp)
            CBFinishSymbolTextLine2.Text = mytemp

            mytemp = CBFinishSymbolTextLine3.Text
            FinishSymbolTextLine3 = FixedUpText(mytemp)
            CBFinishSymbolTextLine3.Text = mytemp

            ' The eight values are saved after all boxes have been read; the two note keys match
            ' the ones Charttext_Load reads back.
            Saveregistrysetting("StartSymbolTextLine1", StartSymbolTextLine1)
            Saveregistrysetting("StartSymbolTextLine2", StartSymbolTextLine2)
            Saveregistrysetting("StartSymbolTextLine3", StartSymbolTextLine3)
            Saveregistrysetting("FinishSymbolTextLine1", FinishSymbolTextLine1)
            Saveregistrysetting("FinishSymbolTextLine2", FinishSymbolTextLine2)
            Saveregistrysetting("FinishSymbolTextLine3", FinishSymbolTextLine3)
            Saveregistrysetting("StartSymbolNote", StartSymbolNoteField)
            Saveregistrysetting("FinishSymbolNote", FinishSymbolNoteField)
        Catch ex As Exception
            ' A failure here is logged only, so the handlers that called this continue and
            ' navigate anyway.
            Logerrormessage("E1", "getcharttextoptions")
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors NEXTBUTTON_Click, with two differences: it does not call Initfinaloptions, and on
    ''' non-coded paths it also moves forward when bIsFileXML is set, whatever WhichMain is.
    ''' </summary>
    Private Sub Label13_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        FNname = "charttext_NextButton_Click"
        Try


            ' On non-coded paths the options are read and saved again below, so this step writes
            ' the registry twice.
            Getcharttextoptions()
            If WhichMain = "coded" Then
                Select Case ptemplatename
                    Case "codedsymbols"
                        newformtoshow = FormWizardCodedSymbolsNew

                    Case "codedsymbolsandbars", "codedsymbolsandbars2", "codedoutlined"
                        ' A custom coded template with the flag at 1 exits without navigating,
                        ' after the options have already been saved.
                        If IusingCustomCodedTemplate = 1 Then
                            Exit Sub
                        Else
                            newformtoshow = FormWizardScheduleLayoutOptions
                        End If
                    Case Else
                        newformtoshow = FormWizardScheduleLayoutOptions

                End Select
                Shownewform(newformtoshow, Me)

            Else
                ' The legend checkbox on the layout step is adjusted only once that step reports
                ' it has been initialized.
                If bFinalOptionsInitialized = True Then
                    If bformatshowlegend = False Then
                        FormWizardScheduleLayoutOptions.CHKLegend.Enabled = False
                    Else
                        FormWizardScheduleLayoutOptions.CHKLegend.Enabled = True
                    End If
                End If
                Dim oldmajortype As String
                Dim myvalue As String
                ' The major type text passes through FixedUpText. The chart-types box is then set
                ' back to oldmajortype, and the cleaned value stays in a local only.
                oldmajortype = FormWizardChartTypes.CBMajorType.Text
                myvalue = FixedUpText(oldmajortype)

                FormWizardChartTypes.CBMajorType.Text = oldmajortype

                oldmajortype = myvalue

                Getcharttextoptions()
                If bIsFileXML = True Then
                    newformtoshow = FormWizardScheduleLayoutOptions
                    Shownewform(newformtoshow, Me)
                Else
                    ' The "customtemplate" path moves forward only when the source is XML.
                    If WhichMain = "wizard" Or WhichMain = "builtin" Then
                        newformtoshow = FormWizardScheduleLayoutOptions
                        Shownewform(newformtoshow, Me)
                    End If
                End If
            End If

        Catch ex As Exception
            Logerrormessage("E1", "charttext_NextButton_Click")
        End Try

    End Sub

    ''' <summary>
    ''' Initfinaloptions runs before anything else, so the layout step is set up before its legend
    ''' checkbox is touched below and before it is shown.
    ''' </summary>
    Private Sub NEXTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NEXTBUTTON.Click

        FNname = "charttext_NextButton_Click"
        Try

            FormWizardScheduleLayoutOptions.Initfinaloptions()
            Getcharttextoptions()
            If WhichMain = "coded" Then
                Select Case ptemplatename
                    Case "codedsymbols"
                        newformtoshow = FormWizardCodedSymbolsNew

                    Case "codedsymbolsandbars", "codedsymbolsandbars2", "codedoutlined"
                        If IusingCustomCodedTemplate = 1 Then
                            ' Exit Sub inside Try skips Shownewform, so this step stays on screen.
                            Exit Sub
                        Else
                            newformtoshow = FormWizardScheduleLayoutOptions
                        End If
                    Case Else
                        newformtoshow = FormWizardScheduleLayoutOptions

                End Select
                Shownewform(newformtoshow, Me)

            Else
                If bFinalOptionsInitialized = True Then
                    If bformatshowlegend = False Then
                        FormWizardScheduleLayoutOptions.CHKLegend.Enabled = False
                    Else
                        ' Unlike Label13_Click, this branch also makes the legend checkbox
                        ' visible.
                        FormWizardScheduleLayoutOptions.CHKLegend.Visible = True
                        FormWizardScheduleLayoutOptions.CHKLegend.Enabled = True
                    End If
                End If
                Dim oldmajortype As String
                Dim myvalue As String
                oldmajortype = FormWizardChartTypes.CBMajorType.Text
                myvalue = FixedUpText(oldmajortype)

                FormWizardChartTypes.CBMajorType.Text = oldmajortype

                oldmajortype = myvalue

                Getcharttextoptions()
                ' Without an XML check here, the "customtemplate" path stays on this step.
                If WhichMain = "wizard" Or WhichMain = "builtin" Then
                    newformtoshow = FormWizardScheduleLayoutOptions
                    Shownewform(newformtoshow, Me)
                End If
            End If

        Catch ex As Exception
            Logerrormessage("E1", "charttext_NextButton_Click")
        End Try

    End Sub
    ''' <summary>
    ''' The same path-to-form mapping as Back_Click but without the XML branch; nothing is saved
    ''' when going back.
    ''' </summary>
    Private Sub BACKBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BACKBUTTON.Click
        FNname = "frmChartTypes - Back_Click"
        'this let's the new suppressafterform routine know what direction we are moving
        Try
            FNname = "charttext_Custom_Back_Click"
            wizardpath = WhichMain

            ' The comparison is case-sensitive, so an unmatched value leaves the form where it is.
            Select Case wizardpath
                Case "builtin"
                    newformtoshow = FormWizardChartTitle
                    Shownewform(newformtoshow, Me)
                Case "wizard"
                    newformtoshow = FormWizardChartTitle
                    Shownewform(newformtoshow, Me)
                Case "coded"
                    newformtoshow = FormWizardCodedMain
                    Shownewform(newformtoshow, Me)
                Case "customtemplate"
                    newformtoshow = FormWizardChartTypes
                    Shownewform(newformtoshow, Me)


            End Select


        Catch ex As Exception
            Logerrormessage("E1", "charttext_Custom_Back_Click")
        End Try

    End Sub

    Private Sub HELPBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Ends the same way as closing the window.
    ''' </summary>
    Private Sub CANCELBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' Hides the form, saves the options, then builds the output from the shared project and
    ''' milestones objects; if any step throws, the form is shown again so the user can retry or
    ''' cancel.
    ''' </summary>
    Private Sub FINISHBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZFINISHBUTTON.Click
        Me.Hide()
        FNname = "charttext_Finish_Click"
        Try
            Getcharttextoptions()
            HandleFinishx(objproject, objmilestonestemp)
        Catch ex As Exception
            Logerrormessage("E1", "charttext_Finish_Click")
            Me.Show()
        End Try
    End Sub
    ''' <summary>
    ''' HelpTopicName is shared and must be set before Showthehelp reads it.
    ''' </summary>
    Private Sub handlehelp()
        HelpTopicName = "Microsoft_Project_Import_-_Add_symbol_text_and_notes.htm"
        Showthehelp(Me)
    End Sub

    ''' <summary>
    ''' Routes through handlehelp so the topic name is set in one place.
    ''' </summary>
    Private Sub WIZHELPBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        handlehelp()
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

    End Sub
End Class
