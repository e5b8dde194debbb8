' Links tasks selected in Microsoft Project to rows and symbols of a milestones schedule object,
' writing task IDs, field text, dates and symbol tags into it. Linksymbol and Linktaskrow are the
' entry points: they connect to the schedule and the active project, then either open a dialog
' form or run Linksymbols2, Linksymbols2KeyedUniqueID, or Getlinkinfofromregistry followed by
' Linktaskrow2, which calls Linktaskrow3 once per selected task. Options come from settings read
' through Getregistrysetting into module-level globals, so later steps depend on those globals
' having been loaded first. State shared across routines includes objMilestonesLinking,
' objProjectLinking, objproject, bupdatecolumns and bTooManySymbols, and most paths finish with
' keepscheduleopen followed by CleanupAndEnd.
Imports MSProject = Microsoft.Office.Interop.MSProject

Module MPCLinktasks
    ''' <summary>
    ''' Set once a row already holds more than 490 symbols and never cleared during the run, so
    ''' every later Linktaskrow3 call returns at once and Linktaskrow2 shows a single warning
    ''' instead of one per task.
    ''' </summary>
    Dim bTooManySymbols As Boolean
    ''' <summary>
    ''' Entry point for linking one symbol: connects to the schedule named in the
    ''' "refreshmilestonesfilename" setting, then to the active project, then hands off to the
    ''' dialog or to the keyed or plain linking routine. Each of the three stages logs its own code
    ''' (E1, E2, E3) under "linksymbol" on failure, shows the same prompt message and calls
    ''' CleanupAndEnd.
    ''' </summary>
    Public Sub Linksymbol()
        Dim sRsltString As String
        Dim sMsgString As String
        Dim sMsgString2 As String

        Try
            sMsgString = "refreshmilestonesfilename"
            sMsgString2 = "xxx"
            ' "xxx" is the fallback passed with the setting name; the result names the schedule
            ' file that Getmilestonesobjectfile opens.
            sRsltString = Getregistrysetting(sMsgString, sMsgString2)
            'This will get the real project file name currently used by MPC MilestonesPC
            objMilestonesLinking = Getmilestonesobjectfile(sRsltString)
            ' Both globals point to the same schedule object, so routines that use objmilestones
            ' work on the schedule opened here.
            objmilestones = objMilestonesLinking

        Catch ex As Exception
            'There was an error connecting to the milestones file
            sMsgString2 = "E1"
            Logerrormessage(sMsgString2, "linksymbol")

            DoStandardMessageBox(
                "Trouble communicating with Microsoft Project.  Check Project to see if there are any prompts awaiting your attention.")

            CleanupAndEnd()
        End Try

        '
        'Now get the real project file name currently open in Microsoft Project
        '
        Try
            GetActiveProjectobject()
            ' Enterprise custom field settings are loaded only when the active project is not a
            ' plain non-enterprise one.
            If objProjectLinking.Type <> MSProject.PjProjectType.pjProjectTypeNonEnterprise Then
                GetCustomEnterpriseFieldsFromRegistry()
            End If
        Catch ex As Exception
            sMsgString2 = "E2"
            Logerrormessage(sMsgString2, "linksymbol")
            DoStandardMessageBox(
                "Trouble communicating with Microsoft Project.  Check Project to see if there are any prompts awaiting your attention.")
            CleanupAndEnd()
        End Try

        '
        'Use a form dialog to complete the task
        '
        Try
            ' The dialog takes over the whole task; otherwise iUseKeyedUniqueID = 1 selects the
            ' keyed routine, which tags by KeyedUniqueID instead of reading an ID from the active
            ' cell.
            If ProjectInterfaceType = "linksymboldialog" Then
                FormLinkSymbolToProject.ShowDialog()
            Else
                If iUseKeyedUniqueID = 1 Then
                    Linksymbols2KeyedUniqueID()
                Else
                    Linksymbols2()
                End If
            End If
        Catch ex As Exception
            sMsgString2 = "E3"
            Logerrormessage(sMsgString2, "linksymbol")
            DoStandardMessageBox(
                "Trouble communicating with Microsoft Project.  Check Project to see if there are any prompts awaiting your attention.")
            CleanupAndEnd()
        End Try

    End Sub

    ''' <summary>
    ''' Entry point for tagging whole task rows: reads IgnoreTimes, then either opens the dialog or
    ''' loads the linking options and runs Linktaskrow2. Getlinkinfofromregistry has to run before
    ''' Linktaskrow2 because Linktaskrow3 relies on globals it loads, such as iInsertNewTasks,
    ''' iAddSymbology and statusdatefield.
    ''' </summary>
    Public Sub Linktaskrow()
        Dim sRsltString As String = "ignoretimes"
        Dim sMsgString As String = "1"
        IgnoreTimes = Getregistrysettinginteger(sRsltString, sMsgString)
        If ProjectInterfaceType = "linktaskrowdialog" Then
            FormLinkToProjectTasks.ShowDialog()
        Else
            Logthis("linktaskrow getlinkinfofromregistry", "linktaskrow")
            Getlinkinfofromregistry()
            Logthis("calling linktaskrow2", "linktaskrow")
            Linktaskrow2()
        End If
    End Sub

    ''' <summary>
    ''' Copies the link options into module globals, each paired with a fallback used when the
    ''' setting is not defined. The whole sequence sits in one Try, so a failure partway logs E1 and
    ''' leaves every later global with its earlier value.
    ''' </summary>
    Public Sub Getlinkinfofromregistry()
        '
        Dim sRsltString As String
        Dim sMsgString As String

        Try
            sRsltString = "iInsertNewTasks"
            sMsgString = "1"
            iInsertNewTasks = Getregistrysettinginteger(sRsltString, sMsgString)
            sMsgString = "iUseKeyedUniqueID"
            sRsltString = "0"
            iUseKeyedUniqueID = SmartStringToInt(Getregistrysetting(sMsgString, sRsltString), 0)
            sRsltString = "UseStandardSymbology"
            sMsgString = "0"
            UseStandardSymbology = SmartStringToInt(Getregistrysetting(sRsltString, sMsgString), 0)
            sMsgString = "iSetIndividualPercentComplete"
            sRsltString = "0"
            iSetIndividualPercentComplete = SmartStringToInt(Getregistrysetting(sMsgString, sRsltString), 0)
            sRsltString = "customstartdate"
            sMsgString = "start"
            customstartdate = Getregistrysetting(sRsltString, sMsgString)
            sMsgString = "customfinishdate"
            sRsltString = "finish"
            customfinishdate = Getregistrysetting(sMsgString, sRsltString)

            'Should task row be tagged
            sRsltString = "TagTaskRows"
            sMsgString = "1"
            iTagTaskRows = Getregistrysettinginteger(sRsltString, sMsgString)

            Logthis("iTagtaskrows:" & iTagTaskRows, "getlinkinfofromregistry")

            sMsgString = "symbologytypeindex"
            sRsltString = "1"
            symbologytypeindex = Getregistrysettinginteger(sMsgString, sRsltString)
            sRsltString = "projectrefreshvariable"
            sMsgString = "uniqueid"
            'GET THE CURRENT ID FIELD BEING USED - IF NOT DEFINED THEN DEFAULT IS MICROSOFT UNIQUEID
            TaskIDField_Linking = Getregistrysetting(sRsltString, sMsgString)
            ' projectrefreshvariable mirrors the ID field; Linktaskrow3 later reads the task's
            ' value in this same field to lead the symbol tag strings.
            projectrefreshvariable = TaskIDField_Linking

            ' Setcommonuniqueid gets the ID field each time that field is reloaded; Gettherealuid
            ' and Gettherealuid2 repeat the call.
            Setcommonuniqueid(projectrefreshvariable)

            sMsgString = "Toolbox_Row"
            sRsltString = "1"
            ' Toolbox_Row is the numbered symbology row Linktaskrow3 passes on; with
            ' iOptimizeSymbology = 1, Linktaskrow3 replaces it with the result of
            ' Settoolboxoptimized.
            Toolbox_Row = Getregistrysettinginteger(sMsgString, sRsltString)

            sRsltString = "iAddSymbology"
            sMsgString = "0"
            iAddSymbology = Getregistrysettinginteger(sRsltString, sMsgString)

            sMsgString = "TagSymbolTextAndNotes"
            sRsltString = "0"
            TagSymbolTextAndNotes = Getregistrysettinginteger(sMsgString, sRsltString)

            sRsltString = "iOptimizeSymbology"
            sMsgString = "0"
            iOptimizeSymbology = Getregistrysettinginteger(sRsltString, sMsgString)

            'GET THE SYMBOL TEXT FOR START AND FINISH SYMBOLS
            'LOOKUP DEFAULT IS NAME (TASK NAME)
            sMsgString = "statusdatefield"
            sRsltString = "percentcomplete"
            ' statusdatefield falls back to "percentcomplete"; Linktaskrow3 passes it to
            ' Isstatusdatefield to choose between date-based and percent-based status values.
            statusdatefield = Getregistrysetting(sMsgString, sRsltString)

            sRsltString = "StartSymbolTextLine1"
            sMsgString = "none"
            ' Each text-line and note setting falls back to "none", a value for which
            ' Gettherealfieldtext and Gettherealfieldtext2 return empty text.
            StartSymbolTextLine1 = Getregistrysetting(sRsltString, sMsgString)

            sMsgString = "StartSymbolTextLine2"
            sRsltString = "none"
            StartSymbolTextLine2 = Getregistrysetting(sMsgString, sRsltString)

            sRsltString = "StartSymbolTextLine3"
            sMsgString = "none"
            StartSymbolTextLine3 = Getregistrysetting(sRsltString, sMsgString)

            sMsgString = "StartSymbolNote"
            sRsltString = "none"
            StartSymbolNoteField = Getregistrysetting(sMsgString, sRsltString)

            sRsltString = "FinishSymbolNote"
            sMsgString = "none"
            FinishSymbolNoteField = Getregistrysetting(sRsltString, sMsgString)

            sMsgString = "FinishSymbolTextLine1"
            sRsltString = "none"
            FinishSymbolTextLine1 = Getregistrysetting(sMsgString, sRsltString)

            sRsltString = "FinishSymbolTextLine2"
            sMsgString = "none"
            FinishSymbolTextLine2 = Getregistrysetting(sRsltString, sMsgString)

            sMsgString = "FinishSymbolTextLine3"
            sRsltString = "none"
            FinishSymbolTextLine3 = Getregistrysetting(sMsgString, sRsltString)

            sRsltString = "currentnickname"
            sMsgString = "none"
            ' When longer than two characters and not "none", this nickname is appended to every
            ' column tag Linktaskrow3 writes.
            Project_File_Nickname = Getregistrysetting(sRsltString, sMsgString)

        Catch ex As Exception
            sMsgString = "E1"
            Logerrormessage(sMsgString, "getlinkinfofromregistry")
        End Try

    End Sub


    ''' <summary>
    ''' Tags Milestones rows for every task in the Project selection, optionally inserting one new
    ''' row per selected task first. The starting row comes from the "milestonesrow" setting; each
    ''' task goes to Linktaskrow3 with refresh off, and the schedule is refreshed once at the end.
    ''' </summary>
    Public Sub Linktaskrow2()
        'This will simply add the symbologies to the task row for the selected cell(s).
        'The date is pulled from the previously defined symbologies
        '
        'This will add the desired symbols to the milestones for each activity
        'This will work where the activity id is unique
        '
        Dim tsk As MSProject.Task
        Dim tasks As MSProject.Tasks
        Dim sName As String
        Dim Milestonesrow1 As Integer
        Dim rowinc As Integer
        Dim sRsltString As String = "milestonesrow"
        '
        Dim sMsgString As String = "0"
        ' CShort converts the setting text; a non-numeric value raises an exception here, outside
        ' any Try.
        Milestonesrow1 = CShort(Getregistrysetting(sRsltString, sMsgString))

        If MicrosoftProjectObject Is Nothing Then
            GetActiveProjectobject()
        End If
        ' bupdatecolumns is shared with Linktaskrow3, where it gates column tagging, the outline
        ' level and the final sortsymbols call.
        bupdatecolumns = True
        Dim lngTaskCount As Integer
        Try
            ' The selection is read through objproject; on failure the count stays 0 and tasks is
            ' set to Nothing.
            tasks = objproject.Application.ActiveSelection.Tasks
            lngTaskCount = tasks.Count
        Catch ex As Exception
            Dobadprojectobjectmsg(2)
            tasks = Nothing
        End Try


        'Test whether or not the tasks should be inserted or not.
        'If yes then insert requisite number of rows
        If iInsertNewTasks = 1 Then
            ' In insert mode every selected task gets its own new row, so column tagging stays on
            ' for all of them.
            bupdatecolumns = True
            If lngTaskCount > 0 Then
                ' Each insertion happens at the same row, pushing earlier inserts down, so three
                ' tasks at row 5 yield three new rows 5 to 7 with "....." in column 10, which the
                ' loop below then fills in order.
                For rowinc = 1 To lngTaskCount
                    objMilestonesLinking.inserttaskline(Milestonesrow1)
                    objMilestonesLinking.putcell(Milestonesrow1, 10, ".....")
                Next
            End If
            '
            ' Milestones rows will be used in place of the milestones row.
            '
            For Each tsk In tasks
                ' A Nothing entry is skipped without advancing the row counter, so the tagged rows
                ' stay contiguous.
                If tsk Is Nothing Then
                Else
                    sName = tsk.Name
                    'tag each tasks
                    Linktaskrow3(tsk, Milestonesrow1, False)
                    ' The page number is corrected for each row right after it is tagged, before
                    ' the counter moves on.
                    Setcorrectpagenumber(Milestonesrow1, objMilestonesLinking)
                    Milestonesrow1 = Milestonesrow1 + 1
                End If
            Next
        Else
            ' Without insertion all selected tasks target the same row; with more than one task
            ' bupdatecolumns is cleared, so Linktaskrow3 adds each task's symbols but leaves
            ' column tags, outline level and symbol order alone.
            If tasks.Count > 1 Then
                bupdatecolumns = False
            End If
            For Each tsk In tasks
                sName = tsk.Name
                Linktaskrow3(tsk, Milestonesrow1, False)
            Next
        End If
        ' Shown once after all tasks are processed, since Linktaskrow3 only sets the flag.
        If bTooManySymbols Then MsgBox("Please review task selection.  A maximum of 500 symbols can be added to any single task row.")
        ' One refresh for the whole batch, since each Linktaskrow3 call here gets bRefresh =
        ' False.
        objMilestonesLinking.refresh()
        objMilestonesLinking.keepscheduleopen()
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' Tags one Milestones row for one Project task: writes the task's ID into the cell tags of all
    ''' 20 columns, fills columns whose tag names a task field, sets the outline level, and then,
    ''' outside keyed mode and with iAddSymbology = 1, adds symbols built from the task's dates and
    ''' status. A row number below 1, or an error in the tagging block, jumps to the closing label,
    ''' which shows "No task selected" and ends the program.
    ''' </summary>
    Public Sub Linktaskrow3(tsk As MSProject.Task, milestonesrow As Integer, bRefresh As Boolean)
        'This will simply add the symbologies to the task row for the selected cell(s).
        'The date is pulled from the previously defined symbologies
        '
        'This will add the desired symbols to the milestones for each activity
        'This will work where the activity id is unique, unique id, or keyeduniqueID
        '
        Dim iOutlinelevel As Integer
        If bTooManySymbols Then Exit Sub                                          'Once trouble has been identified in tagging a row this will stop many messages being presented to user

        Dim TaskIDnow As String
        Dim sSavedTaskID As String
        Dim milestonessymbolright As Short
        Dim milestonessymbol As Short
        Dim projectnewname As String
        Dim tagstring As String
        Dim projectjustname As String
        Dim UpdateTextAndDates As Integer
        Dim sResultType As String
        Dim symbolstouse As Integer
        Dim milestonesrow1 As Integer
        Dim tagstringstart As String
        Dim tagstringfinish As String
        Dim tagstringstatusdate As String
        Dim currstatusdatevalue As String
        Dim currstatusdatepercent As Double
        Dim tagstringstartb As String
        Dim tagstringfinishb As String
        Dim ProjectFullName As String
        Dim project_full_name As String
        Dim sTextAddPS1 As String
        Dim sTextAddPS2 As String
        Dim sTextAddPS3 As String
        Dim sTextLine4 As String
        Dim sTextLine5 As String
        Dim sTextLine6 As String
        Dim sRsltstring As String
        Dim sMsgString As String
        Dim sColumnText As String
        Dim sColumnTag As String

        sRsltstring = "ioutlinetasks"
        sMsgString = "1"
        ' iOutlineTasks is re-read on every call; at 1 the row's outline level is copied from the
        ' task.
        iOutlineTasks = Getregistrysettinginteger(sRsltstring, sMsgString)

        Try
            If iUseKeyedUniqueID = 0 Then
                Logthis("createobject for project", "linktaskrow3")
            End If
            Logthis("3", "linktaskrow3")
            sMsgString = "currentnickname"
            sRsltstring = "none"
            projectjustname = Getregistrysetting(sMsgString, sRsltstring)

            'If project justname is not blank then we use a nickname, otherwise we use project name

            'Retrieve symbols to add and date to use
            sRsltstring = "linktasksdatefield"
            sMsgString = "finish"
            ' TaskDateField_Linking falls back to "finish" and becomes the date field of the first
            ' tag string built below.
            TaskDateField_Linking = Getregistrysetting(sRsltstring, sMsgString)

            sMsgString = "updatedate"
            sRsltstring = "0"
            UpdateTextAndDates = Getregistrysettinginteger(sMsgString, sRsltstring)

            sRsltstring = "TagSymbolTextAndNotes"
            sMsgString = "0"
            TagSymbolTextAndNotes = Getregistrysettinginteger(sRsltstring, sMsgString)
            Logthis("tagSymbolTextandnotes:" & TagSymbolTextAndNotes, "linktaskrow3")

        Catch ex As Exception
            sMsgString = "E1"
            Logerrormessage(sMsgString, "linktaskrow2")
            GoTo linktaskrowproblem3
        End Try

        Try
            If iUseKeyedUniqueID = 0 Then
                Logthis("creating project object", "linktaskrow3")
                ' Only the non-keyed path records the project's full path as the schedule's last
                ' used file; the path is read from objproject.
                projectnewname = objproject.FullName
                Logthis("linked to project object: " & projectnewname, "linktaskrow3")
                objMilestonesLinking.SetLastUsedMPPFile(projectnewname)

                Logthis("setlastusedmppfile ok", "linktaskrow3")

            End If

            GetCustomEnterpriseFieldsFromRegistry()

            sMsgString = "milestonessymbol"
            sRsltstring = "0"
            ' Assigning the setting text to a Short converts it implicitly; the symbol number is
            ' only logged here.
            milestonessymbol = Getregistrysetting(sMsgString, sRsltstring)
            Logthis("milestonesrow: " & milestonesrow & " symbol: " & milestonessymbol, "linktaskrow3")
            '
            If milestonesrow >= 1 Then
                '
                sRsltstring = "FinishSymbolTextLine1"
                sMsgString = "none"
                FinishSymbolTextLine1 = Getregistrysetting(sRsltstring, sMsgString)

                sMsgString = "FinishSymbolTextLine2"
                sRsltstring = "none"
                FinishSymbolTextLine2 = Getregistrysetting(sMsgString, sRsltstring)

                sRsltstring = "FinishSymbolTextLine3"
                sMsgString = "none"
                FinishSymbolTextLine3 = Getregistrysetting(sRsltstring, sMsgString)

                sMsgString = "itagtaskrows"
                sRsltstring = "1"
                iTagTaskRows = Getregistrysettinginteger(sMsgString, sRsltstring)
                '
                'GET THE SYMBOL TEXT FOR START AND FINISH SYMBOLS
                'LOOKUP DEFAULT IS NAME (TASK NAME)
                sRsltstring = "StartSymbolTextLine2"
                sMsgString = "none"
                StartSymbolTextLine2 = Getregistrysetting(sRsltstring, sMsgString)

                sMsgString = "StartSymbolTextLine2"
                sRsltstring = "none"
                StartSymbolTextLine2 = Getregistrysetting(sMsgString, sRsltstring)

                sRsltstring = "StartSymbolTextLine3"
                sMsgString = "none"
                '
                StartSymbolTextLine3 = Getregistrysetting(sRsltstring, sMsgString)

                sMsgString = "StartSymbolNote"
                sRsltstring = "none"
                StartSymbolNoteField = Getregistrysetting(sMsgString, sRsltstring)

                sRsltstring = "FinishSymbolNote"
                sMsgString = "none"
                FinishSymbolNoteField = Getregistrysetting(sRsltstring, sMsgString)


                ' Non-keyed mode reads the ID and every text line from the task; keyed mode takes
                ' the ID from KeyedUniqueID and skips the text lookups.
                If iUseKeyedUniqueID = 0 Then
                    Logthis("retrieve activetask: " & tsk.Name, "linktaskrow3")
                    ' Gettherealuid2 returns the UniqueID, or the configured ID field's value
                    ' lowercased without spaces, or "NA" when the lookup fails first.
                    TaskIDnow = Gettherealuid2(tsk)
                    Logthis("uid: " & TaskIDnow, "linktaskrow3")
                    iOutlinelevel = tsk.OutlineLevel
                    Logthis("OutlineLevel: " & tsk.OutlineLevel, "linktaskrow3")
                    sTextLine4 = Getformattedsymbolornotetext(tsk, FinishSymbolTextLine1)
                    sTextLine5 = Getformattedsymbolornotetext(tsk, FinishSymbolTextLine2)
                    sTextLine6 = Getformattedsymbolornotetext(tsk, FinishSymbolTextLine3)
                    FinishSymbolNoteString = Getformattedsymbolornotetext(tsk, FinishSymbolNoteField)

                    sTextAddPS1 = Getformattedsymbolornotetext(tsk, StartSymbolTextLine1)
                    sTextAddPS2 = Getformattedsymbolornotetext(tsk, StartSymbolTextLine2)
                    sTextAddPS3 = Getformattedsymbolornotetext(tsk, StartSymbolTextLine3)
                    StartSymbolNoteString = Getformattedsymbolornotetext(tsk, StartSymbolNoteField)

                    ' Each formatted text that IsBlank reports as blank is replaced by an empty
                    ' string.
                    If IsBlank(sTextAddPS1) Then
                        sTextAddPS1 = ""
                    End If
                    If IsBlank(sTextAddPS2) Then
                        sTextAddPS2 = ""
                    End If
                    If IsBlank(sTextAddPS3) Then
                        sTextAddPS3 = ""
                    End If
                    If IsBlank(sTextLine4) Then
                        sTextLine4 = ""
                    End If
                    If IsBlank(sTextLine5) Then
                        sTextLine5 = ""
                    End If
                    If IsBlank(sTextLine6) Then
                        sTextLine6 = ""
                    End If
                    If IsBlank(FinishSymbolNoteString) Then

                        FinishSymbolNoteString = ""
                    End If

                    If IsBlank(StartSymbolNoteString) Then

                        StartSymbolNoteString = ""
                    End If

                    sResultType = TypeName(TaskIDnow)
                Else
                    TaskIDnow = KeyedUniqueID
                End If
                Logthis("point 2", "linktaskrow3")
                ' An empty ID stops the run through CleanupAndEnd, with a message naming the
                ' configured ID field.
                If IsBlank(TaskIDnow) Or Len(TaskIDnow) < 1 Then
                    DoStandardMessageBox(
                        "Content of ID field " & TaskIDField_Linking & " specified is empty.")
                    CleanupAndEnd()
                End If
                Logthis("point 3", "linktaskrow3")
                ' Use20Columns is set before the column loop, which addresses columns 1 to 20.
                objMilestonesLinking.Use20Columns()
                '
                'save current value of taskidnow
                '
                sSavedTaskID = TaskIDnow
                ' The loop resets TaskIDnow from sSavedTaskID on each pass, so the nickname suffix
                ' is added once per column rather than piling up across columns.
                Logthis("point 4", "linktaskrow3")
                'Test for linktaskrow - now include linktaskrowdialog
                If ProjectInterfaceType = "linktaskrow" Or ProjectInterfaceType = "linktaskrowdialog" Then
                    Logthis("point 5", "linktaskrow3")
                    ' Column tagging needs all three: a row-linking interface, iTagTaskRows = 1,
                    ' and bupdatecolumns left set by the caller.
                    If iTagTaskRows = 1 Then
                        Logthis("point 6", "linktaskrow3")
                        If bupdatecolumns = True Then
                            For milestonessymbolright = 1 To 20
                                Logthis("point 7", "linktaskrow3")
                                TaskIDnow = sSavedTaskID

                                ' Example: ID "42" with nickname "Alpha" tags each column
                                ' "42,Alpha"; a nickname of two characters or fewer, or "none",
                                ' leaves just "42". Either way the tag is trimmed.
                                If Len(Project_File_Nickname) > 2 And LCase(Project_File_Nickname) <> "none" Then
                                    TaskIDnow = TaskIDnow & "," & Project_File_Nickname
                                    Logthis(
                                        "tagging column" & milestonessymbolright & "row" & milestonesrow & "with realuid:" &
                                        TaskIDnow, "linktaskrow3")

                                    objMilestonesLinking.putcelltag(milestonesrow, milestonessymbolright,
                                                                    Trim(TaskIDnow))
                                Else
                                    objMilestonesLinking.putcelltag(milestonesrow, milestonessymbolright,
                                                                    Trim(TaskIDnow))
                                End If

                                objMilestonesLinking.putcelltag(milestonesrow, milestonessymbolright, Trim(TaskIDnow))

                                'Now check if symbol text should be overwritten
                                sColumnTag = objMilestonesLinking.getcolumnproperty(milestonessymbolright, "columntag")
                                ' A column whose "columntag" property names a field, meaning not
                                ' "none" and longer than one character, has its cell text replaced
                                ' by that task field's value; other columns keep their text.
                                If sColumnTag <> "none" And Len(sColumnTag) > 1 Then
                                    sColumnText = Gettherealfieldtext2(sColumnTag, tsk)
                                    objMilestonesLinking.putcell(milestonesrow, milestonessymbolright, sColumnText)
                                End If


                            Next
                            ' Outline levels are clamped to 1 to 20 before being applied: 0
                            ' becomes 1 and 25 becomes 20.
                            If iOutlinelevel = 0 Then
                                iOutlinelevel = 1
                            End If

                            If iOutlinelevel > 20 Then iOutlinelevel = 20

                            If iOutlineTasks = 1 Then objMilestonesLinking.setoutlinelevel(milestonesrow, iOutlinelevel)
                        End If
                    End If
                End If
            Else
                ' Reached when the row number is below 1; the label shows "No task selected".
                GoTo linktaskrowproblem3
            End If

        Catch ex As Exception
            sMsgString = "E2"
            Logerrormessage(sMsgString, "linktaskrow2")
            GoTo linktaskrowproblem3
        End Try

        ' Keyed mode stops after tagging; symbol creation applies only to the non-keyed path.
        If iUseKeyedUniqueID = 1 Then
            Exit Sub
        End If


        '       Get value to tag the task row with

        ProjectFullName = FixedUpText(projectrefreshvariable)

        ' ProjectFullName holds the ID field name as FixedUpText returns it, and project_full_name
        ' holds the task's value in that field; the latter leads every tag string built below.
        project_full_name = GetTaskValue(tsk, ProjectFullName)


        ' With iAddSymbology = 0 only the row tags are written.
        If iAddSymbology = 0 Then
            Exit Sub
        End If

        'if tagSymboltextandnotes = 1 then tag the task row with symbol text and notes along with a separator
        'string consists of start symbol line1, start symbol line 2, start symbol line 3 and startsymbolnote
        '                   Finish symbol line 1, Finish symbol line2, Finish synmbol line 3 and finish symbol note

        If TagSymbolTextAndNotes = 1 Then
            Try
                ' nicknamestringfortag is set on both branches before any GetSymbolTagString call
                ' below.
                nicknamestringfortag = projectjustname

                ' Each tag string pairs the ID value with a date field and the text-line and note
                ' fields; the baseline and status strings below pass "none" for all four.
                tagstring = GetSymbolTagString(project_full_name, TaskDateField_Linking, StartSymbolTextLine1,
                                               StartSymbolTextLine2, StartSymbolTextLine2, StartSymbolNoteField)
                tagstringfinish = GetSymbolTagString(project_full_name, "finish", FinishSymbolTextLine1,
                                                     FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
                tagstringstart = GetSymbolTagString(project_full_name, "start", StartSymbolTextLine1, StartSymbolTextLine2,
                                                    StartSymbolTextLine3, StartSymbolNoteField)
            Catch
                sMsgString = "E1"
                Logerrormessage(sMsgString, "linktaskrow2")
            End Try
        Else
            nicknamestringfortag = projectjustname
        End If


        'Add symbols to the task row
        '
        milestonesrow1 = milestonesrow

        'Find the starting symbol in the milestones row

        tagstringfinishb = GetSymbolTagString(project_full_name, "baselinefinish", "none", "none", "none", "none")
        ' Baseline tag strings are built whether or not TagSymbolTextAndNotes is set.
        tagstringstartb = GetSymbolTagString(project_full_name, "baselinestart", "none", "none", "none", "none")

        ' For a status-date field its value is read and the percent comes from "%complete";
        ' otherwise the percent is read from statusdatefield itself. The second If below sets
        ' currstatusdatepercent in both cases, so its result is the one kept.
        If Isstatusdatefield(statusdatefield) Then
            currstatusdatevalue = GetTaskValue(tsk, statusdatefield)
        Else

            currstatusdatepercent = Getpercentcompletevalue(statusdatefield, tsk)
        End If

        'If statusdatefield is a status date then the symbol is placed using the standard status date symbol line symbology at the date of the status date
        'If statusdate is based on a percent complete field then the percent complete status line based symbology is used
        'regardless of the date of status.


        If Isstatusdatefield(statusdatefield) Then
            currstatusdatepercent = Getpercentcompletevalue("%complete", tsk)
        Else

            currstatusdatepercent = Getpercentcompletevalue(statusdatefield, tsk)
        End If


        'If optimize toolbox symbology is selected than change the toolboxrow to the optimized symbols
        If iOptimizeSymbology = 1 Then
            ' Replaces Toolbox_Row for the rest of the run, and Settoolboxoptimized also rewrites
            ' toolbox entries on the schedule on each call.
            Toolbox_Row = Settoolboxoptimized()
        End If


        ' The status tag string uses statusdatefield as its date field.
        tagstringstatusdate = GetSymbolTagString(project_full_name, statusdatefield, "none", "none", "none", "none")

        With objMilestonesLinking
            ' UseStandardSymbology = 1 routes to the numbered toolbox symbology; otherwise the
            ' custom symbology is used. Both first count the symbols already on the row.
            If UseStandardSymbology = 1 Then
                '
                'Standard symbology has been selected
                '
                symbolstouse = SmartStringToInt(.getnumberofsymbolsinline(milestonesrow1), 0)

                ' A row already holding more than 490 symbols sets the shared flag; this task gets
                ' no symbols and every later Linktaskrow3 call in the run returns at its first
                ' check.
                If symbolstouse > 490 Then bTooManySymbols = True

                If Not bTooManySymbols Then
                    ' The numbered path receives the ID field name, the symbology index and the
                    ' toolbox row; the custom path below receives only the task, row and schedule.
                    PutOutSingleRowUsingNumberedSymbologyforLinkTaskRow(Toolbox_Row, ProjectFullName, symbologytypeindex, _
                                                                        milestonesrow1, objMilestonesLinking, tsk)
                End If

            Else
                symbolstouse = SmartStringToInt(.getnumberofsymbolsinline(milestonesrow1), 0)
                If symbolstouse > 490 Then bTooManySymbols = True

                If Not bTooManySymbols Then
                    PutOutSingleRowOfCustomSymbology(tsk, milestonesrow1, objMilestonesLinking)
                End If

            End If


            '
            'This call causes the milestones symbology to be refreshed for this activity.
            '
            If bRefresh Then
                ' Per-task refresh happens only when requested; Linktaskrow2 passes False and
                ' refreshes once at the end.
                objMilestonesLinking.refreshtask(milestonesrow1)
            End If
        End With

        ' Symbol sorting is skipped when several tasks share one row, following the same rule as
        ' column tagging.
        If bupdatecolumns Then objMilestonesLinking.sortsymbols(milestonesrow)

        Exit Sub

' Shared error exit: shows the message, keeps the schedule open, and the End statement below
' terminates the program instead of returning to Linktaskrow2.
linktaskrowproblem3:
        DoStandardMessageBox("No task selected")
        objMilestonesLinking.keepscheduleopen()
        End

    End Sub

    ''' <summary>
    ''' Picks the toolbox row for optimized symbology from symbologytypeindex and rewrites toolbox
    ''' symbol entries 33 to 49 and horizontal connectors 17 to 24 on the schedule. Indexes 1 to 5,
    ''' 8 and 12 map to 17, 6 to 18, 7 to 19, 9 to 20, 10 to 21 and 11 to 23; any other index keeps
    ''' the initial 1. The toolbox changes are applied on every call whatever the index.
    ''' </summary>
    Public Function Settoolboxoptimized() As Integer
        'reset comenced toolbox line

        Settoolboxoptimized = 1

        Select Case symbologytypeindex
            Case 1
                Settoolboxoptimized = 17
            Case 2
                Settoolboxoptimized = 17
            Case 3
                Settoolboxoptimized = 17
            Case 4
                Settoolboxoptimized = 17
            Case 5
                Settoolboxoptimized = 17
            Case 6
                Settoolboxoptimized = 18
            Case 7
                Settoolboxoptimized = 19
            Case 8
                Settoolboxoptimized = 17
            Case 9
                Settoolboxoptimized = 20
            Case 10
                Settoolboxoptimized = 21
            Case 11
                Settoolboxoptimized = 23
            Case 12
                Settoolboxoptimized = 17

        End Select

        With objMilestonesLinking
            .settoolboxsymbolproperty(33, "type", 2)
            .settoolboxsymbolproperty(34, "type", 1)
            .settoolboxsymbolproperty(33, "usage", "normal")
            .settoolboxsymbolproperty(34, "usage", "normal")
            .settoolboxsymbolproperty(35, "type", 47)

            .settoolboxsymbolproperty(36, "type", 47)
            .settoolboxsymbolproperty(36, "usage", "baseline")
            .settoolboxsymbolproperty(35, "usage", "baseline")

            .settoolboxhorizontalconnectorproperty(17, "type", 20)


            .settoolboxhorizontalconnectorproperty(18, "type", 48)

            .settoolboxsymbolproperty(37, "type", 1)
            .settoolboxsymbolproperty(37, "usage", "normal")

            .settoolboxsymbolproperty(38, "type", 3)

            .settoolboxsymbolproperty(38, "verticallevel", 1)
            .settoolboxsymbolproperty(38, "usage", "baseline")

            .settoolboxhorizontalconnectorproperty(19, "type", 1)

            .settoolboxsymbolproperty(39, "type", 1)

            .settoolboxsymbolproperty(39, "usage", "normal")
            .settoolboxsymbolproperty(40, "type", 26)
            .settoolboxsymbolproperty(40, "usage", "status")
            .settoolboxhorizontalconnectorproperty(20, "type", 64)

            .settoolboxsymbolproperty(41, "type", 1)
            .settoolboxsymbolproperty(41, "usage", "normal")


            .settoolboxsymbolproperty(42, "type", 1)
            .settoolboxsymbolproperty(42, "usage", "normal")

            .settoolboxsymbolproperty(43, "type", 3)
            .settoolboxsymbolproperty(44, "type", 3)

            .settoolboxsymbolproperty(43, "symbolsize", 0.5)
            .settoolboxsymbolproperty(44, "symbolsize", 0.5)

            .settoolboxsymbolproperty(43, "usage", "baseline")
            .settoolboxsymbolproperty(44, "usage", "baseline")
            .settoolboxsymbolproperty(43, "verticallevel", 1)
            .settoolboxsymbolproperty(44, "verticallevel", 1)
            .settoolboxhorizontalconnectorproperty(21, "type", 1)
            .settoolboxhorizontalconnectorproperty(22, "type", 9)
            .settoolboxsymbolproperty(47, "type", 1)

            .settoolboxsymbolproperty(47, "usage", "baseline")
            .settoolboxsymbolproperty(47, "type", 1)

            .settoolboxsymbolproperty(48, "usage", "baseline")
            .settoolboxsymbolproperty(48, "type", 1)

            .settoolboxsymbolproperty(45, "type", 3)
            .settoolboxsymbolproperty(46, "type", 3)
            .settoolboxsymbolproperty(45, "symbolsize", 0.5)
            .settoolboxsymbolproperty(46, "symbolsize", 0.5)
            .settoolboxsymbolproperty(45, "usage", "normal")
            .settoolboxsymbolproperty(46, "usage", "normal")
            .settoolboxsymbolproperty(45, "verticallevel", 1)
            .settoolboxsymbolproperty(46, "verticallevel", 1)
            .settoolboxhorizontalconnectorproperty(24, "type", 1)

            .settoolboxhorizontalconnectorproperty(23, "type", 9)

            'Set toolbox datetext line to not display

            Dim datetextline As Integer

            ' The loop covers entries 33 through 49 inclusive, 17 entries, giving each date
            ' position 13 and transparent text and date backgrounds.
            datetextline = 33

            While datetextline <= 49

                .settoolboxsymbolproperty(datetextline, "dateposition", 13)
                .settoolboxsymbolproperty(datetextline, "TextBack", "transparent")
                .settoolboxsymbolproperty(datetextline, "DateBack", "transparent")
                datetextline = datetextline + 1
            End While
        End With

    End Function

    ''' <summary>
    ''' Links one symbol to the active Project cell: reads options, records the project as last
    ''' used, builds a comma-separated symbol tag, then either tags the row's 20 columns (symbol
    ''' number 0 or less with interface "linktaskrow") or updates the chosen symbol's date, tag and
    ''' text. Control passes between stages through the labels linksymbols2problem6 and
    ''' linksymbols2problem11.
    ''' </summary>
    Public Sub Linksymbols2()
        'This will add the desired symbols to the milestones for each activity
        'This will work where the activity id is unique
        '

        Dim milestonesrow1 As Short
        Dim milestonessymbol As Short
        Dim activecellID As String
        Dim milestonessymbolright As Short
        Dim projectnewname As String
        Dim sNewtext As String
        Dim activecelldate As Date
        Dim symbolline As String
        Dim symbolline1 As String
        Dim symbolline2 As String
        Dim UpdateTextAndDates As Integer
        Dim TaskIDprevious As String = ""
        Dim projectjustname As String = ""
        Dim tagstring As String = ""
        Dim resulttype As String
        Dim sRsltString As String
        Dim sMsgString As String


        '
        'insert current date into the milestones row set to tag
        '
        sMsgString = "iupdatetextanddates"
        sRsltString = "1"
        ' iUpdateTextAndDates, falling back to 1, governs the date and text updates below; the
        ' "updatedate" value read into UpdateTextAndDates is a separate setting.
        iUpdateTextAndDates = Getregistrysettinginteger(sMsgString, sRsltString)

        Try
            sRsltString = "currentnickname"
            sMsgString = "none"
            projectjustname = Getregistrysetting(sRsltString, sMsgString)

            sMsgString = "linktasksdatefield"
            sRsltString = "finish"
            TaskDateField_Linking = Getregistrysetting(sMsgString, sRsltString)

            sRsltString = "updatedate"
            sMsgString = "0"
            UpdateTextAndDates = Getregistrysettinginteger(sRsltString, sMsgString)

            sMsgString = "TagSymbolTextAndNotes"
            sRsltString = "0"
            TagSymbolTextAndNotes = Getregistrysettinginteger(sMsgString, sRsltString)

            sRsltString = "StartSymbolTextLine1"
            sMsgString = "name"
            ' TaskIDprevious holds the StartSymbolTextLine1 setting, whose task value becomes
            ' sNewtext below.
            TaskIDprevious = Getregistrysetting(sRsltString, sMsgString)

            sMsgString = "projectrefreshvariable"
            sRsltString = "uniqueid"
            TaskIDField_Linking = Getregistrysetting(sMsgString, sRsltString)
            projectrefreshvariable = TaskIDField_Linking

            sRsltString = "StartSymbolTextLine1"
            sMsgString = "name"
            StartSymbolTextLine1 = Getregistrysetting(sRsltString, sMsgString)

            sMsgString = "StartSymbolTextLine2"
            sRsltString = "name"
            StartSymbolTextLine2 = Getregistrysetting(sMsgString, sRsltString)

            sRsltString = "StartSymbolTextLine3"
            sMsgString = "name"
            StartSymbolTextLine3 = Getregistrysetting(sRsltString, sMsgString)

            sMsgString = "StartSymbolNote"
            sRsltString = "name"
            StartSymbolNoteField = Getregistrysetting(sMsgString, sRsltString)

        Catch ex As Exception
            sRsltString = "E1"
            Logerrormessage(sRsltString, "linksymbols")
        End Try

        Try
            projectnewname = objProjectLinking.FullName
            objMilestonesLinking.SetLastUsedMPPFile(projectnewname)

            activecellID = ""

            sRsltString = "milestonesrow"
            sMsgString = "0"
            ' The setting text converts implicitly to Short; a row below 1 jumps to the "No task
            ' selected" exit.
            milestonesrow1 = Getregistrysetting(sRsltString, sMsgString)

            sMsgString = "milestonessymbol"
            sRsltString = "0"
            milestonessymbol = Getregistrysetting(sMsgString, sRsltString)

            If milestonesrow1 < 1 Then
                GoTo linksymbols2problem6
            End If
            'Retrieve symbols to add and date to use
            '
            sNewtext = Gettherealfieldtext(TaskIDprevious)

            If iUseKeyedUniqueID = 0 Then
                ' Non-keyed mode reads the ID from the active cell's task; keyed mode uses
                ' KeyedUniqueID.
                activecellID = Gettherealuid()
            Else
                activecellID = KeyedUniqueID
            End If

            'Make sure there is an unique ID and it is trimmed
            If IsBlank(activecellID) Or Len(activecellID) < 1 Then
                DoStandardMessageBox(
                    "Content of ID field " & TaskIDField_Linking & " specified is empty.")
                CleanupAndEnd()
            End If

            ' activecellID is declared String, so TypeName reports "String" whenever it holds a
            ' value, which selects the first branch of each pair below.
            resulttype = TypeName(activecellID)

            'Next line formats the tag text strings
            If TagSymbolTextAndNotes = 1 Then
                ' Example with text and notes: ID "1234", date field "finish", lines "name",
                ' "none", "none", note "none" and nickname "none" give
                ' "1234,finish,name,none,none,none,none", seven fields. Without text and notes the
                ' four middle fields are empty: "1234,finish,,,,,none".
                If LCase(resulttype) = "string" Then
                    tagstring = activecellID & "," & Trim(TaskDateField_Linking) & "," & Trim(StartSymbolTextLine1) & "," & _
                                Trim(StartSymbolTextLine2) & "," & Trim(StartSymbolTextLine3) & "," & _
                                Trim(StartSymbolNoteField) & "," & Trim(projectjustname)

                Else

                    tagstring = activecellID & "," & Trim(TaskDateField_Linking) & "," & Trim(StartSymbolTextLine1) & _
                                ",,," & Trim(projectjustname)
                End If
            Else
                If LCase(resulttype) = "string" Then
                    tagstring = activecellID & "," & Trim(TaskDateField_Linking) & ",,,,," & Trim(projectjustname)
                Else
                    tagstring = activecellID & "," & Trim(TaskDateField_Linking) & ",,,,," & Trim(projectjustname)

                End If
            End If

            objMilestonesLinking.Use20Columns()
            ' A symbol number of 0 or less means a whole row is being linked; a positive number
            ' goes to linksymbols2problem11 to update that one symbol.
            If milestonessymbol <= 0 Then
                '
                'Test for linktaskrow
                If ProjectInterfaceType = "linktaskrow" Then
                    ' Column tags here carry only the trimmed ID, with no nickname suffix; a
                    ' column whose tag names a field gets that field's text from the active cell's
                    ' task.
                    For milestonessymbolright = 1 To 20

                        objMilestonesLinking.putcelltag(milestonesrow1, milestonessymbolright, Trim(activecellID))

                        'Now check if symbol text should be overwritten
                        Dim sColumnText As String
                        Dim sColumnTag As String
                        sColumnTag = objMilestonesLinking.getcolumnproperty(milestonessymbolright, "columntag")
                        If sColumnTag <> "none" And Len(sColumnTag) > 1 Then
                            sColumnText = Gettherealfieldtext(sColumnTag)
                            objMilestonesLinking.putcell(milestonesrow1, milestonessymbolright, sColumnText)
                        End If


                    Next

                    ' This path refreshes the row and keeps the schedule open, then the End
                    ' statement below terminates the program.
                    objMilestonesLinking.refreshtask(milestonesrow1)
                    objMilestonesLinking.keepscheduleopen()
                    End

                End If
            Else
                GoTo linksymbols2problem11
            End If

        Catch ex As Exception
            sRsltString = "E2"
            Logerrormessage(sRsltString, "linksymbols")
        End Try

' Also reached when the symbol number is 0 or less but the interface is not "linktaskrow", and
' after an error in the block above.
linksymbols2problem6:
        objMilestonesLinking.displaymessagebox("No task selected")
        objMilestonesLinking.keepscheduleopen()
        CleanupAndEnd()

        '
        'check each symbol cell
        '
linksymbols2problem11:

        Try
            ' Date update: reads the date field from the active cell's task and writes date,
            ' minute and hour to the symbol; if BGetTaskValueDateValid is False after the read, a
            ' message names the empty field and CleanupAndEnd is called.
            If iUpdateTextAndDates = 1 Then

                '
                '       Check which date field should be used
                '       This will be read from the registry
                '
                sRsltString = "linktasksdatefield"
                sMsgString = "finish"
                TaskDateField_Linking = Getregistrysetting(sRsltString, sMsgString)
                '
                '       Get symbol date value - insert date into milestones symbols
                '
                activecelldate = GetTaskValueDate(objProjectLinking.Application.ActiveCell.Task, TaskDateField_Linking)

                Dim symbolmonth As Integer = Month(activecelldate)
                Dim symbolyear As Integer = Year(activecelldate)
                Dim symbolminute As Integer = Minute(activecelldate)
                Dim symbolhour As Integer = Hour(activecelldate)


                If BGetTaskValueDateValid = False Then
                    objMilestonesLinking.displaymessagebox("Date field: " &
                                                           GetFullUpperCaseText(TaskDateField_Linking, TaskDateField_Linking) &
                                                           " is empty.")
                    objMilestonesLinking.keepscheduleopen()
                    CleanupAndEnd()
                Else
                    ' FormatTheDateStringShort supplies the date text; the time of day is stored
                    ' separately as the minute and hour properties.
                    Dim sresultstring As String = FormatTheDateStringShort(activecelldate)


                    objMilestonesLinking.setsymbolproperty(milestonesrow1, milestonessymbol, "date", sresultstring)
                    objMilestonesLinking.setsymbolproperty(milestonesrow1, milestonessymbol, "symbolminute", symbolminute)
                    objMilestonesLinking.setsymbolproperty(milestonesrow1, milestonessymbol, "symbolhour", symbolhour)
                End If
                '
            End If

            ' Update symbols on a line
            activecellID = Gettherealuid()

            ' The tag built earlier is written whether or not the date was updated.
            objMilestonesLinking.setsymbolproperty(milestonesrow1, milestonessymbol, "symboltag", tagstring)

            If milestonessymbol > 0 Then
                'Set up the symbols attributes according to the data in the tags for each symbol

                If iUseKeyedUniqueID = 0 Then

                    If TagSymbolTextAndNotes = 1 Then

                        sNewtext = Gettherealfieldtext(StartSymbolTextLine1)
                        symbolline = Gettherealfieldtext(StartSymbolTextLine2)
                        symbolline1 = Gettherealfieldtext(StartSymbolTextLine3)
                        symbolline2 = Gettherealfieldtext(StartSymbolNoteField)

                        If iUpdateTextAndDates = 1 Then

                            objMilestonesLinking.setsymbolproperty(milestonesrow1, milestonessymbol, "SymbolText",
                                                                   sNewtext, 1)
                            If Len(symbolline) > 0 Then objMilestonesLinking.setsymbolproperty(milestonesrow1,
                                                                                               milestonessymbol,
                                                                                               "SymbolText",
                                                                                               symbolline, 2)
                            If Len(symbolline1) > 0 Then objMilestonesLinking.setsymbolproperty(milestonesrow1,
                                                                                                milestonessymbol,
                                                                                                "SymbolText",
                                                                                                symbolline1, 3)
                            If Len(symbolline2) > 0 Then
                                ' Notes longer than 140 characters are broken into lines by
                                ' Fixupsymbolnote before being stored.
                                symbolline2 = Fixupsymbolnote(symbolline2)
                                objMilestonesLinking.setsymbolproperty(milestonesrow1, milestonessymbol, "SymbolNotes",
                                                                       symbolline2, 3)
                            End If
                        End If

                    End If
                End If
            End If

        Catch ex As Exception
            sMsgString = "E3"
            Logerrormessage(sMsgString, "linksymbols")
        End Try

        ' Sorting and refreshing follow every symbol update, including one where an earlier step
        ' logged an error.
        objMilestonesLinking.sortsymbols(milestonesrow1)
        objMilestonesLinking.refreshtask(milestonesrow1)
        objMilestonesLinking.keepscheduleopen()

        objProjectLinking = Nothing
        CleanupAndEnd()

    End Sub

    ''' <summary>
    ''' Keyed variant of Linksymbols2: the ID is always KeyedUniqueID and only the symbol tag is
    ''' written, with no dates, text or column tags changed. It opens the schedule itself and writes
    ''' the tag when the row and symbol numbers are both at least 1.
    ''' </summary>
    Public Sub Linksymbols2KeyedUniqueID()
        'This will add the desired symbols to the milestones for each activity
        'This will work where the activity id is unique
        Dim activecellID As String
        Dim milestonesrow1 As Short
        Dim milestonessymbol As Short
        Dim sRsltString As String
        Dim sMsgString As String
        Dim sMsgString2 As String
        Dim sKeyedUniqueText As String
        Dim TaskIDprevious As String

        Dim projectjustname As String = ""


        'GET REGISTRY VARIABLES
        Try
            sMsgString = "refreshmilestonesfilename"
            sMsgString2 = "xxx"
            sRsltString = Getregistrysetting(sMsgString, sMsgString2)
            'This will get the real project file name currently used by MPC MilestonesPC
            objMilestonesLinking = Getmilestonesobjectfile(sRsltString)
            objmilestones = objMilestonesLinking


            sMsgString2 = "currentnickname"
            sMsgString = "none"
            projectjustname = Getregistrysetting(sMsgString2, sMsgString)

            sMsgString = "linktasksdatefield"
            sMsgString2 = "finish"
            TaskDateField_Linking = Getregistrysetting(sMsgString, sMsgString2)

            sMsgString2 = "TagSymbolTextAndNotes"
            sMsgString = "0"
            TagSymbolTextAndNotes = Getregistrysettinginteger(sMsgString2, sMsgString)

            sMsgString = "StartSymbolTextLine1"
            sMsgString2 = "name"
            TaskIDprevious = Getregistrysetting(sMsgString, sMsgString2)

            sMsgString2 = "projectrefreshvariable"
            sMsgString = "uniqueid"
            TaskIDField_Linking = Getregistrysetting(sMsgString2, sMsgString)
            projectrefreshvariable = TaskIDField_Linking

            ' Setcommonuniqueid gets the ID field here too, as in Getlinkinfofromregistry.
            Setcommonuniqueid(projectrefreshvariable)

            sMsgString = "StartSymbolTextLine1"
            sMsgString2 = "name"
            StartSymbolTextLine1 = Getregistrysetting(sMsgString, sMsgString2)

            sMsgString2 = "StartSymbolTextLine2"
            sMsgString = "name"
            StartSymbolTextLine2 = Getregistrysetting(sMsgString2, sMsgString)

            sMsgString = "StartSymbolTextLine3"
            sMsgString2 = "name"
            StartSymbolTextLine3 = Getregistrysetting(sMsgString, sMsgString2)

            sMsgString2 = "StartSymbolNote"
            sMsgString = "name"
            StartSymbolNoteField = Getregistrysetting(sMsgString2, sMsgString)

        Catch ex As Exception
            sMsgString = "E1"
            Logerrormessage(sMsgString, "linksymbols")
        End Try

        Try
            sMsgString = "refreshmilestonesfilename"
            sMsgString2 = "xxx"
            sRsltString = Getregistrysetting(sMsgString, sMsgString2)
            sMsgString2 = "milestonesrow"
            sMsgString = "0"
            ' Row and symbol numbers convert implicitly from the setting text to Short; the "0"
            ' fallbacks mean nothing is selected.
            milestonesrow1 = Getregistrysetting(sMsgString2, sMsgString)

            sMsgString = "milestonessymbol"
            sMsgString2 = "0"
            milestonessymbol = Getregistrysetting(sMsgString, sMsgString2)

            ' A row below 1 shows "No task selected", and the End statement that follows
            ' terminates the program.
            If milestonesrow1 >= 1 Then
                'Retrieve symbols to add and date to use

                activecellID = KeyedUniqueID

                If TagSymbolTextAndNotes = 1 Then
                    ' Same seven-field layout as Linksymbols2. Without text and notes, the empty
                    ' fields are written as " , , , , , ", with spaces between the commas.
                    sKeyedUniqueText = activecellID & "," & Trim(TaskDateField_Linking) & "," & _
                                       Trim(StartSymbolTextLine1) & "," & Trim(StartSymbolTextLine2) & "," & _
                                       Trim(StartSymbolTextLine3) & "," & Trim(StartSymbolNoteField) & "," & _
                                       Trim(projectjustname)
                Else
                    ' Example: ID "K7", date field "finish" and nickname "none" give "K7,finish ,
                    ' , , , , none".
                    sKeyedUniqueText = activecellID & "," & Trim(TaskDateField_Linking) & " , , , , , " & Trim(projectjustname)

                End If

                objMilestonesLinking.Use20Columns()
            Else
                '
                'No task is selected
                '
                DoStandardMessageBox("No task selected")
                objMilestonesLinking.keepscheduleopen()
                End
            End If

        Catch ex As Exception
            sMsgString2 = "E2"
            Logerrormessage(sMsgString2, "linksymbols")
            ' An error while building the tag skips tagging and goes straight to the closing
            ' label.
            GoTo linksymbols2keyeduniqueid4
        End Try

        Try
            activecellID = KeyedUniqueID

            ' A symbol number below 1 leaves the tag unwritten; the schedule is still kept open
            ' before CleanupAndEnd.
            If milestonessymbol < 1 Then
                GoTo linksymbols2keyeduniqueid4
            End If

            objMilestonesLinking.setsymbolproperty(milestonesrow1, milestonessymbol, "symboltag", sKeyedUniqueText)

        Catch ex As Exception
            sMsgString2 = "E3"
            Logerrormessage(sMsgString2, "linksymbols")
        End Try

linksymbols2keyeduniqueid4:
        objMilestonesLinking.keepscheduleopen()
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' Returns the value of the named field for the given task, or empty text when the field name
    ''' is empty or "none". It points the shared objproject at objProjectLinking first; any error is
    ''' logged as E1 and empty text is returned.
    ''' </summary>
    Public Function Gettherealfieldtext2(whichfield As String, tsk As MSProject.Task) As String
        'THIS WILL GET THE COMPLETE FIELD SPECIFIED BY THE USER

        Dim thefieldtext As String

        thefieldtext = ""
        Try
            objproject = objProjectLinking

            If LCase(whichfield) = "" Or LCase(whichfield) = "none" Then
                thefieldtext = ""
            Else
                thefieldtext = GetTaskValue(tsk, whichfield)
            End If

        Catch ex As Exception
            Dim sMsgString As String = "E1"
            Logerrormessage(sMsgString, "gettherealfieldtext")
        End Try

        '
        Gettherealfieldtext2 = thefieldtext

    End Function


    ''' <summary>
    ''' Same lookup as Gettherealfieldtext2, but for the task under Project's active cell, so the
    ''' result depends on the selection at the moment of the call.
    ''' </summary>
    Public Function Gettherealfieldtext(whichfield As String) As String
        'THIS WILL GET THE COMPLETE FIELD SPECIFIED BY THE USER

        Dim thefieldtext As String

        thefieldtext = ""
        Try
            Dim tsk As MSProject.Task
            tsk = objProjectLinking.Application.ActiveCell.Task
            objproject = objProjectLinking

            If LCase(whichfield) = "" Or LCase(whichfield) = "none" Then
                thefieldtext = ""
            Else
                thefieldtext = GetTaskValue(tsk, whichfield)
            End If

        Catch ex As Exception
            Dim sMsgString As String = "E1"
            Logerrormessage(sMsgString, "gettherealfieldtext")
        End Try

        '
        Gettherealfieldtext = thefieldtext

    End Function

    ''' <summary>
    ''' Wraps a note longer than 140 characters into 140-character lines, each followed by a line
    ''' break; shorter notes come back unchanged. On error the text built so far is returned.
    ''' </summary>
    Public Function Fixupsymbolnote(ByVal symbolnotetoconvert As String) As String
        Fixupsymbolnote = symbolnotetoconvert

        Dim symbolnotelength As Integer
        Dim remaindertext As Integer
        Dim stringlen As String
        Dim rowinc As Integer

        symbolnotelength = Len((symbolnotetoconvert))
        Dim remainder As Double
        Dim lngBegPos = 1

        Try
            If symbolnotelength > 140 Then
                Fixupsymbolnote = ""
                remainder = symbolnotelength / 140
                ' The line count is length/140 + 0.5, rounded, and Math.Round rounds halves to
                ' even. Example: 300 characters give 2.64, so 3 lines: 1 to 140, 141 to 280 and
                ' the last 20. 280 characters give 2.5, rounded to 2, so the second line holds the
                ' final 140. 420 give 3.5, rounded to 4, so after three full lines the last pass
                ' appends only a line break.
                Dim numberoflines As Integer = CInt(Math.Round(CSng(remainder + 0.5)))
                For rowinc = 1 To numberoflines
                    If rowinc = numberoflines Then
                        ' The final line takes everything from lngBegPos to the end, counted back
                        ' from the right.
                        remaindertext = symbolnotelength - lngBegPos + 1
                        stringlen = Right(symbolnotetoconvert, remaindertext) & vbNewLine
                    Else
                        stringlen = Mid(symbolnotetoconvert, lngBegPos, 140) & vbNewLine
                        lngBegPos = lngBegPos + 140
                    End If
                    Fixupsymbolnote = Fixupsymbolnote & stringlen
                Next
            End If

        Catch ex As Exception
            Dim sMsgString As String = "E1"
            Logerrormessage(sMsgString, "fixupsymbolnote")
        End Try

    End Function


    ''' <summary>
    ''' Returns the linking key for the given task: its UniqueID by default or, when the
    ''' "projectrefreshvariable" setting names another field, that field's value lowercased with
    ''' spaces removed, so "Task A 12" becomes "taska12". Each call also reloads TaskIDField_Linking
    ''' and projectrefreshvariable and calls Setcommonuniqueid. On error the last value assigned is
    ''' kept, which is "NA" if UniqueID could not be read.
    ''' </summary>
    Public Function Gettherealuid2(tsk As MSProject.Task) As String

        '
        Gettherealuid2 = "NA"
        'Checks what type of uniquefield to use as key

        Dim sMsgString As String
        Dim sRsltString As String
        Try
            Gettherealuid2 = tsk.UniqueID
            'if the requested key is something other than the uniqueid then use that field
            sMsgString = "projectrefreshvariable"
            sRsltString = "uniqueid"
            TaskIDField_Linking = Getregistrysetting(sMsgString, sRsltString)
            projectrefreshvariable = TaskIDField_Linking

            Setcommonuniqueid(projectrefreshvariable)
            ' The field name is compared in lower case, so any capitalization of "uniqueid" keeps
            ' the UniqueID.
            If LCase(TaskIDField_Linking) <> "uniqueid" Then
                Gettherealuid2 = GetTaskValue(tsk, TaskIDField_Linking)

                Gettherealuid2 = LCase(Replace(Gettherealuid2, " ", ""))
            End If

        Catch ex As Exception
            sRsltString = "E1"
            Logerrormessage(sRsltString, "gettherealuid")
        End Try

    End Function


    ''' <summary>
    ''' Same key lookup as Gettherealuid2, for the task under Project's active cell.
    ''' </summary>
    Public Function Gettherealuid() As String

        '
        Gettherealuid = "NA"
        'Checks what type of uniquefield to use as key

        Dim sMsgString As String
        Dim sRsltString As String
        Try
            Gettherealuid = objProjectLinking.Application.ActiveCell.Task.UniqueID
            'if the requested key is something other than the uniqueid then use that field
            sMsgString = "projectrefreshvariable"
            sRsltString = "uniqueid"
            TaskIDField_Linking = Getregistrysetting(sMsgString, sRsltString)
            projectrefreshvariable = TaskIDField_Linking

            Setcommonuniqueid(projectrefreshvariable)
            If LCase(TaskIDField_Linking) <> "uniqueid" Then
                Dim activetask As MSProject.Task
                activetask = objProjectLinking.Application.ActiveCell.Task

                Gettherealuid = GetTaskValue(activetask, TaskIDField_Linking)

                Gettherealuid = LCase(Replace(Gettherealuid, " ", ""))
            End If

        Catch ex As Exception
            sRsltString = "E1"
            Logerrormessage(sRsltString, "gettherealuid")
        End Try

    End Function

End Module
