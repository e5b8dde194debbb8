' Plain stand-in for Microsoft Project (the program is not on these machines): a task of a project
' held in memory. A field the project file carries is answered as read (or as last set); one it does
' not carry is derived from the tasks: a summary task rolls up its outline children, a date that
' was never set reads "NA" as in Project, and the earned-value figures follow from the baseline,
' the percent complete and the status date. There is no scheduling: a new start moves the task's
' finish, keeping its working time, as in Project, and a new finish sets its duration.
Partial Public Class Task
    Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Friend ReadOnly PredecessorUIDs As New List(Of Integer)
    Friend ReadOnly Owner As Project
    Private ReadOnly uid As Integer

    Friend Sub New(owner As Project, uniqueId As Integer)
        Me.Owner = owner
        uid = uniqueId
    End Sub

    Friend Sub Store(name As String, value As Object)
        Owner.Changed = True
        Select Case Mspdi.KindOf(name)
            Case "D"c
                If value Is Nothing OrElse (TypeOf value Is String AndAlso (CStr(value) = "" OrElse UCase(CStr(value)) = "NA")) Then
                    Values.Remove(name)
                Else
                    Values(name) = CDate(value)
                End If
            Case "B"c
                Values(name) = Flag(value)
            Case "N"c, "M"c
                Values(name) = CDbl(value)
            Case Else
                Values(name) = CStr(value)
        End Select
    End Sub

    ' Project also takes "Yes"/"No" for a flag.
    Private Shared Function Flag(value As Object) As Boolean
        If TypeOf value Is String Then
            Select Case LCase(Trim(CStr(value)))
                Case "yes" : Return True
                Case "no", "" : Return False
            End Select
        End If
        Return CBool(value)
    End Function

    Friend Function DateOf(name As String) As Object
        Return If(Values.ContainsKey(name), Values(name), "NA")
    End Function

    Private Function TextOf(name As String) As String
        Return If(Values.ContainsKey(name), CStr(Values(name)), "")
    End Function

    Private Function NumberOf(name As String) As Double
        Return If(Values.ContainsKey(name), CDbl(Values(name)), 0)
    End Function

    Friend ReadOnly Property Children As List(Of Task)
        Get
            Return Owner.ChildrenOf(Me)
        End Get
    End Property

    ' A stored value, else the sum over the outline children, else the value for a plain task.
    Private Function RollUp(name As String, plain As Func(Of Double)) As Double
        If Values.ContainsKey(name) Then Return CDbl(Values(name))
        Dim kids As List(Of Task) = Children
        If kids.Count > 0 Then Return kids.Sum(Function(k) k.RollUp(name, Function() k.PlainValue(name)))
        Return plain()
    End Function

    ' Values a task without children has when its file does not carry them.
    Private Function PlainValue(name As String) As Double
        Select Case name
            Case "Cost" : Return Assignments.Sum(Function(a) CDbl(a.Cost))
            Case "Work" : Return Assignments.Sum(Function(a) CDbl(a.Work))
            Case "ActualWork" : Return Assignments.Sum(Function(a) CDbl(a.ActualWork))
            Case "ActualCost" : Return CDbl(Cost) * CDbl(PercentComplete) / 100
            Case "BCWP" : Return CDbl(BaselineCost) * CDbl(PercentComplete) / 100
            Case "BCWS" : Return CDbl(BaselineCost) * ShareBy(StatusDate())
            Case "ACWP" : Return RollUp("ActualCost", Function() PlainValue("ActualCost"))
            Case Else : Return 0
        End Select
    End Function

    ' The date the earned value is measured at: the project's status date, else its current date.
    Private Function StatusDate() As Date
        Return CDate(If(TypeOf Owner.StatusDate Is Date, Owner.StatusDate, Owner.CurrentDate))
    End Function

    ' The share of the baseline span passed by a date (1 for a baseline milestone before it).
    Private Function ShareBy(day As Date) As Double
        If Not (TypeOf BaselineStart Is Date AndAlso TypeOf BaselineFinish Is Date) Then Return 0
        Return Share(CDate(BaselineStart), CDate(BaselineFinish), Date.MinValue, day)
    End Function

    ' The share of the span [s, f] that falls in [periodStart, periodEnd); a zero span counts whole
    ' in the period that holds it.
    Friend Shared Function Share(s As Date, f As Date, periodStart As Date, periodEnd As Date) As Double
        If f <= s Then Return If(s >= periodStart AndAlso s < periodEnd, 1, 0)
        Dim overlap As Double = (Min(f, periodEnd) - Max(s, periodStart)).TotalMinutes
        Return Math.Max(0, overlap) / (f - s).TotalMinutes
    End Function

    Private Shared Function Min(a As Date, b As Date) As Date
        Return If(a < b, a, b)
    End Function

    Private Shared Function Max(a As Date, b As Date) As Date
        Return If(a > b, a, b)
    End Function

    Public ReadOnly Property UniqueID As Integer
        Get
            Return uid
        End Get
    End Property

    ''' <summary>The row number; 0 for the project summary task.</summary>
    Public ReadOnly Property ID As Integer
        Get
            Return Owner.Rows.IndexOf(Me) + 1
        End Get
    End Property

    Public Property Name As String
        Get
            If Values.ContainsKey("Name") OrElse Me IsNot Owner.SummaryTask Then Return TextOf("Name")
            Return If(Owner.Title <> "", Owner.Title, IO.Path.GetFileNameWithoutExtension(Owner.Name))
        End Get
        Set(value As String)
            Store("Name", value)
        End Set
    End Property

    Public Property OutlineLevel As Integer
        Get
            Return CInt(Values("OutlineLevel"))
        End Get
        Set(value As Integer)
            If Me Is Owner.SummaryTask OrElse value < 1 Then Throw New ArgumentOutOfRangeException(NameOf(OutlineLevel))
            Values("OutlineLevel") = value
            Owner.Changed = True
        End Set
    End Property

    ' The outline number (1.2.3) unless the file gives a WBS code.
    Public ReadOnly Property WBS As String
        Get
            If Values.ContainsKey("WBS") OrElse Me Is Owner.SummaryTask Then Return TextOf("WBS")
            Dim numbers As New List(Of Integer)
            For Each t In Owner.Rows.Take(Owner.Rows.IndexOf(Me) + 1)
                If t Is Nothing Then Continue For
                While numbers.Count > t.OutlineLevel
                    numbers.RemoveAt(numbers.Count - 1)
                End While
                While numbers.Count < t.OutlineLevel
                    numbers.Add(0)
                End While
                numbers(numbers.Count - 1) += 1
            Next
            Return String.Join(".", numbers)
        End Get
    End Property

    Public Property Notes As String
        Get
            Return TextOf("Notes")
        End Get
        Set(value As String)
            Store("Notes", value)
        End Set
    End Property

    Public ReadOnly Property HyperlinkAddress As String
        Get
            Return TextOf("HyperlinkAddress")
        End Get
    End Property

    ''' <summary>The subproject file a subproject task inserts, else "".</summary>
    Public ReadOnly Property Subproject As String
        Get
            Return TextOf("SubprojectName")
        End Get
    End Property

    ''' <summary>The name of the project the task belongs to, without its extension.</summary>
    Public ReadOnly Property Project As String
        Get
            Return IO.Path.GetFileNameWithoutExtension(Owner.Name)
        End Get
    End Property

    Public ReadOnly Property Parent As Project
        Get
            Return Owner
        End Get
    End Property

    Public ReadOnly Property Summary As Boolean
        Get
            Return Me Is Owner.SummaryTask OrElse Children.Count > 0
        End Get
    End Property

    Public Property Milestone As Boolean
        Get
            If Values.ContainsKey("Milestone") Then Return CBool(Values("Milestone"))
            Return Not Summary AndAlso CDbl(Duration) = 0
        End Get
        Set(value As Boolean)
            Store("Milestone", value)
        End Set
    End Property

    Public ReadOnly Property Critical As Boolean
        Get
            If Values.ContainsKey("Critical") Then Return CBool(Values("Critical"))
            If Summary Then Return Children.Any(Function(k) k.Critical)
            If Values.ContainsKey("LateFinish") AndAlso Values.ContainsKey("EarlyFinish") Then Return CDate(Values("LateFinish")) <= CDate(Values("EarlyFinish"))
            Return CDate(Finish) >= CDate(Owner.ProjectFinish) ' nothing after it to absorb a slip
        End Get
    End Property

    Public Property Estimated As Object
        Get
            Return Values.ContainsKey("Estimated") AndAlso CBool(Values("Estimated"))
        End Get
        Set(value As Object)
            Store("Estimated", value)
        End Set
    End Property

    Public Property Start As Object
        Get
            If Values.ContainsKey("Start") Then Return Values("Start")
            Dim kids As List(Of Task) = Children
            If kids.Count > 0 Then Return kids.Min(Function(k) CDate(k.Start))
            Return Owner.ProjectStart
        End Get
        Set(value As Object)
            ' As in Project, a new start moves a task, keeping its working time.
            Dim length As Double = CDbl(Duration)
            Store("Start", value)
            If Not Summary AndAlso Values.ContainsKey("Start") Then Values("Finish") = Owner.AfterWorkingMinutes(CDate(Values("Start")), length)
        End Set
    End Property

    Public Property Finish As Object
        Get
            If Values.ContainsKey("Finish") Then Return Values("Finish")
            Dim kids As List(Of Task) = Children
            If kids.Count > 0 Then Return kids.Max(Function(k) CDate(k.Finish))
            Return Start
        End Get
        Set(value As Object)
            Store("Finish", value)
            Values.Remove("Duration") ' the duration follows the new finish
        End Set
    End Property

    ''' <summary>Minutes of working time.</summary>
    Public ReadOnly Property Duration As Object
        Get
            If Values.ContainsKey("Duration") Then Return Values("Duration")
            Return Owner.WorkingMinutes(CDate(Start), CDate(Finish))
        End Get
    End Property

    Public ReadOnly Property Work As Object
        Get
            Return RollUp("Work", Function() PlainValue("Work"))
        End Get
    End Property

    Public ReadOnly Property ActualWork As Object
        Get
            Return RollUp("ActualWork", Function() PlainValue("ActualWork"))
        End Get
    End Property

    Public ReadOnly Property Cost As Object
        Get
            Return RollUp("Cost", Function() PlainValue("Cost"))
        End Get
    End Property

    Public Property PercentComplete As Object
        Get
            If Values.ContainsKey("PercentComplete") Then Return CInt(Values("PercentComplete"))
            Dim kids As List(Of Task) = Children
            Dim weight As Double = kids.Sum(Function(k) CDbl(k.Duration))
            If kids.Count = 0 OrElse weight = 0 Then Return 0
            Return CInt(Math.Round(kids.Sum(Function(k) CDbl(k.Duration) * CDbl(k.PercentComplete)) / weight))
        End Get
        Set(value As Object)
            If CDbl(value) < 0 OrElse CDbl(value) > 100 Then Throw New ArgumentOutOfRangeException(NameOf(PercentComplete))
            Store("PercentComplete", value)
        End Set
    End Property

    Public ReadOnly Property PercentWorkComplete As Object
        Get
            If Values.ContainsKey("PercentWorkComplete") Then Return CInt(Values("PercentWorkComplete"))
            Return If(CDbl(Work) = 0, PercentComplete, CInt(Math.Round(100 * CDbl(ActualWork) / CDbl(Work))))
        End Get
    End Property

    Public ReadOnly Property PhysicalPercentComplete As Object
        Get
            Return CInt(NumberOf("PhysicalPercentComplete"))
        End Get
    End Property

    Public Property BaselineStart As Object
        Get
            Return DateOf("BaselineStart")
        End Get
        Set(value As Object)
            Store("BaselineStart", value)
        End Set
    End Property

    Public Property BaselineFinish As Object
        Get
            Return DateOf("BaselineFinish")
        End Get
        Set(value As Object)
            Store("BaselineFinish", value)
        End Set
    End Property

    Public ReadOnly Property BaselineCost As Object
        Get
            Return RollUp("BaselineCost", Function() 0)
        End Get
    End Property

    ''' <summary>Earned value: baseline cost of the work done.</summary>
    Public ReadOnly Property BCWP As Object
        Get
            Return RollUp("BCWP", Function() PlainValue("BCWP"))
        End Get
    End Property

    ''' <summary>Planned value: baseline cost of the work due by the status date.</summary>
    Public ReadOnly Property BCWS As Object
        Get
            Return RollUp("BCWS", Function() PlainValue("BCWS"))
        End Get
    End Property

    ''' <summary>Actual cost of the work done.</summary>
    Public ReadOnly Property ACWP As Object
        Get
            Return RollUp("ACWP", Function() PlainValue("ACWP"))
        End Get
    End Property

    Public ReadOnly Property CV As Object
        Get
            Return CDbl(BCWP) - CDbl(ACWP)
        End Get
    End Property

    Public ReadOnly Property SV As Object
        Get
            Return CDbl(BCWP) - CDbl(BCWS)
        End Get
    End Property

    Public ReadOnly Property CostVariance As Object
        Get
            Return CDbl(Cost) - CDbl(BaselineCost)
        End Get
    End Property

    ''' <summary>Working minutes from the baseline start to the start (0 without a baseline).</summary>
    Public ReadOnly Property StartVariance As Object
        Get
            Return If(TypeOf BaselineStart Is Date, Owner.WorkingMinutes(CDate(BaselineStart), CDate(Start)), 0)
        End Get
    End Property

    Public ReadOnly Property FinishVariance As Object
        Get
            Return If(TypeOf BaselineFinish Is Date, Owner.WorkingMinutes(CDate(BaselineFinish), CDate(Finish)), 0)
        End Get
    End Property

    ''' <summary>Complete, future (starts after the status date), late (behind the share of its span
    ''' passed by the status date) or on schedule.</summary>
    Public ReadOnly Property Status As PjStatusType
        Get
            If CDbl(PercentComplete) >= 100 Then Return PjStatusType.pjComplete
            Dim day As Date = StatusDate()
            If CDate(Start) > day Then Return PjStatusType.pjFutureTask
            Dim due As Double = 100 * Share(CDate(Start), CDate(Finish), Date.MinValue, day)
            Return If(CDbl(PercentComplete) < due, PjStatusType.pjLate, PjStatusType.pjOnSchedule)
        End Get
    End Property

    Public ReadOnly Property ActualStart As Object
        Get
            Return DateOf("ActualStart")
        End Get
    End Property

    Public ReadOnly Property ActualFinish As Object
        Get
            Return DateOf("ActualFinish")
        End Get
    End Property

    Public ReadOnly Property Created As Object
        Get
            Return If(Values.ContainsKey("CreateDate"), Values("CreateDate"), Owner.DateValue("CreationDate"))
        End Get
    End Property

    Public ReadOnly Property ConstraintDate As Object
        Get
            Return DateOf("ConstraintDate")
        End Get
    End Property

    Public ReadOnly Property Deadline As Object
        Get
            Return DateOf("Deadline")
        End Get
    End Property

    ' Without a schedule to compute slack, early and late dates are the task's own dates.
    Public ReadOnly Property EarlyStart As Object
        Get
            Return If(Values.ContainsKey("EarlyStart"), Values("EarlyStart"), Start)
        End Get
    End Property

    Public ReadOnly Property EarlyFinish As Object
        Get
            Return If(Values.ContainsKey("EarlyFinish"), Values("EarlyFinish"), Finish)
        End Get
    End Property

    Public ReadOnly Property LateStart As Object
        Get
            Return If(Values.ContainsKey("LateStart"), Values("LateStart"), Start)
        End Get
    End Property

    Public ReadOnly Property LateFinish As Object
        Get
            Return If(Values.ContainsKey("LateFinish"), Values("LateFinish"), Finish)
        End Get
    End Property

    Public ReadOnly Property [Resume] As Object
        Get
            Return DateOf("Resume")
        End Get
    End Property

    Public ReadOnly Property [Stop] As Object
        Get
            Return DateOf("Stop")
        End Get
    End Property

    Public ReadOnly Property OutlineChildren As Tasks
        Get
            Return New Tasks(Owner, Children)
        End Get
    End Property

    Public ReadOnly Property Assignments As Assignments
        Get
            Return New Assignments(Owner.AssignmentList.Where(Function(a) a.TaskUID = uid AndAlso a.Resource IsNot Nothing))
        End Get
    End Property

    Public ReadOnly Property SuccessorTasks As Tasks
        Get
            Return New Tasks(Owner, Owner.Rows.Where(Function(t) t IsNot Nothing AndAlso t.PredecessorUIDs.Contains(uid)).ToList())
        End Get
    End Property

    ''' <summary>IDs of the successors, comma separated.</summary>
    Public ReadOnly Property Successors As String
        Get
            Return String.Join(",", SuccessorTasks.Select(Function(t) t.ID))
        End Get
    End Property

    Public ReadOnly Property UniqueIDSuccessors As String
        Get
            Return String.Join(",", SuccessorTasks.Select(Function(t) t.UniqueID))
        End Get
    End Property

    ''' <summary>A field's value as text, by its field constant (Application.FieldNameToFieldConstant).</summary>
    Public Function GetField(FieldID As PjField) As String
        Dim field As String = Mspdi.FieldOfConstant(FieldID, Owner)
        If field Is Nothing Then Throw New ArgumentException("No such field: " & CInt(FieldID))
        Return FieldText(field)
    End Function

    ' A field's value as the user sees it: a flag as Yes/No, a date without a time of midnight.
    Friend Function FieldText(field As String) As String
        Dim prop = GetType(Task).GetProperty(field)
        Dim value As Object = If(prop IsNot Nothing, prop.GetValue(Me), If(Values.ContainsKey(field), Values(field), Nothing))
        If value Is Nothing Then Return If(Mspdi.KindOf(field) = "D"c, "NA", If(Mspdi.KindOf(field) = "B"c, "No", If(Mspdi.KindOf(field) = "S"c, "", "0")))
        If TypeOf value Is Boolean Then Return If(CBool(value), "Yes", "No")
        Return CStr(value)
    End Function

    ''' <summary>The task's values per period from StartDate to EndDate: Type is a
    ''' PjTaskTimescaledData number, TimeScaleUnit a PjTimescaleUnit number (0 years, 1 quarters,
    ''' 2 months, 3 weeks, 4 days, 5 hours, 6 minutes), Count the units per period.</summary>
    Public Function TimeScaleData(StartDate As Object, EndDate As Object, Type As Object, TimeScaleUnit As Object, Count As Object) As TimeScaleValues
        Return New TimeScaleValues(Me, CDate(StartDate), CDate(EndDate), CInt(Type), CInt(TimeScaleUnit), Math.Max(1, CInt(Count)))
    End Function

    ' Plain tasks under this one (itself when it has no children).
    Friend Function Leaves() As IEnumerable(Of Task)
        Dim kids As List(Of Task) = Children
        Return If(kids.Count = 0, {Me}, kids.SelectMany(Function(k) k.Leaves()))
    End Function
End Class
