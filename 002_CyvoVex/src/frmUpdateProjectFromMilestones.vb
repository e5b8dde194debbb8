' Dialog that gathers choices for updating a project from milestones, storing them in shared
' variables before calling UpdateProjectfromMilestones. The radio buttons choose whether the start
' or the finish milestone date is used, OK copies the note checkbox and the chosen project field
' into shared state before starting the update, and Cancel ends the whole program.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmUpdateProjectFromMilestones
    Inherits System.Windows.Forms.Form

    Private Const HH_DISPLAY_TOPIC As Integer = &H0
    Private Const HH_HELP_CONTEXT As Integer = &HF
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByRef pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer
    Private i As Integer 'loop counter

    Private Sub CancelButton_Renamed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cleanup runs first because End stops the entire application at once, not just this form.
        Cleanup()
        End
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Hide()

        ' These settings go into shared variables because the update call takes no arguments.
        iUpdateSymbolNotes = getcheckboxvalue(cbUpdateNote, "iupdatesymbolnotes")
        whichProjectFieldtoUpdate = FixedUpText(cbProjectFieldtoUpdate.Text)
        DoStandardMessageBox("Be sure to save your Project file before beginning this process.  Press OK when ready.")
        UpdateProjectfromMilestones()
    End Sub

    Private Sub UpdateProjectFromMilestones_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The note option starts cleared each time the form loads.
        cbUpdateNote.CheckState = CheckState.Unchecked
    End Sub

    Private Sub UpdatewithStartDate_CheckedChanged(sender As Object, e As EventArgs)
        If rbUpdatewithStartDate.Checked = True Then
            ' Clearing the other button leaves one date source selected.
            rbUpdatewithfinishdate.Checked = False
            whichMilestonesFieldtoUseforUpdate = "start"
        End If
    End Sub

    Private Sub Updatewithfinishdate_CheckedChanged(sender As Object, e As EventArgs)
        If rbUpdatewithfinishdate.Checked = True Then
            rbUpdatewithStartDate.Checked = False
            whichMilestonesFieldtoUseforUpdate = "finish"
        End If
    End Sub

    Private Sub Picture2_Paint(sender As Object, e As PaintEventArgs) Handles Picture2.Paint

    End Sub

    Private Sub UpdateNote_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub HelpMePlease_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' The topic number must be set before showthehelp is called.
        HelpTopicNumber = 68
        showthehelp(Me)
    End Sub
End Class
