' Holds settings and state shared across the program, and sets the date range on the milestones
' chart object. SetTheStartAndEndDates reads the project start and finish, either from the XML
' accessors or from the project object through Checkforbaddates. It pads that range by ten days
' and stores it in earliestday and latestday. SetTheStartAndEndDatesAfterMakingSchedule pushes
' those stored days to the chart, or falls back to a month-rounded range covering them and the
' project dates. Both routines do nothing for custom templates unless the reset option is on, or
' for coded templates when IUseCustomCodedSymbolsAndBarsTemplate is 1.
Partial Module MPCcyvovexmain
    Friend bFormCodedSelect2Initialized As Boolean
    Friend IusingCustomCodedTemplate As Integer
    Friend XMLFileName As String
    Friend bDebugMessages As Boolean
    Friend objMilestonesLinking As Object
    Friend objProjectLinking As Object
    Friend TaskIDField_Linking As String
    Friend TaskDateField_Linking As String
    Friend TaskTextField_Linking As String
    Friend TaskTextField2_Linking As String
    Friend TaskTextField3_Linking As String
    Friend TaskNoteField_Linking As String
    Friend Project_File_Nickname As String
    Friend bupdatecolumns As Boolean
    Friend iAddSymbology As Integer
    Friend symbologytypeindex As Integer
    Friend statusdatefield As String
    ''' <summary>
    ''' The upper bound is 65, so indexes 0 through 65 are valid, which gives 66 entries.
    ''' </summary>
    Friend symbolusagetypes(65) As String
#Disable Warning IDE1006 ' Naming Styles
    Friend symbollevel(65) As String
#Enable Warning IDE1006 ' Naming Styles
    Friend iOptimizeSymbology As Integer
    Friend iTagTaskRows As Integer
    Friend customstartdate As String
    Friend customfinishdate As String
    Friend UseStandardSymbology As Integer
    Friend iUseKeyedUniqueID As Integer
    Friend KeyedUniqueID As String
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' The upper bound is 24, so indexes 0 through 24 are valid.
    ''' </summary>
    Friend realnames(24) As Integer
#Enable Warning IDE1006 ' Naming Styles
    Friend iOutlineTasks As Integer
    Friend iInsertNewTasks As Integer
    Friend iSetIndividualPercentComplete As Integer
    Friend iUpdateTextAndDates As Integer
    Friend MicrosoftProjectObject As Object
    Friend iLogView As Integer
    Friend whichMilestonesFieldtoUseforUpdate As String
    Friend iUpdateSymbolNotes As Integer
    Friend ISetExportPercentComplete As Integer
    Friend IGenerateallschedules As Integer
    Friend whichProjectFieldtoUpdate As String
    Friend Objmilestones1 As Object
    Friend Objmilestonesnew As Object
    Friend Milestonesnamefield As Integer
    Friend Horizontalconnection As Integer
    Friend ITagforrefresh As Integer
    Friend IBreakupindmilestones As Integer
    Friend Iresizerows As Integer
    Friend bGettingAssignmentData As Boolean
    Friend bRemainingCost As Boolean
    Friend busedgetobject As Boolean
    Friend bProjectFileOpened As Boolean
    Friend IgnoreTimes As Integer
    Friend iResetDateRangeCustomImport As Integer
    Friend bCancel As Boolean
    Friend bRefresh As Boolean
    Friend ColumnFormatting As Integer
    Friend cancelled As String
    Private Currentsubprojectname As String
    Friend Currentprojectview As String
    Friend defaultworkunits As String
    Friend defaultdurationunits As Integer
    Friend errortext2 As String
    Friend GraphUnits As String
    Friend Heading1 As String
    Friend Heading2 As String
    Friend HoursPerDay As Integer
    Friend iDatagraph1visible As Integer
    Friend iDataGraph2visible As Integer
    Friend msprojectversionstring As String
    Friend MilestonesFileName As String
    Private numberofsuccessors As Integer
    Friend pjhour As Integer
    Friend pjWeek As Integer
    Friend pjday As Integer
    Friend pjminute As Integer
    Friend ProjectTitle As String
    Friend ProjectSubject As String
    Private successor1() As String
    Private successor2() As String
    Private successor3() As String
    Private successor4() As String
    Private successor5() As String
    Private successor1type() As String
    Private successor2type() As String
    Private successor3type() As String
    Private successor4type() As String
    Private successor5type() As String
    Friend taskuniqueid As Integer
    Friend taskid As Integer
    Friend valuesetalignmentconstant As Integer
    Friend taskfilename As String
    Friend resourcename As String
    Friend totalcolumnwidths As Double
    Private tempstring As String
    Private coltype As String
    Private fullpathindex() As Integer
    Private fullpath() As String
    Private fullpathonly() As String
    Private plannedfinishsymbolindex() As Integer
    Private fileindex As Integer
    Private nsuccessors() As Integer
    Private ParentPath As String
    Private UniqueID() As String

    ''' <summary>
    ''' Resets the global dateformatstring to mm/dd/yyyy, then asks the milestones object for its
    ''' date format code and converts it with SmartStringToInt. Any exception is logged and the
    ''' function returns 0.
    ''' </summary>
    Friend Function GetDateFormat() As Integer
        FNname = "GetDateFormat"
        Logthis("1", "GetDateFormat")
        Dim givenumber As Integer = 0
        Dim sdatecount As Integer
        Dim sdatetype As String
        dateformatstring = "mm/dd/yyyy"
        Try
            FNname = "getdateformat"
            errortext = "start"
            sdatetype = objmilestones.GetmilestonesDateFormat()
            sdatecount = SmartStringToInt(sdatetype, 0)

            errortext = "Finish"
            givenumber = sdatecount
        Catch ex As Exception  'error handling
            Logerrormessage("E1", "GetDateFormat")
        End Try
        errortext = "finish"
        Return givenumber
    End Function
    Friend Sub SetTheStartAndEndDatesAfterMakingSchedule()
        FNname = "SetTheStartAndEndDatesAfterMakingSchedule"
        Logthis("1", "SetTheStartAndEndDatesAfterMakingSchedule")
        'if this was from custom template, only update dates if option chosen
        If WhichMain = "customtemplate" Then
            If iResetDateRangeCustomImport = 0 Then
                Exit Sub
            End If
        End If

        'if custom coded template we've got it set individually for that template
        If ptemplatename = "codedsymbolsandbars" Or ptemplatename = "codedoutlined" Or ptemplatename = "codedsymbolsandbars2" Then
            If IUseCustomCodedSymbolsAndBarsTemplate = 1 Then Exit Sub
        End If
        Dim daycountearly, daycountlate As Integer
        Dim e1, f1 As Date

        Try
            ' The direct path hands the stored earliestday and latestday straight to the chart.
            ' The widened, month-rounded range below is used only if this call throws.
            Call objmilestones.setstartandenddates(earliestday, latestday)
            Return
        Catch ex As Exception  'error handling
            Try
                'w/out this, don't get startdate set right for single point symbols
                FNname = "SetTheStartAndEndDatesAfterMakingSchedule"
                Checkforbaddates()
                e1 = ProjectStartDate
                f1 = ProjectFinishDate
                ' DateDiff("d", a, b) is b minus a in days. So e1 becomes the earlier of
                ' ProjectStartDate and earliestday, and f1 the later of ProjectFinishDate and
                ' latestday. Example: project 3/10 to 5/20 with earliestday 3/5 and latestday 6/2
                ' gives e1 3/5 and f1 6/2, which round to 3/1 through 6/30.
                daycountearly = SmartStringToInt(DateDiff("d", earliestday, ProjectStartDate), 0)
                If daycountearly > 0 Then e1 = earliestday
                daycountlate = SmartStringToInt(DateDiff("d", latestday, ProjectFinishDate), 0)
                If daycountlate < 0 Then f1 = latestday
                'need range broad enough that symbol is off the page and don't get shadow ones
                daycountearly = SmartStringToInt(DateDiff("d", e1, f1), 0)
                e1 = DhFirstDayInMonth(e1)
                f1 = DhLastDayInMonth(f1)
                ' daycountearly now holds the span from e1 to f1, not the start gap. So the range
                ' is sent only when f1 is after e1, and a zero or negative span leaves the chart's
                ' dates as they were.
                If daycountearly > 0 Then
                    Call objmilestones.setstartandenddates(e1, f1)
                End If
            Catch ex2 As Exception
                ' A failure in the fallback is only logged, so exceptions from the chart calls
                ' here never reach the caller.
                Dodebugmessage("Skipping", "SetTheStartAndEndDatesAfterMakingSchedule")
            End Try
        End Try

    End Sub
    ''' <summary>
    ''' Works only for non-XML files. It reloads ProjectStartDate and ProjectFinishDate from the
    ''' project object and swaps them when the finish comes before the start, so later code can rely
    ''' on start being on or before finish. For XML files the globals are left untouched.
    ''' </summary>
    Friend Sub Checkforbaddates()
        'in cases of bad project files, the gantt chart view is suddenly greyed out with error when set from macro.
        'if project is badly formed, the start and finish dates are reversed, so test for
        Dim buggeddate As Date
        If bIsFileXML = False Then
            ProjectFinishDate = objproject.projectfinish
            ProjectStartDate = objproject.projectstart
            Dim daycount1 As Integer
            daycount1 = CInt(DateDiff("d", ProjectStartDate, ProjectFinishDate))
            ' Example: start 6/1 and finish 4/1 give a day count of -61. The two values are
            ' swapped, so the start becomes 4/1 and the finish 6/1.
            If daycount1 < 0 Then
                buggeddate = ProjectFinishDate
                ProjectFinishDate = ProjectStartDate
                ProjectStartDate = buggeddate
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the chart range to the project dates padded by ten days on each side. The padded values
    ''' also become the new earliestday and latestday, which
    ''' SetTheStartAndEndDatesAfterMakingSchedule uses.
    ''' </summary>
    Friend Sub SetTheStartAndEndDates()
        FNname = "SetTheStartAndEndDates"
        'if this was from custom template, only update dates if option chosen
        If WhichMain = "customtemplate" Then
            If iResetDateRangeCustomImport = 0 Then
                Exit Sub
            End If
        End If

        'if custom coded template we've got it set individually for that template
        If ptemplatename = "codedsymbolsandbars" Or ptemplatename = "codedoutlined" Or ptemplatename = "codedsymbolsandbars2" Then
            If IUseCustomCodedSymbolsAndBarsTemplate = 1 Then Exit Sub
        End If

        ' Logging comes after the template checks, so calls that exit early leave no log entry.
        Logthis("1", "SetTheStartAndEndDates")
        Dim localobjmilestones As Object
        localobjmilestones = objmilestones
        FNname = "SetTheStartAndEndDates"
        'get early and latest dates
        'with these dates, create the start and end times
        Dim s1, s2, e As String
        Dim daycount As Integer
        Dim tempstartdate, tempfinishdate As String
        Dim dateformatcode As Integer
        Dim bDatesFound As Boolean = True
        ' For XML files the dates come from the milestones object's XML accessors. Both start and
        ' finish must pass SmarterIsDate before either global is overwritten. Otherwise
        ' bDatesFound stays False and the whole range update is skipped.
        If bIsFileXML = True Then
            'with xml set the first and last task -- probably won't work
            bDatesFound = False
            Try
                e = localobjmilestones.milesxmlGetProjectStart()
                If SmarterIsDate(e) Then
                    e = localobjmilestones.milesxmlGetProjectFinish()
                    If SmarterIsDate(e) Then
                        ProjectStartDate = localobjmilestones.milesxmlGetProjectStart()
                        ProjectFinishDate = localobjmilestones.milesxmlGetProjectFinish()
                        bDatesFound = True
                    End If
                End If
            Catch ex As Exception
                Dodebugmessage("setting dates for XML.  Skipping.", "SetTheStartAndEndDates")
            End Try

        End If

        If bDatesFound Then
            errortext = "start: " & FormatTheDateStringShort(ProjectStartDate) & " finish: " & FormatTheDateStringShort(ProjectFinishDate)

            ' Calling this also resets the global dateformatstring before the dates below are
            ' formatted.
            dateformatcode = GetDateFormat()
            daycount = 0

            ' For non-XML files this replaces the project dates with fresh values from the project
            ' object, swapped if reversed. For XML files the values read above are kept.
            Checkforbaddates()

            Try
                ' Example: start 4/15 and finish 6/1 become 4/5 and 6/11, which go to the chart.
                tempfinishdate = DateAdd("d", 10, ProjectFinishDate)
                tempstartdate = DateAdd("d", -10, ProjectStartDate)

                s1 = FormatTheDateString2(CDate(tempstartdate))
                s2 = FormatTheDateString2(CDate(tempfinishdate))

                Call localobjmilestones.setstartandenddates(s1, s2)
                ' These are assigned only after the chart call returns. If the call or an earlier
                ' step in this block throws, earliestday and latestday keep their previous values.
                earliestday = CDate(s1)
                latestday = CDate(s2)
            Catch ex As Exception
                Dodebugmessage("setting dates 2b.  Skipping.", "SetTheStartAndEndDates")
            End Try
        End If
        errortext = "finish"
        errortext = "finish"
        ' Clears only the local alias; the shared objmilestones reference still points to the same
        ' object.
        localobjmilestones = Nothing
    End Sub

End Module
