' Stand-in for the charting host's part in starting CyvoVex or the converter (the host is not on this
' machine): saves each key=value with SaveSetting("milestones", "cyvovex", key, value), as the host
' does, then starts the named program under Mono and waits for it.
' Usage: mono hoststart.exe <program.exe> [key=value ...]
Module HostStart
    Function Main(args As String()) As Integer
        If args.Length = 0 Then
            Console.Error.WriteLine("usage: hoststart <program.exe> [key=value ...]")
            Return 2
        End If
        For Each pair As String In args.Skip(1)
            Dim at As Integer = pair.IndexOf("="c)
            If at < 1 Then
                Console.Error.WriteLine("not key=value: " & pair)
                Return 2
            End If
            SaveSetting("milestones", "cyvovex", pair.Substring(0, at), pair.Substring(at + 1))
        Next
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", """" & args(0) & """") With {.UseShellExecute = False})
        program.WaitForExit()
        Return program.ExitCode
    End Function
End Module
