Option Strict Off
Option Explicit On
Partial Module MPCCodedSummary
	
	
	
	
	' converts a string type passed to it to an invariant local independent numeric string that
	' will preserve the decimal character in all locales
    Public Function correctedstring(ByRef invar As String) As String
        fnname = "correctedstring"
        On Error GoTo routinGetSymbol_Err
        Select Case TypeName(invar)
            Case "String"
                correctedstring = invar
            Case Else
                correctedstring = Str(CDbl(invar))
        End Select
        Exit Function

routinGetSymbol_Err:
        objmilestones.DisplayMessageBox(" An error was encountered.")
        Endprogram()
    End Function
	
	
	' for an input string row name, searches for the row index in rownames
	' if not found the function returns 0
    Function getrowindex(ByRef RowName As String, ByRef rownames() As String, ByRef nrownames As Integer) As Integer
        fnname = "getrowindex"
        On Error GoTo Err_
        If nrownames < 1 Then
            getrowindex = 0
        Else
            ' Row names are searched from index 1, and the first match wins; with no match the
            ' result stays 0.
            For x = 1 To nrownames
                If RowName = rownames(x) Then
                    getrowindex = x
                    Exit For
                End If
            Next x
        End If
        Exit Function
        
' Any failure shows a message and ends the program instead of returning.
Err_: 
        objmilestones.DisplayMessageBox(" An error was encountered.  Please check to make sure the project file is coded correctly.")
        Endprogram()
    End Function
	
	
	
	' Sets the symbol properties
	' textpos = text position
	' datepos = date position
	' symsize = symbol size
	' symtype = symbol type
	' symcolor = symbol color
	' Verticallevel = vertical level of symbol within the row (1,2, or 3)
    Sub setsymprops(ByRef row As Integer, ByRef textpos As Integer, ByRef datepos As Integer, ByRef symsize As Double, ByRef Verticallevel As Integer, ByRef symtype As Integer, ByRef symcolor As Integer)
        Dim nsymbs As Integer
        fnname = "setsymprops"
        On Error GoTo Err_
        ' The properties go to the symbol whose index equals the row's current symbol count.
        nsymbs = objmilestones.getnumberofsymbolsinline(row)
		' Text and date positions must be 1 to 13; anything else falls back to 1.
		If (textpos < 1) Or (textpos > 13) Then textpos = 1
        If (datepos < 1) Or (datepos > 13) Then datepos = 1
        objmilestones.setsymbolproperty(row, nsymbs, "Symboltextposition", textpos)
        objmilestones.setsymbolproperty(row, nsymbs, "Symboldateposition", datepos)
        ' Sizes outside 0.2 to 5 reset to 1; because the arguments are ByRef, the caller's
        ' variables also receive the corrected values.
        If ((symsize < 0.2) Or (symsize > 5)) Then symsize = 1
        objmilestones.setsymbolproperty(row, nsymbs, "symbolsize", symsize)
        ' Symbol types must be 1 to 32; anything else falls back to 1.
        If ((symtype < 1) Or (symtype > 32)) Then symtype = 1
        objmilestones.setsymbolproperty(row, nsymbs, "symboltype", symtype)
        ' The colour is passed on unchecked.
        objmilestones.setsymbolproperty(row, nsymbs, "symbolcolor", symcolor)
        If Verticallevel > 3 Then Verticallevel = 3
        If Verticallevel < 1 Then Verticallevel = 1
        ' The stored level is zero-based, so level 1 is written as 0 and level 3 as 2.
        objmilestones.setsymbolproperty(row, nsymbs, "verticallevel", Verticallevel - 1)
        Exit Sub
        
Err_: 
        objmilestones.DisplayMessageBox(" An error was encountered.  Please check to make sure the project file is coded correctly.")
        Endprogram()
    End Sub
	
    Sub setsymRGBcolor(ByRef objmilestones As Object, ByRef row As Integer, ByRef nsymbs As Integer, ByRef symcolor As Integer)
        Dim rgbcolor As Integer
        rgbcolor = getrgbcolor(symcolor)
        MPCcyvovexmain.objmilestones.setsymbolproperty(row, nsymbs, "symbolcolor", rgbcolor)
    End Sub
End Module
