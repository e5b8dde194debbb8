' Presents the options for refreshing a schedule, restores their saved values when the form loads,
' and on the wizard Finish button copies every control's state into shared variables and saved
' settings before handing off to a refresh routine. Load clears bRefreshScreenInitialized first
' and sets it only at its very end, so the guarded handlers ignore the control changes Load makes
' itself, while handlers without that test still run during Load. Live handlers keep enabled
' states in step: the symbol-text and symbol-note check boxes gate their radio buttons and field
' combos, and the constraint-field combo shows or hides the constraint controls.
' ProjectInterfaceType, which is read but never set here, decides both which controls are offered
' and which refresh routine HANDLEREFRESH calls. Cancel, the older cancel buttons and closing the
' window all go through CleanupAndEnd.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Partial Public Class FormRefreshscreen
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Binds the ANSI HtmlHelpA entry of HHCtrl.ocx; VBByRefStr passes pszFile as a by-reference
    ''' ANSI string, and the window handle and command data travel as plain Integers.
    ''' </summary>
    <DllImport("HHCtrl.ocx", CharSet:=CharSet.Ansi, SetLastError:=True, EntryPoint:="HtmlHelpA", ExactSpelling:=True)>
    Private Shared Function HtmlHelp(ByVal hWndCaller As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
    End Function
    ''' <summary>
    ''' HtmlHelp command meaning dwData holds a numeric context id; Helpbutton_Renamed_Click uses it
    ''' with context 13.
    ''' </summary>
    Const HH_HELP_CONTEXT As Integer = &HF
    Const HH_DISPLAY_TOPIC As Integer = &H0

    ''' <summary>
    ''' Takes the same CleanupAndEnd route as the FormClosed handler and the wizard Cancel button.
    ''' </summary>
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' Like every handler that tests bRefreshScreenInitialized, this exits while Load is still
    ''' filling the form, so only user edits reach the shared variable; CheckState converts to 0 for
    ''' Unchecked, 1 for Checked and 2 for Indeterminate under Option Strict Off.
    ''' </summary>
    Private Sub AppendTasks_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Exit Sub
        AppendNewTasks = CHKAppendTasks.CheckState
    End Sub

    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Exit Sub
        highlightchangeddates = CHKHighlightchangeddates.CheckState
    End Sub

    ''' <summary>
    ''' Enables the refresh-all-columns box only when FixedUpText returns "uniqueid" for the chosen
    ''' refresh key. The box text is written back from instring after the call, so whatever
    ''' FixedUpText leaves in its argument is what the user sees. When Load writes this combo the
    ''' guard exits, so the box keeps the enabled state Load gave it.
    ''' </summary>
    Private Sub Combo1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBRefreshwith.TextChanged
        If bRefreshScreenInitialized = False Then Exit Sub
        Dim instring As String
        instring = CBRefreshwith.Text
        Dim retval As String = FixedUpText(instring)
        CBRefreshwith.Text = instring
        If retval <> "uniqueid" Then
            CHKRefreshAllColumns.Enabled = False
        Else
            CHKRefreshAllColumns.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' A list pick writes the text back the same way, but both branches here set
    ''' CHKRefreshAllColumns enabled, so choosing from the list never disables it, whereas typing a
    ''' non-"uniqueid" key does.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBRefreshwith.SelectedIndexChanged
        If bRefreshScreenInitialized = False Then Exit Sub
        Dim instring As String
        instring = CBRefreshwith.Text
        Dim retval As String = FixedUpText(instring)
        CBRefreshwith.Text = instring
        If retval <> "uniqueid" Then
            CHKRefreshAllColumns.Enabled = True
        Else
            CHKRefreshAllColumns.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Text edits and list picks both recompute the constraint controls, but only once the form is
    ''' initialized.
    ''' </summary>
    Private Sub ConstraintField_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Exit Sub
        Setconstraintstuff()
    End Sub
    Private Sub ConstraintField_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Exit Sub
        Setconstraintstuff()
    End Sub

    ''' <summary>
    ''' Leave has no initialization test, so visibility is recomputed whenever focus leaves the
    ''' field.
    ''' </summary>
    Private Sub ConstraintField_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Setconstraintstuff()
    End Sub

    ''' <summary>
    ''' For any field text other than "(none)", compared after LCase, it shows the date field, its
    ''' two labels and the constraint-type combo; for "(none)" it hides them. Example: "(NONE)"
    ''' hides all four, "Finish" shows them. The first label is made visible in both cases.
    ''' </summary>
    Private Sub Setconstraintstuff()
        ConstraintLabel1.Visible = True
        If LCase(CBConstraintField.Text) <> "(none)" Then
            CConstraintDateFieldDateField.Visible = True
            Constraintlabel2.Visible = True
            Constraintlabel3.Visible = True
            CBConstraintType.Visible = True
        Else
            CConstraintDateFieldDateField.Visible = False
            Constraintlabel2.Visible = False
            Constraintlabel3.Visible = False
            CBConstraintType.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Closing the window by any means ends through CleanupAndEnd, exactly as Cancel does.
    ''' </summary>
    Private Sub FormRefreshscreen_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' Restores saved options into the controls. Several controls are assigned more than once
    ''' below, so the last assignment to a control is what the user sees; when changing a default,
    ''' check every later line that touches the same control.
    ''' </summary>
    Private Sub FormRefreshscreen_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        ' Cleared first so the guarded handlers ignore every control change made in this method;
        ' it becomes True only as the last step.
        bRefreshScreenInitialized = False
        RefreshDependentSymbols = 0
        iReportExceptions = 0
        Saveregistrysetting("ReportExceptions", CStr(iReportExceptions))
        GetCustomEnterpriseFieldsFromRegistry()
        Constraintlabel3.Visible = False
        Constraintlabel2.Visible = False
        CBConstraintType.Visible = False
        CConstraintDateFieldDateField.Visible = False
        ' Copies the 901 entries at indices 0 through 900, so both arrays need at least that many
        ' slots; the copy is made before AddFieldNamesToAllFields runs.
        For xxx As Integer = 0 To 900
            fieldnamelist(xxx) = fieldlist(xxx)
        Next xxx
        AddFieldNamesToAllFields()
        IgnoreTimes = 1
        CHKIgnoreTimes.CheckState = System.Windows.Forms.CheckState.Checked
        iRefreshOnlyVisibleTasks = Getregistrysettinginteger("iRefreshOnlyVisibleTasks", 0)
        refreshsymbolnotetype = Getregistrysettinginteger("refreshsymbolnotetype", 1)
        MPCWizMain.refreshnotes = Getregistrysettinginteger("refreshnotes", 0)
        iReportProjectTasksNotMatched = Getregistrysettinginteger("iReportProjectTasksNotMatched", 1)
        ' In the two multi modes the refresh-only-visible option is forced off and locked, and the
        ' nickname flag comes from settings. In any other mode the nickname flag is 0 and the box
        ' mirrors iRefreshOnlyVisibleTasks, checked only when it equals 1.
        If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then
            iAresymbolstaggedwithNickname = Getregistrysettinginteger("iAresymbolstaggedwithNickname", 0)
            CHKRefreshOnlyVisible.CheckState = System.Windows.Forms.CheckState.Unchecked
            CHKRefreshOnlyVisible.Enabled = False
        Else
            CHKRefreshOnlyVisible.Enabled = True
            iAresymbolstaggedwithNickname = 0
            If iRefreshOnlyVisibleTasks = 1 Then
                CHKRefreshOnlyVisible.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                CHKRefreshOnlyVisible.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If
        ' The key string "iReportRasksNotTagged" is shared by this read, the SetCheckBoxValue call
        ' below and the read in HANDLEREFRESH, so all three must keep the same spelling.
        iReportTasksNotTagged = Getregistrysettinginteger("iReportRasksNotTagged", 1)
        If iReportProjectTasksNotMatched = 1 Then
            CHKReportMissingProjectTasks.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            CHKReportMissingProjectTasks.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        SetCheckBoxValue(CHKReportTasksNotTagged, "iReportRasksNotTagged")
        SetCheckBoxValue(CHKHighlightInactive, "iHighlightInactiveTasks")
        SetCheckBoxValue(CHKReportInactive, "iReportInactiveTasks")
        ' Note controls are enabled only when refreshnotes equals 1, and the radio choice below is
        ' applied only then.
        If MPCWizMain.refreshnotes = 1 Then
            RefreshNotes.CheckState = System.Windows.Forms.CheckState.Checked
            RBUpdateonlysymbolswithsymbolnotetags.Enabled = True
            RBUpdatesymbolnotesusingfieldsspecified.Enabled = True
            CBStartSymbolNote.Enabled = True
            CBFinishSymbolNote.Enabled = True
        Else
            RefreshNotes.CheckState = System.Windows.Forms.CheckState.Unchecked
            RBUpdateonlysymbolswithsymbolnotetags.Enabled = False
            RBUpdatesymbolnotesusingfieldsspecified.Enabled = False
            CBStartSymbolNote.Enabled = False
            CBFinishSymbolNote.Enabled = False
        End If
        If MPCWizMain.refreshnotes = 1 Then
            ' A refreshsymbolnotetype other than 1 or 2 leaves both note radios as the designer
            ' set them. Checking a radio raises its Handles-bound handler at once, which stores
            ' the same type again.
            If refreshsymbolnotetype = 1 Then
                RBUpdateonlysymbolswithsymbolnotetags.Checked = True
            End If
            If refreshsymbolnotetype = 2 Then
                RBUpdatesymbolnotesusingfieldsspecified.Checked = True
            End If
        End If
        iReportExceptions = Getregistrysettinginteger("iReportExceptions", 1)
        PercentCompleteField = Getregistrysetting("PercentCompleteField", "%complete")
        refreshSymbolTexttype = Getregistrysettinginteger("refreshSymbolTexttype", 0)
        ' Each of the six text-line slots falls back to "none", the value HANDLEREFRESH treats as
        ' an empty slot when it compacts them.
        StartSymbolTextLine1 = Getregistrysetting("StartSymbolTextLine1", "none")
        StartSymbolTextLine2 = Getregistrysetting("StartSymbolTextLine2", "none")
        StartSymbolTextLine3 = Getregistrysetting("StartSymbolTextLine3", "none")
        FinishSymbolTextLine1 = Getregistrysetting("FinishSymbolTextLine1", "none")
        FinishSymbolTextLine2 = Getregistrysetting("FinishSymbolTextLine2", "none")
        FinishSymbolTextLine3 = Getregistrysetting("FinishSymbolTextLine3", "none")
        CBStartSymbolTextLine1.Text = StartSymbolTextLine1
        CBStartSymbolTextLine2.Text = StartSymbolTextLine2
        CBStartSymbolTextLine3.Text = StartSymbolTextLine3
        CBFinishSymbolTextLine1.Text = FinishSymbolTextLine1
        CBFinishSymbolTextLine2.Text = FinishSymbolTextLine2
        CBFinishSymbolTextLine3.Text = FinishSymbolTextLine3
        ' translate start active symbol note field
        StartSymbolNoteField = Getregistrysetting("StartSymbolNote", "none")
        FinishSymbolNoteField = Getregistrysetting("FinishSymbolNote", "none")
        CBStartSymbolNote.Text = GetFullUpperCaseText(StartSymbolNoteField, StartSymbolNoteField)
        CBFinishSymbolNote.Text = GetFullUpperCaseText(FinishSymbolNoteField, FinishSymbolNoteField)
        CHKReportExceptions.Enabled = True
        ' The state chosen here is replaced right after by an unconditional Checked, and a
        ' SetCheckBoxValue call on the same box runs later in Load, so that call is the last to
        ' touch it.
        If iReportExceptions = 1 Then
            CHKReportExceptions.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            CHKReportExceptions.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        CHKReportExceptions.CheckState = System.Windows.Forms.CheckState.Checked
        ' Type 0 unchecks the symbol-text box and disables both radios and all six line combos;
        ' type 1 selects the tags radio with the combos disabled; type 2 selects the fields radio
        ' with the combos enabled. Any other value leaves these controls as designed.
        Select Case refreshSymbolTexttype
            Case 0
                CHKRefreshSymbolText.CheckState = System.Windows.Forms.CheckState.Unchecked
                RBUpdateonlysymbolswithSymbolTexttags.Enabled = False
                RBUpdatesymbolsusingfieldsspecified.Enabled = False
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
                CBFinishSymbolTextLine1.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False
            Case 1
                ' Setting Checked fires the radio's unguarded handler during Load, which sets
                ' refreshSymbolTexttype to 1 again and disables the same six combos.
                RBUpdateonlysymbolswithSymbolTexttags.Checked = True
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
                CBFinishSymbolTextLine1.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False
            Case 2
                ' Setting Checked fires the fields radio's handler, which sets type 2 and enables
                ' the same six combos, so both paths agree.
                RBUpdatesymbolsusingfieldsspecified.Checked = True
                CBStartSymbolTextLine1.Enabled = True
                CBStartSymbolTextLine2.Enabled = True
                CBStartSymbolTextLine3.Enabled = True
                CBFinishSymbolTextLine1.Enabled = True
                CBFinishSymbolTextLine2.Enabled = True
                CBFinishSymbolTextLine3.Enabled = True
        End Select
        CHKHighlightObsoleteMilestones.Enabled = True
        LeavescheduleOpen.Visible = False
        ' Multi modes show Panel5 and Label9, offer the leave-open option only for
        ' "refreshmultipserver", and lock appending new tasks off; the leave-open box is still
        ' loaded from settings when hidden.
        If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then
            Panel5.Visible = True
            Label9.Visible = True
            If ProjectInterfaceType = "refreshmultipserver" Then
                LeavescheduleOpen.Visible = True
            Else
                LeavescheduleOpen.Visible = False
            End If
            SetCheckBoxValue(LeavescheduleOpen, "iLeaveSchedulesOpen")
            CHKAppendTasks.CheckState = System.Windows.Forms.CheckState.Unchecked
            CHKAppendTasks.Enabled = False
        Else
            CHKAppendTasks.CheckState = System.Windows.Forms.CheckState.Unchecked
            CHKAppendTasks.Enabled = True
        End If
        Setupallfields(16)
        Setupallfields(17)
        SetCheckBoxValue(CHKHighlightObsoleteMilestones, "highlightobsoletemilestones")
        AddenterprisefieldstolistRefresh()
        MoveTheForm(Me)
        ' Falls back to "UniqueID". Writing it into CBRefreshwith raises TextChanged, which the
        ' guard still blocks at this point, so CHKRefreshAllColumns is not re-evaluated here.
        projectrefreshvariable = Getregistrysetting("projectrefreshvariable", "UniqueID")
        Setcommonuniqueid(projectrefreshvariable)
        CBRefreshwith.Text = projectrefreshvariable
        SetCheckBoxValue(CHKHighlightchangeddates, "highlightchangeddates")
        SetCheckBoxValue(CHKReportExceptions, "iReportExceptions")
        CHKIgnoreTimes.CheckState = System.Windows.Forms.CheckState.Checked
        SetCheckBoxValue(CHKRefreshAllColumns, "RefreshAllColumns")
        CHKRefreshPC.Enabled = True
        ' With RefreshPC equal to 1 the individual percent-complete option is loaded from its box;
        ' otherwise the flag is set to 1 while its box is shown unchecked. HANDLEREFRESH re-reads
        ' that box, so on Finish the box, not this 1, decides whether status symbols are scanned
        ' and deleted.
        RefreshPC = SetCheckBoxValue(CHKRefreshPC, "refreshpc")
        If RefreshPC = 1 Then
            SetIndividualPercentComplete = SetCheckBoxValue(CHKSetIndividualPercentComplete, "SetIndividualPercentComplete")
        Else
            SetIndividualPercentComplete = 1
            CHKSetIndividualPercentComplete.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        ' RefreshNotes has a handler that does not test bRefreshScreenInitialized. If this call
        ' changes that box, the handler runs during Load.
        refreshsymbolnotes = SetCheckBoxValue(RefreshNotes, "refreshnotes")
        ' These lines keep SetCheckBoxValue's return in the shared variables; CHKRefreshAllColumns
        ' was already passed to SetCheckBoxValue once above.
        iRefreshSymbolText = SetCheckBoxValue(CHKRefreshSymbolText, "iRefreshSymbolText")
        ResetDates = SetCheckBoxValue(CHKResetDates, "resetdates")
        RefreshAllColumns = SetCheckBoxValue(CHKRefreshAllColumns, "RefreshAllColumns")
        AppendNewTasks = SetCheckBoxValue(CHKAppendTasks, "Refreshappendtasks")
        ' Set last, so that from here on the guarded handlers write user changes into the shared
        ' variables.
        bRefreshScreenInitialized = True
    End Sub

    ''' <summary>
    ''' Getcheckboxvalue receives the box together with a key name; its result goes into the shared
    ''' variable that the refresh code later compares with 1.
    ''' </summary>
    Private Sub ReportExceptions_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Exit Sub
        iReportExceptions = Getcheckboxvalue(CHKReportExceptions, "iReportExceptions")
    End Sub
    ''' <summary>
    ''' Two handlers update IgnoreTimes the same way, and HANDLEREFRESH reads CHKIgnoreTimes again
    ''' on Finish in any case.
    ''' </summary>
    Private Sub Ignoretimes_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Exit Sub
        IgnoreTimes = Getcheckboxvalue(CHKIgnoreTimes, "IgnoreTimes")
    End Sub
    ''' <summary>
    ''' Compares the FixedUpText form of instring against entries 1 through nValidRefreshFields of
    ''' ValidRefreshFields. The loop has no early exit, and the result is True if any entry matches;
    ''' with a count of 0 it stays False.
    ''' </summary>
    Function IsavalidUIDfield(ByVal instring As String) As Boolean
        Dim i As Integer
        IsavalidUIDfield = False
        For i = 1 To nValidRefreshFields
            If FixedUpText(instring) = FixedUpText(ValidRefreshFields(i)) Then IsavalidUIDfield = True
        Next i
    End Function
    Private Sub RefreshAllColumns_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Exit Sub
        RefreshAllColumns = Getcheckboxvalue(CHKRefreshAllColumns, "RefreshAllColumns")
    End Sub
    ''' <summary>
    ''' Hands HtmlHelp this form's handle, the help file name and context id 13; it does nothing
    ''' until Load has finished.
    ''' </summary>
    Private Sub Helpbutton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Exit Sub
        Dim hwnd As Integer
        hwnd = Handle.ToInt32
        HtmlHelp(hwnd, helpfilename, HH_HELP_CONTEXT, 13)
    End Sub

    Private Sub ResetDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bRefreshScreenInitialized = False Then Exit Sub
        ResetDates = Getcheckboxvalue(CHKResetDates, "resetdates")
    End Sub

    ''' <summary>
    ''' Has no initialization test, so the value is taken whenever this handler is reached.
    ''' </summary>
    Private Sub AppendTasks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AppendNewTasks = Getcheckboxvalue(CHKAppendTasks, "appendtasks")
    End Sub

    Private Sub Highlightchangeddates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        highlightchangeddates = Getcheckboxvalue(CHKHighlightchangeddates, "highlightchangeddates")
    End Sub

    ''' <summary>
    ''' Acts only when the radio becomes checked, so the matching uncheck event leaves
    ''' refreshSymbolTexttype and the combos alone.
    ''' </summary>
    Private Sub UpdateonlysymbolswithSymbolTexttags_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If RBUpdateonlysymbolswithSymbolTexttags.Checked = True Then
            CBFinishSymbolTextLine1.Enabled = False
            CBFinishSymbolTextLine2.Enabled = False
            CBFinishSymbolTextLine3.Enabled = False
            CBStartSymbolTextLine1.Enabled = False
            CBStartSymbolTextLine2.Enabled = False
            CBStartSymbolTextLine3.Enabled = False
            refreshSymbolTexttype = 1
        End If
    End Sub
    ''' <summary>
    ''' Each note radio stores its type only on becoming checked: 1 for the tags radio, 2 for the
    ''' fields radio.
    ''' </summary>
    Private Sub Updateonlysymbolswithsymbolnotetags_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RBUpdateonlysymbolswithsymbolnotetags.Checked = True Then
            refreshsymbolnotetype = 1
        End If
    End Sub
    Private Sub Updatesymbolnotesusingfieldsspecified_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RBUpdatesymbolnotesusingfieldsspecified.Checked = True Then
            refreshsymbolnotetype = 2
        End If
    End Sub

    Private Sub IgnoreTimes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bRefreshScreenInitialized = False Then Exit Sub
        IgnoreTimes = Getcheckboxvalue(CHKIgnoreTimes, "IgnoreTimes")
    End Sub

    ''' <summary>
    ''' Bound with Handles and unguarded, so any change, including one made during Load, updates
    ''' RefreshDependentSymbols; Load resets it to 0, and HANDLEREFRESH saves it.
    ''' </summary>
    Private Sub CHKupdatedependentsymbols_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKupdatedependentsymbols.CheckedChanged
        RefreshDependentSymbols = Getcheckboxvalue(CHKupdatedependentsymbols, "updatedependentsymbols")
    End Sub

    ''' <summary>
    ''' Checking the box moves to type 1 with the tags radio selected and both radios enabled.
    ''' Unchecking moves to type 0 with both radios disabled. The six line combos end up disabled
    ''' either way; only the fields radio enables them.
    ''' </summary>
    Private Sub RefreshSymbolText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKRefreshSymbolText.CheckedChanged
        If bRefreshScreenInitialized = False Then Exit Sub
        If CHKRefreshSymbolText.CheckState = CheckState.Checked Then
            refreshSymbolTexttype = 1
            ' Selecting the tags radio also fires its own handler, which sets type 1 and disables
            ' the combos again.
            RBUpdateonlysymbolswithSymbolTexttags.Checked = True
            RBUpdateonlysymbolswithSymbolTexttags.Enabled = True
            RBUpdatesymbolsusingfieldsspecified.Enabled = True
            CBStartSymbolTextLine1.Enabled = False
            CBStartSymbolTextLine2.Enabled = False
            CBStartSymbolTextLine3.Enabled = False
            CBFinishSymbolTextLine1.Enabled = False
            CBFinishSymbolTextLine2.Enabled = False
            CBFinishSymbolTextLine3.Enabled = False
        Else
            refreshSymbolTexttype = 0
            RBUpdateonlysymbolswithSymbolTexttags.Enabled = False
            RBUpdatesymbolsusingfieldsspecified.Enabled = False
            CBStartSymbolTextLine1.Enabled = False
            CBStartSymbolTextLine2.Enabled = False
            CBStartSymbolTextLine3.Enabled = False
            CBFinishSymbolTextLine1.Enabled = False
            CBFinishSymbolTextLine2.Enabled = False
            CBFinishSymbolTextLine3.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The Handles-bound copy of the tags handler: on becoming checked it disables all six line
    ''' combos and stores type 1.
    ''' </summary>
    Private Sub UpdateonlysymbolswithSymbolTexttags_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBUpdateonlysymbolswithSymbolTexttags.CheckedChanged
        If RBUpdateonlysymbolswithSymbolTexttags.Checked = True Then
            CBFinishSymbolTextLine1.Enabled = False
            CBFinishSymbolTextLine2.Enabled = False
            CBFinishSymbolTextLine3.Enabled = False
            CBStartSymbolTextLine1.Enabled = False
            CBStartSymbolTextLine2.Enabled = False
            CBStartSymbolTextLine3.Enabled = False
            refreshSymbolTexttype = 1
        End If
    End Sub

    ''' <summary>
    ''' Unlike the tags handler, there is no Checked test here, so both checking and unchecking this
    ''' radio set type 2 and enable the six combos.
    ''' </summary>
    Private Sub Updatesymbolsusingfieldsspecified_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBUpdatesymbolsusingfieldsspecified.CheckedChanged
        refreshSymbolTexttype = 2
        CBFinishSymbolTextLine1.Enabled = True
        CBFinishSymbolTextLine2.Enabled = True
        CBFinishSymbolTextLine3.Enabled = True
        CBStartSymbolTextLine1.Enabled = True
        CBStartSymbolTextLine2.Enabled = True
        CBStartSymbolTextLine3.Enabled = True
    End Sub

    ''' <summary>
    ''' Unguarded, so it also runs for the change Load makes; it mirrors Load's enable logic,
    ''' keeping the two note radios and both note combos enabled only while refreshnotes equals 1.
    ''' </summary>
    Private Sub RefreshNotes_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshNotes.CheckedChanged
        MPCWizMain.refreshnotes = Getcheckboxvalue(RefreshNotes, "RefreshNotes")
        If MPCWizMain.refreshnotes = 1 Then
            RBUpdateonlysymbolswithsymbolnotetags.Enabled = True
            RBUpdatesymbolnotesusingfieldsspecified.Enabled = True
            CBStartSymbolNote.Enabled = True
            CBFinishSymbolNote.Enabled = True
        Else
            RBUpdateonlysymbolswithsymbolnotetags.Enabled = False
            RBUpdatesymbolnotesusingfieldsspecified.Enabled = False
            CBStartSymbolNote.Enabled = False
            CBFinishSymbolNote.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Handles-bound forms of the note radio handlers; they store the type only on becoming
    ''' checked.
    ''' </summary>
    Private Sub Updateonlysymbolswithsymbolnotetags_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBUpdateonlysymbolswithsymbolnotetags.CheckedChanged
        If RBUpdateonlysymbolswithsymbolnotetags.Checked = True Then
            refreshsymbolnotetype = 1
        End If
    End Sub

    Private Sub Updatesymbolnotesusingfieldsspecified_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBUpdatesymbolnotesusingfieldsspecified.CheckedChanged
        If RBUpdatesymbolnotesusingfieldsspecified.Checked = True Then
            refreshsymbolnotetype = 2
        End If
    End Sub

    ''' <summary>
    ''' Guarded like the others; HANDLEREFRESH reads CHKRefreshPC again on Finish.
    ''' </summary>
    Private Sub RefreshPC_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKRefreshPC.CheckedChanged
        If bRefreshScreenInitialized = False Then Exit Sub
        RefreshPC = Getcheckboxvalue(CHKRefreshPC, "RefreshPC")
    End Sub

    ''' <summary>
    ''' The Handles-bound path that re-runs Setconstraintstuff when a constraint field is picked
    ''' after Load.
    ''' </summary>
    Private Sub ConstraintField_SelectedIndexChanged_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBConstraintField.SelectedIndexChanged
        If bRefreshScreenInitialized = False Then Exit Sub
        Setconstraintstuff()
    End Sub

    Private Sub Multifile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKMultifile.CheckedChanged
    End Sub

    Private Sub CHKHighlightObsoleteMilestones_CheckedChanged(sender As Object, e As EventArgs) Handles CHKHighlightObsoleteMilestones.CheckedChanged
    End Sub

    ''' <summary>
    ''' Show is modeless, so this form stays usable while the append-task options are open.
    ''' </summary>
    Private Sub BTNCustomize_Click(sender As Object, e As EventArgs) Handles BTNCustomize.Click
        FormAppendTaskOptions.Show()
    End Sub

    Private Sub BTNCancel_Click(sender As Object, e As EventArgs)
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' HelpTopicName must be set before Showthehelp runs; HANDLEHELP does the same for the wizard
    ''' Help button.
    ''' </summary>
    Private Sub BTNHelp_Click(sender As Object, e As EventArgs)
        HelpTopicName = "Microsoft_Project_Refresh_-_Refresh_a_Milestones_schedule.htm"
        Showthehelp(Me)
    End Sub
    ''' <summary>
    ''' Runs on Finish. It re-reads every option straight from its control rather than trusting
    ''' values set by handlers, saves the settings, compacts the symbol-text line choices, hides the
    ''' form, and dispatches to a refresh routine chosen by ProjectInterfaceType.
    ''' </summary>
    Private Sub HANDLEREFRESH()
        Dim columnt(4) As String
        Dim columns(4) As String
        Dim instring As String
        Dim retval As String
        Dim tempcount As Integer
        Dim returnstatus As Integer
        Dim dummy As String
        GetCustomEnterpriseFieldsFromRegistry()
        ' Dotted calls in this block go to objmilestones, while the version read and the refresh
        ' routines use objmilestonestemp.
        With objmilestones
            iReportInactiveTasks = Getcheckboxvalue(CHKReportInactive, "iReportInactiveTasks")
            iHighlightInactiveTasks = Getcheckboxvalue(CHKHighlightInactive, "iHighlightInactiveTasks")
            iLeaveSchedulesOpen = Getcheckboxvalue(LeavescheduleOpen, "iLeaveSchedulesOpen")
            Saveregistrysetting("refreshsymbolnotetype", CStr(refreshsymbolnotetype))
            iReportTasksNotTagged = Getcheckboxvalue(CHKReportTasksNotTagged, "iReportRasksNotTagged")
            SetIndividualPercentComplete = Getcheckboxvalue(CHKSetIndividualPercentComplete, "SetIndividualPercentComplete")
            highlightchangeddates = Getcheckboxvalue(CHKHighlightchangeddates, "highlightchangeddates")
            HighlightObsoleteMilestones = Getcheckboxvalue(CHKHighlightObsoleteMilestones, "highlightobsoletemilestones")
            RefreshPC = Getcheckboxvalue(CHKRefreshPC, "refreshPC")
            IgnoreTimes = Getcheckboxvalue(CHKIgnoreTimes, "Ignoretimes")
            iReportProjectTasksNotMatched = Getcheckboxvalue(CHKReportMissingProjectTasks, "iReportProjectTasksNotMatched")
            iRefreshOnlyVisibleTasks = Getcheckboxvalue(CHKRefreshOnlyVisible, "iRefreshOnlyVisibleTasks")
            ' A refresh-only-visible value of 1 is saved as "currentfilter"; anything else is
            ' saved as "alltasks".
            If iRefreshOnlyVisibleTasks = 1 Then
                Saveregistrysetting("whattoshowproject", "currentfilter")
            Else
                Saveregistrysetting("whattoshowproject", "alltasks")
            End If
            'translate start active symbol note field
            StartSymbolNoteField = CBStartSymbolNote.Text

            FinishSymbolNoteField = CBFinishSymbolNote.Text
            RefreshAllColumns = Getcheckboxvalue(CHKRefreshAllColumns, "RefreshAllColumns")
            iRefreshSymbolText = Getcheckboxvalue(CHKRefreshSymbolText, "iRefreshSymbolText")
            ' The box's choice is saved before the multi modes force AppendNewTasks to 0, so the
            ' stored setting keeps the user's choice while the run does not append. Str adds a
            ' leading space to non-negative numbers, so 1 is stored as " 1".
            AppendNewTasks = Getcheckboxvalue(CHKAppendTasks, "Refreshappendtasks")
            Saveregistrysetting("iAppendTasks", Str(AppendNewTasks))
            If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then
                AppendNewTasks = 0
            End If
            iReportExceptions = Getcheckboxvalue(CHKReportExceptions, "iReportExceptions")
            highlightchangeddates = Getcheckboxvalue(CHKHighlightchangeddates, "highlightchangeddates")
            ResetDates = Getcheckboxvalue(CHKResetDates, "ResetDates")
            refreshsymbolnotes = Getcheckboxvalue(RefreshNotes, "refreshnotes")
            PercentCompleteField = FixedUpText(CBPercentCompleteField.Text)

            ' The scan comes before the delete, so tagged status symbols are reported before any
            ' status symbol is removed; a return of 1 shows the message and calls CleanupAndEnd.
            If SetIndividualPercentComplete = 1 Then
                returnstatus = ScanScheduleForIssues(objmilestones) 'first scan for status bars to see if we can delete them
                If returnstatus = 1 Then
                    .displaymessagebox("This schedule has status symbols which are tagged.  Please change tagged symbols to normal or baseline usage type.")
                    CleanupAndEnd()
                End If
                .deleteallstatussymbols()
            End If

            ' Maps highlightchangeddates directly onto the HighlightMarkedSymbols property, 1 or
            ' 0.
            If highlightchangeddates = 1 Then
                .setmiscproperty("HighlightMarkedSymbols", 1)
            Else
                .setmiscproperty("HighlightMarkedSymbols", 0)
            End If
            ' Packs the finish line choices that are not "none" into slots 1 to 3 so no gaps
            ' remain; slot 0 is never used. Example: "none", "Name", "Duration" gives tempcount 2,
            ' and the lines become "Name", "Duration", "none".
            tempcount = 0
            If CBFinishSymbolTextLine1.Text <> "none" Then
                tempcount = tempcount + 1
                columnt(tempcount) = CBFinishSymbolTextLine1.Text
            End If
            If CBFinishSymbolTextLine2.Text <> "none" Then
                tempcount = tempcount + 1
                columnt(tempcount) = CBFinishSymbolTextLine2.Text
            End If
            If CBFinishSymbolTextLine3.Text <> "none" Then
                tempcount = tempcount + 1
                columnt(tempcount) = CBFinishSymbolTextLine3.Text
            End If
            FinishSymbolTextLine1 = "none"
            FinishSymbolTextLine2 = "none"
            FinishSymbolTextLine3 = "none"
            If tempcount > 0 Then FinishSymbolTextLine1 = columnt(1)
            If tempcount > 1 Then FinishSymbolTextLine2 = columnt(2)
            If tempcount > 2 Then FinishSymbolTextLine3 = columnt(3)
            ' Same packing for the three start line choices, into the separate columns array.
            tempcount = 0
            If CBStartSymbolTextLine1.Text <> "none" Then
                tempcount = tempcount + 1
                columns(tempcount) = CBStartSymbolTextLine1.Text
            End If
            If CBStartSymbolTextLine2.Text <> "none" Then
                tempcount = tempcount + 1
                columns(tempcount) = CBStartSymbolTextLine2.Text
            End If
            If CBStartSymbolTextLine3.Text <> "none" Then
                tempcount = tempcount + 1
                columns(tempcount) = CBStartSymbolTextLine3.Text
            End If
            StartSymbolTextLine1 = "none"
            StartSymbolTextLine2 = "none"
            StartSymbolTextLine3 = "none"
            If tempcount > 0 Then StartSymbolTextLine1 = columns(1)
            If tempcount > 1 Then StartSymbolTextLine2 = columns(2)
            If tempcount > 2 Then StartSymbolTextLine3 = columns(3)
            Saveregistrysetting("refreshSymbolTexttype", CStr(refreshSymbolTexttype))
            Saveregistrysetting("StartsymbolTextLine1", StartSymbolTextLine1)
            Saveregistrysetting("StartsymbolTextLine2", StartSymbolTextLine2)
            Saveregistrysetting("StartsymbolTextLine3", StartSymbolTextLine3)
            Saveregistrysetting("FinishsymbolTextLine1", FinishSymbolTextLine1)
            Saveregistrysetting("FinishsymbolTextLine2", FinishSymbolTextLine2)
            Saveregistrysetting("FinishsymbolTextLine3", FinishSymbolTextLine3)
            Saveregistrysetting("PercentCompleteField", PercentCompleteField)
            ' Each note field is saved under two keys; Load reads back the "StartSymbolNote" and
            ' "FinishSymbolNote" pair.
            Saveregistrysetting("StartSymbolNoteField", StartSymbolNoteField)
            Saveregistrysetting("FinishSymbolNoteField", FinishSymbolNoteField)
            Saveregistrysetting("StartSymbolNote", StartSymbolNoteField)
            Saveregistrysetting("FinishSymbolNote", FinishSymbolNoteField)
            iLeaveSchedulesOpen = Getcheckboxvalue(LeavescheduleOpen, "iLeaveSchedulesOpen")
            projectrefreshvariable = CBRefreshwith.Text
            Setcommonuniqueid(projectrefreshvariable)
            ' constraintvar is finally stored in lower case. The date box gets instring back while
            ' constraintdatedate takes FixedUpText's return value.
            constraintvar = CBConstraintField.Text
            instring = CConstraintDateFieldDateField.Text
            retval = FixedUpText(instring)
            CConstraintDateFieldDateField.Text = instring
            constraintdatedate = retval
            ' SelectedIndex is -1 when no constraint type is selected.
            ConstraintType = CBConstraintType.SelectedIndex
            constraintvar = LCase(CBConstraintField.Text)
            Saveregistrysetting("RefreshDependentSymbols", CStr(RefreshDependentSymbols))

            ' Hidden before the refresh so the form is off screen while the refresh runs.
            Me.Hide()

            Setcommonuniqueid(projectrefreshvariable)
            ' The Try with an empty Catch keeps a logging failure from stopping the refresh.
            dummy = objmilestonestemp.getmiscproperty("MilestonesVersion")
            Saveregistrysetting("caller", "milestones")
            Try
                Logthis2("Milestones version: " & dummy & " Project Version: " & msprojectversionstring)
            Catch ex As Exception

            End Try
            ' "psrefreshmenu" refreshes through a fetched application object. Any type containing
            ' neither "multi" nor "psrefresh" (InStr returns 0 when absent) uses the saved file
            ' name. Anything else, such as "refreshmulti", goes to the multi routine.
            If ProjectInterfaceType = "psrefreshmenu" Then
                GetAProjectAppObject()
                handlerefreshMain(objproject.Application, objproject, objmilestonestemp)
            Else
                If InStr(ProjectInterfaceType, "multi") = 0 And InStr(ProjectInterfaceType, "psrefresh") = 0 Then
                    MSProjectFileName = Getregistrysetting("refreshmsprojectfilename", "")
                    ' A saved file name of five characters or fewer, including an empty one, ends
                    ' the run through CleanupAndEnd instead of refreshing.
                    If Len(MSProjectFileName) > 5 Then
                        objproject = GetObjectForNamedFile()
                        handlerefreshMain(objproject.Application, objproject, objmilestonestemp)
                        ' Called after the refresh, so the log line above holds
                        ' msprojectversionstring as it was before this call.
                        GetMSProjectVersion(objproject)
                    Else
                        CleanupAndEnd()
                    End If

                Else
                    GetAProjectAppObject()
                    handlerefreshMultiFromCyvoVex(MicrosoftProjectObject, objmilestonestemp)
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Ends through CleanupAndEnd first, then hides the status form.
    ''' </summary>
    Private Sub HANDLECANCEL()
        CleanupAndEnd()
        FormStatusForm.Hide()
    End Sub
    Private Sub HANDLEHELP()
        HelpTopicName = "Microsoft_Project_Refresh_-_Refresh_a_Milestones_schedule.htm"
        Showthehelp(Me)
    End Sub

    Private Sub CHKReportTasksNotTagged_CheckedChanged(sender As Object, e As EventArgs) Handles CHKReportTasksNotTagged.CheckedChanged

    End Sub

    ''' <summary>
    ''' The wizard buttons are bound with Handles and only forward to the HANDLE routines, which
    ''' hold the work.
    ''' </summary>
    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        HANDLECANCEL()
    End Sub

    Private Sub WIZFINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        HANDLEREFRESH()
    End Sub

    Private Sub WIZHELPBUTTON_Click(sender As Object, e As EventArgs) Handles WIZHELPBUTTON.Click
        HANDLEHELP()
    End Sub

    ''' <summary>
    ''' Positions the form again once it is on screen; Load has already positioned it once.
    ''' </summary>
    Private Sub FormRefreshscreen_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        MoveTheForm(Me)
    End Sub

    Private Sub CHKColorcriticalred_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub CHKResetDates_CheckedChanged(sender As Object, e As EventArgs) Handles CHKResetDates.CheckedChanged

    End Sub

End Class
