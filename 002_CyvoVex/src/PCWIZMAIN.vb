Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module pcwizmain

    Public whichCustomConstructConnector As Integer

    Public whichCustomConstructSymbol As Integer
    Public symboltext As String
    Public percentcompletefield As String

    Public bUsingCustomConstructTemplate As Boolean
    Public nTotalTasksImported As Integer
    Public ValueSetFieldList(60) As String
    Public ValueSetFieldCount As Integer

    'CustomConstructLibrary variables

    Public CCPercentCompleteField As String
    ''' <summary>
    ''' VB array sizes are upper bounds, so (10) gives indices 0 to 10. getcustomconstructsettings
    ''' writes at most indices 1 to 9.
    ''' </summary>
    Public CCSymShape(10) As Integer
    Public CCSymShowNote(10) As Integer
    Public CCSymText1(10) As String
    Public CCSymText2(10) As String
    Public CCSymText3(10) As String

    Public CCMilestonesObject As Object
    Public bLogEverything As Boolean
    Public TitleFieldForCodedSymbolsAndBars As String
    Public CommonIDField As String
    Public CCPercentComplete(10) As Integer
    Public CCBarType(10) As Integer
    Public CCLevel(10) As Integer
    Public CCToolboxLevel(33) As Integer
    Public CCSymbolNote(10) As String

    Public CCDateField(10) As String

    ''' <summary>
    ''' Filled from index 1: symbols 1 to 64, connectors 1 to 32, and combos only 1 to 32 of the 40
    ''' slots.
    ''' </summary>
    Public SymbolBitmapNames(65) As String
    Public ConnectorBitmapNames(33) As String
    Public ComboBitmapNames(40) As String

    Public bColumnValueDateValid As Boolean
    Public iUseCustomCodedSymbolsAndBarsTemplate As Integer

    Public numberfieldlistcount As Integer
    Public numberfieldlistcountNoEnterprise As Integer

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

    Public iAntiAliasSetting As Integer

    Public nicknamestringfortag As String
    Public TempStartSymText1 As String
    Public TempStartSymtext2 As String
    Public TempStartSymtext3 As String
    Public TempFinishSymtext1 As String
    Public TempFinishSymtext2 As String
    Public TempFinishSymtext3 As String
    Public iShowNotesOnSchedule As Integer
    Public bShowSymbologyOptionsDialog As Boolean
    Public SymbolTagString As String

    Public nicknameforbuild As String
    Public helptopicfile As String
    Public bNeedToSortSymbols As Boolean

    Public setpercentcompleteforindividualbars As Integer
    Public waitlooplength As Integer
    Public messageboxtitle As String

    Public iAddCodedGanttChartSummaryBar As Integer
    Public customtemplatetitleline1 As String
    Public customtemplatetitleline2 As String
    Public customtemplatetitleline3 As String
    Public iCustomTitleOption As Integer

    Private newformtoshow As System.Windows.Forms.Form

    Public bUsingGetObject As Boolean
    Public objprojectx As Object
    Public projectserverobject As Object
    Public applyshadowsandhighlights As Integer

    Public codedsymbolsandbarsRowNumber As String
    Public codedsymbolsandbarsSymbology As String
    Public codedsymbolsandbarsToolbox As String
    Public codedsymbolsandbarsStatusField As String
    Public CustomTemplateType As String
    Public bNumFieldsInitialized As Boolean
    Public bDebugging As Boolean
    Public bOptionalFieldsSet As Boolean
    Public bColumnFieldsSet As Boolean
    'if enterprise fields are on main build field list
    Public enterprisefieldsonlist As Boolean
    Public bMainFieldList As Boolean
    Public bSummary As Boolean
    Public bsetupthecolumns As Boolean

    Public bFieldsAlreadySet(30) As Boolean

    Public bVSerrorshown As Boolean
    Public bOverridePercent As Boolean
    Public bCritical As Boolean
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
    Public iScatterSymbolsonPresentationTimeline As Integer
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


    Public bMvarloaded As Boolean
    Public bResourcesRetrieved As Boolean
    Public bInitializing As Boolean
    Public bfileopentest As Boolean
    Public bformatshowlegend As Boolean
    Public bnotesok As Boolean
    Public iSetBestFit As Integer
    Public bPowerPoint As Boolean
    Public bAppIsStarted As Boolean
    Public bTaskShadingField As Boolean

    Public codedformname As String
    Public bTempfilesloaded As Boolean
    Public bloading As Boolean
    Public bsymbologytemplateloaded As Boolean
    'use this for whether custom task links are supposed to be shown

    'these are used to position custom construct form
    Public controlpos1 As Integer
    Public controlpos2 As Integer
    Public customtemplatestring As String
    Public codedsymbolsDropDown2 As String
    Public codedsymbolsDropDown3 As String
    Public codedsymbolsDropDown4 As String
    Public codedsymbolsDropDown5 As String
    Public codedsymbolsDropDown6 As String
    Public codedsymbolsCheckbox1 As Integer
    Public codedsymbolsDropDown7 As String
    Public resourceFilename As String
    Public CostStoplightcolumn As Integer
    Public CodeFieldforDynamicRollup As String
    Public CompareCodeLength As Integer
    Public currenttask As Integer
    Public customptemplatename As String
    'codedpresentationtimeline startdate and Finish date are supposed to be
    ' taken from codedsymbolseditdate1a and editdate2
    Public codedpresentationtimelinestartdate As String
    Public codedpresentationtimelinefinishdate As String
    Public codedpresentationtimelineSymbologyTypeField As String
    Public codedpresentationtimelineSymbolTextField As String
    Public codedpresentationtimelineCodeField As String
    Public codedpresentationtimelinemilestonesperrow As Integer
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
    Public dateformatstring As String
    Public DontDoLinks As Integer
    Public Dg1overlay As Integer

    Public FinishDateRange As String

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
    Public Heading1 As String
    Public Heading2 As String
    Public HelpTopicNumber As Integer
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
    Public LowestOutlineLevel As Integer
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
    Public objmilestonestemp As Object
    Public OptionalConnector1 As Integer
    Public OptionalConnector2 As Integer

    'these are in new pixels
    Public Milesxpos As Integer
    Public Milesypos As Integer

    Public numberofvaluesetsonDataGraph1 As Integer
    Public numberofvaluesetsonDataGraph2 As Integer

    Public ptemplatename As String
    Public papersizestring As String
    Public pagesizex As Double
    Public pagesizey As Double
    Public pjApplication As Object
    Public pagedimensions As String
    Public projectstatusdate As String


    Public ProjectTasks As Object

    Public objproject As Object
    Public objprojectnew As Object

    Public outlineshading As Integer
    Public RefreshMSProjectFilename As String
    Public refreshnotes As Integer
    Public iReduceRows As Integer

    Public resources As Object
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
    Public StartDateRange As String
    Public ScheduleStopLightColumn As Integer
    Public StartSymbolTextLine1Field As String
    Public StartSymbolTextLine2Field As String
    Public StartSymbolTextLine3Field As String
    Public FinishSymbolTextLine1Field As String
    Public FinishSymbolTextLine2Field As String
    Public FinishSymbolTextLine3Field As String
    Public StartSymbolNoteField As String
    Public FinishSymbolNoteField As String
    Public stoplight4 As Integer
    Public stoplight2 As Integer
    Public stoplight1 As Integer
    Public stoplight3 As Integer
    Public stoplight5 As Integer
    Public stoplighttitle As String

    Public ShowDependencies As Integer
    Public SelectionFlag As String
    Public shadetaskrowpercent As Integer
    Public ShowUniqueIDOnsummary2 As Integer
    Public SuppressShading As Integer
    Public DefaultThemeShading As Integer
    Public hidegridlines As Integer
    Public Stoplighttype As String

    Public stoplightnumberfieldA As String
    Public stoplightdatefieldA As String
    Public stoplightdatefieldB As String
    Public stoplightnumberfieldB As String
    Public title1override As String
    Public title2override As String
    Public title3override As String
    Public tasks As Object
    Public TS As Object
    Public templatefilename As String

    Public taskoutlineshading1 As Integer
    Public Templatedescrip As String
    Public taskoutlineshading2 As Integer
    Public taskoutlineshading3 As Integer
    Public taskoutlineshading4 As Integer
    Public codedsymbolsShowBar As Integer
    Public taskoutlinegrad1 As Integer
    Public taskoutlinegrad2 As Integer
    Public taskoutlinegrad3 As Integer
    Public taskoutlinegrad4 As Integer
    Public taskshadingtype As Integer
    Private templatename As String
    Public templatesfolder As String
    Public UseMatchingColors As Integer
    Public useroutlinelevel As Integer
    Public useroutlinelevelforsummary As Integer
    Public valuesetalignment As String
    Public WhichSymbologyToolbox As Integer
    Public whichdatagraphontop As Integer
    Public wizardpath As String
    Public BasicCodedDlgSelection As Integer
    Public WhichMain As String

    Public WizardSymbologyType As String


    Private rc As Integer
    Public RefreshMSProjectFilter As String
    Public numberfieldlist(350) As String
    Public numberfields(21) As String
    Public enterprisefields(1000) As String
    Public enterprisecontants(1000) As Long
    Public enterprisefieldtype(1000) As String

    Public EnterpriseCostFieldConstants(1000) As Long
    Public EnterpriseDateFieldConstants(1000) As Long
    Public EnterpriseDurationFieldConstants(1000) As Long
    Public EnterpriseFlagFieldConstants(1000) As Long

    Public EnterpriseNumberFieldConstants(1000) As Long
    Public EnterpriseTextFieldConstants(1000) As Long

    Public EnterpriseCostFieldNames(1000) As String
    Public EnterpriseDateFieldNames(1000) As String
    Public EnterpriseDurationFieldNames(1000) As String
    Public EnterpriseFlagFieldNames(1000) As String
    Public EnterpriseNumberFieldNames(1000) As String
    Public EnterpriseTextFieldNames(1000) As String
    Public fieldnamelist(950) As String
    Public fieldlist(950) As String
    Public fieldlistlc(950) As String
    Public resfieldlist(550) As String
    Public textfields(31) As String
    Public tasknamelist(300) As String
    Public tasknamecodelist(300) As String

    Public ganttoptionalsymbolText(21) As String
    Public ganttoptionalsymbolstype(21) As Integer
    Public GanttShowOptionalBar(11) As Integer
    Public ganttoptionalsymbolsField(21) As String
    Public ganttoptionalconnector(11) As Integer

    Public datefieldlist(100) As String
    Public codedcolor(20) As Integer
    Public codedtitle(20) As String
    Public codedcode(20) As String
    Public codedsymbology(20) As String
    Public codedsymbologydanny(20) As Integer
    Public codedmilestonesrow(20) As Integer
    Public codedtoolboxrow(20) As Integer
    Public columnleft(11) As String
    Public columnright(11) As String
    Public costtype(7) As String


    ''' <summary>
    ''' Returns the current culture's decimal separator, for example "." for en-US and "," for
    ''' de-DE, so it follows the user's regional settings.
    ''' </summary>
    Public Function getnumberdecimalseparator() As String
        Dim Format As System.Globalization.NumberFormatInfo
        Format = System.Globalization.CultureInfo.CurrentCulture.NumberFormat
        getnumberdecimalseparator = Format.NumberDecimalSeparator
    End Function

    ''' <summary>
    ''' Loads connector, symbol and combo bitmap names into the module arrays. The connector and
    ''' symbol names come from the charting component object chosen by ProjectInterfaceType.
    ''' </summary>
    Public Sub getsymbolandconnectorbitmapnames()
        ' fnname is a module-wide value that each routine setting it overwrites, so it holds the
        ' last routine that set it.
        fnname = "getsymbolandconnectorbitmapnames"

        logthis("1", "getsymbolandconnectorbitmapnames")
        Dim i As Integer
        Dim objtouse As Object

        ' LCase makes the interface type match case-insensitive.
        If LCase(ProjectInterfaceType) = "linktaskrowdialog" Or LCase(ProjectInterfaceType) = "linktaskrow" Then
            objtouse = objmilestonesL
        Else
            objtouse = objmilestonestemp
        End If

        ' Checked after the link task row choice, so a refresh interface always loads from the
        ' milestones file named in the RefreshmilestonesFileName setting and replaces objtouse.
        If LCase(ProjectInterfaceType) = "refresh" Then

            MilestonesFileName = getregistrysetting("RefreshmilestonesFileName", "")
            objtouse = getmilestonesobjectfile(MilestonesFileName)
        End If

        ' Fills indices 1 to 32; ConnectorBitmapNames(0) is left unset.
        For i = 1 To 32
            ConnectorBitmapNames(i) = objtouse.Getconnectorbitmapex(i)
        Next i
        ' Fills indices 1 to 64; SymbolBitmapNames(0) is left unset.
        For i = 1 To 64
            SymbolBitmapNames(i) = objtouse.getsymbolbitmap(i, 32)
        Next i

        ' Only the combo load is guarded. An error in the connector or symbol loops leaves this
        ' Sub before bTempfilesloaded is set.
        Try
            For i = 1 To 32
                ' Combo names always come from objmilestonestemp, even when the refresh or link
                ' task row branch picked a different object for objtouse above.
                ComboBitmapNames(i) = objmilestonestemp.GetComboBitmap(i)
            Next i
            bTempfilesloaded = True
        Catch ex As Exception
            logerrormessage("E1", "getbitmapnames")
        End Try
        ' Reached after the Try whether or not the combo load failed, so the flag ends True once
        ' the connector and symbol names are loaded.
        bTempfilesloaded = True
    End Sub
    ''' <summary>
    ''' Loads only the combo bitmap names, the same as the last step of
    ''' getsymbolandconnectorbitmapnames. It sets bTempfilesloaded only when all 32 load without
    ''' error.
    ''' </summary>
    Public Sub getbitmapnamesx()

        ' fnname is set to "getbitmapnames" rather than this Sub's own name, so logs show it under
        ' that name.
        fnname = "getbitmapnames"

        logthis("1", "getbitmapnames")
        Dim i As Integer
        Try
            For i = 1 To 32
                ComboBitmapNames(i) = objmilestonestemp.GetComboBitmap(i)
            Next i
            bTempfilesloaded = True
        Catch ex As Exception
            logerrormessage("E1", "getbitmapnames")
        End Try

    End Sub
    ''' <summary>
    ''' Reads the custom construct lists from the registry as comma-separated strings and copies
    ''' them into the 1-based CC arrays. Each list goes through the same steps on its own: split,
    ''' cap, skip single values, copy. Arrays are not cleared first, so slots a shorter list does
    ''' not reach keep their old values.
    ''' </summary>
    Public Sub getcustomconstructsettings()
        fnname = "getcustomconstructsettings"
        logthis("1", "getcustomconstructsettings")

        'CustomConstructLibrary variables


        Dim symShapeString As String
        Dim SymShowNoteString As String
        Dim PercentCompleteString As String
        Dim LevelString As String
        Dim DateFieldString As String
        Dim SymText1String As String
        Dim SymText2String As String
        Dim SymText3String As String
        Dim SymbolNoteString As String
        Dim BarString As String
        Dim arraytemp() As String
        Dim upperlimit As Integer
        Dim i As Integer

        ' The second argument of each call is the default used when the setting is absent.
        percentcompletefield = getregistrysetting("percentcompletefield", "percentcomplete")
        SymShowNoteString = getregistrysetting("CCSymShowNoteString", "0,0,0,0,0,0,0")
        PercentCompleteString = getregistrysetting("CCPercentCompleteString", "0,0,0,0,0,0,0")
        symShapeString = getregistrysetting("CCSymShapeString", "3,4,5,6,5,6,7")
        LevelString = getregistrysetting("CCLevelString", "6,6,6,6,6,6,6,6,6,6")
        DateFieldString = getregistrysetting("CCDateFieldString", "start,finish,baselinestart,baselinefinish,none,none,none")
        SymText1String = getregistrysetting("CCSymText1String", "none,none,none,none,none,none,none")
        SymText2String = getregistrysetting("CCSymText2String", "none,none,none,none,none,none,none")
        SymText3String = getregistrysetting("CCSymText3String", "none,none,none,none,none,none,none")
        SymbolNoteString = getregistrysetting("CCSymNoteSTring", "none,none,none,none,none,none,none")
        BarString = getregistrysetting("CCBartypestring", "1,0,3,0,5,0")
        arraytemp = Split(symShapeString, ",")
        upperlimit = UBound(arraytemp)

        ' Caps the parse at nine entries (indices 0 to 8), so only slots 1 to 9 of the CC arrays
        ' are ever written, and slot 0 and slot 10 keep whatever they held. The same cap is
        ' repeated for every list below.
        If upperlimit > 8 Then
            upperlimit = 8
        End If

        ' A list needs at least one comma to be read. A single value gives an upper bound of 0 and
        ' is skipped, leaving the array with its earlier contents. For example, the default
        ' "3,4,5,6,5,6,7" has an upper bound of 6 and fills CCSymShape(1) to CCSymShape(7).
        If upperlimit > 0 Then
            For i = 0 To upperlimit
                ' CInt raises an error on a non-numeric entry such as "none", and nothing here
                ' catches it. A bad registry value stops the Sub part way through, with the lists
                ' before it already applied.
                CCSymShape(i + 1) = CInt(arraytemp(i))
                ' Shapes outside 0 to 64 fall back to 1. This matches the 64 names loaded into
                ' SymbolBitmapNames.
                If CCSymShape(i + 1) < 0 Or CCSymShape(i + 1) > 64 Then
                    CCSymShape(i + 1) = 1
                End If
            Next i
        End If
        arraytemp = Split(SymShowNoteString, ",")
        upperlimit = UBound(arraytemp)

        If upperlimit > 8 Then
            upperlimit = 8
        End If

        If upperlimit > 0 Then
            For i = 0 To upperlimit
                CCSymShowNote(i + 1) = CInt(arraytemp(i))
                ' Only 0 and 1 are kept; any other number becomes 0.
                If CCSymShowNote(i + 1) < 0 Or CCSymShowNote(i + 1) > 1 Then
                    CCSymShowNote(i + 1) = 0
                End If
            Next i
        End If



        arraytemp = Split(PercentCompleteString, ",")
        upperlimit = UBound(arraytemp)

        If upperlimit > 8 Then
            upperlimit = 8
        End If

        If upperlimit > 0 Then
            For i = 0 To upperlimit
                ' Percent values are taken as given, with no range check, unlike the shape, note
                ' and bar lists.
                CCPercentComplete(i + 1) = CInt(arraytemp(i))

            Next i
        End If


        arraytemp = Split(DateFieldString, ",")
        upperlimit = UBound(arraytemp)

        If upperlimit > 8 Then
            upperlimit = 8
        End If

        If upperlimit > 0 Then
            For i = 0 To upperlimit
                ' Field names are stored as given, so "none" stays as a literal string rather than
                ' becoming an empty value.
                CCDateField(i + 1) = arraytemp(i)

            Next i
        End If

        arraytemp = Split(LevelString, ",")
        upperlimit = UBound(arraytemp)

        If upperlimit > 8 Then
            upperlimit = 8
        End If

        If upperlimit > 0 Then
            For i = 0 To upperlimit
                ' Levels are not range checked. The default level list has ten entries, so the cap
                ' keeps only the first nine.
                CCLevel(i + 1) = CInt(arraytemp(i))

            Next i
        End If

        arraytemp = Split(SymbolNoteString, ",")
        upperlimit = UBound(arraytemp)

        If upperlimit > 8 Then
            upperlimit = 8
        End If

        If upperlimit > 0 Then
            For i = 0 To upperlimit
                CCSymbolNote(i + 1) = arraytemp(i)

            Next i
        End If
        ' Text lines are copied with no check, and entries past the ninth are dropped.
        arraytemp = Split(SymText1String, ",")
        upperlimit = UBound(arraytemp)

        If upperlimit > 8 Then
            upperlimit = 8
        End If

        If upperlimit > 0 Then
            For i = 0 To upperlimit
                CCSymText1(i + 1) = arraytemp(i)

            Next i
        End If

        arraytemp = Split(SymText2String, ",")
        upperlimit = UBound(arraytemp)

        If upperlimit > 8 Then
            upperlimit = 8
        End If

        If upperlimit > 0 Then
            For i = 0 To upperlimit
                CCSymText2(i + 1) = arraytemp(i)

            Next i
        End If
        arraytemp = Split(SymText3String, ",")
        upperlimit = UBound(arraytemp)

        If upperlimit > 8 Then
            upperlimit = 8
        End If

        If upperlimit > 0 Then
            For i = 0 To upperlimit
                CCSymText3(i + 1) = arraytemp(i)

            Next i
        End If
        arraytemp = Split(BarString, ",")
        upperlimit = UBound(arraytemp)

        If upperlimit > 8 Then
            upperlimit = 8
        End If

        If upperlimit > 0 Then
            For i = 0 To upperlimit
                CCBarType(i + 1) = CInt(arraytemp(i))
                ' Bar types outside 0 to 32 fall back to 1. The default "1,0,3,0,5,0" fills only
                ' CCBarType(1) to CCBarType(6), so slots 7 to 9 keep their earlier values.
                If CCBarType(i + 1) < 0 Or CCBarType(i + 1) > 32 Then
                    CCBarType(i + 1) = 1
                End If
            Next i
        End If

    End Sub

End Module
