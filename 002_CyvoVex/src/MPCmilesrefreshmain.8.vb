' Refreshes the drawn symbols and table cells tied to one project task after its data changes.
' Refreshfoundtasks and RefreshFoundTasksBaseline each get a pipe-delimited list from
' objmilestones: a count, then (milestone, toolbox symbol) index pairs. For each pair they split
' the symbol's comma-separated Symboltag and pass matching symbols to RefreshSingleSymbolNUI, the
' first routine for non-baseline symbols and the second for baseline ones. RefreshSingleSymbolNUI
' updates highlight and flag state, calls RefreshSymbol and posts a status message.
' RefreshcolumnsforSingleMicrosoftProjectTextUniqueID walks a similar list of (milestone, column)
' pairs to rewrite cells and percent complete, and the baseline routine always ends by calling it.
Option Strict Off
Option Explicit On
Partial Module MPCmilesrefreshmain
	
	
	''' <summary>
	''' Redraws every non-baseline symbol that objmilestones links to textuniqueID, but only when
	''' bsymbols is True. The module-level nickname settings decide which of those symbols are
	''' redrawn.
	''' </summary>
	Public Sub Refreshfoundtasks(ByVal textuniqueID As String, ByVal bsymbols As Boolean, ByVal bcolumns As Boolean, ByVal task As Object)
		Dim tempstring As String
		Dim milesymboltext As String
		Dim milestypedavarstrings As String
		Dim milestypesavarvalue As Integer
		Dim x As String()
        Dim y As String()
        Dim flaggedtext As String
        Dim linkname As String = ""
        Dim Color As String = ""
        Dim thisstring As String = ""
        Dim mlsSymbolnumber As Integer
        Dim mlsToolboxsymnumber As Integer
        Dim symphase As String


        Dim redrawneeded As Boolean

        Dim mlsnumberofchanges As Integer
        Dim mlsmilestone As Integer
        Dim mlssymbol As Integer
        Dim arrayelement As Integer

        If textuniqueID = "12568" Or textuniqueID = "9310" Or textuniqueID = "11789" Then


            mlsnumberofchanges = 1

		End If


		tempstring = ""
		Try
            ' A lookup failure is logged and ends the refresh with nothing redrawn.
            tempstring = CStr(objmilestones.finduniqueidinsymbol(textuniqueID))
        Catch ex As Exception
            Logerrormessage("1 - UniqueID field exceeds 79 characters", "refreshfoundtasks")
        GoTo EndOfSub
        End Try


        ' A result shorter than three characters is treated as no match and ends the refresh.
        If Len(tempstring) < 3 Then GoTo EndOfSub
		Try
            y = Split(tempstring, "|")
            mlsnumberofchanges = SmartStringToInt(y(0), 0)
        Catch ex As Exception
            Logerrormessage("1 - UniqueID field exceeds 79 characters", "Refreshfoundtasks")
            GoTo EndOfSub
        End Try

        If mlsnumberofchanges < 1 Then GoTo EndOfSub

        Dim numberofsymbolspertask As Integer
		numberofsymbolspertask = 0
		If bsymbols = True Then

            ' Pairs follow the count field, milestone first: for "2|10|3|12|1" the first pass
            ' reads milestone 10, symbol 3 and the second reads milestone 12, symbol 1, as
            ' numberofsymbolspertask grows by 2 per pass.
            For arrayelement = 1 To mlsnumberofchanges
                mlsToolboxsymnumber = SmartStringToInt(Int(y(numberofsymbolspertask + 2)), 1)
                mlsmilestone = SmartStringToInt(y(numberofsymbolspertask + 1), 1)

                Try
                    ' If the tag cannot be read, the pair is skipped but the offset still advances
                    ' by 2, so later pairs stay aligned.
                    milesymboltext = CStr(objmilestones.getsymbolproperty(mlsmilestone, mlsToolboxsymnumber, "Symboltag"))
                    x = Split(milesymboltext, ",")
                Catch ex As Exception
                    Logerrormessage("2", "Refreshfoundtasks")
                    numberofsymbolspertask = numberofsymbolspertask + 2
                    Continue For
                End Try


                ' Tag fields are id, match type, flagged text, colour, link name, phase and
                ' nickname, and each missing trailing field gets a default.
                milestypesavarvalue = UBound(x)
                If milestypesavarvalue < 2 Then
                    flaggedtext = "name"
                Else
                    flaggedtext = CStr(x(2))
                End If

                If milestypesavarvalue < 3 Then
                    Color = "none"
                Else
                    Color = CStr(x(3))
                End If

                If milestypesavarvalue < 4 Then
                    linkname = "none"
                Else
                    linkname = CStr(x(4))
                End If

                If milestypesavarvalue < 5 Then
                    symphase = "none"
                Else
                    symphase = CStr(x(5))
                End If

                ' thissymbolnickname is module-level state, so it is overwritten on every pass and
                ' keeps the last symbol's nickname after the loop.
                If milestypesavarvalue < 6 Then
                    thissymbolnickname = ""
                Else
                    thissymbolnickname = CStr(x(6))
                End If

                ' A tag with no second field has no match type, so it is skipped after the
                ' defaults above are set.
                If milestypesavarvalue < 1 Then
                    numberofsymbolspertask = numberofsymbolspertask + 2
                    Continue For
                End If

                milestypedavarstrings = LCase(CStr(x(1)))

                ' Baseline symbols are left to RefreshFoundTasksBaseline; here they only advance
                ' the offset.
                If Left(milestypedavarstrings, 4) = "base" Then
                    numberofsymbolspertask = numberofsymbolspertask + 2

                Else
                    ' When nickname tagging is on, only symbols whose nickname equals
                    ' currentrefreshnickname are redrawn, with case ignored. Otherwise every
                    ' non-baseline symbol is redrawn.
                    If iAresymbolstaggedwithNickname = 1 Then
                        If LCase(thissymbolnickname) = LCase(currentrefreshnickname) Then

                            RefreshSingleSymbolNUI(mlsmilestone, mlsToolboxsymnumber, x(0), x(1), flaggedtext, Color, linkname, symphase, task)

                        End If

                    Else

                        RefreshSingleSymbolNUI(mlsmilestone, mlsToolboxsymnumber, x(0), x(1), flaggedtext, Color, linkname, symphase, task)

                    End If


                    numberofsymbolspertask = numberofsymbolspertask + 2

                End If

            Next
        End If

EndOfSub:
		'THE OBJECT WORK IS DONE NOW FOR THE REFRESH - CLOSE DOWN
        Dim lines As Integer
        lines = objmilestones.getnumberoflines

    End Sub

    ''' <summary>
    ''' Mirrors Refreshfoundtasks but redraws only symbols whose match type starts with "base", with
    ''' no nickname filter. Every exit path reaches EndOfSub, so the task's columns are refreshed
    ''' even when no symbol was found.
    ''' </summary>
    Public Sub RefreshFoundTasksBaseline(ByVal textuniqueID As String, ByVal bsymbols As Boolean, ByVal bcolumns As Boolean, ByVal task As Object)
        Dim tempstring As String
        Dim milesymboltext As String
        Dim milestypedavarstrings As String
        Dim milestypesavarvalue As Integer
        Dim x As String()
        Dim y As String()
        Dim flaggedtext As String
        Dim linkname As String
        Dim Color As String
        Dim symphase As String


        Dim redrawneeded As Boolean
        Dim thisscore As String
        Dim mlsnumberofchanges As Integer
        Dim mlsmilestone As Integer
        Dim mlssymbol As Integer
        Dim arrayelement As Integer
        Dim lines As Integer


        ' Defaults are set before the loop; each pass then sets all four again from the tag.
        flaggedtext = "none"
        linkname = "none"
        Color = "none"
        symphase = "none"

        tempstring = ""
        Try
            tempstring = CStr(objmilestones.finduniqueidinsymbol(textuniqueID))
        Catch ex As Exception
            Logerrormessage("1 - UniqueID field exceeds 79 characters", "RefreshFoundTasksBaseline")
            GoTo EndOfSub
        End Try

        ' This outer Try catches failures inside the loop, such as a tag with no second field.
        ' Such a failure is logged as E1 and stops the rest of the pairs, but the column refresh
        ' after EndOfSub still runs.
        Try
            If Len(tempstring) < 3 Then GoTo EndOfSub
            Try
                y = Split(tempstring, "|")
                mlsnumberofchanges = SmartStringToInt(y(0), 0)
            Catch ex As Exception
                Logerrormessage("2", "RefreshFoundTasksBaseline")
                GoTo EndOfSub
            End Try

            If mlsnumberofchanges < 1 Then GoTo EndOfSub

            Dim numberofsymbolspertask As Integer
            Dim mlsSymbolnumber, mlsToolboxsymnumber As Integer

            numberofsymbolspertask = 0
            If bsymbols = True Then

                ' Reads pairs the same way Refreshfoundtasks does: milestone at offset+1, toolbox
                ' symbol at offset+2, and the offset grows by 2 on every path.
                For arrayelement = 1 To mlsnumberofchanges
                    mlsToolboxsymnumber = SmartStringToInt(Int(y(numberofsymbolspertask + 2)), 1)
                    mlsmilestone = SmartStringToInt(y(numberofsymbolspertask + 1), 1)

                    Try
                        milesymboltext = CStr(objmilestones.getsymbolproperty(mlsmilestone, mlsToolboxsymnumber, "Symboltag"))
                        x = Split(milesymboltext, ",")
                    Catch ex As Exception
                        Logerrormessage("3", "RefreshFoundTasksBaseline")
                        numberofsymbolspertask = numberofsymbolspertask + 2
                        Continue For
                    End Try


                    milestypesavarvalue = UBound(x)

                    If milestypesavarvalue < 2 Then
                        flaggedtext = "name"
                    Else
                        flaggedtext = CStr(x(2))

                    End If

                    If milestypesavarvalue < 3 Then
                        Color = "none"
                    Else
                        Color = CStr(x(3))
                    End If

                    If milestypesavarvalue < 4 Then
                        linkname = "none"
                    Else
                        linkname = CStr(x(4))
                    End If

                    If milestypesavarvalue < 5 Then
                        symphase = "none"
                    Else
                        symphase = CStr(x(5))
                    End If

                    If milestypesavarvalue < 6 Then
                        thissymbolnickname = ""
                    Else
                        thissymbolnickname = CStr(x(6))

                    End If

                    milestypedavarstrings = LCase(CStr(x(1)))
                    ' Non-baseline symbols are handled by Refreshfoundtasks, so here they only
                    ' advance the offset.
                    If Left(milestypedavarstrings, 4) <> "base" Then
                        numberofsymbolspertask = numberofsymbolspertask + 2
                    Else
                        RefreshSingleSymbolNUI(mlsmilestone, mlsToolboxsymnumber, x(0), x(1), flaggedtext, Color, linkname, symphase, task)
                        numberofsymbolspertask = numberofsymbolspertask + 2
                    End If
                Next
            End If
        Catch ex As Exception
            Logerrormessage("E1", "RefreshFoundTasksBaseline")
        End Try

EndOfSub:
        'THE OBJECT WORK IS DONE NOW FOR THE REFRESH - CLOSE DOWN
        lines = objmilestones.getnumberoflines
        ' Runs after both normal completion and every early exit, because all jumps lead to
        ' EndOfSub.
        RefreshcolumnsforSingleMicrosoftProjectTextUniqueID(task)

    End Sub


    ''' <summary>
    ''' Refreshes one symbol, given its milestone index and symbol index. Callers pass the symbol's
    ''' flagged text as SymbolTextfield, and only the match type and that text go on to
    ''' RefreshSymbol.
    ''' </summary>
    Public Sub RefreshSingleSymbolNUI(ByRef mlstask As Integer, ByRef mlssym As Integer, ByRef uniqueIDtext As String, ByRef matchtype As String, ByRef SymbolTextfield As String, ByRef SymbolTextfield2 As String, ByRef SymbolTextfield3 As String, ByVal ByRefsymbolnotefield As String, ByVal tsk As Object)

        Dim thisstring As String

        Dim mlstoolsym As Integer
        Dim symbolstring As String

        Dim flaggedtext As String
        Dim milestypedavarstrings As String
        Dim milesdate As String
        Dim Color As String
        Dim linkname As String
        Dim symphase As String
        Dim debugstop As Integer
        Dim notfinishedflag As Integer

        If mlstask = 193 Then debugstop = 1

        FNname = "RefreshSingleSymbolNUI"

        ' uniqueIDtext is ByRef, so the fixed-up text is written back into the caller's tag array
        ' element.
        uniqueIDtext = FixedUpText(uniqueIDtext)

        Try

            thisstring = Trim(CStr(objmilestones.getsymbolproperty(mlstask, mlssym, "Symboltag")))

            symbolstring = FixedUpText(thisstring)

            milesdate = CStr(objmilestones.getsymbolproperty(mlstask, mlssym, "Date"))
            mlstoolsym = SmartStringToInt(objmilestones.getsymbolproperty(mlstask, mlssym, "SymbolType"), 1)
            milestypedavarstrings = LCase(objmilestones.gettoolboxsymbolproperty(mlstoolsym, "usage"))

            ' Highlight is cleared before the usage check, so status symbols lose their highlight
            ' too even though they are not redrawn. A symbol already changed (flag 2) keeps it.
            If Getsymbolflag(mlstask, mlssym) <> 2 Then objmilestones.setsymbolproperty(mlstask, mlssym, "highlight", 0)

            ' Symbols whose toolbox usage is "status" end here and are not redrawn or flagged, but
            ' the status message is still posted.
            If milestypedavarstrings = "status" Then
                GoTo EndOfSub
            End If

            If Not MDateChk(tsk.Actualfinish) Then notfinishedflag = 1

            ' A flag of 0 is raised to 1 before the redraw, and any nonzero flag, such as 2, is
            ' kept.
            tempflagval = Getsymbolflag(mlstask, mlssym)
            If tempflagval = 0 Then
                Setsymbolflag(mlstask, mlssym, 1)

            End If

            ' Every failure in the steps above is logged as E1 and skips this call.
            RefreshSymbol(matchtype, SymbolTextfield, mlstask, mlssym, tsk)

        Catch ex As Exception
            Logerrormessage("E1", "RefreshSingleSymbolNUI")
            GoTo EndOfSub
        End Try
EndOfSub:
        ' Runs on success, on the status early exit and after an exception, so the user always
        ' sees which milestone is being processed.
        MilesSetStatusMessage("Updating symbols on task:" & CStr(mlstask))
        Return

    End Sub

    ''' <summary>
    ''' Forwards the text to objmilestones, which shows it.
    ''' </summary>
    Public Sub MilesSetStatusMessage(ByVal messagetoshow As String)
        objmilestones.setstatusmessage(messagetoshow)

        Return
    End Sub

    ''' <summary>
    ''' Rewrites the table cells and percent complete linked to one task. The task is found by the
    ''' field named in the projectrefreshvariable registry setting, which defaults to "uniqueid". It
    ''' returns at once unless RefreshAllColumns or RefreshPC is 1.
    ''' </summary>
    Public Sub RefreshcolumnsforSingleMicrosoftProjectTextUniqueID(ByVal tsk As Object)

        FNname = "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID"
        If RefreshAllColumns <> 1 And RefreshPC <> 1 Then Exit Sub

        Dim thisscore As String
        Dim thisstring As String
        Dim columncelltag As String
        Dim celltag As String

        Dim thismilesdate As String
        Dim thispercent As String
        Dim Color As String
        Dim linkname As String
        Dim symphase As String
        Dim uniqueIDtext As String = ""


        Dim displaystring As String

        Dim tagvalue As String

        Dim arraytagvalue As String()
        Dim mlscolumn As Integer
        Dim mlsnumberofchanges As Integer
        Dim mlsmilestone As Integer
        Dim mlssymbol As Integer
        Dim arrayelement As Integer
        Dim columntype As String
        Dim tempstring As String
        Dim celltagarray As String()
        Dim chunkssize As Integer
        Dim tempstringcolumntyoe As String
        Dim temamuattag As String

        Try
            ' The setting is stored in module-level projectrefreshvariable, so other routines see
            ' the value read here.
            projectrefreshvariable = FixedUpText(Getregistrysetting("projectrefreshvariable", "uniqueid"))
        Catch ex As Exception
            Logerrormessage("E1", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID")
        End Try

        Try
            ' If reading the task field fails, uniqueIDtext keeps its initial value and the lookup
            ' below runs with it.
            uniqueIDtext = ColumnValue(tsk, projectrefreshvariable)
        Catch ex As Exception
            Logerrormessage("E2", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID UniqueID: " & uniqueIDtext)
        End Try


        tempstring = ""
        Try
            ' Returns a list in the same layout as the symbol lookup: a count, then (milestone,
            ' column) pairs.
            tempstring = CStr(objmilestones.FindUniqueIDInCell(uniqueIDtext))

        Catch ex As Exception
            Logerrormessage("E3", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID")
        End Try

        arraytagvalue = Split(tempstring, "|")

        Try
            mlsnumberofchanges = SmartStringToInt(arraytagvalue(0), 0)
        Catch ex As Exception
            Logerrormessage("E4", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID nchanges: " & mlsnumberofchanges)
        End Try

        If mlsnumberofchanges < 1 Then Exit Sub
        Dim symbolpair As Integer
        symbolpair = 0

        ' Example: "1|4|1" gives one pass with milestone 4 and column 1. Every path jumps to
        ' EndOfFor, so symbolpair always grows by 2 and the pairs stay aligned.
        For arrayelement = 1 To mlsnumberofchanges
            Try
                mlscolumn = SmartStringToInt(Int(arraytagvalue(symbolpair + 2)), 1)
                mlsmilestone = SmartStringToInt(arraytagvalue(symbolpair + 1), 1)
            Catch
                Logerrormessage("E5", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID nchanges: " & mlsnumberofchanges)
                GoTo EndOfFor
            End Try

            celltag = ""
            If RefreshAllColumns = 1 Or RefreshPC = 1 Then


                Try    'get the cell tag of the column to get the data from
                    celltag = CStr(objmilestones.GetCellTag(mlsmilestone, mlscolumn))
                    ' Spaces are removed so that a tag such as "a, Nick" compares equal to the
                    ' nickname "nick".
                    celltag = Replace(celltag, " ", "")
                Catch
                    Logerrormessage("E5", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID celltag: " & celltag)
                    GoTo EndOfFor
                End Try

                celltagarray = Split(celltag, ",")
                Try
                    chunkssize = UBound(celltagarray)
                    ' Only tags with at least two fields are filtered. A second field that differs
                    ' from currentrefreshnickname skips the cell and also skips its
                    ' percent-complete refresh.
                    If chunkssize > 0 Then
                        tempstringcolumntyoe = LCase(celltagarray(1))
                        If tempstringcolumntyoe <> LCase(currentrefreshnickname) Then
                            GoTo EndOfFor
                        End If
                    End If

                    temamuattag = CStr(objmilestones.getcolumnproperty(mlscolumn, "columntag"))

                Catch ex As Exception
                    Logerrormessage("E6", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID celltag: " & celltag)
                    GoTo EndOfFor
                End Try

                Try
                    ' A column with an empty column tag has nothing to evaluate, so its cell is
                    ' left unchanged.
                    If Len(temamuattag) > 0 Then
                        displaystring = Taggedvalue(temamuattag, tsk)

                        ' Percent-complete-only refreshes pass the nickname check above but leave
                        ' the cell as it is.
                        If RefreshAllColumns = 1 Then
                            objmilestones.putcell(mlsmilestone, mlscolumn, displaystring)
                        End If
                    End If
                Catch ex As Exception
                    Logerrormessage("E7", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID celltag: " & celltag)
                    GoTo EndOfFor
                End Try

            End If
            If RefreshPC = 1 Then
                ' Only column 1 triggers the percent-complete refresh for that milestone.
                If mlscolumn = 1 Then Refreshpercentcomplete(tsk, mlsmilestone)

            End If
            GoTo EndOfFor

EndOfFor:
            ' The single place where the pair offset advances, reached from both the error paths
            ' and the normal path.
            symbolpair = symbolpair + 2
        Next arrayelement

    End Sub

End Module
