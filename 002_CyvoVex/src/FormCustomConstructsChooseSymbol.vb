' Edits one symbol of a custom construct: the shared index WhichCustomConstructSymbol selects a
' slot in the parallel CC* arrays. Load copies that slot's image, date field, three text lines,
' note, percent-complete flag and level into the controls, and fills the date list from
' datefieldlist and from the enterprise date fields. Finish writes the controls back through
' HANDLEOK, asks FormCustomConstructs to refresh, and returns to it. Cancel or closing only hides
' this form and shows FormCustomConstructs again, so the arrays stay unchanged. The flag
' bFrmCodedSelct2Initialized is set at the end of Load, and until then the shape up-down handler
' does nothing.
Option Strict Off
Option Explicit On

Public Class FormCustomConstructsChooseSymbol
    ''' <summary>
    ''' Closing hides this form and brings FormCustomConstructs back without writing anything to the
    ''' arrays.
    ''' </summary>
    Private Sub FormCustomConstructsChooseSymbol_FormClosed(sender As Object, e As Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Hide()
        FormCustomConstructs.Show()
    End Sub
    Private Sub FormCustomConstructsChooseSymbol_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim xformleft, xformtop As Integer
        Dim x As Integer

        ' Places the form 10 pixels right of and below FormCustomConstructs. Any exception is
        ' swallowed, so a failure just leaves the default position.
        Try
            xformleft = FormCustomConstructs.Left
            xformtop = FormCustomConstructs.Top
            Me.Left = xformleft + 10
            Me.Top = xformtop + 10
        Catch ex As Exception
        End Try

        SymbolImage.Image = System.Drawing.Bitmap.FromFile(SymbolBitmapNames(CCSymShape(WhichCustomConstructSymbol)))

        CBDateField.Text = CCDateField(WhichCustomConstructSymbol)

        ' Flags are stored as integers. Only 1 ticks a box, and any other value leaves it clear.
        If CCPercentComplete(WhichCustomConstructSymbol) = 1 Then
            CHKSetPercentComplete.Checked = True
        Else
            CHKSetPercentComplete.Checked = False
        End If
        If CCSymShowNote(WhichCustomConstructSymbol) = 1 Then
            CHKshowsymbolnote.Checked = True
        Else
            CHKshowsymbolnote.Checked = False
        End If
        ' A level of 6 means no override, matching what HANDLEOK stores when the box is clear.
        ' Changing Checked fires CKOverrideLevel_CheckedChanged, and ticking it resets the up-down
        ' to 0. That is why the stored level is applied again below.
        If CCLevel(WhichCustomConstructSymbol) = 6 Then
            CHKoverrideLevel.Checked = False
        Else
            CHKoverrideLevel.Checked = True
            Setlevellabel(CCLevel(WhichCustomConstructSymbol))
        End If
        CBcustomSymbolText1.Text = CCSymText1(WhichCustomConstructSymbol)
        CBcustomSymbolText2.Text = CCSymText2(WhichCustomConstructSymbol)
        CBcustomSymbolText3.Text = CCSymText3(WhichCustomConstructSymbol)
        CBcustomsymbolnote.Text = CCSymbolNote(WhichCustomConstructSymbol)


        ' Levels outside -3..3 clear the override box and leave the up-down alone. For example, 6
        ' clears it, while 2 sets the up-down to 2, which fires its handler and labels "Middle
        ' +2".
        x = CCLevel(WhichCustomConstructSymbol)
        If x > 3 Or x < -3 Then
            CHKoverrideLevel.Checked = False
        Else
            UpDownOverrideLevel.Value = x
        End If
        ' Labels the stored level whatever branch ran, so a stored 6 reads "Default".
        Setlevellabel(x)

        Setupdatefields()
        ' "none" goes first unless entry 0 already reads "none" in any letter case; that entry is
        ' then added by the loop instead.
        CBDateField.Items.Clear()
        If LCase(datefieldlist(0)) <> "none" Then
            CBDateField.Items.Add("none")
        End If
        ' Entries 0 through 91 are scanned, and only names longer than one character are added, so
        ' empty or single-letter slots are skipped.
        For x = 0 To 91
            If Len(datefieldlist(x)) > 1 Then
                CBDateField.Items.Add(datefieldlist(x))
            End If
        Next x
        Addenterprisedatefieldstocustomdatecontrols()
        ' Set last, so shape changes made while the controls are being filled are ignored.
        bFrmCodedSelct2Initialized = True
    End Sub
    ''' <summary>
    ''' Appends the enterprise date field names after the ordinary ones, using indices 1 through
    ''' nEnterpriseDateFields. An exception logs code "1" and stops adding, keeping names already
    ''' added.
    ''' </summary>
    Sub Addenterprisedatefieldstocustomdatecontrols()
        Dim x As Integer
        Call GetCustomEnterpriseFieldsFromRegistry()

        Try
            If nEnterpriseDateFields > 0 Then
                For x = 1 To nEnterpriseDateFields
                    Me.CBDateField.Items.Add(EnterpriseDateFieldNames(x))
                Next
            End If
        Catch ex As Exception
            Logerrormessage("1", "addenterprisedatefieldstocustomdatecontrols")
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Maps -5..5 to "Middle" plus the signed offset, with 0 as plain "Middle", and any other value
    ''' to "Default". For example, -4 gives "Middle -4" and 6 gives "Default".
    ''' </summary>
    Sub Setlevellabel(ByVal currentsymbollevel As Integer)
        Try
            Select Case currentsymbollevel
                Case Is = 0
                    LabelOverride.Text = "Middle"
                Case Is = 1
                    LabelOverride.Text = "Middle +1"
                Case Is = 2
                    LabelOverride.Text = "Middle +2"
                Case Is = 3
                    LabelOverride.Text = "Middle +3"
                Case Is = 4
                    LabelOverride.Text = "Middle +4"
                Case Is = 5
                    LabelOverride.Text = "Middle +5"
                Case Is = -1
                    LabelOverride.Text = "Middle -1"
                Case Is = -2
                    LabelOverride.Text = "Middle -2"
                Case Is = -3
                    LabelOverride.Text = "Middle -3"
                Case Is = -4
                    LabelOverride.Text = "Middle -4"
                Case Is = -5
                    LabelOverride.Text = "Middle -5"
                Case Else
                    LabelOverride.Text = "Default"
            End Select

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Ignored until Load has finished. Otherwise it shows the bitmap for the new shape number and
    ''' shows the toolbox "Usage" property as the type.
    ''' </summary>
    Private Sub Toolbox1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles UpdownCustomSymbolShape.ValueChanged
        Dim mtypecolumn, mnewtype, s As String
        Dim mtoolnumber As Integer
        Try
            If bFrmCodedSelct2Initialized = 0 Then
                Return
            End If

            mtoolnumber = Convert.ToInt32(UpdownCustomSymbolShape.Value)
            ' The old image is disposed only after the new one is assigned, so the picture box
            ' never shows a disposed image.
            Dim oldimage As System.Drawing.Image = SymbolImage.Image
            SymbolImage.Image = System.Drawing.Bitmap.FromFile(SymbolBitmapNames(mtoolnumber))
            If oldimage IsNot Nothing Then oldimage.Dispose()

            mnewtype = CCMilestonesObject.gettoolboxsymbolproperty(mtoolnumber, "Usage")

            mtypecolumn = CStr(mnewtype)
            s = "Type: " & mtypecolumn
            LabelSymbolType.Text = s
        Catch ex As Exception
            ' Any failure, such as a missing bitmap file, is logged as "E1", and the previous
            ' label text stays.
            Logerrormessage("E1", "frmCustomConstructs - Toolbox1_ValueChanged")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Ticking the override enables the up-down and starts it at 0, the middle level. Clearing it
    ''' disables the up-down and shows LabelLevel in place of LabelOverride.
    ''' </summary>
    Private Sub CKOverrideLevel_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHKoverrideLevel.CheckedChanged

        If CHKoverrideLevel.Checked = True Then
            UpDownOverrideLevel.Enabled = True
            LabelLevel.Visible = False
            UpDownOverrideLevel.Value = 0
            UpDownOverrideLevel.Enabled = True
            LabelOverride.Visible = True
        Else
            UpDownOverrideLevel.Enabled = False
            LabelOverride.Visible = False
            LabelLevel.Visible = True
            UpDownOverrideLevel.Enabled = False
            LabelOverride.Text = "Toolbox level"
        End If

    End Sub
    ''' <summary>
    ''' Keeps the override label in step with the up-down, including changes made from code during
    ''' Load.
    ''' </summary>
    Private Sub UpDownOverrideLevel_ValueChanged(sender As System.Object, e As System.EventArgs) Handles UpDownOverrideLevel.ValueChanged
        Dim x As Integer
        x = Convert.ToInt32(UpDownOverrideLevel.Value)
        Setlevellabel(x)
    End Sub
    ''' <summary>
    ''' Re-anchors the form to FormCustomConstructs each time it gets focus, using the same offset
    ''' as Load.
    ''' </summary>
    Private Sub FormCustomConstructsChooseSymbol_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        Dim xformleft, xformtop As Integer
        Try
            xformleft = FormCustomConstructs.Left
            xformtop = FormCustomConstructs.Top
            Me.Left = xformleft + 10
            Me.Top = xformtop + 10
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BTNCancel_Click(sender As Object, e As EventArgs)
        Me.Hide()
        FormCustomConstructs.Show()
    End Sub

    Private Sub BTNOK_Click(sender As Object, e As EventArgs)
        CCDateField(WhichCustomConstructSymbol) = CBDateField.Text
        CCSymText1(WhichCustomConstructSymbol) = CBcustomSymbolText1.Text
        CCSymText2(WhichCustomConstructSymbol) = CBcustomSymbolText2.Text
        CCSymText3(WhichCustomConstructSymbol) = CBcustomSymbolText3.Text
        If CHKshowsymbolnote.Checked = True Then
            CCSymShowNote(WhichCustomConstructSymbol) = 1
        Else
            CCSymShowNote(WhichCustomConstructSymbol) = 0
        End If
        CCSymShape(WhichCustomConstructSymbol) = Convert.ToInt32(UpdownCustomSymbolShape.Value)
        CCSymbolNote(WhichCustomConstructSymbol) = CBcustomsymbolnote.Text
        If CHKSetPercentComplete.Checked = True Then
            CCPercentComplete(WhichCustomConstructSymbol) = 1
        Else
            CCPercentComplete(WhichCustomConstructSymbol) = 0
        End If
        If CHKoverrideLevel.Checked = True Then
            CCLevel(WhichCustomConstructSymbol) = Convert.ToInt32(UpDownOverrideLevel.Value)
        Else
            CCLevel(WhichCustomConstructSymbol) = 6
        End If
        FormCustomConstructs.UpdateSymbolsAndBarsCustomConstruct()
        FormCustomConstructs.Show()
        Me.Hide()
    End Sub
    Private Sub BTNHelp_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TXTCancel_Click(sender As Object, e As EventArgs)
        Me.Hide()
        FormCustomConstructs.Show()
    End Sub

    ''' <summary>
    ''' Writes every control back into the slot at WhichCustomConstructSymbol. The shape comes from
    ''' the up-down, the flags become 1 or 0, and the level is the up-down value when overridden or
    ''' 6 otherwise. The parent refreshes before it is shown, so it displays the new values.
    ''' </summary>
    Private Sub HANDLEOK()
        CCDateField(WhichCustomConstructSymbol) = CBDateField.Text
        CCSymText1(WhichCustomConstructSymbol) = CBcustomSymbolText1.Text
        CCSymText2(WhichCustomConstructSymbol) = CBcustomSymbolText2.Text
        CCSymText3(WhichCustomConstructSymbol) = CBcustomSymbolText3.Text
        If CHKshowsymbolnote.Checked = True Then
            CCSymShowNote(WhichCustomConstructSymbol) = 1
        Else
            CCSymShowNote(WhichCustomConstructSymbol) = 0
        End If
        CCSymShape(WhichCustomConstructSymbol) = Convert.ToInt32(UpdownCustomSymbolShape.Value)
        CCSymbolNote(WhichCustomConstructSymbol) = CBcustomsymbolnote.Text
        If CHKSetPercentComplete.Checked = True Then
            CCPercentComplete(WhichCustomConstructSymbol) = 1
        Else
            CCPercentComplete(WhichCustomConstructSymbol) = 0
        End If
        If CHKoverrideLevel.Checked = True Then
            CCLevel(WhichCustomConstructSymbol) = Convert.ToInt32(UpDownOverrideLevel.Value)
        Else
            CCLevel(WhichCustomConstructSymbol) = 6
        End If
        FormCustomConstructs.UpdateSymbolsAndBarsCustomConstruct()
        FormCustomConstructs.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Discards the edits, because nothing is copied back to the arrays before the form is hidden.
    ''' </summary>
    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        Me.Hide()
        FormCustomConstructs.Show()
    End Sub

    ''' <summary>
    ''' Finish saves through HANDLEOK, which also switches back to FormCustomConstructs.
    ''' </summary>
    Private Sub WIZFINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        HANDLEOK()
    End Sub
End Class
