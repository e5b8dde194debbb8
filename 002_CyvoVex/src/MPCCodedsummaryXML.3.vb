' Rebuilds the coded symbols and bars on a milestone chart from task data read from XML, working
' through the late-bound chart object held in objnumpointer, which Option Strict Off allows. It
' first deletes every symbol on every chart line. It then takes each task's chart row, toolbox row
' and symbology case from 1 to 12, reads its dates, times, percentage and tag strings, and adds up
' to five linked symbols. Each new symbol is addressed by its position after the row's existing
' symbols, so a row's count is read before adding and the row is sorted and refreshed only
' afterwards. Each stage has its own Try block that logs a short code and moves on, and the
' routine ends by reporting when no task was drawn and by refreshing the chart.
Option Strict Off
Option Explicit On
Partial Module MPCCodedsummaryXML


   'Generic strong coding function
   Public Sub PutOutTasksCodedSymbolsAndBars2XML()
      ' thisprojectpointer holds a count of chart lines rather than a project, and
      ' lineindexpointer holds a task's index into the code tables read through
      ' GetCodeIndexforTaskXML.
      Dim thisprojectpointer, lineindexpointer As Integer
      ' Because this is declared as Object, every call on the chart is resolved at run time, so a
      ' misspelt member or wrong argument count fails only when it runs and lands in the nearest
      ' Catch.
      Dim objnumpointer As Object
      Dim sectioncolwidth, linenumberofsymbols As Integer
      Dim linecount, startmilestonesrow, startmilestonestoolboxrow, endingmilestonestoolboxrow As Integer
      Dim prevmilestonesrow As Integer
      Dim symbolindexpointer As Integer
      Dim fileisopen As Boolean
      Dim mylinet(12), thislinetext As String
      Dim prevtitletext As Integer
      Dim earlyfinishdatetext, latefinishdatetext, sectionname, errormessage As String
      Dim earlystartdatetext, latestartdatetext, sectionfinishtitleline2, theTitle As String
      Dim savecurrentpage, tasklinecount, fieldvaluesarepresent, temporaryvalue As Integer
      Dim sectionfinishsymbol, startdatesymbol, baselinefinishsymbol, baselinestartsymbol, statussymbol As String
      Dim finishstartcol, startdcol, statusdate, finishdate, addasamilestone As Boolean
      Dim symbolrow As Integer
      Dim daysbetweendates As Integer
      Dim sectionfinishtexts, sectionstarttexts, statustexts, milestonecateg As String
      Dim sectioncell As String
      Dim sectionstartprefix As String
      Dim sectionfinishtexts1 As String
      Dim sectionstartprefix1 As String
      Dim percentcoloffset As Integer
      Dim percentrowoffset As Integer
      Dim coloffset As Integer
      Dim rowoffset As Integer
      Dim tasksskipped As Boolean
      Dim sectionstarttitleline2 As String
      Dim earlystartrowoffset As Integer
      Dim editedcodesymbolfield As String
      Dim totalnumberofsymbols As Integer
      Dim columnoffset As Integer
      Dim ithiddentextcol As Integer
      Dim earlystartdatetexthour, earlystartdatetextminute, earlyfinishdatetexthour, earlyfinishdatetextminute As Integer
      Dim latestartdatetexthour, latestartdatetextminute, latefinishdatetexthour, latefinishdatetextminute As Integer
      Dim actualstartdatetexthour, actualstartdatetextminute As Integer
      Dim percentage As Double
      Dim errormsg2 As String
      ' Counts the tasks that get through the symbology Select without an exception; if it is
      ' still zero at the end, the "Nothing to display" message is shown.
      Dim tasksymbolcounter As Integer
      ' Becomes the highest chart row that any task maps to; if it stays below 2, nothing is drawn
      ' at all.
      Dim maxstartmilestonesrow As Integer

      mylinet(1) = ""
      ' Must start at zero because the end-of-routine check treats any value below 1 as "nothing
      ' drawn".
      tasksymbolcounter = 0
      errormsg2 = ""
      MPCWizMain.FNname = "PutOutTasksCodedSymbolsAndBars2"

      ' Called before the chart object is read or cleared, so the code tables used by the lookups
      ' below are in place first.
      Call MPCCodedFunctions.CurrentCodesGetSet(1)

      ' All reads and changes below go through this one reference, which is set to Nothing only
      ' after the final refresh.
      objnumpointer = MPCMainA.objmilestones

      'clear data to start
      thisprojectpointer = CInt(SmartStringToInt(objnumpointer.getnumberoflines, 10))
      ' First pass: empties every line on the chart so that a rerun does not stack new symbols on
      ' top of old ones; the line count comes from the chart itself, not from the task list.
      Try
         For linecount = 1 To thisprojectpointer
            ' Each line's page is selected before its symbols are counted and deleted.
            Setthecurrentpagefortask(linecount)
            linenumberofsymbols = CInt(SmartStringToInt(objnumpointer.getnumberofsymbolsinline(linecount), 0))
            ' A line whose symbol count comes back below 1 has nothing to delete and is skipped.
            If linenumberofsymbols < 1 Then Continue For 'try the next line
            ' Deletes from the highest index down to 1, so every index still exists when it is
            ' reached even if a deletion renumbers later symbols; a line with 3 symbols deletes 3,
            ' then 2, then 1.
            For symbolindexpointer = linenumberofsymbols To 1 Step -1
               objnumpointer.deletesymbol(linecount, symbolindexpointer)
            Next
            ' Each cleared line is refreshed on its own before moving to the next.
            objnumpointer.refreshtask(linecount)
         Next
      Catch ex As Exception
         ' The Try wraps the whole loop, so one exception here stops the clearing of every
         ' remaining line, not only the current one; the routine still goes on to draw.
         errormessage = "E1"
         Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2")
      End Try
      'reset symbols
      Try
         thisprojectpointer = CInt(SmartStringToInt(objnumpointer.getnumberoflines, 10))
         ' Keeps Comparecodelength within 3 to 20; any value outside that range, such as 0, 2 or
         ' 25, is replaced by 5.
         If pcwizmain.Comparecodelength < 3 Or pcwizmain.Comparecodelength > 20 Then
            pcwizmain.Comparecodelength = 5
         End If
         ' Page 1 is selected before the rows are scanned.
         objnumpointer.setcurrentpage(1)

         maxstartmilestonesrow = 0
         ' Finds the highest row among all tasks using codedmilestonesrow; the drawing loop below
         ' reads each task's row through SectionMilestonesRow instead.
         For linecount = 1 To MPCXml.XMLnumberoftasks
            lineindexpointer = GetCodeIndexforTaskXML(linecount)
            startmilestonesrow = pcwizmain.codedmilestonesrow(lineindexpointer)
            If startmilestonesrow > maxstartmilestonesrow Then
               maxstartmilestonesrow = startmilestonesrow
            End If
         Next linecount
      Catch ex As Exception
         errormessage = "E2"
         Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2 " & errormsg2)
      End Try
      ' Drawing happens only when some task maps to row 2 or higher; otherwise the whole loop is
      ' skipped, tasksymbolcounter stays 0 and the nothing-to-display message appears.
      If maxstartmilestonesrow >= 2 Then
         ' Writes "x" into column 15 of the highest row found, before any symbol is added.
         objnumpointer.putcell(maxstartmilestonesrow, 15, "x")

         'This section for the 1st set of fields:
         Dim sectiontitlecodeX, sectionfinishcodeX, indexforXXX, cellvalue As String
         Dim columnnumber, rownumber As Integer
         Dim symbolforfinishdate, symbolforstartdate As String
         ' theTitle is the field name whose per-task value supplies the tag strings parsed for
         ' every symbol below.
         theTitle = MPCWizFns.FixedUpText(MPCMainA.projectrefreshvariable)
         ' This prefix is appended to every log entry in the drawing loop and is the text of the
         ' message box guarded by temporaryvalue at the end.
         errormsg2 = " Possible coding errors found on these tasks: "
         temporaryvalue = 0
         ' Second pass: every XML task is handled on its own, and any failure skips just that task
         ' through Continue For.
         For tasklinecount = 1 To MPCXml.XMLnumberoftasks
            Try
               ' Called once per task, before any of that task's lookups or symbols.
               Call MPCWizMain.Checkforescapekey()
               lineindexpointer = GetCodeIndexforTaskXML(tasklinecount)
               ' A code index of 0 means the task has no entry in the code tables, so it gets no
               ' symbols.
               If lineindexpointer = 0 Then Continue For

               ' Tasks mapped to a row below 1 are skipped.
               startmilestonesrow = SectionMilestonesRow(lineindexpointer)
               If startmilestonesrow < 1 Then Continue For

               ' The task's symbology category is turned by Symbologyindex into the case number
               ' used by the Select below.
               milestonecateg = Sectionsymbology(lineindexpointer)
               TaskTitle = Sectiontitles(lineindexpointer)
               symbolrow = Symbologyindex(milestonecateg)
               startmilestonestoolboxrow = SectionMilestonestoolboxRow(lineindexpointer)
               addasamilestone = False
            Catch ex As Exception
               ' Any exception in the lookups above logs E3 and skips the task; E3 is also the
               ' code logged by a failure in case 1.
               errormessage = "E3"
               Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2 " & errormsg2)
               Continue For
            End Try
            'get some extended symbols
            earlystartdatetexthour = 0
            ' All ten hour and minute values are reset for every task, so one task's times never
            ' carry into the next; they stay 0 when IgnoreTimes is nonzero or when a baseline or
            ' actual date does not test as a date.
            earlyfinishdatetexthour = 0
            actualstartdatetexthour = 0
            latestartdatetexthour = 0
            latefinishdatetexthour = 0
            earlystartdatetextminute = 0
            earlyfinishdatetextminute = 0
            actualstartdatetextminute = 0
            latestartdatetextminute = 0
            latefinishdatetextminute = 0
            Try
               ' Times are read only when IgnoreTimes is 0. Start and finish are read without a
               ' date check, so an exception there logs E1a and leaves the remaining times at 0,
               ' but the task is still drawn.
               If MPCMainA.IgnoreTimes = 0 Then
                  earlyfinishdatetexthour = Hour(MPCXml.xmlFinishDate(tasklinecount))
                  earlyfinishdatetextminute = Minute(MPCXml.xmlFinishDate(tasklinecount))
                  earlystartdatetexthour = Hour(MPCXml.xmlStartDate(tasklinecount))
                  earlystartdatetextminute = Minute(MPCXml.xmlStartDate(tasklinecount))

                  If SmarterIsDate(MPCXml.xmlBaselineStartDate(tasklinecount)) Then
                     latestartdatetexthour = Hour(MPCXml.xmlBaselineStartDate(tasklinecount))
                     latestartdatetextminute = Minute(MPCXml.xmlBaselineStartDate(tasklinecount))
                  End If
                  If SmarterIsDate(MPCXml.xmlActualStartDate(tasklinecount)) Then
                     actualstartdatetexthour = Hour(MPCXml.xmlActualStartDate(tasklinecount))
                     actualstartdatetextminute = Minute(MPCXml.xmlActualStartDate(tasklinecount))
                  End If
                  If SmarterIsDate(MPCXml.xmlBaselineFinishDate(tasklinecount)) Then
                     latefinishdatetexthour = Hour(MPCXml.xmlBaselineFinishDate(tasklinecount))
                     latefinishdatetextminute = Minute(MPCXml.xmlBaselineFinishDate(tasklinecount))
                  End If
               End If
            Catch ex As Exception
               errormessage = "E1a"
               Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2")
            End Try

            ' The task's value in the FinishSymbolTextLine1 field becomes the text on the first
            ' symbol each case adds; most later symbols get empty text.
            thislinetext = MPCXml.GetTaskValuexml(tasklinecount, MPCWizMain.FinishSymbolTextLine1)
            If startmilestonesrow < 1 Then Continue For
            ' Read before anything is added for this task, because every index below counts from
            ' it: if the row already holds 4 symbols from earlier tasks, this task's symbols
            ' become 5, 6, 7 and so on.
            totalnumberofsymbols = CInt(SmartStringToInt(objnumpointer.getnumberofsymbolsinline(startmilestonesrow), 0))

            ' A row holding more than 498 symbols gets nothing more, and the task is not counted
            ' in tasksymbolcounter.
            If totalnumberofsymbols <= 498 Then

               ' All five tag lookups parse this one text for different keys; the finish lookup
               ' falls back to FinishSymbolTextLine1, the start lookup to empty strings, and the
               ' baseline and status lookups to "none".
               sectionfinishtexts = MPCXml.GetTaskValuexml(tasklinecount, theTitle)

               sectionfinishsymbol = GetSymbolTagString(sectionfinishtexts, "finish", MPCWizMain.FinishSymbolTextLine1, "", "", "")
               sectionstartprefix = GetSymbolTagString(sectionfinishtexts, "start", "", "", "", "")
               baselinefinishsymbol = GetSymbolTagString(sectionfinishtexts, "baselinefinish", "none", "none", "none", "none")
               baselinestartsymbol = GetSymbolTagString(sectionfinishtexts, "baselinestart", "none", "none", "none", "none")
               ' The key for the status symbol is the status field's own name, so changing the
               ' configured status field also changes which tag is read.
               statussymbol = GetSymbolTagString(sectionfinishtexts, pcwizmain.codedsymbolsandbarsStatusField, "none", "none", "none", "none")

               ' The row's page is selected before symbols are added to it.
               Call Setthecurrentpagefortask(startmilestonesrow)
               ' Each toolbox row takes two columns: toolbox row 3 gives column 5 for start
               ' symbols and column 6 for finish symbols. From toolbox row 33 on, where 65 would
               ' exceed 63, both clamp to 63 and 64, the same pair toolbox row 32 gives.
               ithiddentextcol = startmilestonestoolboxrow * 2 - 1
               columnoffset = startmilestonestoolboxrow * 2
               If ithiddentextcol > 63 Then
                  ithiddentextcol = 63
                  columnoffset = 64
               End If
               ' The status text is kept only when the status field is a date field. Cases 9 and
               ' 12 test it with SmarterIsDate. The percentage then comes from the task's percent
               ' complete.
               sectionfinishtexts1 = " "
               ' When the status field is not a date field, the percentage is parsed from that
               ' field's own value, so a field holding 75 gives 75.
               If Isstatusdatefield(pcwizmain.codedsymbolsandbarsStatusField) Then
                  sectionfinishtexts1 = MPCXml.GetTaskValuexml(tasklinecount, pcwizmain.codedsymbolsandbarsStatusField)
                  percentage = MPCXml.xmlPercentComplete(tasklinecount)
               Else
                  ' A blank or non-numeric value gives 0.
                  percentage = Smartobjecttostringtodouble2(MPCXml.GetTaskValuexml(tasklinecount, pcwizmain.codedsymbolsandbarsStatusField))
               End If

               ' Values outside 1 to 12 fall back to case 1, so Case Else never runs and each task
               ' that reaches this point is drawn by one of the twelve cases.
               If symbolrow < 1 Or symbolrow > 12 Then
                  symbolrow = 1
               End If
               Select Case symbolrow
                  Case 1
                     Try
                        'Finish date only
                        objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlFinishDate(tasklinecount)), columnoffset, startmilestonestoolboxrow, 0, 1, 0, 1, earlyfinishdatetexthour, earlyfinishdatetextminute, thislinetext, "", "", sectionfinishsymbol)
                        ' The finish symbol shows full only at exactly 100 percent; 99.5 gives 0.
                        If percentage = 100 Then
                           objnumpointer.setsymbolproperty(startmilestonesrow, (totalnumberofsymbols + 1), "Percent1Override", 100)
                        Else
                           objnumpointer.setsymbolproperty(startmilestonesrow, (totalnumberofsymbols + 1), "Percent1Override", 0)
                        End If
                     Catch ex As Exception
                        errormessage = "E3"
                        Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2 " & errormsg2)
                        Continue For
                     End Try
                  Case 2
                     Try
                        'Start date only
                        objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, 0, 0, 0, 0, earlystartdatetexthour, earlystartdatetextminute, thislinetext, "", "", sectionstartprefix)
                        ' The percentage is passed on unchanged, with no range check, unlike cases
                        ' 5, 9 and 12.
                        objnumpointer.setsymbolproperty(startmilestonesrow, (totalnumberofsymbols + 1), "Percent1Override", percentage)
                     Catch ex As Exception
                        errormessage = "E4"
                        Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2 " & errormsg2)
                        Continue For
                     End Try
                  Case 3
                     Try
                        'Finish and Start date together
                        objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlFinishDate(tasklinecount)), columnoffset, startmilestonestoolboxrow, 0, 1, 0, 1, earlyfinishdatetexthour, earlyfinishdatetextminute, thislinetext, "", "", sectionfinishsymbol)
                        ' The finish symbol is added first here, so it is index +1 and takes the
                        ' raw percentage, while the start symbol at +2 gets the all-or-nothing
                        ' value.
                        objnumpointer.setsymbolproperty(startmilestonesrow, (totalnumberofsymbols + 1), "Percent1Override", percentage)
                        objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, 0, 0, 0, 0, earlystartdatetexthour, earlystartdatetextminute, thislinetext, "", "", sectionstartprefix)
                        If percentage = 100 Then
                           objnumpointer.setsymbolproperty(startmilestonesrow, (totalnumberofsymbols + 2), "Percent1Override", 100)
                        Else
                           objnumpointer.setsymbolproperty(startmilestonesrow, (totalnumberofsymbols + 2), "Percent1Override", 0)
                        End If
                     Catch ex As Exception
                        errormessage = "E5"
                        Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2 " & errormsg2)
                        Continue For
                     End Try

                  Case 4
                     Try
                        ' Start comes first at index +1 with the raw percentage; the finish at +2
                        ' gets 100 or 0 and carries no text.
                        objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, 0, 0, 0, 0, earlystartdatetexthour, earlystartdatetextminute, thislinetext, "", "", sectionstartprefix)
                        objnumpointer.setsymbolproperty(startmilestonesrow, (totalnumberofsymbols + 1), "Percent1Override", percentage)

                        objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlFinishDate(tasklinecount)), columnoffset, startmilestonestoolboxrow, 0, 1, 0, 1, earlyfinishdatetexthour, earlyfinishdatetextminute, "", "", "", sectionfinishsymbol)
                        If percentage = 100 Then
                           objnumpointer.setsymbolproperty(startmilestonesrow, (totalnumberofsymbols + 2), "Percent1Override", 100)
                        Else
                           objnumpointer.setsymbolproperty(startmilestonesrow, (totalnumberofsymbols + 2), "Percent1Override", 0)
                        End If
                        ' With a baseline start date, the baseline pair is drawn one toolbox row
                        ' down and two columns right of the main pair, as indexes +3 and +4, both
                        ' at 100.
                        If SmarterIsDate(MPCXml.xmlBaselineStartDate(tasklinecount)) = True Then
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlBaselineStartDate(tasklinecount)), ithiddentextcol + 2, startmilestonestoolboxrow + 1, 0, 0, 0, 0, latestartdatetexthour, latestartdatetextminute, thislinetext, "", "", baselinestartsymbol)
                           objnumpointer.setsymbolproperty(startmilestonesrow, (totalnumberofsymbols + 3), "Percent1Override", 100)
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlBaselineFinishDate(tasklinecount)), columnoffset + 2, startmilestonestoolboxrow + 1, 0, 1, 0, 1, latefinishdatetexthour, latefinishdatetextminute, "", "", "", baselinefinishsymbol)
                           objnumpointer.setsymbolproperty(startmilestonesrow, (totalnumberofsymbols + 4), "Percent1Override", 100)
                        End If
                     Catch ex As Exception
                        errormessage = "E6"
                        Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2 " & errormsg2)
                        Continue For
                     End Try

                  Case 5
                     Try
                        '8/15/03
                        objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, totalnumberofsymbols + 2, 0, 0, 0, earlystartdatetexthour, earlystartdatetextminute, thislinetext, "", "", sectionstartprefix)
                        objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlFinishDate(tasklinecount)), columnoffset, startmilestonestoolboxrow, 0, 1, 0, 1, earlyfinishdatetexthour, earlyfinishdatetextminute, "", "", "", sectionfinishsymbol)

                        ' A percentage outside 0 to 100, such as -1 or 150, leaves the start
                        ' symbol's override unset.
                        If percentage >= 0 And percentage <= 100 Then
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 1, "Percent1Override", percentage)
                        End If

                     Catch ex As Exception
                        errormessage = "E7"
                        Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2 " & errormsg2)
                        Continue For
                     End Try

                  Case 6 'baseline source bars
                     Try
                        ' Without a baseline start date this case adds nothing; with one, both
                        ' baseline symbols go on the task's own toolbox row at 100.
                        If SmarterIsDate(MPCXml.xmlBaselineStartDate(tasklinecount)) Then
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlBaselineStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, totalnumberofsymbols + 2, 0, 0, 0, latestartdatetexthour, latestartdatetextminute, thislinetext, "", "", baselinestartsymbol)
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlBaselineFinishDate(tasklinecount)), columnoffset, startmilestonestoolboxrow, 0, 1, 0, 1, latefinishdatetexthour, latefinishdatetextminute, "", "", "", baselinefinishsymbol)
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 1, "Percent1Override", 100)
                           objnumpointer.setsymbolproperty(startmilestonesrow, (totalnumberofsymbols + 2), "Percent1Override", 100)
                        End If
                     Catch ex As Exception
                        errormessage = "E8"
                        Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2 " & errormsg2)
                        Continue For
                     End Try
                  Case 7 'Baseline only
                     Try
                        If SmarterIsDate(MPCXml.xmlBaselineStartDate(tasklinecount)) Then
                           ' Gated on a baseline start date, but the first symbol is the task's
                           ' finish date placed in the start column, paired with the baseline
                           ' finish in the finish column.
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlFinishDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, (totalnumberofsymbols + 2), 0, 0, 0, earlyfinishdatetexthour, earlyfinishdatetextminute, thislinetext, "", "", sectionfinishsymbol)

                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlBaselineFinishDate(tasklinecount)), columnoffset, startmilestonestoolboxrow, 0, 1, 0, 1, latefinishdatetexthour, latefinishdatetextminute, "", "", "", baselinefinishsymbol)
                           ' The finish symbol at +1 is full only at exactly 100 percent, while
                           ' the baseline finish at +2 is always 100.
                           If percentage = 100 Then
                              objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 1, "Percent1Override", 100)
                           Else
                              objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 1, "Percent1Override", 0)
                           End If
                           objnumpointer.setsymbolproperty(startmilestonesrow, (totalnumberofsymbols + 2), "Percent1Override", 100)
                        End If

                     Catch ex As Exception
                        errormessage = "E9"
                        Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2 " & errormsg2)
                        Continue For
                     End Try

                  Case 8
                     Try
                        'start to finish when there is a start baseline earlystartdate 
                        objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, (totalnumberofsymbols + 2), 0, 0, 0, earlystartdatetexthour, earlystartdatetextminute, thislinetext, "", "", sectionstartprefix)
                        objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 1, "Percent1Override", percentage)

                        objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlFinishDate(tasklinecount)), columnoffset, startmilestonestoolboxrow, 0, 1, 0, 1, earlyfinishdatetexthour, earlyfinishdatetextminute, "", "", "", sectionfinishsymbol)

                        If SmarterIsDate(MPCXml.xmlBaselineStartDate(tasklinecount)) = True Then
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlBaselineStartDate(tasklinecount)), ithiddentextcol + 2, startmilestonestoolboxrow + 1, totalnumberofsymbols + 4, 0, 0, 0, latestartdatetexthour, latestartdatetextminute, thislinetext, "", "", baselinestartsymbol)
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlBaselineFinishDate(tasklinecount)), columnoffset + 2, startmilestonestoolboxrow + 1, 0, 1, 0, 1, latefinishdatetexthour, latefinishdatetextminute, "", "", "", baselinefinishsymbol)
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 3, "Percent1Override", 100)
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 4, "Percent1Override", 100)
                        End If
                     Catch ex As Exception
                        errormessage = "E10"
                        Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2 " & errormsg2)
                        Continue For
                     End Try

                  Case 9 'start to actualstart (or finish), 
                     Try
                        ' In the date-field branch the bar runs from actual start to the status
                        ' date, but only when both the actual start and the status text test as
                        ' dates; otherwise the bar starts from the planned start.
                        If Isstatusdatefield(pcwizmain.codedsymbolsandbarsStatusField) = True Then
                           If SmarterIsDate(MPCXml.xmlActualStartDate(tasklinecount)) And SmarterIsDate(sectionfinishtexts1) Then
                              objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlActualStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, totalnumberofsymbols + 2, 0, 0, 0, actualstartdatetexthour, actualstartdatetextminute, thislinetext, "", "", sectionstartprefix)
                              objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 1, "Percent1Override", 100)

                              ' Whole days from actual start to status date: a status date nine
                              ' days after the actual start gives 9, so the status symbol goes at
                              ' the status date in the finish column; the same day or earlier
                              ' gives 0 or less and the status symbol sits on the actual start
                              ' instead.
                              daysbetweendates = DateDiff("d", FormatTheDateString(MPCXml.xmlActualStartDate(tasklinecount)), FormatTheDateString(sectionfinishtexts1))
                              If daysbetweendates > 0 Then
                                 objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(sectionfinishtexts1), columnoffset, startmilestonestoolboxrow, totalnumberofsymbols + 3, 1, 0, 1, 0, 0, "", "", "", statussymbol)
                                 ' The status symbol at index +2 always gets 0 in this case.
                                 objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 2, "Percent1Override", 0)
                              Else
                                 'put status symbol in actual start
                                 objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlActualStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, totalnumberofsymbols + 3, 1, 0, 1,
                                 actualstartdatetexthour, actualstartdatetextminute, "", "", "", statussymbol)
                                 objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 2, "Percent1Override", 0)
                              End If
                              ' The finish symbol is added last, as index +3, in the start column.
                              objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlFinishDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, 0, 1, 0, 1, earlyfinishdatetexthour, earlyfinishdatetextminute, "", "", "", sectionfinishsymbol)
                           Else
                              'start to finish as percent . .
                              objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, totalnumberofsymbols + 2, 0, 0, 0, earlystartdatetexthour, earlystartdatetextminute, thislinetext, "", "", sectionstartprefix)
                              objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 1, "Percent1Override", 100)
                              If SmarterIsDate(sectionfinishtexts1) Then
                                 objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(sectionfinishtexts1), columnoffset, startmilestonestoolboxrow, totalnumberofsymbols + 3, 1, 0, 1, 0, 0, "", "", "", statussymbol)
                              Else
                                 objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlStartDate(tasklinecount)), columnoffset, startmilestonestoolboxrow, totalnumberofsymbols + 3, 1, 0, 1, earlystartdatetexthour, earlystartdatetextminute, "", "", "", statussymbol)
                              End If
                              objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 2, "Percent1Override", 0)
                              objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlFinishDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, 0, 1, 0, 1, earlyfinishdatetexthour, earlyfinishdatetextminute, "", "", "", sectionfinishsymbol)
                           End If
                        Else

                           ' With a non-date status field only two symbols are added, and the
                           ' start's override is set only for percentages from 0 to 100.
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, totalnumberofsymbols + 2, 0, 0, 0, earlystartdatetexthour, earlystartdatetextminute, thislinetext, "", "", sectionstartprefix)
                           If percentage >= 0 And percentage <= 100 Then
                              objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 1, "Percent1Override", percentage)
                           End If
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlFinishDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, 0, 1, 0, 1, earlyfinishdatetexthour, earlyfinishdatetextminute, "", "", "", sectionfinishsymbol)
                        End If
                     Catch ex As Exception
                        errormessage = "E11"
                        Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2 " & errormsg2)
                        Continue For
                     End Try
                  Case 10
                     Try
                        '10 a) start to finish when there is a start baseline date
                        objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, (totalnumberofsymbols + 2), 0, 0, 0, earlystartdatetexthour, earlystartdatetextminute, thislinetext, "", "", sectionstartprefix)
                        objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 1, "Percent1Override", percentage)

                        '10 b) Actual start to finish comes next
                        objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlFinishDate(tasklinecount)), columnoffset, startmilestonestoolboxrow, 0, 1, 0, 1, earlyfinishdatetexthour, earlyfinishdatetextminute, "", "", "", sectionfinishsymbol)
                        If percentage = 100 Then
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 2, "Percent1Override", 100)
                        Else
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 2, "Percent1Override", 0)
                        End If
                        '10 c) and the baseline start to finish, if there is one
                        If SmarterIsDate(MPCXml.xmlBaselineStartDate(tasklinecount)) = True Then
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlBaselineStartDate(tasklinecount)), ithiddentextcol + 2, startmilestonestoolboxrow + 1, 0, 0, 0, 0, latestartdatetexthour, latestartdatetextminute, thislinetext, "", "", baselinestartsymbol)
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 3, "Percent1Override", 100)
                           ' Each baseline symbol is linked horizontally to its counterpart in the
                           ' main pair, +3 to +1 and +4 to +2, with toolboxrow + 1 as the
                           ' connector type value; both calls pass 2 as the extra argument.
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 3, "HorizontalConnection", (totalnumberofsymbols + 1), 2)
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 3, "HorizontalConnectorType", startmilestonestoolboxrow + 1, 2)
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlBaselineFinishDate(tasklinecount)), columnoffset + 2, startmilestonestoolboxrow + 1, 0, 1, 0, 1, latefinishdatetexthour, latefinishdatetextminute, "", "", "", baselinefinishsymbol)
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 4, "Percent1Override", 100)
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 4, "HorizontalConnection", (totalnumberofsymbols + 2), 2)
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 4, "HorizontalConnectorType", startmilestonestoolboxrow + 1, 2)
                        End If

                     Catch ex As Exception
                        errormessage = "E11.5"
                        Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2 " & errormsg2)
                        Continue For
                     End Try
                  Case 11 'Baseline bars with Actual early start to finish
                     Try
                        ' Reverses case 10: the baseline pair sits on the task's own toolbox row
                        ' at +1 and +2, always full, and the actual start and finish go one row
                        ' down at +3 and +4, each linked to its baseline counterpart.
                        If SmarterIsDate(MPCXml.xmlBaselineStartDate(tasklinecount)) Then
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlBaselineStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, (totalnumberofsymbols + 2), 0, 0, 0, latestartdatetexthour, latestartdatetextminute, thislinetext, "", "", sectionstartprefix)
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 1, "Percent1Override", 100)

                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlBaselineFinishDate(tasklinecount)), columnoffset, startmilestonestoolboxrow, 0, 1, 0, 1, latefinishdatetexthour, latefinishdatetextminute, "", "", "", sectionfinishsymbol)
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 2, "Percent1Override", 100)

                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlStartDate(tasklinecount)), (ithiddentextcol + 2), startmilestonestoolboxrow + 1, 0, 0, 0, 0, earlystartdatetexthour, earlystartdatetextminute, thislinetext, "", "", sectionstartprefix)
                           ' Any progress above 0 shows the start full, while the finish is full
                           ' only at exactly 100; 40 percent gives start 100 and finish 0.
                           If percentage > 0 Then
                              objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 3, "Percent1Override", 100)
                           Else
                              objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 3, "Percent1Override", 0)
                           End If
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 3, "HorizontalConnection", (totalnumberofsymbols + 1), 2)
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 3, "HorizontalConnectorType", startmilestonestoolboxrow + 1, 2)

                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlFinishDate(tasklinecount)), (columnoffset + 2), startmilestonestoolboxrow + 1, 0, 1, 0, 1, earlyfinishdatetexthour, earlyfinishdatetextminute, "", "", "", sectionfinishsymbol)
                           If percentage = 100 Then
                              objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 4, "Percent1Override", 100)
                           Else
                              objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 4, "Percent1Override", 0)
                           End If
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 4, "HorizontalConnection", (totalnumberofsymbols + 2), 2)
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 4, "HorizontalConnectorType", startmilestonestoolboxrow + 1, 2)
                        End If

                     Catch ex As Exception
                        errormessage = "E12"
                        Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2 " & errormsg2)
                        Continue For
                     End Try

                  Case 12 'start to actualstart
                     Try
                        ' Same three-symbol layout as case 9 when the status field is a date
                        ' field, followed by an optional baseline pair.
                        If Isstatusdatefield(pcwizmain.codedsymbolsandbarsStatusField) = True Then
                           If SmarterIsDate(MPCXml.xmlActualStartDate(tasklinecount)) And SmarterIsDate(sectionfinishtexts1) Then
                              objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlActualStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, (totalnumberofsymbols + 2), 0, 0, 0, actualstartdatetexthour, actualstartdatetextminute, thislinetext, "", "", sectionstartprefix)
                              objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 1, "Percent1Override", 100)
                              daysbetweendates = DateDiff("d", FormatTheDateString(MPCXml.xmlActualStartDate(tasklinecount)), FormatTheDateString(sectionfinishtexts1))
                              If daysbetweendates > 0 Then
                                 objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(sectionfinishtexts1), columnoffset, startmilestonestoolboxrow, totalnumberofsymbols + 3, 1, 0, 1, 0, 0, "", "", "", statussymbol)
                                 objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 2, "Percent1Override", 0)
                              Else
                                 'put status symbol in actual start
                                 objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlActualStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, totalnumberofsymbols + 3, 1, 0, 1, actualstartdatetexthour, actualstartdatetextminute, "", "", "", statussymbol)
                                 objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 2, "Percent1Override", 0)

                              End If
                              objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlFinishDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, 0, 1, 0, 1, earlyfinishdatetexthour, earlyfinishdatetextminute, "", "", "", sectionfinishsymbol)
                           Else
                              'start to finish as percent . .
                              objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, totalnumberofsymbols + 2, 0, 0, 0, earlystartdatetexthour, earlystartdatetextminute, thislinetext, "", "", sectionstartprefix)
                              objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 1, "Percent1Override", 100)

                              If SmarterIsDate(sectionfinishtexts1) Then
                                 objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(sectionfinishtexts1), columnoffset, startmilestonestoolboxrow, totalnumberofsymbols + 3, 1, 0, 1, 0, 0, "", "", "", statussymbol)
                              Else
                                 objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlStartDate(tasklinecount)), columnoffset, startmilestonestoolboxrow, totalnumberofsymbols + 3, 1, 0, 1, earlystartdatetexthour, earlystartdatetextminute, "", "", "", statussymbol)
                              End If
                              objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 2, "Percent1Override", 0)
                              objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlFinishDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, 0, 1, 0, 1, earlyfinishdatetexthour, earlyfinishdatetextminute, "", "", "", sectionfinishsymbol)
                           End If
                        Else
                           'start to finish as percent . .
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlStartDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, totalnumberofsymbols + 2, 0, 0, 0, earlystartdatetexthour, earlystartdatetextminute, thislinetext, "", "", sectionstartprefix)
                           ' A status field named "none", in any letter case, leaves the start's
                           ' override unset.
                           If LCase(pcwizmain.codedsymbolsandbarsStatusField) <> "none" Then
                              If percentage >= 0 And percentage <= 100 Then
                                 objnumpointer.setsymbolproperty(startmilestonesrow, (totalnumberofsymbols + 1), "Percent1Override", percentage)
                              End If
                           End If
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlFinishDate(tasklinecount)), ithiddentextcol, startmilestonestoolboxrow, 0, 1, 0, 1, earlyfinishdatetexthour, earlyfinishdatetextminute, "", "", "", sectionfinishsymbol)
                        End If
                        ' Three symbols precede the baselines when the status field is a date, two otherwise.
                        If Isstatusdatefield(pcwizmain.codedsymbolsandbarsStatusField) = True Then totalnumberofsymbols = totalnumberofsymbols + 1
                        ' Index example: with 4 symbols already on the row and a date status
                        ' field, this task adds 5, 6 and 7, the count is raised to 5, and the
                        ' baselines become 8 and 9; otherwise the count stays 4 and the baselines
                        ' become 7 and 8. The raised count affects only this task, since it is
                        ' read again for the next one.
                        If SmarterIsDate(MPCXml.xmlBaselineStartDate(tasklinecount)) Then
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlBaselineStartDate(tasklinecount)), ithiddentextcol + 2, startmilestonestoolboxrow + 1, totalnumberofsymbols + 4, 0, 0, 0, latestartdatetexthour, latestartdatetextminute, thislinetext, "", "", baselinestartsymbol)
                           objnumpointer.AddSymbol(startmilestonesrow, FormatTheDateString(MPCXml.xmlBaselineFinishDate(tasklinecount)), columnoffset + 2, startmilestonestoolboxrow + 1, 0, 1, 0, 1, latefinishdatetexthour, latefinishdatetextminute, "", "", "", baselinefinishsymbol)
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 3, "Percent1Override", 100)
                           objnumpointer.setsymbolproperty(startmilestonesrow, totalnumberofsymbols + 4, "Percent1Override", 100)
                        End If
                     Catch ex As Exception
                        errormessage = "E13"
                        Call Logerrormessage(errormessage, "PutOutTasksCodedSymbolsAndBars2 " & errormsg2)
                        Continue For
                     End Try
                  Case Else
               End Select
               ' A task whose case ended through Continue For is not counted, sorted or refreshed,
               ' though any symbols it added before the exception stay on the row.
               tasksymbolcounter = tasksymbolcounter + 1
               ' Sorting comes only after every index-based property call for this task, since
               ' those calls address symbols by the order in which they were added.
               objnumpointer.sortsymbols(startmilestonesrow)
               objnumpointer.refreshtask(startmilestonesrow)
               fileisopen = True
            End If
         Next tasklinecount
      End If
      ' Prepared here but shown only when no task got through a symbology case.
      errormessage = "Nothing to display.  Check to make sure fields are numeric.  For symbology, values must be 1 through 6.  For toolbox row values must be 1 through 16"
      ' Shows the collected errormsg2 text when temporaryvalue is above 0.
      If temporaryvalue > 0 Then
         Call DoStandardMessageBox(errormsg2)
      End If
      If tasksymbolcounter < 1 Then
         Call DoStandardMessageBox(errormessage)
      End If
      ' hidebaseline is set to 0 on the whole chart once all tasks are drawn, before the final
      ' refresh.
      objnumpointer.setmiscproperty("hidebaseline", 0)
      objnumpointer.refresh()
      ' The schedule is kept open before the chart reference is released.
      objnumpointer.KeepScheduleOpen()
      objnumpointer = Nothing
      Exit Sub


   End Sub

End Module
