' Holds the wizard's shared settings, field lists and status flags as module-level fields, and
' loads some of them from outside sources. The bitmap routine picks a milestones automation object
' by interface type, or in refresh mode loads one from a file named in the registry. It then fills
' the 1-based connector, symbol and combo bitmap name arrays from that object. The
' custom-construct routine reads comma-separated registry strings, each with a built-in default,
' copies their entries into the 1-based CC slot arrays and forces some numeric codes into range.
' Both routines set FNname and log their entry first, and they return nothing: callers read the
' filled fields afterwards.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports System.Type
Imports System.Reflection
Imports System.Object

Partial Module MPCWizMain
    Private sysfilemiles2 As String
    Private sysfilemiles As String
    Public iCurrentUndoSetting As Integer
    Public Toolbox_Row As Integer
    Public CurrentHelpString As String
    Public WhichCustomConstructConnector As Integer
    Public WhichCustomConstructSymbol As Integer
    Public SymbolText As String
    Public PercentCompleteField As String
    Public BUsingCustomConstructTemplate As Boolean
    Public ValueSetFieldList(60) As String
    Public ValueSetFieldCount As Integer
    Public CCPercentCompleteField As String
    ''' <summary>
    ''' Symbol shape code per custom-construct slot, written at indices 1 to 9 by
    ''' Getcustomconstructsettings and reset to 1 when outside 0 to 64; index 0 is not written
    ''' there.
    ''' </summary>
    Public CCSymShape(10) As Integer
    ''' <summary>
    ''' Filled from the CCDateFieldString registry value; with its default, slots 1 to 4 get start,
    ''' finish, baselinestart and baselinefinish, and slots 5 to 7 get none.
    ''' </summary>
    Public CCDateField(10) As String 'string of field names to use for up to 7 milestones
    Public CCSymbolNote(10) As String 'string of field names to use for up to 7 milestones
    Public CCPercentComplete(10) As Integer 'integer value to use for percent complete for up to 7 milestones
    Public CCSymText1(10) As String 'string of field names to use for text1 for up to 7 milestones
    Public CCSymText2(10) As String 'string of field names to use for text2 for up to 7 milestones
    Public CCSymText3(10) As String 'string of field names to use for text3 for up to 7 milestones
    ''' <summary>
    ''' Bar type code per slot, reset to 1 when outside 0 to 32; the six-entry default fills only
    ''' slots 1 to 6, so later slots keep whatever they held before.
    ''' </summary>
    Public CCBarType(10) As Integer
    ''' <summary>
    ''' Level per slot, copied without a range check; the default string has ten entries, but only
    ''' the first nine are stored because the loop bound is capped at 8.
    ''' </summary>
    Public CCLevel(10) As Integer
    Public CCToolboxLevel(33) As Integer 'array of the value of the level specified on the toolbox templates
    Public CCMilestonesObject As Object
    ''' <summary>
    ''' Note flag per slot, limited to 0 or 1; any other number read from the registry becomes 0.
    ''' </summary>
    Public CCSymShowNote(10) As Integer
    Public BLogEverything As Boolean
    ''' <summary>
    ''' Symbol bitmap names at indices 1 to 64, requested for the height given to
    ''' Getsymbolandconnectorbitmapnames; index 0 is left unset.
    ''' </summary>
    Public SymbolBitmapNames(65) As String
    ''' <summary>
    ''' Connector bitmap names at indices 1 to 32, each requested with the fixed arguments 0 and 1.
    ''' </summary>
    Public ConnectorBitmapNames(33) As String
    ''' <summary>
    ''' Only indices 1 to 32 are filled, from objmilestonestemp, so slots 33 to 39 keep their
    ''' earlier contents.
    ''' </summary>
    Public ComboBitmapNames(40) As String
    Public TitleFieldForCodedSymbolsAndBars As String
    Public CommonIDField As String
    Public bFieldsAlreadySet(30) As Boolean
    Public columnleft(11) As String
    Public columnright(11) As String
    Public costtype(7) As String
    Public datefieldlist(100) As String
    Public fieldnamelist(9500) As String
    Public fieldlist(9500) As String
    Public fieldlistlc(9500) As String
    Public BGetTaskValueDateValid As Boolean
    Public nicknamestring As String
    Public enterprisefields(10000) As String
    Public enterprisecontants(10000) As Long
    Public enterprisefieldtype(10000) As String
    Public EnterpriseCostFieldConstants(10000) As Long
    Public EnterpriseDateFieldConstants(10000) As Long
    Public EnterpriseDurationFieldConstants(10000) As Long
    Public EnterpriseFlagFieldConstants(10000) As Long
    Public EnterpriseNumberFieldConstants(10000) As Long
    Public EnterpriseTextFieldConstants(10000) As Long
    Public EnterpriseCostFieldNames(10000) As String
    Public EnterpriseDateFieldNames(10000) As String
    Public EnterpriseDurationFieldNames(10000) As String
    Public EnterpriseFlagFieldNames(10000) As String
    Public EnterpriseNumberFieldNames(10000) As String
    Public EnterpriseTextFieldNames(10000) As String
    Public numberfieldlistcount As Integer
    Public numberfieldlistcountNoEnterprise As Integer
    Public numberfieldlist(350) As String
    Public iMultipleBaseline As Integer
    Public iMultipleBaseline1 As Integer
    Public iMultipleBaseline2 As Integer
    Public iMultipleBaseline3 As Integer
    Public iMultipleBaseline4 As Integer
    Public iMultipleBaseline5 As Integer
    Public iMultipleBaseline6 As Integer
    Public iMultipleBaseline7 As Integer
    Public iMultipleBaseline8 As Integer
    Public iMultipleBaseline9 As Integer
    Public iNumberofMultBaselines As Integer
    Public nicknamestringfortag As String
    Public TempStartSymText1 As String
    Public TempStartSymtext2 As String
    Public TempStartSymtext3 As String
    Public TempFinishSymtext1 As String
    Public TempFinishSymtext2 As String
    Public TempFinishSymtext3 As String
    Public NTotalTasksImported As Integer
    Public iShowNotesOnSchedule As Integer
    Public bShowSymbologyOptionsDialog As Boolean
    Public SymbolTagString As String
    Public nicknameforbuild As String
    Public helptopicfile As String
    Public bNeedToSortSymbols As Boolean
    Public setpercentcompleteforindividualbars As Integer
    Public waitlooplength As Integer
    Public iAddCodedGanttChartSummaryBar As Integer
    Public customtemplatetitleline1 As String
    Public customtemplatetitleline2 As String
    Public customtemplatetitleline3 As String
    Public iCustomTitleOption As Integer
    Private newformtoshow As System.Windows.Forms.Form
    Public bUsingGetObject As Boolean
    Public objprojectx As Object
    Public projectserverobject As Object
    Public automationname As String
    Public iAntiAliasSetting As Integer
    Public applyshadowsandhighlights As Integer
    Public CustomTemplateType As String
    Public bNumFieldsInitialized As Boolean
    Public bDebugging As Boolean
    Public bOptionalFieldsSet As Boolean
    Public bColumnFieldsSet As Boolean
    Public enterprisefieldsonlist As Boolean
    Public bMainFieldList As Boolean
    Public bSummary As Boolean
    Public bsetupthecolumns As Boolean
    Public bVSerrorshown As Boolean
    Public bCustom1Initialized As Boolean
    Public bShowPercentControls As Boolean
    Public bShowFinalOptionsOptionalControls As Boolean
    Public bShowColorCriticalRedControl As Boolean
    Public bShowDependenciesControl As Boolean
    Public bShowShadeSymbolsAndBarsControl As Boolean
    Public bShowShadeTaskLinesControl As Boolean
    Public bShowDateLineControl As Boolean
    Public bShowStatusLineControl As Boolean
    Public bShowSummaryBarControls As Boolean
    Public bShowStartTextControl1 As Boolean
    Public bShowFinishTextControl1 As Boolean
    Public bShowStartNoteControl As Boolean
    Public bShowFinishNoteControl As Boolean
    Public bShowStartTextControl2 As Boolean
    Public bShowStartTextControl3 As Boolean
    Public bShowFinishTextControl2 As Boolean
    Public bShowFinishTextControl3 As Boolean
    Public bIncludeToolboxColors As Boolean
    Public bLeaveOutGridlines As Boolean
    Public bAllFieldsSet As Boolean
    Public bNeedtoShowPreview As Boolean
    Public bFrmCodedSelct2Initialized As Boolean
    Public bChartTextInitialized As Boolean
    Public bCodedSelect2Initialized As Boolean
    Public bTitleInitialized As Boolean
    Public bDatagraphsInitialized As Boolean
    Public bMainWindowInitialized As Boolean
    Public bChooseColumnsInitialized As Boolean
    Public bCustomOptionsInitialized As Boolean
    Public bFinalOptionsInitialized As Boolean
    Public bStopsInitialized As Boolean
    Public bFinalOptions2Initialized As Boolean
    Public bDataGraph2Initialized As Boolean
    Public bChooseSymbologyInitialized As Boolean
    Public bCodedSummaryInitialized As Boolean
    Public bDataGraphInitialized As Boolean
    Public bCodedInitialized As Boolean
    Public bSymbologyOptionsInitialized As Boolean
    Public bDynamicRollupInitialized As Boolean
    Public bRefreshScreenInitialized As Boolean
    Public bCodedSymbolsInitialized As Boolean
    Public bChartTypesInitialized As Boolean
    Public bOptionalSymbologyInitialized As Boolean
    Public bCodedOptionsSelectInitialized As Boolean
    Public bCodedOptionsInitialized As Boolean
    Public bInitializing As Boolean
    Public bformatshowlegend As Boolean

    Public bnotesok As Boolean
    Public iSetBestFit As Integer
    Public bPowerPoint As Boolean
    Public bTaskShadingField As Boolean

    ''' <summary>
    ''' Set to True at the end of Getsymbolandconnectorbitmapnames even when reading the combo
    ''' bitmaps failed, so it records that the load ran rather than that every name was read.
    ''' </summary>
    Public bTempfilesloaded As Boolean

    Public bloading As Boolean
    Public CustomTaskLinksShown As Integer

    Public controlpos1 As Integer
    Public controlpos2 As Integer

    Public customtemplatestring As String

    Public currenttask As Integer
    Public resourceFilename As String
    Public CostStoplightcolumn As Integer
    Public customptemplatename As String
    Public customtemplatex() As String
    Public columnfontsize As Integer
    Public codedsavedsets As String
    Public columncharsleft4 As Integer
    Public columncharsleft2 As Integer
    Public columncharsleft1 As Integer
    Public columncharsleft3 As Integer
    Public columncharsleft5 As Integer
    Public columncharsright4 As Integer
    Public columncharsright2 As Integer
    Public columncharsright1 As Integer
    Public columncharsright3 As Integer
    Public columncharsright5 As Integer
    Public codedsymbolscolumnheading As String
    Public currentrow As Integer
    Public currenttemplatename As String
    Public Codenamesx As String
    Public colchars As Integer
    Public customStoplightNumber As Integer
    Public DontDoLinks As Integer
    Public Dg1overlay As Integer
    Public FinishDateRange As String
    ''' <summary>
    ''' Name of the routine last entered; each routine here sets it before logging.
    ''' </summary>
    Public FNname As String
    Public enterprisefieldcount As Integer
    Public nEnterpriseCostFields As Integer
    Public nEnterpriseDateFields As Integer
    Public nEnterpriseDurationFields As Integer
    Public nEnterpriseFlagFields As Integer
    Public nEnterpriseNumberFields As Integer
    Public nEnterpriseTextFields As Integer
    Public graphcum3 As Integer
    Public graphcum1 As Integer
    Public graphcum2 As Integer
    Public graphcum4 As Integer
    Public graphcum5 As Integer
    Public graphcum6 As Integer
    Public GanttSummaryBarType As Integer
    Public GanttBaselineSummaryStartSymbol As Integer
    Public GanttbShowSummary As Integer
    Public ganttoptionalSymbolText(21) As String
    Public ganttoptionalsymbolstype(21) As Integer
    Public GanttShowOptionalBar(11) As Integer
    Public ganttoptionalsymbolsField(21) As String
    Public ganttoptionalconnector(11) As Integer
    Public ganttoptionalsymbolsdatestatusfield As String
    Public ganttoptionalsymbolsnumericstatusfield As String
    Public ganttshowstatusline As Integer
    Public ganttshowcurrentdateline As Integer
    Public ganttCurrentDateStatusLineColor As Double
    Public GanttSymbologySelection As Integer
    Public Ganttshowstoplightcomparecolumns As Integer
    Public ganttstoplighttitle As String
    Public ganttshowdependencies As Integer
    Public ganttstoplight4 As String
    Public ganttstoplight2 As String
    Public ganttstoplight1 As String
    Public ganttstoplight3 As String
    Public ganttstoplight5 As String
    Public ganttaddstoplightcolumn As Integer
    Public Graph1Type As String
    Public Graph2Type As String
    Public HelpTopicName As String
    Public hyperlinkstring As String
    Public helpfilename As String
    Public highlightchangeddates As Integer
    Public indicator3type As Integer
    Public indicator1type As Integer
    Public numberofindicators As Integer
    Public indicator2type As Integer
    Public indicator4type As Integer
    Public iNumberTheSymbolText As Integer
    Public iOverrideTitle As Integer
    Public iShowBaseline As Integer
    Public iAddProjectSummaryBars As Integer
    Public iGradientShading As Integer
    Public iAlternatingShading As Integer
    Public iShowLegend As Integer
    Public isDateSensitive As Integer
    Public isBaselineOn As Integer
    Public icriticaltasksRed As Integer
    Public iLoadToolboxFromOriginalTemplate As Integer
    Public iShowTaskShading As Integer
    Public LastWhichMain As String
    Public LinesPerPage As Integer
    Public LegendHeight As Double
    Public majortypestring As String
    Public minorstring As String
    Public maxsymbologychoices As Integer
    Public MSProjectFileName As String
    Public MSProjectFileNameFromFile As String
    Public msgstringsub As String
    Public numberdecimalseparator As String

    Public numberoftasknames As Integer
    Public nProjectTaskCount As Integer
    Public nextleftcolumn As Integer
    Public nextrightcolumn As Integer
    Public nCustomTemplates As Integer
    Public origtemplatename As String
    Public origmajortypestring As String
    ''' <summary>
    ''' Default milestones object for bitmap lookups; combo bitmaps are read from it even when
    ''' another object supplies the symbols and connectors.
    ''' </summary>
    Public objmilestonestemp As Object
    Public OptionalConnector1 As Integer
    Public OptionalConnector2 As Integer
    Public Milesxpos As Integer
    Public Milesypos As Integer
    Public numberofvaluesetsonDataGraph1 As Integer
    Public numberofvaluesetsonDataGraph2 As Integer
    Public ptemplatename As String
    Public papersizestring As String
    Public pagesizex As Double
    Public pagesizey As Double
    Public pagedimensions As String
    Public projectstatusdate As String
    Public objproject As Object
    Public objprojectnew As MSProject.Project
    Public outlineshading As Integer
    Private rc As Integer
    Public refreshnotes As Integer
    Public iReduceRows As Integer
    Public resources As MSProject.Resources
    Public shadingtype As Integer
    Public standardtemplatesfolder As String
    Public sysfolder As String
    Public spibarstring As String
    Public spibartype As String
    Public ShowAllTasks As Integer
    Public showdg1 As Integer
    Public showdg2 As Integer
    Public setdateheadings As Integer
    Public scattersyms As Integer
    Public scattertext As String
    Public ScheduleStopLightColumn As Integer
    Public StartSymbolTextLine1 As String
    Public StartSymbolTextLine2 As String
    Public StartSymbolTextLine3 As String
    Public FinishSymbolTextLine1 As String
    Public FinishSymbolTextLine2 As String
    Public FinishSymbolTextLine3 As String
    Public StartSymbolNoteField As String
    Public FinishSymbolNoteField As String
    Public StartSymbolNoteString As String
    Public FinishSymbolNoteString As String
    Public SelectionFlag As String
    Public shadetaskrowpercent As Integer
    Public ShowUniqueIDOnsummary2 As Integer
    Public Stoplighttype As String
    Public stoplightnumberfieldA As String
    Public stoplightdatefieldA As String
    Public stoplightdatefieldB As String
    Public stoplightnumberfieldB As String
    Public title1override As String
    Public title2override As String
    Public title3override As String
    Public tasks As MSProject.Tasks
    Public TS As Object
    Public templatefilename As String
    Public codedsymbolsShowBar As Integer
    Public taskshadingtype As Integer
    Public UseMatchingColors As Integer
    Public useroutlinelevel As Integer
    Public valuesetalignment As String
    Public WhichSymbologyToolbox As Integer
    Public whichdatagraphontop As Integer
    Public wizardpath As String
    Public BasicCodedDlgSelection As Integer
    Public WhichMain As String
    Public WizardSymbologyType As String
    Public iScatterSymbolsonPresentationTimeline As Integer
    ''' <summary>
    ''' Reads the separator from the current culture on every call, e.g. a comma under many European
    ''' cultures and a period under English (United States); nothing is cached, so a culture change
    ''' shows on the next call.
    ''' </summary>
    Public Function Getnumberdecimalseparator() As String
        Dim numberformat As System.Globalization.NumberFormatInfo = System.Globalization.CultureInfo.CurrentCulture.NumberFormat
        Return numberformat.NumberDecimalSeparator
    End Function
    ''' <summary>
    ''' Fills the bitmap name arrays from a milestones automation object, passing height straight
    ''' through to getsymbolbitmapex. The calls on ws are late bound, so a missing method or a
    ''' Nothing object fails only at run time.
    ''' </summary>
    Sub Getsymbolandconnectorbitmapnames(ByVal height As Integer)
        Dim i As Integer
        Dim ws As Object
        Dim regkey As String
        Dim defaultvalue As String
        FNname = "getsymbolandconnectorbitmapnames"
        Logthis("1", "getsymbolandconnectorbitmapnames")


        ' Both linking interface types read from objMilestonesLinking; LCase makes the test
        ' case-insensitive, so LinkTaskRow also matches.
        If LCase(ProjectInterfaceType) = "linktaskrowdialog" Or LCase(ProjectInterfaceType) = "linktaskrow" Then
            ws = objMilestonesLinking
        Else
            ws = objmilestonestemp
        End If

        ' Refresh is tested after the linking choice and overrides it: ws is replaced by an object
        ' loaded from the file named under RefreshmilestonesFileName, and the shared
        ' MilestonesFileName is updated as a side effect.
        If LCase(ProjectInterfaceType) = "refresh" Then
            regkey = "RefreshmilestonesFileName"
            defaultvalue = ""
            MilestonesFileName = Getregistrysetting(regkey, defaultvalue)
            ws = Getmilestonesobjectfile(MilestonesFileName)
        End If

        ' This loop and the symbol loop below sit outside the Try, so an exception in either
        ' leaves the routine with the arrays partly filled and bTempfilesloaded unchanged.
        For i = 1 To 32
            ConnectorBitmapNames(i) = ws.Getconnectorbitmapex(i, 0, 1)
        Next

        For i = 1 To 64
            SymbolBitmapNames(i) = ws.getsymbolbitmapex(i, height)
        Next

        ' Combo bitmaps come from objmilestonestemp rather than ws, so in linking or refresh mode
        ' they may come from a different object than the symbols and connectors.
        Try
            For i = 1 To 32
                ComboBitmapNames(i) = objmilestonestemp.GetComboBitmap(i)
            Next
            bTempfilesloaded = True
        Catch e As Exception
            defaultvalue = "E1"
            Logerrormessage(defaultvalue, "getbitmapnames")

        End Try
        ' Repeats the assignment made inside the Try, so the flag is set on both the success path
        ' and the logged-failure path.
        bTempfilesloaded = True
    End Sub

    ''' <summary>
    ''' Loads the custom-construct slot settings from the registry into the CC arrays. Each setting
    ''' is a comma-separated list whose first entry goes to slot 1, its second to slot 2, and so on.
    ''' </summary>
    Sub Getcustomconstructsettings()
        FNname = "getcustomconstructsettings"
        Logthis("1", "getcustomconstructsettings")

        Dim regkey As String, defaultvalue As String
        Dim i As Integer, arrayvalue() As String, arraylength As Integer
        ' PercentCompleteField holds a single field name, not a list, so it is stored as read,
        ' with percentcomplete as the fallback.
        regkey = "PercentCompleteField" : defaultvalue = "percentcomplete"
        PercentCompleteField = Getregistrysetting(regkey, defaultvalue)


        regkey = "CCSymShowNoteString" : defaultvalue = "0,0,0,0,0,0,0"
        Dim CCSymShowNoteString As String = Getregistrysetting(regkey, defaultvalue)


        regkey = "CCPercentCompleteString" : defaultvalue = "0,0,0,0,0,0,0"
        Dim ccPercentCompleteString As String = Getregistrysetting(regkey, defaultvalue)

        regkey = "CCSymShapeString" : defaultvalue = "3,4,5,6,5,6,7"
        Dim shapestring As String = Getregistrysetting(regkey, defaultvalue)

        regkey = "CCLevelString" : defaultvalue = "6,6,6,6,6,6,6,6,6,6"
        Dim levelstring As String = Getregistrysetting(regkey, defaultvalue)

        regkey = "CCDateFieldString" : defaultvalue = "start,finish,baselinestart,baselinefinish,none,none,none"
        Dim dateFieldString As String = Getregistrysetting(regkey, defaultvalue)

        regkey = "CCSymText1String" : defaultvalue = "none,none,none,none,none,none,none"
        Dim CCSymText1String As String = Getregistrysetting(regkey, defaultvalue)

        regkey = "CCSymText2String" : defaultvalue = "none,none,none,none,none,none,none"
        Dim CCSymText2String As String = Getregistrysetting(regkey, defaultvalue)

        regkey = "CCSymText3String" : defaultvalue = "none,none,none,none,none,none,none"
        Dim CCSymText3String As String = Getregistrysetting(regkey, defaultvalue)

        regkey = "CCSymNoteSTring" : defaultvalue = "none,none,none,none,none,none,none"
        Dim ccsymbolnotestring As String = Getregistrysetting(regkey, defaultvalue)

        regkey = "CCBartypestring" : defaultvalue = "1,0,3,0,5,0"
        Dim ccbartypestring As String = Getregistrysetting(regkey, defaultvalue)

        ' Split returns entries 0 to UBound, so UBound is one less than the count; capping it at 8
        ' stores at most nine entries, in slots 1 to 9, within the arrays' bound of 10. For the
        ' default shape string, UBound is 6, so CCSymShape(1) to CCSymShape(7) become
        ' 3,4,5,6,5,6,7.
        arrayvalue = Split(shapestring, ",")
        arraylength = UBound(arrayvalue)
        If arraylength > 8 Then arraylength = 8
        ' A list with a single entry has UBound 0 and is skipped entirely, so every slot keeps its
        ' previous value; the same guard applies to each list below.
        If arraylength > 0 Then
            For i = 0 To arraylength
                ' Option Strict Off lets the string entry convert to Integer implicitly; an entry
                ' that is not a number raises an exception that this routine does not catch. The
                ' range check runs after the conversion, so 65 or -1 becomes 1.
                CCSymShape(i + 1) = arrayvalue(i)
                If CCSymShape(i + 1) < 0 Or CCSymShape(i + 1) > 64 Then CCSymShape(i + 1) = 1
            Next
        End If

        arrayvalue = Split(CCSymShowNoteString, ",")
        arraylength = UBound(arrayvalue)
        If arraylength > 8 Then arraylength = 8
        If arraylength > 0 Then
            For i = 0 To arraylength
                ' Any value other than 0 or 1 becomes 0; for example, 2 turns the note off.
                CCSymShowNote(i + 1) = arrayvalue(i)
                If CCSymShowNote(i + 1) < 0 Or CCSymShowNote(i + 1) > 1 Then CCSymShowNote(i + 1) = 0
            Next
        End If

        arrayvalue = Split(ccPercentCompleteString, ",")
        arraylength = UBound(arrayvalue)
        If arraylength > 8 Then arraylength = 8
        If arraylength > 0 Then
            For i = 0 To arraylength
                ' Percent complete values are converted but not range-checked, so 150 is stored as
                ' 150.
                CCPercentComplete(i + 1) = arrayvalue(i)
            Next
        End If

        arrayvalue = Split(dateFieldString, ",")
        arraylength = UBound(arrayvalue)
        If arraylength > 8 Then arraylength = 8
        If arraylength > 0 Then
            For i = 0 To arraylength
                ' Date field names are stored as text without validation, and none is kept as the
                ' literal word.
                CCDateField(i + 1) = arrayvalue(i)
            Next
        End If

        arrayvalue = Split(levelstring, ",")
        arraylength = UBound(arrayvalue)
        If arraylength > 8 Then arraylength = 8
        If arraylength > 0 Then
            For i = 0 To arraylength
                ' The default level list has ten entries and UBound 9, so the cap leaves the tenth
                ' value unread.
                CCLevel(i + 1) = arrayvalue(i)
            Next
        End If

        arrayvalue = Split(ccsymbolnotestring, ",")
        arraylength = UBound(arrayvalue)
        If arraylength > 8 Then arraylength = 8
        If arraylength > 0 Then
            For i = 0 To arraylength
                ' Note field names are stored as given, like the date fields.
                CCSymbolNote(i + 1) = arrayvalue(i)
            Next
        End If

        arrayvalue = Split(CCSymText1String, ",")
        arraylength = UBound(arrayvalue)
        If arraylength > 8 Then arraylength = 8
        If arraylength > 0 Then
            For i = 0 To arraylength
                ' The three symbol text lists are copied the same way, each into its own slot
                ' array without checks.
                CCSymText1(i + 1) = arrayvalue(i)
            Next
        End If

        arrayvalue = Split(CCSymText2String, ",")
        arraylength = UBound(arrayvalue)
        If arraylength > 8 Then arraylength = 8
        If arraylength > 0 Then
            For i = 0 To arraylength
                CCSymText2(i + 1) = arrayvalue(i)
            Next
        End If

        arrayvalue = Split(CCSymText3String, ",")
        arraylength = UBound(arrayvalue)
        If arraylength > 8 Then arraylength = 8
        If arraylength > 0 Then
            For i = 0 To arraylength
                CCSymText3(i + 1) = arrayvalue(i)
            Next
        End If

        ' The bar type default has six entries and UBound 5, so only CCBarType(1) to CCBarType(6)
        ' are written, and slots 7 to 9 keep their earlier values.
        arrayvalue = Split(ccbartypestring, ",")
        arraylength = UBound(arrayvalue)
        If arraylength > 8 Then arraylength = 8
        If arraylength > 0 Then
            For i = 0 To arraylength
                CCBarType(i + 1) = arrayvalue(i)
                ' Codes outside 0 to 32 fall back to 1, so 33 becomes 1 while 0 is kept.
                If CCBarType(i + 1) < 0 Or CCBarType(i + 1) > 32 Then CCBarType(i + 1) = 1
            Next
        End If

    End Sub

End Module
