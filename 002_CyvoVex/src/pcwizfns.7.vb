' Restores the two chart-type combo boxes on frmcharttypesxml from settings already loaded into
' module-level variables, then refreshes the dependent sub-column settings. Callers must set
' ptemplatename, and majortypestring and customptemplatename if needed, before calling. The
' routine turns the stored template key into display text for the minor type and the major
' category that owns it. It then rebuilds majortypestring from the category shown in the major
' combo box and calls setsubcolumnsettings, so that call always sees the combo boxes already
' updated. Any exception is logged and swallowed, and the caller carries on.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO

Partial Module pcwizfns
    '--------------------------------      XML        --------------------------------
    Public Sub setcomboboxesxml()
        'used when reading settings from file
        Try
            ' fnname is shared module state that the logging call reads. It is set to the same
            ' string the error handler reports, so trace and error entries name this routine
            ' alike.
            fnname = "setcomboboxes"
            logthis("1", fnname)
            ' A custom chart keeps its own template name in customptemplatename, so the minor box
            ' shows that name under a "Custom" category. The Select below still runs on
            ' ptemplatename. If that key also matches a case, the custom text is overwritten. If
            ' it matches none, the custom text stays and majortypestring ends up as
            ' FixedUpText("Custom").
            If majortypestring = "custom" Then
                frmcharttypesxml.cbMajorType.Text = "Custom"
                frmcharttypesxml.cbMinorType.Text = customptemplatename
            End If
            ' InStr returns a 1-based position, or 0 when the text is absent. Any key containing
            ' "multiplebase" anywhere, such as "multiplebaselines2", becomes "multiplebaselines"
            ' and lands in the Gantt case further down. The shared variable itself is rewritten,
            ' so the shortened key remains after this routine returns.
            If InStr(ptemplatename, "multiplebase") > 0 Then ptemplatename = "multiplebaselines"

            ' Each case matches the stored key exactly as written, including punctuation such as
            ' "+" and "-". The Select has no Case Else, so an unknown key leaves both combo boxes
            ' as they were before, or as the custom branch left them. The major category comes
            ' from the case that matches, not from wording in the key. For example,
            ' "statusstoplight" is filed under Status, "compactgantt" under Summary, and
            ' "condensedfinishdates" under Summary.
            Select Case ptemplatename

                ' The key "codedsymbolswithslips" is the only entry in the Coded Summary category.
                Case "codedsymbolswithslips"
                    frmcharttypesxml.cbMinorType.Text = "Coded Symbols With Slips"
                    frmcharttypesxml.cbMajorType.Text = "Coded Summary"
                ' These ten keys, from projectdashboard through dashboardchart9, all set the major
                ' category to "Dashboard". They differ only in the minor text.
                Case "projectdashboard"
                    frmcharttypesxml.cbMinorType.Text = "Project Dashboard"
                    frmcharttypesxml.cbMajorType.Text = "Dashboard"
                Case "earnedvaluedashboard"
                    frmcharttypesxml.cbMinorType.Text = "Earned Value Dashboard"
                    frmcharttypesxml.cbMajorType.Text = "Dashboard"
                Case "projectfundingdashboard"
                    frmcharttypesxml.cbMinorType.Text = "Project Funding Dashboard"
                    frmcharttypesxml.cbMajorType.Text = "Dashboard"
                Case "dashboardsummarychart"
                    frmcharttypesxml.cbMinorType.Text = "Dashboard Summary Chart"
                    frmcharttypesxml.cbMajorType.Text = "Dashboard"
                ' The numbered dashboard charts run from 4 to 9. The number in each key is copied
                ' straight into its display text, so "dashboardchart7" shows "Dashboard Chart 7".
                Case "dashboardchart4"
                    frmcharttypesxml.cbMinorType.Text = "Dashboard Chart 4"
                    frmcharttypesxml.cbMajorType.Text = "Dashboard"
                Case "dashboardchart5"
                    frmcharttypesxml.cbMinorType.Text = "Dashboard Chart 5"
                    frmcharttypesxml.cbMajorType.Text = "Dashboard"
                Case "dashboardchart6"
                    frmcharttypesxml.cbMinorType.Text = "Dashboard Chart 6"
                    frmcharttypesxml.cbMajorType.Text = "Dashboard"
                Case "dashboardchart7"
                    frmcharttypesxml.cbMinorType.Text = "Dashboard Chart 7"
                    frmcharttypesxml.cbMajorType.Text = "Dashboard"
                Case "dashboardchart8"
                    frmcharttypesxml.cbMinorType.Text = "Dashboard Chart 8"
                    frmcharttypesxml.cbMajorType.Text = "Dashboard"
                Case "dashboardchart9"
                    frmcharttypesxml.cbMinorType.Text = "Dashboard Chart 9"
                    frmcharttypesxml.cbMajorType.Text = "Dashboard"

                ' The earned value group begins here. The two timephased graph entries carry two
                ' spaces before "(timephased)" in their display text. The text must match the
                ' combo box wording exactly wherever it is compared.
                Case "graphonschedule"
                    frmcharttypesxml.cbMinorType.Text = "Graph On Schedule  (timephased)"
                    frmcharttypesxml.cbMajorType.Text = "Earned Value"
                Case "graphbelowschedule"
                    frmcharttypesxml.cbMinorType.Text = "Graph Below Schedule  (timephased)"
                    frmcharttypesxml.cbMajorType.Text = "Earned Value"
                Case "performanceindicators"
                    frmcharttypesxml.cbMinorType.Text = "Performance Indicators"
                    frmcharttypesxml.cbMajorType.Text = "Earned Value"
                Case "currentvsexpectedcosts"
                    frmcharttypesxml.cbMinorType.Text = "Current Vs Expected Costs"
                    frmcharttypesxml.cbMajorType.Text = "Earned Value"
                Case "evplusremainingfunds"
                    frmcharttypesxml.cbMinorType.Text = "EV Plus Remaining Funds"
                    frmcharttypesxml.cbMajorType.Text = "Earned Value"

                ' The key "cpispievfields" and the other entries through performancereview share
                ' the "Earned Value" category with the graphs above.
                Case "cpispievfields"
                    frmcharttypesxml.cbMinorType.Text = "CPI SPI EV Fields"
                    frmcharttypesxml.cbMajorType.Text = "Earned Value"

                Case "performancereview2"
                    frmcharttypesxml.cbMinorType.Text = "Performance Review 2"
                    frmcharttypesxml.cbMajorType.Text = "Earned Value"

                Case "condensedearnedvalue"
                    frmcharttypesxml.cbMinorType.Text = "Condensed Earned Value"
                    frmcharttypesxml.cbMajorType.Text = "Earned Value"
                Case "evspipercentagebar"
                    frmcharttypesxml.cbMinorType.Text = "EV SPI Percentage Bar"
                    frmcharttypesxml.cbMajorType.Text = "Earned Value"
                Case "performancereview"
                    frmcharttypesxml.cbMinorType.Text = "Performance Review"
                    frmcharttypesxml.cbMajorType.Text = "Earned Value"

                ' The Gantt group includes "roadmap", but "roadmapwithindicators" is filed under
                ' Stoplight further down. Keys that look alike can still land in different
                ' categories.
                Case "basicgantt"
                    frmcharttypesxml.cbMinorType.Text = "Basic Gantt"
                    frmcharttypesxml.cbMajorType.Text = "Gantt"

                Case "basicgantt2"
                    frmcharttypesxml.cbMinorType.Text = "Basic Gantt2"
                    frmcharttypesxml.cbMajorType.Text = "Gantt"
                Case "nocolumns"
                    frmcharttypesxml.cbMinorType.Text = "No Columns"
                    frmcharttypesxml.cbMajorType.Text = "Gantt"
                Case "roadmap"
                    frmcharttypesxml.cbMinorType.Text = "Roadmap"
                    frmcharttypesxml.cbMajorType.Text = "Gantt"
                Case "wallsizedgantt"
                    frmcharttypesxml.cbMinorType.Text = "Wall Sized Gantt"
                    frmcharttypesxml.cbMajorType.Text = "Gantt"
                Case "colorcodedrollup1"
                    frmcharttypesxml.cbMinorType.Text = "Color Coded Rollup 1"
                    frmcharttypesxml.cbMajorType.Text = "Gantt"
                Case "colorcodedrollup2"
                    frmcharttypesxml.cbMinorType.Text = "Color Coded Rollup 2"
                    frmcharttypesxml.cbMajorType.Text = "Gantt"
                Case "colorcodedrollup3"
                    frmcharttypesxml.cbMinorType.Text = "Color Coded Rollup 3"
                    frmcharttypesxml.cbMajorType.Text = "Gantt"
                Case "detailedgantt"
                    frmcharttypesxml.cbMinorType.Text = "Detailed Gantt"
                    frmcharttypesxml.cbMajorType.Text = "Gantt"
                Case "criticaltasks"
                    frmcharttypesxml.cbMinorType.Text = "Critical Tasks"
                    frmcharttypesxml.cbMajorType.Text = "Gantt"
                ' The multiplebase normalisation near the top of the routine is the only way
                ' suffixed baseline keys reach this case.
                Case "multiplebaselines"
                    frmcharttypesxml.cbMinorType.Text = "Multiple Baselines" 'multiplebaselines
                    frmcharttypesxml.cbMajorType.Text = "Gantt"

                ' The Milestone group starts here. Keys are matched exactly, so "finishdates",
                ' "finishdatesplusstatus", "finishdates+cost" and "finishdatesrolledup" are four
                ' separate entries even though they share a prefix.
                Case "finishdates" 'milestone report 8 or finishdates
                    frmcharttypesxml.cbMinorType.Text = "Finish Dates"
                    frmcharttypesxml.cbMajorType.Text = "Milestone"
                Case "datecomparison"
                    frmcharttypesxml.cbMinorType.Text = "Date Comparison" 'datecomparison
                    frmcharttypesxml.cbMajorType.Text = "Milestone"
                Case "zerodurationtasks"
                    frmcharttypesxml.cbMinorType.Text = "Zero Duration Tasks"
                    frmcharttypesxml.cbMajorType.Text = "Milestone"
                Case "finishdatesplusstatus" 'milestone report 7
                    frmcharttypesxml.cbMinorType.Text = "Finish Dates Plus Status" 'milestone report 7
                    frmcharttypesxml.cbMajorType.Text = "Milestone"
                ' The stored key uses "+", but the display text spells it "Plus". A saved setting
                ' must contain the "+" form to reach this case.
                Case "finishdates+cost"  'milestone report 6
                    frmcharttypesxml.cbMinorType.Text = "Finish Dates Plus Cost"  'milestone report 6
                    frmcharttypesxml.cbMajorType.Text = "Milestone"
                Case "projectreport"
                    frmcharttypesxml.cbMinorType.Text = "Project Report"
                    frmcharttypesxml.cbMajorType.Text = "Milestone"

                Case "finishdatesrolledup"
                    frmcharttypesxml.cbMinorType.Text = "Finish Dates Rolled Up"
                    frmcharttypesxml.cbMajorType.Text = "Milestone"
                ' The Resource group begins here. "Overallocated" is the one key here written with
                ' a leading capital, so it is matched in that spelling, unlike the all-lowercase
                ' keys around it.
                Case "resourcesummary"
                    frmcharttypesxml.cbMinorType.Text = "Resource Summary"
                    frmcharttypesxml.cbMajorType.Text = "Resource"
                Case "multipleprojectstodolist"
                    frmcharttypesxml.cbMinorType.Text = "Multiple Projects To Do List"
                    frmcharttypesxml.cbMajorType.Text = "Resource"
                Case "tasksbyresource"
                    frmcharttypesxml.cbMinorType.Text = "Tasks By Resource"
                    frmcharttypesxml.cbMajorType.Text = "Resource"
                Case "tasksbyresource2"
                    frmcharttypesxml.cbMinorType.Text = "Tasks By Resource 2"
                    frmcharttypesxml.cbMajorType.Text = "Resource"
                Case "unstartedtasksbyresource"
                    frmcharttypesxml.cbMinorType.Text = "Unstarted Tasks By Resource"
                    frmcharttypesxml.cbMajorType.Text = "Resource"
                Case "singleresource"
                    frmcharttypesxml.cbMinorType.Text = "Single Resource"
                    frmcharttypesxml.cbMajorType.Text = "Resource"
                Case "workvariance"
                    frmcharttypesxml.cbMinorType.Text = "Work Variance"
                    frmcharttypesxml.cbMajorType.Text = "Resource"
                Case "tasksbyresourcedetailed"
                    frmcharttypesxml.cbMinorType.Text = "Tasks By Resource Detailed"
                    frmcharttypesxml.cbMajorType.Text = "Resource"
                Case "Overallocated"
                    frmcharttypesxml.cbMinorType.Text = "Overallocated"
                    frmcharttypesxml.cbMajorType.Text = "Resource"
                ' The Special category holds only these two entries: work remaining against money
                ' remaining, and the percent complete bar graph.
                Case "workremainingvsmoneyremaining"
                    frmcharttypesxml.cbMinorType.Text = "Work Remaining Vs Money Remaining"
                    frmcharttypesxml.cbMajorType.Text = "Special"
                Case "percentcompletebargraph"
                    frmcharttypesxml.cbMinorType.Text = "Percent Complete Bar Graph"
                    frmcharttypesxml.cbMajorType.Text = "Special"
                ' The Status group runs from the stoplight status entry through the cost account
                ' plan.
                Case "statusstoplight"
                    frmcharttypesxml.cbMinorType.Text = "Status Stoplight"
                    frmcharttypesxml.cbMajorType.Text = "Status"
                Case "statusline"
                    frmcharttypesxml.cbMinorType.Text = "Status Line"
                    frmcharttypesxml.cbMajorType.Text = "Status"
                Case "slippingtasks"
                    frmcharttypesxml.cbMinorType.Text = "Slipping Tasks"
                    frmcharttypesxml.cbMajorType.Text = "Status"
                Case "topleveltasks"
                    frmcharttypesxml.cbMinorType.Text = "Top Level Tasks"
                    frmcharttypesxml.cbMajorType.Text = "Status"
                Case "unstartedtasks"
                    frmcharttypesxml.cbMinorType.Text = "Unstarted Tasks"
                    frmcharttypesxml.cbMajorType.Text = "Status"
                Case "weeklystatusreport"
                    frmcharttypesxml.cbMinorType.Text = "Weekly Status Report"
                    frmcharttypesxml.cbMajorType.Text = "Status"
                Case "costaccountplan"
                    frmcharttypesxml.cbMinorType.Text = "Cost Account Plan"
                    frmcharttypesxml.cbMajorType.Text = "Status"
                ' The Stoplight group begins here. The finishvariance entry below writes its
                ' category in lower case while its neighbours are capitalised. The final
                ' majortypestring is taken through FixedUpText, and that spelling difference is
                ' passed into it unchanged.
                Case "costandschedulestoplight"
                    frmcharttypesxml.cbMinorType.Text = "Cost and Schedule Stoplight"
                    frmcharttypesxml.cbMajorType.Text = "Stoplight"
                Case "costvariance1"
                    frmcharttypesxml.cbMinorType.Text = "Cost Variance 1"
                    frmcharttypesxml.cbMajorType.Text = "Stoplight"
                Case "costvariance2"
                    frmcharttypesxml.cbMinorType.Text = "Cost Variance 2"
                    frmcharttypesxml.cbMajorType.Text = "Stoplight"
                Case "finishvariance"
                    frmcharttypesxml.cbMinorType.Text = "Finish Variance"
                    frmcharttypesxml.cbMajorType.Text = "stoplight"
                Case "finishvariance2"
                    frmcharttypesxml.cbMinorType.Text = "Finish Variance 2"
                    frmcharttypesxml.cbMajorType.Text = "Stoplight"
                Case "remainingduration"
                    frmcharttypesxml.cbMinorType.Text = "Remaining Duration"
                    frmcharttypesxml.cbMajorType.Text = "Stoplight"
                Case "roadmapwithindicators"
                    frmcharttypesxml.cbMinorType.Text = "Roadmap With Indicators"
                    frmcharttypesxml.cbMajorType.Text = "Stoplight"
                Case "stoplightindicators"
                    frmcharttypesxml.cbMinorType.Text = "Stoplight Indicators"
                    frmcharttypesxml.cbMajorType.Text = "Stoplight"
                Case "stoplightvariety"
                    frmcharttypesxml.cbMinorType.Text = "Stoplight Variety"
                    frmcharttypesxml.cbMajorType.Text = "Stoplight"
                Case "stoplightusinganumberfield"
                    frmcharttypesxml.cbMinorType.Text = "Stoplight Using a Number Field"
                    frmcharttypesxml.cbMajorType.Text = "Stoplight"
                Case "variancestoplights"
                    frmcharttypesxml.cbMinorType.Text = "Variance Stoplights"
                    frmcharttypesxml.cbMajorType.Text = "Stoplight"
                Case "variancestoplights2"
                    frmcharttypesxml.cbMinorType.Text = "Variance Stoplights 2"
                    frmcharttypesxml.cbMajorType.Text = "Stoplight"
                ' The Summary group covers presentation timelines, compact and space-saving
                ' layouts, cost summaries and the combination chart. The hyphenated key
                ' "presentationtimeline-angledtext" must be stored with its hyphen to match.
                Case "presentationtimeline"
                    frmcharttypesxml.cbMinorType.Text = "Presentation Timeline"
                    frmcharttypesxml.cbMajorType.Text = "Summary"
                Case "presentationtimeline-angledtext"
                    frmcharttypesxml.cbMinorType.Text = "Presentation Timeline-Angled Text" 'presentationtimelinewithangledtext
                    frmcharttypesxml.cbMajorType.Text = "Summary"
                Case "scatterchart"
                    frmcharttypesxml.cbMinorType.Text = "Scatter Chart"
                    frmcharttypesxml.cbMajorType.Text = "Summary"
                Case "compactsequentialtasks"
                    frmcharttypesxml.cbMinorType.Text = "Compact Sequential Tasks"
                    frmcharttypesxml.cbMajorType.Text = "Summary"
                Case "spacesaver"
                    frmcharttypesxml.cbMinorType.Text = "Space Saver"
                    frmcharttypesxml.cbMajorType.Text = "Summary"
                Case "compactgantt"
                    frmcharttypesxml.cbMinorType.Text = "Compact Gantt"
                    frmcharttypesxml.cbMajorType.Text = "Summary"
                Case "toplevelwithcostpluswork"
                    frmcharttypesxml.cbMinorType.Text = "Top Level With Cost Plus Work"
                    frmcharttypesxml.cbMajorType.Text = "Summary"
                Case "costsummarywithgraph"
                    frmcharttypesxml.cbMinorType.Text = "Cost Summary With Graph"
                    frmcharttypesxml.cbMajorType.Text = "Summary"
                Case "condensedfinishdates"
                    frmcharttypesxml.cbMinorType.Text = "Condensed Finish Dates"
                    frmcharttypesxml.cbMajorType.Text = "Summary"
                Case "combination"
                    frmcharttypesxml.cbMinorType.Text = "Combination"
                    frmcharttypesxml.cbMajorType.Text = "Summary"

            End Select
            ' majortypestring is rebuilt from the major combo box rather than kept from the saved
            ' settings. Whichever category the matching case chose, or "Custom", or the text left
            ' over when nothing matched, becomes the value later code sees. This step must follow
            ' the Select and come before setsubcolumnsettings, which runs only after both boxes
            ' and majortypestring are current.
            majortypestring = FixedUpText(frmcharttypesxml.cbMajorType.Text)
            setsubcolumnsettings()
        Catch ex As Exception
            ' An error here is recorded under code "E1" and then dropped. If a combo box
            ' assignment throws partway through, the boxes may be half set. In that case
            ' majortypestring is not refreshed and setsubcolumnsettings is skipped for this call.
            logerrormessage("E1", "setcomboboxes")
        End Try
    End Sub

    '------------------------------- xml -------------------------------
End Module
