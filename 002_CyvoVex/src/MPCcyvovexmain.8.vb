' Draws the dependency links between tasks held in objmilestones. After setting link visibility
' from ganttshowdependencies, DoSuccessors walks every task from 1 to totaltasks. For each of up
' to five successor slots counted by nsuccessors, it resolves the target task through TargetTask
' and calls AddVerticalConnector with the slot number and the matching successorNtype entry.
' Before each connector it reads symbols on the task's own line and on the successor's line
' through getnumberofsymbolsinline and getsymbolproperty, treating types 1 and 3 as start, 2 and 4
' as finish and 11 as both. Setting DontDoLinks to 1 skips all of this, and an exception logs a
' code from E1 to E8 and ends the task loop early.
Partial Module MPCcyvovexmain

    Public Sub DoSuccessors()

        FNname = "DoSuccessors"
        Logthis("1", "DoSuccessors")
        Dim symboltype As Integer
        Dim symbolcount As Integer
        Dim symbolcount1 As Integer
        Dim startsymbolcount As Integer
        Dim start1symbolcount As Integer
        Dim startsymbolpos As Integer
        Dim finishsymbolpos As Integer
        Dim successortask As Integer
        Dim successorstartsymbolcount As Integer
        Dim successorfinishsymbolcount As Integer
        Dim mdate As String
        Dim statustext As String
        Dim startsymbolindex As Integer
        Dim finishsymbolindex As Integer
        Dim symboltypeint As Integer

        ' Every .SetShowLinks, .getnumberofsymbolsinline and .getsymbolproperty call below goes to
        ' objmilestones through this With block; tasks are addressed by 1-based line number and
        ' symbols by 1-based position within a line.
        With objmilestones
            'this reduces the number of links showing on the chart which makes it run faster.

            If DontDoLinks = 1 Then
                ' Jumping to done_4 bypasses both the link-visibility setting and the whole task
                ' loop, so no connector is added and only errortext is set to "finish".
                GoTo done_4
            End If

            Try
                FNname = "DoSuccessors"
                If Len(SelectionFlag) > 3 Then
                    If FixedUpText(SelectionFlag) <> "alltasks" Then

                    End If

                End If


                ' Any value other than 0 turns links on, so 1 and -1 both show dependencies.
                If ganttshowdependencies = 0 Then
                    .SetShowLinks("off")
                Else
                    .SetShowLinks("on")
                End If


            Catch ex As Exception
                ' A failure here leaves through done_4 before the task loop, so no connectors are
                ' drawn for any task.
                Logerrormessage("E1", "DoSuccessors")
                GoTo done_4
            End Try

            ' Each pass treats one task as the predecessor. A slot whose Try throws uses Exit For,
            ' which stops all remaining tasks and not only the current one.
            For symbolcount = 1 To totaltasks
                Try
                    errortext = "Start"
                    ' Str reserves a leading space for the sign of a positive number, so task 3 of
                    ' 10 shows as "Pass 2. Task:  3 Of:  10" with two spaces after each colon.
                    statustext = "Pass 2. Task: " & Str(symbolcount) & " Of: " & Str(totaltasks)
                    Refreshstatusform(statustext)

                    ' The count of symbols on this task's own line comes back from objmilestones
                    ' as text and is converted by SmartStringToInt; a count of 0 or less skips the
                    ' scan below.
                    start1symbolcount = SmartStringToInt(.getnumberofsymbolsinline(symbolcount), 1)

                    ' The planned-finish index is the starting guess for the finish symbol and is
                    ' raised to 1 when below it, so 0 or -1 becomes the first symbol; the start
                    ' guess is always 1.
                    finishsymbolindex = plannedfinishsymbolindex(symbolcount)
                    startsymbolindex = 1
                    If finishsymbolindex < 1 Then
                        finishsymbolindex = 1
                    End If


                    If start1symbolcount > 0 Then
                        ' The scan runs in position order and each match overwrites the earlier
                        ' one, so the last symbol of each kind wins. For types [1, 2, 3] the start
                        ' index ends as 3 and the finish index as 2.
                        For symbolcount1 = 1 To start1symbolcount
                            mdate = .getsymbolproperty(symbolcount, symbolcount1, "Date")

                            symboltype = SmartStringToInt(.getsymbolproperty(symbolcount, symbolcount1, "SymbolType"), 1)


                            'can only use these on 1 or 3 as only one line allowed for each task
                            If symboltype = 2 Or symboltype = 4 Then
                                finishsymbolindex = symbolcount1
                            End If

                            If symboltype = 1 Or symboltype = 3 Then
                                startsymbolindex = symbolcount1
                            End If

                            ' Type 11 sets both indices to the same position; for types [1, 2, 11]
                            ' both end as 3 because it comes last.
                            If symboltype = 11 Then
                                finishsymbolindex = symbolcount1
                                startsymbolindex = symbolcount1
                            End If

                        Next

                    End If


                Catch ex As Exception
                    Logerrormessage("E2", "DoSuccessors")
                    ' Exit For here leaves the task loop entirely and falls through to done_4, so
                    ' later tasks get no connectors.
                    Exit For
                End Try
                'end of first symbol scan
                'do the successors

                Try
                    'get start end end pos of symbol

                    If nsuccessors Is Nothing Then
                        ' Without a successor-count array the task is skipped before any slot is
                        ' tried; the same check repeats at the head of each later slot.
                        Continue For
                    End If

                    ' Slot 1 runs only when the task has at least one successor. Slot n runs when
                    ' nsuccessors exceeds n - 1, so a task with 3 successors gets slots 1, 2 and 3
                    ' and skips 4 and 5.
                    If nsuccessors(symbolcount) > 0 Then
                        symboltypeint = 1

                        successortask = TargetTask(symbolcount, symboltypeint)

                        ' A negative target means slot 1 has no usable task; done_0 moves on to
                        ' slot 2 rather than skipping the whole task.
                        If successortask < 0 Then
                            GoTo done_0
                        End If

                        ' These are the defaults before the successor's symbols are scanned: start
                        ' at position 1 and finish at position 2, replaced by the last type 1/3
                        ' and type 2/4 symbols found.
                        finishsymbolpos = 2
                        startsymbolpos = 1

                        startsymbolcount = SmartStringToInt(.getnumberofsymbolsinline(successortask), 0)

                        If startsymbolcount > 0 Then
                            ' Only slot 1 also asks GetStartSymbolIndex and GetFinishSymbolIndex
                            ' for the successor's indices, passing the symbol count just read.
                            successorstartsymbolcount = GetStartSymbolIndex(successortask, startsymbolcount)
                            successorfinishsymbolcount = GetFinishSymbolIndex(successortask, startsymbolcount)

                            For symbolcount1 = 1 To startsymbolcount
                                mdate = .getsymbolproperty(successortask, symbolcount1, "Date")

                                symboltype = SmartStringToInt(.getsymbolproperty(successortask, symbolcount1, "SymbolType"), 1)


                                If symboltype = 3 Or symboltype = 1 Then
                                    startsymbolpos = symbolcount1
                                End If

                                If symboltype = 4 Or symboltype = 2 Then
                                    finishsymbolpos = symbolcount1
                                End If
                            Next
                        End If

                        symboltypeint = 1
                        ' The connector is keyed by the predecessor task and slot number 1, takes
                        ' its kind from this task's successor1type entry, and ends on the
                        ' successortask line.
                        AddVerticalConnector(symbolcount, symboltypeint, successor1type(symbolcount), successortask)

                    End If
                Catch ex As Exception
                    Logerrormessage("E3", "DoSuccessors")
                    Exit For
                End Try

' Reached either after slot 1 finishes or when slot 1's target is negative.
done_0:

                Try
                    'now for the second successor
                    If nsuccessors Is Nothing Then
                        Continue For
                    End If

                    ' The second slot repeats slot 1's steps with index 2 and successor2type, and
                    ' jumps to done_1 on a negative target.
                    If nsuccessors(symbolcount) > 1 Then


                        symboltypeint = 2
                        successortask = TargetTask(symbolcount, symboltypeint)


                        If successortask < 0 Then
                            GoTo done_1
                        End If

                        ' The defaults are reset for this slot so positions found while scanning
                        ' slot 1's successor do not carry over.
                        startsymbolpos = 1
                        finishsymbolpos = 2

                        'get starte end end pos of symbol
                        startsymbolcount = SmartStringToInt(.getnumberofsymbolsinline(successortask), 1)

                        If startsymbolcount > 0 Then

                            For symbolcount1 = 1 To startsymbolcount
                                mdate = .getsymbolproperty(successortask, symbolcount1, "Date")

                                symboltype = SmartStringToInt(.getsymbolproperty(successortask, symbolcount1, "SymbolType"), 1)


                                If symboltype = 3 Or symboltype = 1 Then
                                    startsymbolpos = symbolcount1
                                End If

                                If symboltype = 4 Or symboltype = 2 Then
                                    finishsymbolpos = symbolcount1
                                End If
                            Next

                        End If

                        symboltypeint = 2
                        AddVerticalConnector(symbolcount, symboltypeint, successor2type(symbolcount), successortask)
                    End If

                Catch ex As Exception
                    Logerrormessage("E5", "DoSuccessors")
                    Exit For
                End Try


done_1:

                Try
                    If nsuccessors Is Nothing Then
                        Continue For
                    End If


                    ' The third slot uses index 3 and successor3type, with done_2 as its skip
                    ' target.
                    If nsuccessors(symbolcount) > 2 Then

                        symboltypeint = 3
                        successortask = TargetTask(symbolcount, symboltypeint)

                        If successortask < 0 Then
                            GoTo done_2
                        End If

                        startsymbolpos = 1
                        finishsymbolpos = 2

                        'get starte end end pos of symbol
                        startsymbolcount = SmartStringToInt(.getnumberofsymbolsinline(successortask), 1)

                        If startsymbolcount > 0 Then

                            For symbolcount1 = 1 To startsymbolcount
                                mdate = .getsymbolproperty(successortask, symbolcount1, "Date")

                                symboltype = SmartStringToInt(.getsymbolproperty(successortask, symbolcount1, "SymbolType"), 1)

                                If symboltype = 3 Or symboltype = 1 Then
                                    startsymbolpos = symbolcount1
                                End If

                                If symboltype = 4 Or symboltype = 2 Then
                                    finishsymbolpos = symbolcount1
                                End If
                            Next

                        End If

                        symboltypeint = 3
                        AddVerticalConnector(symbolcount, symboltypeint, successor3type(symbolcount), successortask)
                    End If

                Catch ex As Exception
                    Logerrormessage("E6", "DoSuccessors")
                    Exit For
                End Try


done_2:

                Try
                    If nsuccessors Is Nothing Then
                        Continue For
                    End If

                    ' The fourth slot uses index 4 and successor4type, with done_3 as its skip
                    ' target.
                    If nsuccessors(symbolcount) > 3 Then
                        symboltypeint = 4
                        successortask = TargetTask(symbolcount, symboltypeint)

                        If successortask < 0 Then
                            GoTo done_3
                        End If

                        'get number of symbols starting in task = successor
                        'get starte end end pos of symbol
                        startsymbolcount = SmartStringToInt(.getnumberofsymbolsinline(successortask), 1)

                        If startsymbolcount > 0 Then

                            For symbolcount1 = 1 To startsymbolcount
                                mdate = .getsymbolproperty(successortask, symbolcount1, "Date")

                                symboltype = SmartStringToInt(.getsymbolproperty(successortask, symbolcount1, "SymbolType"), 1)

                                If symboltype = 3 Or symboltype = 1 Then
                                    startsymbolpos = symbolcount1
                                End If

                                If symboltype = 4 Or symboltype = 2 Then
                                    finishsymbolpos = symbolcount1
                                End If
                            Next

                        End If
                        symboltypeint = 4
                        AddVerticalConnector(symbolcount, symboltypeint, successor4type(symbolcount), successortask)
                    End If
                Catch ex As Exception
                    Logerrormessage("E7", "DoSuccessors")
                    Exit For
                End Try

done_3:
                Try
                    If nsuccessors Is Nothing Then
                        Continue For
                    End If

                    ' This is the fifth and last slot, so a task with more than five successors
                    ' gets only five connectors.
                    If nsuccessors(symbolcount) > 4 Then


                        symboltypeint = 5
                        successortask = TargetTask(symbolcount, symboltypeint)
                        If successortask < 0 Then
                            ' No slot follows this one, so a negative target simply moves on to
                            ' the next task.
                            Continue For
                        End If


                        'get number of symbols starting in task = successor
                        'get starte end end pos of symbol
                        startsymbolcount = SmartStringToInt(.getnumberofsymbolsinline(successortask), 1)

                        If startsymbolcount > 0 Then

                            For symbolcount1 = 1 To startsymbolcount
                                mdate = .getsymbolproperty(successortask, symbolcount1, "Date")

                                symboltype = SmartStringToInt(.getsymbolproperty(successortask, symbolcount1, "SymbolType"), 1)

                                If symboltype = 3 Or symboltype = 1 Then
                                    startsymbolpos = symbolcount1
                                End If

                                If symboltype = 4 Or symboltype = 2 Then
                                    finishsymbolpos = symbolcount1
                                End If
                            Next

                        End If
                        symboltypeint = 5
                        AddVerticalConnector(symbolcount, symboltypeint, successor5type(symbolcount), successortask)
                    End If
                Catch ex As Exception
                    Logerrormessage("E8", "DoSuccessors")
                    Exit For
                End Try

            Next symbolcount

' Reached after the last task, on Exit For from any slot's error handler, or directly from the
' DontDoLinks and setup-failure jumps.
done_4:

            ' errortext moves from "Start", set at the beginning of each task, to "finish" once
            ' the routine reaches here.
            errortext = "finish"

        End With

    End Sub

End Module
