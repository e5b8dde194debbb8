' Splits a task's unique-ID successor list into at most five successor references, each with a
' project path and a numeric link type, and stores them in module-level arrays indexed by
' currenttask. It reads shared state (objproject, Currentsubprojectname, currenttask) and grows
' the successor1..5, successor1type..5type and nsuccessors arrays to currenttask + 1, keeping
' earlier entries. Exceptions are logged, not raised.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Module MPCcyvovexmain
	
	
	'----------------------------------------------------------------------------------
	Public Sub GetSuccessors(ByRef tsk As Object, ByRef taskno As Integer)
		
		Dim sfile(5) As String ' These arrays hold successor details
		Dim ltype(5) As Integer
		Dim s As String
		Dim asuccessors() As String
		Dim cnew As Integer
		Dim x As Integer
		Dim y As Integer
		Dim butkeepthisverywrong As Boolean
		
		butkeepthisverywrong = False
		
		FNname = "GetSuccessors"
		
		Logthis("1", "GetSuccessors")
		' connectors can be , or ;
		s = objproject.Application.ListSeparator
		
		
		Try
			
			cnew = 0
			
			FNname = "GetSuccessors"
			'Number of succesors
			errortext = "Start"
			' The separator starts as the application's list separator. A comma in the list
			' overrides it, and a semicolon overrides both.
			If InStr(tsk.UniqueIDSuccessors, ",") > 0 Then
				s = ","
			End If
			If InStr(tsk.UniqueIDSuccessors, ";") > 0 Then
				s = ";"
			End If
			' This capped count only decides whether parsing runs. It is then replaced by the
			' number of pieces from the split.
			numberofsuccessors = SmarterC1INT(tsk.SuccessorTasks.Count)
			If numberofsuccessors > 5 Then
				numberofsuccessors = 5
			End If
			If tsk.Successors = "" Then
				butkeepthisverywrong = True
			End If
			' ok find successors
			If numberofsuccessors > 0 Then
				
				asuccessors = Split(tsk.UniqueIDSuccessors, s)
				numberofsuccessors = UBound(asuccessors) + 1
				' Splitting an empty string gives an empty array (UBound -1), so the split is
				' retried with a semicolon.
				If numberofsuccessors < 1 Then
					s = ";"
					
					asuccessors = Split(tsk.UniqueIDSuccessors, s)
					numberofsuccessors = UBound(asuccessors) + 1
				End If
				
				If numberofsuccessors > 5 Then
					numberofsuccessors = 5
				End If
				If numberofsuccessors > 0 Then
					' The sfile and ltype slots are used from 1 to 5, so split element x - 1 goes
					' to slot x.
					For x = 1 To numberofsuccessors
						' Type codes are FS=1, SS=2, SF=3, FF=4. An entry with no suffix keeps 1.
						ltype(x) = 1
						If InStr(1, asuccessors(x - 1), ".mpp") < 1 Then
							' An entry without ".mpp" is prefixed with the current subproject
							' name.
							sfile(x) = Currentsubprojectname & "\" & asuccessors(x - 1)
						Else
							sfile(x) = asuccessors(x - 1)
						End If
						' and if it has links, the link type
						' links are separated by commas and include document name
						y = InStr(sfile(x), ".mpp")
						Dim ccx As Integer
						ccx = InStr(sfile(x), "FS")
						' A suffix only counts past position 5 and after any ".mpp". For example,
						' "Proj\12SS" has SS at 8, so it is cut to "Proj\12" with type 2.
						If ccx > 5 And ccx > y Then
							sfile(x) = VB.Left(sfile(x), ccx - 1)
							ltype(x) = 1
						End If
						ccx = InStr(sfile(x), "SS")
						If ccx > 5 And ccx > y Then
							sfile(x) = VB.Left(sfile(x), ccx - 1)
							ltype(x) = 2
						End If
						
						ccx = InStr(sfile(x), "SF")
						If ccx > 5 And ccx > y Then
							sfile(x) = VB.Left(sfile(x), ccx - 1)
							ltype(x) = 3
						End If
						
						ccx = InStr(sfile(x), "FF")
						If ccx > 5 And ccx > y Then
							sfile(x) = VB.Left(sfile(x), ccx - 1)
							ltype(x) = 4
						End If
					Next x
				End If
			End If
			
			ReDim Preserve successor1(currenttask + 1)
			ReDim Preserve successor2(currenttask + 1)
			ReDim Preserve successor3(currenttask + 1)
			ReDim Preserve successor4(currenttask + 1)
			ReDim Preserve successor5(currenttask + 1)
			
			ReDim Preserve successor1type(currenttask + 1)
			ReDim Preserve successor2type(currenttask + 1)
			ReDim Preserve successor3type(currenttask + 1)
			ReDim Preserve successor4type(currenttask + 1)
			ReDim Preserve successor5type(currenttask + 1)
			
			ReDim Preserve nsuccessors(currenttask + 1)
			
			' Slots beyond the count are not written and keep any earlier contents. Types are
			' stored as strings.
			nsuccessors(currenttask) = numberofsuccessors
			If numberofsuccessors > 0 Then
				successor1(currenttask) = sfile(1)
				successor1type(currenttask) = CStr(ltype(1))
			End If
			If numberofsuccessors > 1 Then
				successor2(currenttask) = sfile(2)
				successor2type(currenttask) = CStr(ltype(2))
			End If
			If numberofsuccessors > 2 Then
				successor3(currenttask) = sfile(3)
				successor3type(currenttask) = CStr(ltype(3))
			End If
			If numberofsuccessors > 3 Then
				successor4(currenttask) = sfile(4)
				successor4type(currenttask) = CStr(ltype(4))
			End If
			If numberofsuccessors > 4 Then
				successor5(currenttask) = sfile(5)
				successor5type(currenttask) = CStr(ltype(5))
			End If
			nsuccessors(currenttask) = numberofsuccessors
			
		Catch exc As Exception
			' A failure here can leave the arrays partly updated.
			Dim errtext As String = "E1"
			Logerrormessage(errtext, "getsuccessors")
		End Try
		errortext = "finish"
	End Sub
	
	
End Module
