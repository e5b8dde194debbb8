' Plain stand-in for Microsoft Project (the program is not on these machines): a task's timephased
' values (Task.TimeScaleData). Each plain task under the task spreads its amount evenly over its
' span: cost over start to finish; baseline cost (and planned value) over the baseline dates; earned
' value and actual cost over the part of the span its percent complete covers. A period's value is
' the sum of the shares that fall in it, or "" when no task reaches it.
Public Class TimeScaleValues
    Implements IEnumerable(Of TimeScaleValue)

    Private ReadOnly items As New List(Of TimeScaleValue)

    ' PjTaskTimescaledData numbers the program asks for besides the named ones.
    Private Const BaselineCost As Integer = 6, SV As Integer = 13, CV As Integer = 83, CPI As Integer = 537, SPI As Integer = 538

    Friend Sub New(task As Task, fromDate As Date, toDate As Date, type As Integer, unit As Integer, count As Integer)
        Dim leaves As List(Of Task) = task.Leaves().ToList()
        Dim periodStart As Date = PeriodBegin(fromDate, unit, task.Owner)
        While periodStart <= toDate
            Dim periodEnd As Date = Advance(periodStart, unit, count)
            Dim value As Object
            Select Case type
                Case SV : value = Minus(Amount(leaves, PjTaskTimescaledData.pjTaskTimescaledBCWP, periodStart, periodEnd), Amount(leaves, PjTaskTimescaledData.pjTaskTimescaledBCWS, periodStart, periodEnd))
                Case CV : value = Minus(Amount(leaves, PjTaskTimescaledData.pjTaskTimescaledBCWP, periodStart, periodEnd), Amount(leaves, PjTaskTimescaledData.pjTaskTimescaledACWP, periodStart, periodEnd))
                Case CPI : value = Ratio(Amount(leaves, PjTaskTimescaledData.pjTaskTimescaledBCWP, periodStart, periodEnd), Amount(leaves, PjTaskTimescaledData.pjTaskTimescaledACWP, periodStart, periodEnd))
                Case SPI : value = Ratio(Amount(leaves, PjTaskTimescaledData.pjTaskTimescaledBCWP, periodStart, periodEnd), Amount(leaves, PjTaskTimescaledData.pjTaskTimescaledBCWS, periodStart, periodEnd))
                Case Else : value = Amount(leaves, type, periodStart, periodEnd)
            End Select
            items.Add(New TimeScaleValue(periodEnd, value))
            periodStart = periodEnd
        End While
    End Sub

    ' The sum of the tasks' shares in a period, or "" when none has a share there.
    Private Shared Function Amount(leaves As List(Of Task), type As Integer, periodStart As Date, periodEnd As Date) As Object
        Dim total As Double = 0
        Dim any As Boolean = False
        For Each t In leaves
            Dim amountOf As Double, s, f As Object
            Select Case type
                Case PjTaskTimescaledData.pjTaskTimescaledCost
                    amountOf = CDbl(t.Cost) : s = t.Start : f = t.Finish
                Case BaselineCost, PjTaskTimescaledData.pjTaskTimescaledBCWS
                    amountOf = CDbl(t.BaselineCost) : s = t.BaselineStart : f = t.BaselineFinish
                Case PjTaskTimescaledData.pjTaskTimescaledBCWP, PjTaskTimescaledData.pjTaskTimescaledACWP
                    amountOf = CDbl(If(type = PjTaskTimescaledData.pjTaskTimescaledBCWP, t.BCWP, t.ACWP))
                    s = t.Start
                    f = CDate(t.Start).AddMinutes((CDate(t.Finish) - CDate(t.Start)).TotalMinutes * CDbl(t.PercentComplete) / 100)
                    If CDbl(t.PercentComplete) = 0 Then Continue For
                Case Else
                    Throw New ArgumentException("Timescaled data not kept by this stand-in: " & type)
            End Select
            If Not (TypeOf s Is Date AndAlso TypeOf f Is Date) Then Continue For
            Dim part As Double = Task.Share(CDate(s), CDate(f), periodStart, periodEnd)
            If part > 0 Then
                total += amountOf * part
                any = True
            End If
        Next
        Return If(any, CObj(total), "")
    End Function

    Private Shared Function Minus(a As Object, b As Object) As Object
        If TypeOf a Is String AndAlso TypeOf b Is String Then Return ""
        Return If(TypeOf a Is Double, CDbl(a), 0) - If(TypeOf b Is Double, CDbl(b), 0)
    End Function

    Private Shared Function Ratio(a As Object, b As Object) As Object
        If Not TypeOf b Is Double OrElse CDbl(b) = 0 Then Return ""
        Return If(TypeOf a Is Double, CDbl(a), 0) / CDbl(b)
    End Function

    ' The start of the period holding a date; weeks begin on the project's first day of the week.
    Private Shared Function PeriodBegin(d As Date, unit As Integer, p As Project) As Date
        Select Case unit
            Case 0 : Return New Date(d.Year, 1, 1)
            Case 1 : Return New Date(d.Year, 3 * ((d.Month - 1) \ 3) + 1, 1)
            Case 2 : Return New Date(d.Year, d.Month, 1)
            Case 3
                Dim first As Integer = CInt(If(p.Values.ContainsKey("WeekStartDay"), p.Values("WeekStartDay"), 0))
                Return d.Date.AddDays(-((7 + d.DayOfWeek - first) Mod 7))
            Case 4 : Return d.Date
            Case 5 : Return d.Date.AddHours(d.Hour)
            Case 6 : Return d.Date.AddHours(d.Hour).AddMinutes(d.Minute)
            Case Else : Throw New ArgumentException("Timescale unit not kept by this stand-in: " & unit)
        End Select
    End Function

    Private Shared Function Advance(d As Date, unit As Integer, count As Integer) As Date
        Select Case unit
            Case 0 : Return d.AddYears(count)
            Case 1 : Return d.AddMonths(3 * count)
            Case 2 : Return d.AddMonths(count)
            Case 3 : Return d.AddDays(7 * count)
            Case 4 : Return d.AddDays(count)
            Case 5 : Return d.AddHours(count)
            Case Else : Return d.AddMinutes(count)
        End Select
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return items.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(index As Object) As TimeScaleValue
        Get
            Return items(CInt(index) - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator(Of TimeScaleValue) Implements IEnumerable(Of TimeScaleValue).GetEnumerator
        Return items.GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

Public Class TimeScaleValue
    Private ReadOnly periodEnd As Date
    Private ReadOnly amount As Object

    Friend Sub New(periodEnd As Date, amount As Object)
        Me.periodEnd = periodEnd
        Me.amount = amount
    End Sub

    ''' <summary>The period's value: a number, or "" when no task reaches the period.</summary>
    Public ReadOnly Property Value As Object
        Get
            Return amount
        End Get
    End Property

    Public ReadOnly Property EndDate As Date
        Get
            Return periodEnd
        End Get
    End Property
End Class
