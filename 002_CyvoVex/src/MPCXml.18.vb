Option Strict Off
Option Explicit On

''' <summary>
''' XML twins of PutOutSingleRowOfCustomSymbology and PutOutAheadBehind, reading the task arrays
''' Xmlreadfile filled.
''' </summary>
Partial Module MPCXml

    ''' <summary>
    ''' Custom symbology for XML task ntask on row currenttask: for each of the up to 7 custom
    ''' construct slots whose date field is set and holds a date, a symbol of the slot's shape and
    ''' bar style with the slot's three text fields, note, vertical level and, when the slot asks
    ''' for it, the task's percent complete.
    ''' </summary>
    Public Sub PutOutSingleRowOfCustomSymbologyXML(ByRef ntask As Integer, ByRef taskno As Integer)
        Dim objmilesl As Object = objmilestones
        Dim datafield, datestring, tag, note As String
        Dim symboldate As Date
        Dim pnum As Double
        Dim i, barid As Integer

        FNname = "PutOutSingleRowOfCustomSymbologyXML"
        errortext = "start, taskno: " & taskno
        ' Summary tasks get no symbols when project summary bars are off.
        If iAddProjectSummaryBars = 0 And xmlISsummary(ntask) Then Exit Sub
        If CCDateField(1) Is Nothing Then Getcustomconstructsettings()
        If LCase(PercentCompleteField) = "none" Or Len(PercentCompleteField) < 1 Then
            pnum = xmlPercentComplete(ntask)
        Else
            pnum = Smartstringtodouble(GetTaskValuexml(ntask, PercentCompleteField))
        End If
        UniqueidstringXML = GetTaskValuexml(ntask, projectrefreshvariable)

        Try
            ' New symbols follow those already on the row.
            i = SmartStringToInt(CStr(objmilesl.getnumberofsymbolsinline(currenttask)), 0) + 1
            For k As Integer = 1 To 7
                datafield = CCDateField(k)
                If FixedUpText(datafield) = "none" Or Len(datafield) < 1 Then Continue For
                datestring = GetTaskValuexml(ntask, datafield)
                If Not SmarterIsDate(datestring) Then
                    Logthis("XML task " & UniqueidstringXML & " no date for field: " & datafield, "PutOutSingleRowOfCustomSymbologyXML")
                    Continue For
                End If
                symboldate = CDate(datestring)
                If Not MDateChkxml(symboldate) Then Continue For
                barid = If(CCBarType(k) = 0, 0, i + 1)
                iShowNotesOnSchedule = CCSymShowNote(k)
                tag = GetSymbolTagString(UniqueidstringXML, datafield, CCSymText1(k), CCSymText2(k), CCSymText3(k), CCSymbolNote(k))
                Try
                    objmilesl.AddSymbol(currenttask, FormatTheDateString(symboldate), CCSymShape(k), CCBarType(k), barid, 1, 0, 1,
                                        Hour(symboldate), Minute(symboldate), GetSymbolNoteorTextXML(CCSymText1(k), ntask),
                                        GetSymbolNoteorTextXML(CCSymText2(k), ntask), GetSymbolNoteorTextXML(CCSymText3(k), ntask), tag)
                    If CCPercentComplete(k) = 1 Then objmilesl.setsymbolproperty(currenttask, i, "Percent1override", pnum)
                    Setleveloflastsymbolonrow(objmilesl, currenttask, CCLevel(k))
                    note = GetSymbolNoteorTextXML(CCSymbolNote(k), ntask)
                    AddNoteToLastSymbolOnRow(objmilesl, currenttask, note)
                    i = i + 1
                Catch ex As Exception
                    Logerrormessage("E1", "PutOutSingleRowOfCustomSymbologyXML")
                    i = SmartStringToInt(CStr(objmilesl.getnumberofsymbolsinline(currenttask)), 0) + 1
                End Try
            Next
            ' Sorting waits until every symbol has been addressed by its index.
            objmilesl.sortsymbols(currenttask)
            NTotalTasksImported = NTotalTasksImported + 1
        Catch ex As Exception
            Logerrormessage("E2", "PutOutSingleRowOfCustomSymbologyXML")
        End Try
        errortext = "finish"
        objmilesl = Nothing
    End Sub

    ''' <summary>
    ''' Ahead/behind row for XML task ntask on row currenttask: the baseline finish (symbol 6)
    ''' joined by bar 3 to the finish (symbol 4), coloured red when late, green when early and
    ''' blue on the day; the finish alone without a baseline; start 1 and finish 2 on bar 1 for a
    ''' summary task when iAddProjectSummaryBars = 1.
    ''' </summary>
    Public Sub PutOutAheadBehindXML(ByRef ntask As Integer, ByRef taskno As Integer)
        Dim objmilesl As Object = objmilestones
        Dim ftag, t1, t2, t3 As String
        Dim n As Integer

        FNname = "PutOutAheadBehindXML"
        errortext = "start, taskno: " & taskno
        Try
            If Not (MDateChkxml(xmlStartDate(ntask)) And MDateChkxml(xmlFinishDate(ntask))) Then GoTo done
            UniqueidstringXML = GetTaskValuexml(ntask, projectrefreshvariable)
            t1 = GetSymbolNoteorTextXML(FinishSymbolTextLine1, ntask)
            t2 = GetSymbolNoteorTextXML(FinishSymbolTextLine2, ntask)
            t3 = GetSymbolNoteorTextXML(FinishSymbolTextLine3, ntask)
            FinishSymbolNoteString = GetSymbolNoteorTextXML(FinishSymbolNoteField, ntask)
            ftag = GetSymbolTagString(UniqueidstringXML, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)

            If xmlISsummary(ntask) Then
                If iAddProjectSummaryBars = 1 Then
                    objmilesl.AddSymbol(currenttask, FormatTheDateString(xmlStartDate(ntask)), 1, 1, 2, 0, 0, 1, xmlstarthour(ntask), xmlstartminute(ntask),
                                        "", "", "", GetSymbolTagString(UniqueidstringXML, "start", "none", "none", "none", "none"))
                    objmilesl.AddSymbol(currenttask, FormatTheDateString(xmlFinishDate(ntask)), 2, 0, 0, 1, 0, 1, xmlFinishHour(ntask), xmlFinishMinute(ntask),
                                        t1, t2, t3, ftag)
                End If
            Else
                n = SmartStringToInt(CStr(objmilesl.getnumberofsymbolsinline(currenttask)), 0)
                If MDateChkxml(xmlBaselineFinishDate(ntask)) Then
                    objmilesl.AddSymbol(currenttask, FormatTheDateString(xmlBaselineFinishDate(ntask)), 6, 3, n + 2, 0, 0, 0,
                                        xmlBaselineFinishHour(ntask), xmlBaselineFinishMinute(ntask),
                                        "", "", "", GetSymbolTagString(UniqueidstringXML, "baselinefinish", "none", "none", "none", "none"))
                    objmilesl.AddSymbol(currenttask, FormatTheDateString(xmlFinishDate(ntask)), 4, 0, 0, 1, 0, 1, xmlFinishHour(ntask), xmlFinishMinute(ntask),
                                        t1, t2, t3, ftag)
                    objmilesl.setsymbolproperty(currenttask, n + 2, "SymbolColor",
                                                MPCcyvovexmain.AheadBehindColor(DateDiff("d", xmlBaselineFinishDate(ntask), xmlFinishDate(ntask))))
                Else
                    objmilesl.AddSymbol(currenttask, FormatTheDateString(xmlFinishDate(ntask)), 4, 0, 0, 1, 0, 1, xmlFinishHour(ntask), xmlFinishMinute(ntask),
                                        t1, t2, t3, ftag)
                End If
                PutOutNotesOnSchedule(currenttask, "finish", FinishSymbolNoteString, 3, -3)
            End If
            If xmlPercentComplete(ntask) >= 0 And xmlPercentComplete(ntask) <= 100 Then
                objmilesl.setpercentcomplete(currenttask, xmlPercentComplete(ntask), setpercentcompleteforindividualbars)
            End If
        Catch ex As Exception
            Logerrormessage("E1", "PutOutAheadBehindXML")
        End Try
done:
        errortext = "finish"
        objmilesl = Nothing
    End Sub

End Module
