' Draws the chart from the tasks loaded from XML, one task per loop pass, after clearing the
' schedule. A task is skipped when the selection flag excludes it or its first symbology entry is
' not numeric. A summary task stands in for the task after it. For each task, the comma lists in
' the symbology and toolbox fields are cleaned, and one symbol row is written per symbology entry.
' The task's column values and outline level are then set, and its symbols are sorted and
' refreshed. GetCodeIndexforTaskXML matches a task's code field against the codedcode table, and
' the first match wins.
Option Strict Off
Option Explicit On
Partial Module MPCCodedsummaryXML

	Public Sub PutOutTasksCodedOutlinedXML()
		Dim codedsymbolnumber As Integer
		Dim currentrow, currentcolumn As Integer
		Dim newparent As Boolean
		Dim subjectoftaskfromfile As String
		Dim savearray(12) As String
		Dim Ntask As Integer
		Dim I As Integer
		Dim specialcalendararray() As String
		Dim currentsymbology As Integer
		Dim currentsymbologytext As String
		Dim colonxchar As Integer
		Dim specialcalendararray2() As String
		Dim symbolnumberinsteadofstring As Integer
		Dim toolboxupperbound As Integer
		Dim I2 As Integer
		Dim specialoutputstring As String
		Dim OK2put As Boolean
		Dim ntasksummary As Integer = 0
		Dim targetstring As String
		Dim symbolnumber As Integer
		Dim objmilestones As Object

		savearray(1) = ""
		ntask = 0
		FNname = "APutOutTasksCodedOutlined"

		objmilestones = MPCMainA.objmilestones

		' Empties the chart before any row is written, so rows from an earlier run do not stay
		' mixed in with the new ones.
		Clearoutschedule(MPCMainA.objmilestones)


		subjectoftaskfromfile = " Possible coding errors found on these tasks: "
		colonxchar = 0
        For ntask = 1 To XMLnumberoftasks

            ' Counts loop passes for the status text only, skipped tasks included; the child
            ' handled inside a summary pass does not add to it.
            ntasksummary = ntasksummary + 1
            ' A selection flag name shorter than four characters means no filter; otherwise a task
            ' whose flag holds "0" is skipped.
            If Len(SelectionFlag) > 3 And TaskSelectFlagXML(ntask) = "0" Then GoTo getoutofloop

            Try
                targetstring = "Task:" & ntasksummary
                Refreshstatusform(targetstring)

                If ntask > 5 Then Setthecurrentpagefortask(ntask)


                targetstring = Split(GetTaskValuexml(ntask, pcwizmain.codedsymbolsandbarsSymbology), ",")(0)


                ' A task whose first symbology entry is not numeric is skipped entirely. A non-numeric
                ' toolbox field only falls back to row 1.
                If Not IsNumeric(targetstring) Then GoTo getoutofloop
                codedsymbolnumber = CInt(targetstring)
                targetstring = GetTaskValuexml(ntask, pcwizmain.codedsymbolsandbarsToolbox)

                If Not IsNumeric(targetstring) Then
                    currentrow = 1
                Else
                    currentrow = CInt(targetstring)
                End If
                Checkforescapekey()
                newparent = False




                If xmlISsummary(ntask) Then 'This doesn't help us- want child- need next task

                    ' Moves the loop variable onto the next task, so this pass draws that task and
                    ' the For's Next then steps past it. The summary's own first symbology number
                    ' still decides, at the check below, whether that task goes on.
                    ntask = ntask + 1
                    Call PutOutColumnValuesxml(ntask, ntask)
                    Call Putouttaskcelltagsxml((ntask), ntask)
                    currenttask = ntask
                    Call SetFixOutlineLevel((ntask), CShort(xmlOutlineLevel(ntask)))
                    lastoutlinelevel = SmartStringToInt(xmlOutlineLevel(ntask), 1)

                    If codedsymbolnumber < 1 Then GoTo getoutofloop 'suppress summaries if symbol is less than 1


                End If
            Catch ex As Exception
                ' The error is logged and work on this task goes on from the symbol text below
                ' with whatever values were already set.
                targetstring = "E1"
                Logerrormessage(targetstring, "PutOutTasksCodedOutlined")
            End Try

            MPCWizMain.SymbolText = GetTaskValuexml(ntask, FinishSymbolTextLine1)

            FinishSymbolNoteString = GetTaskValuexml(ntask, FinishSymbolNoteField)
            ' Clamps the number to the range 1 to 12, with anything outside it set to 1.
            If codedsymbolnumber < 1 Or codedsymbolnumber > 12 Then codedsymbolnumber = 1

            targetstring = GetTaskValuexml(ntask, pcwizmain.codedsymbolsandbarsSymbology)
            specialcalendararray = Split(targetstring, ",")

            ' Non-numeric entries take the first entry's value, or "0" when that one is not
            ' numeric either; for example "3,x,5" becomes 3,3,5 and "x,4" becomes 0,4.
            symbolnumberinsteadofstring = UBound(specialcalendararray)
            If symbolnumberinsteadofstring >= 0 Then
                For I = 0 To symbolnumberinsteadofstring
                    If Not IsNumeric(specialcalendararray(I)) Then
                        If IsNumeric(specialcalendararray(0)) Then
                            specialcalendararray(I) = specialcalendararray(0)
                        Else
                            specialcalendararray(I) = "0"
                        End If
                    End If
                Next
            End If

            targetstring = GetTaskValuexml(ntask, pcwizmain.codedsymbolsandbarsToolbox)
            ' The toolbox list is cleaned by the same rule as the symbology list, so each of its
            ' entries is numeric text.
            specialcalendararray2 = Split(targetstring, ",")
            toolboxupperbound = UBound(specialcalendararray2)
            If toolboxupperbound >= 0 Then
                For I = 0 To toolboxupperbound
                    If Not IsNumeric(specialcalendararray2(I)) Then
                        If IsNumeric(specialcalendararray2(0)) Then
                            specialcalendararray2(I) = specialcalendararray2(0)
                        Else
                            specialcalendararray2(I) = "0"
                        End If
                    End If
                Next
            End If
            If symbolnumberinsteadofstring >= 0 Then
                currentsymbology = CInt(specialcalendararray(0))
                symbolnumber = CInt(specialcalendararray2(0))
                If UBound(specialcalendararray) >= 0 Then
                    For I2 = 0 To symbolnumberinsteadofstring
                        currentsymbology = CInt(specialcalendararray(I2))
                        ' A 0 entry ends this task at once, so its column values, outline level
                        ' and sort are skipped too.
                        If currentsymbology = 0 Then GoTo getoutofloop
                        If toolboxupperbound >= I2 Then
                            symbolnumber = CInt(specialcalendararray2(I2))
                            ' When Toolbox_Row is 0 or above 32, the symbol number is taken from
                            ' Optimizedsymbology if the first toolbox entry is 0, else it is that
                            ' first entry.
                            If Toolbox_Row = 0 Or Toolbox_Row > 32 Then


                                If CInt(specialcalendararray2(0)) = 0 Then
                                    symbolnumber = Optimizedsymbology(I2)
                                Else
                                    symbolnumber = CInt(specialcalendararray2(0))
                                End If
                            End If
                        End If
                        specialoutputstring = FixedUpText(projectrefreshvariable)
                        ' Each symbology entry writes a row at Toolbox_Row, with the same fixed-up
                        ' text and this task as both task arguments.
                        Call PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBarsXML(Toolbox_Row, specialoutputstring, currentsymbology, ntask, MPCMainA.objmilestones, ntask)
                    Next
                End If

            End If

            Call PutOutColumnValuesxml(ntask, ntask)
            currenttask = ntask

            Call SetFixOutlineLevel((ntask), CShort(xmlOutlineLevel(ntask)))
            lastoutlinelevel = SmartStringToInt(xmlOutlineLevel(ntask), 1)


            Try
                With objmilestones

                    ' The task's symbols are sorted before its refresh. A failure here is logged
                    ' as E2 and the loop goes on to the next task.
                    .sortsymbols(ntask)

                    .refreshtask(ntask)

                End With 'objmilestones
            Catch ex As Exception
                targetstring = "E2"
                Logerrormessage(targetstring, "PutOutTasksCodedOutlined")
            End Try
            ' Records that at least one task got through every step, which stops the "Nothing to
            ' display" message after the loop.
            OK2put = True

getoutofloop:
        Next 'ntask
        targetstring = "Nothing to display.  Check to make sure fields are numeric.  For symbology, values must be 1 through 6.  For toolbox row values must be 1 through 16"
        If colonxchar > 0 Then DoStandardMessageBox(subjectoftaskfromfile)
        ' After the loop ntask is past XMLnumberoftasks, so whether the message appears in
        ' practice depends on OK2put.
        If ntask < 1 Or Not OK2put Then
            DoStandardMessageBox(targetstring)
        End If
        ' Baselines are shown again and the chart is redrawn and kept open before the local
        ' reference is released.
        objmilestones.setmiscproperty("hidebaseline", 0)
        objmilestones.refresh()
        objmilestones.KeepScheduleOpen()
        objmilestones = Nothing

	End Sub

	''' <summary>
	''' XML twin of GetCodeIndexforTask: the code definition (1 to 30) whose code equals the first
	''' CompareCodeLength characters of the task's code field, ignoring case; 0 when none does or
	''' the task has no code.
	''' </summary>
	Private Function GetCodeIndexforTaskXML(ByVal ntask As Object) As Integer
		Dim code1 As String
		Dim intcode As Integer
		FNname = "getcodeindexfortaskxml"
		GetCodeIndexforTaskXML = 0
		Try
			' The code field name is read from the registry on every call, and "text1" is used
			' when it is not set.
			CodeFieldforDynamicRollup = FixedUpText(Getregistrysetting("CodeFieldforDynamicRollup", "text1"))
			code1 = Trim(GetTaskValuexml(CInt(ntask), CodeFieldforDynamicRollup) & "")
			If code1 = "" Then Exit Function
			' Only the first CompareCodeLength characters are compared; for example, with a length
			' of 3, "ABC-12" becomes "ABC" and matches a code of "abc".
			If CompareCodeLength < Len(code1) Then code1 = Left(code1, CompareCodeLength)
			For intcode = 1 To 30
				If LCase(code1) = LCase(codedcode(intcode) & "") Then Return intcode
			Next intcode
		Catch ex As Exception
			' The function still returns 0 after the logged error, because that value was set
			' before the Try.
			Logerrormessage("E1", "GetCodeIndexforTaskXML task " & CStr(ntask))
		End Try
	End Function



End Module
