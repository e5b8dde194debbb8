''' <summary>
''' Clamps toolbox choices for horizontal connectors and symbols to fixed ranges, then forwards them
''' to MPCcyvovexmain.objmilestones.
''' </summary>
Module MPCGanttGraphs
	Private x As Integer
	Private Sub settoolboxHorizontalConnectorProperty(ByRef whichconn As Integer, ByRef whichtype As String, ByRef whichchoice As Integer)
		Select Case whichtype
			Case "type"
				' An out-of-range choice resets to 1, and because the parameter is ByRef, the
				' caller's variable changes too: 50 becomes 1.
				If whichchoice < 1 Or whichchoice > 42 Then
					whichchoice = 1
				End If
			Case "FillPattern"
				If whichchoice < 1 Or whichchoice > 57 Then
					whichchoice = 1
				End If
			' Visual Basic cases never fall through, so colour choices skip the linePattern check
			' and pass unchanged.
			Case "outlinecolor"
			Case "linePattern"
				If whichchoice < 1 Or whichchoice > 26 Then
					whichchoice = 1
				End If
			Case "fillcolor"

		End Select
		MPCcyvovexmain.objmilestones.settoolboxHorizontalConnectorProperty(whichconn, whichtype, whichchoice)
	End Sub
	Private Sub settoolboxsymbolproperty(ByRef whichsymbol As Integer, ByRef whichtype As String, ByRef whichchoice As Integer)
		Select Case whichtype
			Case "type"
				If whichchoice < 1 Or whichchoice > 97 Then
					whichchoice = 1
				End If
			Case "fillcolor"
			Case "outlinecolor"
			Case "verticallevel"
				' Vertical level runs from 0 to 2, so invalid values fall back to 0, not 1.
				If whichchoice < 0 Or whichchoice > 2 Then
					whichchoice = 0
				End If
		End Select
		MPCcyvovexmain.objmilestones.settoolboxsymbolproperty(whichsymbol, whichtype, whichchoice)
	End Sub
End Module
