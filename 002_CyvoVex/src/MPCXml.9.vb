' Places one task read from XML onto the roadmap held in objmilestones, relying on module-level
' state such as currenttask, the configured note fields and the date-format helpers.
' PutOutRoadMapXML reads the task's dates, times and unique id through the xml accessor functions.
' It adds two start/finish symbol pairs to the current row, then attaches start and finish notes.
' Every symbol and note is keyed to currenttask, so that row must be set before the call.
Option Strict Off
Option Explicit On

Partial Module MPCXml

    ''' <summary>
    ''' ntaskxml selects the task for every xml accessor; taskno is only used in error text and in
    ''' the log message.
    ''' </summary>
    Public Sub PutOutRoadMapXML(ByVal ntaskxml As Integer, ByRef taskno As Integer)
        '
        ' Puts task on roadmap
        '
        FNname = "PutOutRoadMapxml"
        Dim notefield As String
        Dim i As Integer
        Dim i1 As Integer
        Dim plannedfinishdate As Date
        Dim symtag As String
        Try
            With objmilestones
                'start
                errortext = "start, taskno: " & taskno
                ' The value of the field named by projectrefreshvariable becomes the id built into
                ' every symbol tag below, which links each drawn symbol back to its task.
                UniqueidstringXML = GetTaskValuexml(ntaskxml, projectrefreshvariable)
                If xmlISsummary(ntaskxml) And xmlOutlineLevel(ntaskxml) < useroutlinelevel Then
                    'cannot draw summary tasks
                End If

                GetAllTextandNotesxml(ntaskxml)
                'non-summary
                plannedfinishsymbolindex(currenttask) = 2
                errortext = "non-summary"
                ' Counts the whole days from start to finish; adding half of that to the start
                ' gives the midpoint, so a 10-day task yields a date 5 days after its start.
                i = SmartStringToInt(DateDiff("d", xmlStartDate(ntaskxml), xmlFinishDate(ntaskxml)), 0)
                plannedfinishdate = DateAdd("d", i / 2, xmlStartDate(ntaskxml))
                ' i and i1 are reused here to hold the start hour and minute, which every
                ' start-side symbol receives.
                i = xmlstarthour(ntaskxml)
                i1 = xmlstartminute(ntaskxml)

                Dim plannedfinishhour As Integer = xmlFinishHour(ntaskxml)
                Dim plannedfinishminute As Integer = xmlFinishMinute(ntaskxml)
                milesdatestring = FormatTheDateString(plannedfinishdate)
                'draw symbol
                notefield = "  " & xmlTaskName(ntaskxml)

                ' Each branch adds four symbols on the same two dates: a start/finish pair whose
                ' start carries the task name, then a second pair using symbols 9 and 10.
                ' Summaries use symbols 1 and 2 for the first pair and non-summaries use 3 and 4,
                ' and the style arguments that follow also differ.
                If xmlISsummary(ntaskxml) Then
                    milesdatestring = FormatTheDateString(xmlStartDate(ntaskxml))
                    symtag = GetSymbolTagString(UniqueidstringXML, "start", "name", "none", "none", "none")
                    ' Only the start symbol carries the name text; every finish symbol gets empty
                    ' text.
                    .AddSymbol(currenttask, milesdatestring, 1, 1, 3, 0, 0, 1, i, _
                                   i1, notefield, "", "", symtag)

                    milesdatestring = FormatTheDateString(xmlFinishDate(ntaskxml))
                    symtag = UniqueidstringXML & ",finish"
                    symtag = GetSymbolTagString(UniqueidstringXML, "finish", "none", "none", "none", "none")

                    .AddSymbol(currenttask, milesdatestring, 2, 0, 0, 0, 0, 1, plannedfinishhour, _
                                   plannedfinishminute, "", "", "", symtag)
                    'draw summary symbols
                    milesdatestring = FormatTheDateString(xmlStartDate(ntaskxml))


                    symtag = GetSymbolTagString(UniqueidstringXML, "start", "none", "none", "none", "none")

                    .AddSymbol(currenttask, milesdatestring, 9, 6, 4, 0, 0, 1, _
                                   i, i1, " ", "", "", symtag)
                    symtag = GetSymbolTagString(UniqueidstringXML, "finish", "none", "none", "none", "none")

                    milesdatestring = FormatTheDateString(xmlFinishDate(ntaskxml))

                    .AddSymbol(currenttask, milesdatestring, 10, 0, 0, 0, 0, 1, _
                                   plannedfinishhour, plannedfinishminute, "", "", _
                                   "", symtag)
                Else
                    milesdatestring = FormatTheDateString(xmlStartDate(ntaskxml))
                    symtag = GetSymbolTagString(UniqueidstringXML, "start", "name", "none", "none", "none")
                    .AddSymbol(currenttask, milesdatestring, 3, 2, 2, 0, 0, 1, i, _
                                   i1, notefield, "", "", symtag)

                    symtag = GetSymbolTagString(UniqueidstringXML, "finish", "none", "none", "none", "none")

                    milesdatestring = FormatTheDateString(xmlFinishDate(ntaskxml))

                    .AddSymbol(currenttask, milesdatestring, 4, 0, 0, 0, 0, 1, _
                                   plannedfinishhour, _
                                   plannedfinishminute, "", "", "", _
                                   symtag)

                    'draw summary symbols
                    milesdatestring = FormatTheDateString(xmlStartDate(ntaskxml))
                    symtag = GetSymbolTagString(UniqueidstringXML, "start", "none", "none", "none", "none")

                    .AddSymbol(currenttask, milesdatestring, 9, 5, 4, 0, 0, 1, _
                                   i, i1, " ", "", "", symtag)
                    milesdatestring = FormatTheDateString(xmlFinishDate(ntaskxml))
                    symtag = GetSymbolTagString(UniqueidstringXML, "finish", "none", "none", "none", "none")

                    .AddSymbol(currenttask, milesdatestring, 10, 0, 0, 0, 0, 1, _
                                   plannedfinishhour, plannedfinishminute, "", _
                                   "", "", symtag)
                End If
                milesdatestring = FormatTheDateString(xmlStartDate(ntaskxml))

                ' A note field of "none" turns the note off.
                If StartSymbolNoteField <> "none" Then
                    ' When a note field is "none" its string is not reassigned, so the note keeps
                    ' whatever value the module-level string already held from earlier tasks; the
                    ' same holds for the finish note.
                    StartSymbolNoteString = GetTaskValuexml(ntaskxml, StartSymbolNoteField)
                    StartSymbolNoteString = FormatSymbolText(StartSymbolNoteString, StartSymbolNoteField)
                End If
                If FinishSymbolNoteField <> "none" Then
                    FinishSymbolNoteString = GetTaskValuexml(ntaskxml, FinishSymbolNoteField)
                    FinishSymbolNoteString = FormatSymbolText(FinishSymbolNoteString, FinishSymbolNoteField)
                End If
                ' The start note uses offsets -3, 3 and the finish note uses the mirrored 3, -3.
                PutOutNotesOnSchedule(currenttask, "start", StartSymbolNoteString, -3, 3)
                PutOutNotesOnSchedule(currenttask, "finish", FinishSymbolNoteString, 3, -3)
                ' This runs on every call, so the text positions of toolbox symbols 1 and 2 are
                ' set again for each task drawn.
                .settoolboxsymbolproperty(1, "TextPosition", 10)
                .settoolboxsymbolproperty(2, "TextPosition", 13)


                'finish
                errortext = "finish"
            End With
        Catch ex As Exception

            ' Any exception is logged with the task number and then swallowed, so the caller
            ' carries on. Symbols added before the failure stay on the chart, and errortext holds
            ' the last stage reached.
            Logerrormessage("E1 - task: " & taskno, "PutOutRoadMapxml")

        End Try
    End Sub

End Module
