' Fills the milestones grid with per-task column values and loads chart settings into the module's
' shared globals. PutOutColumnValues walks the grid's tagged columns for one task and writes what
' ColumnValue returns for each tag; Taggedvalue exposes the same per-tag lookup.
' GetRegistrySettings loads the refresh key, graph and symbol-text settings from stored values
' with defaults. For custom templates only, GetScheduleTags overwrites many of the same globals
' from the grid's comma-separated schedule tag, read position by position. SetFixOutlineLevel
' clamps and writes one row's outline level. Both loaders write the symbol text line fields, so
' whichever runs last decides them.
Partial Module MPCcyvovexmain
    ''' <summary>
    ''' Compared with "msproject" in GetRegistrySettings to decide whether the MS Project file name
    ''' is loaded.
    ''' </summary>
    Public invokedfrom As String
    ''' <summary>
    ''' Set from position 6 of the schedule tag in GetScheduleTags, and only when the tag list
    ''' reaches past position 5.
    ''' </summary>
    Public iOptionalSymbology As Integer
    ''' <summary>
    ''' Set from position 43 of the schedule tag in GetScheduleTags, with 1 passed as the
    ''' SmartStringToInt fallback.
    ''' </summary>
    Public StoplightColumnnumber As Integer


    ''' <summary>
    ''' Writes one task's values into row taskno, looking at grid columns 1 to 20 only; columns
    ''' beyond 20 are never filled.
    ''' </summary>
    Public Sub PutOutColumnValues(ByRef taskin As Object, ByRef taskno As Integer)
        errortext = "Start"
        errortext = "taskno: " & Str(taskno)
        Dim columcoudeoutput As String
        Dim counter As Integer
        Dim m As Integer = 0

        FNname = "PutOutColumnValues"
        Call Logthis("1", "PutOutColumnValues")
        With objmilestones
            For counter = 1 To 20
                ' The Try sits inside the loop, so a failing column is skipped silently and the
                ' remaining columns are still written.
                Try
                    coltype = .getcolumnproperty(counter, "ColumnTag")
                    ' Columns with an empty tag are left untouched.
                    If coltype > "" Then
                        errortext = "column 1, taskno: " & Str(currentrow) & " columnleft1: " & columnleft(1)
                        columcoudeoutput = ColumnValue(taskin, coltype)
                        ' "leave" and "special" tags still go through ColumnValue but their cells
                        ' are not written; special indicator columns are handled separately below.
                        If coltype <> "leave" And coltype <> "special" Then .putcell(taskno, counter, columcoudeoutput)
                        m = m + 1
                    End If
                Catch ex As Exception
                End Try
            Next
        End With


        ' Resource charts get no special indicator columns.
        If majortypestring <> "resource" Then Call PutOutSpecialIndicatorColumns(taskin, taskno)


        errortext = "finish"

    End Sub


    ''' <summary>
    ''' Each setting is read with a default; an exception aborts the rest and logs E1, so later
    ''' globals keep whatever value they held before.
    ''' </summary>
    Public Sub GetRegistrySettings()
        ' REFRESH follow

        Dim temp As String
        Dim defaultvalue As String
        FNname = "GetRegistrySettings"
        Call Logthis("1", "GetRegistrySettings")
        Try
            errortext = "Start"
            temp = "projectrefreshvariable"
            defaultvalue = "uniqueid"
            ' The refresh key defaults to "uniqueid" and is passed straight on to
            ' Setcommonuniqueid.
            projectrefreshvariable = Getregistrysetting(temp, defaultvalue)
            Setcommonuniqueid(projectrefreshvariable)

            ' The stored MS Project file name is loaded only when invokedfrom is "msproject";
            ' otherwise MSProjectFileName is left as it was.
            If invokedfrom = "msproject" Then
                temp = "MSProjectFilename2"
                defaultvalue = " "
                MSProjectFileName = Getregistrysetting(temp, defaultvalue)

            End If
            temp = "graphcum1"
            defaultvalue = "0"
            ' Numeric settings go through SmartStringToInt with 0 as the second argument, matching
            ' their stored default of "0".
            graphcum1 = SmartStringToInt(Getregistrysetting(temp, defaultvalue), 0)
            temp = "graphcum2"
            defaultvalue = "0"
            graphcum2 = SmartStringToInt(Getregistrysetting(temp, defaultvalue), 0)
            temp = "StartSymbolTextLine1"
            defaultvalue = "name"
            StartSymbolTextLine1Field = Getregistrysetting(temp, defaultvalue)
            temp = "StartSymbolTextLine2"
            defaultvalue = "none"
            StartSymbolTextLine2Field = Getregistrysetting(temp, defaultvalue)
            temp = "StartSymbolTextLine3"
            defaultvalue = "none"
            StartSymbolTextLine3Field = Getregistrysetting(temp, defaultvalue)
            temp = "FinishSymbolTextLine1"
            defaultvalue = "name"
            FinishSymbolTextLine1Field = Getregistrysetting(temp, defaultvalue)
            temp = "FinishSymbolTextLine2"
            defaultvalue = "none"
            FinishSymbolTextLine2Field = Getregistrysetting(temp, defaultvalue)
            temp = "FinishSymbolTextLine3"
            defaultvalue = "none"
            FinishSymbolTextLine3Field = Getregistrysetting(temp, defaultvalue)


        Catch ex As Exception
            temp = "E1"
            Logerrormessage(temp, "GetRegistrySettings")
        End Try
        errortext = "finish"
    End Sub
    ''' <summary>
    ''' Sets the outline level of currentrow, clamped to the range 1 to 20; rows past the grid's
    ''' last line are ignored.
    ''' </summary>
    Public Sub SetFixOutlineLevel(ByRef currentrow As Integer, ByVal level As Short)

        FNname = "SetFixOutlineLevel"
        Call Logthis("1", "SetFixOutlineLevel")



        With objmilestones
            Try
                errortext = "Start"
                If level < LowestOutlineLevel Then LowestOutlineLevel = level

                ' The line count comes back as text and is converted, with 10 passed as the
                ' SmartStringToInt fallback.
                Dim lastline As Integer = SmartStringToInt(.getnumberoflines, 10)
                ' LowestOutlineLevel comes from the outline-level combo box text, so only a combo
                ' value of 0 triggers the shift below.
                LowestOutlineLevel = SmartStringToInt(FormMainWindow.CBOutlineLevel.Text, 20)
                If currentrow <= lastline Then

                    ' With the combo at 0, every level moves up by one, so a level of 0 becomes 1
                    ' instead of being clamped.
                    If LowestOutlineLevel = 0 Then level = CShort(level) + 1


                    ' Clamping example: -3 becomes 1 and 25 becomes 20, while 7 passes through
                    ' unchanged.
                    If level < 1 Then level = 1
                    If level > 20 Then level = 20
                    .setoutlinelevel(currentrow, level)

                    errortext = "finish"
                End If
            Catch ex As Exception
                Logerrormessage("E1", "SetFixOutlineLevel")
            End Try

            errortext = "finish"
        End With
    End Sub



    ''' <summary>
    ''' Same lookup as ColumnValue with the two arguments in the other order.
    ''' </summary>
    Public Function Taggedvalue(ByRef ValueX As String, ByRef taskin As Object) As String
        FNname = "taggedvalue"
        Call Logthis("1", "taggedvalue")
        Taggedvalue = ColumnValue(taskin, ValueX)

    End Function
    ''' <summary>
    ''' Reads the template's settings from a comma-separated schedule tag in which each field has a
    ''' fixed position, so inserting or removing a field shifts every field after it.
    ''' </summary>
    Public Sub GetScheduleTags()
        ' Custom templates are the only case read here; other modes keep the registry-loaded
        ' values.
        If WhichMain <> "customtemplate" Then Exit Sub
        FNname = "GetScheduleTags"
        Call Logthis("1", "GetScheduleTags")
        Dim temp As String

        Try
            With objmilestones
                temp = .getexpandedscheduletag
            End With
            ' Element 0 of the split is never read; parsing starts at index 1.
            Dim templateproperties() = Split(temp, ",")
            ' numbertags and lasttag both hold the highest index, so the two bound checks used
            ' below are equivalent.
            Dim numbertags As Integer = UBound(templateproperties)
            Dim lasttag As Integer = UBound(templateproperties)
            ' A tag with no comma gives only index 0, so nothing is changed.
            If lasttag = 0 Then Exit Sub
            Dim tagnumber As Integer
            Dim costn As Integer
            ' Positions 1 to 5 are read without bound checks; a shorter list raises an exception
            ' that is caught and logged as E1, leaving later fields unread.
            tagnumber = 1
            StartSymbolTextLine1Field = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            FinishSymbolTextLine1Field = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            majortypestring = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            ptemplatename = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            ' CShort throws on non-numeric text, which also ends parsing through the Catch.
            chartcreationversion = CShort(templateproperties(tagnumber))
            ' Positions 6, 7 and 8 are read only while more entries follow; each exit below leaves
            ' all later globals at their prior values.
            If numbertags > tagnumber Then
                tagnumber = tagnumber + 1
                iOptionalSymbology = SmartStringToInt(templateproperties(tagnumber), 0)

            End If


            If numbertags > tagnumber Then
                tagnumber = tagnumber + 1
                If tagnumber > lasttag Then Exit Sub
                StartSymbolNoteField = templateproperties(tagnumber)
            End If

            If numbertags > tagnumber Then
                tagnumber = tagnumber + 1
                If tagnumber > lasttag Then Exit Sub
                FinishSymbolNoteField = templateproperties(tagnumber)
            End If


            ' Ten text and field pairs; with all optional fields present they take positions 9 to
            ' 28.
            For costn = 1 To 10
                tagnumber = tagnumber + 1
                If tagnumber > lasttag Then Exit Sub
                If numbertags < tagnumber Then Exit Sub
                ganttoptionalSymbolText(costn) = templateproperties(tagnumber)
                tagnumber = tagnumber + 1
                If tagnumber > lasttag Then Exit Sub
                If numbertags < tagnumber Then Exit Sub
                ganttoptionalsymbolsField(costn) = templateproperties(tagnumber)
            Next


            ' Five bar flags at positions 29 to 33, then six cost types at 34 to 39.
            For costn = 1 To 5

                tagnumber = tagnumber + 1
                If tagnumber > lasttag Then Exit Sub
                If numbertags < tagnumber Then Exit Sub
                GanttShowOptionalBar(costn) = SmartStringToInt(templateproperties(tagnumber), 0)
            Next

            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            costtype(1) = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            costtype(2) = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            costtype(3) = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If tagnumber > lasttag Then Exit Sub
            If numbertags < tagnumber Then Exit Sub
            costtype(4) = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            costtype(5) = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            costtype(6) = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            ganttstoplight1 = templateproperties(tagnumber)

            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            ganttstoplight2 = templateproperties(tagnumber)


            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            Stoplighttype = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            StoplightColumnnumber = SmartStringToInt(templateproperties(tagnumber), 1)

            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            iShowBaseline = SmartStringToInt(templateproperties(tagnumber), 1)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            ganttshowdependencies = SmartStringToInt(templateproperties(tagnumber), 1)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            ' Unlike its neighbours, this value goes through CInt, so a non-numeric entry throws
            ' and stops parsing.
            icriticaltasksRed = SmarterC1INT(CInt(templateproperties(tagnumber)))

            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            isDateSensitive = SmartStringToInt(templateproperties(tagnumber), 1)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            ganttshowcurrentdateline = SmartStringToInt(templateproperties(tagnumber), 1)

            ' Positions 48 and 49 both feed ganttshowcurrentdateline, so the later value wins
            ' while both positions are still consumed.
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            ganttshowcurrentdateline = SmartStringToInt(templateproperties(tagnumber), 1)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            shadetaskrowpercent = SmartStringToInt(templateproperties(tagnumber), 0)
            ' From here the pattern flips to read-then-advance, so tagnumber already points at the
            ' next unread entry when each loop starts.
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            ' Fifteen color, code and title triples fill positions 51 to 95, for example color 1
            ' at 51, code 1 at 52 and title 1 at 53.
            For col As Integer = 1 To 15
                codedcolor(col) = SmartStringToInt((templateproperties(tagnumber)), 0)
                tagnumber = tagnumber + 1
                If numbertags < tagnumber Then Exit Sub
                codedcode(col) = templateproperties(tagnumber)
                tagnumber = tagnumber + 1
                If numbertags < tagnumber Then Exit Sub
                codedtitle(col) = templateproperties(tagnumber)
                tagnumber = tagnumber + 1
                If numbertags < tagnumber Then Exit Sub
            Next
            ' Symbology entries take positions 96 to 110, leaving tagnumber at 111 for the status
            ' field read next.
            For col As Integer = 1 To 15
                codedsymbology(col) = templateproperties(tagnumber)
                tagnumber = tagnumber + 1
                If numbertags < tagnumber Then Exit Sub
            Next


            ganttoptionalsymbolsdatestatusfield = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            ganttoptionalsymbolsnumericstatusfield = templateproperties(tagnumber)

            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            codedsymbolsandbarsStatusField = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            codedsymbolsandbarsRowNumber = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            codedsymbolsandbarsSymbology = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            codedsymbolsandbarsToolbox = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            setpercentcompleteforindividualbars = SmartStringToInt(templateproperties(tagnumber), 0)

            ' tagnumber did not move since the last check, so this test cannot exit.
            If numbertags < tagnumber Then Exit Sub

            ' Color settings are saved only when the list reaches position 117; a shorter list
            ' exits before this call.
            Call Savecolorsettingstoregistry()

            ' The stoplight column flag is only ever set to 1 here and is never cleared.
            If Stoplighttype <> "none" Then
                ganttaddstoplightcolumn = 1
            End If

            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            StartSymbolTextLine2Field = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            StartSymbolTextLine3Field = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            FinishSymbolTextLine2Field = templateproperties(tagnumber)
            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            FinishSymbolTextLine3Field = templateproperties(tagnumber)

            tagnumber = tagnumber + 1
            If numbertags < tagnumber Then Exit Sub
            iShowNotesOnSchedule = SmartStringToInt(templateproperties(tagnumber), 0)
            If numbertags < tagnumber Then Exit Sub
            ' Seven groups of nine entries each fill positions 123 to 185 in the order shape, date
            ' field, three text lines, note, bar type, level and percent complete.
            For costn = 1 To 7
                tagnumber = tagnumber + 1
                If numbertags < tagnumber Then Exit Sub
                CCSymShape(costn) = SmartStringToInt(templateproperties(tagnumber), 1)
                tagnumber = tagnumber + 1
                If numbertags < tagnumber Then Exit Sub
                CCDateField(costn) = templateproperties(tagnumber)
                tagnumber = tagnumber + 1
                If numbertags < tagnumber Then Exit Sub
                CCSymText1(costn) = templateproperties(tagnumber)
                tagnumber = tagnumber + 1
                If numbertags < tagnumber Then Exit Sub
                CCSymText2(costn) = templateproperties(tagnumber)
                tagnumber = tagnumber + 1
                If numbertags < tagnumber Then Exit Sub
                CCSymText3(costn) = templateproperties(tagnumber)
                tagnumber = tagnumber + 1
                If numbertags < tagnumber Then Exit Sub
                CCSymbolNote(costn) = templateproperties(tagnumber)
                tagnumber = tagnumber + 1
                If numbertags < tagnumber Then Exit Sub
                CCBarType(costn) = SmartStringToInt(templateproperties(tagnumber), 1)
                tagnumber = tagnumber + 1
                If numbertags < tagnumber Then Exit Sub
                CCLevel(costn) = SmartStringToInt(templateproperties(tagnumber), 1)
                tagnumber = tagnumber + 1
                If numbertags < tagnumber Then Exit Sub
                CCPercentComplete(costn) = SmartStringToInt(templateproperties(tagnumber), 0)

            Next
            ' Show-note flags take positions 186 to 192, so a complete tag ends at index 192.
            For costn = 1 To 7
                tagnumber = tagnumber + 1
                If numbertags < tagnumber Then Exit Sub
                CCSymShowNote(costn) = SmartStringToInt(templateproperties(tagnumber), 0)
            Next

            ' The graph counts are recomputed only when every position was present; an early exit
            ' keeps the previous counts.
            numberofvaluesetsonDataGraph1 = 0
            numberofvaluesetsonDataGraph2 = 0

            ' Cost types 1 to 3 count toward graph 1 and 4 to 6 toward graph 2; for example, types
            ' "actual", "none", "planned" and three "none" give 2 and 0.
            If costtype(1) <> "none" Then numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
            If costtype(2) <> "none" Then numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
            If costtype(3) <> "none" Then numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
            If costtype(4) <> "none" Then numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1
            If costtype(5) <> "none" Then numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1
            If costtype(6) <> "none" Then numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1

        Catch ex As Exception
            temp = "E1"
            Logerrormessage(temp, "GetScheduleTags")
        End Try

    End Sub

End Module
