' Places the start, finish, baseline and status symbols for one imported task onto one row of a
' late-bound milestone chart object, with the layout chosen by a numbered symbology type. The
' routine reads the task's dates from the module's xml date arrays and takes hours and minutes
' from them unless times are ignored. It looks up symbol styles and above/below texts keyed by the
' task's tag value, and it derives a percent figure from the configured status field. It then
' appends symbols with AddSymbol, sets their properties by position relative to the number of
' symbols the row held before, and finally sorts and refreshes the row. Option Strict Off is what
' lets every call on the Object parameter bind late.
Option Strict Off
Option Explicit On
Partial Module MPCCodedsummaryXML

    ''' <summary>
    ''' Toolbox_Row picks a pair of symbol numbers, absoluterow is the chart row written to, ntask
    ''' indexes the xml date arrays and task values, and tagwith names the task field whose value
    ''' selects symbol styles. symbologytype picks the layout from cases 1 to 12; any other value
    ''' adds nothing but still counts the task and sorts and refreshes the row.
    ''' </summary>
    Public Sub PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBarsXML(ByVal Toolbox_Row As Integer, ByVal tagwith As String, ByVal symbologytype As Integer, ByVal absoluterow As Integer, ByVal MilestonesObject As Object, ByVal ntask As Integer)
        '
        Dim MilestonePercent_Renamed As Double '
        Dim finishtag As String
        Dim Finishtext1 As String, Finishtext2 As String, Finishtext3 As String 'Text above and below....
        Dim Symbol_one As Integer, Symbol_two As Integer
        Dim Starttext1 As String, Starttext2 As String, Starttext3 As String 'Text above and below....
        Dim ntask_diff As Integer
        Dim status As String
        Dim realstartsymbol As String, realfinishsymbol As String
        Dim x, xline As Integer
        Dim isdatediff As Integer
        Dim Finishtextbaseline As String
        Dim Starttextbaseline As String
        Dim codedstatustext As String
        Dim codedstatusdate As String
        Dim baselinefinishtext As String
        Dim baselinestarttext As String
        ' The hour and minute variables start at 0. They stay 0 when IgnoreTimes is nonzero or
        ' when a baseline or actual date fails SmarterIsDate, so AddSymbol then receives 0 for
        ' both.
        Dim realstarthour As Integer
        Dim realfinishhour As Integer
        Dim basestarthour As Integer
        Dim basefinishhour As Integer
        Dim actualstarthour As Integer
        Dim realstartminute As Integer
        Dim realfinishminute As Integer
        Dim basestartminute As Integer
        Dim basefinishminute As Integer
        Dim actualstartminute As Integer
        Try
            ' The real start and finish are read without a date check, so a bad value there throws
            ' into the catch below. The baseline and actual dates are each guarded by
            ' SmarterIsDate first.
            If IgnoreTimes = 0 Then
                realfinishhour = Hour(xmlFinishDate(ntask))
                realfinishminute = Minute(xmlFinishDate(ntask))
                realstarthour = Hour(xmlStartDate(ntask))
                realstartminute = Minute(xmlStartDate(ntask))
                If SmarterIsDate(xmlBaselineStartDate(ntask)) Then basestarthour = Hour(xmlBaselineStartDate(ntask)) : basestartminute = Minute(xmlBaselineStartDate(ntask))
                If SmarterIsDate(xmlActualStartDate(ntask)) Then actualstarthour = Hour(xmlActualStartDate(ntask)) : actualstartminute = Minute(xmlActualStartDate(ntask))
                If SmarterIsDate(xmlBaselineFinishDate(ntask)) Then
                    basefinishhour = Hour(xmlBaselineFinishDate(ntask))
                    basefinishminute = Minute(xmlBaselineFinishDate(ntask))
                End If
            End If
        Catch ex As Exception
            ' An exception here is logged as "E1a" and the routine carries on; any hour or minute
            ' not yet read stays 0.
            Dim errorstring As String
            errorstring = "E1a"
            Logerrormessage(errorstring, "PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars")
        End Try
        ' Every dot-call in this block binds late on MilestonesObject. Any failure jumps to the E5
        ' handler and leaves whatever symbols were already added on the row.
        With MilestonesObject
            Try
                ' currentpage is module-level state, refreshed here from the chart with 1 passed
                ' as SmartStringToInt's second argument.
                currentpage = SmartStringToInt(.getcurrentpage(), 1)
                ' The above/below texts and notes for both ends are fetched up front because
                ' several cases reuse them for real and baseline symbols alike. The two note
                ' strings are kept in module-level fields and passed to AddNoteToLastSymbolOnRow
                ' below.
                Finishtext1 = GetSymbolNoteorTextXML(FinishSymbolTextLine1, ntask)
                Finishtext2 = GetSymbolNoteorTextXML(FinishSymbolTextLine2, ntask)
                Finishtext3 = GetSymbolNoteorTextXML(FinishSymbolTextLine3, ntask)
                FinishSymbolNoteString = GetSymbolNoteorTextXML(FinishSymbolNoteField, ntask)
                Starttext1 = GetSymbolNoteorTextXML(StartSymbolTextLine1, ntask)
                Starttext2 = GetSymbolNoteorTextXML(StartSymbolTextLine2, ntask)
                Starttext3 = GetSymbolNoteorTextXML(StartSymbolTextLine3, ntask)
                StartSymbolNoteString = GetSymbolNoteorTextXML(StartSymbolNoteField, ntask)
                ' When the chart holds fewer lines than absoluterow (say 10 lines and row 12), a
                ' placeholder "xxxx" is written to column 20 of that row and the task is
                ' refreshed, so the row is populated before symbols are added to it.
                ntask_diff = SmartStringToInt(.GetNumberOfLines(), 10)
                If ntask_diff < absoluterow Then
                    .putcell(absoluterow, 20, "xxxx")
                    .refreshtask(absoluterow)
                End If
                xline = SmartStringToInt(.getpageoftaskline(absoluterow), 1)
                ' x is the number of symbols already on the row. Because AddSymbol appends, the
                ' first new symbol is x+1, the next x+2 and so on, which is how every
                ' setsymbolproperty below addresses them. For example, in case 3 a row holding 2
                ' symbols gets its start at 3 and its finish at 4.
                x = SmartStringToInt(.getnumberofsymbolsinline(absoluterow), 0)
                ' A row holding more than 496 symbols is left unchanged. This Return also skips
                ' the task counter and the final sort and refresh.
                If x > 496 Then Return
                ' The value of the task field named by tagwith is the key that GetSymbolTagString
                ' uses to choose a style for each kind of symbol: real start and finish, baseline
                ' start and finish, and status.
                finishtag = GetTaskValuexml(ntask, tagwith)
                realfinishsymbol = GetSymbolTagString(finishtag, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
                realstartsymbol = GetSymbolTagString(finishtag, "start", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField)
                baselinefinishtext = GetSymbolTagString(finishtag, "baselinefinish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
                baselinestarttext = GetSymbolTagString(finishtag, "baselinestart", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField)
                codedstatustext = GetSymbolTagString(finishtag, codedsymbolsandbarsStatusField, "none", "none", "none", "none")
                Finishtextbaseline = GetSymbolTagString(finishtag, "baselinefinish", "none", "none", "none", "none")
                Starttextbaseline = GetSymbolTagString(finishtag, "baselinestart", "none", "none", "none", "none")
                ' Each toolbox row owns an odd/even pair of symbol numbers: row 1 gives 1 and 2,
                ' and row 5 gives 9 and 10. From row 33 on, the odd number would pass 63, so the
                ' pair is clamped to 63 and 64.
                Symbol_one = Toolbox_Row * 2 - 1
                Symbol_two = Toolbox_Row * 2
                If Symbol_one > 63 Then
                    Symbol_one = 63
                    Symbol_two = 64
                End If
                ' codedstatusdate holds a single space unless the status field is a date field, in
                ' which case it carries that field's value for cases 9 and 12.
                codedstatusdate = " "
                ' When the status field is a date, its value becomes the status date and the
                ' percent text comes from "%complete". Otherwise the status field itself supplies
                ' the percent text.
                If Isstatusdatefield(codedsymbolsandbarsStatusField) Then
                    codedstatusdate = GetTaskValuexml(ntask, codedsymbolsandbarsStatusField)
                Else
                    status = GetTaskValuexml(ntask, codedsymbolsandbarsStatusField)
                End If
                If Isstatusdatefield(codedsymbolsandbarsStatusField) Then
                    status = GetTaskValuexml(ntask, "%complete")
                Else
                    status = GetTaskValuexml(ntask, codedsymbolsandbarsStatusField)
                End If
                ' Val reads the leading number, so "45" or "45%" gives 45, and empty or
                ' non-numeric text gives 0.
                MilestonePercent_Renamed = Val(status)
                '
                Select Case symbologytype
                    ' Type 1 adds the finish symbol only, flagged with
                    ' "100PercentNeededToFillMilestones" and given the task's percent.
                    Case 1
                        ' In the fifth to eighth arguments, start symbols pass 0,0,0,0 and finish
                        ' symbols pass 0,1,0,1; later cases replace the fifth argument with an
                        ' index.
                        .AddSymbol(absoluterow, FormatTheDateString(xmlFinishDate(ntask)), Symbol_two, Toolbox_Row, 0, 1, 0, 1, realfinishhour, realfinishminute, Finishtext1, Finishtext2, Finishtext3, realfinishsymbol)
                        ' AddNoteToLastSymbolOnRow attaches to the newest symbol, so it must
                        ' follow the AddSymbol it belongs to before any other symbol is added.
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                        .setsymbolproperty(absoluterow, x + 1, "100PercentNeededToFillMilestones", 1)
                        .setsymbolproperty(absoluterow, x + 1, "Percent1Override", MilestonePercent_Renamed)
                    ' Type 2 adds the start symbol only, carrying the task's percent.
                    Case 2
                        .AddSymbol(absoluterow, FormatTheDateString(xmlStartDate(ntask)), Symbol_one, Toolbox_Row, 0, 0, 0, 0, realstarthour, realstartminute, Starttext1, Starttext2, Starttext3, realstartsymbol)
                        .setsymbolproperty(absoluterow, x + 1, "Percent1Override", MilestonePercent_Renamed)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                    ' Type 3 puts the start at x+1 and the finish at x+2, both with the task's
                    ' percent; the finish also gets the fill flag.
                    Case 3
                        .AddSymbol(absoluterow, FormatTheDateString(xmlStartDate(ntask)), Symbol_one, Toolbox_Row, 0, 0, 0, 0, realstarthour, realstartminute, Starttext1, Starttext2, Starttext3, realstartsymbol)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                        .setsymbolproperty(absoluterow, x + 1, "Percent1Override", MilestonePercent_Renamed)
                        .AddSymbol(absoluterow, FormatTheDateString(xmlFinishDate(ntask)), Symbol_two, Toolbox_Row, 0, 1, 0, 1, realfinishhour, realfinishminute, Finishtext1, Finishtext2, Finishtext3, realfinishsymbol)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                        .setsymbolproperty(absoluterow, x + 2, "100PercentNeededToFillMilestones", 1)
                        .setsymbolproperty(absoluterow, x + 2, "Percent1Override", MilestonePercent_Renamed)
                    ' Type 4 works as type 3, then, when the baseline start is a date, adds the
                    ' baseline start and finish at x+3 and x+4, each forced to 100 percent. Only
                    ' the baseline start date is tested before both are added.
                    Case 4
                        .AddSymbol(absoluterow, FormatTheDateString(xmlStartDate(ntask)), Symbol_one, Toolbox_Row, 0, 0, 0, 0, realstarthour, realstartminute, Starttext1, Starttext2, Starttext3, realstartsymbol)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                        .setsymbolproperty(absoluterow, x + 1, "Percent1Override", MilestonePercent_Renamed)
                        .AddSymbol(absoluterow, FormatTheDateString(xmlFinishDate(ntask)), Symbol_two, Toolbox_Row, 0, 1, 0, 1, realfinishhour, realfinishminute, Finishtext1, Finishtext2, Finishtext3, realfinishsymbol)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                        .setsymbolproperty(absoluterow, x + 2, "100PercentNeededToFillMilestones", 1)
                        .setsymbolproperty(absoluterow, x + 2, "Percent1Override", MilestonePercent_Renamed)
                        'if baselinestart date is true then ....
                        If SmarterIsDate(xmlBaselineStartDate(ntask)) Then
                            ' The baselines use the next toolbox row's pair: with Toolbox_Row 2
                            ' the real symbols are 3 and 4, and the baselines are 5 and 6 on
                            ' toolbox row 3.
                            .AddSymbol(absoluterow, FormatTheDateString(xmlBaselineStartDate(ntask)), Symbol_one + 2, Toolbox_Row + 1, 0, 0, 0, 0, basestarthour, basestartminute, Starttext1, Starttext2, Starttext3, baselinestarttext)
                            .setsymbolproperty(absoluterow, x + 3, "Percent1Override", 100)

                            .AddSymbol(absoluterow, FormatTheDateString(xmlBaselineFinishDate(ntask)), Symbol_two + 2, Toolbox_Row + 1, 0, 1, 0, 1, basefinishhour, basefinishminute, Finishtext1, Finishtext2, Finishtext3, baselinefinishtext)
                            .setsymbolproperty(absoluterow, x + 4, "Percent1Override", 100)
                        End If
                    ' Type 5 works as type 3, except that the start passes x+2 as its fifth
                    ' argument, the index the finish is about to take. Passing the following
                    ' symbol's index this way recurs in the cases below.
                    Case 5
                        .AddSymbol(absoluterow, FormatTheDateString(xmlStartDate(ntask)), Symbol_one, Toolbox_Row, x + 2, 0, 0, 0, realstarthour, realstartminute, Starttext1, Starttext2, Starttext3, realstartsymbol)
                        .setsymbolproperty(absoluterow, x + 1, "Percent1Override", MilestonePercent_Renamed)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                        .AddSymbol(absoluterow, FormatTheDateString(xmlFinishDate(ntask)), Symbol_two, Toolbox_Row, 0, 1, 0, 1, realfinishhour, realfinishminute, Finishtext1, Finishtext2, Finishtext3, realfinishsymbol)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                        .setsymbolproperty(absoluterow, x + 2, "100PercentNeededToFillMilestones", 1)
                        .setsymbolproperty(absoluterow, x + 2, "Percent1Override", MilestonePercent_Renamed)
                    ' Type 6 adds the baseline start and finish only, on this toolbox row, both at
                    ' 100 percent. Nothing is added when the baseline start is not a date.
                    Case 6
                        If SmarterIsDate(xmlBaselineStartDate(ntask)) Then
                            .AddSymbol(absoluterow, FormatTheDateString(xmlBaselineStartDate(ntask)), Symbol_one, Toolbox_Row, x + 2, 0, 0, 0, basestarthour, basestartminute, Starttext1, Starttext2, Starttext3, baselinestarttext)

                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                            .AddSymbol(absoluterow, FormatTheDateString(xmlBaselineFinishDate(ntask)), Symbol_two, Toolbox_Row, 0, 1, 0, 1, basefinishhour, basefinishminute, Finishtext1, Finishtext2, Finishtext3, baselinefinishtext)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                            .setsymbolproperty(absoluterow, x + 1, "Percent1Override", 100)
                            .setsymbolproperty(absoluterow, x + 2, "Percent1Override", 100)

                        End If
                    ' Type 7, with a baseline start date present, puts the real finish at x+1
                    ' using the start-slot symbol number, the task's percent and the fill flag. It
                    ' then puts the baseline finish at x+2 at 100 percent.
                    Case 7
                        If SmarterIsDate(xmlBaselineStartDate(ntask)) Then
                            .AddSymbol(absoluterow, FormatTheDateString(xmlFinishDate(ntask)), Symbol_one, Toolbox_Row, x + 2, 0, 0, 0, realfinishhour, realfinishminute, Finishtext1, Finishtext2, Finishtext3, realfinishsymbol)

                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                            .AddSymbol(absoluterow, FormatTheDateString(xmlBaselineFinishDate(ntask)), Symbol_two, Toolbox_Row, 0, 1, 0, 1, basefinishhour, basefinishminute, Finishtext1, Finishtext2, Finishtext3, baselinefinishtext)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                            .setsymbolproperty(absoluterow, x + 1, "100PercentNeededToFillMilestones", 1)
                            .setsymbolproperty(absoluterow, x + 1, "Percent1Override", MilestonePercent_Renamed)
                            .setsymbolproperty(absoluterow, x + 2, "Percent1Override", 100)
                        End If
                    ' Type 8 works as type 4, but the start passes x+2 and the baseline start
                    ' passes x+4, each naming the finish added right after it.
                    Case 8
                        .AddSymbol(absoluterow, FormatTheDateString(xmlStartDate(ntask)), Symbol_one, Toolbox_Row, x + 2, 0, 0, 0, realstarthour, realstartminute, Starttext1, Starttext2, Starttext3, realstartsymbol)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                        .setsymbolproperty(absoluterow, x + 1, "Percent1Override", MilestonePercent_Renamed)
                        .AddSymbol(absoluterow, FormatTheDateString(xmlFinishDate(ntask)), Symbol_two, Toolbox_Row, 0, 1, 0, 1, realfinishhour, realfinishminute, Finishtext1, Finishtext2, Finishtext3, realfinishsymbol)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                        .setsymbolproperty(absoluterow, x + 2, "100PercentNeededToFillMilestones", 1)
                        .setsymbolproperty(absoluterow, x + 2, "Percent1Override", MilestonePercent_Renamed)
                        'if baselinestart date is true then ....
                        If SmarterIsDate(xmlBaselineStartDate(ntask)) Then
                            .AddSymbol(absoluterow, FormatTheDateString(xmlBaselineStartDate(ntask)), Symbol_one + 2, Toolbox_Row + 1, x + 4, 0, 0, 0, basestarthour, basestartminute, Starttext1, Starttext2, Starttext3, baselinestarttext)

                            .AddSymbol(absoluterow, FormatTheDateString(xmlBaselineFinishDate(ntask)), Symbol_two + 2, Toolbox_Row + 1, 0, 1, 0, 1, basefinishhour, basefinishminute, Finishtext1, Finishtext2, Finishtext3, baselinefinishtext)
                            .setsymbolproperty(absoluterow, x + 3, "Percent1Override", 100)
                            .setsymbolproperty(absoluterow, x + 4, "Percent1Override", 100)

                        End If
                    ' Type 9 adds a status marker between the start and the finish. The finish
                    ' here reuses Symbol_one, so start and finish share a symbol number.
                    Case 9
                        If Isstatusdatefield(codedsymbolsandbarsStatusField) Then
                            ' This branch needs a status date field and both an actual start and a
                            ' status date. The start is then drawn at the actual start with hour
                            ' and minute 0 and set to 100 percent.
                            If SmarterIsDate(xmlActualStartDate(ntask)) And SmarterIsDate(codedstatusdate) Then ' need to add extra symbol....
                                .AddSymbol(absoluterow, FormatTheDateString(xmlActualStartDate(ntask)), Symbol_one, Toolbox_Row, x + 2, 0, 0, 0, 0, 0, Starttext1, Starttext2, Starttext3, realstartsymbol)
                                AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                                .setsymbolproperty(absoluterow, x + 1, "Percent1Override", 100)
                                ' DateDiff in days from the actual start to the status date picks
                                ' the marker's symbol number. A status date three days after the
                                ' actual start gives 3 and Symbol_two, while the same day or
                                ' earlier gives 0 or less and Symbol_one. The marker sits at x+2
                                ' with 0 percent, and the finish follows at x+3.
                                isdatediff = DateDiff("d", FormatTheDateString(xmlActualStartDate(ntask)), FormatTheDateString(CDate(codedstatusdate)))
                                If isdatediff > 0 Then
                                    .AddSymbol(absoluterow, FormatTheDateString(xmlActualStartDate(ntask)), Symbol_two, Toolbox_Row, x + 3, 1, 0, 1, 0, 0, "", "", "", codedstatustext)
                                    .setsymbolproperty(absoluterow, x + 2, "Percent1Override", 0)
                                Else
                                    .AddSymbol(absoluterow, FormatTheDateString(xmlActualStartDate(ntask)), Symbol_one, Toolbox_Row, x + 3, 1, 0, 1, 0, 0, "", "", "", codedstatustext)
                                    .setsymbolproperty(absoluterow, x + 2, "Percent1Override", 0)
                                End If
                                .AddSymbol(absoluterow, FormatTheDateString(xmlFinishDate(ntask)), Symbol_one, Toolbox_Row, 0, 1, 0, 1, realfinishhour, realfinishminute, Finishtext1, Finishtext2, Finishtext3, realfinishsymbol)
                                AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                            Else
                                ' Otherwise the start uses the planned start date at 100 percent.
                                ' The marker goes at the status date when that is a date, and
                                ' otherwise at the planned start with its time.
                                .AddSymbol(absoluterow, FormatTheDateString(xmlStartDate(ntask)), Symbol_one, Toolbox_Row, x + 2, 0, 0, 0, realstarthour, realstartminute, Starttext1, Starttext2, Starttext3, realstartsymbol)
                                AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                                .setsymbolproperty(absoluterow, x + 1, "Percent1Override", 100)
                                If SmarterIsDate(codedstatusdate) Then
                                    .AddSymbol(absoluterow, FormatTheDateString(CDate(codedstatusdate)), Symbol_two, Toolbox_Row, x + 3, 1, 0, 1, 0, 0, "", "", "", codedstatustext)
                                Else
                                    .AddSymbol(absoluterow, FormatTheDateString(xmlStartDate(ntask)), Symbol_two, Toolbox_Row, x + 3, 1, 0, 1, realstarthour, realstartminute, "", "", "", codedstatustext)
                                End If
                                .setsymbolproperty(absoluterow, x + 2, "Percent1Override", 0)
                                .AddSymbol(absoluterow, FormatTheDateString(xmlFinishDate(ntask)), Symbol_one, Toolbox_Row, 0, 1, 0, 1, realfinishhour, realfinishminute, Finishtext1, Finishtext2, Finishtext3, realfinishsymbol)
                                AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                            End If
                        Else
                            ' With a non-date status field, the percent is applied to the start
                            ' only when the field is not "none" and the value lies from 0 to 100,
                            ' so 120 or -5 leaves the start without an override.
                            .AddSymbol(absoluterow, FormatTheDateString(xmlStartDate(ntask)), Symbol_one, Toolbox_Row, x + 2, 0, 0, 0, realstarthour, realstartminute, Starttext1, Starttext2, Starttext3, realstartsymbol)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                            If LCase(codedsymbolsandbarsStatusField) <> "none" Then
                                If (MilestonePercent_Renamed >= 0 And MilestonePercent_Renamed <= 100) Then .setsymbolproperty(absoluterow, x + 1, "Percent1Override", MilestonePercent_Renamed)
                            End If
                            .AddSymbol(absoluterow, FormatTheDateString(xmlFinishDate(ntask)), Symbol_one, Toolbox_Row, 0, 1, 0, 1, realfinishhour, realfinishminute, Finishtext1, Finishtext2, Finishtext3, realfinishsymbol)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                        End If
                    ' Type 10 works as type 4, adds notes to the baseline symbols, and links each
                    ' baseline to its real counterpart: x+3 to x+1 and x+4 to x+2, with
                    ' Toolbox_Row + 1 passed with "HorizontalConnectorType".
                    Case 10
                        .AddSymbol(absoluterow, FormatTheDateString(xmlStartDate(ntask)), Symbol_one, Toolbox_Row, x + 2, 0, 0, 0, realstarthour, realstartminute, Starttext1, Starttext2, Starttext3, realstartsymbol)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                        .setsymbolproperty(absoluterow, x + 1, "Percent1Override", MilestonePercent_Renamed)
                        .AddSymbol(absoluterow, FormatTheDateString(xmlFinishDate(ntask)), Symbol_two, Toolbox_Row, 0, 1, 0, 1, realfinishhour, realfinishminute, Finishtext1, Finishtext2, Finishtext3, realfinishsymbol)
                        AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                        .setsymbolproperty(absoluterow, x + 2, "100PercentNeededToFillMilestones", 1)
                        .setsymbolproperty(absoluterow, x + 2, "Percent1Override", MilestonePercent_Renamed)
                        'if baselinestart date is true then ....
                        If SmarterIsDate(xmlBaselineStartDate(ntask)) Then
                            .AddSymbol(absoluterow, FormatTheDateString(xmlBaselineStartDate(ntask)), Symbol_one + 2, Toolbox_Row + 1, 0, 0, 0, 0, basestarthour, basestartminute, Starttext1, Starttext2, Starttext3, baselinestarttext)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                            .setsymbolproperty(absoluterow, x + 3, "Percent1Override", 100)
                            ' The connection targets are the real start and finish indices
                            ' computed from x, so they only hold while the four symbols are
                            ' appended in exactly this order.
                            .setsymbolproperty(absoluterow, x + 3, "HorizontalConnection", x + 1, 2)
                            .setsymbolproperty(absoluterow, x + 3, "HorizontalConnectorType", Toolbox_Row + 1, 2)
                            .AddSymbol(absoluterow, FormatTheDateString(xmlBaselineFinishDate(ntask)), Symbol_two + 2, Toolbox_Row + 1, 0, 1, 0, 1, basefinishhour, basefinishminute, Finishtext1, Finishtext2, Finishtext3, baselinefinishtext)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                            .setsymbolproperty(absoluterow, x + 4, "Percent1Override", 100)

                            .setsymbolproperty(absoluterow, x + 4, "HorizontalConnection", x + 2, 2)
                            .setsymbolproperty(absoluterow, x + 4, "HorizontalConnectorType", Toolbox_Row + 1, 2)

                        End If
                    ' Type 11 reverses type 10. The baselines go first on this toolbox row at x+1
                    ' and x+2 at 100 percent. The real start and finish follow on the next toolbox
                    ' row at x+3 and x+4 with the task's percent, each connected back to the
                    ' baseline at the same end.
                    Case 11
                        If SmarterIsDate(xmlBaselineStartDate(ntask)) Then
                            .AddSymbol(absoluterow, FormatTheDateString(xmlBaselineStartDate(ntask)), Symbol_one, Toolbox_Row, x + 2, 0, 0, 0, basestarthour, basestartminute, Starttext1, Starttext2, Starttext3, baselinestarttext)

                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                            .setsymbolproperty(absoluterow, x + 1, "Percent1Override", 100)
                            .AddSymbol(absoluterow, FormatTheDateString(xmlBaselineFinishDate(ntask)), Symbol_two, Toolbox_Row, 0, 1, 0, 1, basefinishhour, basefinishminute, Finishtext1, Finishtext2, Finishtext3, baselinefinishtext)
                            .setsymbolproperty(absoluterow, x + 2, "Percent1Override", 100)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)

                            .AddSymbol(absoluterow, FormatTheDateString(xmlStartDate(ntask)), Symbol_one + 2, Toolbox_Row + 1, 0, 0, 0, 0, realstarthour, realstartminute, Starttext1, Starttext2, Starttext3, realstartsymbol)
                            .setsymbolproperty(absoluterow, x + 3, "Percent1Override", MilestonePercent_Renamed)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)

                            .setsymbolproperty(absoluterow, x + 3, "HorizontalConnection", x + 1, 2)
                            .setsymbolproperty(absoluterow, x + 3, "HorizontalConnectorType", Toolbox_Row + 1, 2)
                            .AddSymbol(absoluterow, FormatTheDateString(xmlFinishDate(ntask)), Symbol_two + 2, Toolbox_Row + 1, 0, 1, 0, 1, realfinishhour, realfinishminute, Finishtext1, Finishtext2, Finishtext3, realfinishsymbol)

                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                            .setsymbolproperty(absoluterow, x + 4, "100PercentNeededToFillMilestones", 1)
                            .setsymbolproperty(absoluterow, x + 4, "Percent1Override", MilestonePercent_Renamed)

                            .setsymbolproperty(absoluterow, x + 4, "HorizontalConnection", x + 2, 2)
                            .setsymbolproperty(absoluterow, x + 4, "HorizontalConnectorType", Toolbox_Row + 1, 2)


                        End If
                    ' Type 12 repeats type 9's three branches line for line, then adds the
                    ' baseline pair on the next toolbox row.
                    Case 12
                        If Isstatusdatefield(codedsymbolsandbarsStatusField) Then
                            If SmarterIsDate(xmlActualStartDate(ntask)) And SmarterIsDate(codedstatusdate) Then ' need to add extra symbol....
                                .AddSymbol(absoluterow, FormatTheDateString(xmlActualStartDate(ntask)), Symbol_one, Toolbox_Row, x + 2, 0, 0, 0, 0, 0, Starttext1, Starttext2, Starttext3, realstartsymbol)
                                AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                                .setsymbolproperty(absoluterow, x + 1, "Percent1Override", 100)
                                isdatediff = DateDiff("d", FormatTheDateString(xmlActualStartDate(ntask)), FormatTheDateString(CDate(codedstatusdate)))
                                If isdatediff > 0 Then
                                    .AddSymbol(absoluterow, FormatTheDateString(CDate(codedstatusdate)), Symbol_two, Toolbox_Row, x + 3, 1, 0, 1, 0, 0, "", "", "", codedstatustext)
                                    .setsymbolproperty(absoluterow, x + 2, "Percent1Override", 0)
                                Else
                                    .AddSymbol(absoluterow, FormatTheDateString(xmlActualStartDate(ntask)), Symbol_one, Toolbox_Row, x + 3, 1, 0, 1, 0, 0, "", "", "", codedstatustext)
                                    .setsymbolproperty(absoluterow, x + 2, "Percent1Override", 0)
                                End If
                                .AddSymbol(absoluterow, FormatTheDateString(xmlFinishDate(ntask)), Symbol_one, Toolbox_Row, 0, 1, 0, 1, realfinishhour, realfinishminute, Finishtext1, Finishtext2, Finishtext3, realfinishsymbol)
                                AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                            Else
                                .AddSymbol(absoluterow, FormatTheDateString(xmlStartDate(ntask)), Symbol_one, Toolbox_Row, x + 2, 0, 0, 0, realstarthour, realstartminute, Starttext1, Starttext2, Starttext3, realstartsymbol)
                                AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                                .setsymbolproperty(absoluterow, x + 1, "Percent1Override", 100)
                                If SmarterIsDate(codedstatusdate) Then
                                    .AddSymbol(absoluterow, FormatTheDateString(CDate(codedstatusdate)), Symbol_two, Toolbox_Row, x + 3, 1, 0, 1, 0, 0, "", "", "", codedstatustext)
                                Else
                                    .AddSymbol(absoluterow, FormatTheDateString(xmlStartDate(ntask)), Symbol_two, Toolbox_Row, x + 3, 1, 0, 1, realstarthour, realstartminute, "", "", "", codedstatustext)
                                End If
                                .setsymbolproperty(absoluterow, x + 2, "Percent1Override", 0)
                                .AddSymbol(absoluterow, FormatTheDateString(xmlFinishDate(ntask)), Symbol_one, Toolbox_Row, 0, 1, 0, 1, realfinishhour, realfinishminute, Finishtext1, Finishtext2, Finishtext3, realfinishsymbol)
                                AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                            End If
                        Else
                            .AddSymbol(absoluterow, FormatTheDateString(xmlStartDate(ntask)), Symbol_one, Toolbox_Row, x + 2, 0, 0, 0, realstarthour, realstartminute, Starttext1, Starttext2, Starttext3, realstartsymbol)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                            If LCase(codedsymbolsandbarsStatusField) <> "none" Then
                                If (MilestonePercent_Renamed >= 0 And MilestonePercent_Renamed <= 100) Then .setsymbolproperty(absoluterow, x + 1, "Percent1Override", MilestonePercent_Renamed)
                            End If
                            .AddSymbol(absoluterow, FormatTheDateString(xmlFinishDate(ntask)), Symbol_one, Toolbox_Row, 0, 1, 0, 1, realfinishhour, realfinishminute, Finishtext1, Finishtext2, Finishtext3, realfinishsymbol)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                        End If
                        'NOW ADD THE BASELINES....
                        If SmarterIsDate(xmlBaselineStartDate(ntask)) Then
                            .AddSymbol(absoluterow, FormatTheDateString(xmlBaselineStartDate(ntask)), Symbol_one + 2, Toolbox_Row + 1, x + 4, 0, 0, 0, basestarthour, basestartminute, Starttext1, Starttext2, Starttext3, baselinestarttext)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, StartSymbolNoteString)
                            .AddSymbol(absoluterow, FormatTheDateString(xmlBaselineFinishDate(ntask)), Symbol_two + 2, Toolbox_Row + 1, 0, 1, 0, 1, basefinishhour, basefinishminute, Finishtext1, Finishtext2, Finishtext3, baselinefinishtext)
                            AddNoteToLastSymbolOnRow(MilestonesObject, absoluterow, FinishSymbolNoteString)
                            .setsymbolproperty(absoluterow, SmartStringToInt(.getnumberofsymbolsinline(absoluterow), 0) - 1, "Percent1Override", 100)
                            .setsymbolproperty(absoluterow, SmartStringToInt(.getnumberofsymbolsinline(absoluterow), 0), "Percent1Override", 100)
                        End If

                End Select
            Catch ex As Exception
                Dim errorstring As String
                errorstring = "E5"
                Logerrormessage(errorstring, "PutOutTasksCodedSymbolsAndBars")
            End Try
        End With
        ' Counts every task that reaches here, including ones whose symbols failed part way, but
        ' not rows skipped by the 496 check.
        NTotalTasksImported = NTotalTasksImported + 1
        Try
            With MilestonesObject
                ' Sorting waits until every property is set, because the x+n indices address
                ' symbols in append order. refreshtask then redraws the row, and any error in
                ' these two calls is swallowed without logging.
                .sortsymbols(absoluterow)
                .refreshtask(absoluterow)
            End With
        Catch ex As Exception

        End Try
    End Sub

End Module
