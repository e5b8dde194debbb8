' Builds a Milestones Professional schedule from an open Microsoft Project file or from an XML
' export, in one long pass. It reads registry settings, prepares the open schedule through the
' automation object held in objmilestones, and picks a chart style. It then fills the task lines
' and ends by saving schedule tags and either copying the result to PowerPoint or closing with a
' message. Control depends on shared module state: ptemplatename, Whichmain, bIsFileXML, the
' project dates and many flags. A wizard choice goes to MakeWizardChart; every other choice
' dispatches on the trimmed template name. Each case sets flags before its output routine and
' adjusts columns, symbols and links after it.
Imports System.Math

Imports System.IO

Partial Module MPCcyvovexmain

    Sub MakeMPchart()
        FNname = "MakeMPchart"
        Logthis("1", "MakeMPchart")

        Dim tbmonthtouse As Double
        Dim i As Integer
        Dim s As String
        Dim numbervalues, tasknumber As Integer
        Dim baseliner As String
        Dim objMilestonestemp As Object
        Dim yu1 As Integer
        Dim xr As Integer
        Dim msppvalue As String
        ' All wizard forms are hidden before the import starts.
        Hideallforms()
        Makenicknamestringfortag()

        ' These reset the counters of any earlier run. NTotalTasksImported starts at zero so that
        ' the closing log line reports a count only when the output routines raised it above zero.
        bAppendingTasksDuringRefresh = False
        NTotalTasksImported = 0

        ' The routine works through this local alias of the shared schedule object, and the alias
        ' is set to Nothing only on the last line. bNeedToSortSymbols is raised here, and the
        ' template path later calls sortsymbols once the lines exist.
        objMilestonestemp = objmilestones
        bNeedToSortSymbols = True

        ' When the source is a live Project file, its window is minimized so the schedule window
        ' can take the foreground. Custom construct settings are read in the same guarded block. A
        ' failure of either is only logged, and the import continues.
        Try
            If Not bIsFileXML Then
                MicrosoftProjectObject.appminimize()
            End If
            Getcustomconstructsettings()
        Catch exx3 As Exception
            Logerrormessage("E1", "MakeMPchart")
        End Try
        FNname = "MakeMPChart"
        ' These registry values have defaults: "none" for the two symbol note fields, "wizard" for
        ' the main choice, and "uniqueid" for the refresh key. Whichmain is lower-cased here, so
        ' every later comparison uses lower-case literals.
        StartSymbolNoteField = getregistrysetting("StartSymbolNoteField", "none")
        FinishSymbolNoteField = getregistrysetting("FinishSymbolNoteField", "none")
        Whichmain = LCase(getregistrysetting("whichmain", "wizard"))
        projectrefreshvariable = FixedUpText(getregistrysetting("projectrefreshvariable", "uniqueid"))
        ' The refresh key field is normalised by FixedUpText and then handed to Setcommonuniqueid
        ' before any task is written.
        Setcommonuniqueid(projectrefreshvariable)

        ' DateDiff in days is negative when the start date lies after the finish date. For
        ' example, a start ten days after the finish gives i = -10, and the two dates are then
        ' swapped through dtRTemp so that ProjectStartDate is the earlier one.
        i = SmarterC1INT(DateDiff("d", ProjectStartDate, ProjectFinishDate))
        Dim dtRTemp As Date
        If i < 0 Then
            dtRTemp = ProjectStartDate
            ProjectStartDate = ProjectFinishDate

            i = SmarterC1INT(DateDiff("d", ProjectStartDate, ProjectFinishDate))
            ProjectFinishDate = dtRTemp
        End If

        ' Both the page range and the overall range start out as the whole project span. Later
        ' steps such as SetTheStartAndEndDatesAfterMakingSchedule work from these values.
        pageearliestday = ProjectStartDate
        pagelatestday = ProjectFinishDate
        earliestday = ProjectStartDate
        latestday = ProjectFinishDate
        ' Only a live Project source has an active project to fetch. If reading it throws, the
        ' user is told that Project may have been closed, and the run goes to Cleanupandend.
        Try
            If Not bIsFileXML Then
                objproject = (MicrosoftProjectObject.application.activeproject)
            End If
            bsetupthecolumns = True
        Catch exL As Exception
            DoStandardMessageBox("There has been an error in the wizard.  The likely cause is that Microsoft Project was closed while the wizard was running.")
            Cleanupandend()
        End Try

        ' The escape key state and the schedule's current date are reset before any output. If the
        ' schedule or Milestones itself has been closed, these calls fail, the message explains
        ' the likely cause, and cleanup runs.
        Try
            objMilestonestemp.resetescapekey()
            objMilestonestemp.setcurrentdate("reset")

        Catch ex As Exception
            DoStandardMessageBox("There has been an error in the wizard.  An error can be generated if Milestones Professional is closed while the wizard is running.  It can also be generated if a schedule in Milestones Professional is closed while the wizard is running")

            Cleanupandend()
        End Try
        ' Logarithmic view is switched off for the import when it was on. The saved value in
        ' iLogView is used after label 35003 to switch it back on. That label is reached only on
        ' the template path.
        iLogView = objMilestonestemp.GetLogarithmicView()
        If iLogView = 1 Then
            objMilestonestemp.setlogarithmicview(0)
        End If
        ' These are defaults for every template: baseline shown, links allowed and date headings
        ' on. Individual cases below override them, for example iShowBaseline = 0 in currentplan
        ' or setdateheadings = 0 in percentcompletebargraph.
        iShowBaseline = 1
        DontDoLinks = 0
        MPCWizMain.setdateheadings = 1
        GetCustomTaskLinksShown()


        objMilestonestemp.maximizewindow()
        ' For XML the file is read here, before the log entry, because the template branches below
        ' need its data. For Project files the log entry names the source file instead.
        If bIsFileXML Then
            Xmlreadfile()
            objMilestonestemp.AddLogEntry("Importing from XML using template: " & ptemplatename)
        Else
            objMilestonestemp.AddLogEntry("Importing from Project file: " & MSProjectFileName & " using template: " & ptemplatename)
        End If

        ' The two display defaults are applied only when no custom construct template is in use,
        ' so that a template's own settings are left as they are.
        If Not BUsingCustomConstructTemplate Then
            objMilestonestemp.setmiscproperty("HighlightSymbolsWithNotes", 0)

            objMilestonestemp.setmiscproperty("HideTimeInSmartCols", 1)
        End If
        ' Outline levels outside 1..20 fall back to 20. For example, 0 or 25 both become 20, so
        ' roll-ups show every level down to 20.
        If useroutlinelevel < 1 Or useroutlinelevel > 20 Then
            useroutlinelevel = 20
        End If
        ' A value of -1 marks that no stoplight column is assigned. Only some cases, such as
        ' projectstatusreport1 and topleveltasks, set real column numbers.
        ScheduleStopLightColumn = -1
        CostStoplightcolumn = -1

        bnotesok = True
        Try
            ' The column font size is read from the schedule. If the call throws, 12 is used.
            columnfontsize = SmartStringToInt(objMilestonestemp.getfontsize(1), 10)
        Catch exx As Exception
            Logerrormessage("E2", "MakeMPchart")
            columnfontsize = 12
        End Try

        ' Built-in and wizard imports size the page, shading, fonts and symbols themselves. Custom
        ' templates instead keep their layout: the legend height and lines per page are read back
        ' from the open schedule, and date headings are turned off.
        If Whichmain <> "customtemplate" And Not BUsingCustomConstructTemplate Then
            Setminpagewidth()

            ' When outlineshading is 2, outline levels 0, 1 and 2 each get the same gridline and
            ' shade arguments.
            If outlineshading = 2 Then

                objMilestonestemp.setschedulegridlinesandshades((0), (-1), 0, (-1), 0, 0, 0)
                objMilestonestemp.setschedulegridlinesandshades((1), (-1), 0, (-1), 0, 0, 0)
                objMilestonestemp.setschedulegridlinesandshades((2), (-1), 0, (-1), 0, 0, 0)

            End If

            Setfontandsymbolsizes()
        Else
            LegendHeight = Smartstringtodouble(objMilestonestemp.getlegendproperty(1, "height"))

            MPCWizMain.setdateheadings = 0
            If Not BUsingCustomConstructTemplate Then
                ptemplatename = CustomTemplateType


            End If
            Try
                ' If the lines-per-page value cannot be read, 15 is used. The result is written to
                ' the registry so that later runs see the same value.
                LinesPerPage = SmartStringToInt(objMilestonestemp.getlinesperpage, 10)
            Catch ex As Exception
                LinesPerPage = 15
            End Try
            Saveregistrysetting("linesperpage", CStr(LinesPerPage))
        End If
        ' use20columns makes twenty columns available. The indent loop near the end scans columns
        ' 1 to 20 in line with this.
        objMilestonestemp.setmiscproperty("splitduration", 1)


        objMilestonestemp.use20columns()

        ' Refresh support is on by default. Cases whose output cannot be refreshed from the
        ' source, such as costvariance2, tasksbyresource or variancestoplights, turn it off. The
        ' last used file is recorded only for a Project source.
        bRefreshable = True
        If Not bIsFileXML Then
            objMilestonestemp.SetLastUsedMPPFile(MSProjectFileName)
        End If


        Try
            ' Existing task lines are cleared for every template except the two
            ' codedsymbolsandbars styles. Those two build on lines that are already in the
            ' schedule. Errors here and in SetStandardOptions are logged and skipped.
            If ptemplatename <> "codedsymbolsandbars" And ptemplatename <> "codedsymbolsandbars2" Then
                objMilestonestemp.DeleteAllTaskLines()
            End If
            SetStandardOptions()
        Catch exD As Exception

            Logerrormessage("E3", "MakeMPchart")
        End Try

        ' The status date is taken in order of preference: the project's status date if it is a
        ' valid date, then the project's current date, then the schedule's current date. Any
        ' exception also falls back to the schedule's current date. For XML sources this block
        ' leaves projectstatusdate unchanged.
        Try
            If Not bIsFileXML Then

                If MDateChk(objproject.StatusDate) Then
                    projectstatusdate = CStr(objproject.StatusDate)
                Else
                    If MDateChk(objproject.CurrentDate) Then
                        projectstatusdate = CStr(objproject.CurrentDate)
                    Else
                        projectstatusdate = CStr(objMilestonestemp.getcurrentdate)
                    End If
                End If
            End If ' bIsFileXML
        Catch ex2 As Exception
            Logerrormessage("E4", "MakeMPchart")

            projectstatusdate = objMilestonestemp.getcurrentdate()
        End Try

        ' Two older template names are mapped to finishvariance2 before dispatch, so they use that
        ' case's output.
        If ptemplatename = "aheadbehindschedule" Then ptemplatename = "finishvariance2"
        If ptemplatename = "baseline+scheduledfinish" Then ptemplatename = "finishvariance2"

        ' An XML import always takes the built-in path. The wizard path reads objproject.fullname,
        ' and objproject is only set for a Project source.
        If bIsFileXML Then
            Whichmain = "builtin"
        End If
        ' The wizard path replaces the template name with the wizard's symbology choice and hands
        ' all output to MakeWizardChart. None of the steps after the Select Case below run for it.
        If Whichmain = "wizard" Then
            ptemplatename = WizardSymbologyType
            Logthis2("Creating Milestones schedule from File: " & objproject.fullname & " Project version: " & Str(msprojectversion))

            s = GetFullUpperCaseText(WizardSymbologyType, WizardSymbologyType)
            Logthis2("Main choice: " & Whichmain & " Import Choice: " & WizardSymbologyType)

            MakeWizardChart()
        Else

            ' Any name containing "multiplebaselin" becomes exactly "multiplebaselines". For
            ' example, "multiplebaselines2" matches the single case below.
            If InStr(ptemplatename, "multiplebaselin") > 0 Then ptemplatename = "multiplebaselines"
            ' Only built-in runs store the template and major type as the last used choice, so the
            ' next run can offer them again.
            If Whichmain = "builtin" Then
                Saveregistrysetting("lasttemplateused", ptemplatename)
                Saveregistrysetting("lastmajortypestring", majortypestring)
            End If
            If bIsFileXML Then

            Else
                ' When no task collection has been supplied yet, the tasks in the Project
                ' application's active selection are used.
                If tasks Is Nothing Then tasks = objProject.Application.ActiveSelection.Tasks()
                Logthis2("Creating Milestones schedule from File: " & objproject.fullname & " Project version: " & Str(msprojectversion))

                s = GetFullUpperCaseText(ptemplatename, ptemplatename)
                Logthis2("Main choice: " & Whichmain & " Import Choice: " & s)
            End If

            ' Trim guards against stray spaces in stored names. Matching is still case-sensitive,
            ' so a name stored in mixed case falls to Case Else.
            Select Case Trim(ptemplatename)

                Case "baselineplusactualswithstatus"
                    StandardOpts2()
                    iShowBaseline = 1

                    ' For XML the current date is reset, because there is no live project date to
                    ' copy. Otherwise the project's current date is passed in short format. A
                    ' failure is only logged.
                    Try
                        If bIsFileXML Then

                            objMilestonestemp.setcurrentdate("reset")
                        Else
                            objMilestonestemp.SetCurrentDate(FormatTheDateStringShort(ProjectCurrentDate))
                        End If

                    Catch ex As Exception
                        Logerrormessage("E5", "MakeMPchart")
                    End Try

                    PutOutTasks()

                Case "basicgantt"
                    StandardOpts2()
                    PutOutTasks()

                Case "multiplebaselines"

                    StandardOpts2()
                    Saveregistrysetting("ptemplatename", "multiplebaselines")
                    Putoutmultiplebaselines()

                Case "basicgantt2"

                    StandardOpts2()
                    isBaselineOn = 0

                    ' With fill-to-status ignored on summary bars turned off and summary display
                    ' set to 2, PutOutTasks draws summary bars accordingly. The column formatting
                    ' after it applies to lines that already exist.
                    objMilestonestemp.setmiscproperty("summaryBarIgnoreFillToStatus", 0)
                    objMilestonestemp.SetSummaryBarDisplay(2)
                    PutOutTasks()

                    objMilestonestemp.setcolumnproperty(1, "indent", 0.15)
                    objMilestonestemp.setcolumnproperty(11, "textalign", 1)
                    objMilestonestemp.setcolumnproperty(11, "fontstyle", 2)
                    objMilestonestemp.setcolumnproperty(11, "fontsize", 9)
                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.setcolumnproperty(2, "SmartColumn", "none")

                        If useroutlinelevel > 0 Or useroutlinelevel < 20 Then
                            objMilestonestemp.RollUpTaskLines(useroutlinelevel)
                        End If
                    End If

                Case "budgetvsactual", "workremainingvsmoneyremaining", "workremaining"

                    StandardOpts2()
                    ' workremaining is renamed to workremainingvsmoneyremaining before output, so
                    ' the output routine and the later checks see the longer name.
                    If ptemplatename = "workremaining" Then
                        ptemplatename = "workremainingvsmoneyremaining"
                    End If
                    PutOutTasks()
                    If useroutlinelevel > 0 Or useroutlinelevel < 20 Then
                        objMilestonestemp.RollUpTaskLines(useroutlinelevel)

                    End If


                Case "codedfinishdates"

                    setpercentcompleteforindividualbars = 1
                    icriticaltasksRed = 0

                    ' The stored iShowBaseline, read with a default of "1", decides the
                    ' Hidebaseline property: 1 shows the baseline and any other value hides it.
                    ' Columns are not set up for coded output.
                    iShowBaseline = Getregistrysettinginteger("iShowBaseline", "1")
                    If iShowBaseline = 1 Then
                        MPCWizMain.objmilestonestemp.setmiscproperty("Hidebaseline", 0)

                    Else
                        MPCWizMain.objmilestonestemp.setmiscproperty("Hidebaseline", 1)

                    End If
                    bsetupthecolumns = False

                    StandardOpts2()
                    ' The dynamic code names are read into Codenamesx, and GetTitles runs before
                    ' PutOutTasksCoded.
                    Codenamesx = getregistrysetting("dynamiccodenames", "")
                    GetTitles()
                    PutOutTasksCoded()

                Case "codedoutlined"
                    StandardOpts2()
                    icriticaltasksRed = 0
                    PutOutTasksCodedOutlined()

                Case "codedsymbolswithslips"
                    ' bsetupthecolumns is cleared both before and after the coded output, so later
                    ' steps also see it as False.
                    bsetupthecolumns = False
                    StandardOpts2()
                    icriticaltasksRed = 0
                    PutOutTasksCoded()
                    bsetupthecolumns = False

                    objMilestonestemp.setmiscproperty("summaryBarIgnoreFillToStatus", 0)
                    objMilestonestemp.SetHideBaselineSummaryBar("off")

                Case "codedpresentationtimeline", "birdsonthewire"
                    setpercentcompleteforindividualbars = 1

                    bsetupthecolumns = False
                    StandardOpts2()
                    icriticaltasksRed = 0
                    GetTitles()
                    PutOutTasksCoded()

                ' This case calls only the coded output routine. StandardOpts2 and the earlier
                ' line deletion are both skipped for it.
                Case "codedsymbolsandbars"
                    PutOutTasksCodedSymbolsandbars()

                Case "codedsymbolsandbars2"
                    setpercentcompleteforindividualbars = 1

                    bsetupthecolumns = False
                    StandardOpts2()
                    MPCWizMain.setdateheadings = 0
                    PutOutTasksCoded()

                Case "codedganttchart", "codedganttbars"
                    icriticaltasksRed = 0
                    bsetupthecolumns = False
                    StandardOpts2()
                    PutOutTasksCoded()
                    bsetupthecolumns = False

                Case "codedsymbols", "codedsummary"
                    StandardOpts2()
                    bsetupthecolumns = False

                    ' Any error while setting the current date is ignored, and the coded symbols
                    ' are still written.
                    Try
                        objMilestonestemp.SetCurrentDate(FormatTheDateStringShort(ProjectCurrentDate))
                    Catch ex As Exception

                    End Try

                    objMilestonestemp.setmiscproperty("summaryBarIgnoreFillToStatus", 0)
                    objMilestonestemp.SetHideBaselineSummaryBar("off")
                    PutOutTasksCodedSymbols()

                Case "combination"

                    StandardOpts2()
                    If Whichmain = "customtemplate" Then

                        ' For custom templates, toolbox symbol 2 is set to type 41 with black fill
                        ' and outline before FormatTheSchedule. After that it is given blue fill,
                        ' and the outline level is forced to 1 so the combination summary shows
                        ' only top-level tasks.
                        objMilestonestemp.settoolboxsymbolproperty(2, "Type", 41)

                        objMilestonestemp.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 0))
                        objMilestonestemp.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
                        objMilestonestemp.setglobalsymbolsize(0.65)
                        FormatTheSchedule()
                        objMilestonestemp.settoolboxsymbolproperty(2, "Type", 41)
                        objMilestonestemp.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
                        objMilestonestemp.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 255))
                        useroutlinelevel = 1

                    End If
                    TasksComboSummary()
                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 255))
                    End If

                Case "compactgantt"

                    StandardOpts2()
                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.setlinesperpage(33)
                    End If
                    PutOutTasks()

                Case "compactsequentialtasks"


                    StandardOpts2()

                    ' The connector fill colour is set both before and after the compact
                    ' sequential output, so the output routine's own settings do not remain in the
                    ' final schedule.
                    objMilestonestemp.settoolboxHorizontalConnectorProperty(1, "fillcolor", RGB(255, 255, 213))
                    PutOutTasksCompactSequential()
                    objMilestonestemp.settoolboxHorizontalConnectorProperty(1, "fillcolor", RGB(255, 255, 213))
                    objMilestonestemp.setmiscproperty("ShowStatusDateLine", 0)

                Case "condensedearnedvalue"

                    StandardOpts2()

                    ' Column tags are assigned before PutOutTasks so the routine fills actual
                    ' cost, baseline cost and name into columns 3, 4 and 5. The earned-value smart
                    ' column calculations are attached afterwards to the populated columns.
                    objMilestonestemp.setcolumnproperty(1, "columntag", "leave")
                    objMilestonestemp.setcolumnproperty(2, "columntag", "leave")
                    objMilestonestemp.setcolumnproperty(3, "columntag", "actualcost")
                    objMilestonestemp.setcolumnproperty(4, "columntag", "baselinecost")
                    objMilestonestemp.setcolumnproperty(5, "columntag", "name")

                    objMilestonestemp.setcolumnproperty(11, "columntag", "leave")
                    objMilestonestemp.setcolumnproperty(12, "columntag", "leave")
                    objMilestonestemp.setcolumnproperty(13, "columntag", "leave")
                    objMilestonestemp.setcolumnproperty(14, "columntag", "leave")

                    objMilestonestemp.setcolumnproperty(15, "columntag", "values")


                    PutOutTasks()
                    objMilestonestemp.setcolumnproperty(1, "SmartColumn", "EV-EV")
                    objMilestonestemp.setcolumnproperty(2, "SmartColumn", "EV-PV")
                    objMilestonestemp.setcolumnproperty(3, "SmartColumn", "EV-AC")

                    objMilestonestemp.setcolumnproperty(4, "SmartColumn", "EV-BAC")
                    objMilestonestemp.setcolumnproperty(11, "SmartColumn", "EV-SV")
                    objMilestonestemp.setcolumnproperty(12, "SmartColumn", "EV-CV")
                    objMilestonestemp.setcolumnproperty(13, "SmartColumn", "EV-SPI")
                    objMilestonestemp.setcolumnproperty(14, "SmartColumn", "EV-CPI")

                    objMilestonestemp.setcolumnproperty(15, "SmartColumn", "values")

                Case "condensedfinishdates"

                    setpercentcompleteforindividualbars = 1
                    StandardOpts2()
                    If Whichmain <> "customtemplate" Then
                        icriticaltasksRed = 1
                    End If
                    CondensedFinishDates()

                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 255))
                    End If

                Case "costvariance2"

                    ' Settbtrans runs before StandardOpts2 for custom templates, and the output is
                    ' marked as not refreshable.
                    If Whichmain = "customtemplate" Then Settbtrans()

                    StandardOpts2()
                    bRefreshable = False
                    PutOutTasks()

                Case "costandschedulestoplight"

                    If Whichmain = "customtemplate" Then Settbtrans()
                    StandardOpts2()
                    bRefreshable = False
                    PutOutTasks()
                    If Whichmain <> "customtemplate" Then
                        objMilestonestemp.setglobalsymbolsize(1.15)

                        objMilestonestemp.setcolumnproperty(1, "Indent", 0.15)
                    End If


                Case "costaccountplan"
                    StandardOpts2()
                    ' The earned-value value sets are set up and aligned before PV and EV are
                    ' added. The global value set step runs only after the tasks exist.
                    SetupTHEevvaluesets()
                    Setvaluesetalignments()

                    AddValueSet("PV")
                    AddValueSet("EV")
                    If Whichmain = "customtemplate" Then

                        isDateSensitive = 0
                        iShowBaseline = 1

                    End If

                    PutOutTasks()
                    Setglobalvaluesets()



                Case "costsummarywithgraph"

                    StandardOpts2()
                    PutOutAllTasksStandardOptions()

                Case "costvariance"

                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.setcolumnproperty(13, "Smartcolumn", "Calculation")
                    End If

                    StandardOpts2()
                    If Whichmain = "customtemplate" Then
                        ganttshowdependencies = 0
                    End If
                    PutOutTasks()
                    If Whichmain = "customtemplate" Then

                        objMilestonestemp.settoolboxsymbolproperty(1, "Special", "Baseline")

                        objMilestonestemp.SetSummaryBarDisplay(0)

                        objMilestonestemp.setcolumnproperty(3, "Indent", 0.15)
                        objMilestonestemp.setcolumnproperty(2, "TextAlign", 0)
                    End If


                Case "costvariance1"
                    StandardOpts2()
                    bRefreshable = False

                    ' For a Project source the AC and baseline cost value sets are built here. For
                    ' XML, value sets 1 and 2 are instead set to type 3, and the global value set
                    ' step is skipped.
                    If bIsFileXML = False Then
                        SetupTHEevvaluesets()
                        Setvaluesetalignments()
                        AddValueSet("AC")
                        AddValueSet("Baseline Cost")
                    End If
                    If bIsFileXML = True Then
                        objMilestonestemp.setvaluesetproperty(1, "type", "3")
                        objMilestonestemp.setvaluesetproperty(2, "type", "3")

                    End If

                    PutOutTasks()
                    If bIsFileXML = False Then
                        Setglobalvaluesets()
                    End If
                    ' Outside custom templates, calculation column 2 shows both a number and an
                    ' indicator with no decimals, and the first column is indented.
                    If Whichmain <> "customtemplate" Then

                        objMilestonestemp.setcalculationcolumnproperties(2, "DisplayNumberAlso", 1)
                        objMilestonestemp.setcalculationcolumnproperties(2, "IndicatorAlign", 1)
                        objMilestonestemp.setcalculationcolumnproperties(2, "SymbolSize", 1.0)
                        objMilestonestemp.setcolumnproperty(2, "NumberDecimals", 0)

                        objMilestonestemp.setcolumnproperty(1, "Indent", 0.15)
                    End If


                Case "cpispievfields", "cpispievfields(timephased)", "evcpispievfields"

                    StandardOpts2()
                    SetupTHEevvaluesets()
                    AddValueSet("PV")
                    AddValueSet("EV")
                    AddValueSet("AC")
                    AddValueSet("Baseline Cost")
                    AddValueSet("Cost")
                    ' SPI and CPI are added with a second argument of 2, unlike the other value
                    ' sets, which are added with the name alone.
                    AddValueSet("SPI", 2)
                    AddValueSet("CPI", 2)
                    Setvaluesetalignments()

                    PutOutTasks()

                    Setglobalvaluesets()


                Case "criticaltasks"

                    StandardOpts2()
                    If Whichmain = "customtemplate" Then iShowBaseline = 1

                    PutOutTasks()

                Case "currentvsexpectedcosts", "currentvsexpectedcosts(timephased)"

                    StandardOpts2()
                    SetupTHEevvaluesets()
                    Setvaluesetalignments()
                    AddValueSet("AC")
                    AddValueSet("Baseline Cost")
                    If Whichmain = "customtemplate" Then
                        bRefreshable = False
                        iShowBaseline = 1

                        ' The symbol size for calculation column 12 shrinks as the number of lines
                        ' per page grows. For example, 18 lines give 0.9, 22 give 0.7 and 28 give
                        ' 0.6. At 31 lines or more the value is 0.5, the test below fails, and the
                        ' size is left unchanged.
                        tbmonthtouse = 0.9
                        If LinesPerPage > 20 Then tbmonthtouse = 0.7
                        If LinesPerPage > 25 Then tbmonthtouse = 0.6
                        If LinesPerPage > 30 Then tbmonthtouse = 0.5
                        If tbmonthtouse > 0.5 Then


                            objMilestonestemp.setcalculationcolumnproperties(12, "SymbolSize", tbmonthtouse)

                        End If
                        objMilestonestemp.setcolumnproperty(12, "Smartcolumn", "Values")
                    End If

                    PutOutTasks()
                    ' Column 12 is set to Values again after output for custom templates,
                    ' repeating the setting made before PutOutTasks.
                    If Whichmain = "customtemplate" Then objMilestonestemp.setcolumnproperty(12, "Smartcolumn", "Values")

                    Setglobalvaluesets()


                Case "currentplan"

                    iShowBaseline = 0
                    PutOutTasks()

                Case "currentplanplusbaseline"

                    iShowBaseline = 1
                    PutOutTasks()

                Case "datecomparison", "datecomparison1"

                    StandardOpts2()

                    If Whichmain <> "customtemplate" Then
                        icriticaltasksRed = 1
                    End If

                    ' Custom templates get a fixed legend height of 1.0 before DateComparison
                    ' builds the lines.
                    If Whichmain = "customtemplate" Then objMilestonestemp.setlegendheight(1.0)

                    DateComparison()

                Case "detailedgantt", "projectstatusreport"
                    StandardOpts2()
                    PutOutTasks()

                    If Whichmain = "customtemplate" Then
                        If useroutlinelevel > 0 Or useroutlinelevel < 20 Then
                            objMilestonestemp.RollUpTaskLines(useroutlinelevel)

                        End If
                    End If

                Case "dynamicrollup"
                    StandardOpts2()

                    Codenamesx = getregistrysetting("dynamiccodenames", "")
                    GetTitles()
                    PutOutTasksCoded()

                Case "dashboardchart6", "dashboardchart7", "dashboardchart8", "dashboardchart9", "projectdashboard0"

                    StandardOpts2()
                    SetupTHEevvaluesets()
                    Setvaluesetalignments()
                    AddValueSet("PV")
                    AddValueSet("EV")
                    AddValueSet("AC")
                    AddValueSet("Baseline Cost")

                    If Whichmain = "customtemplate" Then
                        SetToolBoxTrans()
                        objMilestonestemp.SetShowLinks("Off")
                        iShowBaseline = 1
                    End If
                    PutOutTasks()
                    Setglobalvaluesets()

                Case "dashboardchart4", "dashboardchart5"

                    StandardOpts2()

                    If Whichmain = "customtemplate" Then

                        SetToolBoxTrans()

                        objMilestonestemp.SetShowLinks("Off")
                        iShowBaseline = 1
                    End If
                    PutOutTasks()
                    ' Links are hidden during output for custom templates and shown again
                    ' afterwards. dashboardchart5 additionally turns column 2 into a values column
                    ' before the refresh.
                    If Whichmain = "customtemplate" Then objMilestonestemp.SetShowLinks("on")

                    If ptemplatename = "dashboardchart5" Then objMilestonestemp.setcolumnproperty(2, "SmartColumn", "Values")
                    objMilestonestemp.Refresh()

                Case "earnedvaluedashboard"
                    ' Smart columns and column tags are assigned before StandardOpts2 and output,
                    ' unlike condensedearnedvalue, which assigns smart columns after output.
                    objMilestonestemp.setcolumnproperty(1, "SmartColumn", "EV-PV")
                    objMilestonestemp.setcolumnproperty(2, "SmartColumn", "EV-EV")
                    objMilestonestemp.setcolumnproperty(3, "SmartColumn", "EV-AC")
                    objMilestonestemp.setcolumnproperty(4, "SmartColumn", "EV-BAC")
                    objMilestonestemp.setcolumnproperty(12, "SmartColumn", "EV-SV")
                    objMilestonestemp.setcolumnproperty(13, "SmartColumn", "EV-CV")
                    objMilestonestemp.setcolumnproperty(14, "SmartColumn", "EV-CPI")

                    objMilestonestemp.setcolumnproperty(1, "columntag", "leave")
                    objMilestonestemp.setcolumnproperty(2, "columntag", "leave")
                    objMilestonestemp.setcolumnproperty(3, "columntag", "actualcost")
                    objMilestonestemp.setcolumnproperty(4, "columntag", "baselinecost")

                    objMilestonestemp.setcolumnproperty(12, "columntag", "leave")
                    objMilestonestemp.setcolumnproperty(13, "columntag", "leave")
                    objMilestonestemp.setcolumnproperty(14, "columntag", "leave")

                    StandardOpts2()

                    If Whichmain = "customtemplate" Then
                        SetToolBoxTrans()

                        iShowBaseline = 1
                    End If
                    PutOutTasks()
                    objMilestonestemp.Refresh()

                    ' After a full refresh, each line from 1 to the reported line count is
                    ' refreshed once more. A count of zero skips the loop.
                    numbervalues = SmartStringToInt(objMilestonestemp.getnumberoflines(), 10)
                    For tasknumber = 1 To numbervalues
                        objMilestonestemp.refreshtask(tasknumber)

                    Next

                Case "evspipercentagebar", "spipercentagebar"
                    iShowBaseline = 1
                    ' The SPI bar type and label come from the registry. For XML the stored label
                    ' heads column 2; for a Project source the label "SPI" is used.
                    spibartype = getregistrysetting("spibartype", "number")
                    spibarstring = getregistrysetting("spibarstring", "spi")
                    If bIsFileXML Then
                        columnleft(2) = spibarstring


                    Else
                        columnleft(2) = "SPI"
                    End If

                    StandardOpts2()

                    PutOutTasks()
                    ' The name is set to evspipercentagebar after output, so spipercentagebar runs
                    ' are treated as that template by the later checks and tag saving.
                    ptemplatename = "evspipercentagebar"


                    objMilestonestemp.setsymbolfilltostatus("On")


                Case "evplusremainingfunds", "evplusremainingfunds(timephased)", "ev+remainingfunds"

                    StandardOpts2()
                    SetupTHEevvaluesets()
                    Setvaluesetalignments()
                    AddValueSet("Cost")
                    AddValueSet("EV")
                    AddValueSet("AC")

                    If Whichmain = "customtemplate" Then

                        ' For custom templates a fourth value set is added and columns 1 to 5 are
                        ' assigned. The "Remaining Funds" value set is bound to column 5, which
                        ' holds Remaining Cost, as type 3 with a cumulative graph. Its type is set
                        ' again after the global value sets are applied.
                        AddValueSet("Remaining Funds")
                        isDateSensitive = 0
                        columnleft(1) = "Name"
                        columnleft(2) = "CV"
                        columnleft(4) = "%complete"
                        columnleft(3) = "SV"
                        columnleft(5) = "Remaining Cost"

                        bRemainingCost = True

                        bRemainingCost = True

                        objMilestonestemp.setvaluesetproperty("Remaining Funds", "Type", 3)
                        objMilestonestemp.setvaluesetproperty("Remaining Funds", "Type3Column", 5)
                        objMilestonestemp.setvaluesetproperty("Remaining Funds", "Show", "GraphCumulativeOn")
                        objMilestonestemp.SetShowLinks("Off")
                        Setvaluesetalignments()
                        iShowBaseline = 1
                    End If ' = customtemplate
                    PutOutTasks()
                    Setglobalvaluesets()
                    If Whichmain = "customtemplate" Then
                        isDateSensitive = 0

                        objMilestonestemp.setvaluesetproperty("Remaining Funds", "Type", 3)

                    End If

                Case "finishdates"
                    setpercentcompleteforindividualbars = 1

                    StandardOpts2()
                    If Whichmain <> "customtemplate" Then
                        icriticaltasksRed = 1
                    End If
                    ' iAddProjectSummaryBars = 1 asks Finishdates to include project summary bars.
                    ' finishdates+cost leaves the flag as it already is.
                    iAddProjectSummaryBars = 1
                    Finishdates()

                Case "finishdates+cost"
                    setpercentcompleteforindividualbars = 1
                    StandardOpts2()
                    If Whichmain <> "customtemplate" Then
                        icriticaltasksRed = 1
                    End If
                    Finishdates()

                Case "finishdatesplusstatus"
                    setpercentcompleteforindividualbars = 1
                    StandardOpts2()

                    bRefreshable = True
                    If Whichmain <> "customtemplate" Then
                        icriticaltasksRed = 1
                    End If

                    iShowLegend = 1
                    Finishplusstatus()
                    If Whichmain <> "customtemplate" Then
                        objMilestonestemp.setcolumnproperty(2, "SmartColumn", "Values")
                    End If

                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.setcolumnproperty(3, "NumberDecimals", 0)


                    End If
                ' Summary display 2 is set before output and again after it. Outside custom
                ' templates, symbol and connector fill-to-status are also turned off before and
                ' after Finishdates, so the final schedule keeps these settings.
                Case "finishdatesrolledup", "milestones-finishdatesrolleduptosummarylevel", "finishdatesrolleduptosummarylevel"

                    setpercentcompleteforindividualbars = 1
                    StandardOpts2()
                    objMilestonestemp.setsummarybardisplay(2)

                    If Whichmain <> "customtemplate" Then
                        icriticaltasksRed = 1
                        objMilestonestemp.setsymbolfilltostatus("off")

                        objMilestonestemp.setconnectorfilltostatus("off")
                    End If
                    iAddProjectSummaryBars = 1

                    Finishdates()

                    If Whichmain <> "customtemplate" Then
                        objMilestonestemp.setglobalsymbolsize(1.0)

                        objMilestonestemp.setsummarybardisplay(2)

                        objMilestonestemp.setsymbolfilltostatus("off")
                        objMilestonestemp.setconnectorfilltostatus("off")


                    End If

                Case "finishvariance"
                    setpercentcompleteforindividualbars = 1

                    If Whichmain <> "customtemplate" Then
                        icriticaltasksRed = 1
                    End If
                    StandardOpts2()
                    ' Column 10 is named as the stoplight column before PutOutTasks. Outside
                    ' custom templates, column 1 is then turned into a values column and column 11
                    ' is left-aligned.
                    StoplightColumnnumber = 10
                    PutOutTasks()

                    If Whichmain <> "customtemplate" Then
                        objMilestonestemp.setcolumnproperty(1, "SmartColumn", "Values")

                        objMilestonestemp.setcolumnproperty(11, "Textalign", 0)
                    End If

                Case "finishvariance2"
                    setpercentcompleteforindividualbars = 1
                    StandardOpts2()
                    If Whichmain <> "customtemplate" Then
                        icriticaltasksRed = 0

                    End If
                    bRefreshable = True
                    If Whichmain = "customtemplate" Then Settbtrans()

                    TasksBaselinemilestones()
                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.SetShowLinks("on")
                    End If
                    ' Column 11 is kept as a hidden values column after the baseline milestone
                    ' output, and the global symbol size is raised to 1.25.
                    objMilestonestemp.setglobalsymbolsize(1.25)
                    objMilestonestemp.setcolumnproperty(11, "smartcolumn", "values")
                    objMilestonestemp.setcolumnproperty(11, "hidden", "yes")

                Case "dashboardsummarychart"
                    iShowBaseline = 1
                    StandardOpts2()
                    PutOutTasks()

                Case "ganttbars-current"

                    StandardOpts2()
                    iShowBaseline = 0

                    objMilestonestemp.SetCurrentDate(FormatTheDateStringShort(ProjectCurrentDate))

                    PutOutTasks()

                Case "ganttbars-currentandbaseline"
                    StandardOpts2()
                    iShowBaseline = 1

                    objMilestonestemp.SetCurrentDate(FormatTheDateStringShort(ProjectCurrentDate))

                    PutOutTasks()

                Case "ganttbars-custom", "ganttbars-customsymbology2"


                    StandardOpts2()

                    objMilestonestemp.SetCurrentDate(FormatTheDateStringShort(ProjectCurrentDate))

                    PutOutTasks()

                Case "ganttbars-customsymbology"

                    StandardOpts2()
                    objMilestonestemp.SetCurrentDate(FormatTheDateStringShort(ProjectCurrentDate))

                    PutOutTasks()


                Case "ganttbars-spacesaver"

                    StandardOpts2()

                    PutOutTasksSpaceSaver()

                Case "ganttbars-compactsequential"

                    StandardOpts2()
                    objMilestonestemp.setmiscproperty("ShowStatusDateLine", 0)
                    PutOutTasksCompactSequential()


                Case "graphbelowschedule", "graphbelowschedule(timephased)"

                    StandardOpts2()
                    SetupTHEevvaluesets()
                    Setvaluesetalignments()
                    AddValueSet("PV")
                    AddValueSet("EV")
                    PutOutTasks()
                    Setglobalvaluesets()
                    If Whichmain = "customtemplate" Then objMilestonestemp.setcolumnproperty(1, "SmartColumn", "none")
                    If Whichmain = "customtemplate" Then

                        isDateSensitive = 0
                    End If

                Case "graphonschedule", "graphonschedule(timephased)"

                    StandardOpts2()
                    SetupTHEevvaluesets()
                    Setvaluesetalignments()
                    AddValueSet("Baseline Cost")
                    AddValueSet("EV")
                    AddValueSet("PV")
                    AddValueSet("AC")

                    If Whichmain = "customtemplate" Then

                        Setvaluesetalignments()

                        isDateSensitive = 0
                        Setvaluesetalignments()

                        objMilestonestemp.setglobalsymbolsize(1)
                    End If

                    PutOutTasks()

                    If Whichmain = "customtemplate" Then
                        Setglobalvaluesets()
                        isDateSensitive = 0

                    End If
                    Setglobalvaluesets()
                Case "milestones-scatterchart"

                    setpercentcompleteforindividualbars = 1

                    StandardOpts2()
                    PutOutTasksScatter()

                    objMilestonestemp.setconnectorfilltostatus("off")

                    objMilestonestemp.setsymbolfilltostatus("off")


                Case "milestones-condensedfinishdates"

                    If Whichmain <> "customtemplate" Then
                        icriticaltasksRed = 1
                    End If

                    setpercentcompleteforindividualbars = 1
                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.settoolboxsymbolproperty(2, "Type", 41)

                        objMilestonestemp.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 0))
                        objMilestonestemp.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
                        objMilestonestemp.setglobalsymbolsize(0.65)
                        objMilestonestemp.settoolboxsymbolproperty(2, "Type", 41)
                        objMilestonestemp.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
                        objMilestonestemp.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 255))
                    End If
                    CondensedFinishDates()

                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 255))

                    End If

                Case "milestones-finishandbaseline", "finishandbaseline"
                    setpercentcompleteforindividualbars = 1


                    objMilestonestemp.setconnectorfilltostatus("off")

                    objMilestonestemp.setsymbolfilltostatus("off")
                    If Whichmain = "customtemplate" Then Settbtrans()

                    TasksBaselinemilestones()
                Case "multipleprojectstodolist"
                    StandardOpts2()
                    ApplyAGanttView()
                    PutOutTasks()




                ' No columns are set up. For custom templates, column 2 is cleared of its smart
                ' column after output.
                Case "nocolumns"
                    bsetupthecolumns = False

                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.SetSummaryBarDisplay(2)
                        objMilestonestemp.setmiscproperty("summaryBarIgnoreFillToStatus", 0)
                        iShowBaseline = 1
                    End If
                    PutOutTasks()
                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.setcolumnproperty(2, "SmartColumn", "none")

                    End If


                Case "overallocated"
                    Overallocated()


                Case "percentcompletebargraph"
                    StandardOpts2()
                    MPCWizMain.setdateheadings = 0
                    bRefreshable = False
                    Putoutpercentagebars()

                Case "projectreport"
                    StandardOpts2()

                    If Whichmain <> "customtemplate" Then
                        icriticaltasksRed = 1
                    End If
                    If Whichmain = "customtemplate" Then

                        ' Custom templates place dates at position 13 for toolbox symbols 1 and 2,
                        ' and automatic dependency mode is turned off before Finishdates.
                        objMilestonestemp.settoolboxsymbolproperty(1, "DatePosition", 13)
                        objMilestonestemp.settoolboxsymbolproperty(2, "DatePosition", 13)

                        objMilestonestemp.setautomationdependencymode("off")
                    End If
                    iAddProjectSummaryBars = 1
                    Finishdates()

                Case "performancereview", "performancereview(timephased)"

                    StandardOpts2()
                    SetupTHEevvaluesets()
                    AddValueSet("PV")
                    AddValueSet("EV")
                    AddValueSet("AC")
                    AddValueSet("Baseline Cost")
                    Setvaluesetalignments()
                    If Whichmain = "customtemplate" Then

                        isDateSensitive = 0
                        Setvaluesetalignments()

                    End If

                    PutOutTasks()
                    Setglobalvaluesets()

                Case "performanceindicators", "performanceindicators(timephased)"
                    StandardOpts2()
                    SetupTHEevvaluesets()
                    Setvaluesetalignments()
                    AddValueSet("PV")
                    AddValueSet("EV")
                    AddValueSet("AC")

                    AddValueSet("SPI", 2)
                    AddValueSet("CPI", 2)

                    If Whichmain = "customtemplate" Then

                        isDateSensitive = 0
                        objMilestonestemp.setglobalsymbolsize(1)
                    End If

                    PutOutTasks()
                    Setglobalvaluesets()
                    isDateSensitive = 0

                Case "performancereview2(timephased)"

                    StandardOpts2()
                    SetupTHEevvaluesets()
                    Setvaluesetalignments()
                    AddValueSet("PV")
                    AddValueSet("EV")
                    AddValueSet("AC")
                    AddValueSet("Baseline Cost")


                    ' For custom templates the page is set to 17 by 11 both before and after
                    ' output. Columns 3 and 4 become values columns only when the Project version
                    ' is above 9. After output the legend, graph height, fonts 22 and 23 and nine
                    ' column widths are set.
                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.setpagesize(17, 11)

                        isDateSensitive = 0

                        If msprojectversion > 9 Then
                            objMilestonestemp.setcolumnproperty(3, "SmartColumn", "Values")
                            objMilestonestemp.setcolumnproperty(4, "SmartColumn", "Values")
                        End If
                    End If
                    PutOutTasks()
                    Setglobalvaluesets()
                    If Whichmain = "customtemplate" Then

                        isDateSensitive = 0
                        objMilestonestemp.SetLegendHeight(1.0)


                        objMilestonestemp.setdatagraphproperty(1, "Height", 0.8)


                        objMilestonestemp.setfontstyle(22, 0, 14)
                        objMilestonestemp.setfontstyle(23, 0, 10)
                        objMilestonestemp.setcolumnwidth(1, 2.3)
                        objMilestonestemp.setcolumnwidth(2, 0.9)
                        objMilestonestemp.setcolumnwidth(3, 0.9)
                        objMilestonestemp.setcolumnwidth(4, 0.6)
                        objMilestonestemp.setcolumnwidth(11, 0.9)
                        objMilestonestemp.setcolumnwidth(12, 0.9)
                        objMilestonestemp.setcolumnwidth(13, 0.9)
                        objMilestonestemp.setcolumnwidth(14, 0.9)
                        objMilestonestemp.setcolumnwidth(15, 0.7)
                        objMilestonestemp.setpagesize(17, 11)
                    End If
                Case "projectdashboard", "projectfundingdashboard"


                    StandardOpts2()

                    If Whichmain = "customtemplate" Then
                        Settbtrans()

                    End If
                    PutOutTasks()

                    If Whichmain = "customtemplate" Then objMilestonestemp.SetShowLinks("on")

                Case "projectstatusreport1"

                    StandardOpts2()
                    If Whichmain = "customtemplate" Then

                        Settbtrans()

                    End If
                    ' Columns 13 and 14 are given to the schedule and cost stoplights before
                    ' output. Links are shown afterwards for every run, not only for custom
                    ' templates.
                    ScheduleStopLightColumn = 13
                    CostStoplightcolumn = 14
                    iShowBaseline = 1

                    PutOutTasks()
                    objMilestonestemp.SetShowLinks("on")

                Case "projectstatusreport2", "projectstatusreport6"


                    StandardOpts2()
                    If Whichmain = "customtemplate" Then
                        Settbtrans()
                    End If

                    objMilestonestemp.SetShowLinks("off")

                    objMilestonestemp.autosizerows(1)
                    PutOutTasks()

                Case "projectstatusreport8", "projectstatusreport9", "projectstatusreport10"

                    If Whichmain = "customtemplate" Then
                        Settbtrans()
                    End If
                    PutOutTasks()
                    If Whichmain = "customtemplate" Then objMilestonestemp.SetShowLinks("on")

                Case "presentationtimeline"
                    setpercentcompleteforindividualbars = 1
                    StandardOpts2()
                    PutOutTasksPresentationTimeline()

                Case "presentationtimeline-angledtext"
                    setpercentcompleteforindividualbars = 1
                    StandardOpts2()

                    PutOutTasksPresentationTimeline()
                Case "remainingduration"
                    StandardOpts2()
                    bRefreshable = False
                    ganttshowdependencies = 1
                    If Whichmain = "customtemplate" Then
                        Settbtrans()
                    End If
                    PutOutTasks()
                    If Whichmain = "customtemplate" Then objMilestonestemp.SetShowLinks("on")

                Case "roadmap"
                    StandardOpts2()
                    isDateSensitive = 1
                    ganttshowdependencies = 1

                    If Whichmain = "customtemplate" Then
                        ganttshowdependencies = 1

                        objMilestonestemp.SetShowLinks("off")

                        ' For a custom roadmap from a Project file, the current date is copied
                        ' from the project. The baseline is hidden, and links stay off during
                        ' output and are turned back on afterwards.
                        If bIsFileXML = False Then objMilestonestemp.SetCurrentDate(FormatTheDateStringShort(ProjectCurrentDate))
                        iShowBaseline = 0

                        objMilestonestemp.setmiscproperty("summaryBarIgnoreFillToStatus", 0)

                    End If
                    PutOutTasks()

                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.SetShowLinks("on")
                        objMilestonestemp.setcolumnproperty(2, "SmartColumn", "none")
                        isDateSensitive = 0

                    End If

                Case "resourcesummary"
                    bRefreshable = False

                    ResourceSummary()

                    If Whichmain = "customtemplate" Then objMilestonestemp.setvaluesetproperty("Cost", "Show", "GraphCumulativeOn")

                Case "roadmapwithindicators"
                    StandardOpts2()
                    bRefreshable = True
                    iAddProjectSummaryBars = 0
                    PutOutTasks()

                    objMilestonestemp.SetShowLinks("off")
                    objMilestonestemp.setcolumnproperty(5, "SmartColumn", "Values")

                Case "scatterchart"

                    setpercentcompleteforindividualbars = 1
                    StandardOpts2()
                    PutOutTasksScatter()

                Case "spacesaver"
                    StandardOpts2()
                    PutOutTasksSpaceSaver()

                Case "singleresource"
                    bRefreshable = False
                    If Whichmain = "customtemplate" Then
                        ' The value set is addressed by its full name "Cost ($)" before the
                        ' resource graph is built.
                        objMilestonestemp.setvaluesetproperty("Cost ($)", "Show", "GraphCumulativeOn")
                    End If
                    Resourcegraph1()

                Case "slippingtasks"
                    StandardOpts2()
                    If Whichmain = "customtemplate" Then
                        Settbtrans()
                    End If

                    ' bSummary is set and DontDoLinks = 1 before the slipping tasks are output.
                    bSummary = True
                    DontDoLinks = 1

                    PutOutSlippingTasks()

                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.SetShowLinks("on")

                    End If

                Case "statusstoplight"
                    StandardOpts2()
                    iShowBaseline = 1
                    PutOutTasks()
                Case "statusline"
                    StandardOpts2()
                    isDateSensitive = 1
                    objMilestonestemp.setmiscproperty("ShowStatusDateLine", 1)
                    PutOutTasks()

                Case "stoplightvariety"

                    StandardOpts2()

                    If Whichmain = "customtemplate" Then
                        Settbtrans()
                    End If

                    PutOutTasks()

                    If Whichmain = "customtemplate" Then objMilestonestemp.SetShowLinks("on")


                Case "stoplightusinganumberfield"
                    StandardOpts2()

                    If Whichmain = "customtemplate" Then Settbtrans()

                    PutOutTasks()

                    objMilestonestemp.setlegendheight(1.0)
                    If Whichmain = "customtemplate" Then objMilestonestemp.SetShowLinks("on")

                Case "stoplightindicators"

                    StandardOpts2()
                    bRefreshable = True

                    objMilestonestemp.setcolumnproperty(1, "Indent", 0.1)
                    If Whichmain = "customtemplate" Then

                        objMilestonestemp.settoolboxsymbolproperty(2, "TextPosition", 7)
                        objMilestonestemp.settoolboxsymbolproperty(4, "TextPosition", 7)
                        objMilestonestemp.settoolboxsymbolproperty(2, "TextBack", "Transparent")
                        objMilestonestemp.settoolboxsymbolproperty(4, "TextBack", "Transparent")

                    End If
                    iShowBaseline = 1
                    iShowLegend = 1
                    PutOutTasks()

                Case "toplevelwithcostpluswork"

                    If Whichmain = "customtemplate" Then objMilestonestemp.setcolumnproperty(13, "SmartColumn", "none")

                    StandardOpts2()
                    PutOutAllTasksStandardOptions()

                Case "tasksbyresourcedetailed"
                    StandardOpts2()
                    bRefreshable = False
                    TasksForEachResource()

                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.setvaluesetproperty("Cost", "Show", "GraphCumulativeOn")
                    End If

                Case "tasksbyresource"

                    bRefreshable = False
                    TasksForEachResource()

                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.setvaluesetproperty("Cost", "Show", "GraphCumulativeOn")
                    End If
                Case "tasksbyresource2"
                    bRefreshable = False
                    Resourcereport2()

                Case "topleveltasks"
                    StandardOpts2()

                    If Whichmain = "customtemplate" Then
                        SetToolBoxTrans()
                        objMilestonestemp.SetShowLinks("Off")
                        iShowBaseline = 1
                    End If

                    ' The outline level is forced to 2 and stoplights are placed in columns 11 and
                    ' 12 before output. For custom templates links are turned on after output, but
                    ' the two calls that follow turn them off again for every run.
                    useroutlinelevel = 2
                    StoplightColumnnumber = 11
                    ScheduleStopLightColumn = 11
                    CostStoplightcolumn = 12
                    iShowBaseline = 1

                    PutOutTasks()

                    If Whichmain = "customtemplate" Then

                        objMilestonestemp.SetShowLinks("on")

                    End If

                    objMilestonestemp.SetShowLinks("off")

                    objMilestonestemp.SetShowLinks("off")

                    objMilestonestemp.autosizerows(1)

                Case "unstartedtasks"
                    StandardOpts2()

                    If Whichmain = "customtemplate" Then
                        Settbtrans()

                    End If
                    DontDoLinks = 1

                    PutOutUnstartedTasks()

                    ' Columns 1 and 2 are hidden after the unstarted tasks are written.
                    objMilestonestemp.setcolumnproperty(1, "hidden", "yes")
                    objMilestonestemp.setcolumnproperty(2, "hidden", "yes")


                    If Whichmain = "customtemplate" Then

                        objMilestonestemp.SetShowLinks("on")

                    End If

                Case "unstartedtasksbyresource"
                    bRefreshable = False
                    UnstartedTasksbyResource()

                Case "variancestoplights"

                    StandardOpts2()
                    bRefreshable = False

                    objMilestonestemp.SetLegendHeight(0.4)
                    PutOutTasks()

                    objMilestonestemp.setcolumnwidth(14, 0.14)

                Case "variancestoplights2"
                    StandardOpts2()

                    ' For XML, column 4 is tagged iscritical before output. It is hidden at the
                    ' end, after columns 11 to 15 have all been turned into values columns.
                    If bIsFileXML Then
                        objMilestonestemp.setcolumnproperty(4, "ColumnTag", "iscritical")
                    End If
                    bRefreshable = False
                    PutOutTasks()

                    For xr = 11 To 15

                        objMilestonestemp.setcolumnproperty(xr, "SmartColumn", "Values")

                    Next

                    objMilestonestemp.setcolumnproperty(4, "Hidden", "Yes")

                Case "wallsizedgantt"


                    StandardOpts2()
                    PutOutTasks()

                Case "weeklystatusreport"
                    PutOutTasks()

                    ' This case reads the main choice from the main window form rather than from
                    ' Whichmain, and applies Settbtrans after output instead of before it.
                    If My.Forms.FormMainWindow.whichmain = "customtemplate" Then
                        Settbtrans()
                    End If

                Case "workvariance"
                    bRefreshable = False
                    Resourcevariance()

                Case "zerodurationtasks"
                    StandardOpts2()
                    If Whichmain = "customtemplate" Then
                        objMilestonestemp.settoolboxsymbolproperty(2, "Type", 41)

                        objMilestonestemp.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 0))
                        objMilestonestemp.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
                        objMilestonestemp.setglobalsymbolsize(0.5)
                        objMilestonestemp.settoolboxsymbolproperty(2, "Type", 41)

                        objMilestonestemp.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 0))
                        objMilestonestemp.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))

                    End If

                    MPCMilestoneGraphs.ZeroDurationTasks()

                ' Any name not listed above, including one stored with different capitals, gets
                ' standard options and PutOutTasks. For custom templates the toolbox is made
                ' transparent and links are hidden during output.
                Case Else

                    StandardOpts2()
                    If Whichmain = "customtemplate" Then
                        SetToolBoxTrans()
                        objMilestonestemp.SetShowLinks("Off")
                        iShowBaseline = 1
                    End If
                    PutOutTasks()
                    If Whichmain = "customtemplate" Then objMilestonestemp.SetShowLinks("on")
            End Select


            ' The steps from here to the end run after every template case on the non-wizard path.
            Checkfornotasks()

            objMilestonestemp.setmiscproperty("DependencyMode", 0)


            If Whichmain = "builtin" Then
                Setfontandsymbolsizes()
            End If
            ' The start and end dates are recomputed after output for every template except
            ' percentcompletebargraph and any name beginning with "code". For example,
            ' "codedoutlined" has Left 4 = "code" and keeps its dates.
            If ptemplatename <> "percentcompletebargraph" Then
                If Left(ptemplatename, 4) <> "code" Then

                    SetTheStartAndEndDatesAfterMakingSchedule()
                End If
            End If
            ' Custom templates output their value sets here. Other runs may autosize rows, but
            ' only when neither custom coded template flag is set and best fit is on; iReduceRows
            ' then selects argument 1 or 0.
            If Whichmain = "customtemplate" Then
                PutOutValueSetsCustom()

            Else
                If IusingCustomCodedTemplate = 0 And IUseCustomCodedSymbolsAndBarsTemplate = 0 Then
                    If iSetBestFit = 1 Then
                        If iReduceRows = 1 Then
                            objMilestonestemp.autosizerows(1)

                        Else
                            objMilestonestemp.autosizerows(0)
                        End If
                    End If
                End If

            End If

            ' Symbols are sorted once, after all lines and properties are in place, and the
            ' schedule is then refreshed.
            objMilestonestemp.sortsymbols(0)

            objMilestonestemp.Refresh()

            ' Shadows and highlights are skipped only when Whichmain is exactly "custom" or
            ' "coded".
            If Whichmain <> "custom" And Whichmain <> "coded" Then
                setshadowsandhighlights()
            End If

            objMilestonestemp.setcurrentpage(1)


            ' codedsymbolsandbars and codedoutlined jump past the name-column indent loop and the
            ' date headings to label 35003.
            If ptemplatename = "codedsymbolsandbars" Or ptemplatename = "codedoutlined" Then GoTo 35003
            ' Of the 20 columns, any column tagged "name" whose indent amount reads as zero gets
            ' an indent of 0.15. A column that already has an indent keeps it.
            For yu1 = 1 To 20
                baseliner = objMilestonestemp.getcolumnproperty(yu1, "columntag")
                If baseliner = "name" Then
                    dblIndentAmount = Smartstringtodouble(objMilestonestemp.getcolumnproperty(yu1, "Indentamount"))

                    If dblIndentAmount = 0 Then
                        objMilestonestemp.setcolumnproperty(yu1, "Indent", 0.15)

                    End If
                End If
            Next yu1

            ' Date headings are built only when setdateheadings is still 1. Custom templates and
            ' some cases, such as codedsymbolsandbars2 and percentcompletebargraph, set it to 0.
            If MPCWizMain.setdateheadings = 1 Then SetDateHeadingsNew()
35003:
            Dim FNr As String
            If iLogView = 1 Then objMilestonestemp.setLogarithmicView(1)
            ' Schedule tags are saved before the final refresh and the status form message.
            SaveScheduleTags()
            Refreshmilestones()
            FNr = "Import Complete."
            Refreshstatusform(FNr)

            ' The schedule is told not to prompt for a filename on its first save and is kept open
            ' after the import.
            objMilestonestemp.SetMiscProperty("PromptForFilenameAfterFirstSave", 0)

            objMilestonestemp.KeepScheduleOpen()
            msppvalue = getregistrysetting("PowerPoint", "no")

            ' The PowerPoint setting is compared case-insensitively; a buildppt start (Mpcmain) copies
            ' too. The copy path ends with CleanupAndEnd; the normal path ends with Cleanupwithmessage.
            If LCase(msppvalue) = "yes" Or bProjectToPowerPoint Then
                bProjectToPowerPoint = True

                ' The task count is logged only when output routines raised it above the zero set
                ' at the start.
                If NTotalTasksImported > 0 Then
                    Logthis2("Import Complete. " & NTotalTasksImported & " tasks imported.  Copying results to PowerPoint")
                Else
                    Logthis2("Import Complete.  Copying results to PowerPoint")

                End If

                Logthis2(" -------------------------------------------")

                Logthis2(" ")

                Copymilestopower()

                CleanupAndEnd()

            Else

                objMilestonestemp.maximizewindow()

                If NTotalTasksImported > 0 Then
                    Logthis2("Import Complete. " & NTotalTasksImported & " tasks imported.")
                Else
                    Logthis2("Import Complete")

                End If

                Logthis2(" -------------------------------------------")

                Logthis2(" ")
                Cleanupwithmessage()

            End If
        End If


        ' Only this routine's reference is released. The shared objmilestones keeps its own
        ' reference.
        objMilestonestemp = Nothing
    End Sub

End Module
