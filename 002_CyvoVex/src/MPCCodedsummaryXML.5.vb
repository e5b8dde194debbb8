Imports Microsoft.Office.Interop
Partial Module MPCCodedsummaryXML


    ' this handles a new wiz named "Gantt Schedule Auto Rollup Symbols" 
    ' or, more specifically, it handles a Gantt Chart where tasks are set to be rolled up
    ' the symbols are placed at the finish of the rolled up task
    Public Sub PutOutTasksCodedSymbolsXML()
        ' define all the variables
        Dim chunkstring As String
        Dim tempstring As String
        Dim uniqueidstring As String
        Dim startrow As Integer
        Dim rownames() As String
        Dim rowname As String
        Dim rowindex As Integer
        Dim nrownames As Integer
        Dim thecolor As Integer
        Dim colorint As Integer
        Dim nummonths As Integer
        Dim task As MSProject.Task
        Dim ntaskwindow As Integer
        Dim index As Integer
        Dim tasks As MSProject.Tasks
        Dim nsymbollines As Integer
        Dim textString As String
        Dim secondTextString As String
        Dim number As String
        Dim baselineTagStr As String
        Dim ScanProfileString As String
        Dim symboltop As Integer
        Dim symbolfont As Integer
        Dim symbolfontModelBaseline As Integer
        Dim oldsize As Double
        Dim fillstyle As Integer
        FNname = "PutOutTasksCodedSymbols"
        ' get the tag name for this user preference

        FinishSymbolNoteField = Getregistrysetting("FinishSymbolNote", "name")
        With objmilestones
            Try
                ' A custom template keeps its own toolbox and grid settings. Only the other modes
                ' reset them.
                If WhichMain <> "customtemplate" Then
                    ' clear out columns in the tool box... (otherwise the defaults are copied)
                    .setschedulegridlinesandshades(0, 18, 0, -1, 0, 0, 0)
                    .setschedulegridlinesandshades(1, 18, 0, -1, 0, 0, 0)
                    .setschedulegridlinesandshades(2, 18, 0, -1, 0, 0, 0)
                    ' The same date position is applied to toolbox symbols 1 through 16.
                    For index = 1 To 16
                        .settoolboxsymbolproperty(index, "DatePosition", 13)
                    Next
                    .settoolboxsymbolproperty(1, "TextPosition", 2)
                    .settoolboxsymbolproperty(2, "TextPosition", 4)
                    .settoolboxsymbolproperty(3, "TextPosition", 5)
                    .settoolboxsymbolproperty(4, "TextPosition", 6)
                    .settoolboxsymbolproperty(5, "TextPosition", 7)
                    .settoolboxsymbolproperty(6, "TextPosition", 9)
                    ' now set how many lines tall each row should be:
                    .settoolboxsymbolproperty(1, "VerticalLevel", 0) ' main specified note
                    .settoolboxsymbolproperty(2, "VerticalLevel", 1) ' the 2nd row
                    .settoolboxsymbolproperty(3, "VerticalLevel", 2) ' the third row up
                    .setfontsize(2, 8)
                End If
            Catch ex As Exception
                ' A setup failure is logged with code "1", and symbol placement still goes ahead.
                chunkstring = "1"
                Logerrormessage(chunkstring, "PutOutTasksCodedSymbols")
            End Try

            StartSymbolTextLine1 = FixedUpText(FinishSymbolTextLine1)
            tasks = MPCWizMain.tasks
            currenttask = 0
            ' Slot 0 is never filled. Row names are stored from index 1 so that each index equals
            ' the chart row the name was written to.
            ReDim Preserve rownames(1)
            nrownames = 0
            ' see if any of the rows match, and if so, get the row index... if not add the row name onto the list
            For Each task In tasks
                If task Is Nothing Then
                    GoTo Nexttask1
                End If
                ' trap for the ESC key here
                Checkforescapekey()
                ' get the locator for the name of the row
                chunkstring = CodeFieldforDynamicRollup
                rowname = GetTaskValue(task, chunkstring)
                ' make sure that something is in this field before proceeding. Skip if text is NA
                If rowname > "   " And rowname <> "NA" And rowname <> "na" Then
                    ' now check to see if this is in the existing list here
                    Try
                        If nrownames > 0 Then
                            ' Slot 0 holds no name, and a name that passed the blank test never
                            ' equals it, so only real rows can match.
                            For rowindex = 0 To nrownames
                                If rowname = rownames(rowindex) Then
                                    startrow = rowindex
                                    ' here since there is a match, go to the next task
                                    GoTo Nexttask1
                                End If
                            Next rowindex
                        End If
                        ' The row number is the order in which a name is first seen. For example,
                        ' tasks named A, B, A, C give rows 1, 2, 1, 3.
                        nrownames += 1
                        startrow = nrownames
                        ' The array is kept at least one larger than the count, so the next name
                        ' always has a slot.
                        ReDim Preserve rownames(nrownames + 1)
                        ' put the row name in the first column
                        .putcell(nrownames, 1, rowname)
                        rownames(nrownames) = rowname
                    Catch ex As Exception
                        chunkstring = "2"
                        Logerrormessage(chunkstring, "PutOutTasksCodedSymbols")
                    End Try
                End If
Nexttask1:      ' used for looping
            Next task
            ' See if there is information here to proceed. Simple test here...
            tempstring = "The Microsoft Project File does not include any row names.  Please review the Coded Symbols details within the Working with Other Applications section of the Milestones Help file. "
            ' Without at least one row name there is nowhere to place symbols, so the run ends
            ' here.
            If nrownames < 1 Then
                .displaymessagebox(tempstring)
                CleanupAndEnd()
            End If

            ' here now loop through again and place the symbols...
            For Each task In tasks
                ' adding this trap so that the code does not get lost on a null task.
                If task Is Nothing Then
                    GoTo Nexttask
                End If
                ' trap for the ESC key here
                Checkforescapekey()
                Try
                    ' get the output symbol type, the input Gantt type, and the locator number for the name of the row
                    chunkstring = CodeFieldforDynamicRollup
                    rowname = GetTaskValue(task, chunkstring)
                    chunkstring = codedsymbolsDropDown2
                    ' CInt throws on non-numeric field text. The Catch below then logs code "3",
                    ' and this task gets no symbol.
                    thecolor = CInt(GetTaskValue(task, chunkstring))
                    ' Colors outside -5..5 fall back to 0.
                    If thecolor < -5 Or thecolor > 5 Then
                        thecolor = 0
                    End If
                    chunkstring = codedsymbolsDropDown3
                    Symboltype = CInt(GetTaskValue(task, chunkstring))
                    ' Symbol types outside 1..64 fall back to 1.
                    If Symboltype < 1 Or Symboltype > 64 Then
                        Symboltype = 1
                    End If
                    chunkstring = codedsymbolsDropDown4
                    fillstyle = CInt(GetTaskValue(task, chunkstring))
                    ' Fill styles outside 0..18 fall back to 18.
                    If fillstyle < 0 Or fillstyle > 18 Then
                        fillstyle = 18
                    End If
                    ' now for the size as a percentage.  Note, we can override this with a different setting...
                    If codedsymbolsDropDown5 <> "none" Then
                        chunkstring = codedsymbolsDropDown5
                        ' These locals are declared outside the loop. When a field is "none", the
                        ' value left by the previous task, or the initial 0, is passed on.
                        oldsize = CDbl(GetTaskValue(task, chunkstring))
                        ' The size is a scale factor. Values outside 0.25..5 fall back to 1, which
                        ' is normal size.
                        If oldsize < 0.25 Or oldsize > 5 Then
                            oldsize = 1
                        End If
                    End If
                    ' for the symbol font
                    If codedsymbolsDropDown6 <> "none" Then
                        chunkstring = codedsymbolsDropDown6
                        symbolfont = CInt(GetTaskValue(task, chunkstring))
                        ' A font outside 1..13 becomes -1.
                        If symbolfont < 1 Or symbolfont > 13 Then
                            symbolfont = -1
                        End If
                    End If

                    ' for the Baseline symbol font
                    If codedsymbolsDropDown7 <> "none" Then
                        chunkstring = codedsymbolsDropDown7
                        symbolfontModelBaseline = CInt(GetTaskValue(task, chunkstring))
                        If symbolfontModelBaseline < 1 Or symbolfontModelBaseline > 13 Then
                            symbolfontModelBaseline = -1
                        End If
                    End If

                    ' now finally the text.
                    textString = ""
                    If StartSymbolTextLine1 <> "none" Then
                        chunkstring = StartSymbolTextLine1
                        textString = GetTaskValue(task, chunkstring)
                        chunkstring = StartSymbolTextLine1
                        secondTextString = GetTaskValue(task, chunkstring)
                    End If
                    ' now the note behind the symbol
                    FinishSymbolNoteString = ""
                    If FinishSymbolNoteField <> "none" Then
                        chunkstring = FinishSymbolNoteField
                        FinishSymbolNoteString = GetTaskValue(task, chunkstring)
                    End If
                    ' get the row index for output symbol
                    startrow = Getrowindex(rowname, rownames, nrownames)
                    If startrow < 1 Then
                        GoTo Nexttask
                    End If

                    ' Cancelling jumps past the whole loop, so the status form is not refreshed
                    ' for the rest of the tasks.
                    If bcanceltasks Then
                        GoTo Taskloopend
                    End If

                    If codedsymbolsDropDown2 <> "none" Then
                        chunkstring = codedsymbolsDropDown2
                        colorint = CInt(GetTaskValue(task, chunkstring))
                    End If
                    ' now do some housekeeping here...
                    symboltop = 12
                    nMinute = 0
                    uniqueidstring = task.UniqueID
                    ScanProfileString = FixedUpText(projectrefreshvariable)
                    tempstring = GetTaskValue(task, ScanProfileString)
                    number = GetSymbolTagString(tempstring, "finish", StartSymbolTextLine1, "", "", FinishSymbolNoteField)
                    baselineTagStr = GetSymbolTagString(tempstring, "baselinefinish", "none", "none", "none", "none")
                    tempstring = task.UniqueIDSuccessors
                    If tempstring <> "" Then
                        tempstring = "test," & tempstring
                    Else
                        tempstring = uniqueidstring
                    End If
                    ' skip the row if it already holds too many symbols
                    nsymbollines = SmartStringToInt(CStr(.GetNumberOfSymbolsInLine(startrow)), 0)
                    ' Each row is capped at 499 symbols. Later tasks that map to a full row are
                    ' silently left out.
                    If nsymbollines > 498 Then
                        GoTo Nexttask
                    End If
                    ' finally add a symbol to the schedule
                    If startrow > 0 Then
                        ' Set thecolor to zero if user selected a value that is out of range
                        If thecolor < -5 Or thecolor > 5 Then
                            thecolor = 0
                        End If
                        ' add the symbol at the right location
                        .AddSymbol(startrow, FormatTheDateStringShort(task.Finish), Symboltype, 0, 0, 0, 0, 0, symboltop, nMinute, textString, "", "", number)
                        ' Properties and the note are applied only after AddSymbol, so they are
                        ' set on the row once the new symbol is on it.
                        Setsymprops(startrow, symbolfontModelBaseline, symbolfont, oldsize, thecolor, Symboltype, CInt(Getrgbcolor(fillstyle)))

                        ' now add the rollup note
                        AddNoteToLastSymbolOnRow(objmilestones, startrow, FinishSymbolNoteString)
                    End If
                Catch ex As Exception
                    chunkstring = "3"
                    Logerrormessage(chunkstring, "PutOutTasksCodedSymbols")
                End Try
Nexttask:       ' used as a loop
                ' For a skipped task, startrow still holds an earlier value, so the status can
                ' show a row number not used by this task.
                chunkstring = "Task: " & CStr(startrow)
                Refreshstatusform(chunkstring)
            Next task
Taskloopend:


            ' set the distance between the lines to horizontal for created symbols
            If codedsymbolsShowBar = 1 Then
                ' get all the lines on the sheet here
                nummonths = SmartStringToInt(CStr(.getnumberoflines()), 1)
                If nummonths < 1 Then
                    GoTo Nextname
                End If
                ' sort the symbols on each line, and where a line holds more than one symbol,
                ' link them with a horizontal connector
                For index = 1 To nummonths
                    Try
                        ' Symbols are sorted before connecting. The span is set on symbol 1, so it
                        ' has to be the first on the line.
                        .sortsymbols(index)
                        ntaskwindow = SmartStringToInt(CStr(.getnumberofsymbolsinline(index)), 1)
                        If ntaskwindow < 2 Then
                            GoTo nextmonth
                        End If
                        ' turn on the horizontal connector type...
                        .setsymbolproperty(index, 1, "HorizontalConnectorType", 1)
                        ' the horizontal connection on the first symbol determines how many symbols the line spans
                        If ntaskwindow > 1 Then
                            ' The span equals the number of symbols on the line. For example, a
                            ' line with 4 symbols gets HorizontalConnection 4 on symbol 1.
                            .setsymbolproperty(index, 1, "HorizontalConnection", ntaskwindow)
                        End If
                    Catch ex As Exception
                        chunkstring = "4"
                        Logerrormessage(chunkstring, "PutOutTasksCodedSymbols")
                    End Try
nextmonth:          ' used as a looping device
                Next index
            End If
Nextname:
            .setcolumnproperty(1, "columnheadingline1", codedsymbolscolumnheading)
        End With
    End Sub
    '=========================================================================================================================
    Private Function Getrowindex(ByRef RowName As String, ByRef rownames() As String, ByRef nrownames As Integer) As Integer
        Dim index As Integer
        FNname = "getrowindex"
        ' 0 means "no row". Index 0 is never searched because rows start at 1.
        Getrowindex = 0
        Try
            If nrownames < 1 Then
                Getrowindex = 0
                Exit Function
            End If
            For index = 1 To nrownames
                If RowName = rownames(index) Then
                    Getrowindex = index
                    Exit Function
                End If
            Next index
        Catch ex As Exception
            Dim chunkstring As String = "E1"
            Logerrormessage(chunkstring, "getrowindex")
        End Try
    End Function
    '=========================================================================================================================
    Public Function GetTaskColorXML(ByRef types As String) As Drawing.Color
        Dim codecounter As Integer
        FNname = "GetTaskColor"
        ' set the default here
        GetTaskColorXML = Drawing.Color.Red
        ' The match ignores case, and the first matching entry wins. With no match, the color
        ' stays red.
        For codecounter = 1 To numberoftasknames
            ' get the matching color and name
            If LCase(types) = LCase(Tasknamecodelist(codecounter)) Then
                GetTaskColorXML = Tasknamecolor(codecounter)
                ' get out now
                Exit Function
            End If
        Next codecounter
    End Function
    '=========================================================================================================================
    Public Sub MilesSetPercentCompleteCodedSummary2XML(ByVal percentcomplete As Double)
        Try
            FNname = "MilesSetPercentCompleteCodedSummary2"
            errortext = "percent complete"
            ' set the percent complete
            If percentcomplete >= 0 And percentcomplete <= 100 Then
                objmilestones.setpercentcomplete(currenttask, percentcomplete, 1)
            End If
        Catch ex As Exception
            Dim chunkstring As String = "E1"
            Logerrormessage(chunkstring, "MilesSetPercentCompleteCodedSummary2")
        End Try
    End Sub
    Public Sub PutouttaskcelltagsCodedSummaryXML(ByRef currentrow As Integer, ByVal uniqueidstring As String)
        Dim tagcounter As Integer
        FNname = "putouttaskcelltagsCodedSummary"
        ' The same unique id is written as the tag of cells 1 through 20 of the row.
        For tagcounter = 1 To 20
            objmilestones.putcelltag(currentrow, tagcounter, uniqueidstring)
        Next tagcounter
    End Sub
End Module
