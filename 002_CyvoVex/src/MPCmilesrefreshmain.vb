' Prepares and starts a refresh of a Milestones chart from project schedules. RefreshMain resets
' the module's counters and form controls, then loads the field lists and reads the chart and
' project file names from the registry. It then gets the chart object, zeroes symbol automation
' flags, saves and turns off anti-aliasing, and opens a Microsoft Project file if the interface
' type needs one. It also checks whether symbols carry nicknames and, in multi-file modes, loads
' the chart's refresh list. Depending on a registry setting, it either shows the options form or
' confirms and runs RefreshFromOneorMoreProjectSchedules directly. The public fields hold options
' and state that other parts of this partial module read and set.
Option Strict Off
Option Explicit On
Partial Module MPCmilesrefreshmain
    ''' <summary>
    ''' Filled from index 1 upward, one entry for each item added to the CBRefreshwith combo, so
    ''' entry n names the field shown as combo item n-1; index 0 is not filled.
    ''' </summary>
    Public ValidRefreshFields(1000) As String
    ''' <summary>
    ''' Number of filled ValidRefreshFields entries, which is also the highest filled index because
    ''' filling starts at 1.
    ''' </summary>
    Public nValidRefreshFields As Integer
    Public nTasksAppended As Integer
    '-- Add UID and Flag10 bookmarks to Milestones list of refresh columns
    Public AppendSymbologyRowNumberfield As String
    Public AppendFlag As String
    Public iAppendMergeMode As Integer
    Public IAppendAllTasks As Integer
    Public refreshmultifilenames(100) As String
    Public refreshmultinicknames(100) As String
    Dim refreshreportProjectID As String
    Dim thissymbolnickname As String
    ''' <summary>
    ''' Indexes 0 to 64; RefreshMain sets every entry back to False at the start of each run.
    ''' </summary>
    Dim symboltypes(65) As Boolean
    Dim refreshreportlastUniqueID As String
    Public currentuniqueid As String
    Public currentrefreshdatetype As String
    Public currentsymtxt1 As String
    Public currentsymtxt2 As String
    Public currentsymtxt3 As String
    Public currentsymnote As String
    Dim multiNsymbolsChanged As Integer
    Public iAresymbolstaggedwithNickname As Integer
    Public iScanofScheduleshowsnicknames As Integer
    Public iProjectServerList As Integer
    Public bDoesThisFileHaveNicknames As Boolean
    Public iReportProjectTasksNotMatched As Integer
    Dim bdynamicrollup As Boolean
    Public HighlightObsoleteMilestones As Integer
    Public iRefreshOnlyVisibleTasks As Integer
    Dim obsoletesymbolindex As Integer
    Public tempflagval As Integer
    Public refreshSymbolTexttype As Integer
    Public refreshsymbolnotetype As Integer
    Public bthisSymbolTextChanged As Boolean
    Public numberofSymbolTextChanges As Integer
    Public refreshstringxxx As String
    Public chartcreationversion As Integer
    Public MakeReport As Integer
    Dim tsk As Object
    Public refreshsplitinfo() As String
    Public constraintvar As String
    Public constraintdatedate As String
    Public ConstraintType As Integer
    Dim numberofrefreshfiles As Integer
    Public filenumber As Integer
    Public refreshoutputstring As String
    Public SetIndividualPercentComplete As Integer
    Public startSymbolTextfield As String
    Public startSymbolTextfield2 As String
    Public startSymbolTextfield3 As String
    Public refreshsymbolnotes As Integer
    Public iRefreshSymbolText As Integer
    Public RefreshSymbolTextStartField As String
    Public RefreshSymbolTextFinishField As String
    Public RefreshStartSymbolNoteField As String
    Public RefreshSymbolNoteFinishField As String
    Public finishSymbolTextfield As String
    Public finishSymbolTextfield2 As String
    Public finishSymbolTextfield3 As String
    Public dateschanged As Integer
    Public RefreshPC As Integer
    Public RefreshDependentSymbols As Integer
    Public refreshfilename As String
    Public RefreshAllColumns As Integer
    Public currentrefreshnickname As String
    Public ResetDates As Integer
    Public iReportExceptions As Integer
    Public AppendNewTasks As Integer
    ''' <summary>
    ''' Each failing setup step logs a short code (E0.1 to E3) through Logerrormessage. Failures
    ''' after the chart connection is needed end the run through CleanupAndEnd, while earlier ones
    ''' are logged and the run goes on.
    ''' </summary>
    Public Sub RefreshMain()
        FNname = "RefreshMain"
        Dim i As Integer
        Dim sOutputpath As String
        Dim svar As String
        Dim sgetreg As String
        Dim sgetreg_default As String
        Dim ex As Exception
        Dim synerror As String

        ' Counters are zeroed here so a second run in the same session does not count on from the
        ' last one.
        nTasksAppended = 0

        multiNsymbolsChanged = 0
        'set the refresh constraint options to their initial values
        FormRefreshscreen.CConstraintDateFieldDateField.Enabled = True
        FormRefreshscreen.CBConstraintField.Enabled = True
        FormRefreshscreen.ConstraintLabel1.Enabled = True
        FormRefreshscreen.Constraintlabel2.Enabled = True
        FormRefreshscreen.Constraintlabel3.Enabled = True
        FormRefreshscreen.CBConstraintType.Enabled = True
        FormRefreshscreen.CHKAppendTasks.Enabled = True
        busedgetobject = False

        dateschanged = 0
        numberofSymbolTextChanges = 0
        '-- 1.  Define the fields which can be used as constraints for masters
        Writeoutdebugautomationint("1")
        Try
            ' A failure in any of these three setup calls skips the rest of them, logs E0.1 and
            ' still continues the run.
            Setupnumberfields()
            Setupdatefields()
            GetCustomEnterpriseFieldsFromRegistry()
        Catch ex
            synerror = "E0.1"
            Logerrormessage(synerror, "RefreshMain")
        End Try
        'clear things out....just in case it is rerun from within the same milestones session
        For i = 0 To 64
            symboltypes(i) = False
        Next i
        Try
            ' The chart file name comes from the registry key RefreshmilestonesFileName, with an
            ' empty string as the default.
            svar = "RefreshmilestonesFileName"
            sgetreg_default = ""
            ' if things are being smartly done the registry string RefreshMilestonesFileName should be the same as global variable "milestonesfilename"
            MilestonesFileName = Getregistrysetting(svar, sgetreg_default)
            '-- convert variables associated with the MS Project files when in automated mode.....
            sgetreg_default = "RefreshMSProjectFileName"
            svar = ""
            MSProjectFileName = Getregistrysetting(sgetreg_default, svar)
            MakeReport = 1
        Catch ex
            synerror = "E0.2"
            Logerrormessage(synerror, "RefreshMain")
        End Try
        dateschanged = 0
        ' The chart file is opened only when no chart object is set yet, so a run started with a
        ' chart already connected reuses it.
        If MPCcyvovexmain.objmilestones Is Nothing Then
            Try
                MPCcyvovexmain.objmilestones = Getmilestonesobjectfile(MilestonesFileName)
            Catch ex
                synerror = "E0.3"
                Logerrormessage(synerror, "RefreshMain")
            End Try
        End If
        ' set up the variable objmilestonestemp....added in 3013 so that the refresh function can be completely contained within this routine.....
        MPCWizMain.objmilestonestemp = MPCcyvovexmain.objmilestones
        Try
            MPCcyvovexmain.objmilestones.SetStatusMessage("0 %")
            MPCcyvovexmain.objmilestones = MPCcyvovexmain.objmilestones
            ' Must come after objmilestones is set, because ClearAllAutomationIntegers reads lines
            ' and symbols from it.
            ClearAllAutomationIntegers()
        Catch ex
            synerror = "E0.4"
            Logerrormessage(synerror, "RefreshMain")
        End Try
        Try
            ' The chart's current anti-aliasing value is stored in the registry key
            ' iAntiAliasSetting before the chart's own setting is set to 0. SmartStringToInt gets
            ' 1 as its second argument for a value that cannot be read as a number.
            iAntiAliasSetting = SmartStringToInt(MPCcyvovexmain.objmilestones.getmiscproperty("UseAntiAliasing"), 1)
            svar = "iAntiAliasSetting"
            sgetreg = CStr(iAntiAliasSetting)
            Call Saveregistrysetting(svar, sgetreg)
            MPCcyvovexmain.objmilestones.setmiscproperty("UseAntiAliasing", 0)
        Catch ex
            sgetreg = "E0.5"
            Logerrormessage(sgetreg, "RefreshMain")
        End Try
        ' With no chart object still set, the chart file could not be opened and the run ends.
        If MPCcyvovexmain.objmilestones Is Nothing Then
            DoStandardMessageBox("Trouble getting connection to Milestones Professional")
            Call CleanupAndEnd()
        End If
        Try
            sOutputpath = MPCcyvovexmain.objmilestones.GetMyDocumentsFolder()
            ' The refresh output file sits in the folder the chart reports as My Documents; for a
            ' folder D:\Docs this gives D:\Docs\milesrefreshfile.txt.
            refreshfilename = sOutputpath & "\milesrefreshfile.txt"
        Catch ex
            sgetreg = "E1"
            Logerrormessage(sgetreg, "RefreshMain")
        End Try

        Writeoutdebugautomationint("2")
        ' The four project-server interface types skip GetScheduleTagAndOpenFile; every other
        ' type, "refreshmulti" included, goes through it.
        If ProjectInterfaceType <> "psrefreshmenu" And ProjectInterfaceType <> "refreshmultipserversellines" And ProjectInterfaceType <> "refreshmultipserver" And ProjectInterfaceType <> "psrefreshmenusellines" Then
            GetScheduleTagAndOpenFile()
        End If

        ' set up to run Microsoft Project via it is rf menu
        If ProjectInterfaceType = "psrefreshmenu" Or ProjectInterfaceType = "psrefreshmenusellines" Then
            Try
                objproject = MicrosoftProjectObject
            Catch ex
                synerror = "E2"
                Logerrormessage(synerror, "RefreshMain")
                DoStandardMessageBox("Trouble getting connection to Microsoft Project")
                Logthis2("Trouble getting connection to Microsoft Project")
                Call CleanupAndEnd()
            End Try
            Try
                MicrosoftProjectObject = CreateObject("MSProject.Application")
            Catch ex
                synerror = "E2.1"
                Logerrormessage(synerror, "RefreshMain")
                DoStandardMessageBox("Trouble getting connection to Microsoft Project")
                Logthis2("Trouble getting connection to Microsoft Project")
                Call CleanupAndEnd()
            End Try
            Try
                objproject = MicrosoftProjectObject
                objproject.application.appmaximize()
            Catch ex
                synerror = "E2.2"
                Logerrormessage(synerror, "RefreshMain")
                DoStandardMessageBox("Trouble getting connection to Microsoft Project")
                Logthis2("Trouble getting connection to Microsoft Project")
                Call CleanupAndEnd()
            End Try
            'open the standalone MS Project file for symbol extraction
            Try
                ' The FileOpen result is compared in lower case with "false" and "0", so an open
                ' the user does not complete ends the run.
                sOutputpath = objproject.fileopen
                If LCase(sOutputpath) = "false" Or LCase(sOutputpath) = "0" Then
                    Call CleanupAndEnd()
                End If
            Catch ex
                synerror = "E2.3"
                Logerrormessage(synerror, "RefreshMain")
                DoStandardMessageBox("Trouble getting connection to Microsoft Project")
                Logthis2("Trouble getting connection to Microsoft Project")
                Call CleanupAndEnd()
            End Try
            Try
                ' Pauses for waitlooplength before the active project is read, giving the opened
                ' file time to load.
                Call Waitloop(waitlooplength)
            Catch ex
                synerror = "E2.4"
                Logerrormessage(synerror, "RefreshMain")
                DoStandardMessageBox("Trouble getting connection to Microsoft Project")
                Logthis2("Trouble getting connection to Microsoft Project")
                Call CleanupAndEnd()
            End Try
            'set objproject to the standalone MSProject file workspace
            Try
                ' From here objproject refers to the open project, not the application, for all
                ' later code.
                objproject = objproject.activeproject
            Catch ex
                synerror = "E2.5"
                Logerrormessage(synerror, "RefreshMain")
                DoStandardMessageBox("Trouble getting connection to Microsoft Project")
                Logthis2("Trouble getting connection to Microsoft Project")
                Call CleanupAndEnd()
            End Try
            Try
                ' Enterprise field names are read again now that a project is open.
                GetCustomEnterpriseFieldsFromRegistry()
            Catch ex
                synerror = "E2.6"
                Logerrormessage(synerror, "RefreshMain")
                DoStandardMessageBox("Trouble getting connection to Microsoft Project")
                Logthis2("Trouble getting connection to Microsoft Project")
                Call CleanupAndEnd()
            End Try
        End If
        Try
            MPCcyvovexmain.objmilestones = MPCcyvovexmain.objmilestones
            FormRefreshscreen.CHKRefreshSymbolText.Enabled = True
            FormRefreshscreen.CHKRefreshPC.Enabled = True
            ' Symbol text and percent-complete refresh start switched on; only a "scatterchart"
            ' template turns both off and locks their checkboxes.
            iRefreshSymbolText = 1
            RefreshPC = 1
            If Trim(ptemplatename) = "scatterchart" Then
                FormRefreshscreen.CHKRefreshSymbolText.Enabled = False
                FormRefreshscreen.CHKRefreshPC.Enabled = False
                iRefreshSymbolText = 0
                RefreshPC = 0
            End If
        Catch ex
            synerror = "E3"
            Logerrormessage(synerror, "RefreshMain")
            DoStandardMessageBox("Trouble getting connection to Milestones Professional")
            Call CleanupAndEnd()
        End Try
        ' A result of 1 means the schedule scan found symbols tagged with nicknames.
        iScanofScheduleshowsnicknames = CheckScheduleForNicknames()
        ' following code will not work because the actual symbol tags are stored in the data file....must account for nickname variations here....?????
        If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then
            ' In multi-file modes the scan result is saved to the registry, and when nicknames are
            ' found the multi-file option is checked and cannot be unchecked.
            Saveregistrysetting("iAresymbolstaggedwithNickname", CStr(iScanofScheduleshowsnicknames))
            If iScanofScheduleshowsnicknames = 1 Then
                iAresymbolstaggedwithNickname = 1
                FormRefreshscreen.CHKMultifile.Enabled = False
                FormRefreshscreen.CHKMultifile.CheckState = CheckState.Checked
            End If
        Else
            ' Outside the multi-file modes there is no refresh list to map nicknames to files, so
            ' a schedule with nicknames ends the run.
            If iScanofScheduleshowsnicknames = 1 Then
                MsgBox("This Milestones schedule has symbols which are tagged with nicknames.  When nicknames are used, the schedule must have a refresh list identifying the file associated with each Project_File_Nickname.")
                Call CleanupAndEnd()
            End If
        End If
        'if "refreshmulti" is the interface tag then do the following.....
        If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then
            'set up the masterrefreshlist with the master refresh
            svar = MPCcyvovexmain.objmilestones.GetProjectRefreshList
            ' GetMasterRefreshList returns the number of files in the refresh list; a negative
            ' count marks a refresh string it cannot use and ends the run.
            numberofrefreshfiles = GetMasterRefreshList(svar)
            If numberofrefreshfiles < 0 Then
                Call Logthis2("there is a problem with the file's refresh string" + MSProjectFileName)
                Call Logseparator()
                Call DoStandardMessageBox("there is a problem with the file's refresh string" + MSProjectFileName)
                Call CleanupAndEnd()
            End If
            ' In multi-file modes the refresh list decides what is refreshed, so the single-file
            ' constraint and append controls are disabled.
            FormRefreshscreen.CConstraintDateFieldDateField.Enabled = False
            FormRefreshscreen.CBConstraintField.Enabled = False
            FormRefreshscreen.ConstraintLabel1.Enabled = False
            FormRefreshscreen.Constraintlabel2.Enabled = False
            FormRefreshscreen.Constraintlabel3.Enabled = False
            FormRefreshscreen.CBConstraintType.Enabled = False
            FormRefreshscreen.CHKAppendTasks.Enabled = False
            FormRefreshscreen.Text = "Refresh Options  (Refreshing using Milestones refresh file List)"
        End If

        MPCcyvovexmain.objmilestones.SetMiscProperty("PromptForFilenameAfterFirstSave", 0)
        sgetreg_default = "usecurrentsettings"
        svar = "no"
        ' Only the exact value "yes" in the usecurrentsettings registry key skips the options
        ' form; a missing key falls back to "no", and "Yes" with a capital still shows the form.
        sgetreg = Getregistrysetting(sgetreg_default, svar)
        If sgetreg <> "yes" Then
            ' The form is shown without waiting, so RefreshMain returns at once and the refresh
            ' continues from the form's own actions.
            FormRefreshscreen.Show()
            FormRefreshscreen.TopMost = True
        Else
            ' Only Yes refreshes; No or Cancel ends the run and leaves the chart as it was.
            If MsgBox("Refresh Using", vbYesNoCancel, "Refresh Using this file?") <> vbYes Then Call CleanupAndEnd()

            ' With current settings in use, the refresh runs at once, and afterwards the chart's
            ' HighlightMarkedSymbols property is set to 1 or 0 to match highlightchangeddates.
            Call RefreshFromOneorMoreProjectSchedules()
            If highlightchangeddates = 1 Then
                MPCcyvovexmain.objmilestones.setmiscproperty("HighlightMarkedSymbols", 1)
            Else
                MPCcyvovexmain.objmilestones.setmiscproperty("HighlightMarkedSymbols", 0)
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Builds the refresh-key choices in CBRefreshwith and ValidRefreshFields together: UniqueID,
    ''' GUID, WBS, Text 1-30 and Number 1-20 make 53 built-in entries. Enterprise fields follow only
    ''' while enterprisefieldsonlist is still False.
    ''' </summary>
    Public Sub AddenterprisefieldstolistRefresh()
        ' Both the count and the combo are reset, so each call rebuilds the list from the start
        ' instead of adding to it.
        nValidRefreshFields = 0
        Dim ex As Exception
        Dim synerror As String
        Dim i As Integer
        Try
            GetCustomEnterpriseFieldsFromRegistry()
            '-- fill the milestones refresh field with default refresh data_abbreviated field name (uniqueID)
            FormRefreshscreen.CBRefreshwith.Items.Clear()
            FormRefreshscreen.CBRefreshwith.Items.Add("UniqueID")
            nValidRefreshFields += 1
            ValidRefreshFields(nValidRefreshFields) = "UniqueID"
            FormRefreshscreen.CBRefreshwith.Items.Add("GUID")
            nValidRefreshFields += 1
            ValidRefreshFields(nValidRefreshFields) = "GUID"
            FormRefreshscreen.CBRefreshwith.Items.Add("WBS")
            nValidRefreshFields += 1
            ValidRefreshFields(nValidRefreshFields) = "WBS"
            For i = 1 To 30
                FormRefreshscreen.CBRefreshwith.Items.Add("Text " & i)
                nValidRefreshFields += 1
                ValidRefreshFields(nValidRefreshFields) = "Text " & i
            Next i
            For i = 1 To 20
                FormRefreshscreen.CBRefreshwith.Items.Add("Number " & i)
                nValidRefreshFields += 1
                ValidRefreshFields(nValidRefreshFields) = "Number " & i
            Next i
            ' Once a call has added enterprise fields, it sets this flag to True, and any later
            ' call rebuilds only the 53 built-in entries.
            If enterprisefieldsonlist = True Then
                Exit Sub
            End If
            ' incorporate any enterprise fields (custom field names defined in oganizational designer by user....
            ' this total set of fields may be different on each user's machine
            If objproject IsNot Nothing Then
                If ProjectInterfaceType <> "refreshmulti" And ProjectInterfaceType <> "refreshmultipserver" Then
                    If objproject.type < 2 Then
                        '-- ensure compatible file format for ff versions 2 or later
                        Exit Sub
                    End If
                End If
            End If
            If enterprisefieldcount > 0 Then
                For i = 0 To enterprisefieldcount - 1
                    FormRefreshscreen.CBRefreshwith.Items.Add(enterprisefields(i))
                    nValidRefreshFields += 1
                    ' Storage stops once the count passes 998; after the 53 built-in entries that
                    ' leaves room for 945 enterprise fields at indexes 54 to 998. The combo item
                    ' is added before this check.
                    If nValidRefreshFields > 998 Then Exit For
                    ValidRefreshFields(nValidRefreshFields) = enterprisefields(i)
                Next i
            End If
            enterprisefieldsonlist = True
            Exit Sub
        Catch ex
            ' Any failure while filling the list is logged as E1, and the list keeps whatever
            ' entries were added before the failure.
            synerror = "E1"
            Logerrormessage(synerror, "AddenterprisefieldstolistRefresh")
        End Try
    End Sub

    ''' <summary>
    ''' Sets automationint to 0 on every symbol of every line. MPCcyvovexmain.objmilestones must already
    ''' be set; RefreshMain assigns it before calling this.
    ''' </summary>
    Public Sub ClearAllAutomationIntegers()
        Dim numlines As Integer
        Dim numsymbols As Integer
        numlines = MPCcyvovexmain.objmilestones.getnumberoflines()
        Dim k As Integer
        Dim m As Integer
        ' Lines and symbols are numbered from 1; a chart with no lines skips the loop, and lines
        ' with no symbols are passed over.
        For k = 1 To numlines
            If numlines > 0 Then
                numsymbols = MPCcyvovexmain.objmilestones.GetNumberOfSymbolsInLine(k)
                If numsymbols > 0 Then
                    For m = 1 To numsymbols
                        MPCcyvovexmain.objmilestones.setsymbolproperty(k, m, "automationint", 0)
                    Next m
                End If
            End If
        Next k
    End Sub

End Module
