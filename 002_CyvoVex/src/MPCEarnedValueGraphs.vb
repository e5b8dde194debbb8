' Builds earned-value time series (PV, EV, AC, Cost, Baseline Cost, SV, CV, CPI, SPI) from the
' timescaled data of the Microsoft Project summary task and writes them into named value sets on
' the shared objmilestones object. SetupTHEevvaluesets clears nine value-set slots and names them.
' Setglobalvaluesets then sets up the calendar and current date, resets each set and calls the
' Make routines. Each Make routine hands a timescaled field number and a set name to Gettsdata,
' which works out a date for each period and stores the value through Setcheckvaluesetvalue. The
' module fields endit and firstweeklydate carry dates between these routines.
Imports Microsoft.Office.Interop
Module MPCEarnedValueGraphs
    Dim msgstring As String
    ''' <summary>
    ''' endit holds the period end date of the value about to be stored. firstweeklydate is the
    ''' anchor for weekly period dates; Setglobalvaluesets fills it, and Gettsdata fills it when it
    ''' is still Nothing.
    ''' </summary>
    Dim endit, firstweeklydate As String
    Dim RemainingCost As Double

    '''''''''Called once a pojrect setupcalendar
    Public Sub Setupcalendar()
        ' Copies the project's week start day and count of working weekdays into settings on
        ' objmilestones. How weekend days are treated depends on whether GraphUnits is weekly.
        FNname = "setupcalendar"

        If WhichMain = "customtemplate" Then Exit Sub

        Dim rc As Integer
        Dim objvalueset As Object
        Dim weekstartday As Integer
        Dim numworkdays As Integer
        Dim calendarhrs As Integer
        Dim starthr, finishhour As Integer
        objvalueset = objmilestones
        'CALENDAR STUFF
        '    'Find out when a week starts (may not be sunday or monday)
        If bIsFileXML = False Then
            ' For XML files weekstartday stays 0, so the WeekStartDay setting further down is
            ' skipped.
            weekstartday = SmarterC1INT(objproject.Application.StartWeekOn)
        End If
        If bIsFileXML = False Then
            ' starthr and finishhour are Integers, so these strings convert implicitly to 8 and
            ' 17.
            starthr = "8"
            finishhour = "17"
            ' Counts the weekday entries in the project calendar whose Working flag is True; a
            ' standard Monday–Friday calendar gives 5.
            calendarhrs = SmarterC1INT(objproject.Calendar.WeekDays.Count)
            numworkdays = 0
            For rc = 1 To calendarhrs
                If objproject.Calendar.WeekDays(rc).Working = True Then
                    numworkdays = numworkdays + 1
                End If
            Next rc
        Else
            starthr = "8"
            finishhour = "17"
            ' XML files are not queried and are assumed to have five working days.
            numworkdays = 5
        End If

        SetValueSetAlignments()

        ' A week start of 8 is mapped to 1 so that it passes the 1–7 range check below.
        If weekstartday = 8 Then
            weekstartday = 1
        End If
        ' With the fixed 8 and 17 these checks pass, and the optional middle argument is left out.
        If starthr < finishhour Then
            If starthr > 0 And starthr < 24 And finishhour > 1 And finishhour < 25 Then
                objvalueset.SetWorkdayStartendTimes(starthr, , finishhour)
            End If
        End If
        ' Minute and hourly detail are each set under two spellings of the property name.
        objvalueset.SetmiscProperty("minutedetail", 1) 'different ways of saying minute
        objvalueset.SetmiscProperty("minute detail", 1)
        objvalueset.SetmiscProperty("hourly detail", 1)
        objvalueset.SetmiscProperty("hourlydetail", 1)


        If weekstartday > 0 And weekstartday < 8 Then
            objvalueset.SetmiscProperty("WeekStartDay", weekstartday)
        End If
        ' Weekly graphs set the worksunday and worksaturday flags to 1 and other units set them to
        ' 0. For example, with 5 working days both flags are written, and a week start of Sunday
        ' (1) or Saturday (7) is replaced by 2. With 6 working days only the Sunday flag is
        ' written.
        If LCase(GraphUnits) = "weekly" Then

            If numworkdays < 7 Then
                objvalueset.SetmiscProperty("worksunday", 1)
                If weekstartday = 1 Then
                    objvalueset.SetmiscProperty("Weekstartday", 2)
                End If
            End If
            If numworkdays < 6 Then
                objvalueset.SetmiscProperty("worksaturday", 1)
                If weekstartday = 7 Then
                    objvalueset.SetmiscProperty("Weekstartday", 2)
                End If
            End If
        Else
            If numworkdays < 7 Then
                objvalueset.SetmiscProperty("worksunday", 0)
                If weekstartday = 1 Then
                    objvalueset.SetmiscProperty("Weekstartday", 2)
                End If
            End If
            If numworkdays < 6 Then
                objvalueset.SetmiscProperty("worksaturday", 0)
                If weekstartday = 7 Then
                    objvalueset.SetmiscProperty("Weekstartday", 2)
                End If
            End If
        End If


        objvalueset = Nothing
    End Sub
    Public Sub SetupTHEevvaluesets()
        ' Runs before the value sets are filled. It clears slots 1–9, then gives each slot a name
        ' and a tag that later calls look up by name.
        FNname = "setupTHEevvaluesets"
        If WhichMain = "customtemplate" Then Exit Sub

        bVSerrorshown = False ' because this is run each time the earned value graphs buttonis pressed
        Dim vs As Integer
        Dim objvalueset As Object
        objvalueset = objmilestones
        ' Clearing all nine slots removes values left from an earlier run.
        For vs = 1 To 9
            objvalueset.clearvalueset(vs)
        Next vs
        SetValueSetAlignments()
        If WhichMain = "customtemplate" Then Exit Sub

        ' Slot order is PV, EV, Baseline Cost, AC, Cost, CV, SV, SPI, CPI. The Gettsdata callers
        ' pass these exact names, so renaming one here breaks that series.
        objvalueset.Setvaluesetname(1, "PV")
        objvalueset.setvaluesetproperty("PV", "tag", "bcws")
        objvalueset.Setvaluesetname(2, "EV")
        objvalueset.setvaluesetproperty("EV", "tag", "bcwp")
        objvalueset.Setvaluesetname(3, "Baseline Cost")
        objvalueset.setvaluesetproperty("Baseline Cost", "tag", "baselinecost")
        objvalueset.Setvaluesetname(4, "AC")
        objvalueset.setvaluesetproperty("AC", "tag", "ac")
        objvalueset.Setvaluesetname(5, "Cost")
        objvalueset.setvaluesetproperty("Cost", "tag", "cost")
        objvalueset.Setvaluesetname(6, "CV")
        objvalueset.setvaluesetproperty("CV", "tag", "cv")
        objvalueset.Setvaluesetname(7, "SV")
        objvalueset.setvaluesetproperty("SV", "tag", "sv")
        ' SPI and CPI are named but given no tag.
        objvalueset.Setvaluesetname(8, "SPI")
        objvalueset.Setvaluesetname(9, "CPI")
        ' Every slot starts as type 1 with zero-skipping, cumulative graphing and numeric display
        ' off and leading zeros on.
        For vs = 1 To 9
            objvalueset.setvaluesetproperty(vs, "Type", 1)
            objvalueset.setvaluesetproperty(vs, "Show", "IgnoreZeroesOff")
            objvalueset.setvaluesetproperty(vs, "Show", "IgnoreZeroValuesForAverageOff")
            objvalueset.setvaluesetproperty(vs, "Show", "GraphCumulativeOff")
            objvalueset.setvaluesetproperty(vs, "Show", "NumericCumulativeOff")
            objvalueset.setvaluesetproperty(vs, "Show", "NumericOff")
            objvalueset.setvaluesetproperty(vs, "Show", "LeadingZeroesOn")
        Next vs
        ' Currency formatting applies only to slots 1–7; SPI and CPI are ratios.
        For vs = 1 To 7
            objvalueset.setvaluesetproperty(vs, "Show", "CurrencyOn")
        Next vs
        ' Only Cost and Baseline Cost are graphed cumulatively.
        objvalueset.setvaluesetproperty(5, "Show", "GraphCumulativeOn")
        objvalueset.setvaluesetproperty(3, "Show", "GraphCumulativeOn")
        objvalueset.setdatagraphproperty(1, "ClearValueSets", 0)  '  clears the first time the value sets are imported
        objvalueset.setdatagraphproperty(2, "ClearValueSets", 0)

        objvalueset = Nothing
    End Sub

    Public Sub Setglobalvaluesets()
        ' This Sub calls all other MakeXXX value sets

        Dim ToolkitObject As Object
        Dim sProjstarted, sProjFinished As String

        ' Drives the whole earned-value build: calendar, current date, weekly anchor, reset of
        ' every series, then each Make routine in turn.
        FNname = "setglobalvaluesets"
        ToolkitObject = objmilestones
        ' projectstatusdate is overwritten with the project finish date, so the current date given
        ' to the toolkit is the finish date.
        projectstatusdate = FormatTheDateStringShort(ProjectFinishDate)
        sProjFinished = FormatTheDateStringShort(CDate(projectstatusdate))
        Setupcalendar()
        ' The weekly anchor is read after Setupcalendar has applied the week start settings.
        firstweeklydate = ToolkitObject.getfirstweeklyvaluesetdate
        ' XML files pass "reset" instead of a date.
        If bIsFileXML = True Then
            SetTheCurrentDate("reset", objmilestones)
        Else
            SetTheCurrentDate(sProjFinished, objmilestones)
        End If

        errortext = "Start"
        ' An alignment constant below 1 falls back to 3 with weekly units and weekly date
        ' alignment.
        If valuesetalignmentconstant < 1 Then
            valuesetalignmentconstant = 3
            GraphUnits = "Weekly"
            ToolkitObject.setvaluesetdatealignment("weekly")
        End If
        ' All nine resets share one Try, so one failure skips the resets after it; the error is
        ' logged and the series are still built.
        Try
            ToolkitObject.resetvaluesetdatesandvalues("pv")

            ToolkitObject.resetvaluesetdatesandvalues("ev")
            ToolkitObject.resetvaluesetdatesandvalues("ac")
            ToolkitObject.resetvaluesetdatesandvalues("cost")
            ToolkitObject.resetvaluesetdatesandvalues("baseline cost")

            ToolkitObject.resetvaluesetdatesandvalues("sv")
            ToolkitObject.resetvaluesetdatesandvalues("cv")
            ToolkitObject.resetvaluesetdatesandvalues("cpi")
            ToolkitObject.resetvaluesetdatesandvalues("spi")
        Catch ex As Exception
            Logerrormessage("E1", "setglobalvaluesets")
        End Try
        ' Series are built in this order: EV, PV, AC, Cost, Baseline Cost, SV, CV, then CPI and
        ' SPI. Each Make routine logs its own exception, so one failing series does not stop the
        ' rest.
        Makebcwp()
        Makebcws()
        Makeacwp()
        Makecost()
        Makebaselinecost()
        Makesv()
        Makecv()
        Makecpispi()
        ToolkitObject = Nothing
        errortext = "finish"
    End Sub

    Public Sub Makecost()
        ' Each Make routine differs only in the timescaled field number and the value-set name it
        ' passes to Gettsdata at the current alignment.
        FNname = "makecost"
        Try
            Gettsdata(5, valuesetalignmentconstant, "Cost")
        Catch ex As Exception
            Logerrormessage("E1", "makecost")
        End Try
    End Sub
    Public Sub Makebcws()
        FNname = "makebcws"
        Try
            Gettsdata(12, valuesetalignmentconstant, "PV")
        Catch ex As Exception
            Logerrormessage("E1", "makebcws")
        End Try
    End Sub
    Public Sub Makeacwp()
        FNname = "makeacwp"
        Try
            Gettsdata(120, valuesetalignmentconstant, "AC")
        Catch ex As Exception
            Logerrormessage("E1", "makeacwp")
        End Try
    End Sub
    Public Sub Makecv()
        FNname = "makecv"

        Try
            Gettsdata(83, valuesetalignmentconstant, "CV")
        Catch ex As Exception
            Logerrormessage("E1", "makecv")
        End Try
    End Sub
    Public Sub Makesv()
        FNname = "makesv"

        Try
            Gettsdata(13, valuesetalignmentconstant, "SV")
        Catch ex As Exception
            Logerrormessage("E1", "makesv")
        End Try
    End Sub
    Public Sub Makebaselinecost()
        FNname = "makebaselinecost"

        Try
            Gettsdata(6, valuesetalignmentconstant, "Baseline Cost")
        Catch ex As Exception
            Logerrormessage("E1", "makebaselinecost")
        End Try
    End Sub
    Public Sub Makebcwp()
        Try
            FNname = "makebcwp"

            Gettsdata(11, valuesetalignmentconstant, "EV")
        Catch ex As Exception
            Logerrormessage("E1", "makebcwp")
        End Try
    End Sub
    Public Sub Makecpispi() ' version 10 & higher
        ' From msprojectversion 11 upward, CPI and SPI come directly from timescaled fields. Below
        ' that they are computed period by period from ACWP, BCWP and BCWS.
        FNname = "makecpispi"

        Try
            Dim objvaluesets As Object
            objvaluesets = objmilestones
            'msproject 97? & 98 dont have the timescale numbers, so they have to be calculated again
            If msprojectversion < 11 Then ' msproject97 or 98and higher

                Makecpispiforolderversions()
            Else
                Gettsdata(537, valuesetalignmentconstant, "CPI")
                Gettsdata(538, valuesetalignmentconstant, "SPI")

                ' The ratios are shown without leading zeros, unlike the currency series.
                objvaluesets.setvaluesetproperty("CPI", "Show", "LeadingZeroesOff")
                objvaluesets.setvaluesetproperty("SPI", "Show", "LeadingZeroesOff")
            End If
            objvaluesets = Nothing
        Catch ex As Exception
            Logerrormessage("E1", "makecpispi")
        End Try
    End Sub
    Public Sub Makecpispiforolderversions()
        ' Computes SPI and CPI for each period and, when bRemainingCost is set, Remaining Funds.
        ' The FNname set next replaces this one, so errors here are tagged SetGlobalValueSets.
        FNname = "makecpispiforolderversions"

        Dim acwpalldates, bcwpalldates, bcwsalldates, CostAllDates As Object
        Dim counter7 As Integer
        Dim cpivalue, spivalue, bcwstotal, bcwptotal, acwptotal, remainingcosttotal As Double
        Dim objvaluesets As Object
        objvaluesets = objmilestones

        FNname = "SetGlobalValueSets"
        Dim stopit, startdate As String

        Dim sStatusDate As String = FormatTheDateStringShort(CDate(projectstatusdate))
        ' the above line will bomb when an error with the status date
        startdate = FormatTheDateStringShort(ProjectStartDate)

        stopit = FormatTheDateStringShort(ProjectFinishDate)
        ' Like Setglobalvaluesets, this resets the status date to the finish date and reapplies
        ' the calendar before reading.
        projectstatusdate = FormatTheDateStringShort(ProjectFinishDate)
        Setupcalendar()
        ' ACWP, BCWP and BCWS are read over the same range and scale, so the same index refers to
        ' the same period in each series.
        acwpalldates = objproject.ProjectSummaryTask.TimeScaleData(startdate, stopit, MSProject.PjTaskTimescaledData.pjTaskTimescaledACWP, valuesetalignmentconstant, 1)
        Checkforescapekey()
        Refreshstatusform("Getting CPI")
        bcwpalldates = objproject.ProjectSummaryTask.TimeScaleData(startdate, stopit, MSProject.PjTaskTimescaledData.pjTaskTimescaledBCWP, valuesetalignmentconstant, 1)
        bcwsalldates = objproject.ProjectSummaryTask.TimeScaleData(startdate, stopit, MSProject.PjTaskTimescaledData.pjTaskTimescaledBCWS, valuesetalignmentconstant, 1)
        ' If the summary BCWP and BCWS both convert to 0, no ratios or remaining funds are
        ' computed.
        If SmarterC1INT(objproject.ProjectSummaryTask.BCWP) = 0 And SmarterC1INT(objproject.ProjectSummaryTask.BCWS) = 0 Then
            ' makebcwp() & bcwpalldates would bomb...
        Else
            Refreshstatusform("Getting CPI & SPI")
            ' The loop is bounded by the BCWS count and indexes the other two series by the same
            ' position.
            Dim bcwpcount As Integer = SmarterC1INT(bcwsalldates.Count)

            For counter7 = 1 To bcwpcount

                Try
                    Checkforescapekey()
                    endit = bcwsalldates.Item(counter7).EndDate
                    If bcwpalldates Is Nothing Then bcwptotal = 0 Else bcwptotal = Smartstringtodouble(bcwpalldates.Item(counter7).Value)
                    If bcwsalldates Is Nothing Then bcwstotal = 0 Else bcwstotal = Smartstringtodouble(bcwsalldates.Item(counter7).Value)
                    If acwpalldates Is Nothing Then acwptotal = 0 Else acwptotal = Smartstringtodouble(acwpalldates.Item(counter7).Value)
                    ' Example: BCWP 800 and BCWS 1000 give SPI 0.8; ACWP 0 gives CPI 0, which is
                    ' then not stored.
                    If bcwstotal > 0 Then
                        spivalue = bcwptotal / bcwstotal
                    Else
                        spivalue = 0
                    End If
                    If acwptotal > 0 Then
                        cpivalue = bcwptotal / acwptotal
                    Else
                        cpivalue = 0
                    End If
                    ' Zero ratios are not written, so periods without data leave gaps rather than
                    ' zeros in the graph.
                    If spivalue <> 0 Then
                        objvaluesets.SetglobalValueSetValue("SPI", endit, spivalue)
                    End If
                    msgstring = "SPI" & counter7 & " of " & bcwsalldates.Count

                    Refreshstatusform(msgstring)
                    If cpivalue <> 0 Then objvaluesets.SetglobalValueSetValue("CPI", endit, cpivalue)
                    msgstring = "CPI" & counter7 & " of " & bcwsalldates.Count
                    Refreshstatusform(msgstring)
                Catch exbcwp As Exception
                    Logerrormessage("E1", "SetGlobalValueSets")
                End Try
            Next counter7

            Try
                ' If the Cost series cannot be read, control jumps to Finishcpispi and Remaining
                ' Funds is skipped.
                CostAllDates = objproject.ProjectSummaryTask.TimeScaleData(startdate, stopit, MSProject.PjTaskTimescaledData.pjTaskTimescaledCost, valuesetalignmentconstant, 1)

            Catch ex As Exception
                GoTo Finishcpispi
            End Try

            Dim CostCount As Integer
            ' Remaining Funds is graphed per period rather than cumulatively.
            If bRemainingCost = True Then
                objvaluesets.setvaluesetproperty("Remaining Funds", "Show", "GraphCumulativeOff")
                CostCount = SmarterC1INT(CostAllDates.Count)
                For counter7 = 1 To CostCount
                    Checkforescapekey()
                    Try
                        endit = CostAllDates.Item(counter7).EndDate

                        remainingcosttotal = Smartstringtodouble(CostAllDates.Item(counter7).Value)
                        ' the actual for each section
                        acwptotal = Smartstringtodouble(acwpalldates.Item(counter7).Value)
                        ' Example: a period cost of 1500 and an actual of 600 store 900; a
                        ' difference of 0 is not stored.
                        RemainingCost = remainingcosttotal - acwptotal
                        If RemainingCost <> 0 Then
                            objvaluesets.SetglobalValueSetValue("Remaining Funds", endit, RemainingCost)
                            msgstring = "Remaining Cost" & counter7 & " of " & CostAllDates.Count

                            Refreshstatusform(msgstring)
                        End If
                    Catch ecr As Exception
                        Logerrormessage("E1", "SetGlobalValueSets")
                    End Try
                Next counter7
            End If
        End If
Finishcpispi:
        errortext = "finish"
        objvaluesets = Nothing
    End Sub


    ' These do that data collecting
    Public Sub Gettsdata(ByVal whichtsdata As Long, ByVal whichscale As Integer, ByVal vsname As String)
        ' Reads one timescaled field of the summary task from its start to its finish at the given
        ' scale. It stores each non-zero period under vsname at a date chosen by GraphUnits. A
        ' field number of 0 does nothing.
        FNname = "gettsdata"
        Dim counter2, datavalue, counter7 As Integer
        Dim enddate2, msgstring, startdate2 As String
        Dim tsalldates As Object
        Dim tsalldatavalue As Double
        Dim trycount As Integer = 0
        Dim periodsread As Integer
        Dim countposition As Integer
        If whichtsdata = 0 Then Exit Sub
        ' these would bomb if called without setting up the CURRENTDATE with toolkit
        ' TIMESCALEDAYA gives error (because it doesnt look at the msproject current)
        periodsread = 0
        Try
            With objproject.ProjectSummaryTask
                startdate2 = .start
                enddate2 = .finish
                tsalldates = .TimeScaleData(startdate2, enddate2, whichtsdata, whichscale, 1)
            End With
            Dim tsradio As Object
            tsradio = tsalldates
            System.GC.Collect()
            Dim bobcount As Integer
            bobcount = SmarterC1INT(tsalldates.Count)
            ' counter7 counts every period, including skipped ones, so the weekly date below stays
            ' tied to the period's position.
            For counter7 = 1 To bobcount
                countposition = counter7
                ' Empty periods are skipped before periodsread is incremented.
                If Len(tsradio(counter7).Value) < 1 Then
                    Continue For
                End If

                tsalldatavalue = Smartstringtodouble(tsradio(counter7).Value)

                ' A value of -1 ends the whole read, and no further periods are stored.
                If tsalldatavalue = -1 Then Exit Sub
                ' Zero periods jump past storing and the status update but still count toward
                ' periodsread.
                If tsalldatavalue = 0 Then
                    GoTo endofthistimescaleddata
                Else
                    tsalldatavalue = Smartstringtodouble(tsradio(counter7).Value)
                    If Len(tsalldatavalue) < 1 Then
                        Continue For
                    End If
                    ' to add one day needed in MPD version 3
                    endit = tsradio(counter7).EndDate
                    ' For monthly and quarterly units, the stored date is one day before the
                    ' period end date.
                    If LCase(GraphUnits) = "monthly" Or LCase(GraphUnits) = "quarterly" Then
                        '  ensure that the proper endit date is used for value entering
                        endit = DateAdd("d", -1, CDate(endit))
                    End If
                    ' Weekly dates ignore the period's EndDate and step 7 days from
                    ' firstweeklydate. For example, the third period (counter7 = 3) is stored 14
                    ' days after the anchor.
                    If LCase(GraphUnits) = "weekly" Then
                        ' firstweeklydate is still Nothing when Gettsdata runs without
                        ' Setglobalvaluesets having run first.
                        If firstweeklydate Is Nothing Then
                            Dim ToolkitObject As Object
                            ToolkitObject = objmilestones
                            firstweeklydate = ToolkitObject.getfirstweeklyvaluesetdate
                            ToolkitObject = Nothing
                        End If
                        '  ensure that the proper endit date is used for value entering
                        Dim tenpos As Integer
                        tenpos = (counter7 - 1) * 7 ' pushes the week out to the end of saturday for timescaling purposes.
                        endit = DateAdd("d", tenpos, CDate(firstweeklydate))
                    End If
                End If
                Checkforescapekey()
                ' The value is stored at endit, which the earlier branches set for this period.
                Setcheckvaluesetvalue(vsname, endit, tsalldatavalue)

                msgstring = vsname & counter7 & " of " & tsradio.Count

                Refreshstatusform(msgstring)


endofthistimescaleddata:

                System.GC.Collect()
                periodsread = periodsread + 1
            Next counter7
        Catch exradioall As Exception
            ' We cant get to the data because the objproject times were not resent jsut before this function was called

            If bVSerrorshown = True Then Exit Sub
            ' The message is shown once per run: bVSerrorshown stays True until
            ' SetupTHEevvaluesets resets it. Later failures exit silently.
            trycount = trycount + 1
            If trycount > 0 Then DoStandardMessageBox("An error occurred extracting " & vsname & " timescaled values from Microsoft Project.  Possible solution: Save the project's baseline.")
            bVSerrorshown = True
        End Try
    End Sub ' end gettsdata

    ' to set the last valueset value in memory with value on this line
    Public Sub Setcheckvaluesetvalue(ByRef valuesetname As String, ByRef enddate As String, ByRef valuein As Double)
        ' Writes the value at enddate, then reads it back from the toolkit. If the stored value
        ' differs from valuein, the same value is also written at the day before enddate.
        FNname = "setcheckvaluesetvalue"

        Try

            Dim valuehold As Double
            Dim dateminus As String
            Dim ToolkitObject As Object
            ToolkitObject = objmilestones

            ' Once we have obtained the starting and ending values, we will put the values
            ' in to our ValueSet by calling the SetGlobalValueSetValue  function specifying
            ' the name of the Value Set ("Chill Man Popularity") date ("2/1/1992") and value (1000)
            ToolkitObject.SetglobalValueSetValue(valuesetname, enddate, valuein)

            valuehold = Smartstringtodouble(ToolkitObject.getglobalvaluesetvalue(valuesetname, enddate))
            If valuein = valuehold Then ' if the old value is the same as the new one do not bother entering it, could cause currency exchange rate
                GoTo Skipsetcheckvaluesetvalue ' problem
            End If
            ' enddate must convert with CDate. If it does not, the exception is caught and logged
            ' below, and nothing more is written.
            dateminus = DateAdd("d", -1, CDate(enddate))
            ToolkitObject.SetglobalValueSetValue(valuesetname, dateminus, valuein)


Skipsetcheckvaluesetvalue:
            ToolkitObject = Nothing
            Exit Sub

        Catch ex1 As Exception
            ' Any toolkit or date failure here is logged, and the caller goes on to the next
            ' period.
            Logerrormessage("E1", "setcheckvaluesetvalue")
        End Try
    End Sub
End Module
