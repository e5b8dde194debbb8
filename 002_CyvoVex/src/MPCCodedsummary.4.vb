' Fills the coded symbols-and-bars schedule (objmilestones) from the Microsoft Project tasks, one
' schedule row per displayed task. For each task, PutOutTasksCodedOutlined reads comma-separated
' symbol and toolbox-row lists from task fields, draws one symbol per list entry on the current
' row, then writes column values, cell tags and outline level. The row counter k is shared by the
' summary and non-summary paths, so both must agree on when it advances. GetCodeIndexforTask
' matches a task's code field against the codedcode table. SetVerticalLevelForSymbol restyles the
' tagged symbols already drawn on a row.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop.MSProject

Partial Module MPCCodedsummary

	Sub PutOutTasksCodedOutlined()

        Dim I As Integer
        Dim xyz As String
        Dim ABC As String
        Dim abc1 As String
        Dim tableName As String
        Dim uniqueid As String
		Dim ct2 As Integer
		Dim thisTask As Task
        Dim AllSymbolsect() As String
        Dim AllToolboxRowsect() As String
        Dim dbldate As Double
        Dim thistaskid As Integer
		Dim thiscodeindex As Integer
		Dim tasksummary As Boolean
		Dim lastdisplayedtask As String
		Dim codingerrorsfound() As Task
        Dim milesBarArray(12) As String
        Dim j, k As Integer

        milesBarArray(1) = ""

        k = 0

        ' An XML file has no Project session; its twin reads the file's tasks.
        If bIsFileXML Then
            PutOutTasksCodedOutlinedXML()
            Exit Sub
        End If

		FNname = "APutOutTasksCodedOutlined"

		Dim xxx = objmilestones
		' The schedule is cleared first, then used through xxx for the per-row sort and refresh
		' and for the final refresh after the loop.
		Clearoutschedule(objmilestones)

		lastdisplayedtask = " Possible coding errors found on these tasks: "
		ct2 = 0

        Dim tno, tskcount As Integer
        Dim nothingreturned As String
        Dim milesrow, milestoolboxrow As Integer

        Dim outlineflag As Integer
        Dim SymbolString, Toolboxstring As Integer
        Dim symbolarray(), toolboxarray() As String
        Dim tempstring, temptoolbar As String
        Dim milescolumn As Integer
        Dim milestonestart As Integer
        Dim milesstartrow As Integer
        Dim success As Boolean
        Dim lastoutline As Integer

        ' k is the schedule row; it stays 0 until a task is written, and a final k below 1
        ' triggers the "nothing to display" message.
        For Each tsk As Task In tasks
            tskcount = tskcount + 1
            If tsk Is Nothing = True Then
            Else


                Try
                    refreshstatusform("Task:" & CStr(tskcount))
                    If k > 5 Then
                        Setthecurrentpagefortask(k)
                    End If
                    ' Only the first list entry decides whether the task is drawn, e.g. "3,5"
                    ' gives "3".
                    tempstring = Split(GetTaskValue(tsk, codedsymbolsandbarsSymbology), ",")(0)
                    ' A task whose first symbology entry is not numeric gets no row at all.
                    If IsNumeric(tempstring) = False Then
                        Continue For
                    End If
                    SymbolString = CInt(tempstring)

                    tempstring = GetTaskValue(tsk, codedsymbolsandbarsToolbox)
                    ' A toolbox value that does not parse as a whole number falls back to toolbox
                    ' row 1.
                    If IsNumeric(tempstring) = False Then
                        Toolboxstring = 1
                    Else
                        Toolboxstring = CInt(tempstring)
                    End If

                    Checkforescapekey()

                    tasksummary = False


                    If tsk Is Nothing = True Then Continue For
                    ' Task filtering applies only when SelectionFlag is longer than three
                    ' characters.
                    If Len(SelectionFlag) > 3 And TaskSelectFlag(tsk) = False Then Continue For
                    If Len(tsk.Name) < 1 Then Continue For
                    ' A summary task takes its row here; with no positive symbol it stops now,
                    ' otherwise it falls through and keeps this same row, because k advances again
                    ' only for non-summary tasks.
                    If tsk.Summary = True Then
                        k = k + 1
                        PutOutColumnValues(tsk, k)
                        Putouttaskcelltags((k), tsk)
                        currenttask = k
                        tasksummary = True
                        SetFixOutlineLevel((k), tsk.OutlineLevel)
                        lastoutlinelevel = SmartStringToInt(CStr(tsk.OutlineLevel))
                        If SymbolString < 1 Then Continue For
                    End If
                Catch ex As Exception
                    ' A failure is logged and the task still goes on to the symbol and column
                    ' output below.
                    Logerrormessage("E1", "PutOutTasksCodedOutlined")
                End Try

                MPCWizMain.SymbolText = GetTaskValue(tsk, FinishSymbolTextLine1)
                FinishSymbolNoteString = GetTaskValue(tsk, FinishSymbolNoteField)


                If SymbolString < 1 Or SymbolString > 12 Then SymbolString = 1
                If tsk.Summary = False Then
                    k = k + 1
                End If

                tempstring = GetTaskValue(tsk, codedsymbolsandbarsSymbology)
                symbolarray = Split(tempstring, ",")
                Dim index As Integer = UBound(symbolarray)
                If index < 0 Then GoTo GetBaronNextLine
                ' Non-numeric entries are replaced by the first entry if that one is numeric, else
                ' by "0", so "4,x,2" becomes "4,4,2" and "x,3" becomes "0,3".
                For j = 0 To index
                    If IsNumeric(symbolarray(j)) = False Then
                        If IsNumeric(symbolarray(0)) Then
                            symbolarray(j) = symbolarray(0)
                        Else
                            symbolarray(j) = "0"
                        End If
                    End If
                Next j
GetBaronNextLine:

                tempstring = GetTaskValue(tsk, codedsymbolsandbarsToolbox)
                toolboxarray = Split(tempstring, ",")
                Dim indexTB As Integer = UBound(toolboxarray)
                If indexTB < 0 Then GoTo GetSymbolonNextLine
                For j = 0 To indexTB
                    If IsNumeric(toolboxarray(j)) = False Then
                        If IsNumeric(toolboxarray(0)) Then
                            toolboxarray(j) = toolboxarray(0)
                        Else
                            toolboxarray(j) = "0"
                        End If
                    End If
                Next j
GetSymbolonNextLine:

                If index < 0 Then GoTo NoSymbolorBars

                milesrow = CInt(symbolarray(0))
                milestoolboxrow = CInt(toolboxarray(0))
                If UBound(symbolarray) < 0 Then GoTo NoSymbolorBars
                ' Each list position is one symbol on row k. A zero entry jumps to NextTask, so
                ' later positions and the column-value writing below are skipped, e.g. "2,0,5"
                ' draws only the 2.
                For milescolumn = 0 To index
                    milesrow = CInt(symbolarray(milescolumn))
                    If milesrow = 0 Then GoTo NextTask
                    ' If the toolbox list is shorter than the symbol list, the extra symbols reuse
                    ' the last toolbox row chosen.
                    If indexTB >= milescolumn Then
                        milestoolboxrow = CInt(toolboxarray(milescolumn))
                        ' A toolbox row of 0 or above 32 falls back to the first toolbox entry,
                        ' e.g. "3,40" draws the second symbol with row 3. If that first entry is
                        ' itself 0, Optimizedsymbology supplies a row for the column.
                        If milestoolboxrow = 0 Or milestoolboxrow > 32 Then
                            If CInt(toolboxarray(0)) = 0 Then
                                milestoolboxrow = Optimizedsymbology(milescolumn)
                            Else
                                milestoolboxrow = CInt(toolboxarray(0))
                            End If
                        End If
                    End If
                    PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars(milestoolboxrow, FixedUpText(projectrefreshvariable), milesrow, k, objmilestones, tsk)
                Next milescolumn
NoSymbolorBars:

                ' For a summary task this repeats the row setup already done above, on the same
                ' row k.
                PutOutColumnValues(tsk, k)
                Putouttaskcelltags((k), tsk)
                currenttask = k
                tasksummary = True
                SetFixOutlineLevel((k), tsk.OutlineLevel)
                lastoutlinelevel = SmartStringToInt(CStr(tsk.OutlineLevel))


                Try
                    Dim syncstring As String
                    ' Sorting and refreshing happen per row after its symbols are placed; a
                    ' failure here is logged and does not stop the loop.
                    xxx.sortsymbols(k)
                    xxx.refreshtask(k)
                Catch ex As Exception
                    Logerrormessage("E2", "PutOutTasksCodedOutlined")
                End Try
                success = True
            End If
NextTask:
        Next tsk

        nothingreturned = "Nothing to display.  Check to make sure fields are numeric.  For symbology, values must be 1 through 6.  For toolbox row values must be 1 through 16"
        If ct2 > 0 Then
            DoStandardMessageBox(lastdisplayedtask)
        End If
        If k < 1 Then
            DoStandardMessageBox(nothingreturned)
        End If
        ' The schedule is refreshed once after all rows are written, and the local reference is
        ' then released.
        xxx.setmiscproperty("hidebaseline", 0)
        xxx.refresh()
        xxx.KeepScheduleOpen()
        xxx = Nothing
	End Sub


	''' <summary>
	''' Returns the 1-to-30 position in codedcode of the task's code, or 0 when nothing matches or
	''' an error occurs. The field to read comes from the registry setting
	''' CodeFieldforDynamicRollup, defaulting to "text1". Only the first CompareCodeLength
	''' characters are compared, case-insensitively. For example, with length 3 the code "ABC-12"
	''' matches an entry "abc". Fullcodetext and CodeLen are left in module state for other callers.
	''' </summary>
	Private Function GetCodeIndexforTask(tsk As Task) As Integer

		FNname = "getcodeindexfortask"

        Dim tname As String = "task uniqueid: " & tsk.UniqueID

        Dim myfield As PjField
        Dim code1 As String
        Dim intcode As Integer

        CodeFieldforDynamicRollup = Getregistrysetting("CodeFieldforDynamicRollup", "text1")
        GetCodeIndexforTask = 0

        CodeFieldforDynamicRollup = FixedUpText(CodeFieldforDynamicRollup)

        Try
            ' The field name is lowercased and its spaces removed before conversion, so "Text 1"
            ' is looked up as "text1".
            myfield = objproject.Application.FieldNameToFieldConstant(LCase(Replace(CodeFieldforDynamicRollup, " ", "")), PjFieldType.pjTask)
            code1 = tsk.GetField(myfield)

            Fullcodetext = code1
            CodeLen = Len(code1)

            If CompareCodeLength < CodeLen Then
                code1 = Left(code1, CompareCodeLength)
            Else
                code1 = Fullcodetext
            End If

            For intcode = 1 To 30
                If LCase(code1) = LCase(codedcode(intcode)) Then

                    GetCodeIndexforTask = intcode
                    Exit Function
                End If
            Next intcode

        Catch ex As Exception
            Logerrormessage("E1", "GetCodeIndexforTask " & tname)
        End Try

	End Function


    ''' <summary>
    ''' Gives the vertical level to every symbol in row milesrow whose SymbolTag equals tag after
    ''' both pass through FixedUpText. Levels outside 0 to 3 are ignored without any change, and
    ''' errors are logged rather than raised.
    ''' </summary>
    Public Sub SetVerticalLevelForSymbol(milesrow As Integer, tag As String, verticallevel As Integer)

        Dim numsymbols As Integer
        Dim numbarspertask As Integer
        Dim checktext As String

        FNname = "SetVerticalLevelForSymbol"

        Try

            If verticallevel < 0 Or verticallevel > 3 Then Exit Sub
            With objmilestones

                numsymbols = SmartStringToInt(.getnumberofsymbolsinline(milesrow))
                ' Symbols in a row are numbered from 1 up to the count the schedule reports, and
                ' no early exit is taken, so duplicate tags are all updated.
                For numbarspertask = 1 To numsymbols
                    checktext = .getsymbolproperty(milesrow, numbarspertask, "SymbolTag")
                    If FixedUpText(checktext) = FixedUpText(tag) Then
                        .setsymbolproperty(milesrow, numbarspertask, "VerticalLevel", verticallevel)
                    End If
                Next numbarspertask
            End With
        Catch ex As Exception
            Logerrormessage("E1", "SetVerticalLevelForSymbol")
        End Try


    End Sub


End Module
