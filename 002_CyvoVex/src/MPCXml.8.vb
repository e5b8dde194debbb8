' Places one task's schedule symbols onto the current line of the objmilestones chart, using the
' per-task XML arrays indexed by ntask. Summary tasks can be skipped first. If both the start and
' finish dates pass MDateChkxml, start and finish symbols are added and recoloured by progress.
' Baseline start and finish symbols follow when a baseline start exists. Start and finish notes
' are added last. Shared globals (currenttask, nhour, nMinute, milesdatestring, errortext, the
' note strings) carry values between these steps.
#Region "Imports"
Option Explicit On

Imports Microsoft.VisualBasic.ControlChars

#End Region

Partial Module MPCXml

#Region "Summary Arrays XML"
#End Region
  Public Sub PutOutRowBlPlusActualWithStatusXML(ByVal ntask As Integer, ByRef taskno As Integer)
    Dim rows As Integer
    Dim finishsymbolplaceholder As Integer
    Dim tagstring As String
    Dim objtemp As Object
    Dim tempindex As String

    Try

      ' Object variable, so AddSymbol, getnumberofsymbolsinline and setsymbolproperty are bound at
      ' run time.
      objtemp = objmilestones

      FNname = "PutOutRowBlPlusActualWithStatusXML"
      errortext = "start, taskno: " & taskno

      ' Every symbol's tag string below starts with this task value, read from the field named by
      ' projectrefreshvariable.
      UniqueidstringXML = GetTaskValuexml(ntask, projectrefreshvariable)

      ' Summary tasks above the user's outline level are skipped; for example, with
      ' useroutlinelevel 3, a level-2 summary exits and a level-3 one continues.
      If xmlISsummary(ntask) = True And xmlOutlineLevel(ntask) < useroutlinelevel Then
        GoTo Routineexit
      End If

      ' When iAddProjectSummaryBars is 0, no summary task is drawn at any level.
      If iAddProjectSummaryBars = 0 And xmlISsummary(ntask) = True Then
        GoTo Routineexit
      End If
      CheckEarlyLateDates(xmlStartDate(ntask))
      CheckEarlyLateDates(xmlFinishDate(ntask))
      GetAllTextandNotesxml(ntask)
      ' If either date fails the check, no start or finish symbols are added, but the baseline and
      ' note steps below still run.
      If Not (MDateChkxml(CType(xmlStartDate(ntask), Object)) = False Or MDateChkxml(CType(xmlFinishDate(ntask), Object)) = False) Then

        If xmlISMilestone(ntask) = True Then
          errortext = "milestone"

          nhour = Hour(xmlStartDate(ntask))
          nMinute = Minute(xmlStartDate(ntask))
          tempindex = Trim(UniqueidstringXML & ",Start,") & Gettagvalue(StartSymbolTextLine1)
          tagstring = FixedUpText(tempindex)
        End If

        plannedfinishsymbolindex(currenttask) = 2

        errortext = "non-summary"

        nhour = xmlstarthour(ntask)
        nMinute = xmlstartminute(ntask)

        milesdatestring = FormatTheDateString(xmlStartDate(ntask))

        tagstring = GetSymbolTagString(UniqueidstringXML, "Start", _
            StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, _
            StartSymbolNoteField)

        objtemp.AddSymbol(currenttask, milesdatestring, 3, 2, rows + 2, 0, _
            0, 1, nhour, nMinute, TempStartSymText1, TempStartSymtext2, _
             TempStartSymtext3, tagstring)

        ' The line's symbol count after the add is used as the position of the symbol just added.
        rows = SmartStringToInt(CStr(objtemp.getnumberofsymbolsinline(currenttask)), 1)

        ' The start symbol is recoloured when the actual start date fails the date check.
        If MDateChkxml(CType(xmlActualStartDate(ntask), Object)) = False Then
          objtemp.setsymbolproperty(currenttask, rows, "SymbolColor", _
              Getrgbcolor(18))
        End If

        rows = rows + 1
        nhour = xmlFinishHour(ntask)
        nMinute = xmlFinishMinute(ntask)

        milesdatestring = FormatTheDateString(xmlFinishDate(ntask))
        finishsymbolplaceholder = 0

        tagstring = GetSymbolTagString(UniqueidstringXML, "Finish", _
            FinishSymbolTextLine1, FinishSymbolTextLine2, _
            FinishSymbolTextLine3, FinishSymbolNoteField)

        objtemp.AddSymbol(currenttask, milesdatestring, 4, 5, _
            finishsymbolplaceholder, 1, 0, 1, nhour, nMinute, _
            finishSymbolText, "", "", tagstring)

        rows = SmartStringToInt(CStr(objtemp.getnumberofsymbolsinline(currenttask)), 1)

        ' Only a task at exactly 100 percent complete gets the recoloured finish symbol.
        If xmlPercentComplete(ntask) = 100 Then
          objtemp.setsymbolproperty(currenttask, rows, "SymbolColor", _
                    Getrgbcolor(18))
        End If

      End If

      ' Recounted so baseline placement counts every symbol already on the line; for example,
      ' after start and finish, rows is 2 and the baseline start gets 4.
      rows = SmartStringToInt(CStr(objtemp.getnumberofsymbolsinline(currenttask)), 1)

      ' Baseline
      ' if exists show it
      If MDateChkxml(CType(xmlBaselineStartDate(ntask), Object)) = True Then
        tagstring = GetSymbolTagString(UniqueidstringXML, _
            "baselinestart", "none", "none", "none", "none")

        nhour = xmlBaselineStartHour(ntask)
        nMinute = xmlBaselineStartMinute(ntask)

        objtemp.AddSymbol(currenttask, FormatTheDateString(xmlBaselineStartDate(ntask)), _
            11, 6, rows + 2, 0, 0, 0, nhour, nMinute, _
             "", "", "", tagstring)

        rows = rows + 1

        nhour = xmlBaselineFinishHour(ntask)
        nMinute = xmlBaselineFinishMinute(ntask)

        tagstring = GetSymbolTagString(UniqueidstringXML, _
            "baselinefinish", "none", "none", "none", "none")

        objtemp.AddSymbol(currenttask, FormatTheDateString(xmlBaselineFinishDate(ntask)), _
            12, 0, 0, _
            0, 0, 0, _
            nhour, nMinute, "", "", "", tagstring)

        rows = rows + 1
      End If

      ' Cleared first so a "none" field gives an empty note instead of the previous task's text.
      StartSymbolNoteString = ""
      FinishSymbolNoteString = ""

      If StartSymbolNoteField <> "none" Then
        StartSymbolNoteString = GetTaskValuexml(ntask, StartSymbolNoteField)
        StartSymbolNoteString = FormatSymbolText(StartSymbolNoteString, _
            StartSymbolNoteField)
      End If

      If FinishSymbolNoteField <> "none" Then

        FinishSymbolNoteString = GetTaskValuexml( _
            ntask, FinishSymbolNoteField)
        FinishSymbolNoteString = FormatSymbolText(FinishSymbolNoteString, _
            FinishSymbolNoteField)
      End If

      ' The start and finish notes get mirrored offset pairs.
      PutOutNotesOnSchedule(currenttask, "start", _
          StartSymbolNoteString, -3, 3)
      PutOutNotesOnSchedule(currenttask, "finish", _
          FinishSymbolNoteString, 3, -3)

' Reached by both skip jumps and the normal path.
Routineexit:
      objtemp = Nothing

    Catch ex As Exception
      ' tempindex is reused to hold the logged message with the task number.
      tempindex = "E1 - task: " & taskno
      Logerrormessage(tempindex, "PutOutRowBlPlusActualWithStatusXML")
    End Try

    ' Runs after success, skip or a caught error.
    errortext = "finish"

  End Sub
End Module
