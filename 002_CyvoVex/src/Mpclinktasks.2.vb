' Links Microsoft Project tasks to rows and symbols of a schedule object held in objmilestonesL.
' Linksymbol and Linktaskrow are the entry points; each either opens a dialog form or calls a
' worker routine, depending on ProjectInterfaceType. Row tagging runs Linktaskrow, then
' Getlinkinfofromregistry, then Linktaskrow2, which walks the Project selection and hands each
' task to Linktaskrow3 to tag the row cells, fill mapped columns and add symbols. Symbol tagging
' goes through Linksymbols2 or Linksymbols2KeyedUniqueID, which stamp one existing symbol with a
' comma-separated key. Stored settings steer nearly all behaviour through the public fields below,
' and the workers re-read many of them, so a field set elsewhere may be overwritten before use.
' Several paths finish with the End statement, which stops the whole program instead of returning
' to the caller.
Option Explicit On
Module Mpclinktasks
    ''' <summary>
    ''' Project document that task fields are read from; Linksymbols2 and its variants set it to
    ''' Nothing just before ending.
    ''' </summary>
    Public objprojectL As Object
    ''' <summary>
    ''' Project's own unique id of the task being tagged, stored by Linktaskrow3 and Linksymbols2
    ''' before any settings-driven id replaces it in the key.
    ''' </summary>
    Public uid As Long
    ''' <summary>
    ''' Schedule object that receives cell tags, cell text and symbol properties; Linksymbol and
    ''' Linksymbols2KeyedUniqueID load it from the file named by the refreshmilestonesfilename
    ''' setting and copy it into objmilestones.
    ''' </summary>
    Public objmilestonesL As Object
    ''' <summary>
    ''' Field names used to build symbol keys: the id field, the date field and up to three text
    ''' fields. In VB.NET a trailing As String applies to every name in the list, so all five are
    ''' strings.
    ''' </summary>
    Public linktasksidfield, linktasksdatefield, linktaskstextfield, linktaskstextfield2, linktaskstextfield3 As String
    Public symbolusagetypes(65) As String
    Public symbollevel(65) As String
    ''' <summary>
    ''' Module-level copy only; Linktaskrow3 and Linksymbols2 declare their own local updatedate, so
    ''' their reads of the setting do not reach this field.
    ''' </summary>
    Public updatedate As Integer
    Public linktasksnotefield As String
    ''' <summary>
    ''' Set once a target row already holds more than 490 symbols; while it is set, Linktaskrow3
    ''' returns at once and Linktaskrow2 warns the user. Nothing in this module clears it.
    ''' </summary>
    Public bTooManySymbols As Boolean
    Public symbologytype As String
    Public nickname As String
    Public toolboxrow As Integer
    ''' <summary>
    ''' True when Linktaskrow3 may rewrite the row's 20 cells, its outline level and its symbol
    ''' order. Linktaskrow2 turns it off when several tasks share one existing row, so only symbols
    ''' are added.
    ''' </summary>
    Public bupdatecolumns As Boolean
    ''' <summary>
    ''' When 0, Linktaskrow3 stops after tagging and filling the row and adds no symbols.
    ''' </summary>
    Public iAddSymbology As Integer
    Public symbologytypeindex As Integer 'legacy numbers (i.e. 1 through 12, see ini file)
    Public statusdatefield As String 'the field to show mark symbols with the correct status
    Public TagSymbolTextAndNotes As Integer
    ''' <summary>
    ''' When 1, Linktaskrow3 asks Settoolboxoptimized for the toolbox row instead of using
    ''' toolboxrow.
    ''' </summary>
    Public iOptimizeSymbology As Integer
    Public iTagTaskRows As Integer
    Public customstartdate As String
    Public customfinishdate As String
    ''' <summary>
    ''' A value of 1 routes Linktaskrow3 to the numbered symbology writer; any other value routes it
    ''' to the custom one.
    ''' </summary>
    Public UseStandardSymbology As Integer
    ''' <summary>
    ''' When 1, KeyedUniqueID replaces the id taken from the active Project task, and Linksymbol
    ''' switches to Linksymbols2KeyedUniqueID.
    ''' </summary>
    Public iUseKeyedUniqueID As Integer
    Public KeyedUniqueID As String
    Public iOutlineTasks As Integer
    ''' <summary>
    ''' A value of 1 makes Linktaskrow2 insert one fresh schedule row per selected task; 0 puts
    ''' every selected task on the existing row.
    ''' </summary>
    Public iInsertNewTasks As Integer
    Public iSetIndividualPercentComplete As Integer
    ''' <summary>
    ''' When 1, Linksymbols2 also rewrites the symbol's date and text lines from the task.
    ''' </summary>
    Public iUpdateTextAndDates As Integer

    ''' <summary>
    ''' Runs three separately guarded stages: load the schedule object from the stored file name,
    ''' attach to the active Project document, then either show the tag-symbol dialog or tag the
    ''' symbol directly. A failure in one stage logs E1, E2 or E3, shows the same prompt and calls
    ''' Cleanup, after which the next stage still runs.
    ''' </summary>
    Public Sub Linksymbol()

        ' PURPOSE: Put symbol on tagged task

        Dim milestonesfile As String
        Dim filenamekey As String
        Dim defaultvalue As String

        '##################################################
        Try
            filenamekey = "refreshmilestonesfilename"
            defaultvalue = "xxx"
            ' xxx is only the fallback passed for when the setting is absent.
            milestonesfile = getregistrysetting(filenamekey, defaultvalue)
            objmilestonesL = getmilestonesobjectfile(milestonesfile)
            objmilestones = objmilestonesL
        Catch ex As Exception
            defaultvalue = "E1"
            logerrormessage(defaultvalue, "linksymbol")
            DoStandardMessageBox("Trouble communicating with Microsoft Project.  Check Project to see if there are any prompts awaiting your attention.")
            Cleanup()
        End Try
        '##################################################
        Try
            GetActiveProjectobject()
            ' A type other than 1 is handled as an enterprise project, so its custom enterprise
            ' field mappings are loaded before any field is read.
            If objprojectL.type <> 1 Then
                'enterprise project file
                GetCustomEnterpriseFieldsFromRegistry()

            End If
        Catch ex As Exception
            defaultvalue = "E2"
            logerrormessage(defaultvalue, "linksymbol")
            DoStandardMessageBox("Trouble communicating with Microsoft Project.  Check Project to see if there are any prompts awaiting your attention.")
            Cleanup()
        End Try

        '##################################################
        Try
            'symbol line
            If ProjectInterfaceType = "linksymboldialog" Then
                ' The dialog path leaves tagging to frmTagSymbol; the direct path picks the keyed
                ' or the normal worker by iUseKeyedUniqueID.
                frmTagSymbol.ShowDialog()
            Else
                If iUseKeyedUniqueID = 1 Then
                    ' Keyed mode tags the symbol with KeyedUniqueID and does not need an active
                    ' task.
                    Linksymbols2KeyedUniqueID()
                Else
                    Linksymbols2()
                End If
            End If
        Catch ex As Exception
            defaultvalue = "E3"
            logerrormessage(defaultvalue, "linksymbol")
            DoStandardMessageBox("Trouble communicating with Microsoft Project.  Check Project to see if there are any prompts awaiting your attention.")
            Cleanup()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the ignoretimes setting (default 1) into IgnoreTimes, then either shows the tag-task
    ''' dialog and returns, or loads the link settings and tags the selected tasks itself.
    ''' Getlinkinfofromregistry must run before Linktaskrow2, because Linktaskrow2 and Linktaskrow3
    ''' depend on iInsertNewTasks, toolboxrow, iAddSymbology and the other fields it fills.
    ''' </summary>
    Public Sub Linktaskrow()

        ' PURPOSE:  Add symbology tags to the task row

        Dim defaultvalue As String

        defaultvalue = "ignoretimes"
        IgnoreTimes = getregistrysettinginteger(defaultvalue, 1)
        If ProjectInterfaceType = "linktaskrowdialog" Then
            frmTagTask.ShowDialog()
            Exit Sub
        Else

            logthis("linktaskrow getlinkinfofromregistry", "linktaskrow")
            Getlinkinfofromregistry()
            logthis("calling linktaskrow2", "linktaskrow")
            Linktaskrow2()
        End If
    End Sub
    ''' <summary>
    ''' Fills the module's link fields from stored settings, each with a fallback used when the
    ''' setting is missing. The local variable names swap roles between blocks, but in every call
    ''' the first argument is the setting name and the second the fallback. Any exception stops the
    ''' remaining reads and is only logged as E1, leaving the later fields at their previous values.
    ''' </summary>
    Public Sub Getlinkinfofromregistry()
        Dim milestonesrowfield As Object
        Dim argsetting, defaultvalue As String
        '##################################################
        Try
            argsetting = "iInsertNewTasks"
            defaultvalue = "1"
            iInsertNewTasks = getregistrysettinginteger(argsetting, defaultvalue)

            argsetting = "iUseKeyedUniqueID"
            defaultvalue = "0"
            ' SmartStringToInt with fallback 0 means text that is not a number leaves the flag
            ' off.
            iUseKeyedUniqueID = SmartStringToInt(getregistrysetting(argsetting, defaultvalue), 0)

            argsetting = "UseStandardSymbology"
            defaultvalue = "0"
            UseStandardSymbology = SmartStringToInt(getregistrysetting(argsetting, defaultvalue), 0)


            argsetting = "iSetIndividualPercentComplete"
            defaultvalue = "0"
            iSetIndividualPercentComplete = SmartStringToInt(getregistrysetting(argsetting, defaultvalue), 0)

            argsetting = "customstartdate"
            defaultvalue = "start"
            customstartdate = getregistrysetting(argsetting, defaultvalue)

            argsetting = "customfinishdate"
            defaultvalue = "finish"
            customfinishdate = getregistrysetting(argsetting, defaultvalue)

            argsetting = "TagTaskRows"
            defaultvalue = "1"
            iTagTaskRows = getregistrysettinginteger(argsetting, defaultvalue)
            logthis("iTagtaskrows:" & iTagTaskRows, "getlinkinfofromregistry")

            defaultvalue = "symbologytypeindex"
            argsetting = "1"
            symbologytypeindex = getregistrysettinginteger(defaultvalue, argsetting)


            argsetting = "projectrefreshvariable"
            defaultvalue = "uniqueid"
            ' The id field name is copied into projectrefreshvariable and passed to
            ' setcommonuniqueid, so later id lookups use the same field.
            linktasksidfield = getregistrysetting(argsetting, defaultvalue)
            projectrefreshvariable = linktasksidfield
            setcommonuniqueid(projectrefreshvariable)


            defaultvalue = "toolboxrow"
            argsetting = "1"
            toolboxrow = getregistrysettinginteger(defaultvalue, argsetting)

            defaultvalue = "iAddSymbology"
            argsetting = "0"
            iAddSymbology = getregistrysettinginteger(defaultvalue, argsetting)

            defaultvalue = "TagSymbolTextAndNotes"
            argsetting = "0"
            TagSymbolTextAndNotes = getregistrysettinginteger(defaultvalue, argsetting)

            defaultvalue = "iOptimizeSymbology"
            argsetting = "0"
            iOptimizeSymbology = getregistrysettinginteger(defaultvalue, argsetting)

            argsetting = "statusdatefield"
            defaultvalue = "percentcomplete"
            ' percentcomplete is the fallback status field; Linktaskrow3 uses isstatusdatefield to
            ' check whether the chosen field is a date.
            statusdatefield = getregistrysetting(argsetting, defaultvalue)

            argsetting = "symboltextstartline1"
            defaultvalue = "none"
            ' none marks a text or note line that is not mapped; Gettherealfieldtext and
            ' Gettherealfieldtext2 return an empty string for it.
            StartSymbolTextLine1Field = getregistrysetting(argsetting, defaultvalue)

            argsetting = "symboltextstartline2"
            defaultvalue = "none"
            StartSymbolTextLine2Field = getregistrysetting(argsetting, defaultvalue)

            argsetting = "symboltextstartline3"
            defaultvalue = "none"
            StartSymbolTextLine3Field = getregistrysetting(argsetting, defaultvalue)


            argsetting = "symbolnotestartfield"
            defaultvalue = "none"
            StartSymbolNoteField = getregistrysetting(argsetting, defaultvalue)

            defaultvalue = "symbolnotefinishfield"
            argsetting = "none"
            milestonesrowfield = getregistrysetting(defaultvalue, argsetting)

            argsetting = "symboltextfinishline1"
            defaultvalue = "none"
            FinishSymbolTextLine1Field = getregistrysetting(argsetting, defaultvalue)

            defaultvalue = "symboltextfinishline2"
            argsetting = "none"
            FinishSymbolTextLine2Field = getregistrysetting(defaultvalue, argsetting)

            argsetting = "symboltextfinishline3"
            defaultvalue = "none"
            FinishSymbolTextLine3Field = getregistrysetting(argsetting, defaultvalue)

            argsetting = "currentnickname"
            defaultvalue = "none"
            nickname = getregistrysetting(argsetting, defaultvalue)
            '##################################################
        Catch ex As Exception
            defaultvalue = "E1"
            logerrormessage(defaultvalue, "getlinkinfofromregistry")
        End Try

    End Sub

    ''' <summary>
    ''' Decides which schedule rows receive the selected Project tasks. With iInsertNewTasks = 1 it
    ''' first inserts one blank row per selected task at milestonesrow, marks column 10 of each with
    ''' dots, then fills them top-down: for a start row of 5 and three tasks, rows 5, 6 and 7 get
    ''' the tasks in selection order. Otherwise every task lands on row milestonesrow. The schedule
    ''' is refreshed once at the end and Cleanup runs.
    ''' </summary>
    Public Sub Linktaskrow2()
        'this sub does the work of actually figuring out which rows to symbolize
        Dim realuid As String
        Dim taskactmilesactivetask As Object
        Dim tasknumber As Integer
        Dim milestonesrowfield As String
        Dim defaultvalue As String
        Dim milestonesrow As Integer
        Dim tasksub As Object
        Dim pagenumberoftask As Integer
        Dim x As Integer

        milestonesrowfield = "milestonesrow"
        defaultvalue = "0"
        ' CShort throws if the stored milestonesrow is not numeric or exceeds the Short range; the
        ' fallback 0 makes Linktaskrow3 stop with its no-task message.
        milestonesrow = CShort(getregistrysetting(milestonesrowfield, defaultvalue))


        '##################################################
        If pjApplication Is Nothing Then
            GetActiveProjectobject()
        End If

        'retrieve each task to be operated on
        taskactmilesactivetask = Nothing

        ' Reset on every run so that an earlier multi-task pass does not leave column updates
        ' switched off.
        bupdatecolumns = True
        'handle case of selected tasks
        Try
            ' If the selection cannot be read, dobadprojectobjectmsg reports it and tasknumber
            ' stays 0, so no rows are inserted.
            taskactmilesactivetask = objproject.Application.ActiveSelection.Tasks
            tasknumber = taskactmilesactivetask.count
        Catch ex As Exception
            dobadprojectobjectmsg(2)
        End Try
        If iInsertNewTasks = 1 Then
            bupdatecolumns = True
            If tasknumber > 0 Then
                For x = 1 To tasknumber
                    ' All rows are inserted before any task is written, so the loop below can step
                    ' through them with milestonesrow += 1.
                    objmilestonesL.inserttaskline(milestonesrow)
                    objmilestonesL.putcell(milestonesrow, 10, ".....")
                Next x
            End If
            For Each tasksub In taskactmilesactivetask
                ' Blank rows in a Project selection come back as Nothing; they are skipped and do
                ' not advance milestonesrow.
                If tasksub Is Nothing Then
                Else
                    realuid = tasksub.name
                    Linktaskrow3(tasksub, milestonesrow, False)
                    'reestablish the current page
                    currentpage = SmartStringToInt(objmilestonesL.getcurrentpage, 1)
                    ' The displayed page follows the row just written, so it is switched whenever
                    ' that row lies on a different page.
                    pagenumberoftask = SmartStringToInt(objmilestonesL.getpageoftaskline(milestonesrow), 1)
                    If pagenumberoftask <> currentpage Then
                        objmilestonesL.setcurrentpage(pagenumberoftask)
                    End If
                    milestonesrow += 1

                End If
            Next tasksub
        Else
            ' When several tasks share the one existing row, the cells and outline are left alone
            ' and only symbols are added for each task.
            If taskactmilesactivetask.count > 1 Then
                bupdatecolumns = False
            End If
            For Each tasksub In taskactmilesactivetask
                realuid = tasksub.name
                Linktaskrow3(tasksub, milestonesrow, False)

            Next tasksub

        End If
        ' Linktaskrow3 raises this flag once a row already holds more than 490 symbols, before
        ' adding the next round.
        If bTooManySymbols = True Then
            MsgBox("Please review task selection.  A maximum of 500 symbols can be added to any single task row.")
        End If

        ' Linktaskrow3 is called with bRefresh False, so this single refresh redraws all the rows
        ' written above.
        objmilestonesL.refresh()
        objmilestonesL.keepscheduleopen()

        '##################################################

        Cleanup()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Writes one Project task onto schedule row milestonesrow: tags the 20 cells with the task's
    ''' id, fills columns that carry a field tag and sets the outline level. Then, unless keyed mode
    ''' is on or iAddSymbology is 0, it adds symbols and sorts them. It re-reads most settings on
    ''' every call, so values passed in through module fields can be replaced from storage. A failed
    ''' settings read, a milestonesrow below 1 or an error while tagging shows the no-task message
    ''' and ends the program.
    ''' </summary>
    Public Sub Linktaskrow3(ByVal tsk As Object, ByVal milestonesrow As Integer, ByVal bRefresh As Boolean)
        Dim uniqueid, realuid As String
        Dim datatype As String
        Dim milestonesfile As String
        Dim milestonesrownumber As Short
        Dim pjfieldname As String
        Dim activestring As String
        Dim actmilesmilestonestxt2 As String
        Dim actmilesoutline As Integer
        Dim fieldtag As String
        Dim activesymbolrow As Integer
        Dim across As Short
        Dim projfieldvalueexternal As String
        Dim baselinefinish As String
        Dim iBaselineStart As String
        Dim baselinestartstring As String
        Dim activetaskresourcestring As String
        Dim symbolstatus As String
        Dim symboltoolbox As Object
        Dim numbersymbols As Integer
        Dim lowestrow As Integer
        Dim symbolstartrow, symbolfinishrow As Integer
        Dim currentstatus As String
        Dim currentpercentcomplete As Double
        Dim currentnickname As String
        Dim updatedate As Integer
        Dim defaultvalue, argsetting As String
        Dim milestonestext1 As String = ""
        Dim milestonestext2 As String = ""
        Dim milestonestext3 As String = ""
        Dim milestonesnote As String = ""
        Dim symbolstarttext1 As String = ""
        Dim symbolstarttext2 As String = ""
        Dim symbolstarttext3 As String = ""
        Dim symbolstartnote As String = ""

        '######################################################

        If bTooManySymbols = True Then
            ' Once a row has overflowed, every later task in the same run is skipped.
            Exit Sub
        End If


        defaultvalue = "ioutlinetasks"
        argsetting = "1"
        ' Read for every task, so outline levels follow the current ioutlinetasks setting (default
        ' 1).
        iOutlineTasks = getregistrysettinginteger(defaultvalue, argsetting)


        '##################################################
        Try

            If iUseKeyedUniqueID = 0 Then
                logthis("createobject for project", "linktaskrow3")
            End If
            logthis("3", "linktaskrow3")

            argsetting = "currentnickname"
            defaultvalue = "none"
            currentnickname = getregistrysetting(argsetting, defaultvalue)
            ' For compatibility, default is set to finish date
            '##################################################
            defaultvalue = "linktasksdatefield"
            argsetting = "finish"
            ' finish is the fallback for the key's date field.
            linktasksdatefield = getregistrysetting(defaultvalue, argsetting)

            defaultvalue = "updatedate"
            argsetting = "0"
            updatedate = getregistrysettinginteger(defaultvalue, argsetting)

            defaultvalue = "TagSymbolTextAndNotes"
            argsetting = "0"
            TagSymbolTextAndNotes = getregistrysettinginteger(defaultvalue, argsetting)
            logthis("tagsymboltextandnotes:" & TagSymbolTextAndNotes, "linktaskrow3")

        Catch ex As Exception
            argsetting = "E1"
            logerrormessage(argsetting, "linktaskrow2")
            ' getout shows a message and executes End, so this failure terminates the program
            ' instead of skipping the task.
            GoTo getout
        End Try


        Try
            'tagging each selected task
            If iUseKeyedUniqueID = 0 Then
                logthis("creating project object", "linktaskrow3")
                milestonesfile = objproject.fullname
                logthis("linked to project object: " & milestonesfile, "linktaskrow3")
                objmilestonesL.SetLastUsedMPPFile(milestonesfile)
                logthis("setlastusedmppfile ok", "linktaskrow3")
            End If


            ' Enterprise field mappings are reloaded for each task before any of its fields is
            ' read.
            GetCustomEnterpriseFieldsFromRegistry()
            'get milestones row specified by user, this row will hold projectrefreshvariable
            defaultvalue = "milestonessymbol"
            argsetting = "0"
            milestonesrownumber = getregistrysetting(defaultvalue, argsetting)
            logthis("milestonesrow: " & milestonesrow & " symbol: " & CStr(milestonesrownumber), "linktaskrow3")

            ' Row numbers start at 1; the fallback 0 for a missing milestonesrow setting ends
            ' here.
            If milestonesrow < 1 Then
                GoTo getout
            End If

            defaultvalue = "symboltextfinishline1"
            argsetting = "none"
            FinishSymbolTextLine1Field = getregistrysetting(defaultvalue, argsetting)

            defaultvalue = "symboltextfinishline2"
            argsetting = "none"
            FinishSymbolTextLine2Field = getregistrysetting(defaultvalue, argsetting)

            defaultvalue = "symboltextfinishline3"
            argsetting = "none"
            FinishSymbolTextLine3Field = getregistrysetting(defaultvalue, argsetting)

            defaultvalue = "itagtaskrows"
            argsetting = "1"
            ' When itagtaskrows is not 1, the cells are neither tagged nor filled and only symbols
            ' are added.
            iTagTaskRows = getregistrysettinginteger(defaultvalue, argsetting)

            defaultvalue = "symboltextstartline1"
            argsetting = "none"
            StartSymbolTextLine1Field = getregistrysetting(defaultvalue, argsetting)

            defaultvalue = "symboltextstartline2"
            argsetting = "none"
            StartSymbolTextLine2Field = getregistrysetting(defaultvalue, argsetting)

            defaultvalue = "symboltextstartline3"
            argsetting = "none"
            StartSymbolTextLine3Field = getregistrysetting(defaultvalue, argsetting)

            defaultvalue = "symbolnotestartfield"
            argsetting = "none"
            StartSymbolNoteField = getregistrysetting(defaultvalue, argsetting)

            defaultvalue = "symbolnotefinishfield"
            argsetting = "none"
            FinishSymbolNoteField = getregistrysetting(defaultvalue, argsetting)

            If iUseKeyedUniqueID = 0 Then
                logthis("retrieve activetask: " & tsk.name, "linktaskrow3")
                ' uid keeps Project's own unique id even when the settings name another id field,
                ' which Gettherealuid2 then reads instead.
                uid = tsk.uniqueid
                realuid = Gettherealuid2(tsk)
                logthis("uid: " & realuid, "linktaskrow3")
                actmilesoutline = tsk.outlinelevel
                logthis("OutlineLevel: " & tsk.outlinelevel, "linktaskrow3")
                milestonestext1 = getformattedsymbolornotetext(tsk, FinishSymbolTextLine1Field)
                milestonestext2 = getformattedsymbolornotetext(tsk, FinishSymbolTextLine2Field)
                milestonestext3 = getformattedsymbolornotetext(tsk, FinishSymbolTextLine3Field)
                milestonesnote = getformattedsymbolornotetext(tsk, FinishSymbolNoteField)

                symbolstarttext1 = getformattedsymbolornotetext(tsk, StartSymbolTextLine1Field)
                symbolstarttext2 = getformattedsymbolornotetext(tsk, StartSymbolTextLine2Field)
                symbolstarttext3 = getformattedsymbolornotetext(tsk, StartSymbolTextLine3Field)
                symbolstartnote = getformattedsymbolornotetext(tsk, StartSymbolNoteField)
                ' IsBlank results are normalised so that every text holds a plain empty string
                ' when nothing was found.
                If IsBlank(symbolstarttext1) = True Then
                    symbolstarttext1 = ""
                End If
                If IsBlank(symbolstarttext2) = True Then
                    symbolstarttext2 = ""
                End If
                If IsBlank(symbolstarttext3) = True Then
                    symbolstarttext3 = ""
                End If
                If IsBlank(milestonestext1) = True Then
                    milestonestext1 = ""
                End If
                If IsBlank(milestonestext2) = True Then
                    milestonestext2 = ""
                End If
                If IsBlank(milestonestext3) = True Then
                    milestonestext3 = ""
                End If
                If IsBlank(milestonesnote) = True Then
                    milestonesnote = ""
                End If
                If IsBlank(symbolstartnote) = True Then
                    symbolstartnote = ""
                End If

                datatype = TypeName(realuid)
            Else
                ' Keyed mode takes the id from KeyedUniqueID and reads nothing from the task.
                realuid = KeyedUniqueID
            End If
            logthis("point 2", "linktaskrow3")
            ' An empty id is reported and Cleanup is called; execution then continues here with
            ' the empty value if Cleanup returns.
            If IsBlank(realuid) = True Or Len(realuid) < 1 Then
                DoStandardMessageBox("Content of ID field " & linktasksidfield & " specified is empty.")
                Cleanup()
            End If
            logthis("point 3", "linktaskrow3")
            objmilestonesL.Use20Columns()
            uniqueid = realuid
            logthis("point 4", "linktaskrow3")
            ' Cell tagging happens only for the two row-linking interface types; other interface
            ' types go straight to the symbol step.
            If (ProjectInterfaceType = "linktaskrow") Or (ProjectInterfaceType = "linktaskrowdialog") Then
                'tag each cell in row with same uniqueid
                logthis("point 5", "linktaskrow3")
                If iTagTaskRows = 1 Then
                    logthis("point 6", "linktaskrow3")
                    If bupdatecolumns = True Then

                        ' Each column starts again from uniqueid, so a nickname suffix added in
                        ' one pass is not appended again in the next.
                        For across = 1 To 20

                            logthis("point 7", "linktaskrow3")
                            realuid = uniqueid

                            ' A nickname is appended only if it is longer than two characters and
                            ' not none: id 1234 with nickname phase gives the tag 1234,phase,
                            ' while nickname ab leaves plain 1234.
                            If Len(nickname) > 2 And LCase(nickname) <> "none" Then
                                realuid = realuid & "," & nickname
                                logthis("tagging column" & across & "row" & milestonesrow & "with realuid:" & realuid, "linktaskrow3")

                                objmilestonesL.putcelltag(milestonesrow, across, Trim(realuid))
                            Else
                                objmilestonesL.putcelltag(milestonesrow, across, Trim(realuid))
                            End If

                            objmilestonesL.putcelltag(milestonesrow, across, Trim(realuid))
                            fieldtag = objmilestonesL.getcolumnproperty(across, "columntag")

                            ' Columns whose columntag is none or a single character are only
                            ' tagged; the others also receive the task's value of that field as
                            ' cell text.
                            If fieldtag <> "none" And Len(fieldtag) > 1 Then
                                projfieldvalueexternal = Gettherealfieldtext2(fieldtag, tsk)
                                objmilestonesL.putcell(milestonesrow, across, projfieldvalueexternal)
                            End If

                        Next across
                        ' The outline level is clamped to 1 through 20: level 0, as on Project's
                        ' summary task, becomes 1, and level 25 becomes 20.
                        If actmilesoutline = 0 Then
                            actmilesoutline = 1
                        End If
                        If actmilesoutline > 20 Then
                            actmilesoutline = 20
                        End If

                        If iOutlineTasks = 1 Then
                            objmilestonesL.setoutlinelevel(milestonesrow, actmilesoutline)
                        End If

                    End If
                End If


            End If

        Catch ex As Exception
            argsetting = "E2"
            logerrormessage(argsetting, "linktaskrow2")
            GoTo getout

        End Try
        ' Symbols are added only for tasks read from Project; in keyed mode the routine ends after
        ' the row tagging.
        If iUseKeyedUniqueID <> 1 Then
            'IF not keyed uniqueid specifically tagged do this
            currentstatus = " "

            pjfieldname = FixedUpText(projectrefreshvariable)
            ' activestring is the task's value in the id field named by projectrefreshvariable,
            ' and it is the base of every symbol tag built below.
            activestring = ColumnValue(tsk, pjfieldname)
            ' With iAddSymbology at 0 the row is tagged but gets no symbols and is not sorted.
            If iAddSymbology = 0 Then
                Exit Sub
            End If
            baselinefinish = Trim(activestring) & ",finish"
            iBaselineStart = Trim(activestring) & ",start"


            ' With text and notes enabled, each tag also names the text and note fields; otherwise
            ' those parts are passed empty. nicknamestringfortag is set before each group of
            ' GetSymbolTagString calls.
            If TagSymbolTextAndNotes = 1 Then
                Try
                    nicknamestringfortag = currentnickname
                    actmilesmilestonestxt2 = GetSymbolTagString(activestring, linktasksdatefield, linktaskstextfield, linktaskstextfield2, linktaskstextfield3, linktasksnotefield)
                    baselinefinish = GetSymbolTagString(activestring, "finish", FinishSymbolTextLine1Field, FinishSymbolTextLine2Field, FinishSymbolTextLine3Field, FinishSymbolNoteField)
                    iBaselineStart = GetSymbolTagString(activestring, "start", StartSymbolTextLine1Field, StartSymbolTextLine2Field, StartSymbolTextLine3Field, StartSymbolNoteField)
                Catch
                    argsetting = "E1"
                    logerrormessage(argsetting, "linktaskrow2")
                End Try
            Else
                nicknamestringfortag = currentnickname
                actmilesmilestonestxt2 = GetSymbolTagString(activestring, linktasksdatefield, "", "", "", "")
                baselinefinish = GetSymbolTagString(activestring, "finish", "", "", "", "")
                iBaselineStart = GetSymbolTagString(activestring, "start", "", "", "", "")
            End If

            activesymbolrow = milestonesrow
            ' Tags for the baseline dates and, below, for the status field are built with every
            ' text and note part set to none.
            activetaskresourcestring = GetSymbolTagString(activestring, "baselinefinish", "none", "none", "none", "none")
            baselinestartstring = GetSymbolTagString(activestring, "baselinestart", "none", "none", "none", "none")

            ' When the status field is a date field, its value is kept as currentstatus and
            ' percent complete comes from %complete; otherwise percent complete comes from the
            ' status field itself.
            If isstatusdatefield(statusdatefield) = True Then
                currentstatus = ColumnValue(tsk, statusdatefield)

            Else
                currentpercentcomplete = getpercentcompletevalue(statusdatefield, tsk)
            End If
            If isstatusdatefield(statusdatefield) = False Then
                currentpercentcomplete = getpercentcompletevalue(statusdatefield, tsk)

            Else
                currentpercentcomplete = getpercentcompletevalue("%complete", tsk)
            End If

            If iOptimizeSymbology = 1 Then
                'Call coding procedure
                lowestrow = Settoolboxoptimized()
            Else 'use toolboxrow
                lowestrow = toolboxrow

            End If
            ' Each toolbox row supplies a start and a finish symbol at positions 2n-1 and 2n: row
            ' 17 gives 33 and 34, and row 23 gives 45 and 46. Rows above 32 would go past 64, so
            ' they are clamped to 63 and 64.
            symbolstartrow = (lowestrow * 2) - 1
            symbolfinishrow = (lowestrow * 2)
            If symbolstartrow > 63 Then
                symbolstartrow = 63
                symbolfinishrow = 64
            End If


            symbolstatus = GetSymbolTagString(activestring, statusdatefield, "none", "none", "none", "none")
            'Convert activetask into symbol and insert the object into the row activesymbolrow
            symboltoolbox = objmilestonesL

            If UseStandardSymbology = 1 Then
                ' A freshly inserted row starts empty, so the count is checked only when symbols
                ' go onto an existing row. Above 490 symbols the flag blocks this task and every
                ' later one.
                If iInsertNewTasks = 0 Then
                    'see if symbols exist before putting on another round
                    numbersymbols = SmartStringToInt(symboltoolbox.getnumberofsymbolsinline(activesymbolrow), 0)
                    If numbersymbols > 490 Then
                        bTooManySymbols = True
                    End If
                End If
                If bTooManySymbols = False Then
                    PutOutSingleRowUsingNumberedSymbologyforLinkTaskRow(lowestrow, pjfieldname, symbologytypeindex, activesymbolrow, objmilestonesL, tsk)
                End If
            Else
                If iInsertNewTasks = 0 Then
                    'see if symbols exist before putting on another round
                    numbersymbols = SmartStringToInt(symboltoolbox.getnumberofsymbolsinline(activesymbolrow), 0)
                    If numbersymbols > 490 Then
                        bTooManySymbols = True
                    End If
                End If
                If bTooManySymbols = False Then
                    PutOutSingleRowOfCustomSymbology(tsk, activesymbolrow, objmilestonesL)
                End If
            End If

            ' Linktaskrow2 passes False and refreshes the whole schedule once at the end instead.
            If bRefresh Then
                objmilestonesL.refreshtask(activesymbolrow)
            End If
            symboltoolbox = Nothing
            'Now sort all rows with symbols
            If bupdatecolumns = True Then
                objmilestonesL.sortsymbols(milestonesrow)
            End If
        End If
        Exit Sub
' Shared exit for the failures above: it shows the no-task message and keeps the schedule open,
' then End stops the program.
getout:
        DoStandardMessageBox("No task selected")
        objmilestonesL.keepscheduleopen()
        End
    End Sub
    ''' <summary>
    ''' Picks the toolbox row for the legacy symbology number in symbologytypeindex, and rewrites
    ''' toolbox symbols 33 to 48 and connectors 17 to 24 with the types, usages and sizes the
    ''' optimized layout uses. Numbers outside 1 to 12 keep the initial row 1. The caller turns the
    ''' returned row n into symbol positions 2n-1 and 2n, so case 6, returning 18, selects symbols
    ''' 35 and 36, which are given baseline usage below.
    ''' </summary>
    Public Function Settoolboxoptimized() As Integer
        Dim lowestrow As Integer = 1
        Dim symbolarow As Integer
        Dim symbolcode As Object

        Select Case symbologytypeindex
            Case 1 'Actual finish with start
                lowestrow = 17
            Case 2 'Actual start with start
                lowestrow = 17
            Case 3 'Actual finish with Milestone
                lowestrow = 17
            Case 4 'Actual start with milestone
                lowestrow = 17
            Case 5 'Actual start and finish
                lowestrow = 17
            Case 6 'Actual start until finish
                lowestrow = 18
            Case 7 'Actual start until now
                lowestrow = 19
            Case 8 'Milestone finish with milestone
                lowestrow = 17
            Case 9 'baseline finish with start
                lowestrow = 20
            Case 10 'baseline finish with milestone
                lowestrow = 21
            Case 11 'Actual finish with baseline finish
                lowestrow = 23
            Case 12 ' all baseline finish
                lowestrow = 17

        End Select
        symbolcode = objmilestonesL
        ' Symbols 33 and 34 form the pair for row 17, the row that most cases return.
        symbolcode.settoolboxsymbolproperty(33, "type", 2)
        symbolcode.settoolboxsymbolproperty(34, "type", 1)
        symbolcode.settoolboxsymbolproperty(33, "usage", "normal")
        symbolcode.settoolboxsymbolproperty(34, "usage", "normal")

        symbolcode.settoolboxsymbolproperty(35, "type", 47)
        symbolcode.settoolboxsymbolproperty(36, "type", 47)
        symbolcode.settoolboxsymbolproperty(36, "usage", "baseline")
        symbolcode.settoolboxsymbolproperty(35, "usage", "baseline")

        ' Connectors are set for rows 17 to 24, the same rows whose symbol pairs are configured
        ' here.
        symbolcode.settoolboxhorizontalconnectorproperty(17, "type", 20)
        symbolcode.settoolboxhorizontalconnectorproperty(18, "type", 48)
        symbolcode.settoolboxsymbolproperty(37, "type", 1)
        symbolcode.settoolboxsymbolproperty(37, "usage", "normal")
        symbolcode.settoolboxsymbolproperty(38, "type", 3)
        symbolcode.settoolboxsymbolproperty(38, "verticallevel", 1)
        symbolcode.settoolboxsymbolproperty(38, "usage", "baseline")

        symbolcode.settoolboxhorizontalconnectorproperty(19, "type", 1)
        symbolcode.settoolboxsymbolproperty(39, "type", 1)
        symbolcode.settoolboxsymbolproperty(39, "usage", "normal")

        symbolcode.settoolboxsymbolproperty(40, "type", 26)
        symbolcode.settoolboxsymbolproperty(40, "usage", "status")

        symbolcode.settoolboxhorizontalconnectorproperty(20, "type", 64)
        symbolcode.settoolboxsymbolproperty(41, "type", 1)
        symbolcode.settoolboxsymbolproperty(41, "usage", "normal")

        symbolcode.settoolboxsymbolproperty(42, "type", 1)
        symbolcode.settoolboxsymbolproperty(42, "usage", "normal")
        symbolcode.settoolboxsymbolproperty(43, "type", 3)
        symbolcode.settoolboxsymbolproperty(44, "type", 3)
        symbolcode.settoolboxsymbolproperty(43, "symbolsize", 0.5)
        symbolcode.settoolboxsymbolproperty(44, "symbolsize", 0.5)
        symbolcode.settoolboxsymbolproperty(43, "usage", "baseline")
        symbolcode.settoolboxsymbolproperty(44, "usage", "baseline")
        symbolcode.settoolboxsymbolproperty(43, "verticallevel", 1)
        symbolcode.settoolboxsymbolproperty(44, "verticallevel", 1)

        symbolcode.settoolboxhorizontalconnectorproperty(21, "type", 1)
        symbolcode.settoolboxhorizontalconnectorproperty(22, "type", 9)
        symbolcode.settoolboxsymbolproperty(47, "type", 1)

        symbolcode.settoolboxsymbolproperty(47, "usage", "baseline")
        symbolcode.settoolboxsymbolproperty(47, "type", 1)
        symbolcode.settoolboxsymbolproperty(48, "usage", "baseline")
        symbolcode.settoolboxsymbolproperty(48, "type", 1)

        symbolcode.settoolboxsymbolproperty(45, "type", 3)
        symbolcode.settoolboxsymbolproperty(46, "type", 3)
        symbolcode.settoolboxsymbolproperty(45, "symbolsize", 0.5)
        symbolcode.settoolboxsymbolproperty(46, "symbolsize", 0.5)
        symbolcode.settoolboxsymbolproperty(45, "usage", "normal")
        symbolcode.settoolboxsymbolproperty(46, "usage", "normal")
        symbolcode.settoolboxsymbolproperty(45, "verticallevel", 1)
        symbolcode.settoolboxsymbolproperty(46, "verticallevel", 1)

        symbolcode.settoolboxhorizontalconnectorproperty(24, "type", 1)
        symbolcode.settoolboxhorizontalconnectorproperty(23, "type", 9)

        ' The loop runs to 49, one past the last symbol configured above, giving 33 to 49 the same
        ' date position and transparent text and date backgrounds.
        For symbolarow = 33 To 49
            symbolcode.settoolboxsymbolproperty(symbolarow, "dateposition", 13)
            symbolcode.settoolboxsymbolproperty(symbolarow, "TextBack", "transparent")
            symbolcode.settoolboxsymbolproperty(symbolarow, "DateBack", "transparent")
        Next symbolarow

        symbolcode = Nothing
        Return lowestrow
    End Function

    ''' <summary>
    ''' Stamps one existing symbol with a key built from the active Project task instead of tagging
    ''' every cell; the symbol sits at row milestonesrow and position milestonessymbol from
    ''' settings. In the String case the key joins seven comma-separated parts: id, date field,
    ''' three text fields, note field and nickname. For id 1234, date field finish, all text and
    ''' note fields set to name and nickname none, it is 1234,finish,name,name,name,name,none;
    ''' without text and notes it is 1234,finish,,,,,none. Every path ends with End.
    ''' </summary>
    Public Sub Linksymbols2()
        'this sub tags the project and milestone row rather than tagging each cell.  Produces a smaller file, and is more easily updatable.

        Dim milestonesfile As String
        Dim milestonesrow As Short
        Dim milestonesrownumber As Short
        Dim activetaskuniqueid As String
        Dim actmilesmilestonestxt2 As String = ""
        Dim actmilesmilestonestxt3, actmilesmilestonestxt4, actmilessymbolnotes As String
        Dim targetrow As Short
        Dim datatypestring As String
        Dim nickname As String = ""
        Dim defaultvalue, argsetting As String
        Dim datetime As Date
        Dim activesymbolname As String
        Dim realuid As String
        Dim fieldtag, fieldtext As String
        Dim actmilesdatefield As String
        Dim activemonth As Integer
        Dim activeyear As Integer
        Dim updatedate As Integer

        '##################################################
        defaultvalue = "iupdatetextanddates"
        argsetting = "1"
        ' This is read outside the Try, so the flag is set even if the later settings reads fail.
        iUpdateTextAndDates = getregistrysettinginteger(defaultvalue, argsetting)


        '##################################################
        Try
            defaultvalue = "currentnickname"
            argsetting = "none"
            nickname = getregistrysetting(defaultvalue, argsetting)
            ' For compatibility, default is set to finish date
            defaultvalue = "linktasksdatefield"
            argsetting = "finish"
            linktasksdatefield = getregistrysetting(defaultvalue, argsetting)

            argsetting = "updatedate"
            defaultvalue = "0"
            updatedate = getregistrysettinginteger(argsetting, defaultvalue)

            defaultvalue = "TagSymbolTextAndNotes"
            argsetting = "0"
            TagSymbolTextAndNotes = getregistrysettinginteger(defaultvalue, argsetting)

            argsetting = "linktaskssymboltextfield"
            defaultvalue = "name"
            ' This holds the name of the text field, not its text; Gettherealfieldtext turns it
            ' into the task's value.
            actmilesmilestonestxt2 = getregistrysetting(argsetting, defaultvalue)


            defaultvalue = "projectrefreshvariable"
            argsetting = "uniqueid"
            linktasksidfield = getregistrysetting(defaultvalue, argsetting)
            projectrefreshvariable = linktasksidfield
            argsetting = "linktaskssymboltextfield"
            defaultvalue = "name"
            linktaskstextfield = getregistrysetting(argsetting, defaultvalue)
            defaultvalue = "linktaskssymboltextfield2"
            argsetting = "name"
            linktaskstextfield2 = getregistrysetting(defaultvalue, argsetting)
            argsetting = "linktaskssymboltextfield3"
            defaultvalue = "name"
            linktaskstextfield3 = getregistrysetting(argsetting, defaultvalue)


            defaultvalue = "linktaskssymbolnotefield"
            argsetting = "name"
            linktasksnotefield = getregistrysetting(defaultvalue, argsetting)
        Catch ex As Exception
            argsetting = "E1"
            logerrormessage(argsetting, "linksymbols")
        End Try

        Try
            milestonesfile = objprojectL.fullname


            objmilestonesL.SetLastUsedMPPFile(milestonesfile)
            realuid = ""
            'get milestones row specified by user, this row will hold projectrefreshvariable
            argsetting = "milestonesrow"
            defaultvalue = "0"
            ' Assigning the stored text to a Short converts it implicitly and throws if it is not
            ' a number, which leads through the catch to getout.
            milestonesrow = getregistrysetting(argsetting, defaultvalue)

            defaultvalue = "milestonessymbol"
            argsetting = "0"
            milestonesrownumber = getregistrysetting(defaultvalue, argsetting)

            If milestonesrow < 1 Then
                GoTo getout
            End If

            activesymbolname = Gettherealfieldtext(actmilesmilestonestxt2)

            If iUseKeyedUniqueID = 0 Then
                ' uid keeps Project's own id of the active cell's task; Gettherealuid may swap the
                ' key id for another field's value.
                uid = objprojectL.application.activecell.task.uniqueid
                realuid = Gettherealuid()
            Else
                realuid = KeyedUniqueID
            End If

            If IsBlank(realuid) = True Or Len(realuid) < 1 Then
                DoStandardMessageBox("Content of ID field " & linktasksidfield & " specified is empty.")
                Cleanup()
            End If
            'expand key to include start, finish, symbolname, symbolnote and nickname
            datatypestring = TypeName(realuid)
            ' Branches on TypeName of realuid: the String branch adds all three text fields and
            ' the note field, while the other branch writes the id through Str with only the first
            ' text field.
            If TagSymbolTextAndNotes = 1 Then
                If LCase(datatypestring) = "string" Then
                    activetaskuniqueid = realuid & "," & Trim(linktasksdatefield) & "," & Trim(linktaskstextfield) & "," & Trim(linktaskstextfield2) & "," & Trim(linktaskstextfield3) & "," & Trim(linktasksnotefield) & "," & Trim(nickname)
                Else
                    activetaskuniqueid = Str(realuid) & "," & Trim(linktasksdatefield) & "," & Trim(linktaskstextfield) & ",,," & Trim(nickname)

                End If

            Else
                If LCase(datatypestring) = "string" Then
                    activetaskuniqueid = realuid & "," & Trim(linktasksdatefield) & ",,,,," & Trim(nickname)
                Else
                    activetaskuniqueid = Str(realuid) & "," & Trim(linktasksdatefield) & ",,,,," & Trim(nickname)

                End If
            End If

            objmilestonesL.Use20Columns()
            ' A position of 0 or below means no symbol is chosen. For the linktaskrow interface
            ' the whole row is tagged and filled instead and the program ends; for any other
            ' interface, control falls through to getout.
            If milestonesrownumber <= 0 Then
                If ProjectInterfaceType = "linktaskrow" Then
                    For targetrow = 1 To 20
                        objmilestonesL.putcelltag(milestonesrow, targetrow, Trim(realuid))
                        fieldtag = objmilestonesL.getcolumnproperty(targetrow, "columntag")
                        If fieldtag <> "none" And Len(fieldtag) > 1 Then
                            fieldtext = Gettherealfieldtext(fieldtag)
                            objmilestonesL.putcell(milestonesrow, targetrow, fieldtext)
                        End If
                    Next targetrow
                    ' The row is redrawn and the program ends here, so the getout block below is
                    ' not reached on this path.
                    objmilestonesL.refreshtask(milestonesrow)
                    objmilestonesL.keepscheduleopen()
                    End
                End If
            Else
                GoTo cont1
            End If
        Catch ex As Exception
            argsetting = "E2"
            logerrormessage(argsetting, "linksymbols")
        End Try
' Reached when milestonesrow is below 1, when a step above throws, or when no symbol position was
' given outside row linking; it ends the program.
getout:
        objmilestonesL.displaymessagebox("No task selected")
        objmilestonesL.keepscheduleopen()
        Cleanup()
        End
cont1:
        Try
            ' The date comes from the task under Project's active cell, with the date field read
            ' again from settings (default finish).
            If iUpdateTextAndDates = 1 Then
                argsetting = "linktasksdatefield"
                defaultvalue = "finish"
                linktasksdatefield = getregistrysetting(argsetting, defaultvalue)
                datetime = ColumnValueDate(objprojectL.application.activecell.task, linktasksdatefield)
                activemonth = Month(datetime)
                activeyear = Year(datetime)

                ' ColumnValueDate leaves bColumnValueDateValid false when the date cannot be read;
                ' the user is then told and no date is written, but the key below is still set.
                If bColumnValueDateValid = False Then
                    objmilestonesL.displaymessagebox("Date field: " & GetFullUpperCaseText(linktasksdatefield, linktasksdatefield) & " is empty.")
                    objmilestonesL.keepscheduleopen()
                    Cleanup()

                Else
                    actmilesdatefield = FormatTheDateStringShort(datetime)

                    objmilestonesL.setsymbolproperty(milestonesrow, milestonesrownumber, "date", actmilesdatefield)


                End If

            End If


            realuid = Gettherealuid()

            ' The key is written whenever control reaches cont1, which happens only for positions
            ' of 1 or more.
            objmilestonesL.setsymbolproperty(milestonesrow, milestonesrownumber, "symboltag", activetaskuniqueid)
            If milestonesrownumber >= 1 Then
                If iUseKeyedUniqueID = 0 Then
                    If TagSymbolTextAndNotes = 1 Then

                        activesymbolname = Gettherealfieldtext(actmilesmilestonestxt2)
                        actmilesmilestonestxt3 = Gettherealfieldtext(linktaskstextfield2)
                        actmilesmilestonestxt4 = Gettherealfieldtext(linktaskstextfield3)
                        actmilessymbolnotes = Gettherealfieldtext(linktasksnotefield)


                        If iUpdateTextAndDates = 1 Then
                            objmilestonesL.setsymbolproperty(milestonesrow, milestonesrownumber, "symboltext", activesymbolname, 1)

                            If Len(actmilesmilestonestxt3) > 0 Then

                                objmilestonesL.setsymbolproperty(milestonesrow, milestonesrownumber, "symboltext", actmilesmilestonestxt3, 2)

                            End If
                            If Len(actmilesmilestonestxt4) > 0 Then

                                objmilestonesL.setsymbolproperty(milestonesrow, milestonesrownumber, "symboltext", actmilesmilestonestxt4, 3)

                            End If
                            If Len(actmilessymbolnotes) > 0 Then
                                ' Long notes are wrapped into 140-character lines by
                                ' Fixupsymbolnote before being stored.
                                actmilessymbolnotes = Fixupsymbolnote(actmilessymbolnotes)
                                objmilestonesL.setsymbolproperty(milestonesrow, milestonesrownumber, "SymbolNotes", actmilessymbolnotes, 3)

                            End If
                        End If

                    End If
                End If
            End If

        Catch ex As Exception
            defaultvalue = "E3"
            logerrormessage(defaultvalue, "linksymbols")
        End Try
        ' Sorting and refreshing run only after the key and all texts have been written.
        objmilestonesL.sortsymbols(milestonesrow)
        objmilestonesL.refreshtask(milestonesrow)
        objmilestonesL.keepscheduleopen()
        Cleanup()
        objprojectL = Nothing
        End
    End Sub
    ''' <summary>
    ''' Same flow as Linksymbols2 with a different order after cont1. It sorts and refreshes the row
    ''' before writing the key, writes the key only for positions of 1 or more, and sorts and
    ''' refreshes again after the text lines, but only when texts are updated. It also finishes with
    ''' End on every path.
    ''' </summary>
    Public Sub Linksymbols2old()
        'this sub tags the project and milestone row rather than tagging each cell.  Produces a smaller file, and is more easily updatable.

        Dim milestonesfile As String
        Dim milestonesrow As Short
        Dim milestonesrownumber As Short
        Dim activetaskuniqueid As String
        Dim actmilesmilestonestxt2 As String = ""
        Dim actmilesmilestonestxt3, actmilesmilestonestxt4, actmilessymbolnotes As String
        Dim targetrow As Short
        Dim datatypestring As String
        Dim nickname As String = ""
        Dim defaultvalue, argsetting As String
        Dim datetime As Date
        Dim activesymbolname As String
        Dim realuid As String
        Dim fieldtag, fieldtext As String
        Dim actmilesdatefield As String
        Dim activemonth As Integer
        Dim activeyear As Integer
        Dim updatedate As Integer

        '##################################################
        defaultvalue = "iupdatetextanddates"
        argsetting = "1"
        iUpdateTextAndDates = getregistrysettinginteger(defaultvalue, argsetting)


        '##################################################
        Try
            defaultvalue = "currentnickname"
            argsetting = "none"
            nickname = getregistrysetting(defaultvalue, argsetting)
            ' For compatibility, default is set to finish date
            defaultvalue = "linktasksdatefield"
            argsetting = "finish"
            linktasksdatefield = getregistrysetting(defaultvalue, argsetting)

            argsetting = "updatedate"
            defaultvalue = "0"
            updatedate = getregistrysettinginteger(argsetting, defaultvalue)

            defaultvalue = "TagSymbolTextAndNotes"
            argsetting = "0"
            TagSymbolTextAndNotes = getregistrysettinginteger(defaultvalue, argsetting)

            argsetting = "linktaskssymboltextfield"
            defaultvalue = "name"
            actmilesmilestonestxt2 = getregistrysetting(argsetting, defaultvalue)


            defaultvalue = "projectrefreshvariable"
            argsetting = "uniqueid"
            linktasksidfield = getregistrysetting(defaultvalue, argsetting)
            projectrefreshvariable = linktasksidfield
            argsetting = "linktaskssymboltextfield"
            defaultvalue = "name"
            linktaskstextfield = getregistrysetting(argsetting, defaultvalue)
            defaultvalue = "linktaskssymboltextfield2"
            argsetting = "name"
            linktaskstextfield2 = getregistrysetting(defaultvalue, argsetting)
            argsetting = "linktaskssymboltextfield3"
            defaultvalue = "name"
            linktaskstextfield3 = getregistrysetting(argsetting, defaultvalue)


            defaultvalue = "linktaskssymbolnotefield"
            argsetting = "name"
            linktasksnotefield = getregistrysetting(defaultvalue, argsetting)
        Catch ex As Exception
            argsetting = "E1"
            logerrormessage(argsetting, "linksymbols")
        End Try

        Try
            milestonesfile = objprojectL.fullname


            objmilestonesL.SetLastUsedMPPFile(milestonesfile)
            realuid = ""
            'get milestones row specified by user, this row will hold projectrefreshvariable
            argsetting = "milestonesrow"
            defaultvalue = "0"
            milestonesrow = getregistrysetting(argsetting, defaultvalue)

            defaultvalue = "milestonessymbol"
            argsetting = "0"
            milestonesrownumber = getregistrysetting(defaultvalue, argsetting)

            ' As in Linksymbols2, a missing or zero milestonesrow setting ends at getout with the
            ' no-task message.
            If milestonesrow < 1 Then
                GoTo getout
            End If
            activesymbolname = Gettherealfieldtext(actmilesmilestonestxt2)
            If iUseKeyedUniqueID = 0 Then
                uid = objprojectL.application.activecell.task.uniqueid
                realuid = Gettherealuid()
            Else
                realuid = KeyedUniqueID
            End If

            If IsBlank(realuid) = True Or Len(realuid) < 1 Then
                DoStandardMessageBox("Content of ID field " & linktasksidfield & " specified is empty.")
                Cleanup()
            End If
            'expand key to include start, finish, symbolname, symbolnote and nickname
            datatypestring = TypeName(realuid)
            If TagSymbolTextAndNotes = 1 Then
                If LCase(datatypestring) = "string" Then
                    activetaskuniqueid = realuid & "," & Trim(linktasksdatefield) & "," & Trim(linktaskstextfield) & "," & Trim(linktaskstextfield2) & "," & Trim(linktaskstextfield3) & "," & Trim(linktasksnotefield) & "," & Trim(nickname)
                Else
                    activetaskuniqueid = Str(realuid) & "," & Trim(linktasksdatefield) & "," & Trim(linktaskstextfield) & ",,," & Trim(nickname)

                End If

            Else
                If LCase(datatypestring) = "string" Then
                    activetaskuniqueid = realuid & "," & Trim(linktasksdatefield) & ",,,,," & Trim(nickname)
                Else
                    activetaskuniqueid = Str(realuid) & "," & Trim(linktasksdatefield) & ",,,,," & Trim(nickname)

                End If
            End If

            objmilestonesL.Use20Columns()
            If milestonesrownumber <= 0 Then
                If ProjectInterfaceType = "linktaskrow" Then
                    For targetrow = 1 To 20
                        objmilestonesL.putcelltag(milestonesrow, targetrow, Trim(realuid))
                        fieldtag = objmilestonesL.getcolumnproperty(targetrow, "columntag")
                        If fieldtag <> "none" And Len(fieldtag) > 1 Then
                            fieldtext = Gettherealfieldtext(fieldtag)
                            objmilestonesL.putcell(milestonesrow, targetrow, fieldtext)
                        End If
                    Next targetrow
                    objmilestonesL.refreshtask(milestonesrow)
                    objmilestonesL.keepscheduleopen()
                    End
                End If
            Else
                GoTo cont1
            End If
        Catch ex As Exception
            argsetting = "E2"
            logerrormessage(argsetting, "linksymbols")
        End Try
getout:
        objmilestonesL.displaymessagebox("No task selected")
        objmilestonesL.keepscheduleopen()
        Cleanup()
        End
cont1:
        Try
            If iUpdateTextAndDates = 1 Then
                argsetting = "linktasksdatefield"
                defaultvalue = "finish"
                linktasksdatefield = getregistrysetting(argsetting, defaultvalue)
                datetime = ColumnValueDate(objprojectL.application.activecell.task, linktasksdatefield)
                activemonth = Month(datetime)
                activeyear = Year(datetime)

                If bColumnValueDateValid = False Then
                    objmilestonesL.displaymessagebox("Date field: " & GetFullUpperCaseText(linktasksdatefield, linktasksdatefield) & " is empty.")
                    objmilestonesL.keepscheduleopen()
                    Cleanup()

                Else
                    actmilesdatefield = FormatTheDateStringShort(datetime)

                    objmilestonesL.setsymbolproperty(milestonesrow, milestonesrownumber, "date", actmilesdatefield)


                End If

            End If

            ' This sort runs before the key and texts below are written.
            objmilestonesL.sortsymbols(milestonesrow)
            objmilestonesL.refreshtask(milestonesrow)

            realuid = Gettherealuid()
            If milestonesrownumber >= 1 Then
                objmilestonesL.setsymbolproperty(milestonesrow, milestonesrownumber, "symboltag", activetaskuniqueid)
                If iUseKeyedUniqueID = 0 Then
                    If TagSymbolTextAndNotes = 1 Then

                        activesymbolname = Gettherealfieldtext(actmilesmilestonestxt2)
                        actmilesmilestonestxt3 = Gettherealfieldtext(linktaskstextfield2)
                        actmilesmilestonestxt4 = Gettherealfieldtext(linktaskstextfield3)
                        actmilessymbolnotes = Gettherealfieldtext(linktasksnotefield)


                        If iUpdateTextAndDates = 1 Then
                            objmilestonesL.setsymbolproperty(milestonesrow, milestonesrownumber, "symboltext", activesymbolname, 1)

                            If Len(actmilesmilestonestxt3) > 0 Then

                                objmilestonesL.setsymbolproperty(milestonesrow, milestonesrownumber, "symboltext", actmilesmilestonestxt3, 2)

                            End If
                            If Len(actmilesmilestonestxt4) > 0 Then

                                objmilestonesL.setsymbolproperty(milestonesrow, milestonesrownumber, "symboltext", actmilesmilestonestxt4, 3)

                            End If
                            If Len(actmilessymbolnotes) > 0 Then
                                actmilessymbolnotes = Fixupsymbolnote(actmilessymbolnotes)
                                objmilestonesL.setsymbolproperty(milestonesrow, milestonesrownumber, "SymbolNotes", actmilessymbolnotes, 3)

                            End If
                            ' Second sort and refresh, reached only when text and notes are
                            ' enabled and texts are updated.
                            objmilestonesL.sortsymbols(milestonesrow)
                            objmilestonesL.refreshtask(milestonesrow)
                        End If

                    End If
                End If
            End If

        Catch ex As Exception
            defaultvalue = "E3"
            logerrormessage(defaultvalue, "linksymbols")
        End Try
        objmilestonesL.keepscheduleopen()
        Cleanup()
        objprojectL = Nothing
        End
    End Sub
    ''' <summary>
    ''' Keyed version of Linksymbols2. It reloads the schedule object, reads the key settings and
    ''' writes a key built from KeyedUniqueID onto the symbol at the stored row and position,
    ''' without touching the active task, its texts or its date. With text and notes enabled the key
    ''' lists all seven parts; otherwise, for id K7 and nickname none, it is K7,finish,,,,,none. It
    ''' always ends the program: through getout when milestonesrow is below 1, otherwise through
    ''' finishup.
    ''' </summary>
    Public Sub Linksymbols2KeyedUniqueID()
        'this sub tags the project and milestone row rather than tagging each cell.  Produces a smaller file, and is more easily updatable.

        Dim milestonesfile As String

        Dim realuid As String
        Dim milestonesrow As Short
        Dim milestonesrownumber As Short
        Dim activetaskuniqueid As String
        Dim symbolnickname As String = ""
        Dim actmilesmilestonestxt2 As String = ""
        Dim filenamekey As String
        Dim defaultvalue As String

        Try
            filenamekey = "refreshmilestonesfilename"
            defaultvalue = "xxx"
            milestonesfile = getregistrysetting(filenamekey, defaultvalue)
            objmilestonesL = getmilestonesobjectfile(milestonesfile)
            objmilestones = objmilestonesL
            'get the nickname (symbol row) based on ini file setting.
            defaultvalue = "currentnickname"
            filenamekey = "none"
            symbolnickname = getregistrysetting(defaultvalue, filenamekey)
            ' For compatibility, default is set to finish date
            defaultvalue = "linktasksdatefield"
            filenamekey = "finish"
            linktasksdatefield = getregistrysetting(defaultvalue, filenamekey)

            defaultvalue = "TagSymbolTextAndNotes"
            filenamekey = "0"
            TagSymbolTextAndNotes = getregistrysettinginteger(defaultvalue, filenamekey)

            filenamekey = "linktaskssymboltextfield"
            defaultvalue = "name"
            actmilesmilestonestxt2 = getregistrysetting(filenamekey, defaultvalue)


            defaultvalue = "projectrefreshvariable"
            filenamekey = "uniqueid"
            linktasksidfield = getregistrysetting(defaultvalue, filenamekey)
            projectrefreshvariable = linktasksidfield
            ' Unlike Linksymbols2, this path also passes the id field to setcommonuniqueid.
            setcommonuniqueid(projectrefreshvariable)
            filenamekey = "linktaskssymboltextfield"
            defaultvalue = "name"
            linktaskstextfield = getregistrysetting(filenamekey, defaultvalue)
            defaultvalue = "linktaskssymboltextfield2"
            filenamekey = "name"
            linktaskstextfield2 = getregistrysetting(defaultvalue, filenamekey)
            filenamekey = "linktaskssymboltextfield3"
            defaultvalue = "name"
            linktaskstextfield3 = getregistrysetting(filenamekey, defaultvalue)


            defaultvalue = "linktaskssymbolnotefield"
            filenamekey = "name"
            linktasksnotefield = getregistrysetting(defaultvalue, filenamekey)
        Catch ex As Exception
            filenamekey = "E1"
            logerrormessage(filenamekey, "linksymbols")
        End Try

        Try
            filenamekey = "refreshmilestonesfilename"
            defaultvalue = "xxx"
            ' The file name is read again, but the schedule object loaded in the first block is
            ' kept.
            milestonesfile = getregistrysetting(filenamekey, defaultvalue)
            defaultvalue = "milestonesrow"
            filenamekey = "0"
            milestonesrow = getregistrysetting(defaultvalue, filenamekey)

            defaultvalue = "milestonessymbol"
            filenamekey = "0"
            milestonesrownumber = getregistrysetting(defaultvalue, filenamekey)

            If milestonesrow < 1 Then
                GoTo getout
            End If

            realuid = KeyedUniqueID
            If TagSymbolTextAndNotes = 1 Then
                'expand key to include start, finish, symbolname, symbolnote and nickname


                activetaskuniqueid = realuid & "," & Trim(linktasksdatefield) & "," & Trim(linktaskstextfield) & "," & Trim(linktaskstextfield2) & "," & Trim(linktaskstextfield3) & "," & Trim(linktasksnotefield) & "," & Trim(symbolnickname)


            Else

                activetaskuniqueid = realuid & "," & Trim(linktasksdatefield) & ",,,,," & Trim(symbolnickname)

            End If
            objmilestonesL.Use20Columns()


        Catch ex As Exception
            defaultvalue = "E2"
            logerrormessage(defaultvalue, "linksymbols")
            ' A failure while building the key skips the tag write and goes straight to the normal
            ' exit.
            GoTo finishup
        End Try

        GoTo cont1
getout:
        DoStandardMessageBox("No task selected")
        objmilestonesL.keepscheduleopen()
        End
cont1:

        Try
            realuid = KeyedUniqueID

            ' A position of 0 or below writes nothing, and the routine simply ends.
            If milestonesrownumber >= 1 Then
                objmilestonesL.setsymbolproperty(milestonesrow, milestonesrownumber, "symboltag", activetaskuniqueid)


            End If

        Catch ex As Exception
            defaultvalue = "E3"
            logerrormessage(defaultvalue, "linksymbols")
        End Try
finishup:
        objmilestonesL.keepscheduleopen()
        Cleanup()
        End
    End Sub

    ''' <summary>
    ''' Widens the schedule's date range to include datetocheck, comparing whole days with DateDiff.
    ''' A date 46 days after the current end becomes the new end, a date before the start becomes
    ''' the new start, and a date inside the range changes nothing. The schedule is refreshed only
    ''' when a bound moved. datetocheck must be a string that CDate can parse in the current
    ''' culture; with no catch here, a bad value throws to the caller.
    ''' </summary>
    Public Sub Checkdaterange(ByVal objmilestones As Object, ByVal datetocheck As String)
        Dim earliest As Date
        Dim latest As Date
        Dim changename As Boolean

        changename = False
        fnname = "checkdaterange"
        With objmilestones
            earliest = .getstartdate
            latest = .getenddate

            If DateDiff("d", latest, CDate(datetocheck)) > 0 Then
                .setenddate(datetocheck)
                changename = True

            End If
            If DateDiff("d", earliest, CDate(datetocheck)) < 0 Then
                .setstartdate(datetocheck)
                changename = True


            End If

            If changename = True Then
                .refresh()
            End If

        End With

    End Sub





    ''' <summary>
    ''' Returns the text of field whichfield for the given task, or an empty string when the name is
    ''' empty or none. objproject is pointed at objprojectL before the read. Any exception is logged
    ''' as E1, and the empty string is returned.
    ''' </summary>
    Public Function Gettherealfieldtext2(ByVal whichfield As String, ByVal tsk As Object) As String
        Dim getvalue As String
        getvalue = ""
        Try
            objproject = objprojectL
            If LCase(whichfield) = "" Or LCase(whichfield) = "none" Then
                getvalue = ""
            Else
                getvalue = ColumnValue(tsk, whichfield)
            End If
        Catch ex As Exception
            Dim defaultvalue As String = "E1"
            logerrormessage(defaultvalue, "gettherealfieldtext")
        End Try
        Return getvalue
    End Function
    ''' <summary>
    ''' Same lookup as Gettherealfieldtext2, but on the task under Project's active cell, so the
    ''' result follows the user's current cell rather than a passed task. Any failure, including
    ''' reading the active cell, returns an empty string.
    ''' </summary>
    Public Function Gettherealfieldtext(ByVal whichfield As String) As String
        Dim getvalue As String
        getvalue = ""
        Try
            Dim tsk As Object

            tsk = objprojectL.application.activecell.task
            objproject = objprojectL
            If LCase(whichfield) = "" Or LCase(whichfield) = "none" Then
                getvalue = ""
            Else
                getvalue = ColumnValue(tsk, whichfield)
            End If
        Catch ex As Exception
            Dim defaultvalue As String = "E1"
            logerrormessage(defaultvalue, "gettherealfieldtext")
        End Try
        Return getvalue
    End Function
    Public Function Fixupsymbolnote(ByVal symbolnotetoconvert As String) As String

        ' PURPOSE: Convert milestonesnote to symbolnote
        ' A note longer than 140 characters is broken into rows of 140 characters,
        ' each row followed by a line break

        Dim charactersinnotetoconvert As Integer
        Dim strx As Double  'Double variable temporary string length
        Dim roundedx As Double
        Dim startnumber As Integer
        Dim intx As Integer 'Integer value temporary string length
        Dim nextnumber As Integer
        Dim currentsubstringperrow As String

        Fixupsymbolnote = symbolnotetoconvert
        charactersinnotetoconvert = Len(symbolnotetoconvert)

        startnumber = 1
        Try
            ' Notes of 140 characters or fewer come back unchanged. For 300 characters, 300/140 =
            ' 2.14, plus 0.5, rounds to 3 pieces: characters 1 to 140, characters 141 to 280, and
            ' the last 20. Every piece, the last included, ends with CR LF.
            If charactersinnotetoconvert > 140 Then
                Fixupsymbolnote = ""
                'Break the milestones string into substrings containing 140 characters
                strx = charactersinnotetoconvert / 140
                'Convert to integer value and round
                roundedx = Math.Round(CSng(strx + 0.5))
                intx = CInt(roundedx)
                For x = 1 To intx
                    If x = intx Then
                        ' The last piece takes everything from startnumber to the end; for 300
                        ' characters startnumber is 281, so nextnumber is 20.
                        nextnumber = charactersinnotetoconvert - startnumber + 1

                        currentsubstringperrow = Right(symbolnotetoconvert, nextnumber) & (Chr(13) & Chr(10))

                    Else
                        currentsubstringperrow = Mid(symbolnotetoconvert, startnumber, 140) & (Chr(13) & Chr(10))
                        startnumber = startnumber + 140
                    End If

                    Fixupsymbolnote = Fixupsymbolnote & currentsubstringperrow

                Next x

            End If
        Catch ex As Exception
            ' On error the partly built result is returned.
            Dim defaultvalue As String = "E1"
            logerrormessage(defaultvalue, "fixupsymbolnote")
        End Try
    End Function

    ''' <summary>
    ''' Returns the key id of the passed task: Project's unique id by default, or that field's value
    ''' lowercased with every space removed when the projectrefreshvariable setting names another
    ''' field, so a text field holding Phase 2 A yields phase2a. It also refreshes linktasksidfield
    ''' and projectrefreshvariable and calls setcommonuniqueid on each call. NA is returned if the
    ''' first read throws; an error after that leaves the unique id in place.
    ''' </summary>
    Public Function Gettherealuid2(ByVal tsk As Object) As String
        Dim argsetting, defaultvalue As String

        Gettherealuid2 = "NA"

        Try
            Gettherealuid2 = tsk.uniqueid
            argsetting = "projectrefreshvariable"
            defaultvalue = "uniqueid"
            linktasksidfield = getregistrysetting(argsetting, defaultvalue)
            projectrefreshvariable = linktasksidfield

            setcommonuniqueid(projectrefreshvariable)
            If LCase(linktasksidfield) <> "uniqueid" Then
                Gettherealuid2 = ColumnValue(tsk, linktasksidfield)

                Gettherealuid2 = LCase(Replace(Gettherealuid2, " ", ""))
            End If
        Catch ex As Exception
            defaultvalue = "E1"
            logerrormessage(defaultvalue, "gettherealuid")
        End Try
    End Function
    ''' <summary>
    ''' Same id lookup as Gettherealuid2, but for the task under Project's active cell; Linksymbols2
    ''' calls it both before building the key and again after cont1.
    ''' </summary>
    Public Function Gettherealuid() As String

        Dim argsetting, defaultvalue As String

        Gettherealuid = "NA"
        Try
            Gettherealuid = objprojectL.application.activecell.task.uniqueid
            argsetting = "projectrefreshvariable"
            defaultvalue = "uniqueid"
            linktasksidfield = getregistrysetting(argsetting, defaultvalue)
            projectrefreshvariable = linktasksidfield

            setcommonuniqueid(projectrefreshvariable)
            If LCase(linktasksidfield) <> "uniqueid" Then

                Gettherealuid = ColumnValue(objprojectL.application.activecell.task, linktasksidfield)

                Gettherealuid = LCase(Replace(Gettherealuid, " ", ""))
            End If
        Catch ex As Exception
            defaultvalue = "E1"
            logerrormessage(defaultvalue, "gettherealuid")
        End Try


    End Function
End Module
