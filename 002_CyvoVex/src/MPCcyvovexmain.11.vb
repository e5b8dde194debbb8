' Flattens the Gantt display settings held in module-level variables into one comma-separated
' schedule tag and hands it to objmilestones, and picks a current date for the schedule.
' SaveScheduleTags fills a string array in a fixed order, joins it and stores the result through
' setexpandedscheduletag while clearing the plain schedule tag. SetUpACurrentDate reads the start
' and end dates from objmilestones and writes back their midpoint, or "reset" for XML files. Both
' procedures set FNname and log on entry, and on any exception they log "E1" instead of raising.
Partial Module MPCcyvovexmain

    ''' <summary>
    ''' Overwritten on every SaveScheduleTags call from bRefreshable and written as the first tag
    ''' element.
    ''' </summary>
    Public refreshstring As String
    ''' <summary>
    ''' Written at position 5 through Str, which puts a leading space before non-negative numbers.
    ''' </summary>
    Public msprojectversion As Int32

    Public bRefreshable As Boolean

#Region "Schedule Tag"

    Public Sub SaveScheduleTags()
        ' save the tags out to the MSP file as a single schedule tag
        FNname = "SaveScheduleTags"
        Logthis("1", "SaveScheduleTags")

        ' Holds indexes 0 to 255. The code below fills up to index 192, so it can take 63 more
        ' entries before overflowing.
        Dim atext(255) As String

        Dim i, j, y As Int32
        Dim s As String

        If bRefreshable Then
            refreshstring = "Refreshable"
        Else
            refreshstring = "non-Refreshable"
        End If

        Try
            atext(0) = refreshstring
            atext(1) = StartSymbolTextLine1Field
            atext(2) = FinishSymbolTextLine1Field
            atext(3) = majortypestring
            atext(4) = ptemplatename
            atext(5) = Str(msprojectversion)
            atext(6) = Str(iOptionalSymbology)
            atext(7) = StartSymbolNoteField
            atext(8) = FinishSymbolNoteField
            ' From here y is advanced before each write, so every field's position is set only by
            ' its order. Inserting or removing a field shifts every later index.
            y = 8
            ' Each pass writes a text and field pair, so the ten pairs take positions 9 to 28.
            ' Empty entries become "none" rather than an empty element.
            For j = 1 To 10
                y = y + 1
                If ganttoptionalSymbolText(j) = vbNullString Then
                    atext(y) = "none"
                Else
                    atext(y) = ganttoptionalSymbolText(j)
                End If
                y = y + 1
                If ganttoptionalsymbolsField(j) = vbNullString Then
                    atext(y) = "none"
                Else
                    atext(y) = ganttoptionalsymbolsField(j)
                End If
            Next j

            For j = 1 To 5
                y = y + 1
                atext(y) = GanttShowOptionalBar(j)
            Next
            y = y + 1
            ' The six cost types take positions 34 to 39, with missing or empty values written as
            ' "none".
            If (costtype(1) Is Nothing) Or costtype(1) = "" Then
                atext(y) = "none"
            Else
                atext(y) = costtype(1)
            End If
            y = y + 1
            If (costtype(2) Is Nothing) Or costtype(2) = "" Then
                atext(y) = "none"
            Else
                atext(y) = costtype(2)
            End If
            y = y + 1
            If (costtype(3) Is Nothing) Or costtype(3) = "" Then
                atext(y) = "none"
            Else
                atext(y) = costtype(3)
            End If
            y = y + 1
            If (costtype(4) Is Nothing) Or costtype(4) = "" Then
                atext(y) = "none"
            Else
                atext(y) = costtype(4)
            End If
            y = y + 1
            If (costtype(5) Is Nothing) Or costtype(5) = "" Then
                atext(y) = "none"
            Else
                atext(y) = costtype(5)
            End If
            y = y + 1
            If (costtype(6) Is Nothing) Or costtype(6) = "" Then
                atext(y) = "none"
            Else
                atext(y) = costtype(6)
            End If
            y = y + 1
            If (ganttstoplight1 Is Nothing) Or ganttstoplight1 = "" Then
                atext(y) = "none"
            Else
                atext(y) = ganttstoplight1
            End If
            y = y + 1
            If (ganttstoplight2 Is Nothing) Or ganttstoplight2 = "" Then
                atext(y) = "none"
            Else
                atext(y) = ganttstoplight2
            End If
            y = y + 1

            If (Stoplighttype Is Nothing) Or Stoplighttype = "" Then
                atext(y) = "none"
            Else
                atext(y) = Stoplighttype
            End If
            y = y + 1
            ' Zero or negative column numbers are stored as "0". Positive ones go through implicit
            ' string conversion.
            If StoplightColumnnumber > 0 Then
                atext(y) = StoplightColumnnumber
            Else
                atext(y) = "0"
            End If
            y = y + 1
            atext(y) = iShowBaseline
            y = y + 1
            atext(y) = ganttshowdependencies
            y = y + 1
            atext(y) = icriticaltasksRed
            y = y + 1
            atext(y) = isDateSensitive
            y = y + 1
            atext(y) = ganttshowcurrentdateline
            y = y + 1
            atext(y) = shadetaskrowpercent
            y = y + 1
            atext(y) = iAddProjectSummaryBars

            ' Writes the 15 colour, code and title triples interleaved at positions 51 to 95, then
            ' the 15 symbology values at 96 to 110.
            For j = 1 To 15
                y = y + 1
                atext(y) = codedcolor(j)
                y = y + 1
                atext(y) = codedcode(j)
                y = y + 1
                atext(y) = codedtitle(j)
            Next j
            For j = 1 To 15
                y = y + 1
                atext(y) = codedsymbology(j)
            Next j

            y = y + 1
            atext(y) = ganttoptionalsymbolsdatestatusfield
            y = y + 1
            atext(y) = ganttoptionalsymbolsnumericstatusfield
            y = y + 1
            atext(y) = codedsymbolsandbarsStatusField
            y = y + 1
            atext(y) = codedsymbolsandbarsRowNumber
            y = y + 1
            atext(y) = codedsymbolsandbarsSymbology
            y = y + 1
            atext(y) = codedsymbolsandbarsToolbox
            y = y + 1
            atext(y) = setpercentcompleteforindividualbars
            y = y + 1
            atext(y) = StartSymbolTextLine2Field
            y = y + 1
            atext(y) = StartSymbolTextLine3Field
            y = y + 1
            atext(y) = FinishSymbolTextLine2Field
            y = y + 1
            atext(y) = FinishSymbolTextLine3Field
            y = y + 1
            atext(y) = iShowNotesOnSchedule

            ' Writes the seven groups of nine fields each at positions 123 to 185, then the seven
            ' show-note flags at 186 to 192, so y ends at 192.
            For i = 1 To 7
                y = y + 1
                atext(y) = CCSymShape(i)
                y = y + 1
                atext(y) = CCDateField(i)
                y = y + 1
                atext(y) = CCSymText1(i)
                y = y + 1
                atext(y) = CCSymText2(i)
                y = y + 1
                atext(y) = CCSymText3(i)
                y = y + 1
                atext(y) = CCSymbolNote(i)
                y = y + 1
                atext(y) = CCBarType(i)
                y = y + 1
                atext(y) = CCLevel(i)
                y = y + 1
                atext(y) = CCPercentComplete(i)

            Next
            For i = 1 To 7
                y = y + 1
                atext(y) = CCSymShowNote(i)
            Next
            ' Joins positions 0 to y-1 with a comma after each, then appends the last element
            ' without a trailing comma. FixedUpText is applied only to that last element.
            s = ""
            For j = 0 To y - 1
                s = s & atext(j) & ","
            Next j
            s = s & FixedUpText(atext(y))

            Logthis("saving scheduletag: " & s, "SaveScheduleTags")

            j = Len(s)
            With objmilestones
                ' The whole string goes to the expanded tag, and the plain schedule tag is set to
                ' an empty string.
                .setexpandedscheduletag(s)
                .setscheduletag("")
            End With

        Catch ex As Exception
            ' Any failure before this point means objmilestones receives neither tag.
            Logerrormessage("E1", "SaveScheduleTags")
        End Try

    End Sub

#End Region


    Public Sub SetUpACurrentDate()

        FNname = "SetUpACurrentDate"
        Logthis("1", "SetUpACurrentDate")

        With objmilestones
            Try
                Dim sd, ed As Date
                Dim dtp, dts As Int32

                sd = .getstartdate
                ed = .getenddate
                ' Whole days between start and end. Halving gives a Double that is rounded to even
                ' when stored in Int32, so 15 days gives 7.5 and then 8, while 13 days gives 6.5
                ' and then 6.
                dtp = DateDiff("d", sd, ed)
                dts = dtp / 2
                Dim cd As Date
                cd = DateAdd("d", dts, sd)

                ' XML files get the literal "reset" instead of the computed midpoint. Other files
                ' get the midpoint date as a string.
                If bIsFileXML = True Then
                    .setcurrentdate("reset")
                Else
                    .setcurrentdate(CStr(cd))
                End If

            Catch ex As Exception
                Logerrormessage("E1", "SetUpACurrentDate")
            End Try
        End With

    End Sub

End Module
