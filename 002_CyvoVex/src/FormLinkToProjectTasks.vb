''' <summary>
''' Dialog of "linktaskrowdialog" (Linktaskrow shows it with ShowDialog). It shows the link
''' settings that Getlinkinfofromregistry and Linktaskrow3 read, saves them under the same keys,
''' and OK then links the selected Project tasks through Getlinkinfofromregistry and Linktaskrow2,
''' which end the run. Cancel ends the run through CleanupAndEnd. "Customize" opens
''' FormCustomConstructs, which shows this dialog again when it closes.
''' </summary>
Public Class FormLinkToProjectTasks

    Private bLinkTasksInitialized As Boolean

    Private Sub FormLinkToProjectTasks_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FNname = "FormLinkToProjectTasks_Load"
        Logthis("1", "FormLinkToProjectTasks_Load")
        bLinkTasksInitialized = False
        Try
            MoveTheForm(Me)
        Catch ex As Exception
            Logerrormessage("E1", "FormLinkToProjectTasks_Load")
        End Try
        Try
            ' The same reads the direct "linktaskrow" path makes, so the dialog opens on the
            ' values that path would use.
            Getlinkinfofromregistry()
            iTagTaskRows = Getregistrysettinginteger("itagtaskrows", CStr(iTagTaskRows))
            iOutlineTasks = Getregistrysettinginteger("ioutlinetasks", "1")
            TaskDateField_Linking = Getregistrysetting("linktasksdatefield", "finish")
            KeyedUniqueID = Getregistrysetting("KeyedUniqueID", "")

            Fillfieldlists()

            LBLMilestonesRow.Text = "Milestones row: " & Getregistrysetting("milestonesrow", "0")
            RBInsertNewTasks.Checked = (iInsertNewTasks = 1)
            RBLinkToSelectedRow.Checked = (iInsertNewTasks <> 1)
            CHKTagTaskRows.Checked = (iTagTaskRows = 1)
            CHKOutlineTasks.Checked = (iOutlineTasks = 1)

            Setcombotext(CBTaskIDField, TaskIDField_Linking)
            CHKUseKeyedUniqueID.Checked = (iUseKeyedUniqueID = 1)
            TBKeyedUniqueID.Text = KeyedUniqueID
            If LCase(Project_File_Nickname) = "none" Then
                TBNickname.Text = ""
            Else
                TBNickname.Text = Project_File_Nickname
            End If

            CHKAddSymbology.Checked = (iAddSymbology = 1)
            RBStandardSymbology.Checked = (UseStandardSymbology = 1)
            RBCustomSymbology.Checked = (UseStandardSymbology <> 1)
            UPDOWNSymbologyType.Value = Math.Max(UPDOWNSymbologyType.Minimum, Math.Min(UPDOWNSymbologyType.Maximum, symbologytypeindex))
            UPDOWNToolboxRow.Value = Math.Max(UPDOWNToolboxRow.Minimum, Math.Min(UPDOWNToolboxRow.Maximum, Toolbox_Row))
            CHKOptimizeSymbology.Checked = (iOptimizeSymbology = 1)
            Setcombotext(CBStatusField, statusdatefield)
            Setcombotext(CBDateField, TaskDateField_Linking)
            CHKIgnoreTimes.Checked = (IgnoreTimes = 1)

            Setcombotext(CBStartSymbolTextLine1, StartSymbolTextLine1)
            Setcombotext(CBStartSymbolTextLine2, StartSymbolTextLine2)
            Setcombotext(CBStartSymbolTextLine3, StartSymbolTextLine3)
            Setcombotext(CBStartSymbolNote, StartSymbolNoteField)
            Setcombotext(CBFinishSymbolTextLine1, FinishSymbolTextLine1)
            Setcombotext(CBFinishSymbolTextLine2, FinishSymbolTextLine2)
            Setcombotext(CBFinishSymbolTextLine3, FinishSymbolTextLine3)
            Setcombotext(CBFinishSymbolNote, FinishSymbolNoteField)
            CHKTagSymbolTextAndNotes.Checked = (TagSymbolTextAndNotes = 1)
        Catch ex As Exception
            Logerrormessage("E2", "FormLinkToProjectTasks_Load")
        End Try
        Enablecontrols()
        bLinkTasksInitialized = True
    End Sub

    ''' <summary>
    ''' Text and note boxes list the task field names, the date and status boxes the date fields,
    ''' as the wizard pages do. Each list is filled once.
    ''' </summary>
    Private Sub Fillfieldlists()
        Dim n As Integer
        If CBStartSymbolTextLine1.Items.Count > 0 Then Exit Sub
        If bAllFieldsSet = False Then AddFieldNamesToAllFields()
        If Len(datefieldlist(0)) < 1 Then Setupdatefields()
        For n = 0 To UBound(fieldnamelist)
            If Len(fieldnamelist(n)) < 2 Then Exit For
            CBStartSymbolTextLine1.Items.Add(fieldnamelist(n))
            CBStartSymbolTextLine2.Items.Add(fieldnamelist(n))
            CBStartSymbolTextLine3.Items.Add(fieldnamelist(n))
            CBStartSymbolNote.Items.Add(fieldnamelist(n))
            CBFinishSymbolTextLine1.Items.Add(fieldnamelist(n))
            CBFinishSymbolTextLine2.Items.Add(fieldnamelist(n))
            CBFinishSymbolTextLine3.Items.Add(fieldnamelist(n))
            CBFinishSymbolNote.Items.Add(fieldnamelist(n))
        Next n
        For n = 0 To UBound(datefieldlist)
            If Len(datefieldlist(n)) < 1 Then Exit For
            If LCase(datefieldlist(n)) <> "none" Then
                CBDateField.Items.Add(datefieldlist(n))
                CBStatusField.Items.Add(datefieldlist(n))
            End If
        Next n
    End Sub

    ''' <summary>
    ''' Selects the list entry that matches value ignoring case and spaces (e.g. "finish" selects
    ''' "Finish"); a value not in the list is shown as it is.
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
    ''' Symbol options apply only when symbols are added; the symbology type and toolbox row only
    ''' to standard symbology, and Customize only to custom symbology. The keyed ID box is used
    ''' only with keyed unique IDs.
    ''' </summary>
    Private Sub Enablecontrols()
        Dim bSymbols As Boolean = CHKAddSymbology.Checked
        RBStandardSymbology.Enabled = bSymbols
        RBCustomSymbology.Enabled = bSymbols
        UPDOWNSymbologyType.Enabled = bSymbols And RBStandardSymbology.Checked
        UPDOWNToolboxRow.Enabled = bSymbols And RBStandardSymbology.Checked
        CHKOptimizeSymbology.Enabled = bSymbols And RBStandardSymbology.Checked
        BTNCustomize.Enabled = bSymbols And RBCustomSymbology.Checked
        CBStatusField.Enabled = bSymbols
        TBKeyedUniqueID.Enabled = CHKUseKeyedUniqueID.Checked
        CBTaskIDField.Enabled = Not CHKUseKeyedUniqueID.Checked
    End Sub

    Private Sub Options_Changed(ByVal sender As Object, ByVal e As EventArgs) _
        Handles CHKAddSymbology.CheckedChanged, RBStandardSymbology.CheckedChanged, RBCustomSymbology.CheckedChanged,
                CHKUseKeyedUniqueID.CheckedChanged
        If Not bLinkTasksInitialized Then Exit Sub
        Enablecontrols()
    End Sub

    ''' <summary>
    ''' Reads the controls into the link globals and saves them under the keys the link reads
    ''' back. The row-tag flag is saved under both "TagTaskRows" (Getlinkinfofromregistry) and
    ''' "itagtaskrows" (Linktaskrow3).
    ''' </summary>
    Private Sub Getlinkinfofromcontrols()
        FNname = "FormLinkToProjectTasks_Getlinkinfofromcontrols"
        iInsertNewTasks = IIf(RBInsertNewTasks.Checked, 1, 0)
        iTagTaskRows = IIf(CHKTagTaskRows.Checked, 1, 0)
        iOutlineTasks = IIf(CHKOutlineTasks.Checked, 1, 0)
        iUseKeyedUniqueID = IIf(CHKUseKeyedUniqueID.Checked, 1, 0)
        KeyedUniqueID = Trim(TBKeyedUniqueID.Text)
        Project_File_Nickname = Trim(TBNickname.Text)
        If Project_File_Nickname = "" Then Project_File_Nickname = "none"
        iAddSymbology = IIf(CHKAddSymbology.Checked, 1, 0)
        UseStandardSymbology = IIf(RBStandardSymbology.Checked, 1, 0)
        symbologytypeindex = Convert.ToInt32(UPDOWNSymbologyType.Value)
        Toolbox_Row = Convert.ToInt32(UPDOWNToolboxRow.Value)
        iOptimizeSymbology = IIf(CHKOptimizeSymbology.Checked, 1, 0)
        statusdatefield = FixedUpText(CBStatusField.Text)
        TaskDateField_Linking = FixedUpText(CBDateField.Text)
        IgnoreTimes = IIf(CHKIgnoreTimes.Checked, 1, 0)
        StartSymbolTextLine1 = CBStartSymbolTextLine1.Text
        StartSymbolTextLine2 = CBStartSymbolTextLine2.Text
        StartSymbolTextLine3 = CBStartSymbolTextLine3.Text
        StartSymbolNoteField = CBStartSymbolNote.Text
        FinishSymbolTextLine1 = CBFinishSymbolTextLine1.Text
        FinishSymbolTextLine2 = CBFinishSymbolTextLine2.Text
        FinishSymbolTextLine3 = CBFinishSymbolTextLine3.Text
        FinishSymbolNoteField = CBFinishSymbolNote.Text
        TagSymbolTextAndNotes = IIf(CHKTagSymbolTextAndNotes.Checked, 1, 0)

        Saveregistrysetting("iInsertNewTasks", CStr(iInsertNewTasks))
        Saveregistrysetting("TagTaskRows", CStr(iTagTaskRows))
        Saveregistrysetting("itagtaskrows", CStr(iTagTaskRows))
        Saveregistrysetting("ioutlinetasks", CStr(iOutlineTasks))
        Saveregistrysetting("iUseKeyedUniqueID", CStr(iUseKeyedUniqueID))
        Saveregistrysetting("KeyedUniqueID", KeyedUniqueID)
        Saveregistrysetting("currentnickname", Project_File_Nickname)
        ' Also writes "TaskIDField_Linking" and "linktasksidfield".
        Setcommonuniqueid(CBTaskIDField.Text)
        Saveregistrysetting("iAddSymbology", CStr(iAddSymbology))
        Saveregistrysetting("UseStandardSymbology", CStr(UseStandardSymbology))
        Saveregistrysetting("symbologytypeindex", CStr(symbologytypeindex))
        Saveregistrysetting("Toolbox_Row", CStr(Toolbox_Row))
        Saveregistrysetting("iOptimizeSymbology", CStr(iOptimizeSymbology))
        Saveregistrysetting("statusdatefield", statusdatefield)
        Saveregistrysetting("linktasksdatefield", TaskDateField_Linking)
        Saveregistrysetting("ignoretimes", CStr(IgnoreTimes))
        Saveregistrysetting("StartSymbolTextLine1", StartSymbolTextLine1)
        Saveregistrysetting("StartSymbolTextLine2", StartSymbolTextLine2)
        Saveregistrysetting("StartSymbolTextLine3", StartSymbolTextLine3)
        Saveregistrysetting("StartSymbolNote", StartSymbolNoteField)
        Saveregistrysetting("FinishSymbolTextLine1", FinishSymbolTextLine1)
        Saveregistrysetting("FinishSymbolTextLine2", FinishSymbolTextLine2)
        Saveregistrysetting("FinishSymbolTextLine3", FinishSymbolTextLine3)
        Saveregistrysetting("FinishSymbolNote", FinishSymbolNoteField)
        Saveregistrysetting("TagSymbolTextAndNotes", CStr(TagSymbolTextAndNotes))
    End Sub

    ''' <summary>
    ''' A keyed link needs the ID it tags the rows with. The settings are saved, then read back
    ''' by Getlinkinfofromregistry exactly as the direct path reads them, and Linktaskrow2 links
    ''' the tasks and ends the run.
    ''' </summary>
    Private Sub HandleOK()
        If CHKUseKeyedUniqueID.Checked And Len(Trim(TBKeyedUniqueID.Text)) < 1 Then
            MsgBox("Please enter the keyed unique ID to tag the rows with.")
            Exit Sub
        End If
        Try
            Getlinkinfofromcontrols()
        Catch ex As Exception
            Logerrormessage("E1", "FormLinkToProjectTasks_OK")
        End Try
        Me.Hide()
        Logthis("linktaskrowdialog getlinkinfofromregistry", "FormLinkToProjectTasks")
        Getlinkinfofromregistry()
        Linktaskrow2()
    End Sub

    Private Sub HandleCancel()
        Me.Hide()
        CleanupAndEnd()
    End Sub

    Private Sub HandleHelp()
        HelpTopicName = "Microsoft_Project_Refresh_-_Refresh_a_Milestones_schedule.htm"
        Showthehelp(Me)
    End Sub

    ''' <summary>
    ''' The choices are saved first, so FormCustomConstructs and this dialog, when shown again,
    ''' start from them.
    ''' </summary>
    Private Sub BTNCustomize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTNCustomize.Click
        Getlinkinfofromcontrols()
        Me.Hide()
        FormCustomConstructs.Show()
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
