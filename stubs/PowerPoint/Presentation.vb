' Plain stand-in for PowerPoint (the program is not on these machines): a presentation in memory, its
' slides and the pictures on them. Its file is a plain XML format of this stand-in's own, not .pptx:
'   <presentation slideWidth="960" slideHeight="540" shownSlide="2">
'     <slide layout="12">
'       <picture file="C:\page1.emf" linked="0" left="10" top="10" width="600" height="400"
'                lockAspectRatio="-1">base64 of the picture, when it is saved with the document</picture>
'     </slide>
'   </presentation>
' Sizes are points. A picture added at its own size (-1) takes the size an EMF header gives (its
' frame), or the pixels and resolution of another image. shownSlide is the slide its window shows
' (the first when it is left out): a presentation opens at the slide it was left at.
Public Class Presentation
    Friend ReadOnly SlideList As New List(Of Slide)
    Friend FileName As String
    Friend ReadOnly Name As String
    Friend Changed As Boolean
    Friend IsReadOnly As Boolean
    Friend Shown As Slide
    Friend WindowState As PpWindowState
    Friend Width As Single = 960
    Friend Height As Single = 540

    Friend Sub New(fileName As String, name As String)
        Me.FileName = fileName
        Me.Name = name
    End Sub

    Friend Shared Function Read(fileName As String) As Presentation
        Dim root As XElement = XDocument.Load(fileName).Root
        If root Is Nothing OrElse root.Name <> "presentation" Then Throw New InvalidDataException(fileName & " is not a presentation.")
        Dim p As New Presentation(fileName, IO.Path.GetFileNameWithoutExtension(fileName)) With {
            .Width = Number(root, "slideWidth"), .Height = Number(root, "slideHeight")}
        For Each s In root.Elements("slide")
            Dim slide As New Slide(p, CType(CInt(s.Attribute("layout")), PpSlideLayout))
            For Each x In s.Elements("picture")
                slide.ShapeList.Add(New Shape(slide, CStr(x.Attribute("file")), If(x.Value = "", Nothing, Convert.FromBase64String(x.Value))) With {
                    .Left = Number(x, "left"), .Top = Number(x, "top"), .Width = Number(x, "width"), .Height = Number(x, "height"),
                    .LockAspectRatio = CType(CInt(x.Attribute("lockAspectRatio")), MsoTriState)})
            Next
            p.SlideList.Add(slide)
        Next
        p.Shown = If(root.Attribute("shownSlide") Is Nothing, p.SlideList.FirstOrDefault(), p.SlideList(CInt(root.Attribute("shownSlide")) - 1))
        p.Changed = False
        Return p
    End Function

    Private Shared Function Number(x As XElement, name As String) As Single
        Return Single.Parse(CStr(x.Attribute(name)), CultureInfo.InvariantCulture)
    End Function

    Friend Sub Write()
        Dim root As New XElement("presentation", New XAttribute("slideWidth", Width), New XAttribute("slideHeight", Height),
            If(Shown Is Nothing, Nothing, New XAttribute("shownSlide", Shown.SlideIndex)),
            SlideList.Select(Function(s) New XElement("slide", New XAttribute("layout", CInt(s.Layout)),
                s.ShapeList.Select(Function(p) New XElement("picture", New XAttribute("file", p.File), New XAttribute("linked", If(p.Picture Is Nothing, 1, 0)),
                    New XAttribute("left", p.Left), New XAttribute("top", p.Top), New XAttribute("width", p.Width), New XAttribute("height", p.Height),
                    New XAttribute("lockAspectRatio", CInt(p.LockAspectRatio)), If(p.Picture Is Nothing, "", Convert.ToBase64String(p.Picture)))))))
        root.Save(FileName)
        Changed = False
    End Sub

    ''' <summary>The file's full path; the name for a presentation never saved.</summary>
    Public ReadOnly Property FullName As String
        Get
            Return If(FileName = "", Name, FileName)
        End Get
    End Property

    Public ReadOnly Property Slides As Slides
        Get
            Return New Slides(Me)
        End Get
    End Property

    Public ReadOnly Property PageSetup As PageSetup
        Get
            Return New PageSetup(Me)
        End Get
    End Property
End Class

Public Class PageSetup
    Private ReadOnly owner As Presentation

    Friend Sub New(owner As Presentation)
        Me.owner = owner
    End Sub

    Public ReadOnly Property SlideWidth As Single
        Get
            Return owner.Width
        End Get
    End Property

    Public ReadOnly Property SlideHeight As Single
        Get
            Return owner.Height
        End Get
    End Property
End Class

Public Class Slides
    Private ReadOnly owner As Presentation

    Friend Sub New(owner As Presentation)
        Me.owner = owner
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return owner.SlideList.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(index As Object) As Slide
        Get
            Return owner.SlideList(CInt(index) - 1)
        End Get
    End Property

    ''' <summary>A new slide at position Index (1 to Count + 1).</summary>
    Public Function Add(Index As Integer, Layout As PpSlideLayout) As Slide
        If Index < 1 OrElse Index > owner.SlideList.Count + 1 Then Throw New ArgumentOutOfRangeException(NameOf(Index), "Index out of range: " & Index)
        Dim slide As New Slide(owner, Layout)
        owner.SlideList.Insert(Index - 1, slide)
        If owner.Shown Is Nothing Then owner.Shown = slide
        owner.Changed = True
        Return slide
    End Function
End Class

Public Class Slide
    Friend ReadOnly ShapeList As New List(Of Shape)
    Friend ReadOnly Owner As Presentation
    Friend ReadOnly Layout As PpSlideLayout

    Friend Sub New(owner As Presentation, layout As PpSlideLayout)
        Me.Owner = owner
        Me.Layout = layout
    End Sub

    Public ReadOnly Property SlideIndex As Integer
        Get
            Return Owner.SlideList.IndexOf(Me) + 1
        End Get
    End Property

    Public ReadOnly Property Shapes As Shapes
        Get
            Return New Shapes(Me)
        End Get
    End Property

    ''' <summary>Shows the slide in its presentation's window, which becomes the active one; the
    ''' presentation is kept at that slide.</summary>
    Public Sub [Select]()
        If Owner.Shown IsNot Me Then Owner.Changed = True
        Owner.Shown = Me
        Application.MakeActive(Owner)
    End Sub
End Class

Public Class Shapes
    Private ReadOnly owner As Slide

    Friend Sub New(owner As Slide)
        Me.owner = owner
    End Sub

    Default Public ReadOnly Property Item(index As Object) As Shape
        Get
            Return owner.ShapeList(CInt(index) - 1)
        End Get
    End Property

    ''' <summary>A picture from a file: linked to it, or its content kept with the presentation. A
    ''' Width or Height of -1 keeps the picture's own size (or its proportions, when one is given).</summary>
    Public Function AddPicture(FileName As String, LinkToFile As MsoTriState, SaveWithDocument As MsoTriState, Left As Single, Top As Single,
                               Optional Width As Single = -1, Optional Height As Single = -1) As Shape
        Dim content As Byte() = IO.File.ReadAllBytes(FileName)
        Dim size As Drawing.SizeF = PictureSize(content)
        If Width < 0 AndAlso Height < 0 Then
            Width = size.Width
            Height = size.Height
        ElseIf Width < 0 Then
            Width = Height * size.Width / size.Height
        ElseIf Height < 0 Then
            Height = Width * size.Height / size.Width
        End If
        Dim kept As Byte() = If(SaveWithDocument = MsoTriState.msoTrue OrElse LinkToFile <> MsoTriState.msoTrue, content, Nothing)
        Dim picture As New Shape(owner, IO.Path.GetFullPath(FileName), kept) With {
            .Left = Left, .Top = Top, .Width = Width, .Height = Height, .LockAspectRatio = MsoTriState.msoTrue}
        owner.ShapeList.Add(picture)
        owner.Owner.Changed = True
        Return picture
    End Function

    ' Points: an EMF's frame (0.01 mm units), else an image's pixels at its resolution.
    Private Shared Function PictureSize(content As Byte()) As Drawing.SizeF
        If content.Length >= 44 AndAlso BitConverter.ToInt32(content, 0) = 1 AndAlso BitConverter.ToInt32(content, 40) = &H464D4520 Then
            Dim hundredthsOfMm = Function(offset As Integer) BitConverter.ToInt32(content, offset + 8) - BitConverter.ToInt32(content, offset)
            Return New Drawing.SizeF(CSng(hundredthsOfMm(24) / 2540 * 72), CSng(hundredthsOfMm(28) / 2540 * 72))
        End If
        Using stream As New MemoryStream(content), image As Drawing.Image = Drawing.Image.FromStream(stream)
            Return New Drawing.SizeF(image.Width / image.HorizontalResolution * 72, image.Height / image.VerticalResolution * 72)
        End Using
    End Function
End Class

''' <summary>A picture on a slide. With its aspect ratio locked, setting the width or the height
''' scales the other.</summary>
Public Class Shape
    Friend ReadOnly Owner As Slide
    Friend ReadOnly File As String
    Friend ReadOnly Picture As Byte()   ' Nothing for a picture linked to its file
    Private w, h As Single

    Friend Sub New(owner As Slide, file As String, picture As Byte())
        Me.Owner = owner
        Me.File = file
        Me.Picture = picture
    End Sub

    Public Property Left As Single

    Public Property Top As Single

    Public Property LockAspectRatio As MsoTriState

    Public Property Width As Single
        Get
            Return w
        End Get
        Set(value As Single)
            If LockAspectRatio = MsoTriState.msoTrue AndAlso w > 0 Then h = h * value / w
            w = value
            Owner.Owner.Changed = True
        End Set
    End Property

    Public Property Height As Single
        Get
            Return h
        End Get
        Set(value As Single)
            If LockAspectRatio = MsoTriState.msoTrue AndAlso h > 0 Then w = w * value / h
            h = value
            Owner.Owner.Changed = True
        End Set
    End Property
End Class
