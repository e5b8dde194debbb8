' Chooses the time granularity for resource graphs from the project's length, and formats work
' amounts and WBS codes from the open project for display. The routines read shared module state
' such as objproject, objmilestones and HoursPerDay, and each writes its own name into FNname
' before doing its work. Errors are caught inside each routine and passed to logerrormessage
' rather than raised, so callers get a default result instead of an exception.
Option Strict Off
Option Explicit On
Partial Module MPCResourceGraphs
	
    Public Sub SetResourceValuesetAlignment()
        Dim daystart As Integer

        With objmilestones
        Try

        FNname = "setresourcevaluesetalignment"

        ' Span in whole days between project start and finish; for example, 200 days selects
        ' weekly below.
        daystart = DateDiff("d", ProjectStartDate, ProjectFinishDate)
        ' Spans under 30 days are raised to 1250, which fails every test below and lands in
        ' yearly, so daily applies only to spans of 30 to 65 days.
        If daystart < 30 Then
            daystart = 1250
        End If

            If daystart < 66 Then
                .setvaluesetdatealignment("daily")
                GraphUnits = "Daily"
            ElseIf daystart < 365 Then
                .setvaluesetdatealignment("weekly")
                GraphUnits = "Weekly"
            ElseIf daystart < 1250 Then
                .setvaluesetdatealignment("monthly")
                GraphUnits = "Monthly"
            Else
                .setvaluesetdatealignment("yearly")
                GraphUnits = "Yearly"
            End If

        Catch ex As Exception
            Call logerrormessage("1", "SetResourceValuesetAlignment")

        End Try
        End With
    End Sub
    Function GetWorkString(ByRef minutesin As Double, ByRef flagx As Integer) As String
        FNname = "getworkstring"

        GetWorkString = " "
        Try

        Dim dflag As Boolean
        Dim valuestring As String
        Dim dvalue As Double
        Dim sep As String

        ' Separator used at the end to localise the decimal point in the result.
        sep = objproject.Application.DecimalSeparator

        ' Keeps the day conversions below from dividing by zero or a tiny divisor; this also
        ' changes the shared HoursPerDay for other callers.
        If HoursPerDay < 1 Then
            HoursPerDay = 8
        End If

        valuestring = "##########" & sep & "##"

        dflag = False

        ' The unit code picks the conversion and flagx of 2 drops the unit suffix; for example,
        ' 960 minutes with code 7 and 8 hours per day gives "2 d".
        Select Case defaultworkunits

            Case 3 'minutes
                GetWorkString = CStr(minutesin) & " m"
                dflag = True

            Case 5 'hours
                If flagx <> 2 Then
                    dvalue = System.Math.Round(minutesin / 60, 2)
                    GetWorkString = CStr(dvalue) & " h"
                Else
                    dvalue = System.Math.Round(minutesin / 60, 2)
                    GetWorkString = CStr(dvalue)
                End If
                dflag = True

            Case 7 'days
                If flagx <> 2 Then
                    dvalue = (minutesin / 60 / HoursPerDay)
                    dvalue = System.Math.Round(dvalue, 2)
                    GetWorkString = CStr(dvalue) & " d"
                Else
                    dvalue = (minutesin / 60 / HoursPerDay)
                    dvalue = System.Math.Round(dvalue, 2)
                    GetWorkString = CStr(dvalue)
                End If
                dflag = True

            Case 9 'weeks
                If flagx <> 2 Then
                    dvalue = (minutesin / 60 / objproject.HoursPerWeek)
                    dvalue = System.Math.Round(dvalue, 2)
                    GetWorkString = CStr(dvalue) & " w"
                Else
                    dvalue = (minutesin / 60 / objproject.HoursPerWeek)
                    dvalue = System.Math.Round(dvalue, 2)
                    GetWorkString = CStr(dvalue)
                End If
                dflag = True

        End Select

        ' Unrecognised unit codes fall back to days, without the two-place rounding the other
        ' cases apply.
        If dflag = False Then 'default to days
            If flagx <> 2 Then
                dvalue = (minutesin / 60 / HoursPerDay)
            GetWorkString = CStr(dvalue) & " d"
            Else
                dvalue = (minutesin / 60 / HoursPerDay)
                GetWorkString = CStr(dvalue)
            End If
        End If

        ' Swaps any dot for the project's decimal separator and strips surrounding spaces.
        GetWorkString = Trim(Replace(GetWorkString, ".", sep))

        Catch ex As Exception
            Call logerrormessage("1", "GetWorkString")

        End Try
    End Function

    Public Function GetWBSString(ByRef taskuniqueid As Integer, ByRef taskid As Integer) As String
        FNname = "getwbsstring"
        Try

        ' A project version below 10 or a negative unique id falls back to looking the task up by
        ' its positional id.
        If msprojectversion < 10 Or taskuniqueid < 0 Then
            GetWBSString = objproject.Tasks.Item(taskid).WBS
        Else
            GetWBSString = objproject.Tasks.Item(uniqueid:=taskuniqueid).WBS
        End If

        Catch ex As Exception
            ' A failed lookup yields an empty string instead of raising.
            GetWBSString = ""
            Call logerrormessage("1", "GetWBSString")

        End Try
    End Function
End Module
