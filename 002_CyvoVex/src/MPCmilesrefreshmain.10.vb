' Scans milestone chart data for symbol types in use and reads a chosen progress value from a
' task. Unusedsymbol fills the shared symboltypes flag array from every symbol on every line, then
' picks a free type number. Getpercentcompletevalue maps a field name onto a late-bound task
' property and converts that property to Double.
Partial Module MPCmilesrefreshmain


    Public Function Unusedsymbol() As Integer
        Dim retval As Integer = 30
        Try
            Dim numql = SmartStringToInt(objmilestones.getnumberoflines, 1)
            For innumql As Integer = 1 To numql
                Dim numsymbolsinline = SmartStringToInt(objmilestones.getnumberofsymbolsinline(innumql), 1)
                For insi As Integer = 1 To numsymbolsinline
                    Dim insymboltype = SmartStringToInt(objmilestones.getsymbolproperty(innumql, insi, "symboltype"), 1)
                    ' Flags accumulate in the shared symboltypes array, and nothing here clears
                    ' them, so marks set before this call also count as used.
                    symboltypes(insymboltype) = True
                Next
            Next
        Catch ex As Exception
            ' After a failure, the partly filled flags still feed the scan below, so a result is
            ' always returned.
            Logerrormessage("E1", "Unusedsymbol")
        End Try
        ' Scans from 29 down to 1. A free 29 is recorded but the loop goes on, so a lower free
        ' type wins. With 28 and 29 used and 27 free, it returns 27. With only 29 free, it returns
        ' 29. With none free, it keeps the default of 30.
        For ix = 1 To 29
            Dim iy = 29 - ix + 1
            If symboltypes(iy) = False Then
                retval = iy
                If retval <> 29 Then
                    Exit For
                End If
            End If
        Next
        Return retval
    End Function

    ''' <summary>
    ''' Reads the field named by refreshPercentCompleteField through late binding on tsk, so a
    ''' property that tsk lacks fails only at run time.
    ''' </summary>
    Function Getpercentcompletevalue(refreshPercentCompleteField As String, tsk As Object) As Double
        Select Case refreshPercentCompleteField
            Case "%complete", "percentcomplete"
                Return Smartobjecttostringtodouble2(tsk.percentcomplete)
            Case "physical%complete", "physicalpercentcomplete"
                Return Smartobjecttostringtodouble2(tsk.physicalpercentcomplete)
            Case "%workcomplete", "percentworkcomplete"
                Return Smartobjecttostringtodouble2(tsk.percentworkcomplete)
            Case "number1"
                Return Smartobjecttostringtodouble2(tsk.number1)
            Case "number2"
                Return Smartobjecttostringtodouble2(tsk.number2)
            Case "number3"
                Return Smartobjecttostringtodouble2(tsk.number3)
            Case "number4"
                Return Smartobjecttostringtodouble2(tsk.number4)
            Case "number5"
                Return Smartobjecttostringtodouble2(tsk.number5)
            Case "number6"
                Return Smartobjecttostringtodouble2(tsk.number6)
            Case "number7"
                Return Smartobjecttostringtodouble2(tsk.number7)
            Case "number8"
                Return Smartobjecttostringtodouble2(tsk.number8)
            Case "number9"
                Return Smartobjecttostringtodouble2(tsk.number9)
            Case "number10"
                Return Smartobjecttostringtodouble2(tsk.number10)
            Case "number11"
                Return Smartobjecttostringtodouble2(tsk.number11)
            Case "number12"
                Return Smartobjecttostringtodouble2(tsk.number12)
            Case "number13"
                Return Smartobjecttostringtodouble2(tsk.number13)
            Case "number14"
                Return Smartobjecttostringtodouble2(tsk.number14)
            Case "number15"
                Return Smartobjecttostringtodouble2(tsk.number15)
            Case "number16"
                Return Smartobjecttostringtodouble2(tsk.number16)
            Case "number17"
                Return Smartobjecttostringtodouble2(tsk.number17)
            Case "number18"
                Return Smartobjecttostringtodouble2(tsk.number18)
            Case "number19"
                Return Smartobjecttostringtodouble2(tsk.number19)
            Case "number20"
                Return Smartobjecttostringtodouble2(tsk.number20)
            ' Any unrecognised name, including an empty one, falls back to percentcomplete.
            Case Else
                Return Smartobjecttostringtodouble2(tsk.percentcomplete)
        End Select
    End Function

End Module
