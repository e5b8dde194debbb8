' Wizard page where the user picks a color theme and related styling options, and each change is
' applied straight to the objmilestonestemp object. Load fills the theme combo from a
' pipe-separated list, sets the default check states and only then sets bFinalOptions2Initialized,
' which Reapplycolortheme checks before applying a theme. Every control handler except the
' highlights box ends in Reapplycolortheme. Finish hides the form, stores the paper size and bar
' settings, and then builds the chart.
Option Strict Off
Option Explicit On
Public  Class FormWizardColorTheme
	Inherits System.Windows.Forms.Form

	'get help constants
	Private Const HH_DISPLAY_TOPIC As Integer = &H0
	Private Const HH_HELP_CONTEXT As Integer = &HF 'display mapped numeric value in dwData
	Private Declare Ansi Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer
	
	''' <summary>
	''' Closing the window by any means takes the same cleanup path as Cancel.
	''' </summary>
	Private Sub FormFinalOptions2_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		CleanupAndEnd
	End Sub
	
	Private Sub FormFinalOptions2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Kept False while the controls are set up, so that change events raised during Load exit
		' Reapplycolortheme before any theme is applied.
		bFinalOptions2Initialized = False
		applyshadowsandhighlights = SetCheckBoxValue(CHKHighlights,"applyshadowsandhighlights")
		
		' Only the "codedsymbols" template needs the field list set up; any other template skips
		' it.
		Select Case ptemplatename
			Case "codedsymbols"
				Setupoptfieldlist
			Case Else
		End Select
		
		Dim ss As String = objmilestonestemp.getcolorthemelist
		Dim sslist() As String
		Dim u, j As Integer
		sslist = Split(ss, "|")
		u = UBound(sslist)
		
		bLeaveOutGridlines = False
		bIncludeToolboxColors = True
		CHKToolBoxColors.CheckState = System.Windows.Forms.CheckState.Checked
		CHKLeaveOutGridlines.CheckState = System.Windows.Forms.CheckState.Unchecked
		' The current theme is saved under this name, and the loop below drops that name in any
		' letter case so it is not offered as a choice.
		objmilestonestemp.SaveColorTheme("mlsCurrentThemeToolbar")
		CBcolortheme.Items.Add("none")
		' The loop stops at u - 1, so the last piece after the final "|" is never added. For
		' example, "aqua|mlsCurrentThemeToolbar|" splits into three pieces, u is 2, and only
		' "aqua" is added.
		For j = 0 To u - 1
			If LCase(sslist(j)) <> "mlscurrentthemetoolbar" Then CBcolortheme.Items.Add(sslist(j))
		Next 
		CBColorThemeShading.Text = "Use Schedule Shading"
		CBcolortheme.Text = "none"
		
		MoveTheForm(Me)
		bFinalOptions2Initialized = True
		Refreshpictures
		
	End Sub
	
	Public Sub Reapplycolortheme()
		Dim mytemp, cthemename As String
		Dim mtemp As Object
		
		mtemp = objmilestonestemp
		cthemename = CBcolortheme.Text
		' An empty or very short name falls back to Aqua. "none" has four letters, so it passes
		' through to the check below.
		If Len(cthemename) < 3 Then
			cthemename = "aqua"
			CBcolortheme.Text = "Aqua"
		End If
		' The comparison is case-sensitive. "none" only refreshes the pictures and applies no
		' theme.
		If cthemename <> "none" Then
			
			If bFinalOptions2Initialized = False Then Exit Sub
			
			If CHKToolBoxColors.CheckState = System.Windows.Forms.CheckState.Checked Then
				bIncludeToolboxColors = True
			Else
				bIncludeToolboxColors = False
			End If
			If bIncludeToolboxColors = True Then mytemp = "True" Else mytemp = "False"
			' cthemename is reused here to hold the gridline flag as "True" or "False". The theme
			' name itself is read again from the combo text.
			If bLeaveOutGridlines = True Then cthemename = "True" Else cthemename = "False"
			' mtemp is typed Object, so with Option Strict Off this call is bound at run time.
			mtemp.applycolorthemeex(CBcolortheme.Text, shadingtype, mytemp, cthemename, "True")
			
			' A value of 1 paints horizontal connector 8 and symbols 15 and 16 red. Any other
			' value paints them grey 192.
			If icriticaltasksRed = 1 Then
				mtemp.SetToolboxHorizontalConnectorProperty(8, "FillColor", RGB(255, 0, 0))
				mtemp.SetToolboxSymbolProperty(15, "FillColor", RGB(255, 0, 0))
				mtemp.SetToolboxSymbolProperty(16, "FillColor", RGB(255, 0, 0))
			Else
				mtemp.SetToolboxHorizontalConnectorProperty(8, "FillColor", RGB(192, 192, 192))
				mtemp.SetToolboxSymbolProperty(15, "FillColor", RGB(192, 192, 192))
				mtemp.SetToolboxSymbolProperty(16, "FillColor", RGB(192, 192, 192))
			End If
			
			mtemp.refresh
		End If
		Refreshpictures
		mtemp = Nothing
		
	End Sub
	
	Private Sub CBColorThemeShading_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBColorThemeShading.SelectedIndexChanged
		Dim k As Integer
		' The third item (index 2) maps to shading type 4, not 3. Other items map to index plus
		' one, and no selection (-1) gives 0.
		k = CBColorThemeShading.SelectedIndex + 1
		If k = 3 Then
			shadingtype = 4
		Else
			shadingtype = k
		End If
		Call Reapplycolortheme
	End Sub
	
	Private Sub Getfinalsettings()
		' Reads the paper size from the layout options page, so that form must still hold its
		' selection.
		papersizestring = FormWizardScheduleLayoutOptions.CBPaperSizes.Text
		Saveregistrysetting("spibarstring", spibarstring)
	End Sub
	
	Private Sub CHKLeaveOutGridlines_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKLeaveOutGridlines.CheckedChanged
		If CHKLeaveOutGridlines.CheckState = System.Windows.Forms.CheckState.Checked Then
			bLeaveOutGridlines = True
		Else
			bLeaveOutGridlines = False
		End If
		Call Reapplycolortheme
	End Sub

	Private Sub ToolBoxColors_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKToolBoxColors.CheckedChanged
		If CHKToolBoxColors.CheckState = System.Windows.Forms.CheckState.Checked Then
			bIncludeToolboxColors = True
		Else
			bIncludeToolboxColors = False
		End If
		Call Reapplycolortheme
	End Sub
	
	
	Private Sub Highlights_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKHighlights.CheckedChanged
	    ' This only stores the value and does not reapply the theme.
	    applyshadowsandhighlights = Getcheckboxvalue(CHKHighlights,"applyshadowsandhighlights")
	End Sub
	
	Private Sub CBcolortheme_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcolortheme.SelectedIndexChanged
	   Call Reapplycolortheme
	End Sub
	
	Private Sub HandleCancel()
		
		CleanupAndEnd
		
	End Sub
	
	Private Sub HandleBack()
		
		Shownewform(FormWizardScheduleLayoutOptions, Me)
		
	End Sub
	
	Private Sub HandleFinish()
	
		' The form is hidden before the settings are read and the chart is built.
		Me.Hide
		Call Getfinalsettings()
		MakeMPchart()
		
	End Sub
	
	Private Sub HandleNext()
		
		' Next only stores the settings and does not move to another page.
		Call Getfinalsettings()
		
	End Sub
	
	Private Sub TXTNext_Click(sender As Object, e As EventArgs)
		HandleNext()
	End Sub
	
	
	Private Sub BTNBack_Click(sender As Object, e As EventArgs)
		
		
	End Sub
	
	Private Sub TXTBack_Click(sender As Object, e As EventArgs)
		HandleBack()
	End Sub
	
	Private Sub TXTCancel_Click(sender As Object, e As EventArgs)
		HandleCancel()
	End Sub
	
	Private Sub TXTFinish_Click(sender As Object, e As EventArgs)
		HandleFinish()
	End Sub
	
	Private Sub CANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
		HandleCancel()
	End Sub
	
	Private Sub FINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
		Me.Hide
		Call Getfinalsettings()
		' Unlike HandleFinish, this button hands the project and milestone objects to
		' HandleFinishx.
		HandleFinishx(objproject, objmilestonestemp)
	End Sub
	
	Private Sub BACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
		HandleBack()
	End Sub
	
End Class
