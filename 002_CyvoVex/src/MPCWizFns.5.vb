' Maps the stored template key to the pair of labels shown on the chart-type wizard form, then
' derives the major category string back from what that form now displays. Setcomboboxes reads the
' module-level ptemplatename, majortypestring and customptemplatename, and writes the CBMajorType
' and CBMinorType text on FormWizardChartTypes. It then reads the major box's text back through
' FixedUpText, stores it in majortypestring, and calls Setsubcolumnsettings. The order matters:
' the boxes must be filled before the read-back, and Setsubcolumnsettings runs only after
' majortypestring has been rewritten. Any exception in these steps is logged under the code "E1"
' and is not passed on to the caller.
Partial Module MPCWizFns

    ''' <summary>
    ''' Returns nothing. Its results are the text of the two combo boxes and the new values of the
    ''' globals majortypestring and ptemplatename. Callers should set ptemplatename (and
    ''' customptemplatename for custom charts) before calling. Either global may be changed when the
    ''' sub returns.
    ''' </summary>
    Public Sub Setcomboboxes()
        ' Serves two roles. On the normal path it holds the fixed-up major category text. In the
        ' Catch block it is reused to hold the error code passed to Logerrormessage.
        Dim sWork As String

        Try
            ' Records the current routine name in the shared FNname global before any other step
            ' runs. Any value a previous routine left there is replaced.
            FNname = "setcomboboxes"

            ' The custom branch fills both boxes, but the Select below still runs afterwards. If
            ' ptemplatename also matches a built-in key, that case overwrites these texts. For
            ' example, with majortypestring "custom" and ptemplatename "roadmap", the boxes end up
            ' as "Gantt" and "Roadmap", not "Custom".
            If majortypestring = "custom" Then
                FormWizardChartTypes.CBMajorType.Text = "Custom"
                FormWizardChartTypes.CBMinorType.Text = customptemplatename
            End If
            ' InStr returns the 1-based position of the substring, or 0 when it is absent. Any key
            ' containing "multiplebase" anywhere is therefore collapsed to "multiplebaselines", so
            ' variants such as "multiplebaselines3" reach the single Multiple Baselines case. The
            ' rewrite is stored in the global ptemplatename, not a local, so callers see the
            ' shortened key afterwards.
            If InStr(ptemplatename, "multiplebase") > 0 Then ptemplatename = "multiplebaselines"

            ' Each case writes the minor label first and then its major category. A key that
            ' matches no case leaves both boxes holding whatever text they already had. That can
            ' be the "Custom" pair set just above, or the text left from an earlier call. The
            ' read-back below then uses that existing major text.
            Select Case ptemplatename
                ' The keys from here through "codedsymbolswithslips" all file under the "Coded
                ' Summary" category. Only the minor label differs between them.
                Case "dynamicrollup"
                    FormWizardChartTypes.CBMinorType.Text = "Dynamic Rollup"
                    FormWizardChartTypes.CBMajorType.Text = "Coded Summary"
                Case "codedfinishdates"
                    FormWizardChartTypes.CBMinorType.Text = "Coded Finish Dates"
                    FormWizardChartTypes.CBMajorType.Text = "Coded Summary"

                Case "codedganttchart"
                    FormWizardChartTypes.CBMinorType.Text = "Coded Gantt Chart"
                    FormWizardChartTypes.CBMajorType.Text = "Coded Summary"

                Case "codedganttbars"
                    FormWizardChartTypes.CBMinorType.Text = "Coded Gantt Bars"
                    FormWizardChartTypes.CBMajorType.Text = "Coded Summary"
                Case "codedsymbolsandbars2"
                    FormWizardChartTypes.CBMinorType.Text = "Coded Symbols and Bars 2"
                    FormWizardChartTypes.CBMajorType.Text = "Coded Summary"

                Case "codedpresentationtimeline"
                    FormWizardChartTypes.CBMinorType.Text = "Coded Presentation Timeline"
                    FormWizardChartTypes.CBMajorType.Text = "Coded Summary"

                Case "birdsonthewire"
                    FormWizardChartTypes.CBMinorType.Text = "Birds on the Wire"
                    FormWizardChartTypes.CBMajorType.Text = "Coded Summary"

                Case "codedsymbols"
                    FormWizardChartTypes.CBMinorType.Text = "Coded Symbols"
                    FormWizardChartTypes.CBMajorType.Text = "Coded Summary"
                Case "codedsymbolswithslips"
                    FormWizardChartTypes.CBMinorType.Text = "Coded Symbols With Slips"
                    FormWizardChartTypes.CBMajorType.Text = "Coded Summary"
                ' Dashboard templates, including the numbered "dashboardchart4" through
                ' "dashboardchart9". Each numbered key gets a minor label carrying the same
                ' number.
                Case "projectdashboard"
                    FormWizardChartTypes.CBMinorType.Text = "Project Dashboard"
                    FormWizardChartTypes.CBMajorType.Text = "Dashboard"
                Case "earnedvaluedashboard"
                    FormWizardChartTypes.CBMinorType.Text = "Earned Value Dashboard"
                    FormWizardChartTypes.CBMajorType.Text = "Dashboard"
                Case "projectfundingdashboard"
                    FormWizardChartTypes.CBMinorType.Text = "Project Funding Dashboard"
                    FormWizardChartTypes.CBMajorType.Text = "Dashboard"

                Case "dashboardsummarychart"
                    FormWizardChartTypes.CBMinorType.Text = "Dashboard Summary Chart"
                    FormWizardChartTypes.CBMajorType.Text = "Dashboard"
                Case "dashboardchart4"
                    FormWizardChartTypes.CBMinorType.Text = "Dashboard Chart 4"
                    FormWizardChartTypes.CBMajorType.Text = "Dashboard"
                Case "dashboardchart5"
                    FormWizardChartTypes.CBMinorType.Text = "Dashboard Chart 5"
                    FormWizardChartTypes.CBMajorType.Text = "Dashboard"
                Case "dashboardchart6"
                    FormWizardChartTypes.CBMinorType.Text = "Dashboard Chart 6"
                    FormWizardChartTypes.CBMajorType.Text = "Dashboard"
                Case "dashboardchart7"
                    FormWizardChartTypes.CBMinorType.Text = "Dashboard Chart 7"
                    FormWizardChartTypes.CBMajorType.Text = "Dashboard"
                Case "dashboardchart8"
                    FormWizardChartTypes.CBMinorType.Text = "Dashboard Chart 8"
                    FormWizardChartTypes.CBMajorType.Text = "Dashboard"
                Case "dashboardchart9"
                    FormWizardChartTypes.CBMinorType.Text = "Dashboard Chart 9"
                    FormWizardChartTypes.CBMajorType.Text = "Dashboard"

                ' Earned Value templates start here. The two timephased labels are written with
                ' two spaces before "(timephased)". That text goes into the minor box exactly as
                ' written.
                Case "graphonschedule"
                    FormWizardChartTypes.CBMinorType.Text = "Graph On Schedule  (timephased)"
                    FormWizardChartTypes.CBMajorType.Text = "Earned Value"
                Case "graphbelowschedule"
                    FormWizardChartTypes.CBMinorType.Text = "Graph Below Schedule  (timephased)"
                    FormWizardChartTypes.CBMajorType.Text = "Earned Value"

                Case "performanceindicators"
                    FormWizardChartTypes.CBMinorType.Text = "Performance Indicators"
                    FormWizardChartTypes.CBMajorType.Text = "Earned Value"
                Case "currentvsexpectedcosts"
                    FormWizardChartTypes.CBMinorType.Text = "Current Vs Expected Costs"
                    FormWizardChartTypes.CBMajorType.Text = "Earned Value"
                Case "evplusremainingfunds"
                    FormWizardChartTypes.CBMinorType.Text = "EV Plus Remaining Funds"
                    FormWizardChartTypes.CBMajorType.Text = "Earned Value"
                Case "cpispievfields"
                    FormWizardChartTypes.CBMinorType.Text = "CPI SPI EV Fields"
                    FormWizardChartTypes.CBMajorType.Text = "Earned Value"
                Case "performancereview2"
                    FormWizardChartTypes.CBMinorType.Text = "Performance Review 2"
                    FormWizardChartTypes.CBMajorType.Text = "Earned Value"
                Case "condensedearnedvalue"
                    FormWizardChartTypes.CBMinorType.Text = "Condensed Earned Value"
                    FormWizardChartTypes.CBMajorType.Text = "Earned Value"
                Case "evspipercentagebar"
                    FormWizardChartTypes.CBMinorType.Text = "EV SPI Percentage Bar"
                    FormWizardChartTypes.CBMajorType.Text = "Earned Value"
                Case "performancereview"
                    FormWizardChartTypes.CBMinorType.Text = "Performance Review"
                    FormWizardChartTypes.CBMajorType.Text = "Earned Value"

                ' Gantt templates. The "basicgantt" family runs unnumbered and then 2 through 7.
                ' The minor labels for those numbered keys join the number directly to "Gantt"
                ' with no space, e.g. "Basic Gantt3".
                Case "basicgantt"
                    FormWizardChartTypes.CBMinorType.Text = "Basic Gantt"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"
                Case "basicgantt2"
                    FormWizardChartTypes.CBMinorType.Text = "Basic Gantt2"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"
                Case "basicgantt3"
                    FormWizardChartTypes.CBMinorType.Text = "Basic Gantt3"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"
                Case "basicgantt4"
                    FormWizardChartTypes.CBMinorType.Text = "Basic Gantt4"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"
                Case "basicgantt5"
                    FormWizardChartTypes.CBMinorType.Text = "Basic Gantt5"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"
                Case "basicgantt6"
                    FormWizardChartTypes.CBMinorType.Text = "Basic Gantt6"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"
                Case "basicgantt7"
                    FormWizardChartTypes.CBMinorType.Text = "Basic Gantt7"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"

                Case "nocolumns"
                    FormWizardChartTypes.CBMinorType.Text = "No Columns"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"
                Case "roadmap"
                    FormWizardChartTypes.CBMinorType.Text = "Roadmap"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"
                Case "wallsizedgantt"
                    FormWizardChartTypes.CBMinorType.Text = "Wall Sized Gantt"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"
                Case "colorcodedrollup1"
                    FormWizardChartTypes.CBMinorType.Text = "Color Coded Rollup 1"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"
                Case "colorcodedrollup2"
                    FormWizardChartTypes.CBMinorType.Text = "Color Coded Rollup 2"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"
                Case "colorcodedrollup3"
                    FormWizardChartTypes.CBMinorType.Text = "Color Coded Rollup 3"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"
                Case "detailedgantt"
                    FormWizardChartTypes.CBMinorType.Text = "Detailed Gantt"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"
                Case "criticaltasks"
                    FormWizardChartTypes.CBMinorType.Text = "Critical Tasks"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"
                ' Also reached by every key that the InStr check above collapsed, so all
                ' "multiplebase" variants display as "Multiple Baselines" under "Gantt".
                Case "multiplebaselines"
                    FormWizardChartTypes.CBMinorType.Text = "Multiple Baselines"
                    FormWizardChartTypes.CBMajorType.Text = "Gantt"

                ' Milestone templates. The key "finishdates+cost" contains a literal plus sign,
                ' while its minor label spells out "Plus". The key must match the stored template
                ' name character for character.
                Case "finishdates"
                    FormWizardChartTypes.CBMinorType.Text = "Finish Dates"
                    FormWizardChartTypes.CBMajorType.Text = "Milestone"
                Case "datecomparison"
                    FormWizardChartTypes.CBMinorType.Text = "Date Comparison"
                    FormWizardChartTypes.CBMajorType.Text = "Milestone"
                Case "zerodurationtasks"
                    FormWizardChartTypes.CBMinorType.Text = "Zero Duration Tasks"
                    FormWizardChartTypes.CBMajorType.Text = "Milestone"
                Case "finishdatesplusstatus"
                    FormWizardChartTypes.CBMinorType.Text = "Finish Dates Plus Status"
                    FormWizardChartTypes.CBMajorType.Text = "Milestone"
                Case "finishdates+cost"
                    FormWizardChartTypes.CBMinorType.Text = "Finish Dates Plus Cost"
                    FormWizardChartTypes.CBMajorType.Text = "Milestone"
                Case "projectreport"
                    FormWizardChartTypes.CBMinorType.Text = "Project Report"
                    FormWizardChartTypes.CBMajorType.Text = "Milestone"
                Case "finishdatesrolledup"
                    FormWizardChartTypes.CBMinorType.Text = "Finish Dates Rolled Up"
                    FormWizardChartTypes.CBMajorType.Text = "Milestone"

                ' Resource templates. The "Overallocated" key is written with a capital letter,
                ' unlike the other keys, and is matched as written.
                Case "resourcesummary"
                    FormWizardChartTypes.CBMinorType.Text = "Resource Summary"
                    FormWizardChartTypes.CBMajorType.Text = "Resource"
                Case "multipleprojectstodolist"
                    FormWizardChartTypes.CBMinorType.Text = "Multiple Projects To Do List"
                    FormWizardChartTypes.CBMajorType.Text = "Resource"
                Case "tasksbyresource"
                    FormWizardChartTypes.CBMinorType.Text = "Tasks By Resource"
                    FormWizardChartTypes.CBMajorType.Text = "Resource"
                Case "tasksbyresource2"
                    FormWizardChartTypes.CBMinorType.Text = "Tasks By Resource 2"
                    FormWizardChartTypes.CBMajorType.Text = "Resource"
                Case "unstartedtasksbyresource"
                    FormWizardChartTypes.CBMinorType.Text = "Unstarted Tasks By Resource"
                    FormWizardChartTypes.CBMajorType.Text = "Resource"
                Case "singleresource"
                    FormWizardChartTypes.CBMinorType.Text = "Single Resource"
                    FormWizardChartTypes.CBMajorType.Text = "Resource"
                Case "workvariance"
                    FormWizardChartTypes.CBMinorType.Text = "Work Variance"
                    FormWizardChartTypes.CBMajorType.Text = "Resource"
                Case "tasksbyresourcedetailed"
                    FormWizardChartTypes.CBMinorType.Text = "Tasks By Resource Detailed"
                    FormWizardChartTypes.CBMajorType.Text = "Resource"
                Case "Overallocated"
                    FormWizardChartTypes.CBMinorType.Text = "Overallocated"
                    FormWizardChartTypes.CBMajorType.Text = "Resource"

                ' Only two keys map to the "Special" category.
                Case "workremainingvsmoneyremaining"
                    FormWizardChartTypes.CBMinorType.Text = "Work Remaining Vs Money Remaining"
                    FormWizardChartTypes.CBMajorType.Text = "Special"
                Case "percentcompletebargraph"
                    FormWizardChartTypes.CBMinorType.Text = "Percent Complete Bar Graph"
                    FormWizardChartTypes.CBMajorType.Text = "Special"

                ' Status templates, ending with "costaccountplan". The Stoplight category begins
                ' immediately after it at "costandschedulestoplight", with no blank line
                ' separating the two groups.
                Case "statusstoplight"
                    FormWizardChartTypes.CBMinorType.Text = "Status Stoplight"
                    FormWizardChartTypes.CBMajorType.Text = "Status"
                Case "statusline"
                    FormWizardChartTypes.CBMinorType.Text = "Status Line"
                    FormWizardChartTypes.CBMajorType.Text = "Status"
                Case "slippingtasks"
                    FormWizardChartTypes.CBMinorType.Text = "Slipping Tasks"
                    FormWizardChartTypes.CBMajorType.Text = "Status"
                Case "topleveltasks"
                    FormWizardChartTypes.CBMinorType.Text = "Top Level Tasks"
                    FormWizardChartTypes.CBMajorType.Text = "Status"
                Case "unstartedtasks"
                    FormWizardChartTypes.CBMinorType.Text = "Unstarted Tasks"
                    FormWizardChartTypes.CBMajorType.Text = "Status"
                Case "weeklystatusreport"
                    FormWizardChartTypes.CBMinorType.Text = "Weekly Status Report"
                    FormWizardChartTypes.CBMajorType.Text = "Status"
                Case "costaccountplan"
                    FormWizardChartTypes.CBMinorType.Text = "Cost Account Plan"
                    FormWizardChartTypes.CBMajorType.Text = "Status"
                ' Stoplight templates. Whatever casing of the category name a case writes here is
                ' what FixedUpText receives below, because majortypestring is rebuilt from the box
                ' text, not from a constant.
                Case "costandschedulestoplight"
                    FormWizardChartTypes.CBMinorType.Text = "Cost and Schedule Stoplight"
                    FormWizardChartTypes.CBMajorType.Text = "Stoplight"
                Case "costvariance1"
                    FormWizardChartTypes.CBMinorType.Text = "Cost Variance 1"
                    FormWizardChartTypes.CBMajorType.Text = "Stoplight"
                Case "costvariance2"
                    FormWizardChartTypes.CBMinorType.Text = "Cost Variance 2"
                    FormWizardChartTypes.CBMajorType.Text = "Stoplight"
                Case "finishvariance"
                    FormWizardChartTypes.CBMinorType.Text = "Finish Variance"
                    FormWizardChartTypes.CBMajorType.Text = "stoplight"
                Case "finishvariance2"
                    FormWizardChartTypes.CBMinorType.Text = "Finish Variance 2"
                    FormWizardChartTypes.CBMajorType.Text = "Stoplight"
                Case "remainingduration"
                    FormWizardChartTypes.CBMinorType.Text = "Remaining Duration"
                    FormWizardChartTypes.CBMajorType.Text = "Stoplight"
                Case "roadmapwithindicators"
                    FormWizardChartTypes.CBMinorType.Text = "Roadmap With Indicators"
                    FormWizardChartTypes.CBMajorType.Text = "Stoplight"
                Case "stoplightindicators"
                    FormWizardChartTypes.CBMinorType.Text = "Stoplight Indicators"
                    FormWizardChartTypes.CBMajorType.Text = "Stoplight"
                Case "stoplightvariety"
                    FormWizardChartTypes.CBMinorType.Text = "Stoplight Variety"
                    FormWizardChartTypes.CBMajorType.Text = "Stoplight"
                Case "stoplightusinganumberfield"
                    FormWizardChartTypes.CBMinorType.Text = "Stoplight Using a Number Field"
                    FormWizardChartTypes.CBMajorType.Text = "Stoplight"
                Case "variancestoplights"
                    FormWizardChartTypes.CBMinorType.Text = "Variance Stoplights"
                    FormWizardChartTypes.CBMajorType.Text = "Stoplight"
                Case "variancestoplights2"
                    FormWizardChartTypes.CBMinorType.Text = "Variance Stoplights 2"
                    FormWizardChartTypes.CBMajorType.Text = "Stoplight"

                ' Summary templates, the last group. Hyphenated keys such as
                ' "presentationtimeline-angledtext" keep the hyphen in both the key and the minor
                ' label.
                Case "presentationtimeline"
                    FormWizardChartTypes.CBMinorType.Text = "Presentation Timeline"
                    FormWizardChartTypes.CBMajorType.Text = "Summary"
                Case "presentationtimeline-angledtext"
                    FormWizardChartTypes.CBMinorType.Text = "Presentation Timeline-Angled Text"
                    FormWizardChartTypes.CBMajorType.Text = "Summary"
                Case "scatterchart"
                    FormWizardChartTypes.CBMinorType.Text = "Scatter Chart"
                    FormWizardChartTypes.CBMajorType.Text = "Summary"
                Case "compactsequentialtasks"
                    FormWizardChartTypes.CBMinorType.Text = "Compact Sequential Tasks"
                    FormWizardChartTypes.CBMajorType.Text = "Summary"
                Case "spacesaver"
                    FormWizardChartTypes.CBMinorType.Text = "Space Saver"
                    FormWizardChartTypes.CBMajorType.Text = "Summary"
                Case "compactgantt"
                    FormWizardChartTypes.CBMinorType.Text = "Compact Gantt"
                    FormWizardChartTypes.CBMajorType.Text = "Summary"
                Case "toplevelwithcostpluswork"
                    FormWizardChartTypes.CBMinorType.Text = "Top Level With Cost Plus Work"
                    FormWizardChartTypes.CBMajorType.Text = "Summary"
                Case "costsummarywithgraph"
                    FormWizardChartTypes.CBMinorType.Text = "Cost Summary With Graph"
                    FormWizardChartTypes.CBMajorType.Text = "Summary"
                Case "condensedfinishdates"
                    FormWizardChartTypes.CBMinorType.Text = "Condensed Finish Dates"
                    FormWizardChartTypes.CBMajorType.Text = "Summary"
                Case "combination"
                    FormWizardChartTypes.CBMinorType.Text = "Combination"
                    FormWizardChartTypes.CBMajorType.Text = "Summary"
            End Select
            ' The category is read back from the form, not carried in a variable from the Select.
            ' So it reflects the matched case, the "Custom" text from the custom branch, or
            ' leftover text when nothing matched. For example, ptemplatename "criticaltasks" puts
            ' "Gantt" in the box, and sWork becomes FixedUpText("Gantt").
            sWork = FixedUpText(FormWizardChartTypes.CBMajorType.Text)
            ' Overwrites the caller's majortypestring. The "custom" test at the top of the next
            ' call compares against this derived value, not against the value originally set by
            ' the caller.
            majortypestring = sWork

            ' Called last so that it runs only after both combo boxes and majortypestring hold
            ' their final values for this template. If it throws, the exception is caught and
            ' logged by the handler below.
            Setsubcolumnsettings()

        Catch ex As Exception
            ' Any exception from the form updates, FixedUpText or Setsubcolumnsettings lands here.
            ' The boxes may then be partly updated; for example, the minor box may be set while
            ' the major box is not. majortypestring keeps whatever value it had when the exception
            ' occurred.
            sWork = "E1"
            ' Logs under the fixed code "E1" and the literal routine name, not FNname. The sub
            ' then returns normally, so callers get no signal that an error occurred.
            Logerrormessage(sWork, "setcomboboxes")
        End Try
    End Sub


End Module
