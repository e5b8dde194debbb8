' Classifies one task as complete, future, late, on schedule or unknown from its percent complete,
' start and finish dates and objmilestones' current date; Option Strict Off lets the string values
' convert implicitly.
Option Strict Off
Option Explicit On
Partial Module MPCXml

    Function Getstatusvaluexml(ByVal ntask As Integer) As String
        Dim pctc As Double
        Dim asd As Date
        Dim afd As Date
        Dim v As Date
        ' Default status; any step below that throws gives "unknown" instead.
        Getstatusvaluexml = "On Schedule"
        Dim temp1 As String
        Try
            ' Text that won't convert throws, which gives "unknown".
            pctc = CType(xmlPercentComplete(ntask), String)
            asd = CType(xmlStartDate(ntask), String)
            afd = CType(xmlFinishDate(ntask), String)
            v = CType(objmilestones.GetCurrentDate(), String)
            temp1 = xmlTaskName(ntask)
            If pctc = 100 Then
                Getstatusvaluexml = "complete"
            Else
                ' Negative means today is before the start date.
                If DateDiff("d", asd, v) < 0 Then
                    Getstatusvaluexml = "future"
                Else
                    Dim numworkdaysremain As Double
                    Dim _numworkdaystotal As Double
                    Dim plannedpercentcomplete As Double
                    ' Negative means the finish date has already passed.
                    numworkdaysremain = DateDiff("d", v, afd)
                    If numworkdaysremain < 0 Then
                        Getstatusvaluexml = "late"
                    Else
                        ' Reused here for days elapsed since the start.
                        numworkdaysremain = DateDiff("d", asd, v)
                        _numworkdaystotal = DateDiff("d", asd, afd)
                        ' A zero or negative span gives "unknown" instead of dividing by it.
                        If _numworkdaystotal > 0 Then
                            plannedpercentcomplete = (numworkdaysremain / _numworkdaystotal) * 100
                        Else
                            Getstatusvaluexml = "unknown"
                            Exit Function
                        End If

                        ' Example: a 10-day task on day 4 plans 40 percent; 50 done is on
                        ' schedule, exactly 40 is late.
                        If plannedpercentcomplete < pctc Then
                            Getstatusvaluexml = "on schedule"
                        Else
                            Getstatusvaluexml = "late"
                        End If
                    End If

                End If
            End If

        Catch ex As Exception
            Getstatusvaluexml = "unknown"
        End Try

    End Function

End Module
