' Plain stand-in for Microsoft Project (the program is not on these machines): a project held in
' memory, read from and written to Microsoft Project XML (Mspdi), and the collections it hands out.
' It is not Microsoft Project: nothing is scheduled; values a file does not carry are derived from
' the tasks when read (roll-ups of summary tasks, variances, earned value).
Public Class Project
    Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Friend ReadOnly Rows As New List(Of Task)            ' row i-1 is the task with ID i; Nothing is a blank row
    Friend ReadOnly ResourceRows As New List(Of Resource)
    Friend ReadOnly AssignmentList As New List(Of Assignment)
    Friend ReadOnly CustomIDs As New Dictionary(Of Integer, String)  ' FieldID -> custom field, from the file
    Friend ReadOnly Aliases As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Friend ReadOnly EnterpriseFields As New Dictionary(Of Integer, String) ' FieldID -> name, from a project server's file
    Friend ReadOnly WorkingDays As Boolean() = {False, True, True, True, True, True, False} ' Sunday to Saturday
    Friend ReadOnly Selected As New List(Of Task)
    Friend ReadOnly Tables As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase) ' table -> its fields
    Friend SummaryTask As Task
    Friend CalendarName As String = "Standard"
    Friend FileName As String       ' full path, or "" for a project never saved
    Friend UntitledName As String
    Friend CurrentViewName As String = Application.TaskViews(0)
    Friend WindowVisible As Boolean = True
    Friend Changed As Boolean

    Friend Sub New(fileName As String)
        Me.FileName = fileName
    End Sub

    Friend Function AllTasks() As IEnumerable(Of Task)
        Return {ProjectSummaryTask}.Concat(Rows.Where(Function(t) t IsNot Nothing))
    End Function

    Friend Function NextTaskUid() As Integer
        Return AllTasks().Select(Function(t) t.UniqueID).DefaultIfEmpty(0).Max() + 1
    End Function

    Friend Function FieldIdOf(field As String) As Integer
        For Each pair In CustomIDs
            If String.Equals(pair.Value, field, StringComparison.OrdinalIgnoreCase) Then Return pair.Key
        Next
        Return Mspdi.FieldIDs(field)
    End Function

    ' Outline children: the rows after a task, one level deeper, up to the next row at its level or above.
    Friend Function ChildrenOf(parent As Task) As List(Of Task)
        Dim children As New List(Of Task)
        Dim level As Integer = parent.OutlineLevel
        Dim start As Integer = If(parent Is SummaryTask, 0, Rows.IndexOf(parent) + 1)
        If start = 0 AndAlso parent IsNot SummaryTask Then Return children
        For i = start To Rows.Count - 1
            Dim t As Task = Rows(i)
            If t Is Nothing Then Continue For
            If t.OutlineLevel <= level Then Exit For
            If t.OutlineLevel = level + 1 Then children.Add(t)
        Next
        Return children
    End Function

    Friend Function AddTask(name As String) As Task
        Dim t As New Task(Me, NextTaskUid())
        t.Values("Name") = name
        Dim last As Task = Rows.LastOrDefault(Function(r) r IsNot Nothing)
        t.Values("OutlineLevel") = If(last Is Nothing, 1, last.OutlineLevel)
        t.Values("Start") = ProjectStart
        t.Values("Finish") = ProjectStart
        t.Values("Estimated") = True
        Rows.Add(t)
        Changed = True
        Return t
    End Function

    Friend Function MinutesPerDay() As Double
        Return If(Values.ContainsKey("MinutesPerDay"), CDbl(Values("MinutesPerDay")), 480)
    End Function

    ' Working time between two moments: the calendar's working days between their dates, plus the
    ' difference of their times of day (at most a working day).
    Friend Function WorkingMinutes(fromDate As Date, toDate As Date) As Double
        If toDate < fromDate Then Return -WorkingMinutes(toDate, fromDate)
        Dim days As Integer = 0
        Dim d As Date = fromDate.Date
        While d < toDate.Date
            If WorkingDays(d.DayOfWeek) Then days += 1
            d = d.AddDays(1)
        End While
        Dim perDay As Double = MinutesPerDay()
        Return days * perDay + Math.Max(-perDay, Math.Min(perDay, (toDate.TimeOfDay - fromDate.TimeOfDay).TotalMinutes))
    End Function

    ' The moment a span of working time from a start ends (the inverse of WorkingMinutes).
    Friend Function AfterWorkingMinutes(fromDate As Date, minutes As Double) As Date
        Dim perDay As Double = MinutesPerDay()
        Dim days As Integer = CInt(Math.Floor(Math.Max(0, minutes) / perDay))
        Dim d As Date = fromDate.Date
        Dim left As Integer = days
        While left > 0
            If WorkingDays(d.DayOfWeek) Then left -= 1
            d = d.AddDays(1)
        End While
        Return d + fromDate.TimeOfDay + TimeSpan.FromMinutes(Math.Max(0, minutes) - days * perDay)
    End Function

    Friend Function DateValue(name As String) As Object
        Return If(Values.ContainsKey(name), Values(name), "NA")
    End Function

    Friend Sub Store(name As String, value As Object)
        If value Is Nothing OrElse (TypeOf value Is String AndAlso (CStr(value) = "" OrElse UCase(CStr(value)) = "NA") AndAlso Mspdi.KindOf(name) = "D"c) Then
            Values.Remove(name)
        Else
            Values(name) = If(Mspdi.KindOf(name) = "D"c, CDate(value), value)
        End If
        Changed = True
    End Sub

    ' As in the interop assembly, where both are interfaces, an Application may be assigned where a
    ' Project is declared; it is not one, so the assignment fails when it runs, as it does there.
    Public Shared Narrowing Operator CType(application As Application) As Project
        Throw New InvalidCastException("An Application object is not a Project.")
    End Operator

    Public ReadOnly Property Application As Application
        Get
            Return New Application()
        End Get
    End Property

    Public ReadOnly Property Parent As Application
        Get
            Return New Application()
        End Get
    End Property

    Public ReadOnly Property Name As String
        Get
            Return If(FileName = "", UntitledName, IO.Path.GetFileName(FileName))
        End Get
    End Property

    Public ReadOnly Property FullName As String
        Get
            Return If(FileName = "", UntitledName, FileName)
        End Get
    End Property

    Public ReadOnly Property Path As String
        Get
            Return If(FileName = "", "", IO.Path.GetDirectoryName(FileName))
        End Get
    End Property

    Public Property Title As String
        Get
            Return CStr(If(Values.ContainsKey("Title"), Values("Title"), ""))
        End Get
        Set(value As String)
            Store("Title", value)
        End Set
    End Property

    Public Property Subject As String
        Get
            Return CStr(If(Values.ContainsKey("Subject"), Values("Subject"), ""))
        End Get
        Set(value As String)
            Store("Subject", value)
        End Set
    End Property

    Public ReadOnly Property Author As String
        Get
            Return CStr(If(Values.ContainsKey("Author"), Values("Author"), ""))
        End Get
    End Property

    Public Property Comments As String
        Get
            Return CStr(If(Values.ContainsKey("Comments"), Values("Comments"), ""))
        End Get
        Set(value As String)
            Store("Comments", value)
        End Set
    End Property

    ''' <summary>A project whose file carries a project server's enterprise fields is an enterprise
    ''' project, checked out to the user.</summary>
    Public ReadOnly Property Type As PjProjectType
        Get
            Return If(EnterpriseFields.Count > 0, CType(2, PjProjectType), PjProjectType.pjProjectTypeNonEnterprise) ' 2: enterprise, checked out
        End Get
    End Property

    Public Property ProjectStart As Object
        Get
            If Values.ContainsKey("StartDate") Then Return Values("StartDate")
            Dim starts = Rows.Where(Function(t) t IsNot Nothing AndAlso t.Values.ContainsKey("Start")).Select(Function(t) CDate(t.Values("Start")))
            Return If(starts.Any(), starts.Min(), Date.Today)
        End Get
        Set(value As Object)
            Store("StartDate", value)
        End Set
    End Property

    Public Property ProjectFinish As Object
        Get
            If Values.ContainsKey("FinishDate") Then Return Values("FinishDate")
            Dim finishes = Rows.Where(Function(t) t IsNot Nothing AndAlso t.Values.ContainsKey("Finish")).Select(Function(t) CDate(t.Values("Finish")))
            Return If(finishes.Any(), finishes.Max(), ProjectStart)
        End Get
        Set(value As Object)
            Store("FinishDate", value)
        End Set
    End Property

    Public ReadOnly Property Start As Object
        Get
            Return ProjectStart
        End Get
    End Property

    Public ReadOnly Property Finish As Object
        Get
            Return ProjectFinish
        End Get
    End Property

    Public ReadOnly Property StatusDate As Object
        Get
            Return DateValue("StatusDate")
        End Get
    End Property

    Public ReadOnly Property CurrentDate As Object
        Get
            Return If(Values.ContainsKey("CurrentDate"), Values("CurrentDate"), Date.Now)
        End Get
    End Property

    Public ReadOnly Property HoursPerDay As Object
        Get
            Return MinutesPerDay() / 60
        End Get
    End Property

    Public ReadOnly Property HoursPerWeek As Object
        Get
            Return If(Values.ContainsKey("MinutesPerWeek"), CDbl(Values("MinutesPerWeek")), 5 * MinutesPerDay()) / 60
        End Get
    End Property

    ' MSPDI DurationFormat numbers the units as PjUnit does (7 days, 5 hours ...).
    Public Property DefaultDurationUnits As PjUnit
        Get
            Return CType(If(Values.ContainsKey("DurationFormat"), CInt(Values("DurationFormat")), PjUnit.pjDay), PjUnit)
        End Get
        Set(value As PjUnit)
            Store("DurationFormat", CDbl(value))
        End Set
    End Property

    ' MSPDI WorkFormat 1 minutes, 2 hours, 3 days, 4 weeks, 5 months; PjUnit 3, 5, 7, 9, 11.
    Public ReadOnly Property DefaultWorkUnits As PjUnit
        Get
            Return CType(2 * If(Values.ContainsKey("WorkFormat"), CInt(Values("WorkFormat")), 2) + 1, PjUnit)
        End Get
    End Property

    Public Property DefaultTaskType As Object
        Get
            Return If(Values.ContainsKey("DefaultTaskType"), Values("DefaultTaskType"), 0)
        End Get
        Set(value As Object)
            Store("DefaultTaskType", CDbl(value))
        End Set
    End Property

    Public Property AutoSplitTasks As Boolean
        Get
            Return Not Values.ContainsKey("AutoSplitTasks") OrElse CBool(Values("AutoSplitTasks"))
        End Get
        Set(value As Boolean)
            Store("AutoSplitTasks", value)
        End Set
    End Property

    Public ReadOnly Property Calendar As ProjectCalendar
        Get
            Return New ProjectCalendar(Me)
        End Get
    End Property

    Public ReadOnly Property CurrentView As String
        Get
            Return CurrentViewName
        End Get
    End Property

    Public ReadOnly Property TaskViewList As ViewList
        Get
            Return New ViewList(Application.TaskViews)
        End Get
    End Property

    Public ReadOnly Property ResourceViewList As ViewList
        Get
            Return New ViewList(Application.ResourceViews)
        End Get
    End Property

    ' The project summary task (ID 0): the file's, or one whose values all roll up from the tasks.
    Public ReadOnly Property ProjectSummaryTask As Task
        Get
            If SummaryTask Is Nothing Then
                SummaryTask = New Task(Me, 0)
                SummaryTask.Values("OutlineLevel") = 0
            End If
            Return SummaryTask
        End Get
    End Property

    Public ReadOnly Property ResourcePoolName As String
        Get
            Return "" ' projects here share no resource pool
        End Get
    End Property

    Public ReadOnly Property Tasks As Tasks
        Get
            Return New Tasks(Me, Rows)
        End Get
    End Property

    Public ReadOnly Property Resources As Resources
        Get
            Return New Resources(ResourceRows)
        End Get
    End Property

    Public ReadOnly Property Subprojects As Subprojects
        Get
            Return New Subprojects(Rows.Where(Function(t) t IsNot Nothing AndAlso t.Subproject <> "").Count())
        End Get
    End Property
End Class

''' <summary>The open projects of the application.</summary>
Public Class Projects
    ''' <summary>A new, empty project, which becomes the active one.</summary>
    Public Function Add() As Project
        Dim p As New Project("")
        Dim n As Integer = 1
        While Application.Open.Any(Function(o) o.Name = "Project" & n)
            n += 1
        End While
        p.UntitledName = "Project" & n
        p.Values("CreationDate") = Date.Now
        p.Values("StartDate") = Date.Today
        p.Changed = True
        Application.Activate(p)
        Return p
    End Function
End Class

''' <summary>Tasks by row (ID); an item is Nothing for a blank row.</summary>
Public Class Tasks
    Implements IEnumerable(Of Task)

    Private ReadOnly owner As Project
    Private ReadOnly items As IList(Of Task)

    Friend Sub New(owner As Project, items As IList(Of Task))
        Me.owner = owner
        Me.items = items
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return items.Count
        End Get
    End Property

    ''' <summary>The task at a position (1 first), or the one with a name.</summary>
    Default Public ReadOnly Property Item(index As Object) As Task
        Get
            If TypeOf index Is String AndAlso Not IsNumeric(index) Then
                Return items.First(Function(t) t IsNot Nothing AndAlso String.Equals(t.Name, CStr(index), StringComparison.OrdinalIgnoreCase))
            End If
            Return items(CInt(index) - 1)
        End Get
    End Property

    ''' <summary>The task with a unique ID, for Item(UniqueID:=n); the empty ParamArray only keeps
    ''' Item(n) choosing the position.</summary>
    Default Public ReadOnly Property Item(UniqueID As Object, ParamArray unused As Object()) As Task
        Get
            Return items.First(Function(t) t IsNot Nothing AndAlso t.UniqueID = CInt(UniqueID))
        End Get
    End Property

    Public ReadOnly Property Application As Application
        Get
            Return New Application()
        End Get
    End Property

    ''' <summary>A new task in the next row, at the outline level of the last task.</summary>
    Public Function Add(Optional Name As Object = Nothing) As Task
        If items IsNot owner.Rows Then Throw New InvalidOperationException("Tasks can only be added to a project's own task list.")
        Return owner.AddTask(If(Name Is Nothing OrElse TypeOf Name Is Global.System.Reflection.Missing, "", CStr(Name)))
    End Function

    Public Function GetEnumerator() As IEnumerator(Of Task) Implements IEnumerable(Of Task).GetEnumerator
        Return items.ToList().GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

Public Class Resources
    Implements IEnumerable(Of Resource)

    Private ReadOnly items As IList(Of Resource)

    Friend Sub New(items As IList(Of Resource))
        Me.items = items
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return items.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator(Of Resource) Implements IEnumerable(Of Resource).GetEnumerator
        Return items.ToList().GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

Public Class Assignments
    Implements IEnumerable(Of Assignment)

    Private ReadOnly items As List(Of Assignment)

    Friend Sub New(items As IEnumerable(Of Assignment))
        Me.items = items.ToList()
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return items.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator(Of Assignment) Implements IEnumerable(Of Assignment).GetEnumerator
        Return items.GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

''' <summary>The subprojects inserted in a project: tasks that name a subproject file.</summary>
Public Class Subprojects
    Private ReadOnly n As Integer

    Friend Sub New(count As Integer)
        n = count
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return n
        End Get
    End Property
End Class

''' <summary>The project calendar's week: WeekDays(1) is Sunday, WeekDays(7) Saturday.</summary>
Public Class ProjectCalendar
    Private ReadOnly owner As Project

    Friend Sub New(owner As Project)
        Me.owner = owner
    End Sub

    Public ReadOnly Property WeekDays As CalendarDays
        Get
            Return New CalendarDays(owner)
        End Get
    End Property
End Class

Public Class CalendarDays
    Private ReadOnly owner As Project

    Friend Sub New(owner As Project)
        Me.owner = owner
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return owner.WorkingDays.Length
        End Get
    End Property

    Default Public ReadOnly Property Item(index As Object) As CalendarDay
        Get
            If CInt(index) < 1 OrElse CInt(index) > 7 Then Throw New ArgumentOutOfRangeException(NameOf(index))
            Return New CalendarDay(owner, CInt(index) - 1)
        End Get
    End Property
End Class

Public Class CalendarDay
    Private ReadOnly owner As Project
    Private ReadOnly day As Integer

    Friend Sub New(owner As Project, day As Integer)
        Me.owner = owner
        Me.day = day
    End Sub

    Public Property Working As Boolean
        Get
            Return owner.WorkingDays(day)
        End Get
        Set(value As Boolean)
            owner.WorkingDays(day) = value
            owner.Changed = True
        End Set
    End Property
End Class

''' <summary>A list of view names.</summary>
Public Class ViewList
    Implements IEnumerable(Of String)

    Private ReadOnly names As IList(Of String)

    Friend Sub New(names As IList(Of String))
        Me.names = names
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return names.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(index As Object) As String
        Get
            Return names(CInt(index) - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator(Of String) Implements IEnumerable(Of String).GetEnumerator
        Return names.GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class
