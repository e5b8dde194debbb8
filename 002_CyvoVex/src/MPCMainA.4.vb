' Fills in a milestone chart's progress figures and time-scale settings through the shared
' objmilestones object. SetSpi estimates one task's percent complete from its dates, the status
' date and an spi factor, and writes the figures to cells 11 to 15 of that task's line.
' SetDateHeadingsNew picks the top two date headings from the project's length in days, then
' limits lines per page to the line count. Both set FNname and log on entry, and they log
' exceptions instead of raising them.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Partial Module MPCMainA
	
	
	
    ''' <summary>
    ''' Percent complete is (days from task start to status date ÷ task duration in days) × spi,
    ''' kept within 0–100 and rounded to two decimals. Example: 5 days into a 10-day task with spi
    ''' 0.8 gives 0.5 × 0.8 = 0.4, stored as 40, and cell 15 gets 5 − 0.8 × 5 = 1. The routine
    ''' changes nothing for lines with fewer than two symbols, start-date text shorter than three
    ''' characters, or a duration under one day.
    ''' </summary>
    Sub SetSpi(ByRef ntask As Integer, ByRef spi As Double)
        Dim percentcomplete As Double
        Dim totaltimeelapsed As Integer
        Dim totalworkdone As Double
        Dim totaltimeleft As Integer
        Dim cellcontents As String
        Dim intA As Integer
        Dim stringa As String
        Dim intb As Integer
        Dim tempdate As String
        Dim percentdecimal As Double
        Dim santa As Double


        FNname = "SetSpi"
        Logthis("1", "SetSpi")
        Try


            intA = MPCWizFns.SmartStringToInt(objmilestones.getnumberofsymbolsinline(ntask), 0)

            If intA < 2 Then
                Exit Sub
            End If
            stringa = objmilestones.gettaskstartdate(ntask)
            cellcontents = objmilestones.gettaskenddate(ntask)


            ' The status date comes from the XML milestone file or from the project object. If it
            ' isn't a valid date, the current date is used.
            If bIsFileXML = True Then
                tempdate = objmilestones.MilesXMLGetProjectStatusDate
            Else
                tempdate = objproject.StatusDate
            End If
            If MPCWizFns.SmarterIsDate(tempdate) = False Then
                tempdate = objmilestones.getcurrentdate
            End If

            percentcomplete = Smartstringtodouble(objmilestones.getpercentcomplete(ntask))
            If Len(stringa) < 3 Then
                Exit Sub
            End If
            ' Despite its name, this counts the days from task start to the status date. It is
            ' negative when the status date comes before the start, and the clamp below then gives
            ' 0.
            totaltimeleft = MPCWizFns.SmarterC1INT(DateDiff("d", CDate(stringa), CDate(tempdate)))
            santa = totaltimeleft - (spi * totaltimeleft)
            ' This is the task duration. Abs makes the order of the start and end dates
            ' irrelevant.
            totaltimeelapsed = MPCWizFns.SmarterC1INT(System.Math.Abs(DateDiff("d", CDate(cellcontents), CDate(stringa))))
            If totaltimeelapsed < 1 Then
                Exit Sub
            End If
            totalworkdone = totaltimeleft / totaltimeelapsed
            intb = InStr(1, spi, "&")
            If intb > 0 Then
                spi = Smartstringtodouble(Strings.Left(spi, intb - 1))
            End If
            percentcomplete = totalworkdone * spi
            ' Clamping the ratio to 0–1 before scaling means a task past its planned span shows
            ' 100, not more.
            If percentcomplete > 1 Then
                percentcomplete = 1
            End If
            If percentcomplete < 0 Then
                percentcomplete = 0
            End If
            If percentcomplete > 0 Then percentcomplete = percentcomplete * 100
            percentcomplete = Smartstringtodouble(Format(percentcomplete, "0.00"))
            If percentcomplete <= 100 Then
                objmilestones.setpercentcomplete(ntask, percentcomplete)
            End If
            ' Columns 11 to 15 receive the duration, the days to the status date, their ratio, the
            ' final percent and the shortfall in days.
            objmilestones.putcell(ntask, 11, totaltimeelapsed)
            objmilestones.putcell(ntask, 12, totaltimeleft)
            objmilestones.putcell(ntask, 13, totalworkdone)
            objmilestones.putcell(ntask, 14, percentcomplete)
            objmilestones.putcell(ntask, 15, santa)

        Catch ex As System.Exception
            ' A failure is logged under code E1, and any cells already written keep their new
            ' values.
            MPCWizFns.Logerrormessage("E1", "setspi")

        End Try

    End Sub

    ''' <summary>
    ''' Chooses the chart's time-scale headings from the project span. It returns early for custom
    ''' constructed templates, and for coded templates when a custom coded template is in use. For
    ''' the performance percent-complete bar graph it leaves the headings as they are.
    ''' </summary>
    Public Sub SetDateHeadingsNew()
        Dim lengthofproject As Integer
        Dim istart As Integer
        FNname = "SetDateHeadingsNew"
        Logthis("1", "SetDateHeadingsNew")

        If ptemplatename = "codedsymbolsandbars" Or ptemplatename = "codedoutlined" Or ptemplatename = "codedsymbolsandbars2" Then
            If IusingCustomCodedTemplate = 1 Then Exit Sub
        End If

        If BUsingCustomConstructTemplate = True Then Exit Sub
        With objmilestones
            errortext = "start"
            If majortypestring = "performance" And ptemplatename = "percentcompletebargraph" Then GoTo skip
            Try
                ' All four heading levels are cleared first, so levels 3 and 4 stay off, because
                ' only levels 1 and 2 are set below.
                .SetDateHeading((1), "None", 0)
                .SetDateHeading((2), "None", 0)
                .SetDateHeading((3), "None", 0)
                .SetDateHeading((4), "None", 0)

                lengthofproject = MPCWizFns.SmarterC1INT(DateDiff("d", ProjectStartDate, ProjectFinishDate))
                .SetDateHeading((1), "Yearly", 3)
                .SetDateHeading((2), "quarterly", 4)
                ' A reversed or zero-day span falls back to 200 days, which gives quarterly over
                ' monthly headings.
                If lengthofproject < 0 Then lengthofproject = 200
                If lengthofproject = 0 Then lengthofproject = 200

                ' Each band sets both levels; for example, a 500-day project gets yearly over
                ' monthly. Above 3500 days both levels are yearly, and fonts 6 and 7 are set to
                ' size 10.
                If lengthofproject <= 2 Then
                    .SetDateHeading((1), "Daily", 1)
                    .SetDateHeading((2), "Hourly", 1)
                ElseIf lengthofproject <= 14 Then
                    .SetDateHeading((1), "Weekly", 1)
                    .SetDateHeading((2), "Daily", 1)
                ElseIf lengthofproject <= 31 Then
                    .SetDateHeading((1), "Monthly", 1)
                    .SetDateHeading((2), "Weekly", 1)
                ElseIf lengthofproject <= 200 Then
                    .SetDateHeading((1), "Quarterly", 1)
                    .SetDateHeading((2), "Monthly", 1)
                ElseIf lengthofproject <= 800 Then
                    .SetDateHeading((1), "Yearly", 1)
                    .SetDateHeading((2), "Monthly", 1)
                ElseIf lengthofproject <= 1900 Then
                    .SetDateHeading((1), "Yearly", 3)
                    .SetDateHeading((2), "quarterly", 1)
                ElseIf lengthofproject <= 3500 Then
                    .SetDateHeading((1), "Yearly", 3)
                    .SetDateHeading((2), "quarterly", 2)
                Else
                    .SetDateHeading((1), "Yearly", 3)
                    .SetDateHeading((2), "Yearly", 4)
                    .setfontsize(6, 10)
                    .setfontsize(7, 10)

                End If
                ' With fewer than three tasks the page settings stay as they are. Otherwise
                ' totaltasks is reread from the line count (10 if unreadable, at least 3), and
                ' lines per page is lowered to that count if it is larger.
                If totaltasks < 3 Then
                    GoTo skip
                Else
                    totaltasks = MPCWizFns.SmartStringToInt(.getnumberoflines, 10)

                    If totaltasks < 3 Then totaltasks = 3

                    If LinesPerPage > totaltasks Then
                        .setlinesperpage(totaltasks)
                    End If
                End If


            Catch ex As System.Exception
                MPCWizFns.Logerrormessage("E3", "SetDateHeadingNew")
            End Try
skip:
            ' errortext shows how far the routine got, and the skip path also sets it to "finish".
            errortext = "finish"
        End With


    End Sub
End Module
