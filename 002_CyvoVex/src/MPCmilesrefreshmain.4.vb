' Copies a task's current percent complete onto one milestone symbol's "Percent1Override"
' property, and records the change when it moves by more than one point.
Option Strict Off
Option Explicit On
Partial Module MPCmilesrefreshmain
	
	Public Sub RefreshindividualsymbolSmartly(ByVal mlstask As Integer, ByVal nsym As Integer, ByVal bIsStartSymbol As Boolean, ByVal currentuniqueid As String)
		
		Dim newpercent As Double
		Dim oldpercent As Double
		Dim pctdiff As Integer
		
		Try
			
			' Lowercases the shared field name and strips its spaces before the lookup.
			MPCWizMain.PercentCompleteField = LCase(Replace(MPCWizMain.PercentCompleteField, " ", ""))
			
			
			newpercent = Getpercentcompletevalue(MPCWizMain.PercentCompleteField, tsk)
			
			' check if symbol is milestone
			If CInt(objmilestones.ismilestone(mlstask, nsym)) = 1 Then
				
				If bIsStartSymbol = False Then
					objmilestones.setsymbolproperty(mlstask, nsym, "100PercentNeededToFillMilestones", 1)
				Else
					objmilestones.setsymbolproperty(mlstask, nsym, "100PercentNeededToFillMilestones", 0)
				End If
			End If
			
			oldpercent = objmilestones.getsymbolproperty(mlstask, nsym, "Percent1Override")
			
			' CInt rounds the gap first: old 40 and new 41.4 give 1, which is not above 1, so
			' nothing is updated.
			pctdiff = System.Math.Abs(CInt(oldpercent - newpercent))
			
			' An old value of -1 always forces the update.
			If pctdiff > 1 Or oldpercent = -1 Then
				
				If bIsStartSymbol = True Or newpercent > 99 Then
					' When the old value is -1, the value is stored but no record is written.
					If oldpercent >= 0 Then
						
						refreshoutputstring = "Task row: " & mlstask & " Symbol: " & nsym & " UID: " & currentuniqueid & " Old: " & oldpercent & "%,  New: " & Str(newpercent) & "%"
						WriteOutRefreshRecord(refreshoutputstring)
						WriteOutRefreshRecord(" ")
					End If
				End If
				objmilestones.setsymbolproperty(mlstask, nsym, "Percent1Override", newpercent)
			End If
			
		Catch ex As Exception
			' Errors are logged and not rethrown.
			Logerrormessage("error refreshing task: " & mlstask & " symbol: " & nsym, "refreshindividualsymbolSmartly")
		End Try
	End Sub
End Module
