' Refreshes one milestone symbol from its task. It parses the symbol's comma-separated tag and
' looks up the task date named by the match type. Any changed date, hour or minute is written back
' to the symbol through objmilestones. It can then regenerate the symbol's text and note, rebuild
' and store the tag, refresh percent complete and append lines to the refresh report. Along the
' way it sets module-level fields from the tag and updates shared counters and report state. Each
' step sits in its own Try that logs a short code and carries on, and every early exit jumps to
' nextstep0, so the dependency-mode step always runs last.
Imports System.IO
Imports Microsoft.VisualBasic

Partial Module MPCmilesrefreshmain


    ''' <summary>
    ''' All parameters are ByRef. matchtype is changed in place: it goes through FixedUpText, is
    ''' lowercased and trimmed, and is cut to its first line, so the caller gets the cleaned value
    ''' back.
    ''' </summary>
    Public Sub RefreshSymbol(ByRef matchtype As String, ByRef SymbolTextmatch As String, ByRef mlstask As Integer, ByRef nsym As Integer, ByRef tsk As Object)
        'get new date if necessary
        Dim symbolchanged As Boolean
        Dim isstart2 As Boolean
        Dim symboltagincomplete As Boolean
        Dim newdate As String
        Dim thisSymboltag As String
        Dim newhour As String
        Dim newminute As String
        Dim tempstr1 As String
        Dim tempstr2 As String
        Dim tempstr3 As String
        Dim tempstr4 As String
        Dim updatetext As String
        Dim displaystring As String
        Dim constraintdate As String = "na"
        Dim asdata() As String
        Dim astrresult() As String
        Dim newobjectstring1 As String
        Dim newobjectstring2 As String
        Dim newobjectstring3 As String
        Dim newobjectstring4 As String
        Dim newobjectstring5 As String
        Dim newobjectstring6 As String
        Dim errstring As String
        displaystring = " "
        newhour = ""
        newminute = ""

        Try
            matchtype = FixedUpText(matchtype)
            isstart2 = False
            FNname = "RefreshSymbol"
            refreshoutputstring = ""
            ' "notset" is a sentinel. It survives only if no task date is parsed, and in that case
            ' the whole date, time, text and report block below is skipped.
            newhour = "notset"
            symbolchanged = False
            bthisSymbolTextChanged = False
            symboltagincomplete = False
            ' A symbol whose flag is already 2 goes straight to nextstep0. This routine sets flag
            ' 2 whenever it changes a date, hour or minute, so such a symbol is not reprocessed
            ' while the flag stays 2.
            tempflagval = Getsymbolflag(mlstask, nsym)
            If tempflagval = 2 Then
                GoTo nextstep0
            End If
            ' The highlight is cleared before refreshing. It is set back to 1 only when something
            ' actually changes.
            objmilestones.setsymbolproperty(mlstask, nsym, "highlight", 0)
        Catch ex0 As Exception
            errstring = "E0"
            Logerrormessage(errstring, "RefreshSymbol")
        End Try

        Try
            ' The tag is lowercased, which is why the nickname comparison below lowercases
            ' currentrefreshnickname. A tag shorter than three characters counts as absent.
            thisSymboltag = LCase(objmilestones.getsymbolproperty(mlstask, nsym, "SymbolTag"))
            If Len(thisSymboltag) < 3 Then
                GoTo nextstep0
            End If
        Catch ex1 As Exception
            errstring = "E1"
            Logerrormessage(errstring, "RefreshSymbol")
            GoTo nextstep0
        End Try


        matchtype = LCase(matchtype)
        matchtype = Trim(matchtype)
        thissymbolnickname = ""
        tempstr1 = "none"
        tempstr2 = "none"
        tempstr3 = "none"
        tempstr4 = "none"
        '=====================================================
        astrresult = Split(thisSymboltag, ",")
        Try
            ' A tag with fewer than two fields is marked incomplete. Every text and note mode
            ' then skips the tag rewrite.
            If UBound(astrresult) < 1 Then
                symboltagincomplete = True
            Else
                symboltagincomplete = False
                If UBound(astrresult) > 0 Then
                    currentuniqueid = astrresult(0)
                    currentrefreshdatetype = astrresult(1)
                    ' This is a substring test, so any date type containing "start" marks the
                    ' symbol as a start symbol for the percent-complete refresh.
                    If InStr(currentrefreshdatetype, "start") > 0 Then
                        isstart2 = True
                    Else
                        isstart2 = False
                    End If
                    If UBound(astrresult) > 1 Then
                        tempstr1 = astrresult(2)
                        currentsymtxt1 = tempstr1
                        If UBound(astrresult) > 2 Then
                            tempstr2 = astrresult(3)
                            currentsymtxt2 = tempstr2
                            If UBound(astrresult) > 3 Then
                                tempstr3 = astrresult(4)
                                currentsymtxt3 = tempstr3
                                If UBound(astrresult) > 4 Then
                                    tempstr4 = astrresult(5)
                                    currentsymnote = tempstr4
                                    If UBound(astrresult) > 5 Then
                                        thissymbolnickname = astrresult(6)

                                        ' In nickname mode, a symbol tagged for a different
                                        ' nickname is left untouched.
                                        If iAresymbolstaggedwithNickname = 1 And thissymbolnickname <> LCase(currentrefreshnickname) Then
                                            GoTo nextstep0
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex1 As Exception
            errstring = "E1.1"
            Logerrormessage(errstring, "RefreshSymbol")
        End Try
        '=====================================================

        newdate = "na"
        ' In nickname mode, a tag without a seventh field is skipped as well. This covers
        ' incomplete tags, for which the nickname check above never ran.
        If iAresymbolstaggedwithNickname = 1 And UBound(astrresult) < 6 Then
            GoTo nextstep0
        End If
        Try
            ' The length check applies to the whole matchtype string before it is cut to its first
            ' line.
            asdata = Split(matchtype, vbCr)
            If Len(matchtype) < 2 Then GoTo nextstep0
            matchtype = asdata(0)
            matchtype = LCase(matchtype)
            matchtype = Trim(matchtype)
            constraintvar = FixedUpText(constraintvar)
            ' When constraintvar is empty, the constraint lookup is skipped and constraintdate
            ' stays "na", so no constraint is written later.
            If constraintvar = "" Or constraintvar Is Nothing Then
                GoTo nextstep1
            End If

            If constraintvar = "(none)" Or constraintvar = "none" Then
                constraintdate = "na"
            Else
                ' constraintvar names a task column, and its value becomes the candidate
                ' constraint date.
                constraintdate = ColumnValue(tsk, constraintvar)
            End If
        Catch ex2 As Exception
            errstring = "E1.2"
            Logerrormessage(errstring, "RefreshSymbol")
        End Try

nextstep1:
        Try
            ' A result of "na", Nothing or a string that is not a date ends the refresh at
            ' nextstep0.
            newdate = CType(Symboldatefield(matchtype), String)
            If LCase(newdate) = "na" Then
                GoTo nextstep0
            End If
            If newdate = Nothing Then
                GoTo nextstep0
            End If
            If Not SmarterIsDate(newdate) Then GoTo nextstep0

            ' Hour and Minute are stored unpadded, so 9:05 gives "9" and "5". They are padded to
            ' "09" and "05" further down.
            newhour = Hour(CType(newdate, Date))
            newminute = Minute(CType(newdate, Date))
            newdate = FormatTheDateStringShort(CDate(newdate))
        Catch ex3 As Exception
            errstring = "E2"
            Logerrormessage(errstring, "RefreshSymbol")
        End Try
        Try
            If LCase(constraintdate) <> "na" Then
                ' The constraint is applied only when constraintdatedate names this match type or
                ' is "alldatefields".
                If constraintdatedate = matchtype Or constraintdatedate = "alldatefields" Then
                    objmilestones.setsymbolproperty(mlstask, nsym, "Constraint", constraintdate, ConstraintType)
                End If
            End If
        Catch ex3 As Exception
            errstring = "E3"
            Logerrormessage(errstring, "RefreshSymbol")
        End Try
        newobjectstring3 = "0"
        newobjectstring1 = "0"
        newobjectstring2 = ""
        If newhour <> "notset" Then
            Try
                newobjectstring5 = objmilestones.getsymbolproperty(mlstask, nsym, "symbolhour", "08")
                newobjectstring1 = CType(newobjectstring5, String)
                newobjectstring6 = objmilestones.getsymbolproperty(mlstask, nsym, "symbolminute", "00")
                newobjectstring3 = CType(newobjectstring6, String)
                newobjectstring4 = objmilestones.getsymbolproperty(mlstask, nsym, "date")
                newobjectstring2 = CType(newobjectstring4, String)
                ' The stored hour and minute are padded to two digits so that string comparison
                ' with newhour and newminute works. For example, a stored "8" becomes "08" and
                ' compares equal to a new "08".
                If Len(newobjectstring1) < 2 Then
                    newobjectstring1 = "0" & newobjectstring1
                End If
                If Len(newobjectstring3) < 2 Then
                    newobjectstring3 = "0" & newobjectstring3
                End If
                ' An "NA" hour or minute falls back to the symbol's current value, so no change is
                ' recorded for it.
                If newhour = "NA" Then
                    newhour = newobjectstring1
                End If
                If newminute = "NA" Then
                    newminute = newobjectstring3
                End If
                If Len(newhour) < 2 Then
                    newhour = "0" & newhour
                End If
                If Len(newminute) < 2 Then
                    newminute = "0" & newminute
                End If

                ' Both the new and the stored date go through the same formatter, so the
                ' comparison below is made on strings in the same format.
                newdate = FormatTheDateStringShort(CDate(newdate))
                newobjectstring2 = FormatTheDateStringShort(CDate(newobjectstring2))
            Catch ex10 As Exception
                errstring = "E4"
                Logerrormessage(errstring, "RefreshSymbol")
            End Try

            Try
                ' When IgnoreTimes is 1, the report line shows only dates, and the hour and minute
                ' updates are skipped below.
                If IgnoreTimes = 1 Then
                    displaystring = " Old date: " & newobjectstring2 & " New date: " & newdate
                Else
                    displaystring = " Old date: " & newobjectstring2 & " " & newobjectstring1 & ":" & newobjectstring3 & " New date: " & newdate & " " & newhour & ":" & newminute
                End If
                ' A date change writes the new date, sets flag 2 and marks the symbol as changed
                ' for reporting.
                If newdate <> newobjectstring2 Then
                    objmilestones.setsymbolproperty(mlstask, nsym, "Date", newdate)
                    Setsymbolflag(mlstask, nsym, 2)

                    symbolchanged = True
                End If
            Catch ex10 As Exception
                errstring = "E5"
                Logerrormessage(errstring, "RefreshSymbol")
            End Try

            Try
                If IgnoreTimes = 1 Then GoTo nextstep3
                If newhour <> newobjectstring1 Then
                    objmilestones.setsymbolproperty(mlstask, nsym, "SymbolHour", newhour)
                    Setsymbolflag(mlstask, nsym, 2)
                    symbolchanged = True

                End If
            Catch ex12 As Exception
                errstring = "E6"
                Logerrormessage(errstring, "RefreshSymbol")
            End Try

            ' Unlike the other steps, the minute update is not wrapped in a Try, so an exception
            ' here leaves RefreshSymbol.
            If newminute = newobjectstring3 Then GoTo nextstep3
            objmilestones.setsymbolproperty(mlstask, nsym, "SymbolMinute", newminute)
            Setsymbolflag(mlstask, nsym, 2)
            symbolchanged = True

nextstep3:

            errstring = "refreshSymbolTexttype"
            ' The text mode is read from the registry on every call. refreshsymbolnotetype is not
            ' read here and keeps whatever value it already has.
            refreshSymbolTexttype = Getregistrysettinginteger(errstring, "0")

            Try
                Select Case refreshSymbolTexttype
                    Case 0
                        currentsymtxt1 = tempstr1
                        currentsymtxt2 = tempstr2
                        currentsymtxt3 = tempstr3
                    Case 1
                        ' Jumping to nextstep4 on an incomplete tag also skips the note handling
                        ' and the tag rewrite.
                        If symboltagincomplete Then GoTo nextstep4
                        ' After this call, the current text fields are copied from tempstr1 to
                        ' tempstr3.
                        RefreshOneSymbolText(matchtype, SymbolTextmatch, mlstask, nsym, tempstr1, tempstr2, tempstr3, tempstr4, tsk)
                        currentsymtxt1 = tempstr1
                        currentsymtxt2 = tempstr2
                        currentsymtxt3 = tempstr3
                    Case 2

                        RefreshOneSymbolTextUsingFields(matchtype, SymbolTextmatch, mlstask, nsym, tsk)
                End Select
                ' The tag's note is the default. Case 1 copies tempstr4 again after
                ' RefreshOneSymbolNote.
                currentsymnote = tempstr4
                Select Case refreshsymbolnotetype
                    Case 0
                        currentsymnote = tempstr4
                    Case 1
                        If symboltagincomplete Then GoTo nextstep4
                        RefreshOneSymbolNote(mlstask, nsym, tempstr4, tsk)
                        currentsymnote = tempstr4
                    Case 2

                        RefreshOneSymbolNoteUsingFields(matchtype, mlstask, nsym, tsk)
                        '====================================================================
                End Select
            Catch ex4 As Exception
                errstring = "E6.1"
                Logerrormessage(errstring, "RefreshSymbol")
            End Try

            ' This is set before GetSymbolTagString rebuilds the tag.
            nicknamestringfortag = thissymbolnickname

            If symboltagincomplete Then GoTo nextstep4
            ' The tag is rebuilt from the current unique ID, date type, texts and note, which the
            ' cases above set, and then stored back on the symbol.
            thisSymboltag = GetSymbolTagString(currentuniqueid, currentrefreshdatetype, currentsymtxt1, currentsymtxt2, currentsymtxt3, currentsymnote)

            Try

                objmilestones.setsymbolproperty(mlstask, nsym, "symboltag", thisSymboltag)
            Catch ex4 As Exception
                errstring = "E6.2"
                Logerrormessage(errstring, "RefreshSymbol")
            End Try
nextstep4:

            Try
                ' Percent complete is refreshed only when both RefreshPC and
                ' SetIndividualPercentComplete are 1. It runs whether or not a date changed.
                If RefreshPC = 1 And SetIndividualPercentComplete = 1 Then
                    RefreshindividualsymbolSmartly(mlstask, nsym, isstart2, currentuniqueid)
                End If
            Catch ex5 As Exception
                errstring = "E7"
                Logerrormessage(errstring, "RefreshSymbol")
            End Try
            Try
                ' Each changed symbol adds to dateschanged, gets its highlight restored and writes
                ' a blank record followed by its report line.
                If symbolchanged = True Then

                    dateschanged = dateschanged + 1
                    objmilestones.setsymbolproperty(mlstask, nsym, "Highlight", 1)
                    errstring = " "
                    WriteOutRefreshRecord(errstring)
                    updatetext = ""
                    If symbolchanged = True Then
                        ' Report lines are grouped by project unique ID. A separator and a header
                        ' naming the ID and the task are written only when the ID differs from the
                        ' one last reported.
                        If refreshreportlastUniqueID = refreshreportProjectID Then
                            updatetext = "Row:" & Str(mlstask) & " symbol:" & Str(nsym) & "    " & GetFullUpperCaseText(matchtype, matchtype) & " Date change"
                        Else
                            errstring = "____________________________________"
                            WriteOutRefreshRecord(errstring)
                            errstring = "For Microsoft Project UniqueID: " & refreshreportProjectID & " (" & tsk.name & ")"
                            WriteOutRefreshRecord(errstring)
                            updatetext = "Row:" & Str(mlstask) & " symbol:" & Str(nsym) & "    " & GetFullUpperCaseText(matchtype, matchtype) & " Date change"

                        End If
                        errstring = updatetext & " " & displaystring
                        WriteOutRefreshRecord(errstring)
                    End If
                    ' The last reported ID is remembered so the next changed symbol under the same
                    ' ID skips the header.
                    refreshreportlastUniqueID = refreshreportProjectID
                End If
            Catch ex6 As Exception
                errstring = "E8"
                Logerrormessage(errstring, "RefreshSymbol")
            End Try
        End If
nextstep0:
        Try
            ' Every path, including all the early GoTo exits, reaches this point. Dependency mode
            ' is turned on here when RefreshDependentSymbols is 1.
            If RefreshDependentSymbols = 1 Then
                objmilestones.SetAutomationDependencyMode("on")
                objmilestones.SetMiscProperty("DependencyMode", 1)
            End If
        Catch ex100 As Exception
            errstring = "E8.1"
            Logerrormessage(errstring, "RefreshSymbol")
        End Try

    End Sub
End Module
