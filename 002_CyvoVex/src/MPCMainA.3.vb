' Drives the chart object held in objMilestones through the later stages of building a schedule
' chart. MakeWizardChart normalizes the chosen symbology text and applies options and columns. It
' then takes a per-symbology branch that sets the baseline flag and toolbox symbol usages (through
' FixUpOptionalSymbology) before emitting tasks. It finishes with column, date-heading, link and
' row-size adjustments and either copies the result to PowerPoint or shows it. SetStandardOptions
' prepares the calendar, dates and row count, and HideAllForms hides the wizard forms that were
' created. The routines share module-level state such as WhichMain, iShowBaseline and
' iAddProjectSummaryBars.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module MPCMainA


    Public Sub FixUpOptionalSymbology()
        MPCWizMain.FNname = "FixUpOptionalSymbology"
        Try
            Dim x As Integer
            With objMilestones
                ' When iOptionalSymbology is 1, all eight toolbox symbols 19 to 26 get usage
                ' comment. Otherwise 19 and 20 become normal, 21 and 22 become baseline, and 23 to
                ' 26 stay comment.
                If (iOptionalSymbology = 1) Then
                    For x = 19 To 26
                        .settoolboxsymbolproperty(x, "usage", "comment")
                    Next x
                Else
                    .settoolboxsymbolproperty(19, "usage", "normal")
                    .settoolboxsymbolproperty(20, "usage", "normal")
                    .settoolboxsymbolproperty(21, "usage", "baseline")
                    .settoolboxsymbolproperty(22, "usage", "baseline")
                    .settoolboxsymbolproperty(23, "usage", "comment")
                    .settoolboxsymbolproperty(24, "usage", "comment")
                    .settoolboxsymbolproperty(25, "usage", "comment")
                    .settoolboxsymbolproperty(26, "usage", "comment")
                End If
            End With
        Catch ex As Exception
            ' Any exception from the chart object is logged and swallowed, so the caller carries
            ' on with whatever usages were already set.
            logerrormessage("E1", "FixUpOptionalSymbology")
        End Try
    End Sub

    Public Sub MakeWizardChart()
        MPCWizMain.FNname = "MakeWizardChart"
        logthis("1", "MakeWizardChart")
        Dim i As String
        Dim icolumntag As Integer
        With objMilestones
            ' The text is normalized so it can match the Select Case literals below. A value
            ' matching no case emits no tasks, but all the finishing steps after the Select still
            ' run.
            WizardSymbologyType = FixedUpText(WizardSymbologyType)
            StandardOpts2()
            SetUpColumns()
            If ganttaddstoplightcolumn = 1 Then
                Call AddAStoplightColumn()
            End If

            ' The current and currentandbaseline cases differ only in iShowBaseline, and
            ' customsymbology2 behaves like currentandbaseline. The customsymbology case skips
            ' FixUpOptionalSymbology, keeping existing symbol usages, and builds its legend after
            ' the tasks are output.
            Select Case WizardSymbologyType
                Case "ganttbars-current"
                    iShowBaseline = 0
                    Call FixUpOptionalSymbology()
                    Call PutOutTasks()
                Case "ganttbars-currentandbaseline"
                    iShowBaseline = 1
                    Call FixUpOptionalSymbology()
                    Call PutOutTasks()
                Case "ganttbars-customsymbology2"
                    iShowBaseline = 1
                    Call FixUpOptionalSymbology()
                    Call PutOutTasks()
                Case "ganttbars-customsymbology"
                    iShowBaseline = 1
                    Call PutOutTasks()
                    Call Buildlegendforcustomsymbology()
                Case "milestones-finishdates", "finishdates"
                    .setconnectorfilltostatus("off")
                    .setsymbolfilltostatus ("off")
                    Call Finishdatesxml()
                Case "milestones-finishdatesrolleduptosummarylevel", "finishdatesrolleduptosummarylevel"
                    ' Custom templates keep their own fill-to-status settings; every other caller
                    ' turns symbol and connector fill off.
                    If WhichMain <> "customtemplate" Then
                        .setsymbolfilltostatus("off")
                    End If
                    If WhichMain <> "customtemplate" Then
                        .setconnectorfilltostatus("off")
                    End If
                    ' This flag is read again further down, where a custom template with it set to
                    ' 1 gets summary bar display 0 instead of 2.
                    iAddProjectSummaryBars = 1
                    If (WhichMain = "customtemplate") Then
                        .settoolboxsymbolproperty(1, "DatePosition", 13)
                        .settoolboxsymbolproperty(2, "DatePosition", 13)
                        bSummary = True
                        .settoolboxsymbolproperty(4, "Type", 48)
                        .setautomationdependencymode("off")
                    End If
                    ' Summary bar display is set to 2 both before and after Finishdatesxml, so the
                    ' value 2 holds after the XML step whatever that step leaves behind.
                    .setsummarybardisplay(2)
                    Call Finishdatesxml()
                    .setsummarybardisplay(2)

                    If WhichMain = "customtemplate" Then
                        .setglobalsymbolsize(1.0)
                    End If
            End Select

            Call Checkfornotasks()
            Call SetTheStartAndEndDatesAfterMakingSchedule()
            .setcurrentpage(1)
            ' Scans column slots 1 to 20. Every column tagged name whose Indentamount parses to 0
            ' gets an Indent of 0.1; other indent values are left alone.
            For icolumntag = 1 To 20
                i = .getcolumnproperty(icolumntag, "columntag")
                If i = "name" Then
                    dblIndentAmount = Smartstringtodouble(.getcolumnproperty(icolumntag, "Indentamount"))
                    If (dblIndentAmount = 0) Then
                        .setcolumnproperty(icolumntag, "Indent", 0.1)
                    End If
                End If
            Next icolumntag
            
            ' Date headings are added only when no custom construct template is in use and
            ' setdateheadings is 1.
            If BUsingCustomConstructTemplate = False Then
                If setdateheadings = 1 Then
                    Call SetDateHeadingsNew()
                End If
            End If
            If (WhichMain = "customtemplate") Then
                If (iAddProjectSummaryBars = 0) Then
                    .SetSummaryBarDisplay(2)
                Else
                    .SetSummaryBarDisplay(0)

                End If
                ' Rollup applies only for outline levels 1 to 19; 0, negative values or 20 and
                ' above leave the task lines as they are.
                If (useroutlinelevel > 0 And useroutlinelevel < 20) Then
                    .RollUpTaskLines(useroutlinelevel)

                End If
            End If
            If WhichMain = "customtemplate" Then
                If CustomTaskLinksShown = 1 Then
                    .SetShowLinks ("on")
                Else
                    .SetShowLinks ("off")
                End If
            End If


            ' Rows are autosized only when best fit is on, and iReduceRows selects argument 1 or
            ' 0.
            If iSetBestFit = 1 Then
                If iReduceRows = 1 Then
                    .autosizerows(1)
                Else
                    .autosizerows(0)
                End If
            End If
            ' Tags are saved and the chart refreshed before the project is closed and the schedule
            ' is kept open.
            Call SaveScheduleTags()
            Call Refreshmilestones()
            Call CloseProject()
            Call Refreshstatusform("Import Complete")
            .KeepScheduleOpen()

            Dim sAnswer As String

            ' The PowerPoint setting defaults to no and is compared in lower case, so Yes or YES
            ' also send the result to PowerPoint.
            sAnswer = Getregistrysetting("PowerPoint", "no")
            If LCase(sAnswer) = "yes" Then
                ' The task count appears in the log only when it is above zero.
                If NTotalTasksImported > 0 Then
                    Call logthis2("Import Complete. " & NTotalTasksImported & " tasks imported.  Copying results to PowerPoint")
                Else
                    Call logthis2("Import Complete.  Copying results to PowerPoint")
                End If
                Call logthis2(" -------------------------------------------")
                Call logthis2(" ")
                bProjectToPowerPoint = True
                Call CopymilestoPower()
                Call CleanupAndEnd()
            Else
                If NTotalTasksImported > 0 Then
                    Call logthis2("Import Complete. " & NTotalTasksImported & " tasks imported.")
                Else
                    Call logthis2("Import Complete")
                End If
                Call logthis2(" -------------------------------------------")
                Call logthis2(" ")

                ' On the non-PowerPoint path the window is maximized and DependencyMode reset to 0
                ' before cleanup with a message.
                .maximizewindow()
                .setmiscproperty("DependencyMode", 0)
                Call Cleanupwithmessage()
            End If
        End With

    End Sub
    Public Sub HideAllForms()
        MPCWizMain.FNname = "HideAllForms"
        logthis("1", "HideAllForms")
        ' This hide sits outside the Try, so an error here reaches the caller. Each form inside
        ' the Try is hidden only if its initialized flag is set. The first error there stops the
        ' remaining hides and is logged.
        FormWizardStoplights.Hide()
        Try
            If MPCWizMain.bFinalOptionsInitialized = True Then FormWizardScheduleLayoutOptions.Hide()
            If MPCWizMain.bDynamicRollupInitialized = True Then FormWizardCodedMain.Hide()
            If MPCWizMain.bChartTextInitialized = True Then FormWizardAddText.Hide()
            If MPCWizMain.bChooseColumnsInitialized = True Then FormWizardChooseColumns.Hide()
            If MPCWizMain.bChooseSymbologyInitialized = True Then FormWizardChooseSymbology.Hide()
            If MPCWizMain.bCodedSymbolsInitialized = True Then FormWizardCodedSymbolsNew.Hide()
            If MPCWizMain.bDatagraphsInitialized = True Then FormWizardDatagraphs.Hide()
        Catch ex As Exception
            logerrormessage("E1", "HideAllForms")
        End Try
    End Sub
    Public Sub SetStandardOptions()
        MPCWizMain.FNname = "SetStandardOptions"
        logthis("1", "SetStandardOptions")
        'set various standard optionsin mpc
        Dim ipage As Integer
        Try
            With objMilestones

                .SetShowLinks("Off")
                currentrow = 0
                currentpage = 1
                'now add date headings
                If (ptemplatename = "codedsymbolsandbars" Or ptemplatename = "codedoutlined" Or ptemplatename = "codedsymbolsandbars2") Then
                    If Not (IusingCustomCodedTemplate = 1) Then
                        Call Setupcalendar()
                        Call SetTheStartAndEndDates()
                    End If
                Else
                    Call Setupcalendar()
                    Call SetTheStartAndEndDates()
                End If
                .use20columns()
                ' For non-XML sources, the row count comes from nProjectTaskCount, and resource
                ' projects skip filling tasks. For XML, the count is read from the chart object
                ' and parsed with SmartStringToInt.
                If Not bIsFileXML Then
                    If (majortypestring <> "resource") Then
                        ' Selecting all first makes ActiveSelection.Tasks cover every task in the
                        ' project.
                        objproject.Application.SelectAll()
                        tasks = objproject.Application.ActiveSelection.Tasks
                    End If
                    numberofrows = nProjectTaskCount
                Else
                    numberofrows = SmartStringToInt(CStr(.milesxmlgetnumberoftasks), 10)
                End If
                currentpage = 1
                'set legend options

                If WhichMain = "wizard" Then
                    ' A legend switched off is collapsed by setting its height to zero.
                    If iShowLegend = 0 Then
                        .SetLegendHeight(0.0)
                    End If
                    Call PutOutTitle()
                    bRefreshable = True
                    .SetHideBaselineSummaryBar ("off")
                End If
                If WhichMain = "customtemplate" Then
                    ' For custom templates, the low, increment and high y values of datagraph
                    ' pages 1 to 3 are all reset to 0.
                    For ipage = 1 To 3
                        .setdatagraphproperty(ipage, "lowy", 0)
                        .setdatagraphproperty(ipage, "incy", 0)
                        .setdatagraphproperty(ipage, "highy", 0)
                    Next ipage
                End If

            End With
        Catch ex As Exception
            logerrormessage("E1", "SetStandardOptions")
        End Try
    End Sub
End Module
