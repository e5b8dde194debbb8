' Reads a schedule from an XML file through the late-bound milestones object held by MPCMainA,
' then turns coded task-name codes into titles, colours and symbol settings that are written back
' to chart rows. GetTitles must run before GetTaskColor or GetTaskTitle, because it fills the
' lookup lists and sets numberoftasknames, which bounds their search. Module-level arrays, indexed
' by section (0 to Maxsections) and then by task, hold dates, durations, percentages and symbol
' text shared across the module's routines. Most routines write their name to the shared FNname
' field before doing any work.
Partial Module MPCCodedsummaryXML

    Public numberofcodedcodes As Integer
    ''' <summary>
    ''' Sizes every per-section array below, so each has slots 0 to 500, which is 501 entries.
    ''' </summary>
    Private ReadOnly Maxsections As Integer = 500

    Private ReadOnly Tasknamelist(500) As String
    Private ReadOnly Tasknamecodelist(500) As String
    Private ReadOnly Tasknamecolor(30) As Color

    Private ReadOnly CodedTypes(Maxsections) As String  'task name codes
    Private ReadOnly Sectioncolors(Maxsections) As Color
    Private ReadOnly Sectiontitles(Maxsections) As String
    Private ReadOnly SectionMilestonesRow(Maxsections) As Integer  'The row numbers for milestones
    Private ReadOnly SectionMilestonestoolboxRow(Maxsections) As Integer  'The row numbers for milestones
    Private ReadOnly Sectionsymbology(Maxsections) As String
    Private ReadOnly ColumnTypes(21) As String
    ''' <summary>
    ''' Indexed as section, task row, column. Columns 0 to 21 line up with ColumnTypes.
    ''' </summary>
    Private ReadOnly ColumnData(Maxsections, 500, 21) As String
    Private ReadOnly Rowstartdates(Maxsections) As String
    Private ReadOnly Rowearliestfinishdates(Maxsections) As String
    Private ReadOnly Rowfinishdates(Maxsections) As String
    Private ReadOnly Finishdates(Maxsections, 500) As String
    Private ReadOnly Startdates(Maxsections, 500) As String
    Private ReadOnly Baselinefinishdates(Maxsections, 500) As String
    Private ReadOnly Baselinestartdates(Maxsections, 500) As String
    Private ReadOnly Percentcompletes(Maxsections, 500) As Double
    Private ReadOnly Durations(Maxsections, 500) As Integer 'row, task
    Private ReadOnly Dayscomplete(Maxsections, 500) As Double 'row, task
    Private ReadOnly Rowbaselinestartdates(Maxsections) As String
    Private ReadOnly Actualfinishdates(Maxsections, 500) As String
    Private ReadOnly Uniqueids(Maxsections, 500) As String
    Private ReadOnly Rowbaselinefinishdates(Maxsections) As String
    Private ReadOnly SymbolText(Maxsections, 500) As String
    Private ReadOnly SymbolNote2(Maxsections, 500) As String
    Private ReadOnly Numberofmilestones(Maxsections) As Integer  'For each row....milestones
    ''' <summary>
    ''' The scratch fields from here down hold state shared between routines in this partial module
    ''' while one task is being processed.
    ''' </summary>
    Dim Fullcodetext As String
    Dim CodeText As String
    Dim CodeLen As Integer
    Dim NMilestonexx As Integer
    Dim SymbolNumber As Integer
    Dim UID As String
    Dim TaskTitle As String
    Dim Mdate As String
    Dim Nmilestones As Integer
    Public currentcodeindex As Integer
    Public currentcode As String
    Dim Afinish As String
    Dim Bfinish As String
    Private ReadOnly Nmiles As Integer
    Dim SymText As String
    Dim SymbolColor As Integer
    Dim Listmax As Integer
    Dim Tag As String
    Private ReadOnly Milestonesrow As Integer
    Dim Width As Double
    Dim Percentcomplete As Double
    Dim Projtask As Integer
    Dim Symboltype As Integer
    Dim y As Integer

    ''' <summary>
    ''' Works in two stages: loading the file, then pulling the fields of each task one by one.
    ''' </summary>
    Public Sub XmlreadfileCoded()
        Dim Itask As Integer 'Task number, row in array 0 is summary task row
        Dim objMiles As Object = MPCMainA.objmilestones

        ' Each stage has its own Try, so a failure while loading is logged as E1 and the task loop
        ' still runs against whatever the object holds.
        Try
            MPCRefreshmain.MilesSetStatusMessage($"Reading XML file.  This can take several minutes.  The status bar will display status as the file is being interpreted.", "", "")
            objMiles.milesXMLReadFile()
        Catch ex As Exception
            Logerrormessage("E1", "xmlreadfile")
        End Try

        Try
            XMLnumberoftasks = SmartStringToInt(CStr(objMiles.milesXMLGetNumberOfTasks()), 10)
            ' Tasks are numbered from 1. When the count is 0 or less, the loop body never runs.
            For Itask = 1 To XMLnumberoftasks
                ' Checking for the escape key on each pass lets a long read be interrupted between
                ' tasks.
                Checkforescapekey()
                XMLGetFields(Itask)
                MPCRefreshmain.MilesSetStatusMessage("Getting fields, task: " & CStr(Itask), "", "")
            Next
        Catch ex As Exception
            Logerrormessage("E2", "xmlreadfile")
        End Try

        objMiles = Nothing
    End Sub

    ''' <summary>
    ''' Values from 1 to 32 are returned as given. Any other value goes through the Select, and for
    ''' example 40 reaches Case Else and yields 1.
    ''' </summary>
    Private Function Optimizedsymbology(symbologytype As Integer) As Integer
        Optimizedsymbology = symbologytype
        If symbologytype < 1 Or symbologytype > 32 Then
            Select Case symbologytype
                Case 1 'Add red top chevron
                    Optimizedsymbology = 1
                Case 2 ' add red top arrow
                    Optimizedsymbology = 1
                Case 3 'Add swoosh down to red spike
                    Optimizedsymbology = 1
                Case 4 'Change up red spike to 9
                    Optimizedsymbology = 1
                Case 5 ' Change previously putatively red diamond
                    Optimizedsymbology = 3
                Case 6 ' 'add star block shapes
                    Optimizedsymbology = 4
                Case 7 'Add chevron
                    Optimizedsymbology = 5
                Case 8 'delete arrow
                    Optimizedsymbology = 3
                Case 9 'Delete ellipse/oval
                    Optimizedsymbology = 6
                Case 10 'Delete triangle
                    Optimizedsymbology = 7
                Case 11 'Delete up chevron
                    Optimizedsymbology = 9
                Case Else
                    Optimizedsymbology = 1
            End Select
        End If
    End Function

    ''' <summary>
    ''' Acts on the shared currenttask. The 1 passed last goes to the object's setpercentcomplete
    ''' along with the task and value.
    ''' </summary>
    Private Sub MilesSetPercentCompleteCodedSummary2(percentcomplete As Double)

        Try
            FNname = "MilesSetPercentCompleteCodedSummary2"
            errortext = "percent complete"
            ' Values outside 0 to 100 are dropped without an error. For example, 150 leaves the
            ' task's percentage unchanged.
            If percentcomplete >= 0 And percentcomplete <= 100 Then
                Dim objMiles As Object
                objMiles = MPCMainA.objmilestones
                objMiles.setpercentcomplete(currenttask, percentcomplete, 1)
                objMiles = Nothing
            End If

        Catch ex As Exception
            Logerrormessage("E1", "MilesSetPercentCompleteCodedSummary2")
        End Try

    End Sub
    ''' <summary>
    ''' Writes the same unique-id string as the tag of columns 1 to 20 of the row. The row argument
    ''' is not changed, even though it is passed ByRef.
    ''' </summary>
    Private Sub PutouttaskcelltagsCodedSummary(ByRef currentrow As Integer, uniqueidstring As String)
        FNname = "putouttaskcelltagsCodedSummary"
        'Handles all of the column tags for new task, plus these extras
        'extracodetaskname

        For Ict = 1 To 20
            Dim objMiles As Object
            objMiles = MPCMainA.objmilestones
            objMiles.putcelltag(currentrow, Ict, uniqueidstring)
            objMiles = Nothing
        Next Ict
    End Sub
    ''' <summary>
    ''' Matching ignores case and surrounding spaces, and the first match wins. If no code matches,
    ''' including when the list is empty, the result is red.
    ''' </summary>
    Private Function GetTaskColor(ByRef types As String) As Color
        FNname = "GetTaskColor"
        GetTaskColor = Color.Red
        For p = 1 To numberoftasknames
            If Trim(LCase(types)) = Trim(LCase(Tasknamecodelist(p))) Then
                GetTaskColor = Tasknamecolor(p)
                Exit Function
            End If
        Next p
    End Function
    ''' <summary>
    ''' On a match this returns the trimmed coded title in its original case, not the lower-cased
    ''' copy in Tasknamelist. With no match, the input code comes back unchanged.
    ''' </summary>
    Private Function GetTaskTitle(ByRef types As String) As String
        FNname = "GetTaskTitle"
        GetTaskTitle = types
        For p = 1 To numberoftasknames
            If Trim(LCase(types)) = Trim(LCase(Tasknamecodelist(p))) Then
                GetTaskTitle = Trim(codedtitle(p))
                Exit Function
            End If
        Next p
    End Function
    ''' <summary>
    ''' The test runs on the text after FixedUpText. InStr here is case-sensitive unless Option
    ''' Compare Text is set, so for example "actualfinish" matches through "finish".
    ''' </summary>
    Private Function Isstatusdatefield(ByVal statusfield As String) As Boolean
        FNname = "IsStatusDateField"
        Isstatusdatefield = False
        statusfield = FixedUpText(statusfield)
        If InStr(statusfield, "date") > 0 Or InStr(statusfield, "finish") > 0 Then
            Isstatusdatefield = True
        End If
    End Function
    ''' <summary>
    ''' Fills slots 1 to numberofcodedcodes; slot 0 stays unused. Codes and titles are stored
    ''' trimmed and lower-cased so the lookups compare like with like.
    ''' </summary>
    Private Sub GetTitles()
        FNname = "GetTitles"

        'Gets the titles and matches them up to their assigned colors
        Dim p As Integer
        For p = 1 To numberofcodedcodes
            ' The stored integer is read as a packed ARGB value.
            Tasknamecolor(p) = Color.FromArgb(codedcolor(p))
            Tasknamecodelist(p) = Trim(LCase(codedcode(p)))
            Tasknamelist(p) = Trim(LCase(codedtitle(p)))
        Next p
        ' The lookups scan only the slots filled above.
        numberoftasknames = numberofcodedcodes
    End Sub
    ''' <summary>
    ''' Changes the symbol whose index equals the row's current symbol count. Every argument is
    ''' ByRef, so a value replaced by a default here is also replaced in the caller's variable.
    ''' </summary>
    Private Sub Setsymprops(ByRef Row As Integer, ByRef Textpos As Integer, ByRef Datepos As Integer, ByRef Symsize As Double, ByRef Verticallevel As Integer, ByRef Symtype As Integer, ByRef Symcolor As Integer)
        FNname = "setsymprops"

        Try

            Dim symnumb As Integer
            Dim objMiles As Object
            objMiles = MPCMainA.objmilestones
            ' If the count cannot be read as a number, 0 is used as the symbol index.
            symnumb = SmartStringToInt(CStr(objMiles.getnumberofsymbolsinline(Row)), 0)


            ' Text and date positions must be 1 to 13; anything else becomes 1.
            If Textpos < 1 Or Textpos > 13 Then
                Textpos = 1
            End If
            If Datepos < 1 Or Datepos > 13 Then
                Datepos = 1
            End If
            objMiles.setsymbolproperty(Row, symnumb, "SymbolTextposition", Textpos)
            objMiles.setsymbolproperty(Row, symnumb, "SymbolDateposition", Datepos)

            ' Sizes outside 0.2 to 5 reset to 1. For example, 7 becomes 1, and so does 0.1.
            If Symsize < 0.2 Or Symsize > 5 Then
                Symsize = 1
            End If
            objMiles.setsymbolproperty(Row, symnumb, "symbolsize", Symsize)

            ' Symbol types are kept within 1 to 64. The colour on the next line is passed through
            ' without any check.
            If Symtype < 1 Or Symtype > 64 Then
                Symtype = 1
            End If
            objMiles.setsymbolproperty(Row, symnumb, "symboltype", Symtype)
            objMiles.setsymbolproperty(Row, symnumb, "symbolcolor", Symcolor)
            ' The vertical level must fall between -5 and 5. For example, 6 and -8 both become 0.
            If Verticallevel > 5 Then
                Verticallevel = 0
            End If
            If Verticallevel < -5 Then
                Verticallevel = 0
            End If
            objMiles.setsymbolproperty(Row, symnumb, "verticallevel2", Verticallevel)

            objMiles = Nothing
        Catch ex As Exception
            Logerrormessage("E1", "setsymprops")
        End Try

    End Sub
End Module
