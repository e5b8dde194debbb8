' Builds a milestone chart with one row for each distinct value of a chosen task column, and marks
' each task's finish against its baseline finish so that slips and early finishes show. A first
' pass over pcwizmain.tasks collects the distinct labels into milestonestasknames and writes each
' one to column 1. A second pass maps each task back to its row and picks symbols from percent
' complete and the two dates. It then sets the new symbols' vertical level and sorts the row. A
' cancel ends the second pass early, but the optional joining of each row's symbols still runs.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module MPCCodedSummary

    ''' <summary>
    ''' Uses shared module state (objmilestones, the codedsymbols dropdown values, bcanceltasks).
    ''' Any error jumps to errorhandler, which shows a message and ends the program.
    ''' </summary>
    Sub codedmilestoneChartWithSlips()
        Dim parent As Integer, baselinestart As String, baselinefinish As String
        Dim symbollength As Integer, milestonesvalue As String, milestonescomplete As String
        Dim milestonestasknames() As String, maxlevel As Integer
        Dim numtasknames As Integer
        Dim tasks As Object
        Dim tasklabel As String
        Dim tasklevel As String, percentcomplete As Double
        Dim pwkey As String
        Dim taskcount As Integer
        Dim taskid As Object
        Dim longlength As Integer
        Dim sym As Integer, linenum As Integer
        fnname = "codedmilestoneChartWithSlips"
        On Error GoTo errorhandler
        getregistrysettings()
        ' Sets up the chart before any rows are filled: column width, 15 lines per page, grid
        ' lines and shades, the date position on each of the 16 toolbox symbols, and the legend.
        objmilestones.setcolumnwidth(1, 1.0)
        objmilestones.setlinesperpage(15)
        objmilestones.setschedulegridlinesandshades(0, 18, 0, -1, 0, 0, 0)
        objmilestones.setschedulegridlinesandshades(1, 18, 0, -1, 0, 0, 0)
        objmilestones.setschedulegridlinesandshades(2, 18, 0, -1, 0, 0, 0)
        For sym = 1 To 16
            objmilestones.settoolboxsymbolproperty(sym, "DatePosition", 13)
        Next sym
        objmilestones.setlegendheight(0.8)
        objmilestones.setlegendproperty("gap", 0)
        tasks = pcwizmain.tasks
        currenttask = 0

        maxlevel = 0
        ReDim Preserve milestonestasknames(1)
        numtasknames = 0

        objmilestones.setfontsize(2, 10)

        ' Dropdown 1 names the column that groups tasks into rows, with text1 as the default.
        ' Dropdown 2 names the level column, with number1 as the default.
        If codedsymbolsDropDown1 = "none" Then
            rownameX = "text1"
        Else
            rownameX = codedsymbolsDropDown1
        End If
        If codedsymbolsDropDown2 = "none" Then
            tasklevel = "number1"
        Else
            tasklevel = codedsymbolsDropDown2
        End If
        ' Stores both column choices in schedule tags so the choices are saved with the schedule.
        scheduletaginfo8 = rownameX
        scheduletaginfo9 = tasklevel
        SaveScheduleTags()
        useroutlinelevel = 20

        For Each taskid In tasks
            If taskid Is Nothing Then
            Else
                tasklabel = ColumnValue(taskid, rownameX)
                ' This is a string comparison, so an empty label or a label that sorts at or
                ' before three spaces (such as " ") gets no row.
                If tasklabel <= "   " Then
                Else
                    '**************get list of task names
                    If numtasknames > 0 Then
                        ' Runs a linear search over the labels found so far. Slot 0 is never
                        ' filled, so only slots 1 to numtasknames can match.
                        For nrow = 0 To numtasknames
                            If tasklabel = milestonestasknames(nrow) Then
                                parent = nrow
                                GoTo gotcolumn
                            End If
                        Next nrow

                    End If
                    '        end loop through all columns

                    '*************************************************
                    numtasknames = numtasknames + 1
                    ' Row numbers start at 1 and follow the order in which labels are first seen.
                    ' The array is kept one slot longer than the count.
                    parent = numtasknames
                    ReDim Preserve milestonestasknames(numtasknames + 1)
                    objmilestones.putcell(numtasknames, 1, tasklabel)
                    milestonestasknames(numtasknames) = tasklabel
                End If
            End If
gotcolumn:
        Next taskid

        For Each taskid In tasks
            If taskid Is Nothing Then
            Else

                taskcount = taskcount + 1
                checkforescapekey()
                tasklabel = ColumnValue(taskid, rownameX)
                tasklevel = ColumnValue(taskid, codedsymbolsDropDown3)
                If tasklevel = "" Then
                    tasklevel = 1
                End If
                symboltextx = ColumnValue(taskid, symboltext1)

                ' Finds the row for this task's label. A result below 1 skips symbol placement and
                ' sorting, but the status form still refreshes.
                parent = getrowindex(tasklabel, milestonestasknames, numtasknames)
                If parent < 1 Then
                    GoTo nextwbsdataitem
                End If
                ' A cancel jumps to alldone, so the remaining tasks are skipped but row joining
                ' still happens.
                If bcanceltasks Then
                    GoTo alldone
                End If

                SymbolText = ColumnValue(taskid, symboltext1)
                level = ColumnValue(taskid, If(codedsymbolsDropDown2 = "none", "number1", codedsymbolsDropDown2))
                nhour = 12
                nMinute = 0

                UniqueID = taskid.UniqueID
                struid = correctedstring(UniqueID)
                tag1 = Trim(struid & ",finish," & symboltext1)
                tag2 = Trim(struid & ",baselinefinish")
                UniqueIDSuccessors = taskid.UniqueIDSuccessors

                If UniqueIDSuccessors <> "" Then
                    tagstring = "test," & UniqueIDSuccessors
                Else
                    tagstring = UniqueID
                End If
                If parent > 0 Then

                    ' A level outside 1 to 6 is replaced by a counter that cycles 1, 2, …, 6, 1.
                    ' For example, three such tasks in a row get levels 1, 2 and 3.
                    If level <= 0 Or level > 6 Then
                        randomlevel = randomlevel + 1
                        If randomlevel > 6 Then
                            randomlevel = 1
                        End If
                        level = randomlevel

                    End If
                    milestonesvalue = taskid.start
                    milestonescomplete = taskid.Finish
                    percentcomplete = taskid.percentcomplete
                    baselinestart = taskid.baselinestart
                    baselinefinish = taskid.baselinefinish

                    ' The row's symbol count before this task is added. It is used both for the
                    ' 126-symbol cap and to find this task's new symbols later.
                    longlength = objmilestones.getnumberofsymbolsinline(parent)
                    tag1 = Trim(struid & ",finish," & symboltext1)

                    If longlength > 126 Then
                        GoTo nextwbsdataitem
                    End If
                    ' Picks symbol types in this order: 7 for a task that is 100% complete, 3 when
                    ' there is no baseline (empty or "na"), and 5 when the baseline text equals
                    ' the finish text. Otherwise the task gets a pair: 4 then 5 when the baseline
                    ' is later, or 5 then 8 when the finish is later.
                    If percentcomplete = 100 Then
                        objmilestones.AddSymbol(parent, VB6.Format(milestonescomplete, dateformatstring), 7, 0, 0, 0, 0, 0, nhour, nMinute, SymbolText, "", "", tag1)
                        GoTo nextwbsdataitem
                    End If

                    If (baselinefinish = vbNullString) Or (LCase(baselinefinish) = "na") Then
                        objmilestones.AddSymbol(parent, VB6.Format(milestonescomplete, dateformatstring), 3, 0, 0, 0, 0, 0, nhour, nMinute, SymbolText, "", "", tag1)
                        GoTo nextwbsdataitem
                    End If

                    If baselinefinish = milestonescomplete Then
                        tag1 = Trim(struid & ",baselinefinish")
                        objmilestones.AddSymbol(parent, VB6.Format(baselinefinish, dateformatstring), 5, 0, 0, 0, 0, 0, nhour, nMinute, SymbolText, "", "", tag1)
                        GoTo nextwbsdataitem
                    End If

                    If CDate(baselinefinish) > CDate(milestonescomplete) Then
                        ' Passes 4 and longlength + 2, which points to the second symbol added for
                        ' this task. For example, a row holding 3 symbols gets new symbols 4 and
                        ' 5, so 5 is passed.
                        objmilestones.AddSymbol(parent, VB6.Format(milestonescomplete, dateformatstring), 4, 4, longlength + 2, 0, 0, 0, nhour, nMinute, SymbolText, "", "", tag1)
                        tag1 = Trim(struid & ",baselinefinish")
                        objmilestones.AddSymbol(parent, VB6.Format(baselinefinish, dateformatstring), 5, 0, 0, 0, 0, 0, nhour, nMinute, SymbolText, "", "", tag1)
                        GoTo nextwbsdataitem
                    End If

                    ' The finish is later than the baseline (a slip). The baseline symbol carries
                    ' the link, and the finish is marked with symbol 8.
                    tag1 = Trim(struid & ",baselinefinish")
                    objmilestones.AddSymbol(parent, VB6.Format(baselinefinish, dateformatstring), 5, 4, longlength + 2, 0, 0, 0, nhour, nMinute, SymbolText, "", "", tag1)
                    tag1 = Trim(struid & ",finish," & symboltext1)
                    objmilestones.AddSymbol(parent, VB6.Format(milestonescomplete, dateformatstring), 8, 0, 0, 0, 0, 0, nhour, nMinute, SymbolText, "", "", tag1)
                    GoTo nextwbsdataitem

                End If


            End If

nextwbsdataitem:
            If parent > 0 Then
                symbollength = objmilestones.getnumberofsymbolsinline(parent)
            Else
                GoTo allchangesdone
            End If
            ' Only the symbols added for this task are changed. The level is capped at 3 and
            ' shifted down by one, so levels 1 to 3 become vertical levels 0 to 2. For example,
            ' level 5 becomes 2. If the 126 cap was hit, symbollength equals longlength and this
            ' loop does nothing.
            For sym = longlength + 1 To symbollength
                If level > 3 Then
                    level = 3
                End If
                objmilestones.setsymbolproperty(parent, sym, "verticallevel", level - 1)
            Next sym
allchangesdone:
            pwkey = "Task: " & Str(parent)
            refreshstatusform(pwkey)

            If parent = 0 Then GoTo notaskname
            ' Re-sorts the row after each task, so symbol positions can change between tasks.
            objmilestones.sortsymbols(parent)

notaskname:

        Next taskid

alldone:
        ' When checkbox 1 is set, each row with at least two symbols gets a horizontal connector
        ' from its first symbol. Its connection is set to the row's symbol count. For example, a
        ' row with 4 symbols gets HorizontalConnection 4.
        If codedsymbolsCheckbox1 = 1 Then
            numrows = objmilestones.getnumberoflines
            If numrows < 1 Then
                GoTo nojoiningneeded
            End If
            For linenum = 1 To numrows
                numsyms = objmilestones.getnumberofsymbolsinline(linenum)
                If numsyms < 2 Then
                    GoTo nextrowforjoins
                Else
                    objmilestones.setsymbolproperty(linenum, 1, "HorizontalConnectorType", 1)
                    If numsyms > 1 Then
                        objmilestones.setsymbolproperty(linenum, 1, "HorizontalConnection", numsyms)

                    End If
                End If
nextrowforjoins:
            Next linenum
        End If

nojoiningneeded:
        Exit Sub
' Any runtime error, such as CDate failing on a badly formed baseline or finish date, ends up here
' and the program ends.
errorhandler: objmilestones.DisplayMessageBox(" An error was encountered.  Please check to make sure the project file is coded correctly.")
        Endprogram()
    End Sub

End Module
