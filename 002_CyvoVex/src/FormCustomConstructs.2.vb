' Moves the settings of seven custom construct slots between the shared arrays on MPCWizMain,
' saved settings and two chooser forms. SaveCustomConstructSettings joins each per-slot array into
' one comma-separated string and saves it under its own key. Each symbol button hides this form
' and stores its slot number in MPCWizMain.WhichCustomConstructSymbol. It then calls
' SetSymbolProperties to copy that slot into the symbol chooser before showing it.
' SetConnectorProperties does the same for the bar chooser, indexed by
' MPCWizMain.WhichCustomConstructConnector, which must be set before the call.
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D

Partial Public Class FormCustomConstructs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each string starts with slot 1 and the loop appends slots 2 to 7, so every saved value holds
    ''' seven items in slot order. For example, shapes 3,1,1,1,1,1,2 are saved as "3,1,1,1,1,1,2".
    ''' Index 0 of the arrays is never written.
    ''' </summary>
    Public Sub SaveCustomConstructSettings()
        Dim whichitem As Integer
        Dim symbolstring As String
        Dim datefieldstring As String
        Dim symtext1string As String
        Dim symtext2string As String
        Dim symtext3string As String
        Dim symnotestring As String
        Dim linetypestring As String
        Dim showsymbolnotestring As String
        Dim PercentCompleteString As String
        Dim LevelString As String

        symbolstring = CStr(MPCWizMain.CCSymShape(1))
        datefieldstring = MPCWizMain.CCDateField(1)
        symtext1string = MPCWizMain.CCSymText1(1)
        symtext2string = MPCWizMain.CCSymText2(1)
        symtext3string = MPCWizMain.CCSymText3(1)
        symnotestring = MPCWizMain.CCSymbolNote(1)
        linetypestring = CStr(MPCWizMain.CCBarType(1))
        showsymbolnotestring = CStr(MPCWizMain.CCSymShowNote(1))
        PercentCompleteString = CStr(MPCWizMain.CCPercentComplete(1))
        LevelString = CStr(MPCWizMain.CCLevel(1))
        ' The field name comes from the combo box after FixedUpText. A result shorter than three
        ' characters, such as "" or "pc", falls back to "percentcomplete".
        MPCWizMain.PercentCompleteField = MPCWizFns.FixedUpText(CBPercentCompleteField.Text)
        If Len(MPCWizMain.PercentCompleteField) < 3 Then MPCWizMain.PercentCompleteField = "percentcomplete"

        ' Only the first item is replaced with "none" when empty. An empty text in slots 2 to 7
        ' stays as an empty item between commas, so slot 1 empty and slot 2 "abc" give
        ' "none,abc,...".
        If datefieldstring = "" Then datefieldstring = "none"
        If symtext1string = "" Then symtext1string = "none"
        If symtext2string = "" Then symtext2string = "none"
        If symtext3string = "" Then symtext3string = "none"
        If symnotestring = "" Then symnotestring = "none"

        ' The flags and numbers are converted with CStr, and the text fields are appended as they
        ' are. Each pass adds one comma and one item to all ten strings, which keeps their item
        ' counts equal.
        For whichitem = 2 To 7
            showsymbolnotestring = showsymbolnotestring & "," & CStr(MPCWizMain.CCSymShowNote(whichitem))
            linetypestring = linetypestring & "," & CStr(MPCWizMain.CCBarType(whichitem))
            PercentCompleteString = PercentCompleteString & "," & CStr(MPCWizMain.CCPercentComplete(whichitem))
            LevelString = LevelString & "," & CStr(MPCWizMain.CCLevel(whichitem))
            symbolstring = symbolstring & "," & CStr(MPCWizMain.CCSymShape(whichitem))
            datefieldstring = datefieldstring & "," & MPCWizMain.CCDateField(whichitem)
            symtext1string = symtext1string & "," & MPCWizMain.CCSymText1(whichitem)
            symtext2string = symtext2string & "," & MPCWizMain.CCSymText2(whichitem)
            symtext3string = symtext3string & "," & MPCWizMain.CCSymText3(whichitem)
            symnotestring = symnotestring & "," & MPCWizMain.CCSymbolNote(whichitem)
        Next

        'Save the settings
        MPCWizMain.Saveregistrysetting("PercentCompleteField", MPCWizMain.PercentCompleteField)
        ' Every key is saved with its full seven-item string, after the percent complete field
        ' name.
        MPCWizMain.Saveregistrysetting("CCSymShowNoteString", showsymbolnotestring)
        MPCWizMain.Saveregistrysetting("CCPercentCompleteString", PercentCompleteString)
        MPCWizMain.Saveregistrysetting("CCSymShapeString", symbolstring)
        MPCWizMain.Saveregistrysetting("CCDateFieldString", datefieldstring)
        MPCWizMain.Saveregistrysetting("CCSymText1String", symtext1string)
        MPCWizMain.Saveregistrysetting("CCSymText2String", symtext2string)
        MPCWizMain.Saveregistrysetting("CCSymText3String", symtext3string)
        MPCWizMain.Saveregistrysetting("CCBarTypeString", linetypestring)
        MPCWizMain.Saveregistrysetting("CCSymNoteSTring", symnotestring)
        MPCWizMain.Saveregistrysetting("CCLevelString", LevelString)

    End Sub

    ''' <summary>
    ''' SetSymbolProperties reads WhichCustomConstructSymbol, so the slot must be assigned before
    ''' that call. The chooser is filled while still hidden, then shown, and SetWindowPosSymbol runs
    ''' after Show.
    ''' </summary>
    Private Sub BTNSymbol2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSymbol2.Click
        Me.Hide()
        MPCWizMain.WhichCustomConstructSymbol = 2
        SetSymbolProperties()
        FormCustomConstructsChooseSymbol.Show()
        SetWindowPosSymbol()
    End Sub
    ''' <summary>
    ''' Same sequence as the slot 2 button, for slot 3.
    ''' </summary>
    Private Sub BTNSymbol3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSymbol3.Click
        Me.Hide()
        MPCWizMain.WhichCustomConstructSymbol = 3
        SetSymbolProperties()
        FormCustomConstructsChooseSymbol.Show()
        SetWindowPosSymbol()
    End Sub

    Private Sub BTNSymbol4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSymbol4.Click
        Me.Hide()
        MPCWizMain.WhichCustomConstructSymbol = 4
        SetSymbolProperties()
        FormCustomConstructsChooseSymbol.Show()
        SetWindowPosSymbol()
    End Sub

    ''' <summary>
    ''' Same sequence, for slot 5. Only the stored slot number differs between these handlers.
    ''' </summary>
    Private Sub BTNSymbol5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSymbol5.Click
        Me.Hide()
        MPCWizMain.WhichCustomConstructSymbol = 5
        SetSymbolProperties()
        FormCustomConstructsChooseSymbol.Show()
        SetWindowPosSymbol()
    End Sub
    Private Sub BTNSymbol6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSymbol6.Click
        Me.Hide()
        MPCWizMain.WhichCustomConstructSymbol = 6
        SetSymbolProperties()
        FormCustomConstructsChooseSymbol.Show()
        SetWindowPosSymbol()
    End Sub
    Private Sub BTNSymbol7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSymbol7.Click
        Me.Hide()
        MPCWizMain.WhichCustomConstructSymbol = 7
        SetSymbolProperties()
        FormCustomConstructsChooseSymbol.Show()
        SetWindowPosSymbol()
    End Sub

    ''' <summary>
    ''' Copies the current symbol slot into the chooser's controls. The whole body sits in a Try
    ''' with an empty Catch, so the first failure silently skips every later step. For example, a
    ''' shape value outside the up-down control's Minimum and Maximum throws, and the texts, level
    ''' and picture are then not updated.
    ''' </summary>
    Public Sub SetSymbolProperties()
        Try
            ' A stored 1 checks the box, and any other value clears it.
            If MPCWizMain.CCPercentComplete(MPCWizMain.WhichCustomConstructSymbol) = 1 Then
                FormCustomConstructsChooseSymbol.CHKSetPercentComplete.Checked = True
            Else
                FormCustomConstructsChooseSymbol.CHKSetPercentComplete.Checked = False
            End If
            FormCustomConstructsChooseSymbol.UpdownCustomSymbolShape.Value = CDec(MPCWizMain.CCSymShape(MPCWizMain.WhichCustomConstructSymbol))
            FormCustomConstructsChooseSymbol.CBDateField.Text = MPCWizMain.CCDateField(MPCWizMain.WhichCustomConstructSymbol)
            FormCustomConstructsChooseSymbol.CBcustomSymbolText1.Text = MPCWizMain.CCSymText1(MPCWizMain.WhichCustomConstructSymbol)
            FormCustomConstructsChooseSymbol.CBcustomSymbolText2.Text = MPCWizMain.CCSymText2(MPCWizMain.WhichCustomConstructSymbol)
            FormCustomConstructsChooseSymbol.CBcustomSymbolText3.Text = MPCWizMain.CCSymText3(MPCWizMain.WhichCustomConstructSymbol)
            FormCustomConstructsChooseSymbol.CBcustomsymbolnote.Text = MPCWizMain.CCSymbolNote(MPCWizMain.WhichCustomConstructSymbol)
            ' Level 6 means no override: the box is cleared, and the level up-down and label keep
            ' their earlier values. Any other level checks the box and pushes that level into the
            ' up-down and Setlevellabel.
            If MPCWizMain.CCLevel(MPCWizMain.WhichCustomConstructSymbol) = 6 Then
                FormCustomConstructsChooseSymbol.CHKoverrideLevel.Checked = False
            Else
                FormCustomConstructsChooseSymbol.CHKoverrideLevel.Checked = True
                FormCustomConstructsChooseSymbol.UpDownOverrideLevel.Value = CDec(MPCWizMain.CCLevel(MPCWizMain.WhichCustomConstructSymbol))
                FormCustomConstructsChooseSymbol.Setlevellabel(MPCWizMain.CCLevel(MPCWizMain.WhichCustomConstructSymbol))
            End If
            ' The picture is loaded last, so a missing bitmap file leaves only the picture unchanged.
            Dim oldimage As Image = FormCustomConstructsChooseSymbol.SymbolImage.Image
            FormCustomConstructsChooseSymbol.SymbolImage.Image = Image.FromFile(MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(MPCWizMain.WhichCustomConstructSymbol)))
            ' The old image is disposed only after the new one has been assigned. If FromFile
            ' throws, the old picture stays displayed and is not disposed.
            If oldimage IsNot Nothing Then oldimage.Dispose()
        Catch e As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Fills the bar chooser from the connector slot at WhichCustomConstructConnector. Like the
    ''' symbol loader, any exception ends it silently.
    ''' </summary>
    Public Sub SetConnectorProperties()
        Try
            FormCustomConstructsChooseBar.UPDOWNToolbox1.Value = CDec(MPCWizMain.CCBarType(MPCWizMain.WhichCustomConstructConnector))
            Select Case MPCWizMain.CCBarType(MPCWizMain.WhichCustomConstructConnector)
                ' A zero or negative bar type means no connector. The placeholder image and the
                ' RBNoConnector option are shown, and the stored value is reset to 0, so -1 is
                ' saved as 0 next time.
                Case Is <= 0
                    FormCustomConstructsChooseBar.BTNBar1.Image = FormCustomConstructsChooseBar.noconnector.Image
                    FormCustomConstructsChooseBar.RBNoConnector.Checked = True
                    FormCustomConstructsChooseBar.RBChooseConnector.Checked = False
                    MPCWizMain.CCBarType(MPCWizMain.WhichCustomConstructConnector) = 0
                Case Else
                    ' A positive type is used as an index into ConnectorBitmapNames to load the
                    ' button image. The two radio buttons are set the other way round from the
                    ' no-connector case.
                    FormCustomConstructsChooseBar.BTNBar1.Image = Image.FromFile(MPCWizMain.ConnectorBitmapNames(MPCWizMain.CCBarType(MPCWizMain.WhichCustomConstructConnector)))
                    FormCustomConstructsChooseBar.RBNoConnector.Checked = False
                    FormCustomConstructsChooseBar.RBChooseConnector.Checked = True
                    FormCustomConstructsChooseBar.UPDOWNToolbox1.Value = CDec(MPCWizMain.CCBarType(MPCWizMain.WhichCustomConstructConnector))
            End Select
        Catch e As Exception
        End Try
    End Sub

End Class
