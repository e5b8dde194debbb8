''' <summary>
''' Edits a table of 30 code definitions, each made of a code text, a title, a color and a symbology
''' label. Slots 1 to 15 live on this form and slots 16 to 30 on the FormCodeDefinitions1More form.
''' The shared arrays codedcode, codedtitle, codedcolor and codedsymbology carry the values between
''' the two pages. SetControlsForCodeDefinitions1 copies the arrays into the controls, and
''' GetCodeDefinitions1FromControls copies the controls back into the arrays. On load the current
''' codes are read and shown; OK reads the controls and passes them to CurrentCodesGetSet(2), while
''' Cancel or closing refills the controls from the arrays. Named sets are retrieved, saved and
''' deleted through CBListOfSets.
''' </summary>
Public Class FormCodeDefinitions1

    ''' <summary>
    ''' Each color button opens the one shared ColorDialog1 and takes its pick only on
    ''' DialogResult.OK, so cancelling the dialog leaves the button as it was. The button's
    ''' BackColor is the only place the chosen color lives until GetCodeDefinitions1FromControls
    ''' copies it into codedcolor. Because the dialog object is shared and keeps its Color between
    ''' shows, it opens on the last color picked for any button, not on this button's current color.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor1.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor1.BackColor = ColorDialog1.Color
        End If

    End Sub


    ''' <summary>
    ''' Same pattern for slot 2: only OK changes the button, and nothing reaches codedcolor until
    ''' the controls are read back.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor2.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor2.BackColor = ColorDialog1.Color
        End If

    End Sub


    ''' <summary>
    ''' Slot 3 follows the same shared-dialog rule as slot 1.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor3.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor3.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Slot 4 follows the same shared-dialog rule as slot 1.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor4.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor4.BackColor = ColorDialog1.Color
        End If

    End Sub


    ''' <summary>
    ''' Slot 5 follows the same shared-dialog rule as slot 1.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor5.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor5.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Copies all 30 slots from the controls into the shared arrays, reading slots 16 to 30 from
    ''' the FormCodeDefinitions1More default instance, whose controls SetControlsForCodeDefinitions1
    ''' fills along with this page's. The save and OK handlers call it first, so the arrays they
    ''' pass on match what is on screen on both pages. Codes and titles are trimmed at the end;
    ''' colors and symbology labels are kept as read.
    ''' </summary>
    Private Sub GetCodeDefinitions1FromControls()

        ' The flag is raised on every call, even when no value differs from what the arrays
        ' already held.
        bNeedtoShowPreview = True

        ' Colors are stored as the signed 32-bit ARGB integer from ToArgb, alpha included; opaque
        ' white is &HFFFFFFFF, which reads as -1 in an Integer. Color.FromArgb in
        ' SetControlsForCodeDefinitions1 turns the same integer back into the same color.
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

        codedcolor(16) = FormCodeDefinitions1More.BTNColor16.BackColor.ToArgb
        codedcolor(17) = FormCodeDefinitions1More.BTNColor17.BackColor.ToArgb
        codedcolor(18) = FormCodeDefinitions1More.BTNColor18.BackColor.ToArgb
        codedcolor(19) = FormCodeDefinitions1More.BTNColor19.BackColor.ToArgb
        codedcolor(20) = FormCodeDefinitions1More.BTNColor20.BackColor.ToArgb
        codedcolor(21) = FormCodeDefinitions1More.BTNColor21.BackColor.ToArgb
        codedcolor(22) = FormCodeDefinitions1More.BTNColor22.BackColor.ToArgb
        codedcolor(23) = FormCodeDefinitions1More.BTNColor23.BackColor.ToArgb
        codedcolor(24) = FormCodeDefinitions1More.BTNColor24.BackColor.ToArgb
        codedcolor(25) = FormCodeDefinitions1More.BTNColor25.BackColor.ToArgb
        codedcolor(26) = FormCodeDefinitions1More.BTNColor26.BackColor.ToArgb
        codedcolor(27) = FormCodeDefinitions1More.BTNColor27.BackColor.ToArgb
        codedcolor(28) = FormCodeDefinitions1More.BTNColor28.BackColor.ToArgb
        codedcolor(29) = FormCodeDefinitions1More.BTNColor29.BackColor.ToArgb
        codedcolor(30) = FormCodeDefinitions1More.BTNColor30.BackColor.ToArgb


        Dim o As Integer
        o = BTNColor1.BackColor.ToArgb
        Dim colorstring As New Color
        colorstring = Color.FromArgb(o)

        ' Code text is copied exactly as typed; surrounding spaces are removed only in the loop at
        ' the end of this method.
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

        codedcode(16) = FormCodeDefinitions1More.TBcodedcode16.Text
        codedcode(17) = FormCodeDefinitions1More.TBcodedcode17.Text
        codedcode(18) = FormCodeDefinitions1More.TBcodedcode18.Text
        codedcode(19) = FormCodeDefinitions1More.TBcodedcode19.Text
        codedcode(20) = FormCodeDefinitions1More.TBcodedcode20.Text
        codedcode(21) = FormCodeDefinitions1More.TBcodedcode21.Text
        codedcode(22) = FormCodeDefinitions1More.TBcodedcode22.Text
        codedcode(23) = FormCodeDefinitions1More.TBcodedcode23.Text
        codedcode(24) = FormCodeDefinitions1More.TBcodedcode24.Text
        codedcode(25) = FormCodeDefinitions1More.TBcodedcode25.Text
        codedcode(26) = FormCodeDefinitions1More.TBcodedcode26.Text
        codedcode(27) = FormCodeDefinitions1More.TBcodedcode27.Text
        codedcode(28) = FormCodeDefinitions1More.TBcodedcode28.Text
        codedcode(29) = FormCodeDefinitions1More.TBcodedcode29.Text
        codedcode(30) = FormCodeDefinitions1More.TBcodedcode30.Text

        ' The symbology value is the combo's displayed text; with the DropDownList style set on
        ' load it can only be an entry of the combo's list.
        codedsymbology(1) = CBCodedSymbology1.Text
        codedsymbology(2) = CBCodedSymbology2.Text
        codedsymbology(3) = CBCodedSymbology3.Text
        codedsymbology(4) = CBCodedSymbology4.Text
        codedsymbology(5) = CBCodedSymbology5.Text
        codedsymbology(6) = CBCodedSymbology6.Text
        codedsymbology(7) = CBCodedSymbology7.Text
        codedsymbology(8) = CBCodedSymbology8.Text
        codedsymbology(9) = CBCodedSymbology9.Text
        codedsymbology(10) = CBCodedSymbology10.Text
        codedsymbology(11) = CBCodedSymbology11.Text
        codedsymbology(12) = CBCodedSymbology12.Text
        codedsymbology(13) = CBCodedSymbology13.Text
        codedsymbology(14) = CBCodedSymbology14.Text
        codedsymbology(15) = CBCodedSymbology15.Text

        codedsymbology(16) = FormCodeDefinitions1More.CBCodedSymbology16.Text
        codedsymbology(17) = FormCodeDefinitions1More.CBCodedSymbology17.Text
        codedsymbology(18) = FormCodeDefinitions1More.CBCodedSymbology18.Text
        codedsymbology(19) = FormCodeDefinitions1More.CBCodedSymbology19.Text
        codedsymbology(20) = FormCodeDefinitions1More.CBCodedSymbology20.Text
        codedsymbology(21) = FormCodeDefinitions1More.CBCodedSymbology21.Text
        codedsymbology(22) = FormCodeDefinitions1More.CBCodedSymbology22.Text
        codedsymbology(23) = FormCodeDefinitions1More.CBCodedSymbology23.Text
        codedsymbology(24) = FormCodeDefinitions1More.CBCodedSymbology24.Text
        codedsymbology(25) = FormCodeDefinitions1More.CBCodedSymbology25.Text
        codedsymbology(26) = FormCodeDefinitions1More.CBCodedSymbology26.Text
        codedsymbology(27) = FormCodeDefinitions1More.CBCodedSymbology27.Text
        codedsymbology(28) = FormCodeDefinitions1More.CBCodedSymbology28.Text
        codedsymbology(29) = FormCodeDefinitions1More.CBCodedSymbology29.Text
        codedsymbology(30) = FormCodeDefinitions1More.CBCodedSymbology30.Text

        ' Titles, like codes, are copied as typed and trimmed afterwards.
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

        codedtitle(16) = FormCodeDefinitions1More.TBcodedtitle16.Text
        codedtitle(17) = FormCodeDefinitions1More.TBcodedtitle17.Text
        codedtitle(18) = FormCodeDefinitions1More.TBcodedtitle18.Text
        codedtitle(19) = FormCodeDefinitions1More.TBcodedtitle19.Text
        codedtitle(20) = FormCodeDefinitions1More.TBcodedtitle20.Text
        codedtitle(21) = FormCodeDefinitions1More.TBcodedtitle21.Text
        codedtitle(22) = FormCodeDefinitions1More.TBcodedtitle22.Text
        codedtitle(23) = FormCodeDefinitions1More.TBcodedtitle23.Text
        codedtitle(24) = FormCodeDefinitions1More.TBcodedtitle24.Text
        codedtitle(25) = FormCodeDefinitions1More.TBcodedtitle25.Text
        codedtitle(26) = FormCodeDefinitions1More.TBcodedtitle26.Text
        codedtitle(27) = FormCodeDefinitions1More.TBcodedtitle27.Text
        codedtitle(28) = FormCodeDefinitions1More.TBcodedtitle28.Text
        codedtitle(29) = FormCodeDefinitions1More.TBcodedtitle29.Text
        codedtitle(30) = FormCodeDefinitions1More.TBcodedtitle30.Text

        Dim codecnt As Integer
        ' Trims titles and codes for every slot, so " A1 " becomes "A1". Any exception inside the
        ' loop ends it quietly, leaving the later slots untrimmed but still copied.
        Try
            For codecnt = 1 To 30
                codedtitle(codecnt) = Trim(codedtitle(codecnt))
                codedcode(codecnt) = Trim(codedcode(codecnt))
            Next
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Replaces the current values with a named set after a Yes/No confirmation. MsgBox returns 7
    ''' (No) to cancel; any other answer goes on. FilterGetSetGet runs with mode 1 and the set name
    ''' before the arrays are copied into the controls, so unsaved edits on both pages are
    ''' overwritten.
    ''' </summary>
    Private Sub BTNRetrieveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNRetrieveSettings.Click
        Dim x As Integer
        x = MsgBox("Are you sure you want to discard current settings and retrieve " & CBListOfSets.Text & " ?", MsgBoxStyle.YesNo)
        If x = 7 Then Exit Sub
        ' Mode 1 is the retrieving direction in this file: it is always followed by
        ' SetControlsForCodeDefinitions1, never preceded by reading the controls.
        FilterGetSetGet(1, CBListOfSets.Text)
        SetControlsForCodeDefinitions1()
    End Sub

    ''' <summary>
    ''' Prepares the form once per instance. It fixes the combo style on both pages, gathers the
    ''' saved set names, reads the current codes into the arrays and shows them, in that order. The
    ''' initialization flag is False for the whole sequence and set True only after every control
    ''' has been filled.
    ''' </summary>
    Private Sub FormCodedOptionsSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        bCodedOptionsSelectInitialized = False
        ' MoveTheForm positions this form before its controls are filled.
        MoveTheForm(Me)

        ' DropDownList is set on all 30 combos, including the 15 on FormCodeDefinitions1More,
        ' before any value is written, so labels can only be picked from the list and never typed.
        CBCodedSymbology1.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology2.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology3.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology4.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology5.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology6.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology7.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology8.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology9.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology10.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology11.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology12.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology13.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology14.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology15.DropDownStyle = ComboBoxStyle.DropDownList

        FormCodeDefinitions1More.CBCodedSymbology16.DropDownStyle = ComboBoxStyle.DropDownList
        FormCodeDefinitions1More.CBCodedSymbology17.DropDownStyle = ComboBoxStyle.DropDownList
        FormCodeDefinitions1More.CBCodedSymbology18.DropDownStyle = ComboBoxStyle.DropDownList
        FormCodeDefinitions1More.CBCodedSymbology19.DropDownStyle = ComboBoxStyle.DropDownList
        FormCodeDefinitions1More.CBCodedSymbology20.DropDownStyle = ComboBoxStyle.DropDownList
        FormCodeDefinitions1More.CBCodedSymbology21.DropDownStyle = ComboBoxStyle.DropDownList
        FormCodeDefinitions1More.CBCodedSymbology22.DropDownStyle = ComboBoxStyle.DropDownList
        FormCodeDefinitions1More.CBCodedSymbology23.DropDownStyle = ComboBoxStyle.DropDownList
        FormCodeDefinitions1More.CBCodedSymbology24.DropDownStyle = ComboBoxStyle.DropDownList
        FormCodeDefinitions1More.CBCodedSymbology25.DropDownStyle = ComboBoxStyle.DropDownList
        FormCodeDefinitions1More.CBCodedSymbology26.DropDownStyle = ComboBoxStyle.DropDownList
        FormCodeDefinitions1More.CBCodedSymbology27.DropDownStyle = ComboBoxStyle.DropDownList
        FormCodeDefinitions1More.CBCodedSymbology28.DropDownStyle = ComboBoxStyle.DropDownList
        FormCodeDefinitions1More.CBCodedSymbology29.DropDownStyle = ComboBoxStyle.DropDownList
        FormCodeDefinitions1More.CBCodedSymbology30.DropDownStyle = ComboBoxStyle.DropDownList

        ' GetListOfCodedSavedSets runs before SetControlsForCodeDefinitions1, whose last step
        ' rebuilds CBListOfSets from ListOfCodedSets. CurrentCodesGetSet(1) runs before the same
        ' call, which copies the arrays into the controls.
        GetListOfCodedSavedSets()
        CurrentCodesGetSet(1)
        SetControlsForCodeDefinitions1()

        ' Set only here, after every control on both pages has been written.
        bCodedOptionsSelectInitialized = True

    End Sub
    ''' <summary>
    ''' Copies the arrays into the controls of both pages, after first normalizing each symbology
    ''' label, and ends by rebuilding the list of sets. It is called on load, after retrieving a
    ''' set, and on cancel or close, so every one of those paths leaves the controls matching the
    ''' arrays.
    ''' </summary>
    Sub SetControlsForCodeDefinitions1()
        Dim codecnt As Integer
        ' Labels carrying "(F)" and "(S)" markers are rewritten to their plain forms, then any
        ' label outside the three accepted ones becomes "Milestone: Finish". "Milestone: Start(S)"
        ' becomes "Milestone: Start", "Bar: Start(S) + Finish(F)" becomes "Bar: Start + Finish",
        ' and an empty or unknown label becomes "Milestone: Finish". The arrays themselves are
        ' changed, not only what the combos show.
        For codecnt = 1 To 30
            If codedsymbology(codecnt) = "Milestone: Finish(F)" Then codedsymbology(codecnt) = "Milestone: Finish"
            If codedsymbology(codecnt) = "Milestone: Start(S)" Then codedsymbology(codecnt) = "Milestone: Start"
            If codedsymbology(codecnt) = "Bar: Start(S) + Finish(F)" Then codedsymbology(codecnt) = "Bar: Start + Finish"
            Select Case codedsymbology(codecnt)
                ' The three accepted labels fall through unchanged; only the Case Else branch
                ' replaces a value.
                Case "Milestone: Finish", "Milestone: Start", "Bar: Start + Finish"
                Case Else
                    codedsymbology(codecnt) = "Milestone: Finish"
            End Select
        Next
        ' One Try covers every control write, so an exception on any assignment skips all later
        ' ones and logs "E1"; controls already written keep their new values.
        Try
            ' Color.FromArgb(Integer) restores the exact value saved by ToArgb, alpha included.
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

            ' Slots 16 to 30 are written into the FormCodeDefinitions1More default instance, so
            ' that page shows the same values the next time it is opened.
            FormCodeDefinitions1More.BTNColor16.BackColor = Color.FromArgb(codedcolor(16))
            FormCodeDefinitions1More.BTNColor17.BackColor = Color.FromArgb(codedcolor(17))
            FormCodeDefinitions1More.BTNColor18.BackColor = Color.FromArgb(codedcolor(18))
            FormCodeDefinitions1More.BTNColor19.BackColor = Color.FromArgb(codedcolor(19))
            FormCodeDefinitions1More.BTNColor20.BackColor = Color.FromArgb(codedcolor(20))
            FormCodeDefinitions1More.BTNColor21.BackColor = Color.FromArgb(codedcolor(21))
            FormCodeDefinitions1More.BTNColor22.BackColor = Color.FromArgb(codedcolor(22))
            FormCodeDefinitions1More.BTNColor23.BackColor = Color.FromArgb(codedcolor(23))
            FormCodeDefinitions1More.BTNColor24.BackColor = Color.FromArgb(codedcolor(24))
            FormCodeDefinitions1More.BTNColor25.BackColor = Color.FromArgb(codedcolor(25))
            FormCodeDefinitions1More.BTNColor26.BackColor = Color.FromArgb(codedcolor(26))
            FormCodeDefinitions1More.BTNColor27.BackColor = Color.FromArgb(codedcolor(27))
            FormCodeDefinitions1More.BTNColor28.BackColor = Color.FromArgb(codedcolor(28))
            FormCodeDefinitions1More.BTNColor29.BackColor = Color.FromArgb(codedcolor(29))
            FormCodeDefinitions1More.BTNColor30.BackColor = Color.FromArgb(codedcolor(30))

            ' Code and title boxes receive the array text as stored, which is already trimmed when
            ' the arrays were last filled from the controls.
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

            FormCodeDefinitions1More.TBcodedcode16.Text = codedcode(16)
            FormCodeDefinitions1More.TBcodedcode17.Text = codedcode(17)
            FormCodeDefinitions1More.TBcodedcode18.Text = codedcode(18)
            FormCodeDefinitions1More.TBcodedcode19.Text = codedcode(19)
            FormCodeDefinitions1More.TBcodedcode20.Text = codedcode(20)
            FormCodeDefinitions1More.TBcodedcode21.Text = codedcode(21)
            FormCodeDefinitions1More.TBcodedcode22.Text = codedcode(22)
            FormCodeDefinitions1More.TBcodedcode23.Text = codedcode(23)
            FormCodeDefinitions1More.TBcodedcode24.Text = codedcode(24)
            FormCodeDefinitions1More.TBcodedcode25.Text = codedcode(25)
            FormCodeDefinitions1More.TBcodedcode26.Text = codedcode(26)
            FormCodeDefinitions1More.TBcodedcode27.Text = codedcode(27)
            FormCodeDefinitions1More.TBcodedcode28.Text = codedcode(28)
            FormCodeDefinitions1More.TBcodedcode29.Text = codedcode(29)
            FormCodeDefinitions1More.TBcodedcode30.Text = codedcode(30)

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

            FormCodeDefinitions1More.TBcodedtitle16.Text = codedtitle(16)
            FormCodeDefinitions1More.TBcodedtitle17.Text = codedtitle(17)
            FormCodeDefinitions1More.TBcodedtitle18.Text = codedtitle(18)
            FormCodeDefinitions1More.TBcodedtitle19.Text = codedtitle(19)
            FormCodeDefinitions1More.TBcodedtitle20.Text = codedtitle(20)
            FormCodeDefinitions1More.TBcodedtitle21.Text = codedtitle(21)
            FormCodeDefinitions1More.TBcodedtitle22.Text = codedtitle(22)
            FormCodeDefinitions1More.TBcodedtitle23.Text = codedtitle(23)
            FormCodeDefinitions1More.TBcodedtitle24.Text = codedtitle(24)
            FormCodeDefinitions1More.TBcodedtitle25.Text = codedtitle(25)
            FormCodeDefinitions1More.TBcodedtitle26.Text = codedtitle(26)
            FormCodeDefinitions1More.TBcodedtitle27.Text = codedtitle(27)
            FormCodeDefinitions1More.TBcodedtitle28.Text = codedtitle(28)
            FormCodeDefinitions1More.TBcodedtitle29.Text = codedtitle(29)
            FormCodeDefinitions1More.TBcodedtitle30.Text = codedtitle(30)

            ' Symbology combos are written last, after the normalization loop, so each one
            ' receives one of the three accepted labels.
            CBCodedSymbology1.Text = codedsymbology(1)
            CBCodedSymbology2.Text = codedsymbology(2)
            CBCodedSymbology3.Text = codedsymbology(3)
            CBCodedSymbology4.Text = codedsymbology(4)
            CBCodedSymbology5.Text = codedsymbology(5)
            CBCodedSymbology6.Text = codedsymbology(6)
            CBCodedSymbology7.Text = codedsymbology(7)
            CBCodedSymbology8.Text = codedsymbology(8)
            CBCodedSymbology9.Text = codedsymbology(9)
            CBCodedSymbology10.Text = codedsymbology(10)
            CBCodedSymbology11.Text = codedsymbology(11)
            CBCodedSymbology12.Text = codedsymbology(12)
            CBCodedSymbology13.Text = codedsymbology(13)
            CBCodedSymbology14.Text = codedsymbology(14)
            CBCodedSymbology15.Text = codedsymbology(15)

            FormCodeDefinitions1More.CBCodedSymbology16.Text = codedsymbology(16)
            FormCodeDefinitions1More.CBCodedSymbology17.Text = codedsymbology(17)
            FormCodeDefinitions1More.CBCodedSymbology18.Text = codedsymbology(18)
            FormCodeDefinitions1More.CBCodedSymbology19.Text = codedsymbology(19)
            FormCodeDefinitions1More.CBCodedSymbology20.Text = codedsymbology(20)
            FormCodeDefinitions1More.CBCodedSymbology21.Text = codedsymbology(21)
            FormCodeDefinitions1More.CBCodedSymbology22.Text = codedsymbology(22)
            FormCodeDefinitions1More.CBCodedSymbology23.Text = codedsymbology(23)
            FormCodeDefinitions1More.CBCodedSymbology24.Text = codedsymbology(24)
            FormCodeDefinitions1More.CBCodedSymbology25.Text = codedsymbology(25)
            FormCodeDefinitions1More.CBCodedSymbology26.Text = codedsymbology(26)
            FormCodeDefinitions1More.CBCodedSymbology27.Text = codedsymbology(27)
            FormCodeDefinitions1More.CBCodedSymbology28.Text = codedsymbology(28)
            FormCodeDefinitions1More.CBCodedSymbology29.Text = codedsymbology(29)
            FormCodeDefinitions1More.CBCodedSymbology30.Text = codedsymbology(30)

        Catch ex As Exception
            Logerrormessage("E1", "getcolorsettingsselect")
        End Try
        ' The list of sets shows the saved names (ListOfCodedSets), as on the other code pages.
        RefillListOfSets()
    End Sub

    ''' <summary>
    ''' Rebuilds CBListOfSets from slots 1 to 49 of ListOfCodedSets, skipping empty names; Len of
    ''' Nothing is 0, so unset slots are skipped too. If only slots 1, 2 and 5 hold names, the list
    ''' gets three entries in that order. Clearing Items first keeps repeated calls from adding the
    ''' same names twice.
    ''' </summary>
    Private Sub RefillListOfSets()
        Dim i As Integer
        CBListOfSets.Items.Clear()
        For i = 1 To 49
            If Len(ListOfCodedSets(i)) > 0 Then CBListOfSets.Items.Add(ListOfCodedSets(i))
        Next
    End Sub
    ''' <summary>
    ''' Slot 6 follows the same shared-dialog rule as slot 1.
    ''' </summary>
    Private Sub BTNColor6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor6.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor6.BackColor = ColorDialog1.Color
        End If

    End Sub
    ''' <summary>
    ''' Closing the window takes the same path as Cancel: the controls are refilled from the arrays,
    ''' this form is hidden, and the main wizard form is shown again.
    ''' </summary>
    Private Sub ThisFormClosed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.FormClosed
        HandleCancel()
    End Sub

    ''' <summary>
    ''' Slot 7 takes the dialog's pick on OK like the other slots.
    ''' </summary>
    Private Sub BTNColor7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor7.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor7.BackColor = ColorDialog1.Color
            Dim myColor As Color = ColorDialog1.Color
            Dim r As Byte = myColor.R
            Dim b As Byte = myColor.B
            Dim g As Byte = myColor.G
        End If

    End Sub

    ''' <summary>
    ''' Slot 8 follows the same shared-dialog rule as slot 1.
    ''' </summary>
    Private Sub BTNColor8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor8.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor8.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Slot 9 follows the same shared-dialog rule as slot 1.
    ''' </summary>
    Private Sub BTNColor9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor9.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor9.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Slot 10 follows the same shared-dialog rule as slot 1.
    ''' </summary>
    Private Sub BTNColor10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor10.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor10.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Slot 11 follows the same shared-dialog rule as slot 1.
    ''' </summary>
    Private Sub BTNColor11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor11.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor11.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Slot 12 follows the same shared-dialog rule as slot 1.
    ''' </summary>
    Private Sub BTNColor12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor12.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor12.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Slot 13 follows the same shared-dialog rule as slot 1.
    ''' </summary>
    Private Sub BTNColor13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor13.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor13.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Slot 14 follows the same shared-dialog rule as slot 1.
    ''' </summary>
    Private Sub BTNColor14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor14.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor14.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Slot 15, the last slot on this page, follows the same shared-dialog rule as slot 1; slots 16
    ''' to 30 have their buttons on FormCodeDefinitions1More.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor15.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor15.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' After a Yes/No confirmation, blanks the code and title boxes of both pages and stores an
    ''' empty registry value under codedcode1 to codedcode30 and codedtitle1 to codedtitle30.
    ''' </summary>
    Private Sub BTNClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim response As Integer
        Dim codecnt As Integer

        response = MsgBox("Are you sure you want to clear all codes, colors and text?", MsgBoxStyle.YesNo, "Project to Milestones Wizard")
        ' 7 is the No answer, so only No leaves everything untouched.
        If response = 7 Then Exit Sub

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
        FormCodeDefinitions1More.TBcodedcode16.Text = ""
        FormCodeDefinitions1More.TBcodedcode17.Text = ""
        FormCodeDefinitions1More.TBcodedcode18.Text = ""
        FormCodeDefinitions1More.TBcodedcode19.Text = ""
        FormCodeDefinitions1More.TBcodedcode20.Text = ""
        FormCodeDefinitions1More.TBcodedcode21.Text = ""
        FormCodeDefinitions1More.TBcodedcode22.Text = ""
        FormCodeDefinitions1More.TBcodedcode23.Text = ""
        FormCodeDefinitions1More.TBcodedcode24.Text = ""
        FormCodeDefinitions1More.TBcodedcode25.Text = ""
        FormCodeDefinitions1More.TBcodedcode26.Text = ""
        FormCodeDefinitions1More.TBcodedcode27.Text = ""
        FormCodeDefinitions1More.TBcodedcode28.Text = ""
        FormCodeDefinitions1More.TBcodedcode29.Text = ""
        FormCodeDefinitions1More.TBcodedcode30.Text = ""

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

        FormCodeDefinitions1More.TBcodedtitle16.Text = ""
        FormCodeDefinitions1More.TBcodedtitle17.Text = ""
        FormCodeDefinitions1More.TBcodedtitle18.Text = ""
        FormCodeDefinitions1More.TBcodedtitle19.Text = ""
        FormCodeDefinitions1More.TBcodedtitle20.Text = ""
        FormCodeDefinitions1More.TBcodedtitle21.Text = ""
        FormCodeDefinitions1More.TBcodedtitle22.Text = ""
        FormCodeDefinitions1More.TBcodedtitle23.Text = ""
        FormCodeDefinitions1More.TBcodedtitle24.Text = ""
        FormCodeDefinitions1More.TBcodedtitle25.Text = ""
        FormCodeDefinitions1More.TBcodedtitle26.Text = ""
        FormCodeDefinitions1More.TBcodedtitle27.Text = ""
        FormCodeDefinitions1More.TBcodedtitle28.Text = ""
        FormCodeDefinitions1More.TBcodedtitle29.Text = ""
        FormCodeDefinitions1More.TBcodedtitle30.Text = ""

        ' These registry writes happen immediately, before OK or Cancel is chosen.
        Dim tempstring As String = ""
        For codecnt = 1 To 30
            Saveregistrysetting("codedcode" & codecnt, tempstring)
            Saveregistrysetting("codedtitle" & codecnt, tempstring)
        Next

        BTNColor1.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor2.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor3.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor4.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor5.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor6.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor7.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor8.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor9.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor10.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor11.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor12.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor13.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor14.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor15.BackColor = Color.FromArgb(RGB(255, 255, 255))

        FormCodeDefinitions1More.BTNColor16.BackColor = Color.FromArgb(RGB(255, 255, 255))
        FormCodeDefinitions1More.BTNColor17.BackColor = Color.FromArgb(RGB(255, 255, 255))
        FormCodeDefinitions1More.BTNColor18.BackColor = Color.FromArgb(RGB(255, 255, 255))
        FormCodeDefinitions1More.BTNColor19.BackColor = Color.FromArgb(RGB(255, 255, 255))
        FormCodeDefinitions1More.BTNColor20.BackColor = Color.FromArgb(RGB(255, 255, 255))
        FormCodeDefinitions1More.BTNColor21.BackColor = Color.FromArgb(RGB(255, 255, 255))
        FormCodeDefinitions1More.BTNColor22.BackColor = Color.FromArgb(RGB(255, 255, 255))
        FormCodeDefinitions1More.BTNColor23.BackColor = Color.FromArgb(RGB(255, 255, 255))
        FormCodeDefinitions1More.BTNColor24.BackColor = Color.FromArgb(RGB(255, 255, 255))
        FormCodeDefinitions1More.BTNColor25.BackColor = Color.FromArgb(RGB(255, 255, 255))
        FormCodeDefinitions1More.BTNColor26.BackColor = Color.FromArgb(RGB(255, 255, 255))
        FormCodeDefinitions1More.BTNColor27.BackColor = Color.FromArgb(RGB(255, 255, 255))
        FormCodeDefinitions1More.BTNColor28.BackColor = Color.FromArgb(RGB(255, 255, 255))
        FormCodeDefinitions1More.BTNColor29.BackColor = Color.FromArgb(RGB(255, 255, 255))
        FormCodeDefinitions1More.BTNColor30.BackColor = Color.FromArgb(RGB(255, 255, 255))

        Dim codestring As String
        For codecnt = 1 To 30
            codestring = "codedcolor" & codecnt
            Saveregistrysetting("tempstring", "0")
            codedcode(codecnt) = ""
            codedtitle(codecnt) = ""
        Next
    End Sub

    ''' <summary>
    ''' Saves the on-screen values as the set named in CBListOfSets after a Yes/No confirmation. The
    ''' controls are read into the arrays first, so FilterGetSetGet with mode 2 receives what both
    ''' pages show now rather than whatever the arrays held before.
    ''' </summary>
    Private Sub BTNSavecolorSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSavecolorSettings.Click
        Dim response As Integer
        response = MsgBox("Are you sure you want to save these settings as " & CBListOfSets.Text & " ?", MsgBoxStyle.YesNo)
        If response = 7 Then Exit Sub

        GetCodeDefinitions1FromControls()
        FilterGetSetGet(2, CBListOfSets.Text)

    End Sub

    ''' <summary>
    ''' Deletes the named set unless Isstandardset reports it as one of the standard sets, which the
    ''' message describes as sets 1-10. That check runs before the confirmation, so a standard set
    ''' is refused without asking.
    ''' </summary>
    Private Sub BTNDeleteSettings_Click(sender As Object, e As EventArgs) Handles BTNDeleteSettings.Click
        Dim response As Integer
        Dim selectedset As String

        If Isstandardset(CBListOfSets.Text) Then
            MsgBox("Sets 1-10 can not be deleted")
            Exit Sub

        End If
        response = MsgBox("Are you sure you want to delete the settings " & CBListOfSets.Text & " ?", MsgBoxStyle.YesNo)
        If response = 7 Then Exit Sub
        ' The name is captured before RefillListOfSets clears and reloads the combo's items.
        selectedset = CBListOfSets.Text
        Deletefilter(selectedset)
        ' The list is rebuilt so the deleted name no longer appears, provided Deletefilter cleared
        ' it from ListOfCodedSets.
        RefillListOfSets()
    End Sub

    ''' <summary>
    ''' Switches to the second page by showing FormCodeDefinitions1More and hiding this form. Both
    ''' forms keep their controls while hidden, so edits on either page stay in place until OK,
    ''' Cancel or a retrieve replaces them.
    ''' </summary>
    Private Sub Addmorecodes_Click(sender As Object, e As EventArgs) Handles Addmorecodes.Click
        FormCodeDefinitions1More.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Cancel does not copy the controls into the arrays. A hidden form is not reloaded on its next
    ''' Show, because Load runs only the first time, so both pages are refilled from the arrays here
    ''' and the edits are dropped.
    ''' </summary>
    Private Sub HandleCancel()
        ' Refilling before hiding means both pages show the array values the next time either is
        ' opened.
        SetControlsForCodeDefinitions1()
        Me.Hide()
        ' The main wizard form is shown after this form hides, so control returns there.
        FormWizardCodedMain.Show()

    End Sub
    ''' <summary>
    ''' Resets all 30 slots after a Yes/No confirmation. It blanks the code and title boxes on both
    ''' pages, stores empty registry values for each code and title, sets every color button to
    ''' opaque white, stores "0" under each codedcolorN key, and empties the codedcode and
    ''' codedtitle arrays. The codedcolor and codedsymbology arrays are left as they were.
    ''' </summary>
    Public Sub HandleClear()

        Dim response As Integer
        Dim codecnt As Integer

        response = MsgBox("Are you sure you want to clear all codes, colors and text?", MsgBoxStyle.YesNo, "Project to Milestones Wizard")
        ' 7 is the No answer; any other answer clears everything.
        If response = 7 Then Exit Sub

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
        FormCodeDefinitions1More.TBcodedcode16.Text = ""
        FormCodeDefinitions1More.TBcodedcode17.Text = ""
        FormCodeDefinitions1More.TBcodedcode18.Text = ""
        FormCodeDefinitions1More.TBcodedcode19.Text = ""
        FormCodeDefinitions1More.TBcodedcode20.Text = ""
        FormCodeDefinitions1More.TBcodedcode21.Text = ""
        FormCodeDefinitions1More.TBcodedcode22.Text = ""
        FormCodeDefinitions1More.TBcodedcode23.Text = ""
        FormCodeDefinitions1More.TBcodedcode24.Text = ""
        FormCodeDefinitions1More.TBcodedcode25.Text = ""
        FormCodeDefinitions1More.TBcodedcode26.Text = ""
        FormCodeDefinitions1More.TBcodedcode27.Text = ""
        FormCodeDefinitions1More.TBcodedcode28.Text = ""
        FormCodeDefinitions1More.TBcodedcode29.Text = ""
        FormCodeDefinitions1More.TBcodedcode30.Text = ""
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

        FormCodeDefinitions1More.TBcodedtitle16.Text = ""
        FormCodeDefinitions1More.TBcodedtitle17.Text = ""
        FormCodeDefinitions1More.TBcodedtitle18.Text = ""
        FormCodeDefinitions1More.TBcodedtitle19.Text = ""
        FormCodeDefinitions1More.TBcodedtitle20.Text = ""
        FormCodeDefinitions1More.TBcodedtitle21.Text = ""
        FormCodeDefinitions1More.TBcodedtitle22.Text = ""
        FormCodeDefinitions1More.TBcodedtitle23.Text = ""
        FormCodeDefinitions1More.TBcodedtitle24.Text = ""
        FormCodeDefinitions1More.TBcodedtitle25.Text = ""
        FormCodeDefinitions1More.TBcodedtitle26.Text = ""
        FormCodeDefinitions1More.TBcodedtitle27.Text = ""
        FormCodeDefinitions1More.TBcodedtitle28.Text = ""
        FormCodeDefinitions1More.TBcodedtitle29.Text = ""
        FormCodeDefinitions1More.TBcodedtitle30.Text = ""

        Dim tempstring As String = ""
        ' Keys run from codedcode1 to codedcode30 and codedtitle1 to codedtitle30. The writes
        ' happen at once, so a later Cancel cannot bring back the values stored there before the
        ' clear.
        For codecnt = 1 To 30
            Saveregistrysetting("codedcode" & codecnt, tempstring)
            Saveregistrysetting("codedtitle" & codecnt, tempstring)
        Next

        ' Color.FromArgb(255, 255, 255) is the red, green, blue overload with alpha 255, so each
        ' button becomes opaque white, which ToArgb later reads as -1.
        BTNColor1.BackColor = Color.FromArgb(255, 255, 255)
        BTNColor2.BackColor = Color.FromArgb(255, 255, 255)
        BTNColor3.BackColor = Color.FromArgb(255, 255, 255)
        BTNColor4.BackColor = Color.FromArgb(255, 255, 255)
        BTNColor5.BackColor = Color.FromArgb(255, 255, 255)
        BTNColor6.BackColor = Color.FromArgb(255, 255, 255)
        BTNColor7.BackColor = Color.FromArgb(255, 255, 255)
        BTNColor8.BackColor = Color.FromArgb(255, 255, 255)
        BTNColor9.BackColor = Color.FromArgb(255, 255, 255)
        BTNColor10.BackColor = Color.FromArgb(255, 255, 255)
        BTNColor11.BackColor = Color.FromArgb(255, 255, 255)
        BTNColor12.BackColor = Color.FromArgb(255, 255, 255)
        BTNColor13.BackColor = Color.FromArgb(255, 255, 255)
        BTNColor14.BackColor = Color.FromArgb(255, 255, 255)
        BTNColor15.BackColor = Color.FromArgb(255, 255, 255)

        FormCodeDefinitions1More.BTNColor16.BackColor = Color.FromArgb(255, 255, 255)
        FormCodeDefinitions1More.BTNColor17.BackColor = Color.FromArgb(255, 255, 255)
        FormCodeDefinitions1More.BTNColor18.BackColor = Color.FromArgb(255, 255, 255)
        FormCodeDefinitions1More.BTNColor19.BackColor = Color.FromArgb(255, 255, 255)
        FormCodeDefinitions1More.BTNColor20.BackColor = Color.FromArgb(255, 255, 255)
        FormCodeDefinitions1More.BTNColor21.BackColor = Color.FromArgb(255, 255, 255)
        FormCodeDefinitions1More.BTNColor22.BackColor = Color.FromArgb(255, 255, 255)
        FormCodeDefinitions1More.BTNColor23.BackColor = Color.FromArgb(255, 255, 255)
        FormCodeDefinitions1More.BTNColor24.BackColor = Color.FromArgb(255, 255, 255)
        FormCodeDefinitions1More.BTNColor25.BackColor = Color.FromArgb(255, 255, 255)
        FormCodeDefinitions1More.BTNColor26.BackColor = Color.FromArgb(255, 255, 255)
        FormCodeDefinitions1More.BTNColor27.BackColor = Color.FromArgb(255, 255, 255)
        FormCodeDefinitions1More.BTNColor28.BackColor = Color.FromArgb(255, 255, 255)
        FormCodeDefinitions1More.BTNColor29.BackColor = Color.FromArgb(255, 255, 255)
        FormCodeDefinitions1More.BTNColor30.BackColor = Color.FromArgb(255, 255, 255)

        Dim codestring As String
        ' Only codedcode and codedtitle are emptied here; codedcolor picks up the white buttons
        ' only when GetCodeDefinitions1FromControls runs on OK or save. Cancel after a clear
        ' therefore repaints the buttons from the old codedcolor values while codes and titles
        ' stay empty.
        For codecnt = 1 To 30
            codestring = "codedcolor" & codecnt
            Saveregistrysetting(codestring, "0")
            codedcode(codecnt) = ""
            codedtitle(codecnt) = ""
        Next

    End Sub

    ''' <summary>
    ''' HelpTopicName is assigned before Showthehelp is called, so the call opens this page's topic.
    ''' </summary>
    Private Sub TXTHelp_Click(sender As Object, e As EventArgs)
        HelpTopicName = "Microsoft_Project_Import_-_Set_code_names_and_colors.htm"
        Showthehelp(Me) ' load the help    

    End Sub
    ''' <summary>
    ''' The wizard help button opens the same topic as the text link, using the same
    ''' assign-then-show order.
    ''' </summary>
    Private Sub WIZHELPBUTTON_Click(sender As Object, e As EventArgs) Handles WIZHELPBUTTON.Click
        HelpTopicName = "Microsoft_Project_Import_-_Set_code_names_and_colors.htm"
        Showthehelp(Me) ' load the help    

    End Sub

    ''' <summary>
    ''' The confirmation and every reset step happen inside HandleClear, so answering No there
    ''' leaves controls, arrays and registry untouched.
    ''' </summary>
    Private Sub WIZCLEARBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCLEARBUTTON.Click
        'reset everything set all token texts and colors to none
        'save registry entries settings
        HandleClear()

    End Sub

    ''' <summary>
    ''' Cancel shares HandleCancel with closing the window, so both drop the edits the same way.
    ''' </summary>
    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub

    ''' <summary>
    ''' Reads both pages into the arrays, then passes them to CurrentCodesGetSet(2); that order
    ''' means the stored codes are the ones on screen.
    ''' </summary>
    Private Sub WIZOKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZOKBUTTON.Click
        GetCodeDefinitions1FromControls()
        CurrentCodesGetSet(2)
        ' Hide rather than Close keeps this instance and its controls, so the next Show does not
        ' rerun Load.
        Me.Hide()

        FormWizardCodedMain.Show()

    End Sub

End Class
