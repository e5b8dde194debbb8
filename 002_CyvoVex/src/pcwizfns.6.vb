' Selects the chart-type entries on frmChartTypes from the template name held in the module. It
' turns the shared ptemplatename into a display name for the minor-type combo and a category for
' the major-type combo. Afterwards it rebuilds majortypestring from the major combo's text, then
' calls setsubcolumnsettings so the subcolumn combo follows the new category. It reads and writes
' module-wide state (fnname, majortypestring, ptemplatename, customptemplatename), so the values
' in place before the call decide the result. Any exception is logged and not passed on to the
' caller.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Module pcwizfns
    ''' <summary>
    ''' Takes no arguments and returns nothing; every input and output is shared module state or a
    ''' control on frmChartTypes. The method can rewrite ptemplatename itself, so callers that read
    ''' it afterwards see the normalized name, not the one they set. A name that matches no Case
    ''' leaves both combos as they were, apart from the custom branch below.
    ''' </summary>
    Public Sub setcomboboxes()

        'Selects the choices in the combo boxes in form 1 based on the template
        'name. Must invert SetPTemplates2.

        Try
            ' Stores the name of the running routine in the module-wide fnname field before any
            ' other step, so the shared field names this routine for the rest of the call.
            fnname = "setcomboboxes"

            ' Logs entry under tag "1" before any control is changed.
            logthis("1", "setcomboboxes")

            ' Handles custom templates first by showing "Custom" with the custom template's own
            ' name. The Select below still runs afterwards, so if ptemplatename also equals one of
            ' the known keys, those combo values replace the custom ones.
            If majortypestring = "custom" Then
                frmChartTypes.cbMajorType.Text = "Custom"
                frmChartTypes.cbMinorType.Text = customptemplatename
            End If

            ' InStr returns the 1-based position of the substring or 0, so any name containing
            ' "multiplebase" anywhere is folded into the one key the Select knows. For example,
            ' "multiplebaselines3" gives a position of 1, becomes "multiplebaselines", and shows
            ' as Multiple Baselines under Gantt. The new value stays in the shared variable after
            ' this routine returns.
            If InStr(ptemplatename, "multiplebase") > 0 Then
                ptemplatename = "multiplebaselines"
            End If

            ' Each Case is an exact match of the whole key against ptemplatename and sets two
            ' things: the minor combo's display text, then the major category. There is no Case
            ' Else, so an unlisted name changes neither combo. The display strings must be kept
            ' exactly as written, because, as noted above, this mapping has to stay the inverse of
            ' SetPTemplates2, and any rename has to be made in both places.
            Select Case ptemplatename
                ' Keys from here through "codedsymbolswithslips" all belong to the Coded Summary
                ' category.
                Case "dynamicrollup"
                    frmChartTypes.cbMinorType.Text = "Dynamic Rollup"
                    frmChartTypes.cbMajorType.Text = "Coded Summary"

                Case "codedfinishdates"
                    frmChartTypes.cbMinorType.Text = "Coded Finish Dates"
                    frmChartTypes.cbMajorType.Text = "Coded Summary"

                Case "codedganttchart"
                    frmChartTypes.cbMinorType.Text = "Coded Gantt Chart"
                    frmChartTypes.cbMajorType.Text = "Coded Summary"

                Case "codedganttbars"
                    frmChartTypes.cbMinorType.Text = "Coded Gantt Bars"
                    frmChartTypes.cbMajorType.Text = "Coded Summary"

                Case "codedsymbolsandbars2"
                    frmChartTypes.cbMinorType.Text = "Coded Symbols and Bars 2"
                    frmChartTypes.cbMajorType.Text = "Coded Summary"

                Case "codedpresentationtimeline"
                    frmChartTypes.cbMinorType.Text = "Coded Presentation Timeline"
                    frmChartTypes.cbMajorType.Text = "Coded Summary"

                ' Shares the Coded Summary category with the coded keys even though its key has no
                ' "coded" prefix.
                Case "birdsonthewire"
                    frmChartTypes.cbMinorType.Text = "Birds on the Wire"
                    frmChartTypes.cbMajorType.Text = "Coded Summary"

                Case "codedsymbols"
                    frmChartTypes.cbMinorType.Text = "Coded Symbols"
                    frmChartTypes.cbMajorType.Text = "Coded Summary"

                Case "codedsymbolswithslips"
                    frmChartTypes.cbMinorType.Text = "Coded Symbols With Slips"
                    frmChartTypes.cbMajorType.Text = "Coded Summary"

                ' Keys from here through "dashboardchart9" map to the Dashboard category; the
                ' numbered charts differ only by the digit carried into the display text.
                Case "projectdashboard"
                    frmChartTypes.cbMinorType.Text = "Project Dashboard"
                    frmChartTypes.cbMajorType.Text = "Dashboard"

                Case "earnedvaluedashboard"
                    frmChartTypes.cbMinorType.Text = "Earned Value Dashboard"
                    frmChartTypes.cbMajorType.Text = "Dashboard"

                Case "projectfundingdashboard"
                    frmChartTypes.cbMinorType.Text = "Project Funding Dashboard"
                    frmChartTypes.cbMajorType.Text = "Dashboard"

                Case "dashboardsummarychart"
                    frmChartTypes.cbMinorType.Text = "Dashboard Summary Chart"
                    frmChartTypes.cbMajorType.Text = "Dashboard"

                Case "dashboardchart4"
                    frmChartTypes.cbMinorType.Text = "Dashboard Chart 4"
                    frmChartTypes.cbMajorType.Text = "Dashboard"

                Case "dashboardchart5"
                    frmChartTypes.cbMinorType.Text = "Dashboard Chart 5"
                    frmChartTypes.cbMajorType.Text = "Dashboard"

                Case "dashboardchart6"
                    frmChartTypes.cbMinorType.Text = "Dashboard Chart 6"
                    frmChartTypes.cbMajorType.Text = "Dashboard"

                Case "dashboardchart7"
                    frmChartTypes.cbMinorType.Text = "Dashboard Chart 7"
                    frmChartTypes.cbMajorType.Text = "Dashboard"

                Case "dashboardchart8"
                    frmChartTypes.cbMinorType.Text = "Dashboard Chart 8"
                    frmChartTypes.cbMajorType.Text = "Dashboard"

                Case "dashboardchart9"
                    frmChartTypes.cbMinorType.Text = "Dashboard Chart 9"
                    frmChartTypes.cbMajorType.Text = "Dashboard"

                ' Keys from here through "performancereview" map to Earned Value. These two
                ' timephased display strings have two spaces before the parenthesis, and that
                ' spacing is part of the text the mapping has to reproduce.
                Case "graphonschedule"
                    frmChartTypes.cbMinorType.Text = "Graph On Schedule  (timephased)"
                    frmChartTypes.cbMajorType.Text = "Earned Value"

                Case "graphbelowschedule"
                    frmChartTypes.cbMinorType.Text = "Graph Below Schedule  (timephased)"
                    frmChartTypes.cbMajorType.Text = "Earned Value"

                Case "performanceindicators"
                    frmChartTypes.cbMinorType.Text = "Performance Indicators"
                    frmChartTypes.cbMajorType.Text = "Earned Value"

                Case "currentvsexpectedcosts"
                    frmChartTypes.cbMinorType.Text = "Current Vs Expected Costs"
                    frmChartTypes.cbMajorType.Text = "Earned Value"

                Case "evplusremainingfunds"
                    frmChartTypes.cbMinorType.Text = "EV Plus Remaining Funds"
                    frmChartTypes.cbMajorType.Text = "Earned Value"

                ' The display text uses upper-case acronyms, while the key is all lower case, so
                ' the key cannot be rebuilt by simply changing letter case.
                Case "cpispievfields"
                    frmChartTypes.cbMinorType.Text = "CPI SPI EV Fields"
                    frmChartTypes.cbMajorType.Text = "Earned Value"

                Case "performancereview2"
                    frmChartTypes.cbMinorType.Text = "Performance Review 2"
                    frmChartTypes.cbMajorType.Text = "Earned Value"

                Case "condensedearnedvalue"
                    frmChartTypes.cbMinorType.Text = "Condensed Earned Value"
                    frmChartTypes.cbMajorType.Text = "Earned Value"

                Case "evspipercentagebar"
                    frmChartTypes.cbMinorType.Text = "EV SPI Percentage Bar"
                    frmChartTypes.cbMajorType.Text = "Earned Value"

                Case "performancereview"
                    frmChartTypes.cbMinorType.Text = "Performance Review"
                    frmChartTypes.cbMajorType.Text = "Earned Value"

                ' Keys from here through "multiplebaselines" map to the Gantt category.
                Case "basicgantt"
                    frmChartTypes.cbMinorType.Text = "Basic Gantt"
                    frmChartTypes.cbMajorType.Text = "Gantt"

                Case "basicgantt2"
                    frmChartTypes.cbMinorType.Text = "Basic Gantt2"
                    frmChartTypes.cbMajorType.Text = "Gantt"

                Case "nocolumns"
                    frmChartTypes.cbMinorType.Text = "No Columns"
                    frmChartTypes.cbMajorType.Text = "Gantt"

                Case "roadmap"
                    frmChartTypes.cbMinorType.Text = "Roadmap"
                    frmChartTypes.cbMajorType.Text = "Gantt"

                Case "wallsizedgantt"
                    frmChartTypes.cbMinorType.Text = "Wall Sized Gantt"
                    frmChartTypes.cbMajorType.Text = "Gantt"

                Case "colorcodedrollup1"
                    frmChartTypes.cbMinorType.Text = "Color Coded Rollup 1"
                    frmChartTypes.cbMajorType.Text = "Gantt"

                Case "colorcodedrollup2"
                    frmChartTypes.cbMinorType.Text = "Color Coded Rollup 2"
                    frmChartTypes.cbMajorType.Text = "Gantt"

                Case "colorcodedrollup3"
                    frmChartTypes.cbMinorType.Text = "Color Coded Rollup 3"
                    frmChartTypes.cbMajorType.Text = "Gantt"

                Case "detailedgantt"
                    frmChartTypes.cbMinorType.Text = "Detailed Gantt"
                    frmChartTypes.cbMajorType.Text = "Gantt"

                Case "criticaltasks"
                    frmChartTypes.cbMinorType.Text = "Critical Tasks"
                    frmChartTypes.cbMajorType.Text = "Gantt"

                ' The only entry reached by every multiple-baseline variant, through the
                ' normalization done before the Select.
                Case "multiplebaselines"
                    frmChartTypes.cbMinorType.Text = "Multiple Baselines"
                    frmChartTypes.cbMajorType.Text = "Gantt"

                ' Keys from here through "finishdatesrolledup" map to the Milestone category.
                Case "finishdates"
                    frmChartTypes.cbMinorType.Text = "Finish Dates"
                    frmChartTypes.cbMajorType.Text = "Milestone"

                Case "datecomparison"
                    frmChartTypes.cbMinorType.Text = "Date Comparison"
                    frmChartTypes.cbMajorType.Text = "Milestone"

                Case "zerodurationtasks"
                    frmChartTypes.cbMinorType.Text = "Zero Duration Tasks"
                    frmChartTypes.cbMajorType.Text = "Milestone"

                Case "finishdatesplusstatus"
                    frmChartTypes.cbMinorType.Text = "Finish Dates Plus Status"
                    frmChartTypes.cbMajorType.Text = "Milestone"

                ' The key contains a plus sign, while its display text spells out "Plus"; matching
                ' uses the key exactly as shown.
                Case "finishdates+cost"
                    frmChartTypes.cbMinorType.Text = "Finish Dates Plus Cost"
                    frmChartTypes.cbMajorType.Text = "Milestone"

                Case "projectreport"
                    frmChartTypes.cbMinorType.Text = "Project Report"
                    frmChartTypes.cbMajorType.Text = "Milestone"

                Case "finishdatesrolledup"
                    frmChartTypes.cbMinorType.Text = "Finish Dates Rolled Up"
                    frmChartTypes.cbMajorType.Text = "Milestone"

                ' Keys from here through the overallocation entry map to the Resource category.
                Case "resourcesummary"
                    frmChartTypes.cbMinorType.Text = "Resource Summary"
                    frmChartTypes.cbMajorType.Text = "Resource"

                Case "multipleprojectstodolist"
                    frmChartTypes.cbMinorType.Text = "Multiple Projects To Do List"
                    frmChartTypes.cbMajorType.Text = "Resource"

                Case "tasksbyresource"
                    frmChartTypes.cbMinorType.Text = "Tasks By Resource"
                    frmChartTypes.cbMajorType.Text = "Resource"

                Case "tasksbyresource2"
                    frmChartTypes.cbMinorType.Text = "Tasks By Resource 2"
                    frmChartTypes.cbMajorType.Text = "Resource"

                Case "unstartedtasksbyresource"
                    frmChartTypes.cbMinorType.Text = "Unstarted Tasks By Resource"
                    frmChartTypes.cbMajorType.Text = "Resource"

                Case "singleresource"
                    frmChartTypes.cbMinorType.Text = "Single Resource"
                    frmChartTypes.cbMajorType.Text = "Resource"

                Case "workvariance"
                    frmChartTypes.cbMinorType.Text = "Work Variance"
                    frmChartTypes.cbMajorType.Text = "Resource"

                Case "tasksbyresourcedetailed"
                    frmChartTypes.cbMinorType.Text = "Tasks By Resource Detailed"
                    frmChartTypes.cbMajorType.Text = "Resource"

                Case "Overallocated"
                    frmChartTypes.cbMinorType.Text = "Overallocated"
                    frmChartTypes.cbMajorType.Text = "Resource"

                ' The two keys in this category are the only ones mapped to Special.
                Case "workremainingvsmoneyremaining"
                    frmChartTypes.cbMinorType.Text = "Work Remaining Vs Money Remaining"
                    frmChartTypes.cbMajorType.Text = "Special"

                Case "percentcompletebargraph"
                    frmChartTypes.cbMinorType.Text = "Percent Complete Bar Graph"
                    frmChartTypes.cbMajorType.Text = "Special"

                ' Keys from here through "costaccountplan" map to the Status category.
                Case "statusstoplight"
                    frmChartTypes.cbMinorType.Text = "Status Stoplight"
                    frmChartTypes.cbMajorType.Text = "Status"

                Case "statusline"
                    frmChartTypes.cbMinorType.Text = "Status Line"
                    frmChartTypes.cbMajorType.Text = "Status"

                Case "slippingtasks"
                    frmChartTypes.cbMinorType.Text = "Slipping Tasks"
                    frmChartTypes.cbMajorType.Text = "Status"

                Case "topleveltasks"
                    frmChartTypes.cbMinorType.Text = "Top Level Tasks"
                    frmChartTypes.cbMajorType.Text = "Status"

                Case "unstartedtasks"
                    frmChartTypes.cbMinorType.Text = "Unstarted Tasks"
                    frmChartTypes.cbMajorType.Text = "Status"

                Case "weeklystatusreport"
                    frmChartTypes.cbMinorType.Text = "Weekly Status Report"
                    frmChartTypes.cbMajorType.Text = "Status"

                Case "costaccountplan"
                    frmChartTypes.cbMinorType.Text = "Cost Account Plan"
                    frmChartTypes.cbMajorType.Text = "Status"

                ' Keys from here through "variancestoplights2" belong to the Stoplight category.
                Case "costandschedulestoplight"
                    frmChartTypes.cbMinorType.Text = "Cost and Schedule Stoplight"
                    frmChartTypes.cbMajorType.Text = "Stoplight"

                Case "costvariance1"
                    frmChartTypes.cbMinorType.Text = "Cost Variance 1"
                    frmChartTypes.cbMajorType.Text = "Stoplight"

                Case "costvariance2"
                    frmChartTypes.cbMinorType.Text = "Cost Variance 2"
                    frmChartTypes.cbMajorType.Text = "Stoplight"

                Case "finishvariance"
                    frmChartTypes.cbMinorType.Text = "Finish Variance"
                    frmChartTypes.cbMajorType.Text = "stoplight"

                Case "finishvariance2"
                    frmChartTypes.cbMinorType.Text = "Finish Variance 2"
                    frmChartTypes.cbMajorType.Text = "Stoplight"

                Case "remainingduration"
                    frmChartTypes.cbMinorType.Text = "Remaining Duration"
                    frmChartTypes.cbMajorType.Text = "Stoplight"

                Case "roadmapwithindicators"
                    frmChartTypes.cbMinorType.Text = "Roadmap With Indicators"
                    frmChartTypes.cbMajorType.Text = "Stoplight"

                Case "stoplightindicators"
                    frmChartTypes.cbMinorType.Text = "Stoplight Indicators"
                    frmChartTypes.cbMajorType.Text = "Stoplight"

                Case "stoplightvariety"
                    frmChartTypes.cbMinorType.Text = "Stoplight Variety"
                    frmChartTypes.cbMajorType.Text = "Stoplight"

                Case "stoplightusinganumberfield"
                    frmChartTypes.cbMinorType.Text = "Stoplight Using a Number Field"
                    frmChartTypes.cbMajorType.Text = "Stoplight"

                Case "variancestoplights"
                    frmChartTypes.cbMinorType.Text = "Variance Stoplights"
                    frmChartTypes.cbMajorType.Text = "Stoplight"

                Case "variancestoplights2"
                    frmChartTypes.cbMinorType.Text = "Variance Stoplights 2"
                    frmChartTypes.cbMajorType.Text = "Stoplight"

                ' Keys from here to the end of the Select map to the Summary category.
                Case "presentationtimeline"
                    frmChartTypes.cbMinorType.Text = "Presentation Timeline"
                    frmChartTypes.cbMajorType.Text = "Summary"

                ' The hyphen in the key is kept in the display text, and the words around it are
                ' capitalized.
                Case "presentationtimeline-angledtext"
                    frmChartTypes.cbMinorType.Text = "Presentation Timeline-Angled Text"
                    frmChartTypes.cbMajorType.Text = "Summary"

                Case "scatterchart"
                    frmChartTypes.cbMinorType.Text = "Scatter Chart"
                    frmChartTypes.cbMajorType.Text = "Summary"

                Case "compactsequentialtasks"
                    frmChartTypes.cbMinorType.Text = "Compact Sequential Tasks"
                    frmChartTypes.cbMajorType.Text = "Summary"

                Case "spacesaver"
                    frmChartTypes.cbMinorType.Text = "Space Saver"
                    frmChartTypes.cbMajorType.Text = "Summary"

                Case "compactgantt"
                    frmChartTypes.cbMinorType.Text = "Compact Gantt"
                    frmChartTypes.cbMajorType.Text = "Summary"

                Case "toplevelwithcostpluswork"
                    frmChartTypes.cbMinorType.Text = "Top Level With Cost Plus Work"
                    frmChartTypes.cbMajorType.Text = "Summary"

                Case "costsummarywithgraph"
                    frmChartTypes.cbMinorType.Text = "Cost Summary With Graph"
                    frmChartTypes.cbMajorType.Text = "Summary"

                Case "condensedfinishdates"
                    frmChartTypes.cbMinorType.Text = "Condensed Finish Dates"
                    frmChartTypes.cbMajorType.Text = "Summary"

                ' This is the last mapping; a name beyond this point falls out of the Select with
                ' both combos left unchanged.
                Case "combination"
                    frmChartTypes.cbMinorType.Text = "Combination"
                    frmChartTypes.cbMajorType.Text = "Summary"
            End Select

            ' Rebuilds majortypestring from whatever the major combo now shows, instead of from
            ' the template name, so it also covers the custom branch and names that matched no
            ' Case. For example, "roadmap" sets the major combo to "Gantt", and majortypestring
            ' becomes FixedUpText("Gantt"). The subcolumn settings are refreshed only after this,
            ' so they see the updated combos and string.
            majortypestring = FixedUpText(frmChartTypes.cbMajorType.Text)

            'also need to set subcolumns combo
            setsubcolumnsettings()

        Catch ex As Exception
            ' Catches a failure at any step, including the form access, FixedUpText or
            ' setsubcolumnsettings, and logs it under tag "E1" without rethrowing. Because each
            ' Case sets two controls in two separate statements, an exception can leave the minor
            ' combo changed while the major combo is not. Any exception before the subcolumn call
            ' also skips that refresh.
            logerrormessage("E1", "setcomboboxes")
        End Try
    End Sub
End Module
