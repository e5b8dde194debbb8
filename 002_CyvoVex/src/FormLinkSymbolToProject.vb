''' <summary>
''' Dialog of "linksymboldialog" (Linksymbol shows it with ShowDialog once the chart and the active
''' project are bound). It shows the settings Linksymbols2 and Linksymbols2KeyedUniqueID read for
''' the selected symbol (row "milestonesrow", symbol "milestonessymbol"), saves them under the
''' same keys, and OK then links the symbol to the active Project task through the keyed or the
''' plain routine, both of which end the run. Cancel ends the run through CleanupAndEnd.
''' </summary>
Public Class FormLinkSymbolToProject

    Private bLinkSymbolInitialized As Boolean

    Private Sub FormLinkSymbolToProject_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FNname = "FormLinkSymbolToProject_Load"
        Logthis("1", "FormLinkSymbolToProject_Load")
        bLinkSymbolInitialized = False
        Try
            MoveTheForm(Me)
        Catch ex As Exception
            Logerrormessage("E1", "FormLinkSymbolToProject_Load")
        End Try
        Try
            ' Defaults as in Linksymbols2.
            iUseKeyedUniqueID = SmartStringToInt(Getregistrysetting("iUseKeyedUniqueID", "0"), 0)
            KeyedUniqueID = Getregistrysetting("KeyedUniqueID", "")
            TaskIDField_Linking = Getregistrysetting("projectrefreshvariable", "uniqueid")
            Project_File_Nickname = Getregistrysetting("currentnickname", "none")
            iUpdateTextAndDates = Getregistrysettinginteger("iupdatetextanddates", "1")
            TaskDateField_Linking = Getregistrysetting("linktasksdatefield", "finish")
            TagSymbolTextAndNotes = Getregistrysettinginteger("TagSymbolTextAndNotes", "0")
            StartSymbolTextLine1 = Getregistrysetting("StartSymbolTextLine1", "name")
            StartSymbolTextLine2 = Getregistrysetting("StartSymbolTextLine2", "name")
            StartSymbolTextLine3 = Getregistrysetting("StartSymbolTextLine3", "name")
            StartSymbolNoteField = Getregistrysetting("StartSymbolNote", "name")

            Fillfieldlists()

            LBLSymbol.Text = "Milestones row: " & Getregistrysetting("milestonesrow", "0") &
                "   symbol: " & Getregistrysetting("milestonessymbol", "0")
            Setcombotext(CBTaskIDField, TaskIDField_Linking)
            CHKUseKeyedUniqueID.Checked = (iUseKeyedUniqueID = 1)
            TBKeyedUniqueID.Text = KeyedUniqueID
            If LCase(Project_File_Nickname) = "none" Then
                TBNickname.Text = ""
            Else
                TBNickname.Text = Project_File_Nickname
            End If
            CHKUpdateTextAndDates.Checked = (iUpdateTextAndDates = 1)
            Setcombotext(CBDateField, TaskDateField_Linking)
            CHKTagSymbolTextAndNotes.Checked = (TagSymbolTextAndNotes = 1)
            Setcombotext(CBSymbolTextLine1, StartSymbolTextLine1)
            Setcombotext(CBSymbolTextLine2, StartSymbolTextLine2)
            Setcombotext(CBSymbolTextLine3, StartSymbolTextLine3)
            Setcombotext(CBSymbolNote, StartSymbolNoteField)
        Catch ex As Exception
            Logerrormessage("E2", "FormLinkSymbolToProject_Load")
        End Try
        Enablecontrols()
        bLinkSymbolInitialized = True
    End Sub

    ''' <summary>
    ''' The text and note boxes list the task field names and the date box the date fields; each
    ''' list is filled once.
    ''' </summary>
    Private Sub Fillfieldlists()
        Dim n As Integer
        If CBSymbolTextLine1.Items.Count > 0 Then Exit Sub
        If bAllFieldsSet = False Then AddFieldNamesToAllFields()
        If Len(datefieldlist(0)) < 1 Then Setupdatefields()
        For n = 0 To UBound(fieldnamelist)
            If Len(fieldnamelist(n)) < 2 Then Exit For
            CBSymbolTextLine1.Items.Add(fieldnamelist(n))
            CBSymbolTextLine2.Items.Add(fieldnamelist(n))
            CBSymbolTextLine3.Items.Add(fieldnamelist(n))
            CBSymbolNote.Items.Add(fieldnamelist(n))
        Next n
        For n = 0 To UBound(datefieldlist)
            If Len(datefieldlist(n)) < 1 Then Exit For
            If LCase(datefieldlist(n)) <> "none" Then CBDateField.Items.Add(datefieldlist(n))
        Next n
    End Sub

    ''' <summary>
    ''' Selects the list entry that matches value ignoring case and spaces; a value not in the
    ''' list is shown as it is.
    ''' </summary>
    Private Sub Setcombotext(ByVal whichcombobox As ComboBox, ByVal value As String)
        Dim n As Integer
        For n = 0 To whichcombobox.Items.Count - 1
            If FixedUpText(CStr(whichcombobox.Items(n))) = FixedUpText(value) Then
                whichcombobox.SelectedIndex = n
                Exit Sub
            End If
        Next n
        whichcombobox.Text = value
    End Sub

    ''' <summary>
    ''' The date box applies only when the symbol date is updated, the text boxes only when text
    ''' and notes are tagged, and the keyed ID box only with keyed unique IDs.
    ''' </summary>
    Private Sub Enablecontrols()
        CBDateField.Enabled = CHKUpdateTextAndDates.Checked Or CHKTagSymbolTextAndNotes.Checked
        CBSymbolTextLine1.Enabled = CHKTagSymbolTextAndNotes.Checked
        CBSymbolTextLine2.Enabled = CHKTagSymbolTextAndNotes.Checked
        CBSymbolTextLine3.Enabled = CHKTagSymbolTextAndNotes.Checked
        CBSymbolNote.Enabled = CHKTagSymbolTextAndNotes.Checked
        TBKeyedUniqueID.Enabled = CHKUseKeyedUniqueID.Checked
        CBTaskIDField.Enabled = Not CHKUseKeyedUniqueID.Checked
    End Sub

    Private Sub Options_Changed(ByVal sender As Object, ByVal e As EventArgs) _
        Handles CHKUpdateTextAndDates.CheckedChanged, CHKTagSymbolTextAndNotes.CheckedChanged, CHKUseKeyedUniqueID.CheckedChanged
        If Not bLinkSymbolInitialized Then Exit Sub
        Enablecontrols()
    End Sub

    ''' <summary>
    ''' Reads the controls into the link globals and saves them under the keys the symbol link
    ''' reads back.
    ''' </summary>
    Private Sub Getlinkinfofromcontrols()
        FNname = "FormLinkSymbolToProject_Getlinkinfofromcontrols"
        iUseKeyedUniqueID = IIf(CHKUseKeyedUniqueID.Checked, 1, 0)
        KeyedUniqueID = Trim(TBKeyedUniqueID.Text)
        Project_File_Nickname = Trim(TBNickname.Text)
        If Project_File_Nickname = "" Then Project_File_Nickname = "none"
        iUpdateTextAndDates = IIf(CHKUpdateTextAndDates.Checked, 1, 0)
        TaskDateField_Linking = FixedUpText(CBDateField.Text)
        TagSymbolTextAndNotes = IIf(CHKTagSymbolTextAndNotes.Checked, 1, 0)
        StartSymbolTextLine1 = CBSymbolTextLine1.Text
        StartSymbolTextLine2 = CBSymbolTextLine2.Text
        StartSymbolTextLine3 = CBSymbolTextLine3.Text
        StartSymbolNoteField = CBSymbolNote.Text

        Saveregistrysetting("iUseKeyedUniqueID", CStr(iUseKeyedUniqueID))
        Saveregistrysetting("KeyedUniqueID", KeyedUniqueID)
        Saveregistrysetting("currentnickname", Project_File_Nickname)
        ' Also writes "TaskIDField_Linking" and "linktasksidfield".
        Setcommonuniqueid(CBTaskIDField.Text)
        Saveregistrysetting("iupdatetextanddates", CStr(iUpdateTextAndDates))
        Saveregistrysetting("linktasksdatefield", TaskDateField_Linking)
        Saveregistrysetting("TagSymbolTextAndNotes", CStr(TagSymbolTextAndNotes))
        Saveregistrysetting("StartSymbolTextLine1", StartSymbolTextLine1)
        Saveregistrysetting("StartSymbolTextLine2", StartSymbolTextLine2)
        Saveregistrysetting("StartSymbolTextLine3", StartSymbolTextLine3)
        Saveregistrysetting("StartSymbolNote", StartSymbolNoteField)
    End Sub

    ''' <summary>
    ''' The dialog's own keyed choice picks the routine, as the direct path does with the stored
    ''' iUseKeyedUniqueID. Both routines end the run.
    ''' </summary>
    Private Sub HandleOK()
        If CHKUseKeyedUniqueID.Checked And Len(Trim(TBKeyedUniqueID.Text)) < 1 Then
            MsgBox("Please enter the keyed unique ID to tag the symbol with.")
            Exit Sub
        End If
        Try
            Getlinkinfofromcontrols()
        Catch ex As Exception
            Logerrormessage("E1", "FormLinkSymbolToProject_OK")
        End Try
        Me.Hide()
        If iUseKeyedUniqueID = 1 Then
            Linksymbols2KeyedUniqueID()
        Else
            Linksymbols2()
        End If
    End Sub

    Private Sub HandleCancel()
        Me.Hide()
        CleanupAndEnd()
    End Sub

    Private Sub HandleHelp()
        HelpTopicName = "Microsoft_Project_Refresh_-_Refresh_a_Milestones_schedule.htm"
        Showthehelp(Me)
    End Sub

    Private Sub WIZOKBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZOKBUTTON.Click
        HandleOK()
    End Sub

    Private Sub WIZCANCELBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub

    Private Sub WIZHELPBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZHELPBUTTON.Click
        HandleHelp()
    End Sub

End Class
