' Starts CyvoVex as its users do (the host stand-in writes the settings, then starts it under Mono) and
' drives its windows with xdotool under Xvfb: Mono gives each control an X window named by its text.
Public Module Driver
    Public ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory
    ' The charting host's template folder (the stand-in's, copied beside the tests).
    Public ReadOnly SysFolder As String = Path.Combine(Bin, "sysfolder") & "/"

    ' A new folder for one test's files.
    Public Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "cyvovextest-" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    ' A copy of a file of tests/data in the folder.
    Public Function DataFile(name As String, folder As String) As String
        Dim target As String = Path.Combine(folder, name)
        File.Copy(Path.Combine(Bin, "data", name), target, True)
        Return target
    End Function

    ' Clears the settings, then starts CyvoVex with these key=value settings; the charting host's
    ' stand-in saves a new schedule to scheduleFile.
    Public Function Start(scheduleFile As String, ParamArray settings As String()) As Process
        Try
            DeleteSetting("milestones", "cyvovex")
        Catch ex As ArgumentException
        End Try
        Dim args As String() = {Path.Combine(Bin, "hoststart.exe"), Path.Combine(Bin, "CyvoVex.exe"), "automationname=milestones", "sysfolder=" & SysFolder}
        Dim info As New ProcessStartInfo("mono", String.Join(" ", args.Concat(settings).Select(Function(a) """" & a & """"))) With {.UseShellExecute = False}
        info.EnvironmentVariables("MILESTONES_SCHEDULE_FILE") = scheduleFile
        Return Process.Start(info)
    End Function

    Public Function Xdotool(args As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output
    End Function

    ' The visible window (form, control or message box) whose text is name, waited for.
    Public Function Window(name As String, Optional seconds As Integer = 60) As String
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Dim found As String = Xdotool("search --onlyvisible --name """ & Text.RegularExpressions.Regex.Escape(name).Replace("""", "\""") & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault(Function(w) Xdotool("getwindowname " & w).TrimEnd(vbLf) = name)
            If found IsNot Nothing Then Return found
            If Now > until Then Throw New TimeoutException("no window """ & name & """")
            Threading.Thread.Sleep(300)
        Loop
    End Function

    ' Clicks the control whose text is name.
    Public Sub Click(name As String)
        Xdotool("mousemove --window " & Window(name) & " 5 5")
        Threading.Thread.Sleep(300)
        Xdotool("click 1")
        Threading.Thread.Sleep(500)
    End Sub

    ' Clicks at x, y of the window named name: text boxes have no name of their own, so they are
    ' reached from the label beside them.
    Public Sub ClickAt(name As String, x As Integer, y As Integer)
        Xdotool("mousemove --window " & Window(name) & " " & x & " " & y)
        Threading.Thread.Sleep(300)
        Xdotool("click 1")
        Threading.Thread.Sleep(500)
    End Sub

    ' Answers the message box or dialog whose title is title with a key (Return: its default button).
    Public Sub Answer(title As String, Optional key As String = "Return")
        Xdotool("windowfocus " & Window(title) & " key " & key)
        Threading.Thread.Sleep(500)
    End Sub

    ' Picks an item in the combo box that shows current (the first of the visible windows named so whose
    ' text the arrow keys change): Down, then Up, moves through its list until it shows item.
    Public Sub Choose(current As String, item As String)
        Window(current)
        Dim deadline As Date = Now.AddSeconds(90)
        For Each box As String In Xdotool("search --onlyvisible --name """ & Text.RegularExpressions.Regex.Escape(current).Replace("""", "\""") & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            If Xdotool("getwindowname " & box).TrimEnd(vbLf) <> current OrElse Now > deadline Then Continue For
            Xdotool("mousemove --window " & box & " 5 5")
            Threading.Thread.Sleep(300)
            Xdotool("click 1")
            For Each key As String In {"Down", "Up"}
                Dim shown As String = Xdotool("getwindowname " & box).TrimEnd(vbLf), before As String
                Do
                    If shown = item Then Return
                    before = shown
                    Xdotool("key " & key)
                    Dim until As Date = Now.AddSeconds(2)
                    Do
                        Threading.Thread.Sleep(200)
                        shown = Xdotool("getwindowname " & box).TrimEnd(vbLf)
                    Loop While (shown = before OrElse shown = "") AndAlso Now < until
                Loop Until shown = before OrElse shown = "" ' the end of the list, or no list
            Next
        Next
        Throw New InvalidOperationException("no item """ & item & """ in a list showing """ & current & """")
    End Sub

    ' Types text into the focused control.
    Public Sub Type(text As String)
        Xdotool("type --delay 50 """ & text.Replace("""", "\""") & """")
    End Sub

    Public Sub WaitExit(program As Process, Optional seconds As Integer = 120)
        If Not program.WaitForExit(seconds * 1000) Then
            [Stop](program)
            Throw New TimeoutException("the program did not end")
        End If
    End Sub

    ' Ends the host stand-in and the program it started.
    Public Sub [Stop](program As Process)
        If program.HasExited Then Return
        Process.Start(New ProcessStartInfo("pkill", "-KILL -P " & program.Id) With {.UseShellExecute = False}).WaitForExit()
        program.Kill()
    End Sub

    Public Function Setting(key As String) As String
        Return GetSetting("milestones", "cyvovex", key, "")
    End Function

    ' The saved schedule's lines, each with its cells and symbols (the stand-in's file format).
    Public Function Schedule(file As String) As XDocument
        Return XDocument.Load(file)
    End Function
End Module
