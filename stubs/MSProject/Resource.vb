' Plain stand-in for Microsoft Project (the program is not on these machines): the resources of a
' project and their assignments to tasks, as read from the project file. A value the file does not
' carry is derived: a resource's work and cost add up its assignments, an assignment's dates are its
' task's, its peak is its units.
Public Class Resource
    Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly owner As Project
    Friend ReadOnly UniqueID As Integer

    Friend Sub New(owner As Project, uniqueId As Integer)
        Me.owner = owner
        Me.UniqueID = uniqueId
    End Sub

    Private Function Total(name As String, part As Func(Of Assignment, Object)) As Double
        If Values.ContainsKey(name) Then Return CDbl(Values(name))
        Return Assignments.Sum(Function(a) CDbl(part(a)))
    End Function

    Public ReadOnly Property Name As String
        Get
            Return CStr(If(Values.ContainsKey("Name"), Values("Name"), ""))
        End Get
    End Property

    Public ReadOnly Property Assignments As Assignments
        Get
            Return New Assignments(owner.AssignmentList.Where(Function(a) a.ResourceUID = UniqueID AndAlso a.Task IsNot Nothing))
        End Get
    End Property

    ''' <summary>Minutes of work.</summary>
    Public ReadOnly Property Work As Object
        Get
            Return Total("Work", Function(a) a.Work)
        End Get
    End Property

    Public ReadOnly Property BaselineWork As Object
        Get
            Return Total("BaselineWork", Function(a) a.BaselineWork)
        End Get
    End Property

    Public ReadOnly Property WorkVariance As Object
        Get
            Return CDbl(Work) - CDbl(BaselineWork)
        End Get
    End Property

    Public ReadOnly Property Cost As Object
        Get
            Return Total("Cost", Function(a) a.Cost)
        End Get
    End Property

    ''' <summary>The most units (1 = 100%) the resource works at once over its assignments.</summary>
    Public ReadOnly Property PeakUnits As Object
        Get
            If Values.ContainsKey("PeakUnits") Then Return Values("PeakUnits")
            Dim list = Assignments.ToList()
            Return list.Select(Function(a) list.Where(Function(b) CDate(b.Start) <= CDate(a.Start) AndAlso CDate(a.Start) < CDate(b.Finish) OrElse b Is a).
                Sum(Function(b) CDbl(b.Peak))).DefaultIfEmpty(0).Max()
        End Get
    End Property

    Public ReadOnly Property Overallocated As Boolean
        Get
            If Values.ContainsKey("Overallocated") Then Return CBool(Values("Overallocated"))
            Return CDbl(PeakUnits) > If(Values.ContainsKey("MaxUnits"), CDbl(Values("MaxUnits")), 1)
        End Get
    End Property
End Class

Public Class Assignment
    Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly owner As Project
    Friend ReadOnly TaskUID As Integer
    Friend ReadOnly ResourceUID As Integer

    Friend Sub New(owner As Project, taskUid As Integer, resourceUid As Integer)
        Me.owner = owner
        Me.TaskUID = taskUid
        Me.ResourceUID = resourceUid
    End Sub

    Friend ReadOnly Property Task As Task
        Get
            Return owner.Rows.FirstOrDefault(Function(t) t IsNot Nothing AndAlso t.UniqueID = TaskUID)
        End Get
    End Property

    Friend ReadOnly Property Resource As Resource
        Get
            Return owner.ResourceRows.FirstOrDefault(Function(r) r IsNot Nothing AndAlso r.UniqueID = ResourceUID)
        End Get
    End Property

    Private Function Number(name As String) As Double
        Return If(Values.ContainsKey(name), CDbl(Values(name)), 0)
    End Function

    Public ReadOnly Property TaskUniqueID As Integer
        Get
            Return TaskUID
        End Get
    End Property

    Public ReadOnly Property TaskID As Integer
        Get
            Return Task.ID
        End Get
    End Property

    Public ReadOnly Property TaskName As String
        Get
            Return Task.Name
        End Get
    End Property

    Public ReadOnly Property ResourceName As String
        Get
            Return Resource.Name
        End Get
    End Property

    Public ReadOnly Property Start As Object
        Get
            Return If(Values.ContainsKey("Start"), Values("Start"), Task.Start)
        End Get
    End Property

    Public ReadOnly Property Finish As Object
        Get
            Return If(Values.ContainsKey("Finish"), Values("Finish"), Task.Finish)
        End Get
    End Property

    Public ReadOnly Property ActualStart As Object
        Get
            Return If(Values.ContainsKey("ActualStart"), Values("ActualStart"), "NA")
        End Get
    End Property

    Public ReadOnly Property ActualFinish As Object
        Get
            Return If(Values.ContainsKey("ActualFinish"), Values("ActualFinish"), "NA")
        End Get
    End Property

    ''' <summary>Minutes of work.</summary>
    Public ReadOnly Property Work As Object
        Get
            Return Number("Work")
        End Get
    End Property

    Public ReadOnly Property ActualWork As Object
        Get
            Return Number("ActualWork")
        End Get
    End Property

    Public ReadOnly Property BaselineWork As Object
        Get
            Return Number("BaselineWork")
        End Get
    End Property

    Public ReadOnly Property WorkVariance As Object
        Get
            Return CDbl(Work) - CDbl(BaselineWork)
        End Get
    End Property

    Public ReadOnly Property Cost As Object
        Get
            Return Number("Cost")
        End Get
    End Property

    Public ReadOnly Property PercentWorkComplete As Object
        Get
            If Values.ContainsKey("PercentWorkComplete") Then Return CInt(Values("PercentWorkComplete"))
            Return If(CDbl(Work) = 0, 0, CInt(Math.Round(100 * CDbl(ActualWork) / CDbl(Work))))
        End Get
    End Property

    ''' <summary>The most units (1 = 100%) the assignment works at.</summary>
    Public ReadOnly Property Peak As Object
        Get
            Return If(Values.ContainsKey("PeakUnits"), Values("PeakUnits"), If(Values.ContainsKey("Units"), Values("Units"), 1.0))
        End Get
    End Property
End Class
