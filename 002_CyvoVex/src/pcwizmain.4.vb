''' <summary>
''' Builds a shared, module-level list of schedule field names that other code can read from
''' fieldlist. setupxmlfields starts the list with a "none" entry and then hands each name in turn
''' to addtofieldlist, along with the same counter. The names include cost, date, variance and flag
''' fields, plus numbered Number and Text series. The module also holds fnname, which the logging
''' code uses to record which routine is running.
''' </summary>
Module pcwizmain

    'Main variables

    Public fnname As String 'used for logging
    ''' <summary>
    ''' Not sized or cleared here, so what it holds before setupxmlfields runs depends on earlier
    ''' code and on how addtofieldlist treats the array it is given.
    ''' </summary>
    Public fieldlist() As String


    ''' <summary>
    ''' Makes 108 addtofieldlist calls, one for "none" and 107 for field names, all in a fixed
    ''' order, so a name's position in the list is set purely by the order of the calls below.
    ''' </summary>
    Public Sub setupxmlfields()

        Try

            ' Recorded before any work, so a later log entry can be tied to this routine even if a
            ' call below fails.
            fnname = "setupxmlfields"

            pcwizfns.logthis("1", "setupxmlfields")

            ' Starts at zero and is the one counter given to every call, so each entry's place
            ' depends on what addtofieldlist does with it after each call.
            Dim fields As Integer = 0

            ' Goes in first so the list opens with an entry that means no field, ahead of all real
            ' field names.
            addtofieldlist(fieldlist, "none", fields)
            addtofieldlist(fieldlist, "Actual Cost", fields)
            addtofieldlist(fieldlist, "Actual Finish", fields)
            addtofieldlist(fieldlist, "Actual Start", fields)
            addtofieldlist(fieldlist, "ACWP", fields)
            addtofieldlist(fieldlist, "Baseline Cost", fields)
            addtofieldlist(fieldlist, "Baseline Finish ", fields)
            addtofieldlist(fieldlist, "Baseline Start", fields)
            addtofieldlist(fieldlist, "Baseline Work", fields)
            addtofieldlist(fieldlist, "BCWP", fields)
            addtofieldlist(fieldlist, "BCWS", fields)
            addtofieldlist(fieldlist, "Cost", fields)
            addtofieldlist(fieldlist, "Critical", fields)
            addtofieldlist(fieldlist, "CV", fields)
            addtofieldlist(fieldlist, "Duration", fields)
            addtofieldlist(fieldlist, "Early Finish", fields)
            addtofieldlist(fieldlist, "Early Start", fields)
            addtofieldlist(fieldlist, "Finish", fields)
            addtofieldlist(fieldlist, "Finish Variance", fields)
            ' The flags are listed 1 to 20 in numeric order, not text order, so "Flag 10" comes
            ' after "Flag 9".
            addtofieldlist(fieldlist, "Flag 1", fields)
            addtofieldlist(fieldlist, "Flag 2", fields)
            addtofieldlist(fieldlist, "Flag 3", fields)
            addtofieldlist(fieldlist, "Flag 4", fields)
            addtofieldlist(fieldlist, "Flag 5", fields)
            addtofieldlist(fieldlist, "Flag 6", fields)
            addtofieldlist(fieldlist, "Flag 7", fields)
            addtofieldlist(fieldlist, "Flag 8", fields)
            addtofieldlist(fieldlist, "Flag 9", fields)
            addtofieldlist(fieldlist, "Flag 10", fields)
            addtofieldlist(fieldlist, "Flag 11", fields)
            addtofieldlist(fieldlist, "Flag 12", fields)
            addtofieldlist(fieldlist, "Flag 13", fields)
            addtofieldlist(fieldlist, "Flag 14", fields)
            addtofieldlist(fieldlist, "Flag 15", fields)
            addtofieldlist(fieldlist, "Flag 16", fields)
            addtofieldlist(fieldlist, "Flag 17", fields)
            addtofieldlist(fieldlist, "Flag 18", fields)
            addtofieldlist(fieldlist, "Flag 19", fields)
            addtofieldlist(fieldlist, "Flag 20", fields)
            addtofieldlist(fieldlist, "Late Finish", fields)
            addtofieldlist(fieldlist, "Late Start", fields)
            addtofieldlist(fieldlist, "Milestone", fields)
            addtofieldlist(fieldlist, "Name", fields)
            ' Like the flags, the numbered fields run 1 to 20 in numeric order.
            addtofieldlist(fieldlist, "Number 1", fields)
            addtofieldlist(fieldlist, "Number 2", fields)
            addtofieldlist(fieldlist, "Number 3", fields)
            addtofieldlist(fieldlist, "Number 4", fields)
            addtofieldlist(fieldlist, "Number 5", fields)
            addtofieldlist(fieldlist, "Number 6", fields)
            addtofieldlist(fieldlist, "Number 7", fields)
            addtofieldlist(fieldlist, "Number 8", fields)
            addtofieldlist(fieldlist, "Number 9", fields)
            addtofieldlist(fieldlist, "Number 10", fields)
            addtofieldlist(fieldlist, "Number 11", fields)
            addtofieldlist(fieldlist, "Number 12", fields)
            addtofieldlist(fieldlist, "Number 13", fields)
            addtofieldlist(fieldlist, "Number 14", fields)
            addtofieldlist(fieldlist, "Number 15", fields)
            addtofieldlist(fieldlist, "Number 16", fields)
            addtofieldlist(fieldlist, "Number 17", fields)
            addtofieldlist(fieldlist, "Number 18", fields)
            addtofieldlist(fieldlist, "Number 19", fields)
            addtofieldlist(fieldlist, "Number 20", fields)
            addtofieldlist(fieldlist, "Outline Level", fields)
            addtofieldlist(fieldlist, "Percent Complete", fields)
            addtofieldlist(fieldlist, "Percent Work Complete", fields)
            ' The two predecessor link entries stay in this order, UID before Type, even though
            ' the names around them are roughly alphabetical.
            addtofieldlist(fieldlist, "Predecessor Link UID", fields)
            addtofieldlist(fieldlist, "Predecessor Link Type", fields)
            addtofieldlist(fieldlist, "Resource Initials", fields)
            addtofieldlist(fieldlist, "Resource Names", fields)
            addtofieldlist(fieldlist, "Start", fields)
            addtofieldlist(fieldlist, "Start Variance", fields)
            addtofieldlist(fieldlist, "Summary", fields)
            addtofieldlist(fieldlist, "SV", fields)
            ' The text series is longer than the flag and number series and runs from 1 to 30.
            addtofieldlist(fieldlist, "Text 1", fields)
            addtofieldlist(fieldlist, "Text 2", fields)
            addtofieldlist(fieldlist, "Text 3", fields)
            addtofieldlist(fieldlist, "Text 4", fields)
            addtofieldlist(fieldlist, "Text 5", fields)
            addtofieldlist(fieldlist, "Text 6", fields)
            addtofieldlist(fieldlist, "Text 7", fields)
            addtofieldlist(fieldlist, "Text 8", fields)
            addtofieldlist(fieldlist, "Text 9", fields)
            addtofieldlist(fieldlist, "Text 10", fields)
            addtofieldlist(fieldlist, "Text 11", fields)
            addtofieldlist(fieldlist, "Text 12", fields)
            addtofieldlist(fieldlist, "Text 13", fields)
            addtofieldlist(fieldlist, "Text 14", fields)
            addtofieldlist(fieldlist, "Text 15", fields)
            addtofieldlist(fieldlist, "Text 16", fields)
            addtofieldlist(fieldlist, "Text 17", fields)
            addtofieldlist(fieldlist, "Text 18", fields)
            addtofieldlist(fieldlist, "Text 19", fields)
            addtofieldlist(fieldlist, "Text 20", fields)
            addtofieldlist(fieldlist, "Text 21", fields)
            addtofieldlist(fieldlist, "Text 22", fields)
            addtofieldlist(fieldlist, "Text 23", fields)
            addtofieldlist(fieldlist, "Text 24", fields)
            addtofieldlist(fieldlist, "Text 25", fields)
            addtofieldlist(fieldlist, "Text 26", fields)
            addtofieldlist(fieldlist, "Text 27", fields)
            addtofieldlist(fieldlist, "Text 28", fields)
            addtofieldlist(fieldlist, "Text 29", fields)
            addtofieldlist(fieldlist, "Text 30", fields)
            ' The last four entries end the list, after the Text series.
            addtofieldlist(fieldlist, "Unique ID", fields)
            addtofieldlist(fieldlist, "WBS", fields)
            addtofieldlist(fieldlist, "Work", fields)
            addtofieldlist(fieldlist, "Work Variance", fields)

        Catch ex As Exception
            ' Logs the failure and then carries on without rethrowing, so a caller is not told
            ' that the list may have been only partly built. Any entries added before the failure
            ' remain in fieldlist.
            pcwizfns.logerrormessage("E1", "setupxmlfields")
        End Try

    End Sub


End Module
