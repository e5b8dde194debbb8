Imports myColectionClass
Imports System.Drawing.Bitmap
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports CyvoVex.FileSystem
Imports System.IO

Partial Module pcwizmain
    Sub SetDateFields()
        Try
            fnname = "SetDateFields"

            Dim fieldcount As Integer
            fieldcount = 0
            ' Reads indexes 0 to 91, so datefieldlist needs at least 92 entries. Entries of length
            ' 0 or 1 are skipped. Items are appended and never cleared, so each call adds the list
            ' again.
            While fieldcount <= 91
                If Len(datefieldlist(fieldcount)) > 1 Then
                    frmstops.cbstoplightA.Items.Add(datefieldlist(fieldcount))
                    frmstops.cbstoplightB.Items.Add(datefieldlist(fieldcount))
                    frmCustomConstructsChooseSymbol.cbDateField.Items.Add(datefieldlist(fieldcount))
                End If
                fieldcount = fieldcount + 1
            End While

            ' If the first loop throws, the Catch is reached and this loop never runs.
            fieldcount = 0
            While fieldcount <= 91
                If Len(datefieldlist(fieldcount)) > 1 Then
                    frmOptionalSymbology.cbGanttOptionalSymbolsField1.Items.Add(datefieldlist(fieldcount))
                    frmOptionalSymbology.cbGanttOptionalSymbolsField2.Items.Add(datefieldlist(fieldcount))
                    frmOptionalSymbology.cbGanttOptionalSymbolsField3.Items.Add(datefieldlist(fieldcount))
                    frmOptionalSymbology.cbGanttOptionalSymbolsField4.Items.Add(datefieldlist(fieldcount))
                    frmOptionalSymbology.cbGanttOptionalSymbolsField5.Items.Add(datefieldlist(fieldcount))
                    frmOptionalSymbology.cbGanttOptionalSymbolsField6.Items.Add(datefieldlist(fieldcount))
                    frmOptionalSymbology.cbGanttOptionalSymbolsField7.Items.Add(datefieldlist(fieldcount))
                    frmOptionalSymbology.cbGanttOptionalSymbolsField8.Items.Add(datefieldlist(fieldcount))
                    frmOptionalSymbology.cbGanttDateStatusField.Items.Add(datefieldlist(fieldcount))
                End If
                fieldcount = fieldcount + 1

            End While
        Catch ex As Exception
            logerrormessage("E1", "SetDateFields")
        End Try
    End Sub
    Sub cleanupwithmessage()
        Dim temp1 As String
        temp1 = "Import Complete"
        With MPCcyvovexmain.objmilestones
            iAntiAliasSetting = SmartStringToInt(getregistrysetting("iAntiAliasSetting", "0"))
            .setmiscproperty("UseAntiAliasing", iAntiAliasSetting)
            .destroymodelessmessage()
            .maximizewindow()
            .displaymessagebox(temp1)
        End With

        ' Cleanup ends the program, so the completion message has to be shown before it. These
        ' calls are outside any Try, so an error here skips Cleanup.
        Cleanup()
    End Sub
    Sub Cleanup()
        fnname = "Cleanup"
        ''''this removes the extra windows and fixes the blue bar
        Dim temp1 As String
        ' Each step has its own Try so one failure cannot stop the later steps. The code E1 to E8
        ' shows which step failed.
        Try


            iAntiAliasSetting = SmartStringToInt(getregistrysetting("iAntiAliasSetting", "0"))
            objmilestones.setmiscproperty("UseAntiAliasing", iAntiAliasSetting)
        Catch ex As Exception
            temp1 = "E1"
            logerrormessage(temp1, "Cleanup")
        End Try
        Try
            objmilestones.destroymodelessmessage()
        Catch ex As Exception
            temp1 = "E2"
            logerrormessage(temp1, "Cleanup")
        End Try
        Try
            objmilestones.keepscheduleopen()
        Catch ex As Exception
            temp1 = "E3"
            logerrormessage(temp1, "Cleanup")
        End Try
        Try
            objmilestones = Nothing
        Catch ex As Exception
            temp1 = "E4"
            logerrormessage(temp1, "Cleanup")
        End Try
        Try

            ' We will insure that the main MILES window is hidden and closed....
            If (ProjectInterfaceType = "build") Or (ProjectInterfaceType = "buildfromproject") Then
                frmChartText.Hide()
                frmChartTypes.Hide()
                frmcharttypesxml.Hide()
                frmcharttypesxml.Hide()
                frmMainWindow.Hide()
                frmchoosecolumns.Hide()
                frmChooseSymbology.Hide()
                FrmDataGraph2.Hide()
                frmDatagraphs.Hide()
                frmFinalOptions.Hide()
                frmFinalOptions2.Hide()
                frmCoded.Hide()
                frmstops.Hide()
            End If

        Catch ex As Exception
            temp1 = "E5"
            logerrormessage(temp1, "Cleanup")
        End Try
        Try
            objproject = Nothing
            objprojectnew = Nothing
            objprojectx = Nothing
            projectserverobject = Nothing
        Catch ex As Exception
            temp1 = "E6"
            logerrormessage(temp1, "Cleanup")
        End Try
        Try
            If pjApplication Is Nothing Then
                pjApplication = Nothing
            Else
                If pjApplication.activeproject Is Nothing Then
                    ' Quits only when no project is active, so an instance still holding an open
                    ' project keeps running. The reference is dropped either way below.
                    pjApplication.quit()
                End If
            End If
        Catch ex As Exception
            temp1 = "E7"
            logerrormessage(temp1, "Cleanup")
        End Try
        pjApplication = Nothing
        MicrosoftProjectObject = Nothing
        Try
            KillTempFiles()
        Catch ex As Exception
            temp1 = "E8"
            logerrormessage(temp1, "Cleanup")
        End Try
        End


    End Sub
    Sub KillTempFiles()
        fnname = "KillTempFiles"
        Dim FilePath As FileInfo
        Dim folder2 As String
        Dim folder1 As String
        Dim ff1 As String
        Dim s As String
        s = "txt"
        ff1 = MakeTempFileName(s)
        ' MakeTempFileName returns an empty string on failure, and in VB an empty string equals
        ' Nothing, so the bitmap groups are skipped.
        If ff1 = Nothing Then GoTo exit1
        x = 1
        ' Slots 1 to 62 are used and slot 0 is not. The first delete that throws (missing file,
        ' empty name, index past the array) ends this group.
        Do Until x > 62
            Try
                FilePath = My.Computer.FileSystem.GetFileInfo(SymbolBitmapNames(x))
                FilePath.Delete()
            Catch ex As Exception
                GoTo nextgroup
            End Try
            x = x + 1
        Loop
nextgroup:
        x = 1
        Do Until x > 32
            Try
                FilePath = My.Computer.FileSystem.GetFileInfo(ConnectorBitmapNames(x))
                FilePath.Delete()
            Catch ex As Exception
                GoTo nextgroup3
            End Try
            x = x + 1
        Loop
nextgroup2:
        x = 1
        Do Until x > 32
            Try
                FilePath = My.Computer.FileSystem.GetFileInfo(ComboBitmapNames(x))
                FilePath.Delete()
            Catch ex As Exception
                GoTo nextgroup3
            End Try
            x = x + 1
        Loop
nextgroup3:
exit1:
        Try
            FilePath = My.Computer.FileSystem.GetFileInfo(ff1)
            folder2 = FilePath.DirectoryName
            folder1 = FilePath.Name
            ' Deletes every bit*.tmp.bmp in the same folder as the file just created. Kill throws
            ' when nothing matches, and the empty Catch turns that into a no-op.
            s = folder2 & "\" & "bit*.tmp.bmp"
            Kill(s)
            x = 1
        Catch ex As Exception
        End Try
    End Sub
    Sub checkforescapekey()
        fnname = "checkforescapekey"
        logthis("1", "checkforescapekey")
        With MPCcyvovexmain.objmilestones
            cancelled = .CheckForEscapeKey
        End With

        ' Compared as lowercase text, so a Boolean True and the string "TRUE" both count as
        ' cancelled.
        If LCase(cancelled) = "true" Then
            bcanceltasks = True
        Else
            bcanceltasks = False
        End If
        If bcanceltasks = True Then
            CleanupwithCancelMessage()
        End If
    End Sub
    Sub CleanupwithCancelMessage()
        Dim temp1, temp2 As String
        Dim objmilestones2 As Object
        Try
            fnname = "CleanupwithCancelMessage"

            temp1 = "Process Cancelled. "
            ' Trims the empty lines left at the bottom of the partly built schedule before the
            ' cancel message appears.
            deleteblanklinesatendofschedule(MPCcyvovexmain.objmilestones)
            objmilestones2 = MPCcyvovexmain.objmilestones
            iAntiAliasSetting = SmartStringToInt(getregistrysetting("iAntiAliasSetting", "0"))
            objmilestones2.setmiscproperty("UseAntiAliasing", iAntiAliasSetting)
            objmilestones2.destroymodelessmessage()
            objmilestones2.displaymessagebox(temp1)
            objmilestones2 = Nothing
        Catch ex As Exception
            temp2 = "E1"
            logerrormessage(temp2, "CleanupwithCancelMessage")
        End Try


        ' We will insure that the main MILES window is hidden and closed....
        If (ProjectInterfaceType = "build") Or (ProjectInterfaceType = "buildfromproject") Then
            frmChartText.Hide()
            frmChartTypes.Hide()
            frmcharttypesxml.Hide()
            frmchoosecolumns.Hide()
            frmChooseSymbology.Hide()
            FrmDataGraph2.Hide()
            frmDatagraphs.Hide()
            frmFinalOptions.Hide()
            frmFinalOptions2.Hide()
            frmCoded.Hide()
            frmstops.Hide()
            frmMainWindow.Hide()

        End If


        objproject = Nothing
        objprojectnew = Nothing
        Try
            ' Bitmap files are deleted only when they were flagged as loaded.
            If bTempfilesloaded = True Then
                KillTempFiles()

            End If
        Catch ex As Exception
            temp2 = "E2"
            logerrormessage(temp2, "CleanupwithCancelMessage")
        End Try
        End '- Ends the program entirely.
    End Sub
    Sub deleteblanklinesatendofschedule(ByVal objmilestones As Object)
        fnname = "deleteblanklinesatendofschedule"
        logthis("1", "deleteblanklinesatendofschedule")
        Try
            Dim blankcount As Integer
            Dim counter As Integer
            Dim symbolcount As Integer
            blankcount = SmartStringToInt(objmilestones.getnumberoflines(), 10)
            ' Walks upward from the last line and stops at the first line that has a symbol, so
            ' only trailing blank lines go and blank lines higher up stay. Deleting from the
            ' bottom keeps the numbers of the lines not yet visited valid. With zero lines the
            ' loop does not run.
            For counter = blankcount To 1 Step -1
                symbolcount = CStr(objmilestones.getnumberofsymbolsinline(counter))
                If symbolcount < 1 Then
                    objmilestones.deletetaskline(counter)
                Else
                    Exit For
                End If
            Next counter
        Catch ex As Exception
            logerrormessage("E5", "deleteblanklinesatendofschedule")
        End Try
    End Sub
    Public Function MakeTempFileName(ByRef Extension As String) As String
        Dim TempFileName As String = ""
        Try
            fnname = "maketempfilename"
            Dim TempFN As String
            Dim FilePath As String
            Dim FreeFileNum As Integer
            Dim x, cnt As Integer

            cnt = 0
            FreeFileNum = FreeFile()
            Do
                Err.Clear()

                TempFN = Environ("TEMP") & "\"

                For x = 1 To 8 Step +1
                    ' Each pass adds one digit. For example, Rnd() = 0.47 gives 4.7, CShort rounds
                    ' it to 5, Str gives " 5", and LTrim leaves "5". A value of 9.6 rounds to 10,
                    ' so Mid keeps only "1".
                    TempFN = TempFN & Mid(LTrim(Str(CShort(Rnd() * 10))), 1, 1)
                Next

                FilePath = Trim(TempFN) & "." & Extension
                FileOpen(FreeFileNum, FilePath, OpenMode.Output) 'creates a file
                Debug.Print(FilePath)
                Err.Clear()
                PrintLine(FreeFileNum, "This is a Temp file") ' writes text to file
            Loop While Err.Number > 0

            FileClose(FreeFileNum)
            TempFileName = FilePath & "A"

            TempFileName = "A" & FilePath
            TempFileName = FilePath
        Catch ex As Exception
            Dim temp1 As String
            temp1 = "E1"
            logerrormessage(temp1, "maketempfilename")
        End Try
        ' Returns "" when anything fails. On success the file stays on disk holding one line of
        ' text.
        Return TempFileName
    End Function
End Module
