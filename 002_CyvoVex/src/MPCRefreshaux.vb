''' <summary>
''' Decides whether the open Milestones chart can be refreshed and, before a refresh, loads settings
''' from the chart's comma-separated schedule tag. IsFileRefreshable reads that tag through
''' MPCMainA.objmilestones and keeps it and its last field index in module fields.
''' GetScheduleTagAndOpenFile then splits the tag again, so IsFileRefreshable has to run first, and
''' GetScheduleTagAndOpenFile calls it itself. A chart counts as refreshable only if some column
''' cell or symbol carries tag text. RecomputeDateRanges widens the chart's start and end dates so
''' they cover every symbol date.
''' </summary>
Module MPCRefreshaux
    Private lastmilestonetask As Integer
    ''' <summary>
    ''' Raw schedule tag saved by the last IsFileRefreshable call; GetScheduleTagAndOpenFile splits
    ''' it again.
    ''' </summary>
    Private RefreshScheduleTag As String
    ''' <summary>
    ''' UBound of the split tag, so one less than the field count: a tag with five fields gives 4.
    ''' It keeps its previous value when the tag is shorter than three characters.
    ''' </summary>
    Private RefreshScheduleTagsize As Integer


    ''' <summary>
    ''' TypeName reports "String" for any string that is not Nothing, so only a Nothing argument
    ''' goes through Smartstringtodouble, and that number comes back as text.
    ''' </summary>
    Private Function Correctedstring(ByRef invar As String) As String
        FNname = "correctedstring"
        Dim tempstring As String
        tempstring = TypeName(invar)
        If tempstring = "String" Then
            Correctedstring = invar
        Else
            Correctedstring = Smartstringtodouble(invar)
        End If
    End Function
    ''' <summary>
    ''' Returns True as soon as any line has text in one of its 20 column tags or has a symbol whose
    ''' tag is longer than three characters. Otherwise it returns False, which includes a chart with
    ''' no lines. As a side effect it fills RefreshScheduleTag and RefreshScheduleTagsize, and it
    ''' fills ptemplatename when the tag has at least five fields.
    ''' </summary>
    Public Function IsFileRefreshable() As Boolean
        Dim isfilerefreshable2 As Boolean
        Dim objmilestones As Object
        Dim looper1 As Integer
        Dim looper2 As Integer
        Dim numberofcells As Integer
        Dim numberofsymbolsx As Integer
        Dim temptext3 As String
        Dim looper4 As Integer
        Dim temptext As String
        isfilerefreshable2 = True
        objmilestones = MPCMainA.objmilestones
        FNname = "gettag"
        RefreshScheduleTag = objmilestones.getexpandedscheduletag
        ' A tag shorter than three characters is not split, so the size and template name keep
        ' their earlier values.
        If Len(RefreshScheduleTag) < 3 Then
        Else
            refreshsplitinfo = Split(RefreshScheduleTag, ",")
            Logthis("FN:Gettag, info: ", RefreshScheduleTag)
            RefreshScheduleTagsize = UBound(refreshsplitinfo)
            If RefreshScheduleTagsize > 3 Then
                ' Index 4 is the fifth field, the template name, and it exists only when UBound is
                ' 4 or more.
                ptemplatename = refreshsplitinfo(4)
            End If
        End If
        numberofcells = objmilestones.getnumberoflines
        If numberofcells < 1 Then
            GoTo notagsfound
        End If
        ' Called before the loop below, which reads 20 column tags per line, as
        ' Getmilestonesobject also does.
        objmilestones.Use20columns()
        For looper1 = 1 To numberofcells

            ' check if the cell contains text.
            For looper4 = 1 To 20
                temptext = objmilestones.getCellTag(looper1, looper4)
                If Len(temptext) > 0 Then
                    ' Jumping past notagsfound keeps isfilerefreshable2 True.
                    GoTo outtahere
                End If
            Next looper4
            ' symbols: must see if they contain the scheduletag
            numberofsymbolsx = objmilestones.GetNumberOfSymbolsInLine(looper1)
            For looper2 = 1 To numberofsymbolsx
                temptext3 = objmilestones.getsymbolproperty(looper1, looper2, "SymbolTag")
                ' Symbol tags of three characters or fewer are not counted, unlike column tags,
                ' where any text counts.
                If Len(temptext3) > 3 Then
                    GoTo outtahere
                End If
            Next looper2

        Next looper1
        ' Reached only when the scan finds nothing; control then falls through to notagsfound.
        objmilestones = Nothing
notagsfound:
        isfilerefreshable2 = False
outtahere:  'leave

        IsFileRefreshable = isfilerefreshable2
    End Function
    ''' <summary>
    ''' Checks that the chart can be refreshed, copies the tag's fields into the shared refresh
    ''' settings, then opens the project unless the interface type is refreshmulti. When the chart
    ''' can't be refreshed it shows a message and ends the whole program.
    ''' </summary>
    Public Sub GetScheduleTagAndOpenFile()
        Dim objmilestones As Object
        objmilestones = MPCMainA.objmilestones


        ' This call must come first, because it sets RefreshScheduleTag and
        ' RefreshScheduleTagsize, which are used below.
        If Not IsFileRefreshable Then
            ' can't refresh
            GoTo refreshnotavlid
        End If
        FNname = "gettag"
        ' A size above 0 means the tag has at least two comma fields; otherwise every setting gets
        ' its default.
        If RefreshScheduleTagsize > 0 Then
            Try
                refreshsplitinfo = Split(RefreshScheduleTag, ",")
                ' A first field of NonRefreshable or non-refreshable marks a chart that has opted
                ' out of refresh.
                If refreshsplitinfo(0) = "NonRefreshable" Or LCase(refreshsplitinfo(0)) = "non-refreshable" Then
                    GoTo refreshnotavlid
                End If
                Logthis("1 - " & RefreshScheduleTag, "GetTag")
                RefreshScheduleTagsize = UBound(refreshsplitinfo)
                If RefreshScheduleTagsize > 3 Then
                    ptemplatename = refreshsplitinfo(4)
                End If
                ' Fields are read in order, and each Exit Try stops at the last field present, so
                ' later settings keep whatever values they already held rather than the defaults.
                ' Field 3 is never read. Example: "x,S,F,y,T" has UBound 4, so start S, finish F
                ' and template T are set, and the version is left alone.
                Try
                    StartSymbolTextLine1 = refreshsplitinfo(1)
                    If RefreshScheduleTagsize < 2 Then
                        Exit Try
                    End If
                    FinishSymbolTextLine1 = refreshsplitinfo(2)
                    If RefreshScheduleTagsize < 4 Then
                        Exit Try
                    End If
                    If RefreshScheduleTagsize < 5 Then
                        Exit Try
                    End If
                    Try
                        ' If field 5 can't be read, the version falls back to msprojectversion.
                        chartcreationversion = refreshsplitinfo(5)
                    Catch
                        chartcreationversion = msprojectversion
                    End Try
                    If RefreshScheduleTagsize < 6 Then
                        Exit Try
                    End If
                    CodeFieldforDynamicRollup = refreshsplitinfo(6)
                    If RefreshScheduleTagsize < 7 Then
                        Exit Try
                    End If
                    projectrefreshvariable = refreshsplitinfo(7)
                Catch
                    ' Any failure while reading fields resets all five settings to their defaults,
                    ' including any already taken from the tag.
                    StartSymbolTextLine1 = "none"
                    FinishSymbolTextLine1 = "none"

                    chartcreationversion = msprojectversion
                    CodeFieldforDynamicRollup = "name"
                    ' changing this, because we don't need this going forward
                    projectrefreshvariable = "uniqueid"
                    Exit Try
                End Try
            Catch
            End Try
        Else
            Try
                StartSymbolTextLine1 = "none"
                FinishSymbolTextLine1 = "none"
                chartcreationversion = msprojectversion
                CodeFieldforDynamicRollup = "name"
                ' changing this, because we don't need this going forward
                projectrefreshvariable = "uniqueid"
            Catch ex As System.Exception
                Logerrormessage("E2", "GetTag")
            End Try
        End If
        ' In refreshmulti mode the project file is not opened here.
        If ProjectInterfaceType <> "refreshmulti" Then
            Call Fileopenprojectobjectrefresh()
        End If

        useroutlinelevel = 20


        GoTo leavesub


refreshnotavlid:
        ' End stops the program at once, so leavesub is not reached on this path.
        objmilestones.displaymessagebox("This schedule can't be refreshed.  To be refreshed, a schedule needs to have tags on symbols or in columns.")
        End

leavesub:
        objmilestones = Nothing
    End Sub
    ''' <summary>
    ''' True for an empty string or one made only of space characters; tabs and other whitespace
    ''' count as content. Len treats Nothing as length 0, so Nothing counts as blank.
    ''' </summary>
    Function IsBlank(ByRef MyString As String) As Boolean
        Dim i As Integer
        FNname = "IsBlank"
        IsBlank = True
        If Len(MyString) < 1 Then
            IsBlank = True
            Exit Function
        End If
        For i = 1 To Len(MyString)
            If Mid(MyString, i, 1) <> " " Then
                IsBlank = False
                Exit Function
            End If
        Next i
    End Function

    ''' <summary>
    ''' Runs only when ResetDates is 1. projectfinishdate2 ends as the earliest of the project
    ''' start and all symbol dates, and projectstartdate2 as the latest of the project finish and
    ''' all symbol dates, so the range can only widen. Example: start 1 Mar, finish 30 Jun, symbols
    ''' 15 Feb and 20 Jul give 15 Feb and 20 Jul.
    ''' </summary>
    Public Sub RecomputeDateRanges()
        Dim tempdate As DateTime
        Dim numberofchanges As Integer
        Dim objmilestones As Object
        Dim projectfinishdate2 As Date
        Dim projectstartdate2 As Date
        Dim numberoflines As Integer
        Dim looper1 As Integer
        Dim looper2 As Integer
        Dim numberofsymbolsx As Integer

        FNname = "RecomputeDateRanges"
        numberofchanges = 0
        objmilestones = MPCMainA.objmilestones

        ' Unless ResetDates is 1, the chart's dates are left untouched.
        If ResetDates <> 1 Then
            Exit Sub
        End If
        ' compute range of dates
        projectfinishdate2 = MPCMainA.ProjectStartDate
        projectstartdate2 = MPCMainA.ProjectFinishDate
        numberoflines = SmartStringToInt(objmilestones.GetNumberOfLines, 1)
        Try
            If numberoflines < 1 Then
                GoTo skiprecomputedates
            End If

            For looper1 = 1 To numberoflines
                ' symbols: must see if they contain the scheduletag
                numberofsymbolsx = SmartStringToInt(objmilestones.GetNumberOfSymbolsInLine(looper1), 1)
                If numberofsymbolsx > 0 Then
                    For looper2 = 1 To numberofsymbolsx
                        tempdate = objmilestones.GetSymbolproperty(looper1, looper2, "date")
                        ' DateDiff counts whole days, so a symbol on the same day as the current
                        ' bound, at any time, is not a change.
                        If DateDiff("d", tempdate, projectfinishdate2) > 0 Then
                            projectfinishdate2 = tempdate
                            numberofchanges = numberofchanges + 1
                        End If
                        If DateDiff("d", tempdate, projectstartdate2) < 0 Then
                            projectstartdate2 = tempdate
                            numberofchanges = numberofchanges + 1
                        End If
                    Next looper2
                End If
            Next looper1
        Catch ex As System.Exception
            ' An error midway keeps the bounds found so far, and they are still applied if any of
            ' them changed.
            Logerrormessage("E1", "RecomputeDateRanges")
        End Try
        ' if no changes, skip recomputing dates
        If numberofchanges = 0 Then
            ' With lines present but no date outside the range, the skip path sets nothing.
            GoTo skiprecomputedates
        End If
        Try
            objmilestones.setstartandenddates(FormatTheDateStringShort(projectfinishdate2), FormatTheDateStringShort(projectstartdate2))
            objmilestones.refresh()
        Catch ex As System.Exception
            Logerrormessage("E2", "RecomputeDateRanges")
        End Try
        Exit Sub

skiprecomputedates:
        Try
            ' Only a chart with no lines has its range reset to the project start and finish.
            If numberoflines < 1 Then
                projectfinishdate2 = MPCMainA.ProjectStartDate
                projectstartdate2 = MPCMainA.ProjectFinishDate
                objmilestones.setstartandenddates(FormatTheDateStringShort(projectfinishdate2), FormatTheDateStringShort(projectstartdate2))
                objmilestones.refresh()
            End If
        Catch ex As System.Exception
            Logerrormessage("E3", "RecomputeDateRanges")
        End Try

        objmilestones = Nothing
    End Sub

End Module
