' Plain stand-in for Microsoft Project's Application (the program is not on these machines).
' CreateObject("MSProject.Application") finds this class by its ProgId: Mono's CreateObject looks
' through the .dll and .exe files beside the program for a class with that ProgId. As Project runs
' once per machine, every Application object of a process shares the same open projects.
' FileOpen and FileOpenEx read Microsoft Project XML (Mspdi) whatever the extension; with no file
' name they show an open dialog. Nothing is drawn: ViewApply sets the current view, TableEdit keeps a
' table's fields, and the timescale, bar, zoom, row-height and outline calls only check their
' project (and task).
' Project outlives the programs that drive it; this stand-in lives in the program's process, so when
' the process ends it keeps each open project the program changed (not one opened read-only) as a
' user saving it would: back to its file, or a new project to <Documents>/<name>.xml.
' Project may already be running with files open: the environment variable MSPROJECT_OPEN_FILES names
' them (paths separated by the path separator, ":" here, ";" on Windows); they are open from the
' first use of Project in the process, and the last is the active project. MSPROJECT_SELECTED_TASKS
' gives the IDs (row numbers, separated by commas) of the tasks selected in it; a value with no number
' (such as "none") selects no task. Otherwise a project made active with nothing selected has its first
' task selected.
<Global.System.Runtime.InteropServices.ProgId("MSProject.Application")>
Public Class Application
    Friend Shared ReadOnly Open As New List(Of Project)
    Friend Shared ReadOnly TaskViews As String() = {"Gantt Chart", "Task Usage", "Network Diagram"}
    Friend Shared ReadOnly ResourceViews As String() = {"Resource Sheet", "Resource Usage"}
    Private Shared ReadOnly ReadOnlyProjects As New List(Of Project)
    Private Shared active As Project
    Private Shared alerts As Boolean = True
    Private Shared shown As Boolean
    Private Shared state As Object = 1 ' PjWindowState: 1 normal, 2 minimized, 3 maximized
    Private Shared calculationMode As Object = PjCalculation.pjAutomatic

    Shared Sub New()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() KeepChangedProjects()
        Dim running As String = Environment.GetEnvironmentVariable("MSPROJECT_OPEN_FILES")
        If String.IsNullOrEmpty(running) Then Return
        For Each file In running.Split({IO.Path.PathSeparator}, StringSplitOptions.RemoveEmptyEntries)
            Activate(Mspdi.ReadProject(file))
        Next
        Dim picked As String = Environment.GetEnvironmentVariable("MSPROJECT_SELECTED_TASKS")
        If picked Is Nothing OrElse active Is Nothing Then Return
        active.Selected.Clear()
        For Each id In picked.Split(","c).Where(AddressOf IsNumeric)
            active.Selected.Add(active.Rows(CInt(id) - 1)) ' a blank row is Nothing, as in Project
        Next
    End Sub

    Friend Shared Sub Activate(p As Project)
        If Not Open.Contains(p) Then Open.Add(p)
        active = p
        If p.Selected.Count = 0 Then p.Selected.AddRange(p.Rows.Where(Function(t) t IsNot Nothing).Take(1))
    End Sub

    Private Shared Sub KeepChangedProjects()
        For Each p In Open.Where(Function(o) o.Changed AndAlso Not ReadOnlyProjects.Contains(o)).ToList()
            SaveProject(p)
        Next
    End Sub

    Private Shared Sub SaveProject(p As Project)
        If p.FileName = "" Then
            Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            If folder = "" Then folder = Environment.CurrentDirectory
            IO.Directory.CreateDirectory(folder)
            p.FileName = IO.Path.Combine(folder, p.UntitledName & ".xml")
        End If
        Mspdi.WriteProject(p, p.FileName)
        p.Changed = False
    End Sub

    ' The active project; Project raises an error for calls that need one when none is open.
    Private Shared Function Current() As Project
        If active Is Nothing Then Throw New InvalidOperationException("No project is open.")
        Return active
    End Function

    Private Shared Function Given(value As Object) As Boolean
        Return value IsNot Nothing AndAlso Not TypeOf value Is Global.System.Reflection.Missing
    End Function

    Public ReadOnly Property Application As Application
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property Version As String
        Get
            Return GetType(Application).Assembly.GetName().Version.ToString(2)
        End Get
    End Property

    Public ReadOnly Property Projects As Projects
        Get
            Return New Projects()
        End Get
    End Property

    Public ReadOnly Property ActiveProject As Project
        Get
            Return active
        End Get
    End Property

    Public ReadOnly Property ActiveSelection As Selection
        Get
            Return New Selection(Current())
        End Get
    End Property

    Public ReadOnly Property ActiveCell As Cell
        Get
            Return New Cell(Current().Selected.FirstOrDefault())
        End Get
    End Property

    Public ReadOnly Property ActiveWindow As ProjectWindow
        Get
            Return If(active Is Nothing, Nothing, New ProjectWindow(active))
        End Get
    End Property

    Public ReadOnly Property Windows As ProjectWindows
        Get
            Return New ProjectWindows()
        End Get
    End Property

    Public Property Visible As Boolean
        Get
            Return shown
        End Get
        Set(value As Boolean)
            shown = value
        End Set
    End Property

    Public Property WindowState As Object
        Get
            Return state
        End Get
        Set(value As Object)
            state = value
        End Set
    End Property

    Public Function AppMaximize() As Boolean
        state = 3
        Return True
    End Function

    Public Function AppMinimize() As Boolean
        state = 2
        Return True
    End Function

    Public Function AppRestore() As Boolean
        state = 1
        Return True
    End Function

    Public Function WindowActivate(Optional WindowName As Object = Nothing, Optional DialogID As Object = Nothing, Optional TopPane As Object = Nothing) As Boolean
        If Given(WindowName) Then Activate(Open.First(Function(p) String.Equals(p.Name, CStr(WindowName), StringComparison.OrdinalIgnoreCase)))
        Return True
    End Function

    Public Property DisplayAlerts As Boolean
        Get
            Return alerts
        End Get
        Set(value As Boolean)
            alerts = value
        End Set
    End Property

    Public Property Calculation As Object
        Get
            Return calculationMode
        End Get
        Set(value As Object)
            calculationMode = value
        End Set
    End Property

    ''' <summary>Nothing to compute: a stand-in derives roll-ups and variances whenever they are read.</summary>
    Public Function CalculateProject() As Boolean
        Current()
        Return True
    End Function

    Public ReadOnly Property DecimalSeparator As String
        Get
            Return CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        End Get
    End Property

    Public ReadOnly Property ListSeparator As String
        Get
            Return CultureInfo.CurrentCulture.TextInfo.ListSeparator
        End Get
    End Property

    ''' <summary>PjWeekday of the active project's first day of the week (1 Sunday to 7 Saturday).</summary>
    Public ReadOnly Property StartWeekOn As Object
        Get
            Dim p As Project = Current()
            Return CInt(If(p.Values.ContainsKey("WeekStartDay"), p.Values("WeekStartDay"), 0)) + 1
        End Get
    End Property

    ''' <summary>Minutes of duration as text in a unit (PjUnit: 3 minutes, 5 hours, 7 days, 9 weeks,
    ''' 11 months), using the active project's hours per day and week and days per month.</summary>
    Public Function DurationFormat(Duration As Object, Optional Units As Object = Nothing) As String
        Dim p As Project = active
        Dim perDay As Double = If(p Is Nothing, 480, p.MinutesPerDay())
        Dim perWeek As Double = If(p IsNot Nothing AndAlso p.Values.ContainsKey("MinutesPerWeek"), CDbl(p.Values("MinutesPerWeek")), 5 * perDay)
        Dim perMonth As Double = perDay * If(p IsNot Nothing AndAlso p.Values.ContainsKey("DaysPerMonth"), CDbl(p.Values("DaysPerMonth")), 20)
        Dim unit As Integer = If(Given(Units), CInt(Units), If(p Is Nothing, PjUnit.pjDay, p.DefaultDurationUnits))
        Dim size As Double, label As String
        Select Case unit
            Case 3 : size = 1 : label = "min"
            Case 5 : size = 60 : label = "hr"
            Case 7 : size = perDay : label = "day"
            Case 9 : size = perWeek : label = "wk"
            Case 11 : size = perMonth : label = "mon"
            Case Else : Throw New ArgumentException("Not a duration unit: " & unit)
        End Select
        Dim amount As Double = Math.Round(CDbl(Duration) / size, 2)
        Return amount.ToString(CultureInfo.CurrentCulture) & " " & label & If(amount = 1, "", "s")
    End Function

    Public Function FieldNameToFieldConstant(FieldName As String, Optional FieldType As Object = PjFieldType.pjTask) As PjField
        Dim field As String = Mspdi.TaskField(FieldName, active)
        If field Is Nothing OrElse (Given(FieldType) AndAlso CInt(FieldType) <> PjFieldType.pjTask) Then Throw New ArgumentException("No such task field: " & FieldName)
        Return CType(Mspdi.FieldConstant(field, active), PjField)
    End Function

    ''' <summary>The field's name, or its alias where the active project gives one. In an enterprise
    ''' project, an enterprise field constant that names no field of its server is "Unavailable".</summary>
    Public Function FieldConstantToFieldName(Field As Object) As String
        If active IsNot Nothing AndAlso active.Type <> PjProjectType.pjProjectTypeNonEnterprise AndAlso CInt(Field) >= Mspdi.EnterpriseFirst AndAlso CInt(Field) <= Mspdi.EnterpriseLast Then
            Return If(active.EnterpriseFields.ContainsKey(CInt(Field)), active.EnterpriseFields(CInt(Field)), "Unavailable")
        End If
        Dim name As String = Mspdi.FieldOfConstant(CInt(Field), active)
        If name Is Nothing Then Throw New ArgumentException("No field has the constant " & CStr(Field))
        If active IsNot Nothing Then
            For Each pair In active.Aliases
                If pair.Value = name Then Return pair.Key
            Next
        End If
        Return name
    End Function

    ''' <summary>Opens a Microsoft Project XML file (any extension) as the active project; with no
    ''' name, the user picks it in an open dialog. False when the dialog is cancelled, or when the
    ''' file is missing and alerts are off; with alerts on, a missing file raises an error.</summary>
    Public Function FileOpen(Optional Name As Object = Nothing, Optional [ReadOnly] As Object = Nothing, Optional Merge As Object = Nothing,
                             Optional TaskInformation As Object = Nothing, Optional Table As Object = Nothing, Optional Sheet As Object = Nothing,
                             Optional NoAuto As Object = Nothing, Optional UserID As Object = Nothing, Optional DatabasePassWord As Object = Nothing,
                             Optional FormatID As Object = Nothing, Optional Map As Object = Nothing, Optional openPool As Object = Nothing,
                             Optional Password As Object = Nothing, Optional WriteResPassword As Object = Nothing,
                             Optional IgnoreReadOnlyRecommended As Object = Nothing) As Boolean
        Dim file As String = If(Given(Name) AndAlso CStr(Name) <> "", CStr(Name), Nothing)
        If file Is Nothing Then
            Using dialog As New Global.System.Windows.Forms.OpenFileDialog With {.Title = "Open", .Filter = "Projects (*.mpp;*.xml)|*.mpp;*.xml|All files|*.*"}
                If dialog.ShowDialog() <> Global.System.Windows.Forms.DialogResult.OK Then Return False
                file = dialog.FileName
            End Using
        End If
        If Not IO.File.Exists(file) Then
            If alerts Then Throw New FileNotFoundException("Project cannot find the file " & file & ".", file)
            Return False
        End If
        Dim full As String = IO.Path.GetFullPath(file)
        Dim p As Project = Open.FirstOrDefault(Function(o) String.Equals(o.FileName, full, StringComparison.Ordinal))
        If p Is Nothing Then
            p = Mspdi.ReadProject(full)
            If Given([ReadOnly]) AndAlso CBool([ReadOnly]) Then ReadOnlyProjects.Add(p)
        End If
        Activate(p)
        Return True
    End Function

    Public Function FileOpenEx(Optional Name As Object = Nothing, Optional [ReadOnly] As Object = Nothing, Optional Merge As Object = Nothing,
                               Optional TaskInformation As Object = Nothing, Optional Table As Object = Nothing, Optional Sheet As Object = Nothing,
                               Optional NoAuto As Object = Nothing, Optional UserID As Object = Nothing, Optional DatabasePassWord As Object = Nothing,
                               Optional FormatID As Object = Nothing, Optional Map As Object = Nothing, Optional openPool As Object = Nothing,
                               Optional Password As Object = Nothing, Optional WriteResPassword As Object = Nothing,
                               Optional IgnoreReadOnlyRecommended As Object = Nothing) As Boolean
        Return FileOpen(Name, [ReadOnly])
    End Function

    ''' <summary>Closes the active project: Save 0 drops changes, 1 keeps them, 2 asks.</summary>
    Public Function FileCloseEx(Optional Save As Object = PjSaveType.pjDoNotSave, Optional NoAuto As Object = Nothing, Optional CheckIn As Object = Nothing) As Boolean
        Dim p As Project = Current()
        If Not Keep(p, If(Given(Save), CInt(Save), PjSaveType.pjDoNotSave)) Then Return False
        Close(p)
        Return True
    End Function

    ''' <summary>Closes every project (SaveChanges as for FileCloseEx) and the application.</summary>
    Public Sub Quit(Optional SaveChanges As Object = PjSaveType.pjPromptSave)
        For Each p In Open.ToList()
            If Not Keep(p, If(Given(SaveChanges), CInt(SaveChanges), PjSaveType.pjPromptSave)) Then Return
            Close(p)
        Next
    End Sub

    ' False when the user cancels.
    Private Shared Function Keep(p As Project, saveType As Integer) As Boolean
        If Not p.Changed OrElse saveType = PjSaveType.pjDoNotSave Then Return True
        If saveType = PjSaveType.pjPromptSave Then
            Select Case MsgBox("Do you want to save the changes to " & p.Name & "?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Microsoft Project")
                Case MsgBoxResult.Cancel : Return False
                Case MsgBoxResult.No : Return True
            End Select
        End If
        SaveProject(p)
        Return True
    End Function

    Private Shared Sub Close(p As Project)
        Open.Remove(p)
        ReadOnlyProjects.Remove(p)
        If active Is p Then active = Open.LastOrDefault()
    End Sub

    Public Sub SelectAll()
        Dim p As Project = Current()
        p.Selected.Clear()
        p.Selected.AddRange(p.Rows.Where(Function(t) t IsNot Nothing))
    End Sub

    ''' <summary>Selects the next task (downwards unless Next is False, round the end) whose field
    ''' passes the test; False when none does. FieldID and TestID (PjComparison) take precedence
    ''' over Field and Test.</summary>
    Public Function Find(Optional Field As Object = Nothing, Optional Test As Object = Nothing, Optional Value As Object = Nothing,
                         Optional [Next] As Object = Nothing, Optional MatchCase As Object = Nothing, Optional FieldID As Object = Nothing,
                         Optional TestID As Object = Nothing) As Boolean
        Dim p As Project = Current()
        Dim fieldName As String = If(Given(FieldID), Mspdi.FieldOfConstant(CInt(FieldID), p), Mspdi.TaskField(CStr(Field), p))
        If fieldName Is Nothing Then Throw New ArgumentException("No such field: " & CStr(Field))
        Dim comparison As Integer = If(Given(TestID), CInt(TestID), TestNumber(CStr(Test)))
        Dim exact As Boolean = Given(MatchCase) AndAlso CBool(MatchCase)
        Dim rows As List(Of Task) = p.Rows.Where(Function(t) t IsNot Nothing).ToList()
        Dim here As Integer = rows.IndexOf(p.Selected.FirstOrDefault())
        If Given([Next]) AndAlso Not CBool([Next]) Then
            rows.Reverse()
            here = If(here < 0, -1, rows.Count - 1 - here)
        End If
        For i = 1 To rows.Count
            Dim t As Task = rows((here + i + rows.Count) Mod rows.Count)
            If Passes(t.FieldText(fieldName), comparison, CStr(Value), exact, Mspdi.KindOf(fieldName) = "S"c) Then
                p.Selected.Clear()
                p.Selected.Add(t)
                Return True
            End If
        Next
        Return False
    End Function

    ' PjComparison: 0 within, 1 >, 2 <, 3 >=, 4 <=, 5 equals, 6 <>, 7 contains, 8 not within,
    ' 9 does not contain, 10 contains exactly.
    Private Shared Function TestNumber(test As String) As Integer
        Dim tests As String() = {"is within", "is greater than", "is less than", "is greater than or equal to", "is less than or equal to",
                                 "equals", "does not equal", "contains", "is not within", "does not contain", "contains exactly"}
        Dim symbols As String() = {"", ">", "<", ">=", "<=", "=", "<>"}
        Dim t As String = LCase(Trim(test))
        If Array.IndexOf(tests, t) >= 0 Then Return Array.IndexOf(tests, t)
        If t <> "" AndAlso Array.IndexOf(symbols, t) >= 0 Then Return Array.IndexOf(symbols, t)
        Throw New ArgumentException("Not a comparison: " & test)
    End Function

    Private Shared Function Passes(field As String, comparison As Integer, value As String, exact As Boolean, text As Boolean) As Boolean
        Dim how As CompareMethod = If(exact, CompareMethod.Binary, CompareMethod.Text)
        Select Case comparison
            Case 7 : Return InStr(field, value, how) > 0
            Case 9 : Return InStr(field, value, how) = 0
            Case 10 : Return field.Split(","c).Any(Function(part) StrComp(Trim(part), value, how) = 0)
            Case 0, 8
                Dim bounds As String() = value.Split({","c, ";"c}, 2)
                Dim inside As Boolean = Compare(field, Trim(bounds(0)), how, text) >= 0 AndAlso Compare(field, Trim(bounds(bounds.Length - 1)), how, text) <= 0
                Return inside = (comparison = 0)
        End Select
        Dim order As Integer = Compare(field, value, how, text)
        Select Case comparison
            Case 1 : Return order > 0
            Case 2 : Return order < 0
            Case 3 : Return order >= 0
            Case 4 : Return order <= 0
            Case 5 : Return order = 0
            Case 6 : Return order <> 0
            Case Else : Throw New ArgumentException("Not a comparison: " & comparison)
        End Select
    End Function

    ' Numbers as numbers, dates as dates, anything else, and a text field's values ("1.10" is not "1.1"), as text.
    Private Shared Function Compare(a As String, b As String, how As CompareMethod, text As Boolean) As Integer
        If Not text AndAlso IsNumeric(a) AndAlso IsNumeric(b) Then Return CDbl(a).CompareTo(CDbl(b))
        If Not text AndAlso IsDate(a) AndAlso IsDate(b) Then Return CDate(a).CompareTo(CDate(b))
        Return StrComp(a, b, how)
    End Function

    Public Function ViewApply(Name As String, Optional SinglePane As Object = Nothing, Optional Toggle As Object = Nothing) As Boolean
        Dim p As Project = Current()
        Dim view As String = TaskViews.Concat(ResourceViews).FirstOrDefault(Function(v) String.Equals(v, Name, StringComparison.OrdinalIgnoreCase))
        If view Is Nothing Then Throw New ArgumentException("There is no view named " & Name & ".")
        p.CurrentViewName = view
        Return True
    End Function

    Public Function TableEdit(Name As String, TaskTable As Boolean, Optional Create As Object = Nothing, Optional OverwriteExisting As Object = Nothing,
                              Optional NewName As Object = Nothing, Optional FieldName As Object = Nothing, Optional NewFieldName As Object = Nothing,
                              Optional Title As Object = Nothing, Optional Width As Object = Nothing, Optional Align As Object = Nothing,
                              Optional ShowInMenu As Object = Nothing, Optional LockFirstColumn As Object = Nothing, Optional DateFormat As Object = Nothing,
                              Optional RowHeight As Object = Nothing, Optional ColumnPosition As Object = Nothing) As Boolean
        Dim p As Project = Current()
        Dim tableName As String = If(Given(NewName) AndAlso CStr(NewName) <> "", CStr(NewName), Name)
        If Given(Create) AndAlso CBool(Create) Then
            p.Tables(tableName) = If(tableName <> Name AndAlso p.Tables.ContainsKey(Name), New List(Of String)(p.Tables(Name)), New List(Of String))
        ElseIf Not p.Tables.ContainsKey(tableName) Then
            Throw New ArgumentException("There is no table named " & tableName & ".")
        End If
        If Given(NewFieldName) AndAlso CStr(NewFieldName) <> "" Then
            Dim field As String = Mspdi.TaskField(CStr(NewFieldName), p)
            If field Is Nothing Then Throw New ArgumentException("No such field: " & CStr(NewFieldName))
            p.Tables(tableName).Add(field)
        End If
        Return True
    End Function

    Public Function TableApply(Name As String) As Boolean
        If Not Current().Tables.ContainsKey(Name) Then Throw New ArgumentException("There is no table named " & Name & ".")
        Return True
    End Function

    Public Function TimescaleEdit(Optional MajorUnits As Object = Nothing, Optional MinorUnits As Object = Nothing, Optional MajorLabel As Object = Nothing,
                                 Optional MinorLabel As Object = Nothing, Optional MajorAlign As Object = Nothing, Optional MinorAlign As Object = Nothing,
                                 Optional MajorCount As Object = Nothing, Optional MinorCount As Object = Nothing, Optional MajorTicks As Object = Nothing,
                                 Optional MinorTicks As Object = Nothing, Optional Enlarge As Object = Nothing, Optional Separator As Object = Nothing,
                                 Optional MajorUseFY As Object = Nothing, Optional MinorUseFY As Object = Nothing, Optional TopUnits As Object = Nothing,
                                 Optional TopLabel As Object = Nothing, Optional TopAlign As Object = Nothing, Optional TopCount As Object = Nothing,
                                 Optional TopTicks As Object = Nothing, Optional TopUseFY As Object = Nothing, Optional TierCount As Object = Nothing) As Boolean
        Current()
        Return True
    End Function

    Public Function ZoomTimescale(Optional Duration As Object = Nothing, Optional Entire As Object = Nothing, Optional Selection As Object = Nothing,
                                  Optional Reset As Object = Nothing) As Boolean
        Current()
        Return True
    End Function

    Public Function GanttBarFormat(Optional TaskID As Object = Nothing, Optional GanttStyle As Object = Nothing, Optional StartShape As Object = Nothing,
                                   Optional StartType As Object = Nothing, Optional StartColor As Object = Nothing, Optional MiddleShape As Object = Nothing,
                                   Optional MiddlePattern As Object = Nothing, Optional MiddleColor As Object = Nothing, Optional EndShape As Object = Nothing,
                                   Optional EndType As Object = Nothing, Optional EndColor As Object = Nothing, Optional LeftText As Object = Nothing,
                                   Optional RightText As Object = Nothing) As Boolean
        Dim p As Project = Current()
        If Given(TaskID) AndAlso p.Rows.ElementAtOrDefault(CInt(TaskID) - 1) Is Nothing Then Throw New ArgumentException("There is no task " & CStr(TaskID) & ".")
        Return True
    End Function

    Public Function SetRowHeight(Unit As Object, Optional Rows As Object = Nothing, Optional UseUniqueID As Object = Nothing) As Boolean
        Dim p As Project = Current()
        If Given(Rows) AndAlso Given(UseUniqueID) AndAlso CBool(UseUniqueID) AndAlso Not p.AllTasks().Any(Function(t) t.UniqueID = CInt(Rows)) Then
            Throw New ArgumentException("There is no task with unique ID " & CStr(Rows) & ".")
        End If
        Return True
    End Function

    Public Function OutlineShowAllTasks() As Boolean
        Current()
        Return True
    End Function

    Public Function OutlineShowSubTasks() As Boolean
        Current()
        Return True
    End Function
End Class

''' <summary>The selected tasks of a project.</summary>
Public Class Selection
    Private ReadOnly owner As Project

    Friend Sub New(owner As Project)
        Me.owner = owner
    End Sub

    ''' <summary>Nothing when no task is selected, as in Project.</summary>
    Public ReadOnly Property Tasks As Tasks
        Get
            Return If(owner.Selected.Count = 0, Nothing, New Tasks(owner, owner.Selected.ToList()))
        End Get
    End Property
End Class

''' <summary>The active cell: the first selected task.</summary>
Public Class Cell
    Private ReadOnly selectedTask As Task

    Friend Sub New(selectedTask As Task)
        Me.selectedTask = selectedTask
    End Sub

    Public ReadOnly Property Task As Task
        Get
            Return selectedTask
        End Get
    End Property
End Class

''' <summary>The windows of the open projects, by number or by project name.</summary>
Public Class ProjectWindows
    Default Public ReadOnly Property Item(index As Object) As ProjectWindow
        Get
            If TypeOf index Is String Then Return New ProjectWindow(Application.Open.First(Function(p) String.Equals(p.Name, CStr(index), StringComparison.OrdinalIgnoreCase)))
            Return New ProjectWindow(Application.Open(CInt(index) - 1))
        End Get
    End Property
End Class

Public Class ProjectWindow
    Private ReadOnly owner As Project

    Friend Sub New(owner As Project)
        Me.owner = owner
    End Sub

    Public ReadOnly Property Application As Application
        Get
            Return New Application()
        End Get
    End Property

    Public Property Visible As Boolean
        Get
            Return owner.WindowVisible
        End Get
        Set(value As Boolean)
            owner.WindowVisible = value
        End Set
    End Property
End Class
