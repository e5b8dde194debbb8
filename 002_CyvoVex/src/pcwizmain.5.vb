' Builds the list of field names offered for mapping, taking one of two paths depending on whether
' the loaded source is XML. For XML input, setupxmlfields fills fieldlist, and the routine then
' derives a lowercase, space-free copy of slots 1 to 900 in fieldlistlc. Otherwise a fixed,
' roughly alphabetical catalogue of standard field names is appended one by one through
' addtofieldlist, with every call sharing the running counter cnt. The filled range is then copied
' into fieldnamelist and bAllFieldsSet is raised. When a project object exists and its type is not
' 1, enterprise custom fields read by GetCustomEnterpriseFieldsFromRegistry are appended after a
' separator entry. Failures are caught in two separate blocks and reported to logerrormessage as
' short codes, so they do not propagate to the caller.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Partial Module pcwizmain

    ''' <summary>
    ''' Nothing is returned; the results are the module-level arrays and flags written here
    ''' (fieldlist, fieldlistlc, fieldnamelist, bMainFieldList, bAllFieldsSet). Callers must run
    ''' this before reading any of them.
    ''' </summary>
    Public Sub AddFieldNamesToAllFields()
        ' fnname is shared module state that holds the name of the routine that last set it. It
        ' keeps this value until another routine overwrites it.
        fnname = "AddFieldNamesToAllFields"
        ' Entry is logged at level "1". On the non-XML path the same message is logged a second
        ' time, so one call on that path writes two identical entries.
        pcwizfns.logthis("1", "AddFieldNamesToAllFields")
        ' The flag is set elsewhere and chooses the whole strategy. XML input gets only the
        ' normalised copy below; it neither builds fieldnamelist nor sets bAllFieldsSet.
        If MPCModule1.bIsFileXML = True Then
            Dim i As Integer
            ' This must run before the loop, because the loop reads fieldlist. Without it, the
            ' lowercase copy would be built from whatever fieldlist held before.
            setupxmlfields()
            ' The bounds are fixed at 1 to 900 inclusive, and index 0 is left untouched. If
            ' fieldlist or fieldlistlc has fewer slots, an IndexOutOfRangeException is raised, and
            ' since this branch has no Try it reaches the caller.
            For i = 1 To 900
                ' Names are normalised for comparison by lowercasing and removing spaces. For
                ' example, "Baseline 1 Cost" becomes "baseline1cost" and "% Complete" becomes
                ' "%complete". Only the space character is removed; tabs and punctuation are kept.
                fieldlistlc(i) = LCase(Replace(fieldlist(i), " ", ""))
            Next i
        Else

            '============================================================================================
            '               Code to add each of the following custom field types (19 off):
            'Flag, Number, Text, Outline Code, Duration, Start, Finish, Date, Cost, Enumerated Lookup Table
            'To the Custom Fields setup so that each field is used just the once.
            'This maximises the options available to the user for mapping to MILESlink
            '  1         2          3           4         5          6       7       8      9        10
            '
            'Enterprise field types: Text, Cost, Outline code, Flag,  Number, Date, Dependency and Duration.
            '
            '============================================================================================


            pcwizfns.logthis("1", "AddFieldNamesToAllFields")
            ' cnt is the running position passed to every addtofieldlist call below. It is also
            ' the upper bound of the copy loop in the second block, so its final value decides how
            ' many slots reach fieldnamelist.
            Dim cnt As Integer
            Dim i As Integer
            Dim msg As String
            ' This first Try guards only the catalogue appends. If any call throws, the remaining
            ' names are skipped. Execution still moves on to the second block, using cnt as far as
            ' it had got, so fieldnamelist would then receive a partial list.
            Try
                ' The counter starts from zero, so every run lays the catalogue out from the start
                ' of the list rather than continuing from an earlier build.
                cnt = 0
                ' The flag is raised before the first append and is not cleared anywhere in this
                ' routine. It is therefore still True when the enterprise names are appended
                ' later.
                bMainFieldList = True   'This flag is used by the addtofieldlist function to keep a separate count of the original main field items (900 of them)
                ' "none" is added first, ahead of the alphabetical catalogue. Each insertion or
                ' removal anywhere in this sequence changes the counter value seen by every later
                ' call.
                addtofieldlist(fieldlist, "none", cnt)
                addtofieldlist(fieldlist, "% Complete", cnt)
                addtofieldlist(fieldlist, "% Work complete", cnt)
                addtofieldlist(fieldlist, "Actual Cost", cnt)
                addtofieldlist(fieldlist, "Actual Duration", cnt)
                addtofieldlist(fieldlist, "Actual Finish", cnt)
                addtofieldlist(fieldlist, "Actual Overtime Cost", cnt)
                addtofieldlist(fieldlist, "Actual Overtime Work", cnt)
                addtofieldlist(fieldlist, "Actual Start", cnt)
                addtofieldlist(fieldlist, "Actual Work", cnt)
                addtofieldlist(fieldlist, "ACWP", cnt)
                addtofieldlist(fieldlist, "Assignment", cnt)
                addtofieldlist(fieldlist, "Baseline Cost", cnt)
                addtofieldlist(fieldlist, "Baseline Duration", cnt)
                addtofieldlist(fieldlist, "Baseline Finish", cnt)
                addtofieldlist(fieldlist, "Baseline Start", cnt)
                addtofieldlist(fieldlist, "Baseline Work", cnt)
                ' Numbered baselines 1 to 10 each add the same five names: Cost, Duration, Finish,
                ' Start and Work. That gives 50 entries, on top of the five unnumbered baseline
                ' names just above.
                addtofieldlist(fieldlist, "Baseline 1 Cost", cnt)
                addtofieldlist(fieldlist, "Baseline 1 Duration", cnt)
                addtofieldlist(fieldlist, "Baseline 1 Finish", cnt)
                addtofieldlist(fieldlist, "Baseline 1 Start", cnt)
                addtofieldlist(fieldlist, "Baseline 1 Work", cnt)
                addtofieldlist(fieldlist, "Baseline 2 Cost", cnt)
                addtofieldlist(fieldlist, "Baseline 2 Duration", cnt)
                addtofieldlist(fieldlist, "Baseline 2 Finish", cnt)
                addtofieldlist(fieldlist, "Baseline 2 Start", cnt)
                addtofieldlist(fieldlist, "Baseline 2 Work", cnt)
                addtofieldlist(fieldlist, "Baseline 3 Cost", cnt)
                addtofieldlist(fieldlist, "Baseline 3 Duration", cnt)
                addtofieldlist(fieldlist, "Baseline 3 Finish", cnt)
                addtofieldlist(fieldlist, "Baseline 3 Start", cnt)
                addtofieldlist(fieldlist, "Baseline 3 Work", cnt)
                addtofieldlist(fieldlist, "Baseline 4 Cost", cnt)
                addtofieldlist(fieldlist, "Baseline 4 Duration", cnt)
                addtofieldlist(fieldlist, "Baseline 4 Finish", cnt)
                addtofieldlist(fieldlist, "Baseline 4 Start", cnt)
                addtofieldlist(fieldlist, "Baseline 4 Work", cnt)
                addtofieldlist(fieldlist, "Baseline 5 Cost", cnt)
                addtofieldlist(fieldlist, "Baseline 5 Duration", cnt)
                addtofieldlist(fieldlist, "Baseline 5 Finish", cnt)
                addtofieldlist(fieldlist, "Baseline 5 Start", cnt)
                addtofieldlist(fieldlist, "Baseline 5 Work", cnt)
                addtofieldlist(fieldlist, "Baseline 6 Cost", cnt)
                addtofieldlist(fieldlist, "Baseline 6 Duration", cnt)
                addtofieldlist(fieldlist, "Baseline 6 Finish", cnt)
                addtofieldlist(fieldlist, "Baseline 6 Start", cnt)
                addtofieldlist(fieldlist, "Baseline 6 Work", cnt)
                addtofieldlist(fieldlist, "Baseline 7 Cost", cnt)
                addtofieldlist(fieldlist, "Baseline 7 Duration", cnt)
                addtofieldlist(fieldlist, "Baseline 7 Finish", cnt)
                addtofieldlist(fieldlist, "Baseline 7 Start", cnt)
                addtofieldlist(fieldlist, "Baseline 7 Work", cnt)
                addtofieldlist(fieldlist, "Baseline 8 Cost", cnt)
                addtofieldlist(fieldlist, "Baseline 8 Duration", cnt)
                addtofieldlist(fieldlist, "Baseline 8 Finish", cnt)
                addtofieldlist(fieldlist, "Baseline 8 Start", cnt)
                addtofieldlist(fieldlist, "Baseline 8 Work", cnt)
                addtofieldlist(fieldlist, "Baseline 9 Cost", cnt)
                addtofieldlist(fieldlist, "Baseline 9 Duration", cnt)
                addtofieldlist(fieldlist, "Baseline 9 Finish", cnt)
                addtofieldlist(fieldlist, "Baseline 9 Start", cnt)
                addtofieldlist(fieldlist, "Baseline 9 Work", cnt)
                addtofieldlist(fieldlist, "Baseline 10 Cost", cnt)
                addtofieldlist(fieldlist, "Baseline 10 Duration", cnt)
                addtofieldlist(fieldlist, "Baseline 10 Finish", cnt)
                addtofieldlist(fieldlist, "Baseline 10 Start", cnt)
                addtofieldlist(fieldlist, "Baseline 10 Work", cnt)
                addtofieldlist(fieldlist, "BCWP", cnt)
                addtofieldlist(fieldlist, "BCWS", cnt)
                addtofieldlist(fieldlist, "Confirmed", cnt)
                addtofieldlist(fieldlist, "Constraint Date", cnt)
                addtofieldlist(fieldlist, "Constraint Type", cnt)
                addtofieldlist(fieldlist, "Contact", cnt)
                addtofieldlist(fieldlist, "Cost", cnt)
                ' The custom cost slots run from 1 to 10. Date, Duration, Finish, Start and
                ' Outline Code follow the same 1 to 10 pattern further down.
                addtofieldlist(fieldlist, "Cost 1", cnt)
                addtofieldlist(fieldlist, "Cost 2", cnt)
                addtofieldlist(fieldlist, "Cost 3", cnt)
                addtofieldlist(fieldlist, "Cost 4", cnt)
                addtofieldlist(fieldlist, "Cost 5", cnt)
                addtofieldlist(fieldlist, "Cost 6", cnt)
                addtofieldlist(fieldlist, "Cost 7", cnt)
                addtofieldlist(fieldlist, "Cost 8", cnt)
                addtofieldlist(fieldlist, "Cost 9", cnt)
                addtofieldlist(fieldlist, "Cost 10", cnt)
                addtofieldlist(fieldlist, "Cost Variance", cnt)
                addtofieldlist(fieldlist, "CPI", cnt)
                addtofieldlist(fieldlist, "Created", cnt)
                addtofieldlist(fieldlist, "Critical", cnt)
                addtofieldlist(fieldlist, "CV", cnt)
                addtofieldlist(fieldlist, "CV Percent", cnt)
                ' Date 1 to 10 sit between the CV entries and Deadline, which keeps the catalogue
                ' in alphabetical order.
                addtofieldlist(fieldlist, "Date 1", cnt)
                addtofieldlist(fieldlist, "Date 2", cnt)
                addtofieldlist(fieldlist, "Date 3", cnt)
                addtofieldlist(fieldlist, "Date 4", cnt)
                addtofieldlist(fieldlist, "Date 5", cnt)
                addtofieldlist(fieldlist, "Date 6", cnt)
                addtofieldlist(fieldlist, "Date 7", cnt)
                addtofieldlist(fieldlist, "Date 8", cnt)
                addtofieldlist(fieldlist, "Date 9", cnt)
                addtofieldlist(fieldlist, "Date 10", cnt)
                addtofieldlist(fieldlist, "Deadline", cnt)
                addtofieldlist(fieldlist, "Duration", cnt)
                addtofieldlist(fieldlist, "Duration 1", cnt)
                addtofieldlist(fieldlist, "Duration 2", cnt)
                addtofieldlist(fieldlist, "Duration 3", cnt)
                addtofieldlist(fieldlist, "Duration 4", cnt)
                addtofieldlist(fieldlist, "Duration 5", cnt)
                addtofieldlist(fieldlist, "Duration 6", cnt)
                addtofieldlist(fieldlist, "Duration 7", cnt)
                addtofieldlist(fieldlist, "Duration 8", cnt)
                addtofieldlist(fieldlist, "Duration 9", cnt)
                addtofieldlist(fieldlist, "Duration 10", cnt)
                addtofieldlist(fieldlist, "Duration Variance", cnt)
                addtofieldlist(fieldlist, "EAC", cnt)
                addtofieldlist(fieldlist, "Early Finish", cnt)
                addtofieldlist(fieldlist, "Early Start", cnt)
                addtofieldlist(fieldlist, "Earned Value Method", cnt)
                addtofieldlist(fieldlist, "Effort Driven", cnt)
                addtofieldlist(fieldlist, "Estimated", cnt)
                addtofieldlist(fieldlist, "External Task", cnt)
                addtofieldlist(fieldlist, "Finish", cnt)
                ' Finish 1 to 10 follow the plain "Finish" entry and come before Finish Slack and
                ' Finish Variance.
                addtofieldlist(fieldlist, "Finish 1", cnt)
                addtofieldlist(fieldlist, "Finish 2", cnt)
                addtofieldlist(fieldlist, "Finish 3", cnt)
                addtofieldlist(fieldlist, "Finish 4", cnt)
                addtofieldlist(fieldlist, "Finish 5", cnt)
                addtofieldlist(fieldlist, "Finish 6", cnt)
                addtofieldlist(fieldlist, "Finish 7", cnt)
                addtofieldlist(fieldlist, "Finish 8", cnt)
                addtofieldlist(fieldlist, "Finish 9", cnt)
                addtofieldlist(fieldlist, "Finish 10", cnt)
                addtofieldlist(fieldlist, "Finish Slack", cnt)
                addtofieldlist(fieldlist, "Finish Variance", cnt)
                addtofieldlist(fieldlist, "Fixed Cost", cnt)
                addtofieldlist(fieldlist, "Fixed Cost Accrual", cnt)
                ' Flag slots run from 1 to 20, twice the range used for the date-like and cost
                ' types.
                addtofieldlist(fieldlist, "Flag 1", cnt)
                addtofieldlist(fieldlist, "Flag 2", cnt)
                addtofieldlist(fieldlist, "Flag 3", cnt)
                addtofieldlist(fieldlist, "Flag 4", cnt)
                addtofieldlist(fieldlist, "Flag 5", cnt)
                addtofieldlist(fieldlist, "Flag 6", cnt)
                addtofieldlist(fieldlist, "Flag 7", cnt)
                addtofieldlist(fieldlist, "Flag 8", cnt)
                addtofieldlist(fieldlist, "Flag 9", cnt)
                addtofieldlist(fieldlist, "Flag 10", cnt)
                addtofieldlist(fieldlist, "Flag 11", cnt)
                addtofieldlist(fieldlist, "Flag 12", cnt)
                addtofieldlist(fieldlist, "Flag 13", cnt)
                addtofieldlist(fieldlist, "Flag 14", cnt)
                addtofieldlist(fieldlist, "Flag 15", cnt)
                addtofieldlist(fieldlist, "Flag 16", cnt)
                addtofieldlist(fieldlist, "Flag 17", cnt)
                addtofieldlist(fieldlist, "Flag 18", cnt)
                addtofieldlist(fieldlist, "Flag 19", cnt)
                addtofieldlist(fieldlist, "Flag 20", cnt)
                addtofieldlist(fieldlist, "Free Slack", cnt)
                addtofieldlist(fieldlist, "Hyperlink", cnt)
                addtofieldlist(fieldlist, "Hyperlink Address", cnt)
                addtofieldlist(fieldlist, "Hyperlink href", cnt)
                addtofieldlist(fieldlist, "Hyperlink Subaddress", cnt)
                addtofieldlist(fieldlist, "ID", cnt)
                addtofieldlist(fieldlist, "Late Finish", cnt)
                addtofieldlist(fieldlist, "Late Start", cnt)
                addtofieldlist(fieldlist, "Level Individual Assignments", cnt)
                addtofieldlist(fieldlist, "Leveling Can Split", cnt)
                addtofieldlist(fieldlist, "Leveling Delay", cnt)
                addtofieldlist(fieldlist, "Marked", cnt)
                addtofieldlist(fieldlist, "Milestone", cnt)
                addtofieldlist(fieldlist, "Name", cnt)
                addtofieldlist(fieldlist, "Notes", cnt)
                ' Number slots also run from 1 to 20, matching the Flag range.
                addtofieldlist(fieldlist, "Number 1", cnt)
                addtofieldlist(fieldlist, "Number 2", cnt)
                addtofieldlist(fieldlist, "Number 3", cnt)
                addtofieldlist(fieldlist, "Number 4", cnt)
                addtofieldlist(fieldlist, "Number 5", cnt)
                addtofieldlist(fieldlist, "Number 6", cnt)
                addtofieldlist(fieldlist, "Number 7", cnt)
                addtofieldlist(fieldlist, "Number 8", cnt)
                addtofieldlist(fieldlist, "Number 9", cnt)
                addtofieldlist(fieldlist, "Number 10", cnt)
                addtofieldlist(fieldlist, "Number 11", cnt)
                addtofieldlist(fieldlist, "Number 12", cnt)
                addtofieldlist(fieldlist, "Number 13", cnt)
                addtofieldlist(fieldlist, "Number 14", cnt)
                addtofieldlist(fieldlist, "Number 15", cnt)
                addtofieldlist(fieldlist, "Number 16", cnt)
                addtofieldlist(fieldlist, "Number 17", cnt)
                addtofieldlist(fieldlist, "Number 18", cnt)
                addtofieldlist(fieldlist, "Number 19", cnt)
                addtofieldlist(fieldlist, "Number 20", cnt)
                addtofieldlist(fieldlist, "Objects", cnt)
                ' Outline Code slots run from 1 to 10, followed by the separate "Outline Level"
                ' entry.
                addtofieldlist(fieldlist, "Outline Code 1", cnt)
                addtofieldlist(fieldlist, "Outline Code 2", cnt)
                addtofieldlist(fieldlist, "Outline Code 3", cnt)
                addtofieldlist(fieldlist, "Outline Code 4", cnt)
                addtofieldlist(fieldlist, "Outline Code 5", cnt)
                addtofieldlist(fieldlist, "Outline Code 6", cnt)
                addtofieldlist(fieldlist, "Outline Code 7", cnt)
                addtofieldlist(fieldlist, "Outline Code 8", cnt)
                addtofieldlist(fieldlist, "Outline Code 9", cnt)
                addtofieldlist(fieldlist, "Outline Code 10", cnt)
                addtofieldlist(fieldlist, "Outline Level", cnt)
                addtofieldlist(fieldlist, "Overallocated", cnt)
                addtofieldlist(fieldlist, "Overtime Cost", cnt)
                addtofieldlist(fieldlist, "Overtime Work", cnt)
                ' "Percent Complete" is added as its own entry, separate from "% Complete" near
                ' the top, so both strings appear in the list.
                addtofieldlist(fieldlist, "Percent Complete", cnt)
                addtofieldlist(fieldlist, "Percent Work Complete", cnt)
                addtofieldlist(fieldlist, "Physical % Complete", cnt)
                addtofieldlist(fieldlist, "Predecessors", cnt)
                addtofieldlist(fieldlist, "Preleveled Finish", cnt)
                addtofieldlist(fieldlist, "Preleveled Start", cnt)
                addtofieldlist(fieldlist, "Priority", cnt)
                addtofieldlist(fieldlist, "Project", cnt)
                addtofieldlist(fieldlist, "Recurring", cnt)
                addtofieldlist(fieldlist, "RegularWork", cnt)
                addtofieldlist(fieldlist, "Remaining Cost", cnt)
                addtofieldlist(fieldlist, "Remaining Duration", cnt)
                addtofieldlist(fieldlist, "Remaining Overtime Cost", cnt)
                addtofieldlist(fieldlist, "Remaining Overtime Work", cnt)
                addtofieldlist(fieldlist, "Remaining Work", cnt)
                addtofieldlist(fieldlist, "Resource Group", cnt)
                addtofieldlist(fieldlist, "Resource Initials", cnt)
                addtofieldlist(fieldlist, "Resource Names", cnt)
                addtofieldlist(fieldlist, "Response Pending", cnt)
                addtofieldlist(fieldlist, "Resume", cnt)
                addtofieldlist(fieldlist, "Rollup", cnt)
                addtofieldlist(fieldlist, "SPI", cnt)
                addtofieldlist(fieldlist, "Start", cnt)
                ' Start 1 to 10 follow the plain "Start" entry, mirroring the Finish block.
                addtofieldlist(fieldlist, "Start 1", cnt)
                addtofieldlist(fieldlist, "Start 2", cnt)
                addtofieldlist(fieldlist, "Start 3", cnt)
                addtofieldlist(fieldlist, "Start 4", cnt)
                addtofieldlist(fieldlist, "Start 5", cnt)
                addtofieldlist(fieldlist, "Start 6", cnt)
                addtofieldlist(fieldlist, "Start 7", cnt)
                addtofieldlist(fieldlist, "Start 8", cnt)
                addtofieldlist(fieldlist, "Start 9", cnt)
                addtofieldlist(fieldlist, "Start 10", cnt)
                addtofieldlist(fieldlist, "Start Slack", cnt)
                addtofieldlist(fieldlist, "Start Variance", cnt)
                addtofieldlist(fieldlist, "Status", cnt)
                addtofieldlist(fieldlist, "Stop", cnt)
                addtofieldlist(fieldlist, "Successors", cnt)
                addtofieldlist(fieldlist, "Summary", cnt)
                addtofieldlist(fieldlist, "SV", cnt)
                addtofieldlist(fieldlist, "SV%", cnt)
                addtofieldlist(fieldlist, "TCPI", cnt)
                addtofieldlist(fieldlist, "Team Status pending", cnt)
                ' Text slots run from 1 to 30, the widest numbered range in the catalogue.
                addtofieldlist(fieldlist, "Text 1", cnt)
                addtofieldlist(fieldlist, "Text 2", cnt)
                addtofieldlist(fieldlist, "Text 3", cnt)
                addtofieldlist(fieldlist, "Text 4", cnt)
                addtofieldlist(fieldlist, "Text 5", cnt)
                addtofieldlist(fieldlist, "Text 6", cnt)
                addtofieldlist(fieldlist, "Text 7", cnt)
                addtofieldlist(fieldlist, "Text 8", cnt)
                addtofieldlist(fieldlist, "Text 9", cnt)
                addtofieldlist(fieldlist, "Text 10", cnt)
                addtofieldlist(fieldlist, "Text 11", cnt)
                addtofieldlist(fieldlist, "Text 12", cnt)
                addtofieldlist(fieldlist, "Text 13", cnt)
                addtofieldlist(fieldlist, "Text 14", cnt)
                addtofieldlist(fieldlist, "Text 15", cnt)
                addtofieldlist(fieldlist, "Text 16", cnt)
                addtofieldlist(fieldlist, "Text 17", cnt)
                addtofieldlist(fieldlist, "Text 18", cnt)
                addtofieldlist(fieldlist, "Text 19", cnt)
                addtofieldlist(fieldlist, "Text 20", cnt)
                addtofieldlist(fieldlist, "Text 21", cnt)
                addtofieldlist(fieldlist, "Text 22", cnt)
                addtofieldlist(fieldlist, "Text 23", cnt)
                addtofieldlist(fieldlist, "Text 24", cnt)
                addtofieldlist(fieldlist, "Text 25", cnt)
                addtofieldlist(fieldlist, "Text 26", cnt)
                addtofieldlist(fieldlist, "Text 27", cnt)
                addtofieldlist(fieldlist, "Text 28", cnt)
                addtofieldlist(fieldlist, "Text 29", cnt)
                addtofieldlist(fieldlist, "Text 30", cnt)
                addtofieldlist(fieldlist, "Total Slack", cnt)
                addtofieldlist(fieldlist, "Unique ID", cnt)
                addtofieldlist(fieldlist, "Unique ID Predecessors", cnt)
                addtofieldlist(fieldlist, "Unique ID Successors", cnt)
                addtofieldlist(fieldlist, "VAC", cnt)
                addtofieldlist(fieldlist, "WBS", cnt)
                addtofieldlist(fieldlist, "WBS predecessors", cnt)
                addtofieldlist(fieldlist, "WBS successors", cnt)
                addtofieldlist(fieldlist, "Work", cnt)
                ' This is the last of the 288 catalogue names added in this block. After it, cnt
                ' holds whatever position the final call left it at.
                addtofieldlist(fieldlist, "Work Variance", cnt)
            Catch ex As Exception
                ' Only the short code and the routine name are passed to the logger. The caught
                ' exception object is not used.
                msg = "E1"
                logerrormessage(msg, "AddFieldNamesToAllFields")
            End Try


            ' The second Try runs whether or not the first block failed, so the copy and the
            ' enterprise steps always take place on this path.
            Try
                ' The loop is inclusive from 0 to cnt, so it copies cnt + 1 slots, including index
                ' 0. For example, if cnt ends at 288, slots 0 through 288 are copied.
                For i = 0 To cnt
                    ' This snapshot is taken before the enterprise names are appended. Those later
                    ' entries extend fieldlist only and never reach fieldnamelist.
                    fieldnamelist(i) = fieldlist(i)
                Next
                ' The flag is set after the copy but before the project checks. It is therefore
                ' True even if the catalogue build logged E1, objproject is Nothing, or the
                ' enterprise step fails.
                bAllFieldsSet = True

                ' Without a project object the enterprise step is skipped and E2 is logged. The
                ' catalogue and fieldnamelist are kept as built.
                If objproject Is Nothing Then
                    msg = "E2"
                    logerrormessage(msg, "AddFieldNamesToAllFields")
                Else
                    ' Only project types other than 1 get enterprise fields. Option Strict Off
                    ' allows the late-bound read of .type, and any exception it raises is caught
                    ' below as E3.
                    If objproject.type <> 1 Then
                        ' This call is expected to fill enterprisefieldcount and the
                        ' enterprisefields array, which the lines below read.
                        GetCustomEnterpriseFieldsFromRegistry()
                        ' A count of zero or less skips the separator as well, so no separator
                        ' appears unless enterprise names follow it.
                        If enterprisefieldcount > 0 Then
                            'The general question of what field types need to be included on this list is important.
                            'We COULD include every custom field that is set up in the project and display it here.
                            'This would include e.g. Cost 6, Finish 3 etc.. as well (for every type). This seems like a bit of overkill!
                            'Text field types need to be repeated ("Text", "Text 2" etc..)
                            'Start, Finish, Duration, Number, Cost and Date fields are already included up to index 10.
                            'I think the only types of enterprise fields missed would be flag, ole code and text which would 
                            'be in the custom range of 1 to 30, and therefore not a problem.

                            addtofieldlist(fieldlist, "------Enterprise------", cnt)
                            ' The loop is inclusive from 0 to enterprisefieldcount, so it visits
                            ' count + 1 slots. For example, a count of 3 reads indexes 0, 1, 2 and
                            ' 3.
                            For i = 0 To enterprisefieldcount
                                ' Each enterprise name is appended through the same counter, after
                                ' the separator, extending fieldlist past the end of the catalogue
                                ' while bMainFieldList is still True.
                                addtofieldlist(fieldlist, enterprisefields(i), cnt)
                            Next i
                        End If
                    End If
                End If
            Catch ex As Exception
                ' E3 covers the copy loop, the project type check, the registry read and the
                ' enterprise appends. A failure partway through leaves in place any entries
                ' already copied or appended.
                msg = "E3"
                logerrormessage(msg, "AddFieldNamesToAllFields")
            End Try

        End If
    End Sub

End Module
