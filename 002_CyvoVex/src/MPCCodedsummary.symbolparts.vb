Option Strict Off
Option Explicit On

' Setting one property of a symbol the coded charts just placed, found by its tag.
Partial Module MPCCodedSummary

    ' Date position that shows a symbol's date next to it (13 hides it, as the toolbox default of
    ' these charts has it).
    Private Const DatePositionShown As Integer = 1

    ' The symbol on the row carrying this tag, the latest one when several do; the last symbol of
    ' the row when none does; 0 on an empty row.
    Private Function Symbolwithtag(ByVal row As Integer, ByVal symboltag As String) As Integer
        Dim o As Object = MPCcyvovexmain.objmilestones
        Dim nsymbols, i As Integer
        Dim wanted As String = LCase(Trim(symboltag & ""))
        nsymbols = SmartStringToInt(CStr(o.getnumberofsymbolsinline(row)), 0)
        For i = nsymbols To 1 Step -1
            If LCase(Trim(CStr(o.getsymbolproperty(row, i, "SymbolTag")))) = wanted Then Return i
        Next
        Return nsymbols
    End Function

    ''' <summary>
    ''' Colours the symbol tagged symboltag on the row (an RGB value, e.g. from Getrgbcolor).
    ''' </summary>
    Public Sub setsymbolcolor(ByVal row As Integer, ByVal symboltag As String, ByVal rgbcolor As Long)
        Dim symbolindex As Integer
        Try
            symbolindex = Symbolwithtag(row, symboltag)
            If symbolindex > 0 Then MPCcyvovexmain.objmilestones.setsymbolproperty(row, symbolindex, "symbolcolor", rgbcolor)
        Catch ex As Exception
            Logerrormessage("E1 - row: " & row & " tag: " & symboltag, "setsymbolcolor")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the date of the symbol tagged symboltag on the row.
    ''' </summary>
    Public Sub setsymboldateshow(ByVal row As Integer, ByVal symboltag As String)
        Dim symbolindex As Integer
        Try
            symbolindex = Symbolwithtag(row, symboltag)
            If symbolindex > 0 Then MPCcyvovexmain.objmilestones.setsymbolproperty(row, symbolindex, "Symboldateposition", DatePositionShown)
        Catch ex As Exception
            Logerrormessage("E1 - row: " & row & " tag: " & symboltag, "setsymboldateshow")
        End Try
    End Sub

    ''' <summary>
    ''' Writes symboltext as the first text line of symbol symbolindex on the row, at text position
    ''' textposition (1-13; the presentation timeline cycles it so neighbouring texts do not
    ''' overlap). An index below 1 means the last symbol of the row; empty text changes nothing.
    ''' </summary>
    Public Sub PutOutSymbolText(ByVal row As Integer, ByVal symbolindex As Integer, ByVal symboltext As String, ByVal textposition As Integer)
        Dim o As Object = MPCcyvovexmain.objmilestones
        If Len(Trim(symboltext & "")) < 1 Then Exit Sub
        Try
            If symbolindex < 1 Then symbolindex = SmartStringToInt(CStr(o.getnumberofsymbolsinline(row)), 0)
            If symbolindex < 1 Then Exit Sub
            o.setsymbolproperty(row, symbolindex, "SymbolText", symboltext, 1)
            If textposition >= 1 And textposition <= 13 Then o.setsymbolproperty(row, symbolindex, "Symboltextposition", textposition)
        Catch ex As Exception
            Logerrormessage("E1 - row: " & row, "PutOutSymbolText")
        End Try
    End Sub

End Module
