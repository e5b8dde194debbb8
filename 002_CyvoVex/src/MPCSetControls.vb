''' <summary>
''' Decides which wizard controls are enabled or shown for the chosen chart template, and fills the
''' column and symbol-text boxes from shared module-level state. Setsubcolumnsettings,
''' SetControlsForWizard and SetControlsForBuiltInAndCoded each start by setting a shared group of
''' bShow... flags to defaults. A Select on the template or symbology name then switches single
''' flags, and the flags are copied into the Enabled state of controls on FormWizardAddText and
''' FormWizardSymbologyOptions. Column choices move between objmilestonestemp, the columnleft and
''' columnright arrays (slots 1 to 5) and the ten FormWizardChooseColumns boxes, and
''' DisableOrEnableColumnFields decides whether those boxes can be edited. SetCustomWizardOptions
''' does the same for FormWizardCustomTemplate, reading the template type from the schedule tag,
''' while Getmajoruppertext and Getprojectfield turn a key into display text or a field name.
''' </summary>
Module MPCSetControls

    ''' <summary>
    ''' Prepares controls for a built-in or coded template, then derives templatefilename from
    ''' ptemplatename. SetControlsForBuiltInAndCoded assigns these same flags again and replaces
    ''' FNname. After the call, the values therefore come from that sub and its Select, not from the
    ''' assignments below.
    ''' </summary>
    Public Sub Setsubcolumnsettings()

        FNname = "setsubcolumnsettings"

        ' Hidecertaincontrols also runs inside SetControlsForBuiltInAndCoded. Each run only hides
        ' the scatter-chart count box, and only when the file is not XML.
        Hidecertaincontrols()

        bShowFinishTextControl1 = True
        bShowStartTextControl1 = True
        bShowFinishTextControl2 = True
        bShowStartTextControl2 = True
        bShowFinishTextControl3 = True
        bShowStartTextControl3 = True
        bShowFinalOptionsOptionalControls = False   'don't allow "put project end date here" to be shown
        '-----------------------------------------------------------

        SetControlsForBuiltInAndCoded()

        ' ptemplatename goes through FixedUpText only after SetControlsForBuiltInAndCoded has
        ' already matched it in its Select, so that Select sees the name as it was before this
        ' line.
        ptemplatename = FixedUpText(ptemplatename)
        ' majortypestring is compared as stored, without FixedUpText or LCase, so only the exact
        ' text "custom" keeps the bare name; any other major type adds the extension, so
        ' "basicgantt" becomes "basicgantt.mlq".
        If majortypestring <> "custom" Then
            templatefilename = ptemplatename + ".mlq"
        Else
            templatefilename = ptemplatename
        End If

    End Sub

    ''' <summary>
    ''' Sets the wizard-path flags to defaults, adjusts them for the chosen symbology type, and
    ''' copies them to the Enabled state of symbology and text controls once the symbology form is
    ''' set up. Every listed gantt and milestone type enables the column boxes, except space saver,
    ''' which clears and locks them. A type not listed leaves the column boxes untouched.
    ''' </summary>
    Public Sub SetControlsForWizard()

        ' These defaults hold for any symbology type the Select does not name. The cases only
        ' switch flags off, except the condensed-finish-dates milestone case, which switches
        ' bShowFinalOptionsOptionalControls on.
        bShowPercentControls = True

        bShowFinishTextControl1 = True
        bShowStartTextControl1 = True
        bShowFinishTextControl2 = True
        bShowStartTextControl2 = True
        bShowFinishTextControl3 = True
        bShowStartTextControl3 = True
        bShowFinalOptionsOptionalControls = False   'don't allow "put project end date here" to be shown

        bformatshowlegend = True

        ' No case in this sub sets bTaskShadingField, so on the wizard path it always ends False.
        bTaskShadingField = False

        bShowStartNoteControl = True
        bShowFinishNoteControl = True

        bShowColorCriticalRedControl = True
        bShowDependenciesControl = True
        bShowShadeSymbolsAndBarsControl = True
        bShowDateLineControl = True
        bShowStatusLineControl = True
        bShowSummaryBarControls = True
        '-----------------------------------------------------------

        Dim ganttsymboltemp As String

        '56 types
        'This is where we can change wizard templates based on user-selectable parameters

        ganttsymboltemp = LCase(Replace(WizardSymbologyType, " ", "")) 'take out spaces. We don't use this word WizardSymbologyType for built-in templates

        ' The match is exact after lowercasing and removing spaces, so hyphens must be present.
        ' For example, "Gantt Bars - Space Saver" becomes "ganttbars-spacesaver" and takes the
        ' space-saver case, while "Gantt Bars Space Saver" matches nothing and keeps every
        ' default.
        Select Case ganttsymboltemp

            Case "ganttbars-current"

                DisableOrEnableColumnFields(1)

            Case "ganttbars-currentandbaseline"

                DisableOrEnableColumnFields(1)

            ' The first custom symbology type differs from the plain gantt types only by dropping
            ' the red critical-task option.
            Case "ganttbars-customsymbology"

                bShowColorCriticalRedControl = False
                DisableOrEnableColumnFields(1)

            ' The second custom symbology type hides the percent controls and the legend but keeps
            ' the red critical-task option.
            Case "ganttbars-customsymbology2"

                bShowPercentControls = False

                bformatshowlegend = False

                DisableOrEnableColumnFields(1)

            Case "ganttbars-compactsequential"

                DisableOrEnableColumnFields(1)

            Case "ganttbars-spacesaver"

                ' The column boxes are cleared only when FormWizardChooseColumns has been
                ' initialised, while every other case calls DisableOrEnableColumnFields without
                ' this test.
                If bChooseColumnsInitialized Then

                    ' DisableOrEnableColumnFields(0) also writes "Name" into this box, so the box
                    ' ends with the same text either way.
                    FormWizardChooseColumns.CBcolumnleft1.Text = "Name"
                    Call DisableOrEnableColumnFields(0)

                End If

                ' Only this case assigns bShowSymbologyOptionsDialog, so every other symbology
                ' type leaves it at the value it had before the call.
                bShowSymbologyOptionsDialog = False

                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowFinishNoteControl = False

                bformatshowlegend = False

                bShowPercentControls = False

                bShowColorCriticalRedControl = False

                bShowStatusLineControl = False '*NOTE that we have a chance for this one to be set in the TEM language*
                bShowDateLineControl = False
                bShowDependenciesControl = False
                bShowSummaryBarControls = False

            Case "milestones-condensedfinishdates"

                bShowStartNoteControl = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False

                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                ' This is the one place in this sub that turns the final-options flag on, since
                ' the default above is off.
                bShowFinalOptionsOptionalControls = True

                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False
                bShowDependenciesControl = False

                DisableOrEnableColumnFields(1)

            Case "milestones-finishdates" '*NOTE that we have a chance for this one to be set in the TEM language*

                ' The three milestone finish-date cases below turn off the same seven flags,
                ' namely all start text lines, the start note, summary bars, red critical and
                ' dependencies. Finish text lines stay enabled.
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False

                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False
                bShowDependenciesControl = False

                DisableOrEnableColumnFields(1)

            Case "milestones-finishandbaseline"

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False

                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False
                bShowDependenciesControl = False

                DisableOrEnableColumnFields(1)

            Case "milestones-finishdatesrolleduptosummarylevel"

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False

                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False
                bShowDependenciesControl = False

                DisableOrEnableColumnFields(1)

        End Select

        If bSymbologyOptionsInitialized Then

            FormWizardSymbologyOptions.CHKcriticaltasksRed.Enabled = bShowColorCriticalRedControl
            FormWizardSymbologyOptions.CHKganttshowdependencies.Enabled = bShowDependenciesControl
            FormWizardAddText.CBFinishSymbolTextLine1.Enabled = bShowFinishTextControl1
            FormWizardAddText.CBstartsymboltextline1.Enabled = bShowStartTextControl1

            FormWizardSymbologyOptions.CHKsetpercentcompleteforindividualbars.Enabled = bShowPercentControls
            FormWizardSymbologyOptions.CHKShadeSymbolsAndBars.Enabled = bShowPercentControls

            FormWizardAddText.CBstartsymbolnote.Enabled = bShowStartNoteControl
            FormWizardAddText.CBsymbolnotefinish.Enabled = bShowFinishNoteControl

            ' bShowShadeSymbolsAndBarsControl is set True at the top of this sub and no case
            ' changes it. This assignment therefore leaves the shade check box enabled, replacing
            ' the value it took from bShowPercentControls just above.
            FormWizardSymbologyOptions.CHKShadeSymbolsAndBars.Enabled = bShowShadeSymbolsAndBarsControl

            ' Both summary-date radio buttons follow one flag, so they are always enabled or
            ' disabled together.
            FormWizardSymbologyOptions.RBMilestonesSummaryDates.Enabled = bShowSummaryBarControls
            FormWizardSymbologyOptions.RBProjectSummaryDates.Enabled = bShowSummaryBarControls

        End If

    End Sub

    ''' <summary>
    ''' Passing 1 enables all ten column boxes and leaves their text alone. Any other value, not
    ''' only 0, resets the box texts and both arrays and then disables the boxes.
    ''' </summary>
    Public Sub DisableOrEnableColumnFields(ByVal switch As Integer)
        If switch = 1 Then 'enable

            FormWizardChooseColumns.CBcolumnleft1.Enabled = True
            FormWizardChooseColumns.CBcolumnleft2.Enabled = True
            FormWizardChooseColumns.CBcolumnleft3.Enabled = True
            FormWizardChooseColumns.CBcolumnleft4.Enabled = True
            FormWizardChooseColumns.CBcolumnleft5.Enabled = True

            FormWizardChooseColumns.CBcolumnright1.Enabled = True
            FormWizardChooseColumns.CBcolumnright2.Enabled = True
            FormWizardChooseColumns.CBcolumnright3.Enabled = True
            FormWizardChooseColumns.CBcolumnright4.Enabled = True
            FormWizardChooseColumns.CBcolumnright5.Enabled = True

        Else 'disable

            'permanently clear columns, since there are no column fields

            FormWizardChooseColumns.CBcolumnleft1.Text = "Name"

            ' The first left box keeps "Name" while the other nine boxes show "none".
            FormWizardChooseColumns.CBcolumnleft2.Text = "none"
            FormWizardChooseColumns.CBcolumnleft3.Text = "none"
            FormWizardChooseColumns.CBcolumnleft4.Text = "none"
            FormWizardChooseColumns.CBcolumnleft5.Text = "none"

            FormWizardChooseColumns.CBcolumnright1.Text = "none"
            FormWizardChooseColumns.CBcolumnright2.Text = "none"
            FormWizardChooseColumns.CBcolumnright3.Text = "none"
            FormWizardChooseColumns.CBcolumnright4.Text = "none"
            FormWizardChooseColumns.CBcolumnright5.Text = "none"

            Dim i As Integer

            ' 2 * 5 / 2 is floating division, so 10 / 2 gives 5.0 and the loop runs i = 1 to 5,
            ' covering every slot of both arrays. columnleft(1) becomes "none" here even though
            ' its box shows "Name", so after a disable the first array slot and box 1 differ.
            For i = 1 To 2 * 5 / 2

                columnleft(i) = "none"

                columnright(i) = "none"

            Next

            ' The text is written before the boxes are disabled, so the locked boxes display the
            ' reset values.
            FormWizardChooseColumns.CBcolumnleft1.Enabled = False
            FormWizardChooseColumns.CBcolumnleft2.Enabled = False
            FormWizardChooseColumns.CBcolumnleft3.Enabled = False
            FormWizardChooseColumns.CBcolumnleft4.Enabled = False
            FormWizardChooseColumns.CBcolumnleft5.Enabled = False

            FormWizardChooseColumns.CBcolumnright1.Enabled = False
            FormWizardChooseColumns.CBcolumnright2.Enabled = False
            FormWizardChooseColumns.CBcolumnright3.Enabled = False
            FormWizardChooseColumns.CBcolumnright4.Enabled = False
            FormWizardChooseColumns.CBcolumnright5.Enabled = False

        End If

    End Sub


    Public Sub SetControlsForBuiltInAndCoded()

        ' majorname is only compared with "earnedvalue" below, and that test decides whether the
        ' earned-value box is shown.
        Dim majorname As String = FixedUpText(majortypestring)
        Dim aboutthedialog As String

        Dim cc As String = vbCrLf

        Dim sline1, sline2, sline3, sline4, sline5, sline6 As String

        Dim sline7 As String

        aboutthedialog = ""
        sline1 = ""
        sline2 = ""
        sline3 = ""
        sline4 = ""
        sline5 = ""
        sline6 = ""
        sline7 = ""

        ' This replaces the FNname value that Setsubcolumnsettings set before calling this sub.
        FNname = "SetControlsForBuiltIn"

        Call GetRegistrySettings()

        'turn on everything
        bShowPercentControls = True

        'Initialize the built-in ones
        '-------------------------------------------------------------------------------

        Hidecertaincontrols()

        ' minorstring holds the FixedUpText form of the name, but the Select below compares
        ' ptemplatename itself.
        minorstring = FixedUpText(ptemplatename)

        ' This sub never hides the earned-value box, so for evspipercentagebar, or for any other
        ' major type, the box keeps whatever state it already had.
        If majorname = "earnedvalue" Then

            If ptemplatename <> "evspipercentagebar" Then

                FormWizardChartTypesoptions.CBEV.Visible = True
                FormWizardChartTypesoptions.CBEV.Enabled = True

            End If

        End If

        ' These boxes are filled before the Select below runs. Cases that assign
        ' StartSymbolTextLine1 or FinishSymbolTextLine1 change only the variable. Line 1 of the
        ' start and finish boxes is filled again after the Select.
        FormWizardAddText.CBstartsymboltextline1.Text = GetFullUpperCaseText(StartSymbolTextLine1, StartSymbolTextLine1)
        FormWizardAddText.CBstartsymboltextline2.Text = GetFullUpperCaseText(StartSymbolTextLine2, StartSymbolTextLine2)
        FormWizardAddText.CBstartsymboltextline3.Text = GetFullUpperCaseText(StartSymbolTextLine3, StartSymbolTextLine3)

        FormWizardAddText.CBFinishSymbolTextLine1.Text = GetFullUpperCaseText(FinishSymbolTextLine1, FinishSymbolTextLine1)

        FormWizardAddText.CBFinishSymbolTextLine2.Text = GetFullUpperCaseText(FinishSymbolTextLine2, FinishSymbolTextLine2)

        FormWizardAddText.CBFinishSymbolTextLine3.Text = GetFullUpperCaseText(FinishSymbolTextLine3, FinishSymbolTextLine3)

        ' These defaults apply to every template the Select leaves alone, whether its Case is
        ' empty or the name is not listed at all.
        bShowSymbologyOptionsDialog = True

        bShowFinishTextControl1 = True
        bShowFinishTextControl2 = True
        bShowFinishTextControl3 = True
        bShowStartTextControl1 = True

        bShowStartTextControl2 = True
        bShowStartTextControl3 = True
        bShowFinalOptionsOptionalControls = False   'don't allow "put project end date here" to be shown

        bformatshowlegend = True

        bTaskShadingField = False

        bShowStartNoteControl = True
        bShowFinishNoteControl = True

        bShowColorCriticalRedControl = True
        bShowDependenciesControl = True

        bShowShadeSymbolsAndBarsControl = True

        bShowShadeTaskLinesControl = True

        bShowDateLineControl = True
        bShowStatusLineControl = True
        bShowSummaryBarControls = True

        ' The options button starts hidden, and only the evspipercentagebar case and, for non-XML
        ' files, the multiplebaselines case show it again.
        FormWizardChartTypes.BTNOptions.Visible = False


        ' Most cases only set flags to False. The exceptions are that many cases turn
        ' bShowFinalOptionsOptionalControls on and the two roadmap cases turn bTaskShadingField
        ' on; the other True assignments repeat defaults. A few cases also change
        ' StartSymbolTextLine1 or FinishSymbolTextLine1, which are written back to their boxes
        ' after the Select.
        Select Case ptemplatename 'minor name
            '56 types

            Case "aheadbehindschedule"

                ' Ahead-behind-schedule hides all start text and the start note but opens the
                ' final options.
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False

                bShowStartNoteControl = False
                bShowFinalOptionsOptionalControls = True 'we need this available for the user to customize

            Case "baselineplusactualswithstatus"

                bShowColorCriticalRedControl = False

            Case "basicgantt"


                bShowFinalOptionsOptionalControls = False 'don't allow "put project end date here" to be shown


            Case "basicgantt2"


                bShowFinalOptionsOptionalControls = False 'don't allow "put project end date here" to be shown

            Case "basicgantt5"

                bShowFinalOptionsOptionalControls = False 'don't allow "put project end date here" to be shown


            Case "basicgantt6"


                bShowFinalOptionsOptionalControls = False 'don't allow "put project end date here" to be shown


            Case "basicgantt7"

                bShowFinalOptionsOptionalControls = False 'don't allow "put project end date here" to be shown

            Case "basicgantt3"

                bShowFinalOptionsOptionalControls = False 'don't allow "put project end date here" to be shown
                StartSymbolTextLine1 = "name"

            Case "basicgantt4"

                bShowFinalOptionsOptionalControls = False 'don't allow "put project end date here" to be shown
                StartSymbolTextLine1 = "name"

            Case "budgetvsactual"

                bShowFinalOptionsOptionalControls = True

            Case "codedfinishdates"

                bShowSymbologyOptionsDialog = False

                bShowStartTextControl1 = False

                StartSymbolTextLine1 = "none"

                bShowSummaryBarControls = False '*NOTE that we have a chance for each of these in the TEM language*
                bShowDependenciesControl = False

            Case "codedsymbolsespluslf"

                bShowSymbologyOptionsDialog = False

                bShowSummaryBarControls = False '*NOTE that we have a chance for each of these in the TEM language*
                bShowDependenciesControl = False

            Case "codedpresentationtimeline"

                bShowSymbologyOptionsDialog = False

                bShowSummaryBarControls = False

                bShowDependenciesControl = False

                bShowStartNoteControl = False

            Case "birdsonthewire"

                bShowSymbologyOptionsDialog = False


                bShowSummaryBarControls = False

                bShowDependenciesControl = False

                bShowStartNoteControl = False

            Case "codedsymbols"

                bShowFinalOptionsOptionalControls = True

                bShowSummaryBarControls = False
                bShowDependenciesControl = False

                bShowSymbologyOptionsDialog = True


            Case "codedtasks"

                bShowFinalOptionsOptionalControls = True

                bShowSummaryBarControls = False
                bShowDependenciesControl = False

                bShowSymbologyOptionsDialog = True

            Case "codedsymbolswithslips"

                bShowSymbologyOptionsDialog = False
                bShowFinalOptionsOptionalControls = True

                bShowSummaryBarControls = False
                bShowDependenciesControl = False

            Case "codedganttchart"


                bShowSymbologyOptionsDialog = False

                bShowSummaryBarControls = False
                bShowDependenciesControl = False

            Case "costandschedulestoplight"

            Case "costaccountplan"

                bShowFinalOptionsOptionalControls = True

            Case "cpispievfields(timephased)"

            Case "currentvsexpectedcosts"

                bShowFinalOptionsOptionalControls = True

            Case "currentvsexpectedcosts(timephased)"

                bShowFinalOptionsOptionalControls = True

            Case "costvariance2"

            Case "costvariance1"

            Case "compactgantt"


                bShowFinalOptionsOptionalControls = True

                bShowSymbologyOptionsDialog = False

            Case "combination"

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False

                StartSymbolTextLine1 = "none"

            Case "compactsequentialtasks"

                bShowSymbologyOptionsDialog = False

                bShowStartTextControl2 = False
                bShowStartTextControl3 = False


                bShowStartNoteControl = True

                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowFinishNoteControl = False

                bformatshowlegend = False

            Case "condensedearnedvalue"

            Case "condensedfinishdates"

                bShowStartNoteControl = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False


                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False

                bShowFinalOptionsOptionalControls = True

            Case "costsummarywithgraph"

                bformatshowlegend = True

            ' Cost variance disables all six text lines and both notes but opens the final
            ' options.
            Case "costvariance"

                bShowStartNoteControl = False
                bShowFinishNoteControl = False

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False

                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False

                bShowFinalOptionsOptionalControls = True

            Case "criticaltasks"

                bShowColorCriticalRedControl = False

            Case "datecomparison"

                bShowSymbologyOptionsDialog = False


                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False

                bShowStartTextControl2 = False
                bShowStartTextControl3 = False

            Case "detailedgantt"

            Case "dashboardchart5" 'for now, we have to keep the legacy dashboard wizard templates!!!!

            Case "dynamicrollup"

                bShowSymbologyOptionsDialog = False

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False

                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowStartNoteControl = False

                StartSymbolTextLine1 = "none"

            Case "earnedvaluedashboard"

            Case "evplusremainingfunds", "evplusremainingfunds(timephased)"

                bShowFinalOptionsOptionalControls = True

            Case "evspipercentagebar"

                FormWizardChartTypes.BTNOptions.Visible = True

            Case "finishdates"

                ' The three finish-date cases hide the symbology dialog, all start text, the start
                ' note and the summary bars, but keep the finish text lines.
                bShowSymbologyOptionsDialog = False

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowSummaryBarControls = False
                bShowStartNoteControl = False

            Case "finishdatesrolledup"

                bShowSymbologyOptionsDialog = False

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowSummaryBarControls = False
                bShowStartNoteControl = False

            Case "finishdatesplusstatus"

                bShowSymbologyOptionsDialog = False

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False
                bShowFinalOptionsOptionalControls = False

                bShowSummaryBarControls = False

            Case "finishvariance"

                bShowSymbologyOptionsDialog = False
                bShowFinalOptionsOptionalControls = True

            Case "finishvariance2"

                bShowSymbologyOptionsDialog = False
                bShowSummaryBarControls = False

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False

            Case "graphonschedule"

                bShowFinalOptionsOptionalControls = True

            Case "graphbelowschedule"


                bShowFinalOptionsOptionalControls = True

            Case "performancereview", "performancereview(timephased)"

                bShowFinalOptionsOptionalControls = True

            Case "performancereview2", "performancereview2(timephased)"

                bShowFinalOptionsOptionalControls = True

            Case "multiplebaselines"

                ' For multiplebaselines, the options button appears only when bIsFileXML is False.
                If bIsFileXML = False Then

                    FormWizardChartTypes.BTNOptions.Visible = True

                End If

            Case "multipleprojectstodolist"

                bShowSymbologyOptionsDialog = False

                bShowFinalOptionsOptionalControls = False

            Case "nocolumns"


            Case "performanceindicators"

                bShowFinalOptionsOptionalControls = True

            Case "percentcompletebargraph"

                bShowSymbologyOptionsDialog = False
                bShowFinishNoteControl = False
                bShowStartNoteControl = False

            Case "presentationtimeline", "presentationtimeline-angledtext"

                bShowSymbologyOptionsDialog = False

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                StartSymbolTextLine1 = "none"

                bShowFinalOptionsOptionalControls = True
                bShowSummaryBarControls = False
                bShowStartNoteControl = False

                bShowFinishNoteControl = True


            Case "projectreport"

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False

                bShowSummaryBarControls = False

                bShowStartNoteControl = False

            Case "overallocated"

                bShowSymbologyOptionsDialog = False

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False

                bShowFinalOptionsOptionalControls = False

            Case "projectstatusreport "

            Case "projectstatusreport8", "projectstatusreport9", "projectstatusreport10"

            Case "projectdashboard"

            Case "projectfundingdashboard"

            Case "projectstatusreport1"

            Case "projectstatusreport2"

            Case "projectdashboard0"

            ' The seven resource templates share one case, which disables both sets of text lines
            ' and hides the symbology dialog and final options.
            Case "resourcesummary", "tasksbyresource", "unstartedtasksbyresource", "tasksbyresource2", "singleresource", "workvariance", "tasksbyresourcedetailed"

                'Don't show these just yet
                bShowSymbologyOptionsDialog = False

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False

                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False

                bShowFinalOptionsOptionalControls = False

            Case "remainingduration"

                bShowSymbologyOptionsDialog = False

            ' Both roadmap cases disable all six text lines, the legend, summary bars and red
            ' critical, and are the only templates that set bTaskShadingField True.
            Case "roadmap"

                bShowSymbologyOptionsDialog = False

                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False

                bformatshowlegend = False

                bTaskShadingField = True

                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False

            Case "roadmapwithindicators"

                bShowSymbologyOptionsDialog = False

                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False

                bformatshowlegend = False

                bTaskShadingField = True

                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False


            Case "scatterchart"


                bShowSymbologyOptionsDialog = False

                bformatshowlegend = False

                ' Hidecertaincontrols ran earlier in this sub and hid this box under the same
                ' bIsFileXML test, so showing it here must come after that call. The label is
                ' shown too.
                If bIsFileXML = False Then

                    FormWizardChartTypessummaryoptions.CBScatterChartNumSyms.Visible = True
                    FormWizardChartTypessummaryoptions.CBScatterChartNumSyms.Enabled = True
                    FormWizardChartTypessummaryoptions.LabelsSymbolsPerRow.Visible = True

                End If

                Setscatterchartfields()


                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False

            Case "slippingtasks"

            Case "stoplightvariety"

            Case "statusline"

            Case "stoplightindicators"

                bShowFinalOptionsOptionalControls = False


            Case "stoplightusinganumberfield"

            Case "spacesaver"

                bShowSymbologyOptionsDialog = False

                bShowStartTextControl1 = True

                bShowStartTextControl2 = False
                bShowStartTextControl3 = False

                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False

                FinishSymbolTextLine1 = "none"

                bShowFinishNoteControl = False

                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False

            Case "toplevelwithcostpluswork"

                bShowFinalOptionsOptionalControls = True

            Case "topleveltasks"

            Case "unstartedtasks"

            Case "variancestoplights"

            Case "variancestoplights2"

            Case "weeklystatusreport"

            Case "workremainingvsmoneyremaining"

                bShowFinishNoteControl = True
                bShowStartNoteControl = True

            Case "wallsizedgantt"

            Case "zerodurationtasks"

                ' Zero-duration tasks disables every text line and the start note, but keeps the
                ' finish note enabled.
                bShowSymbologyOptionsDialog = False

                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowStartNoteControl = False

                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False

        End Select

        FormWizardAddText.CBstartsymboltextline1.Text = GetFullUpperCaseText(StartSymbolTextLine1, StartSymbolTextLine1)
        FormWizardAddText.CBFinishSymbolTextLine1.Text = GetFullUpperCaseText(FinishSymbolTextLine1, FinishSymbolTextLine1)

        ' Next is enabled for every template once its flags are set.
        FormWizardChartTypes.WIZNEXTBUTTON.Enabled = True

        ' WhichMain is lowercased for the test, so "Custom" also matches, and CustomTemplateType
        ' goes through FixedUpText only on this path.
        If LCase(WhichMain) = "custom" Then

            CustomTemplateType = FixedUpText(CustomTemplateType)

        End If

        ' Every piece of this text is assigned only "" in this sub, so the about box receives
        ' seven line breaks and no words.
        FormAboutThisFormatdlg.Aboutbox.Text = aboutthedialog + cc +
            sline1 + cc + sline2 + cc + sline3 + cc + sline4 + cc + sline5 + cc + sline6 + cc + sline7

        ' Only the text-line and note flags are applied to controls here, while the symbology,
        ' summary, legend and other flags stay in module variables.
        FormWizardAddText.CBstartsymboltextline1.Enabled = bShowStartTextControl1
        FormWizardAddText.CBstartsymboltextline2.Enabled = bShowStartTextControl2
        FormWizardAddText.CBstartsymboltextline3.Enabled = bShowStartTextControl3

        FormWizardAddText.CBFinishSymbolTextLine1.Enabled = bShowFinishTextControl1
        FormWizardAddText.CBFinishSymbolTextLine2.Enabled = bShowFinishTextControl2
        FormWizardAddText.CBFinishSymbolTextLine3.Enabled = bShowFinishTextControl3

        FormWizardAddText.CBstartsymbolnote.Enabled = bShowStartNoteControl
        FormWizardAddText.CBsymbolnotefinish.Enabled = bShowFinishNoteControl

    End Sub


    Public Sub Getcolumntypesandfreezecolumns()

        'set the column pointers(that come from the file) to what is in the 2nd 5 fields in the file that is being read
        'we also know that the milestonestemp stuff has been set to these 10 columns

        'BUT NOTE that if one of the columns is other than two characters, then we know right away that the last
        'columns are meaningless and should not be used!!!!!!

        Dim i As Integer
        Dim columntag As String

        With objmilestonestemp

            For i = 1 To 5

                columntag = objmilestonestemp.getcolumnproperty(i, "columntag")

                ' A tag counts as unusable when it equals "none" in any letter case or is shorter
                ' than two characters; "N" and "" are examples.
                If LCase(columntag) = "none" Or Len(columntag) < 2 Then
                Else

                End If

            Next i


            ' Positions 11 to 15 hold the right-hand columns, matching Getcolumntypesfromschedule,
            ' which maps position i + 10 to columnright(i).
            For i = 11 To 15

                columntag = objmilestonestemp.getcolumnproperty(i, "columntag")

                If LCase(columntag) = "none" Or Len(columntag) < 2 Then
                Else

                End If

            Next

        End With

    End Sub

    ''' <summary>
    ''' Copies the schedule's column tags into columnleft and columnright, then into the ten column
    ''' boxes. Positions 1 to 5 go to the left array and 11 to 15 to the right, so i = 2 in the
    ''' second loop reads position 12 into columnright(2).
    ''' </summary>
    Public Sub Getcolumntypesfromschedule()

        'get the column data from this schedule

        Dim i As Integer
        Dim columntag As String

        With objmilestonestemp

            For i = 1 To 5

                columntag = objmilestonestemp.getcolumnproperty(i, "columntag")

                ' An empty tag is stored as "none", so after both loops no array entry is empty.
                If Len(columntag) > 0 Then
                    columnleft(i) = columntag
                Else
                    columnleft(i) = "none"
                End If
            Next

            For i = 1 To 5

                columntag = objmilestonestemp.getcolumnproperty(
                            (i + 10), "columntag")

                If Len(columntag) > 0 Then
                    columnright(i) = columntag
                Else
                    columnright(i) = "none"
                End If
            Next

        End With

        'left hand columns
        If columnleft(1) <> vbNullString And
        columnleft(1) <> "" Then
            ' Because the loops above leave no empty entry, each of these tests passes and all ten
            ' boxes are written. Both halves of each test check for an empty string, and each box
            ' shows GetFullUpperCaseText of its tag.
            FormWizardChooseColumns.CBcolumnleft1.Text = GetFullUpperCaseText(columnleft(1), columnleft(1))
        End If

        If columnleft(2) <> vbNullString And
                columnleft(2) <> "" Then
            FormWizardChooseColumns.CBcolumnleft2.Text = GetFullUpperCaseText(columnleft(2), columnleft(2))
        End If

        If columnleft(3) <> vbNullString And
            columnleft(3) <> "" Then
            FormWizardChooseColumns.CBcolumnleft3.Text = GetFullUpperCaseText(columnleft(3), columnleft(3))
        End If

        If columnleft(4) <> vbNullString And
            columnleft(4) <> "" Then
            FormWizardChooseColumns.CBcolumnleft4.Text = GetFullUpperCaseText(columnleft(4), columnleft(4))
        End If

        If columnleft(5) <> vbNullString And
            columnleft(5) <> "" Then
            FormWizardChooseColumns.CBcolumnleft5.Text = GetFullUpperCaseText(columnleft(5), columnleft(5))
        End If

        'right hand columns
        If columnright(1) <> vbNullString And
            columnright(1) <> "" Then
            FormWizardChooseColumns.CBcolumnright1.Text = GetFullUpperCaseText(columnright(1), columnright(1))
        End If

        If columnright(2) <> vbNullString And
            columnright(2) <> "" Then
            FormWizardChooseColumns.CBcolumnright2.Text = GetFullUpperCaseText(columnright(2), columnright(2))
        End If

        If columnright(3) <> vbNullString And
            columnright(3) <> "" Then
            FormWizardChooseColumns.CBcolumnright3.Text = GetFullUpperCaseText(columnright(3), columnright(3))
        End If

        If columnright(4) <> vbNullString And
            columnright(4) <> "" Then
            FormWizardChooseColumns.CBcolumnright4.Text = GetFullUpperCaseText(columnright(4), columnright(4))
        End If

        If columnright(5) <> vbNullString And
            columnright(5) <> "" Then
            FormWizardChooseColumns.CBcolumnright5.Text = GetFullUpperCaseText(columnright(5), columnright(5))
        End If

    End Sub


    ''' <summary>
    ''' Enables all eleven custom-template controls, takes the template type from the schedule tag,
    ''' then disables the controls that type does not use. A type with no matching case, or with an
    ''' empty case, leaves all eleven enabled.
    ''' </summary>
    Public Sub SetCustomWizardOptions()

        'Original list 65 wizard templates

        FormWizardCustomTemplate.CBstartsymbolnote.Enabled = True
        FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = True
        FormWizardCustomTemplate.CBstartsymboltextline1.Enabled = True
        FormWizardCustomTemplate.CBstartsymboltextline2.Enabled = True
        FormWizardCustomTemplate.CBstartsymboltextline3.Enabled = True
        FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = True
        FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = True
        FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = True
        FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = True
        FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = True
        FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = True

        Dim splitparts() As String
        Dim b As String

        b = objmilestonestemp.GetExpandedScheduleTag

        ' Index 4 is the fifth comma-separated field, so "a,b,c,d,basicgantt" gives "basicgantt".
        ' With fewer than five fields the index is out of range, and the catch falls back to
        ' "basicgantt", whose case changes nothing.
        Try
            splitparts = Split(b, ",")
            CustomTemplateType = splitparts(4)
        Catch ex As Exception
            CustomTemplateType = "basicgantt"
        End Try

        ' Trim applies only to this comparison, and CustomTemplateType itself keeps any spaces it
        ' had in the tag.
        Select Case Trim(CustomTemplateType)
            Case "aheadbehindschedule"

                FormWizardCustomTemplate.CBstartsymboltextline1.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline2.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline3.Enabled = False

            Case "baselineplusactualswithstatus"

            Case "basicgantt" 'disable all

            ' These variants set controls that the top of this sub has already enabled, so they
            ' end in the same state as an unlisted type.
            Case "basicgantt2", "basicgantt3", "basicgantt4", "basicgantt5", "basicgantt6", "basicgantt7"

                FormWizardCustomTemplate.CBstartsymboltextline1.Enabled = True
                FormWizardCustomTemplate.CBstartsymboltextline2.Enabled = True
                FormWizardCustomTemplate.CBstartsymboltextline3.Enabled = True

                FormWizardCustomTemplate.CBstartsymbolnote.Enabled = True
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = True
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = True
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = True
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = True
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = True

            Case "budgetvsactual", "workremainingvsmoneyremaining", "workremaining"

            Case "codedfinishdates", "codedganttchart", "codedpresentationtimeline", "birdsonthewire", "codedganttbars"

                FormWizardCustomTemplate.CBstartsymboltextline1.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline2.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline3.Enabled = False

                FormWizardCustomTemplate.CBstartsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False

            ' These two types disable all eleven controls.
            Case "codedsymbolsandbars", "codedoutlined"


                FormWizardCustomTemplate.CBstartsymboltextline1.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline2.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline3.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.CBstartsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False

            Case "codedsymbols"


                FormWizardCustomTemplate.CBstartsymboltextline1.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline2.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline3.Enabled = False
                FormWizardCustomTemplate.CBstartsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False

            ' Coded tasks disables just the three finish text lines.
            Case "codedtasks"

                FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False

            Case "compactgantt"

                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBstartsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline1.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline2.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline3.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False

            Case "compactsequentialtasks"

                FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False
                FormWizardCustomTemplate.CBstartsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False

            Case "condensedearnedvalue"

            Case "condensedfinishdates"

                FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False

            Case "costvariance2"

            Case "costandschedulestoplight"

            Case "costaccountplan"

                ' Cost account plan disables only the three start text lines.
                FormWizardCustomTemplate.CBstartsymboltextline1.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline2.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline3.Enabled = False

            Case "costsummarywithgraph"

            Case "costvariance"

            Case "cpispievfields", "cpispievfields(timephased)", "evcpispievfields"

            Case "costvariance1"

            Case "criticaltasks"

            Case "currentvsexpectedcosts", "currentvsexpectedcosts(timephased)"

            Case "currentplan"

            Case "currentplanplusbaseline"

            Case "datecomparison", "datecomparison1"

                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False

            Case "detailedgantt", "projectstatusreport"

            Case "dynamicrollup"

            Case "dashboardsummarychart", "dashboardchart4", "dashboardchart5", "dashboardchart6"

            Case "dashboardchart7", "dashboardchart8", "dashboardchart9", "projectdashboard0"

            Case "earnedvaluedashboard"

            Case "evspipercentagebar", "spipercentagebar"

            ' This case has no statements, and the next Case begins a separate branch, so these
            ' three names change nothing.
            Case "evplusremainingfunds", "evplusremainingfunds(timephased)", "ev+remainingfunds"
            Case "finishdates", "finishdatesplusstatus", "finishdatesrolledup", "milestones-finishdatesrolleduptosummarylevel"

                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                ' The names differ in letter case from CBstartsymboltextline1 and
                ' CBstartsymbolnote, but Visual Basic names ignore case, so these are the same
                ' controls.
                FormWizardCustomTemplate.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline2.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline3.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False

            Case "finishdates+cost"

            Case "finishvariance"

            Case "finishvariance2"

                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False

            ' Both custom symbology types disable all eleven controls.
            Case "ganttbars-customsymbology"

                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False

                FormWizardCustomTemplate.CBstartsymboltextline1.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline2.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline3.Enabled = False

                FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False

                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False

                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False

            Case "ganttbars-customsymbology2"

                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False

                FormWizardCustomTemplate.CBstartsymboltextline1.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline2.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline3.Enabled = False

                FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False

                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False

                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False

            Case "graphbelowschedule", "graphbelowschedule(timephased)"
            Case "graphonschedule", "graphonschedule(timephased)"

            Case "multipleprojectstodolist"


            Case "nocolumns"

            Case "percentcompletebargraph"

                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False

            Case "projectreport"

                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline1.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline2.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline3.Enabled = False
            ' The performance, graph and dashboard cases around here are empty, so those types
            ' keep all controls enabled.
            Case "performancereview", "performancereview(timephased)"

            Case "performanceindicators", "performanceindicators(timephased)"

            Case "performancereview2(timephased)"

            Case "presentationtimeline", "presentationtimeline-angledtext"


                FormWizardCustomTemplate.CBstartsymboltextline1.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline2.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline3.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False

            Case "projectdashboard", "projectfundingdashboard"

            Case "projectstatusreport1", "projectstatusreport2", "projectstatusreport6"

            Case "projectstatusreport8", "projectstatusreport9", "projectstatusreport10"

            Case "remainingduration"

            Case "roadmap"

            Case "resourcesummary", "overallocated"

            Case "roadmapwithindicators"

            Case "scatterchart"

            Case "spacesaver"

                ' Space saver keeps the three start text lines enabled and disables the other
                ' eight controls.
                FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False

                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False

                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False

            Case "singleresource"

                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False

            Case "tasksbyresource", "unstartedtasksbyresource", "tasksbyresource2"

                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False

            Case "slippingtasks"

            Case "statusline"

            Case "stoplightvariety", "stoplightusinganumberfield", "stoplightindicators"

            Case "toplevelwithcostpluswork"

            Case "tasksbyresourcedetailed"

                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False

            Case "topleveltasks"

            Case "unstartedtasks"

            Case "variancestoplights", "variancestoplights2"

            Case "weeklystatusreport"

            Case "workvariance"

                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False

            Case "wallsizedgantt"

            Case "zerodurationtasks"

                ' Zero-duration tasks disables the summary bars, red critical and start text
                ' lines, and keeps finish text and both notes.
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False

                FormWizardCustomTemplate.CBstartsymboltextline1.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline2.Enabled = False
                FormWizardCustomTemplate.CBstartsymboltextline3.Enabled = False

        End Select

    End Sub

    ''' <summary>
    ''' Maps a major chart-type key to display text after FixedUpText. Ten keys are listed, so
    ''' "earnedvalue" returns "Earned Value" and any key not listed returns the "Gantt" default.
    ''' instring is read but never changed.
    ''' </summary>
    Public Function Getmajoruppertext(ByRef instring As String) _
         As String

        'this function just does up the cosmetic text for the names of the chart types

        FNname = "getmajoruppertext"

        Getmajoruppertext = "Gantt"
        Select Case FixedUpText(instring)

            Case "toptemplates"
                Getmajoruppertext = "Top Templates"

            Case "milestone"
                Getmajoruppertext = "Milestone"

            Case "gantt"
                Getmajoruppertext = "Gantt"

            Case "dashboardchart"
                Getmajoruppertext = "Dashboard Chart"

            Case "summary"
                Getmajoruppertext = "Summary"

            Case "codedsummary"
                Getmajoruppertext = "Coded Summary"

            Case "earnedvalue"
                Getmajoruppertext = "Earned Value"

            Case "stoplight"
                Getmajoruppertext = "Stoplight"

            Case "performance"
                Getmajoruppertext = "Performance"

            Case "resource"
                Getmajoruppertext = "Resource"

        End Select

    End Function

    ''' <summary>
    ''' Hides only the scatter-chart count box, and only for non-XML files. The scatterchart case in
    ''' SetControlsForBuiltInAndCoded shows the box again under the same test.
    ''' </summary>
    Public Sub Hidecertaincontrols()
        'This just hides certain control that might not be needed all of the time

        FNname = "hidecertaincontrols"

        If bIsFileXML = False Then

            FormWizardChartTypessummaryoptions.CBScatterChartNumSyms.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Sets the ten column boxes for the current wizard type. When the major type and template
    ''' still equal origmajortypestring and origtemplatename, it refills the boxes from the arrays
    ''' and looks up all 20 column tags of objmilestonestemp through Getprojectfield.
    ''' </summary>
    Public Sub Setcolumnfields()
        Dim numc As Integer
        Dim wizcolumntag As String
        Dim wizcolumnfieldname As String

        Dim cc As String

        FNname = "setcolumnfields"

        cc = ","

        ' WizardSymbologyType is lowercased and its spaces are stripped before comparing, as in
        ' SetControlsForWizard.
        If LCase(Replace(WizardSymbologyType, " ", "")) = "ganttbars-spacesaver" Then
            ' Unlike SetControlsForWizard, this path clears and locks the boxes without testing
            ' bChooseColumnsInitialized.
            With FormWizardChooseColumns
                .CBcolumnleft1.Text = "Name"
                Call DisableOrEnableColumnFields(0)
            End With
        Else
            Call DisableOrEnableColumnFields(1)
        '-------------------------------------------------------------------------
        FormWizardChooseColumns.CBcolumnleft2.Enabled = True
        FormWizardChooseColumns.CBcolumnleft3.Enabled = True
        FormWizardChooseColumns.CBcolumnleft4.Enabled = True
        FormWizardChooseColumns.CBcolumnleft5.Enabled = True

        FormWizardChooseColumns.CBcolumnright1.Enabled = True
        FormWizardChooseColumns.CBcolumnright2.Enabled = True
        FormWizardChooseColumns.CBcolumnright3.Enabled = True
        FormWizardChooseColumns.CBcolumnright4.Enabled = True
        FormWizardChooseColumns.CBcolumnright5.Enabled = True
        End If
        '--------------------------------------------------------------------
        If bIsFileXML = True Then

            ' For XML files, Getcolumntypesandfreezecolumns reads the tags of columns 1 to 5 and
            ' 11 to 15 before the boxes are refilled.
            Call Getcolumntypesandfreezecolumns()
        End If

        ' The boxes are refilled only when neither the major type nor the template differs from
        ' its orig value. On the space-saver path the arrays were just set to "none", so box 1 is
        ' then written from "none" rather than keeping "Name".
        If majortypestring = origmajortypestring And
        ptemplatename = origtemplatename Then
            With FormWizardChooseColumns

                .CBcolumnleft1.Text = GetFullUpperCaseText(columnleft(1), columnleft(1))
                .CBcolumnleft2.Text = GetFullUpperCaseText(columnleft(2), columnleft(2))
                .CBcolumnleft3.Text = GetFullUpperCaseText(columnleft(3), columnleft(3))
                .CBcolumnleft4.Text = GetFullUpperCaseText(columnleft(4), columnleft(4))
                .CBcolumnleft5.Text = GetFullUpperCaseText(columnleft(5), columnleft(5))

                .CBcolumnright1.Text = GetFullUpperCaseText(columnright(1), columnright(1))
                .CBcolumnright2.Text = GetFullUpperCaseText(columnright(2), columnright(2))
                .CBcolumnright3.Text = GetFullUpperCaseText(columnright(3), columnright(3))
                .CBcolumnright4.Text = GetFullUpperCaseText(columnright(4), columnright(4))
                .CBcolumnright5.Text = GetFullUpperCaseText(columnright(5), columnright(5))

            End With

            ' Each pass calls use20columns before reading, then strips commas and applies
            ' FixedUpText, so a stored tag "r,n" is looked up as "rn".
            For numc = 1 To 20

                Call objmilestonestemp.use20columns

                wizcolumntag =
                    objmilestonestemp.getcolumnproperty(numc, "columntag")

                wizcolumntag = Replace(wizcolumntag, cc, "")

                wizcolumntag = FixedUpText(wizcolumntag)

                wizcolumnfieldname = Getprojectfield(wizcolumntag)

            Next

        End If

    End Sub


    ''' <summary>
    ''' Searches fieldlistlc from index 1 and returns fieldlist at the index of the first entry
    ''' equal to FixedUpText(columntag), so the two tables must stay in the same order. An empty tag
    ''' returns "none" before the search, and so does a tag with no match.
    ''' </summary>
    Public Function Getprojectfield(ByRef columntag As String) _
            As String

        Dim i As Integer

        'THIS function takes the column tag and finds the corresponding field (there is one for each). It returns none if nothing can be found
        'columntag is the column tag we are looking for, like rn for start

        FNname = "getprojectfield"


        If columntag = "" Then
            Getprojectfield = "none"
            Exit Function
        End If

        ' The bound is fixed at 652, so fieldlistlc and fieldlist must both hold entries at
        ' indices 1 to 652.
        For i = 1 To 652

            If fieldlistlc(i) = FixedUpText(columntag) Then

                Getprojectfield = fieldlist(i)
                Exit Function

            End If

        Next

        Getprojectfield = "none"


    End Function

End Module
