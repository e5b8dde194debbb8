''' <summary>
''' Turns the chosen wizard template, symbology type and file type into show-or-hide flags kept on
''' MPCWizMain, and applies them to controls on the chart type, add text, symbology options, column
''' and custom template forms. SetControlsForBuiltInAndCoded resets the flags to defaults and then
''' narrows them by template name. Setsubcolumnsettings runs it and then derives the template file
''' name, while SetControlsForWizard narrows many of the same flags by symbology type. The column
''' routines carry column tags from the schedule object objmilestonestemp into the columnleft and
''' columnright arrays, and from those arrays into the ten column boxes, mapping left column j to
''' schedule slot j and right column j to slot j + 10. SetCustomWizardOptions reads a template type
''' out of the schedule's expanded tag and disables custom-template options to match. Several
''' routines branch on bIsFileXML, which picks the XML or the non-XML chart type form, so it has to
''' hold the right value before they run.
''' </summary>
Module MPCSetColumnSettings
    ''' <summary>
    ''' Leaves the display flags as SetControlsForBuiltInAndCoded sets them for the current
    ''' template, then sets templatefilename. ptemplatename and majortypestring must already hold
    ''' the chosen template before this runs, because both the flag switch and the file name read
    ''' them.
    ''' </summary>
    Public Sub Setsubcolumnsettings()
        'Sets individual header settings in the Main module
        MPCWizMain.FNname = "setsubcolumnsettings"
        ' Hides the scatter symbol count combo before the reset. SetControlsForBuiltInAndCoded
        ' hides it once more before its template switch, so for a scatterchart template the combo
        ' still ends up shown.
        Call Hidecertaincontrols()
        ' These seven assignments give the same values that SetControlsForBuiltInAndCoded assigns
        ' as defaults before its template switch. For a template with no Case arm there, they come
        ' out unchanged.
        MPCWizMain.bShowFinishTextControl1 = True
        MPCWizMain.bShowStartTextControl1 = True
        MPCWizMain.bShowFinishTextControl2 = True
        MPCWizMain.bShowStartTextControl2 = True
        MPCWizMain.bShowFinishTextControl3 = True
        MPCWizMain.bShowStartTextControl3 = True
        MPCWizMain.bShowFinalOptionsOptionalControls = False
        ' The call below sets these same display flags again, from its own defaults and the
        ' template name. The values set above do not survive it, so any flag that must stick has
        ' to be set after this line.
        Call SetControlsForBuiltInAndCoded()
        ' SetControlsForBuiltInAndCoded has already run on ptemplatename as it stood before this
        ' FixedUpText call, so its template Select Case matched the value before this
        ' normalization.
        MPCWizMain.ptemplatename = MPCWizFns.FixedUpText(MPCWizMain.ptemplatename)

        ' A non-custom template gets the .mlh extension, so "basicgantt" becomes "basicgantt.mlh".
        ' A custom template name is used as the file name unchanged.
        If Not MPCWizMain.majortypestring = "custom" Then
            ' majortypestring is tested as stored, without FixedUpText, while ptemplatename has
            ' just been passed through it. The extension is therefore appended to the FixedUpText
            ' result, not to the raw name the wizard held.
            MPCWizMain.templatefilename = MPCWizMain.ptemplatename & ".mlh"
        Else
            ' The custom file name is the FixedUpText result from above, not the name as it was
            ' first stored in ptemplatename.
            MPCWizMain.templatefilename = MPCWizMain.ptemplatename
        End If

    End Sub

    ''' <summary>
    ''' Resets the flags it handles to defaults, narrows them by the symbology type chosen in the
    ''' wizard, and only then copies some of them onto form controls. bShowSymbologyOptionsDialog
    ''' and bShowShadeTaskLinesControl are not reset here. The first keeps whatever value was set
    ''' before unless the space saver arm sets it False, and the second is not touched at all.
    ''' </summary>
    Public Sub SetControlsForWizard()
        'Adjusts control display in the wizard
        MPCWizMain.bShowPercentControls = True
        MPCWizMain.bShowFinishTextControl1 = True
        MPCWizMain.bShowStartTextControl1 = True
        MPCWizMain.bShowFinishTextControl2 = True
        MPCWizMain.bShowStartTextControl2 = True
        MPCWizMain.bShowFinishTextControl3 = True
        MPCWizMain.bShowStartTextControl3 = True
        MPCWizMain.bShowFinalOptionsOptionalControls = False
        MPCWizMain.bformatshowlegend = True
        ' Task shading starts off. No symbology arm below turns it on; within this module only the
        ' two roadmap arms of SetControlsForBuiltInAndCoded set it True.
        MPCWizMain.bTaskShadingField = False
        MPCWizMain.bShowStartNoteControl = True
        MPCWizMain.bShowFinishNoteControl = True
        MPCWizMain.bShowColorCriticalRedControl = True
        MPCWizMain.bShowDependenciesControl = True
        MPCWizMain.bShowShadeSymbolsAndBarsControl = True
        MPCWizMain.bShowDateLineControl = True
        MPCWizMain.bShowStatusLineControl = True
        MPCWizMain.bShowSummaryBarControls = True


        ' Lowercasing and removing spaces lets display text match the keys. For example, "Gantt
        ' Bars - Current" becomes "ganttbars-current". A value with no matching Case keeps every
        ' default set above.
        Select Case LCase(Replace(MPCWizMain.WizardSymbologyType, " ", ""))
            ' Empty Case arms keep the defaults. Visual Basic does not fall through into the next
            ' Case.
            Case "ganttbars-current"
            Case "ganttbars-currentandbaseline"
            Case "ganttbars-customsymbology"
                ' Custom symbology only greys out the critical-red option, and every other control
                ' stays available.
                MPCWizMain.bShowColorCriticalRedControl = False
            Case "ganttbars-customsymbology2"
                ' Worked case: with the symbology form initialized, this arm disables the per-bar
                ' percent checkbox. The shade checkbox stays enabled, because its last assignment
                ' reads bShowShadeSymbolsAndBarsControl, which this arm leaves True.
                MPCWizMain.bShowPercentControls = False
                MPCWizMain.bformatshowlegend = False
            ' Compact sequential keeps every default here. This differs from the
            ' compactsequentialtasks template in SetControlsForBuiltInAndCoded, which hides the
            ' finish text lines, the finish note and the legend.
            Case "ganttbars-compactsequential"
            Case "ganttbars-spacesaver"
                ' The columns form is reset only after it has been initialized. Before that, only
                ' the flags below change.
                If bChooseColumnsInitialized = True Then
                    ' DisableOrEnableColumnFields(0) on the next line sets left column 1 to "Name"
                    ' too. It then writes "none" into the other nine boxes and every slot of both
                    ' column arrays, and disables all ten boxes.
                    FormWizardChooseColumns.CBcolumnleft1.Text = "Name"
                    Call MPCSetColumnSettings.DisableOrEnableColumnFields(0)
                End If
                ' Space saver is the only symbology here that hides the symbology options dialog.
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowFinishTextControl1 = False
                MPCWizMain.bShowFinishTextControl2 = False
                MPCWizMain.bShowFinishTextControl3 = False
                MPCWizMain.bShowFinishNoteControl = False
                MPCWizMain.bformatshowlegend = False
                MPCWizMain.bShowPercentControls = False
                MPCWizMain.bShowColorCriticalRedControl = False
                MPCWizMain.bShowStatusLineControl = False
                MPCWizMain.bShowDateLineControl = False
                MPCWizMain.bShowDependenciesControl = False
                MPCWizMain.bShowSummaryBarControls = False
            Case "milestones-condensedfinishdates"
                MPCWizMain.bShowStartNoteControl = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowFinishTextControl2 = False
                MPCWizMain.bShowFinishTextControl3 = False
                MPCWizMain.bShowFinalOptionsOptionalControls = True
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowColorCriticalRedControl = False
                MPCWizMain.bShowDependenciesControl = False
            Case "milestones-finishdates"
                ' This arm and the two after it set the same seven flags to False: the three start
                ' lines, the start note, summary bars, critical red and dependencies. All finish
                ' text lines and the finish note stay shown.
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowStartNoteControl = False
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowColorCriticalRedControl = False
                MPCWizMain.bShowDependenciesControl = False
            Case "milestones-finishandbaseline"
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowStartNoteControl = False
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowColorCriticalRedControl = False
                MPCWizMain.bShowDependenciesControl = False
            Case "milestones-finishdatesrolleduptosummarylevel"
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowStartNoteControl = False
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowColorCriticalRedControl = False
                MPCWizMain.bShowDependenciesControl = False
        End Select

        ' Flags are copied onto controls only once the symbology options form is initialized;
        ' before that, the flags alone change. The same guard also covers the FormWizardAddText
        ' controls written inside it.
        If MPCWizMain.bSymbologyOptionsInitialized Then
            ' Each Enabled value is read from the flag after the Select Case has run, so it
            ' reflects the symbology chosen on this call, not an earlier one.
            FormWizardSymbologyOptions.CHKcriticaltasksRed.Enabled = MPCWizMain.bShowColorCriticalRedControl
            FormWizardSymbologyOptions.CHKganttshowdependencies.Enabled = MPCWizMain.bShowDependenciesControl
            FormWizardAddText.CBFinishText.Enabled = MPCWizMain.bShowFinishTextControl1
            FormWizardAddText.CBStartText.Enabled = MPCWizMain.bShowStartTextControl1
            FormWizardSymbologyOptions.CHKsetpercentcompleteforindividualbars.Enabled = MPCWizMain.bShowPercentControls
            FormWizardSymbologyOptions.CHKShadeSymbolsAndBars.Enabled = MPCWizMain.bShowPercentControls
            FormWizardAddText.CBStartSymbolNoteField.Enabled = MPCWizMain.bShowStartNoteControl
            FormWizardAddText.CBSymbolNoteFinishField.Enabled = MPCWizMain.bShowFinishNoteControl
            ' This second assignment replaces the one from bShowPercentControls above. The shade
            ' checkbox ends up following bShowShadeSymbolsAndBarsControl.
            FormWizardSymbologyOptions.CHKShadeSymbolsAndBars.Enabled = MPCWizMain.bShowShadeSymbolsAndBarsControl
            ' Both summary-date radio buttons follow the one summary bar flag, so they are enabled
            ' or disabled together.
            FormWizardSymbologyOptions.RBMilestonesSummaryDates.Enabled = MPCWizMain.bShowSummaryBarControls
            FormWizardSymbologyOptions.RBProjectSummaryDates.Enabled = MPCWizMain.bShowSummaryBarControls
        End If


    End Sub

    ''' <summary>
    ''' Any switch value other than 1 takes the reset path, not only 0. The enable path changes
    ''' neither the box text nor the column arrays.
    ''' </summary>
    Public Sub DisableOrEnableColumnFields(ByVal switch As Integer)
        'Enables or disables column fields on the column setup form in the wizard for default options like Gantt-Spaces Saver
        If switch = 1 Then

            ' Enable path: all ten boxes become editable again, left 1 included. A box cleared by
            ' an earlier reset still shows "none" until something refills it, for example
            ' Setcolumnfields or Getcolumntypesfromschedule.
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
        Else
            ' Reset path: left 1 gets "Name" and the other nine boxes get "none" before they are
            ' disabled, so the user sees one fixed Name column.
            FormWizardChooseColumns.CBcolumnleft1.Text = "Name"
            FormWizardChooseColumns.CBcolumnleft2.Text = "none"
            FormWizardChooseColumns.CBcolumnleft3.Text = "none"
            FormWizardChooseColumns.CBcolumnleft4.Text = "none"
            FormWizardChooseColumns.CBcolumnleft5.Text = "none"
            FormWizardChooseColumns.CBcolumnright1.Text = "none"
            FormWizardChooseColumns.CBcolumnright2.Text = "none"
            FormWizardChooseColumns.CBcolumnright3.Text = "none"
            FormWizardChooseColumns.CBcolumnright4.Text = "none"
            FormWizardChooseColumns.CBcolumnright5.Text = "none"
            ' Every array slot from 1 to 5 gets "none", left 1 included, even though its box shows
            ' Name. Both arrays must allow index 5.
            For colnumber = 1 To 5
                MPCWizMain.columnleft(colnumber) = "none"
                MPCWizMain.columnright(colnumber) = "none"
            Next colnumber

            ' All ten boxes are disabled, left 1 included, so the fixed layout cannot be edited
            ' until a later call passes switch 1.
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

    ''' <summary>
    ''' Resets every display flag to its default on each call, then narrows the flags by template
    ''' name, so nothing from an earlier template carries over. Controls on FormWizardChartTypes are
    ''' touched only when bIsFileXML is False.
    ''' </summary>
    Public Sub SetControlsForBuiltInAndCoded()
        'Disables or enables UI controls for built-in and coded templates in the wizard
        Dim majortype As String = MPCWizFns.FixedUpText(MPCWizMain.majortypestring)
        ' In VB.NET a Dim that lists several names before one As clause gives all of them that
        ' type, so all eight about-text variables are String.
        Dim Abouttext1, Abouttext2, Abouttext3, Abouttext4 As String
        Dim Abouttext5, Abouttext6, Abouttext7, Abouttext8 As String
        ' row is just vbCrLf, since joining it to an empty string changes nothing. It separates
        ' the eight about-text lines joined near the end of this method.
        Dim row = "" & vbCrLf

        ' The XML form's Label4 is hidden whatever the file type. Only the scatterchart case shows
        ' it again.
        FormWizardXMLChartTypes.Label4.Visible = False
        ' FormWizardChartTypes is touched only for non-XML files. XML files use
        ' FormWizardXMLChartTypes, which the earned value and scatterchart branches handle
        ' separately.
        If bIsFileXML = False Then
            FormWizardChartTypes.CBScatterChartNumSyms.Visible = False
            ' The scatter vertical checkbox is shown only when the template name equals
            ' "presentationtimeline" exactly.
            If MPCWizMain.ptemplatename = "presentationtimeline" Then
                ' For example, "presentationtimeline" shows the checkbox.
                ' "presentationtimeline-angledtext", which shares that template's Case arm further
                ' down, hides it.
                FormWizardChartTypes.CHKscattersymbolsvertically.Visible = True
            Else
                FormWizardChartTypes.CHKscattersymbolsvertically.Visible = False
            End If
        End If

        Abouttext1 = ""
        Abouttext2 = ""
        Abouttext3 = ""
        Abouttext4 = ""
        Abouttext5 = ""
        Abouttext6 = ""
        Abouttext7 = ""
        Abouttext8 = ""
        ' FNname is overwritten by each routine that assigns it. Hidecertaincontrols, called
        ' below, sets it again, so after that call it no longer holds this routine's name.
        FNname = "SetControlsForBuiltIn"
        MPCcyvovexmain.GetRegistrySettings()
        If bIsFileXML = False Then
            ' All ten baseline checkboxes start hidden. Only the multiplebaselines case shows
            ' them.
            FormWizardChartTypes.CHKBaseline.Visible = False
            FormWizardChartTypes.CHKBaseline1.Visible = False
            FormWizardChartTypes.CHKBaseline2.Visible = False
            FormWizardChartTypes.CHKBaseline3.Visible = False
            FormWizardChartTypes.CHKBaseline4.Visible = False
            FormWizardChartTypes.CHKBaseline5.Visible = False
            FormWizardChartTypes.CHKBaseline6.Visible = False
            FormWizardChartTypes.CHKBaseline7.Visible = False
            FormWizardChartTypes.CHKBaseline8.Visible = False
            FormWizardChartTypes.CHKBaseline9.Visible = False
        End If
        ' This hide must come before the template Select Case. The scatterchart case shows the
        ' count combo again, and a hide placed later would undo that.
        Call Hidecertaincontrols()

        ' minorstring takes the FixedUpText form of the template name, but the template Select
        ' Case further down still matches the raw ptemplatename.
        MPCWizMain.minorstring = MPCWizFns.FixedUpText(MPCWizMain.ptemplatename)
        If bIsFileXML = False Then
            ' The extra list with its "Resource" label is shown only for singleresource. The
            ' scatterchart case below can show the list again.
            If Not MPCWizMain.ptemplatename = "singleresource" Then
                FormWizardChartTypes.CBExtraList.Visible = False
                FormWizardChartTypes.CBExtraList.Enabled = False
                FormWizardChartTypes.LabelText.Visible = False
            Else
                FormWizardChartTypes.CBExtraList.Visible = True
                FormWizardChartTypes.CBExtraList.Enabled = True
                FormWizardChartTypes.LabelText.Visible = True
                ' The scatterchart arm shows LabelText without setting its text. The label then
                ' shows whatever text it last held, such as "Resource" if an earlier call handled
                ' singleresource.
                FormWizardChartTypes.LabelText.Text = "Resource"
            End If
        End If
        'Gets minor template alignment values.

        If majortype = "earnedvalue" Then
            ' Alignment choices are offered only when the major type is earned value. The major
            ' type is compared in its FixedUpText form, unlike the template names tested in this
            ' method.
            If bIsFileXML = True Then
                ' Nothing in this method hides CBEV. For evspipercentagebar or any other major
                ' type, the alignment combo keeps whatever visibility an earlier call gave it.
                If Not MPCWizMain.ptemplatename = "evspipercentagebar" Then
                    ' On the XML form the alignment caption is Evtext, while the non-XML form uses
                    ' LabelEvtext. Both get the text "Alignment".
                    FormWizardXMLChartTypes.CBEV.Visible = True
                    FormWizardXMLChartTypes.CBEV.Enabled = True
                    FormWizardXMLChartTypes.Evtext.Visible = True
                    FormWizardXMLChartTypes.Evtext.Text = "Alignment"

                    ' Clearing before adding keeps repeated calls from stacking duplicate entries.
                    ' Text is set only after the four choices exist.
                    FormWizardXMLChartTypes.CBEV.Items.Clear()
                    ' The four alignments are added in this fixed order, Daily to Quarterly, so
                    ' their item indexes are 0 to 3.
                    FormWizardXMLChartTypes.CBEV.Items.Add("Daily")
                    FormWizardXMLChartTypes.CBEV.Items.Add("Weekly")
                    FormWizardXMLChartTypes.CBEV.Items.Add("Monthly")
                    FormWizardXMLChartTypes.CBEV.Items.Add("Quarterly")
                    ' The stored alignment is put back as the combo text after the list is
                    ' rebuilt, so an earlier choice survives the clear.
                    FormWizardXMLChartTypes.CBEV.Text = MPCWizMain.valuesetalignment
                    ' For earned value templates that get the alignment combo, the scatter count
                    ' combo and Label4 on the XML form are hidden, whatever an earlier call left.
                    FormWizardXMLChartTypes.CBScatterChartNumSyms.Visible = False
                    FormWizardXMLChartTypes.CBScatterChartNumSyms.Enabled = False
                    FormWizardXMLChartTypes.Label4.Visible = False
                End If
            Else
                If Not MPCWizMain.ptemplatename = "evspipercentagebar" Then
                    FormWizardChartTypes.CBEV.Visible = True
                    FormWizardChartTypes.CBEV.Enabled = True
                    FormWizardChartTypes.LabelEvtext.Visible = True
                    FormWizardChartTypes.LabelEvtext.Text = "Alignment"

                    ' Same clear-then-fill order as the XML form above, applied to the non-XML
                    ' form.
                    FormWizardChartTypes.CBEV.Items.Clear()
                    FormWizardChartTypes.CBEV.Items.Add("Daily")
                    FormWizardChartTypes.CBEV.Items.Add("Weekly")
                    FormWizardChartTypes.CBEV.Items.Add("Monthly")
                    FormWizardChartTypes.CBEV.Items.Add("Quarterly")
                    FormWizardChartTypes.CBEV.Text = MPCWizMain.valuesetalignment
                    ' In this method the non-XML Label4 is set only here, hidden, and in the
                    ' scatterchart arm, shown. Otherwise it keeps its earlier state, unlike the
                    ' XML Label4, which is hidden near the top of every call.
                    FormWizardChartTypes.CBScatterChartNumSyms.Visible = False
                    FormWizardChartTypes.CBScatterChartNumSyms.Enabled = False
                    FormWizardChartTypes.Label4.Visible = False
                End If
            End If
        End If

        ' The six text boxes are filled from the stored field values before the template switch.
        ' StartSymbolTextLine1Field and FinishSymbolTextLine1Field can be reassigned afterwards,
        ' and those new values reach the boxes only on a later call.
        FormWizardAddText.CBStartText.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.StartSymbolTextLine1Field, MPCWizMain.StartSymbolTextLine1Field)
        FormWizardAddText.CBStartText2.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.StartSymbolTextLine2Field, MPCWizMain.StartSymbolTextLine2Field)
        FormWizardAddText.CBStartText3.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.StartSymbolTextLine3Field, MPCWizMain.StartSymbolTextLine3Field)
        FormWizardAddText.CBFinishText.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.FinishSymbolTextLine1Field, MPCWizMain.FinishSymbolTextLine1Field)
        FormWizardAddText.CBFinishText2.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.FinishSymbolTextLine2Field, MPCWizMain.FinishSymbolTextLine2Field)
        FormWizardAddText.CBFinishText3.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.FinishSymbolTextLine3Field, MPCWizMain.FinishSymbolTextLine3Field)

        'Changed minor display settings here
        MPCWizMain.bShowSymbologyOptionsDialog = True
        MPCWizMain.bShowFinishTextControl1 = True
        MPCWizMain.bShowFinishTextControl2 = True
        MPCWizMain.bShowFinishTextControl3 = True
        MPCWizMain.bShowStartTextControl1 = True
        MPCWizMain.bShowStartTextControl2 = True
        MPCWizMain.bShowStartTextControl3 = True
        MPCWizMain.bShowFinalOptionsOptionalControls = False
        MPCWizMain.bformatshowlegend = True
        MPCWizMain.bTaskShadingField = False
        MPCWizMain.bShowStartNoteControl = True
        MPCWizMain.bShowFinishNoteControl = True
        MPCWizMain.bShowColorCriticalRedControl = True
        MPCWizMain.bShowDependenciesControl = True
        MPCWizMain.bShowShadeSymbolsAndBarsControl = True
        MPCWizMain.bShowShadeTaskLinesControl = True
        MPCWizMain.bShowDateLineControl = True
        MPCWizMain.bShowStatusLineControl = True
        MPCWizMain.bShowSummaryBarControls = True
        ' FinishSymbolTextLine1Field goes back to "name" on every call, and only the spacesaver
        ' arm replaces it, with "none". CBFinishText, filled above, still shows the value from
        ' before this line.
        MPCWizMain.FinishSymbolTextLine1Field = "name"
        ' Template names are matched as stored, before any FixedUpText in this method. A name with
        ' no Case, or with an empty arm, keeps all the defaults above.
        Select Case MPCWizMain.ptemplatename
            ' Ahead/behind hides all start text and the start note and turns on the optional final
            ' controls. Finish text, the finish note and the symbology dialog stay shown.
            Case "aheadbehindschedule"
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowStartNoteControl = False
                MPCWizMain.bShowFinalOptionsOptionalControls = True

            Case "baselineplusactualswithstatus"
                MPCWizMain.bShowColorCriticalRedControl = False
            ' Both basic Gantt arms assign False to a flag that the defaults already set False, so
            ' they leave every default as it is.
            Case "basicgantt"
                MPCWizMain.bShowFinalOptionsOptionalControls = False
            Case "basicgantt2"
                MPCWizMain.bShowFinalOptionsOptionalControls = False
            Case "budgetvsactual"
                MPCWizMain.bShowFinalOptionsOptionalControls = True
            Case "codedfinishdates"

                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.StartSymbolTextLine1Field = "none"
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowDependenciesControl = False
            ' codedsymbolsespluslf, the coded presentation timeline pair and codedganttchart set
            ' the same three flags: symbology dialog, summary bars and dependencies, all hidden.
            Case "codedsymbolsespluslf"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowDependenciesControl = False

            Case "codedpresentationtimeline", "birdsonthewire"

                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowDependenciesControl = False

            ' codedsymbols and codedtasks assign True to the symbology dialog flag, which the
            ' defaults already set. They keep the dialog while hiding summary bar and dependency
            ' controls and turning on the optional final controls.
            Case "codedsymbols"
                MPCWizMain.bShowFinalOptionsOptionalControls = True
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowDependenciesControl = False
                MPCWizMain.bShowSymbologyOptionsDialog = True
            Case "codedtasks"
                MPCWizMain.bShowFinalOptionsOptionalControls = True
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowDependenciesControl = False
                MPCWizMain.bShowSymbologyOptionsDialog = True
            ' Unlike codedsymbols, the slips variant hides the symbology dialog.
            Case "codedsymbolswithslips"

                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowFinalOptionsOptionalControls = True
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowDependenciesControl = False
            Case "codedganttchart"

                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowDependenciesControl = False
            Case "costandschedulestoplight"
            ' Cost account plan only turns on the optional final controls.
            Case "costaccountplan"
                MPCWizMain.bShowFinalOptionsOptionalControls = True

            ' Names that include parentheses are matched character for character against the raw
            ' ptemplatename, as this switch does not use the FixedUpText form.
            Case "cpispievfields(timephased)"
            Case "currentvsexpectedcosts", "currentvsexpectedcosts(timephased)"
                MPCWizMain.bShowFinalOptionsOptionalControls = True
            Case "costvariance2"
            Case "costvariance1"
            ' Compact Gantt hides the symbology dialog but keeps every text and note control
            ' shown, and turns on the optional final controls.
            Case "compactgantt"
                MPCWizMain.bShowFinalOptionsOptionalControls = True
                MPCWizMain.bShowSymbologyOptionsDialog = False
            Case "combination"
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowStartNoteControl = False
                MPCWizMain.StartSymbolTextLine1Field = "none"
            Case "compactsequentialtasks"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowStartNoteControl = True
                MPCWizMain.bShowFinishTextControl1 = False
                MPCWizMain.bShowFinishTextControl2 = False
                MPCWizMain.bShowFinishTextControl3 = False
                MPCWizMain.bShowFinishNoteControl = False
                MPCWizMain.bformatshowlegend = False

            Case "condensedearnedvalue"
            ' condensedfinishdates hides the same text and note controls as the
            ' milestones-condensedfinishdates symbology in SetControlsForWizard. Unlike that arm,
            ' it leaves summary bars, critical red and dependencies shown.
            Case "condensedfinishdates"
                MPCWizMain.bShowStartNoteControl = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowFinishTextControl2 = False
                MPCWizMain.bShowFinishTextControl3 = False
                MPCWizMain.bShowFinalOptionsOptionalControls = True

            Case "costsummarywithgraph"
                MPCWizMain.bformatshowlegend = True
            ' Cost variance hides all six text lines and both notes, and turns on the optional
            ' final controls.
            Case "costvariance"
                MPCWizMain.bShowStartNoteControl = False
                MPCWizMain.bShowFinishNoteControl = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowFinishTextControl1 = False
                MPCWizMain.bShowFinishTextControl2 = False
                MPCWizMain.bShowFinishTextControl3 = False
                MPCWizMain.bShowFinalOptionsOptionalControls = True

            Case "criticaltasks"
            Case "datecomparison"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowFinishTextControl2 = False
                MPCWizMain.bShowFinishTextControl3 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False

            Case "detailedgantt"
            Case "dashboardchart5"
            Case "dynamicrollup"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowStartNoteControl = False
                MPCWizMain.bShowFinishTextControl2 = False
                MPCWizMain.bShowFinishTextControl3 = False
                MPCWizMain.bShowStartNoteControl = False
                MPCWizMain.StartSymbolTextLine1Field = "none"
            Case "earnedvaluedashboard"
            Case "evplusremainingfunds", "evplusremainingfunds(timephased)"
                MPCWizMain.bShowFinalOptionsOptionalControls = True
            Case "evspipercentagebar"
            ' finishdates and finishdatesrolledup make identical changes. finishdatesplusstatus
            ' makes the same ones and also assigns the optional final controls their default
            ' False.
            Case "finishdates"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowStartNoteControl = False
            Case "finishdatesrolledup"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowStartNoteControl = False
            Case "finishdatesplusstatus"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowStartNoteControl = False
                MPCWizMain.bShowFinalOptionsOptionalControls = False
                MPCWizMain.bShowSummaryBarControls = False
            ' finishvariance hides only the symbology dialog and turns on the optional final
            ' controls. finishvariance2 instead hides start controls and summary bars along with
            ' the dialog.
            Case "finishvariance"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowFinalOptionsOptionalControls = True
            Case "finishvariance2"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowStartNoteControl = False
            Case "graphonschedule"
                MPCWizMain.bShowFinalOptionsOptionalControls = True
            Case "graphbelowschedule"
                MPCWizMain.bShowFinalOptionsOptionalControls = True
            ' This arm and the next each pair a plain name with its (timephased) form, and only
            ' turn on the optional final controls.
            Case "performancereview", "performancereview(timephased)"
                MPCWizMain.bShowFinalOptionsOptionalControls = True
            Case "performancereview2", "performancereview2(timephased)"
                MPCWizMain.bShowFinalOptionsOptionalControls = True
            ' Only the non-XML path turns the symbology dialog off for this template. With an XML
            ' file the flag stays True.
            Case "multiplebaselines"
                ' The ten baseline checkboxes hidden earlier in this method are shown again only
                ' on this path.
                If bIsFileXML = False Then
                    FormWizardChartTypes.CHKBaseline.Visible = True
                    FormWizardChartTypes.CHKBaseline1.Visible = True
                    FormWizardChartTypes.CHKBaseline2.Visible = True
                    FormWizardChartTypes.CHKBaseline3.Visible = True
                    FormWizardChartTypes.CHKBaseline4.Visible = True
                    FormWizardChartTypes.CHKBaseline5.Visible = True
                    FormWizardChartTypes.CHKBaseline6.Visible = True
                    FormWizardChartTypes.CHKBaseline7.Visible = True
                    FormWizardChartTypes.CHKBaseline8.Visible = True
                    FormWizardChartTypes.CHKBaseline9.Visible = True
                    MPCWizMain.bShowSymbologyOptionsDialog = False
                End If
            ' The multiple-projects list hides the symbology dialog. Its False for the optional
            ' controls gives the default value again.
            Case "multipleprojectstodolist"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowFinalOptionsOptionalControls = False
            Case "nocolumns"
            Case "performanceindicators"
                MPCWizMain.bShowFinalOptionsOptionalControls = True
            ' The percent-complete bar graph hides the dialog and both notes but leaves all six
            ' text lines shown.
            Case "percentcompletebargraph"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowFinishNoteControl = False
                MPCWizMain.bShowStartNoteControl = False
            Case "presentationtimeline", "presentationtimeline-angledtext"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowFinishTextControl2 = False
                MPCWizMain.bShowFinishTextControl3 = False
                MPCWizMain.StartSymbolTextLine1Field = "none"
                MPCWizMain.bShowFinalOptionsOptionalControls = True
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowStartNoteControl = True
            ' Project report hides start text, the start note and summary bars, but keeps the
            ' symbology dialog.
            Case "projectreport"

                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowStartNoteControl = False
            Case "overallocated"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowFinishTextControl2 = False
                MPCWizMain.bShowFinishTextControl3 = False
                MPCWizMain.bShowFinalOptionsOptionalControls = False
            ' From this arm through projectdashboard0 the arms are empty and keep every default.
            Case "projectstatusreport "
            Case "projectstatusreport8"
            Case "projectstatusreport9"
            Case "projectstatusreport10"
            Case "projectdashboard"
            Case "projectfundingdashboard"
            Case "projectstatusreport1"
            Case "projectstatusreport2"
            Case "projectdashboard0"
            ' All seven resource names hide every text line and the symbology dialog, while both
            ' notes stay shown. For singleresource the extra list with its "Resource" label was
            ' already shown near the start of this method.
            Case "resourcesummary", "tasksbyresource", "unstartedtasksbyresource", "tasksbyresource2", "singleresource", "workvariance", "tasksbyresourcedetailed"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowFinishTextControl1 = False
                MPCWizMain.bShowFinishTextControl2 = False
                MPCWizMain.bShowFinishTextControl3 = False
                MPCWizMain.bShowFinalOptionsOptionalControls = False
            Case "remainingduration"
                MPCWizMain.bShowSymbologyOptionsDialog = False
            ' roadmap and roadmapwithindicators make the same eleven assignments. They are the
            ' only arms here that turn task shading on.
            Case "roadmap"

                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowFinishTextControl1 = False
                MPCWizMain.bShowFinishTextControl2 = False
                MPCWizMain.bShowFinishTextControl3 = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bformatshowlegend = False
                MPCWizMain.bTaskShadingField = True
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowColorCriticalRedControl = False
            Case "roadmapwithindicators"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowFinishTextControl1 = False
                MPCWizMain.bShowFinishTextControl2 = False
                MPCWizMain.bShowFinishTextControl3 = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bformatshowlegend = False
                MPCWizMain.bTaskShadingField = True
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowColorCriticalRedControl = False
            ' The count combo and the extra list are shown on whichever form the file type uses.
            ' Setscatterchartfields runs only after that.
            Case "scatterchart"
                ' Scatter charts hide the symbology dialog and the legend before the scatter
                ' controls are shown.
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bformatshowlegend = False
                If bIsFileXML = False Then
                    FormWizardChartTypes.CBExtraList.Visible = True
                    FormWizardChartTypes.CBExtraList.Enabled = True
                    FormWizardChartTypes.CBScatterChartNumSyms.Visible = True
                    FormWizardChartTypes.CBScatterChartNumSyms.Enabled = True
                    FormWizardChartTypes.LabelText.Visible = True
                    FormWizardChartTypes.Label4.Visible = True
                Else
                    ' The XML branch shows Label3 where the non-XML branch shows LabelText, and
                    ' both show Label4.
                    FormWizardXMLChartTypes.CBExtraList.Visible = True
                    FormWizardXMLChartTypes.CBExtraList.Enabled = True
                    FormWizardXMLChartTypes.CBScatterChartNumSyms.Visible = True
                    FormWizardXMLChartTypes.CBScatterChartNumSyms.Enabled = True
                    FormWizardXMLChartTypes.Label3.Visible = True
                    FormWizardXMLChartTypes.Label4.Visible = True
                End If

                MPCWizMain.Setscatterchartfields()

                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowColorCriticalRedControl = False
            Case "slippingtasks"
            Case "stoplightvariety"
            Case "statusline"
            Case "stoplightindicators"
                MPCWizMain.bShowFinalOptionsOptionalControls = False
            Case "stoplightusinganumberfield"
            Case "spacesaver"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowStartTextControl1 = True
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowFinishTextControl1 = False
                MPCWizMain.bShowFinishTextControl2 = False
                MPCWizMain.bShowFinishTextControl3 = False
                MPCWizMain.FinishSymbolTextLine1Field = "none"
                MPCWizMain.bShowFinishNoteControl = False
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowColorCriticalRedControl = False
            Case "toplevelwithcostpluswork"
                MPCWizMain.bShowFinalOptionsOptionalControls = True
            Case "topleveltasks"
            Case "unstartedtasks"
            Case "variancestoplights"
            Case "variancestoplights2"
            Case "weeklystatusreport"
            ' This arm assigns both note flags their default True, so the result equals an empty
            ' arm.
            Case "workremainingvsmoneyremaining"
                MPCWizMain.bShowFinishNoteControl = True
                MPCWizMain.bShowStartNoteControl = True
            Case "wallsizedgantt"
            ' Zero-duration tasks hides every text line, the start note, summary bars, critical
            ' red and the symbology dialog; the finish note stays.
            Case "zerodurationtasks"
                MPCWizMain.bShowSymbologyOptionsDialog = False
                MPCWizMain.bShowStartTextControl1 = False
                MPCWizMain.bShowStartTextControl2 = False
                MPCWizMain.bShowStartTextControl3 = False
                MPCWizMain.bShowFinishTextControl1 = False
                MPCWizMain.bShowFinishTextControl2 = False
                MPCWizMain.bShowFinishTextControl3 = False
                MPCWizMain.bShowStartNoteControl = False
                MPCWizMain.bShowSummaryBarControls = False
                MPCWizMain.bShowColorCriticalRedControl = False

        End Select

        ' Next is enabled on the form that the file type uses, whatever the template.
        If MPCcyvovexmain.bIsFileXML = True Then
            FormWizardXMLChartTypes.BTNNext.Enabled = True
        Else
            FormWizardChartTypes.BTNNext.Enabled = True
        End If

        ' LCase makes this test ignore case. Only a custom main gets its template type normalized.
        If LCase(MPCWizMain.WhichMain) = "custom" Then
            ' SetCustomWizardOptions assigns CustomTemplateType from the schedule tag and only
            ' trims it for matching. If it runs after this, the FixedUpText form set here is
            ' replaced.
            MPCWizMain.CustomTemplateType = MPCWizFns.FixedUpText(MPCWizMain.CustomTemplateType)
        End If
        ' The about box gets eight lines joined with CRLF. As set in this method, each line is
        ' empty.
        FormAboutThisFormatdlg.Aboutbox.Text = Abouttext1 & row & Abouttext2 & row & Abouttext3 & row & Abouttext4 & row & Abouttext5 & row & Abouttext6 & row & Abouttext7 & row & Abouttext8
        ' The label follows only the line-1 start flag, while each box follows its own flag.
        FormWizardAddText.CBStartText.Enabled = MPCWizMain.bShowStartTextControl1
        FormWizardAddText.CBStartText2.Enabled = MPCWizMain.bShowStartTextControl2
        FormWizardAddText.CBStartText3.Enabled = MPCWizMain.bShowStartTextControl3
        FormWizardAddText.StartTextLabel.Enabled = MPCWizMain.bShowStartTextControl1

        FormWizardAddText.CBFinishText.Enabled = MPCWizMain.bShowFinishTextControl1
        FormWizardAddText.CBFinishText2.Enabled = MPCWizMain.bShowFinishTextControl2
        FormWizardAddText.CBFinishText3.Enabled = MPCWizMain.bShowFinishTextControl3
        ' For example, percentcompletebargraph leaves both note boxes disabled, while every text
        ' box stays enabled.
        FormWizardAddText.CBStartSymbolNoteField.Enabled = MPCWizMain.bShowStartNoteControl
        FormWizardAddText.CBSymbolNoteFinishField.Enabled = MPCWizMain.bShowFinishNoteControl
    End Sub

    ''' <summary>
    ''' Reads the column tags of left slots 1 to 5 and right slots 11 to 15, the same offsets
    ''' Getcolumntypesfromschedule uses. Each tag is converted with CStr and kept only in a local
    ''' variable.
    ''' </summary>
    Public Sub Getcolumntypesandfreezecolumns()

        ' result_ holds the raw getcolumnproperty result as Object, and CStr converts it to a
        ' String on each pass.
        Dim result_ As Object
        Dim fieldin As String

        With MPCWizMain.objmilestonestemp
            ' Left slots 1 to 5 are read first, then right slots 11 to 15. Slots 6 to 10 are not
            ' read.
            For k = 1 To 5
                result_ = .getcolumnproperty(k, "columntag")
                fieldin = CStr(result_)
            Next

            For k = 11 To 15
                result_ = .getcolumnproperty(k, "columntag")
                fieldin = CStr(result_)
            Next

        End With
    End Sub

    ''' <summary>
    ''' Left column j reads schedule slot j, and right column j reads slot j + 10; for example,
    ''' right column 3 reads slot 13. An empty tag becomes "none". Len of Nothing is 0, so a null
    ''' tag also becomes "none".
    ''' </summary>
    Public Sub Getcolumntypesfromschedule()

        ' j indexes both the arrays and the schedule slots. The right loop adds 10 only when it
        ' reads the schedule.
        Dim j As Integer
        Dim fieldin As String
        With MPCWizMain.objmilestonestemp
            For j = 1 To 5
                ' The column tag is stored straight into a String, without the CStr used in
                ' Getcolumntypesandfreezecolumns.
                fieldin = .getcolumnproperty(j, "columntag")
                If Len(fieldin) > 0 Then
                    ' A non-empty tag is stored as read, without FixedUpText, so the arrays keep
                    ' the schedule's own spelling.
                    MPCWizMain.columnleft(j) = fieldin
                Else
                    ' An empty tag stores "none", the same placeholder that
                    ' DisableOrEnableColumnFields writes, so both paths leave the arrays in one
                    ' format.
                    MPCWizMain.columnleft(j) = "none"
                End If
            Next
            For j = 1 To 5
                ' For example, j = 5 reads schedule slot 15 into columnright(5).
                fieldin = .getcolumnproperty(j + 10, "columntag")
                If Len(fieldin) > 0 Then
                    MPCWizMain.columnright(j) = fieldin
                Else
                    MPCWizMain.columnright(j) = "none"
                End If
            Next

        End With

        'Handles an issue where data was passed from the ini template and not reloaded from the schedule.
        If MPCWizMain.columnleft(1) <> Nothing And MPCWizMain.columnleft(1) <> "" Then
            ' After the loops above, every slot from 1 to 5 holds either a tag or "none", so each
            ' test passes and every box is refilled. A string compared with Nothing equals "", so
            ' the two tests in each If check the same thing.
            FormWizardChooseColumns.CBcolumnleft1.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.columnleft(1), MPCWizMain.columnleft(1))
        End If

        If MPCWizMain.columnleft(2) <> Nothing And MPCWizMain.columnleft(2) <> "" Then
            FormWizardChooseColumns.CBcolumnleft2.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.columnleft(2), MPCWizMain.columnleft(2))
        End If
        If MPCWizMain.columnleft(3) <> Nothing And MPCWizMain.columnleft(3) <> "" Then
            FormWizardChooseColumns.CBcolumnleft3.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.columnleft(3), MPCWizMain.columnleft(3))
        End If

        If MPCWizMain.columnleft(4) <> Nothing And MPCWizMain.columnleft(4) <> "" Then
            FormWizardChooseColumns.CBcolumnleft4.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.columnleft(4), MPCWizMain.columnleft(4))
        End If

        If MPCWizMain.columnleft(5) <> Nothing And MPCWizMain.columnleft(5) <> "" Then
            FormWizardChooseColumns.CBcolumnleft5.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.columnleft(5), MPCWizMain.columnleft(5))
        End If

        ' Right boxes 1 to 5 take columnright 1 to 5, that is, schedule slots 11 to 15.
        If MPCWizMain.columnright(1) <> Nothing And MPCWizMain.columnright(1) <> "" Then
            FormWizardChooseColumns.CBcolumnright1.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.columnright(1), MPCWizMain.columnright(1))
        End If

        If MPCWizMain.columnright(2) <> Nothing And MPCWizMain.columnright(2) <> "" Then
            FormWizardChooseColumns.CBcolumnright2.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.columnright(2), MPCWizMain.columnright(2))
        End If
        If MPCWizMain.columnright(3) <> Nothing And MPCWizMain.columnright(3) <> "" Then
            FormWizardChooseColumns.CBcolumnright3.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.columnright(3), MPCWizMain.columnright(3))
        End If

        If MPCWizMain.columnright(4) <> Nothing And MPCWizMain.columnright(4) <> "" Then
            FormWizardChooseColumns.CBcolumnright4.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.columnright(4), MPCWizMain.columnright(4))
        End If
        If MPCWizMain.columnright(5) <> Nothing And MPCWizMain.columnright(5) <> "" Then
            FormWizardChooseColumns.CBcolumnright5.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.columnright(5), MPCWizMain.columnright(5))
        End If

    End Sub

    ''' <summary>
    ''' Enables every option first, then disables options per template type. A type with no Case, or
    ''' with an empty arm, keeps everything enabled.
    ''' </summary>
    Public Sub SetCustomWizardOptions()

        'Sets wizard options that apply to custom formats
        Dim templateschedule As String
        ' templatearray is assigned only inside the Try, and the Catch path does not read it.
        Dim templatearray() As String
        ' All eleven option controls start enabled on each call, so disables from an earlier
        ' template type do not carry over.
        FormWizardCustomTemplate.CBStartSymbolNote.Enabled = True
        FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = True
        FormWizardCustomTemplate.CBStartSymbolTextLine1.Enabled = True
        FormWizardCustomTemplate.CBStartSymbolTextLine2.Enabled = True
        FormWizardCustomTemplate.CBStartSymbolTextLine3.Enabled = True
        FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = True
        FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = True
        FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = True
        FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = True
        FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = True
        FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = True

        ' The template type is the fifth comma-separated field of the expanded tag. For example,
        ' "a,b,c,d,codedsymbols" gives "codedsymbols".
        templateschedule = MPCWizMain.objmilestonestemp.GetExpandedScheduleTag

        Try
            ' With fewer than five fields, index 4 raises an exception and the type falls back to
            ' "basicgantt". An empty or Nothing tag splits into a single empty element and takes
            ' the same fallback.
            templatearray = Split(templateschedule, ",")
            ' Index 4 is the fifth field. Fields after it are ignored, so "a,b,c,d,e,f" still
            ' gives "e".
            MPCWizMain.CustomTemplateType = templatearray(4)
        Catch ex As Exception
            ' The fallback "basicgantt" lands on an empty arm below, so every option stays
            ' enabled.
            MPCWizMain.CustomTemplateType = "basicgantt"
        End Try
        ' Trim applies only to the comparison. CustomTemplateType keeps any spaces that sat around
        ' the comma, such as " codedsymbols".
        Select Case Trim(MPCWizMain.CustomTemplateType)
            ' Ahead/behind disables only the three start text lines.
            Case "aheadbehindschedule"
                FormWizardCustomTemplate.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine3.Enabled = False
            Case "baselineplusactualswithstatus"
            Case "basicgantt"
            Case "basicgantt2"
            Case "budgetvsactual", "workremainingvsmoneyremaining", "workremaining"
            Case "codedfinishdates", "codedganttchart", "codedpresentationtimeline", "birdsonthewire", "codedganttbars"
                FormWizardCustomTemplate.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False
            ' Coded symbols and bars, and coded outlined, disable all eleven controls. The two
            ' ganttbars custom symbology arms below do the same.
            Case "codedsymbolsandbars", "codedoutlined"
                FormWizardCustomTemplate.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False
            Case "codedsymbols"
                FormWizardCustomTemplate.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False
            Case "codedtasks"
                FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False
            ' Compact Gantt disables all six text lines and both notes, but leaves the summary bar
            ' buttons and critical red enabled.
            Case "compactgantt"
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False
            ' compactsequentialtasks leaves the three start text lines enabled and disables the
            ' other eight controls.
            Case "compactsequentialtasks"
                FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False

                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
            Case "condensedearnedvalue"
            ' condensedfinishdates disables finish text, the summary buttons and critical red, but
            ' keeps start text and both notes. The built-in condensedfinishdates template in
            ' SetControlsForBuiltInAndCoded hides the start controls instead.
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
                ' Cost account plan disables only the start text lines.
                FormWizardCustomTemplate.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine3.Enabled = False
            Case "costsummarywithgraph"
            Case "costvariance"
            Case "cpispievfields", "cpispievfields(timephased)", "evcpispievfields"
            Case "costvariance1"
            Case "criticaltasks"
            Case "currentvsexpectedcosts", "currentvsexpectedcosts(timephased)"
            Case "currentplan"
            Case "currentplanplusbaseline"
            ' Date comparison disables only the summary bar buttons and critical red.
            Case "datecomparison", "datecomparison1"
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False
            Case "detailedgantt", "projectstatusreport"
            Case "dynamicrollup"
            Case "dashboardsummarychart"
            Case "dashboardchart4", "dashboardchart5"
            Case "dashboardchart6", "dashboardchart7", "dashboardchart8", "dashboardchart9", "projectdashboard0"
            Case "earnedvaluedashboard"
            Case "evspipercentagebar", "spipercentagebar"
            Case "evplusremainingfunds", "evplusremainingfunds(timephased)", "ev+remainingfunds"
            ' This group includes the symbology-style name
            ' "milestones-finishdatesrolleduptosummarylevel". It disables start text, the start
            ' note and the summary buttons, leaving critical red, finish text and the finish note
            ' enabled.
            Case "finishdates", "finishdatesplusstatus", "finishdatesrolledup", "milestones-finishdatesrolleduptosummarylevel"
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
            Case "finishdates+cost"
            Case "finishvariance"
            Case "finishvariance2"
                ' finishvariance2 matches datecomparison: only the summary bar buttons and
                ' critical red are disabled.
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False
            Case "ganttbars-customsymbology"
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False
            Case "ganttbars-customsymbology2"
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine3.Enabled = False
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
            ' The bar graph disables both notes, the summary buttons and critical red, and keeps
            ' all six text lines.
            Case "percentcompletebargraph"
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False
            ' Project report disables the summary buttons, critical red and start text, and keeps
            ' finish text and both notes.
            Case "projectreport"
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine3.Enabled = False
            Case "performancereview", "performancereview(timephased)"
            Case "performanceindicators", "performanceindicators(timephased)"
            Case "performancereview2(timephased)"
            ' Both timeline names make the same six changes as projectreport.
            Case "presentationtimeline", "presentationtimeline-angledtext"
                FormWizardCustomTemplate.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False

            Case "projectdashboard", "projectfundingdashboard"
            Case "projectstatusreport1"
            Case "projectstatusreport2", "projectstatusreport6"
            Case "projectstatusreport8", "projectstatusreport9", "projectstatusreport10"
            Case "remainingduration"
            Case "roadmap"
            Case "resourcesummary"
            Case "overallocated"
            Case "roadmapwithindicators"
            Case "scatterchart"
            ' Space saver disables everything but the three start text lines, the same eight
            ' changes as compactsequentialtasks.
            Case "spacesaver"
                FormWizardCustomTemplate.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
            ' singleresource, tasksbyresourcedetailed, tasksbyresource, tasksbyresource2,
            ' unstartedtasksbyresource and workvariance each disable only the two note boxes.
            Case "singleresource"
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
            Case "slippingtasks"
            Case "statusline"
            Case "stoplightvariety", "stoplightusinganumberfield"
            Case "stoplightindicators"
            Case "toplevelwithcostpluswork"
            Case "tasksbyresourcedetailed"
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
            Case "tasksbyresource"
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
            Case "tasksbyresource2"
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
            Case "topleveltasks"
            Case "unstartedtasksbyresource"
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
            Case "unstartedtasks"
            Case "variancestoplights"
            Case "variancestoplights2"
            Case "wallsizedgantt"
            Case "weeklystatusreport"
            Case "workvariance"
                FormWizardCustomTemplate.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplate.CBfinishsymbolnote.Enabled = False
            ' Zero-duration tasks makes the same six changes as projectreport.
            Case "zerodurationtasks"
                FormWizardCustomTemplate.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplate.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplate.CHKColorCriticalTasksRed.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplate.CBStartSymbolTextLine3.Enabled = False
        End Select


    End Sub

    ''' <summary>
    ''' Any input that matches no Case gives "Gantt", including an empty string. Although instring
    ''' is passed ByRef, it is never changed.
    ''' </summary>
    Public Function Getmajoruppertext(ByRef instring As String) As String
        ' majortext is given a literal value before the Select Case and in every arm, so the
        ' function never returns Nothing.
        Dim majortext As String
        FNname = "getmajoruppertext"

        majortext = "Gantt"
        ' Matching uses the FixedUpText result, not the raw text. For example, input whose
        ' FixedUpText form is "earnedvalue" returns "Earned Value".
        Select Case MPCWizFns.FixedUpText(instring)
            Case "toptemplates"
                ' Only these ten keys are recognized. The explicit "gantt" arm returns the same
                ' text as the default.
                majortext = "Top Templates"
            Case "milestone"
                majortext = "Milestone"
            Case "gantt"
                majortext = "Gantt"
            Case "dashboardchart"
                majortext = "Dashboard Chart"
            Case "summary"
                majortext = "Summary"
            Case "codedsummary"
                majortext = "Coded Summary"
            Case "earnedvalue"
                majortext = "Earned Value"
            Case "stoplight"
                majortext = "Stoplight"
            Case "performance"
                majortext = "Performance"
            Case "resource"
                majortext = "Resource"
        End Select
        Return majortext
    End Function

    ''' <summary>
    ''' Hides the scatter symbol count combo on whichever wizard form the file type uses.
    ''' </summary>
    Public Sub Hidecertaincontrols()
        ' SetControlsForBuiltInAndCoded calls this after assigning FNname, so that value is
        ' replaced here. Only the form for the current file type changes, and the other form's
        ' combo keeps its state.
        FNname = "hidecertaincontrols"
        If bIsFileXML = True Then
            FormWizardXMLChartTypes.CBScatterChartNumSyms.Visible = False
        Else
            FormWizardChartTypes.CBScatterChartNumSyms.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the ten column boxes for the symbology type: space saver fixes a single Name column,
    ''' and any other type unlocks the boxes. For XML files it then reads the template's column
    ''' tags. When both the major type and the template still equal their original values, it
    ''' refills the boxes from columnleft and columnright and passes all twenty schedule column tags
    ''' through Getprojectfield.
    ''' </summary>
    Public Sub Setcolumnfields()

        'Sets names on column fields
        FNname = "setcolumnfields"
        ' The value is lowercased and stripped of spaces here, as in SetControlsForWizard.
        ' Display text that contains spaces therefore still takes the space saver branch.
        If LCase(Replace(WizardSymbologyType, " ", "")) = "ganttbars-spacesaver" Then
            ' DisableOrEnableColumnFields(0) sets this same text again and writes "none" into
            ' every slot of both column arrays. A refill from the arrays further down therefore
            ' reads "none" for left 1 as well.
            FormWizardChooseColumns.CBcolumnleft1.Text = "Name"
            DisableOrEnableColumnFields(0)

        Else
            DisableOrEnableColumnFields(1)

        ' Outside space saver every box except left column 1 is enabled again here.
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

        ' fieldin and oldfieldin serve only the twenty-slot loop further down. separator is the
        ' comma removed from each tag there.
        Dim fieldin As String
        Dim oldfieldin As String
        Dim j As Integer
        Dim separator As String = ","

        ' For XML files, column tags are read from the template before the boxes are filled.
        If bIsFileXML = True Then
            'Retrieves column types from template XML
            Getcolumntypesandfreezecolumns()
        End If

        ' The boxes are refilled from the stored column arrays only when both the major type and
        ' the template match their original values. Otherwise they keep what they already show.
        If majortypestring = origmajortypestring And ptemplatename = origtemplatename Then
            'If ini templates then sets columns headers from intial settings
            FormWizardChooseColumns.CBcolumnleft1.Text = MPCWizMain.GetFullUpperCaseText(columnleft(1), columnleft(1))
            ' Left boxes take columnleft 1 to 5, which Getcolumntypesfromschedule fills from
            ' schedule slots 1 to 5.
            FormWizardChooseColumns.CBcolumnleft2.Text = MPCWizMain.GetFullUpperCaseText(columnleft(2), columnleft(2))
            FormWizardChooseColumns.CBcolumnleft3.Text = MPCWizMain.GetFullUpperCaseText(columnleft(3), columnleft(3))
            FormWizardChooseColumns.CBcolumnleft4.Text = MPCWizMain.GetFullUpperCaseText(columnleft(4), columnleft(4))
            FormWizardChooseColumns.CBcolumnleft5.Text = MPCWizMain.GetFullUpperCaseText(columnleft(5), columnleft(5))

            ' Right boxes take columnright 1 to 5, which Getcolumntypesfromschedule fills from
            ' schedule slots 11 to 15.
            FormWizardChooseColumns.CBcolumnright1.Text = MPCWizMain.GetFullUpperCaseText(columnright(1), columnright(1))
            FormWizardChooseColumns.CBcolumnright2.Text = MPCWizMain.GetFullUpperCaseText(columnright(2), columnright(2))
            FormWizardChooseColumns.CBcolumnright3.Text = MPCWizMain.GetFullUpperCaseText(columnright(3), columnright(3))
            FormWizardChooseColumns.CBcolumnright4.Text = MPCWizMain.GetFullUpperCaseText(columnright(4), columnright(4))
            FormWizardChooseColumns.CBcolumnright5.Text = MPCWizMain.GetFullUpperCaseText(columnright(5), columnright(5))

            ' Walks all twenty column slots, calling use20columns on each pass. Commas are
            ' stripped before FixedUpText and the lookup, so "Text,1" becomes "Text1". The mapped
            ' field is held only in fieldin.
            For j = 1 To 20
                MPCWizMain.objmilestonestemp.use20columns()
                ' Slots 6 to 10 and 16 to 20 are read here too; neither Getcolumntypesfromschedule
                ' nor Getcolumntypesandfreezecolumns reads them.
                oldfieldin = MPCWizMain.objmilestonestemp.getcolumnproperty(j, "columntag")
                oldfieldin = Replace(oldfieldin, separator, "")
                oldfieldin = MPCWizFns.FixedUpText(oldfieldin)
                ' Getprojectfield applies FixedUpText again to a tag that has already gone through
                ' it, then looks the result up in fieldlistlc.
                fieldin = Getprojectfield(oldfieldin)


            Next j
        End If
    End Sub

    ''' <summary>
    ''' Scans entries 1 to 652 in order and returns the fieldlist entry at the same index as the
    ''' matching fieldlistlc entry. Both lists must therefore line up index for index and hold at
    ''' least 652 entries. On duplicates the first match wins. An empty tag and an unmatched tag
    ''' both give "none", so a caller cannot tell them apart.
    ''' </summary>
    Public Function Getprojectfield(ByRef columntag As String) As String
        ' fieldindex runs from 1 to 652 and indexes both fieldlistlc and fieldlist.
        Dim fieldindex As Integer
        FNname = "getprojectfield"

        ' The empty test is on the raw tag, so a tag of only spaces goes on to the lookup. A
        ' Nothing tag compares equal to "" in a VB string comparison and also returns "none".
        If columntag = "" Then
            Return "none"

        Else
            ' FixedUpText is called again on every pass with the same tag, so each call gives the
            ' same result. A match at index 1 returns after one call, while no match makes 652
            ' calls.
            For fieldindex = 1 To 652
                ' Example: if the normalized tag equals fieldlistlc(37), the function returns
                ' fieldlist(37).
                If fieldlistlc(fieldindex) = MPCWizFns.FixedUpText(columntag) Then
                    Return fieldlist(fieldindex)
                End If

            Next
            ' Reached only when none of the 652 entries matches.
            Return "none"
        End If
    End Function
End Module
