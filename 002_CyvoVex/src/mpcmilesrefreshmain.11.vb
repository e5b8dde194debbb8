' Reconciles each milestone row's stored percent complete with the percent complete read from its
' matching task object, and records the changes in a refresh report. Refreshpercentcomplete is
' called once per row with the task object and row number; it writes the new percentage back
' through objmilestones and adds report lines through WriteOutRefreshRecord. Displayrefreshresults
' then shows the accumulated report text in FormRefreshReport. The two symbol-flag routines read
' and write a per-symbol integer kept in the "AutomationInt" symbol property.
Partial Module MPCmilesrefreshmain
    ''' <summary>
    ''' Returns at once when SetIndividualPercentComplete is 1. It only updates rows that have at
    ''' least one symbol whose toolbox usage is "normal". The new value is the task's percentage
    ''' rounded by SmarterC1INT, and it is written only if it lies from 0 to 100. Any exception logs
    ''' a code from E1 to E4 and ends the call, so later steps are skipped. It also sets currenttask
    ''' and normalizes PercentCompleteField as side effects.
    ''' </summary>
    Public Sub Refreshpercentcomplete(tsk As Object, ByVal milestaskno As Integer)
        ' Percentage read from the task through Getpercentcompletevalue, using the normalized
        ' PercentCompleteField.
        Dim PriorPercentageComplete As Double
        Dim filechar As String
        Dim rowpercentcomplete As Double
        Dim PercentCompleteOverall As Double
        Dim numsyms As Integer
        ' Count of the row's symbols whose toolbox usage is "normal". If it stays 0, the row is
        ' left unchanged and the override flags are not reset.
        Dim maxsymtoolno As Integer
        Dim toolnoxx As Integer
        Dim z As Integer
        ' Per-symbol "Percent1Override" value. Any value above -1 marks the row for rewriting even
        ' when the percentages already match.
        Dim PercentOverrideActive As Integer
        ' Set to 1 once any symbol has an active override. It starts at 0 because the loop only
        ' ever sets it.
        Dim PercentOverrideFlag As Integer = 0
        Dim currentpercentcomplete As Integer
        Dim tuid As String
        ' Holds the task's percentage rounded to an integer, so it is the candidate new value for
        ' the row.
        Dim deltaerrorpercentcomplete As Integer
        Dim lasttaskno As Integer
        Dim j As Integer
        ' The row's stored percentage rounded to an integer, used as the "Old" value in report
        ' lines.
        Dim PercentCompleteint As Integer
        Dim milestaskx As Integer
        ' True when any non-empty cell tag in columns 1 to 20 differs from the tag in column 1.
        ' For example, tags "7", "", "9" set it, while "7", "", "7" do not. It only produces a
        ' warning line and never blocks the update.
        Dim flagCellTagsMismatched As Boolean
        Dim CellTag1 As String
        Dim saveCellTag1 As String
        Dim ctr As Integer
        Dim uidtoolboxno As String
        ' Absolute difference between the new and old percentages. A change is reported only when
        ' this exceeds 1, so old 40 and new 41 updates silently, while old 40 and new 45 writes a
        ' line.
        Dim slen As Integer

10:     If SetIndividualPercentComplete = 1 Then Exit Sub
15:     flagCellTagsMismatched = False

20:     CellTag1 = objmilestones.getcelltag(milestaskno, 1)


25:     For ctr = 1 To 20
30:         saveCellTag1 = objmilestones.getcelltag(milestaskno, ctr)
35:         If Len(saveCellTag1) > 0 Then
40:             If CellTag1 <> saveCellTag1 Then
45:                 flagCellTagsMismatched = True
50:             End If
55:         End If

60:     Next

65:     Try
75:         milestaskx = milestaskno
80:         PercentCompleteOverall = Smartstringtodouble(objmilestones.getpercentcomplete(milestaskx))
90:         PercentCompleteint = SmarterC1INT(PercentCompleteOverall)
95:         PercentCompleteField = LCase$(Replace(PercentCompleteField, " ", ""))
100:         currenttask = milestaskno
105:         PriorPercentageComplete = Getpercentcompletevalue(PercentCompleteField, tsk)
110:     Catch ex As Exception
115:         filechar = "E1"
120:         Logerrormessage(filechar, "Refreshpercentcomplete")
125:         Exit Sub
130:     End Try

135:     Try
140:         numsyms = 0
145:         maxsymtoolno = 0
          'see if normal symmbol after this task
146:         If CInt(tsk.PercentComplete) >= 0 And CInt(tsk.PercentComplete) <= 100 Then
148:             currentpercentcomplete = SmartStringToInt(objmilestones.getpercentcomplete(currenttask), 0)
150:             numsyms = SmartStringToInt(objmilestones.getnumberofsymbolsinline(currenttask), 1)
160:             For z = 1 To numsyms
165:                 PercentOverrideActive = SmartStringToInt(objmilestones.getsymbolproperty(currenttask, z, "Percent1Override"), 1)
175:                 If PercentOverrideActive > -1 Then PercentOverrideFlag = 1
190:                 toolnoxx = SmartStringToInt(objmilestones.getsymbolproperty(currenttask, z, "symboltype"), 1)
205:                 If toolnoxx < 1 Or toolnoxx > 64 Then
210:                     Exit For
215:                 End If
220:                 uidtoolboxno = objmilestones.gettoolboxsymbolproperty(toolnoxx, "usage")
245:                 If LCase$(uidtoolboxno) = "normal" Then
250:                     maxsymtoolno = maxsymtoolno + 1
255:                 End If
265:             Next z
270:         End If
275:     Catch ex As Exception
280:         filechar = "E2"
285:         Logerrormessage(filechar, "Refreshpercentcomplete")
290:         Exit Sub
295:     End Try
300:     If maxsymtoolno = 0 Then Exit Sub
305:     Try
310:         deltaerrorpercentcomplete = SmarterC1INT(PriorPercentageComplete)
315:     Catch ex As Exception
320:         filechar = "E3"
325:         Logerrormessage(filechar, "Refreshpercentcomplete")
330:         Exit Sub
335:     End Try
340:     Try
345:         tuid = tsk.uniqueid
350:         lasttaskno = objmilestones.getnumberofsymbolsinline(milestaskx)
355:         For j = 1 To lasttaskno
360:             objmilestones.setsymbolproperty(milestaskx, j, "percent1override", -1)

365:         Next j
370:         If (deltaerrorpercentcomplete <> PercentCompleteint) Or (PercentOverrideFlag = 1) Then
372:             If maxsymtoolno > 0 Then
375:                 If deltaerrorpercentcomplete >= 0 And deltaerrorpercentcomplete <= 100 Then
380:                     rowpercentcomplete = deltaerrorpercentcomplete
385:                     objmilestones.setpercentcomplete(milestaskx, rowpercentcomplete, 0)
387:                     slen = System.Math.Abs(deltaerrorpercentcomplete - PercentCompleteint)
390:                     If slen > 1 Then
395:                         refreshoutputstring = "Task row:  " & milestaskno & " UID: " & tuid & " Old: " & Str$(PercentCompleteint) & "% New: " & Str$(deltaerrorpercentcomplete) & "%"
400:                         filechar = refreshoutputstring
405:                         WriteOutRefreshRecord(filechar)

410:                     End If
415:                 End If

420:             Else
425:                 If PercentCompleteOverall >= 0 Then
430:                     refreshoutputstring = "Task row: " & milestaskno & " UID: " & tuid & " Old: " & Str$(PercentCompleteint) & "% New: " & Str$(deltaerrorpercentcomplete) & "%"
435:                     filechar = refreshoutputstring
440:                     WriteOutRefreshRecord(filechar)
445:                 End If

450:             End If
455:             If flagCellTagsMismatched And maxsymtoolno > 0 And deltaerrorpercentcomplete >= 0 And deltaerrorpercentcomplete <= 100 Then
456:                 filechar = "This row (" & milestaskno & ") is tagged with more than one UniqueID in column cel tags"
457:                 WriteOutRefreshRecord(filechar)
458:             End If
460:         End If
465:     Catch ex As Exception
470:         filechar = "E4"
475:         Logerrormessage(filechar, "Refreshpercentcomplete")
480:         Exit Sub
485:     End Try
    End Sub
    ''' <summary>
    ''' Displays the global refreshstringxxx in the report form's rich text box. MaxLength is set to
    ''' the text's length before the text is assigned, so the full report fits. The form is then
    ''' shown and kept on top.
    ''' </summary>
    Public Sub Displayrefreshresults(results As String)
        Dim slen As Integer
102:     slen = Len(refreshstringxxx)
105:     FormRefreshReport.RefreshReportRTB.MaxLength = slen
110:     FormRefreshReport.RefreshReportRTB.Text = refreshstringxxx
115:     FormRefreshReport.Show()
120:     FormRefreshReport.TopMost = True
    End Sub
    ''' <summary>
    ''' Stores flagval in the symbol's "AutomationInt" property. Getsymbolflag reads that same
    ''' property back.
    ''' </summary>
    Public Sub Setsymbolflag(taskno As Integer, symno As Integer, flagval As Integer)
100:     objmilestones.setsymbolproperty(taskno, symno, "AutomationInt", flagval)
    End Sub
    ''' <summary>
    ''' Returns the symbol's "AutomationInt" value as an integer. An empty property gives 0, and a
    ''' conversion exception is logged as E1 and also gives 0, so callers never see an exception
    ''' from this function.
    ''' </summary>
    Public Function Getsymbolflag(taskno As Integer, symno As Integer) As Integer
        Dim symbolflagstr As String
        Dim symbolflag As Integer
        Dim filechar As String
10:    symbolflag = 0
30: symbolflagstr = objmilestones.getsymbolproperty(taskno, symno, "AutomationInt")
40: If Len(symbolflagstr) < 1 Then
50:    symbolflag = 0
60: Else
70:   Try
80:     symbolflag = SmartStringToInt(symbolflagstr, 0)
90:   Catch ex As Exception
100:    filechar = "E1"
110:    Logerrormessage(filechar, "Getsymbolflag")
120:    symbolflag = 0
130:   End Try
140: End If
200: GetSymbolFlag = symbolflag
    End Function
End Module
