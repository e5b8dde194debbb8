' Loads and saves the wizard's user settings, and sets the startup state that the dialog pages
' rely on. All values live in module-level globals shared with the rest of the module.
' InitializeMainDialogBoxCommon clears the page flags, calls Getsetregistrysettings(1) to load
' stored values, and then overwrites several of them (ptemplatename, LinesPerPage, iShowLegend,
' iOverrideTitle). Any other argument writes the current globals back. InitializeMainPhase1 is a
' separate entry that sets interface, invocation and help-file state. Each key is read through
' Getregistrysetting or Getregistrysettinginteger with a default, and saved through
' Saveregistrysetting.
Option Strict Off
Option Explicit On

Imports CyvoVex.MPCWizFns

Partial Module MPCWizMain

    ''' <summary>
    ''' Passing 1 loads every setting into the globals, and any other value saves them. The load
    ''' path runs in one Try, so the first exception stops it. The save path uses two Try blocks, so
    ''' a failure while saving the columns does not stop the remaining settings from being written.
    ''' Not every key is handled both ways: MSProjectFileName, NumberSymbolText, refreshnotes and
    ''' the symbol text lines are only read, while columnleft/columnright, customptemplatename and
    ''' minortypestring are only written.
    ''' </summary>
    Public Sub Getsetregistrysettings(ByRef getset As Integer)
        FNname = "getsetregistrysettings"

        Dim registryname As String
        Dim stemp, stemp2, stemp3, tempstr1 As String
        Dim icount As String
        If getset = 1 Then
            ' Get Registry
            customtemplatestring = GetSetting("milestones", "cyvovex", "customtemplates", "none")
            ' GetTitles runs before any setting below is loaded, so it sees the globals as they
            ' stood before this load.
            Call GetTitles()
            Try
                icount = "1"

                ' The locals registryname and tempstr1 swap roles from one setting to the next,
                ' and only the argument order counts: the first argument is the key and the second
                ' is the default. For graph2type below, tempstr1 holds the key and registryname
                ' holds the default "line".
                registryname = "graph1type"
                tempstr1 = "line"
                ' The graph types and majortypestring are lowercased, so "Bar" stored in the
                ' registry arrives as "bar".
                Graph1Type = LCase(Getregistrysetting(registryname, tempstr1))

                tempstr1 = "graph2type"
                registryname = "line"
                Graph2Type = LCase(Getregistrysetting(tempstr1, registryname))

                registryname = "stoplight1"
                tempstr1 = "none"
                ganttstoplight1 = Getregistrysetting(registryname, tempstr1)

                tempstr1 = "stoplight2"
                registryname = "none"
                ganttstoplight2 = Getregistrysetting(tempstr1, registryname)

                registryname = "stoplight3"
                tempstr1 = "none"
                ganttstoplight3 = Getregistrysetting(registryname, tempstr1)

                tempstr1 = "stoplight4"
                registryname = "none"
                ganttstoplight4 = Getregistrysetting(tempstr1, registryname)

                registryname = "stoplight5"
                tempstr1 = "none"
                ganttstoplight5 = Getregistrysetting(registryname, tempstr1)

                tempstr1 = "GraphUnits"
                registryname = "Monthly"
                GraphUnits = Getregistrysetting(tempstr1, registryname)

                registryname = "ptemplatename"
                tempstr1 = "basicgantt"
                ptemplatename = Getregistrysetting(registryname, tempstr1)

                tempstr1 = "majortypestring"
                registryname = "gantt"
                majortypestring = LCase(Getregistrysetting(tempstr1, registryname))

                registryname = "MSProjectFileName"
                tempstr1 = "none"
                MSProjectFileName = Getregistrysetting(registryname, tempstr1)

                tempstr1 = "showstoplightcomparecolumns"
                ' Option Strict Off lets the integer 0 go into the String registryname, where it
                ' becomes "0" and serves as the default.
                registryname = 0
                Ganttshowstoplightcomparecolumns = Getregistrysettinginteger(tempstr1, registryname)

                icount = "2"

                ' Each connector slot has its own default (0, 1, 2, 3 for slots 1 to 4), so with
                ' nothing stored the four slots still differ.
                ganttoptionalconnector(1) = Getregistrysettinginteger("OptionalConnector1", 0)
                ganttoptionalconnector(2) = Getregistrysettinginteger("OptionalConnector2", 1)

                ganttoptionalconnector(3) = Getregistrysettinginteger("OptionalConnector3", 2)
                ganttoptionalconnector(4) = Getregistrysettinginteger("OptionalConnector4", 3)

                tempstr1 = "ganttshowdependencies" 'pc; include in macro
                registryname = 0
                ganttshowdependencies = Getregistrysettinginteger(tempstr1, registryname)
                Logthis("ganttshowdependencies=" & ganttshowdependencies, "getreg")

                tempstr1 = "ganttshowcurrentdateline"
                registryname = "0"
                ganttshowcurrentdateline = Getregistrysettinginteger(tempstr1, registryname)

                registryname = "graphcum1"
                tempstr1 = "0"
                graphcum1 = Getregistrysettinginteger(registryname, tempstr1)

                tempstr1 = "graphcum2"
                registryname = "0"
                graphcum2 = Getregistrysettinginteger(tempstr1, registryname)

                registryname = "ganttshowstatusline"
                tempstr1 = "0"
                ganttshowstatusline = Getregistrysettinginteger(registryname, tempstr1)

                tempstr1 = "iOverrideTitle" 'not included in macro
                registryname = "0"
                iOverrideTitle = Getregistrysettinginteger(tempstr1, registryname)

                ' This value does not last: the "showlegend" read further down assigns iShowLegend
                ' again, so that key wins whenever the load gets that far.
                registryname = "iShowLegend"
                tempstr1 = "0"
                iShowLegend = Getregistrysettinginteger(registryname, tempstr1) 'not in macro

                tempstr1 = "iShowNotesOnSchedule"
                registryname = "0"
                iShowNotesOnSchedule = Getregistrysettinginteger(tempstr1, registryname)

                registryname = "iBestFit" 'pc needs in codedsummary macro
                tempstr1 = "0"
                iSetBestFit = Getregistrysettinginteger(registryname, tempstr1)

                tempstr1 = "icriticaltasksred"
                registryname = "0"
                icriticaltasksRed = Getregistrysettinginteger(tempstr1, registryname)

                registryname = "isDateSensitive"
                tempstr1 = "0"
                isDateSensitive = Getregistrysettinginteger(registryname, tempstr1)

                tempstr1 = "NumberSymbolText" 'only for pj
                registryname = "1"
                iNumberTheSymbolText = Getregistrysettinginteger(tempstr1, registryname)

                registryname = "iShowBaseline"
                tempstr1 = "0"
                iShowBaseline = Getregistrysettinginteger(registryname, tempstr1)

                tempstr1 = "iAddProjectSummaryBars"
                registryname = "1"
                iAddProjectSummaryBars = Getregistrysettinginteger(tempstr1, registryname)

                registryname = "LinesPerPage"
                tempstr1 = "0"
                LinesPerPage = Getregistrysettinginteger(registryname, tempstr1)

                tempstr1 = "Milesxpos" 'pc only?
                registryname = "0"
                Milesxpos = Getregistrysettinginteger(tempstr1, registryname)

                registryname = "Milesypos"
                tempstr1 = "0"
                Milesypos = Getregistrysettinginteger(registryname, tempstr1)


                ' Keeps copies of the two values as just loaded, so later changes to
                ' majortypestring and ptemplatename can be compared against or restored from them.
                origmajortypestring = majortypestring
                origtemplatename = ptemplatename


                icount = "3"
                ' For a custom template the page size and paper string are not loaded, and
                ' pagesizex, pagesizey and papersizestring keep whatever they held before.
                If WhichMain <> "customtemplate" Then

                    tempstr1 = "pagesizex"
                    registryname = "11"
                    stemp = Getregistrysetting(tempstr1, registryname)

                    registryname = "pagesizey"
                    tempstr1 = "8.5"
                    stemp2 = Getregistrysetting(registryname, tempstr1)

                    ' Both the read and the save turn commas into dots, so the stored value always
                    ' uses a dot. A value that cannot be parsed throws, and the rest of this block is
                    ' skipped through E1.
                    stemp = Replace(stemp, ",", ".")
                    stemp2 = Replace(stemp2, ",", ".")

                    pagesizex = Double.Parse(stemp, System.Globalization.CultureInfo.InvariantCulture)
                    pagesizey = Double.Parse(stemp2, System.Globalization.CultureInfo.InvariantCulture)

                    ' Widths under 5, or exactly 8, reset both sides to letter landscape. For
                    ' example, a stored 8 by 11 becomes 11 by 8.5.
                    If pagesizex < 5 Or pagesizex = 8 Then
                        pagesizex = 11
                        pagesizey = 8.5
                    End If

                    ' A height of exactly 8 is raised to 8.5, so a stored 11 by 8 loads as 11 by
                    ' 8.5.
                    If pagesizey = 8 Then pagesizey = 8.5
                    registryname = "papersizestring"
                    tempstr1 = "Letter Size(11 by 8.5 in)"
                    papersizestring = Getregistrysetting(registryname, tempstr1)

                End If
                icount = "4"

                bPowerPoint = False
                registryname = "powerpoint"
                tempstr1 = "no"
                stemp3 = Getregistrysetting(registryname, tempstr1)
                ' With Option Strict Off, the string "True" converts to the Boolean True. Any
                ' other stored value, including the default "no", leaves bPowerPoint False as set
                ' above.
                If stemp3 = "yes" Then bPowerPoint = "True"

                icount = "5"

                tempstr1 = "reducerows"
                registryname = "0"
                iReduceRows = Getregistrysettinginteger(tempstr1, registryname)

                'refresh notes
                registryname = "refreshnotes"
                tempstr1 = "0"
                refreshnotes = Getregistrysettinginteger(registryname, tempstr1)

                'stoplight type
                tempstr1 = "stoplighttype"
                registryname = "none"
                Stoplighttype = Getregistrysetting(tempstr1, registryname) 'for named stops

                registryname = "projectrefreshvariable"
                tempstr1 = "uniqueid"
                projectrefreshvariable = Getregistrysetting(registryname, tempstr1)
                ' Setcommonuniqueid receives the value just read. The save path calls it again
                ' with the current value but never writes projectrefreshvariable itself.
                Call Setcommonuniqueid(projectrefreshvariable)

                tempstr1 = "UseMatchingColors" 'pc and pj
                registryname = "0"
                UseMatchingColors = Getregistrysettinginteger(tempstr1, registryname)


                registryname = "ShowAllTasks"
                tempstr1 = "0"
                ShowAllTasks = Getregistrysettinginteger(registryname, tempstr1)

                tempstr1 = "shadetaskrowpercent"
                registryname = "0"
                shadetaskrowpercent = Getregistrysettinginteger(tempstr1, registryname)

                registryname = "ShowUniqueIDOnSummary2"
                tempstr1 = "1"
                ShowUniqueIDOnsummary2 = Getregistrysettinginteger(registryname, tempstr1)

                ' This second read of the legend flag, under the key "showlegend", replaces the
                ' "iShowLegend" value loaded earlier.
                tempstr1 = "showlegend"
                registryname = "0"
                iShowLegend = Getregistrysettinginteger(tempstr1, registryname) 'for pc


                icount = "6"

                registryname = "valuesetalignment"
                tempstr1 = "weekly"
                valuesetalignment = Getregistrysetting(registryname, tempstr1)

                tempstr1 = "whichdatagraphontop"
                registryname = "0"
                whichdatagraphontop = Getregistrysettinginteger(tempstr1, registryname)

                registryname = "WhichSymbologyToolbox" 'pc and pj
                tempstr1 = "1"
                WhichSymbologyToolbox = Getregistrysettinginteger(registryname, tempstr1)

                ' The symbol text lines (FormWizardAddText shows and saves them), as GetRegistrySettings reads them.
                StartSymbolTextLine1 = Getregistrysetting("StartSymbolTextLine1", "name")
                StartSymbolTextLine2 = Getregistrysetting("StartSymbolTextLine2", "none")
                StartSymbolTextLine3 = Getregistrysetting("StartSymbolTextLine3", "none")
                FinishSymbolTextLine1 = Getregistrysetting("FinishSymbolTextLine1", "name")
                FinishSymbolTextLine2 = Getregistrysetting("FinishSymbolTextLine2", "none")
                FinishSymbolTextLine3 = Getregistrysetting("FinishSymbolTextLine3", "none")

            Catch exbox As Exception
                ' Any exception ends the load here, and every setting after the failing one keeps
                ' its previous value. A bad page size, for example, also leaves bPowerPoint,
                ' iReduceRows and the symbol text lines untouched.
                stemp = "E1"
                Logerrormessage(stemp, "getsetregistrysettings")
            End Try

        Else

            ' The column choices are saved in their own Try, so an exception there logs E2 and the
            ' settings in the next block are still saved.
            Try

                ' save registry
                If WhichMain = "wizard" Then
                    icount = "6"

                    registryname = "columnleft1"
                    Saveregistrysetting(registryname, columnleft(1))

                    registryname = "columnleft2"
                    Saveregistrysetting(registryname, columnleft(2))

                    registryname = "columnleft3"
                    Saveregistrysetting(registryname, columnleft(3))

                    registryname = "columnleft4"
                    Saveregistrysetting(registryname, columnleft(4))

                    registryname = "columnleft5"
                    Saveregistrysetting(registryname, columnleft(5))

                    registryname = "columnleft6"
                    Saveregistrysetting(registryname, columnleft(6))

                    registryname = "columnleft7"
                    Saveregistrysetting(registryname, columnleft(7))

                    registryname = "columnleft8"
                    Saveregistrysetting(registryname, columnleft(8))

                    registryname = "columnleft9"
                    Saveregistrysetting(registryname, columnleft(9))

                    registryname = "columnleft10"
                    Saveregistrysetting(registryname, columnleft(10))

                    registryname = "columnright1"
                    Saveregistrysetting(registryname, columnright(1))

                    registryname = "columnright2"
                    Saveregistrysetting(registryname, columnright(2))

                    registryname = "columnright3"
                    Saveregistrysetting(registryname, columnright(3))

                    registryname = "columnright4"
                    Saveregistrysetting(registryname, columnright(4))

                    registryname = "columnright5"
                    Saveregistrysetting(registryname, columnright(5))

                    registryname = "columnright6"
                    Saveregistrysetting(registryname, columnright(6))

                    registryname = "columnright7"
                    Saveregistrysetting(registryname, columnright(7))

                    registryname = "columnright8"
                    Saveregistrysetting(registryname, columnright(8))

                    registryname = "columnright9"
                    Saveregistrysetting(registryname, columnright(9))


                    registryname = "columnright10"
                    Saveregistrysetting(registryname, columnright(10))


                End If
            Catch exbox As Exception
                stemp = "E2"
                Logerrormessage(stemp, "getsetregistrysettings")
            End Try

            Try


                ' This second save block runs whether or not the column block failed.
                icount = "7"

                registryname = "customptemplatename"
                Saveregistrysetting(registryname, customptemplatename)


                registryname = "ganttshowstatusline"
                ' Integer settings are written as their CStr text, and the load path reads them
                ' back through Getregistrysettinginteger.
                tempstr1 = CStr(ganttshowstatusline)
                Saveregistrysetting(registryname, tempstr1)

                tempstr1 = "ganttshowdependencies"
                registryname = CStr(ganttshowdependencies)
                Saveregistrysetting(tempstr1, registryname)
                Logthis("ganttshowdependencies=" & ganttshowdependencies, "savereg")

                registryname = "graph1type"
                Saveregistrysetting(registryname, Graph1Type)

                registryname = "graph2type"
                Saveregistrysetting(registryname, Graph2Type)

                registryname = "graphcum1"
                tempstr1 = CStr(graphcum1)
                Saveregistrysetting(registryname, tempstr1)

                tempstr1 = "graphcum2"
                registryname = CStr(graphcum2)
                Saveregistrysetting(tempstr1, registryname)

                registryname = "ganttshowcurrentdateline"
                tempstr1 = CStr(ganttshowcurrentdateline)
                Saveregistrysetting(registryname, tempstr1)

                tempstr1 = "GraphUnits" 'pc only
                Saveregistrysetting(tempstr1, GraphUnits)


                icount = "8"

                tempstr1 = "icriticaltasksred" 'pc uses it in codedsummary macro
                registryname = CStr(icriticaltasksRed)
                Saveregistrysetting(tempstr1, registryname)

                registryname = "iOverrideTitle"
                tempstr1 = CStr(iOverrideTitle)
                Saveregistrysetting(registryname, tempstr1)

                tempstr1 = "iBestFit"
                registryname = CStr(iSetBestFit)
                Saveregistrysetting(tempstr1, registryname)

                registryname = "iShowBaseline"
                tempstr1 = CStr(iShowBaseline)
                Saveregistrysetting(registryname, tempstr1)

                tempstr1 = "iAddProjectSummaryBars"
                registryname = CStr(iAddProjectSummaryBars)
                Saveregistrysetting(tempstr1, registryname)

                registryname = "iShowLegend"
                tempstr1 = CStr(iShowLegend)
                Saveregistrysetting(registryname, tempstr1)

                tempstr1 = "isdatesensitive"
                registryname = CStr(isDateSensitive)
                Saveregistrysetting(tempstr1, registryname) 'not in macro

                registryname = "iShowNotesOnSchedule"
                tempstr1 = CStr(iShowNotesOnSchedule)
                Saveregistrysetting(registryname, tempstr1)

                tempstr1 = "LinesPerPage" 'pc only?
                registryname = CStr(LinesPerPage)
                Saveregistrysetting(tempstr1, registryname)

                registryname = "majortypestring"
                Saveregistrysetting(registryname, majortypestring)

                ' Both minortypestring and ptemplatename receive ptemplatename.
                ' InitializeMainDialogBoxCommon later reads minortypestring back into
                ' ptemplatename, so both keys must agree.
                registryname = "minortypestring"
                Saveregistrysetting(registryname, ptemplatename)

                registryname = "ptemplatename"
                Saveregistrysetting(registryname, ptemplatename)

                registryname = "OptionalConnector1"
                tempstr1 = CStr(ganttoptionalconnector(1))
                Saveregistrysetting(registryname, tempstr1)

                tempstr1 = "OptionalConnector2"
                registryname = CStr(ganttoptionalconnector(2))
                Saveregistrysetting(tempstr1, registryname)

                registryname = "OptionalConnector3"
                tempstr1 = CStr(ganttoptionalconnector(3))
                Saveregistrysetting(registryname, tempstr1)

                tempstr1 = "OptionalConnector4"
                registryname = CStr(ganttoptionalconnector(4))
                Saveregistrysetting(tempstr1, registryname)

                ' CStr follows the current culture, so 8.5 can become "8,5". The Replace turns it
                ' into "8.5", which the InvariantCulture parse in the load path accepts.
                stemp = CStr(pagesizex)
                stemp2 = CStr(pagesizey)

                stemp = Replace(stemp, ",", ".")
                stemp2 = Replace(stemp2, ",", ".")

                ' This uses the same condition as the load path, so a custom template neither
                ' reads nor writes the page size or the paper string.
                If WhichMain <> "customtemplate" Then
                    registryname = "papersizestring"
                    Saveregistrysetting(registryname, papersizestring)

                    registryname = "pagesizex"
                    Saveregistrysetting(registryname, stemp)

                    registryname = "pagesizey"
                    Saveregistrysetting(registryname, stemp2)
                End If

                icount = "9"

                registryname = "reducerows"
                tempstr1 = CStr(iReduceRows)
                Saveregistrysetting(registryname, tempstr1)

                tempstr1 = "shadetaskrowpercent"
                registryname = CStr(shadetaskrowpercent)
                Saveregistrysetting(tempstr1, registryname)

                registryname = "stoplight1"
                Saveregistrysetting(registryname, ganttstoplight1)

                registryname = "stoplight2"
                Saveregistrysetting(registryname, ganttstoplight2)

                registryname = "stoplight3"
                Saveregistrysetting(registryname, ganttstoplight3)

                registryname = "stoplight4"
                Saveregistrysetting(registryname, ganttstoplight4)

                registryname = "stoplight5"
                Saveregistrysetting(registryname, ganttstoplight5)


                registryname = "stoplighttype" 'for named stops
                Saveregistrysetting(registryname, Stoplighttype)

                ' The same iShowLegend value goes under "showlegend" as well as "iShowLegend", so
                ' the later "showlegend" read in the load path returns what was saved here.
                registryname = "showlegend" 'for pc but pj uses here
                tempstr1 = CStr(iShowLegend)
                Saveregistrysetting(registryname, tempstr1)

                tempstr1 = "showstoplightcomparecolumns"
                registryname = CStr(Ganttshowstoplightcomparecolumns)
                Saveregistrysetting(tempstr1, registryname)

                ' The current projectrefreshvariable is passed on again, matching the call made
                ' after loading.
                Call Setcommonuniqueid(projectrefreshvariable)


                icount = "10"

                registryname = "UseMatchingColors" 'for rollups
                tempstr1 = CStr(UseMatchingColors)
                Saveregistrysetting(registryname, tempstr1)

                tempstr1 = "valuesetalignment"
                Saveregistrysetting(tempstr1, valuesetalignment)


                tempstr1 = "WhichSymbologyToolbox" 'pc and pj
                registryname = CStr(WhichSymbologyToolbox)
                Saveregistrysetting(tempstr1, registryname)


            Catch exbox As Exception
                ' Settings after the failing one in this block are not written. The columns, saved
                ' in the earlier block, are unaffected.
                stemp = "E3"
                Logerrormessage(stemp, "getsetregistrysettings")
            End Try


        End If


        Exit Sub


    End Sub

    ''' <summary>
    ''' Prepares startup state: debugging flag, startup form size, shading defaults, interface type,
    ''' invocation source and help-file path. Any exception is logged as E1 and the remaining steps
    ''' are skipped.
    ''' </summary>
    Public Sub InitializeMainPhase1()
        Dim registryname As String
        Dim tempstr1 As String
        Dim stoppingpoint As String


        Try
            ' Runs first, before FNname is set and before any Logthis call in this routine.
            Getdebuggingflag()
            FNname = "InitializeMainPhase1"

            ' Setting the form location and size
            With FormStartupform
                .Width = 10
                .Height = 10
            End With
            bIncludeToolboxColors = True
            bLeaveOutGridlines = False

            shadingtype = 4

            registryname = "ProjectInterfaceType"
            tempstr1 = ""
            ' The default is an empty string, so a missing key gives "". The value is logged
            ' before the short-value fallback below is applied.
            ProjectInterfaceType = LCase(Getregistrysetting(registryname, tempstr1))
            Logthis("ProjectInterfaceType: " & ProjectInterfaceType, "InitializeMainPhase1")
            applyshadowsandhighlights = 1


            bInitializing = True
            bPowerPoint = False

            tempstr1 = "invokedfrom"
            registryname = ""
            invokedfrom = LCase(Getregistrysetting(tempstr1, registryname))

            registryname = "powerpoint" 'in registry only, read in getdisplaymode subroutine
            tempstr1 = ""
            ' stoppingpoint holds the lowercased powerpoint setting here. The same variable later
            ' carries the E1 label if an exception occurs.
            stoppingpoint = LCase(Getregistrysetting(registryname, tempstr1))

            ' Any value shorter than two characters, including the empty default, becomes "build".
            If (Len(ProjectInterfaceType) < 2) Then ProjectInterfaceType = "build"
            tempstr1 = ("Inv: " & invokedfrom & "  Proc: " & ProjectInterfaceType & "  ppyn:" & stoppingpoint)


            ' The help file is expected directly inside sysfolder.
            helpfilename = sysfolder & "\miles.chm"

            'read from registry
            tempstr1 = "ProjectInterfaceType" 'pc needs same gantt interface after refresh
            registryname = "build"
            ' ProjectInterfaceType is read again, this time with the default "build". This result
            ' replaces the earlier one and is the value left when the routine finishes.
            ProjectInterfaceType = LCase(Getregistrysetting(tempstr1, registryname))
        Catch exbox As Exception
            stoppingpoint = "E1"
            Logerrormessage(stoppingpoint, "InitializeMainPhase1")
        End Try

    End Sub

    ''' <summary>
    ''' Resets the dialog's state, loads the stored settings through Getsetregistrysettings(1), then
    ''' applies values that must override the stored ones. Order matters: defaults set before the
    ''' load are replaced by stored values, while assignments after it replace the stored ones.
    ''' </summary>
    Public Sub InitializeMainDialogBoxCommon()
        Dim registryname As String
        Dim tempstr1 As String
        Dim i As Integer
        bNeedtoShowPreview = True

        FNname = "InitializemainDialogBox"
        Logthis("1", "InitializemainDialogBox")


        ' Clearing every page's initialized flag makes later code treat each page as not yet set
        ' up.
        bDatagraphsInitialized = False
        bCodedSelect2Initialized = False
        bTitleInitialized = False
        bChartTextInitialized = False
        bFrmCodedSelct2Initialized = False
        bChooseColumnsInitialized = False
        bStopsInitialized = False
        bFinalOptionsInitialized = False
        bFinalOptions2Initialized = False
        bChooseSymbologyInitialized = False
        bDynamicRollupInitialized = False
        bCodedSymbolsInitialized = False
        bCodedOptionsSelectInitialized = False
        bCodedOptionsInitialized = False

        FNname = "main"
        applyshadowsandhighlights = 1

        GanttShowOptionalBar(1) = 0
        GanttShowOptionalBar(2) = 0

        ' "Weekly" only lasts if the load fails before reaching valuesetalignment. Otherwise the
        ' stored value, or its lowercase default "weekly", replaces it.
        valuesetalignment = "Weekly"
        bInitializing = True
        bPowerPoint = False
        bOptionalFieldsSet = False 'in ganttoptionalset
        bColumnFieldsSet = False 'in ganttcolumn set
        bNumFieldsInitialized = False

        ' The load runs after the flags and defaults above and before the overrides below. Moving
        ' it later would let stored values replace those overrides.
        Call Getsetregistrysettings(1)

        bTempfilesloaded = False

        controlpos1 = 56 'start of controlpos2's
        controlpos2 = 18 'pc only



        ' Do...Loop Until tests after the body, so this clears bFieldsAlreadySet(1) through (20).
        ' Index 0 is not touched.
        i = 1
        Do
            bFieldsAlreadySet(i) = False
            i = i + 1
        Loop Until i > 20


        helpfilename = sysfolder & "\miles.chm"

        registryname = "minortypestring"
        tempstr1 = "finishdates"
        ' This replaces the ptemplatename that the load took from the "ptemplatename" key with the
        ' "minortypestring" value, which defaults to "finishdates".
        ptemplatename = Getregistrysetting(registryname, tempstr1)

        sysfilemiles2 = sysfolder & "msp\projectwizard.mlq"

        sysfilemiles = sysfilemiles2


        maxsymbologychoices = 200


        ' The stored LinesPerPage loaded above is discarded. The final value comes from
        ' objmilestonestemp below, or is 15 if that call throws.
        LinesPerPage = 12
        ' This test uses bIsFileXML as it stands before AreWeOpeninganXMLfile is consulted below.
        ' When it is set, basicgantt is forced and saved under minortypestring, so the next dialog
        ' start reads basicgantt back.
        If bIsFileXML = True Then
            ptemplatename = "basicgantt"
            registryname = "minortypestring"
            tempstr1 = "basicgantt"
            Saveregistrysetting(registryname, tempstr1)
        End If
        ' These run after the load, so stored title and legend flags never survive this routine;
        ' both end up 0.
        iOverrideTitle = 0
        iShowLegend = 0 'pc later change so uses pjmain iShowLegend
        ' This line can only set bIsFileXML to True. A value that is already True is never cleared
        ' here.
        If AreWeOpeninganXMLfile() Then bIsFileXML = True

        objmilestonestemp.allcolorsarergb
        Try
            ' If reading or converting the line count throws, LinesPerPage falls back to 15.
            LinesPerPage = SmartStringToInt(CStr(objmilestonestemp.getlinesperpage), 10)

        Catch exbox As Exception
            LinesPerPage = 15
        End Try

    End Sub

End Module
