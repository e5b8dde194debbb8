' Loads and saves the program's chart, Gantt, graph and page settings between shared module-level
' variables and persistent storage, and sets the first startup state. getsetregistrysettings moves
' every value in one direction: with getset equal to 1 it fills the globals from stored settings,
' and with any other value it writes them back. Both directions share the whichmain check, so page
' size is read and written only outside custom-template mode. InitializeMainPhase1 resets display
' flags and reads the interface type and invocation source. Each routine catches its own
' exceptions and logs a short code instead of passing the error on.
Partial Module pcwizmain
    ''' <summary>
    ''' getset equal to 1 selects loading; any other value, such as 0 or 2, selects saving.
    ''' </summary>
    Public Sub getsetregistrysettings(ByRef getset As Integer)
        ' Records the running method's name in the shared fnname variable before any settings are
        ' touched.
        fnname = "getsetregistrysettings"
        Dim n, v, w As String
        Dim m As String = " "
        If getset = 1 Then
            ' This is read from the "milestones"/"cyvovex" section with "none" when missing. It is
            ' read before the titles are fetched and outside the Try, so an error here is not
            ' logged by this method.
            customtemplatestring = GetSetting("milestones", "cyvovex", "customtemplates", "none")
            MPCCodedsummary.GetTitles()
            Try
                m = "1"
                ' In each lookup the setting name is the first argument. The n and v variables
                ' swap roles from pair to pair, so the key here is n and in the next pair it is v.
                n = "graph1type" : v = "line"
                ' LCase stores the graph type in lower case whatever case the stored value has.
                Graph1Type = LCase(getregistrysetting(n, v))
                v = "graph2type" : n = "line"
                Graph2Type = LCase(getregistrysetting(v, n))
                n = "stoplight1" : v = "none"
                ganttstoplight1 = getregistrysetting(n, v)
                v = "stoplight2" : n = "none"
                ganttstoplight2 = getregistrysetting(v, n)
                n = "stoplight3" : v = "none"
                ganttstoplight3 = getregistrysetting(n, v)
                v = "stoplight4" : n = "none"
                ganttstoplight4 = getregistrysetting(v, n)
                n = "stoplight5" : v = "none"
                ganttstoplight5 = getregistrysetting(n, v)
                v = "GraphUnits" : n = "Monthly"
                GraphUnits = getregistrysetting(v, n)
                n = "ptemplatename"
                v = "basicgantt"
                ptemplatename = getregistrysetting(n, v)
                v = "majortypestring" : n = "gantt"
                majortypestring = LCase(getregistrysetting(v, n))
                n = "MSProjectFileName" : v = "none"
                MSProjectFileName = getregistrysetting(n, v)
                ' n is a String, so the integer literal is implicitly converted to "0" before the
                ' call.
                v = "showstoplightcomparecolumns" : n = 0
                Ganttshowstoplightcomparecolumns = getregistrysettinginteger(v, n)
                m = "2"
                v = "OptionalConnector1" : n = 0
                ganttoptionalconnector(1) = getregistrysettinginteger(v, n)
                v = "OptionalConnector2" : n = 1
                ganttoptionalconnector(2) = getregistrysettinginteger(v, n)
                n = "OptionalConnector3"
                v = 2
                ganttoptionalconnector(3) = getregistrysettinginteger(n, v)
                v = "OptionalConnector4" : n = 3
                ganttoptionalconnector(4) = getregistrysettinginteger(v, n)
                n = "ganttshowdependencies" : v = 0
                ganttshowdependencies = getregistrysettinginteger(n, v)
                v = "ganttshowcurrentdateline" : n = "0"
                ganttshowcurrentdateline = getregistrysettinginteger(v, n)
                n = "graphcum1" : v = "0"
                graphcum1 = getregistrysettinginteger(n, v)
                v = "graphcum2" : n = "0"
                graphcum2 = getregistrysettinginteger(v, n)
                n = "ganttshowstatusline" : v = "0"
                ganttshowstatusline = getregistrysettinginteger(n, v)
                v = "iBestFit" : n = "0"
                iSetBestFit = getregistrysettinginteger(v, n)
                n = "icriticaltasksred" : v = "0"
                icriticaltasksRed = getregistrysettinginteger(n, v)
                v = "isDateSensitive" : n = "0"
                isDateSensitive = getregistrysettinginteger(v, n)
                n = "NumberSymbolText" : v = "1"
                iNumberTheSymbolText = getregistrysettinginteger(n, v)
                v = "iShowBaseline" : n = "0"
                iShowBaseline = getregistrysettinginteger(v, n)
                n = "iAddProjectSummaryBars"
                v = "1"
                iAddProjectSummaryBars = getregistrysettinginteger(n, v)
                v = "Milesxpos" : n = "0"
                Milesxpos = getregistrysettinginteger(v, n)
                n = "Milesypos" : v = "0"
                Milesypos = getregistrysettinginteger(n, v)
                ' Snapshots the freshly loaded type and template name so the originals can still
                ' be told apart after the user changes them.
                origmajortypestring = majortypestring
                origtemplatename = ptemplatename
                ' Forcing "builtin" for XML input makes the next check true, so page size is
                ' always loaded for XML files.
                If bIsFileXML Then
                    My.Forms.frmMainWindow.whichmain = "builtin"
                End If
                m = "3"
                ' In custom-template mode the stored page and paper size are skipped, and the
                ' globals keep their current values.
                If My.Forms.frmMainWindow.whichmain <> "customtemplate" Then
                    v = "pagesizex" : n = "11"
                    pagesizex = smartstringtodouble(getregistrysetting(v, n))
                    n = "pagesizey" : v = "8.5"
                    pagesizey = smartstringtodouble(getregistrysetting(n, v))
                    ' Out-of-range widths fall back to Letter landscape. For example, a stored
                    ' width of 4 (less than 5) or exactly 8 both become 11 by 8.5. The height read
                    ' is discarded in that case.
                    If pagesizex < 5 Or pagesizex = 8 Then
                        pagesizex = 11
                        pagesizey = 8.5
                    End If
                    ' A height of exactly 8 is raised to 8.5 even when the width was accepted, so
                    ' 11 by 8 becomes 11 by 8.5.
                    If pagesizey = 8 Then pagesizey = 8.5
                    v = "papersizestring"
                    n = "Letter Size(11 by 8.5 in)"
                    papersizestring = getregistrysetting(v, n)
                End If
                m = "4"
                ' Cleared first so that any stored value other than "yes" leaves PowerPoint output
                ' off.
                bPowerPoint = False
                v = "powerpoint" : n = "no"
                w = getregistrysetting(v, n)
                ' The string "True" is implicitly converted to the Boolean True.
                If w = "yes" Then bPowerPoint = "True"
                m = "5"
                v = "reducerows" : n = "0"
                iReduceRows = getregistrysettinginteger(v, n)
                n = "refreshnotes" : v = "0"
                refreshnotes = getregistrysettinginteger(n, v)
                v = "stoplighttype" : n = "none"
                Stoplighttype = getregistrysetting(v, n)
                n = "projectrefreshvariable" : v = "uniqueid"
                projectrefreshvariable = getregistrysetting(n, v)
                ' The refresh variable is passed on as soon as it is read. The save branch repeats
                ' this call with the current value.
                setcommonuniqueid(projectrefreshvariable)
                v = "UseMatchingColors" : n = "0"
                UseMatchingColors = getregistrysettinginteger(v, n)
                n = "ShowAllTasks" : v = "0"
                ShowAllTasks = getregistrysettinginteger(n, v)
                v = "shadetaskrowpercent" : n = "0"
                shadetaskrowpercent = getregistrysettinginteger(v, n)
                n = "ShowUniqueIDOnSummary2" : v = "1"
                ShowUniqueIDOnsummary2 = getregistrysettinginteger(n, v)
                v = "showlegend" : n = "0"
                iShowLegend = getregistrysettinginteger(v, n)
                n = "SuppressShading" : v = "1"
                SuppressShading = getregistrysettinginteger(n, v)
                m = "6"
                v = "useroutlinelevelforsummary" : n = "0"
                useroutlinelevelforsummary = getregistrysettinginteger(v, n)
                n = "valuesetalignment" : v = "weekly"
                valuesetalignment = getregistrysetting(n, v)
                v = "whichdatagraphontop" : n = "0"
                whichdatagraphontop = getregistrysettinginteger(v, n)
                n = "WhichSymbologyToolbox" : v = "1"
                WhichSymbologyToolbox = getregistrysettinginteger(n, v)
            Catch ex As Exception
                v = "E1"
                logerrormessage(v, "getsetregistrysettings")
            End Try
        Else
            Try
                ' Column layout is saved only in wizard mode. Note that this tests WhichMain, not
                ' frmMainWindow.whichmain, which the other branch checks.
                If WhichMain = "wizard" Then
                    m = "6"
                    ' Each slot 1 to 10 of columnleft and columnright is written under its name
                    ' plus the index. Both arrays must therefore reach index 10.
                    v = "columnleft1"
                    saveregistrysetting(v, columnleft(1))
                    v = "columnleft2"
                    saveregistrysetting(v, columnleft(2))
                    v = "columnleft3"
                    saveregistrysetting(v, columnleft(3))
                    v = "columnleft4"
                    saveregistrysetting(v, columnleft(4))
                    v = "columnleft5"
                    saveregistrysetting(v, columnleft(5))
                    v = "columnleft6"
                    saveregistrysetting(v, columnleft(6))
                    v = "columnleft7"
                    saveregistrysetting(v, columnleft(7))
                    v = "columnleft8"
                    saveregistrysetting(v, columnleft(8))
                    v = "columnleft9"
                    saveregistrysetting(v, columnleft(9))
                    v = "columnleft10"
                    saveregistrysetting(v, columnleft(10))
                    v = "columnright1"
                    saveregistrysetting(v, columnright(1))
                    v = "columnright2"
                    saveregistrysetting(v, columnright(2))
                    v = "columnright3"
                    saveregistrysetting(v, columnright(3))
                    v = "columnright4"
                    saveregistrysetting(v, columnright(4))
                    v = "columnright5"
                    saveregistrysetting(v, columnright(5))
                    v = "columnright6"
                    saveregistrysetting(v, columnright(6))
                    v = "columnright7"
                    saveregistrysetting(v, columnright(7))
                    v = "columnright8"
                    saveregistrysetting(v, columnright(8))
                    v = "columnright9"
                    saveregistrysetting(v, columnright(9))
                    v = "columnright10"
                    saveregistrysetting(v, columnright(10))
                End If
            Catch ex As Exception
                v = "E2"
                logerrormessage(v, "getsetregistrysettings")
            End Try
            ' Unlike the load branch, this block also writes customptemplatename and
            ' iOverrideTitle. Several loaded values, such as MSProjectFileName, powerpoint and
            ' refreshnotes, are not written here.
            Try
                m = "7"
                v = "customptemplatename"
                saveregistrysetting(v, customptemplatename)
                ' Integer globals assigned to the String n or v are converted to text before being
                ' saved.
                v = "ganttshowstatusline" : n = ganttshowstatusline
                saveregistrysetting(v, n)
                n = "ganttshowdependencies" : v = ganttshowdependencies
                saveregistrysetting(n, v)
                v = "graph1type"
                saveregistrysetting(v, Graph1Type)
                v = "graph2type"
                saveregistrysetting(v, Graph2Type)
                v = "graphcum1" : n = graphcum1
                saveregistrysetting(v, n)
                n = "graphcum2" : v = graphcum2
                saveregistrysetting(n, v)
                v = "ganttshowcurrentdateline" : n = ganttshowcurrentdateline
                saveregistrysetting(v, n)
                n = "GraphUnits"
                saveregistrysetting(n, GraphUnits)
                m = "8"
                n = "icriticaltasksred" : v = icriticaltasksRed
                saveregistrysetting(n, v)
                v = "iOverrideTitle" : n = iOverrideTitle
                saveregistrysetting(v, n)
                n = "iBestFit" : v = iSetBestFit
                saveregistrysetting(n, v)
                v = "iShowBaseline" : n = iShowBaseline
                saveregistrysetting(v, n)
                n = "iAddProjectSummaryBars" : v = iAddProjectSummaryBars
                saveregistrysetting(n, v)
                v = "isdatesensitive" : n = isDateSensitive
                saveregistrysetting(v, n)
                n = "majortypestring"
                saveregistrysetting(n, majortypestring)
                ' The template name is written under both "minortypestring" and "ptemplatename".
                ' The load branch reads only "ptemplatename".
                n = "minortypestring"
                saveregistrysetting(n, ptemplatename)
                saveregistrysetting("ptemplatename", ptemplatename)
                n = "OptionalConnector1" : v = ganttoptionalconnector(1)
                saveregistrysetting(n, v)
                v = "OptionalConnector2" : n = ganttoptionalconnector(2)
                saveregistrysetting(v, n)
                n = "OptionalConnector3" : v = ganttoptionalconnector(3)
                saveregistrysetting(n, v)
                v = "OptionalConnector4" : n = ganttoptionalconnector(4)
                saveregistrysetting(v, n)
                ' Uses the same condition as the load branch, so a custom template never
                ' overwrites the stored page and paper size.
                If My.Forms.frmMainWindow.whichmain <> "customtemplate" Then
                    n = "papersizestring"
                    saveregistrysetting(n, papersizestring)
                    n = "pagesizex" : v = pagesizex
                    saveregistrysetting(n, v)
                    v = "pagesizey"
                    n = pagesizey
                    saveregistrysetting(v, n)
                End If
                m = "9"
                n = "SuppressShading" : v = SuppressShading
                saveregistrysetting(n, v)
                v = "reducerows" : n = iReduceRows
                saveregistrysetting(v, n)
                n = "shadetaskrowpercent" : v = shadetaskrowpercent
                saveregistrysetting(n, v)
                v = "stoplight1"
                saveregistrysetting(v, ganttstoplight1)
                v = "stoplight2"
                saveregistrysetting(v, ganttstoplight2)
                v = "stoplight3"
                saveregistrysetting(v, ganttstoplight3)
                v = "stoplight4"
                saveregistrysetting(v, ganttstoplight4)
                v = "stoplight5"
                saveregistrysetting(v, ganttstoplight5)
                v = "stoplighttype"
                saveregistrysetting(v, Stoplighttype)
                v = "showlegend" : n = iShowLegend
                saveregistrysetting(v, n)
                n = "showstoplightcomparecolumns" : v = Ganttshowstoplightcomparecolumns
                saveregistrysetting(n, v)
                ' Passes the current refresh variable on again during saving, mirroring the call
                ' made right after it is loaded.
                setcommonuniqueid(projectrefreshvariable)
                m = "10"
                v = "UseMatchingColors" : n = UseMatchingColors
                saveregistrysetting(v, n)
                n = "valuesetalignment"
                saveregistrysetting(n, valuesetalignment)
                n = "WhichSymbologyToolbox" : v = WhichSymbologyToolbox
                saveregistrysetting(n, v)
            Catch ex As Exception
                v = "E3"
                logerrormessage(v, "getsetregistrysettings")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Sets startup defaults and reads the interface type and invocation source into globals. Any
    ''' exception is logged as E1 rather than raised.
    ''' </summary>
    Public Sub InitializeMainPhase1()
        Dim n, nvalue, p As String
        Try
            ' Called before fnname is set, so any logging done inside it runs while fnname still
            ' holds the previous method's name.
            getdebuggingflag()
            fnname = "InitializeMainPhase1"
            ' Shrinks the startup form to 10 by 10.
            frmStartupform.Width = 10
            frmStartupform.Height = 10
            bIncludeToolboxColors = True
            bLeaveOutGridlines = False
            shadingtype = 4
            ' The first read uses an empty fallback so the raw stored value can be logged next.
            n = "ProjectInterfaceType" : nvalue = ""
            ProjectInterfaceType = LCase(getregistrysetting(n, nvalue))
            logthis("ProjectInterfaceType: " + ProjectInterfaceType, "InitializeMainPhase1")
            applyshadowsandhighlights = 1
            bInitializing = True
            bMvarloaded = False

            bPowerPoint = False
            nvalue = "invokedfrom" : n = ""
            invokedfrom = LCase(getregistrysetting(nvalue, n))

            n = "powerpoint" : nvalue = ""
            p = LCase(getregistrysetting(n, nvalue))
            ' A value shorter than two characters, such as an empty one from a missing key,
            ' becomes "build". For example, a missing key gives "", which is logged as empty and
            ' then replaced with "build".
            If Len(ProjectInterfaceType) < 2 Then ProjectInterfaceType = "build"
            Dim v As String = "Inv: " + invokedfrom + "  Proc: " + ProjectInterfaceType + "  ppyn:" + p
            ' The help file path is built from sysfolder plus a fixed file name.
            helpfilename = sysfolder + "\miles.chm"
            ' The interface type is read again with "build" as the value passed in, and the result
            ' replaces the value set above.
            nvalue = "ProjectInterfaceType" : n = "build"
            ProjectInterfaceType = LCase(getregistrysetting(nvalue, n))
        Catch ex As Exception
            n = "E1"
            logerrormessage(n, "InitializeMainPhase1")
        End Try
    End Sub
End Module
