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
	
	
	
	
	
	
    Sub setsymRGBcolor(ByRef objmilestones As Object, ByRef row As Integer, ByRef nsymbs As Integer, ByRef symcolor As Integer)
        Dim rgbcolor As Integer
        rgbcolor = getrgbcolor(symcolor)
        MPCcyvovexmain.objmilestones.setsymbolproperty(row, nsymbs, "symbolcolor", rgbcolor)
    End Sub
End Module
