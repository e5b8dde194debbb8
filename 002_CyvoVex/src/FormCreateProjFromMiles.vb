' Presents options for building Microsoft Project schedules from milestones, holding each option
' as a 0/1 integer in shared variables that are persisted through the registry. On load, each
' stored value (default "0") is read into its shared variable and mirrored onto a checkbox. Both
' create buttons funnel into HandleCreateProjectClick, which hides the form, reads the checkboxes
' back into the variables, saves them, and then calls Makeschedules. The cancel buttons call
' KeepScheduleOpen and then end the whole application.
Option Strict Off
Option Explicit On
Friend Class FormCreateProjFromMiles
	Inherits System.Windows.Forms.Form
	
	' Show the help - this is for version 1.0 or later -- meaning Win95/98/NT
	Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer
	Private Const HH_DISPLAY_TOPIC As Integer = &H0
	Private Const HH_HELP_CONTEXT As Integer = &HF

    ''' <summary>
    ''' Guards the checkbox handlers; while True they return without touching the shared settings.
    ''' </summary>
    Dim isinitializing As Boolean

    ''' <summary>
    ''' Keeps igenerateallschedules in step with the checkbox as it changes, using 1 for checked and
    ''' 0 otherwise.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Generate multiple
        If isinitializing = True Then
            Exit Sub
        End If

        If CBGenerateMultiple.CheckState = System.Windows.Forms.CheckState.Checked Then
            igenerateallschedules = 1
        Else
            igenerateallschedules = 0
        End If
	End Sub

    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'adjust row height
        If isinitializing = True Then
            Exit Sub
        End If

        If CBAdjustRowHeight.CheckState = System.Windows.Forms.CheckState.Checked Then
            iresizerows = 0
        Else
            iresizerows = 1
        End If
	End Sub

    Private Sub FormMPCCreateProjFromMiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim id2 As String

        MoveTheForm(Me)

        id2 = "iSetExportPercentComplete"
        ' Settings come back as integers; a missing value falls back to "0", which leaves the
        ' matching checkbox cleared.
        ISetExportPercentComplete = Getregistrysettinginteger(id2, "0")

        If ISetExportPercentComplete = 1 Then
            SetPercentComplete.Checked = True
        Else
            SetPercentComplete.Checked = False
        End If

        id2 = "igenerateallschedules"
        igenerateallschedules = Getregistrysettinginteger(id2, "0")

        If igenerateallschedules = 1 Then
            CBGenerateMultiple.Checked = True
        Else
            CBGenerateMultiple.Checked = False
        End If

        id2 = "iResizerows"
        iresizerows = Getregistrysettinginteger(id2, "0")

        If iresizerows = 1 Then
            CBAdjustRowHeight.Checked = True
        Else
            CBAdjustRowHeight.Checked = False
        End If

        id2 = "iTagforrefresh"
        ITagforrefresh = Getregistrysettinginteger(id2, "0")

        If ITagforrefresh = 1 Then
            CBTagSchedule.Checked = True
        Else
            CBTagSchedule.Checked = False
        End If

        id2 = "iBreakupindmilestones"
        iBreakupindmilestones = Getregistrysettinginteger(id2, "0")

        If iBreakupindmilestones = 1 Then
            CBBreakUpAllIndMilestones.Checked = True
        Else
            CBBreakUpAllIndMilestones.Checked = False
        End If

        id2 = "igenerateallschedules"
        igenerateallschedules = Getregistrysettinginteger(id2, "0")

        If igenerateallschedules = 1 Then
            CBGenerateMultiple.Checked = True
        Else
            CBGenerateMultiple.Checked = False
        End If
    End Sub

    Private Sub CBGenerateMultiple_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBGenerateMultiple.CheckedChanged
	End Sub

	
    Private Sub CreateProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BTNCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' End follows immediately and stops the whole application, so KeepScheduleOpen must run
        ' first.
        Objmilestones1.KeepScheduleOpen()

        End
    End Sub

    Private Sub BTNHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The topic number and page name are set before Showthehelp is called with this form.
        HelpTopicNumber = 92
        HelpTopicName = "Microsoft_Project_Export_-_Create_a_Microsoft_Project_schedule_from_Milestones.htm"
        Showthehelp(Me)
    End Sub

    Private Sub TXTFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleCreateProjectClick()
    End Sub

    Private Sub HandleCreateProjectClick()
        Dim localret As Integer
        Dim id2 As String
        Dim izz As String

        ' SelectedIndex is -1 when no name field is chosen.
        localret = CBProjectNameField.SelectedIndex

        ' The dialog is hidden before the settings are written and the schedules are built.
        Me.Hide()

        ' The combo index is offset by one into realnames, so the first entry (index 0) maps to
        ' realnames(1) and index 2 maps to realnames(3); with nothing selected, 1 is stored
        ' instead.
        If localret > -1 Then
            Milestonesnamefield = realnames(localret + 1)
        Else
            Milestonesnamefield = 1
        End If
        id2 = "milestonesnamefield"
        izz = Milestonesnamefield
        ' Option Strict Off lets integer values pass through the String variables; in every call
        ' the key name is the first argument, whichever variable holds it.
        Saveregistrysetting(id2, izz)

        If CBTagSchedule.Checked = True Then
            ITagforrefresh = 1
        Else
            ITagforrefresh = 0
        End If
        izz = "iTagforrefresh"
        id2 = ITagforrefresh
        Saveregistrysetting(izz, id2)

        If SetPercentComplete.Checked = True Then
            ISetExportPercentComplete = 1
        Else
            ISetExportPercentComplete = 0
        End If
        id2 = "iSetExportPercentComplete"
        izz = ISetExportPercentComplete
        Saveregistrysetting(id2, izz)

        If CBGenerateMultiple.CheckState = System.Windows.Forms.CheckState.Checked Then
            igenerateallschedules = 1
        Else
            igenerateallschedules = 0
        End If
        izz = "igenerateallschedules"
        id2 = igenerateallschedules
        Saveregistrysetting(izz, id2)

        If CBAdjustRowHeight.Checked = True Then
            iresizerows = 1
        Else
            iresizerows = 0
        End If
        id2 = "iresizerows"
        izz = iresizerows
        Saveregistrysetting(id2, izz)


        If CBBreakUpAllIndMilestones.Checked = True Then
            iBreakupindmilestones = 1
        Else
            iBreakupindmilestones = 0
        End If

        izz = "iBreakupindmilestones"
        id2 = iBreakupindmilestones
        Saveregistrysetting(izz, id2)

        ' Schedule generation starts only after every option has been copied into its shared
        ' variable and saved.
        MPCCreateProjFromMiles.Makeschedules()
    End Sub

    Private Sub TXTCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Objmilestones1.KeepScheduleOpen()
        End
    End Sub

    Private Sub WIZHELPBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZHELPBUTTON.Click
        HelpTopicNumber = 92
        HelpTopicName = "Microsoft_Project_Export_-_Create_a_Microsoft_Project_schedule_from_Milestones.htm"
        Showthehelp(Me)

    End Sub

    ''' <summary>
    ''' Follows the same path as TXTFinish_Click, so either create button saves identical settings
    ''' before building schedules.
    ''' </summary>
    Private Sub WIZCREATESCHEDBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCREATESCHEDBUTTON.Click
        HandleCreateProjectClick()


    End Sub

    Private Sub WIZCANCELBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        Objmilestones1.KeepScheduleOpen()
        End
    End Sub
End Class
