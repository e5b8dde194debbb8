' Prepares the shared objmilestones chart object for page output. SetStandardOptions resets the
' row and page counters and sets up the calendar and dates, except for the custom coded template.
' It then takes the row count from the project's tasks or from the XML file, and applies settings
' for wizard or custom-template runs. SetDateHeadingsNew picks the two date heading tiers and a
' gridline level from the project length in days, then caps lines per page at the chart's line
' count. Setshadowsandhighlights turns on highlight and shadow for toolbox symbols when the flag
' is set.
Partial Module MPCcyvovexmain

#Region "Page_Setup"

    ''' <summary>
    ''' Any exception here is logged as E1 and swallowed, so the caller carries on with whatever
    ''' settings were applied before the failure.
    ''' </summary>
    Public Sub SetStandardOptions()
        MPCWizMain.FNname = "SetStandardOptions"
        MPCWizFns.Logthis("1", "SetStandardOptions")
        Try

            Dim i As Integer
            With objmilestones
                .SetShowLinks("Off")

                ' Output starts from row 0 on page 1.
                currentrow = 0

                currentpage = 1


                ' For the three coded templates, only an IUseCustomCodedSymbolsAndBarsTemplate
                ' value of 1 skips calendar and date setup; any other value runs the same setup as
                ' every other template.
                If ptemplatename = "codedsymbolsandbars" Or ptemplatename = "codedoutlined" Or ptemplatename = "codedsymbolsandbars2" Then
                    If IUseCustomCodedSymbolsAndBarsTemplate = 1 Then
                    Else
                        Setupcalendar()
                        SetTheStartAndEndDates()

                    End If
                Else
                    Setupcalendar()
                    SetTheStartAndEndDates()

                End If
                .use20columns()


                ' For project files, all tasks are selected and captured into tasks unless the
                ' major type is resource, and the row count comes from nProjectTaskCount; for XML,
                ' the chart object's task count is converted to a string and parsed.
                If bIsFileXML = False Then
                    If Not majortypestring = "resource" Then
                        objproject.application.selectall()
                        tasks = objproject.Application.ActiveSelection.Tasks
                    End If
                    numberofrows = nProjectTaskCount
                Else
                    numberofrows = SmartStringToInt(CStr(.milesxmlgetnumberoftasks()), 10)
                End If

                currentpage = 1

                ' In wizard runs, the legend is collapsed to zero height when iShowLegend is 0,
                ' then the title, refresh flag, baseline summary bar and font sizes are set.
                If WhichMain = "wizard" Then

                    If iShowLegend = 0 Then .SetLegendHeight(0.0)
                    PutOutTitle()
                    bRefreshable = True

                    .SetHideBaselineSummaryBar("off")

                    Setfontandsymbolsizes()
                End If


                If WhichMain = "customtemplate" Then


                    ' In custom-template runs, data graphs 1 to 3 have their low, increment and
                    ' high y values zeroed.
                    For i = 1 To 3
                        .setdatagraphproperty(i, "lowy", 0)
                        .setdatagraphproperty(i, "incy", 0)
                        .setdatagraphproperty(i, "highy", 0)

                    Next


                End If

            End With

        Catch ex As Exception
            Logerrormessage("E1", "SetStandardOptions")
        End Try


    End Sub


    ''' <summary>
    ''' Leaves the headings unchanged for the custom coded template, the custom construct template,
    ''' and the performance percent-complete bar graph.
    ''' </summary>
    Public Sub SetDateHeadingsNew()
        MPCWizMain.FNname = "SetDateHeadingsNew"
        MPCWizFns.Logthis("1", "SetDateHeadingsNew")

        If ptemplatename = "codedsymbolsandbars" Or ptemplatename = "codedoutlined" Or ptemplatename = "codedsymbolsandbars2" Then
            If IUseCustomCodedSymbolsAndBarsTemplate = 1 Then
                Exit Sub
            End If
        End If


        If BUsingCustomConstructTemplate = True Then
            Exit Sub
        End If

        Dim i As Integer
        With objmilestones
            errortext = "start"

            If majortypestring = "performance" And ptemplatename = "percentcompletebargraph" Then


            Else
                Try
                    ' Clears gridline levels 0 to 11 (last argument 0) and all four heading tiers,
                    ' then sets a Yearly over quarterly default before the length-based choice
                    ' below.
                    For i = 0 To 11
                        .setscheduleverticalgridlines(i, RGB(0, 0, 0), 2, 0)
                    Next
                    .SetDateHeading(1, "None", 0)
                    .SetDateHeading(2, "None", 0)
                    .SetDateHeading(3, "None", 0)
                    .SetDateHeading(4, "None", 0)

                    ' Project length in whole days; zero or negative lengths are treated as 200,
                    ' which lands in the Quarterly over Monthly band.
                    Dim DAYSofPROJECT As Integer = SmarterC1INT(DateDiff("d", ProjectStartDate, ProjectFinishDate))


                    .SetDateHeading(1, "Yearly", 3)
                    .SetDateHeading(2, "quarterly", 4)

                    If DAYSofPROJECT < 0 Then DAYSofPROJECT = 200

                    If DAYSofPROJECT = 0 Then DAYSofPROJECT = 200

                    ' Bands by length: for example, 10 days gives Weekly over Daily with gridline
                    ' level 5, and 500 days gives Yearly over Monthly with level 0; above 3500
                    ' days both tiers are Yearly and font sizes 6 and 7 are set to 10.
                    If DAYSofPROJECT <= 2 Then
                        .SetDateHeading(1, "Daily", 1)
                        .SetDateHeading(2, "Hourly", 1)
                        .setscheduleverticalgridlines(5, RGB(0, 0, 0), 2, 1)


                    Else
                        If DAYSofPROJECT <= 14 Then
                            .SetDateHeading(1, "Weekly", 1)
                            .SetDateHeading(2, "Daily", 1)
                            .setscheduleverticalgridlines(5, RGB(0, 0, 0), 2, 1)

                        Else
                            If DAYSofPROJECT <= 31 Then
                                .SetDateHeading(1, "Monthly", 1)
                                .SetDateHeading(2, "Weekly", 1)
                                .setscheduleverticalgridlines(4, RGB(0, 0, 0), 2, 1)
                            Else
                                If DAYSofPROJECT <= 200 Then
                                    .SetDateHeading(1, "Quarterly", 1)
                                    .SetDateHeading(2, "Monthly", 1)
                                    .setscheduleverticalgridlines(3, RGB(0, 0, 0), 2, 1)
                                Else
                                    If DAYSofPROJECT <= 800 Then
                                        .SetDateHeading(1, "Yearly", 1)
                                        .SetDateHeading(2, "Monthly", 1)
                                        .setscheduleverticalgridlines(0, RGB(0, 0, 0), 2, 1)
                                    Else
                                        If DAYSofPROJECT <= 1900 Then
                                            .SetDateHeading(1, "Yearly", 3)
                                            .setscheduleverticalgridlines(0, RGB(0, 0, 0), 2, 1)
                                            .SetDateHeading(2, "quarterly", 1)


                                        Else
                                            If DAYSofPROJECT <= 3500 Then
                                                .SetDateHeading(1, "Yearly", 3)
                                                .SetDateHeading(2, "quarterly", 2)
                                                .setscheduleverticalgridlines(0, RGB(0, 0, 0), 2, 1)

                                            Else
                                                .SetDateHeading(1, "Yearly", 3)
                                                .SetDateHeading(2, "Yearly", 4)
                                                .setfontsize(6, 10)
                                                .setfontsize(7, 10)
                                                .setscheduleverticalgridlines(0, RGB(0, 0, 0), 2, 1)


                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If


                    ' A totaltasks under 3 skips the lines-per-page step. Otherwise the chart's
                    ' line count is reread with a floor of 3, and a larger LinesPerPage is capped
                    ' to it; for example, LinesPerPage 40 with 12 lines sets 12.
                    If totaltasks < 3 Then
                        Exit Try
                    End If
                    totaltasks = SmartStringToInt(CStr(.getnumberoflines()), 10)
                    If totaltasks < 3 Then
                        totaltasks = 3
                    End If
                    If LinesPerPage > totaltasks Then
                        .setlinesperpage(totaltasks)

                    End If
                Catch ex As Exception
                    ' Errors in the heading work are logged as E3 and not rethrown.
                    Logerrormessage("E3", "SetDateHeadingNew")
                End Try
            End If
            ' Early exits above return before errortext is set, so it keeps its previous value in
            ' those cases.
            errortext = "finish"
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Does nothing in custom or customtemplate runs, or when applyshadowsandhighlights is anything
    ''' other than 1.
    ''' </summary>
    Public Sub Setshadowsandhighlights()
        MPCWizMain.FNname = "setshadowsandhighlights"
        MPCWizFns.Logthis("1", "setshadowsandhighlights")
        Dim i As Integer
        If WhichMain = "custom" Or WhichMain = "customtemplate" Then
            Exit Sub
        End If
        With objmilestones
            If applyshadowsandhighlights = 1 Then
                ' Each of toolbox symbols 1 to 64 gets highlight on, shadow on, shadow size 2 and
                ' a light grey shadow colour.
                For i = 1 To 64
                    .settoolboxsymbolproperty(i, "Highlight", 1)
                    .settoolboxsymbolproperty(i, "ShowShadow", 1)
                    .settoolboxsymbolproperty(i, "ShadowSize", 2)
                    .settoolboxsymbolproperty(i, "ShadowColor", RGB(219, 219, 219))


                Next
            End If
        End With
    End Sub

End Module
