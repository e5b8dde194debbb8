' Refreshes the milestones chart held in MPCcyvovexmain.objmilestones from one schedule or from a
' list of schedules, then reports chart symbols whose tags found no match.
' RefreshFromOneorMoreProjectSchedules first reserves a spare toolbox symbol and switches off
' logarithmic view. It then opens each listed file through GetObject, or through one shared
' application object for a server list. For each opened schedule it sets MPCWizMain.objproject and
' calls RefreshASingleMilestonesSchedule. Afterwards it restores the view, optionally marks and
' logs unmatched symbols, copies the results text to the clipboard and a file, and redraws the
' chart. Sortalltaskrows re-sorts the symbols on every chart line and redraws.
Partial Module MPCmilesrefreshmain
    Public Sub RefreshFromOneorMoreProjectSchedules()
        Dim iomilessymbollength As Int32
        Dim i As Int32 'symbol counter
        Dim numberofsymbols As Int32
        Dim returnval As Int32
        Dim jmilescolumncounter As Int32
        Dim milescolumncounter As Int32
        Dim iTotalNumberOfColumnsOnXXX As Int32
        Dim symboltag As String
        Dim returnstring As String
        Dim ioprojecttasks As Int32
        Dim filenameonthisline As String
        Dim pserverwasloggedon As Boolean
        Dim filecounter As Int32
        Dim symbolcounter As Int32


        ' Takes the next free file handle into the shared filenumber field before any refresh work
        ' starts.
        filenumber = FreeFile()

        obsoletesymbolindex = Unusedsymbol() 'finds a symbol not being used so we can make an existing symbol obsolete by changing its type
        writeoutdebugautomationint("4")
        Logthis2("-------------Begin Refresh--------------")
        ' An index of 0 or less means no spare symbol was found, so no toolbox symbol is changed.
        ' The same index is assigned to unmatched symbols in the report loop further down.
        If obsoletesymbolindex > 0 Then
            If HighlightObsoleteMilestones = 1 Then
                MPCcyvovexmain.objmilestones.settoolboxsymbolproperty(obsoletesymbolindex, "Type", 59) 'set the type to 59

            Else
                MPCcyvovexmain.objmilestones.settoolboxsymbolproperty(obsoletesymbolindex, "type", 28) 'make the symbol invisible

            End If

        End If
        ' Reset before any schedule is refreshed, so the counter covers only this run.
        multiNsymbolsChanged = 0 'initialize counter
        Try
            ' Logarithmic view is turned off for the duration of the refresh and turned back on
            ' after RecomputeDateRanges, but only when it was on at the start (iLogView = 1).
            iLogView = MPCcyvovexmain.objmilestones.getlogarithmicview
            If iLogView = 1 Then MPCcyvovexmain.objmilestones.setlogarithmicview(0)
        Catch ex As Exception
            logerrormessage("1", "MPCmilesrefreshmain")

        End Try
        writeoutdebugautomationint("5")
        'If called via refreshmulti, resolve names of the files to refresh:
        If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then
            Try

                AppendNewTasks = 0  '0 by default means don't append new tasks to matched lines on the milestones schedule when they are found on the refresh sched
                Dim buf As String = MPCcyvovexmain.objmilestones.GetProjectRefreshList()
                numberofrefreshfiles = GetMasterRefreshListFromRegistry(buf)
                ' The file list is zero-based, so the count is logged plus one. For example,
                ' numberofrefreshfiles = 2 means entries 0, 1 and 2, and the log reports 3 files.
                logthis2("Refreshing using Milestones refresh file List, number of MS Project files: " + CStr(numberofrefreshfiles + 1))
                ioprojecttasks = nProjectTaskCount 'variable used if refreshing using a list, otherwise count of project tasks comes from ProjectTaskCount =ActiveProject.Tasks.count
                iomilessymbollength = MPCcyvovexmain.objmilestones.getnumberoflines
                ' Cleared before the scan below so that a single nickname-tagged symbol anywhere
                ' on the chart is enough to set it.
                bDoesThisFileHaveNicknames = False
            Catch ex As Exception
                logerrormessage("2", "MPCmilesrefreshmain")
            End Try
            '45/23/18: changed myobject to milestoneso
            Try
                ' Walks every line, and every symbol on each line, in 1-based order, asking
                ' Checksymbolfornickname whether that symbol carries a nickname.
                For milescolumncounter = 1 To iomilessymbollength

                    iTotalNumberOfColumnsOnXXX = CInt(MPCcyvovexmain.objmilestones.getnumberofsymbolsinline(milescolumncounter))
                    For jmilescolumncounter = 1 To iTotalNumberOfColumnsOnXXX
                        If Checksymbolfornickname(milescolumncounter, jmilescolumncounter, "Mpccyvovexmain.objmilestones") = 1 Then bDoesThisFileHaveNicknames = True 'more than one symbol can be tagged, hopefully all the same nickname
                    Next jmilescolumncounter
                Next milescolumncounter
                writeoutdebugautomationint("6")
            Catch ex As Exception
                logerrormessage("3", "MPCmilesrefreshmain")
            End Try
            Try
                ' A nickname-tagged chart in a single-schedule refresh mode is logged, shown to
                ' the user and ended through CleanupAndEnd, so no schedule is opened.
                If bDoesThisFileHaveNicknames Then
                    If LCase(ProjectInterfaceType) = "refresh" Or LCase(ProjectInterfaceType) = "psrefresh" Then
                        logthis2("This schedule has been tagged with nicknames.  When tagged with nicknames, a schedule must be refreshed from a refresh list.  See Connections | Refresh Previously Imported Project | Create/Edit Refresh List.")
                        logseparator()
                        DoStandardMessageBox("This schedule has been tagged with nicknames.  When tagged with nicknames, a schedule must be refreshed from a refresh list.  See Connections | Refresh Previously Imported Project | Create/Edit Refresh List.")
                        CleanupAndEnd()
                    End If
                End If

            Catch ex As Exception
                logerrormessage("4", "MPCmilesrefreshmain")

            End Try
            'if refreshing from a file list (numberofrefreshfiles >= 0)

            If numberofrefreshfiles >= 0 Then
                writeoutdebugautomationint("7")
                ' With iProjectServerList = 0, each entry is a file path opened by GetObject.
                ' Otherwise, entries are opened one after another in a single shared application
                ' object.
                If iProjectServerList = 0 Then
                    For filecounter = 0 To numberofrefreshfiles  'must be shifted in numbering scheme here for left-right projects.
                        writeoutdebugautomationint("8 - file: " + CStr(filecounter))
                        filenameonthisline = refreshmultifilenames(filecounter)
                        logthis2("Refreshing from file: " + filenameonthisline)
                        ' The nickname is cleared when symbols are not nickname-tagged, so a value
                        ' from an earlier file cannot carry over to this one.
                        If iAresymbolstaggedwithNickname = 1 Then
                            currentrefreshnickname = refreshmultinicknames(filecounter) 'global the current nickname to check

                        Else
                            currentrefreshnickname = "" 'global the current nickname to check


                        End If
                        ' Shared flag recording which opening path is in use; it is set before
                        ' each open here, and set to False in the server branch.
                        bUsingGetObject = True
                        Try
                            logthis("opening file: " + filenameonthisline, "RefreshfromOneorMoreProjectSchedules")
                            MPCWizMain.objproject = GetObject(filenameonthisline)
                        Catch ex As Exception
                            logthis2("File listed on refresh file list is missing: " + filenameonthisline)
                            ' MsgBox returns 2 for Cancel, which ends the program at once. OK
                            ' skips this file, unless it is the last entry, which also ends the
                            ' program before any reporting below runs.
                            returnval = MsgBox("File listed on refresh file list is missing: " + filenameonthisline, MsgBoxStyle.OkCancel)
                            If returnval = 2 Then
                                End
                            Else
                                If filecounter = numberofrefreshfiles Then End 'if it's the last file, end
                            End If
                            Continue For
                        End Try
                        MilesSetStatusMessage("Waiting for Microsoft Project.")
                        ' Gives the external application time to finish loading the file before
                        ' the refresh reads from it.
                        Waitloop(waitlooplength)
                        logthis("calling RefreshASingleMilestonesSchedule", "RefreshfromOneorMoreProjectSchedules")
                        RefreshASingleMilestonesSchedule()
                        logthis2(" ")
                        ' The reference is released after each file so the next iteration cannot
                        ' refresh from the previous schedule.
                        MPCWizMain.objproject = Nothing
                    Next filecounter
                Else
                    refreshoutputstring = "Refreshing a list of Project Server schedules"
                    WriteOutRefreshRecord(refreshoutputstring)
                    Try
                        bUsingGetObject = False
                        ' Reuses the application object kept in MicrosoftProjectObject. Only when
                        ' there is none is a new instance created, stored back for later reuse and
                        ' maximized.
                        projectserverobject = MicrosoftProjectObject

                        If projectserverobject Is Nothing Then
                            projectserverobject = CreateObject("msproject.application")
                            MicrosoftProjectObject = projectserverobject
                            MicrosoftProjectObject.appmaximize()
                        End If
                        ' The current alert setting is saved and alerts are switched off so that
                        ' opening and closing files does not stop on dialogs. The saved value is
                        ' restored after the loop.
                        pserverwasloggedon = projectserverobject.application.displayalerts
                        projectserverobject.application.displayalerts = False
                    Catch ex As Exception
                        'don't write error here.  MPCcyvovexmain.objproject probably closed already
                        checkprojectobject(projectserverobject)
                    End Try
                    ' This loop starts at entry 1, so list entry 0 is not opened here. With
                    ' numberofrefreshfiles = 3, entries 1, 2 and 3 are opened.
                    For filecounter = 1 To numberofrefreshfiles  'because already have processed obsoletes list.
                        filenameonthisline = refreshmultifilenames(filecounter)
                        currentrefreshnickname = refreshmultinicknames(filecounter) 'global the current nickname to check

                        ' The list entry gets this prefix before it is passed to fileopenex.
                        filenameonthisline = "<>\" + filenameonthisline
                        ' Reused here only to pass 0 as the third argument of fileopenex.
                        milescolumncounter = 0

                        Try
                            returnstring = projectserverobject.fileopenex(filenameonthisline, False, milescolumncounter, True, "", "", True, "", "", "", "", 4, "", "", True)
                            Waitloop(waitlooplength)

                            ' A returned "false", in any letter case, writes two lines to the
                            ' refresh record and skips the file without prompting. An exception
                            ' writes the same lines and also prompts the user, where Cancel (2)
                            ' ends the program.
                            If LCase(returnstring) = "false" Then
                                refreshoutputstring = "Trouble opening this schedule: " + filenameonthisline + "Project_File_Nickname: " + currentrefreshnickname
                                WriteOutRefreshRecord(refreshoutputstring)
                                refreshoutputstring = "If this is a project server schedule, log on to Project Server first"
                                WriteOutRefreshRecord(refreshoutputstring)
                                Continue For
                            End If

                        Catch ex As Exception
                            refreshoutputstring = "Trouble opening this schedule: " + filenameonthisline + "Project_File_Nickname: " + currentrefreshnickname
                            WriteOutRefreshRecord(refreshoutputstring)
                            refreshoutputstring = "If this is a project server schedule, log on to Project Server first"
                            WriteOutRefreshRecord(refreshoutputstring)
                            returnval = MsgBox("Trouble opening this file: " + filenameonthisline, MsgBoxStyle.OkCancel)
                            If returnval = 2 Then End
                            Continue For

                        End Try
                        MilesSetStatusMessage("Waiting for Microsoft Project.")
                        Waitloop(waitlooplength)

                        ' After a successful open, the active project is the schedule just opened,
                        ' and that schedule becomes the refresh source.
                        MPCWizMain.objproject = projectserverobject.activeproject
                        RefreshASingleMilestonesSchedule()
                        MPCWizMain.objproject = Nothing
                        ' Each schedule is closed after its refresh so only one is open in the
                        ' shared instance at a time.
                        projectserverobject.filecloseex(0, False, True)
                    Next filecounter
                    projectserverobject.application.displayalerts = pserverwasloggedon
                    projectserverobject = Nothing
                    ' The reported count is numberofrefreshfiles, the number of entries the loop
                    ' visited, including any that were skipped because they failed to open.
                    DisplayRefreshResults("Refreshed " + CStr(numberofrefreshfiles) + " files ")

                End If
            End If
        Else
            ' Single-schedule modes refresh from whatever MPCWizMain.objproject already refers to.
            RefreshASingleMilestonesSchedule()
            If ProjectInterfaceType <> "refreshmulti" Then MPCWizMain.objproject = Nothing
        End If

        Try
Finished:

        Catch ex As Exception
            logerrormessage("end", "refreshtheuserschart") 'changed to end 4/14/98
        End Try
        ' Runs once after all schedules have been refreshed, not once per schedule.
        RecomputeDateRanges()

        'write to log file all Milestones symbols that couldn't be found as matches with MS Project symbols:
        Dim milesproblemcounter As Int32
        milesproblemcounter = 0
        If iLogView = 1 Then
            MPCcyvovexmain.objmilestones.setlogarithmicview(1)
        End If
        If iReportExceptions = 1 Then
            Dim symboltaglength As Int32
            Dim symboltoreport As String
            ' The line count is read again here because the refreshes may have added lines since
            ' it was first read.
            iomilessymbollength = SmartStringToInt(MPCcyvovexmain.objmilestones.getnumberoflines, 1)
            MPCcyvovexmain.objmilestones.SetStatusMessage("Checking for Obsolete Milestones")
            For i = 1 To iomilessymbollength
                numberofsymbols = SmartStringToInt(MPCcyvovexmain.objmilestones.getnumberofsymbolsinline(i), 1)
                If numberofsymbols > 0 Then
                    For symbolcounter = 1 To numberofsymbols
                        symboltag = MPCcyvovexmain.objmilestones.getsymbolproperty(i, symbolcounter, "symboltag")
                        symboltaglength = Len(symboltag)
                        ' Tags of three characters or fewer are never reported, whatever their
                        ' flag.
                        If symboltaglength > 3 Then
                            tempflagval = Getsymbolflag(i, symbolcounter)
                            ' A flag of 0 from Getsymbolflag is what the report treats as "not
                            ' found", meaning no match was made during the refresh.
                            If tempflagval = 0 Then
                                If HighlightObsoleteMilestones = 1 Then
                                    ' With highlighting on, the unmatched symbol takes the spare
                                    ' symbol type chosen at the start of the run.
                                    MPCcyvovexmain.objmilestones.setsymbolproperty(i, symbolcounter, "SymbolType", obsoletesymbolindex)
                                End If
                                symboltoreport = "Row: " + CStr(i) + " Symbol: " + CStr(symbolcounter) + " Tag: " + symboltag + " not found."
                                ' The heading is written only once, just before the first
                                ' unmatched symbol.
                                If milesproblemcounter = 0 Then
                                    WriteOutRefreshRecord(" ")
                                    WriteOutRefreshRecord("Symbols with tags for which no match could be found in Project:")
                                    WriteOutRefreshRecord(" ")
                                End If
                                WriteOutRefreshRecord(symboltoreport)
                                milesproblemcounter = milesproblemcounter + 1

                            End If
                        End If
                    Next symbolcounter
                End If
            Next i
            'write number of bad symbols at the end of the text file
            If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then 'only report at the end
                ' The summary is always one of two outcomes: a "none found" notice when the
                ' counter is 0, or the total when it is positive.
                If milesproblemcounter = 0 Then
                    WriteOutRefreshRecord(" ")
                    WriteOutRefreshRecord("No obsolete symbols were found on the Milestones Professional schedule.")
                    WriteOutRefreshRecord(" ")

                End If
                If milesproblemcounter > 0 Then
                    symboltoreport = " Total of: " + CStr(milesproblemcounter) + " symbols with tags for which no match could be found in Project."
                    WriteOutRefreshRecord(symboltoreport)
                    WriteOutRefreshRecord(" ")

                End If
            Else

                If milesproblemcounter = 0 Then
                    WriteOutRefreshRecord(" ")
                    WriteOutRefreshRecord("No obsolete symbols were found on the Milestones Professional schedule.")
                    WriteOutRefreshRecord(" ")

                End If
                If milesproblemcounter > 0 Then
                    symboltoreport = " Total of: " + CStr(milesproblemcounter) + " symbols with tags for which no match could be found in Project."
                    WriteOutRefreshRecord(symboltoreport)
                    WriteOutRefreshRecord(" ")
                End If
            End If
        End If
        Try
            ' The accumulated results text is placed on the clipboard and also written to
            ' refreshfilename, replacing that file's contents because append is False. A failure
            ' in either step is logged once and does not stop the remaining steps.
            If refreshstringxxx <> vbNullString Then   'should be defined when taskline rows are added to a scheudle
                My.Computer.Clipboard.SetText(refreshstringxxx) 'put all results onto the clipboard so user can cut and paste into other applications
                My.Computer.FileSystem.WriteAllText(refreshfilename, refreshstringxxx, False)
            End If
        Catch ex As Exception
            logerrormessage("error writing to clipboard", "Refreshtheuserschart")

        End Try
        Try
            ' Any failure while showing the results is ignored so that the chart redraw below
            ' still runs.
            DisplayRefreshResults(refreshoutputstring)
        Catch ex As Exception

        End Try
Cleanup:
        Try
            ' Redraws the chart so that all refreshed and re-typed symbols become visible; a
            ' failure here is ignored.
            MPCcyvovexmain.objmilestones.refresh()
        Catch ex As Exception

        End Try

    End Sub
    Public Sub Sortalltaskrows() 'use as a way to get around problem when object var pointing to application changes unexpectedly.
        'this sub is called by refreshtheusersschart when refreshing
        Dim i As Int32
        Dim milesnumberoflines As Int32
        Try
            ' Lines are numbered from 1, and the symbols on each line are sorted separately.
            milesnumberoflines = SmartStringToInt(MPCcyvovexmain.objmilestones.getnumberoflines, 1)
            For i = 1 To milesnumberoflines
                MPCcyvovexmain.objmilestones.sortsymbols(i)
            Next i
            MPCcyvovexmain.objmilestones.refresh()
        Catch ex As Exception
            ' A failure part-way through leaves the lines before it sorted; only the code "E1" is
            ' logged.
            Dim erroriom As String = "E1"
            logerrormessage(erroriom, "Sortalltaskrows")

        End Try
        ' Redraws again outside the Try, so the chart is refreshed even when sorting failed.
        MPCcyvovexmain.objmilestones.refresh()

    End Sub

End Module
