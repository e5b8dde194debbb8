Option Strict Off
Option Explicit On

Partial Module MPCCodedsummary

    ''' <summary>
    ''' Link task row with standard symbology: places one Project task's symbols on absoluterow of
    ''' MilestonesObject in layout symbologytype (1 to 12, as the coded symbols-and-bars rows),
    ''' using the symbol pair of Toolbox_Row (Toolbox_Row * 2 - 1 and * 2; baselines use the next
    ''' row's pair). Tags start with the value of field tagwith; with TagSymbolTextAndNotes = 1 they
    ''' also name the text and note fields and the notes are added. The status field
    ''' (statusdatefield) gives the status date of layouts 9 and 12 and the percent complete.
    ''' Sorting and redrawing the row are left to the caller.
    ''' </summary>
    Public Sub PutOutSingleRowUsingNumberedSymbologyforLinkTaskRow(ByVal Toolbox_Row As Integer, ByVal tagwith As String, ByVal symbologytype As Integer,
                                                                   ByVal absoluterow As Integer, ByVal MilestonesObject As Object, ByVal tsk As Object)
        Dim x, one, two As Integer
        Dim key, statusdate As String
        Dim pct As Double
        Dim hasbase, hasactual, hasstatus As Boolean
        Dim startd, finishd, bstart, bfinish, astart, statusd As Date
        Dim st(3), ft(3) As String
        Dim snote As String = ""
        Dim fnote As String = ""
        Dim tstart, tfinish, tbstart, tbfinish, tstatus As String
        Dim withtext As Boolean = TagSymbolTextAndNotes = 1

        FNname = "PutOutSingleRowUsingNumberedSymbologyforLinkTaskRow"
        Try
            startd = CDate(tsk.Start)
            finishd = CDate(tsk.Finish)
            hasbase = MDateChk(tsk.BaselineStart) And MDateChk(tsk.BaselineFinish)
            If hasbase Then
                bstart = CDate(tsk.BaselineStart)
                bfinish = CDate(tsk.BaselineFinish)
            End If
            hasactual = MDateChk(tsk.ActualStart)
            If hasactual Then astart = CDate(tsk.ActualStart)
            key = GetTaskValue(tsk, tagwith)

            st(1) = LinkRowText(tsk, StartSymbolTextLine1)
            st(2) = LinkRowText(tsk, StartSymbolTextLine2)
            st(3) = LinkRowText(tsk, StartSymbolTextLine3)
            ft(1) = LinkRowText(tsk, FinishSymbolTextLine1)
            ft(2) = LinkRowText(tsk, FinishSymbolTextLine2)
            ft(3) = LinkRowText(tsk, FinishSymbolTextLine3)
            If withtext Then
                snote = LinkRowText(tsk, StartSymbolNoteField)
                fnote = LinkRowText(tsk, FinishSymbolNoteField)
                tstart = GetSymbolTagString(key, "start", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField)
                tfinish = GetSymbolTagString(key, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
            Else
                tstart = GetSymbolTagString(key, "start", "none", "none", "none", "none")
                tfinish = GetSymbolTagString(key, "finish", "none", "none", "none", "none")
            End If
            tbstart = GetSymbolTagString(key, "baselinestart", "none", "none", "none", "none")
            tbfinish = GetSymbolTagString(key, "baselinefinish", "none", "none", "none", "none")
            tstatus = GetSymbolTagString(key, statusdatefield, "none", "none", "none", "none")

            ' A date status field gives the status date and %complete the percent; any other field
            ' is itself the percent.
            statusdate = " "
            If Isstatusdatefield(statusdatefield) Then
                statusdate = GetTaskValue(tsk, statusdatefield)
                pct = Getpercentcompletevalue("%complete", tsk)
            Else
                pct = Getpercentcompletevalue(statusdatefield, tsk)
            End If
            hasstatus = SmarterIsDate(statusdate)
            If hasstatus Then statusd = CDate(statusdate)
        Catch ex As Exception
            Logerrormessage("E1", "PutOutSingleRowUsingNumberedSymbologyforLinkTaskRow")
            Exit Sub
        End Try

        With MilestonesObject
            Try
                If SmartStringToInt(CStr(.GetNumberOfLines()), 10) < absoluterow Then
                    .putcell(absoluterow, 20, "xxxx")
                    .refreshtask(absoluterow)
                End If
                ' x symbols are on the row already; the first one added here is x + 1. At most
                ' four are added, so a row stops at 500.
                x = SmartStringToInt(CStr(.getnumberofsymbolsinline(absoluterow)), 0)
                If x > 496 Then Exit Sub
                one = Toolbox_Row * 2 - 1
                two = Toolbox_Row * 2
                If one > 63 Then
                    one = 63
                    two = 64
                End If

                Select Case symbologytype
                    Case 1
                        LinkRowSymbol(MilestonesObject, absoluterow, finishd, two, Toolbox_Row, 0, True, ft, tfinish, fnote, pct)
                    Case 2
                        LinkRowSymbol(MilestonesObject, absoluterow, startd, one, Toolbox_Row, 0, False, st, tstart, snote, pct)
                    Case 3, 4, 5
                        ' 5 joins start and finish with the row's bar; 4 adds the baseline pair.
                        LinkRowSymbol(MilestonesObject, absoluterow, startd, one, Toolbox_Row, If(symbologytype = 5, x + 2, 0), False, st, tstart, snote, pct)
                        LinkRowSymbol(MilestonesObject, absoluterow, finishd, two, Toolbox_Row, 0, True, ft, tfinish, fnote, pct)
                        If symbologytype = 4 And hasbase Then
                            LinkRowSymbol(MilestonesObject, absoluterow, bstart, one + 2, Toolbox_Row + 1, 0, False, st, tbstart, "", 100)
                            LinkRowSymbol(MilestonesObject, absoluterow, bfinish, two + 2, Toolbox_Row + 1, 0, True, ft, tbfinish, "", 100)
                        End If
                    Case 6
                        If hasbase Then
                            LinkRowSymbol(MilestonesObject, absoluterow, bstart, one, Toolbox_Row, x + 2, False, st, tbstart, snote, 100)
                            LinkRowSymbol(MilestonesObject, absoluterow, bfinish, two, Toolbox_Row, 0, True, ft, tbfinish, fnote, 100)
                        End If
                    Case 7
                        ' The finish joined to the baseline finish shows the slip.
                        If hasbase Then
                            LinkRowSymbol(MilestonesObject, absoluterow, finishd, one, Toolbox_Row, x + 2, True, ft, tfinish, fnote, pct)
                            LinkRowSymbol(MilestonesObject, absoluterow, bfinish, two, Toolbox_Row, 0, True, ft, tbfinish, fnote, 100)
                        End If
                    Case 8, 10
                        LinkRowSymbol(MilestonesObject, absoluterow, startd, one, Toolbox_Row, x + 2, False, st, tstart, snote, pct)
                        LinkRowSymbol(MilestonesObject, absoluterow, finishd, two, Toolbox_Row, 0, True, ft, tfinish, fnote, pct)
                        If hasbase Then
                            LinkRowSymbol(MilestonesObject, absoluterow, bstart, one + 2, Toolbox_Row + 1, If(symbologytype = 8, x + 4, 0), False, st, tbstart, "", 100)
                            LinkRowSymbol(MilestonesObject, absoluterow, bfinish, two + 2, Toolbox_Row + 1, 0, True, ft, tbfinish, "", 100)
                            If symbologytype = 10 Then
                                ' Each baseline symbol is tied back to its current one.
                                .setsymbolproperty(absoluterow, x + 3, "HorizontalConnection", x + 1, 2)
                                .setsymbolproperty(absoluterow, x + 3, "HorizontalConnectorType", Toolbox_Row + 1, 2)
                                .setsymbolproperty(absoluterow, x + 4, "HorizontalConnection", x + 2, 2)
                                .setsymbolproperty(absoluterow, x + 4, "HorizontalConnectorType", Toolbox_Row + 1, 2)
                            End If
                        End If
                    Case 11
                        ' Baselines first, then the current dates tied back to them.
                        If hasbase Then
                            LinkRowSymbol(MilestonesObject, absoluterow, bstart, one, Toolbox_Row, x + 2, False, st, tbstart, snote, 100)
                            LinkRowSymbol(MilestonesObject, absoluterow, bfinish, two, Toolbox_Row, 0, True, ft, tbfinish, fnote, 100)
                            LinkRowSymbol(MilestonesObject, absoluterow, startd, one + 2, Toolbox_Row + 1, 0, False, st, tstart, snote, pct)
                            LinkRowSymbol(MilestonesObject, absoluterow, finishd, two + 2, Toolbox_Row + 1, 0, True, ft, tfinish, fnote, pct)
                            .setsymbolproperty(absoluterow, x + 3, "HorizontalConnection", x + 1, 2)
                            .setsymbolproperty(absoluterow, x + 3, "HorizontalConnectorType", Toolbox_Row + 1, 2)
                            .setsymbolproperty(absoluterow, x + 4, "HorizontalConnection", x + 2, 2)
                            .setsymbolproperty(absoluterow, x + 4, "HorizontalConnectorType", Toolbox_Row + 1, 2)
                        End If
                    Case 9, 12
                        ' Start (actual start when there is one and a status date), a status marker
                        ' at the status date, then the finish; 12 adds the baseline pair.
                        If hasstatus Then
                            LinkRowSymbol(MilestonesObject, absoluterow, If(hasactual, astart, startd), one, Toolbox_Row, x + 2, False, st, tstart, snote, 100)
                            If DateDiff("d", If(hasactual, astart, startd), statusd) > 0 Then
                                LinkRowSymbol(MilestonesObject, absoluterow, statusd, two, Toolbox_Row, x + 3, True, Nothing, tstatus, "", 0)
                            Else
                                LinkRowSymbol(MilestonesObject, absoluterow, If(hasactual, astart, startd), one, Toolbox_Row, x + 3, True, Nothing, tstatus, "", 0)
                            End If
                        Else
                            LinkRowSymbol(MilestonesObject, absoluterow, startd, one, Toolbox_Row, x + 2, False, st, tstart, snote, pct)
                        End If
                        LinkRowSymbol(MilestonesObject, absoluterow, finishd, one, Toolbox_Row, 0, True, ft, tfinish, fnote, -1)
                        If symbologytype = 12 And hasbase Then
                            x = SmartStringToInt(CStr(.getnumberofsymbolsinline(absoluterow)), 0)
                            LinkRowSymbol(MilestonesObject, absoluterow, bstart, one + 2, Toolbox_Row + 1, x + 2, False, st, tbstart, "", 100)
                            LinkRowSymbol(MilestonesObject, absoluterow, bfinish, two + 2, Toolbox_Row + 1, 0, True, ft, tbfinish, "", 100)
                        End If
                End Select
            Catch ex As Exception
                Logerrormessage("E2", "PutOutSingleRowUsingNumberedSymbologyforLinkTaskRow")
            End Try
        End With
        NTotalTasksImported = NTotalTasksImported + 1
    End Sub

    ''' <summary>
    ''' The formatted value of a field of a Project task for symbol text or a note; "" for "none".
    ''' </summary>
    Private Function LinkRowText(ByVal tsk As Object, ByVal field As String) As String
        If Len(field) < 1 OrElse LCase(field) = "none" Then Return ""
        Return Getformattedsymbolornotetext(tsk, field)
    End Function

    ''' <summary>
    ''' Adds one symbol of a link task row and sets its note and percent (0 to 100; -1 leaves it).
    ''' Finish symbols only fill at 100 percent. Times are dropped when IgnoreTimes is set.
    ''' </summary>
    Private Sub LinkRowSymbol(ByVal o As Object, ByVal row As Integer, ByVal whichdate As Date, ByVal shape As Integer, ByVal tbrow As Integer,
                              ByVal connectto As Integer, ByVal isfinish As Boolean, ByVal texts() As String, ByVal tag As String,
                              ByVal note As String, ByVal percent As Double)
        Dim n As Integer
        Dim t1, t2, t3 As String
        t1 = "" : t2 = "" : t3 = ""
        If texts IsNot Nothing Then
            t1 = texts(1) : t2 = texts(2) : t3 = texts(3)
        End If
        o.AddSymbol(row, FormatTheDateStringShort(whichdate), shape, tbrow, connectto, If(isfinish, 1, 0), 0, If(isfinish, 1, 0),
                    If(IgnoreTimes = 0, Hour(whichdate), 0), If(IgnoreTimes = 0, Minute(whichdate), 0), t1, t2, t3, tag)
        n = SmartStringToInt(CStr(o.getnumberofsymbolsinline(row)), 0)
        If Len(note) > 0 Then AddNoteToLastSymbolOnRow(o, row, note)
        If isfinish Then o.setsymbolproperty(row, n, "100PercentNeededToFillMilestones", 1)
        If percent >= 0 And percent <= 100 Then o.setsymbolproperty(row, n, "Percent1Override", percent)
    End Sub

End Module
