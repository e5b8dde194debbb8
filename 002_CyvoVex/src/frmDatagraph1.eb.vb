' Restores saved data graph choices when the form loads, counts how many value sets each graph
' will plot, and copies the second graph's selections into frmDatagraph2's controls.
' getdatagraphinfo later recounts from those controls, and updatepic uses that state to set the
' second graph's visibility, height and line or bar style on objmilestonestemp. initnums fills the
' number field dropdowns on frmDatagraph2 and frmstops once. Back and Cancel both save settings
' before leaving the form.
Option Strict Off
Option Explicit On
#Const CONVERSIONSUPPORT = True
#Const TARGET_32BIT = True
#Const HOST_32BIT = True
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic
Partial Friend Class frmDatagraph1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Settings are saved and the schedule is prepared before frmformat is shown, so the next form
	''' sees the current choices.
	''' </summary>
	Private Sub Back_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		savedgsettings()
		getschedreadyforsymbology()
		shownewform(frmformat, Me, 1)
	End Sub

	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Cancel Click event handler.
		savedgsettings()
		Cleanup()
	End Sub

	Private Sub costtype1_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub

	Private Sub costtype2_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub

	Private Sub frmDatagraph1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' The stored position is in twips. Only X and Y are specified, so the zero width and
		' height passed here are ignored.
		Me.SetBounds(VB6.TwipsToPixelsX(Milesxpos), VB6.TwipsToPixelsY(Milesypos), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
		' This flag stays False while controls are being filled and is set True only when loading
		' finishes.
		bDataGraphInitialized = False
		If Graph2Type = "line" Then frmDatagraph2.graph2line.Checked = True
		numberofvaluesetsonDataGraph1 = 0
		costtype1 = getregistrysetting("costtype1", "none")
		' A cost type counts only if it is not "none" and has at least three characters. For
		' example, a stored "ab" is not counted, and it is reset to "none" further down.
		If costtype1 <> "none" And Len(costtype1) > 2 Then numberofvaluesetsonDataGraph1 += 1
		costtype2 = getregistrysetting("costtype2", "none")
		If costtype2 <> "none" And Len(costtype2) > 2 Then numberofvaluesetsonDataGraph1 += 1
		costtype3 = getregistrysetting("costtype3", "none")
		If costtype3 <> "none" And Len(costtype3) > 2 Then numberofvaluesetsonDataGraph1 += 1
		numberofvaluesetsonDataGraph2 = 0
		costtype4 = getregistrysetting("costtype4", "none")
		If costtype4 <> "none" And Len(costtype4) > 2 Then numberofvaluesetsonDataGraph2 += 1
		costtype5 = getregistrysetting("costtype5", "none")
		If costtype5 <> "none" And Len(costtype5) > 2 Then numberofvaluesetsonDataGraph2 += 1
		costtype6 = getregistrysetting("costtype6", "none")
		If costtype6 <> "none" And Len(costtype6) > 2 Then numberofvaluesetsonDataGraph2 += 1
		' The second graph is shown when any of costtype4 to costtype6 is set.
		If numberofvaluesetsonDataGraph2 > 0 Then
			frmDatagraph2.ShowGraph2.Checked = True
			frmDatagraph2.graph2line.Enabled = True
			frmDatagraph2.Graph2Type.Enabled = True
		Else
			frmDatagraph2.ShowGraph2.Checked = False
		End If

		' The defaults are "0", so a missing setting leaves the matching cumulative checkbox
		' cleared below.
		graphcum1 = getregistrysetting("graphcum1", "0")
		graphcum2 = getregistrysetting("graphcum2", "0")
		graphcum3 = getregistrysetting("graphcum3", "0")
		graphcum4 = getregistrysetting("graphcum4", "0")
		graphcum5 = getregistrysetting("graphcum5", "0")
		graphcum6 = getregistrysetting("graphcum6", "0")
		' This repeats the earlier decision with the same count, so ShowGraph2 does not change.
		If numberofvaluesetsonDataGraph2 > 0 Then
			frmDatagraph2.ShowGraph2.Checked = True
		Else
			frmDatagraph2.ShowGraph2.Checked = False
		End If
		If graphcum4 = 1 Then
			frmDatagraph2.graphcum4.Checked = True
		Else
			frmDatagraph2.graphcum4.Checked = False
		End If
		If graphcum5 = 1 Then
			frmDatagraph2.graphcum5.Checked = True
		Else
			frmDatagraph2.graphcum5.Checked = False
		End If
		If graphcum6 = 1 Then
			frmDatagraph2.graphcum6.Checked = True
		Else
			frmDatagraph2.graphcum6.Checked = False
		End If

		' Values that are too short become "none". That keeps the combo text consistent with
		' getdatagraphinfo, which counts any text other than "none".
		If Len(costtype1) < 3 Then costtype1 = "none"
		If Len(costtype2) < 3 Then costtype2 = "none"
		If Len(costtype3) < 3 Then costtype3 = "none"
		If Len(costtype4) < 3 Then costtype4 = "none"
		If Len(costtype5) < 3 Then costtype5 = "none"
		If Len(costtype6) < 3 Then costtype6 = "none"

		' Only the second graph's cost types are pushed into controls; costtype1 to costtype3 stay
		' in variables.
		frmDatagraph2.costtype4.Text = costtype4
		frmDatagraph2.costtype5.Text = costtype5
		frmDatagraph2.costtype6.Text = costtype6
		frmDatagraph2.costtype4.Enabled = True
		bDataGraphInitialized = True
	End Sub

	Sub savedgsettings()
		saveregistrysetting("dg1overlay", Str(Dg1overlay))
		frmDatagraph2.getdatagraphinfo()
	End Sub
	Sub datagraph1checkboxchecked()
		Call updatepic()
	End Sub
	''' <summary>
	''' Counts are refreshed first. A visible second graph gets height 0.7, a hidden one height 0,
	''' and a checked Graph2Type means Bar.
	''' </summary>
	Sub updatepic()
		Call getdatagraphinfo()
		If frmDatagraph2.ShowGraph2.Checked = True Then
			' graphing
			objmilestonestemp.setdatagraphproperty(2, "Showgraph", "on")
			objmilestonestemp.setdatagraphproperty(2, "Height", 0.7)
		Else
			objmilestonestemp.setdatagraphproperty(2, "Showgraph", "off")
			objmilestonestemp.setdatagraphproperty(2, "Height", 0)
		End If
		If frmDatagraph2.Graph2Type.Checked = True Then

			objmilestonestemp.setdatagraphproperty(2, "LineBar", "Bar")
		Else

			objmilestonestemp.setdatagraphproperty(2, "LineBar", "Line")
		End If
	End Sub
	''' <summary>
	''' Both counters are reset but only the second graph is recounted, so the first graph's count
	''' stays zero after this call.
	''' </summary>
	Sub getdatagraphinfo()
		numberofvaluesetsonDataGraph1 = 0
		numberofvaluesetsonDataGraph2 = 0


		If frmDatagraph2.costtype4.Text <> "none" Then numberofvaluesetsonDataGraph2 += 1
		If frmDatagraph2.costtype5.Text <> "none" Then numberofvaluesetsonDataGraph2 += 1
		If frmDatagraph2.costtype6.Text <> "none" Then numberofvaluesetsonDataGraph2 += 1

	End Sub

	''' <summary>
	''' The flag makes the fill run once, so repeat calls cannot add duplicate items. The loop stops
	''' at the first empty entry or after index 58, which is 59 entries at most. Each name is added
	''' to five lists.
	''' </summary>
	Sub initnums()
		Dim n As Integer
		If bnumfieldsinitialized = True Then Exit Sub
		bnumfieldsinitialized = True
		Call setupnumberfields()
		n = 0
		Do
			If numberfieldlist(n) = "" Then Exit Do
			If Len(numberfieldlist(n)) > 0 Then frmDatagraph2.costtype4.Items.Add((numberfieldlist(n)))
			If Len(numberfieldlist(n)) > 0 Then frmDatagraph2.costtype5.Items.Add((numberfieldlist(n)))
			If Len(numberfieldlist(n)) > 0 Then frmDatagraph2.costtype6.Items.Add((numberfieldlist(n)))
			If Len(numberfieldlist(n)) > 0 Then frmstops.stoplightA.Items.Add((numberfieldlist(n)))
			If Len(numberfieldlist(n)) > 0 Then frmstops.stoplightB.Items.Add((numberfieldlist(n)))
			n = n + 1
		Loop While n <= 58
	End Sub

	''' <summary>
	''' This handler and the next also handle MyBase.Load but do nothing; the work is done in
	''' frmDatagraph1_Load.
	''' </summary>
	Private Sub frmDatagraph1_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

	End Sub

	Private Sub frmDatagraph1_Load_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


	End Sub
End Class
