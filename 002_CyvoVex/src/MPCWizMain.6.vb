' Fills the wizard's combo boxes with field names, date fields, number choices and scatter-chart
' counts, and ends an import with a final message. A whichcombobox code picks which form's boxes
' get filled, and the same code means different boxes in Setupallfields and Setfields.
' Setupallfields reads fieldnamelist and builds it through AddFieldNamesToAllFields while
' bAllFieldsSet is False; it sends XML files to Setupallfieldsxml, which reads fieldlist, clears
' its target boxes first and skips short names instead of stopping. Setfields and Setfieldsxml
' share fieldlist and a per-code flag in bFieldsAlreadySet, so a second call with the same code
' returns at once while the flag stays set. SorryXMLFormat and Cleanupwithmessage share one
' close-out order: close the status form, restore anti-aliasing, remove the modeless message,
' maximize, show a message, then CleanupAndEnd.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module MPCWizMain
	
	''' <summary>
	''' Appends the names in fieldnamelist to the boxes picked by whichcombobox without clearing
	''' them first, so a second call with the same code adds the names again. Codes 1 to 12, 15, 16
	''' and 17 add names; 13, 14 and any other value add nothing. The ByRef argument is never
	''' written back.
	''' </summary>
	Public Sub Setupallfields(ByRef whichcombobox As Integer)
		FNname = "setupallfields"
		MPCWizFns.Logthis("1", "setupallfields")
		
		' XML files take a separate path that reads fieldlist, not fieldnamelist; FNname and the
		' log entry above are still written first.
		If MPCMainA.bIsFileXML Then
			Setupallfieldsxml(whichcombobox)
			Return 
		End If
		
		Try 
			
			' fieldnamelist is built here only while bAllFieldsSet is False; once the flag is set,
			' the existing list is reused.
			If bAllFieldsSet = False Then AddFieldNamesToAllFields()
			
			Dim i As Integer
			For i = 0 To 900
				
				' The list is read as packed from slot 0, and the first name shorter than two
				' characters ends the whole sub. If slot 3 is empty, only slots 0 to 2 are added;
				' a one-letter name at slot 3 stops the scan the same way.
				If Len(fieldnamelist(i)) < 2 Then Exit Sub
				
				Select Case whichcombobox
					
					' Code 1 fills the first left column box and also the two FormWizardCodedMain
					' boxes that code 15 fills on its own.
					Case 1
						Call My.Forms.FormWizardChooseColumns.CBcolumnleft1.Items.Add(fieldnamelist(i))
						Call My.Forms.FormWizardCodedMain.CBfinishSymbolText.Items.Add(fieldnamelist(i))
						Call My.Forms.FormWizardCodedMain.CBSymbolNote.Items.Add(fieldnamelist(i))
						
					Case 2
						Call My.Forms.FormWizardChooseColumns.CBcolumnleft2.Items.Add(fieldnamelist(i))
						
					Case 3
						Call My.Forms.FormWizardChooseColumns.CBcolumnleft3.Items.Add(fieldnamelist(i))
						
					Case 4
						Call My.Forms.FormWizardChooseColumns.CBcolumnleft4.Items.Add(fieldnamelist(i))
						
					Case 5
						Call My.Forms.FormWizardChooseColumns.CBcolumnleft5.Items.Add(fieldnamelist(i))
						
					Case 6
						Call My.Forms.FormWizardChooseColumns.CBcolumnright1.Items.Add(fieldnamelist(i))
						
					Case 7
						Call My.Forms.FormWizardChooseColumns.CBcolumnright2.Items.Add(fieldnamelist(i))
						
					Case 8
						Call My.Forms.FormWizardChooseColumns.CBcolumnright3.Items.Add(fieldnamelist(i))
						
					Case 9
						Call My.Forms.FormWizardChooseColumns.CBcolumnright4.Items.Add(fieldnamelist(i))
						
					Case 10
						Call My.Forms.FormWizardChooseColumns.CBcolumnright5.Items.Add(fieldnamelist(i))
						
					' Codes 11 and 12 each fill three text-line boxes and one note box on
					' FormWizardAddText; the finish note box belongs to code 12, not 11.
					Case 11
						Call My.Forms.FormWizardAddText.CBStartSymbolTextLine1.Items.Add(fieldnamelist(i))
						Call My.Forms.FormWizardAddText.CBStartSymbolTextLine2.Items.Add(fieldnamelist(i))
						Call My.Forms.FormWizardAddText.CBStartSymbolTextLine3.Items.Add(fieldnamelist(i))
						Call My.Forms.FormWizardAddText.CBStartSymbolNote.Items.Add(fieldnamelist(i))
						
					Case 12
						Call My.Forms.FormWizardAddText.CBFinishSymbolTextLine1.Items.Add(fieldnamelist(i))
						Call My.Forms.FormWizardAddText.CBFinishSymbolTextLine2.Items.Add(fieldnamelist(i))
						Call My.Forms.FormWizardAddText.CBFinishSymbolTextLine3.Items.Add(fieldnamelist(i))
						Call My.Forms.FormWizardAddText.CBSymbolNoteFinish.Items.Add(fieldnamelist(i))
						
					Case 14
						
					Case 15
						Call My.Forms.FormWizardCodedMain.CBfinishSymbolText.Items.Add(fieldnamelist(i))
						Call My.Forms.FormWizardCodedMain.CBSymbolNote.Items.Add(fieldnamelist(i))
						
					' Code 16 fills all eight start and finish boxes on FormRefreshscreen in one
					' pass.
					Case 16
						Call My.Forms.FormRefreshscreen.CBStartSymbolTextLine1.Items.Add(fieldnamelist(i))
						Call My.Forms.FormRefreshscreen.CBStartSymbolTextLine2.Items.Add(fieldnamelist(i))
						Call My.Forms.FormRefreshscreen.CBStartSymbolTextLine3.Items.Add(fieldnamelist(i))
						Call My.Forms.FormRefreshscreen.CBFinishSymbolTextLine1.Items.Add(fieldnamelist(i))
						Call My.Forms.FormRefreshscreen.CBFinishSymbolTextLine2.Items.Add(fieldnamelist(i))
						Call My.Forms.FormRefreshscreen.CBFinishSymbolTextLine3.Items.Add(fieldnamelist(i))
						Call My.Forms.FormRefreshscreen.CBStartSymbolNote.Items.Add(fieldnamelist(i))
						Call My.Forms.FormRefreshscreen.CBFinishSymbolNote.Items.Add(fieldnamelist(i))
						
					Case 17
						Call My.Forms.FormCustomConstructsChooseSymbol.CBcustomSymbolText1.Items.Add(fieldnamelist(i))
						Call My.Forms.FormCustomConstructsChooseSymbol.CBcustomSymbolText2.Items.Add(fieldnamelist(i))
						Call My.Forms.FormCustomConstructsChooseSymbol.CBcustomSymbolText3.Items.Add(fieldnamelist(i))
						Call My.Forms.FormCustomConstructsChooseSymbol.CBcustomsymbolnote.Items.Add(fieldnamelist(i))
						
					Case Else
						
				End Select
				
			Next i
			
		Catch exc As Exception
			
			' Any error is logged and ends the fill; names added before it stay in their boxes.
			Logerrormessage("E1", "setupallfields")
			
		End Try
	End Sub
	
	''' <summary>
	''' Refills the boxes for whichcombobox from fieldlist. Codes 1 to 12 clear their targets before
	''' adding, so repeated calls do not stack names. Any other code neither clears nor adds.
	''' </summary>
	Public Sub Setupallfieldsxml(ByRef whichcombobox As Integer)
		Try 
			
			Select Case whichcombobox
				
				Case 1
					My.Forms.FormWizardChooseColumns.CBcolumnleft1.Items.Clear()
				Case 2
					My.Forms.FormWizardChooseColumns.CBcolumnleft2.Items.Clear()
				Case 3
					My.Forms.FormWizardChooseColumns.CBcolumnleft3.Items.Clear()
				Case 4
					My.Forms.FormWizardChooseColumns.CBcolumnleft4.Items.Clear()
				Case 5
					My.Forms.FormWizardChooseColumns.CBcolumnleft5.Items.Clear()
				Case 6
					My.Forms.FormWizardChooseColumns.CBcolumnright1.Items.Clear()
				Case 7
					My.Forms.FormWizardChooseColumns.CBcolumnright2.Items.Clear()
				Case 8
					My.Forms.FormWizardChooseColumns.CBcolumnright3.Items.Clear()
				Case 9
					My.Forms.FormWizardChooseColumns.CBcolumnright4.Items.Clear()
				Case 10
					My.Forms.FormWizardChooseColumns.CBcolumnright5.Items.Clear()
				' Code 11 here clears and fills two FormWizardCodedMain boxes along with the three
				' start lines, while the non-XML code 11 fills the start note and finish note
				' boxes on FormWizardAddText instead.
				Case 11
					My.Forms.FormWizardAddText.CBStartSymbolTextLine1.Items.Clear()
					My.Forms.FormWizardAddText.CBStartSymbolTextLine2.Items.Clear()
					My.Forms.FormWizardAddText.CBStartSymbolTextLine3.Items.Clear()
					My.Forms.FormWizardCodedMain.CBfinishSymbolText.Items.Clear()
					My.Forms.FormWizardCodedMain.CBSymbolNote.Items.Clear()
				Case 12
					My.Forms.FormWizardAddText.CBFinishSymbolTextLine1.Items.Clear()
					My.Forms.FormWizardAddText.CBFinishSymbolTextLine2.Items.Clear()
					My.Forms.FormWizardAddText.CBFinishSymbolTextLine3.Items.Clear()
			End Select
			
			FNname = "setupallfieldsxml"
			MPCWizFns.Logthis("1", "setupallfieldsxml")
			
			Dim i As Integer
			Dim lastfieldname As Integer = UBound(fieldnamelist, 1)
			' Unlike the non-XML path, short entries are skipped rather than ending the scan, so
			' all 901 slots are read. Here the threshold is Len > 1, so a two-character name is
			' kept.
			For i = 0 To 900
				
				
				' Each of slots 0 to 900 is read, so fieldlist needs at least 901 entries; a
				' shorter array raises an error that the Catch logs, and names already added stay
				' in place.
				If Len(fieldlist(i)) > 1 Then
					Select Case whichcombobox
						
						Case 1
							Call My.Forms.FormWizardChooseColumns.CBcolumnleft1.Items.Add(fieldlist(i))
							
						Case 2
							Call My.Forms.FormWizardChooseColumns.CBcolumnleft2.Items.Add(fieldlist(i))
							
						Case 3
							Call My.Forms.FormWizardChooseColumns.CBcolumnleft3.Items.Add(fieldlist(i))
							
						Case 4
							Call My.Forms.FormWizardChooseColumns.CBcolumnleft4.Items.Add(fieldlist(i))
							
						Case 5
							Call My.Forms.FormWizardChooseColumns.CBcolumnleft5.Items.Add(fieldlist(i))
							
						Case 6
							Call My.Forms.FormWizardChooseColumns.CBcolumnright1.Items.Add(fieldlist(i))
							
						Case 7
							Call My.Forms.FormWizardChooseColumns.CBcolumnright2.Items.Add(fieldlist(i))
							
						Case 8
							Call My.Forms.FormWizardChooseColumns.CBcolumnright3.Items.Add(fieldlist(i))
							
						Case 9
							Call My.Forms.FormWizardChooseColumns.CBcolumnright4.Items.Add(fieldlist(i))
							
						Case 10
							Call My.Forms.FormWizardChooseColumns.CBcolumnright5.Items.Add(fieldlist(i))
							
						Case 11
							Call My.Forms.FormWizardAddText.CBStartSymbolTextLine1.Items.Add(fieldlist(i))
							Call My.Forms.FormWizardAddText.CBStartSymbolTextLine2.Items.Add(fieldlist(i))
							Call My.Forms.FormWizardAddText.CBStartSymbolTextLine3.Items.Add(fieldlist(i))
							Call My.Forms.FormWizardCodedMain.CBfinishSymbolText.Items.Add(fieldlist(i))
							Call My.Forms.FormWizardCodedMain.CBSymbolNote.Items.Add(fieldlist(i))
						' Code 12 fills only the three finish text lines; no note box is filled on
						' this path.
						Case 12
							Call My.Forms.FormWizardAddText.CBFinishSymbolTextLine1.Items.Add(fieldlist(i))
							Call My.Forms.FormWizardAddText.CBFinishSymbolTextLine2.Items.Add(fieldlist(i))
							Call My.Forms.FormWizardAddText.CBFinishSymbolTextLine3.Items.Add(fieldlist(i))
						Case Else
					End Select
				End If
				
			Next i
			
			
		Catch exc As Exception
			
			Logerrormessage("E1", "setupallfieldsxml")
			
		End Try
	End Sub
	
	''' <summary>
	''' Offers 5 to 20 as choices for the number of scatter-chart symbols, with 8 shown by default.
	''' XML files return before anything is touched, so the box keeps whatever it held.
	''' </summary>
	Public Sub Setscatterchartfields()
		FNname = "setscatterchartfields"
		MPCWizFns.Logthis("1", "setscatterchartfields")
		
		If MPCMainA.bIsFileXML Then Return
		
		Try 
			'You can only label -- and see -- the 25 markers on screen.
			
			Dim n As Integer
			
			' Clearing first stops repeated calls from stacking the 16 choices.
			My.Forms.FormWizardChartTypessummaryoptions.CBScatterChartNumSyms.Items.Clear()
			For n = 5 To 20
				' Str keeps a leading space on positive numbers, so the items read " 5" to " 20";
				' the default below is written straight into Text as "8".
				Call My.Forms.FormWizardChartTypessummaryoptions.CBScatterChartNumSyms.Items.Add(Str(n))
			Next n
			My.Forms.FormWizardChartTypessummaryoptions.CBScatterChartNumSyms.Text = "8"
		Catch exc As Exception
			
			Logerrormessage("E1", "setscatterchartfields")
			
		End Try
	End Sub
	
	''' <summary>
	''' Appends fieldlist names to the boxes picked by whichcombobox, at most once per code. Its
	''' codes differ from Setupallfields: here 15 is the custom-construct symbol boxes, and 16 to
	''' 21, 24 and 25 are the Gantt optional symbol text boxes 1 to 8 in that order.
	''' </summary>
	Public Sub Setfields(ByRef whichcombobox As Integer)
		FNname = "setfields"
		
		Try 
			
			' The flag is set before filling, so a call that fails partway still counts as done
			' and later calls return at once. whichcombobox must be a valid index into
			' bFieldsAlreadySet; any other value raises an error that is caught and logged.
			If bFieldsAlreadySet(whichcombobox) Then Exit Sub
			bFieldsAlreadySet(whichcombobox) = True
			
			Dim i As Integer
			For i = 0 To 900
				
				' As in Setupallfields, the first name shorter than two characters ends the scan.
				If Len(fieldlist(i)) < 2 Then Exit Sub
				
				Select Case whichcombobox
					
					Case 1
						Call My.Forms.FormWizardChooseColumns.CBcolumnleft1.Items.Add(fieldlist(i))
						
					Case 2
						Call My.Forms.FormWizardChooseColumns.CBcolumnleft2.Items.Add(fieldlist(i))
						
					Case 3
						Call My.Forms.FormWizardChooseColumns.CBcolumnleft3.Items.Add(fieldlist(i))
						
					Case 4
						Call My.Forms.FormWizardChooseColumns.CBcolumnleft4.Items.Add(fieldlist(i))
						
					Case 5
						Call My.Forms.FormWizardChooseColumns.CBcolumnleft5.Items.Add(fieldlist(i))
						
					Case 6
						Call My.Forms.FormWizardChooseColumns.CBcolumnright1.Items.Add(fieldlist(i))
						
					Case 7
						Call My.Forms.FormWizardChooseColumns.CBcolumnright2.Items.Add(fieldlist(i))
						
					Case 8
						Call My.Forms.FormWizardChooseColumns.CBcolumnright3.Items.Add(fieldlist(i))
						
					Case 9
						Call My.Forms.FormWizardChooseColumns.CBcolumnright4.Items.Add(fieldlist(i))
						
					Case 10
						Call My.Forms.FormWizardChooseColumns.CBcolumnright5.Items.Add(fieldlist(i))
						
					' Code 11 fills both the start note and finish note boxes on
					' FormWizardAddText, which leaves code 12 with only the three finish lines;
					' codes 22 and 23 split FormWizardCustomTemplate the same way.
					Case 11
						Call My.Forms.FormWizardAddText.CBStartSymbolTextLine1.Items.Add(fieldlist(i))
						Call My.Forms.FormWizardAddText.CBStartSymbolTextLine2.Items.Add(fieldlist(i))
						Call My.Forms.FormWizardAddText.CBStartSymbolTextLine3.Items.Add(fieldlist(i))
						Call My.Forms.FormWizardAddText.CBStartSymbolNote.Items.Add(fieldlist(i))
						Call My.Forms.FormWizardAddText.CBSymbolNoteFinish.Items.Add(fieldlist(i))
						
					Case 12
						Call My.Forms.FormWizardAddText.CBFinishSymbolTextLine1.Items.Add(fieldlist(i))
						Call My.Forms.FormWizardAddText.CBFinishSymbolTextLine2.Items.Add(fieldlist(i))
						Call My.Forms.FormWizardAddText.CBFinishSymbolTextLine3.Items.Add(fieldlist(i))
						
					Case 14
						
					Case 15
						Call My.Forms.FormCustomConstructsChooseSymbol.CBcustomSymbolText1.Items.Add(fieldlist(i))
						Call My.Forms.FormCustomConstructsChooseSymbol.CBcustomSymbolText2.Items.Add(fieldlist(i))
						Call My.Forms.FormCustomConstructsChooseSymbol.CBcustomSymbolText3.Items.Add(fieldlist(i))
						Call My.Forms.FormCustomConstructsChooseSymbol.CBcustomsymbolnote.Items.Add(fieldlist(i))
						
					Case 16
						Call My.Forms.FormOptionalSymbology.CBganttoptionalSymbolText1.Items.Add(fieldlist(i))
						
					Case 17
						Call My.Forms.FormOptionalSymbology.CBganttoptionalSymbolText2.Items.Add(fieldlist(i))
						
					Case 18
						Call My.Forms.FormOptionalSymbology.CBganttoptionalSymbolText3.Items.Add(fieldlist(i))
						
					Case 19
						Call My.Forms.FormOptionalSymbology.CBganttoptionalSymbolText4.Items.Add(fieldlist(i))
						
					Case 20
						Call My.Forms.FormOptionalSymbology.CBganttoptionalSymbolText5.Items.Add(fieldlist(i))
						
					Case 21
						Call My.Forms.FormOptionalSymbology.CBganttoptionalSymbolText6.Items.Add(fieldlist(i))
						
					Case 22
						Call My.Forms.FormWizardCustomTemplate.CBStartSymbolTextLine1.Items.Add(fieldlist(i))
						Call My.Forms.FormWizardCustomTemplate.CBStartSymbolTextLine2.Items.Add(fieldlist(i))
						Call My.Forms.FormWizardCustomTemplate.CBStartSymbolTextLine3.Items.Add(fieldlist(i))
						Call My.Forms.FormWizardCustomTemplate.CBStartSymbolNote.Items.Add(fieldlist(i))
						Call My.Forms.FormWizardCustomTemplate.CBfinishsymbolnote.Items.Add(fieldlist(i))
						
					Case 23
						Call My.Forms.FormWizardCustomTemplate.CBFinishSymbolTextLine1.Items.Add(fieldlist(i))
						Call My.Forms.FormWizardCustomTemplate.CBFinishSymbolTextLine2.Items.Add(fieldlist(i))
						Call My.Forms.FormWizardCustomTemplate.CBFinishSymbolTextLine3.Items.Add(fieldlist(i))
						
					Case 24
						Call My.Forms.FormOptionalSymbology.CBganttoptionalSymbolText7.Items.Add(fieldlist(i))
						
					Case 25
						Call My.Forms.FormOptionalSymbology.CBganttoptionalSymbolText8.Items.Add(fieldlist(i))
						
					Case Else
				End Select
				
			Next i
			
		Catch exc As Exception
			
			Logerrormessage("E1", "setfields")
			
		End Try
	End Sub
	
	''' <summary>
	''' XML and non-XML files share Setfields, fieldlist and the same once-only flags; this wrapper
	''' adds only its own error log entry.
	''' </summary>
	Public Sub Setfieldsxml(ByRef whichcombobox As Integer)
		Try
			Setfields(whichcombobox)
		Catch exc As Exception
			Logerrormessage("E1", "setfieldsxml")
		End Try

	End Sub

	''' <summary>
	''' Adds "Number 1" through "Number 20" to six boxes on FormWizardCodedSymbolsNew. Trim drops
	''' the leading space that Str puts on positive numbers, so i = 3 gives "Number 3". Nothing is
	''' cleared first, so each call appends another 20 items to each box.
	''' </summary>
	Public Sub Setnumberfields()
		Try
			FNname = "setnumberfields"
			MPCWizFns.Logthis("1", "setnumberfields")
			
			Dim i As Integer
			For i = 1 To 20
				Call My.Forms.FormWizardCodedSymbolsNew.CBMilestoneLevel.Items.Add("Number " & Trim(Str(i)))
				Call My.Forms.FormWizardCodedSymbolsNew.CBToolboxSymbolType.Items.Add("Number " & Trim(Str(i)))
				Call My.Forms.FormWizardCodedSymbolsNew.CBSymbolDatePlacement.Items.Add("Number " & Trim(Str(i)))
				Call My.Forms.FormWizardCodedSymbolsNew.CBSymbolTextPlacement.Items.Add("Number " & Trim(Str(i)))
				Call My.Forms.FormWizardCodedSymbolsNew.CBSymbolSize.Items.Add("Number " & Trim(Str(i)))
				Call My.Forms.FormWizardCodedSymbolsNew.CBSymbolColor.Items.Add("Number " & Trim(Str(i)))
			Next i
			
		Catch exc As Exception

			Logerrormessage("E1", "setnumberfields")
			
		End Try

	End Sub

	''' <summary>
	''' Copies date field names into three boxes on the stoplight and custom-construct forms, then
	''' into nine boxes on FormOptionalSymbology. Slots 0 to 91 are all read, and entries of one
	''' character or less are skipped rather than ending the scan. Nothing is cleared, so a repeat
	''' call gives the boxes a second copy.
	''' </summary>
	Public Sub SetDateFields()
		Try
			FNname = "SetDateFields"
			' The date field list is made on first use (the wizard's start does not make it).
			If Len(datefieldlist(0)) < 1 Then Setupdatefields()
			
			Dim i As Integer
			For i = 0 To 91
				' The build test above accepts any text in slot 0, but this test needs two
				' characters, so a one-character entry counts as built yet is never added.
				If Len(datefieldlist(i)) > 1 Then
					Call My.Forms.FormWizardStoplights.CBstoplightA.Items.Add(datefieldlist(i))
					Call My.Forms.FormWizardStoplights.CBstoplightB.Items.Add(datefieldlist(i))
					Call My.Forms.FormCustomConstructsChooseSymbol.CBDateField.Items.Add(datefieldlist(i))
				End If
			Next i
			' A second pass over the same 92 slots fills the nine Gantt boxes with the same names
			' the first pass used.
			For i = 0 To 91
				If Len(datefieldlist(i)) > 1 Then
					Call My.Forms.FormOptionalSymbology.CBGanttOptionalSymbolsField1.Items.Add(datefieldlist(i))
					Call My.Forms.FormOptionalSymbology.CBGanttOptionalSymbolsField2.Items.Add(datefieldlist(i))
					Call My.Forms.FormOptionalSymbology.CBGanttOptionalSymbolsField3.Items.Add(datefieldlist(i))
					Call My.Forms.FormOptionalSymbology.CBGanttOptionalSymbolsField4.Items.Add(datefieldlist(i))
					Call My.Forms.FormOptionalSymbology.CBGanttOptionalSymbolsField5.Items.Add(datefieldlist(i))
					Call My.Forms.FormOptionalSymbology.CBGanttOptionalSymbolsField6.Items.Add(datefieldlist(i))
					Call My.Forms.FormOptionalSymbology.CBGanttOptionalSymbolsField7.Items.Add(datefieldlist(i))
					Call My.Forms.FormOptionalSymbology.CBGanttOptionalSymbolsField8.Items.Add(datefieldlist(i))
					Call My.Forms.FormOptionalSymbology.CBGanttDateStatusField.Items.Add(datefieldlist(i))
				End If
			Next i
		Catch exc As Exception

			Logerrormessage("E1", "SetDateFields")

		End Try
	End Sub


	''' <summary>
	''' Tells the user that the chosen import format does not work with XML import, then ends the
	''' run through CleanupAndEnd with the same close-out steps as Cleanupwithmessage.
	''' </summary>
	Public Sub SorryXMLFormat()
		Dim str As String
		str = "This import format is not supported with the XML import method."
		' 1.3.18 put message before updating progress indicator
		Call My.Forms.FormStatusForm.Close()
		' The status form is closed outside the Try, so an error in closing it is not caught here.
		Try
			With MPCMainA.objmilestones
				' Anti-aliasing is read back from the registry, with "0" as the stored default and
				' 0 as the fallback for text that does not convert, and is applied before the
				' message is shown.
				iAntiAliasSetting = SmartStringToInt(Getregistrysetting("iAntiAliasSetting", "0"), 0)
				.setmiscproperty("UseAntiAliasing", iAntiAliasSetting)
				' The order is to remove the modeless message, maximize the window, show the text,
				' and only then clean up.
				Call .destroymodelessmessage()
				Call .maximizewindow()
				Call .displaymessagebox(str)
			End With
			
			Call CleanupAndEnd()
			
		Catch exc As Exception
			
			Logerrormessage("E1", "Cleanupwithmessage")
			
			' CleanupAndEnd is called on both the normal path and the error path, so the run ends
			' even if the message steps fail.
			Call CleanupAndEnd()
			
		End Try
	End Sub

	''' <summary>
	''' Ends a finished import by showing "Import Complete" and calling CleanupAndEnd. The steps
	''' match SorryXMLFormat, and only the message text differs.
	''' </summary>
	Public Sub Cleanupwithmessage()
		Dim str As String
		str = "Import Complete"
		
		' 1.3.18 put message before updating progress indicator
		Call My.Forms.FormStatusForm.Close()
		Try 
			
			With MPCMainA.objmilestones

				iAntiAliasSetting = SmartStringToInt(Getregistrysetting("iAntiAliasSetting", "0"), 0)

				.setmiscproperty("UseAntiAliasing", iAntiAliasSetting)

				Call .destroymodelessmessage()
				Call .maximizewindow()
				Call .displaymessagebox(str)
				
			End With

			Call CleanupAndEnd()
			
		Catch exc As Exception
			
			Logerrormessage("E1", "Cleanupwithmessage")
			
			Call CleanupAndEnd()
			
		End Try
	End Sub
	
End Module
