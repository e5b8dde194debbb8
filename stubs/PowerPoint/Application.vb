' Plain stand-in for PowerPoint's Application (the program is not on these machines).
' CreateObject("PowerPoint.Application") finds this class by its ProgId: Mono's CreateObject looks
' through the .dll and .exe files beside the program for a class with that ProgId. As PowerPoint
' runs once per machine, every Application object of a process shares the same presentations.
' Presentations are kept in a plain XML format of this stand-in's own (see Presentation.vb); nothing
' is drawn. PowerPoint outlives the programs that drive it; this stand-in lives in the program's
' process, so when the process ends it keeps each presentation the program changed (its slides, or the
' slide its window shows; not one opened read-only) as a user saving it would: back to its file, or a
' new one to <Documents>/<name>.xml.
' PowerPoint starts with no presentation open, or, when the environment variable POWERPOINT_PRESENTATION
' names a presentation file, with that one open (the active one) at the slide it was left at.
<Global.System.Runtime.InteropServices.ProgId("PowerPoint.Application")>
Public Class Application
    Friend Shared ReadOnly Open As New List(Of Presentation)
    Private Shared active As Presentation
    Private Shared shown As MsoTriState = MsoTriState.msoFalse

    Shared Sub New()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() KeepChangedPresentations()
        Dim startFile As String = Environment.GetEnvironmentVariable("POWERPOINT_PRESENTATION")
        If Not String.IsNullOrEmpty(startFile) Then MakeActive(Presentation.Read(IO.Path.GetFullPath(startFile)))
    End Sub

    Friend Shared Sub MakeActive(p As Presentation)
        If Not Open.Contains(p) Then Open.Add(p)
        active = p
    End Sub

    Private Shared Sub KeepChangedPresentations()
        For Each p In Open.Where(Function(o) o.Changed AndAlso Not o.IsReadOnly).ToList()
            If p.FileName = "" Then
                Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                If folder = "" Then folder = Environment.CurrentDirectory
                IO.Directory.CreateDirectory(folder)
                p.FileName = IO.Path.Combine(folder, p.Name & ".xml")
            End If
            p.Write()
        Next
    End Sub

    ''' <summary>Brings PowerPoint to the front: nothing to do without a window.</summary>
    Public Sub Activate()
    End Sub

    Public Property Visible As MsoTriState
        Get
            Return shown
        End Get
        Set(value As MsoTriState)
            shown = value
        End Set
    End Property

    Public ReadOnly Property Presentations As Presentations
        Get
            Return New Presentations()
        End Get
    End Property

    ''' <summary>The active presentation; PowerPoint raises an error when none is open.</summary>
    Public ReadOnly Property ActivePresentation As Presentation
        Get
            If active Is Nothing Then Throw New InvalidOperationException("No presentation is open.")
            Return active
        End Get
    End Property

    Public ReadOnly Property ActiveWindow As DocumentWindow
        Get
            Return New DocumentWindow(ActivePresentation)
        End Get
    End Property

    Public ReadOnly Property Windows As DocumentWindows
        Get
            Return New DocumentWindows()
        End Get
    End Property
End Class

''' <summary>The open presentations.</summary>
Public Class Presentations
    Implements IEnumerable(Of Presentation)

    ''' <summary>A new presentation without slides, which becomes the active one.</summary>
    Public Function Add(Optional WithWindow As MsoTriState = MsoTriState.msoTrue) As Presentation
        Dim n As Integer = 1
        While Application.Open.Any(Function(o) o.Name = "Presentation" & n)
            n += 1
        End While
        Dim p As New Presentation("", "Presentation" & n) With {.Changed = True}
        Application.MakeActive(p)
        Return p
    End Function

    ''' <summary>Opens a presentation kept in the stand-in's format, which becomes the active one.</summary>
    Public Function Open(FileName As String, Optional [ReadOnly] As MsoTriState = MsoTriState.msoFalse,
                         Optional Untitled As MsoTriState = MsoTriState.msoFalse, Optional WithWindow As MsoTriState = MsoTriState.msoTrue) As Presentation
        Dim full As String = IO.Path.GetFullPath(FileName)
        Dim p As Presentation = Application.Open.FirstOrDefault(Function(o) o.FileName = full)
        If p Is Nothing Then
            p = Presentation.Read(full)
            p.IsReadOnly = [ReadOnly] = MsoTriState.msoTrue
        End If
        Application.MakeActive(p)
        Return p
    End Function

    Public Function GetEnumerator() As IEnumerator(Of Presentation) Implements IEnumerable(Of Presentation).GetEnumerator
        Return Application.Open.ToList().GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

Public Class DocumentWindows
    Public ReadOnly Property Application As Application
        Get
            Return New Application()
        End Get
    End Property
End Class

''' <summary>The window of a presentation: the slide it shows and its state.</summary>
Public Class DocumentWindow
    Private ReadOnly owner As Presentation

    Friend Sub New(owner As Presentation)
        Me.owner = owner
    End Sub

    Public ReadOnly Property View As View
        Get
            Return New View(owner)
        End Get
    End Property

    Public Property WindowState As PpWindowState
        Get
            Return owner.WindowState
        End Get
        Set(value As PpWindowState)
            owner.WindowState = value
        End Set
    End Property
End Class

Public Class View
    Private ReadOnly owner As Presentation

    Friend Sub New(owner As Presentation)
        Me.owner = owner
    End Sub

    ''' <summary>The slide shown; PowerPoint raises an error when there is none.</summary>
    Public ReadOnly Property Slide As Slide
        Get
            If owner.Shown Is Nothing Then Throw New InvalidOperationException("The window shows no slide.")
            Return owner.Shown
        End Get
    End Property
End Class
