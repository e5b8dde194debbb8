Option Strict Off
Option Explicit On

Partial Module MPCWizMain

    ''' <summary>
    ''' A number from whatever a task, resource or XML getter hands back: numbers as they are, text
    ''' through Smartstringtodouble (a "%" sign dropped). Nothing, dates, flags, "NA", empty or other
    ''' non-numeric text give 0.
    ''' </summary>
    Public Function Smartobjecttostringtodouble2(ByVal objectin As Object) As Double
        Dim instring As String
        Smartobjecttostringtodouble2 = 0
        Try
            If objectin Is Nothing OrElse IsDBNull(objectin) Then Exit Function
            If TypeOf objectin Is Date OrElse TypeOf objectin Is Boolean Then Exit Function
            If Not TypeOf objectin Is String Then
                If IsNumeric(objectin) Then Smartobjecttostringtodouble2 = CDbl(objectin)
                Exit Function
            End If
            instring = Trim(Replace(CStr(objectin), "%", ""))
            If Len(instring) < 1 OrElse Not IsNumeric(instring) Then Exit Function
            Smartobjecttostringtodouble2 = Smartstringtodouble(instring)
        Catch ex As Exception
            Logerrormessage("E1 - type: " & TypeName(objectin), "Smartobjecttostringtodouble2")
        End Try
    End Function

End Module
