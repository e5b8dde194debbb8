' Declares private module-level fields shared by every part of the MPCCodedSummary partial module;
' they hold no logic, keep their values between calls, and start at Nothing, zero or False.
Imports Visio
Partial Module MPCCodedSummary
    Dim nhour As Integer
    Dim nMinute As Integer
    Dim UniqueID As String
    Dim UniqueIDSuccessors As String
    Dim struid As String

    Dim tagstring As String
    Dim x As Integer
    Dim Actualfinish As String
    ''' <summary>
    ''' These date values are stored as String rather than Date, so comparing or computing with them
    ''' needs parsing first.
    ''' </summary>
    Dim baselinedate As String
    Dim actualfinishdate As String
    Dim baselinestartdate As String
    Dim baselinefinishdate As String
    Dim oneuniqueid As String
    Dim durationdays As Integer
    Dim matchline As Integer
    Dim xxx As Integer
    Dim nrow As Integer
    Dim cancelled As Boolean
    Dim tag1 As String
    Dim tag2 As String
    Dim vconntype As Integer
    Dim numrows As Integer
    Dim randomlevel As Integer
    Dim rownameX As String
    Dim level As Integer
    Dim numsyms As Integer
    Dim textpos As Integer
    Dim symboltextx As String
End Module
