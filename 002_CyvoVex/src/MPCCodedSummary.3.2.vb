' Builds a coded-symbols milestone chart from the project's tasks in two passes over the same task
' collection. The first pass collects the distinct row names from one chosen task column into the
' rows array and writes each one into column 1 of the chart. The second pass reads each task's
' coded columns for level, symbol type, color, size and two positions, forces each value into
' range, and adds a symbol at the task's finish date on that task's row. Afterwards, if
' codedsymbolsShowBar is 1, rows holding two or more symbols get a horizontal connector. It relies
' on module-level state such as objmilestones, tasks and the codedsymbolsDropDown column names
' being set before the call.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module MPCCodedSummary

    Public Sub codedmilestonechart()
        Dim rows As String()
        Dim codedlevel, thesymbol, i, rowcount As Integer
        Dim colornum As Integer
        Dim rowname As String
        Dim csdims As Double
        Dim csdtial, csdaream As Integer
        Dim objTask As Object

        fnname = "codedmilestonechart"

        On Error GoTo Error_Renamed

        ' Lower-cases the text column name and strips its spaces, so it can be compared with
        ' "none" and used as a column key in the second pass.
        symboltext1 = LCase(Replace(symboltext1, " ", ""))

        objmilestones.setlinesperpage(15)

        objmilestones.setschedulegridlinesandshades(0, 18, 0, -1, 0, 0, 0)
        objmilestones.setschedulegridlinesandshades(1, 18, 0, -1, 0, 0, 0)
        objmilestones.setschedulegridlinesandshades(2, 18, 0, -1, 0, 0, 0)

        ' Every toolbox symbol from 1 to 16 gets the same DatePosition value.
        For x = 1 To 16
            objmilestones.settoolboxsymbolproperty(x, "DatePosition", 13)
        Next

        objmilestones.settoolboxsymbolproperty(1, "TextPosition", 2)
        objmilestones.settoolboxsymbolproperty(2, "TextPosition", 4)
        objmilestones.settoolboxsymbolproperty(3, "TextPosition", 5)
        objmilestones.settoolboxsymbolproperty(4, "TextPosition", 6)
        objmilestones.settoolboxsymbolproperty(5, "TextPosition", 7)
        objmilestones.settoolboxsymbolproperty(6, "TextPosition", 9)

        objmilestones.settoolboxsymbolproperty(1, "VerticalLevel", 0)
        objmilestones.settoolboxsymbolproperty(2, "VerticalLevel", 1)
        objmilestones.settoolboxsymbolproperty(3, "VerticalLevel", 2)

        Dim tasksobject As Object
        tasksobject = tasks

        'initialize number of tasks to 0
        currenttask = 0

        i = 0

        ' Row names are stored from index 1 up to rowcount, and index 0 is never filled.
        ReDim Preserve rows(1)

        'initialize number of rows in the Symbols chart to 0
        rowcount = 0

        objmilestones.setfontsize(2, 10)

        For Each objTask In tasksobject
            If (objTask Is Nothing) Then
                GoTo nextrowname
            End If
            rowname = ColumnValue(objTask, codedsymbolsDropDown1)

            ' This is a string comparison, so an empty name, which sorts below three spaces, is
            ' skipped, as are "NA" and "na".
            If rowname > "   " And rowname <> "NA" And rowname <> "na" Then
                If (rowcount > 0) Then
                    ' Does a linear search of the names already stored; a repeated name jumps
                    ' ahead without adding a row.
                    For nrow = 0 To rowcount
                        If (rowname = rows(nrow)) Then
                            thesymbol = nrow
                            GoTo nextrowname
                        End If
                    Next nrow
                End If
                rowcount = rowcount + 1
                thesymbol = rowcount
                ' Keeps one spare slot past rowcount, so the search above, which reads up to
                ' rows(rowcount), stays within the array.
                ReDim Preserve rows(rowcount + 1)
                objmilestones.putcell(rowcount, 1, rowname)

                rows(rowcount) = rowname

            End If
nextrowname:
        Next 'objTask

        Dim thme As String = "The Microsoft Project File does not include any row names.  Please review the Coded Symbols details within the Working with Other Applications section of the Milestones Help file. "
        ' A rowcount below 1 means no task had a usable row name.
        If rowcount < 1 Then

            objmilestones.displaymessagebox(thme)
            Cleanup()

        End If

        For Each objTask In tasksobject
            If objTask Is Nothing Then GoTo nextrow
            checkforescapekey()

            rowname = ColumnValue(objTask, codedsymbolsDropDown1)
            codedlevel = CInt(ColumnValue(objTask, codedsymbolsDropDown2))
            ' An out-of-range code falls back to a default; for example, a level of 7 becomes 1, a
            ' symbol type of 40 becomes 1, and a color of 25 becomes 18.
            If codedlevel < 1 Or codedlevel > 3 Then
                codedlevel = 1
            End If

            symboltype = CInt(ColumnValue(objTask, codedsymbolsDropDown3))
            If symboltype < 1 Or symboltype > 32 Then
                symboltype = 1
            End If

            colornum = CInt(ColumnValue(objTask, codedsymbolsDropDown4))
            If colornum < 0 Or colornum > 18 Then
                colornum = 18
            End If

            ' Each optional column is read only when one was chosen. Otherwise the variable keeps
            ' its value from the previous task, or 0 for the first task.
            If codedsymbolsDropDown5 <> "none" Then
                csdims = CDbl(ColumnValue(objTask, codedsymbolsDropDown5))
                ' A size outside 0.25 to 5 becomes 1, and the two position codes below become -1
                ' when they fall outside 1 to 13.
                If csdims < 0.25 Or csdims > 5 Then
                    csdims = 1
                End If
            End If
            If codedsymbolsDropDown6 <> "none" Then
                csdtial = CInt(ColumnValue(objTask, codedsymbolsDropDown6))
                If csdtial < 1 Or csdtial > 13 Then
                    csdtial = -1
                End If
            End If
            If codedsymbolsDropDown7 <> "none" Then
                csdaream = CInt(ColumnValue(objTask, codedsymbolsDropDown7))
                If csdaream < 1 Or csdaream > 13 Then
                    csdaream = -1
                End If
            End If

            If symboltext1 <> "none" Then
                symboltextx = ColumnValue(objTask, symboltext1)
                SymbolText = ColumnValue(objTask, symboltext1)

            End If

            ' Looks up the row index for this task's name; only an index of 1 or more gets a
            ' symbol.
            thesymbol = getrowindex(rowname, rows, rowcount)
            If thesymbol >= 1 Then
                ' A cancel request skips the remaining tasks but still runs the connector step at
                ' cleanup.
                If bcanceltasks = True Then
                    GoTo cleanup
                End If
                If codedsymbolsDropDown2 <> "none" Then
                    level = CInt(ColumnValue(objTask, codedsymbolsDropDown2))
                End If
                textpos = objTask.number4
                nhour = 12
                nMinute = 0

                UniqueID = objTask.UniqueID
                struid = ColumnValue(objTask, LCase(Replace(TagWith, " ", "")))
                ' The tag joins the value of the tag column, the word finish and the name of the
                ' symbol text column.
                tag1 = Trim(struid & ",finish," & symboltext1)
                tag2 = Trim(struid & ",baselinefinish")
                UniqueIDSuccessors = objTask.UniqueIDSuccessors
                If UniqueIDSuccessors <> "" Then

                    tagstring = "test," & UniqueIDSuccessors
                Else
                    tagstring = UniqueID
                End If

                If thesymbol > 0 Then
                    ' When level is out of range, randomlevel cycles through 1, 2 and 3 from task
                    ' to task; for example, 3 goes to 4 and then wraps back to 1.
                    If level < 1 Or level > 3 Then
                        randomlevel = randomlevel + 1
                        If randomlevel > 3 Then
                            randomlevel = 1
                        End If
                        level = randomlevel
                    End If
                    If level > 3 Then
                        level = 3
                    End If
                    If level < 1 Then
                        level = 1
                    End If
                    ' Level 1 passes 0 as the fourth argument, while levels 2 and 3 pass 1. Every
                    ' symbol is placed at the finish date with the time fixed at 12:00.
                    Select Case level
                        Case 1
                            objmilestones.AddSymbol(thesymbol, VB6.Format(objTask.Finish, dateformatstring), symboltype, 0, 0, 0, 0, 0, nhour, nMinute, SymbolText, "", "", tag1)
                            setsymprops(thesymbol, csdaream, csdtial, csdims, codedlevel, symboltype, getrgbcolor(colornum))

                        Case 2
                            objmilestones.AddSymbol(thesymbol, VB6.Format(objTask.Finish, dateformatstring), symboltype, 1, 0, 0, 0, 0, nhour, nMinute, SymbolText, "", "", tag1)
                            setsymprops(thesymbol, csdaream, csdtial, csdims, codedlevel, symboltype, getrgbcolor(colornum))

                        Case 3
                            objmilestones.AddSymbol(thesymbol, VB6.Format(objTask.Finish, dateformatstring), symboltype, 1, 0, 0, 0, 0, nhour, nMinute, SymbolText, "", "", tag1)
                            setsymprops(thesymbol, csdaream, csdtial, csdims, codedlevel, symboltype, getrgbcolor(colornum))

                    End Select

                End If
            End If
nextrow:
            ' For a task that was skipped as Nothing, the status shows the previous symbol index.
            refreshstatusform("Task: " & Str(thesymbol))

            If thesymbol <> 0 Then
                ' Sorts the symbols on the affected row again after each task.
                objmilestones.sortsymbols(thesymbol)

            End If

        Next 'objTask

cleanup:
        If codedsymbolsShowBar = 1 Then

            numrows = (SmartStringToInt(objmilestones.getnumberoflines(), 5))
            If numrows < 1 Then GoTo exitchart

            For x = 1 To numrows
                numsyms = SmartStringToInt(objmilestones.getnumberofsymbolsinline(x), 0)
                If numsyms < 2 Then GoTo nextline
                ' The first symbol on the line gets connector type 1, and its connection count is
                ' set to the number of symbols; for example, a line with 4 symbols gets 4.
                objmilestones.setsymbolproperty(x, 1, "HorizontalConnectorType", 1)

                If numsyms > 1 Then
                    objmilestones.setsymbolproperty(x, 1, "HorizontalConnection", numsyms)
                End If

nextline:
            Next

        End If

        ' Skips the error handler on the normal path.
        GoTo exitchart

Error_Renamed:

        ' Any runtime error ends up here, for example CInt applied to a non-numeric coded column.
        objmilestones.DisplayMessageBox(" An error was encountered.  Please check to make sure the project file is coded correctly.")
        Endprogram()

exitchart:
        If ptemplatename = "singleresource" Then x = 1

    End Sub

End Module
