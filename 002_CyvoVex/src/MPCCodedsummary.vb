' Declares the module-wide storage for a coded summary. It holds fixed-size arrays addressed by
' section (0 to 500), by section and row (0 to 500 each), and by column (0 to 21), plus scalar
' working fields. All of it is shared module state. The three public fields are visible throughout
' the project without qualification, while the rest can only be reached inside this module.
Option Explicit On


Module MPCCodedsummary


    ''' <summary>
    ''' VB array bounds are upper bounds, so (500) yields 501 slots with indices 0 to 500; the same
    ''' holds for every array here.
    ''' </summary>
    Private ReadOnly Tasknamelist(500) As String
    Private ReadOnly ColumnTypes(21) As String
    Private ReadOnly Tasknamecodelist(500) As String
    Private ReadOnly Tasknamecolor(30) As System.Drawing.Color
    ''' <summary>
    ''' Must stay above the arrays that use it: ReadOnly initializers run in textual order, so if it
    ''' came later it would still be 0 there and each such array would get a single slot.
    ''' </summary>
    Private ReadOnly Maxsections As Integer = 500
    Private ReadOnly CodedTypes(Maxsections) As String
    Private ReadOnly Sectioncolors(Maxsections) As System.Drawing.Color
    Private ReadOnly Sectiontitles(Maxsections) As String
    Private ReadOnly SectionMilestonesRow(Maxsections) As Integer
    Private ReadOnly SectionMilestonestoolboxRow(Maxsections) As Integer
    Private ReadOnly Sectionsymbology(Maxsections) As String
    ''' <summary>
    ''' Indexed (section, row, column); 501 × 501 × 22 gives 5,522,022 string slots, allocated when
    ''' the module is first initialized.
    ''' </summary>
    Private ReadOnly ColumnData(Maxsections, 500, 21) As String 'The coded summary info for each row.
    Private ReadOnly Rowstartdates(Maxsections) As String
    Private ReadOnly Rowearliestfinishdates(Maxsections) As String
    Private ReadOnly Rowfinishdates(Maxsections) As String
    Private ReadOnly Finishdates(Maxsections, 500) As String
    Public numberofcodedcodes As Integer
    Public currentcode As String
    Public currentcodeindex As Integer
    Private Fullcodetext As String
    Private CodeText As String
    Private CodeLen As Integer
    Private NMilestonexx As Integer
    Private SymbolNumber As Integer
    Private UID As String
    Private TaskTitle As String
    Private Mdate As String
    Private Nmilestones As Integer
    Private Nmiles As Integer
    Private Afinish As String
    Private Bfinish As String
    Private SymText As String
    Private SymbolColor As Integer
    Private Listmax As Integer
    Private Tag As String
    ''' <summary>
    ''' ReadOnly with no initializer, so it keeps the value 0; the same applies to Toolbox_Row.
    ''' </summary>
    Private ReadOnly Milestonesrow As Integer
    Private ReadOnly Toolbox_Row As Integer
    Private ReadOnly Startdates(Maxsections, 500) As String
    Private Width As Double
    Private ReadOnly Baselinefinishdates(Maxsections, 500) As String
    Private ReadOnly Baselinestartdates(Maxsections, 500) As String
    Private Percentcomplete As Double
    Private Projtask As Integer
    Private ReadOnly Percentcompletes(Maxsections, 500) As Double
    Private ReadOnly Durations(Maxsections, 500) As Integer
    Private ReadOnly Dayscomplete(Maxsections, 500) As Double
    Private Symboltype As Integer
    Private ReadOnly Rowbaselinestartdates(Maxsections) As String
    Private ReadOnly Actualfinishdates(Maxsections, 500) As String
    Private y As Integer
    Private ReadOnly Uniqueids(Maxsections, 500) As String
    Private ReadOnly Rowbaselinefinishdates(Maxsections) As String


    Private finishtext1 As String
    Private finishtext2 As String
    Private finishtext3 As String
    Private finishnote As String
    Private starttext1 As String
    Private starttext2 As String
    Private starttext3 As String
    Private startnote As String

    ''' <summary>
    ''' Per-section, per-row counterparts of the scalar text fields above, using the same (section,
    ''' row) indexing as the other two-dimensional arrays.
    ''' </summary>
    Private ReadOnly FinishSymbolText1(Maxsections, 500) As String
    Private ReadOnly FinishSymbolText2(Maxsections, 500) As String
    Private ReadOnly FinishSymbolText3(Maxsections, 500) As String
    Private ReadOnly StartSymbolText1(Maxsections, 500) As String
    Private ReadOnly StartSymbolText2(Maxsections, 500) As String
    Private ReadOnly StartSymbolText3(Maxsections, 500) As String
    Private ReadOnly StartSymbolNote(Maxsections, 500) As String
    Private ReadOnly FinishSymbolNote(Maxsections, 500) As String
    Private ReadOnly SymbolText(Maxsections, 500) As String
    Private ReadOnly SymbolNote2(Maxsections, 500) As String
    Private ReadOnly Numberofmilestones(Maxsections) As Integer

End Module
