' Holds task data read from an XML project file in module-wide parallel arrays, with one slot per
' task index, and loads that data through a late-bound component. Xmlreadfile asks the component
' to read the file and copies the project-level header values into public strings. It then walks
' the tasks, calling XMLGetFields for each index and widening the project start and finish dates
' to cover each task it compares. If the loop completes, the widened range is handed back to the
' component. The arrays have a fixed size, so the task count is capped before the loop to keep
' indexes in range.
Partial Module MPCXml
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
    Private nsuccessors() As Integer
    Private fullpathindex() As Integer
    Private fullpath() As String
    Private fullpathonly() As String
    Private plannedfinishsymbolindex() As Integer
    Private fileindex As Integer
    Private ParentPath As String
    Public symbolcount As Integer

    Public xmlGlobalStartDate As String
    Public xmlGlobalFinishDate As String
    Public xmlGlobalTitle As String
    Public xmlGlobalStartTime As String
    Public xmlGlobalFinishTime As String
    Public xmlGlobalMinutesPerDay As String
    Public xmlGlobalDurationFormat As String
    Public xmlGlobalStatusDate As String
    Public xmlGlobalCurrentDate As String
    Private UniqueidstringXML As String
    Private milesdatestring As String
    Private ReadOnly diff As Integer
    Private tagstring As String
    Private startSymbolText As String
    Private ReadOnly finishSymbolText As String
    Private ReadOnly startdate As String
    Private ReadOnly msgstring As String
    Private ReadOnly percentmoneyremainingcorrected As Double
    Private ReadOnly percentworkcorrected As Double
    Private ReadOnly totalfunds As Double
    Private ReadOnly firstindicatorcolumn As Integer
    Private ReadOnly taskcount As Integer
    Private tagstringstart As String
    ''' <summary>
    ''' Task count reported by the component, capped at 4999 in Xmlreadfile; it is also the upper
    ''' bound of the task loop.
    ''' </summary>
    Public XMLnumberoftasks As Integer
    ''' <summary>
    ''' Shared upper bound for the per-task arrays below; an array declared with bound 5000 has 5001
    ''' slots, indexed 0 through 5000.
    ''' </summary>
    Private ReadOnly Maxsections As Integer = 5000
    Public xmlActualCost(Maxsections) As Double
    Public xmlActualDuration(Maxsections) As Double
    Public xmlActualFinishDate(Maxsections) As DateTime
    Public xmlActualFinishHour(Maxsections) As Integer
    Public xmlActualFinishMinute(Maxsections) As Integer
    Public xmlActualStartDate(Maxsections) As DateTime
    Public xmlActualStartHour(Maxsections) As Integer
    Public xmlActualStartMinute(Maxsections) As Integer
    Public xmlACWP(Maxsections) As Double
    Public xmlBaselineCost(Maxsections) As Double
    Public xmlBaselineFinishDate(Maxsections) As Date
    Public xmlBaselineFinishHour(Maxsections) As Integer
    Public xmlBaselineFinishMinute(Maxsections) As Integer
    Public xmlBaselineStartDate(Maxsections) As Date
    Public xmlBaselineStartMinute(Maxsections) As Integer
    Public xmlBaselineStartHour(Maxsections) As Integer
    Public xmlBaselineWork(Maxsections) As Double
    Public xmlWork(Maxsections) As Double
    Public xmlWorkVariance(Maxsections) As Double
    Public xmlBCWP(Maxsections) As Double
    Public xmlBCWS(Maxsections) As Double
    Public xmlCost(Maxsections) As Double
    Public xmlCV(Maxsections) As Double
    Public xmlEarlyFinishDate(Maxsections) As DateTime
    Public xmlEarlyFinishHour(Maxsections) As Integer
    Public xmlEarlyFinishMinute(Maxsections) As Integer
    Public xmlEarlyStartDate(Maxsections) As DateTime
    Public xmlEarlyStartHour(Maxsections) As Integer
    Public xmlEarlyStartMinute(Maxsections) As Integer
    Public xmlFinishDate(Maxsections) As DateTime
    Public xmlFinishHour(Maxsections) As Integer
    Public xmlFinishMinute(Maxsections) As Integer
    Public xmlFinishVariance(Maxsections) As Double
    Public xmlSV(Maxsections) As Double
    ''' <summary>
    ''' Two-dimensional per-task table with 36 slots per task (0 to 35); xmlNumber and xmlText below
    ''' have 41 (0 to 40).
    ''' </summary>
    Public xmlFlag(Maxsections, 35) As String
    Public xmlTaskCount(Maxsections) As Integer
    Public xmlISCritical(Maxsections) As Boolean
    Public xmlISMilestone(Maxsections) As Boolean
    Public xmlISsummary(Maxsections) As Boolean
    Public xmlLateFinishDate(Maxsections) As DateTime
    Public xmlLateFinishHour(Maxsections) As Integer
    Public xmlLateFinishMinute(Maxsections) As Integer
    Public xmlLateStartDate(Maxsections) As DateTime
    Public xmlLateStartHour(Maxsections) As Integer
    Public xmlLateStartMinute(Maxsections) As Integer
    Public xmlNumber(Maxsections, 40) As Double
    Public xmlPercentComplete(Maxsections) As Double
    Public xmlPercentWorkComplete(Maxsections) As Double
    Public xmlOutlineLevel(Maxsections) As Integer
    Public xmlpredecessor(Maxsections) As String
    Public xmlPredecessorUniqueID(Maxsections) As String
    Public xmlPredecessorLinkType(Maxsections) As String
    Public xmlResourceInitials(Maxsections) As String
    Public xmlResourceNames(Maxsections) As String
    Public xmlText(Maxsections, 40) As String
    Public xmlUniqueID(Maxsections) As Long
    Public xmlStartDate(Maxsections) As DateTime
    Public xmlstarthour(Maxsections) As Integer
    Public xmlstartminute(Maxsections) As Integer
    Public xmlDuration(Maxsections) As Double
    Public xmlTaskName(Maxsections) As String
    Public xmlWBS(Maxsections) As String

    Private xmlSuccessors(Maxsections, 40) As Integer
    Private UniqueID(5000) As String

    Public Sub Xmlreadfile()
        Dim n As Integer
        Dim nx As Integer
        Dim dfi As Integer
        Dim teststring As String
        Dim teststring2 As String
        Dim msproject As Object


        ' msproject is a late-bound Object, so every member called on it below resolves at run
        ' time and throws if the component lacks that member.
        msproject = MPCMainA.objmilestones
        dfi = MPCcyvovexmain.GetDateFormat()
        teststring = ""
        teststring2 = ""
        Try
            ' The status text is set before the read because the component call can run for a long
            ' time.
            MPCRefreshmain.MilesSetStatusMessage("Reading XML file.  This can take several minutes.  The status bar will display status as the file is being interpreted.", "", "")
            msproject.milesXMLReadFile()
        Catch ex0 As Exception
            ' A failed read is only logged under code E1; the method still queries the header
            ' values, and any failure there falls to the next catch.
            Dim E1 As String = "E1"
            MPCWizFns.Logerrormessage(E1, "xmlreadfile")
        End Try


        Try
            ' Header values stay as the component's raw strings; only the start and finish are
            ' converted to dates below.
            xmlGlobalStartDate = msproject.MilesXMLGetGlobalStartDate
            xmlGlobalFinishDate = msproject.MilesXMLGetGlobalFinishDate
            xmlGlobalTitle = msproject.MilesXMLGetGlobalTitle
            xmlGlobalStartTime = msproject.MilesXMLGetGlobalDefaultStartTime
            xmlGlobalFinishTime = msproject.MilesXMLGetGlobalDefaultFinishTime
            xmlGlobalMinutesPerDay = msproject.MilesXMLGetGlobalMinutesPerDay
            xmlGlobalDurationFormat = msproject.MilesXMLGetGlobalDurationFormat
            xmlGlobalStatusDate = msproject.MilesXMLGetGlobalStatusDate
            xmlGlobalCurrentDate = msproject.MilesXMLGetGlobalCurrentDate

            ' CDate parses the component's strings using the current culture. If parsing fails,
            ' the global strings above are already set, the project dates are cleared to an
            ' empty range, and the task loop widens them from the tasks.
            MPCMainA.ProjectStartDate = CDate(xmlGlobalStartDate)
            MPCMainA.ProjectFinishDate = CDate(xmlGlobalFinishDate)

        Catch ex3 As Exception
            ' Against MaxValue the first compared task's start gives a negative day count, and
            ' against MinValue its finish gives a positive one, so that task sets both ends.
            MPCMainA.ProjectStartDate = Date.MaxValue
            MPCMainA.ProjectFinishDate = Date.MinValue
        End Try


        Try
            ' The component's task count arrives as a string and is converted by SmartStringToInt.
            XMLnumberoftasks = MPCWizFns.SmartStringToInt(msproject.milesXMLGetNumberOfTasks, 10)
            ' temp to limit the array size
            If XMLnumberoftasks > 4999 Then
                XMLnumberoftasks = 4999
            End If
            ' The loop starts at 2 and compares entries at n - 1, so the indexes checked run from
            ' 1 to XMLnumberoftasks - 1, and index 0 never affects the project dates.
            For n = 2 To XMLnumberoftasks

                XMLGetFields(n)


                ' The status bar shows the number of the task just fetched, so progress is visible
                ' on large files.
                MPCRefreshmain.MilesSetStatusMessage("ESC to Cancel Task - " & CStr(n), "", "")

                ' DateDiff with "d" counts calendar-day boundaries and ignores the time of day; a
                ' task starting 3 days before the current project start gives -3, which moves the
                ' start back to that task.
                nx = DateDiff("d", MPCMainA.ProjectStartDate, xmlStartDate(n - 1))
                If DateDiff("d", MPCMainA.ProjectStartDate, xmlStartDate(n - 1)) < 0 Then
                    MPCMainA.ProjectStartDate = xmlStartDate(n - 1)
                End If


                ' This mirrors the start check: a task finishing 2 days after the current project
                ' finish gives 2 and pushes the finish out, while a same-day finish gives 0 and
                ' leaves it unchanged.
                nx = DateDiff("d", MPCMainA.ProjectFinishDate, xmlFinishDate(n - 1))
                If DateDiff("d", MPCMainA.ProjectFinishDate, xmlFinishDate(n - 1)) > 0 Then
                    MPCMainA.ProjectFinishDate = xmlFinishDate(n - 1)
                End If

            Next


            ' Reached only when the count read and every loop pass succeed; an exception anywhere
            ' in that block skips this call, and the dates keep whatever widening was done so far.
            msproject.setstartandenddates(MPCMainA.ProjectStartDate, MPCMainA.ProjectFinishDate)
        Catch ex4 As Exception

        End Try
        ' This runs on both paths and clears only the local reference; MPCMainA.objmilestones
        ' still holds the component for later calls.
        msproject = Nothing


    End Sub

End Module
