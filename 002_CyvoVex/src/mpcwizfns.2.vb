' Wizard helpers fill in form fields, check dates, size the page, choose and show template
' previews, set column headings, tidy column lists and count Project tasks. They share
' module-level state: FNname names the running routine, and values such as ptemplatename,
' majortypestring, templatefilename, the columnleft/columnright arrays and currenttask are read
' and written across calls. The two chart objects, objmilestonestemp and objmilestones, receive
' their column, page, symbol and cell settings through late-bound calls. Most routines catch their
' own exceptions and pass Logerrormessage a short code plus the routine name, so a failure usually
' ends one step without stopping the caller.
Partial Module MPCWizFns


    Public Sub Checkcharttextfields()
        Try
            FNname = "checkcharttextfields"

            ' Works only once the text page's controls exist; a short combo entry is replaced from
            ' the saved setting or with "none". For example, a saved value of "Task Name" is shown
            ' upper-cased, while a three-character saved value is not longer than 3, so "none" is
            ' shown.
            If bChartTextInitialized Then
                If Len(FormWizardAddText.CBStartSymbolTextLine1.Text) < 3 Then
                    If Len(StartSymbolTextLine1) > 3 Then
                        FormWizardAddText.CBStartSymbolTextLine1.Text = GetFullUpperCaseText(StartSymbolTextLine1, StartSymbolTextLine1)
                    Else
                        FormWizardAddText.CBStartSymbolTextLine1.Text = "none"
                    End If
                End If
                If Len(FormWizardAddText.CBFinishSymbolTextLine1.Text) < 3 Then
                    If Len(FinishSymbolTextLine1) > 3 Then
                        FormWizardAddText.CBFinishSymbolTextLine1.Text = GetFullUpperCaseText(FinishSymbolTextLine1, FinishSymbolTextLine1)
                    Else
                        FormWizardAddText.CBFinishSymbolTextLine1.Text = "none"
                    End If
                End If

            End If
        Catch ex As Exception
            Logerrormessage("E1", "checkcharttextfields")
        End Try
    End Sub

    Public Function SmarterIsDate(indate As String) As Boolean
        Dim yearstring As Integer
        SmarterIsDate = True
        ' Any string IsDate accepts returns here, before the "na" and length checks, and is True
        ' only when its year is from 1800 to 3333.
        If IsDate(indate) Then
            SmarterIsDate = True
            If DatePart("yyyy", indate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 1800 Or DatePart("yyyy", indate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 3333 Then
                SmarterIsDate = False
            End If
            Exit Function
        End If

        ' From here on, the input is a string IsDate rejected; placeholders, empty text and
        ' anything under seven characters are ruled out before any conversion is tried.
        Try
            If indate = "na" Or indate = "NA" Or indate = "" Or Len(indate) < 7 Then
                SmarterIsDate = False
                Exit Function
            End If
            If indate = "12/31/0000" Then
                SmarterIsDate = False
                Exit Function
            End If
        Catch ex As Exception
            SmarterIsDate = False
            Logerrormessage("E1", "SmarterIsDate: " & indate)
            Exit Function
        End Try

        Try
            ' A string IsDate rejected can still reach DatePart; if converting it throws, the
            ' Catch below returns False and logs the input.
            yearstring = DatePart("yyyy", indate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            If DatePart("yyyy", indate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 1800 Or DatePart("yyyy", indate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 3333 Then
                SmarterIsDate = False
            End If
        Catch ex As Exception
            SmarterIsDate = False
            Logerrormessage("E1", "SmarterIsDate: " & indate)
            Exit Function
        End Try
    End Function

    Public Sub Setminpagewidth()
        FNname = "setminpagewidth"
        Dim x As Object, i As Integer
        Dim tcurrentwidth, tnewwidth As Double
        Try
            ' Adds up the widths of left columns 1 to 5 and right columns 11 to 15 to get the
            ' minimum page width.
            tcurrentwidth = 0
            For i = 1 To 5
                x = objmilestonestemp.getcolumnproperty(i, "width")
                tnewwidth = Smartstringtodouble(x)
                tcurrentwidth = tcurrentwidth + tnewwidth
            Next
            For i = 11 To 15
                x = objmilestonestemp.getcolumnproperty(i, "width")
                tnewwidth = Smartstringtodouble(x)
                tcurrentwidth = tcurrentwidth + tnewwidth
                ' Leaves nextrightcolumn one past the last right column with a positive width; for
                ' example, widths 1 and 1.5 in columns 11 and 12 and zero after that give 13.
                If tnewwidth > 0 Then nextrightcolumn = i + 1
            Next
            ' Only totals over 9 resize the page, with 5 added as margin: left widths 3, 3 and 2
            ' plus a right width of 2 total 10, so the page becomes 15 by 8.5, and that width is
            ' saved and shown on the layout form if it is loaded.
            If tcurrentwidth > 9 Then
                tnewwidth = tcurrentwidth + 5
                objmilestonestemp.setpagesize(tnewwidth, 8.5)
                pagesizex = tnewwidth
                Saveregistrysetting("pagesizex", CStr(pagesizex))
                If bFinalOptionsInitialized Then
                    FormWizardScheduleLayoutOptions.TBpagesizex.Text = tnewwidth
                End If
            End If
            Exit Sub
        Catch ex As Exception
            Logerrormessage("E1", "setminpagewidth")
        End Try

    End Sub


    Public Sub SetTheCurrentDate(currentdatein As String, Objmilestones As Object)
        ' Strings IsDate rejects are ignored, and any exception from the chart object is
        ' swallowed, so the caller gets no sign of failure.
        If IsDate(currentdatein) Then
            Try
                With Objmilestones
                    .setCurrentDate(currentdatein)
                End With
            Catch ex As Exception

            End Try
        End If
    End Sub


    Public Sub ShowPreview3()
        ' *** Only called when an option box (templates box) clicked or new chart created. 
        Dim templatename, STAG0 As String, LC1, hititem As Integer
        Dim currentcategory, x1 As String, y2, n As Integer
        currentcategory = ""

        FNname = "ShowPreview3"

        ' Jumping to ShowPreviewEnd skips loading a template but still resets bNeedtoShowPreview
        ' and normalizes the major-type text; the check on the next line instead exits with
        ' nothing changed.
        If (WhichMain = "builtin") And Not bChartTypesInitialized Then GoTo ShowPreviewEnd

        If bNeedtoShowPreview = False Then Exit Sub

        Try

            ' Zeroes the height of data graph 3 before each preview.
            objmilestonestemp.setdatagraphproperty(3, "height", 0.0)
        Catch ex As Exception
            Logerrormessage("E1", "ShowPreview3")
        End Try

        templatename = " "

        If LCase(majortypestring) = "custom" Then
            Try 'updated 6/20/12 to reset custom ptemplatename to a valid one in case user has changed the main type by clicking the type gallory in ribbon.
                If customtemplatex Is Nothing Then GoTo ShowPreviewEnd
                If UBound(customtemplatex) = 0 Then GoTo ShowPreviewEnd ' It is empty
                ' good to show
                n = FormWizardChartTypes.CBMinorType.SelectedIndex
                ' SelectedIndex is -1 when nothing is selected, so it is clamped to the first
                ' custom template.
                If n <= 0 Then n = 0

                ' Exit Try here leaves templatename as " " and skips saving the registry setting.
                If Len(customtemplatestring) < 6 Then Exit Try

                templatename = customtemplatex(n)
                Saveregistrysetting("customtemplatename", templatename)
            Catch ex As Exception
                Logerrormessage("E2", "ShowPreview3")
            End Try
        Else
            If bIsFileXML = False Then
                Try

                    If WhichMain = "coded" Then
                        currentcategory = "coded"
                        ptemplatename = Trim(LCase(FormWizardCodedMain.CBcodedtype.Text))
                    Else
                        currentcategory = Trim(LCase(FormWizardChartTypes.CBMajorType.Text))
                        currentcategory = FixedUpText(currentcategory)
                        ptemplatename = Trim(LCase(FormWizardChartTypes.CBMinorType.Text))
                        ' majortypestring follows the major-type combo, so the "custom" check a
                        ' few lines down can be true in this branch too.
                        majortypestring = LCase(currentcategory)
                    End If
                Catch ex As Exception
                    Logerrormessage("E3", "ShowPreview3")
                End Try

            End If

            Try

                ptemplatename = FixedUpText(ptemplatename)

                If Len(currentcategory) < 5 Then
                    currentcategory = majortypestring
                End If

                ' In this branch templatename still holds its one-character initial value, so a
                ' major type of "custom" always jumps to the end here.
                If majortypestring = "custom" And Len(templatename) < 9 Then GoTo ShowPreviewEnd

                templatename = ptemplatename & ".mlq"

                ' The template file is the lower-cased, fixed-up minor type name plus ".mlq",
                ' placed in the "msp" subfolder of sysfolder.
                templatefilename = ptemplatename & ".mlq"
                standardtemplatesfolder = objmilestonestemp.getstandardtemplatesfolder
                templatefilename = sysfolder & "msp\" & templatefilename
            Catch ex As Exception
                Logerrormessage("E4", "ShowPreview3")
            End Try
        End If
        ' *** Set templates folder
        ' *** Change first field on registry.

        Try

            Saveregistrysetting("ptemplatename", ptemplatename)
            ' Custom charts take their file name from customptemplatename instead of the name
            ' built above.
            If LCase(majortypestring) = "custom" Then
                templatefilename = customptemplatename
            End If
            If LCase(majortypestring) = "customtemplate" Then
                STAG0 = objmilestonestemp.GetExpandedScheduleTag()
                ' Get last field of sched tag - template
                Dim fields() As String
                fields = Split(STAG0, ",")
                ' Takes the fifth comma-separated field of the expanded schedule tag; a tag with
                ' fewer fields throws, which logs E5 and leaves currenttemplatename unchanged.
                CustomTemplateType = fields(4)

            End If

            currenttemplatename = templatefilename
        Catch ex As Exception
            Logerrormessage("E5", "ShowPreview3")
        End Try

        Try

            ' *** Finally, refresh Display
            LC1 = 1
            ' Clears the highlight on toolbox symbols 1 to 64 before the pictures are redrawn.
            Do Until LC1 > 64
                objmilestonestemp.settoolboxsymbolproperty(LC1, "Highlight", "0")
                LC1 = LC1 + 1
            Loop

            Refreshpictures()

            ' Clearing the flag means later calls exit at the top until some other code sets it
            ' again.
            bNeedtoShowPreview = False
            hititem = 0

            y2 = FormWizardChartTypes.CBMinorType.SelectedIndex + 1

        Catch ex As Exception
            Logerrormessage("E6", "ShowPreview3")
        End Try

' Reached both by normal flow and by every GoTo above, so this block runs whenever the routine
' does not exit at the flag check.
ShowPreviewEnd:
        Try
            bNeedtoShowPreview = False
            x1 = FormWizardChartTypes.CBMajorType.Text
            FormWizardChartTypes.CBMajorType.Text = GetFullUpperCaseText(x1, "Gantt")
            ' "Main Type" is not accepted as a selection and is replaced with "Milestones".
            If FormWizardChartTypes.CBMajorType.Text = "Main Type" Then FormWizardChartTypes.CBMajorType.Text = "Milestones"
        Catch ex As Exception
            Logerrormessage("E7", "ShowPreview3")
        End Try

    End Sub

    Public Sub Getevspistuff()
        FNname = "getevspistuff"
        Dim x As Object

        Try

            x = objmilestonestemp
            ' Only the two SPI percentage-bar templates change column 2; XML files get fixed
            ' headings, and other files get a date or number column fed by spibarstring.
            If bIsFileXML Then
                If ptemplatename = "evspipercentagebar" Or ptemplatename = "evspipercentagebar(timephased)" Then

                    x.setcolumnproperty(2, "columnheadingline1", "SPI")
                    x.setcolumnproperty(2, "columnheadingline2", "")
                End If
            Else
                If ptemplatename = "evspipercentagebar" Or ptemplatename = "evspipercentagebar(timephased)" Then
                    If spibartype = "date" Then
                        x.setcolumnproperty(2, "smartcolumn", "none")
                        x.setcolumnproperty(2, "columnheadingline1", "Date")
                        x.setcolumnproperty(2, "columnheadingline2", "Field")
                        x.setcolumnproperty(2, "columntag", spibarstring)
                    Else
                        x.setcolumnproperty(2, "smartcolumn", "values")
                        x.setcolumnproperty(2, "columnheadingline1", "Number")
                        x.setcolumnproperty(2, "columnheadingline2", "Field")
                        x.setcolumnproperty(2, "columntag", spibarstring)
                    End If
                End If
            End If
            x = Nothing
        Catch ex As Exception
            Logerrormessage("E1", "getevspistuff")
        End Try
    End Sub


    Public Sub Makenicknamestringfortag()
        nicknamestringfortag = ""

        ' A nickname of "none" yields an empty tag string.
        If nicknameforbuild <> "none" Then
            nicknamestringfortag = nicknameforbuild
        End If

    End Sub

    Public Function GetSymbolNoteorText(SymbolTextfield As String, tsk As Microsoft.Office.Interop.MSProject.Task) As String
        Dim tstr As String
        tstr = ""
        Try
            If SymbolTextfield <> "none" Then
                tstr = GetTaskValue(tsk, SymbolTextfield)
                ' Values of one character or less are returned unformatted, and a result of "NA"
                ' is blanked; an exception returns whatever tstr held at that moment.
                If Len(tstr) > 1 Then
                    tstr = FormatSymbolText(tstr, SymbolTextfield)
                End If
            Else
                tstr = ""
            End If
            If tstr = "NA" Then tstr = ""
        Catch ex As Exception

        End Try
        GetSymbolNoteorText = tstr
    End Function

    Public Sub Checkfororspecialblankcolumns()
        Dim i As Integer
        ' Treats "special" columns as blank, then pulls names left into blank slots on both sides.
        For i = 1 To 5
            If LCase(columnleft(i)) = "special" Then columnleft(i) = "none"
            If LCase(columnright(i)) = "special" Then columnright(i) = "none"
        Next i

        ' Running from 4 down to 1 lets a name move several slots in one pass: left columns A,
        ' none, none, B, none become A, B, none, none, none. A name of two characters or fewer is
        ' never moved.
        For i = 4 To 1 Step -1
            If columnleft(i) = "none" And Not columnleft(i + 1) = "none" And Len(columnleft(i + 1)) > 2 Then
                columnleft(i) = columnleft(i + 1)
                columnleft(i + 1) = "none"
            End If

            If columnright(i) = "none" And Not columnright(i + 1) = "none" And Len(columnright(i + 1)) > 2 Then
                columnright(i) = columnright(i + 1)
                columnright(i + 1) = "none"
            End If
        Next i
    End Sub

    Public Function Symbologystring(symbologyindex As Integer) As String
        ' Haven't cleaned this up. don't think it is used at all.
        Dim array1(15) As String

        FNname = "symbologystring"
        array1(1) = "Milestone: Finish"
        array1(2) = "Milestone: Start"
        array1(3) = "Milestone: Start and Finish"
        array1(4) = "Milestones: S+F and BS+BF"
        array1(5) = "Bar: S+F"
        array1(6) = "Bar: BS+BF"
        array1(7) = "Bar: F with Slip"
        array1(8) = "Bars: S+F and BS+BF"
        array1(9) = "Bar: S+F with Status"
        array1(10) = "Bar: S+F with Slips"
        array1(11) = "Bar: BS+BF with Slips"
        ' Indexes 1 to 11 have labels; 0, negatives and anything over 11 fall back to the first
        ' label.
        If (symbologyindex > 0) And (symbologyindex < 12) Then
            Symbologystring = array1(symbologyindex)
        Else
            Symbologystring = "Milestone: Finish"
        End If
    End Function


    Public Function Getcountoftasks(tasks As Microsoft.Office.Interop.MSProject.Tasks) As Integer
        Dim returnvalue As Integer
        Dim tsk As Microsoft.Office.Interop.MSProject.Task

        ' *** see get selected tasks only
        currenttask = 0
        FNname = "Getcountoftasks"

        Try
            For Each tsk In tasks
                If tsk Is Nothing Then Continue For

                Checkforescapekey()
                ' When SelectionFlag is longer than three characters, only tasks passing
                ' TaskSelectFlag are counted; tasks deeper than useroutlinelevel are always
                ' skipped.
                If Len(SelectionFlag) > 3 And Not TaskSelectFlag(tsk) Then
                    Continue For
                End If

                If tsk.OutlineLevel > useroutlinelevel Then
                    Continue For
                End If

                currenttask = currenttask + 1
                Refreshstatusform(" Scanning Tasks " & currenttask)
                If currenttask > 20000 Then
                    ' After the message the End statement stops the whole application, not just
                    ' this count.
                    objmilestones.DisplayMessageBox("Microsoft Project File Exceeds 20000 Tasks")
                    End
                End If

            Next


        Catch ex As Exception
            ' An exception stops the scan, but the tasks counted so far are still returned and
            ' memory is allocated for them.
            Logerrormessage("1", "GetCountofTasks")
        End Try

        returnvalue = currenttask

        ' With a count above zero, task storage is sized to the count, ".." is written to column
        ' 15 of that row, and the chart object is refreshed.
        If returnvalue > 0 Then
            AllocTaskMemory(currenttask)
            objmilestones.putcell(currenttask, 15, "..")
            objmilestones.refresh()
        End If
        Getcountoftasks = returnvalue
    End Function

End Module
