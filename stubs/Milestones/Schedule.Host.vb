' Plain stand-in for the charting host these machines lack (see Schedule.vb).
' This part: the schedule's files, the host's window, messages and logs, and pictures. Pictures are
' blank images of the right size (there is no renderer).
Namespace ChartHost

    Partial Public Class Schedule
        Private Shared Modeless As Form
        Private Shared EscapePressed As Boolean
        Private Shared EscapeWatch As EscapeFilter

        ' ---- files ----

        ' Opens a schedule file into this object; it is written back there (unless it is one of the host's templates).
        Public Sub loadfile(schedulefile As String)
            Dim found As String = HostPaths.Resolve(schedulefile)
            Data = ScheduleData.Load(found)
            FileName = If(HostPaths.IsTemplate(found), Nothing, found)
        End Sub

        ' As loadfile; 1 when loaded, 0 when the name is empty or the file is missing or not a schedule.
        Public Function loadfilerc(schedulefile As String) As Integer
            Try
                loadfile(schedulefile)
                Return 1
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException OrElse
                                      TypeOf ex Is Xml.XmlException OrElse TypeOf ex Is InvalidDataException OrElse TypeOf ex Is ArgumentException
                AddLogEntry("loadfilerc " & schedulefile & ": " & ex.Message)
                Return 0
            End Try
        End Function

        ' Takes a template's content as a new schedule (saved as a new schedule is): 1 when loaded, else 0.
        Public Function LoadFileAsTemplate(templatefile As String) As Integer
            If loadfilerc(templatefile) = 0 Then Return 0
            FileName = Nothing
            Return 1
        End Function

        Public Function LoadFileAsTemplateRC(templatefile As String) As Integer
            Return LoadFileAsTemplate(templatefile)
        End Function

        ' The file this schedule is written to.
        Private Function SaveFile() As String
            Return If(FileName, HostPaths.NewScheduleFile())
        End Function

        ' The code hands the schedule to the user: it is written to its file, to be read after the program ends.
        Public Sub KeepScheduleOpen()
            If Closed Then Return
            Data.Save(SaveFile())
            AddLogEntry("schedule written to " & SaveFile())
        End Sub

        Private Closed As Boolean

        ' ("nosaveexit"): closes the schedule without writing it.
        Public Sub Close(how As String)
            Closed = True
            destroymodelessmessage()
        End Sub

        ' ---- the host's window ----

        Public Sub Activate()
            Keep("windowactive", 1)
        End Sub

        Public Sub maximizewindow()
            Keep("windowstate", "maximized")
        End Sub

        Public Sub minimizewindow()
            Keep("windowstate", "minimized")
        End Sub

        ' Redraws the chart: nothing to do without a renderer.
        Public Sub refresh()
        End Sub

        ' ---- messages, questions and logs ----

        Public Sub displaymessagebox(message As String)
            MessageBox.Show(message, "Schedule")
        End Sub

        ' "yes" or "no", as the user answers.
        Public Function DisplayMessageBoxYesNo(message As String, title As String) As String
            Return If(MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes, "yes", "no")
        End Function

        Public Sub CyvoVexErrorMessage(message As String)
            MessageBox.Show(message, "Schedule", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        ' Asks the user whether to show the schedule with a logarithmic scale.
        Public Sub showlogarithmicdialog()
            Dim answer As DialogResult = MessageBox.Show("Show the schedule with a logarithmic time scale?", "Schedule",
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, If(GetLogarithmicView() = 1, MessageBoxDefaultButton.Button1, MessageBoxDefaultButton.Button2))
            setlogarithmicview(If(answer = DialogResult.Yes, 1, 0))
        End Sub

        ' A small window with the text, shown while the code works on (until destroymodelessmessage).
        Public Sub createmodelessmessage(message As String)
            destroymodelessmessage()
            Modeless = New Form With {.Text = "Schedule", .FormBorderStyle = FormBorderStyle.FixedToolWindow, .ShowInTaskbar = False,
                                      .StartPosition = FormStartPosition.CenterScreen, .Size = New Size(360, 120), .TopMost = True}
            Modeless.Controls.Add(New Label With {.Text = message, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
            Modeless.Show()
            Modeless.Refresh()
        End Sub

        Public Sub destroymodelessmessage()
            If Modeless Is Nothing Then Return
            Modeless.Close()
            Modeless.Dispose()
            Modeless = Nothing
        End Sub

        Public Sub SetStatusMessage(message As String)
            Data.Props("statusmessage") = message
            If Modeless IsNot Nothing Then
                Modeless.Text = message
                Modeless.Refresh()
            End If
        End Sub

        ' "True" when the user has pressed Escape since ResetEscapeKey.
        Public Function CheckForEscapeKey() As String
            WatchEscape()
            Application.DoEvents()
            Return If(EscapePressed, "True", "False")
        End Function

        Public Sub ResetEscapeKey()
            WatchEscape()
            EscapePressed = False
        End Sub

        Private Shared Sub WatchEscape()
            If EscapeWatch IsNot Nothing Then Return
            EscapeWatch = New EscapeFilter
            Application.AddMessageFilter(EscapeWatch)
        End Sub

        Private Class EscapeFilter
            Implements IMessageFilter

            Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                If m.Msg = &H100 AndAlso m.WParam.ToInt32() = Keys.Escape Then EscapePressed = True
                Return False
            End Function
        End Class

        ' The host's log: a text file in the temp folder.
        Public Sub AddLogEntry(entry As String)
            File.AppendAllText(Path.Combine(Path.GetTempPath(), "chart-host.log"), Now.ToString("s") & " " & entry & Environment.NewLine)
        End Sub

        Public Sub AddDebugLogEntry(entry As String)
            AddLogEntry("debug: " & entry)
        End Sub

        ' ---- pictures ----

        Private Shared Function Blank(width As Integer, height As Integer) As Bitmap
            Dim b As New Bitmap(Math.Max(width, 1), Math.Max(height, 1))
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.White)
            End Using
            Return b
        End Function

        ' A blank bitmap file in the temp folder (named bit*.tmp.bmp, as the code's clean-up expects); its path.
        Private Shared Function BlankFile(name As String, width As Integer, height As Integer) As String
            Dim p As String = Path.Combine(Path.GetTempPath(), "bit" & name & "-" & width & "x" & height & ".tmp.bmp")
            Using b As Bitmap = Blank(width, height)
                b.Save(p, Imaging.ImageFormat.Bmp)
            End Using
            Return p
        End Function

        ' The current page as a picture (96 dots per inch of the page size).
        Private Function PagePicture() As Bitmap
            Return Blank(CInt(getpagewidth() * 96), CInt(getpageheight() * 96))
        End Function

        Public Sub saveemf(picturefile As String)
            Using b As Bitmap = PagePicture()
                b.Save(HostPaths.Resolve(picturefile), Imaging.ImageFormat.Png)
            End Using
        End Sub

        ' The clipboard keeps the picture (it is read later, so it is not disposed here).
        Public Sub copybitmaptoclipboard(page As Integer)
            Clipboard.SetImage(PagePicture())
        End Sub

        Public Function getsymbolbitmapex(symbol As Integer, height As Integer) As String
            Return BlankFile("symbol" & symbol, height, height)
        End Function

        Public Function getsymbolbitmap(symbol As Integer, size As Integer) As String
            Return BlankFile("symbol" & symbol, size, size)
        End Function

        Public Function Getconnectorbitmapex(connector As Integer, Optional width As Integer = 0, Optional kind As Object = Nothing) As String
            Return BlankFile("connector" & connector, If(width > 0, width, 64), 16)
        End Function

        Public Function GetComboBitmap(combo As Integer) As String
            Return BlankFile("combo" & combo, 64, 16)
        End Function
    End Class
End Namespace
