''' <summary>
''' A form that loads five integer export options into checkboxes, lets the user change them, then
''' saves them and builds the schedules. On load, each option is read with
''' MPCWizMain.Getregistrysettinginteger into a shared MPCMainA field and shown as a checkbox, where
''' 1 means checked. Creating copies the checkboxes back into those same fields, saves each one with
''' Saveregistrysetting, and then calls MPCCreateProjFromMiles.Makeschedules. CBTagSchedule is
''' disabled whenever breaking up individual milestones is checked.
''' </summary>
Public Class FormExportToProject
    Private Sub ExportToProject_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        MPCWizFns.MoveTheForm(Me)

        Dim KeyName, Val As String

        ' A returned value of exactly 1 checks the box; 0 or any other value leaves it unchecked.
        KeyName = "iSetExportPercentComplete"
        Val = "0"
        MPCMainA.ISetExportPercentComplete = MPCWizMain.Getregistrysettinginteger(KeyName, Val)
        If MPCMainA.ISetExportPercentComplete = 1 Then
            SetPercentComplete.Checked = True
        Else
            SetPercentComplete.Checked = False
        End If

        KeyName = "igenerateallschedules"
        Val = "0"
        MPCMainA.IGenerateallschedules = MPCWizMain.Getregistrysettinginteger(KeyName, Val)
        If MPCMainA.IGenerateallschedules = 1 Then
            CBGenerateMultiple.Checked = True
        Else
            CBGenerateMultiple.Checked = False
        End If

        KeyName = "iResizerows"
        Val = "0"
        MPCMainA.Iresizerows = MPCWizMain.Getregistrysettinginteger(KeyName, Val)
        If MPCMainA.Iresizerows = 1 Then
            CBAdjustRowHeight.Checked = True
        Else
            CBAdjustRowHeight.Checked = False
        End If


        KeyName = "iTagforrefresh"
        Val = "0"
        MPCMainA.ITagforrefresh = MPCWizMain.Getregistrysettinginteger(KeyName, Val)
        If MPCMainA.ITagforrefresh = 1 Then
            CBTagSchedule.Checked = True
        Else
            CBTagSchedule.Checked = False
        End If


        KeyName = "iBreakupindmilestones"
        Val = "0"
        ' Changing CBBreakUpAllIndMilestones.Checked can also raise its CheckedChanged handler,
        ' which sets CBTagSchedule.Enabled by the same rule as these branches.
        MPCMainA.IBreakupindmilestones = MPCWizMain.Getregistrysettinginteger(KeyName, Val)
        If MPCMainA.IBreakupindmilestones = 1 Then
            CBBreakUpAllIndMilestones.Checked = True
            CBTagSchedule.Enabled = False
        Else
            CBBreakUpAllIndMilestones.Checked = False
            CBTagSchedule.Enabled = True

        End If

        ' This second read of igenerateallschedules runs last, so when set it disables
        ' CBTagSchedule on load; otherwise the rule from iBreakupindmilestones
        ' above still holds.
        KeyName = "igenerateallschedules"
        Val = "0"
        MPCMainA.IGenerateallschedules = MPCWizMain.Getregistrysettinginteger(KeyName, Val)
        If MPCMainA.IGenerateallschedules = 1 Then
            CBGenerateMultiple.Checked = True
            CBTagSchedule.Enabled = False
        Else
            CBGenerateMultiple.Checked = False
            ' If generate-all is off, this does not undo a disable from the break-up setting. For
            ' example, break-up 1 and generate 0 leave CBTagSchedule disabled.
            CBTagSchedule.Enabled = Not CBBreakUpAllIndMilestones.Checked

        End If


    End Sub

    Private Sub HANDLECANCEL()
        ' End stops the whole application here, not just this form.
        MPCMainA.Objmilestones1.KeepScheduleOpen()
        End
    End Sub


    Private Sub HandleCreateProjectClick()

        Dim index As Integer

        ' SelectedIndex is -1 when no project name field is chosen.
        index = CBProjectNameField.SelectedIndex

        ' Hiding rather than closing keeps the Closed and FormClosed handlers, which call
        ' CleanupAndEnd, from running before Makeschedules.
        Me.Hide()
        If index > -1 Then
            ' The combo index is shifted by one into realnames, so index 0 reads realnames(1) and
            ' index 2 reads realnames(3). With no selection, the value 1 is used.
            MPCMainA.Milestonesnamefield = MPCMainA.realnames(index + 1)
        Else
            MPCMainA.Milestonesnamefield = 1
        End If
        ' Every option is saved before Makeschedules runs, so the next load shows the same
        ' choices.
        MPCWizMain.Saveregistrysetting("milestonesnamefield", MPCMainA.Milestonesnamefield)

        If CBTagSchedule.Checked = True Then
            MPCMainA.ITagforrefresh = 1
        Else
            MPCMainA.ITagforrefresh = 0
        End If

        MPCWizMain.Saveregistrysetting("iTagforrefresh", MPCMainA.ITagforrefresh)
        If SetPercentComplete.Checked = True Then
            MPCMainA.ISetExportPercentComplete = 1
        Else
            MPCMainA.ISetExportPercentComplete = 0
        End If

        MPCWizMain.Saveregistrysetting("iSetExportPercentComplete", MPCMainA.ISetExportPercentComplete)
        ' This tests CheckState rather than Checked. An Indeterminate box, which reports Checked
        ' as True, is saved here as 0.
        If CBGenerateMultiple.CheckState = CheckState.Checked Then
            MPCMainA.IGenerateallschedules = 1
        Else
            MPCMainA.IGenerateallschedules = 0
        End If

        MPCWizMain.Saveregistrysetting("igenerateallschedules", MPCMainA.IGenerateallschedules)

        If CBAdjustRowHeight.Checked Then
            MPCMainA.Iresizerows = 1
        Else
            MPCMainA.Iresizerows = 0
        End If
        MPCWizMain.Saveregistrysetting("iresizerows", MPCMainA.Iresizerows)
        If CBBreakUpAllIndMilestones.Checked Then
            MPCMainA.IBreakupindmilestones = 1
        Else
            MPCMainA.IBreakupindmilestones = 0
        End If
        MPCWizMain.Saveregistrysetting("iBreakupindmilestones", MPCMainA.IBreakupindmilestones)
        MPCCreateProjFromMiles.Makeschedules()


    End Sub

    Private Sub TXTFinish_Click(sender As Object, e As EventArgs)
        HandleCreateProjectClick()
    End Sub

    Private Sub HANDLEHELP()
        MPCWizMain.HelpTopicName = "Microsoft_Project_Export_-_Create_a_Microsoft_Project_schedule_from_Milestones.htm"
        MPCWizFns.Showthehelp(Me)
    End Sub

    ''' <summary>
    ''' In WinForms both Closed and FormClosed are raised when the form closes, so CleanupAndEnd is
    ''' reached from each handler.
    ''' </summary>
    Private Sub FormExportToProject_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        MPCWizMain.CleanupAndEnd()

    End Sub

    Private Sub FormExportToProject_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MPCWizMain.CleanupAndEnd()
    End Sub

    Private Sub CBAdjustRowHeight_CheckedChanged(sender As Object, e As EventArgs) Handles CBAdjustRowHeight.CheckedChanged

    End Sub

    Private Sub WIZCREATESCHEDBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCREATESCHEDBUTTON.Click

        HandleCreateProjectClick()

    End Sub

    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click

        HANDLECANCEL()

    End Sub

    Private Sub CBBreakUpAllIndMilestones_CheckedChanged(sender As Object, e As EventArgs) Handles CBBreakUpAllIndMilestones.CheckedChanged

        ' This keeps CBTagSchedule disabled while break-up is checked and enables it again when
        ' break-up is unchecked, whatever CBGenerateMultiple shows.
        If CBBreakUpAllIndMilestones.Checked Then
            CBTagSchedule.Enabled = False
        Else
            CBTagSchedule.Enabled = True
        End If
    End Sub
End Class
