Option Strict Off
Option Explicit On
''' <summary>
''' Only the WIZ buttons are wired here. Choices are left in shared settings for
''' UpdateProjectfromMilestones to read, not returned as a dialog result.
''' </summary>
Public Class FormUpdateProjectFromMilestones

    Private Declare Ansi Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer

    Private Sub UpdateProjectFromMilestones_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Always starts unchecked, so updating notes must be chosen again each time.
        CBUpdateNote.CheckState = 0
        CBRefreshwith.Text = Getregistrysetting("projectrefreshvariable", "Unique ID")
    End Sub

    Private Sub UpdatewithStartDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBUpdatewithStartDate.CheckedChanged
        If RBUpdatewithStartDate.Checked = True Then
            RBUpdatewithfinishdate.Checked = False
            whichMilestonesFieldtoUseforUpdate = "start"
        End If
    End Sub

    Private Sub Updatewithfinishdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBUpdatewithfinishdate.CheckedChanged
        If RBUpdatewithfinishdate.Checked = True Then
            RBUpdatewithStartDate.Checked = False
            whichMilestonesFieldtoUseforUpdate = "finish"
        End If
    End Sub

    Private Sub BTNUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Hide()
        iUpdateSymbolNotes = Getcheckboxvalue(CBUpdateNote, "iupdatesymbolnotes")
        whichProjectFieldtoUpdate = FixedUpText(CBProjectFieldtoUpdate.Text)
        DoStandardMessageBox("Be sure to save your Project file before beginning this process.  Press OK when ready.")
        UpdateProjectfromMilestones()
    End Sub

    Private Sub BTNHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        helptopicfile = "Microsoft_Project_Export_-_Update_Project_from_Milestones.htm"
        Showthehelp(Me)
    End Sub
    Private Sub BTNCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub BTNCancel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        CleanupAndEnd()
    End Sub
    ''' <summary>
    ''' helptopicfile must be set before Showthehelp, which reads it.
    ''' </summary>
    Private Sub HANDLEHELP()
        helptopicfile = "Microsoft_Project_Export_-_Update_Project_from_Milestones.htm"
        Showthehelp(Me)
    End Sub

    Private Sub HANDLECANCEL()
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' The form is TopMost, so it is hidden first or it would stay above the save prompt. Both
    ''' settings are stored before the update runs because it reads them.
    ''' </summary>
    Private Sub HANDLEUPDATE()
        Me.Hide()
        iUpdateSymbolNotes = Getcheckboxvalue(CBUpdateNote, "iupdatesymbolnotes")
        ' The combo box is editable, so Text may be typed rather than picked from the list.
        whichProjectFieldtoUpdate = FixedUpText(CBProjectFieldtoUpdate.Text)
        ' UpdateProjectfromMilestones finds the tasks by the field saved here.
        projectrefreshvariable = FixedUpText(CBRefreshwith.Text)
        Call Setcommonuniqueid(projectrefreshvariable)
        DoStandardMessageBox("Be sure to save your Project file before beginning this process.  Press OK when ready.")
        UpdateProjectfromMilestones()
    End Sub

    Private Sub WIZHELPBUTTON_Click(sender As Object, e As EventArgs) Handles WIZHELPBUTTON.Click
        HANDLEHELP()
    End Sub

    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        HANDLECANCEL()
    End Sub

    Private Sub WIZUPDATEBUTTON_Click(sender As Object, e As EventArgs) Handles WIZUPDATEBUTTON.Click
        HANDLEUPDATE()
    End Sub



End Class
