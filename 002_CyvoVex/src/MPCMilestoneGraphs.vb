' Reads each task from the milestone object's loaded XML project and writes it as one chart row,
' with cell values, outline level, tags and date symbols. Tasks are skipped when they have no
' name, sit deeper than the user's outline level, are deselected, or have an empty value in the
' refresh field. Non-summary tasks get one finish symbol. Summary tasks get a start and a finish
' symbol. The shared row counter, currentrow, goes up once per task that passes the first filters,
' and each later call targets that row.
Option Strict Off
Option Explicit On

Module MPCMilestoneGraphs
    ''' <summary>
    ''' tagstring holds the finish tag and tagstringstart holds the start tag, and each is rebuilt
    ''' for every task before the AddSymbol call that takes it; as module fields they keep the last
    ''' task's values between calls.
    ''' </summary>
    Dim tagstring, tagstringfinish, tagstringstart As String
    Dim finishhour, finishminute, starthour, startminute As Integer


    '        GET FINISHING DATE and start date
    Public Sub Finishdatesxml()
        MPCWizMain.FNname = "finishdatesxml"
        MPCMainA.projectrefreshvariable = "uniqueid"
        Dim x, millestaskname, summarystring, mtask, mfinishdate, mstartdate, tstring As String
        Dim t, msummarylevel As Integer

        Dim milestoneobject As Object
        milestoneobject = MPCMainA.objmilestones

        ' This field name fetches each task's key x, which also goes into every symbol tag.
        MPCMainA.projectrefreshvariable = MPCWizFns.FixedUpText(CStr(MPCWizMain.Getregistrysetting("projectrefreshvariable", "uniqueid")))

        Try

            ' When t is 1, only the project summary exists and the loop runs zero times; when t is
            ' 5, f runs from 1 to 4 and reads host tasks 2 to 5.
            t = MPCWizFns.SmartStringToInt(CStr(milestoneobject.milesXMLGetNumberOfTasks), 1)
            If t < 1 Then Exit Sub

            ' Xmlreadfile keeps the host's task f + 1 at slot f; the host's task 1, the project's
            ' summary, has no slot.
            For f As Integer = 1 To t - 1
                msummarylevel = MPCWizFns.SmartStringToInt(CStr(milestoneobject.milesxmlgetoutlinelevel(f + 1)), 1)
                millestaskname = CStr(milestoneobject.milesxmlgetname(f + 1))
                If Len(millestaskname) < 1 Then
                    GoTo nextf
                End If
                mfinishdate = CStr(milestoneobject.milesxmlgetfinish(f + 1))
                mstartdate = CStr(milestoneobject.milesxmlgetstart(f + 1))
                summarystring = "0"
                ' The clamp means level-1 tasks always pass the depth test; with useroutlinelevel
                ' set to 2, a level-3 task is skipped.
                If MPCWizMain.useroutlinelevel < 1 Then MPCWizMain.useroutlinelevel = 1
                If msummarylevel > MPCWizMain.useroutlinelevel Then GoTo nextf
                ' Selection filtering applies only when SelectionFlag is longer than three
                ' characters, and it uses the XML slot f rather than the host index.
                If Len(MPCWizMain.SelectionFlag) > 3 And MPCXml.TaskSelectFlagXML(f) = "0" Then
                    GoTo nextf
                End If

                ' The row is claimed before the key check, so a task whose key is empty still
                ' advances currentrow.
                MPCWizMain.currentrow = MPCWizMain.currentrow + 1
                MPCWizMain.currenttask = MPCWizMain.currentrow
                ' Cancelling leaves mid-loop with currentrow already counting a task that was not
                ' drawn.
                If MPCMainA.bcanceltasks = True Then Exit Sub
                MPCWizMain.Checkforescapekey()


                    x = MPCXml.GetTaskValuexml(f, MPCMainA.projectrefreshvariable)  ' variables are task number and field to find 
                    If Len(x) < 1 Then
                        GoTo nextf
                    End If


                    ' Cells, outline level and tags are written for currentrow before any symbol
                    ' is added to it.
                    MPCXml.PutOutColumnValuesxml(f, MPCWizMain.currentrow)
                    MPCcyvovexmain.SetFixOutlineLevel(MPCWizMain.currentrow, msummarylevel)
                    MPCRefreshTagging.Putouttaskcelltagsxml(MPCWizMain.currentrow, f)

                    ' Both issummary branches below overwrite mtask, so this value only survives
                    ' when issummary is neither "False" nor "True".
                    If MPCWizMain.WhichMain = "customtemplate" Then
                        If MPCWizMain.ptemplatename = "stepbystep" Or MPCWizMain.ptemplatename = "ganttstepbystep" Or MPCWizMain.ptemplatename = "finishdates" Then
                            mtask = CStr(milestoneobject.GetTaskValuexml(f, MPCWizMain.FinishSymbolTextLine1))
                            mtask = MPCWizFns.FormatSymbolText(mtask, MPCWizMain.FinishSymbolTextLine1)
                        Else
                            mtask = millestaskname
                        End If
                    End If


                    ' issummary is compared with the exact strings "False" and "True"; any other
                    ' value, such as an empty string, adds no symbol to the row.
                    tstring = MPCXml.GetTaskValuexml(f, "issummary")


                    If tstring = "False" Then
                        x = MPCXml.GetTaskValuexml(f, MPCMainA.projectrefreshvariable)
                        If MPCWizMain.ptemplatename = "projectreport" Then
                            mtask = MPCXml.GetTaskValuexml(f, "name")
                        Else
                            mtask = MPCXml.GetTaskValuexml(f, MPCWizMain.FinishSymbolTextLine1)
                        End If

                        If tstring = "False" Then

                            If summarystring = "1" Then
                                tagstring = MPCWizFns.GetSymbolTagString(x, "finish", MPCWizMain.FinishSymbolTextLine1, MPCWizMain.FinishSymbolTextLine2, MPCWizMain.FinishSymbolTextLine3, "none")
                                If MPCWizFns.SmarterIsDate(mfinishdate) = True Then
                                    milestoneobject.AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(CDate(mfinishdate)), 4, 0, 0, 0, 0, 0, 0, 0, mtask, "", "", tagstring)

                                End If
                            Else
                            ' A non-summary task gets one style-3 symbol at its finish date; under
                            ' projectreport its label stays the task name read above.
                            tagstring = MPCWizFns.GetSymbolTagString(x, "finish", MPCWizMain.FinishSymbolTextLine1, MPCWizMain.FinishSymbolTextLine2, MPCWizMain.FinishSymbolTextLine3, "none")
                            If MPCWizMain.ptemplatename <> "projectreport" Then
                                mtask = MPCXml.GetTaskValuexml(f, MPCWizMain.FinishSymbolTextLine1)
                            End If
                            If MPCWizFns.SmarterIsDate(mfinishdate) = True Then
                                milestoneobject.AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(CDate(mfinishdate)), 3, 0, 0, 0, 0, 0, 0, 0, mtask, "", "", tagstring)

                            End If
                        End If


                            ' RollUpToSummaryBar is set on symbol 1 of the row even when no date
                            ' parsed and no symbol was added.
                            milestoneobject.setsymbolproperty(MPCWizMain.currentrow, 1, "RollUpToSummaryBar", "On")
                        End If
                    End If

                    ' A summary task gets a style-1 start symbol and a style-2 finish symbol, and
                    ' each is skipped when its date does not parse.
                    If tstring = "True" Then
                        ' The value "none" means no text field is chosen, so the task name is
                        ' used.
                        If MPCWizMain.FinishSymbolTextLine1 <> "none" Then
                            mtask = MPCXml.GetTaskValuexml(f, MPCWizMain.FinishSymbolTextLine1)
                            mtask = MPCWizFns.FormatSymbolText(mtask, MPCWizMain.FinishSymbolTextLine1)
                        Else
                            mtask = millestaskname
                        End If
                        tagstringstart = MPCWizFns.GetSymbolTagString(x, "Start", MPCWizMain.FinishSymbolTextLine1, MPCWizMain.FinishSymbolTextLine2, MPCWizMain.FinishSymbolTextLine3, "none")
                        If MPCWizFns.SmarterIsDate(mstartdate) = True Then
                            milestoneobject.AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(CDate(mstartdate)), 1, 1, 2, 0, 0, 0, 0, 0, mtask, "", "", tagstringstart)

                        End If

                    If MPCWizFns.SmarterIsDate(mfinishdate) = True Then
                        ' The finish symbol has no text, and its tag is the key plus ",Finish";
                        ' key 42 gives "42,Finish".
                        milestoneobject.AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(CDate(mfinishdate)), 2, 0, 0, 0, 0, 0, 0, 0, "", "", "", x & ",Finish")
                    End If
                End If
                ' The status shows the row count rather than the task index, so after three drawn
                ' rows it reads "Task:3".
                tstring = "Task:" & CStr(MPCWizMain.currentrow)
                Call MPCWizFns.Refreshstatusform(tstring)

                MPCWizFns.Checkfornewpage()

nextf:
            Next f

            Exit Sub

        Catch ex As Exception
            ' Any exception ends the whole loop, so the remaining tasks are not drawn, and only
            ' "E1" with the routine name is logged.
            tstring = "E1"
            MPCWizFns.Logerrormessage(tstring, "finishdatesxml")
        End Try
    End Sub


End Module
