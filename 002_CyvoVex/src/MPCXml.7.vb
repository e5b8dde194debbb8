' Draws dependency links between task lines on the late-bound milestone chart object held in
' objmilestones, and places SPI values or markers on those lines. DoSuccessorsxml walks every task
' and, for each of up to five successor slots, asks TargetTaskxml for the target task number
' stored in the matching successor1 to successor5 array, then hands the pair to
' AddVerticalConnector. PutOutSpiPercentageBarXML either writes a numeric SPI through SetSpi or,
' when spibartype is "date", hands off to PutOutSpiPercentageBarDateXML, which stamps a date onto
' marker symbols. All routines share the global FNname and errortext. They report failures through
' Logerrormessage with short codes and do not rethrow.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports MilesProjD

Partial Module MPCXml
    ''' <summary>
    ''' Draws link connectors for up to five successors per task. Any exception inside a per-task
    ''' block logs its code and ends the whole task loop through Exit For, so no later task gets
    ''' links.
    ''' </summary>
    Public Sub DoSuccessorsxml()
        Dim i As Integer
        Dim isns As Integer
        Dim trgt As Integer
        Dim starttask As Integer
        Dim finishtask As Integer
        Dim symbolname As String
        Dim typ As Integer
        Dim statusbartext As String
        Dim sipos, fipos As Integer
        Dim indpos As Integer
        Dim mypos As Integer
        Dim j As Integer
        Dim missymb As Object
        FNname = "DoSuccessorsxml"
        Logthis("1", "DoSuccessorsxml")
        ' missymb is typed Object, so calls such as SetShowLinks and getsymbolproperty are
        ' resolved at run time, which Option Strict Off allows.
        missymb = objmilestones
        ' When DontDoLinks is 1, even the show-links setting is skipped; control goes straight to
        ' the cleanup that sets errortext and releases the local reference.
        If DontDoLinks = 1 Then GoTo leavesub

        Try
            FNname = "DoSuccessorsxml"
            If Len(SelectionFlag) > 3 Then
                If FixedUpText(SelectionFlag) <> "alltasks" Then
                End If
            End If
            ' A zero value switches link display off and any other value switches it on. A failure
            ' here logs E1 and skips all link drawing.
            If ganttshowdependencies = 0 Then
                missymb.SetShowLinks("off")
            Else
                missymb.SetShowLinks("on")
            End If
        Catch ex As Exception
            Logerrormessage("E1", "DoSuccessorsxml")
            GoTo leavesub
        End Try
        ' Task lines are numbered from 1. Each task first gets a symbol scan, then five successor
        ' blocks chained in order by the nextsuc labels.
        For i = 1 To totaltasks
            Try
                errortext = "Start"
                statusbartext = "Pass 2. Task: " & i & " Of: " & totaltasks
                Refreshstatusform(statusbartext)
                starttask = SmartStringToInt(missymb.getnumberofsymbolsinline(i), 1)
                finishtask = plannedfinishsymbolindex(i)
                fipos = 1
                If finishtask < 1 Then finishtask = 1
                ' With no symbols on the line, Exit Try leaves only this scan block; the successor
                ' blocks below still run for the task.
                If starttask <= 0 Then Exit Try
                For j = 1 To starttask
                    symbolname = missymb.getsymbolproperty(i, j, "Date")
                    typ = SmartStringToInt(missymb.getsymbolproperty(i, j, "SymbolType"), 1)
                    ' algorithmically find appropriate start and finish points for dependency links
                    If typ = 2 Or typ = 4 Then finishtask = j
                    If typ = 1 Or typ = 3 Then fipos = j
                    If typ = 11 Then
                        finishtask = j
                        fipos = j
                    End If
                Next j
            Catch ex As Exception
                Logerrormessage("E2", "DoSuccessorsxml")
                Exit For
            End Try

            Try
                ' Without a successor-count array, Continue For moves on to the next task,
                ' skipping all five blocks.
                If nsuccessors Is Nothing Then Continue For
                ' Block k runs only when the task's successor count is at least k. For a count of
                ' 2, blocks 1 and 2 run, block 3 jumps to nextsuc3, block 4 jumps to nextsuc4 and
                ' block 5 jumps to nextsuc5, so each later block is skipped by its own test.
                If nsuccessors(i) <= 0 Then GoTo nextsuc1
                ' this is the start point
                indpos = 1
                ' this is the end point
                ' get the index for the successor
                trgt = TargetTaskxml(i, indpos)
                ' TargetTaskxml returns -1 for an empty or "none" slot. Such a slot is skipped,
                ' but the later slots for the same task are still tried.
                If trgt < 1 Then GoTo nextsuc1
                mypos = 2
                sipos = 1
                ' This block converts the symbol count with a second argument of 0, while blocks 2
                ' to 5 pass 1.
                isns = SmartStringToInt(missymb.getnumberofsymbolsinline(trgt), 0)
                If isns > 0 Then
                    ' get the milestone index
                    starttask = GetStartSymbolIndex(trgt, isns)
                    finishtask = GetFinishSymbolIndex(trgt, isns)
                    For j = 1 To isns
                        symbolname = missymb.getsymbolproperty(trgt, j, "Date")
                        typ = SmartStringToInt(missymb.getsymbolproperty(trgt, j, "SymbolType"), 1)
                        If typ = 3 Or typ = 1 Then sipos = j
                        If typ = 4 Or typ = 2 Then mypos = j
                    Next j
                End If
                indpos = 1
                ' The connector receives the source task, the slot number, that slot's type entry
                ' and the target task.
                AddVerticalConnector(i, indpos, successor1type(i), trgt)
            Catch ex As Exception
                Logerrormessage("E3", "DoSuccessorsxml")
                Exit For
            End Try
nextsuc1:
            Try
                If nsuccessors Is Nothing Then Continue For
                If nsuccessors(i) <= 1 Then GoTo nextsuc2
                ' this is the start point
                indpos = 2
                ' this is the end point
                trgt = TargetTaskxml(i, indpos)
                If trgt < 1 Then GoTo nextsuc2
                sipos = 1
                mypos = 2
                isns = SmartStringToInt(missymb.getnumberofsymbolsinline(trgt), 1)
                If isns > 0 Then
                    For j = 1 To isns
                        symbolname = missymb.getsymbolproperty(trgt, j, "Date")
                        typ = SmartStringToInt(missymb.getsymbolproperty(trgt, j, "SymbolType"), 1)
                        If typ = 3 Or typ = 1 Then sipos = j
                        If typ = 4 Or typ = 2 Then mypos = j
                    Next j
                End If
                indpos = 2
                ' Same pattern as slot 1, using successor2type for the connector's type.
                AddVerticalConnector(i, indpos, successor2type(i), trgt)

            Catch ex As Exception
                Logerrormessage("E5", "DoSuccessorsxml")
                Exit For
            End Try


nextsuc2:
            Try
                If nsuccessors Is Nothing Then Continue For
                If nsuccessors(i) <= 2 Then GoTo nextsuc3
                ' this is the start point
                indpos = 3
                ' this is the end point
                trgt = TargetTaskxml(i, indpos)
                If trgt < 1 Then GoTo nextsuc3
                sipos = 1
                mypos = 2
                isns = SmartStringToInt(missymb.getnumberofsymbolsinline(trgt), 1)
                If isns > 0 Then
                    For j = 1 To isns
                        symbolname = missymb.getsymbolproperty(trgt, j, "Date")
                        typ = SmartStringToInt(missymb.getsymbolproperty(trgt, j, "SymbolType"), 1)
                        If typ = 3 Or typ = 1 Then sipos = j
                        If typ = 4 Or typ = 2 Then mypos = j
                    Next j
                End If
                indpos = 3

                AddVerticalConnector(i, indpos, successor3type(i), trgt)
            Catch ex As Exception
                Logerrormessage("E6", "DoSuccessorsxml")
                Exit For
            End Try
nextsuc3:
            Try
                If nsuccessors Is Nothing Then Continue For

                If nsuccessors(i) <= 3 Then GoTo nextsuc4
                ' this is the start point
                indpos = 4
                ' this is the end point
                trgt = TargetTaskxml(i, indpos)
                If trgt < 1 Then GoTo nextsuc4
                ' Unlike blocks 2 and 3, this block does not reset sipos and mypos before the
                ' scan, so they can carry values from an earlier block.
                isns = SmartStringToInt(missymb.getnumberofsymbolsinline(trgt), 1)
                If isns > 0 Then
                    For j = 1 To isns
                        symbolname = missymb.getsymbolproperty(trgt, j, "Date")
                        typ = SmartStringToInt(missymb.getsymbolproperty(trgt, j, "SymbolType"), 1)
                        If typ = 3 Or typ = 1 Then sipos = j
                        If typ = 4 Or typ = 2 Then mypos = j
                    Next j
                End If
                indpos = 4
                AddVerticalConnector(i, indpos, successor4type(i), trgt)
            Catch ex As Exception
                Logerrormessage("E7", "DoSuccessorsxml")
                Exit For
            End Try
nextsuc4:
            Try
                If nsuccessors Is Nothing Then Continue For
                If nsuccessors(i) <= 4 Then GoTo nextsuc5
                ' this is the start point
                indpos = 5
                ' this is the end point
                trgt = TargetTaskxml(i, indpos)
                If trgt < 1 Then GoTo nextsuc5
                isns = SmartStringToInt(missymb.getnumberofsymbolsinline(trgt), 1)
                If isns > 0 Then
                    For j = 1 To isns
                        symbolname = missymb.getsymbolproperty(trgt, j, "Date")
                        typ = SmartStringToInt(missymb.getsymbolproperty(trgt, j, "SymbolType"), 1)
                        If typ = 3 Or typ = 1 Then sipos = j
                        If typ = 4 Or typ = 2 Then mypos = j
                    Next j
                End If
                indpos = 5
                AddVerticalConnector(i, indpos, successor5type(i), trgt)
            Catch ex As Exception
                Logerrormessage("E8", "DoSuccessorsxml")
                Exit For
            End Try
nextsuc5:
        Next i

leavesub:
        errortext = "finish"
        missymb = Nothing
    End Sub
    ''' <summary>
    ''' Maps slot numbers 1 to 5 onto the successor1 to successor5 arrays and returns the stored
    ''' task number for whichtask. For example, successor2(7) holding "12" gives 12 for
    ''' TargetTaskxml(7, 2).
    ''' </summary>
    Public Function TargetTaskxml(ByRef whichtask As Integer, ByRef whichsuccess As Integer) As Integer
        Dim tosn As Integer
        Dim asns As String
        ' 8/15/03 added global error trap
        FNname = "TargetTaskxml"
        Logthis("1", "TargetTaskxml")
        errortext = "Start"
        tosn = -1

        Try
            asns = "none"
            ' Any slot number outside 1 to 5 leaves asns as "none", so the result is -1.
            Select Case whichsuccess
                Case 1
                    ' An array that was never allocated counts as an empty slot; control jumps
                    ' past the conversion with tosn still -1.
                    If successor1 Is Nothing Then GoTo leave1
                    asns = successor1(whichtask)
                Case 2
                    If successor2 Is Nothing Then GoTo leave1
                    asns = successor2(whichtask)
                Case 3
                    If successor3 Is Nothing Then GoTo leave1
                    asns = successor3(whichtask)
                Case 4
                    If successor4 Is Nothing Then GoTo leave1
                    asns = successor4(whichtask)
                Case 5
                    If successor5 Is Nothing Then GoTo leave1
                    asns = successor5(whichtask)
            End Select
            If asns = "none" Then
                tosn = -1
                GoTo leave1
            End If
            ' If CInt throws on non-numeric text, the assignment never completes, so the logged
            ' error path still returns -1.
            tosn = CInt(asns)
        Catch ex As Exception
            Logerrormessage("E1", "TargetTaskxml")
        End Try
leave1:
        errortext = "finish"
        TargetTaskxml = tosn
    End Function
    ''' <summary>
    ''' ntask is the index passed to GetTaskValuexml for reading the task's field, while taskno
    ''' identifies the chart line that receives the value.
    ''' </summary>
    Public Sub PutOutSpiPercentageBarXML(ByRef ntask As Integer, ByRef taskno As Integer)
        Dim spi As Double
        FNname = "PutOutSpiPercentageBarXML"
        errortext = "start, taskno: " & taskno
        Try
            ' The comparison is case-sensitive, so only the exact lowercase "date" selects the
            ' date-marker path; any other setting writes a numeric SPI.
            If spibartype = "date" Then
                PutOutSpiPercentageBarDateXML(ntask, taskno)
                Exit Try
            End If
            ' The field named by spibarstring is read as text and converted to a Double before
            ' SetSpi receives it.
            spi = Smartstringtodouble(GetTaskValuexml(ntask, spibarstring))
            SetSpi(taskno, spi)
        Catch ex As Exception
            Logerrormessage("E1 - task: " & taskno, "PutOutSpiPercentageBarXML")
        End Try

        errortext = "finish"
    End Sub
    ''' <summary>
    ''' Writes the raw field text of the spibarstring column as the date of every type-32 symbol on
    ''' the task's chart line.
    ''' </summary>
    Public Sub PutOutSpiPercentageBarDateXML(ByRef ntaskxml As Integer, ByRef taskno As Integer)
        Dim numsymbols As Integer
        Dim i As Integer
        Dim typ As Integer
        Dim strvalue As String
        Dim missymb As Object
        Try
            missymb = objmilestones
            FNname = "PutOutSpiPercentageBarDateXML"
            ' if the spi bar string is a date string, we need to find the index for the spi marker
            numsymbols = SmartStringToInt(missymb.getnumberofsymbolsinline(taskno), 0)
            ' A line with no symbols returns at once, before the field is read.
            If numsymbols < 1 Then Exit Sub
            strvalue = GetTaskValuexml(ntaskxml, spibarstring)
            ' A value of "na", in any letter case, leaves the existing markers untouched.
            If LCase(strvalue) = "na" Then Exit Sub
            For i = 1 To numsymbols
                typ = SmartStringToInt(missymb.getsymbolproperty(taskno, i, "symboltype"), 1)
                ' Every type-32 symbol on the line receives the same date, not just the first one
                ' found.
                If typ = 32 Then ' its the spi marker
                    missymb.setsymbolproperty(taskno, i, "date", strvalue)
                End If
            Next i
            missymb = Nothing
        Catch ex As Exception
            Logerrormessage("E1 - task: " & taskno, "PutOutSpiPercentageBarDateXML")
        End Try
    End Sub
End Module
