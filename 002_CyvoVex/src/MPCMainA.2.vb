' Builds a schedule chart in the charting application from imported project data. It reads
' registry settings, puts the project date range in order, resets chart state and reads the XML
' template. It then dispatches on the template name to set column, value-set and symbol options
' before writing tasks. It finishes with layout, refresh, tag saving and cleanup. MakeMPchart
' passes everything through shared module-level state such as ptemplatename, WhichMain,
' iShowBaseline and bRefreshable, which the called helpers read, so the order of each assignment
' relative to StandardOpts2 and PutOutTasks matters. Because Option Strict is Off, the untyped
' pcurrentproject variable is late bound, so each call on it is resolved only at run time.
Option Strict Off
Option Explicit On
Partial Module MPCMainA
    ''' <summary>
    ''' Entry point for one chart build. The wizard path hands the body of the work to
    ''' MakeWizardChart, while the builtin and custom-template paths run the template dispatch and
    ''' all the finishing steps inside this routine. Both paths share the setup steps that come
    ''' before the branch on WhichMain.
    ''' </summary>
    Public Sub MakeMPchart()
        ' Set to True at the start of every run. Several template cases below clear it before
        ' PutOutTasks, so this reset stops a False left by an earlier run in the shared flag from
        ' carrying into this one.
        bSetFontandSymbolSize = True
        FormStatusForm.Show()
        ' Shared name of the running routine, assigned before the first log call.
        FNname = "MakeMPchart"
        Logthis("1", "MakeMPchart")
        HideAllForms()
        Makenicknamestringfortag()

        ' Per-run resets of shared state. bCycleColors is turned on again only by the basicgantt6
        ' and basicgantt7 cases. NTotalTasksImported is tested at the end to choose which
        ' completion message to log, so it must begin at zero here.
        bAppendingTasksDuringRefresh = False
        bCycleColors = False
        NTotalTasksImported = 0


        Dim lSymbolSize As Double
        Dim i As Integer
        Dim lastTaskLine As Integer
        Dim numberOfLines As Integer

        ' Declared without a type, so every method used on it is late bound. It points at the same
        ' object as objmilestones and is released to Nothing at the end of the routine.
        Dim pcurrentproject
        pcurrentproject = objmilestones
        ' Stays True unless something clears it during the build. When it is still True near the
        ' end, sortsymbols(0) is called before the final refresh.
        bNeedToSortSymbols = True

        FNname = "MakeMPChart"


        ' Both note fields default to "none" when no registry value exists.
        StartSymbolNoteField = Getregistrysetting("StartSymbolNote", "none")
        FinishSymbolNoteField = Getregistrysetting("FinishSymbolNote", "none")

        ' The stored value is lowercased, so the comparisons below with "wizard", "builtin" and
        ' "customtemplate" work however the value was saved. A missing setting behaves as
        ' "wizard".
        WhichMain = LCase(Getregistrysetting("whichmain", "wizard"))

        ' The refresh key defaults to "uniqueid". The extra parentheses around the argument turn
        ' it into an expression, so even a ByRef parameter in Setcommonuniqueid cannot write back
        ' into projectrefreshvariable.
        projectrefreshvariable = FixedUpText(Getregistrysetting("projectrefreshvariable", "uniqueid"))
        Setcommonuniqueid((projectrefreshvariable))


        Dim iDaysSpan As Integer

        ' DateDiff with "d" counts whole days from start to finish. A negative count means the two
        ' dates are reversed, and they are swapped. For example, a start on day 20 and a finish on
        ' day 11 gives -9, so the dates swap and the range runs from day 11 to day 20.
        iDaysSpan = SmarterC1INT(DateDiff("d", ProjectStartDate, ProjectFinishDate))
        If iDaysSpan < 0 Then
            Dim datesave As Date
            datesave = ProjectStartDate
            ProjectStartDate = ProjectFinishDate
            ProjectFinishDate = datesave
        End If


        ' Page and overall date bounds both begin as the project range, possibly swapped above.
        ' This happens before font and symbol sizing and before any task is written.
        pageearliestday = ProjectStartDate
        pagelatestday = ProjectFinishDate
        earliestday = ProjectStartDate
        latestday = ProjectFinishDate
        Setfontandsymbolsizes()


        pcurrentproject.refresh()

        ' These are the first calls made on the chart object after the refresh. If the application
        ' or its schedule is closed, the call throws, the user is told, and CleanupAndEnd is
        ' called.
        Try
            pcurrentproject.resetescapekey()
            SetTheCurrentDate("reset", objmilestones)
        Catch ex As Exception
            DoStandardMessageBox("There has been an error in the wizard.  An error can be generated if Milestones Professional is closed while the wizard is running.  It can also be generated if a schedule in Milestones Professional is closed while the wizard is running")

            CleanupAndEnd()
        End Try

        ' The logarithmic view is switched off for the whole build. iLogView keeps the original
        ' value so the view can be turned back on near the end when it was 1.
        iLogView = pcurrentproject.GetLogarithmicView
        If iLogView = 1 Then
            pcurrentproject.setlogarithmicview(0)
        End If

        ' Defaults that later steps may override. Template cases change iShowBaseline and
        ' DontDoLinks. setdateheadings is cleared in the custom-template branch below and checked
        ' near the end to decide whether SetDateHeadingsNew runs.
        iShowBaseline = 1
        DontDoLinks = 0
        setdateheadings = 1

        GetCustomTaskLinksShown()

        pcurrentproject.maximizewindow()

        ' Template names that start with "code" use the coded XML reader. The same four-character
        ' prefix test later skips SetTheStartAndEndDatesAfterMakingSchedule. Left returns the
        ' whole string when the name is shorter than four characters, so short names do not raise
        ' an error.
        If Left(ptemplatename, 4) = "code" Then
            XmlreadfileCoded()
        Else
            Xmlreadfile()
        End If



        pcurrentproject.AddLogEntry("Importing from XML using template: " & ptemplatename)
        ' Without a custom construct template, note highlighting is turned off and time is hidden
        ' in smart columns. A custom construct template keeps whatever values it already holds.
        If BUsingCustomConstructTemplate = False Then
            pcurrentproject.setmiscproperty("HighlightSymbolsWithNotes", 0)
            pcurrentproject.setmiscproperty("HideTimeInSmartCols", 1)
        End If



        ' Any outline level outside 1 to 20 becomes 20. For example, 0 or 25 becomes 20, while 5
        ' is kept. The topleveltasks case later overrides this value with 2.
        If useroutlinelevel < 1 Or useroutlinelevel > 20 Then
            useroutlinelevel = 20
        End If


        ' -1 marks that no stoplight column is assigned. projectstatusreport1 sets 13 and 14, and
        ' topleveltasks sets 11 and 12, before their PutOutTasks call.
        ScheduleStopLightColumn = -1
        CostStoplightcolumn = -1

        bnotesok = True
        ' Column font size is taken from column 1 of the schedule. If reading it throws, the error
        ' is logged as E2 and 12 is used instead.
        Try
            columnfontsize = SmartStringToInt(pcurrentproject.getfontsize(1), 10)
        Catch ex As Exception
            Logerrormessage("E2", "MakeMPchart")
            columnfontsize = 12
        End Try



        ' The wizard and builtin modes, when no custom construct template is in use, get a minimum
        ' page width and optional row shading. Custom templates keep their own layout and instead
        ' read their legend height and lines per page from the open schedule.
        If WhichMain <> "customtemplate" And BUsingCustomConstructTemplate = False Then


            Setminpagewidth()

            ' With outlineshading equal to 2, the same shading call is applied with first argument
            ' 0, 1 and 2.
            If outlineshading = 2 Then
                'row shading
                pcurrentproject.setschedulegridlinesandshades(0, -1, 0, -1, 0, 0, 0)
                pcurrentproject.setschedulegridlinesandshades(1, -1, 0, -1, 0, 0, 0)
                pcurrentproject.setschedulegridlinesandshades(2, -1, 0, -1, 0, 0, 0)
            End If
        Else
            ' Legend height is read from the existing schedule so that later sizing starts from
            ' the template's own layout.
            LegendHeight = Smartstringtodouble(pcurrentproject.getlegendproperty(1, "height"))
            ' Clearing this flag means the closing step does not call SetDateHeadingsNew for
            ' custom templates.
            setdateheadings = 0
            ' For a custom template that is not a custom construct template, the dispatch below
            ' runs on CustomTemplateType rather than on the name that was read earlier.
            If BUsingCustomConstructTemplate = False Then ptemplatename = CustomTemplateType
            Try
                LinesPerPage = SmartStringToInt(pcurrentproject.getlinesperpage(), 10)
            Catch ex As Exception
                'note maybe there was an error getting linetype from getastringsetting(1,"line
                '       "GraphColumnType3", line.linenumber, "ValuesToDisplay")  in maxis macro
                'this can happen if you create a schedule with valueset 3 FORCED to a column type, for instance,
                '   - if valueset 3 is NOT forced to anything, the maxis command getting GraphColumnType3 will return "values", not "numberofpages"
                'so fix the linesperpage custom graph problem by just not setting linesperpage here if there is an error

                LinesPerPage = 15
            End Try

            ' The value saved here is either the one read from the schedule or the fallback of 15.
            ' The currentvsexpectedcosts case later uses LinesPerPage to choose a symbol size.
            Saveregistrysetting("linesperpage", LinesPerPage)
        End If

        pcurrentproject.setmiscproperty("splitduration", 1)
        pcurrentproject.use20columns()
        bRefreshable = True
        ' The last-used source file is recorded only for non-XML imports, where MSProjectFileName
        ' applies.
        If bIsFileXML = False Then pcurrentproject.SetLastUsedMPPFile(MSProjectFileName)

        Try
            ' The two coded symbols-and-bars templates keep the task lines already in the
            ' schedule, and every other template starts from an empty schedule. Any exception from
            ' the delete or from SetStandardOptions is logged as E3 and the build continues.
            If ptemplatename <> "codedsymbolsandbars" And ptemplatename <> "codedsymbolsandbars2" Then
                pcurrentproject.DeleteAllTaskLines()
            End If


            ''''''''''''''''''''''''''''''''''''''''
            ' MILES STANDARD OPTIONS
            ''''''''''''''''''''''''''''''''''''''''
            SetStandardOptions()
        Catch ex As Exception
            Logerrormessage("E3", "MakeMPchart")
        End Try


        ''''''''''''''''''''''
        'SET CUSTOM OPTIONS HERE
        ''''''''''''''''''''''

        Try
            ' Status date fallback for non-XML sources: the project's StatusDate if MDateChk
            ' accepts it, otherwise its CurrentDate, otherwise the chart's current date. For XML
            ' input, projectstatusdate is left as it was. If any of these reads throws, the
            ' chart's current date is used.
            If bIsFileXML = False Then
                If MDateChk(objproject.StatusDate) Then
                    projectstatusdate = objproject.StatusDate
                ElseIf MDateChk(objproject.CurrentDate) Then
                    projectstatusdate = objproject.CurrentDate
                Else
                    projectstatusdate = pcurrentproject.getcurrentdate
                End If
            End If
        Catch ex As Exception
            Logerrormessage("E4", "MakeMPchart")
            projectstatusdate = pcurrentproject.getcurrentdate
        End Try


        ' Both template names are renamed to "finishvariance2". No Case label below matches that
        ' name, so these templates take the Case Else path. On the wizard path the name is
        ' replaced again by WizardSymbologyType.
        If ptemplatename = "aheadbehindschedule" Then ptemplatename = "finishvariance2"
        If ptemplatename = "baseline+scheduledfinish" Then ptemplatename = "finishvariance2"

        ' Saturday and Sunday are made non-working only for the wizard and builtin modes.
        If WhichMain = "wizard" Or WhichMain = "builtin" Then
            pcurrentproject.setmiscproperty("worksaturday", "0")
            pcurrentproject.setmiscproperty("worksunday", "0")
        Else
            'custom template - work days are set in the template and elsewhere
        End If

        ' On the wizard path, MakeWizardChart does all the remaining work. Everything from here to
        ' the final End If, including the template dispatch, layout, refresh and cleanup, belongs
        ' to the Else branch, so the wizard path goes straight to releasing pcurrentproject.
        If WhichMain = "wizard" Then

            ' ptemplatename is overwritten with the wizard's choice, so any template name read or
            ' renamed earlier no longer applies on this path.
            ptemplatename = WizardSymbologyType

            If bIsFileXML = False Then
                Logthis2("Creating Milestones schedule from File: " & CStr(objproject.FullName) & " Project version: " & msprojectversion)
            End If
            Logthis2("Main choice: " & WhichMain & " Import Choice: " & WizardSymbologyType)

            MakeWizardChart()

        Else
            'for the Wizard option, Z_OTHER_TYPES symbology options were all set in MilesOptions from the custom setting screens
            If InStr(ptemplatename, "multiplebaselin") > 0 Then
                'replace "multiplebaselines1", "multiplebaselines2", etc with "multiplebaselines"
                ptemplatename = "multiplebaselines"
            End If


            ' For builtin charts only, the template name and the major type are stored so the same
            ' choice can be re-selected on the next run. The storing happens after the
            ' multiple-baselines names have been collapsed to one name.
            If WhichMain = "builtin" Then
                'save as last template used so can re-activate it instantly the next time
                Saveregistrysetting("lasttemplateused", ptemplatename)
                'save as last major type choice too so can re-select that when you click make button again
                Saveregistrysetting("lastmajortypestring", majortypestring)
            End If

            'other template to use
            'notes: use.objproject.application.activewindowpage.selection.tasks not objproject.tasks - objproject.tasks messes things up


            If bIsFileXML = True Then
            Else
                'case where not importing XML file
                If tasks Is Nothing Then tasks = objproject.Application.ActiveSelection.Tasks

                ' For non-XML sources, tasks falls back to the active selection's tasks when it
                ' has not been set. The source file name and version are logged.
                Logthis2("Creating Milestones schedule from File: " & CStr(objproject.FullName) & " Project version: " & msprojectversion)

                Dim x As String
                ' Only the returned text x is logged.
                x = GetFullUpperCaseText(ptemplatename, ptemplatename)
                Logthis2("Main choice: " & WhichMain & " Import Choice: " & x)
            End If


                    ' Reset again so that only the two cases that set it to True cycle colours.
                    bCycleColors = False

                    'main program here

                    Select Case Trim(ptemplatename)

                        ' Select Case compares Trim(ptemplatename) exactly, so surrounding spaces
                        ' are ignored but letter case must match these lowercase labels. Most
                        ' cases call StandardOpts2, then set flags, then PutOutTasks, then adjust
                        ' columns that need tasks in place. A flag set after StandardOpts2 is the
                        ' value PutOutTasks sees.
                        Case "baselineplusactualswithstatus"

                            StandardOpts2()
                            iShowBaseline = 1
                            Try
                                ' The current date is reset once more here. A failure is logged as
                                ' E5 and does not stop the output.
                                SetTheCurrentDate("reset", objmilestones)
                            Catch ex As Exception
                                Logerrormessage("E5", "MakeMPchart")
                            End Try

                            PutOutTasks()

                        Case "basicgantt"

                            StandardOpts2()
                            PutOutTasks()

                        ' iShowBaseline is set after StandardOpts2, so 0 is the value in effect
                        ' for PutOutTasks in this case.
                        Case "basicgantt3"      'no plan symbols
                            StandardOpts2()

                            iShowBaseline = 0
                            bSetFontandSymbolSize = False

                            PutOutTasks()

                        ' All six symbol text lines are set to "none", and dependencies are
                        ' switched on. The dependencies setting is also saved to the registry, so
                        ' it still holds on later runs.
                        Case "basicgantt4"      'only baselines and one kind of milestone
                            StandardOpts2()
                            iShowBaseline = 0
                            StartSymbolTextLine1 = "none"
                            StartSymbolTextLine1 = "none"
                            StartSymbolTextLine1 = "none"
                            FinishSymbolTextLine1 = "none"
                            FinishSymbolTextLine2 = "none"
                            FinishSymbolTextLine3 = "none"
                            bSetFontandSymbolSize = False
                            setpercentcompleteforindividualbars = 1
                            icriticaltasksRed = 0
                            'show links
                            ganttshowdependencies = 1
                            Saveregistrysetting("ganttshowdependencies", ganttshowdependencies)
                            PutOutTasks()

                        ' The baseline flag is set to 1 after StandardOpts2, and this case needs
                        ' that value.
                        Case "basicgantt5"      'same but with plan symbols
                            'note need iShowBaseline=1 for this option
                            bSetFontandSymbolSize = False
                            StandardOpts2()
                            iShowBaseline = 1
                            bCycleColors = False
                            PutOutTasks()
                        ' Colours cycle from colour 1 with no baselines or links. The global
                        ' symbol size is applied before PutOutTasks and again after it, so 1.25 is
                        ' the last value set whatever the output did in between.
                        Case "basicgantt6"      'like basic gantt 4 but shading bars on critical path
                            ganttshowdependencies = 0
                            iCurrentColor = 1
                            bSetFontandSymbolSize = False

                            iShowBaseline = 0

                            bCycleColors = True
                            StandardOpts2()
                            pcurrentproject.setglobalsymbolsize(1.25)

                            PutOutTasks()
                            pcurrentproject.setglobalsymbolsize(1.25)
                        ' Identical in every step to basicgantt6.
                        Case "basicgantt7"      'like basic gantt 4 but shading bars on critical path
                            ganttshowdependencies = 0
                            iCurrentColor = 1
                            bSetFontandSymbolSize = False

                            iShowBaseline = 0

                            bCycleColors = True
                            StandardOpts2()
                            pcurrentproject.setglobalsymbolsize(1.25)

                            PutOutTasks()
                            pcurrentproject.setglobalsymbolsize(1.25)


                        ' Summary bars use display mode 2 with fill-to-status not ignored. Column
                        ' formatting for columns 1 and 11 is applied after PutOutTasks so that it
                        ' acts on the populated columns. Custom templates also blank the smart
                        ' column in column 2 and roll up to useroutlinelevel.
                        Case "basicgantt2"

                            StandardOpts2()
                            isBaselineOn = 0
                            pcurrentproject.setmiscproperty("summaryBarIgnoreFillToStatus", 0)

                            pcurrentproject.SetSummaryBarDisplay(2)
                            bSetFontandSymbolSize = False

                            setpercentcompleteforindividualbars = 1

                            PutOutTasks()
                            pcurrentproject.setcolumnproperty(1, "indent", 0.15)
                            pcurrentproject.setcolumnproperty(11, "textalign", 1)
                            pcurrentproject.setcolumnproperty(11, "fontstyle", 2)
                            pcurrentproject.setcolumnproperty(11, "fontsize", 9)

                            If WhichMain = "customtemplate" Then
                                pcurrentproject.setcolumnproperty(2, "SmartColumn", "none")
                                If useroutlinelevel > 0 Or useroutlinelevel < 20 Then
                                    pcurrentproject.RollUpTaskLines(useroutlinelevel)
                                End If
                            End If


                        ' This layout is not supported for XML sources. Exit Sub leaves
                        ' immediately, so none of the closing steps run: no logarithmic-view
                        ' restore, tag save or cleanup.
                        Case "compactgantt"

                            If bIsFileXML = True Then
                                SorryXMLFormat()
                                Exit Sub
                            End If
                            StandardOpts2()

                            ' Custom templates fix this layout at 33 lines per page.
                            If WhichMain = "customtemplate" Then pcurrentproject.setlinesperpage(33)


                            PutOutTasks()

                        ' Column tags are assigned before PutOutTasks and smart-column kinds after
                        ' it, and they are paired column by column. For example, column 3 is
                        ' tagged actualcost and then becomes smart column EV-AC, and column 15 is
                        ' tagged and then shown as values.
                        Case "condensedearnedvalue"

                            StandardOpts2()
                            pcurrentproject.setcolumnproperty(1, "columntag", "leave")
                            pcurrentproject.setcolumnproperty(2, "columntag", "leave")
                            pcurrentproject.setcolumnproperty(3, "columntag", "actualcost")
                            pcurrentproject.setcolumnproperty(4, "columntag", "baselinecost")
                            pcurrentproject.setcolumnproperty(5, "columntag", "name")
                            pcurrentproject.setcolumnproperty(11, "columntag", "leave")
                            pcurrentproject.setcolumnproperty(12, "columntag", "leave")
                            pcurrentproject.setcolumnproperty(13, "columntag", "leave")
                            pcurrentproject.setcolumnproperty(14, "columntag", "leave")
                            pcurrentproject.setcolumnproperty(15, "columntag", "values")

                            PutOutTasks()
                            pcurrentproject.setcolumnproperty(1, "SmartColumn", "EV-EV")
                            pcurrentproject.setcolumnproperty(2, "SmartColumn", "EV-PV")
                            pcurrentproject.setcolumnproperty(3, "SmartColumn", "EV-AC")
                            pcurrentproject.setcolumnproperty(4, "SmartColumn", "EV-BAC")
                            pcurrentproject.setcolumnproperty(11, "SmartColumn", "EV-SV")
                            pcurrentproject.setcolumnproperty(12, "SmartColumn", "EV-CV")
                            pcurrentproject.setcolumnproperty(13, "SmartColumn", "EV-SPI")
                            pcurrentproject.setcolumnproperty(14, "SmartColumn", "EV-CPI")
                            pcurrentproject.setcolumnproperty(15, "SmartColumn", "values")


                        ' Marked as not refreshable. Toolbox symbol text is made transparent only
                        ' for custom templates.
                        Case "costvariance2"
                            If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent()
                            StandardOpts2()
                            bRefreshable = False
                            PutOutTasks()

                        ' Custom templates get transparent symbol text before output. Other modes
                        ' instead get symbol size 1.15 and a column 1 indent after output.
                        Case "costandschedulestoplight"
                            'make custom dashboard report version()
                            If WhichMain = "customtemplate" Then
                                SetToolBoxSymbolTextTransparent()
                            End If
                            StandardOpts2()

                            bRefreshable = False

                            PutOutTasks()

                            If WhichMain <> "customtemplate" Then
                                pcurrentproject.setglobalsymbolsize(1.15)
                                pcurrentproject.setcolumnproperty(1, "Indent", 0.15)

                            End If

                        ' Value-set pattern: SetupTHEevvaluesets and the alignments come first,
                        ' then AddValueSet for each series, then output, and Setglobalvaluesets
                        ' runs last, after the tasks exist. For custom templates the chart is not
                        ' date-sensitive and baselines are shown.
                        Case "costaccountplan"
                            StandardOpts2()
                            SetupTHEevvaluesets()
                            SetValueSetAlignments()

                            AddValueSet("PV", 1)
                            AddValueSet("EV", 1)

                            If WhichMain = "customtemplate" Then
                                IsDateSensitive = 0
                                iShowBaseline = 1
                            End If

                            PutOutTasks()
                            Setglobalvaluesets()


                        ' The task output here goes through PutOutAllTasksStandardOptions instead
                        ' of PutOutTasks.
                        Case "costsummarywithgraph"

                            StandardOpts2()

                            PutOutAllTasksStandardOptions()

                        ' For custom templates, column 13 is made a calculation column before
                        ' StandardOpts2 and links are turned off. After output, toolbox symbol 1
                        ' shows the baseline and the summary bars are hidden.
                        Case "costvariance"
                            If WhichMain = "customtemplate" Then
                                pcurrentproject.setcolumnproperty(13, "Smartcolumn", "Calculation")
                            End If
                            StandardOpts2()
                            If WhichMain = "customtemplate" Then
                                ganttshowdependencies = 0
                            End If
                            PutOutTasks()

                            If WhichMain = "customtemplate" Then
                                pcurrentproject.settoolboxsymbolproperty(1, "Special", "Baseline")
                                pcurrentproject.SetSummaryBarDisplay(0)
                                pcurrentproject.setcolumnproperty(3, "Indent", 0.15)
                                pcurrentproject.setcolumnproperty(2, "TextAlign", 0)
                            End If

                        ' Value sets 1 and 2 get type "3" passed as a string. Because the call is
                        ' late bound, the string is passed as written. For modes other than custom
                        ' template, calculation column 2 then gets its indicator settings after
                        ' output.
                        Case "costvariance1"
                            StandardOpts2()
                            bRefreshable = False

                            pcurrentproject.setvaluesetproperty(1, "type", "3")
                            pcurrentproject.setvaluesetproperty(2, "type", "3")


                            PutOutTasks()

                            If WhichMain <> "customtemplate" Then
                                pcurrentproject.setcalculationcolumnproperties(2, "DisplayNumberAlso", 1)
                                pcurrentproject.setcalculationcolumnproperties(2, "IndicatorAlign", 1)
                                pcurrentproject.setcalculationcolumnproperties(2, "SymbolSize", 1.0)
                                pcurrentproject.setcolumnproperty(2, "NumberDecimals", 0)
                                pcurrentproject.setcolumnproperty(1, "Indent", 0.15)
                            End If
                        ' Three template names share this case. Five cost series are added with
                        ' mode 1, and the two index series are added with mode 2.
                        Case "cpispievfields", "cpispievfields(timephased)", "evcpispievfields"
                            StandardOpts2()
                            SetupTHEevvaluesets()
                            AddValueSet("PV", 1)
                            AddValueSet("EV", 1)
                            AddValueSet("AC", 1)
                            AddValueSet("Baseline Cost", 1)
                            AddValueSet("Cost", 1)
                            AddValueSet("SPI", 2)    'show number curve
                            AddValueSet("CPI", 2)

                            Setvaluesetalignments()

                            PutOutTasks()
                            Setglobalvaluesets()
                        Case "criticaltasks"

                            StandardOpts2()
                            If WhichMain = "customtemplate" Then
                                iShowBaseline = 1
                            End If

                            PutOutTasks()

                        ' Lines per page choose the bar symbol size. For example, 15 lines gives
                        ' 0.9, 22 gives 0.7, 28 gives 0.6, and 35 gives 0.5. A size of 0.5 fails
                        ' the greater-than-0.5 test, so the calculation column keeps its own size
                        ' in that case.
                        Case "currentvsexpectedcosts", "currentvsexpectedcosts(timephased)"

                            StandardOpts2()
                            SetupTHEevvaluesets()
                            Setvaluesetalignments()

                            AddValueSet("AC", 1)
                            AddValueSet("Baseline Cost", 1)

                            If WhichMain = "customtemplate" Then
                                bRefreshable = False
                                iShowBaseline = 1
                                'setting these two value sets are the only ones that can have barsteps - so need to set a few custom values
                                lSymbolSize = 0.9
                                If LinesPerPage > 20 Then lSymbolSize = 0.7
                                If LinesPerPage > 25 Then lSymbolSize = 0.6
                                If LinesPerPage > 30 Then lSymbolSize = 0.5
                                If lSymbolSize > 0.5 Then pcurrentproject.setcalculationcolumnproperties(12, "SymbolSize", lSymbolSize)
                                'set curve 1 and 2 to bar marker types
                                pcurrentproject.setcolumnproperty(12, "Smartcolumn", "Values")
                            End If

                            PutOutTasks()

                            ' Column 12 is set to Values again after output, for custom templates
                            ' only.
                            If WhichMain = "customtemplate" Then
                                pcurrentproject.setcolumnproperty(12, "Smartcolumn", "Values")
                            End If
                            Setglobalvaluesets()


                        ' These two cases skip StandardOpts2 and set only the baseline flag before
                        ' output.
                        Case "currentplan"
                            iShowBaseline = 0
                            PutOutTasks()
                        Case "currentplanplusbaseline"
                            iShowBaseline = 1

                            PutOutTasks()

                        ' After output, custom templates are rolled up to the user outline level,
                        ' which was kept within 1 to 20 earlier.
                        Case "detailedgantt", "projectstatusreport"
                            StandardOpts2()
                            PutOutTasks()
                            If WhichMain = "customtemplate" Then
                                If useroutlinelevel > 0 Or useroutlinelevel < 20 Then
                                    pcurrentproject.RollUpTaskLines(useroutlinelevel)
                                End If
                            End If
                        ' Four cost series with mode 1. For custom templates, links are off and
                        ' baselines are on during output.
                        Case "dashboardchart6", "dashboardchart7", "dashboardchart8", "dashboardchart9", "projectdashboard0"
                            StandardOpts2()
                            SetupTHEevvaluesets()
                            SetValueSetAlignments()
                            AddValueSet("PV", 1)
                            AddValueSet("EV", 1)
                            AddValueSet("AC", 1)
                            AddValueSet("Baseline Cost", 1)


                            If WhichMain = "customtemplate" Then
                                SetToolBoxSymbolTextTransparent()
                                pcurrentproject.SetShowLinks("Off")
                                iShowBaseline = 1

                            End If

                            PutOutTasks()
                            Setglobalvaluesets()

                        ' Custom templates turn links off for output and back on afterwards.
                        ' dashboardchart5 alone gets a Values smart column in column 2, and then
                        ' the chart is refreshed.
                        Case "dashboardchart4", "dashboardchart5"

                            StandardOpts2()

                            If WhichMain = "customtemplate" Then
                                SetToolBoxSymbolTextTransparent()
                                pcurrentproject.SetShowLinks("Off")
                                iShowBaseline = 1
                            End If

                            PutOutTasks()

                            If WhichMain = "customtemplate" Then
                                pcurrentproject.SetShowLinks("on")
                            End If

                            If ptemplatename = "dashboardchart5" Then
                                pcurrentproject.setcolumnproperty(2, "SmartColumn", "Values")
                            End If

                            pcurrentproject.Refresh()

                        ' Unlike condensedearnedvalue, both the smart columns and the tags are set
                        ' before StandardOpts2 and output. After a full refresh, each line from 1
                        ' to numberOfLines is refreshed one by one. When numberOfLines is 0, the
                        ' loop body never runs.
                        Case "earnedvaluedashboard"
                            'earned value dashboard report (an example of a custom dashboard report!)

                            pcurrentproject.setcolumnproperty(1, "SmartColumn", "EV-PV")
                            pcurrentproject.setcolumnproperty(2, "SmartColumn", "EV-EV")
                            pcurrentproject.setcolumnproperty(3, "SmartColumn", "EV-AC")
                            pcurrentproject.setcolumnproperty(4, "SmartColumn", "EV-BAC")
                            pcurrentproject.setcolumnproperty(12, "SmartColumn", "EV-SV")
                            pcurrentproject.setcolumnproperty(13, "SmartColumn", "EV-CV")
                            pcurrentproject.setcolumnproperty(14, "SmartColumn", "EV-CPI")

                            pcurrentproject.setcolumnproperty(1, "columntag", "leave")
                            pcurrentproject.setcolumnproperty(2, "columntag", "leave")
                            pcurrentproject.setcolumnproperty(3, "columntag", "actualcost")
                            pcurrentproject.setcolumnproperty(4, "columntag", "baselinecost")

                            pcurrentproject.setcolumnproperty(12, "columntag", "leave")
                            pcurrentproject.setcolumnproperty(13, "columntag", "leave")
                            pcurrentproject.setcolumnproperty(14, "columntag", "leave")

                            StandardOpts2()
                            If WhichMain = "customtemplate" Then
                                SetToolBoxSymbolTextTransparent()
                                iShowBaseline = 1
                            End If
                            PutOutTasks()
                            pcurrentproject.Refresh()

                            numberOfLines = SmartStringToInt(pcurrentproject.getnumberoflines(), 10)
                            For lastTaskLine = 1 To numberOfLines
                                pcurrentproject.refreshtask(lastTaskLine)
                            Next lastTaskLine

                        Case "evspipercentagebar", "spipercentagebar"

                            'set symbols to percent bars
                            iShowBaseline = 1
                            ' The bar type and bar string come from the registry, with defaults
                            ' "number" and "spi". The string is placed in columnleft(2) before
                            ' StandardOpts2 runs.
                            spibartype = Getregistrysetting("spibartype", "number")
                            spibarstring = Getregistrysetting("spibarstring", "spi")
                            columnleft(2) = spibarstring

                            StandardOpts2()

                            PutOutTasks()

                            ' Both template names are reduced to one after output, so every later
                            ' test of ptemplatename sees "evspipercentagebar". Symbol fill to
                            ' status is switched on.
                            ptemplatename = "evspipercentagebar"
                            pcurrentproject.setsymbolfilltostatus("On")
                        ' Custom templates also add a Remaining Funds series of type 3 that reads
                        ' column 5. Column 5 is the "Remaining Cost" entry placed in columnleft
                        ' just above. This value set is addressed by name instead of by number,
                        ' and its type is applied again after output.
                        Case "evplusremainingfunds", "evplusremainingfunds(timephased)", "ev+remainingfunds"
                            StandardOpts2()
                            SetupTHEevvaluesets()
                            SetValueSetAlignments()

                            AddValueSet("Cost", 1)
                            AddValueSet("EV", 1)
                            AddValueSet("AC", 1)

                            If WhichMain = "customtemplate" Then

                                AddValueSet("Remaining Funds", 1)
                                IsDateSensitive = 0
                                columnleft(1) = "Name"
                                columnleft(2) = "CV"
                                columnleft(4) = "%complete"
                                columnleft(3) = "SV"
                                columnleft(5) = "Remaining Cost"
                                bRemainingCost = True
                                bRemainingCost = True
                                pcurrentproject.setvaluesetproperty("Remaining Funds", "Type", 3)
                                pcurrentproject.setvaluesetproperty("Remaining Funds", "Type3Column", 5)
                                pcurrentproject.setvaluesetproperty("Remaining Funds", "Show", "GraphCumulativeOn")
                                pcurrentproject.SetShowLinks("Off")
                                Setvaluesetalignments()

                                iShowBaseline = 1
                            End If

                            PutOutTasks()
                            Setglobalvaluesets()

                            If WhichMain = "customtemplate" Then
                                IsDateSensitive = 0
                                pcurrentproject.setvaluesetproperty("Remaining Funds", "Type", 3)
                            End If


                        ' Output goes through Finishdatesxml, not PutOutTasks. Modes other than
                        ' custom template colour critical tasks red, and project summary bars are
                        ' added.
                        Case "finishdates"
                            setpercentcompleteforindividualbars = 1
                            StandardOpts2()

                            If WhichMain <> "customtemplate" Then icriticaltasksRed = 1
                            iAddProjectSummaryBars = 1

                            Finishdatesxml()
                        ' The same steps as finishdates, except that iAddProjectSummaryBars is not
                        ' assigned here. The shared flag therefore keeps whatever value it already
                        ' had.
                        Case "finishdates+cost"
                            setpercentcompleteforindividualbars = 1
                            StandardOpts2()

                            If WhichMain <> "customtemplate" Then icriticaltasksRed = 1
                            Finishdatesxml()
                        ' For modes other than custom template, summary bar display 2 and
                        ' fill-to-status off are applied before Finishdatesxml and again after it,
                        ' together with symbol size 1.0. These are the last values set.
                        Case "finishdatesrolledup", "milestones-finishdatesrolleduptosummarylevel", "finishdatesrolleduptosummarylevel"
                            setpercentcompleteforindividualbars = 1
                            StandardOpts2()

                            pcurrentproject.setsummarybardisplay(2)

                            If WhichMain <> "customtemplate" Then
                                icriticaltasksRed = 1
                                pcurrentproject.setsymbolfilltostatus("off")
                                pcurrentproject.setconnectorfilltostatus("off")

                            End If

                            iAddProjectSummaryBars = 1

                            Finishdatesxml()
                            If WhichMain <> "customtemplate" Then pcurrentproject.setglobalsymbolsize(1.0)
                            If WhichMain <> "customtemplate" Then pcurrentproject.setsummarybardisplay(2)
                            If WhichMain <> "customtemplate" Then pcurrentproject.setsymbolfilltostatus("off")
                            If WhichMain <> "customtemplate" Then pcurrentproject.setconnectorfilltostatus("off")

                        ' The stoplight column is set to 10 before output. Modes other than custom
                        ' template then turn column 1 into a Values smart column.
                        Case "finishvariance"
                            setpercentcompleteforindividualbars = 1
                            If WhichMain <> "customtemplate" Then icriticaltasksRed = 1

                            StandardOpts2()
                            StoplightColumnnumber = 10

                            PutOutTasks()
                            If WhichMain <> "customtemplate" Then
                                pcurrentproject.setcolumnproperty(1, "SmartColumn", "Values")
                                pcurrentproject.setcolumnproperty(11, "Textalign", 0)
                            End If
                        Case "dashboardsummarychart"
                            iShowBaseline = 1

                            StandardOpts2()
                            PutOutTasks()
                        ' The current date is taken from ProjectCurrentDate in short string form
                        ' before output, and baselines are hidden.
                        Case "ganttbars-current"

                            StandardOpts2()
                            iShowBaseline = 0

                            SetTheCurrentDate(FormatTheDateStringShort(ProjectCurrentDate), objmilestones)

                            PutOutTasks()

                        Case "ganttbars-currentandbaseline"

                            StandardOpts2()
                            iShowBaseline = 1
                            SetTheCurrentDate(FormatTheDateStringShort(ProjectCurrentDate), objmilestones)
                            PutOutTasks()
                        ' The two custom-symbology cases below run the same three steps and differ
                        ' only in their labels.
                        Case "ganttbars-custom", "ganttbars-customsymbology2"


                            StandardOpts2()
                            SetTheCurrentDate(FormatTheDateStringShort(ProjectCurrentDate), objmilestones)
                            PutOutTasks()
                        Case "ganttbars-customsymbology"

                            StandardOpts2()
                            SetTheCurrentDate(FormatTheDateStringShort(ProjectCurrentDate), objmilestones)
                            PutOutTasks()

                        ' Column 1 and the date-sensitivity changes for custom templates come
                        ' after PutOutTasks and Setglobalvaluesets, so they affect only the steps
                        ' that run later.
                        Case "graphbelowschedule", "graphbelowschedule(timephased)"

                            StandardOpts2()
                            SetupTHEevvaluesets()
                            SetValueSetAlignments()
                            AddValueSet("PV", 1)
                            AddValueSet("EV", 1)
                            PutOutTasks()
                            Setglobalvaluesets()
                            If WhichMain = "customtemplate" Then
                                pcurrentproject.setcolumnproperty(1, "SmartColumn", "none")
                                IsDateSensitive = 0
                            End If
                        ' Four series are added. Custom templates set alignments and size 1 before
                        ' output and turn off date sensitivity after it. Setglobalvaluesets runs
                        ' after output in every mode.
                        Case "graphonschedule", "graphonschedule(timephased)"


                            StandardOpts2()
                            SetupTHEevvaluesets()
                            SetValueSetAlignments()
                            AddValueSet("Baseline Cost", 1)
                            AddValueSet("EV", 1)
                            AddValueSet("PV", 1)
                            AddValueSet("AC", 1)

                            If WhichMain = "customtemplate" Then

                                SetValueSetAlignments()
                                IsDateSensitive = 0
                                SetValueSetAlignments()
                                pcurrentproject.setglobalsymbolsize(1)
                            End If
                            PutOutTasks()
                            If WhichMain = "customtemplate" Then
                                Setglobalvaluesets()
                                IsDateSensitive = 0
                            End If
                            Setglobalvaluesets()


                        ' A Gantt view is applied before the tasks are written.
                        Case "multipleprojectstodolist"
                            StandardOpts2()
                            ApplyAGanttView()
                            PutOutTasks()
                        ' No StandardOpts2 call here. bsetupthecolumns is cleared before output,
                        ' and custom templates blank column 2 afterwards.
                        Case "nocolumns"

                            bsetupthecolumns = False
                            If WhichMain = "customtemplate" Then
                                pcurrentproject.SetSummaryBarDisplay(2)
                                pcurrentproject.setmiscproperty("summaryBarIgnoreFillToStatus", 0)
                                iShowBaseline = 1
                            End If

                            PutOutTasks()

                            If WhichMain = "customtemplate" Then
                                pcurrentproject.setcolumnproperty(2, "SmartColumn", "none")
                            End If

                        ' For custom templates, symbols 1 and 2 get date position 13 and
                        ' automation dependency mode is off. Output goes through Finishdatesxml
                        ' with project summary bars.
                        Case "projectreport"
                            StandardOpts2()
                            If WhichMain <> "customtemplate" Then icriticaltasksRed = 1
                            If WhichMain = "customtemplate" Then

                                pcurrentproject.settoolboxsymbolproperty(1, "DatePosition", 13)
                                pcurrentproject.settoolboxsymbolproperty(2, "DatePosition", 13)
                                pcurrentproject.setautomationdependencymode("off")

                            End If

                            iAddProjectSummaryBars = 1

                            Finishdatesxml()

                        Case "projectdashboard", "projectfundingdashboard"

                            StandardOpts2()

                            If WhichMain = "customtemplate" Then
                                SetToolBoxSymbolTextTransparent()

                            End If
                            PutOutTasks()
                            If WhichMain = "customtemplate" Then
                                pcurrentproject.SetShowLinks("on")
                            End If


                        ' The stoplight columns are fixed at 13 and 14 before output, and links
                        ' end up on in every mode.
                        Case "projectstatusreport1"
                            StandardOpts2()
                            If WhichMain = "customtemplate" Then
                                SetToolBoxSymbolTextTransparent()
                            End If

                            ScheduleStopLightColumn = 13
                            CostStoplightcolumn = 14
                            iShowBaseline = 1
                            PutOutTasks()
                            pcurrentproject.SetShowLinks("on")
                        ' Links are off and rows are autosized before output in both modes.
                        Case "projectstatusreport2", "projectstatusreport6"
                            StandardOpts2()
                            If WhichMain = "customtemplate" Then
                                SetToolBoxSymbolTextTransparent()
                            End If

                            pcurrentproject.SetShowLinks("off")
                            pcurrentproject.autosizerows(1)
                            PutOutTasks()

                        ' These reports skip StandardOpts2. Custom templates get transparent
                        ' symbol text before output and links turned on after it.
                        Case "projectstatusreport8", "projectstatusreport9", "projectstatusreport10"

                            If WhichMain = "customtemplate" Then
                                SetToolBoxSymbolTextTransparent()
                            End If


                            PutOutTasks()
                            If WhichMain = "customtemplate" Then
                                pcurrentproject.SetShowLinks("on")
                            End If

                        ' Date sensitivity and dependencies are on. Custom templates hold links
                        ' off and baselines hidden during output, then turn links on and blank
                        ' column 2 afterwards.
                        Case "roadmap"
                            StandardOpts2()

                            IsDateSensitive = 1
                            ganttshowdependencies = 1

                            If WhichMain = "customtemplate" Then
                                ganttshowdependencies = 1
                                pcurrentproject.SetShowLinks("off")

                                If bIsFileXML = False Then
                                    SetTheCurrentDate(FormatTheDateStringShort(ProjectCurrentDate), objmilestones)
                                End If
                                iShowBaseline = 0
                                pcurrentproject.setmiscproperty("summaryBarIgnoreFillToStatus", 0)
                            End If

                            If iShowTaskShading = 0 Then
                            End If

                            PutOutTasks()

                            If WhichMain = "customtemplate" Then
                                pcurrentproject.SetShowLinks("on")
                                pcurrentproject.setcolumnproperty(2, "SmartColumn", "none")
                                IsDateSensitive = 0
                            End If
                        ' Project summary bars are off. Links are switched off and column 5
                        ' becomes a Values smart column after output.
                        Case "roadmapwithindicators"
                            StandardOpts2()
                            bRefreshable = True
                            iAddProjectSummaryBars = 0


                            PutOutTasks()
                            pcurrentproject.SetShowLinks("off")

                            pcurrentproject.setcolumnproperty(5, "SmartColumn", "Values")

                        ' XML input stops the routine here with no closing steps. For other input
                        ' this case sets nothing and writes no tasks, and control goes on to
                        ' Checkfornotasks.
                        Case "scatterchart"
                            If bIsFileXML Then
                                SorryXMLFormat()
                                Exit Sub
                            End If

                        ' Handled in the same way as scatterchart.
                        Case "spacesaver"
                            If bIsFileXML Then
                                SorryXMLFormat()
                                Exit Sub
                            End If


                        ' Summary and no-links flags are set, and output goes through
                        ' PutOutSlippingTasks.
                        Case "slippingtasks"
                            StandardOpts2()
                            If WhichMain = "customtemplate" Then
                                SetToolBoxSymbolTextTransparent()
                            End If
                            bSummary = True
                            DontDoLinks = 1    'no links
                            PutOutSlippingTasks()
                            If WhichMain = "customtemplate" Then
                                pcurrentproject.SetShowLinks("on")
                            End If

                        ' Baselines are shown, and output uses the default task writer.
                        Case "statusstoplight"
                            StandardOpts2()
                            iShowBaseline = 1

                            PutOutTasks()

                        ' The status date line is shown and the chart is date-sensitive.
                        Case "statusline"
                            StandardOpts2()

                            IsDateSensitive = 1
                            pcurrentproject.setmiscproperty("ShowStatusDateLine", 1)
                            PutOutTasks()

                        Case "stoplightvariety"
                            StandardOpts2()
                            If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent()

                            PutOutTasks()
                            If WhichMain = "customtemplate" Then
                                pcurrentproject.SetShowLinks("on")
                            End If

                        ' The legend height is set to 1.0 after output in both modes.
                        Case "stoplightusinganumberfield"
                            StandardOpts2()
                            If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent()

                            PutOutTasks()
                            pcurrentproject.setlegendheight(1.0)
                            If WhichMain = "customtemplate" Then
                                pcurrentproject.SetShowLinks("on")
                            End If
                        ' Column 1 is indented before output. Custom templates place the text of
                        ' toolbox symbols 2 and 4 at position 7 with a transparent background. The
                        ' legend and baselines are on.
                        Case "stoplightindicators"
                            StandardOpts2()
                            bRefreshable = True
                            pcurrentproject.setcolumnproperty(1, "Indent", 0.1)
                            If WhichMain = "customtemplate" Then
                                pcurrentproject.settoolboxsymbolproperty(2, "TextPosition", 7)
                                pcurrentproject.settoolboxsymbolproperty(4, "TextPosition", 7)
                                pcurrentproject.settoolboxsymbolproperty(2, "TextBack", "Transparent")
                                pcurrentproject.settoolboxsymbolproperty(4, "TextBack", "Transparent")
                            End If
                            iShowBaseline = 1
                            iShowLegend = 1
                            PutOutTasks()

                        ' For custom templates, column 13 is blanked before StandardOpts2. Output
                        ' uses PutOutAllTasksStandardOptions.
                        Case "toplevelwithcostpluswork"
                            If WhichMain = "customtemplate" Then pcurrentproject.setcolumnproperty(13, "SmartColumn", "none")
                            StandardOpts2()
                            PutOutAllTasksStandardOptions()
                        ' Outline level 2 replaces the clamped user level. Stoplights use columns
                        ' 11 and 12. The last two link calls turn links off, so links end up off
                        ' in both modes, and then rows are autosized.
                        Case "topleveltasks"
                            StandardOpts2()
                            If WhichMain = "customtemplate" Then
                                SetToolBoxSymbolTextTransparent()
                                pcurrentproject.SetShowLinks("Off")
                                iShowBaseline = 1
                            End If
                            useroutlinelevel = 2

                            StoplightColumnnumber = 11
                            ScheduleStopLightColumn = 11
                            CostStoplightcolumn = 12
                            iShowBaseline = 1
                            PutOutTasks()
                            If WhichMain = "customtemplate" Then pcurrentproject.SetShowLinks("on")
                            pcurrentproject.SetShowLinks("off")
                            pcurrentproject.SetShowLinks("off")
                            pcurrentproject.autosizerows(1)

                        ' Output goes through PutOutUnstartedTasks with no links. Columns 1 and 2
                        ' are hidden afterwards.
                        Case "unstartedtasks"
                            StandardOpts2()
                            If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent()

                            DontDoLinks = 1    'no links
                            PutOutUnstartedTasks()
                            pcurrentproject.setcolumnproperty(1, "hidden", "yes")
                            pcurrentproject.setcolumnproperty(2, "hidden", "yes")
                            If WhichMain = "customtemplate" Then pcurrentproject.SetShowLinks("on")

                        ' The legend height is 0.4. Column 14 gets width 0.14 after output.
                        Case "variancestoplights"

                            StandardOpts2()
                            bRefreshable = False
                            pcurrentproject.SetLegendHeight(0.4)
                            PutOutTasks()
                            pcurrentproject.setcolumnwidth(14, 0.14)

                        ' XML sources tag column 4 as iscritical before output. That column is
                        ' hidden afterwards, and columns 11 to 15 all become Values smart columns.
                        Case "variancestoplights2"
                            StandardOpts2()
                            If bIsFileXML Then pcurrentproject.setcolumnproperty(4, "ColumnTag", "iscritical")

                            bRefreshable = False

                            PutOutTasks()

                            For i = 11 To 15
                                pcurrentproject.setcolumnproperty(i, "SmartColumn", "Values")
                            Next i

                            pcurrentproject.setcolumnproperty(4, "Hidden", "Yes")
                        Case "wallsizedgantt"
                            StandardOpts2()
                            PutOutTasks()
                        ' This case has no output call. Custom templates set symbol 2's type and
                        ' black colours on both sides of a global symbol size of 0.5.
                        Case "zerodurationtasks"
                            StandardOpts2()
                            If WhichMain = "customtemplate" Then
                                pcurrentproject.settoolboxsymbolproperty(2, "Type", 41)
                                pcurrentproject.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 0))
                                pcurrentproject.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))

                                pcurrentproject.setglobalsymbolsize(0.5)

                                pcurrentproject.settoolboxsymbolproperty(2, "Type", 41)
                                pcurrentproject.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 0))
                                pcurrentproject.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))

                            End If


                        ' Any name without its own label lands here, including finishvariance2,
                        ' multiplebaselines and percentcompletebargraph. It uses the standard
                        ' options and the default task writer.
                        Case Else
                            StandardOpts2()
                            If WhichMain = "customtemplate" Then
                                SetToolBoxSymbolTextTransparent()
                                pcurrentproject.SetShowLinks("Off")
                                iShowBaseline = 1
                            End If
                            PutOutTasks()
                            If WhichMain = "customtemplate" Then pcurrentproject.SetShowLinks("on")
                    End Select

            ' Runs after every case that does not exit early, including scatterchart and
            ' spacesaver for non-XML input.
            Checkfornotasks()

            pcurrentproject.setmiscproperty("DependencyMode", 0)

            ' Chart start and end dates are reset here for every template except
            ' percentcompletebargraph and names beginning with "code".
            If Not ptemplatename = "percentcompletebargraph" Then
                If Not Left(ptemplatename, 4) = "code" Then
                    Call SetTheStartAndEndDatesAfterMakingSchedule()
                End If
            End If

            '----------------------------------------------------------------------
            '                               DONE CREATING SCHEDULE
            If WhichMain <> "customtemplate" Then
                If IusingCustomCodedTemplate = 0 And IusingCustomCodedTemplate = 0 Then
                    ' Best fit is applied only outside custom templates and only when no custom
                    ' coded template is in use. iReduceRows chooses the autosize argument: 1 when
                    ' it is 1, otherwise 0.
                    If iSetBestFit = 1 Then 'for best fit, autosizerows is one, reduce blank rows is zero
                        If iReduceRows = 1 Then
                            pcurrentproject.autosizerows(1)  'shade rows and autosize
                        Else
                            pcurrentproject.autosizerows(0)  'shade rows and autosize
                        End If

                    End If
                End If


            End If
            ' Symbols are sorted once, before the full refresh, if the flag set at the start is
            ' still True.
            If bNeedToSortSymbols = True Then pcurrentproject.sortsymbols(0)
            pcurrentproject.Refresh()

            'for custom template old style shading was removed before to allow user to easily turn this option on and off

            If WhichMain <> "custom" And WhichMain <> "coded" Then
                ' This runs unless WhichMain is exactly "custom" or "coded". "customtemplate",
                ' "wizard" and "builtin" all pass the test.
                Setshadowsandhighlights()

            End If
            pcurrentproject.setcurrentpage(1)
            Dim propresult As String


            ' Every column from 1 to 20 tagged "name" whose indent amount reads as 0 gets an
            ' indent of 0.15. Both the indent step and the date headings are skipped for
            ' codedsymbolsandbars and codedoutlined.
            If Not ptemplatename = "codedsymbolsandbars" And Not ptemplatename = "codedoutlined" Then
                For i = 1 To 20
                    propresult = pcurrentproject.getcolumnproperty(i, "columntag")
                    If propresult = "name" Then
                        dblIndentAmount = Smartstringtodouble(pcurrentproject.getcolumnproperty(i, "Indentamount"))

                        If dblIndentAmount = 0 Then
                            pcurrentproject.setcolumnproperty(i, "Indent", 0.15)
                        End If
                    End If
                Next i
                ' setdateheadings is still 1 here unless the custom-template branch cleared it.
                If setdateheadings = 1 Then
                    Call SetDateHeadingsNew()
                End If
            End If

            ' Restores the logarithmic view that was switched off at the start of the build.
            If iLogView = 1 Then pcurrentproject.setLogarithmicView(1)

            ' Schedule tags are saved before the final milestone refresh and the status update.
            SaveScheduleTags()
            Refreshmilestones()
            '----------------------------------------------------------------------------------------------
            Refreshstatusform("Import Complete.")

            pcurrentproject.SetMiscProperty("PromptForFilenameAfterFirstSave", 0)
            Dim sDefPPT As String
            ' A registry value of "yes", in any case, sends the result to Copymilestopower and
            ' ends with CleanupAndEnd. Otherwise the window is maximized, the chart refreshed and
            ' Cleanupwithmessage called. In both paths the task count is logged only when it is
            ' above zero, and the schedule is kept open.
            sDefPPT = Getregistrysetting("PowerPoint", "no")
            If LCase(sDefPPT) = "yes" Then
                bProjectToPowerPoint = True
                If NTotalTasksImported > 0 Then
                    Logthis2("Import Complete. " & NTotalTasksImported & " tasks imported.  Copying results to PowerPoint")

                Else
                    Logthis2("Import Complete.  Copying results to PowerPoint")

                End If

                Logthis2(" -------------------------------------------")
                Logthis2(" ")
                Copymilestopower()
                pcurrentproject.KeepScheduleOpen()
                CleanupAndEnd()
            Else
                pcurrentproject.maximizewindow()

                If NTotalTasksImported > 0 Then

                    Logthis2("Import Complete. " & NTotalTasksImported & " tasks imported.")
                Else
                    Logthis2("Import Complete")
                End If
                Logthis2(" -------------------------------------------")
                Logthis2(" ")
                pcurrentproject.refresh()
                pcurrentproject.KeepScheduleOpen()
                Cleanupwithmessage()
            End If

        End If

        ' Releases the late-bound reference. This is reached by the wizard path and by the normal
        ' end of the other path, but not by the cases that use Exit Sub.
        pcurrentproject = Nothing

    End Sub

End Module
