''' <summary>
''' Edits thirty numbered code definitions, each with a code string, a title string and a colour,
''' held in the shared arrays codedcode, codedtitle and codedcolor at indexes 1 to 30. Slots 1 to 15
''' live on this form and slots 16 to 30 on the FormCodeDefinitions3More default instance, so every
''' copy between arrays and controls touches both screens. Load fills the arrays through
''' CurrentCodesGetSet(1) and then the controls. OK copies the controls back into the arrays, writes
''' the registry and calls CurrentCodesGetSet(2), while Cancel refills the controls from the arrays.
''' Named sets listed in ListOfCodedSets are saved, retrieved or deleted through FilterGetSetGet and
''' Deletefilter, and each colour button keeps its edited colour in BackColor until OK or a save
''' reads it.
''' </summary>
Public Class FormCodeDefinitions3
    ''' <summary>
    ''' Every BTNColor handler on this form follows this pattern. The one ColorDialog1 is shared by
    ''' all slots, and it opens on the colour last picked in it rather than on this button's colour.
    ''' If the user cancels the dialog, the button keeps its colour. The choice reaches codedcolor
    ''' only when GetCodeDefinitions3FromControls reads BackColor.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor1.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor1.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as BTNColor1, for slot 2.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor2.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor2.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor3.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor3.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor4.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor4.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor5.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor5.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Copies all thirty slots from the controls of both screens into codedcolor, codedcode and
    ''' codedtitle, trims the text, and then writes everything through
    ''' SaveAllCodeSettingsToRegistry. HandleOK and the save-set button depend on this method to
    ''' move the edits out of the controls.
    ''' </summary>
    Private Sub GetCodeDefinitions3FromControls()

        Try
            ' This flag is set before any copy that could throw, so it stays True even when a
            ' later line fails and the outer Catch runs.
            bNeedtoShowPreview = True
            ' ToArgb packs alpha, red, green and blue into one Integer. For example, opaque red
            ' gives &HFFFF0000, which is -65536. SetcontrolsforCodedDefinition3 reverses this with
            ' Color.FromArgb, so the alpha value survives the round trip.
            codedcolor(1) = BTNColor1.BackColor.ToArgb
            codedcolor(2) = BTNColor2.BackColor.ToArgb
            codedcolor(3) = BTNColor3.BackColor.ToArgb
            codedcolor(4) = BTNColor4.BackColor.ToArgb
            codedcolor(5) = BTNColor5.BackColor.ToArgb
            codedcolor(6) = BTNColor6.BackColor.ToArgb
            codedcolor(7) = BTNColor7.BackColor.ToArgb
            codedcolor(8) = BTNColor8.BackColor.ToArgb
            codedcolor(9) = BTNColor9.BackColor.ToArgb
            codedcolor(10) = BTNColor10.BackColor.ToArgb
            codedcolor(11) = BTNColor11.BackColor.ToArgb
            codedcolor(12) = BTNColor12.BackColor.ToArgb
            codedcolor(13) = BTNColor13.BackColor.ToArgb
            codedcolor(14) = BTNColor14.BackColor.ToArgb
            codedcolor(15) = BTNColor15.BackColor.ToArgb
            ' Slots 16 to 30 are read through the VB default instance of FormCodeDefinitions3More.
            ' That screen's controls hold what SetcontrolsforCodedDefinition3 put there at Load,
            ' plus any edits, even if the screen was never shown.
            codedcolor(16) = FormCodeDefinitions3More.BTNColor16.BackColor.ToArgb
            codedcolor(17) = FormCodeDefinitions3More.BTNColor17.BackColor.ToArgb
            codedcolor(18) = FormCodeDefinitions3More.BTNColor18.BackColor.ToArgb
            codedcolor(19) = FormCodeDefinitions3More.BTNColor19.BackColor.ToArgb
            codedcolor(20) = FormCodeDefinitions3More.BTNColor20.BackColor.ToArgb
            codedcolor(21) = FormCodeDefinitions3More.BTNColor21.BackColor.ToArgb
            codedcolor(22) = FormCodeDefinitions3More.BTNColor22.BackColor.ToArgb
            codedcolor(23) = FormCodeDefinitions3More.BTNColor23.BackColor.ToArgb
            codedcolor(24) = FormCodeDefinitions3More.BTNColor24.BackColor.ToArgb
            codedcolor(25) = FormCodeDefinitions3More.BTNColor25.BackColor.ToArgb
            codedcolor(26) = FormCodeDefinitions3More.BTNColor26.BackColor.ToArgb
            codedcolor(27) = FormCodeDefinitions3More.BTNColor27.BackColor.ToArgb
            codedcolor(28) = FormCodeDefinitions3More.BTNColor28.BackColor.ToArgb
            codedcolor(29) = FormCodeDefinitions3More.BTNColor29.BackColor.ToArgb
            codedcolor(30) = FormCodeDefinitions3More.BTNColor30.BackColor.ToArgb
            Dim csettoEdit As Integer = BTNColor1.BackColor.ToArgb
            Dim colorTheclicked As New Color
            colorTheclicked = Color.FromArgb(csettoEdit)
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
            codedcode(16) = FormCodeDefinitions3More.TBcodedcode16.Text
            codedcode(17) = FormCodeDefinitions3More.TBcodedcode17.Text
            codedcode(18) = FormCodeDefinitions3More.TBcodedcode18.Text
            codedcode(19) = FormCodeDefinitions3More.TBcodedcode19.Text
            codedcode(20) = FormCodeDefinitions3More.TBcodedcode20.Text
            codedcode(21) = FormCodeDefinitions3More.TBcodedcode21.Text
            codedcode(22) = FormCodeDefinitions3More.TBcodedcode22.Text
            codedcode(23) = FormCodeDefinitions3More.TBcodedcode23.Text
            codedcode(24) = FormCodeDefinitions3More.TBcodedcode24.Text
            codedcode(25) = FormCodeDefinitions3More.TBcodedcode25.Text
            codedcode(26) = FormCodeDefinitions3More.TBcodedcode26.Text
            codedcode(27) = FormCodeDefinitions3More.TBcodedcode27.Text
            codedcode(28) = FormCodeDefinitions3More.TBcodedcode28.Text
            codedcode(29) = FormCodeDefinitions3More.TBcodedcode29.Text
            codedcode(30) = FormCodeDefinitions3More.TBcodedcode30.Text
            codedtitle(1) = TBcodedtitle1.Text
            codedtitle(2) = TBcodedtitle2.Text
            codedtitle(3) = TBcodedtitle3.Text
            codedtitle(4) = TBcodedtitle4.Text
            codedtitle(5) = TBcodedtitle5.Text
            codedtitle(6) = TBcodedtitle6.Text
            codedtitle(7) = TBcodedtitle7.Text
            codedtitle(8) = TBcodedtitle8.Text
            codedtitle(9) = TBcodedtitle9.Text
            codedtitle(10) = TBcodedtitle10.Text
            codedtitle(11) = TBcodedtitle11.Text
            codedtitle(12) = TBcodedtitle12.Text
            codedtitle(13) = TBcodedtitle13.Text
            codedtitle(14) = TBcodedtitle14.Text
            codedtitle(15) = TBcodedtitle15.Text
            codedtitle(16) = FormCodeDefinitions3More.TBcodedtitle16.Text
            codedtitle(17) = FormCodeDefinitions3More.TBcodedtitle17.Text
            codedtitle(18) = FormCodeDefinitions3More.TBcodedtitle18.Text
            codedtitle(19) = FormCodeDefinitions3More.TBcodedtitle19.Text
            codedtitle(20) = FormCodeDefinitions3More.TBcodedtitle20.Text
            codedtitle(21) = FormCodeDefinitions3More.TBcodedtitle21.Text
            codedtitle(22) = FormCodeDefinitions3More.TBcodedtitle22.Text
            codedtitle(23) = FormCodeDefinitions3More.TBcodedtitle23.Text
            codedtitle(24) = FormCodeDefinitions3More.TBcodedtitle24.Text
            codedtitle(25) = FormCodeDefinitions3More.TBcodedtitle25.Text
            codedtitle(26) = FormCodeDefinitions3More.TBcodedtitle26.Text
            codedtitle(27) = FormCodeDefinitions3More.TBcodedtitle27.Text
            codedtitle(28) = FormCodeDefinitions3More.TBcodedtitle28.Text
            codedtitle(29) = FormCodeDefinitions3More.TBcodedtitle29.Text
            codedtitle(30) = FormCodeDefinitions3More.TBcodedtitle30.Text
            ' Trimming turns "  A1 " into "A1", and VB Trim returns "" for a Nothing entry. This
            ' inner Catch swallows any failure, so the registry save below still runs.
            Try
                For icodesequence = 1 To 30
                    codedtitle(icodesequence) = Trim(codedtitle(icodesequence))
                    codedcode(icodesequence) = Trim(codedcode(icodesequence))
                Next
            Catch ex As Exception
            End Try
            ' The registry is written only after all ninety values are copied. If any copy line
            ' throws, the outer Catch logs E1 and no save happens, but the arrays may already be
            ' partly updated.
            SaveAllCodeSettingsToRegistry()
        Catch ex As Exception
            Logerrormessage("E1", "savesettingsforcodedoptions")
        End Try
    End Sub

    ''' <summary>
    ''' Commits the edits. The controls go into the arrays and the registry first, then
    ''' CurrentCodesGetSet(2) runs on the updated arrays, and then control passes back to
    ''' FormWizardCodedMain.
    ''' </summary>
    Private Sub HandleOK()
        FNname = "frmCsodedOptions_OK"
        GetCodeDefinitions3FromControls()
        ' This must follow GetCodeDefinitions3FromControls. Otherwise it would act on the values
        ' the arrays held before the edits. It is the counterpart of CurrentCodesGetSet(1) in
        ' Load.
        CurrentCodesGetSet(2)
        ' Hide is used, not Close. Closing would raise FormClosed, whose handlers here run
        ' CleanupAndEnd and HandleCancel. Hiding keeps this instance and its controls for the next
        ' Show.
        Me.Hide()
        FormWizardCodedMain.Show()
    End Sub

    ''' <summary>
    ''' The order matters here. The saved-set names and the current codes must be in their arrays
    ''' before SetcontrolsforCodedDefinition3 copies them into the combo box and the fields. The
    ''' initialised flag is set last.
    ''' </summary>
    Private Sub FormCodedOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ColorDialog keeps at most 16 custom colours, entries 0 to 15. Entry 0 is never filled
        ' and stays 0.
        Dim custc(15) As Integer
        For i = 1 To 15
            ' Slots 1 to 15 of the custom colour palette are seeded from getMilestonesColor(1) to
            ' getMilestonesColor(15). CInt converts each returned value to the Integer that
            ' CustomColors holds.
            custc(i) = CInt(objmilestonestemp.getMilestonesColor(i))
        Next
        ColorDialog1.CustomColors = custc
        ' This fills ListOfCodedSets, which SetcontrolsforCodedDefinition3 reads at its end to
        ' build CBListOfSets.
        GetListOfCodedSavedSets()
        MoveTheForm(Me)
        ' This loads the current codes into codedcode, codedtitle and codedcolor. The next call
        ' copies exactly those arrays into the controls.
        CurrentCodesGetSet(1)
        SetcontrolsforCodedDefinition3()
        ' The flag is set only after the controls are filled. If an earlier step throws out of
        ' Load, the flag stays unset.
        bCodedOptionsInitialized = True
    End Sub

    ''' <summary>
    ''' Copies the arrays into the controls of both screens and rebuilds the saved-set list. Load,
    ''' Cancel and Retrieve each call it to make the screens match the arrays.
    ''' </summary>
    Private Sub SetcontrolsforCodedDefinition3()
        Dim i As Integer

        Try
            TBcodedcode1.Text = codedcode(1)
            TBcodedcode2.Text = codedcode(2)
            TBcodedcode3.Text = codedcode(3)
            TBcodedcode4.Text = codedcode(4)
            TBcodedcode5.Text = codedcode(5)
            TBcodedcode6.Text = codedcode(6)
            TBcodedcode7.Text = codedcode(7)
            TBcodedcode8.Text = codedcode(8)
            TBcodedcode9.Text = codedcode(9)
            TBcodedcode10.Text = codedcode(10)
            TBcodedcode11.Text = codedcode(11)
            TBcodedcode12.Text = codedcode(12)
            TBcodedcode13.Text = codedcode(13)
            TBcodedcode14.Text = codedcode(14)
            TBcodedcode15.Text = codedcode(15)
            FormCodeDefinitions3More.TBcodedcode16.Text = codedcode(16)
            FormCodeDefinitions3More.TBcodedcode17.Text = codedcode(17)
            FormCodeDefinitions3More.TBcodedcode18.Text = codedcode(18)
            FormCodeDefinitions3More.TBcodedcode19.Text = codedcode(19)
            FormCodeDefinitions3More.TBcodedcode20.Text = codedcode(20)
            FormCodeDefinitions3More.TBcodedcode21.Text = codedcode(21)
            FormCodeDefinitions3More.TBcodedcode22.Text = codedcode(22)
            FormCodeDefinitions3More.TBcodedcode23.Text = codedcode(23)
            FormCodeDefinitions3More.TBcodedcode24.Text = codedcode(24)
            FormCodeDefinitions3More.TBcodedcode25.Text = codedcode(25)
            FormCodeDefinitions3More.TBcodedcode26.Text = codedcode(26)
            FormCodeDefinitions3More.TBcodedcode27.Text = codedcode(27)
            FormCodeDefinitions3More.TBcodedcode28.Text = codedcode(28)
            FormCodeDefinitions3More.TBcodedcode29.Text = codedcode(29)
            FormCodeDefinitions3More.TBcodedcode30.Text = codedcode(30)
            TBcodedtitle1.Text = codedtitle(1)
            TBcodedtitle2.Text = codedtitle(2)
            TBcodedtitle3.Text = codedtitle(3)
            TBcodedtitle4.Text = codedtitle(4)
            TBcodedtitle5.Text = codedtitle(5)
            TBcodedtitle6.Text = codedtitle(6)
            TBcodedtitle7.Text = codedtitle(7)
            TBcodedtitle8.Text = codedtitle(8)
            TBcodedtitle9.Text = codedtitle(9)
            TBcodedtitle10.Text = codedtitle(10)
            TBcodedtitle11.Text = codedtitle(11)
            TBcodedtitle12.Text = codedtitle(12)
            TBcodedtitle13.Text = codedtitle(13)
            TBcodedtitle14.Text = codedtitle(14)
            TBcodedtitle15.Text = codedtitle(15)
            FormCodeDefinitions3More.TBcodedtitle16.Text = codedtitle(16)
            FormCodeDefinitions3More.TBcodedtitle17.Text = codedtitle(17)
            FormCodeDefinitions3More.TBcodedtitle18.Text = codedtitle(18)
            FormCodeDefinitions3More.TBcodedtitle19.Text = codedtitle(19)
            FormCodeDefinitions3More.TBcodedtitle20.Text = codedtitle(20)
            FormCodeDefinitions3More.TBcodedtitle21.Text = codedtitle(21)
            FormCodeDefinitions3More.TBcodedtitle22.Text = codedtitle(22)
            FormCodeDefinitions3More.TBcodedtitle23.Text = codedtitle(23)
            FormCodeDefinitions3More.TBcodedtitle24.Text = codedtitle(24)
            FormCodeDefinitions3More.TBcodedtitle25.Text = codedtitle(25)
            FormCodeDefinitions3More.TBcodedtitle26.Text = codedtitle(26)
            FormCodeDefinitions3More.TBcodedtitle27.Text = codedtitle(27)
            FormCodeDefinitions3More.TBcodedtitle28.Text = codedtitle(28)
            FormCodeDefinitions3More.TBcodedtitle29.Text = codedtitle(29)
            FormCodeDefinitions3More.TBcodedtitle30.Text = codedtitle(30)

        Catch ex As Exception
            Logerrormessage("E1", "getcolorsettings")
        End Try

        ' The colours have their own Try. A failure while filling the text logs E1 but does not
        ' stop the colour buttons from being filled. Within a block, though, the first failing
        ' line skips the rest of that block.
        Try
            ' A stored 0 gives Color.FromArgb(0), which is black with alpha 0, so the button shows
            ' as fully transparent.
            BTNColor1.BackColor = Color.FromArgb(codedcolor(1))
            BTNColor2.BackColor = Color.FromArgb(codedcolor(2))
            BTNColor3.BackColor = Color.FromArgb(codedcolor(3))
            BTNColor4.BackColor = Color.FromArgb(codedcolor(4))
            BTNColor5.BackColor = Color.FromArgb(codedcolor(5))
            BTNColor6.BackColor = Color.FromArgb(codedcolor(6))
            BTNColor7.BackColor = Color.FromArgb(codedcolor(7))
            BTNColor8.BackColor = Color.FromArgb(codedcolor(8))
            BTNColor9.BackColor = Color.FromArgb(codedcolor(9))
            BTNColor10.BackColor = Color.FromArgb(codedcolor(10))
            BTNColor11.BackColor = Color.FromArgb(codedcolor(11))
            BTNColor12.BackColor = Color.FromArgb(codedcolor(12))
            BTNColor13.BackColor = Color.FromArgb(codedcolor(13))
            BTNColor14.BackColor = Color.FromArgb(codedcolor(14))
            BTNColor15.BackColor = Color.FromArgb(codedcolor(15))
            FormCodeDefinitions3More.BTNColor16.BackColor = Color.FromArgb(codedcolor(16))
            FormCodeDefinitions3More.BTNColor17.BackColor = Color.FromArgb(codedcolor(17))
            FormCodeDefinitions3More.BTNColor18.BackColor = Color.FromArgb(codedcolor(18))
            FormCodeDefinitions3More.BTNColor19.BackColor = Color.FromArgb(codedcolor(19))
            FormCodeDefinitions3More.BTNColor20.BackColor = Color.FromArgb(codedcolor(20))
            FormCodeDefinitions3More.BTNColor21.BackColor = Color.FromArgb(codedcolor(21))
            FormCodeDefinitions3More.BTNColor22.BackColor = Color.FromArgb(codedcolor(22))
            FormCodeDefinitions3More.BTNColor23.BackColor = Color.FromArgb(codedcolor(23))
            FormCodeDefinitions3More.BTNColor24.BackColor = Color.FromArgb(codedcolor(24))
            FormCodeDefinitions3More.BTNColor25.BackColor = Color.FromArgb(codedcolor(25))
            FormCodeDefinitions3More.BTNColor26.BackColor = Color.FromArgb(codedcolor(26))
            FormCodeDefinitions3More.BTNColor27.BackColor = Color.FromArgb(codedcolor(27))
            FormCodeDefinitions3More.BTNColor28.BackColor = Color.FromArgb(codedcolor(28))
            FormCodeDefinitions3More.BTNColor29.BackColor = Color.FromArgb(codedcolor(29))
            FormCodeDefinitions3More.BTNColor30.BackColor = Color.FromArgb(codedcolor(30))
        Catch ex As Exception
            Logerrormessage("E2", "getcolorsettings")
        End Try
        ' The list is cleared first so repeated calls do not add duplicates. Only indexes 1 to 49
        ' are read, and entries with Len 0 are skipped, which covers both "" and Nothing.
        CBListOfSets.Items.Clear()

        For i = 1 To 49
            If Len(ListOfCodedSets(i)) > 0 Then
                CBListOfSets.Items.Add(ListOfCodedSets(i))
            End If
        Next

    End Sub

    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor6.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor6.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Behaves like the other colour buttons. Only the BackColor set here carries the choice
    ''' forward to GetCodeDefinitions3FromControls.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor7.Click
        Dim colorTheclicked As New Color
        Dim R, G, B As Byte

        If ColorDialog1.ShowDialog() = DialogResult.OK Then

            BTNColor7.BackColor = ColorDialog1.Color
            colorTheclicked = ColorDialog1.Color
            R = colorTheclicked.R
            B = colorTheclicked.B
            G = colorTheclicked.G

        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor8.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor8.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as BTNColor1, for slot 9.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor9.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor9.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor10.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor10.BackColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' Nothing is copied into the arrays or the registry. Load does not run again on a later Show,
    ''' so the controls of both screens are refilled from the arrays here and the edits are dropped.
    ''' </summary>
    Private Sub HandleCancel()
        SetcontrolsforCodedDefinition3()
        Me.Hide()
        FormWizardCodedMain.Show()
    End Sub

    ''' <summary>
    ''' Same pattern as BTNColor1, for slot 11.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor11.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor11.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor12.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor12.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor13.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor13.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor14.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor14.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as BTNColor1, for slot 15, the last slot on this screen. Slots 16 to 30 have
    ''' their buttons on FormCodeDefinitions3More.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNColor15.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor15.BackColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' The topic file name is placed in the shared HelpTopicName before Showthehelp(Me) is called,
    ''' so a change of help page is made in this string.
    ''' </summary>
    Private Sub HandleHelp()
        HelpTopicName = "Microsoft_Project_Import_-_Set_code_names_and_colors.htm"
        Showthehelp(Me)
    End Sub
    ''' <summary>
    ''' Blanks every code and title field on both screens and sets every colour button to white. It
    ''' also writes "0" to the registry values codedcolor1 to codedcolor30 and empties codedcode and
    ''' codedtitle. The codedcolor array itself is not touched here.
    ''' </summary>
    Private Sub HandleClear()
        Dim ires As Integer
        Dim s, m As String
        ires = MsgBox("Are you sure you want to clear all codes, colors and text?", MsgBoxStyle.YesNo, "Project to Milestones Wizard")
        ' Only an explicit No stops the clear. Once it passes this point, the registry and arrays
        ' change at once, without waiting for OK.
        If ires = vbNo Then
            Exit Sub
        End If

        TBcodedcode1.Text = ""
        TBcodedcode2.Text = ""
        TBcodedcode3.Text = ""
        TBcodedcode4.Text = ""
        TBcodedcode5.Text = ""
        TBcodedcode6.Text = ""
        TBcodedcode7.Text = ""
        TBcodedcode8.Text = ""
        TBcodedcode9.Text = ""
        TBcodedcode10.Text = ""
        TBcodedcode11.Text = ""
        TBcodedcode12.Text = ""
        TBcodedcode13.Text = ""
        TBcodedcode14.Text = ""
        TBcodedcode15.Text = ""
        FormCodeDefinitions3More.TBcodedcode16.Text = ""
        FormCodeDefinitions3More.TBcodedcode17.Text = ""
        FormCodeDefinitions3More.TBcodedcode18.Text = ""
        FormCodeDefinitions3More.TBcodedcode19.Text = ""
        FormCodeDefinitions3More.TBcodedcode20.Text = ""
        FormCodeDefinitions3More.TBcodedcode21.Text = ""
        FormCodeDefinitions3More.TBcodedcode22.Text = ""
        FormCodeDefinitions3More.TBcodedcode23.Text = ""
        FormCodeDefinitions3More.TBcodedcode24.Text = ""
        FormCodeDefinitions3More.TBcodedcode25.Text = ""
        FormCodeDefinitions3More.TBcodedcode26.Text = ""
        FormCodeDefinitions3More.TBcodedcode27.Text = ""
        FormCodeDefinitions3More.TBcodedcode28.Text = ""
        FormCodeDefinitions3More.TBcodedcode29.Text = ""
        FormCodeDefinitions3More.TBcodedcode30.Text = ""
        TBcodedtitle1.Text = ""
        TBcodedtitle2.Text = ""
        TBcodedtitle3.Text = ""
        TBcodedtitle4.Text = ""
        TBcodedtitle5.Text = ""
        TBcodedtitle6.Text = ""
        TBcodedtitle7.Text = ""
        TBcodedtitle8.Text = ""
        TBcodedtitle9.Text = ""
        TBcodedtitle10.Text = ""
        TBcodedtitle11.Text = ""
        TBcodedtitle12.Text = ""
        TBcodedtitle13.Text = ""
        TBcodedtitle14.Text = ""
        TBcodedtitle15.Text = ""
        FormCodeDefinitions3More.TBcodedtitle16.Text = ""
        FormCodeDefinitions3More.TBcodedtitle17.Text = ""
        FormCodeDefinitions3More.TBcodedtitle18.Text = ""
        FormCodeDefinitions3More.TBcodedtitle19.Text = ""
        FormCodeDefinitions3More.TBcodedtitle20.Text = ""
        FormCodeDefinitions3More.TBcodedtitle21.Text = ""
        FormCodeDefinitions3More.TBcodedtitle22.Text = ""
        FormCodeDefinitions3More.TBcodedtitle23.Text = ""
        FormCodeDefinitions3More.TBcodedtitle24.Text = ""
        FormCodeDefinitions3More.TBcodedtitle25.Text = ""
        FormCodeDefinitions3More.TBcodedtitle26.Text = ""
        FormCodeDefinitions3More.TBcodedtitle27.Text = ""
        FormCodeDefinitions3More.TBcodedtitle28.Text = ""
        FormCodeDefinitions3More.TBcodedtitle29.Text = ""
        FormCodeDefinitions3More.TBcodedtitle30.Text = ""

        Dim tempstring As String = ""
        Try
            ' Color.White is opaque white, so GetCodeDefinitions3FromControls stores -1 for it.
            BTNColor1.BackColor = Color.White
            BTNColor2.BackColor = Color.White
            BTNColor3.BackColor = Color.White
            BTNColor4.BackColor = Color.White
            BTNColor5.BackColor = Color.White
            BTNColor6.BackColor = Color.White
            BTNColor7.BackColor = Color.White
            BTNColor8.BackColor = Color.White
            BTNColor9.BackColor = Color.White
            BTNColor10.BackColor = Color.White
            BTNColor11.BackColor = Color.White
            BTNColor12.BackColor = Color.White
            BTNColor13.BackColor = Color.White
            BTNColor14.BackColor = Color.White
            BTNColor15.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor16.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor17.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor18.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor19.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor20.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor21.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor22.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor23.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor24.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor25.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor26.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor27.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor28.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor29.BackColor = Color.White
            FormCodeDefinitions3More.BTNColor30.BackColor = Color.White

            ' i runs from 1 to 30, so the value names written are codedcolor1 to codedcolor30, one
            ' for each slot on both screens.
            For i = 1 To 30
                s = "codedcolor" & CStr(i)
                m = s
                ' The registry now holds "0" for every colour, while codedcolor keeps its old
                ' values until OK copies the white buttons into it.
                Saveregistrysetting(m, "0")
                ' Because these arrays are emptied here, a later Cancel brings back empty codes
                ' and titles but the colours still held in codedcolor.
                codedcode(i) = ""
                codedtitle(i) = ""
            Next i

        Catch ex As Exception
            Logerrormessage("E2", "frmcodedoptions_Button16_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the on-screen definitions under the name currently in CBListOfSets.Text. After the
    ''' confirmation, the controls are copied into the arrays and the registry, and then
    ''' FilterGetSetGet(2, name) records the set.
    ''' </summary>
    Private Sub SavecolorSettings_Click(sender As Object, e As EventArgs) Handles BTNSavecolorSettings.Click
        Dim ires As Integer
        ires = MsgBox("Are you sure you want to save these settings as " & CBListOfSets.Text & " ?", MsgBoxStyle.YesNo)

        If ires = vbNo Then
            Exit Sub
        End If
        GetCodeDefinitions3FromControls() 'Get current settings into big array
        SaveAllCodeSettingsToRegistry() 'Save current settings into (current set of settings key) as well as the standard key.

        FilterGetSetGet(2, CStr(CBListOfSets.Text)) 'Save this set in the list of saved sets as well as make this set current.
    End Sub

    ''' <summary>
    ''' Loads the named set and shows it. Nothing is written to the registry here; the shown values
    ''' are kept only if the user later presses OK or saves the set.
    ''' </summary>
    Private Sub RetrieveSettings_Click(sender As Object, e As EventArgs) Handles BTNRetrieveSettings.Click
        Dim ires As Integer
        ires = MsgBox("Are you sure you want to discard current settings and retrieve " & CBListOfSets.Text & " ?", MsgBoxStyle.YesNo)

        If ires = vbNo Then
            Exit Sub
        End If

        FilterGetSetGet(1, CBListOfSets.Text) 'Retrieve the new set.

        ' This runs after FilterGetSetGet so the controls show the arrays as that call left them.
        ' Calling it before would redisplay the old values.
        SetcontrolsforCodedDefinition3() 'Load Controls from big array
    End Sub

    ''' <summary>
    ''' Deletes a named set after two checks. Isstandardset blocks deletion of the standard sets,
    ''' and the user must confirm. The combo box is then rebuilt from ListOfCodedSets.
    ''' </summary>
    Private Sub DeleteSettings_Click(sender As Object, e As EventArgs) Handles BTNDeleteSettings.Click
        Dim ires As Integer
        Dim stempnamestring As String

        ' The standard-set test runs before the confirmation, so a protected set never gets the
        ' Yes/No prompt.
        If Isstandardset(CBListOfSets.Text) Then
            ires = MsgBox("Sets 1-10 can not be deleted")
            Exit Sub
        End If

        ires = MsgBox("Are you sure you want to delete the settings " & CBListOfSets.Text & " ?", MsgBoxStyle.YesNo)

        If ires = vbNo Then
            Exit Sub
        End If
        ' The name is copied before the list is cleared, since clearing Items can change what the
        ' combo box shows.
        stempnamestring = CBListOfSets.Text
        Deletefilter(stempnamestring)
        CBListOfSets.Items.Clear()
        ' This uses the same rebuild as SetcontrolsforCodedDefinition3: indexes 1 to 49, skipping
        ' empty names. It reads ListOfCodedSets after Deletefilter, so it shows whatever that
        ' array holds afterwards.
        For i As Integer = 1 To 49
            If Len(ListOfCodedSets(i)) > 0 Then CBListOfSets.Items.Add(ListOfCodedSets(i))
        Next
    End Sub
    ''' <summary>
    ''' This handler and ThisFormClosed both handle FormClosed, so closing the window runs
    ''' CleanupAndEnd and also HandleCancel. The code does not fix the order in which the two run.
    ''' </summary>
    Private Sub FormWizardCodedOptions_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' The TXT handlers only forward to the same Handle methods that the WIZ buttons use, so any
    ''' change of behaviour belongs in those methods.
    ''' </summary>
    Private Sub TXTClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleClear()
    End Sub

    Private Sub TXTHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleHelp()
    End Sub

    Private Sub TXTCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleCancel()
    End Sub

    ''' <summary>
    ''' Closing the window is treated like Cancel. The controls are refilled from the arrays, and
    ''' FormWizardCodedMain is shown.
    ''' </summary>
    Private Sub ThisFormClosed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.FormClosed
        HandleCancel()
    End Sub

    Private Sub TXTOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleOK()
    End Sub

    ''' <summary>
    ''' Shows the screen for slots 16 to 30 and hides this one. Because this form is hidden, not
    ''' closed, its fields keep their edits while the other screen is open.
    ''' </summary>
    Private Sub Addmorecodes_Click(sender As Object, e As EventArgs) Handles Addmorecodes.Click
        FormCodeDefinitions3More.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The WIZ buttons and the TXT handlers share HandleOK, HandleCancel, HandleClear and
    ''' HandleHelp, so both paths always act the same way.
    ''' </summary>
    Private Sub WIZOKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZOKBUTTON.Click
        HandleOK()
    End Sub

    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub

    Private Sub WIZCLEARBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCLEARBUTTON.Click
        HandleClear()
    End Sub
    Private Sub WIZHELPBUTTON_Click(sender As Object, e As EventArgs) Handles WIZHELPBUTTON.Click
        HandleHelp()
    End Sub
End Class
