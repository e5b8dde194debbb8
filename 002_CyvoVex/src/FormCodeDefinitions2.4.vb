' Gathers the settings of thirty coded rows into shared 1-based arrays. Each row has a code text,
' a symbology, a milestone row and a toolbox row, with rows 1-15 read from this form's controls
' and rows 16-30 from FormCodeDefinitions2More. While the form is in use, each of the fifteen
' toolbox spinners here redraws its row's preview picture from ComboBitmapNames, but only after
' bFormCodedSelect2Initialized is set. Cancel, help and set deletion are handled here too.
' Deletion refuses standard sets, asks for confirmation, calls Deletefilter and then rebuilds the
' set list from ListOfCodedSets. Failures are logged through Logerrormessage with a fixed code and
' label instead of being raised to the caller.
Partial Public Class FormCodeDefinitions2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every row's control values into codedcode, codedsymbology, codedmilestonesrow and
    ''' codedtoolboxrow at indexes 1-30, leaving index 0 untouched. A single Try wraps all 120
    ''' assignments. If one throws, the assignments after it are skipped, so the arrays keep a mix
    ''' of new and earlier values and only a log entry records it.
    ''' </summary>
    Public Sub GetValuesFromForm()
        FNname = "GetValuesFromForm"
        Try
            'codes
            codedcode(1) = TBcodedcode1.Text
            codedcode(2) = TBcodedcode2.Text
            codedcode(3) = TBcodedcode3.Text
            codedcode(4) = TBcodedcode4.Text
            codedcode(5) = TBcodedcode5.Text
            codedcode(6) = TBcodedcode6.Text
            codedcode(7) = TBcodedcode7.Text
            codedcode(8) = TBcodedcode8.Text
            codedcode(9) = TBcodedcode9.Text
            codedcode(10) = TBcodedcode10.Text
            codedcode(11) = TBcodedcode11.Text
            codedcode(12) = TBcodedcode12.Text
            codedcode(13) = TBcodedcode13.Text
            codedcode(14) = TBcodedcode14.Text
            codedcode(15) = TBcodedcode15.Text
            ' Rows 16-30 come from the controls of FormCodeDefinitions2More rather than this form.
            ' Edits made there count only if they are on the same instance this name refers to.
            codedcode(16) = FormCodeDefinitions2More.TBcodedcode16.Text
            codedcode(17) = FormCodeDefinitions2More.TBcodedcode17.Text
            codedcode(18) = FormCodeDefinitions2More.TBcodedcode18.Text
            codedcode(19) = FormCodeDefinitions2More.TBcodedcode19.Text
            codedcode(20) = FormCodeDefinitions2More.TBcodedcode20.Text
            codedcode(21) = FormCodeDefinitions2More.TBcodedcode21.Text
            codedcode(22) = FormCodeDefinitions2More.TBcodedcode22.Text
            codedcode(23) = FormCodeDefinitions2More.TBcodedcode23.Text
            codedcode(24) = FormCodeDefinitions2More.TBcodedcode24.Text
            codedcode(25) = FormCodeDefinitions2More.TBcodedcode25.Text
            codedcode(26) = FormCodeDefinitions2More.TBcodedcode26.Text
            codedcode(27) = FormCodeDefinitions2More.TBcodedcode27.Text
            codedcode(28) = FormCodeDefinitions2More.TBcodedcode28.Text
            codedcode(29) = FormCodeDefinitions2More.TBcodedcode29.Text
            codedcode(30) = FormCodeDefinitions2More.TBcodedcode30.Text
            'symbologies
            codedsymbology(1) = CBcodedsymbology1.Text
            codedsymbology(2) = CBcodedsymbology2.Text
            codedsymbology(3) = CBcodedsymbology3.Text
            codedsymbology(4) = CBcodedsymbology4.Text
            codedsymbology(5) = CBcodedsymbology5.Text
            codedsymbology(6) = CBcodedsymbology6.Text
            codedsymbology(7) = CBcodedsymbology7.Text
            codedsymbology(8) = CBcodedsymbology8.Text
            codedsymbology(9) = CBcodedsymbology9.Text
            codedsymbology(10) = CBcodedsymbology10.Text
            codedsymbology(11) = CBcodedsymbology11.Text
            codedsymbology(12) = CBcodedsymbology12.Text
            codedsymbology(13) = CBcodedsymbology13.Text
            codedsymbology(14) = CBcodedsymbology14.Text
            codedsymbology(15) = CBcodedsymbology15.Text
            codedsymbology(16) = FormCodeDefinitions2More.CBcodedsymbology16.Text
            codedsymbology(17) = FormCodeDefinitions2More.CBcodedsymbology17.Text
            codedsymbology(18) = FormCodeDefinitions2More.CBcodedsymbology18.Text
            codedsymbology(19) = FormCodeDefinitions2More.CBcodedsymbology19.Text
            codedsymbology(20) = FormCodeDefinitions2More.CBcodedsymbology20.Text
            codedsymbology(21) = FormCodeDefinitions2More.CBcodedsymbology21.Text
            codedsymbology(22) = FormCodeDefinitions2More.CBcodedsymbology22.Text
            codedsymbology(23) = FormCodeDefinitions2More.CBcodedsymbology23.Text
            codedsymbology(24) = FormCodeDefinitions2More.CBcodedsymbology24.Text
            codedsymbology(25) = FormCodeDefinitions2More.CBcodedsymbology25.Text
            codedsymbology(26) = FormCodeDefinitions2More.CBcodedsymbology26.Text
            codedsymbology(27) = FormCodeDefinitions2More.CBcodedsymbology27.Text
            codedsymbology(28) = FormCodeDefinitions2More.CBcodedsymbology28.Text
            codedsymbology(29) = FormCodeDefinitions2More.CBcodedsymbology29.Text
            codedsymbology(30) = FormCodeDefinitions2More.CBcodedsymbology30.Text
            'milestones
            codedmilestonesrow(1) = UPDOWNMilestonesRow1.Value
            codedmilestonesrow(2) = UPDOWNMilestonesRow2.Value
            codedmilestonesrow(3) = UPDOWNMilestonesRow3.Value
            codedmilestonesrow(4) = UPDOWNMilestonesRow4.Value
            codedmilestonesrow(5) = UPDOWNMilestonesRow5.Value
            codedmilestonesrow(6) = UPDOWNMilestonesRow6.Value
            codedmilestonesrow(7) = UPDOWNMilestonesRow7.Value
            codedmilestonesrow(8) = UPDOWNMilestonesRow8.Value
            codedmilestonesrow(9) = UPDOWNMilestonesRow9.Value
            codedmilestonesrow(10) = UPDOWNMilestonesRow10.Value
            codedmilestonesrow(11) = UPDOWNMilestonesRow11.Value
            codedmilestonesrow(12) = UPDOWNMilestonesRow12.Value
            codedmilestonesrow(13) = UPDOWNMilestonesRow13.Value
            codedmilestonesrow(14) = UPDOWNMilestonesRow14.Value
            codedmilestonesrow(15) = UPDOWNMilestonesRow15.Value
            codedmilestonesrow(16) = FormCodeDefinitions2More.UPDOWNMilestonesRow16.Value
            codedmilestonesrow(17) = FormCodeDefinitions2More.UPDOWNMilestonesRow17.Value
            codedmilestonesrow(18) = FormCodeDefinitions2More.UPDOWNMilestonesRow18.Value
            codedmilestonesrow(19) = FormCodeDefinitions2More.UPDOWNMilestonesRow19.Value
            codedmilestonesrow(20) = FormCodeDefinitions2More.UPDOWNMilestonesRow20.Value
            codedmilestonesrow(21) = FormCodeDefinitions2More.UPDOWNMilestonesRow21.Value
            codedmilestonesrow(22) = FormCodeDefinitions2More.UPDOWNMilestonesRow22.Value
            codedmilestonesrow(23) = FormCodeDefinitions2More.UPDOWNMilestonesRow23.Value
            codedmilestonesrow(24) = FormCodeDefinitions2More.UPDOWNMilestonesRow24.Value
            codedmilestonesrow(25) = FormCodeDefinitions2More.UPDOWNMilestonesRow25.Value
            codedmilestonesrow(26) = FormCodeDefinitions2More.UPDOWNMilestonesRow26.Value
            codedmilestonesrow(27) = FormCodeDefinitions2More.UPDOWNMilestonesRow27.Value
            codedmilestonesrow(28) = FormCodeDefinitions2More.UPDOWNMilestonesRow28.Value
            codedmilestonesrow(29) = FormCodeDefinitions2More.UPDOWNMilestonesRow29.Value
            codedmilestonesrow(30) = FormCodeDefinitions2More.UPDOWNMilestonesRow30.Value
            'toolbox
            codedtoolboxrow(1) = UPDOWNToolbox1.Value
            codedtoolboxrow(2) = UPDOWNToolbox2.Value
            codedtoolboxrow(3) = UPDOWNToolbox3.Value
            codedtoolboxrow(4) = UPDOWNToolbox4.Value
            codedtoolboxrow(5) = UPDOWNToolbox5.Value
            codedtoolboxrow(6) = UPDOWNToolbox6.Value
            codedtoolboxrow(7) = UPDOWNToolbox7.Value
            codedtoolboxrow(8) = UPDOWNToolbox8.Value
            codedtoolboxrow(9) = UPDOWNToolbox9.Value
            codedtoolboxrow(10) = UPDOWNToolbox10.Value
            codedtoolboxrow(11) = UPDOWNToolbox11.Value
            codedtoolboxrow(12) = UPDOWNToolbox12.Value
            codedtoolboxrow(13) = UPDOWNToolbox13.Value
            codedtoolboxrow(14) = UPDOWNToolbox14.Value
            codedtoolboxrow(15) = UPDOWNToolbox15.Value
            codedtoolboxrow(16) = FormCodeDefinitions2More.UPDOWNToolbox16.Value
            codedtoolboxrow(17) = FormCodeDefinitions2More.UPDOWNToolbox17.Value
            codedtoolboxrow(18) = FormCodeDefinitions2More.UPDOWNToolbox18.Value
            codedtoolboxrow(19) = FormCodeDefinitions2More.UPDOWNToolbox19.Value
            codedtoolboxrow(20) = FormCodeDefinitions2More.UPDOWNToolbox20.Value
            codedtoolboxrow(21) = FormCodeDefinitions2More.UPDOWNToolbox21.Value
            codedtoolboxrow(22) = FormCodeDefinitions2More.UPDOWNToolbox22.Value
            codedtoolboxrow(23) = FormCodeDefinitions2More.UPDOWNToolbox23.Value
            codedtoolboxrow(24) = FormCodeDefinitions2More.UPDOWNToolbox24.Value
            codedtoolboxrow(25) = FormCodeDefinitions2More.UPDOWNToolbox25.Value
            codedtoolboxrow(26) = FormCodeDefinitions2More.UPDOWNToolbox26.Value
            codedtoolboxrow(27) = FormCodeDefinitions2More.UPDOWNToolbox27.Value
            codedtoolboxrow(28) = FormCodeDefinitions2More.UPDOWNToolbox28.Value
            codedtoolboxrow(29) = FormCodeDefinitions2More.UPDOWNToolbox29.Value
            codedtoolboxrow(30) = FormCodeDefinitions2More.UPDOWNToolbox30.Value

        Catch ex As Exception
            ' Only the fixed code and method label are logged; the exception object itself is not
            ' passed on.
            Logerrormessage("E1", "GetValuesFromForm")
        End Try

    End Sub

    ''' <summary>
    ''' Returns the input unchanged unless it is shorter than three characters, in which case it
    ''' returns the fallback "Milestone: Finish". The result starts as the input, so only the short
    ''' case needs a branch. For example, "" and "AB" both give the fallback, and "Bar" comes back
    ''' as "Bar". Len of Nothing is 0 in Visual Basic, so a Nothing input also gets the fallback.
    ''' </summary>
    Private Function CheckNonblankcodedsymbology(instring As String) As String
        'check for zero length (blank symbology). If we found it, put safe value in, else return as is
        CheckNonblankcodedsymbology = instring
        ' The threshold of 3 catches one- and two-character entries as well as truly empty ones.
        If Len(instring) < 3 Then
            CheckNonblankcodedsymbology = "Milestone: Finish"
        End If
    End Function

    Private Sub HandleCancel()
        ' The form is hidden rather than closed and Load does not run again, so the controls are
        ' refilled from the arrays here and the edits are dropped.
        SetControlsForCodeDefinition2()
        Me.Hide()
        ' This form stays loaded but hidden, with its arrays unchanged, and control passes back to
        ' FormWizardCodedMain.
        FormWizardCodedMain.Show()

    End Sub


    ''' <summary>
    ''' Each toolbox spinner has a handler like this one. It copies the spinner value into the
    ''' shared Toolbox_Row and uses it to index ComboBitmapNames for that row's picture box. A value
    ''' outside that array's bounds throws, the error is logged, and the old preview stays.
    ''' </summary>
    Private Sub UPDOWNToolbox1_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox1.ValueChanged
        Try
            ' The flag stops preview loading while the controls are still being filled during
            ' setup. Setting a spinner's value there raises this event too.
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            ' Toolbox_Row is shared state that is overwritten on every change. Afterwards it holds
            ' whichever value the last handler assigned.
            Toolbox_Row = UPDOWNToolbox1.Value
            ReplacePreviewImage(PICComboRow1, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox1_ValueChanged")
        End Try
    End Sub


    Private Sub UPDOWNToolbox2_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox2.ValueChanged
        Try
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            Toolbox_Row = UPDOWNToolbox2.Value
            ReplacePreviewImage(PICComboRow2, ComboBitmapNames(Toolbox_Row))
            ' The row 2 handler also redraws row 1's preview from UPDOWNToolbox1. Because of that,
            ' Toolbox_Row ends up holding row 1's value, not row 2's.
            Toolbox_Row = UPDOWNToolbox1.Value
            ReplacePreviewImage(PICComboRow1, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox2_ValueChanged")
        End Try
    End Sub


    Private Sub UPDOWNToolbox3_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox3.ValueChanged
        Try
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            Toolbox_Row = UPDOWNToolbox3.Value
            ReplacePreviewImage(PICComboRow3, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox3_ValueChanged")
        End Try
    End Sub


    Private Sub UPDOWNToolbox4_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox4.ValueChanged
        Try
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            Toolbox_Row = UPDOWNToolbox4.Value
            ReplacePreviewImage(PICComboRow4, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox4_ValueChanged")
        End Try
    End Sub


    Private Sub UPDOWNToolbox5_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox5.ValueChanged
        Try
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            Toolbox_Row = UPDOWNToolbox5.Value
            ReplacePreviewImage(PICComboRow5, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox5_ValueChanged")
        End Try
    End Sub


    Private Sub UPDOWNToolbox6_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox6.ValueChanged
        Try
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            Toolbox_Row = UPDOWNToolbox6.Value
            ReplacePreviewImage(PICComboRow6, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox6_ValueChanged")
        End Try
    End Sub


    Private Sub UPDOWNToolbox7_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox7.ValueChanged
        Try
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            Toolbox_Row = UPDOWNToolbox7.Value
            ReplacePreviewImage(PICComboRow7, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox7_ValueChanged")
        End Try
    End Sub


    Private Sub UPDOWNToolbox8_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox8.ValueChanged
        Try
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            Toolbox_Row = UPDOWNToolbox8.Value
            ReplacePreviewImage(PICComboRow8, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox8_ValueChanged")
        End Try
    End Sub


    Private Sub UPDOWNToolbox9_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox9.ValueChanged
        Try
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            Toolbox_Row = UPDOWNToolbox9.Value
            ReplacePreviewImage(PICComboRow9, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox9_ValueChanged")
        End Try
    End Sub


    Private Sub UPDOWNToolbox10_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox10.ValueChanged
        Try
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            Toolbox_Row = UPDOWNToolbox10.Value
            ReplacePreviewImage(PICComboRow10, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox10_ValueChanged")
        End Try
    End Sub


    Private Sub UPDOWNToolbox11_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox11.ValueChanged
        Try
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            Toolbox_Row = UPDOWNToolbox11.Value
            ReplacePreviewImage(PICComboRow11, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox11_ValueChanged")
        End Try
    End Sub


    Private Sub UPDOWNToolbox12_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox12.ValueChanged
        Try
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            Toolbox_Row = UPDOWNToolbox12.Value
            ReplacePreviewImage(PICComboRow12, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox12_ValueChanged")
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as row 1: the row 13 spinner value selects the bitmap shown in PICComboRow13.
    ''' </summary>
    Private Sub UPDOWNToolbox13_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox13.ValueChanged
        Try
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            Toolbox_Row = UPDOWNToolbox13.Value
            ReplacePreviewImage(PICComboRow13, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox13_ValueChanged")
        End Try
    End Sub


    Private Sub UPDOWNToolbox14_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox14.ValueChanged
        Try
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            Toolbox_Row = UPDOWNToolbox14.Value
            ReplacePreviewImage(PICComboRow14, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox14_ValueChanged")
        End Try
    End Sub


    ''' <summary>
    ''' Row 15 is the last spinner handled on this form. The toolbox spinners for rows 16-30 belong
    ''' to FormCodeDefinitions2More, and no handler for them appears here.
    ''' </summary>
    Private Sub UPDOWNToolbox15_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox15.ValueChanged
        Try
            If bFormCodedSelect2Initialized = False Then Exit Sub 'don't try to change object
            Toolbox_Row = UPDOWNToolbox15.Value
            ReplacePreviewImage(PICComboRow15, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox15_ValueChanged")
        End Try
    End Sub

    ''' <summary>
    ''' The help topic is passed through the shared HelpTopicName field, not as an argument. It
    ''' therefore has to be set before Showthehelp is called with this form as the owner.
    ''' </summary>
    Private Sub HandleHelp()
        HelpTopicName = "Microsoft_Project_Import_-_Set_code_names_and_colors.htm"
        Showthehelp(Me)

    End Sub

    ''' <summary>
    ''' Deletes the set named in CBListOfSets after two gates: Isstandardset must be false for the
    ''' name, and the user must answer Yes. The variable i first holds the message box result and is
    ''' then reused as the loop counter.
    ''' </summary>
    Private Sub BTNDeleteSettings_Click(sender As Object, e As EventArgs) Handles BTNDeleteSettings.Click
        Dim i As Integer
        Dim DeleteSet As String
        If Isstandardset(CBListOfSets.Text) Then
            ' The message names sets 1-10, but the actual test is whatever Isstandardset decides
            ' for this name.
            MsgBox("Sets 1-10 can not be deleted")
            Exit Sub
        End If
        i = MsgBox("Are you sure you want to delete the settings " & CBListOfSets.Text & " ?", MsgBoxStyle.YesNo)
        ' With a YesNo box the only other result is Yes, so Yes falls through to the deletion.
        If i = MsgBoxResult.No Then Exit Sub
        ' The name is captured before Items.Clear below, because clearing the items can reset the
        ' combo box's Text.
        DeleteSet = CBListOfSets.Text
        ' Deletefilter runs outside the Try, so an exception it raises is not caught or logged by
        ' this handler.
        Deletefilter(DeleteSet)
        'remove from list of sets
        CBListOfSets.Items.Clear()
        Try
            ' Only indexes 1-49 are listed, and entries of zero length, including Nothing, are
            ' skipped. If ListOfCodedSets has fewer than 50 elements, indexing throws, the error
            ' is logged, and the combo box keeps only the names added up to that point.
            For i = 1 To 49
                If Len(ListOfCodedSets(i)) > 0 Then CBListOfSets.Items.Add(ListOfCodedSets(i))

            Next
        Catch ex As Exception

            Logerrormessage("E1", "FormCodedSelect2_BTNDeleteSettings_Click")
        End Try
    End Sub

End Class
