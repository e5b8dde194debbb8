' Walks every task in the objmilestones XML cache and writes one display row for each task that
' passes three filters: it has a name, its outline level is within useroutlinelevel, and it is
' selected when a selection is active. Each row gets its column values, hidden cell tags and an
' outline indent, and then dated symbols. A summary task gets a start and a finish symbol. Other
' tasks get up to six symbols (start, finish, baseline start and finish, actual start and finish),
' each added only when MDateChkxml accepts its date. Module-level state such as currentrow,
' tagstring, nhour, nminute and UniqueidstringXML carries values between these steps.
Option Strict Off
Option Explicit On
Partial Module MPCXml

	
	'this routine will extract information from the cache table for currently selected tasks  and then set up the display
	Public Sub DateComparisonXML()
		
		Dim i As Integer
		Dim j As Integer
		Dim temptext As String
		Dim numberoftasks As Integer
		
		With objmilestones
			
			' The loop below runs from 1 to this count, so a count of zero or less draws no rows.
			numberoftasks = SmartStringToInt(.milesxmlGetNumberOfTasks(), 1)
			
			FNname = "DateComparison"
			errortext = "start"
			
			Try
				' Lines per page is passed on only in the custom template view and only when it is
				' between 4 and 299. A failure here is logged as E1 and the run continues.
				If LinesPerPage > 3 And LinesPerPage < 300 Then
					If WhichMain = "customtemplate" Then
						.setlinesperpage(LinesPerPage)
					End If
				End If
			Catch fff As Exception
				Logerrormessage("E1", "DateComparison")
			End Try
			
			For i = 1 To numberoftasks
				
				GetAllTextandNotesxml((i))
				
				' Clearing the id means that if the lookup further down fails, this task's tags
				' use an empty id rather than the previous task's id.
				UniqueidstringXML = ""
				
				'lets see if this task should print at all
				
				GetAllTextandNotesxml((i))
				
				'lets see if this task should print at all
				
				Try
					' Each skip jumps to the end of the loop body, so a skipped task uses no row
					' and does not update the status.
					If Len(xmlTaskName(i)) < 1 Then GoTo GetnextrecordDate
					
					If xmlOutlineLevel(i) > useroutlinelevel Then GoTo GetnextrecordDate
					
					' Selection filtering applies only when SelectionFlag is longer than three
					' characters; then tasks flagged "0" are left out.
					If Len(SelectionFlag) > 3 And TaskSelectFlagXML(i) = "0" Then GoTo GetnextrecordDate
					
					' The row is counted before the cancel check, so cancelling leaves the loop
					' through ExitCheck with this row already counted.
					currentrow = currentrow + 1 'add a row on the screen
					currenttask = currentrow
					If bcanceltasks = True Then GoTo ExitCheck
					Call Checkforescapekey()
					
					PutOutColumnValuesxml((i), currentrow)
					
					Putouttaskcelltagsxml(currentrow, (i)) 'put invisible tags in the cells so that we can use them to figure out what task
					Call SetFixOutlineLevel(currentrow, CShort(xmlOutlineLevel(i))) 'set up preserve indentation level for later
					
					'set the flags, unique id for linking milestones
					UniqueidstringXML = GetTaskValuexml((i), projectrefreshvariable)
					
				Catch f As Exception
					Logerrormessage("E2", "DateComparison")
				End Try
				
				' Summary symbols skip the MDateChkxml test and send their dates straight to
				' FormatTheDateString.
				If xmlISsummary(i) = True Then
					
					Try
						
						nhour = xmlstarthour(i)
						nminute = xmlstartminute(i)
						tagstringstart = GetSymbolTagString(UniqueidstringXML, "start", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField)
						
						' Symbol kinds 1 and 2 belong to summary tasks; ordinary tasks use kinds 3
						' to 8 below.
						.AddSymbol(currentrow, FormatTheDateString(xmlStartDate(i)), 1, 1, 2, 0, 0, 0, nhour, nminute, TempStartSymText1, TempStartSymtext2, TempStartSymtext3, tagstringstart)
						
						tagstring = GetSymbolTagString(UniqueidstringXML, "finish", "none", "none", "none", "none")
						
						nhour = xmlFinishHour(i)
						nminute = xmlFinishMinute(i)
						.AddSymbol(currentrow, FormatTheDateString(xmlFinishDate(i)), 2, 0, 0, 0, 0, 0, nhour, nminute, "", "", "", tagstring)
					Catch f As Exception
						Logerrormessage("E3", "DateComparison")
					End Try
					
				Else
					
					Try
						tagstring = GetSymbolTagString(UniqueidstringXML, "start", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField)
						nhour = xmlstarthour(i)
						nminute = xmlstartminute(i)
						
						If MDateChkxml(xmlStartDate(i)) = True Then
							'Note, milestone string was made above
							.AddSymbol(currentrow, FormatTheDateString(xmlStartDate(i)), 3, 0, 0, 0, 0, 0, nhour, nminute, TempStartSymText1, TempStartSymtext2, TempStartSymtext3, tagstring)
						End If
						
						nhour = xmlFinishHour(i)
						nminute = xmlFinishMinute(i)
						
						' Unlike the other tags, the finish tag is built by joining the id,
						' ",finish," and the tag value of the first finish text line, then passing
						' the result through FixedUpText.
						tagstring = FixedUpText(UniqueidstringXML & ",finish," & Gettagvalue((FinishSymbolTextLine1)))
						
						
						If MDateChkxml(xmlFinishDate(i)) = True Then
							'if this line has no values to be printed then dont print it if defined!
							.AddSymbol(currentrow, FormatTheDateString(xmlFinishDate(i)), 4, 0, 0, 0, 0, 0, nhour, nminute, TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, tagstring)
						End If
					Catch f As Exception
						Logerrormessage("E4", "DateComparison")
					End Try
					
					' Baseline and actual dates each sit in their own Try, so a failure in one
					' group, logged as E5 or E6, does not stop the other group.
					Try
						tagstring = GetSymbolTagString(UniqueidstringXML, "baselinestart", "none", "none", "none", "none")
						nhour = xmlBaselineStartHour(i)
						nminute = xmlBaselineStartMinute(i)
						If MDateChkxml(xmlBaselineStartDate(i)) = True Then
							.AddSymbol(currentrow, FormatTheDateString(xmlBaselineStartDate(i)), 5, 0, 0, 0, 0, 0, nhour, nminute, "", "", "", tagstring)
						End If
						
						nhour = xmlBaselineFinishHour(i)
						nminute = xmlBaselineFinishMinute(i)
						tagstring = GetSymbolTagString(UniqueidstringXML, "baselinefinish", "none", "none", "none", "none")
						
						If MDateChkxml(xmlBaselineFinishDate(i)) = True Then
							.AddSymbol(currentrow, FormatTheDateString(xmlBaselineFinishDate(i)), 6, 0, 0, 0, 0, 0, nhour, nminute, "", "", "", tagstring)
						End If
						
					Catch f As Exception
						Logerrormessage("E5", "DateComparison")
					End Try
					
					
					Try
						
						tagstring = GetSymbolTagString(UniqueidstringXML, "actualstart", "none", "none", "none", "none")
						nhour = xmlActualStartHour(i)
						nminute = xmlActualStartMinute(i)
						If MDateChkxml(xmlActualStartDate(i)) = True Then
							.AddSymbol(currentrow, FormatTheDateString(xmlActualStartDate(i)), 7, 0, 0, 0, 0, 0, nhour, nminute, "", "", "", tagstring)
						End If
						
						tagstring = GetSymbolTagString(UniqueidstringXML, "actualfinish", "none", "none", "none", "none")
						nhour = xmlActualFinishHour(i)
						nminute = xmlActualFinishMinute(i)
						If MDateChkxml(xmlActualFinishDate(i)) = True Then
							.AddSymbol(currentrow, FormatTheDateString(xmlActualFinishDate(i)), 8, 0, 0, 0, 0, 0, nhour, nminute, "", "", "", tagstring)
						End If
					Catch f As Exception
						Logerrormessage("E6", "DateComparison")
					End Try
					
				End If
				
				' The status shows currentrow against numberofrows, which is a separate counter
				' from numberoftasks.
				temptext = "Task:" & CStr(currentrow) & " of: " & CStr(numberofrows)
				Refreshstatusform((temptext))
				Checkfornewpage()
				
GetnextrecordDate:
				'get next row !
			Next i
			
		End With
		
ExitCheck:
		
		' Both normal completion and cancellation reach this point.
		errortext = "finish"
		
	End Sub
End Module
