Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Partial Class MPCCreateProjFromMilesForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' While True, the CheckStateChanged handlers leave the export globals untouched, so setting
	''' the checkboxes from stored defaults does not overwrite them.
	''' </summary>
	Private isinitializing As Boolean
	
	Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
	''' <summary>
	''' With HH_HELP_CONTEXT the last HtmlHelp argument is read as a context number within
	''' helpfilename.
	''' </summary>
	Private Const HH_HELP_CONTEXT As Integer = &HF
	Private Const HH_DISPLAY_TOPIC As Integer = &H0
	
	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
		
		If isinitializing Then
			Exit Sub
		End If
		
		If Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
			generateallschedules = True ' generate for each task that is configured to do so
		Else
			generateallschedules = False ' generate once for this schedule only
		End If
		
	End Sub
	
	Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
		
		If isinitializing Then
			Exit Sub
		End If
		
		If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
			resizerows = True
		Else
			resizerows = False
		End If
		
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		
		' checks to see if we have valid information for the form.
		x = ProjectNameField.SelectedIndex
		' The dialog is hidden, not closed, before the export runs.
		Me.Hide()
		
		' the master has values in the columna column
		' the combo box has a value greater than -1
		If x > -1 Then
			' realnames is indexed from 1 while the combo is 0-based, so item 0 maps to
			' realnames(1); no selection falls back to column 1.
			milestonesnamefield = realnames(x + 1)
		Else
			milestonesnamefield = 1
		End If
		
		
		' put the settings into the registry to have as defaults next time the menu is invoked
		If generateallschedules Then
			' Only generateallschedules and resizerows are stored as defaults; tagforrefresh and
			' the chosen column are not.
			Call pcwizmain.saveregistrysetting("generateallschedules", 1)
		Else
			Call pcwizmain.saveregistrysetting("generateallschedules", 0)
		End If
		
		
		If resizerows Then
			Call pcwizmain.saveregistrysetting("resizerows", 1)
		Else
			Call pcwizmain.saveregistrysetting("resizerows", 0)
		End If
		
		' loads all the schedules
		Call makeschedules()
		
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		
		' End stops the program at once and skips form closing events, so the schedule is kept
		' open before it.
		objmilestones1.KeepScheduleOpen()
		End ' exit program

	End Sub
	
	Private Sub Helpbutton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Helpbutton_Renamed.Click
		Dim conthelp As Integer
		
		conthelp = HtmlHelp(Me.Handle.ToInt32, helpfilename, HH_HELP_CONTEXT, 2)
		
	End Sub
	
	Private Sub TagSchedule_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TagSchedule.CheckStateChanged
		
		If isinitializing Then
			Exit Sub
		End If
		
		If TagSchedule.CheckState = System.Windows.Forms.CheckState.Checked Then
			tagforrefresh = True
		Else
			tagforrefresh = False
		End If
		
	End Sub
	
	Private Sub TagSchedule_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TagSchedule.CheckedChanged
		
	End Sub
End Class
