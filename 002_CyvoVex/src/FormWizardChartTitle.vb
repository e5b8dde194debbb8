''' <summary>
''' A wizard step that sets the chart's three title lines, either from text the user types or from
''' the project's title and subject. The two radio buttons store the choice in the shared
''' MPCWizMain.iOverrideTitle flag: 1 means entered text and 0 means project text. The flag is saved
''' to the registry and read back when the form loads. Each keystroke and each radio change runs
''' UpdateTitle, which pushes the chosen text into the shared MPCWizMain.objmilestonestemp chart
''' object, saves any entered lines and refreshes the preview. The Next handlers first save the
''' three lines through Getcharttitleoptions and then move to another wizard form through
''' MPCWizFns2.Shownewform.
''' </summary>
Public Class FormWizardChartTitle

    ''' <summary>
    ''' Target form for MPCWizFns2.Shownewform; each navigation handler assigns it just before the
    ''' call.
    ''' </summary>
    Dim newformtoshow As System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the three override text boxes into the shared title fields and writes each one to the
    ''' registry under a matching key. UpdateTitle3 and Updatetitle2 read those keys back later. The
    ''' Next handlers call this before leaving the step.
    ''' </summary>
    Private Sub Getcharttitleoptions()

        'Purpose: Get options from the Milestones Chart Titles options screen and store them as public variables, if these variables changed
        'Pass in: objmilestonestemp
        'Accepts:
        'Purpose: Save the options to the registry - title1override, title2override, title3override
        'Pass Back:

        MPCWizMain.FNname = "getcharttitleoptions"

        ' Any exception is logged as "E1" and swallowed, so a failure partway through can leave
        ' some lines saved and others not.
        Try
            MPCWizMain.title1override = TBtitle1override.Text
            MPCWizMain.title2override = TBtitle2override.Text
            MPCWizMain.title3override = TBtitle3override.Text

            MPCWizMain.Saveregistrysetting("title1override", MPCWizMain.title1override)
            MPCWizMain.Saveregistrysetting("title2override", MPCWizMain.title2override)
            MPCWizMain.Saveregistrysetting("title3override", MPCWizMain.title3override)

        Catch ex As System.Exception

            MPCWizFns.Logerrormessage("E1", "getcharttitleoptions")

        End Try

    End Sub


    ''' <summary>
    ''' Sets the override flag to 1 and saves it. It then refills the boxes from the shared fields,
    ''' so the last saved text reappears, and enables all three boxes.
    ''' </summary>
    Private Sub TitleCustom_Click()

        'Purpose: When the user checks the custom option radio button, make the title options enabled, make them fill in with current title settings. 
        'Purpose: Save the reg setting of ioverridetitle as 1.

        MPCWizMain.FNname = "charttext_TitleCustom_Click"
        Try

            MPCWizMain.FNname = "TitleCustom_Click"
            'enable this box
            MPCWizMain.iOverrideTitle = 1
            MPCWizMain.Saveregistrysetting("iOverrideTitle", CStr(MPCWizMain.iOverrideTitle))

            TBtitle1override.Text = MPCWizMain.title1override
            TBtitle2override.Text = MPCWizMain.title2override
            TBtitle3override.Text = MPCWizMain.title3override

            TBtitle1override.Enabled = True
            TBtitle2override.Enabled = True
            TBtitle3override.Enabled = True
            TBtitle3override.Visible = True

        Catch ex As System.Exception

            MPCWizFns.Logerrormessage("E1", "charttext_TitleCustom_Click")

        End Try

    End Sub

    ''' <summary>
    ''' Closing this form by any means ends the whole wizard through CleanupAndEnd, not just this
    ''' step.
    ''' </summary>
    Private Sub FormTitle_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MPCWizMain.CleanupAndEnd()
    End Sub


    ''' <summary>
    ''' bTitleInitialized stays False until setup is complete and is set True just before the final
    ''' UpdateTitle. Project information is loaded into objproject before the title settings are
    ''' read.
    ''' </summary>
    Private Sub FormTitle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'purpose: initialize form; get proj info; get reg settings

        MPCWizMain.bTitleInitialized = False

        'Get Proj Information
        Call mpcFileOps.GetProjectInformation(MPCWizMain.objproject)

        'read registry setting -- are we overriding the title
        MPCWizMain.iOverrideTitle = MPCWizMain.Getregistrysettinginteger("ioverridetitle", "1")
        ' For XML input, the project-title option and its two boxes are hidden, and the next If
        ' always selects entered text.
        If MPCMainA.bIsFileXML Then
            RBFromProject.Visible = False
            TBFromProject1.Visible = False
            TBFromProject2.Visible = False
        End If


        ' Any value other than 1 selects the project title, except for XML input.
        If MPCWizMain.iOverrideTitle = 1 Or MPCMainA.bIsFileXML Then
            ' Setting Checked fires that button's CheckedChanged handler, which saves the flag and
            ' calls UpdateTitle. Whether UpdateTitle has any effect here depends on its Me.Visible
            ' test. With a missing registry value the default "1" selects entered text.
            RBEntered.Checked = True
        Else
            RBFromProject.Checked = True
        End If
        ' The override boxes are filled whichever option is selected, so switching to entered text
        ' later shows the previous values.
        TBtitle1override.Text = MPCWizMain.title1override
        TBtitle2override.Text = MPCWizMain.title2override
        TBtitle3override.Text = MPCWizMain.title3override

        ' These supply title lines one and two when the project option is chosen; line three is
        ' then set blank by UpdateTitle.
        TBFromProject1.Text = MPCMainA.ProjectTitle
        TBFromProject2.Text = MPCMainA.ProjectSubject

        MPCWizMain.bTitleInitialized = True

        'update the title to reflect current data
        UpdateTitle()

    End Sub

    ''' <summary>
    ''' Leaving an override box only re-runs UpdateTitle, which does the saving.
    ''' </summary>
    Private Sub Title1override_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'leave the text box and save the value
        UpdateTitle()
    End Sub

    Private Sub Title2override_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'leave the text box and save the value
        UpdateTitle()
    End Sub

    Private Sub Title3override_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'leave the text box and save the value
        UpdateTitle()
    End Sub

    ''' <summary>
    ''' The flag is first reset to 0 and raised to 1 only when this button is checked. When it is
    ''' unchecked, nothing is saved here; RBFromProject_CheckedChanged handles that case.
    ''' </summary>
    Private Sub RBEntered_CheckedChanged(sender As Object, e As EventArgs) Handles RBEntered.CheckedChanged

        MPCWizMain.iOverrideTitle = 0
        If RBEntered.Checked Then
            MPCWizMain.iOverrideTitle = 1
            ' Unchecking the other button fires its handler, which also saves the flag and calls
            ' UpdateTitle.
            RBFromProject.Checked = False
            MPCWizMain.iOverrideTitle = 1
            ' A box is overwritten only when its shared field holds text. For example, if
            ' title2override is "" and the box shows "Phase 2", the box keeps "Phase 2", and
            ' UpdateTitle then copies it back into the field.
            If MPCWizMain.title1override <> Nothing And MPCWizMain.title1override <> "" Then TBtitle1override.Text = MPCWizMain.title1override
            If MPCWizMain.title2override <> Nothing And MPCWizMain.title2override <> "" Then TBtitle2override.Text = MPCWizMain.title2override
            If MPCWizMain.title3override <> Nothing And MPCWizMain.title3override <> "" Then TBtitle3override.Text = MPCWizMain.title3override
            MPCWizMain.Saveregistrysetting("ioverridetitle", CStr(MPCWizMain.iOverrideTitle))
            UpdateTitle()
        End If

    End Sub

    ''' <summary>
    ''' Does nothing while the form is hidden or when WhichMain is "customtemplate". With entered
    ''' text selected, it copies the boxes into the shared fields and sends each line to the chart
    ''' object. It also saves each line to the registry. With the project option, lines one and two
    ''' come from the project boxes and line three is blank. The registry is left alone in that
    ''' case, so entered text survives switching back. Every run then requests a preview and
    ''' refreshes the pictures.
    ''' </summary>
    Sub UpdateTitle()
        'Purpose: This sets the title of the chart.
        'Accepts: the text of the titles
        'Evaluates: if there is a 2nd or 3rd line of title
        'Pass Back: the 1,2,3 line settings

        MPCWizMain.FNname = "UpdateTitle"

        ' Declared as Object, so settitle1, settitle2, settitle3 and settitleproperty are late
        ' bound and resolved at run time. A call the object cannot handle throws, and the Catch
        ' below logs it.
        Dim objmilestonestemp As Object
        objmilestonestemp = MPCWizMain.objmilestonestemp

        If Me.Visible = False Then
        Else
            If MPCWizMain.WhichMain = "customtemplate" Then Exit Sub

            Try

                ' Line one is assigned here and again inside the following block, so only the
                ' block's assignments matter.
                If RBEntered.Checked Then MPCWizMain.title1override = TBtitle1override.Text
                If RBEntered.Checked Then
                    MPCWizMain.title1override = TBtitle1override.Text
                    MPCWizMain.title2override = TBtitle2override.Text
                    MPCWizMain.title3override = TBtitle3override.Text
                    objmilestonestemp.settitle1((TBtitle1override).Text)
                    MPCWizMain.Saveregistrysetting("title1override", MPCWizMain.title1override)
                    objmilestonestemp.settitle2((TBtitle2override).Text)
                    MPCWizMain.Saveregistrysetting("title2override", MPCWizMain.title2override)
                    objmilestonestemp.settitle3((TBtitle3override).Text)
                    MPCWizMain.Saveregistrysetting("title3override", MPCWizMain.title3override)
                Else
                    objmilestonestemp.settitle1((TBFromProject1).Text)
                    objmilestonestemp.settitle2((TBFromProject2).Text)
                    objmilestonestemp.settitle3("")

                End If
                ' The preview flag is set before the pictures are refreshed, and one unit of extra
                ' space below the title is applied on every update.
                MPCWizMain.bNeedtoShowPreview = True           'extra space
                objmilestonestemp.settitleproperty("ExtraSpaceBelow", 1)
                MPCWizFns.Refreshpictures()

            Catch ex As System.Exception

                MPCWizFns.Logerrormessage("E1", "UpdateTitle")

            End Try
        End If

        ' Clears only this local reference; the shared MPCWizMain.objmilestonestemp still refers
        ' to the chart object.
        objmilestonestemp = Nothing

    End Sub


    ''' <summary>
    ''' Unlike UpdateTitle, this reloads the boxes from the registry rather than from the shared
    ''' fields. It chooses by the iOverrideTitle flag instead of the radio buttons and does not
    ''' refresh the preview. Line one is sent only when non-empty, so an empty saved line leaves the
    ''' chart's current first line in place.
    ''' </summary>
    Public Sub UpdateTitle3()
        'Purpose: This sets the title of the chart.
        'Accepts:
        'Evaluates: if there is a 2nd or 3rd line of title
        'Pass Back:the 1,2,3 line settings

        Dim objmilestonestemp As Object
        objmilestonestemp = MPCWizMain.objmilestonestemp
        MPCWizMain.FNname = "UpdateTitle3"
        MPCWizMain.FNname = "updatetitle"

        If Me.Visible = False Then
        Else

            Try

                If MPCWizMain.iOverrideTitle = 1 Then
                    TBtitle1override.Text = MPCWizMain.Getregistrysetting("title1override", "")
                    TBtitle2override.Text = MPCWizMain.Getregistrysetting("title2override", "")
                    TBtitle3override.Text = MPCWizMain.Getregistrysetting("title3override", "")
                    ' In Visual Basic, a string compared with Nothing is treated as "", so both
                    ' tests check for empty text. And evaluates both sides.
                    If TBtitle1override.Text <> "" And TBtitle1override.Text <> Nothing Then objmilestonestemp.settitle1((TBtitle1override).Text)
                    objmilestonestemp.settitle2((TBtitle2override).Text)
                    objmilestonestemp.settitle3((TBtitle3override).Text)
                Else
                    objmilestonestemp.settitle1((TBFromProject1).Text)
                    objmilestonestemp.settitle2((TBFromProject2).Text)
                    objmilestonestemp.settitle3("")
                End If


            Catch ex As System.Exception

                MPCWizFns.Logerrormessage("E1", "UpdateTitle3")

            End Try
        End If
        objmilestonestemp = Nothing
    End Sub


    ''' <summary>
    ''' Same steps as UpdateTitle3, with one difference: it also refreshes the preview pictures
    ''' afterwards.
    ''' </summary>
    Public Sub Updatetitle2()
        'Purpose: This sets the title of the chart.
        'Accepts:
        'Evaluates: if there is a 2nd or 3rd line of title
        'Pass Back:the 1,2,3 line settings

        Dim objmilestonestemp As Object
        MPCWizMain.FNname = "updatetitle2"
        objmilestonestemp = MPCWizMain.objmilestonestemp



        If Me.Visible = False Then
        Else


            Try

                If MPCWizMain.iOverrideTitle = 1 Then
                    TBtitle1override.Text = MPCWizMain.Getregistrysetting("title1override", "")
                    TBtitle2override.Text = MPCWizMain.Getregistrysetting("title2override", "")
                    TBtitle3override.Text = MPCWizMain.Getregistrysetting("title3override", "")
                    If TBtitle1override.Text <> "" And TBtitle1override.Text <> Nothing Then objmilestonestemp.settitle1((TBtitle1override).Text)
                    objmilestonestemp.settitle2((TBtitle2override).Text)
                    objmilestonestemp.settitle3((TBtitle3override).Text)
                Else
                    objmilestonestemp.settitle1((TBFromProject1).Text)
                    objmilestonestemp.settitle2((TBFromProject2).Text)
                    objmilestonestemp.settitle3("")
                End If
                MPCWizFns.Refreshpictures()

            Catch ex As System.Exception

                MPCWizFns.Logerrormessage("E1", "updatetitle2")

            End Try

        End If
        objmilestonestemp = Nothing
    End Sub

    ''' <summary>
    ''' Returns to the main window through the same form-switching routine used for wizard steps.
    ''' </summary>
    Private Sub BTNMainMenu_Click(sender As Object, e As EventArgs)
        newformtoshow = FormMainWindow
        MPCWizFns2.Shownewform(newformtoshow, Me)
    End Sub


    ''' <summary>
    ''' Runs on every key release, so the preview and the registry follow each character typed.
    ''' </summary>
    Private Sub TBtitle1override_KeyUp(sender As Object, e As EventArgs) Handles TBtitle1override.KeyUp
        UpdateTitle()
    End Sub

    Private Sub TBtitle2override_KeyUp(sender As Object, e As EventArgs) Handles TBtitle2override.KeyUp
        UpdateTitle()
    End Sub

    Private Sub TBtitle3override_KeyUp(sender As Object, e As EventArgs) Handles TBtitle3override.KeyUp
        UpdateTitle()
    End Sub

    ''' <summary>
    ''' Unlike RBEntered's handler, this one saves the flag and updates the title on both check and
    ''' uncheck. Unchecked sets 1, checked sets 0.
    ''' </summary>
    Private Sub RBFromProject_CheckedChanged(sender As Object, e As EventArgs) Handles RBFromProject.CheckedChanged
        If RBFromProject.Checked Then
            RBEntered.Checked = False
            MPCWizMain.iOverrideTitle = 0
        Else
            MPCWizMain.iOverrideTitle = 1
        End If
        MPCWizMain.Saveregistrysetting("iOverrideTitle", CStr(MPCWizMain.iOverrideTitle))
        UpdateTitle()
    End Sub

    ''' <summary>
    ''' The topic name must be set first because Showthehelp opens the topic stored in
    ''' HelpTopicName.
    ''' </summary>
    Private Sub BTNHelp_Click(sender As Object, e As EventArgs)
        MPCWizMain.HelpTopicName = "Microsoft_Project_(or_XML)_import_-_Schedule_title_and_symbol_text.htm"
        MPCWizFns.Showthehelp(Me)
    End Sub

    ''' <summary>
    ''' Hides the form and builds the chart directly through MPCMainA.MakeMPchart.
    ''' FINISHBUTTON_Click uses common2.HandleFinishx instead.
    ''' </summary>
    Private Sub BTNFinish_Click(sender As Object, e As EventArgs)
        Me.Hide()
        MPCMainA.MakeMPchart()

    End Sub

    ''' <summary>
    ''' The legend checkbox on the layout form is set from bformatshowlegend, but only once that
    ''' form reports it is initialized. The titles are then saved. The two custom-symbology Gantt
    ''' types go to layout options, and every other type goes to the add-text step.
    ''' </summary>
    Private Sub BTNNext_Click(sender As Object, e As EventArgs)
        'Purpose: Get the values of the form. If needed, show the next screen.
        'Pass in: ChartText
        'Accepts: objprojecttemp, PortionName
        'Evaluates:
        'Pass Back: ChartText.PortionValue

        MPCWizMain.FNname = "frmtitle_NextButton_Click"
        Try
            If MPCWizMain.bFinalOptionsInitialized Then
                If MPCWizMain.bformatshowlegend = False Then
                    FormWizardScheduleLayoutOptions.CHKLegend.Enabled = False
                Else
                    FormWizardScheduleLayoutOptions.CHKLegend.Enabled = True
                End If
            End If

            Call Getcharttitleoptions()

            If MPCWizMain.WizardSymbologyType = "ganttbars-customsymbology" Or MPCWizMain.WizardSymbologyType = "ganttbars-customsymbology2" Then
                newformtoshow = FormWizardScheduleLayoutOptions
            Else
                newformtoshow = FormWizardAddText
            End If
            MPCWizFns2.Shownewform(newformtoshow, Me)

        Catch ex As System.Exception

            MPCWizFns.Logerrormessage("E1", "frmtitle_NextButton_Click")

        End Try

    End Sub

    ''' <summary>
    ''' Cancelling ends the wizard through the same cleanup path as closing the form.
    ''' </summary>
    Private Sub BTNCancel_Click(sender As Object, e As EventArgs)
        MPCWizMain.CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' XML input always returns to column selection. Otherwise the wizard path chooses the form,
    ''' and on the builtin path the symbology options are included only when they were shown. An
    ''' unknown path exits without navigating.
    ''' </summary>
    Private Sub BTNBack_Click(sender As Object, e As EventArgs)
        If MPCMainA.bIsFileXML Then
            newformtoshow = FormWizardChooseColumns
        Else
            Select Case MPCWizMain.wizardpath
                Case "builtin"
                    If MPCWizMain.bShowSymbologyOptionsDialog Then
                        newformtoshow = FormWizardSymbologyOptions
                    Else
                        newformtoshow = FormWizardChartTypes
                    End If
                Case "wizard"
                    newformtoshow = FormWizardStoplights
                Case "coded"
                    newformtoshow = FormWizardChartTypes
                Case "customtemplate"
                    newformtoshow = FormWizardChartTypes
                Case Else
                    Exit Sub
            End Select
        End If
        MPCWizFns2.Shownewform(newformtoshow, Me)
    End Sub

    ''' <summary>
    ''' Performs the same steps as BTNNext_Click and NEXTBUTTON_Click: legend check, title save,
    ''' then the choice of next form.
    ''' </summary>
    Private Sub TXTNext_Click(sender As Object, e As EventArgs)

        'Purpose: Get the values of the form. If needed, show the next screen.
        'Pass in: ChartText
        'Accepts: objprojecttemp, PortionName
        'Evaluates:
        'Pass Back: ChartText.PortionValue

        MPCWizMain.FNname = "frmtitle_NextButton_Click"
        Try
            If MPCWizMain.bFinalOptionsInitialized Then
                If MPCWizMain.bformatshowlegend = False Then
                    FormWizardScheduleLayoutOptions.CHKLegend.Enabled = False
                Else
                    FormWizardScheduleLayoutOptions.CHKLegend.Enabled = True
                End If
            End If

            Call Getcharttitleoptions()

            If MPCWizMain.WizardSymbologyType = "ganttbars-customsymbology" Or MPCWizMain.WizardSymbologyType = "ganttbars-customsymbology2" Then
                newformtoshow = FormWizardScheduleLayoutOptions
            Else
                newformtoshow = FormWizardAddText
            End If
            MPCWizFns2.Shownewform(newformtoshow, Me)

        Catch ex As System.Exception

            MPCWizFns.Logerrormessage("E1", "frmtitle_NextButton_Click")

        End Try


    End Sub

    Private Sub TXTHelp_Click(sender As Object, e As EventArgs)
        MPCWizMain.HelpTopicName = "Microsoft_Project_(or_XML)_import_-_Schedule_title_and_symbol_text.htm"
        MPCWizFns.Showthehelp(Me)
    End Sub


    ''' <summary>
    ''' Same finish route as BTNFinish_Click, going straight to MakeMPchart.
    ''' </summary>
    Private Sub TXTFinish_Click(sender As Object, e As EventArgs)
        Me.Hide()
        MPCMainA.MakeMPchart()

    End Sub


    Private Sub TXTCancel_Click(sender As Object, e As EventArgs)
        MPCWizMain.CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' No action; live updates from this box come from its KeyUp handler.
    ''' </summary>
    Private Sub TBtitle1override_TextChanged(sender As Object, e As EventArgs) Handles TBtitle1override.TextChanged

    End Sub

    ''' <summary>
    ''' Differs from BTNBack_Click: the XML test applies only on the "wizard" path. So XML input on
    ''' the builtin, coded or customtemplate path goes back to chart types or symbology options, not
    ''' to column selection.
    ''' </summary>
    Private Sub BACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        Select Case MPCWizMain.wizardpath
            Case "builtin"
                If MPCWizMain.bShowSymbologyOptionsDialog Then
                    newformtoshow = FormWizardSymbologyOptions
                Else
                    newformtoshow = FormWizardChartTypes
                End If
            Case "wizard"
                If MPCMainA.bIsFileXML Then
                    newformtoshow = FormWizardChooseColumns
                Else
                    newformtoshow = FormWizardStoplights
                End If
            Case "coded"
                newformtoshow = FormWizardChartTypes
            Case "customtemplate"
                newformtoshow = FormWizardChartTypes
            Case Else
                Exit Sub
        End Select
        MPCWizFns2.Shownewform(newformtoshow, Me)
    End Sub

    ''' <summary>
    ''' Next button wired to WIZNEXTBUTTON. It saves the titles through Getcharttitleoptions before
    ''' choosing between the layout-options and add-text forms.
    ''' </summary>
    Private Sub NEXTBUTTON_Click(sender As Object, e As EventArgs) Handles WIZNEXTBUTTON.Click
        'Purpose: Get the values of the form. If needed, show the next screen.
        'Pass in: ChartText
        'Accepts: objprojecttemp, PortionName
        'Evaluates:
        'Pass Back: ChartText.PortionValue

        MPCWizMain.FNname = "frmtitle_NextButton_Click"
        Try
            If MPCWizMain.bFinalOptionsInitialized Then
                If MPCWizMain.bformatshowlegend = False Then
                    FormWizardScheduleLayoutOptions.CHKLegend.Enabled = False
                Else
                    FormWizardScheduleLayoutOptions.CHKLegend.Enabled = True
                End If
            End If

            Call Getcharttitleoptions()

            If MPCWizMain.WizardSymbologyType = "ganttbars-customsymbology" Or MPCWizMain.WizardSymbologyType = "ganttbars-customsymbology2" Then
                newformtoshow = FormWizardScheduleLayoutOptions
            Else
                newformtoshow = FormWizardAddText
            End If
            MPCWizFns2.Shownewform(newformtoshow, Me)

        Catch ex As System.Exception

            MPCWizFns.Logerrormessage("E1", "frmtitle_NextButton_Click")

        End Try
    End Sub

    Private Sub HELPBUTTON_Click(sender As Object, e As EventArgs)
        MPCWizMain.HelpTopicName = "Microsoft_Project_(or_XML)_import_-_Schedule_title_and_symbol_text.htm"
        MPCWizFns.Showthehelp(Me)
    End Sub

    ''' <summary>
    ''' Cancel ends the wizard; the entered title lines are not saved here, except what UpdateTitle
    ''' already saved.
    ''' </summary>
    Private Sub CANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        MPCWizMain.CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' Hides the form and passes the loaded project and the chart object, with titles already
    ''' applied by UpdateTitle, to HandleFinishx.
    ''' </summary>
    Private Sub FINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        Me.Hide()
        common2.HandleFinishx(MPCWizMain.objproject, MPCWizMain.objmilestonestemp)

    End Sub

End Class
