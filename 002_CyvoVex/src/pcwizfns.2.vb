' Attaches a note to the last symbol on one row of a late-bound milestones object and sets that
' symbol's note display from the global show-notes setting; any exception is swallowed.
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Runtime.CompilerServices
Imports System.Threading.Thread
Partial Module pcwizfns


    Public Sub AddNoteToLastSymbolOnRow(ByVal MilestonesObject As Object, ByVal absoluterow As Integer, ByVal note As String)
        logthis("1", "AddNoteToLastSymbolOnRow")
        Try
            Dim i As Object
            i = MilestonesObject
            ' The row's symbol count doubles as the index of its last symbol.
            Dim lastsymbolonrow As Integer = i.getnumberofsymbolsinline(absoluterow)
            i.setsymbolproperty(absoluterow, lastsymbolonrow, "SymbolNotes", note)
            i.setsymbolproperty(absoluterow, lastsymbolonrow, "SymbolNoteDisplay", pcwizmain.iShowNotesOnSchedule)
            i = Nothing
        Catch ex As Exception
        End Try
    End Sub
End Module
