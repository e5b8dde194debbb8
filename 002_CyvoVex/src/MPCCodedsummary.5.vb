' Places coded symbols on a milestones chart from project tasks. Each task's code field picks its
' row, and other task fields chosen in settings give its vertical level, symbol type, color, size,
' and date and text positions. PutOutTasksCodedSymbols first fills any unset field choices from
' settings and, unless a custom template is in use, sets chart defaults. It then makes one pass
' over the tasks to collect distinct row names into rownames (1-based, in first-seen order) and
' write them to column 1, and a second pass to add a symbol at each task's finish date on its row.
' Getrowindex maps a task's name to its row, and Setsymprops styles the symbol just added, which
' it finds as the last on the row, so it must run right after AddSymbol.
Partial Friend Module MPCCodedsummary

    Public Sub PutOutTasksCodedSymbols()
        Dim itask As Microsoft.Office.Interop.MSProject.Task
        Dim tasklist As Microsoft.Office.Interop.MSProject.Tasks
        Dim hyperlinkaddress As String
        Dim datestring2 As String
        Dim fieldcontents As String
        Dim link As String
        Dim successorstring As String
        Dim currentuniqueID As String
        Dim datestring As String
        Dim Symbolshape As Integer
        Dim verticallevel As Integer
        Dim Symtextpos As Integer
        Dim Symsize As Double
        Dim igap As Integer
        Dim Symdatepos As Integer
        Dim Symcolor As Integer
        Dim irowindex As Integer
        Dim i As Integer
        Dim nrownames As Integer
        Dim PriorString As String
        Dim irow As Integer
        Dim namecell As String
        Dim rownames() As String

        FNname = "PutOutTasksCodedSymbols"

        FinishSymbolNoteField = Getregistrysetting("FinishSymbolNote", "name")
        ' Fields the coded symbols page did not set in this run come from the settings, with that
        ' page's defaults (FormWizardCodedSymbolsNew.Setcodedsymbolsvars).
        If IsBlank(codedsymbolsDropDown2) Then codedsymbolsDropDown2 = Getregistrysetting("codedsymbolsDropDown2", "number1")
        If IsBlank(codedsymbolsDropDown3) Then codedsymbolsDropDown3 = Getregistrysetting("codedsymbolsDropDown3", "number2")
        If IsBlank(codedsymbolsDropDown4) Then codedsymbolsDropDown4 = Getregistrysetting("codedsymbolsDropDown4", "number3")
        If IsBlank(codedsymbolsDropDown5) Then codedsymbolsDropDown5 = Getregistrysetting("codedsymbolsDropDown5", "number4")
        If IsBlank(codedsymbolsDropDown6) Then codedsymbolsDropDown6 = Getregistrysetting("codedsymbolsDropDown6", "number5")
        If IsBlank(codedsymbolsDropDown7) Then codedsymbolsDropDown7 = Getregistrysetting("codedsymbolsDropDown7", "number6")

        With objmilestones
            Try
                ' A custom template keeps its own grid and symbol layout; otherwise the grids, the
                ' date position of toolbox symbols 1 to 16, text positions for 1 to 6, vertical
                ' levels for 1 to 3 and one font size are set here.
                If WhichMain <> "customtemplate" Then
                    .setschedulegridlinesandshades(0, 18, 0, -1, 0, 0, 0)
                    .setschedulegridlinesandshades(1, 18, 0, -1, 0, 0, 0)
                    .setschedulegridlinesandshades(2, 18, 0, -1, 0, 0, 0)
                    For i = 1 To 16
                        .settoolboxsymbolproperty(i, "DatePosition", 13)
                    Next
                    .settoolboxsymbolproperty(1, "TextPosition", 2)
                    .settoolboxsymbolproperty(2, "TextPosition", 4)
                    .settoolboxsymbolproperty(3, "TextPosition", 5)
                    .settoolboxsymbolproperty(4, "TextPosition", 6)
                    .settoolboxsymbolproperty(5, "TextPosition", 7)
                    .settoolboxsymbolproperty(6, "TextPosition", 9)
                    .settoolboxsymbolproperty(1, "VerticalLevel", 0)
                    .settoolboxsymbolproperty(2, "VerticalLevel", 1)
                    .settoolboxsymbolproperty(3, "VerticalLevel", 2)
                    .setfontsize(2, 8)
                End If
            Catch exc As Exception
                ' A failure in the layout setup is only logged; the chart is still filled below.
                Logerrormessage("1", "PutOutTasksCodedSymbols")
            End Try

            ' StartSymbolTextLine1 names the task field whose value becomes each symbol's text and
            ' is passed on to GetSymbolTagString; the value "none" skips reading it.
            StartSymbolTextLine1 = FixedUpText(FinishSymbolTextLine1)

            tasklist = tasks
            currenttask = 0
            'Set object as list of tasks
            ReDim Preserve rownames(1)
            nrownames = 0
            For Each itask In tasklist
                If itask Is Nothing Then GoTo Rowcheckdone
                Checkforescapekey()
                namecell = GetTaskValue(itask, CodeFieldforDynamicRollup)
                ' This is a string comparison: the name must sort after three spaces, which drops
                ' an empty code and one of up to three spaces, and NA or na is skipped, so such
                ' tasks get no row and later no symbol.
                If namecell > "   " And namecell <> "NA" And namecell <> "na" Then
                    Try
                        'Check for this row name already existing
                        If nrownames > 0 Then
                            ' Slot 0 is empty and cannot match a name that passed the test above;
                            ' a match adds nothing, so each name gets one row in first-seen order,
                            ' for example codes A, B, A give A row 1 and B row 2.
                            For irow = 0 To nrownames
                                If namecell = rownames(irow) Then
                                    irowindex = irow
                                    GoTo Rowcheckdone
                                End If
                            Next
                        End If
                        nrownames += 1
                        irowindex = nrownames
                        ReDim Preserve rownames(nrownames + 1)
                        ' The row used for the cell is the name's index in rownames, which is what
                        ' Getrowindex later returns for that name.
                        .putcell(nrownames, 1, namecell)
                        rownames(nrownames) = namecell
                    Catch ex As Exception
                        Logerrormessage("2", "PutOutTasksCodedSymbols")
                    End Try
                End If
Rowcheckdone:
            Next
            PriorString = "The Microsoft Project File does not include any row names.  Please review the Coded Symbols details within the Working with Other Applications section of the Milestones Help file. "
            ' With no rows there is nowhere to put symbols, so the user is told before
            ' CleanupAndEnd is called.
            If nrownames < 1 Then
                .displaymessagebox(PriorString)
                CleanupAndEnd()
            End If
            For Each itask In tasklist
                If itask Is Nothing Then GoTo nexttask
                Checkforescapekey()
                Try
                    namecell = GetTaskValue(itask, CodeFieldforDynamicRollup)
                    ' VB names ignore case, so codedsymbolsdropdown2 is the same variable filled
                    ' from settings above; each dropdown holds the name of the task field to read.
                    verticallevel = GetTaskValue(itask, codedsymbolsdropdown2)
                    ' Out-of-range values fall back: vertical level to 0, symbol type to 1 and
                    ' color to 18.
                    If verticallevel < -5 Or verticallevel > 5 Then verticallevel = 0
                    Symboltype = GetTaskValue(itask, codedsymbolsdropdown3)
                    If Symboltype < 1 Or Symboltype > 64 Then Symboltype = 1
                    Symcolor = GetTaskValue(itask, codedsymbolsdropdown4)
                    If Symcolor < 0 Or Symcolor > 18 Then Symcolor = 18
                    ' When the size, date or text field is "none" the variable is not read for
                    ' this task and keeps its last value, which Setsymprops has already clamped
                    ' through ByRef, for example an unset size of 0 becomes 1 and stays 1.
                    If codedsymbolsdropdown5 <> "none" Then
                        Symsize = GetTaskValue(itask, codedsymbolsdropdown5)
                        If Symsize < 0.25 Or Symsize > 5 Then Symsize = 1
                    End If
                    If codedsymbolsdropdown6 <> "none" Then
                        Symdatepos = GetTaskValue(itask, codedsymbolsdropdown6)
                        ' -1 marks an out-of-range position that Setsymprops turns into 1, for
                        ' example a field value of 20 becomes -1 here and then 1.
                        If Symdatepos < 1 Or Symdatepos > 13 Then Symdatepos = -1
                    End If
                    If codedsymbolsdropdown7 <> "none" Then
                        Symtextpos = GetTaskValue(itask, codedsymbolsdropdown7)
                        If Symtextpos < 1 Or Symtextpos > 13 Then Symtextpos = -1
                    End If

                    ' The symbol's text stays empty when StartSymbolTextLine1 is "none".
                    Dim FinishSymbolTextline7 As String = ""
                    If StartSymbolTextLine1 <> "none" Then
                        FinishSymbolTextline7 = GetTaskValue(itask, StartSymbolTextLine1)
                        fieldcontents = GetTaskValue(itask, StartSymbolTextLine1)
                    End If
                    FinishSymbolNoteString = ""
                    If FinishSymbolNoteField <> "none" Then
                        FinishSymbolNoteString = GetTaskValue(itask, FinishSymbolNoteField)
                    End If

                    'Get Row Index for this row - it is zero if the row is not alreayd cretaed
                    irowindex = Getrowindex(namecell, rownames, nrownames)
                    ' A name skipped in the first pass gets 0 here, so its task adds no symbol.
                    If irowindex >= 1 Then
                        ' Cancelling leaves the task loop but still runs the bar and column
                        ' heading steps below.
                        If bcanceltasks Then
                            GoTo We_are_done
                        End If
                        If Not codedsymbolsdropdown2 = "none" Then
                            igap = GetTaskValue(itask, codedsymbolsdropdown2)
                        End If
                        Symbolshape = 12
                        nMinute = 0

                        currentuniqueID = itask.UniqueID
                        ' The date field named by projectrefreshvariable, together with the text
                        ' and note field names, goes into GetSymbolTagString, whose result is
                        ' stored with the symbol as its link string.
                        datestring2 = FixedUpText(projectrefreshvariable)
                        datestring = GetTaskValue(itask, datestring2)
                        link = GetSymbolTagString(datestring, "finish", StartSymbolTextLine1, "", "", FinishSymbolNoteField)
                        Dim Linkbaseline As String = GetSymbolTagString(datestring, "baselinefinish", "none", "none", "none", "none")

                        successorstring = itask.UniqueIDSuccessors
                        If successorstring <> "" Then
                            hyperlinkaddress = "test," & successorstring
                        Else
                            hyperlinkaddress = currentuniqueID
                        End If
                        ' A row already holding more than 498 symbols takes none from later tasks.
                        If SmartStringToInt(.GetNumberOfSymbolsInLine(irowindex), 0) > 498 Then
                            GoTo nexttask
                        End If
                        If irowindex > 0 Then
                            If verticallevel < -5 Or verticallevel > 5 Then verticallevel = 0
                            ' The symbol is dated at the task's finish; Setsymprops and the note
                            ' call must follow at once because both act on whichever symbol is
                            ' last on the row.
                            .AddSymbol(irowindex, FormatTheDateStringShort(itask.Finish), Symboltype, 0, 0, 0, 0, 0, Symbolshape, nMinute, FinishSymbolTextline7, "", "", link)
                            Setsymprops(irowindex, Symtextpos, Symdatepos, Symsize, verticallevel, Symboltype, CInt(Getrgbcolor(Symcolor)))
                            AddNoteToLastSymbolOnRow(objmilestones, irowindex, FinishSymbolNoteString)
                        End If
                    End If
                Catch exc As Exception
                    Logerrormessage("3", "PutOutTasksCodedSymbols")
                End Try
nexttask:
                ' Runs for every task, skipped ones included, showing the row index of the latest
                ' task that set one.
                Refreshstatusform("Task: " & irowindex)
            Next
We_are_done:
            ' With bars on, each line's symbols are sorted first, then symbol 1 gets a horizontal
            ' connector reaching to symbol nsybols, the last one, so the bar spans the row; lines
            ' with fewer than two symbols get no bar.
            If codedsymbolsShowBar = 1 Then
                Dim nlines As Integer = SmartStringToInt(.getnumberoflines, 1)
                If nlines >= 1 Then
                    For i = 1 To nlines
                        Try
                            .sortsymbols(i)
                            Dim nsybols As Integer = SmartStringToInt(.getnumberofsymbolsinline(i), 1)
                            If nsybols >= 2 Then
                                .setsymbolproperty(i, 1, "HorizontalConnectorType", 1)
                                If nsybols > 1 Then
                                    .setsymbolproperty(i, 1, "HorizontalConnection", nsybols)
                                End If
                            End If
                        Catch exc As Exception
                            Logerrormessage("4", "PutOutTasksCodedSymbols")
                        End Try
                    Next
                End If
            End If
            .setcolumnproperty(1, "columnheadingline1", codedsymbolscolumnheading)
        End With
    End Sub

    ''' <summary>
    ''' Linear search of rownames(1 to nrownames) for an equal name, returning its index, or 0 when
    ''' the name is absent or there are no names; slot 0 is never checked, for example with A at 1,
    ''' B at 2 and nrownames 2, B gives 2 and C gives 0.
    ''' </summary>
    Public Function Getrowindex(ByRef RowName As String, ByRef rownames() As String, ByRef nrownames As Integer) As Integer
        Dim i As Integer

        FNname = "getrowindex"
        Getrowindex = 0        'default to no index if no index is found
        Try
            If nrownames < 1 Then
                Getrowindex = 0
                Exit Function
            End If
            For i = 1 To nrownames
                If RowName = rownames(i) Then
                    Getrowindex = i
                    GoTo done
                End If
            Next
        Catch exc As Exception
            Logerrormessage("E1", "getrowindex")
        End Try
done:
    End Function

    ''' <summary>
    ''' Styles the symbol at the index equal to the row's symbol count, the last one on the row, so
    ''' it must be called right after AddSymbol on that row; the arguments are ByRef and clamped in
    ''' place, so the caller's variables keep the corrected values: positions outside 1 to 13 become
    ''' 1, size outside 0.2 to 5 becomes 1, type outside 1 to 64 becomes 1 and vertical level
    ''' outside -5 to 5 becomes 0.
    ''' </summary>
    Public Sub Setsymprops(ByRef Row As Integer, ByRef Textpos As Integer,
                           ByRef Datepos As Integer, ByRef Symsize As Double, ByRef Verticallevel As Integer,
                           ByRef Symtype As Integer, ByRef Symcolor As Integer)
        Dim nsymbolsonrow As Integer

        FNname = "setsymprops"
        Try

            With objmilestones
                nsymbolsonrow = SmartStringToInt(.getnumberofsymbolsinline(Row), 0)
                If (Textpos < 1 Or Textpos > 13) Then Textpos = 1
                If (Datepos < 1 Or Datepos > 13) Then Datepos = 1

                .setsymbolproperty(Row, nsymbolsonrow, "SymbolTextposition", Textpos)
                .setsymbolproperty(Row, nsymbolsonrow, "SymbolDateposition", Datepos)
                If (Symsize < 0.2 Or Symsize > 5) Then Symsize = 1
                .setsymbolproperty(Row, nsymbolsonrow, "symbolsize", Symsize)
                If (Symtype < 1 Or Symtype > 64) Then Symtype = 1
                .setsymbolproperty(Row, nsymbolsonrow, "symboltype", Symtype)
                ' Color is not range-checked here; the caller passes the value from Getrgbcolor.
                .setsymbolproperty(Row, nsymbolsonrow, "symbolcolor", Symcolor)
                If Verticallevel > 5 Then Verticallevel = 0
                If Verticallevel < -5 Then Verticallevel = 0
                .setsymbolproperty(Row, nsymbolsonrow, "verticallevel2", Verticallevel)
            End With
        Catch exc As Exception
            Logerrormessage("E1", "setsymprops")
        End Try
    End Sub

End Module
