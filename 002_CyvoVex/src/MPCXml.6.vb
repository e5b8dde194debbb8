' Lays out tasks that were parsed from XML onto the milestone chart object, then builds successor
' lists from each task's first predecessor. PutOutTasksXML runs two passes over the module's
' parallel xml arrays. The first pass only counts the tasks that pass the filters so that
' AllocTaskMemory can be sized. The second pass applies the same filters and draws each task, its
' column values and its page. DoSuccessorsxml and a chart refresh follow. GetSuccessorsXML inverts
' predecessor links into up to five successor slots per task, using getfirstpred and
' GrowSuccessorArray, and it shares the currenttask counter in MPCWizMain.
Option Strict Off
Option Explicit On
Partial Module MPCXml


    ''' <summary>
    ''' Draws every XML task that passes the filters. Its counters (currenttask, totaltasks,
    ''' currentrow) and its page settings are left on the shared MPCWizMain and MPCMainA state for
    ''' later code.
    ''' </summary>
    Public Sub PutOutTasksXML()
        Dim numberoflines, tasknumber, startpage As Integer
        Dim numberofSUMMARYBARs As Integer
        Dim oldPage As Integer
        Dim currentpage As Integer
        Dim numberoftasks As Integer
        Dim dummyvar As Object

        ' ReDim Preserve to bound 1 also truncates any longer array left from an earlier run, and
        ' the drawing pass grows it again task by task.
        ReDim Preserve plannedfinishsymbolindex(1)

        With MPCMainA.objMilestones
            MPCWizMain.FNname = "PutOutTasksXML"
            MPCMainA.errortext = "start"
            MPCMainA.currentpage = 1
            ' All ten left and right column character counters start at zero for this run.
            MPCWizMain.columncharsleft1 = 0
            MPCWizMain.columncharsleft2 = 0
            MPCWizMain.columncharsleft3 = 0
            MPCWizMain.columncharsleft4 = 0
            MPCWizMain.columncharsleft5 = 0
            MPCWizMain.columncharsright1 = 0
            MPCWizMain.columncharsright2 = 0
            MPCWizMain.columncharsright3 = 0
            MPCWizMain.columncharsright4 = 0
            MPCWizMain.columncharsright5 = 0
            startpage = 0
            ' For date-sensitive charts, symbol and connector fills follow status.
            If MPCWizMain.isDateSensitive = 1 Then
                Call .setsymbolfilltostatus("on")
                Call .setconnectorfilltostatus("on")
            End If
            '
            '
            ' get current page
            '
            Try
                numberofSUMMARYBARs = MPCWizFns.SmartStringToInt(.getsummarybardisplay(), False)

                ' A summary bar display of zero sets bSummary, because the display itself is
                ' forced to 2 further down.
                If numberofSUMMARYBARs = 0 Then
                    MPCWizMain.bSummary = True
                End If
                '
                ' PAGE BREAK
                '
                ' set for most lines
                '
                If MPCWizMain.LinesPerPage > 0 And MPCWizMain.LinesPerPage < 300 Then
                    If MPCWizMain.majortypestring <> "custom" Then
                        .setlinesperpage(MPCWizMain.LinesPerPage)
                    End If
                End If
                '
                ' go to first page
                '
                MPCMainA.newPage = 1
                MPCMainA.currentpage = 1
                '
                ' initialize current page
                ' reset escape key
                '
                .ResetEscapeKey()
                MPCWizMain.currenttask = 0
                ' Set summary bar display back to 2 if $0=0
                .SetSummaryBarDisplay(2)
                .SetHideBaselineSummaryBar("off")
                MPCMainA.totaltasks = 0
                MPCWizMain.currenttask = 0
                ' Check to see if there are any tasks in this xml file
            Catch exc As Exception
                MPCWizFns.Logerrormessage("E1", "PutOutTasksXML")
            End Try

            ' The count comes from the chart object and is used only for the empty check. Both
            ' loops run over XMLnumberoftasks instead.
            numberoflines = MPCWizFns.SmartStringToInt(.milesXMLGetNumberOfTasks(), 10)

            If numberoflines < 1 Then
                MsgBox("No tasks in this xml file")
                Call MPCWizFns.Logerrormessage("No Tasks Found in XML file", " ")
                Call MPCWizMain.CleanupAndEnd()
            End If

            Try
                ' Counting pass. It uses the same filters as the drawing pass, so currenttask ends
                ' as the number of tasks to allocate. For example, with 10 named tasks, 2 above
                ' the outline level and none deselected, 8 are allocated.
                For tasknumber = 1 To XMLnumberoftasks
                    '
                    ' skip if empty
                    '
                    If Len(xmlTaskName(tasknumber)) >= 1 Then
                        If MPCWizMain.majortypestring = "gantt" And MPCWizMain.ptemplatename = "criticaltasks" Then
                            If xmlISCritical(tasknumber) <> True Then
                                GoTo nextloopfirst
                            End If
                        End If
                        ' Make sure tasks that have 0 select flag are not selected
                        If Len(MPCWizMain.SelectionFlag) > 3 And TaskSelectFlagXML(tasknumber) = "0" Then
                            GoTo nextloopfirst
                        End If
                        '
                        ' Add fix to exclude tasks that are higher level than the oultine level
                        '
                        If xmlOutlineLevel(tasknumber) > MPCWizMain.useroutlinelevel Then
                            GoTo nextloopfirst
                        End If
                        MPCWizMain.currenttask = MPCWizMain.currenttask + 1

                        Call MPCWizFns.Refreshstatusform("Task" & CStr(MPCWizMain.currenttask))
                    End If
nextloopfirst:
                Next
            Catch exc As Exception
                MPCWizFns.Logerrormessage("E2", "PutOutTasksXML")
                ' After an error the jump skips both the decrement and the allocation, so the
                ' drawing pass covers the full XMLnumberoftasks with no fresh allocation.
                GoTo skipalloc
            End Try

            ' This decrement happens only after the counting pass succeeds. With 10 tasks,
            ' counting covers 1..10 and drawing covers 1..9.
            XMLnumberoftasks = XMLnumberoftasks - 1
            numberoftasks = MPCWizMain.currenttask
            Call MPCcyvovexmain.AllocTaskMemory(numberoftasks)
skipalloc:
            ' Reset so the drawing pass renumbers the accepted tasks from 1.
            MPCWizMain.currenttask = 0

            Call MPCWizFns.Refreshstatusform("Allocating memory" & CStr(startpage))

            Try
                ' Drawing pass. Each accepted task gets the next line number in totaltasks.
                For tasknumber = 1 To XMLnumberoftasks
                    If xmlTaskName(tasknumber) = "" Then
                        ' empty task
                    Else
                        '
                        ' check for escape key
                        '
                        MPCWizMain.Checkforescapekey()
                        ' CriticalTasksChartType
                        If MPCWizMain.majortypestring = "gantt" And MPCWizMain.ptemplatename = "criticaltasks" Then
                            If xmlISCritical(tasknumber) <> True Then
                                GoTo nextlooplast
                            End If
                        End If
                        If xmlOutlineLevel(tasknumber) > MPCWizMain.useroutlinelevel Then
                            GoTo nextlooplast
                        End If

                        ' A cancel jumps straight to finish, skipping DoSuccessorsxml and the
                        ' chart refresh.
                        If MPCMainA.bcanceltasks Then
                            GoTo finish
                        End If

                        ' Make sure tasks that have 0 select flag are not selected
                        If Len(MPCWizMain.SelectionFlag) > 3 And TaskSelectFlagXML(tasknumber) = "0" Then
                            GoTo nextlooplast
                        End If

                        ' totaltasks and currenttask rise together, and the index arrays are grown
                        ' to one past the current task before anything is written into them.
                        MPCMainA.totaltasks = MPCMainA.totaltasks + 1
                        MPCWizMain.currenttask = MPCWizMain.currenttask + 1
                        ReDim Preserve UniqueID(MPCWizMain.currenttask + 1)

                        ReDim Preserve plannedfinishsymbolindex(MPCWizMain.currenttask + 1)

                        If Len(MPCWizMain.SelectionFlag) > 3 And TaskSelectFlagXML(tasknumber) = "0" Then
                            ' Skip Task
                            MPCWizMain.currenttask = MPCWizMain.currenttask - 1
                        Else
                            ReDim Preserve plannedfinishsymbolindex(MPCWizMain.currenttask + 1)
                            ' The order matters: the task and its columns are drawn, the page
                            ' number is set, and only then is that line's page compared with the
                            ' chart's current page, which is switched if it differs.
                            PutOutSingleTaskXML(tasknumber, MPCMainA.totaltasks)
                            PutOutColumnValuesxml(tasknumber, MPCMainA.totaltasks)
                            MPCWizFns.Setcorrectpagenumber(MPCMainA.totaltasks, MPCMainA.objMilestones)
                            oldPage = MPCWizFns.SmartStringToInt(.getcurrentpage(), 1)
                            ' check to see if page changed
                            dummyvar = .getpageoftaskline(MPCMainA.totaltasks)
                            currentpage = MPCWizFns.SmartStringToInt(dummyvar, 1)
                            If oldPage <> currentpage Then
                                Call .setcurrentpage(currentpage)
                            End If
                        End If
                    End If
nextlooplast:
                    ' This runs for skipped tasks too, so the row and the status show the count of
                    ' tasks drawn so far.
                    MPCWizMain.currentrow = MPCWizMain.currenttask
                    Call MPCWizFns.Refreshstatusform("Task: " & CStr(MPCWizMain.currenttask) & " of: " & CStr(numberoftasks))
                Next
            Catch exc As Exception
                MPCWizFns.Logerrormessage("E3", "PutOutTasksXML")
            End Try

            ' Successors are handled only after every task has been drawn, and the chart is
            ' refreshed last.
            Call DoSuccessorsxml()

            Call MPCcyvovexaux.Refreshmilestones()
            numberoflines = MPCWizFns.SmartStringToInt(.getnumberoflines(), 10)
finish:
            MPCMainA.errortext = "Finish"
        End With
    End Sub

    ''' <summary>
    ''' Returns the text before the first comma, so "12,15" gives "12". If indexing the split result
    ''' fails, it returns "".
    ''' </summary>
    Public Function getfirstpred(ByVal predIN As String) As String

        Dim newpred() As String : newpred = Split(predIN, ",")
        Dim i As Integer
        i = 1

        Try
            getfirstpred = newpred(0)
        Catch ex As Exception
            getfirstpred = ""
        End Try

    End Function

    ''' <summary>
    ''' Finds every task whose first listed predecessor equals this task's unique ID, keeps at most
    ''' five, and writes them into the successor slot arrays at index tasknumber.
    ''' </summary>
    Public Sub GetSuccessorsXML(ByRef tasknumber As Integer)
        Dim x, son, found, i As Integer
        Dim successorcount As Integer
        Dim asuccessor(100) As String
        Dim asuctype(100) As Integer
        MPCWizMain.FNname = "GetSuccessors"
        MPCWizFns.Logthis("1", "GetSuccessors")
        found = 0
        Try
            x = xmlUniqueID(tasknumber)
            For i = 1 To XMLnumberoftasks

                ' Check to see if xmlPredecessor = " " then don't do anything
                ' Then look for the predecessor uniqueaddr = the x above and if
                ' found add to list of successors.
                If xmlPredecessorUniqueID(i) = " " Or xmlPredecessorUniqueID(i) = "0" Then
                    GoTo endofloop
                End If
                ' A non-numeric or empty first predecessor is skipped, and the scan goes on.
                If Not IsNumeric(getfirstpred(xmlPredecessorUniqueID(i))) Then GoTo endofloop
                ' A first predecessor that passes IsNumeric but overflows CInt throws. The empty
                ' Catch then ends the scan, and the count found so far is kept.
                son = CInt(getfirstpred(xmlPredecessorUniqueID(i)))
                ' Only the first predecessor is compared. With unique ID 40, a predecessor list of
                ' "40,12" matches but "12,40" does not.
                If x = son Then
                    ' A sixth match stops the scan with the count held at 5, so later tasks are
                    ' never examined.
                    If found >= 5 Then
                        found = 5 ' do not allow more than 5 successors!
                        successorcount = found
                        GoTo backout
                    End If
                    found = found + 1
                    ' The stored successor is the scan index i as text, not the successor's unique
                    ' ID.
                    asuccessor(found) = CStr(i)
                    asuctype(found) = 1
                    successorcount = found
                End If
endofloop:
            Next i
        Catch ex As Exception

        End Try
backout:

        ' These arrays are grown to cover both currenttask + 1 and tasknumber + 1 and are never
        ' shrunk. An out-of-range index in the writes below is caught and logged as E1.
        Dim successorupper As Integer = Math.Max(MPCWizMain.currenttask, tasknumber) + 1
        GrowSuccessorArray(successor1, successorupper)
        GrowSuccessorArray(successor2, successorupper)
        GrowSuccessorArray(successor3, successorupper)
        GrowSuccessorArray(successor4, successorupper)
        GrowSuccessorArray(successor5, successorupper)

        GrowSuccessorArray(successor1type, successorupper)
        GrowSuccessorArray(successor2type, successorupper)
        GrowSuccessorArray(successor3type, successorupper)
        GrowSuccessorArray(successor4type, successorupper)
        GrowSuccessorArray(successor5type, successorupper)

        GrowSuccessorArray(nsuccessors, successorupper)
        ' The count is written before the slot writes so it is set even if they fail.
        nsuccessors(tasknumber) = successorcount

        Try
            ' Slots are filled in order up to the count. For example, a count of 2 fills slots 1
            ' and 2, and slots 3 to 5 keep whatever an earlier call left there.
            If successorcount > 0 Then
                successor1(tasknumber) = asuccessor(1)
                successor1type(tasknumber) = "1"
            End If
            If successorcount > 1 Then
                successor2(tasknumber) = asuccessor(2)
                successor2type(tasknumber) = "1"
            End If
            If successorcount > 2 Then
                successor3(tasknumber) = asuccessor(3)
                successor3type(tasknumber) = "1"
            End If
            If successorcount > 3 Then
                successor4(tasknumber) = asuccessor(4)
                successor4type(tasknumber) = "1"
            End If
            If successorcount > 4 Then
                successor5(tasknumber) = asuccessor(5)
                successor5type(tasknumber) = "1"
            End If
            nsuccessors(tasknumber) = successorcount
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "getsuccessors")
        End Try
        '
        ' End successor processing
        '
        MPCMainA.errortext = "finish"

    End Sub

    ''' <summary>
    ''' Grows an array to the given upper bound while keeping its contents. It does nothing when the
    ''' array is already large enough.
    ''' </summary>
    Private Sub GrowSuccessorArray(Of T)(ByRef arr() As T, ByVal upper As Integer)
        ' OrElse short-circuits, so UBound is never called on an array that is Nothing.
        If arr Is Nothing OrElse UBound(arr) < upper Then
            ReDim Preserve arr(upper)
        End If
    End Sub

End Module
