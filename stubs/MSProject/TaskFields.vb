' Plain stand-in for Microsoft Project (the program is not on these machines): the numbered custom
' fields of a task that the program reads and writes, kept with the task's other values (see Task.vb).
Partial Public Class Task
    Public Property Text1 As String
        Get
            Return TextOf("Text1")
        End Get
        Set(value As String)
            Store("Text1", value)
        End Set
    End Property

    Public Property Text2 As String
        Get
            Return TextOf("Text2")
        End Get
        Set(value As String)
            Store("Text2", value)
        End Set
    End Property

    Public Property Text3 As String
        Get
            Return TextOf("Text3")
        End Get
        Set(value As String)
            Store("Text3", value)
        End Set
    End Property

    Public Property Text4 As String
        Get
            Return TextOf("Text4")
        End Get
        Set(value As String)
            Store("Text4", value)
        End Set
    End Property

    Public Property Text5 As String
        Get
            Return TextOf("Text5")
        End Get
        Set(value As String)
            Store("Text5", value)
        End Set
    End Property

    Public Property Text6 As String
        Get
            Return TextOf("Text6")
        End Get
        Set(value As String)
            Store("Text6", value)
        End Set
    End Property

    Public Property Text7 As String
        Get
            Return TextOf("Text7")
        End Get
        Set(value As String)
            Store("Text7", value)
        End Set
    End Property

    Public Property Text8 As String
        Get
            Return TextOf("Text8")
        End Get
        Set(value As String)
            Store("Text8", value)
        End Set
    End Property

    Public Property Text9 As String
        Get
            Return TextOf("Text9")
        End Get
        Set(value As String)
            Store("Text9", value)
        End Set
    End Property

    Public Property Text10 As String
        Get
            Return TextOf("Text10")
        End Get
        Set(value As String)
            Store("Text10", value)
        End Set
    End Property

    Public Property Text11 As String
        Get
            Return TextOf("Text11")
        End Get
        Set(value As String)
            Store("Text11", value)
        End Set
    End Property

    Public Property Text12 As String
        Get
            Return TextOf("Text12")
        End Get
        Set(value As String)
            Store("Text12", value)
        End Set
    End Property

    Public Property Text13 As String
        Get
            Return TextOf("Text13")
        End Get
        Set(value As String)
            Store("Text13", value)
        End Set
    End Property

    Public Property Text14 As String
        Get
            Return TextOf("Text14")
        End Get
        Set(value As String)
            Store("Text14", value)
        End Set
    End Property

    Public Property Text15 As String
        Get
            Return TextOf("Text15")
        End Get
        Set(value As String)
            Store("Text15", value)
        End Set
    End Property

    Public Property Text16 As String
        Get
            Return TextOf("Text16")
        End Get
        Set(value As String)
            Store("Text16", value)
        End Set
    End Property

    Public Property Text17 As String
        Get
            Return TextOf("Text17")
        End Get
        Set(value As String)
            Store("Text17", value)
        End Set
    End Property

    Public Property Text18 As String
        Get
            Return TextOf("Text18")
        End Get
        Set(value As String)
            Store("Text18", value)
        End Set
    End Property

    Public Property Text19 As String
        Get
            Return TextOf("Text19")
        End Get
        Set(value As String)
            Store("Text19", value)
        End Set
    End Property

    Public Property Text20 As String
        Get
            Return TextOf("Text20")
        End Get
        Set(value As String)
            Store("Text20", value)
        End Set
    End Property

    Public Property Text21 As String
        Get
            Return TextOf("Text21")
        End Get
        Set(value As String)
            Store("Text21", value)
        End Set
    End Property

    Public Property Text22 As String
        Get
            Return TextOf("Text22")
        End Get
        Set(value As String)
            Store("Text22", value)
        End Set
    End Property

    Public Property Text23 As String
        Get
            Return TextOf("Text23")
        End Get
        Set(value As String)
            Store("Text23", value)
        End Set
    End Property

    Public Property Text24 As String
        Get
            Return TextOf("Text24")
        End Get
        Set(value As String)
            Store("Text24", value)
        End Set
    End Property

    Public Property Text25 As String
        Get
            Return TextOf("Text25")
        End Get
        Set(value As String)
            Store("Text25", value)
        End Set
    End Property

    Public Property Text26 As String
        Get
            Return TextOf("Text26")
        End Get
        Set(value As String)
            Store("Text26", value)
        End Set
    End Property

    Public Property Text27 As String
        Get
            Return TextOf("Text27")
        End Get
        Set(value As String)
            Store("Text27", value)
        End Set
    End Property

    Public Property Text28 As String
        Get
            Return TextOf("Text28")
        End Get
        Set(value As String)
            Store("Text28", value)
        End Set
    End Property

    Public Property Text29 As String
        Get
            Return TextOf("Text29")
        End Get
        Set(value As String)
            Store("Text29", value)
        End Set
    End Property

    Public Property Text30 As String
        Get
            Return TextOf("Text30")
        End Get
        Set(value As String)
            Store("Text30", value)
        End Set
    End Property

    Public ReadOnly Property Number1 As Object
        Get
            Return NumberOf("Number1")
        End Get
    End Property

    Public ReadOnly Property Number2 As Object
        Get
            Return NumberOf("Number2")
        End Get
    End Property

    Public ReadOnly Property Number3 As Object
        Get
            Return NumberOf("Number3")
        End Get
    End Property

    Public ReadOnly Property Number4 As Object
        Get
            Return NumberOf("Number4")
        End Get
    End Property

    Public ReadOnly Property Number5 As Object
        Get
            Return NumberOf("Number5")
        End Get
    End Property

    Public ReadOnly Property Number6 As Object
        Get
            Return NumberOf("Number6")
        End Get
    End Property

    Public ReadOnly Property Number7 As Object
        Get
            Return NumberOf("Number7")
        End Get
    End Property

    Public ReadOnly Property Number8 As Object
        Get
            Return NumberOf("Number8")
        End Get
    End Property

    Public ReadOnly Property Number9 As Object
        Get
            Return NumberOf("Number9")
        End Get
    End Property

    Public ReadOnly Property Number10 As Object
        Get
            Return NumberOf("Number10")
        End Get
    End Property

    Public ReadOnly Property Number11 As Object
        Get
            Return NumberOf("Number11")
        End Get
    End Property

    Public ReadOnly Property Number12 As Object
        Get
            Return NumberOf("Number12")
        End Get
    End Property

    Public ReadOnly Property Number13 As Object
        Get
            Return NumberOf("Number13")
        End Get
    End Property

    Public ReadOnly Property Number14 As Object
        Get
            Return NumberOf("Number14")
        End Get
    End Property

    Public ReadOnly Property Number15 As Object
        Get
            Return NumberOf("Number15")
        End Get
    End Property

    Public ReadOnly Property Number16 As Object
        Get
            Return NumberOf("Number16")
        End Get
    End Property

    Public ReadOnly Property Number17 As Object
        Get
            Return NumberOf("Number17")
        End Get
    End Property

    Public ReadOnly Property Number18 As Object
        Get
            Return NumberOf("Number18")
        End Get
    End Property

    Public ReadOnly Property Number19 As Object
        Get
            Return NumberOf("Number19")
        End Get
    End Property

    Public ReadOnly Property Number20 As Object
        Get
            Return NumberOf("Number20")
        End Get
    End Property

    Public ReadOnly Property Date1 As Object
        Get
            Return DateOf("Date1")
        End Get
    End Property

    Public ReadOnly Property Date2 As Object
        Get
            Return DateOf("Date2")
        End Get
    End Property

    Public ReadOnly Property Date3 As Object
        Get
            Return DateOf("Date3")
        End Get
    End Property

    Public ReadOnly Property Date4 As Object
        Get
            Return DateOf("Date4")
        End Get
    End Property

    Public ReadOnly Property Date5 As Object
        Get
            Return DateOf("Date5")
        End Get
    End Property

    Public ReadOnly Property Date6 As Object
        Get
            Return DateOf("Date6")
        End Get
    End Property

    Public ReadOnly Property Date7 As Object
        Get
            Return DateOf("Date7")
        End Get
    End Property

    Public ReadOnly Property Date8 As Object
        Get
            Return DateOf("Date8")
        End Get
    End Property

    Public ReadOnly Property Date9 As Object
        Get
            Return DateOf("Date9")
        End Get
    End Property

    Public ReadOnly Property Date10 As Object
        Get
            Return DateOf("Date10")
        End Get
    End Property

    Public ReadOnly Property Start1 As Object
        Get
            Return DateOf("Start1")
        End Get
    End Property

    Public ReadOnly Property Start2 As Object
        Get
            Return DateOf("Start2")
        End Get
    End Property

    Public ReadOnly Property Start3 As Object
        Get
            Return DateOf("Start3")
        End Get
    End Property

    Public ReadOnly Property Start4 As Object
        Get
            Return DateOf("Start4")
        End Get
    End Property

    Public ReadOnly Property Start5 As Object
        Get
            Return DateOf("Start5")
        End Get
    End Property

    Public ReadOnly Property Start6 As Object
        Get
            Return DateOf("Start6")
        End Get
    End Property

    Public ReadOnly Property Start7 As Object
        Get
            Return DateOf("Start7")
        End Get
    End Property

    Public ReadOnly Property Start8 As Object
        Get
            Return DateOf("Start8")
        End Get
    End Property

    Public ReadOnly Property Start9 As Object
        Get
            Return DateOf("Start9")
        End Get
    End Property

    Public ReadOnly Property Start10 As Object
        Get
            Return DateOf("Start10")
        End Get
    End Property

    Public ReadOnly Property Finish1 As Object
        Get
            Return DateOf("Finish1")
        End Get
    End Property

    Public ReadOnly Property Finish2 As Object
        Get
            Return DateOf("Finish2")
        End Get
    End Property

    Public ReadOnly Property Finish3 As Object
        Get
            Return DateOf("Finish3")
        End Get
    End Property

    Public ReadOnly Property Finish4 As Object
        Get
            Return DateOf("Finish4")
        End Get
    End Property

    Public ReadOnly Property Finish5 As Object
        Get
            Return DateOf("Finish5")
        End Get
    End Property

    Public ReadOnly Property Finish6 As Object
        Get
            Return DateOf("Finish6")
        End Get
    End Property

    Public ReadOnly Property Finish7 As Object
        Get
            Return DateOf("Finish7")
        End Get
    End Property

    Public ReadOnly Property Finish8 As Object
        Get
            Return DateOf("Finish8")
        End Get
    End Property

    Public ReadOnly Property Finish9 As Object
        Get
            Return DateOf("Finish9")
        End Get
    End Property

    Public ReadOnly Property Finish10 As Object
        Get
            Return DateOf("Finish10")
        End Get
    End Property

    Public ReadOnly Property Baseline1Start As Object
        Get
            Return DateOf("Baseline1Start")
        End Get
    End Property

    Public ReadOnly Property Baseline1Finish As Object
        Get
            Return DateOf("Baseline1Finish")
        End Get
    End Property

    Public ReadOnly Property Baseline2Start As Object
        Get
            Return DateOf("Baseline2Start")
        End Get
    End Property

    Public ReadOnly Property Baseline2Finish As Object
        Get
            Return DateOf("Baseline2Finish")
        End Get
    End Property

    Public ReadOnly Property Baseline3Start As Object
        Get
            Return DateOf("Baseline3Start")
        End Get
    End Property

    Public ReadOnly Property Baseline3Finish As Object
        Get
            Return DateOf("Baseline3Finish")
        End Get
    End Property

    Public ReadOnly Property Baseline4Start As Object
        Get
            Return DateOf("Baseline4Start")
        End Get
    End Property

    Public ReadOnly Property Baseline4Finish As Object
        Get
            Return DateOf("Baseline4Finish")
        End Get
    End Property

    Public ReadOnly Property Baseline5Start As Object
        Get
            Return DateOf("Baseline5Start")
        End Get
    End Property

    Public ReadOnly Property Baseline5Finish As Object
        Get
            Return DateOf("Baseline5Finish")
        End Get
    End Property

    Public ReadOnly Property Baseline6Start As Object
        Get
            Return DateOf("Baseline6Start")
        End Get
    End Property

    Public ReadOnly Property Baseline6Finish As Object
        Get
            Return DateOf("Baseline6Finish")
        End Get
    End Property

    Public ReadOnly Property Baseline7Start As Object
        Get
            Return DateOf("Baseline7Start")
        End Get
    End Property

    Public ReadOnly Property Baseline7Finish As Object
        Get
            Return DateOf("Baseline7Finish")
        End Get
    End Property

    Public ReadOnly Property Baseline8Start As Object
        Get
            Return DateOf("Baseline8Start")
        End Get
    End Property

    Public ReadOnly Property Baseline8Finish As Object
        Get
            Return DateOf("Baseline8Finish")
        End Get
    End Property

    Public ReadOnly Property Baseline9Start As Object
        Get
            Return DateOf("Baseline9Start")
        End Get
    End Property

    Public ReadOnly Property Baseline9Finish As Object
        Get
            Return DateOf("Baseline9Finish")
        End Get
    End Property

    Public ReadOnly Property Baseline10Start As Object
        Get
            Return DateOf("Baseline10Start")
        End Get
    End Property

    Public ReadOnly Property Baseline10Finish As Object
        Get
            Return DateOf("Baseline10Finish")
        End Get
    End Property
End Class
