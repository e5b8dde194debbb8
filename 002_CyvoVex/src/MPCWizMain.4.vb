' Builds the module-wide list of selectable field names, either from an XML source or from a fixed
' list of Microsoft Project task field labels. For XML input it hands the work to Setupxmlfields
' and then only builds a lowercased, space-stripped copy in fieldlistlc. Otherwise it appends each
' label through Addtofieldlist with one shared running counter, copies the filled slots into
' fieldnamelist and sets bAllFieldsSet. After that, for enterprise projects only, it appends a
' separator and the enterprisefields entries. The arrays, flags, objproject and enterprise field
' data are all module state, so enterprisefields and enterprisefieldcount must already be filled
' before this runs for enterprise entries to appear.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop

Partial Module MPCWizMain
    ''' <summary>
    ''' Results are left in module arrays rather than returned. Callers can test bAllFieldsSet
    ''' afterwards, but only the non-XML path sets it.
    ''' </summary>
    Public Sub AddFieldNamesToAllFields()
        ' Stores this method's name in the shared FNname, which the next Logthis call passes as
        ' its second argument.
        FNname = "AddFieldNamesToAllFields"
        Logthis("1", FNname)
        ' i is the loop index on the XML path and the append counter on the fixed-list path.
        Dim i As Integer
        ' On the XML path fieldlist is filled by Setupxmlfields and this method only builds the
        ' normalized copy. It returns before fieldnamelist is copied or bAllFieldsSet is set, so
        ' those keep whatever values they already had.
        If bIsFileXML = True Then
            Setupxmlfields()
            ' Covers slots 1 through 900 and leaves slot 0 untouched. Both arrays need an upper
            ' bound of at least 900, because an out-of-range index here is outside both Try blocks
            ' and would reach the caller.
            For i = 1 To 900
                ' Normalizes each name for matching that ignores case and spaces. For example,
                ' "Baseline 1 Cost" becomes "baseline1cost".
                fieldlistlc(i) = LCase(Replace(fieldlist(i), " ", ""))
            Next
            Exit Sub
        End If
        ' Reached only on the non-XML path, so two consecutive "1" entries for this method in the
        ' log mean the XML branch was skipped.
        Logthis("1", FNname)
        Try
            ' The copy after this Try reads fieldlist(0) through fieldlist(i - 1). Starting i at
            ' 0, and advancing it with each append, is what makes that range match the entries
            ' written here.
            i = 0
            ' This module-level flag is set before any append and is not cleared in this method,
            ' so it is still True after return.
            bMainFieldList = True
            ' The first append is the literal "none" rather than a field label, so it takes the
            ' lowest slot, ahead of every label that follows.
            Addtofieldlist(fieldlist, "none", i)
            ' Labels go in roughly alphabetical order, and that order is the slot order. Inserting
            ' or removing a line shifts the index of every later entry in both fieldlist and
            ' fieldnamelist.
            Addtofieldlist(fieldlist, "% Complete", i)
            Addtofieldlist(fieldlist, "% Work complete", i)
            Addtofieldlist(fieldlist, "Actual Cost", i)
            Addtofieldlist(fieldlist, "Actual Duration", i)
            Addtofieldlist(fieldlist, "Actual Finish", i)
            Addtofieldlist(fieldlist, "Actual Overtime Cost", i)
            Addtofieldlist(fieldlist, "Actual Overtime Work", i)
            Addtofieldlist(fieldlist, "Actual Start", i)
            Addtofieldlist(fieldlist, "Actual Work", i)
            Addtofieldlist(fieldlist, "ACWP", i)
            Addtofieldlist(fieldlist, "Assignment", i)
            ' The plain Baseline Cost, Duration, Finish, Start and Work come first. Numbered sets
            ' 1 through 10 follow in the same five-field pattern, which gives 55 baseline entries
            ' in all.
            Addtofieldlist(fieldlist, "Baseline Cost", i)
            Addtofieldlist(fieldlist, "Baseline Duration", i)
            Addtofieldlist(fieldlist, "Baseline Finish", i)
            Addtofieldlist(fieldlist, "Baseline Start", i)
            Addtofieldlist(fieldlist, "Baseline Work", i)
            Addtofieldlist(fieldlist, "Baseline 1 Cost", i)
            Addtofieldlist(fieldlist, "Baseline 1 Duration", i)
            Addtofieldlist(fieldlist, "Baseline 1 Finish", i)
            Addtofieldlist(fieldlist, "Baseline 1 Start", i)
            Addtofieldlist(fieldlist, "Baseline 1 Work", i)
            Addtofieldlist(fieldlist, "Baseline 2 Cost", i)
            Addtofieldlist(fieldlist, "Baseline 2 Duration", i)
            Addtofieldlist(fieldlist, "Baseline 2 Finish", i)
            Addtofieldlist(fieldlist, "Baseline 2 Start", i)
            Addtofieldlist(fieldlist, "Baseline 2 Work", i)
            Addtofieldlist(fieldlist, "Baseline 3 Cost", i)
            Addtofieldlist(fieldlist, "Baseline 3 Duration", i)
            Addtofieldlist(fieldlist, "Baseline 3 Finish", i)
            Addtofieldlist(fieldlist, "Baseline 3 Start", i)
            Addtofieldlist(fieldlist, "Baseline 3 Work", i)
            Addtofieldlist(fieldlist, "Baseline 4 Cost", i)
            Addtofieldlist(fieldlist, "Baseline 4 Duration", i)
            Addtofieldlist(fieldlist, "Baseline 4 Finish", i)
            Addtofieldlist(fieldlist, "Baseline 4 Start", i)
            Addtofieldlist(fieldlist, "Baseline 4 Work", i)
            Addtofieldlist(fieldlist, "Baseline 5 Cost", i)
            Addtofieldlist(fieldlist, "Baseline 5 Duration", i)
            Addtofieldlist(fieldlist, "Baseline 5 Finish", i)
            Addtofieldlist(fieldlist, "Baseline 5 Start", i)
            Addtofieldlist(fieldlist, "Baseline 5 Work", i)
            Addtofieldlist(fieldlist, "Baseline 6 Cost", i)
            Addtofieldlist(fieldlist, "Baseline 6 Duration", i)
            Addtofieldlist(fieldlist, "Baseline 6 Finish", i)
            Addtofieldlist(fieldlist, "Baseline 6 Start", i)
            Addtofieldlist(fieldlist, "Baseline 6 Work", i)
            Addtofieldlist(fieldlist, "Baseline 7 Cost", i)
            Addtofieldlist(fieldlist, "Baseline 7 Duration", i)
            Addtofieldlist(fieldlist, "Baseline 7 Finish", i)
            Addtofieldlist(fieldlist, "Baseline 7 Start", i)
            Addtofieldlist(fieldlist, "Baseline 7 Work", i)
            Addtofieldlist(fieldlist, "Baseline 8 Cost", i)
            Addtofieldlist(fieldlist, "Baseline 8 Duration", i)
            Addtofieldlist(fieldlist, "Baseline 8 Finish", i)
            Addtofieldlist(fieldlist, "Baseline 8 Start", i)
            Addtofieldlist(fieldlist, "Baseline 8 Work", i)
            Addtofieldlist(fieldlist, "Baseline 9 Cost", i)
            Addtofieldlist(fieldlist, "Baseline 9 Duration", i)
            Addtofieldlist(fieldlist, "Baseline 9 Finish", i)
            Addtofieldlist(fieldlist, "Baseline 9 Start", i)
            Addtofieldlist(fieldlist, "Baseline 9 Work", i)
            Addtofieldlist(fieldlist, "Baseline 10 Cost", i)
            Addtofieldlist(fieldlist, "Baseline 10 Duration", i)
            Addtofieldlist(fieldlist, "Baseline 10 Finish", i)
            Addtofieldlist(fieldlist, "Baseline 10 Start", i)
            Addtofieldlist(fieldlist, "Baseline 10 Work", i)
            ' The earned-value abbreviations are listed as separate entries, placed by
            ' alphabetical position rather than grouped together.
            Addtofieldlist(fieldlist, "BCWP", i)
            Addtofieldlist(fieldlist, "BCWS", i)
            Addtofieldlist(fieldlist, "Confirmed", i)
            Addtofieldlist(fieldlist, "Constraint Date", i)
            Addtofieldlist(fieldlist, "Constraint Type", i)
            Addtofieldlist(fieldlist, "Contact", i)
            Addtofieldlist(fieldlist, "Cost", i)
            ' Cost 1 through Cost 10 follow plain Cost. The same numbered pattern repeats below
            ' for Date, Duration, Finish and Start (each to 10), Flag and Number (to 20), Outline
            ' Code (to 10) and Text (to 30).
            Addtofieldlist(fieldlist, "Cost 1", i)
            Addtofieldlist(fieldlist, "Cost 2", i)
            Addtofieldlist(fieldlist, "Cost 3", i)
            Addtofieldlist(fieldlist, "Cost 4", i)
            Addtofieldlist(fieldlist, "Cost 5", i)
            Addtofieldlist(fieldlist, "Cost 6", i)
            Addtofieldlist(fieldlist, "Cost 7", i)
            Addtofieldlist(fieldlist, "Cost 8", i)
            Addtofieldlist(fieldlist, "Cost 9", i)
            Addtofieldlist(fieldlist, "Cost 10", i)
            Addtofieldlist(fieldlist, "Cost Variance", i)
            Addtofieldlist(fieldlist, "CPI", i)
            Addtofieldlist(fieldlist, "Created", i)
            Addtofieldlist(fieldlist, "Critical", i)
            Addtofieldlist(fieldlist, "CV", i)
            Addtofieldlist(fieldlist, "CV Percent", i)
            Addtofieldlist(fieldlist, "Date 1", i)
            Addtofieldlist(fieldlist, "Date 2", i)
            Addtofieldlist(fieldlist, "Date 3", i)
            Addtofieldlist(fieldlist, "Date 4", i)
            Addtofieldlist(fieldlist, "Date 5", i)
            Addtofieldlist(fieldlist, "Date 6", i)
            Addtofieldlist(fieldlist, "Date 7", i)
            Addtofieldlist(fieldlist, "Date 8", i)
            Addtofieldlist(fieldlist, "Date 9", i)
            Addtofieldlist(fieldlist, "Date 10", i)
            Addtofieldlist(fieldlist, "Deadline", i)
            Addtofieldlist(fieldlist, "Duration", i)
            Addtofieldlist(fieldlist, "Duration 1", i)
            Addtofieldlist(fieldlist, "Duration 2", i)
            Addtofieldlist(fieldlist, "Duration 3", i)
            Addtofieldlist(fieldlist, "Duration 4", i)
            Addtofieldlist(fieldlist, "Duration 5", i)
            Addtofieldlist(fieldlist, "Duration 6", i)
            Addtofieldlist(fieldlist, "Duration 7", i)
            Addtofieldlist(fieldlist, "Duration 8", i)
            Addtofieldlist(fieldlist, "Duration 9", i)
            Addtofieldlist(fieldlist, "Duration 10", i)
            Addtofieldlist(fieldlist, "Duration Variance", i)
            Addtofieldlist(fieldlist, "EAC", i)
            Addtofieldlist(fieldlist, "Early Finish", i)
            Addtofieldlist(fieldlist, "Early Start", i)
            Addtofieldlist(fieldlist, "Earned Value Method", i)
            Addtofieldlist(fieldlist, "Effort Driven", i)
            Addtofieldlist(fieldlist, "Estimated", i)
            Addtofieldlist(fieldlist, "External Task", i)
            Addtofieldlist(fieldlist, "Finish", i)
            Addtofieldlist(fieldlist, "Finish 1", i)
            Addtofieldlist(fieldlist, "Finish 2", i)
            Addtofieldlist(fieldlist, "Finish 3", i)
            Addtofieldlist(fieldlist, "Finish 4", i)
            Addtofieldlist(fieldlist, "Finish 5", i)
            Addtofieldlist(fieldlist, "Finish 6", i)
            Addtofieldlist(fieldlist, "Finish 7", i)
            Addtofieldlist(fieldlist, "Finish 8", i)
            Addtofieldlist(fieldlist, "Finish 9", i)
            Addtofieldlist(fieldlist, "Finish 10", i)
            Addtofieldlist(fieldlist, "Finish Slack", i)
            Addtofieldlist(fieldlist, "Finish Variance", i)
            Addtofieldlist(fieldlist, "Fixed Cost", i)
            Addtofieldlist(fieldlist, "Fixed Cost Accrual", i)
            Addtofieldlist(fieldlist, "Flag 1", i)
            Addtofieldlist(fieldlist, "Flag 2", i)
            Addtofieldlist(fieldlist, "Flag 3", i)
            Addtofieldlist(fieldlist, "Flag 4", i)
            Addtofieldlist(fieldlist, "Flag 5", i)
            Addtofieldlist(fieldlist, "Flag 6", i)
            Addtofieldlist(fieldlist, "Flag 7", i)
            Addtofieldlist(fieldlist, "Flag 8", i)
            Addtofieldlist(fieldlist, "Flag 9", i)
            Addtofieldlist(fieldlist, "Flag 10", i)
            Addtofieldlist(fieldlist, "Flag 11", i)
            Addtofieldlist(fieldlist, "Flag 12", i)
            Addtofieldlist(fieldlist, "Flag 13", i)
            Addtofieldlist(fieldlist, "Flag 14", i)
            Addtofieldlist(fieldlist, "Flag 15", i)
            Addtofieldlist(fieldlist, "Flag 16", i)
            Addtofieldlist(fieldlist, "Flag 17", i)
            Addtofieldlist(fieldlist, "Flag 18", i)
            Addtofieldlist(fieldlist, "Flag 19", i)
            Addtofieldlist(fieldlist, "Flag 20", i)
            Addtofieldlist(fieldlist, "Free Slack", i)
            Addtofieldlist(fieldlist, "Hyperlink", i)
            Addtofieldlist(fieldlist, "Hyperlink Address", i)
            Addtofieldlist(fieldlist, "Hyperlink href", i)
            Addtofieldlist(fieldlist, "Hyperlink Subaddress", i)
            Addtofieldlist(fieldlist, "ID", i)
            Addtofieldlist(fieldlist, "Late Finish", i)
            Addtofieldlist(fieldlist, "Late Start", i)
            Addtofieldlist(fieldlist, "Level Individual Assignments", i)
            Addtofieldlist(fieldlist, "Leveling Can Split", i)
            Addtofieldlist(fieldlist, "Leveling Delay", i)
            Addtofieldlist(fieldlist, "Marked", i)
            Addtofieldlist(fieldlist, "Milestone", i)
            Addtofieldlist(fieldlist, "Name", i)
            Addtofieldlist(fieldlist, "Notes", i)
            Addtofieldlist(fieldlist, "Number 1", i)
            Addtofieldlist(fieldlist, "Number 2", i)
            Addtofieldlist(fieldlist, "Number 3", i)
            Addtofieldlist(fieldlist, "Number 4", i)
            Addtofieldlist(fieldlist, "Number 5", i)
            Addtofieldlist(fieldlist, "Number 6", i)
            Addtofieldlist(fieldlist, "Number 7", i)
            Addtofieldlist(fieldlist, "Number 8", i)
            Addtofieldlist(fieldlist, "Number 9", i)
            Addtofieldlist(fieldlist, "Number 10", i)
            Addtofieldlist(fieldlist, "Number 11", i)
            Addtofieldlist(fieldlist, "Number 12", i)
            Addtofieldlist(fieldlist, "Number 13", i)
            Addtofieldlist(fieldlist, "Number 14", i)
            Addtofieldlist(fieldlist, "Number 15", i)
            Addtofieldlist(fieldlist, "Number 16", i)
            Addtofieldlist(fieldlist, "Number 17", i)
            Addtofieldlist(fieldlist, "Number 18", i)
            Addtofieldlist(fieldlist, "Number 19", i)
            Addtofieldlist(fieldlist, "Number 20", i)
            Addtofieldlist(fieldlist, "Objects", i)
            Addtofieldlist(fieldlist, "Outline Code 1", i)
            Addtofieldlist(fieldlist, "Outline Code 2", i)
            Addtofieldlist(fieldlist, "Outline Code 3", i)
            Addtofieldlist(fieldlist, "Outline Code 4", i)
            Addtofieldlist(fieldlist, "Outline Code 5", i)
            Addtofieldlist(fieldlist, "Outline Code 6", i)
            Addtofieldlist(fieldlist, "Outline Code 7", i)
            Addtofieldlist(fieldlist, "Outline Code 8", i)
            Addtofieldlist(fieldlist, "Outline Code 9", i)
            Addtofieldlist(fieldlist, "Outline Code 10", i)
            Addtofieldlist(fieldlist, "Outline Level", i)
            Addtofieldlist(fieldlist, "Overallocated", i)
            Addtofieldlist(fieldlist, "Overtime Cost", i)
            Addtofieldlist(fieldlist, "Overtime Work", i)
            ' These are separate entries from "% Complete" and "% Work complete" above, so both
            ' spellings occupy their own slots.
            Addtofieldlist(fieldlist, "Percent Complete", i)
            Addtofieldlist(fieldlist, "Percent Work Complete", i)
            Addtofieldlist(fieldlist, "Physical % Complete", i)
            Addtofieldlist(fieldlist, "Predecessors", i)
            Addtofieldlist(fieldlist, "Preleveled Finish", i)
            Addtofieldlist(fieldlist, "Preleveled Start", i)
            Addtofieldlist(fieldlist, "Priority", i)
            Addtofieldlist(fieldlist, "Project", i)
            Addtofieldlist(fieldlist, "Recurring", i)
            Addtofieldlist(fieldlist, "RegularWork", i)
            Addtofieldlist(fieldlist, "Remaining Cost", i)
            Addtofieldlist(fieldlist, "Remaining Duration", i)
            Addtofieldlist(fieldlist, "Remaining Overtime Cost", i)
            Addtofieldlist(fieldlist, "Remaining Overtime Work", i)
            Addtofieldlist(fieldlist, "Remaining Work", i)
            Addtofieldlist(fieldlist, "Resource Group", i)
            Addtofieldlist(fieldlist, "Resource Initials", i)
            Addtofieldlist(fieldlist, "Resource Names", i)
            Addtofieldlist(fieldlist, "Response Pending", i)
            Addtofieldlist(fieldlist, "Resume", i)
            Addtofieldlist(fieldlist, "Rollup", i)
            Addtofieldlist(fieldlist, "SPI", i)
            Addtofieldlist(fieldlist, "Start", i)
            Addtofieldlist(fieldlist, "Start 1", i)
            Addtofieldlist(fieldlist, "Start 2", i)
            Addtofieldlist(fieldlist, "Start 3", i)
            Addtofieldlist(fieldlist, "Start 4", i)
            Addtofieldlist(fieldlist, "Start 5", i)
            Addtofieldlist(fieldlist, "Start 6", i)
            Addtofieldlist(fieldlist, "Start 7", i)
            Addtofieldlist(fieldlist, "Start 8", i)
            Addtofieldlist(fieldlist, "Start 9", i)
            Addtofieldlist(fieldlist, "Start 10", i)
            Addtofieldlist(fieldlist, "Start Slack", i)
            Addtofieldlist(fieldlist, "Start Variance", i)
            Addtofieldlist(fieldlist, "Status", i)
            Addtofieldlist(fieldlist, "Stop", i)
            Addtofieldlist(fieldlist, "Successors", i)
            Addtofieldlist(fieldlist, "Summary", i)
            Addtofieldlist(fieldlist, "SV", i)
            Addtofieldlist(fieldlist, "SV%", i)
            Addtofieldlist(fieldlist, "TCPI", i)
            Addtofieldlist(fieldlist, "Team Status pending", i)
            Addtofieldlist(fieldlist, "Text 1", i)
            Addtofieldlist(fieldlist, "Text 2", i)
            Addtofieldlist(fieldlist, "Text 3", i)
            Addtofieldlist(fieldlist, "Text 4", i)
            Addtofieldlist(fieldlist, "Text 5", i)
            Addtofieldlist(fieldlist, "Text 6", i)
            Addtofieldlist(fieldlist, "Text 7", i)
            Addtofieldlist(fieldlist, "Text 8", i)
            Addtofieldlist(fieldlist, "Text 9", i)
            Addtofieldlist(fieldlist, "Text 10", i)
            Addtofieldlist(fieldlist, "Text 11", i)
            Addtofieldlist(fieldlist, "Text 12", i)
            Addtofieldlist(fieldlist, "Text 13", i)
            Addtofieldlist(fieldlist, "Text 14", i)
            Addtofieldlist(fieldlist, "Text 15", i)
            Addtofieldlist(fieldlist, "Text 16", i)
            Addtofieldlist(fieldlist, "Text 17", i)
            Addtofieldlist(fieldlist, "Text 18", i)
            Addtofieldlist(fieldlist, "Text 19", i)
            Addtofieldlist(fieldlist, "Text 20", i)
            Addtofieldlist(fieldlist, "Text 21", i)
            Addtofieldlist(fieldlist, "Text 22", i)
            Addtofieldlist(fieldlist, "Text 23", i)
            Addtofieldlist(fieldlist, "Text 24", i)
            Addtofieldlist(fieldlist, "Text 25", i)
            Addtofieldlist(fieldlist, "Text 26", i)
            Addtofieldlist(fieldlist, "Text 27", i)
            Addtofieldlist(fieldlist, "Text 28", i)
            Addtofieldlist(fieldlist, "Text 29", i)
            Addtofieldlist(fieldlist, "Text 30", i)
            ' The Text series ends at 30, the longest numbered series in this list.
            Addtofieldlist(fieldlist, "Total Slack", i)
            Addtofieldlist(fieldlist, "Unique ID", i)
            Addtofieldlist(fieldlist, "Unique ID Predecessors", i)
            Addtofieldlist(fieldlist, "Unique ID Successors", i)
            Addtofieldlist(fieldlist, "VAC", i)
            Addtofieldlist(fieldlist, "WBS", i)
            Addtofieldlist(fieldlist, "WBS predecessors", i)
            Addtofieldlist(fieldlist, "WBS successors", i)
            Addtofieldlist(fieldlist, "Work", i)
            Addtofieldlist(fieldlist, "Work Variance", i)
        Catch ex As Exception
            ' An exception from any append is logged as E1 and swallowed. Execution then continues
            ' into the next Try with i at whatever count was reached, so a partial list is still
            ' copied and bAllFieldsSet still becomes True.
            Logerrormessage("E1", "AddFieldNamesToAllFields")
        End Try
        Try
            ' When i is 0, nothing was appended. In that case fieldnamelist is left unchanged,
            ' bAllFieldsSet is not set and the enterprise step is skipped.
            If i > 0 Then
                ' Copies slot by slot; for example, i = 288 copies fieldlist(0) through
                ' fieldlist(287). fieldnamelist therefore holds only the fixed labels, because the
                ' enterprise entries are appended to fieldlist after this copy.
                For jj As Integer = 0 To i - 1
                    fieldnamelist(jj) = fieldlist(jj)
                Next jj
                ' Set as soon as the fixed labels are copied and before the project checks. It is
                ' therefore True even when the method returns early below because the project
                ' object is missing or non-enterprise.
                bAllFieldsSet = True
                ' Without a project object its type cannot be read. The method logs this and
                ' returns with only the fixed labels in fieldlist.
                If objproject Is Nothing Then
                    Logthis("objproject is nothing", "AddFieldNamesToAllFields")
                    Exit Sub
                End If
                ' Any project type other than the interop value pjProjectTypeNonEnterprise
                ' continues to the enterprise step.
                If objproject.Type = Microsoft.Office.Interop.MSProject.PjProjectType.pjProjectTypeNonEnterprise Then Exit Sub ' does not use these fields
                ' With a count of 0 or less, neither the separator nor any enterprise name is
                ' appended.
                If enterprisefieldcount > 0 Then
                    ' The dashed separator is an ordinary entry that takes a slot through the same
                    ' counter. After a full fixed list of 288 it would land at slot 288, between
                    ' the fixed labels and the enterprise names.
                    Addtofieldlist(fieldlist, "------Enterprise------", i)
                    ' jj runs from 0 through enterprisefieldcount inclusive. For example, a count
                    ' of 3 appends enterprisefields(0) to enterprisefields(3), which is four
                    ' entries, so the array must hold valid entries up to that index.
                    For jj As Integer = 0 To enterprisefieldcount
                        ' Each enterprise name extends fieldlist past the separator. Because i is
                        ' local, callers are not told how far the list now runs.
                        Addtofieldlist(fieldlist, enterprisefields(jj), i)
                    Next jj
                End If


            End If
        Catch ex As Exception
            ' A failure in the copy or enterprise step is logged as E3 and swallowed. Entries
            ' appended before the failure stay in fieldlist, and bAllFieldsSet keeps any value
            ' already set above.
            Logerrormessage("E3", "AddFieldNamesToAllFields")
        End Try
    End Sub


End Module
