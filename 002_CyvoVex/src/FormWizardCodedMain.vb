''' <summary>
''' Main page of the coded (swimlane) charts. The user picks the coded chart type (CBcodedtype),
''' the task field that holds the codes (CBCodeField) and how many of its characters are compared
''' (Updownlength), the symbol text and note fields, and the options of the chosen type. The
''' symbols-and-bars and outlined types read their rows, symbology and toolbox rows from task
''' fields (CBMilestonesRow, CBsymbologyfield, CBToolboxrow, CBStatusDateField, CBTitleField); the
''' other types take them from the code definitions, set on FormCodeDefinitions1/2/3 through
''' BTNSetColors. Everything is saved under the keys the coded builders read back. The
''' navigation captions of this page are the TXT labels. Controls, layout and Dispose come from the
''' designer partial of this class.
''' </summary>
Public Class FormWizardCodedMain

    Private newformtoshow As Form

    Private Sub FormWizardCodedMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FNname = "FormWizardCodedMain_Load"
        Logthis("1", "FormWizardCodedMain_Load")
        ' The change handlers save and redraw nothing until the saved values are in place.
        bCodedInitialized = False
        Try
            MoveTheForm(Me)
        Catch ex As Exception
            Logerrormessage("E1", "FormWizardCodedMain_Load")
        End Try

        Try
            For Each navlabel As Label In New Label() {TXTBack, TXTNext, TXTFinish, TXTCancel, TXTHelp}
                navlabel.Cursor = Cursors.Hand
            Next
            ' A custom template of a coded type keeps the customtemplate path.
            If WhichMain <> "customtemplate" Then WhichMain = "coded"
            If LCase(majortypestring & "") = "custom" Then majortypestring = "coded"
            ' Only the listed types have a builder, so the type cannot be typed in.
            CBcodedtype.DropDownStyle = ComboBoxStyle.DropDownList

            FillCodeFieldList()
            FillTextFieldLists()
            ' The current code definitions, code field and compare length, as the definition pages
            ' and the builders use them.
            CurrentCodesGetSet(1)
            SetControlsFromSettings()
            SetControlsForCodedType()
        Catch ex As Exception
            Logerrormessage("E2", "FormWizardCodedMain_Load")
        End Try

        bCodedInitialized = True
        bDynamicRollupInitialized = True
        LoadCodedTemplateAndPreview()
    End Sub

    ''' <summary>
    ''' On the customtemplate path the type comes from the template and cannot be changed here, so
    ''' the box shows the template's type each time the page appears.
    ''' </summary>
    Private Sub FormWizardCodedMain_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Or bCodedInitialized = False Then Exit Sub
        If WhichMain = "customtemplate" Then
            bCodedInitialized = False
            SelectCodedType(FixedUpText(CustomTemplateType & ""))
            SetControlsForCodedType()
            bCodedInitialized = True
        End If
    End Sub

    ''' <summary>
    ''' Fields that can hold a code: Name, WBS, Contact, resource names and initials, Text, Number
    ''' and Outline Code fields, and the enterprise text and number fields.
    ''' </summary>
    Private Sub FillCodeFieldList()
        Dim i As Integer
        Dim fieldname As String
        Dim key As String

        FNname = "FillCodeFieldList"
        Try
            CBCodeField.Items.Clear()
            If bIsFileXML = False And bAllFieldsSet = False Then AddFieldNamesToAllFields()
            For i = 0 To UBound(fieldlist)
                fieldname = Trim(fieldlist(i) & "")
                If Len(fieldname) < 2 Then Exit For
                key = FixedUpText(fieldname)
                If key Like "text#*" Or key Like "number#*" Or key Like "outlinecode#*" Or key = "name" Or key = "wbs" Or key = "contact" Or key = "resourcenames" Or key = "resourceinitials" Then
                    AddUnique(CBCodeField, fieldname)
                End If
            Next
            For i = 1 To nEnterpriseTextFields
                AddUnique(CBCodeField, EnterpriseTextFieldNames(i))
            Next
            For i = 1 To nEnterpriseNumberFields
                AddUnique(CBCodeField, EnterpriseNumberFieldNames(i))
            Next
        Catch ex As Exception
            Logerrormessage("E1", "FillCodeFieldList")
        End Try
    End Sub

    ''' <summary>
    ''' The symbol text and note boxes take the wizard's field names the way Setupallfields fills
    ''' them for this page (case 15); the XML field list is used for an XML import. The title field
    ''' box takes the same names.
    ''' </summary>
    Private Sub FillTextFieldLists()
        Dim i As Integer
        Dim fieldname As String

        FNname = "FillTextFieldLists"
        Try
            CBfinishSymbolText.Items.Clear()
            CBSymbolNote.Items.Clear()
            CBTitleField.Items.Clear()
            If bIsFileXML = False Then
                Setupallfields(15)
            Else
                For i = 0 To UBound(fieldlist)
                    If Len(fieldlist(i)) > 1 Then
                        CBfinishSymbolText.Items.Add(fieldlist(i))
                        CBSymbolNote.Items.Add(fieldlist(i))
                    End If
                Next
            End If
            For i = 0 To UBound(fieldlist)
                fieldname = fieldlist(i) & ""
                If Len(fieldname) < 2 Then
                    If bIsFileXML = False Then Exit For
                Else
                    AddUnique(CBTitleField, fieldname)
                End If
            Next
        Catch ex As Exception
            Logerrormessage("E1", "FillTextFieldLists")
        End Try
    End Sub

    Private Sub AddUnique(ByVal box As ComboBox, ByVal item As String)
        If Len(Trim(item & "")) = 0 Then Exit Sub
        If Not box.Items.Contains(item) Then box.Items.Add(item)
    End Sub

    ''' <summary>
    ''' Selects the item whose normalised text (FixedUpText) is key. A key that is not listed is
    ''' added under its display name, so a saved field is never lost.
    ''' </summary>
    Private Sub SelectByKey(ByVal box As ComboBox, ByVal key As String)
        Dim i As Integer
        key = FixedUpText(Trim(key & ""))
        If Len(key) = 0 Then Exit Sub
        For i = 0 To box.Items.Count - 1
            If FixedUpText(CStr(box.Items(i))) = key Then
                box.SelectedIndex = i
                Exit Sub
            End If
        Next
        box.SelectedIndex = box.Items.Add(GetFullUpperCaseText((key), key))
    End Sub

    ''' <summary>
    ''' Selects the coded type whose template name is key; any other name selects the first type.
    ''' </summary>
    Private Sub SelectCodedType(ByVal key As String)
        Dim i As Integer
        For i = 0 To CBcodedtype.Items.Count - 1
            If FixedUpText(CStr(CBcodedtype.Items(i))) = key Then
                CBcodedtype.SelectedIndex = i
                Exit Sub
            End If
        Next
        If CBcodedtype.SelectedIndex < 0 And CBcodedtype.Items.Count > 0 Then CBcodedtype.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Puts the saved choices into the controls. The code field, compare length and the four
    ''' symbols-and-bars fields were read by CurrentCodesGetSet(1).
    ''' </summary>
    Private Sub SetControlsFromSettings()
        Dim length As Integer

        FNname = "CodedMain_SetControlsFromSettings"
        If WhichMain = "customtemplate" Then
            SelectCodedType(FixedUpText(CustomTemplateType & ""))
        Else
            SelectCodedType(FixedUpText(Getregistrysetting("ptemplatename", "birdsonthewire")))
        End If

        SelectByKey(CBCodeField, CodeFieldforDynamicRollup)
        If CBCodeField.SelectedIndex < 0 And CBCodeField.Items.Count > 0 Then SelectByKey(CBCodeField, "text1")

        length = CompareCodeLength
        If length < Updownlength.Minimum Or length > Updownlength.Maximum Then length = 4
        Updownlength.Value = length

        FinishSymbolTextLine1 = Getregistrysetting("FinishSymbolTextLine1", "name")
        CBfinishSymbolText.Text = GetFullUpperCaseText((FinishSymbolTextLine1), FinishSymbolTextLine1)
        FinishSymbolNoteField = Getregistrysetting("FinishSymbolNote", "none")
        CBSymbolNote.Text = GetFullUpperCaseText((FinishSymbolNoteField), FinishSymbolNoteField)
        TitleFieldForCodedSymbolsAndBars = Getregistrysetting("TitleFieldForCodedSymbolsAndBars", "none")
        CBTitleField.Text = GetFullUpperCaseText((TitleFieldForCodedSymbolsAndBars), TitleFieldForCodedSymbolsAndBars)

        CBMilestonesRow.Text = GetFullUpperCaseText((codedsymbolsandbarsRowNumber), "Number 1")
        CBsymbologyfield.Text = GetFullUpperCaseText((codedsymbolsandbarsSymbology), "Number 2")
        CBToolboxrow.Text = GetFullUpperCaseText((codedsymbolsandbarsToolbox), "Number 3")
        CBStatusDateField.Text = GetFullUpperCaseText((codedsymbolsandbarsStatusField), "% Complete")

        UseMatchingColors = SetCheckBoxValue(CHKMatchingColors, "UseMatchingColors")
        iShowBaseline = SetCheckBoxValue(CHKbaseline, "iShowBaseline")
        setpercentcompleteforindividualbars = SetCheckBoxValue(CHKSetIndBar, "setpercentcompleteforindividualbars")
        iAddProjectSummaryBars = SetCheckBoxValue(CHKShowSummary, "iAddProjectSummaryBars")
        iShowNotesOnSchedule = SetCheckBoxValue(CHKShowNotesOnSchedule, "iShowNotesOnSchedule")
        iUseCustomCodedSymbolsAndBarsTemplate = SetCheckBoxValue(CHKUseCustomTemplate, "IUseCustomCodedSymbolsAndBarsTemplate")
        IusingCustomCodedTemplate = iUseCustomCodedSymbolsAndBarsTemplate
    End Sub

    ''' <summary>
    ''' Shows the controls the chosen type uses. The symbols-and-bars and outlined types take rows,
    ''' symbology and toolbox rows from task fields, have no code definitions and may use a
    ''' template of their own; the other types group tasks by the code field.
    ''' </summary>
    Private Sub SetControlsForCodedType()
        Dim codedtype As String
        Dim fieldtype As Boolean
        Dim templatetype As Boolean

        If WhichMain = "customtemplate" Then
            codedtype = FixedUpText(CustomTemplateType & "")
        Else
            codedtype = FixedUpText(CBcodedtype.Text)
        End If
        fieldtype = (codedtype = "codedsymbolsandbars" Or codedtype = "codedoutlined")
        templatetype = fieldtype Or codedtype = "codedsymbolsandbars2"

        CodeFieldLabel.Visible = Not fieldtype
        CBCodeField.Visible = Not fieldtype
        Lengthlabel.Visible = Not fieldtype
        Updownlength.Visible = Not fieldtype
        BTNSetColors.Visible = Not fieldtype

        MilestonesRowLabel.Visible = fieldtype
        CBMilestonesRow.Visible = fieldtype
        Symbologylabel.Visible = fieldtype
        CBsymbologyfield.Visible = fieldtype
        ToolboxRowLabel.Visible = fieldtype
        CBToolboxrow.Visible = fieldtype
        StatusDateFieldLabel.Visible = fieldtype
        CBStatusDateField.Visible = fieldtype
        TitleFieldLabel.Visible = fieldtype
        CBTitleField.Visible = fieldtype

        CHKSetIndBar.Visible = Not fieldtype
        CHKShowSummary.Visible = Not fieldtype
        CHKbaseline.Visible = (codedtype = "codedfinishdates" Or codedtype = "codedganttchart")
        CHKMatchingColors.Visible = (codedtype = "dynamicrollup" Or codedtype = "codedfinishdates")

        CHKUseCustomTemplate.Visible = templatetype And WhichMain <> "customtemplate"
        BTNGetTemplate.Visible = CHKUseCustomTemplate.Visible And CHKUseCustomTemplate.Checked
    End Sub

    ''' <summary>
    ''' Loads the chosen type's template (msp\type.mlq, or the user's own symbols-and-bars template)
    ''' into the preview schedule and redraws the preview. A custom template is already loaded, so
    ''' on that path only the preview is redrawn.
    ''' </summary>
    Public Sub LoadCodedTemplateAndPreview()
        FNname = "LoadCodedTemplateAndPreview"
        Try
            If WhichMain = "customtemplate" Then
                Refreshpictures()
            Else
                ptemplatename = FixedUpText(CBcodedtype.Text)
                Saveregistrysetting("ptemplatename", ptemplatename)
                LoadTemplate2((ptemplatename))
                bNeedtoShowPreview = True
                ShowPreview3()
            End If
        Catch ex As Exception
            Logerrormessage("E1", "LoadCodedTemplateAndPreview")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the page's choices in the globals and under the keys the coded builders read:
    ''' ptemplatename, CodeFieldforDynamicRollup, comparecodelength, FinishSymbolTextLine1,
    ''' FinishSymbolNote (and FinishSymbolNoteField for MakeMPchart), TitleFieldForCodedSymbolsAndBars,
    ''' the four codedsymbolsandbars fields and the option check boxes.
    ''' </summary>
    Public Sub GetCodedMainOptions()
        Dim fieldkey As String

        FNname = "GetCodedMainOptions"
        Try
            If WhichMain <> "customtemplate" Then
                ptemplatename = FixedUpText(CBcodedtype.Text)
                Saveregistrysetting("ptemplatename", ptemplatename)
            End If
            If Len(CBCodeField.Text) > 0 Then
                CodeFieldforDynamicRollup = FixedUpText(CBCodeField.Text)
                Saveregistrysetting("CodeFieldforDynamicRollup", CodeFieldforDynamicRollup)
            End If
            CompareCodeLength = CInt(Updownlength.Value)
            Saveregistrysetting("comparecodelength", CStr(CompareCodeLength))

            FinishSymbolTextLine1 = FieldKeyOf(CBfinishSymbolText)
            Saveregistrysetting("FinishSymbolTextLine1", FinishSymbolTextLine1)
            FinishSymbolNoteField = FieldKeyOf(CBSymbolNote)
            Saveregistrysetting("FinishSymbolNote", FinishSymbolNoteField)
            Saveregistrysetting("FinishSymbolNoteField", FinishSymbolNoteField)
            TitleFieldForCodedSymbolsAndBars = FieldKeyOf(CBTitleField)
            Saveregistrysetting("TitleFieldForCodedSymbolsAndBars", TitleFieldForCodedSymbolsAndBars)

            fieldkey = FieldKeyOf(CBMilestonesRow)
            codedsymbolsandbarsRowNumber = fieldkey
            Saveregistrysetting("codedsymbolsandbarsRowNumber", fieldkey)
            fieldkey = FieldKeyOf(CBsymbologyfield)
            codedsymbolsandbarsSymbology = fieldkey
            Saveregistrysetting("codedsymbolsandbarsSymbology", fieldkey)
            fieldkey = FieldKeyOf(CBToolboxrow)
            codedsymbolsandbarsToolbox = fieldkey
            Saveregistrysetting("codedsymbolsandbarsToolbox", fieldkey)
            fieldkey = FieldKeyOf(CBStatusDateField)
            codedsymbolsandbarsStatusField = fieldkey
            Saveregistrysetting("codedsymbolsandbarsStatusField", fieldkey)

            UseMatchingColors = Getcheckboxvalue(CHKMatchingColors, "UseMatchingColors")
            iShowBaseline = Getcheckboxvalue(CHKbaseline, "iShowBaseline")
            setpercentcompleteforindividualbars = Getcheckboxvalue(CHKSetIndBar, "setpercentcompleteforindividualbars")
            iAddProjectSummaryBars = Getcheckboxvalue(CHKShowSummary, "iAddProjectSummaryBars")
            iShowNotesOnSchedule = Getcheckboxvalue(CHKShowNotesOnSchedule, "iShowNotesOnSchedule")
            iUseCustomCodedSymbolsAndBarsTemplate = Getcheckboxvalue(CHKUseCustomTemplate, "IUseCustomCodedSymbolsAndBarsTemplate")
            IusingCustomCodedTemplate = iUseCustomCodedSymbolsAndBarsTemplate
        Catch ex As Exception
            Logerrormessage("E1", "GetCodedMainOptions")
        End Try
    End Sub

    ''' <summary>
    ''' The normalised field name of a box ("Text 1" gives "text1"); an empty box gives "none".
    ''' </summary>
    Private Function FieldKeyOf(ByVal box As ComboBox) As String
        Dim shown As String = Trim(box.Text & "")
        If Len(shown) = 0 Then Return "none"
        Return FixedUpText(shown)
    End Function

    Private Sub CBcodedtype_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CBcodedtype.SelectedIndexChanged
        If bCodedInitialized = False Then Exit Sub
        ' A new type starts with a fresh colour theme, as a new template does on the other paths.
        If bFinalOptions2Initialized = True Then FormWizardColorTheme.CBcolortheme.Text = "none"
        SetControlsForCodedType()
        LoadCodedTemplateAndPreview()
    End Sub

    Private Sub CBCodeField_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CBCodeField.SelectedIndexChanged
        If bCodedInitialized = False Then Exit Sub
        CodeFieldforDynamicRollup = FixedUpText(CBCodeField.Text)
        Saveregistrysetting("CodeFieldforDynamicRollup", CodeFieldforDynamicRollup)
    End Sub

    Private Sub Updownlength_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Updownlength.ValueChanged
        If bCodedInitialized = False Then Exit Sub
        CompareCodeLength = CInt(Updownlength.Value)
        Saveregistrysetting("comparecodelength", CStr(CompareCodeLength))
    End Sub

    ''' <summary>
    ''' The baseline shows or hides at once in the preview, as the builder will draw it.
    ''' </summary>
    Private Sub CHKbaseline_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKbaseline.CheckedChanged
        If bCodedInitialized = False Then Exit Sub
        iShowBaseline = Getcheckboxvalue(CHKbaseline, "iShowBaseline")
        Try
            If iShowBaseline = 1 Then
                objmilestonestemp.setmiscproperty("Hidebaseline", 0)
            Else
                objmilestonestemp.setmiscproperty("Hidebaseline", 1)
            End If
            objmilestonestemp.refresh()
            Refreshpictures()
        Catch ex As Exception
            Logerrormessage("E1", "CodedMain_CHKbaseline")
        End Try
    End Sub

    ''' <summary>
    ''' Switches between the type's standard template and the user's own template
    ''' ("codedsymbolsandbarstemplate", picked with Get Template) and reloads the preview.
    ''' </summary>
    Private Sub CHKUseCustomTemplate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKUseCustomTemplate.CheckedChanged
        If bCodedInitialized = False Then Exit Sub
        iUseCustomCodedSymbolsAndBarsTemplate = Getcheckboxvalue(CHKUseCustomTemplate, "IUseCustomCodedSymbolsAndBarsTemplate")
        IusingCustomCodedTemplate = iUseCustomCodedSymbolsAndBarsTemplate
        BTNGetTemplate.Visible = CHKUseCustomTemplate.Checked
        LoadCodedTemplateAndPreview()
    End Sub

    Private Sub BTNGetTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTNGetTemplate.Click
        Dim ofd As New OpenFileDialog
        FNname = "CodedMain_BTNGetTemplate_Click"
        ofd.Filter = "Milestones Professional|*.mlq;*.mlp;*.mlj;*.mlh;*.mlg"
        ofd.Title = "Select a Milestones Professional File"
        Try
            If ofd.ShowDialog(Me) = DialogResult.OK Then
                Saveregistrysetting("codedsymbolsandbarstemplate", ofd.FileName)
                If CHKUseCustomTemplate.Checked Then
                    LoadCodedTemplateAndPreview()
                Else
                    ' The check box handler saves the flag and loads the template.
                    CHKUseCustomTemplate.Checked = True
                End If
            End If
        Catch ex As Exception
            Logerrormessage("E1", "CodedMain_BTNGetTemplate_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the code definition page of the chosen type. Codes with their own milestones row,
    ''' toolbox row and symbology (symbols and bars 2) use FormCodeDefinitions2; the rollup and
    ''' Gantt types, which only colour and title their rows, use FormCodeDefinitions3; the others
    ''' use FormCodeDefinitions1 (title, colour and symbology). Each returns here with OK or Back.
    ''' </summary>
    Private Sub BTNSetColors_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTNSetColors.Click
        FNname = "CodedMain_BTNSetColors_Click"
        ' The definition pages read the code field and length back from the settings.
        GetCodedMainOptions()
        Select Case SelectedCodedType()
            Case "codedsymbolsandbars2"
                newformtoshow = FormCodeDefinitions2
            Case "dynamicrollup", "codedganttchart", "codedganttbars"
                newformtoshow = FormCodeDefinitions3
            Case Else
                newformtoshow = FormCodeDefinitions1
        End Select
        Shownewform(newformtoshow, Me)
    End Sub

    Private Function SelectedCodedType() As String
        If WhichMain = "customtemplate" Then Return FixedUpText(CustomTemplateType & "")
        Return FixedUpText(CBcodedtype.Text)
    End Function

    ''' <summary>
    ''' Coded symbols with slips has its own page; the types that show symbol text choose it on
    ''' FormWizardAddText (which goes on to FormWizardCodedSymbolsNew for coded symbols); the others
    ''' go straight to the layout options, whose Back returns here.
    ''' </summary>
    Private Sub HandleNext()
        FNname = "CodedMain_HandleNext"
        GetCodedMainOptions()
        Select Case SelectedCodedType()
            Case "codedsymbolswithslips"
                newformtoshow = FormCodedSymbolsWithSlips
            Case "codedsymbols", "codedsymbolsandbars", "codedsymbolsandbars2", "codedoutlined", "codedganttbars"
                newformtoshow = FormWizardAddText
            Case Else
                newformtoshow = FormWizardScheduleLayoutOptions
        End Select
        Shownewform(newformtoshow, Me)
    End Sub

    Private Sub HandleBack()
        FNname = "CodedMain_HandleBack"
        GetCodedMainOptions()
        If WhichMain = "customtemplate" Then
            newformtoshow = FormWizardCustomTemplate
        Else
            newformtoshow = FormMainWindow
        End If
        Shownewform(newformtoshow, Me)
    End Sub

    Private Sub HandleFinish()
        FNname = "CodedMain_HandleFinish"
        ' Hidden first, as on the other pages, since the page is TopMost.
        Me.Hide()
        GetCodedMainOptions()
        HandleFinishx(objproject, objmilestonestemp)
    End Sub

    Private Sub HandleHelp()
        HelpTopicName = "Microsoft_Project_Import_-_Make_a_swimlane_chart_with_codes.htm"
        Showthehelp(Me)
    End Sub

    Private Sub TXTNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TXTNext.Click
        HandleNext()
    End Sub

    Private Sub TXTBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TXTBack.Click
        HandleBack()
    End Sub

    Private Sub TXTFinish_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TXTFinish.Click
        HandleFinish()
    End Sub

    Private Sub TXTCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TXTCancel.Click
        CleanupAndEnd()
    End Sub

    Private Sub TXTHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TXTHelp.Click
        HandleHelp()
    End Sub

    Private Sub FormWizardCodedMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        CleanupAndEnd()
    End Sub
End Class
