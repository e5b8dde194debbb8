' Redraws coded symbols and bars on the shared objmilestones chart from per-task XML values, in
' one public routine. It first clears every existing symbol from each chart line. It then scans
' all XML tasks for the deepest row number and, if one is found, writes each task's optional
' title, cell tags and one symbol per symbology entry through
' PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBarsXML. Finally it may recompute date
' ranges and refreshes the chart. It reads and writes shared module state such as FNname, tasks
' and ResetDates.
Imports MilesProjD


Partial Module MPCCodedsummaryXML






#Region "Write out coded symbols, etc."

    Public Sub PutOutTasksCodedSymbolsAndBarsXML()

        FNname = "PutOutTasksCodedSymbolsAndBars"
        Dim msg As String
        Dim tasknumber As Integer
        Dim field1Val As String
        Dim tasklen As Integer
        Dim j As Integer
        Dim k As Integer
        Dim row As Integer = 0
        Dim initialcolumn As Integer
        Dim cellsymbol As Integer
        Dim cellcolor As Integer
        Dim thistaskcode As String
        Dim lastinitialrow As Integer
        Dim cellnote As String
        Dim initialrow As Integer
        Dim ctoolbox As Integer
        Dim i As Integer
        Dim clen As Integer
        Dim blen As Integer
        Dim tcolor As String
        Dim cclen As Integer
        Dim rowlen() As String
        Dim toolboxvals() As String
        Dim toolboxrow() As String
        Dim cbarlen As Integer
        Dim erralert As Boolean

        ' Only fills the shared tasks collection when no earlier caller has set it.
        If tasks Is Nothing Then tasks = objproject.Application.ActiveSelection.Tasks
        With objmilestones
            tasklen = SmartStringToInt(CStr(.getnumberoflines), 10)
            Try
                For tasknumber = 1 To tasklen
                    Setthecurrentpagefortask(tasknumber)
                    clen = SmartStringToInt(CStr(.getnumberofsymbolsinline(tasknumber)), 0)
                    If clen < 1 Then Continue For
                    ' Symbols are removed from the highest index down to 1, so each index is still
                    ' valid if a deletion shifts the symbols after it.
                    For j = clen To 1 Step -1
                        .deletesymbol(tasknumber, j)
                    Next
                    .refreshtask(tasknumber)
                Next
            Catch ex As Exception
                Logerrormessage("E1", "PutOutTasksCodedSymbolsAndBars")
            End Try
            .setcurrentpage(1)
            lastinitialrow = 0
            ' Finds the largest row number in any task's comma-separated row list; for example
            ' "3,7,2" gives 7. A non-numeric entry makes CInt throw, so the rest of that task's
            ' list is skipped and E2 is logged.
            For j = 1 To XMLnumberoftasks
                Try
                    tcolor = GetTaskValuexml(j, codedsymbolsandbarsRowNumber)
                    rowlen = Split(tcolor, ",")
                    If UBound(rowlen) > -1 Then
                        For k = 0 To UBound(rowlen)
                            initialcolumn = CInt(rowlen(k))
                            If initialcolumn > lastinitialrow Then lastinitialrow = initialcolumn
                        Next
                    End If
                Catch ex As Exception
                    Logerrormessage("E2", "PutOutTasksCodedSymbolsAndBars")
                End Try
            Next
            If lastinitialrow >= 1 Then
                ' Marks column 15 of the deepest row found before any task is drawn.
                .putcell(lastinitialrow, 15, "x")
                .refresh()
                ' cellnote is used below as a field name, both for reading each task's tag value
                ' and for passing to the single-row writer.
                cellnote = FixedUpText(projectrefreshvariable)
                For j = 1 To XMLnumberoftasks
                    erralert = False
                    tcolor = GetTaskValuexml(j, codedsymbolsandbarsSymbology)
                    toolboxrow = Split(tcolor, ",")
                    cbarlen = UBound(toolboxrow)
                    ' A non-numeric entry is replaced by the first entry when that is numeric,
                    ' otherwise by "0"; for example "4,x,5" becomes "4,4,5" and "x,3" becomes
                    ' "0,3". The toolbox and row lists below are cleaned the same way.
                    If cbarlen >= 0 Then
                        For i = 0 To cbarlen
                            If Not (IsNumeric(toolboxrow(i))) Then
                                If IsNumeric(toolboxrow(0)) Then
                                    toolboxrow(i) = toolboxrow(0)
                                Else
                                    toolboxrow(i) = "0"
                                End If
                            End If
                        Next
                    End If
                    tcolor = GetTaskValuexml(j, codedsymbolsandbarsToolbox)
                    toolboxvals = Split(tcolor, ",")
                    cclen = UBound(toolboxvals)
                    If cclen >= 0 Then
                        For i = 0 To cclen
                            If Not (IsNumeric(toolboxvals(i))) Then
                                If IsNumeric(toolboxvals(0)) Then
                                    toolboxvals(i) = toolboxvals(0)
                                Else
                                    toolboxvals(i) = "0"
                                End If
                            End If
                        Next
                    End If
                    tcolor = GetTaskValuexml(j, codedsymbolsandbarsRowNumber)
                    rowlen = Split(tcolor, ",")
                    blen = UBound(rowlen)
                    If blen >= 0 Then
                        For i = 0 To blen
                            If Not (IsNumeric(rowlen(i))) Then
                                If IsNumeric(rowlen(0)) Then
                                    rowlen(i) = rowlen(0)
                                Else
                                    rowlen(i) = "0"
                                End If
                            End If
                        Next
                    End If
                    initialrow = CInt(rowlen(0))
                    ' The title column is used only when a field name longer than four characters,
                    ' other than "none", is configured.
                    If TitleFieldForCodedSymbolsAndBars <> "none" And Len(TitleFieldForCodedSymbolsAndBars) > 4 Then
                        Call .setcolumnproperty(1, "ColumnTag", TitleFieldForCodedSymbolsAndBars)

                        Try
                            field1Val = GetTaskValuexml(j, TitleFieldForCodedSymbolsAndBars)
                            If Len(field1Val) > 2 And Not IsBlank(field1Val) Then
                                ' Title and tags are written only for a positive row. All 20 cells
                                ' of that row are tagged with the task's value from the cellnote
                                ' field.
                                If initialrow > 0 Then
                                    .putcell(initialrow, 1, field1Val)

                                    thistaskcode = GetTaskValuexml(j, cellnote)
                                    For k = 1 To 20
                                        .putcelltag(initialrow, k, thistaskcode)
                                    Next
                                End If
                            End If
                        Catch ex As Exception
                            Logerrormessage("E2.1", "PutOutTasksCodedSymbolsAndBars")
                        End Try
                    End If

                    If cbarlen >= 0 Then
                        cellsymbol = CInt(toolboxrow(0))
                        cellcolor = CInt(toolboxvals(0))
                        initialrow = CInt(rowlen(0))
                        cbarlen = UBound(toolboxrow)
                        If UBound(toolboxrow) >= 0 Then
                            For ctoolbox = 0 To cbarlen
                                cellsymbol = CInt(toolboxrow(ctoolbox))
                                ' A zero symbol skips every remaining entry of this task and also
                                ' skips the row += 1 count.
                                If cellsymbol = 0 Then GoTo NextTask3
                                ' A color of 0 or above 32 falls back to the first toolbox entry,
                                ' or to Optimizedsymbology for this index when that entry is 0. If
                                ' the toolbox list is shorter than the symbology list, the
                                ' previous entry's color is reused. For example, symbology
                                ' "2,3,5", toolbox "0,40" and rows "4,0" give
                                ' Optimizedsymbology(0), then Optimizedsymbology(1) twice, all
                                ' drawn on row 4.
                                If cclen >= ctoolbox Then
                                    cellcolor = CInt(toolboxvals(ctoolbox))
                                    If cellcolor = 0 Or cellcolor > 32 Then
                                        If CInt(toolboxvals(0)) = 0 Then
                                            cellcolor = Optimizedsymbology(ctoolbox)
                                        Else
                                            cellcolor = CInt(toolboxvals(0))
                                        End If
                                    End If
                                End If
                                ' The per-entry row is used only when more than one row is listed.
                                ' A 0 falls back to the first row when that row is positive;
                                ' otherwise the previous row is kept.
                                If blen > 0 And blen >= ctoolbox Then
                                    initialrow = CInt(rowlen(ctoolbox))
                                    If initialrow = 0 Then
                                        If CInt(rowlen(0)) > 0 Then
                                            initialrow = CInt(rowlen(0))
                                        End If
                                    End If
                                End If

                                Call PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBarsXML(cellcolor, cellnote, cellsymbol, initialrow, objmilestones, j)
                            Next
                        End If
                    End If
                    ' Counts tasks that finished without meeting a zero symbol; these include
                    ' tasks with no symbology entries.
                    row += 1
NextTask3:
                Next
            End If
            msg = "Nothing to display.  Check to make sure fields are numeric.  For symbology, values must be 1 through 6.  For toolbox row values must be 1 through 16"
            ' The message also appears when no task had a row number of 1 or more, because the
            ' drawing loop is skipped and row stays 0.
            If row < 1 Then DoStandardMessageBox(msg)

            ' Date ranges are recomputed only when no custom coded template is in use, with
            ' ResetDates set to 1 beforehand.
            If IusingCustomCodedTemplate = 0 Then
                ResetDates = 1
                RecomputeDateRanges()
            End If

            .setmiscproperty("hidebaseline", 0)
            .refresh()
            .KeepScheduleOpen()
        End With
    End Sub


#End Region ' Write out Tasks.
End Module
