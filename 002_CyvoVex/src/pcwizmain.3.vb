' Startup and re-entry routines for the chart wizard, sharing module-level state: the per-page
' "initialized" flags, registry-backed settings, ptemplatename, sysfolder and the milestones
' object held in objmilestonestemp. InitializemainDialogBox handles the first open and branches on
' whether an XML file is being opened: it loads a Basic Gantt template and shows the XML
' chart-types form, or it reads project data and enterprise fields and shows the main window.
' InitializeMainPhase2 repeats the resets, obtains the object from getmilestonesobject, copies the
' reference into objmilestones and ends by drawing a preview. backtowizard rebuilds the object
' from projectwizard.mlg, reloads the template named in the registry and returns to the
' chart-types form through shownewform. Most failures to load a template file stop the whole
' program with End, after a message box.
Option Strict Off
Option Explicit On

Partial Module pcwizmain






    ''' <summary>
    ''' Resets wizard state, then takes one of two paths. If an XML file is being opened, it loads
    ''' the "basicgantt" template and shows a chart-types form. Otherwise it reads the project, its
    ''' resources, its tasks and its enterprise fields, shows the main window, and loads the .mlg
    ''' template named by ptemplatename.
    ''' </summary>
    Public Sub InitializemainDialogBox()


        bNeedtoShowPreview = True


        ' fnname holds the name of the routine that is running. It is set back to "main" once the
        ' flag resets below are done.
        fnname = "InitializemainDialogBox"
        logthis("1", "InitializemainDialogBox")

        ' The per-page flags are cleared on every call, so a second run starts from the same state
        ' as the first.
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
        fnname = "main"


        applyshadowsandhighlights = 1


        GanttShowOptionalBar(1) = False
        GanttShowOptionalBar(2) = False


        valuesetalignment = "Weekly"

        bInitializing = True


        bMvarloaded = False
        bPowerPoint = False

        bOptionalFieldsSet = False
        bColumnFieldsSet = False
        bNumFieldsInitialized = False

        Dim getset As Integer
        getset = 1
        ' The same call with getset = 1 is made in all three entry routines in this file.
        ' getsettemplatesettings, by contrast, is called with 0.
        getsetregistrysettings(getset)

        bResourcesRetrieved = False
        bTempfilesloaded = False
        controlpos1 = 56
        controlpos2 = 18

        Dim i As Integer
        ' Only slots 1 to 20 are cleared. This matches the 20-column mode turned on later with
        ' use20columns.
        For i = 1 To 20
            bFieldsAlreadySet(i) = False
        Next i

        helpfilename = sysfolder & "\" & "miles.chm"

        ' If the registry has no stored minor type, the template falls back to "finishdates".
        ptemplatename = getregistrysetting("minortypestring", "finishdates")

        Dim bczfilename As String
        ' sysfolder is joined to "msp" with no separator, so it is expected to end in a backslash.
        ' For example, a sysfolder of "C:\App\" gives "C:\App\msp\projectwizard.mlg".
        bczfilename = sysfolder & "msp" & "\" & "projectwizard.mlg"

        Dim filename10 As String
        filename10 = bczfilename


        maxsymbologychoices = 72


        LinesPerPage = 12

        ' This tests the value bIsFileXML already holds; it is refreshed from
        ' AreWeOpeninganXMLfile only further down. Saving "basicgantt" also makes later registry
        ' reads of minortypestring return it.
        If bIsFileXML = True Then
            ptemplatename = "basicgantt"


            saveregistrysetting("minortypestring", "basicgantt")


        End If


        iOverrideTitle = 0
        iShowLegend = 0


        bfileopentest = False
        settoolboxsettings()


        bAppIsStarted = False

        ' The flag can only be set to True here, never back to False.
        If AreWeOpeninganXMLfile() = True Then
            bIsFileXML = True
        End If

        objmilestonestemp.allcolorsarergb()


        If AreWeOpeninganXMLfile() = True Then
            milesxmlfilename = objmilestonestemp.milesXMLOpenFile

            ' A name shorter than two characters ends the program at once through End.
            If Len(milesxmlfilename) < 2 Then

                End

            End If


            If bIsFileXML = True Then
                frmcharttypesxml.cbMajorType.Text = "Gantt"
                frmcharttypesxml.cbMinorType.Text = "Basic Gantt"
            Else
                frmChartTypes.cbMajorType.Text = "Gantt"
                frmChartTypes.cbMinorType.Text = "Basic Gantt"
            End If

            ptemplatename = "basicgantt"

            ' The extra parentheses pass ptemplatename as an expression, so the called routine
            ' cannot change the variable even through a ByRef parameter.
            LoadTemplate2((ptemplatename))
            If bIsFileXML = True Then
                frmcharttypesxml.FirstClicktoChartTypesXML()
            Else
                frmChartTypes.FirstClicktoChartTypes()
            End If
            Try


                ' An unparsable value becomes 10 through SmartStringToInt's default. An exception
                ' falls back to 15 instead, and either result is then saved to the registry.
                LinesPerPage = SmartStringToInt(objmilestonestemp.getlinesperpage, 10)

            Catch ex As Exception
                LinesPerPage = 15
            End Try


            saveregistrysetting("linesperpage", CStr(LinesPerPage))

            If bIsFileXML = True Then
                frmcharttypesxml.Show()
            Else
                frmChartTypes.Show()
            End If
        Else
            'first time open
            GetTheProjectObject()
            GetResources()
            GetProjectTasks()
            'Get list of current projects fields if not a 1.0
            Dim istr As String
            Dim ienterprisefieldsloaded As Integer


            istr = "iEnterprisefieldsloaded"
            ' The registry value is 0 on first use. In that case, fields are fetched from the
            ' server and the value is saved as "1", so later runs read the field list from the
            ' registry instead. For a type 1 project the fetch is skipped, but the value is still
            ' saved as "1".
            ienterprisefieldsloaded = getregistrysettinginteger(istr, "0")


            If bIsFileXML = False Then

                If objproject.type = 1 Then
                    frmMainWindow.btnReloadenterprisefields.Visible = False
                End If

                If ienterprisefieldsloaded = 0 Then 'first time

                    If objproject.type <> 1 Then
                        'not a 1.0 project
                        frmGetEnterpriseFieldsStatus.Show()
                        GetServerCustomEnterpriseTaskFields()
                        ' An empty field list only triggers a warning; startup continues.
                        If enterprisefieldcount = 0 Then
                            DoStandardMessageBox("No enterprise fields available.  Be sure you are logged on to Project Server.")

                        End If
                        enterprisefieldsonlist = False

                        frmGetEnterpriseFieldsStatus.Hide()
                        bAllFieldsSet = False
                    End If
                    istr = "iEnterprisefieldsloaded"
                    saveregistrysetting(istr, "1")

                Else
                    If objproject.type <> 1 Then


                        ' Only the value 1 loads the fields from the registry. Any other nonzero
                        ' value skips that load, but the list is still filled.
                        If ienterprisefieldsloaded = 1 Then

                            GetCustomEnterpriseFieldsFromRegistry()

                        End If


                        frmMainWindow.Addenterprisefieldstolist()
                    End If
                End If
            End If

            frmMainWindow.Show()

            objmilestonestemp.use20columns()

            bMvarloaded = True
            objmilestonestemp.AllColorsAreRGB()
            ' A name without the extension is turned into a path, e.g. "finishdates" gives
            ' sysfolder & "msp\finishdates.mlg". A name that already ends in ".mlg" leaves
            ' filename10 as the projectwizard.mlg path.
            If Right(ptemplatename, 4) <> ".mlg" Then
                filename10 = sysfolder & "msp" & "\" & ptemplatename & ".mlg"
            End If


            Try

                ' loadfilerc returns text that is parsed with a default of 1, so unparsable text
                ' counts as success. Only a result of 0 stops the program.
                rc = SmartStringToInt(objmilestonestemp.loadfilerc(filename10), 1)


                If rc = 0 Then
                    DoStandardMessageBox("There is a problem loading a needed file.  Possible permissions problem. File name: " & filename10)

                    End

                End If

                If bIsFileXML = False Then


                    objmilestonestemp.SetLastUsedMPPFile(MSProjectFileName)
                End If

            Catch ex As Exception
                ' After an exception, loading is retried once with projectwizard.mlg. An exception
                ' thrown by this retry is not caught inside this routine.
                filename10 = sysfolder & "msp" & "\" & "projectwizard.mlg"

                logthis("There is a problem loading a needed file.  Possible permissions problem. File name: " & filename10, " InitializemainDialogBox")

                rc = SmartStringToInt(objmilestonestemp.loadfilerc(filename10), 1)

                If rc = 0 Then
                    DoStandardMessageBox("There is a problem loading a needed file.  Possible permissions problem. File name: " & filename10)

                    End

                End If
            End Try

            If bIsFileXML = False Then
                objmilestonestemp.setmiscproperty("HighlightInvisibleSymbols", 0)

            End If


            templatesfolder = objmilestonestemp.getstandardtemplatesfolder


            fnname = "load frmChartTypes"

            saveregistrysetting("milestonessystemfolder", (sysfolder))

            standardtemplatesfolder = sysfolder & "msp"
            bloading = False

            ' The value is split on "|", and UBound gives the last index, which is one less than
            ' the number of parts. For example, "a|b|c" gives 2.
            customtemplatex = Split(customtemplatestring, "|")
            nCustomTemplates = UBound(customtemplatex)

            If bIsFileXML = True Then
                frmcharttypesxml.AddStringsToSubTypesListxml()


                ' For a custom major type, the minor-type box shows the template name itself.
                If majortypestring = "custom" Then

                    frmcharttypesxml.cbMinorType.Text = ptemplatename


                End If
                bInitializing = False

            Else


                frmChartTypes.AddStringsToSubTypesList()
                If majortypestring = "custom" Then

                    frmChartTypes.cbMinorType.Text = ptemplatename


                End If

                bInitializing = False

            End If
        End If
    End Sub

    ''' <summary>
    ''' Second-phase setup. It clears a wider set of page flags than InitializemainDialogBox,
    ''' prepares the field names and the number and date fields, and takes the object from
    ''' getmilestonesobject. It skips the project and enterprise-field branch, calls GetResources on
    ''' both paths, and ends with ShowPreview3.
    ''' </summary>
    Public Sub InitializeMainPhase2()


        fnname = "InitializeMainPhase2"

        bNeedtoShowPreview = True
        bShowFinalOptionsOptionalControls = False
        bTitleInitialized = False
        bChartTextInitialized = False
        bDatagraphsInitialized = False

        bChooseColumnsInitialized = False
        bCustomOptionsInitialized = False
        bCustom1Initialized = False
        bFinalOptionsInitialized = False

        bNeedtoShowPreview = True
        bShowFinalOptionsOptionalControls = False
        bDataGraph2Initialized = False

        bCodedSummaryInitialized = False
        bChooseSymbologyInitialized = False
        bCodedInitialized = False
        bSymbologyOptionsInitialized = False
        bRefreshScreenInitialized = False
        bCodedSymbolsInitialized = False
        bChartTextInitialized = False
        bChartTypesInitialized = False
        bOptionalSymbologyInitialized = False
        bFinalOptions2Initialized = False
        bChooseSymbologyInitialized = False
        bDynamicRollupInitialized = False

        bCodedSymbolsInitialized = False
        fnname = "main"

        applyshadowsandhighlights = 1


        GanttShowOptionalBar(1) = False
        GanttShowOptionalBar(2) = False


        valuesetalignment = "Weekly"

        bInitializing = True


        bMvarloaded = False
        bPowerPoint = False

        bOptionalFieldsSet = False
        bColumnFieldsSet = False
        bNumFieldsInitialized = False
        Dim getset As Integer
        getset = 1
        getsetregistrysettings(getset)

        bResourcesRetrieved = False
        bTempfilesloaded = False
        controlpos1 = 56
        controlpos2 = 18
        Dim i As Integer
        For i = 1 To 20
            bFieldsAlreadySet(i) = False
        Next i

        helpfilename = sysfolder & "\" & "miles.chm"

        ptemplatename = getregistrysetting("minortypestring", "finishdates")

        Dim bczfilename As String
        bczfilename = sysfolder & "msp" & "\" & "projectwizard.mlg"

        Dim filename10 As String
        filename10 = bczfilename

        maxsymbologychoices = 72


        LinesPerPage = 12


        iOverrideTitle = 0
        iShowLegend = 0


        bfileopentest = False

        settoolboxsettings()


        bAppIsStarted = False

        If AreWeOpeninganXMLfile() = True Then
            bIsFileXML = True
        End If

        AddFieldNamesToAllFields()

        setupnumberfields()
        setupdatefields()
        Try
            ' If this call throws, the error is only logged, and objmilestonestemp keeps whatever
            ' it held before.
            objmilestonestemp = getmilestonesobject
        Catch ex As Exception
            LogErrorMessage("E1", "InitializeMainPhase2")
        End Try


        If AreWeOpeninganXMLfile() = True Then

            Try
                ' On failure, the message shows filename10, which at this point is still the
                ' projectwizard.mlg path. milesxmlfilename keeps its earlier value for the length
                ' test below.
                milesxmlfilename = objmilestonestemp.milesXMLOpenFile
            Catch ex As Exception
                LogErrorMessage("E2", "InitializeMainPhase2")
                DoStandardMessageBox("There is a problem loading a needed file.  Possible permissions problem. File name: " & filename10)

            End Try

            If Len(milesxmlfilename) < 2 Then
                End

            End If
        End If

        frmMainWindow.Show()

        ' From here on, the routine works through objmilestones.
        objmilestones = objmilestonestemp

        With objmilestones
            .use20columns()

            bMvarloaded = True
            .AllColorsAreRGB()

            ' Builds the path the same way as in InitializemainDialogBox. A name ending in ".mlg"
            ' keeps the projectwizard.mlg path.
            If Right(ptemplatename, 4) <> ".mlg" Then
                filename10 = sysfolder & "msp" & "\" & ptemplatename & ".mlg"
            End If

            Try
                ' As in the first routine, 0 ends the program, while unparsable text counts as 1.
                ' An exception switches to projectwizard.mlg for a single retry.
                rc = SmartStringToInt(.loadfilerc(filename10), 1)


                If rc = 0 Then
                    DoStandardMessageBox("There is a problem loading a needed file.  Possible permissions problem. File name: " & filename10)

                    End

                End If
                If bIsFileXML = False Then

                    .SetLastUsedMPPFile(MSProjectFileName)

                End If

            Catch ex As Exception
                filename10 = sysfolder & "msp" & "\" & "projectwizard.mlg"

                logthis("There is a problem loading a needed file.  Possible permissions problem. File name: " & filename10, "InitializeMainPhase2")

                rc = SmartStringToInt(.loadfilerc(filename10), 1)

                If rc = 0 Then
                    DoStandardMessageBox("There is a problem loading a needed file.  Possible permissions problem. File name: " & filename10)

                    End

                End If
            End Try

            ' Unlike InitializemainDialogBox, this is set whether or not an XML file is open.
            .setmiscproperty("HighlightInvisibleSymbols", 0)

            GetResources()
            fnname = "InitializeMainPhase2"
            templatesfolder = .getstandardtemplatesfolder

            saveregistrysetting("milestonessystemfolder", (sysfolder))
            standardtemplatesfolder = sysfolder & "msp"
            bloading = False

            customtemplatex = Split(customtemplatestring, "|")
            nCustomTemplates = UBound(customtemplatex)
            If bIsFileXML = True Then
                frmcharttypesxml.AddStringsToSubTypesListxml()
                If majortypestring = "custom" Then

                    frmcharttypesxml.cbMinorType.Text = ptemplatename

                End If
                bInitializing = False
                ' dg1overlay is reset to "0" on both the XML and the non-XML paths before the
                ' preview is drawn.
                saveregistrysetting("dg1overlay", "0")
            Else
                frmChartTypes.AddStringsToSubTypesList()
                If majortypestring = "custom" Then

                    frmChartTypes.cbMinorType.Text = ptemplatename

                End If
                bInitializing = False
                saveregistrysetting("dg1overlay", "0")
            End If

            ShowPreview3()
        End With


    End Sub

    ''' <summary>
    ''' Returns to the chart-types page. It rebuilds the milestones object from projectwizard.mlg,
    ''' loads the template named by the registry key "minorstring", and applies the template
    ''' settings. It then fills the minor-type box and shows the preview and the chart-types form.
    ''' </summary>
    Public Sub backtowizard()

        Try
            fnname = "backtowizard"

            logthis("1", "backtowizard")
            bInitializing = False


            Dim i As Integer
            For i = 1 To 20
                bFieldsAlreadySet(i) = False
            Next i

            bMvarloaded = False
            bPowerPoint = False
            fnname = "main"


            bAppIsStarted = False
            Dim invokedfrom As String
            invokedfrom = LCase(getregistrysetting("invokedfrom", ""))

            bOptionalFieldsSet = False
            bColumnFieldsSet = False
            bNumFieldsInitialized = False

            Dim getset As Integer
            getset = 1

            getsetregistrysettings(getset)
            bResourcesRetrieved = False
            bTempfilesloaded = False

            AddFieldNamesToAllFields()
            setupnumberfields()
            setupdatefields()

            ' If no value is stored, sysfolder becomes "milestones", and the paths below are built
            ' from that.
            sysfolder = getregistrysetting("sysfolder", "milestones")

            ptemplatename = getregistrysetting("minorstring", "finishdates")

            Dim bczfilename As String
            bczfilename = sysfolder & "msp" & "\" & "projectwizard.mlg"
            ' Any exception in this block is logged as "E1", and the routine goes on to the load
            ' step regardless.
            objmilestonestemp = getmilestonesobjectfile(bczfilename)
        Catch ex As Exception
            LogErrorMessage("E1", "backtowizard")

        End Try


        Try
            bMvarloaded = True

            Dim filename10 As String

            ' ".mlg" is always appended here, with no check for an existing extension. For
            ' example, "finishdates" gives sysfolder & "msp\finishdates.mlg".
            filename10 = sysfolder & "msp" & "\" & ptemplatename & ".mlg"


            rc = SmartStringToInt(objmilestonestemp.loadfilerc(filename10), 1)

            If rc = 0 Then
                logthis("There is a problem loading a needed file.  Possible permissions problem. File name: " & filename10, " backtowizard")
                DoStandardMessageBox("There is a problem loading a needed file.  Possible permissions problem. File name: " & filename10)
                End


            End If
            objmilestonestemp.setmiscproperty("HighlightInvisibleSymbols", 0)
            GetResources()

            templatesfolder = objmilestonestemp.getstandardtemplatesfolder


            Dim getset As Integer
            getset = 0

            ' getset is 0 here, while the registry routine above is called with 1.
            getsettemplatesettings(getset)
        Catch ex As Exception
            ' Any exception during loading or settings setup sets bloading, shows the file path,
            ' and ends the program.
            LogErrorMessage("E2", "backtowizard")
            bloading = True
            DoStandardMessageBox("There is a problem loading a needed file.  Possible permissions problem. File name: " & sysfolder & "msp" & "\" & ptemplatename & ".mlg")
            End

        End Try

        fnname = "load frmChartTypes"
        saveregistrysetting("milestonessystemfolder", (sysfolder))
        standardtemplatesfolder = sysfolder & "msp"
        bloading = False


        customtemplatex = Split(customtemplatestring, "|")
        nCustomTemplates = UBound(customtemplatex)

        GetResources()

        If bIsFileXML = True Then
            frmcharttypesxml.AddStringsToSubTypesListxml()

            ' The minor-type box is given the text from GetFullUpperCaseText, with the template
            ' name passed as both arguments.
            frmcharttypesxml.cbMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)

        Else
            frmChartTypes.AddStringsToSubTypesList()
            frmChartTypes.cbMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
        End If
        bInitializing = False
        ShowPreview3()


        If bIsFileXML = True Then
            ' The chosen form is passed to shownewform as both of its arguments.
            newformtoshow = frmcharttypesxml
        Else
            newformtoshow = frmChartTypes
        End If


        shownewform(newformtoshow, newformtoshow)
    End Sub
    ''' <summary>
    ''' templatename is derived from ptemplatename before the mode test, so it is updated in every
    ''' mode. Column fields are fetched only when WhichMain is "wizard".
    ''' </summary>
    Sub getsettemplatesettings(ByRef getset As Integer)
        fnname = "getsettemplatesettings"

        templatename = FixedUpText(ptemplatename)


        fnname = "getsettemplatesettings"
        If WhichMain <> "wizard" Then
            Exit Sub


        End If

        frmchoosecolumns.GetColumnFields()



    End Sub

    ''' <summary>
    ''' Adds whichfield at index listcount, then advances the count. For example, a listcount of 3
    ''' writes slot 3 and leaves the count at 4. When bMainFieldList is True, the FixedUpText form
    ''' of the field is also stored at the same index in fieldlistlc. If an exception occurs, it is
    ''' logged, and listcount stays unchanged because the increment comes last.
    ''' </summary>
    Private Sub addtofieldlist(ByRef whichlist() As String, ByRef whichfield As String, ByRef listcount As Integer)

        fnname = "addtofieldlist"
        Try
            whichlist(listcount) = whichfield
            If bMainFieldList = True Then
                fieldlistlc(listcount) = FixedUpText(whichfield)
            End If
            listcount = listcount + 1

        Catch ex As Exception
            LogErrorMessage("E1", "addtofieldlist")

        End Try

    End Sub

End Module
