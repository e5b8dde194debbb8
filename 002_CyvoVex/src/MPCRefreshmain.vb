Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.FileIO
Module MPCRefreshmain
    Public iHighlightInactiveTasks As Integer
    Public iReportInactiveTasks As Integer
    ''' <summary>
    ''' Filled from index 1 by AddenterprisefieldstolistRefresh. nValidRefreshFields holds the
    ''' highest index used.
    ''' </summary>
    Public ValidRefreshFields(1000) As String
    Public nValidRefreshFields As Integer
    Public nTasksAppended As Integer
    Dim refreshreportProjectID, thissymbolnickname, refreshreportlastUniqueID As String


    Dim bdynamicrollup As Boolean
    Dim tsk As Microsoft.Office.Interop.MSProject.Task
    Private numberofrefreshfiles As Integer
    Public currentrefreshnickname As String

    Dim obsoletesymbolindex, multiNsymbolsChanged As Integer
    ''' <summary>
    ''' Indexed by symbol type. ReadOnly fixes only the array reference, so its elements are still
    ''' set by Unusedsymbol and RefreshMain.
    ''' </summary>
    Private ReadOnly symboltypes(0 To 65) As Boolean
    Public bThisTaskChanged(0 To 10000) As Boolean
    Public AppendSymbologyRowNumberfield, AppendFlag As String
    Public iAppendMergeMode, iAppendSummary, IAppendAllTasks As Integer
    ''' <summary>
    ''' Slot 0 is not filled by GetMasterRefreshList; entries start at index 1.
    ''' </summary>
    Public refreshmultifilenames(0 To 100) As String
    Public refreshmultinicknames(0 To 100) As String

    Public currentuniqueid, currentrefreshdatetype, currentsymtxt1, currentsymtxt2, currentsymtxt3, currentsymnote As String
    Public iAresymbolstaggedwithNickname, iScanofScheduleshowsnicknames As Integer
    Public iColorCriticalTasksRed, iProjectServerList As Integer
    Public bDoesThisFileHaveNicknames As Boolean
    Public iReportProjectTasksNotMatched, HighlightObsoleteMilestones As Integer
    Public iRefreshOnlyVisibleTasks, iReportTasksNotTagged As Integer
    Public tempflagval, iUpdateSymbolTags As Integer
    Public refreshSymbolTexttype, refreshsymbolnotetype As Integer
    Public bthisSymbolTextChanged As Boolean
    Public numberofSymbolTextChanges As Integer
    Public refreshstringxxx As String
    Public chartcreationversion, MakeReport As Integer
    Public refreshsplitinfo() As String
    Public constraintvar, constraintdatedate As String
    Public ConstraintType, filenumber As Integer
    Public refreshoutputstring As String
    Public SetIndividualPercentComplete, iLeaveSchedulesOpen, refreshsymbolnotes As Integer
    Public iRefreshSymbolText As Integer
    Public bSomesymbolswrongtype As Boolean

    Public dateschanged As Integer
    Public RefreshPC, RefreshDependentSymbols, RefreshAllColumns As Integer
    Public ResetDates As Integer, refreshfilename As String
    Public iReportExceptions, AppendNewTasks As Integer
    Sub RefreshMain()
        Dim rc As Short
        Dim thisfilemilescode As String
        Dim index, arraycounter As Integer
        FNname = "RefreshMain"
        nTasksAppended = 0
        multiNsymbolsChanged = 0

        ' These controls are enabled at the start of every run, because a multi-file refresh
        ' disables them further down.
        FormRefreshscreen.CConstraintDateFieldDateField.Enabled = True
        FormRefreshscreen.CBConstraintField.Enabled = True


        FormRefreshscreen.ConstraintLabel1.Enabled = True
        FormRefreshscreen.Constraintlabel2.Enabled = True
        FormRefreshscreen.Constraintlabel3.Enabled = True
        FormRefreshscreen.CBConstraintType.Enabled = True
        FormRefreshscreen.CHKAppendTasks.Enabled = True


        bUsingGetObject = False

        dateschanged = 0
        numberofSymbolTextChanges = 0

        Writeoutdebugautomationint("1")


        Try
            Setupnumberfields()
            Setupdatefields()

            GetCustomEnterpriseFieldsFromRegistry()

        Catch ex As Exception
            Logerrormessage("E0.1", "RefreshMain")
        End Try
        ' Resets the used-type flags that Unusedsymbol fills in. Index 65 is not included in this
        ' loop.
        For arraycounter = 0 To 64
            symboltypes(arraycounter) = False
        Next arraycounter




        Try
            ' Both file names default to an empty string when the registry has no value.
            MilestonesFileName = Getregistrysetting("RefreshmilestonesFileName", "")
            MSProjectFileName = Getregistrysetting("RefreshMSProjectFileName", "")
            MakeReport = 1
        Catch ex As Exception
            Logerrormessage("E0.2", "RefreshMain")
        End Try


10:     dateschanged = 0
        If objmilestones Is Nothing Then
            Try
                objmilestones = Getmilestonesobjectfile(MilestonesFileName)
            Catch ex As Exception
                Logerrormessage("E0.3", "RefreshMain")
            End Try
        End If
        ' objmilestonestemp refers to the same Milestones object, not a copy.
        objmilestonestemp = objmilestones
        Try
            MilesSetStatusMessage("0 %", "", "")
            objmilestones = objmilestones
            ClearAllAutomationIntegers()
        Catch ex As Exception
            Logerrormessage("E0.4", "RefreshMain")
        End Try

        ' The current anti-aliasing value is saved to the registry before it is set to 0.
        ' Reversing the order would store 0 instead of the user's setting.
        Try
            iAntiAliasSetting = SmartStringToInt(objmilestones.getmiscproperty("UseAntiAliasing"), 1)
            Saveregistrysetting("iAntiAliasSetting", iAntiAliasSetting)
            objmilestones.setmiscproperty("UseAntiAliasing", 0)

        Catch ex As Exception
            Logerrormessage("E0.5", "RefreshMain")
        End Try

        ' Jumps back to label 10 and repeats the lookup for as long as objmilestones is still
        ' Nothing.
        If objmilestones Is Nothing Then
            GoTo 10
        End If

        Try
            thisfilemilescode = objmilestones.GetMyDocumentsFolder()
            refreshfilename = thisfilemilescode & "\milesrefreshfile.txt"
        Catch ex As Exception
            Logerrormessage("E1", "RefreshMain")
        End Try

        Writeoutdebugautomationint("2")
        ' GetScheduleTagAndOpenFile runs only when this whole condition holds.
        If Not ProjectInterfaceType = "psrefreshmenu" And Not ProjectInterfaceType = "refreshmultipserversellines" And Not ProjectInterfaceType = "refreshmultipserver" And ProjectInterfaceType = "psrefreshmenusellines" Then GetScheduleTagAndOpenFile()

        If ProjectInterfaceType = "psrefreshmenu" Or ProjectInterfaceType = "psrefreshmenusellines" Then
            ' A new Project instance is created only when no connection exists yet.
            If MicrosoftProjectObject Is Nothing Then
                Try
                    MicrosoftProjectObject = CreateObject("msproject.application")
                Catch ex As Exception
                    Logerrormessage("E2.1", "RefreshMain")
                    DoStandardMessageBox("Trouble getting connection to Microsoft Project")
                    Logthis2("Trouble getting connection to Microsoft Project")
                    CleanupAndEnd()
                End Try
            End If

            Try

                objproject = MicrosoftProjectObject.ActiveProject
            Catch ex As Exception
                Logerrormessage("E2", "RefreshMain")
                DoStandardMessageBox("Trouble getting connection to Microsoft Project")
                Logthis2("Trouble getting connection to Microsoft Project")
                CleanupAndEnd()

            End Try
            Try

                objmilestones.minimizewindow()

                ' FileOpen is called with pjPromptPool as the pool option. A result of "false" or
                ' "0", in any letter case, ends the run.
                Dim ps As String = MicrosoftProjectObject.FileOpen(, , , , , , , , , , , MSProject.PjPoolOpen.pjPromptPool)

                If LCase(ps) = "false" Or LCase(ps) = "0" Then CleanupAndEnd()

            Catch ex As Exception
                Logerrormessage("E2.3", "RefreshMain")
                DoStandardMessageBox("Trouble getting connection to Microsoft Project")
                Logthis2("Trouble getting connection to Microsoft Project")
                CleanupAndEnd()

            End Try
            Try

                ' Pauses before the second ActiveProject read.
                Waitloop(waitlooplength)
            Catch ex As Exception
                Logerrormessage("E2.4", "RefreshMain")
                DoStandardMessageBox("Trouble getting connection to Microsoft Project")
                Logthis2("Trouble getting connection to Microsoft Project")
                CleanupAndEnd()

            End Try
            Try

                ' ActiveProject is read again after FileOpen, because the file just opened becomes
                ' the active project in Microsoft Project.
                objproject = MicrosoftProjectObject.ActiveProject
            Catch ex As Exception
                Logerrormessage("E2.5", "RefreshMain")
                DoStandardMessageBox("Trouble getting connection to Microsoft Project")
                Logthis2("Trouble getting connection to Microsoft Project")
                CleanupAndEnd()

            End Try
            Try

                GetCustomEnterpriseFieldsFromRegistry()
            Catch ex As Exception
                Logerrormessage("E2.6", "RefreshMain")
                DoStandardMessageBox("Trouble getting connection to Microsoft Project")
                Logthis2("Trouble getting connection to Microsoft Project")
                CleanupAndEnd()

            End Try


        End If

        Try
            objmilestones = objmilestones
            FormRefreshscreen.CHKRefreshSymbolText.Enabled = True
            FormRefreshscreen.CHKRefreshPC.Enabled = True
            iRefreshSymbolText = 1
            RefreshPC = 1
            ' Scatter charts get neither symbol text nor percent-complete refresh, and both check
            ' boxes are locked off.
            If Trim(ptemplatename) = "scatterchart" Then
                FormRefreshscreen.CHKRefreshSymbolText.Enabled = False
                FormRefreshscreen.CHKRefreshPC.Enabled = False
                iRefreshSymbolText = 0
                RefreshPC = 0
            End If
        Catch ex As Exception
            Logerrormessage("E3", "RefreshMain")
            DoStandardMessageBox("Trouble getting connection to Milestones Professional")
            CleanupAndEnd()
        End Try


        ' In the multi-file modes, nickname tags mark the symbols as nickname-tagged. In any other
        ' mode they end the run, because only the refresh list maps nicknames to files.
        iScanofScheduleshowsnicknames = CheckScheduleForNicknames()

        If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then
            If iScanofScheduleshowsnicknames = 1 Then
                iAresymbolstaggedwithNickname = 1
            End If

        Else
            If iScanofScheduleshowsnicknames = 1 Then
                MsgBox("This Milestones schedule has symbols which are tagged with nicknames.  When nicknames are used, the schedule must have a refresh list identifying the file associated with each Project_File_Nickname.")
                CleanupAndEnd()
            End If

        End If

        ' In multi-file refresh the files come from the schedule's own refresh list, so the
        ' constraint and append options are disabled.
        If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then
            Dim strr As String
            strr = objmilestones.GetProjectRefreshList()
            numberofrefreshfiles = GetMasterRefreshList(strr)
            If numberofrefreshfiles < 0 Then
                Logthis2("there is a problem with the file's refresh string" & MSProjectFileName)
                Logseparator()
                DoStandardMessageBox("there is a problem with the file's refresh string" & MSProjectFileName)
                CleanupAndEnd()
            End If

            FormRefreshscreen.CConstraintDateFieldDateField.Enabled = False
            FormRefreshscreen.CBConstraintField.Enabled = False


            FormRefreshscreen.ConstraintLabel1.Enabled = False
            FormRefreshscreen.Constraintlabel2.Enabled = False
            FormRefreshscreen.Constraintlabel3.Enabled = False
            FormRefreshscreen.CBConstraintType.Enabled = False
            FormRefreshscreen.CHKAppendTasks.Enabled = False
            FormRefreshscreen.Text = "Refresh Options  (Refreshing using Milestones refresh file List)"
        End If

        ' Turned off before the options dialog is shown.
        objmilestones.SetMiscProperty("PromptForFilenameAfterFirstSave", 0)

        Waitloop(25)
        ' ShowDialog is modal, so the TopMost line below runs only after the options dialog
        ' closes.
        FormRefreshscreen.ShowDialog()

        FormRefreshscreen.TopMost = True


    End Sub
    Sub AddenterprisefieldstolistRefresh()
        FormRefreshscreen.CBRefreshwith.Items.Clear()
        FormRefreshscreen.CBRefreshwith.Items.Add("UniqueID")
        nValidRefreshFields = nValidRefreshFields + 1
        FormRefreshscreen.CBRefreshwith.Items.Add("GUID")
        nValidRefreshFields = nValidRefreshFields + 1
        FormRefreshscreen.CBRefreshwith.Items.Add("WBS")
        nValidRefreshFields = nValidRefreshFields + 1
        Dim kount As Integer
        ' The count restarts here, so the three key fields above are not counted.
        ' ValidRefreshFields holds "Text 1" to "Text 30" at 1 to 30 and "Number 1" to "Number 20"
        ' at 31 to 50. Enterprise fields start at 51.
        nValidRefreshFields = 0
        Try
            For kount = 1 To 30
                FormRefreshscreen.CBRefreshwith.Items.Add("Text " & kount)
                nValidRefreshFields = nValidRefreshFields + 1
                ValidRefreshFields(nValidRefreshFields) = "Text " & kount
            Next kount
            For kount = 1 To 20
                FormRefreshscreen.CBRefreshwith.Items.Add("Number " & kount)
                nValidRefreshFields = nValidRefreshFields + 1
                ValidRefreshFields(nValidRefreshFields) = "Number " & kount
            Next kount
            ' The combo box is cleared on every call, but enterprise fields are only added until
            ' enterprisefieldsonlist is set. Later calls list only the built-in fields.
            If enterprisefieldsonlist = True Then Exit Sub
            If Not objproject Is Nothing Then
                If Not ProjectInterfaceType = "refreshmulti" And Not ProjectInterfaceType = "refreshmultipserver" Then
                    If objproject.Type < 2 Then
                        Exit Sub
                    End If
                End If
            End If

            If enterprisefieldcount > 0 Then

                For kount = 0 To enterprisefieldcount - 1
                    FormRefreshscreen.CBRefreshwith.Items.Add(enterprisefields(kount))
                    nValidRefreshFields = nValidRefreshFields + 1

                    ' Stops before writing index 999, keeping every write inside
                    ' ValidRefreshFields(1000).
                    If nValidRefreshFields > 998 Then Exit For
                    ValidRefreshFields(nValidRefreshFields) = enterprisefields(kount)
                Next kount
            End If
            enterprisefieldsonlist = True
        Catch ex As Exception
            Logerrormessage("E1", "AddenterprisefieldstolistRefresh")
        End Try

    End Sub

    ''' <summary>
    ''' Sets AutomationInt to 0 on every symbol, so per-symbol flags start from 0 for this run.
    ''' Lines and symbols are numbered from 1.
    ''' </summary>
    Sub ClearAllAutomationIntegers()
        Dim numberoflines, graphlength As Integer

        Dim symbs, i, j As Integer
        numberoflines = objmilestones.getnumberoflines()

        For i = 1 To numberoflines

            If numberoflines > 0 Then
                graphlength = objmilestones.GetNumberOfSymbolsInLine(i)

                If graphlength > 0 Then
                    For symbs = 1 To graphlength
                        objmilestones.setsymbolproperty(i, symbs, "automationint", 0)

                    Next
                End If


            End If


        Next
    End Sub

    ''' <summary>
    ''' Returns 1 if any symbol tag has a seventh comma field longer than 2 characters that is not
    ''' "none" in any case. Otherwise it returns 0. GoTo 10 leaves both loops at the first match.
    ''' </summary>
    Function CheckScheduleForNicknames() As Integer
        CheckScheduleForNicknames = 0

        Dim ssym, nfields, graphlength As Integer
        Dim newsymsym As String
        Dim splitarray() As String
        Dim numberoflines, i As Integer
        numberoflines = objmilestones.getnumberoflines()
        Try

            For i = 1 To numberoflines
                If numberoflines > 0 Then
                    graphlength = objmilestones.GetNumberOfSymbolsInLine(i)

                    If graphlength > 0 Then
                        For ssym = 1 To graphlength
                            newsymsym = objmilestones.getsymbolproperty(i, ssym, "symboltag")

                            splitarray = Split(newsymsym, ",")

                            nfields = UBound(splitarray)

                            If nfields > 5 Then
                                ' Index 6 exists only when UBound is above 5, so tags with fewer
                                ' than seven fields are skipped.
                                If Len(splitarray(6)) > 2 Then
                                    If LCase(splitarray(6)) <> "none" Then
                                        CheckScheduleForNicknames = 1
                                        GoTo 10
                                    End If
                                End If
                            End If

                        Next

                    End If
                End If
            Next
        Catch ex As Exception
            Logerrormessage("E1", "CheckScheduleForNicknames")
        End Try
10:
    End Function

    ''' <summary>
    ''' Parses the refresh list into refreshmultinicknames and refreshmultifilenames, filling slots
    ''' from index 1. Entries are split on "||||" and each is expected as
    ''' "&lt;nickname&gt;filename". The return value is the UBound of the split, not a count of
    ''' stored entries; strings shorter than 10 characters return 0 without parsing.
    ''' </summary>
    Function GetMasterRefreshList(ByVal instring As String) As Integer
        GetMasterRefreshList = 0
        If Len(instring) < 10 Then
            GetMasterRefreshList = 0

            Exit Function
        End If
        Try


            Dim nfields, i, scpos, lxx, lxxx, lxxxx As Integer
            Dim xrach As String
            Dim xrow() As String
            xrow = Split(instring, "||||")


            nfields = UBound(xrow)
            GetMasterRefreshList = nfields
            If nfields < 1 Then
                DoStandardMessageBox("there is a problem with the file's refresh string")
                CleanupAndEnd()

            End If

            If ProjectInterfaceType = "refreshmultipserver" Then
                iProjectServerList = 1
            Else
                iProjectServerList = 0
            End If
            If iProjectServerList = 1 Then
                ' In server mode the first piece is skipped, and pieces 1 to nfields-1 fill slots
                ' 1 to nfields-1. In both modes the last piece after the final separator is never
                ' stored.
                For i = 2 To nfields
                    xrach = xrow(i - 1)

                    lxx = Len(xrach)
                    scpos = InStr(xrach, ">")
                    lxxx = lxx - scpos

                    ' Everything up to and including the first ">" is the nickname and the rest is
                    ' the file name. For "<A>C:\p.mpp", scpos is 3, the nickname becomes "A" once
                    ' the brackets are removed, and the file name is "C:\p.mpp". A piece with no
                    ' ">" gives an empty nickname and keeps the whole piece as the file name.
                    refreshmultinicknames(i - 1) = Mid(xrach, 1, scpos)
                    refreshmultifilenames(i - 1) = Right(xrach, lxxx)
                    refreshmultinicknames(i - 1) = Replace(refreshmultinicknames(i - 1), "<", "")
                    refreshmultinicknames(i - 1) = Replace(refreshmultinicknames(i - 1), ">", "")
                Next
            Else
                ' Pieces 0 to nfields-1 fill slots 1 to nfields. With more than 100 entries the
                ' arrays overflow, and the exception is logged by the Catch below.
                For i = 1 To nfields
                    xrach = xrow(i - 1)

                    lxx = Len(xrach)
                    scpos = InStr(xrach, ">")
                    lxxx = lxx - scpos

                    refreshmultinicknames(i) = Mid(xrach, 1, scpos)
                    refreshmultifilenames(i) = Right(xrach, lxxx)

                    refreshmultinicknames(i) = Replace(refreshmultinicknames(i), "<", "")
                    refreshmultinicknames(i) = Replace(refreshmultinicknames(i), ">", "")
                Next
            End If


        Catch ex As Exception
            Logerrormessage("E1", "GetMasterRefreshList")
        End Try
    End Function
    ''' <summary>
    ''' Returns the lowercased toolbox "usage" of a symbol's type. It returns "normal" when the type
    ''' is outside 1 to 64 or the lookup throws.
    ''' </summary>
    Function getusagetypeofsymbol(ByRef mlstask As Integer, ByRef nsym As Integer, ByVal ObjMilestones As Object) As String
        getusagetypeofsymbol = "normal"
        Try
            Dim recvalue As Integer
            recvalue = ObjMilestones.getsymbolproperty(mlstask, nsym, "symboltype")
            If recvalue > 0 And recvalue < 65 Then
                getusagetypeofsymbol = LCase(ObjMilestones.GetToolboxSymbolProperty(recvalue, "usage"))
            End If
        Catch ex As Exception

        End Try

        Return getusagetypeofsymbol
    End Function
    ''' <summary>
    ''' Maps a lowercase field name or abbreviation to a date field of the module-level task tsk,
    ''' which must be set before the call. Names not listed fall through to GetTaskValue.
    ''' </summary>
    Function Symboldatefield(ByVal matchtype As String) As Date
        Dim vdat As Object = Nothing
        Try
            Select Case matchtype
                Case "start", "st", "startdate"

                    vdat = tsk.Start
                Case "finish", "fn", "finishdate"


                    vdat = tsk.Finish
                Case "finish1", "fn1"


                    vdat = tsk.Finish1
                Case "finish2", "fn2"


                    vdat = tsk.Finish2
                Case "finish3", "fn3"


                    vdat = tsk.Finish3
                Case "finish4", "fn4"


                    vdat = tsk.Finish4
                Case "finish5", "fn5"


                    vdat = tsk.Finish5
                Case "finish6", "fn6"


                    vdat = tsk.Finish6
                Case "finish7", "fn7"


                    vdat = tsk.Finish7
                Case "finish8", "fn8"


                    vdat = tsk.Finish8
                Case "finish9", "fn9"


                    vdat = tsk.Finish9
                Case "finish10", "fn10"


                    vdat = tsk.Finish10
                Case "start1", "st1"

                    vdat = tsk.Start1
                Case "start2", "st2"


                    vdat = tsk.Start2
                Case "start3", "st3"


                    vdat = tsk.Start3
                Case "start4", "st4"


                    vdat = tsk.Start4
                Case "start5", "st5"


                    vdat = tsk.Start5
                Case "start6", "st6"


                    vdat = tsk.Start6
                Case "start7", "st7"


                    vdat = tsk.Start7
                Case "start8", "st8"


                    vdat = tsk.Start8
                Case "start9", "st9"


                    vdat = tsk.Start9
                Case "start10", "st10"


                    vdat = tsk.Start10
                Case "baseline1finish", "b1f"
                    vdat = tsk.Baseline1Finish
                Case "baseline2finish", "b2f"
                    vdat = tsk.Baseline2Finish
                Case "baseline3finish", "b3f"
                    vdat = tsk.Baseline3Finish
                Case "baseline4finish", "b4f"
                    vdat = tsk.Baseline4Finish
                Case "baseline5finish", "b5f"
                    vdat = tsk.Baseline5Finish
                Case "baseline6finish", "b6f"
                    vdat = tsk.Baseline6Finish
                Case "baseline7finish", "b7f"
                    vdat = tsk.Baseline7Finish
                Case "baseline8finish", "b8f"
                    vdat = tsk.Baseline8Finish
                Case "baseline9finish", "b9f"
                    vdat = tsk.Baseline9Finish
                Case "baseline10finish", "b10f"
                    vdat = tsk.Baseline10Finish
                Case "baseline1start", "b1s"
                    vdat = tsk.Baseline1Start
                Case "baseline2start", "b2s"
                    vdat = tsk.Baseline2Start
                Case "baseline3start", "b3s"
                    vdat = tsk.Baseline3Start
                Case "baseline4start", "b4s"
                    vdat = tsk.Baseline4Start
                Case "baseline5start", "b5s"
                    vdat = tsk.Baseline5Start
                Case "baseline6start", "b6s"
                    vdat = tsk.Baseline6Start
                Case "baseline7start", "b7s"
                    vdat = tsk.Baseline7Start
                Case "baseline8start", "b8s"
                    vdat = tsk.Baseline8Start
                Case "baseline9start", "b9s"
                    vdat = tsk.Baseline9Start
                Case "baseline10start", "b10s"
                    vdat = tsk.Baseline10Start
                Case "baselinefinish", "bf", "finishbaselinedate"

                    vdat = tsk.BaselineFinish
                Case "baselinestart", "bs", "startbaselinedate"

                    vdat = tsk.BaselineStart
                Case "latefinish", "lf"
                    vdat = tsk.LateFinish
                Case "actualstart", "as"
                    vdat = tsk.ActualStart
                Case "actualfinish", "af"
                    vdat = tsk.ActualFinish
                Case "earlystart", "es"
                    vdat = tsk.EarlyStart
                Case "earlyfinish", "ef"
                    vdat = tsk.EarlyFinish
                Case "latestart", "ls"
                    vdat = tsk.LateStart
                Case "deadline", "dl"
                    vdat = tsk.Deadline
                Case "stop"
                    vdat = tsk.Stop
                Case "resume", "rs"
                    vdat = tsk.Resume
                Case "created", "cr"
                    vdat = tsk.Created
                Case "constraintdate", "csd"
                    vdat = tsk.ConstraintDate
                Case "date1", "dt1"
                    vdat = tsk.Date1
                Case "date2", "dt2"
                    vdat = tsk.Date2
                Case "date3", "dt3"
                    vdat = tsk.Date3
                Case "date4", "dt4"
                    vdat = tsk.Date4
                Case "date5", "dt5"
                    vdat = tsk.Date5
                Case "date6", "dt6"
                    vdat = tsk.Date6
                Case "date7", "dt7"
                    vdat = tsk.Date7
                Case "date8", "dt8"
                    vdat = tsk.Date8
                Case "date9", "dt9"
                    vdat = tsk.Date9
                Case "date10", "dt10"
                    vdat = tsk.Date10
                ' vdat stays Nothing here, so the GetTaskValue result below replaces this
                ' MinValue.
                Case Else
                    Symboldatefield = System.DateTime.MinValue

            End Select

        Catch ex As Exception
            Logerrormessage("E1", "Symboldatefield")
        End Try

        If vdat Is Nothing Then

            vdat = GetTaskValue(tsk, matchtype)

        End If

        ' A text value of "NA" in any case is treated as no date and returned as
        ' DateTime.MinValue.
        If LCase(CStr(vdat)) = "na" Then
            Symboldatefield = System.DateTime.MinValue

            Exit Function
        End If
        Symboldatefield = vdat

    End Function

    ''' <summary>
    ''' Returns 1 if any symbol whose toolbox usage is "status" has a tag longer than 5 characters,
    ''' logging each one. An exception ends the scan and keeps the result found so far.
    ''' </summary>
    Function ScanScheduleForIssues(ByVal objmilestones As Object) As Integer

        Dim ssym, ntype, nfields, numbersymbols, status As Integer
        Dim symboltype, newsymsym As String

        Dim numberoflines, i As Integer
        Dim splitarray() As String
        ScanScheduleForIssues = 0
        With objmilestones
            Try
                numberoflines = SmartStringToInt(.getnumberoflines(), 1)

                For i = 1 To numberoflines

                    numbersymbols = .GetNumberOfSymbolsInLine(i)

                    If numbersymbols > 0 Then
                        For ssym = 1 To numbersymbols
                            ntype = .getsymbolproperty(i, ssym, "symboltype")
                            symboltype = .gettoolboxsymbolproperty(ntype, "usage")

                            If LCase(symboltype) = "status" Then

                                newsymsym = .getsymbolproperty(i, ssym, "SymbolTag")
                                status = Len(newsymsym)

                                If status > 5 Then
                                    Logthis2("symbol " & ssym & " on task: " & i & " is a status symbol")
                                    ScanScheduleForIssues = 1

                                End If

                            End If
                        Next
                    End If
                Next
            Catch ex As Exception

            End Try
        End With
        ScanScheduleForIssues = ScanScheduleForIssues

    End Function
    ''' <summary>
    ''' Returns 1 when the tag's seventh comma field is longer than 1 character. Unlike
    ''' CheckScheduleForNicknames, no exception is made for "none".
    ''' </summary>
    Function Checksymbolfornickname(ByVal ntask As Integer, ByVal nsymbol As Integer) As Integer
        Dim newsymsym As String
        Dim splitarray() As String
        Dim nfields As Integer
        Checksymbolfornickname = 0
        Try
            newsymsym = objmilestones.getsymbolproperty(ntask, nsymbol, "SymbolTag")
            splitarray = Split(newsymsym, ",")
            nfields = UBound(splitarray)
            If nfields > 5 Then
                If Len(splitarray(6)) > 1 Then
                    Checksymbolfornickname = 1
                End If
            End If
        Catch ex As Exception
            Logerrormessage("E1", "Checksymbolfornickname")
        End Try

    End Function

    ''' <summary>
    ''' Logs one line per symbol with its AutomationInt flag, tagged with location. It does this
    ''' only when bDebugging is True.
    ''' </summary>
    Sub Writeoutdebugautomationint(ByVal location As String)

        If bDebugging = True Then
            Dim numberoflines, graphlength As Integer
            Dim symbs, i, j As Integer
            Dim outstring As String
            Try

                If objmilestones Is Nothing Then Exit Sub
                With objmilestones
                    numberoflines = .getnumberoflines()
                    outstring = ""

                    For i = 1 To numberoflines
                        graphlength = .getnumberofsymbolsinline(i)
                        For symbs = 1 To graphlength
                            tempflagval = Getsymbolflag(i, symbs)
                            outstring = outstring & "  task:" & i & "   sym:" & symbs & "  flag: " & tempflagval & vbCrLf

                        Next

                    Next
                End With
                Logthis(outstring, location)
            Catch ex As Exception
                Logerrormessage("1", "Writeoutdebugautomationint")
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Errors while updating the status form are ignored. The Milestones status call is outside the
    ''' Try, so it throws when objmilestones is Nothing.
    ''' </summary>
    Sub MilesSetStatusMessage(ByVal statusfield1 As String, ByVal statusfield2 As String, ByVal filename As String)
        Try
            FormStatusForm.StatusField1.Text = statusfield1
            FormStatusForm.StatusField2.Text = statusfield2
            FormStatusForm.FileName.Text = filename

        Catch ex As Exception

        End Try

        objmilestones.setstatusmessage(statusfield1)
    End Sub
    Function Unusedsymbol() As Integer
        Unusedsymbol = 30
        Dim i, j, k, numberoflines, graphlength, arraycounter As Integer
        Try
            numberoflines = SmartStringToInt(objmilestones.getnumberoflines(), 1)
            For i = 1 To numberoflines
                k = SmartStringToInt(objmilestones.getnumberofsymbolsinline(i), 1)

                For j = 1 To k
                    ' The flags are not cleared here. They build up on top of the reset done in
                    ' RefreshMain. A type value above 65 throws, which stops the marking for the
                    ' remaining symbols.
                    graphlength = SmartStringToInt(objmilestones.getsymbolproperty(i, j, "symboltype"), 1)
                    symboltypes(graphlength) = True

                Next
            Next


        Catch ex As Exception
            Logerrormessage("E1", "Unusedsymbol")

        End Try
        ' Searches symbol types from 29 down to 1 for the first one no symbol uses. Type 29 is
        ' passed over while lower types are still searched. If only 29 is free the result is 29;
        ' if none is free it stays 30. For example, with 28 and 29 both free the result is 28.
        For arraycounter = 1 To 29
            graphlength = 29 - arraycounter + 1
            If symboltypes(graphlength) = False Then
                Unusedsymbol = graphlength
                If Not Unusedsymbol = 29 Then
                    Unusedsymbol = Unusedsymbol
                    Exit Function
                End If

            End If

        Next arraycounter
        Unusedsymbol = Unusedsymbol
    End Function
    ''' <summary>
    ''' The tsk parameter hides the module-level tsk. Field names must already be lowercase, and
    ''' unrecognized names fall back to PercentComplete.
    ''' </summary>
    Function Getpercentcompletevalue(ByVal refreshPercentCompleteField As String, ByVal tsk As Microsoft.Office.Interop.MSProject.Task) As Double
        Select Case refreshPercentCompleteField

            Case "%complete", "percentcomplete"
                Return Smartobjecttostringtodouble2(tsk.PercentComplete)
            Case "physical%complete", "physicalpercentcomplete"
                Return Smartobjecttostringtodouble2(tsk.PhysicalPercentComplete)
            Case "%workcomplete", "percentworkcomplete"
                Return Smartobjecttostringtodouble2(tsk.PercentWorkComplete)
            Case "number1"
                Return Smartobjecttostringtodouble2(tsk.Number1)
            Case "number2"
                Return Smartobjecttostringtodouble2(tsk.Number2)
            Case "number3"
                Return Smartobjecttostringtodouble2(tsk.Number3)
            Case "number4"
                Return Smartobjecttostringtodouble2(tsk.Number4)
            Case "number5"
                Return Smartobjecttostringtodouble2(tsk.Number5)
            Case "number6"
                Return Smartobjecttostringtodouble2(tsk.Number6)
            Case "number7"
                Return Smartobjecttostringtodouble2(tsk.Number7)
            Case "number8"
                Return Smartobjecttostringtodouble2(tsk.Number8)
            Case "number9"
                Return Smartobjecttostringtodouble2(tsk.Number9)
            Case "number10"
                Return Smartobjecttostringtodouble2(tsk.Number10)
            Case "number11"
                Return Smartobjecttostringtodouble2(tsk.Number11)
            Case "number12"
                Return Smartobjecttostringtodouble2(tsk.Number12)
            Case "number13"
                Return Smartobjecttostringtodouble2(tsk.Number13)
            Case "number14"
                Return Smartobjecttostringtodouble2(tsk.Number14)
            Case "number15"
                Return Smartobjecttostringtodouble2(tsk.Number15)
            Case "number16"
                Return Smartobjecttostringtodouble2(tsk.Number16)
            Case "number17"
                Return Smartobjecttostringtodouble2(tsk.Number17)
            Case "number18"
                Return Smartobjecttostringtodouble2(tsk.Number18)
            Case "number19"
                Return Smartobjecttostringtodouble2(tsk.Number19)
            Case "number20"
                Return Smartobjecttostringtodouble2(tsk.Number20)

            Case Else
                Return Smartobjecttostringtodouble2(tsk.PercentComplete)
        End Select

    End Function
    Sub Displayrefreshresultsx()

        Dim templen As Integer
        refreshstringxxx = Getregistrysetting("refreshreportstring", "Refresh Complete")

        templen = Len(refreshstringxxx)


        ' MaxLength is set to the loaded text length, so the report box holds no more than that
        ' text. The report defaults to "Refresh Complete" when the registry has no string.
        FormRefreshReport.RefreshReportRTB.MaxLength = templen
        FormRefreshReport.RefreshReportRTB.Text = refreshstringxxx
        FormRefreshReport.Show()
        FormRefreshReport.TopMost = True


    End Sub
    ''' <summary>
    ''' AutomationInt is the per-symbol flag that Getsymbolflag reads back.
    ''' </summary>
    Sub Setsymbolflag(ByVal taskno As Integer, ByVal symno As Integer, ByVal flagval As Integer)

        objmilestones.setsymbolproperty(taskno, symno, "AutomationInt", flagval)
    End Sub
    ''' <summary>
    ''' An empty AutomationInt value returns 0 without parsing, and a parsing exception also returns
    ''' 0.
    ''' </summary>
    Function Getsymbolflag(ByVal taskno As Integer, ByVal symno As Integer) As Integer
        Dim valtoreturn As String


        valtoreturn = objmilestones.getsymbolproperty(taskno, symno, "AutomationInt")
        If Len(valtoreturn) < 1 Then
            Getsymbolflag = 0
            Exit Function
        End If
        Try
            Getsymbolflag = SmartStringToInt(valtoreturn, 0)
        Catch ex As Exception
            Logerrormessage("E1", "Getsymbolflag")
            Getsymbolflag = 0
        End Try
    End Function

End Module
