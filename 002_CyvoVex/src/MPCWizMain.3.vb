' Sets up the chart wizard's main window and chart-type page, either for a chosen XML file or for
' the open Microsoft Project project. InitializeMainDialogBox and Backtowizard both load a .mlq
' template into the shared objmilestonestemp object, split customtemplatestring into the custom
' template list, and fill the chart-type page. They set module-wide state such as ptemplatename,
' sysfolder, bloading and bInitializing. A load that reports failure shows a message and ends the
' whole application. Setupxmlfields fills fieldlist with fixed task field names through
' Addtofieldlist, which advances a shared counter.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module MPCWizMain
    ''' <summary>
    ''' Has two paths. An XML file goes straight to the Basic Gantt chart-type page. Otherwise it
    ''' reads the project and its tasks, loads the enterprise custom fields once, loads the template
    ''' and shows the main window.
    ''' </summary>
    Public Sub InitializeMainDialogBox()


        InitializeMainDialogBoxCommon()


        ' This branch ends with Exit Sub, so everything after the outer End If runs only when no
        ' XML file is being opened, even if bIsFileXML is set.
        If AreWeOpeninganXMLfile() = True Then

            XMLFileName = objmilestonestemp.milesXMLOpenFile()

            ' A name shorter than two characters counts as no file chosen, and End stops the whole
            ' program, not just this routine.
            If Len(XMLFileName) < 2 Then End

            FormWizardChartTypes.CBMajorType.Text = "Gantt"
            FormWizardChartTypes.CBMinorType.Text = "Basic Gantt"
            ptemplatename = "basicgantt"
            ' The extra parentheses make the argument an expression, so LoadTemplate2 cannot
            ' change ptemplatename even if its parameter is ByRef.
            LoadTemplate2((ptemplatename))
            FormWizardChartTypes.FirstClicktoChartTypes()
            Saveregistrysetting("linesperpage", CStr(LinesPerPage))
            FormWizardChartTypes.Show()
            Exit Sub
        Else


            GetTheProjectObject()

            GetProjectTasks(objproject)
            ' check if we need to get server custom fields


            Dim enterprisefieldsloaded As Integer = Getregistrysettinginteger("iEnterprisefieldsloaded", "0")
            ' The registry flag is 0 until the enterprise fields have been fetched once. A nonzero
            ' value means a later run reuses what was stored.
            If bIsFileXML = False Then
                ' check if us a here is project server
                If objproject.Type = Microsoft.Office.Interop.MSProject.PjProjectType.pjProjectTypeNonEnterprise Then
                    ' there is no project server, so hide get tasks button
                    FormMainWindow.WIZBUTTONRELOAD.Visible = False
                End If

                ' The flag is saved as 1 after this block even for a non-enterprise project, so
                ' later runs always take the Else branch, which does nothing for such projects.
                If enterprisefieldsloaded = 0 Then
                    If objproject.Type <> Microsoft.Office.Interop.MSProject.PjProjectType.pjProjectTypeNonEnterprise Then


                        FormGetEnterpriseFieldsStatus.Show()

                        GetServerCustomEnterpriseTaskFields()
                        ' The type lists give the main window's flag list the enterprise flags, as a reload does.
                        Buildenterprisefieldtypelists()

                        ' The message appears while the status form is still showing.
                        ' enterprisefieldsonlist and bAllFieldsSet are then cleared so the field
                        ' lists are rebuilt.
                        If enterprisefieldcount = 0 Then DoStandardMessageBox("No enterprise fields available.  Be sure you are logged on to Project Server.")

                        enterprisefieldsonlist = False

                        FormGetEnterpriseFieldsStatus.Hide()
                        bAllFieldsSet = False

                    End If
                    Saveregistrysetting("iEnterprisefieldsloaded", "1")
                Else
                    If objproject.Type <> Microsoft.Office.Interop.MSProject.PjProjectType.pjProjectTypeNonEnterprise Then
                        ' A nonzero flag other than 1 skips the registry read but still adds the
                        ' enterprise fields to the list.
                        If enterprisefieldsloaded = 1 Then
                            ' the default was set, so check registry for custom values
                            GetCustomEnterpriseFieldsFromRegistry()
                        End If
                        ' now add the custom fields to the array
                        FormMainWindow.Addenterprisefieldstolist()
                    End If
                End If
            End If

        End If

        FormMainWindow.Show()

        objmilestonestemp.use20columns()
        objmilestonestemp.AllColorsAreRGB()

        ' "basicgantt" becomes sysfolder & "msp\basicgantt.mlq". A name already ending in ".mlq"
        ' leaves sysfilemiles as it was set elsewhere.
        If Right(ptemplatename, 4) <> ".mlq" Then
            sysfilemiles = sysfolder & "msp\" & ptemplatename & ".mlq"
        End If

        Try

            ' An rc of 0 means the load failed, and the program ends before any later setup.
            rc = SmartStringToInt(objmilestonestemp.loadfilerc(sysfilemiles), 1)
            If rc = 0 Then
                DoStandardMessageBox("There is a problem loading a needed file.  Possible permissions problem. File name: " & sysfilemiles)
                End
            End If
            If bIsFileXML = False Then

                objmilestonestemp.SetLastUsedMPPFile(MSProjectFileName)

            End If

        Catch ex As Exception
            ' Only a thrown exception falls back to projectwizard.mlq. sysfilemiles keeps the
            ' fallback path from here on.
            sysfilemiles = sysfolder & "msp\projectwizard.mlq"
            Logthis("There is a problem loading a needed file.  Possible permissions problem. File name: " & sysfilemiles, " InitializemainDialogBox")
            rc = SmartStringToInt(objmilestonestemp.loadfilerc(sysfilemiles), 1)

            If rc = 0 Then
                DoStandardMessageBox("There is a problem loading a needed file.  Possible permissions problem. File name: " & sysfilemiles)
                End
            End If
        End Try

        ' Project files always have symbol highlighting switched off after the template loads.
        If bIsFileXML = False Then
            objmilestonestemp.setmiscproperty("HighlightInvisibleSymbols", 0)
        End If

        FNname = "load frmChartTypes"

        Saveregistrysetting("milestonessystemfolder", (sysfolder))
        standardtemplatesfolder = sysfolder & "msp"
        bloading = False

        ' get the custom templates
        customtemplatex = Split(customtemplatestring, "|")
        ' UBound is the last index, not the count: "a|b|c" gives 2.
        nCustomTemplates = UBound(customtemplatex)

        ' add the custom templates, if any
        FormWizardChartTypes.AddStringsToSubTypesList()
        ' For a custom major type, the minor combo shows the raw template name instead of a list
        ' caption.
        If majortypestring = "custom" Then
            FormWizardChartTypes.CBMinorType.Text = ptemplatename
        End If
        bInitializing = False
        ' The window is shown again after setup, and TopMost keeps it above other windows.
        FormMainWindow.Show()
        FormMainWindow.TopMost = True

    End Sub
    ''' <summary>
    ''' Rebuilds wizard state from the registry and returns to the chart-type page. It reloads the
    ''' field tables, the base projectwizard.mlq object and the saved template, then draws a
    ''' preview.
    ''' </summary>
    Public Sub Backtowizard()
        Dim PreviewFileName2 As String
        Dim TemplateFileName As String
        Dim strholder As String


        Try
            FNname = "Backtowizard"
            Logthis("1", "Backtowizard")
            Dim x As Integer
            bInitializing = False

            ' Only indexes 1 to 20 are cleared; index 0 keeps its value.
            For x = 1 To 20
                bFieldsAlreadySet(x) = False
            Next x
            bPowerPoint = False
            FNname = "main"
            Dim invokedfrom As String = LCase(Getregistrysetting("invokedfrom", ""))

            bOptionalFieldsSet = False
            bColumnFieldsSet = False


            bNumFieldsInitialized = False


            ' The registry settings are read before the field tables are rebuilt, and the template
            ' is loaded after both.
            Getsetregistrysettings(1)
            bTempfilesloaded = False
            AddFieldNamesToAllFields()
            Setupnumberfields()
            Setupdatefields()

            ' Without saved values, "milestones" and "finishdates" are used.
            sysfolder = Getregistrysetting("sysfolder", "milestones")
            ptemplatename = Getregistrysetting("minorstring", "finishdates")


            PreviewFileName2 = sysfolder & "msp\projectwizard.mlq"
            ' A failure in this first block is only logged as E1. The second block then runs, and
            ' if objmilestonestemp is unusable, its catch ends the program.
            objmilestonestemp = Getmilestonesobjectfile(PreviewFileName2)

        Catch ex As Exception
            strholder = "E1"
            Logerrormessage(strholder, "Backtowizard")
        End Try

        Try
            TemplateFileName = sysfolder & "msp\" & ptemplatename & ".mlq"

            ' "finishdates" loads sysfolder & "msp\finishdates.mlq" into the object created above.
            rc = SmartStringToInt(objmilestonestemp.loadfilerc(TemplateFileName), 1)

            If rc = 0 Then
                Logthis("There is a problem loading a needed file.  Possible permissions problem. File name: " & TemplateFileName, " Backtowizard")
                DoStandardMessageBox("There is a problem loading a needed file.  Possible permissions problem. File name: " & TemplateFileName)
                End
            End If

            objmilestonestemp.setmiscproperty("HighlightInvisibleSymbols", 0)
            ' Must follow the template load, because it reads column fields back from the
            ' chosen-columns form.
            Getsettemplatesettings()

        Catch ex As Exception
            strholder = "E2"
            Logerrormessage(strholder, "Backtowizard")
            ' bloading is set just before the program ends on the E2 path.
            bloading = True
            DoStandardMessageBox("There is a problem loading a needed file.  Possible permissions problem. File name: " & TemplateFileName)
            End
        End Try

        FNname = "load frmChartTypes"

        Saveregistrysetting("milestonessystemfolder", (sysfolder))
        standardtemplatesfolder = sysfolder & "msp"
        bloading = False
        ' get the custom templates
        customtemplatex = Split(customtemplatestring, "|")
        nCustomTemplates = UBound(customtemplatex)

        ' add the custom templates, if any
        FormWizardChartTypes.AddStringsToSubTypesList()


        ' The combo shows the display form of the template name, as the preview below expects.
        FormWizardChartTypes.CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
        bInitializing = False

        ' The preview is built before the chart-type page is shown.
        ShowPreview3()

        newformtoshow = FormWizardChartTypes
        ' The page is shown over the wizard's main page (Shownewform hides the form it leaves).
        Shownewform(newformtoshow, FormMainWindow)
    End Sub


    ''' <summary>
    ''' Does anything only when WhichMain is "wizard". In every other mode it returns without
    ''' reading the column fields.
    ''' </summary>
    Public Sub Getsettemplatesettings()

        FNname = "getsettemplatesettings"
        FNname = "getsettemplatesettings"
        If WhichMain = "wizard" Then


            FormWizardChooseColumns.GetColumnFields()

        End If

    End Sub
    ''' <summary>
    ''' Writes whichfield at listcount, mirrors it into fieldlistlc when bMainFieldList is set, and
    ''' advances the caller's counter through ByRef. The array must already be large enough.
    ''' </summary>
    Private Sub Addtofieldlist(ByRef whichlist() As String, ByRef whichfield As String, ByRef listcount As Integer)
        FNname = "addtofieldlist"

        Try

            ' An index past the array end throws here. It is logged, and listcount stays put, so
            ' every later call with the same counter fails the same way.
            whichlist(listcount) = whichfield


            ' fieldlistlc is a parallel array: entry n holds the FixedUpText form of entry n of
            ' the list.
            If bMainFieldList = True Then
                fieldlistlc(listcount) = FixedUpText(whichfield)
            End If

            ' The counter moves only after a successful write, so it always equals the number of
            ' entries stored.
            listcount = listcount + 1

        Catch ex As Exception
            Dim strholder As String = "E1"
            Logerrormessage(strholder, "addtofieldlist")
        End Try
    End Sub
    ''' <summary>
    ''' Fills fieldlist with 107 task field names, at indexes 0 to 106. Flag 1–20 sit at 18–37,
    ''' Number 1–20 at 42–61 and Text 1–30 at 73–102. listcount is local, so the final count is not
    ''' returned.
    ''' </summary>
    Public Sub Setupxmlfields()
        Dim listcount As Integer
        Dim strholder$
        Try
            FNname = "setupxmlfields"
            Logthis("1", "setupxmlfields")
            listcount = 0
            ' "none" always takes index 0, so real fields start at 1.
            Addtofieldlist(fieldlist, "none", listcount)
            Addtofieldlist(fieldlist, "Actual Cost", listcount)
            Addtofieldlist(fieldlist, "Actual Finish", listcount)
            Addtofieldlist(fieldlist, "Actual Start", listcount)
            Addtofieldlist(fieldlist, "ACWP", listcount)
            Addtofieldlist(fieldlist, "Baseline Cost", listcount)
            Addtofieldlist(fieldlist, "Baseline Finish ", listcount)
            Addtofieldlist(fieldlist, "Baseline Start", listcount)
            Addtofieldlist(fieldlist, "Baseline Work", listcount)
            Addtofieldlist(fieldlist, "BCWP", listcount)
            Addtofieldlist(fieldlist, "BCWS", listcount)
            Addtofieldlist(fieldlist, "Cost", listcount)
            Addtofieldlist(fieldlist, "Critical", listcount)
            Addtofieldlist(fieldlist, "CV", listcount)
            Addtofieldlist(fieldlist, "Early Finish", listcount)
            Addtofieldlist(fieldlist, "Early Start", listcount)
            Addtofieldlist(fieldlist, "Finish", listcount)
            Addtofieldlist(fieldlist, "Finish Variance", listcount)
            ' Flag 1 lands at index 18: "none" plus 17 earlier names precede it.
            Addtofieldlist(fieldlist, "Flag 1", listcount)
            Addtofieldlist(fieldlist, "Flag 2", listcount)
            Addtofieldlist(fieldlist, "Flag 3", listcount)
            Addtofieldlist(fieldlist, "Flag 4", listcount)
            Addtofieldlist(fieldlist, "Flag 5", listcount)
            Addtofieldlist(fieldlist, "Flag 6", listcount)
            Addtofieldlist(fieldlist, "Flag 7", listcount)
            Addtofieldlist(fieldlist, "Flag 8", listcount)
            Addtofieldlist(fieldlist, "Flag 9", listcount)
            Addtofieldlist(fieldlist, "Flag 10", listcount)
            Addtofieldlist(fieldlist, "Flag 11", listcount)
            Addtofieldlist(fieldlist, "Flag 12", listcount)
            Addtofieldlist(fieldlist, "Flag 13", listcount)
            Addtofieldlist(fieldlist, "Flag 14", listcount)
            Addtofieldlist(fieldlist, "Flag 15", listcount)
            Addtofieldlist(fieldlist, "Flag 16", listcount)
            Addtofieldlist(fieldlist, "Flag 17", listcount)
            Addtofieldlist(fieldlist, "Flag 18", listcount)
            Addtofieldlist(fieldlist, "Flag 19", listcount)
            Addtofieldlist(fieldlist, "Flag 20", listcount)

            Addtofieldlist(fieldlist, "Late Finish", listcount)
            Addtofieldlist(fieldlist, "Late Start", listcount)
            Addtofieldlist(fieldlist, "Milestone", listcount)
            Addtofieldlist(fieldlist, "Name", listcount)
            ' Number 1 lands at index 42, after the 20 flags and four more names.
            Addtofieldlist(fieldlist, "Number 1", listcount)
            Addtofieldlist(fieldlist, "Number 2", listcount)
            Addtofieldlist(fieldlist, "Number 3", listcount)
            Addtofieldlist(fieldlist, "Number 4", listcount)
            Addtofieldlist(fieldlist, "Number 5", listcount)
            Addtofieldlist(fieldlist, "Number 6", listcount)
            Addtofieldlist(fieldlist, "Number 7", listcount)
            Addtofieldlist(fieldlist, "Number 8", listcount)
            Addtofieldlist(fieldlist, "Number 9", listcount)
            Addtofieldlist(fieldlist, "Number 10", listcount)
            Addtofieldlist(fieldlist, "Number 11", listcount)
            Addtofieldlist(fieldlist, "Number 12", listcount)
            Addtofieldlist(fieldlist, "Number 13", listcount)
            Addtofieldlist(fieldlist, "Number 14", listcount)
            Addtofieldlist(fieldlist, "Number 15", listcount)
            Addtofieldlist(fieldlist, "Number 16", listcount)
            Addtofieldlist(fieldlist, "Number 17", listcount)
            Addtofieldlist(fieldlist, "Number 18", listcount)
            Addtofieldlist(fieldlist, "Number 19", listcount)
            Addtofieldlist(fieldlist, "Number 20", listcount)
            Addtofieldlist(fieldlist, "Outline Level", listcount)
            Addtofieldlist(fieldlist, "Percent Complete", listcount)
            Addtofieldlist(fieldlist, "Percent Work Complete", listcount)
            Addtofieldlist(fieldlist, "Predecessor Link UID", listcount)
            Addtofieldlist(fieldlist, "Predecessor Link Type", listcount)
            Addtofieldlist(fieldlist, "Resource Initials", listcount)
            Addtofieldlist(fieldlist, "Resource Names", listcount)
            Addtofieldlist(fieldlist, "Start", listcount)
            Addtofieldlist(fieldlist, "Start Variance", listcount)
            Addtofieldlist(fieldlist, "Summary", listcount)
            Addtofieldlist(fieldlist, "SV", listcount)
            ' Text 1 lands at index 73, after Number 20 at 61 and eleven names between.
            Addtofieldlist(fieldlist, "Text 1", listcount)
            Addtofieldlist(fieldlist, "Text 2", listcount)
            Addtofieldlist(fieldlist, "Text 3", listcount)
            Addtofieldlist(fieldlist, "Text 4", listcount)
            Addtofieldlist(fieldlist, "Text 5", listcount)
            Addtofieldlist(fieldlist, "Text 6", listcount)
            Addtofieldlist(fieldlist, "Text 7", listcount)
            Addtofieldlist(fieldlist, "Text 8", listcount)
            Addtofieldlist(fieldlist, "Text 9", listcount)
            Addtofieldlist(fieldlist, "Text 10", listcount)
            Addtofieldlist(fieldlist, "Text 11", listcount)
            Addtofieldlist(fieldlist, "Text 12", listcount)
            Addtofieldlist(fieldlist, "Text 13", listcount)
            Addtofieldlist(fieldlist, "Text 14", listcount)
            Addtofieldlist(fieldlist, "Text 15", listcount)
            Addtofieldlist(fieldlist, "Text 16", listcount)
            Addtofieldlist(fieldlist, "Text 17", listcount)
            Addtofieldlist(fieldlist, "Text 18", listcount)
            Addtofieldlist(fieldlist, "Text 19", listcount)
            Addtofieldlist(fieldlist, "Text 20", listcount)
            Addtofieldlist(fieldlist, "Text 21", listcount)
            Addtofieldlist(fieldlist, "Text 22", listcount)
            Addtofieldlist(fieldlist, "Text 23", listcount)
            Addtofieldlist(fieldlist, "Text 24", listcount)
            Addtofieldlist(fieldlist, "Text 25", listcount)
            Addtofieldlist(fieldlist, "Text 26", listcount)
            Addtofieldlist(fieldlist, "Text 27", listcount)
            Addtofieldlist(fieldlist, "Text 28", listcount)
            Addtofieldlist(fieldlist, "Text 29", listcount)
            Addtofieldlist(fieldlist, "Text 30", listcount)

            ' These last four names fill indexes 103 to 106.
            Addtofieldlist(fieldlist, "Unique ID", listcount)
            Addtofieldlist(fieldlist, "WBS", listcount)
            Addtofieldlist(fieldlist, "Work", listcount)

            Addtofieldlist(fieldlist, "Work Variance", listcount)


        Catch ex As Exception
            ' Errors inside Addtofieldlist are caught there, so this catch only sees failures
            ' outside those calls. Entries written before a failure stay in fieldlist.
            strholder = "E1"
            Logerrormessage(strholder, "setupxmlfields")

        End Try
    End Sub
End Module
