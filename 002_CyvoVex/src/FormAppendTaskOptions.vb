''' <summary>
''' Lets the user choose which tasks to append (all tasks, or only those marked by a chosen flag
''' field) and where to put them (at the bottom, or added/merged on a row given by a Number field),
''' and stores those choices. Load fills the flag list, reads stored settings into shared variables
''' such as AppendFlag, IAppendAllTasks, iAppendMergeMode and AppendSymbologyRowNumberfield, and
''' sets the radio buttons and which combo boxes are enabled. The CheckedChanged handlers keep each
''' combo box enabled only when its radio option needs it. Finish checks the row field, then writes
''' everything back; Cancel and closing just show FormRefreshscreen again and hide this form.
''' </summary>
Public Class FormAppendTaskOptions
    Private Sub BTNCustomize_Click(sender As Object, e As EventArgs) Handles BTNCustomize.Click
        Me.Hide()
        FormCustomConstructs.Show()
    End Sub
    ''' <summary>
    ''' Rebuilds the flag list as Flag1 to Flag20, followed by the enterprise flag names read from
    ''' EnterpriseFlagFieldNames starting at index 1.
    ''' </summary>
    Sub Addenterprisefieldstoflaglistcontrol()
        Dim nWork As Integer
        Dim nTemp As Integer

        CBFlagged.Items.Clear()
        For nWork = 1 To 20
            Dim strTemp As String
            ' Str gives a leading space for positive numbers, so Trim is needed to get "Flag7"
            ' rather than "Flag 7".
            strTemp = "Flag" & Trim(Str(nWork))
            CBFlagged.Items.Add(strTemp)
        Next

        If nEnterpriseFlagFields > 0 Then
            For nTemp = 1 To nEnterpriseFlagFields
                CBFlagged.Items.Add(EnterpriseFlagFieldNames(nTemp))
            Next nTemp
        End If
        ' Only a selection longer than four characters is kept: "Flag3" stays, but "Flag" or an
        ' empty value falls back to "All tasks".
        If Len(SelectionFlag) > 4 Then
            CBFlagged.Text = SelectionFlag
        Else
            CBFlagged.Text = "All tasks"
        End If
    End Sub
    Private Sub FormAppendOptions_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormRefreshscreen.Show()
        Me.Hide()
    End Sub
    Private Sub FormAppendOptions_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim nWork As Integer
        Dim strKey, strParm As String
        Dim strTextLine As String
        Addenterprisefieldstoflaglistcontrol()

        strKey = "AppendFlag"
        strParm = "Flag 1"
        AppendFlag = Getregistrysetting(strKey, strParm)
        strKey = "wizardsymbologytype"
        strParm = "Gantt bars - current"

        WizardSymbologyType = Getregistrysetting(strKey, strParm)

        ' This replaces the text chosen by Addenterprisefieldstoflaglistcontrol, so the stored
        ' AppendFlag is what the combo box finally shows.
        AppendFlag = GetFullUpperCaseText(AppendFlag, AppendFlag)
        CBFlagged.Text = AppendFlag


        Try
            MoveTheForm(Me)
        Catch ex As Exception
            Logerrormessage("E1", "frmAppendOptions_Load")
        End Try

        strKey = "iAppendAllTasks"
        strParm = "1"
        IAppendAllTasks = Getregistrysettinginteger(strKey, strParm)
        ' With all tasks appended there is no flag filter, so the flag choice is disabled.
        If IAppendAllTasks = 1 Then
            RBAppendAllTasks.Checked = True
            CBFlagged.Enabled = False
        Else
            RBAppendTasksWithFlag.Checked = True
            CBFlagged.Enabled = True
        End If


        strKey = "iAppendMergeMode"
        strParm = "0"
        iAppendMergeMode = Getregistrysettinginteger(strKey, strParm)

        If iAppendMergeMode = 1 Then
            RBAddorMergeonSpecifiedRow.Checked = True
            CBMilestonesRowToAppend.Enabled = True
        Else
            RBAppendAtBottom.Checked = True
            CBMilestonesRowToAppend.Enabled = False
        End If

        ' The row list always holds Number 1 to Number 30, rebuilt on each load.
        CBMilestonesRowToAppend.Items.Clear()
        strKey = "AppendSymbologyRowNumberfield"
        strParm = "number1"
        AppendSymbologyRowNumberfield = Getregistrysetting(strKey, strParm)
        AppendSymbologyRowNumberfield = GetFullUpperCaseText(AppendSymbologyRowNumberfield, "Number 1")
        codedsymbolsandbarsSymbology = GetFullUpperCaseText(codedsymbolsandbarsSymbology, "Number 2")
        For nWork = 1 To 30
            strTextLine = "Number " & CStr(nWork)
            CBMilestonesRowToAppend.Items.Add(strTextLine)

        Next nWork
        CBMilestonesRowToAppend.Text = AppendSymbologyRowNumberfield


    End Sub


    Private Sub RbAppendAllTasks_CheckedChanged(sender As Object, e As EventArgs) Handles RBAppendAllTasks.CheckedChanged
        ' Same rule as on load, kept in step as the user switches options.
        If RBAppendAllTasks.Checked = True Then
            CBFlagged.Enabled = False
        Else
            CBFlagged.Enabled = True
        End If
    End Sub


    Private Sub RBAppendAtBottom_CheckedChanged(sender As Object, e As EventArgs) Handles RBAppendAtBottom.CheckedChanged
        If RBAppendAtBottom.Checked = True Then
            CBMilestonesRowToAppend.Enabled = False
        Else
            CBMilestonesRowToAppend.Enabled = True
        End If
    End Sub

    Private Sub CANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        FormRefreshscreen.Show()
        Me.Hide()
    End Sub

    Private Sub FINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        Dim strTemp As String
        Dim strParm As String


        If RBAddorMergeonSpecifiedRow.Checked = True Then
            iAppendMergeMode = 1
        Else
            iAppendMergeMode = 0
        End If
        ' Lowercasing and removing spaces lets "None" or "N one" match "none"; Finish then stops
        ' before anything is saved and the form stays open.
        If iAppendMergeMode = 1 And LCase(Replace(CBMilestonesRowToAppend.Text, " ", "")) = "none" Then
            MsgBox("Please select a Microsoft Project field to use for Add/Merge on rows specified.")
            Exit Sub
        End If
        FormRefreshscreen.Show()
        ' Saved in compact lowercase form, e.g. "Number 12" becomes "number12", the same style as
        ' the "number1" default used on load.
        AppendSymbologyRowNumberfield = LCase(Replace(CBMilestonesRowToAppend.Text, " ", ""))
        strTemp = "AppendSymbologyRowNumberfield"
        Saveregistrysetting(strTemp, AppendSymbologyRowNumberfield)

        ' Choosing all tasks stores "alltasks" but leaves the in-memory AppendFlag as it was;
        ' otherwise the raw combo text is saved while AppendFlag gets the FixedUpText version.
        If RBAppendAllTasks.Checked = True Then
            IAppendAllTasks = 1
            strTemp = "AppendFlag"
            strParm = "alltasks"
            Saveregistrysetting(strTemp, strParm)
        Else
            IAppendAllTasks = 0
            strTemp = "AppendFlag"
            Saveregistrysetting(strTemp, CBFlagged.Text)
            AppendFlag = FixedUpText(CBFlagged.Text)
        End If

        strTemp = "iAppendAllTasks"
        strParm = CStr(IAppendAllTasks)
        Saveregistrysetting(strTemp, strParm)

        strTemp = "iAppendMergeMode"
        strParm = CStr(iAppendMergeMode)
        Saveregistrysetting(strTemp, strParm)

        ' The same key and value were already saved above, so this write repeats it.
        strTemp = "AppendSymbologyRowNumberfield"
        Saveregistrysetting(strTemp, AppendSymbologyRowNumberfield)

        strTemp = "wizardsymbologytype"
        strParm = FixedUpText(WizardSymbologyType)
        Saveregistrysetting(strTemp, strParm)

        Me.Hide()
    End Sub

    Private Sub FormAppendTaskOptions_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Repositions the form again once it is visible, as Load also does.
        MoveTheForm(Me)
    End Sub
End Class
