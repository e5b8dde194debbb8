Option Strict Off
Option Explicit On

Partial Module MPCWizFns

    ''' <summary>
    ''' A debug line for the log, written through Dodebugmessage only while debugging or debug
    ''' messages are switched on.
    ''' </summary>
    Public Sub putdebugmessage(ByVal msgstring As String)
        If bDebugging OrElse MPCcyvovexmain.bDebugMessages Then
            Dodebugmessage(msgstring, FNname)
        End If
    End Sub

    ''' <summary>
    ''' The error handler of the older On Error routines: logs the pending error with the step the
    ''' routine had reached (errortext), tells the user, and clears the error.
    ''' </summary>
    Public Sub handleerrors()
        Dim errnumber As Integer = Err.Number
        Dim errdescription As String = Err.Description
        Dim msgstring As String
        If errnumber = 0 Then Exit Sub
        msgstring = "E" & CStr(errnumber) & " - " & errdescription & " at: " & MPCcyvovexmain.errortext
        Logerrormessage(msgstring, FNname)
        Try
            If objmilestones IsNot Nothing Then
                objmilestones.displaymessagebox("An error was encountered: " & errdescription)
            End If
        Catch ex As Exception
        End Try
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Ends the run after an error the routine cannot carry on from: logs where it stopped, then
    ''' CleanupAndEnd releases the chart and the project and ends the program.
    ''' </summary>
    Public Sub Endprogram()
        Logthis2("Program ended in: " & FNname & " at: " & MPCcyvovexmain.errortext)
        CleanupAndEnd()
    End Sub

End Module
