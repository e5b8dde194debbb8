' Keeps the program's shared state for moving Microsoft Project data onto a milestones chart, and
' holds the steps that set the chart's date range, load saved settings from the registry and read
' task values. SetTheStartAndEndDates reads ProjectStartDate and ProjectFinishDate, so these must
' be set before it runs, and it sends the padded range to the late-bound objmilestones object.
' GetRegistrySettings fills module and global fields that later steps read. FNname and errortext
' are overwritten as progress markers for logging. Option Strict Off allows the late-bound calls
' on Object fields and the implicit Date-to-String conversions below.
Option Strict Off
Option Explicit On

Partial Module MPCMainA
	
	Public bIsFileXML As Boolean
	Public IusingCustomCodedTemplate As Integer
	'Custom Coded Template
	Public bSetFontandSymbolSize As Boolean
	Public bFormCodedSelect2Initialized As Boolean
    Public XMLFileName As String
    Public bDebugMessages As Boolean
    Public bAppendingTasksDuringRefresh As Boolean
    Public objMilestonesLinking As Object
    Public objProjectLinking As Microsoft.Office.Interop.MSProject.Project
    Public TaskIDField_Linking As String
    Public TaskDateField_Linking As String
    Public Project_File_Nickname As String
    Public bupdatecolumns As Boolean
	Public iAddSymbology As Integer
	''' <summary>
	''' VB arrays are declared by upper bound, so this and symbollevel each hold 66 entries, indexed
	''' 0 through 65.
	''' </summary>
	Public symbolusagetypes(65) As String
	Public symbollevel(65) As String
	Public symbologytypeindex As Integer
	Public statusdatefield As String
	Public TagSymbolTextAndNotes As Integer
	Public iOptimizeSymbology As Integer
	Public iTagTaskRows As Integer
	Public customstartdate As String
	Public customfinishdate As String
    Public UseStandardSymbology As Integer
    ''' <summary>
    ''' Set by user on options screen. If false uses numbers to identify tasks, otherwise uses key id from elsewhere
    ''' </summary>
    Public iUseKeyedUniqueID As Integer
    Public KeyedUniqueID As String
    Public iOutlineTasks As Integer
    Public iInsertNewTasks As Integer
    Public iSetIndividualPercentComplete As Integer
    Public iUpdateTextAndDates As Integer
	Public MicrosoftProjectObject As Microsoft.Office.Interop.MSProject.Application
	Public iLogView As Integer
	Public whichMilestonesFieldtoUseforUpdate As String
	Public iUpdateSymbolNotes As Integer
	Public ISetExportPercentComplete As Integer

	Public IGenerateallschedules As Integer
	Public whichProjectFieldtoUpdate As String

    Public Objmilestones1 As Object

	Public Objmilestonesnew As Object

	Public Milestonesnamefield As Integer
	Public Horizontalconnection As Integer

	Public ITagforrefresh As Integer
    Public IBreakupindmilestones As Integer
    Public Iresizerows As Integer


	Public bGettingAssignmentData As Boolean

    Public bcanceltasks As Boolean
	Public bProjectToPowerPoint As Boolean
	Public bRemainingCost As Boolean
	Public bRefreshable As Boolean
    Public bProjectFileOpened As Boolean

    Public IgnoreTimes As Integer

    Public iResetDateRangeCustomImport As Integer
    Public ColumnFormatting As Integer

    Public currentpage As Integer

    Public cancelled As String
    Public Currentprojectview As String
    Public defaultworkunits As String
	Public defaultdurationunits As Integer
	Public dblIndentAmount As Double
	Public errortext As String
	Public errortext2 As String
	Public GraphUnits As String
	Public Heading1 As String
	Public Heading2 As String
	Public HoursPerDay As Integer
	Public invokedfrom As String
    Public iOptionalSymbology As Integer
    Public iDatagraph1visible As Integer
    Public iDataGraph2visible As Integer
    Public lastoutlinelevel As Integer
	Public LowestOutlineLevel As Integer
	Public msprojectversionstring As String
	Public msprojectversion As Integer
	Public MilestonesFileName As String
	Public objmilestones As Object
    Public projectrefreshvariable As String
    Public ProjectInterfaceType As String
    ''' <summary>
    ''' In VB.NET the single As clause applies to all three names, so pjhour, pjWeek and pjday are
    ''' each Integer.
    ''' </summary>
    Public pjhour, pjWeek, pjday As Integer
	Public pjminute As Integer
    Public ProjectTitle As String
	Public ProjectSubject As String
    Public ProjectStartDate As Date
    Public ProjectFinishDate As Date
    Public ProjectCurrentDate As Date
    Public refreshstring As String
	Public StoplightColumnnumber As Integer
	Public taskuniqueid As Integer
	Public taskid As Integer
	Public valuesetalignmentconstant As Integer
	Public taskfilename As String
	Public resourcename As String
	Public totalcolumnwidths As Double
	Public totaltasks As Integer
	Public pageearliestday As Date
	Public pagelatestday As Date
	Public nhour As Integer
	Public nMinute As Integer
	Private tempstring As String
    Public milesdatestring As String
    Public newPage As Integer
    Public earliestday As Date
	Public latestday As Date
	Public numberofrows As Integer
    Private Coltype As String

    ''' <summary>
    ''' Upper bound 24 gives 25 entries, indexed 0 through 24.
    ''' </summary>
    Public realnames(24) As Integer




    Sub SetTheStartAndEndDates()
        FNname = "SetTheStartAndEndDates"

        ' A custom template only has its range reset when iResetDateRangeCustomImport is nonzero;
        ' otherwise the chart keeps its existing range.
        If WhichMain = "customtemplate" Then
            If iResetDateRangeCustomImport = 0 Then Exit Sub
        End If

        ' The three coded templates keep their own range when IusingCustomCodedTemplate is 1.
        If (ptemplatename = "codedsymbolsandbars") Or (ptemplatename = "codedoutlined") Or (ptemplatename = "codedsymbolsandbars2") Then
            If IusingCustomCodedTemplate = 1 Then Exit Sub
        End If

        Logthis("1", "SetTheStartAndEndDates")
        With objmilestones
            FNname = "SetTheStartAndEndDates"
            errortext = "start: " & FormatTheDateStringShort(ProjectStartDate) & " finish: " & FormatTheDateStringShort(ProjectFinishDate)
            Dim return_value, querystring As String
            Dim minstring, maxstring As String
            Dim previousdateformat As Integer


            With objmilestones
                'Make sure we are working with universal format which for date purposes is mm/dd/yy.
                previousdateformat = getdateformat()
                Checkforbaddates()

                'The date range will not plot correctly if the text goes outside the range.

                Try
                    ' Padding by ten days on each side keeps symbol text near the ends inside the
                    ' plotted range. A project spanning day 100 to day 200 is plotted from day 90
                    ' to day 210. The Date result is stored in a String by implicit conversion and
                    ' turned back into a Date with CDate on the next lines.
                    maxstring = DateAdd("d", 10, ProjectFinishDate)
                    minstring = DateAdd("d", -10, ProjectStartDate)

                    querystring = FormatTheDateString2(CDate(minstring))
                    return_value = FormatTheDateString2(CDate(maxstring))

                    ' Late-bound call, resolved at run time on whatever object objmilestones
                    ' holds.
                    .setstartandenddates(querystring, return_value)

                    ' earliestday and latestday are parsed back from the strings that were sent,
                    ' so they match the range the chart received.
                    earliestday = CDate(querystring)
                    latestday = CDate(return_value)

                Catch EX As Exception
                    Dim extext As String = "setting dates 2b.  Skipping."
                    Dodebugmessage(extext, "SetTheStartAndEndDates")
                End Try
            End With

            errortext = "finish"
            errortext = "finish"

        End With

    End Sub
    Sub GetRegistrySettings()
        FNname = "GetRegistrySettings"
        Logthis("1", "GetRegistrySettings")

        Dim querystring, swa As String

        Try
            errortext = "Start"
            ' querystring and swa swap roles from pair to pair; in each call the first argument is
            ' the setting name and the second is its default.
            querystring = "projectrefreshvariable"
            swa = "uniqueid"
            projectrefreshvariable = Getregistrysetting(querystring, swa)
            ' The refresh identifier, defaulting to "uniqueid", is passed straight on to
            ' Setcommonuniqueid.
            Setcommonuniqueid(projectrefreshvariable)

            ' The saved Project file name is only read when the program was started from Microsoft
            ' Project.
            If invokedfrom = "msproject" Then
                swa = "MSProjectFilename2" 'filename
                querystring = " "
                MSProjectFileName = Getregistrysetting(swa, querystring)
            End If

            querystring = "graphcum1"

            swa = "0"
            ' SmartStringToInt is given 0 as its second argument, and 0 is also the registry
            ' default for this setting.
            graphcum1 = SmartStringToInt(Getregistrysetting(querystring, swa), 0)

            swa = "graphcum2"
            querystring = "0"
            graphcum2 = SmartStringToInt(Getregistrysetting(swa, querystring), 0)


            ' The three start symbol text lines default to "name", "none", "none", and the three
            ' finish lines below follow the same pattern.
            querystring = "StartSymbolTextLine1"
            swa = "name"
            StartSymbolTextLine1 = Getregistrysetting(querystring, swa)

            swa = "StartSymbolTextLine2"
            querystring = "none"
            StartSymbolTextLine2 = Getregistrysetting(swa, querystring)

            querystring = "StartSymbolTextLine3"
            swa = "none"
            StartSymbolTextLine3 = Getregistrysetting(querystring, swa)

            swa = "FinishSymbolTextLine1"
            querystring = "name"
            FinishSymbolTextLine1 = Getregistrysetting(swa, querystring)

            querystring = "FinishSymbolTextLine2"
            swa = "none"
            FinishSymbolTextLine2 = Getregistrysetting(querystring, swa)


            swa = "FinishSymbolTextLine3"
            querystring = "none"
            FinishSymbolTextLine3 = Getregistrysetting(swa, querystring)
        Catch ex As Exception
            ' Any exception ends the reading at that point, so the settings after it keep their
            ' prior values, and the failure is logged under "E1".
            querystring = "E1"
            Logerrormessage(querystring, "GetRegistrySettings")
        End Try
        errortext = "finish"

    End Sub
    Function Taggedvalue(ByRef ValueX As String, ByRef taskin As Microsoft.Office.Interop.MSProject.Task) As String

        FNname = "taggedvalue"
        Logthis("1", "taggedvalue")

        ' The Select has only Case Else, so every field name goes straight to GetTaskValue. ValueX
        ' and taskin are passed ByRef but are not changed here.
        Select Case ValueX
            Case Else
                Dim yy = GetTaskValue(taskin, ValueX)
                Return yy
        End Select


    End Function
End Module
