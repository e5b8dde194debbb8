' Builds code-to-title and code-to-color lookups from the coded tables, and draws coded symbols
' and bars on the milestone chart for Project tasks. GetTitles must run first, because it fills
' the task-name arrays and sets numberoftasknames, which bounds the loops in GetTaskTitle and
' GetTaskColor. PutOutTasksCodedSymbolsAndBars works entirely through objmilestones. It clears the
' existing symbols on each line and finds the deepest row any task needs. It then reads each
' task's comma-separated symbol, type and row lists and draws one symbol per entry, falling back
' to the first entry where a value is missing or unusable.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Partial Module MPCCodedsummary
	
	
	Public Sub GetTitles()
		MPCWizMain.FNname = "GetTitles"
		Dim i As Integer
		
		For i = 1 To numberofcodedcodes
			' Each coded color is an ARGB integer. Codes and titles are stored trimmed and
			' lowercase so the lookups below can compare them case-insensitively.
			Tasknamecolor(i) = System.Drawing.Color.FromArgb(codedcolor(i))
			Tasknamecodelist(i) = Trim(LCase(codedcode(i)))
			Tasknamelist(i) = Trim(LCase(codedtitle(i)))
		Next i
		' The lookups scan only the slots filled above; the arrays are indexed from 1.
		MPCWizMain.numberoftasknames = numberofcodedcodes
	End Sub
	
	
	''' <summary>
	''' Finds a code's title with a trimmed, case-insensitive comparison, and the first match wins.
	''' The title is taken from codedtitle, so it keeps its original casing rather than the
	''' lowercased copy. An unmatched code is returned unchanged, so "XYZ" returns "XYZ".
	''' </summary>
	Public Function GetTaskTitle(ByRef types As String) As String
		MPCWizMain.FNname = "GetTaskTitle"
		Dim i As Integer
		
		GetTaskTitle = types
		For i = 1 To MPCWizMain.numberoftasknames
			If Trim(LCase(types)) = Trim(LCase(Tasknamecodelist(i))) Then
				GetTaskTitle = Trim(codedtitle(i))
				Exit For
			End If
		Next i
	End Function
	
	
	
	''' <summary>
	''' Uses the same lookup as GetTaskTitle but returns the stored color. An unknown code falls
	''' back to Red.
	''' </summary>
	Public Function GetTaskColor(ByRef types As String) As System.Drawing.Color
		MPCWizMain.FNname = "GetTaskColor"
		Dim i As Integer
		
		GetTaskColor = System.Drawing.Color.Red
		For i = 1 To MPCWizMain.numberoftasknames
			If Trim(LCase(types)) = Trim(LCase(Tasknamecodelist(i))) Then
				GetTaskColor = Tasknamecolor(i)
				Exit For
			End If
		Next i
	End Function
	
	
	''' <summary>
	''' Sets the current task's percent complete only for values from 0 to 100 inclusive. Any other
	''' value, such as -1 or 150, is ignored without a message. Exceptions are logged as E1 rather
	''' than raised.
	''' </summary>
	Sub MilesSetPercentCompleteCodedSummary2(ByVal percentcomplete As Double)
		Try
			MPCWizMain.FNname = "MilesSetPercentCompleteCodedSummary2"
			' Name of the FN
			errortext = "percent complete"

			' If asked to give an current percent complete then show it.
			If percentcomplete >= 0 And percentcomplete <= 100 Then
				objmilestones.setpercentcomplete(currenttask, percentcomplete, 1)
			End If
		Catch ex As System.Exception
			Logerrormessage("E1", "MilesSetPercentCompleteCodedSummary2")
		End Try
	End Sub
	
	
	''' <summary>
	''' Writes the same unique-id tag to the given row on pages 1 through 20. The post-tested loop
	''' makes exactly 20 calls.
	''' </summary>
	Public Sub PutouttaskcelltagsCodedSummary(ByRef currentrow As Integer, ByVal uniqueidstring As String)
		MPCWizMain.FNname = "putouttaskcelltagsCodedSummary"
		
		Dim pagenumberofthistask As Integer
		
		pagenumberofthistask = 1
		
		Do 
			objmilestones.putcelltag(currentrow, pagenumberofthistask, uniqueidstring)
			pagenumberofthistask = pagenumberofthistask + 1
		Loop While pagenumberofthistask <= 20
	End Sub
	
	
	
	Public Sub PutOutTasksCodedSymbolsAndBars()
		MPCWizMain.FNname = "PutOutTasksCodedSymbolsAndBars"
		
		Dim MessageText As String
		Dim TaskSearchString As String
		Dim ScratchRowNumber, PageNumber As Integer
		Dim aTask As Microsoft.Office.Interop.MSProject.Task
		Dim iterations As Integer
		Dim symbol As Integer
		Dim Index As Integer
		Dim taskexistsonthispage As Boolean
		Dim maxrowneeded As Integer
		Dim TitleFieldToShowForCodedSymbolsAndBarsString As String
		Dim ErrorString As String
		
		
		iterations = 0
		
		' When no task collection has been set, the current Project selection is used.
		If tasks Is Nothing Then
			tasks = objproject.Application.ActiveSelection.Tasks
		End If
		Dim symbologyline As Integer
		Dim tempnumberofsymbols As Object
		With objmilestones
			Dim numberoflines As Integer = SmartStringToInt(.getnumberoflines(), 10)
			' The Try wraps the whole clearing loop, so one failure logs E1 and stops clearing on
			' all later lines.
			Try
				For symbologyline = 1 To numberoflines
					Setthecurrentpagefortask(symbologyline)
					tempnumberofsymbols = .getnumberofsymbolsinline(symbologyline)
					Dim numberofsymbols As Integer = SmartStringToInt(tempnumberofsymbols, 0)
					
					If numberofsymbols < 1 Then
						Continue For
					End If
					' Symbols are removed from the highest index down, so each removal leaves the
					' lower indices still to be deleted in place.
					For symbol = numberofsymbols To 1 Step - 1
						.deletesymbol(symbologyline, symbol)
					Next symbol
					.refreshtask(symbologyline)
				Next symbologyline
			Catch ex As Exception
				ErrorString = "E1"
				Logerrormessage(ErrorString, "PutOutTasksCodedSymbolsAndBars")
			End Try
			.setcurrentpage(1)
			
			maxrowneeded = 0
			
			' First pass: finds the largest row number that any selected task asks for. For
			' example, rows "2,7,4" give 7. When SelectionFlag is longer than three characters,
			' tasks that TaskSelectFlag rejects are skipped, here and in the drawing pass. A
			' non-numeric entry throws, logs E2 and leaves that task's remaining entries out of
			' the maximum.
			For Each aTask In tasks
				If Len(SelectionFlag) > 3 And TaskSelectFlag(aTask) = False Then
				Else
					Try
						TaskSearchString = GetTaskValue(aTask, codedsymbolsandbarsRowNumber)
						Dim rownumberarray() As String = Split(TaskSearchString, ",")
						
						Dim RowNumberIndex As Integer
						Dim rownumberarraylength As Integer = UBound(rownumberarray)
						If UBound(rownumberarray) > - 1 Then
							For RowNumberIndex = 0 To rownumberarraylength
								ScratchRowNumber = CType(rownumberarray(RowNumberIndex), Integer)
								If ScratchRowNumber > maxrowneeded Then
									maxrowneeded = ScratchRowNumber
								End If
							Next RowNumberIndex
						End If
					Catch ex As System.Exception
						ErrorString = "E2"
						Logerrormessage(ErrorString, "PutOutTasksCodedSymbolsAndBars")
					End Try
				End If
			Next aTask
			
			' If no positive row is requested, nothing is drawn, iterations stays 0 and the
			' message below is shown.
			If maxrowneeded < 1 Then
			Else
				.putcell(maxrowneeded, 15, "x")
				.refresh()
				TitleFieldToShowForCodedSymbolsAndBarsString = FixedUpText(projectrefreshvariable)
				
				' Second pass: draws each selected task that exists and has a name.
				For Each aTask In tasks
					taskexistsonthispage = False
					
					If Len(SelectionFlag) > 3 And TaskSelectFlag(aTask) = False Then
					Else
						If aTask Is Nothing Then
							Continue For
						ElseIf Len(aTask.Name) < 1 Then
							Continue For
						End If
						TaskSearchString = GetTaskValue(aTask, codedsymbolsandbarsSymbology)
						Dim tempsymbol() As String = Split(TaskSearchString, ",")
						Dim numberofsymbolsfortask As Integer = UBound(tempsymbol)
						If Not numberofsymbolsfortask < 0 Then
							' A non-numeric entry is replaced by the list's first entry when that
							' entry is numeric, and otherwise by "0". For example, "3,x,5" becomes
							' "3,3,5" and "a,2" becomes "0,2". The type and row lists below follow
							' the same rule.
							For Index = 0 To numberofsymbolsfortask
								If Not IsNumeric(tempsymbol(Index)) Then
									If IsNumeric(tempsymbol(0)) Then
										tempsymbol(Index) = tempsymbol(0)
									Else
										tempsymbol(Index) = "0"
									End If
								End If
							Next Index
						End If
						
						TaskSearchString = GetTaskValue(aTask, codedsymbolsandbarsToolbox)
						Dim tempsymbtype() As String = Split(TaskSearchString, ",")
						Dim numberofsymbtypesfortask As Integer = UBound(tempsymbtype)
						
						If Not numberofsymbtypesfortask < 0 Then
							For Index = 0 To numberofsymbtypesfortask
								If Not IsNumeric(tempsymbtype(Index)) Then
									If IsNumeric(tempsymbtype(0)) Then
										tempsymbtype(Index) = tempsymbtype(0)
									Else
										tempsymbtype(Index) = "0"
									End If
								End If
							Next Index
						End If
						
						TaskSearchString = GetTaskValue(aTask, codedsymbolsandbarsRowNumber)
						Dim temprownumber() As String = Split(TaskSearchString, ",")
						Dim numberofrownumbersfortask As Integer = UBound(temprownumber)
						
						If Not numberofrownumbersfortask < 0 Then
							For Index = 0 To numberofrownumbersfortask
								If Not IsNumeric(temprownumber(Index)) Then
									If IsNumeric(temprownumber(0)) Then
										temprownumber(Index) = temprownumber(0)
									Else
										temprownumber(Index) = "0"
									End If
								End If
							Next Index
						End If
						
						ScratchRowNumber = CType(temprownumber(0), Integer)
						
						' A title field is used only when it is not "none" and is longer than four
						' characters. Its text goes into column 1 of the task's first row when the
						' text is longer than two characters, is not blank and the row is
						' positive. That row is then tagged on pages 1 to 20 with the value of the
						' field named by projectrefreshvariable.
						If TitleFieldForCodedSymbolsAndBars <> "none" And Len(TitleFieldForCodedSymbolsAndBars) > 4 Then
							.setcolumnproperty(1, "ColumnTag", TitleFieldForCodedSymbolsAndBars)
							Try
								TaskSearchString = GetTaskValue(aTask, TitleFieldForCodedSymbolsAndBars)
								If Len(TaskSearchString) > 2 And IsBlank(TaskSearchString) = False Then
									If ScratchRowNumber > 0 Then
										.putcell(ScratchRowNumber, 1, TaskSearchString)
										
										
										Dim uniqueidstring As String = GetTaskValue(aTask, TitleFieldToShowForCodedSymbolsAndBarsString)
										
										For PageNumber = 1 To 20
											.putcelltag(ScratchRowNumber, PageNumber, uniqueidstring)
										Next PageNumber
									End If
								End If
							Catch ex As System.Exception
								ErrorString = "E2.1"
								Logerrormessage(ErrorString, "PutOutTasksCodedSymbolsAndBars")
							End Try
							
						End If
						If Not numberofsymbolsfortask < 0 Then
							Dim ThisSymbol As Integer = CType(tempsymbol(0), Integer)
							Dim ThisSymbType As Integer = CType(tempsymbtype(0), Integer)
							ScratchRowNumber = CType(temprownumber(0), Integer)
							numberofsymbolsfortask = UBound(tempsymbol)
							If Not UBound(tempsymbol) < 0 Then
								For symbol = 0 To numberofsymbolsfortask
									ThisSymbol = CType(tempsymbol(symbol), Integer)
									' A zero symbol ends the task at once: its remaining symbols
									' are not drawn and iterations is not incremented. With "a,2",
									' the first symbol is 0, so nothing is drawn for that task.
									If ThisSymbol = 0 Then
										GoTo NextTask
									End If
									' A type is read only where the type list reaches this
									' position; beyond its end, the previous symbol's type carries
									' over. A type of 0 or above 32 falls back to the first type.
									' If that is also 0, Optimizedsymbology of the zero-based
									' position is used, which gives 1 for position 0 and the
									' position itself for positions 1 to 32.
									If Not numberofsymbtypesfortask < symbol Then
										ThisSymbType = CType(tempsymbtype(symbol), Integer)
										If ThisSymbType = 0 Or ThisSymbType > 32 Then
											If CType(tempsymbtype(0), Integer) = 0 Then
												ThisSymbType = Optimizedsymbology(symbol)
											Else
												ThisSymbType = CType(tempsymbtype(0), Integer)
											End If
										End If
									End If
									' Per-symbol rows apply only when the row list has more than
									' one entry and reaches this position; otherwise the previous
									' row carries over. For example, row "4" with three symbols
									' puts all three on row 4, and rows "4,0,6" give rows 4, 4 and
									' 6.
									If numberofrownumbersfortask > 0 And Not numberofrownumbersfortask < symbol Then
										ScratchRowNumber = CType(temprownumber(symbol), Integer)
										If ScratchRowNumber = 0 Then
											If CType(temprownumber(0), Integer) > 0 Then
												ScratchRowNumber = CType(temprownumber(0), Integer)
											End If
										End If
									End If
									
									PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars(ThisSymbType, TitleFieldToShowForCodedSymbolsAndBarsString, ThisSymbol, ScratchRowNumber, objmilestones, aTask)
									
								Next symbol
							End If
							
						End If
						
						
						
						iterations = iterations + 1
					End If
NextTask:
				Next aTask
			End If
			MessageText = "Nothing to display.  Check to make sure fields are numeric.  For symbology, values must be 1 through 6.  For toolbox row values must be 1 through 16"
			' iterations counts only the tasks that finished the drawing pass, so the message also
			' appears when every task was filtered out or began with a zero symbol.
			If iterations < 1 Then
				DoStandardMessageBox(MessageText)
			End If
			
			' Date ranges are recomputed only when no custom coded template is in use.
			If IusingCustomCodedTemplate = 0 Then
				ResetDates = 1
				RecomputeDateRanges()
				
			End If
			
			.setmiscproperty("hidebaseline", 0)
			.refresh()
			.KeepScheduleOpen()
		End With
	End Sub
	
	
	''' <summary>
	''' Values from 1 to 32 are returned unchanged. Any other value, such as 0 or 40, reaches Case
	''' Else and gives 1.
	''' </summary>
	Public Function Optimizedsymbology(ByVal symbologytype As Integer) As Integer
		Optimizedsymbology = symbologytype
		
		' Gives different possibilities for all types of numbers.
		
		If (symbologytype < 1 Or symbologytype > 32) Then
			Select Case symbologytype
				Case 1
					Optimizedsymbology = 1
				Case 2
					Optimizedsymbology = 1
				Case 3
					Optimizedsymbology = 1
				Case 4
					Optimizedsymbology = 1
				Case 5
					Optimizedsymbology = 3
				Case 6
					Optimizedsymbology = 4
				Case 7
					Optimizedsymbology = 5
				Case 8
					Optimizedsymbology = 3
				Case 9
					Optimizedsymbology = 6
				Case 10
					Optimizedsymbology = 7
				Case 11
					Optimizedsymbology = 9
				Case Else
					Optimizedsymbology = 1
			End Select
		End If
	End Function
	
	
	''' <summary>
	''' Returns True when the field name, after FixedUpText, contains "date" or "finish" anywhere in
	''' it.
	''' </summary>
	Public Function Isstatusdatefield(ByVal statusfield As String) As Boolean
		MPCWizMain.FNname = "IsStatusDateField"
		
		Isstatusdatefield = False
		statusfield = FixedUpText(statusfield)
		If InStr(statusfield, "date") > 0 Or InStr(statusfield, "finish") > 0 Then
			Isstatusdatefield = True
		End If
		
	End Function
End Module
