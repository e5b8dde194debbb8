' Ends a wizard run and tidies up after it. The error and cancel paths restore the anti-aliasing
' setting from the registry, remove the modeless message and show a message box. Both then hand
' off to CleanupAndEnd. CleanupAndEnd deletes temporary image files, releases objmilestones and
' the other automation references, hides the wizard forms for build runs, and terminates the
' program with End. Checkforescapekey can start the cancel path at any point, and that path first
' trims empty lines from the end of the schedule.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports MSXML2
Imports Microsoft.Office.Interop
Partial Module MPCWizMain
	
	
	''' <summary>
	''' Never returns to its caller, because both the success path and the failure path finish in
	''' CleanupAndEnd, which executes End.
	''' </summary>
	Public Sub Cleanupwitherrormessage(errormessage As String)
		
		Dim tempmessage As String = "Import Complete"
		
		FormStatusForm.Close()
		
        Try
            With objmilestones
                ' The stored anti-aliasing value is re-applied. SmartStringToInt falls back to 0
                ' when the registry entry is missing or not numeric.
                iAntiAliasSetting = SmartStringToInt(Getregistrysetting("iAntiAliasSetting", "0"), 0)
                .setmiscproperty("UseAntiAliasing", iAntiAliasSetting)

                .destroymodelessmessage()
                .maximizewindow()
                .displaymessagebox(errormessage)
            End With
            CleanupAndEnd()
        Catch ex As Exception
            ' If any objmilestones call fails, the message box may not appear, but cleanup and
            ' termination still happen.
            Logerrormessage("E1", "Cleanupwithmessage")
            CleanupAndEnd()
        End Try
    End Sub
    ''' <summary>
    ''' Each step has its own Try, so a failure only logs its code (E1 to E8) and the following
    ''' steps still run; the final End stops the whole program.
    ''' </summary>
    Public Sub CleanupAndEnd()

        FNname = "Cleanup"
        Dim caller As String
        ' Read before anything is released; it defaults to "milestones" when the setting is
        ' absent.
        caller = Getregistrysetting("caller", "milestones")

        Try
            KillTempFiles()  'kill temporary files
        Catch ex As Exception
            Logerrormessage("E8", "Cleanup")
        End Try

        Try
            iAntiAliasSetting = SmartStringToInt(Getregistrysetting("iAntiAliasSetting", "0"), 0)
            objmilestones.setmiscproperty("UseAntiAliasing", iAntiAliasSetting)
        Catch ex As Exception
            Logerrormessage("E1", "Cleanup")
        End Try

        Try
            objmilestones.destroymodelessmessage()
        Catch ex As Exception
            Logerrormessage("E2", "Cleanup")
        End Try

        Try
            ' Must come before objmilestones is set to Nothing, since any call on it after that
            ' would fail.
            objmilestones.keepscheduleopen()
        Catch ex As Exception
            Logerrormessage("E3", "Cleanup")
        End Try

        Try
            objmilestones = Nothing
        Catch ex As Exception
            Logerrormessage("E4", "Cleanup")
        End Try

        Try
            ' The wizard forms are hidden only for the two build interface types.
            If (ProjectInterfaceType = "build") Or (ProjectInterfaceType = "buildfromproject") Then
                FormWizardAddText.Hide()
                FormWizardChartTypes.Hide()
                FormMainWindow.Hide()
                FormWizardChooseColumns.Hide()
                FormWizardChooseSymbology.Hide()
                FormWizardDataGraph2.Hide()
                FormWizardDatagraphs.Hide()
                FormWizardScheduleLayoutOptions.Hide()
                FormWizardColorTheme.Hide()
                FormWizardCodedMain.Hide()
                FormWizardStoplights.Hide()
            End If
        Catch ex As Exception
            Logerrormessage("E5", "Cleanup")
        End Try

        Try
            objprojectx = Nothing
            projectserverobject = Nothing
            CCMilestonesObject = Nothing
            objprojectnew = Nothing
            resources = Nothing
            tasks = Nothing
            TS = Nothing
            MicrosoftProjectObject = Nothing
            objproject = Nothing
            objProjectLinking = Nothing
            objPowerPointApplication = Nothing
            objMilestonesP = Nothing
            If caller = "milestones" Then
                objproject = Nothing
                objprojectnew = Nothing
                resources = Nothing
                tasks = Nothing
                TS = Nothing
                MicrosoftProjectObject = Nothing
                objproject = Nothing
                objProjectLinking = Nothing
                objPowerPointApplication = Nothing
                objMilestonesP = Nothing
            End If
        Catch ex As Exception
            Logerrormessage("E6", "Cleanup")
        End Try

        End
    End Sub
    ''' <summary>
    ''' Builds a throwaway temp file name only to find the temp directory, then removes image files
    ''' there by wildcard.
    ''' </summary>
    Public Sub KillTempFiles()

        FNname = "KillTempFiles"

        Dim Tempfileinfo As System.IO.FileInfo
        Dim Extension As String
        Dim tempfilename As String
        Dim Killfilespec As String
        Dim i As Integer

        Extension = "txt"
        tempfilename = MakeTempFileName(Extension)
        Killfilespec = ""

        Try
            Tempfileinfo = My.Computer.FileSystem.GetFileInfo(tempfilename)

            Dim tempdirectoryname As String
            Dim tempfilenameonly As String
            tempdirectoryname = Tempfileinfo.DirectoryName
            tempfilenameonly = Tempfileinfo.Name
            Killfilespec = IO.Path.Combine(tempdirectoryname, "*.emf")
            ' Kill raises an error when no file matches the pattern, which sends control to the
            ' Catch and the fallback below.
            Kill(Killfilespec)
            Killfilespec = IO.Path.Combine(tempdirectoryname, "*bit*.bmp")
            Kill(Killfilespec)
            ' On success the per-bitmap loops and the final pattern are skipped; they run only
            ' after a wildcard deletion has thrown.
            Exit Sub
        Catch ex As Exception
            Logerrormessage("E2", "KillTempFiles " & Killfilespec)
        End Try

        ' An empty name means MakeTempFileName failed, so only the last attempt runs.
        If tempfilename = vbNullString Then GoTo cleanupperm

        ' Each loop stops at the first name that cannot be deleted. A connector failure jumps
        ' straight past the combo loop.
        For i = 1 To 62
            Try
                Tempfileinfo = My.Computer.FileSystem.GetFileInfo(SymbolBitmapNames(i))
                Tempfileinfo.Delete()
            Catch ex As Exception
                Exit For
            End Try
        Next i

        For i = 1 To 32
            Try
                Tempfileinfo = My.Computer.FileSystem.GetFileInfo(ConnectorBitmapNames(i))
                Tempfileinfo.Delete()
            Catch ex As Exception
                GoTo cleanupperm
            End Try
        Next i

        For i = 1 To 32
            Try
                Tempfileinfo = My.Computer.FileSystem.GetFileInfo(ComboBitmapNames(i))
                Tempfileinfo.Delete()
            Catch ex As Exception
                Exit For
            End Try

        Next i


cleanupperm:
        Try
            Tempfileinfo = My.Computer.FileSystem.GetFileInfo(tempfilename)

            Dim tempdirectoryname As String
            Dim tempfilenameonly As String
            tempdirectoryname = Tempfileinfo.DirectoryName
            tempfilenameonly = Tempfileinfo.Name
            ' Errors from this last pattern are swallowed silently.
            Killfilespec = tempdirectoryname & "\bit*.tmp.bmp"
            Kill(Killfilespec)
        Catch ex As Exception
        End Try
    End Sub
    Public Sub Checkforescapekey()
        FNname = "checkforescapekey"
        With objmilestones
            ' The result is compared case-insensitively against "true". A match runs the cancel
            ' path, which ends the program.
            cancelled = .CheckForEscapeKey
        End With

        If LCase(cancelled) = "true" Then
            bcanceltasks = True
        Else
            bcanceltasks = False
        End If

        If bcanceltasks Then CleanupwithCancelMessage()
    End Sub

    ''' <summary>
    ''' Unlike the error path, this one does not maximize the window. CleanupAndEnd sits outside the
    ''' Try, so it runs even if the message fails.
    ''' </summary>
    Public Sub CleanupwithCancelMessage()

        Dim errormessage As String

        Try
            FNname = "CleanupwithCancelMessage"
            errormessage = "Process Cancelled. "
            Deleteblanklinesatendofschedule(objmilestones)
            With objmilestones
                iAntiAliasSetting = SmartStringToInt(Getregistrysetting("iAntiAliasSetting", "0"), 0)
                .setmiscproperty("UseAntiAliasing", iAntiAliasSetting)

                .destroymodelessmessage()
                .displaymessagebox(errormessage)
            End With
        Catch ex As Exception
            Logerrormessage("E1", "CleanupwithCancelMessage")
        End Try
        CleanupAndEnd()
    End Sub
    Public Sub Deleteblanklinesatendofschedule(objmilestones As Object)
        FNname = "deleteblanklinesatendofschedule"
        Logthis("1", "deleteblanklinesatendofschedule")

        Try
            Dim numberoflines As Integer
            Dim linenumber As Integer
            Dim symbols As Integer


            ' A non-numeric line count falls back to 10.
            numberoflines = SmartStringToInt(objmilestones.getnumberoflines, 10)

            For linenumber = numberoflines To 1 Step -1

                numberoflines = SmartStringToInt(objmilestones.getnumberoflines, 10)
                ' CInt throws on a non-numeric count, and the empty Catch then silently ends the
                ' trim.
                symbols = CInt(CStr(objmilestones.getnumberofsymbolsinline(linenumber)))

                If symbols < 1 Then
                    objmilestones.deletetaskline(linenumber)
                Else
                    Exit Sub
                End If
            Next linenumber

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the temp path plus eight random digits plus "." and the extension, for example
    ''' &lt;temp&gt;\40172935.txt. It does not create the file, and it returns an empty string on
    ''' error.
    ''' </summary>
    Public Function MakeTempFileName(ByRef Extension As String) As String
        MakeTempFileName = ""       'return an empty string if there is an error
        Try
            FNname = "maketempfilename"
            Dim ErrorNum As Integer
            ErrorNum = 0                'initialize the error message to zero, or no error
            Dim f As Integer
            f = FreeFile()              'get a free file handle
            Dim digitIndex As Integer
            Dim strTemp As String
            Dim MyTempFilename As String
            Do
                'clear the error
                Err.Clear()
                'Returns the path of the Temp directory.
                strTemp = IO.Path.GetTempPath()
                For digitIndex = 1 To 8
                    ' Str adds a leading space, which LTrim removes, and Mid keeps the first
                    ' character. For example, Rnd()*10 = 3.7 rounds to 4 and gives "4", while 9.6
                    ' rounds to 10 and gives "1".
                    strTemp = strTemp & Mid(LTrim(Str(CShort(Rnd() * 10))), 1, 1)
                Next digitIndex
                'create a dos style path
                MyTempFilename = Trim(strTemp) & "." & Extension
                Debug.Print(MyTempFilename)
                ' Clearing the error just before the test means the loop body runs exactly once.
                Err.Clear()
            Loop While Err.Number > 0
            'return the full temporary path file name
            MakeTempFileName = MyTempFilename & "A"
            MakeTempFileName = "A" & MyTempFilename
            ' This last assignment is the value the function returns.
            MakeTempFileName = MyTempFilename
        Catch ex As Exception
            Logerrormessage("E1", "maketempfilename")
        End Try
    End Function
End Module
