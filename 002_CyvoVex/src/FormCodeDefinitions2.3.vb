' Moves the thirty rows of a code definition set between shared arrays and two forms: rows 1 to 15
' live on this form and rows 16 to 30 on FormCodeDefinitions2More. SetControlsForCodeDefinition2
' copies codedcode, codedsymbology, codedtoolboxrow and codedmilestonesrow into text boxes, combo
' boxes, up-down controls and preview pictures, then rebuilds the list of saved set names. Saving
' goes the other way: GetValuesFromForm fills the arrays before FilterGetSetGet(2, name) runs.
' Retrieving calls FilterGetSetGet(1, name) first and then repaints the controls from the arrays.
' HandleOK also writes the form into the arrays before CurrentCodesGetSet(2) runs and the wizard's
' main form is shown.
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Partial Public Class FormCodeDefinitions2
    Inherits System.Windows.Forms.Form
#Region "Routines for this form"

    '*************************************************************************
    '
    '    Procedure:    Setcontrolsforcodedselect2
    '       Build new
    '   Written on:    19 dec 2007
    '      Called by:    CBlistofsets_Selectedindexchanged
    '                       ( allows user to retrieve a set whereby the retrieved
    '                        set becomes the current set)
    '                   Retrieveselectiondevelopedcodes  when home selected
    '                    Retrieveselectiondevelopedcodes - eq to buttonretrieveCS_Click
    '
    '*************************************************************************
    Private Sub SetControlsForCodeDefinition2()
        ' Loop counter shared by the symbology clean-up loop and the set-list loop below.
        Dim E As Integer
        ' Stores a name in the shared FNname field before any control is touched; the Catch block
        ' passes its own procedure name to Logerrormessage separately.
        FNname = "getcodeselect2codesettings"
        ' Any exception stops the remaining assignments, so controls already filled keep their new
        ' values while later rows and the set list keep their old ones; the error is logged and
        ' not rethrown.
        Try
            'the toolbox rows are the ones here
            ' for each of the comboboxes2
            TBcodedcode1.Text = Trim(codedcode(1))
            ' Trim drops leading and trailing spaces from stored codes, so a padded code such as "
            ' A1 " shows as "A1"; the array itself is left unchanged.
            TBcodedcode2.Text = Trim(codedcode(2))
            TBcodedcode3.Text = Trim(codedcode(3))
            TBcodedcode4.Text = Trim(codedcode(4))
            TBcodedcode5.Text = Trim(codedcode(5))
            TBcodedcode6.Text = Trim(codedcode(6))
            TBcodedcode7.Text = Trim(codedcode(7))
            TBcodedcode8.Text = Trim(codedcode(8))
            TBcodedcode9.Text = Trim(codedcode(9))
            TBcodedcode10.Text = Trim(codedcode(10))
            TBcodedcode11.Text = Trim(codedcode(11))
            TBcodedcode12.Text = Trim(codedcode(12))
            TBcodedcode13.Text = Trim(codedcode(13))
            TBcodedcode14.Text = Trim(codedcode(14))
            TBcodedcode15.Text = Trim(codedcode(15))
            ' Rows 16 to 30 are written through the default instance of FormCodeDefinitions2More,
            ' so that form's controls are filled even while it is not shown.
            FormCodeDefinitions2More.TBcodedcode16.Text = Trim(codedcode(16))
            FormCodeDefinitions2More.TBcodedcode17.Text = Trim(codedcode(17))
            FormCodeDefinitions2More.TBcodedcode18.Text = Trim(codedcode(18))
            FormCodeDefinitions2More.TBcodedcode19.Text = Trim(codedcode(19))
            FormCodeDefinitions2More.TBcodedcode20.Text = Trim(codedcode(20))
            FormCodeDefinitions2More.TBcodedcode21.Text = Trim(codedcode(21))
            FormCodeDefinitions2More.TBcodedcode22.Text = Trim(codedcode(22))
            FormCodeDefinitions2More.TBcodedcode23.Text = Trim(codedcode(23))
            FormCodeDefinitions2More.TBcodedcode24.Text = Trim(codedcode(24))
            FormCodeDefinitions2More.TBcodedcode25.Text = Trim(codedcode(25))
            FormCodeDefinitions2More.TBcodedcode26.Text = Trim(codedcode(26))
            FormCodeDefinitions2More.TBcodedcode27.Text = Trim(codedcode(27))
            FormCodeDefinitions2More.TBcodedcode28.Text = Trim(codedcode(28))
            FormCodeDefinitions2More.TBcodedcode29.Text = Trim(codedcode(29))
            FormCodeDefinitions2More.TBcodedcode30.Text = Trim(codedcode(30))
            ' one pair of changes should be enough, because if its in some places it will be in the others
            ' will change settings twice then
            For E = 1 To 30
                ' Rewrites older symbology labels in the shared array itself, not just on screen,
                ' so a later save stores the new wording; for example "Bar: Start(S) + Finish(F)"
                ' becomes "Bar: Start + Finish". Each test is an exact string match, so a label
                ' with other spacing or case passes through unchanged.
                If codedsymbology(E) = "Milestone: Finish(F)" Then codedsymbology(E) = "Milestone: Finish "
                If codedsymbology(E) = "Milestone: Start(S)" Then codedsymbology(E) = "Milestone: Start"
                If codedsymbology(E) = "Bar: Start(S) + Finish(F)" Then codedsymbology(E) = "Bar: Start + Finish"
            Next E
            ' Sets Text rather than SelectedIndex, so the stored label is matched to the combo box
            ' by its string.
            CBcodedsymbology1.Text = codedsymbology(1)
            CBcodedsymbology2.Text = codedsymbology(2)
            CBcodedsymbology3.Text = codedsymbology(3)
            CBcodedsymbology4.Text = codedsymbology(4)
            CBcodedsymbology5.Text = codedsymbology(5)
            CBcodedsymbology6.Text = codedsymbology(6)
            CBcodedsymbology7.Text = codedsymbology(7)
            CBcodedsymbology8.Text = codedsymbology(8)
            CBcodedsymbology9.Text = codedsymbology(9)
            CBcodedsymbology10.Text = codedsymbology(10)
            CBcodedsymbology11.Text = codedsymbology(11)
            CBcodedsymbology12.Text = codedsymbology(12)
            CBcodedsymbology13.Text = codedsymbology(13)
            CBcodedsymbology14.Text = codedsymbology(14)
            CBcodedsymbology15.Text = codedsymbology(15)
            FormCodeDefinitions2More.CBcodedsymbology16.Text = codedsymbology(16)
            FormCodeDefinitions2More.CBcodedsymbology17.Text = codedsymbology(17)
            FormCodeDefinitions2More.CBcodedsymbology18.Text = codedsymbology(18)
            FormCodeDefinitions2More.CBcodedsymbology19.Text = codedsymbology(19)
            FormCodeDefinitions2More.CBcodedsymbology20.Text = codedsymbology(20)
            FormCodeDefinitions2More.CBcodedsymbology21.Text = codedsymbology(21)
            FormCodeDefinitions2More.CBcodedsymbology22.Text = codedsymbology(22)
            FormCodeDefinitions2More.CBcodedsymbology23.Text = codedsymbology(23)
            FormCodeDefinitions2More.CBcodedsymbology24.Text = codedsymbology(24)
            FormCodeDefinitions2More.CBcodedsymbology25.Text = codedsymbology(25)
            FormCodeDefinitions2More.CBcodedsymbology26.Text = codedsymbology(26)
            FormCodeDefinitions2More.CBcodedsymbology27.Text = codedsymbology(27)
            FormCodeDefinitions2More.CBcodedsymbology28.Text = codedsymbology(28)
            FormCodeDefinitions2More.CBcodedsymbology29.Text = codedsymbology(29)
            FormCodeDefinitions2More.CBcodedsymbology30.Text = codedsymbology(30)
            ' NumericUpDown.Value throws ArgumentOutOfRangeException when the stored row is
            ' outside the control's Minimum to Maximum range. That jumps to the Catch block and
            ' leaves later up-downs, the previews and the set list unfilled.
            UPDOWNToolbox1.Value = codedtoolboxrow(1)
            UPDOWNToolbox2.Value = codedtoolboxrow(2)
            UPDOWNToolbox3.Value = codedtoolboxrow(3)
            UPDOWNToolbox4.Value = codedtoolboxrow(4)
            UPDOWNToolbox5.Value = codedtoolboxrow(5)
            UPDOWNToolbox6.Value = codedtoolboxrow(6)
            UPDOWNToolbox7.Value = codedtoolboxrow(7)
            UPDOWNToolbox8.Value = codedtoolboxrow(8)
            UPDOWNToolbox9.Value = codedtoolboxrow(9)
            UPDOWNToolbox10.Value = codedtoolboxrow(10)
            UPDOWNToolbox11.Value = codedtoolboxrow(11)
            UPDOWNToolbox12.Value = codedtoolboxrow(12)
            UPDOWNToolbox13.Value = codedtoolboxrow(13)
            UPDOWNToolbox14.Value = codedtoolboxrow(14)
            UPDOWNToolbox15.Value = codedtoolboxrow(15)
            FormCodeDefinitions2More.UPDOWNToolbox16.Value = codedtoolboxrow(16)
            FormCodeDefinitions2More.UPDOWNToolbox17.Value = codedtoolboxrow(17)
            FormCodeDefinitions2More.UPDOWNToolbox18.Value = codedtoolboxrow(18)
            FormCodeDefinitions2More.UPDOWNToolbox19.Value = codedtoolboxrow(19)
            FormCodeDefinitions2More.UPDOWNToolbox20.Value = codedtoolboxrow(20)
            FormCodeDefinitions2More.UPDOWNToolbox21.Value = codedtoolboxrow(21)
            FormCodeDefinitions2More.UPDOWNToolbox22.Value = codedtoolboxrow(22)
            FormCodeDefinitions2More.UPDOWNToolbox23.Value = codedtoolboxrow(23)
            FormCodeDefinitions2More.UPDOWNToolbox24.Value = codedtoolboxrow(24)
            FormCodeDefinitions2More.UPDOWNToolbox25.Value = codedtoolboxrow(25)
            FormCodeDefinitions2More.UPDOWNToolbox26.Value = codedtoolboxrow(26)
            FormCodeDefinitions2More.UPDOWNToolbox27.Value = codedtoolboxrow(27)
            FormCodeDefinitions2More.UPDOWNToolbox28.Value = codedtoolboxrow(28)
            FormCodeDefinitions2More.UPDOWNToolbox29.Value = codedtoolboxrow(29)
            FormCodeDefinitions2More.UPDOWNToolbox30.Value = codedtoolboxrow(30)
            ' Milestone rows are copied the same way and carry the same range limit as the toolbox
            ' rows above.
            UPDOWNMilestonesRow1.Value = codedmilestonesrow(1)
            UPDOWNMilestonesRow2.Value = codedmilestonesrow(2)
            UPDOWNMilestonesRow3.Value = codedmilestonesrow(3)
            UPDOWNMilestonesRow4.Value = codedmilestonesrow(4)
            UPDOWNMilestonesRow5.Value = codedmilestonesrow(5)
            UPDOWNMilestonesRow6.Value = codedmilestonesrow(6)
            UPDOWNMilestonesRow7.Value = codedmilestonesrow(7)
            UPDOWNMilestonesRow8.Value = codedmilestonesrow(8)
            UPDOWNMilestonesRow9.Value = codedmilestonesrow(9)
            UPDOWNMilestonesRow10.Value = codedmilestonesrow(10)
            UPDOWNMilestonesRow11.Value = codedmilestonesrow(11)
            UPDOWNMilestonesRow12.Value = codedmilestonesrow(12)
            UPDOWNMilestonesRow13.Value = codedmilestonesrow(13)
            UPDOWNMilestonesRow14.Value = codedmilestonesrow(14)
            UPDOWNMilestonesRow15.Value = codedmilestonesrow(15)
            FormCodeDefinitions2More.UPDOWNMilestonesRow16.Value = codedmilestonesrow(16)
            FormCodeDefinitions2More.UPDOWNMilestonesRow17.Value = codedmilestonesrow(17)
            FormCodeDefinitions2More.UPDOWNMilestonesRow18.Value = codedmilestonesrow(18)
            FormCodeDefinitions2More.UPDOWNMilestonesRow19.Value = codedmilestonesrow(19)
            FormCodeDefinitions2More.UPDOWNMilestonesRow20.Value = codedmilestonesrow(20)
            FormCodeDefinitions2More.UPDOWNMilestonesRow21.Value = codedmilestonesrow(21)
            FormCodeDefinitions2More.UPDOWNMilestonesRow22.Value = codedmilestonesrow(22)
            FormCodeDefinitions2More.UPDOWNMilestonesRow23.Value = codedmilestonesrow(23)
            FormCodeDefinitions2More.UPDOWNMilestonesRow24.Value = codedmilestonesrow(24)
            FormCodeDefinitions2More.UPDOWNMilestonesRow25.Value = codedmilestonesrow(25)
            FormCodeDefinitions2More.UPDOWNMilestonesRow26.Value = codedmilestonesrow(26)
            FormCodeDefinitions2More.UPDOWNMilestonesRow27.Value = codedmilestonesrow(27)
            FormCodeDefinitions2More.UPDOWNMilestonesRow28.Value = codedmilestonesrow(28)
            FormCodeDefinitions2More.UPDOWNMilestonesRow29.Value = codedmilestonesrow(29)
            FormCodeDefinitions2More.UPDOWNMilestonesRow30.Value = codedmilestonesrow(30)
            'need to use the codedtoolbox data because this contains
            ' the mapping codes
            If 1 > 0 Then
                ' The toolbox row number also serves as an index into MPCWizMain.ComboBitmapNames,
                ' which supplies a file to load. For example, if codedtoolboxrow(3) is 5, then
                ' PICComboRow3 shows the file named at ComboBitmapNames(5). A missing file makes
                ' Image.FromFile throw, which ends this method at the Catch block.
                ReplacePreviewImage(PICComboRow1, MPCWizMain.ComboBitmapNames(codedtoolboxrow(1)))
                ReplacePreviewImage(PICComboRow2, MPCWizMain.ComboBitmapNames(codedtoolboxrow(2)))
                ReplacePreviewImage(PICComboRow3, MPCWizMain.ComboBitmapNames(codedtoolboxrow(3)))
                ReplacePreviewImage(PICComboRow4, MPCWizMain.ComboBitmapNames(codedtoolboxrow(4)))
                ReplacePreviewImage(PICComboRow5, MPCWizMain.ComboBitmapNames(codedtoolboxrow(5)))
                ReplacePreviewImage(PICComboRow6, MPCWizMain.ComboBitmapNames(codedtoolboxrow(6)))
                ReplacePreviewImage(PICComboRow7, MPCWizMain.ComboBitmapNames(codedtoolboxrow(7)))
                ReplacePreviewImage(PICComboRow8, MPCWizMain.ComboBitmapNames(codedtoolboxrow(8)))
                ReplacePreviewImage(PICComboRow9, MPCWizMain.ComboBitmapNames(codedtoolboxrow(9)))
                ReplacePreviewImage(PICComboRow10, MPCWizMain.ComboBitmapNames(codedtoolboxrow(10)))
                ReplacePreviewImage(PICComboRow11, MPCWizMain.ComboBitmapNames(codedtoolboxrow(11)))
                ReplacePreviewImage(PICComboRow12, MPCWizMain.ComboBitmapNames(codedtoolboxrow(12)))
                ReplacePreviewImage(PICComboRow13, MPCWizMain.ComboBitmapNames(codedtoolboxrow(13)))
                ReplacePreviewImage(PICComboRow14, MPCWizMain.ComboBitmapNames(codedtoolboxrow(14)))
                ReplacePreviewImage(PICComboRow15, MPCWizMain.ComboBitmapNames(codedtoolboxrow(15)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow16, MPCWizMain.ComboBitmapNames(codedtoolboxrow(16)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow17, MPCWizMain.ComboBitmapNames(codedtoolboxrow(17)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow18, MPCWizMain.ComboBitmapNames(codedtoolboxrow(18)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow19, MPCWizMain.ComboBitmapNames(codedtoolboxrow(19)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow20, MPCWizMain.ComboBitmapNames(codedtoolboxrow(20)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow21, MPCWizMain.ComboBitmapNames(codedtoolboxrow(21)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow22, MPCWizMain.ComboBitmapNames(codedtoolboxrow(22)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow23, MPCWizMain.ComboBitmapNames(codedtoolboxrow(23)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow24, MPCWizMain.ComboBitmapNames(codedtoolboxrow(24)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow25, MPCWizMain.ComboBitmapNames(codedtoolboxrow(25)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow26, MPCWizMain.ComboBitmapNames(codedtoolboxrow(26)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow27, MPCWizMain.ComboBitmapNames(codedtoolboxrow(27)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow28, MPCWizMain.ComboBitmapNames(codedtoolboxrow(28)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow29, MPCWizMain.ComboBitmapNames(codedtoolboxrow(29)))
                ReplacePreviewImage(FormCodeDefinitions2More.PICComboRow30, MPCWizMain.ComboBitmapNames(codedtoolboxrow(30)))
            End If
            ' next deal with existing code set list
            CBListOfSets.Items.Clear()
            ' Slots 1 to 49 of ListOfCodedSets are copied in slot order into the list emptied just
            ' above. Empty or Nothing slots have a Len of 0 and are skipped, so gaps between saved
            ' names collapse in the list.
            For E = 1 To 49 Step 1
                If Len(ListOfCodedSets(E)) > 0 Then
                    CBListOfSets.Items.Add(ListOfCodedSets(E))
                End If
            Next E

        Catch ex As Exception
            'add addition to error message   
            Dim MyString As String = "E1"
            ' Only a fixed code and the procedure name are handed to Logerrormessage, after which
            ' the method returns normally to its caller.
            Logerrormessage(MyString, "Setcontrolsforcodedselect2")
        End Try
    End Sub

    ' Loads the preview bitmap into the picture box and disposes the image it replaces.
    Private Sub ReplacePreviewImage(ByVal Pic As System.Windows.Forms.PictureBox, ByVal FileName As String)
        ' Keeps the previous image so it can be disposed after the new one is in place. Disposing
        ' it first would leave the PictureBox holding a disposed image while it repaints.
        Dim OldImage As Image = Pic.Image
        ' Image.FromFile keeps the file open for as long as the image lives; if it throws, the old
        ' image stays assigned and is not disposed.
        Pic.Image = Image.FromFile(FileName)
        ' Releases the replaced bitmap and its file handle; on the first load the box may have no
        ' image, hence the Nothing check.
        If OldImage IsNot Nothing Then OldImage.Dispose()
    End Sub

    '*************************************************************************
    '
    '     Procedure:    BtnSavecolorSettings_Click
    '          Build:   Complete 
    '   Parent Sub():   N/A
    ' Description:      Save settings from the combo boxes to the array
    '*************************************************************************
    Private Sub BTNSavecolorSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSavecolorSettings.Click
        'first ask for a new setname and put into currentcodesetname
        Dim MyMsg As String = "Are you sure you want to save these settings as " & CBListOfSets.Text & " ?"
        ' No caption text is supplied for the confirmation box.
        Dim Title As String = Nothing
        Dim Response As Integer
        ' With YesNo buttons, MsgBox returns MsgBoxResult.Yes (6) or MsgBoxResult.No (7), stored
        ' here as an Integer.
        Response = MsgBox(MyMsg, MsgBoxStyle.YesNo, Title)
        ' Only a No answer (7) abandons the save; Yes carries on.
        If Response = 7 Then Exit Sub
        ' The arrays must hold the on-screen values before the set is stored, otherwise
        ' FilterGetSetGet would save whatever the arrays held before the edits.
        GetValuesFromForm()
        ' The set name is whatever is shown in the list box's text area, whether picked from the
        ' list or typed in.
        Dim MyString As String = CBListOfSets.Text
        ' Mode 2 is used for saving here, while the retrieve button below calls the same routine
        ' with mode 1.
        Call FilterGetSetGet(2, MyString)
    End Sub

    '********************************************************************************************************
    '
    '   Procedure:      BTNRetrieveSettings_Click
    '       Build:      Complete
    '   Description:    Retrieve a selected weights set 
    '                   depends on  a menu item chosent in  mile cproject 
    '                   Disabled at present used to be able 
    '                   to retrieve window position but as moved to dialog 
    '                   boxes due to MDI errors this cannot be done 
    '                   as each form pops up in top left and must be dragged 
    '                   have to display the menu but use dialog box for window selection 
    '                   
    '   Called from     Menu item on miles project , this indicates  which settings to retrieve
    '
    '********************************************************************************************************
    Private Sub BTNRetrieveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNRetrieveSettings.Click
        '*** A bit verbose but still crude POSOTNAL
        '***
        Dim MyMsg As String = "Are you sure you want to discard current settings and retrieve " & CBListOfSets.Text & " ?"
        ' No caption text is supplied for the confirmation box.
        Dim Title As String = Nothing
        Dim Response As Integer
        ' Same Yes/No prompt as the save button; the result is compared with 7, MsgBoxResult.No.
        Response = MsgBox(MyMsg, MsgBoxStyle.YesNo, Title)
        ' A No answer keeps the current on-screen settings untouched.
        If Response = 7 Then Exit Sub
        ' Mode 1 loads the named set into the shared arrays; the controls do not change until the
        ' repaint on the next line.
        Call FilterGetSetGet(1, CBListOfSets.Text)
        ' Repaints every row and the set list from the newly loaded arrays. It must follow the
        ' load, or the form would still show the discarded values.
        SetControlsForCodeDefinition2()
    End Sub
    '***********************************************************************
    '
    '    Procedure::    HandleOK
    '    Build:         complete
    '    Description:   Hide current form and display the other forms 
    '                       this ok is where we will handle the get all info and it adds it to the working codes array
    '***********************************************************************
    Private Sub HandleOK()
        '*** First change the settings in the arrays
        '*** then display the forms      
        GetValuesFromForm()
        ' Runs only after GetValuesFromForm has copied the controls into the arrays, so mode 2
        ' acts on the values the user sees.
        Call CurrentCodesGetSet(2)
        ' Hide rather than Close keeps this instance and its control values alive for the next
        ' time it is shown.
        Me.Hide()
        ' Hands control to the default instance of FormWizardCodedMain once the arrays are up to
        ' date.
        FormWizardCodedMain.Show()
    End Sub
#End Region

End Class
