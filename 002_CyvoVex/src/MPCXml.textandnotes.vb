Option Strict Off
Option Explicit On

Partial Module MPCXml

    ''' <summary>
    ''' XML twin of MDateChk: True for a real date (a year after 1900 and before 2900), given as a
    ''' Date from the xml* arrays or as date text. An unset array entry (year 1) is not a date.
    ''' </summary>
    Public Function MDateChkxml(ByVal datein As Object) As Boolean
        Dim datetext As String
        MDateChkxml = False
        Try
            If datein Is Nothing OrElse IsDBNull(datein) Then Exit Function
            If TypeOf datein Is Date Then
                MDateChkxml = MDateChk(datein)
                Exit Function
            End If
            datetext = Trim(CStr(datein))
            If SmarterIsDate(datetext) AndAlso IsDate(datetext) Then MDateChkxml = MDateChk(CDate(datetext))
        Catch ex As Exception
            Logerrormessage("E1", "MDateChkxml")
        End Try
    End Function

    ' The field chosen for one text line: the wizard's setting, else the one read from the
    ' template's tags, else none.
    Private Function Chosenfield(ByVal wizardfield As String, ByVal templatefield As String) As String
        If Len(Trim(wizardfield & "")) > 0 Then Return wizardfield
        If Len(Trim(templatefield & "")) > 0 Then Return templatefield
        Return "none"
    End Function

    ''' <summary>
    ''' Reads, for XML task ntask, the three start and three finish symbol text lines into
    ''' TempStartSymText1..3 / TempFinishSymtext1..3 and the start and finish notes into
    ''' StartSymbolNoteString / FinishSymbolNoteString, each formatted for its field ("" for none).
    ''' </summary>
    Public Sub GetAllTextandNotesxml(ByVal ntask As Integer)
        FNname = "GetAllTextandNotesxml"
        Try
            TempStartSymText1 = GetSymbolNoteorTextXML(Chosenfield(StartSymbolTextLine1, StartSymbolTextLine1Field), ntask)
            TempStartSymtext2 = GetSymbolNoteorTextXML(Chosenfield(StartSymbolTextLine2, StartSymbolTextLine2Field), ntask)
            TempStartSymtext3 = GetSymbolNoteorTextXML(Chosenfield(StartSymbolTextLine3, StartSymbolTextLine3Field), ntask)
            TempFinishSymtext1 = GetSymbolNoteorTextXML(Chosenfield(FinishSymbolTextLine1, FinishSymbolTextLine1Field), ntask)
            TempFinishSymtext2 = GetSymbolNoteorTextXML(Chosenfield(FinishSymbolTextLine2, FinishSymbolTextLine2Field), ntask)
            TempFinishSymtext3 = GetSymbolNoteorTextXML(Chosenfield(FinishSymbolTextLine3, FinishSymbolTextLine3Field), ntask)
            StartSymbolNoteString = GetSymbolNoteorTextXML(Chosenfield(StartSymbolNoteField, ""), ntask)
            FinishSymbolNoteString = GetSymbolNoteorTextXML(Chosenfield(FinishSymbolNoteField, ""), ntask)
        Catch ex As Exception
            Logerrormessage("E1 - task: " & ntask, "GetAllTextandNotesxml")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the percent complete of the current XML task on its chart row; values outside 0..100
    ''' leave the row as it is. Bars get their own percent when setpercentcompleteforindividualbars
    ''' is 1.
    ''' </summary>
    Public Sub MilesSetPercentComplete(ByVal percentcomplete As Double)
        FNname = "MilesSetPercentComplete"
        Try
            If percentcomplete >= 0 And percentcomplete <= 100 Then
                objmilestones.setpercentcomplete(currenttask, percentcomplete, setpercentcompleteforindividualbars)
            End If
        Catch ex As Exception
            Logerrormessage("E1 - row: " & currenttask, "MilesSetPercentComplete")
        End Try
    End Sub

End Module
