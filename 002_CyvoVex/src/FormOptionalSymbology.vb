''' <summary>
''' "Customize" of FormWizardChooseSymbology for custom symbology 2: up to eight optional symbols,
''' each placed at the date of a task field (CBGanttOptionalSymbolsField1-8) with the text of a
''' task field (CBganttoptionalSymbolText1-8), the status date field, and whether the optional
''' symbols are shown with the normal symbology or alone. OK saves them under the keys
''' FormWizardChooseSymbology reads back when it loads; Cancel keeps the saved ones.
''' </summary>
Public Class FormOptionalSymbology

    ''' <summary>
    ''' Setfields numbers of the eight text boxes (see MPCWizMain.Setfields).
    ''' </summary>
    Private ReadOnly textboxnumbers() As Integer = {16, 17, 18, 19, 20, 21, 24, 25}

    Private Sub FormOptionalSymbology_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FNname = "FormOptionalSymbology_Load"
        Logthis("1", "FormOptionalSymbology_Load")
        bOptionalSymbologyInitialized = False
        Try
            MoveTheForm(Me)
        Catch ex As Exception
            Logerrormessage("E1", "FormOptionalSymbology_Load")
        End Try
        Try
            FillFieldLists()
            SetControlsFromSettings()
        Catch ex As Exception
            Logerrormessage("E2", "FormOptionalSymbology_Load")
        End Try
        bOptionalSymbologyInitialized = True
    End Sub

    ''' <summary>
    ''' FormWizardChooseSymbology reads the saved optional symbols each time it loads, so the boxes
    ''' show them again whenever this page appears.
    ''' </summary>
    Private Sub FormOptionalSymbology_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And bOptionalSymbologyInitialized Then SetControlsFromSettings()
    End Sub

    Private Function FieldBox(ByVal n As Integer) As ComboBox
        Return CType(Me.Controls("CBGanttOptionalSymbolsField" & CStr(n)), ComboBox)
    End Function

    Private Function TextBoxOf(ByVal n As Integer) As ComboBox
        Return CType(Me.Controls("CBganttoptionalSymbolText" & CStr(n)), ComboBox)
    End Function

    ''' <summary>
    ''' Date boxes take the date field list, as SetDateFields fills them; text boxes take the field
    ''' list through Setfields. A box is filled once.
    ''' </summary>
    Private Sub FillFieldLists()
        Dim n, i As Integer
        Dim box As ComboBox
        Dim boxnumber As Integer

        FNname = "FormOptionalSymbology_FillFieldLists"
        ' The field names are made on first use, as on the other pages with field lists.
        If bIsFileXML = False And bAllFieldsSet = False Then AddFieldNamesToAllFields()
        For n = 1 To 9
            If n <= 8 Then
                box = FieldBox(n)
            Else
                box = CBGanttDateStatusField
            End If
            If box.Items.Count = 0 Then
                box.Items.Add("none")
                For i = 0 To UBound(datefieldlist)
                    If Len(datefieldlist(i)) > 1 AndAlso Not box.Items.Contains(datefieldlist(i)) Then box.Items.Add(datefieldlist(i))
                Next
            End If
        Next
        For n = 1 To 8
            If TextBoxOf(n).Items.Count = 0 Then
                boxnumber = textboxnumbers(n - 1)
                bFieldsAlreadySet(boxnumber) = False
                Setfields(boxnumber)
                If Not TextBoxOf(n).Items.Contains("none") Then TextBoxOf(n).Items.Insert(0, "none")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Selects the item whose normalised text (FixedUpText) is key; an empty key means none. A
    ''' saved field that is not listed is added, so it is not lost.
    ''' </summary>
    Private Sub SelectByKey(ByVal box As ComboBox, ByVal key As String)
        Dim i As Integer
        key = FixedUpText(Trim(key & ""))
        If Len(key) = 0 Then key = "none"
        For i = 0 To box.Items.Count - 1
            If FixedUpText(CStr(box.Items(i))) = key Then
                box.SelectedIndex = i
                Exit Sub
            End If
        Next
        box.SelectedIndex = box.Items.Add(GetFullUpperCaseText((key), key))
    End Sub

    Private Function KeyOf(ByVal box As ComboBox) As String
        Dim shown As String = Trim(box.Text & "")
        If Len(shown) = 0 Then Return "none"
        Return FixedUpText(shown)
    End Function

    ''' <summary>
    ''' Reads the keys FormWizardChooseSymbology reads ("GanttOptionalSymbolsField" &amp; n,
    ''' "ganttoptionalSymbolText1" &amp; n, "ganttoptionalsymbolsdatestatusfield", "optionalsymbology")
    ''' into the globals and shows them. optionalsymbology 3 shows these symbols only; 2 (or
    ''' nothing saved) shows them with the normal symbology.
    ''' </summary>
    Private Sub SetControlsFromSettings()
        Dim n As Integer

        FNname = "FormOptionalSymbology_SetControlsFromSettings"
        Try
            For n = 1 To 8
                ganttoptionalsymbolsField(n) = Getregistrysetting("GanttOptionalSymbolsField" & n, "none")
                ganttoptionalSymbolText(n) = Getregistrysetting("ganttoptionalSymbolText1" & n, "none")
                SelectByKey(FieldBox(n), ganttoptionalsymbolsField(n))
                SelectByKey(TextBoxOf(n), ganttoptionalSymbolText(n))
            Next
            ganttoptionalsymbolsdatestatusfield = Getregistrysetting("ganttoptionalsymbolsdatestatusfield", "none")
            SelectByKey(CBGanttDateStatusField, ganttoptionalsymbolsdatestatusfield)
            iOptionalSymbology = Getregistrysettinginteger("optionalsymbology", "0")
            If iOptionalSymbology = 3 Then
                RBShowThisSymbologyOnly.Checked = True
            Else
                RBShowOptionAndNormal.Checked = True
            End If
        Catch ex As Exception
            Logerrormessage("E1", "FormOptionalSymbology_SetControlsFromSettings")
        End Try
    End Sub

    Private Sub HandleOK()
        Dim n As Integer

        FNname = "FormOptionalSymbology_HandleOK"
        Try
            For n = 1 To 8
                ganttoptionalsymbolsField(n) = KeyOf(FieldBox(n))
                Saveregistrysetting("GanttOptionalSymbolsField" & n, ganttoptionalsymbolsField(n))
                ganttoptionalSymbolText(n) = KeyOf(TextBoxOf(n))
                Saveregistrysetting("ganttoptionalSymbolText1" & n, ganttoptionalSymbolText(n))
            Next
            ganttoptionalsymbolsdatestatusfield = KeyOf(CBGanttDateStatusField)
            Saveregistrysetting("ganttoptionalsymbolsdatestatusfield", ganttoptionalsymbolsdatestatusfield)
            If RBShowThisSymbologyOnly.Checked Then
                iOptionalSymbology = 3
            Else
                iOptionalSymbology = 2
            End If
            Saveregistrysetting("optionalsymbology", CStr(iOptionalSymbology))
        Catch ex As Exception
            Logerrormessage("E1", "FormOptionalSymbology_HandleOK")
        End Try
        bNeedtoShowPreview = True
        Shownewform(FormWizardChooseSymbology, Me)
        Refreshpictures()
    End Sub

    ''' <summary>
    ''' Nothing is saved; the boxes go back to the saved choices for the next visit.
    ''' </summary>
    Private Sub HandleCancel()
        SetControlsFromSettings()
        Shownewform(FormWizardChooseSymbology, Me)
    End Sub

    Private Sub WIZOKBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZOKBUTTON.Click
        HandleOK()
    End Sub

    Private Sub WIZCANCELBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub

    Private Sub WIZHELPBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZHELPBUTTON.Click
        HelpTopicName = "Microsoft_Project_Import_-_Choose_symbology.htm"
        Showthehelp(Me)
    End Sub

    ''' <summary>
    ''' Closing the window counts as Cancel; the page is kept for the next Customize.
    ''' </summary>
    Private Sub FormOptionalSymbology_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            HandleCancel()
        End If
    End Sub
End Class
