''' <summary>
''' Builds Microsoft Project schedules from a Milestones chart object and, in the other direction,
''' refreshes an existing Project file from dates in that chart. Makeschedules starts Project
''' through COM and creates either one new project per name in the master schedule list or a single
''' project, each through CreateProjectScheduleFrommilestones. That routine turns visible chart
''' columns into Text columns of a custom table, sets the calendar and project dates, then adds
''' tasks with CreateTasksNotInd (one task per chart row) or CreateTasksInd (child tasks per
''' symbol). Module fields such as textcolumns, namecolumn, numtasks and TaskNotes carry state
''' between these routines, so LoadTextfields must run before PutOutTextColumns, and the column pass
''' must run before task creation. UpdateProjectfromMilestones reads the "uniqueid,kind,name"
''' SymbolTag strings written during creation, finds each task and writes the dates back through
''' Updateprojecttask.
''' </summary>
Module MPCCreateProjFromMiles
    Dim Baselinesymbols As Integer
    ''' <summary>
    ''' Last used chart line, from getlastusedline; the upper bound of the row loop in both task
    ''' builders.
    ''' </summary>
    Dim numtasks As Integer
    Dim numberofrealentries As Integer
    Dim objproject1 As Object
    Dim objproject2 As Object
    ''' <summary>
    ''' Chart column that holds task names, copied from Milestonesnamefield during the column pass;
    ''' when it is 0 the task builders take names from textcolumns(10) instead.
    ''' </summary>
    Dim namecolumn As Integer
    ''' <summary>
    ''' Count of exported columns, and the next free slot in Collist; reset to 0 at the start of
    ''' each schedule.
    ''' </summary>
    Dim totalcolumns As Integer
    ''' <summary>
    ''' Notes text shared between builders: CreateTasksInd stores each symbol's notes here and
    ''' CreateTasksNotInd writes the current value into every task's Notes.
    ''' </summary>
    Dim TaskNotes As String
    Dim projtasks As Microsoft.Office.Interop.MSProject.Tasks
    Dim columnname As String
    Dim colheadlen As Integer
    Dim startdate, enddate As String
    Dim Worksunday, Worksaturday As Integer
    Dim columnheading2, columnheading1, ColumnHeading, datayesno As String
    ''' <summary>
    ''' outlineoffset holds the GetOutLineOffset result for the current schedule;
    ''' numberofprojecttasks is reset to 0 per schedule and reported in the closing log line.
    ''' </summary>
    Dim outlineoffset, numberofprojecttasks, curlevel As Integer
    Dim PercentComplete As Double
    Dim taskstartdate As String
    Dim taskfinishdate As String
    Dim taskbaselinestartdate As String
    Dim taskbaselinefinishdate As String
    ''' <summary>
    ''' Cell text of the row being converted, indexed by chart column; LoadTextfields fills slots 1
    ''' to 20, and slot 0 and slots 21 to 30 are never written here.
    ''' </summary>
    Dim textcolumns(30) As String
    ''' <summary>
    ''' Per-row flags indexed by symbol position; CreateTasksInd sets a flag once a symbol has been
    ''' turned into a task or used as the finish end of a connected pair, so that symbol is not
    ''' turned into a second task.
    ''' </summary>
    Dim SymbolIsAlreadyOnRow(600) As Boolean
    ''' <summary>
    ''' One-based map from exported column position to chart column number, filled in the column
    ''' pass; 20 slots match the 20 chart columns scanned.
    ''' </summary>
    Dim Collist(20) As Integer

    ''' <summary>
    ''' Entry point for creating schedules: it reads the chart file name, starts Project, builds
    ''' each schedule, then releases the COM objects and ends the program with End, so control never
    ''' returns to the caller.
    ''' </summary>
    Public Sub Makeschedules()

        ' FNname is a module-wide marker of the current routine; each called routine overwrites
        ' it, so after a call it names the last routine entered.
        FNname = "makeschedules"

        Dim schedules() As String = Nothing
        Dim Realproject As String
        Dim numberofworksheets As Integer
        Dim schedulenames As String = ""
        Dim j As Integer

        '    process the milestones file, end with one file per schedule
        Try
            Dim tempstring As String
            tempstring = "Milestonesfilename"
            Dim defaultstring As String
            defaultstring = ""
            ' The chart file name comes from the registry key Milestonesfilename, with an empty
            ' string when the key is absent; here it is only logged.
            Realproject = Getregistrysetting(tempstring, defaultstring)
            Logthis2("Creating Project Schedule from Milestones, file name: " & Realproject)
        Catch Exception_ As Exception
            Dodebugmessage("1", "makeschedules")
            ' A failed registry read is reported, but execution continues into the Project steps
            ' below.
            DoHavingTroubleExporting(1)
        End Try

        Try
            ' Late-bound CreateObject starts a new Microsoft Project instance; every later call on
            ' MicrosoftProjectObject goes through this instance.
            MicrosoftProjectObject = CreateObject("MSProject.Application")

            ' Gives the new Project instance time to come up before ActiveProject is read.
            Waitloop(waitlooplength)

            Dodebugmessage("2", "makeschedules")
            objproject = MicrosoftProjectObject.ActiveProject
            Dodebugmessage("3", "makeschedules")

            ' objproject1 is kept from earlier runs, so the application object is fetched only the
            ' first time.
            If objproject1 Is Nothing Then
                objproject1 = MicrosoftProjectObject.Application
            End If
            ' The master schedule list arrives as one string with names joined by "||||"; Split
            ' gives one element per name.
            schedulenames = CStr(Objmilestones1.getmasterschedulelist())
            schedules = Split(schedulenames, "||||")
            Dodebugmessage("4", "makeschedules")
        Catch Exception_ As Exception
            Dodebugmessage("5", "makeschedules")
        End Try

        Try
            ' The loop below covers indices 0 to UBound minus 1, so the element at UBound is not
            ' built; for example "A||||B||||" splits into A, B and an empty string, UBound is 2
            ' and the loop builds A and B.
            numberofworksheets = UBound(schedules, 1)
            ' All three tests must hold to build many schedules: the option flag is 1, there are
            ' at least two split elements, and the joined list is longer than 10 characters;
            ' otherwise only the currently loaded chart is converted.
            If (IGenerateallschedules = 1) And (numberofworksheets > 0) And (Len(schedulenames) > 10) Then
                Logthis2("Using Master Schedule List")
                For j = 0 To numberofworksheets - 1
                    ' Each schedule name is opened as its own chart object before its project is
                    ' created.
                    Objmilestonesnew = Getmilestonesobjectfile2(schedules(j))
                    Objmilestones1 = Objmilestonesnew ' the task and column routines read the schedule through Objmilestones1
                    ' A new blank project is added to the running Project instance for each
                    ' schedule, so every schedule ends up in a separate project window.
                    objproject2 = objproject1.application.Projects.Add()
                    objproject2.application.appmaximize()

                    ' DefaultTaskType is set before any task exists, so every task this module
                    ' adds starts with that type.
                    objproject2.DefaultTaskType = 0  '0 pjTaskFixedUnits
                    '            1 pjTaskFixedDuration
                    '            2 pjTaskFixedWork
                    '            3 pjTaskTypeMixed

                    objproject2.Comments = schedules(j)

                    Logthis2("Creating Microsoft Project Schedule: " & objproject2.name)

                    ' Building the tasks reads the chart through Objmilestones1 and the parameter,
                    ' which is why both were pointed at the new chart above.
                    CreateProjectScheduleFrommilestones(objproject2, Objmilestonesnew)
                    Refreshstatusform("done")

                Next
            Else
                ' Single-schedule path: one new project built from the chart already held in
                ' Objmilestones1.
                objproject2 = MicrosoftProjectObject.Application.Projects.Add()
                objproject2.Comments = schedules(j)
                objproject2.application.appmaximize()
                objproject2.DefaultTaskType = 0  '0 pjTaskFixedUnits

                Logthis2("Creating Microsoft Project Schedule: " & objproject2.name)

                CreateProjectScheduleFrommilestones(objproject2, Objmilestones1)

                Refreshstatusform("done")
            End If

        Catch Exception_ As Exception
            Dodebugmessage("6", "makeschedules")

        End Try

        Try
            ' Cleanup runs whichever branch was taken; each release sets the shared COM references
            ' to Nothing.
            Objmilestones1.destroymodelessmessage()
            objproject2.application.appmaximize()
            objproject2 = Nothing
            objproject = Nothing
            objprojectnew = Nothing
            objprojectx = Nothing
            projectserverobject = Nothing

            ' Project is closed only when it has no active project, and it prompts the user to
            ' save; otherwise Project stays open with the new schedules.
            If MicrosoftProjectObject IsNot Nothing Then
                If MicrosoftProjectObject.ActiveProject Is Nothing Then
                    MicrosoftProjectObject.Quit(Microsoft.Office.Interop.MSProject.PjSaveType.pjPromptSave)

                End If
            End If

            ' After release, the End statement below ends the whole application, and the Catch
            ' does the same.
            MicrosoftProjectObject = Nothing
            MicrosoftProjectObject = Nothing
            End
        Catch Exception_ As Exception
            Dodebugmessage("7`", "makeschedules")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Adds one field as a column of the custom table GARTEDORMilestonesEntry1, titled with the
    ''' given heading; the table must already exist, which CreateProjectScheduleFrommilestones
    ''' ensures by copying the Entry table first.
    ''' </summary>
    Public Sub Setuptable(ByRef objproject2 As Microsoft.Office.Interop.MSProject.Project, ByRef fieldname As String, ByRef ColumnHeading As String, ByRef width As Integer)
        FNname = "setuptable"

        Try
            ' Widths outside 0 to 50 become 20; for example 60 becomes 20. Because width is ByRef,
            ' a variable passed by the caller is changed too.
            If (width < 0) Or (width > 50) Then width = 20

            ' Every field, text1 too, is added with Create False, into the table that already exists.
            objproject2.Application.TableEdit("GARTEDORMilestonesEntry1", True, False, True, , , fieldname, ColumnHeading, width, 0, True, False, , , -1)

        Catch Exception_ As Exception
            Dodebugmessage("1", "setuptable")
        End Try

    End Sub

    ''' <summary>
    ''' Decides whether a chart column becomes a Text column in Project: the name column and columns
    ''' marked as start, end, duration, percent complete, task number, outline level or baseline
    ''' fields are excluded, since task builders write start, finish, baseline, percent complete and
    ''' outline level into task fields from the chart's own getters.
    ''' </summary>
    Public Function ShouldIexportthiscolumn(ByVal namecolumn As Integer, ByVal colnum As Integer) As Boolean
        'tells you whether to export a column or not
        'inputs: name  column for this file, column you want to know about
        'return value: true or false
        Dim smartcolumn As String
        Dim columntag As String

        ' The name column is never exported as text; its value becomes the task name.
        If namecolumn = colnum Then
            ShouldIexportthiscolumn = False

            ShouldIexportthiscolumn = False
            Exit Function
        End If

        ' Both properties are lowercased, so the matches below ignore case; a column is excluded
        ' when either property matches.
        smartcolumn = LCase(Objmilestones1.getcolumnproperty(colnum, "SmartColumn"))
        columntag = LCase(Objmilestones1.getcolumnproperty(colnum, "columntag"))

        Select Case smartcolumn
            Case "startdate"
                ShouldIexportthiscolumn = False
                Exit Function
            Case "enddate"
                ShouldIexportthiscolumn = False
                Exit Function
            Case "duration"
                ShouldIexportthiscolumn = False
                Exit Function
            Case "percentcomplete"
                ShouldIexportthiscolumn = False
                Exit Function
            Case "tasknumber"
                ShouldIexportthiscolumn = False
                Exit Function
            Case "outlinelevel"
                ShouldIexportthiscolumn = False
                Exit Function
            Case "usedduration"
                ShouldIexportthiscolumn = False
                Exit Function
            Case "remainingduration"
                ShouldIexportthiscolumn = False
                Exit Function
            Case "timeaheadbehind"
                ShouldIexportthiscolumn = False
                Exit Function
            Case "baselinestart"
                ShouldIexportthiscolumn = False
                Exit Function
            Case "baselineend"
                ShouldIexportthiscolumn = False
                Exit Function
            Case "baselineduration"
                ShouldIexportthiscolumn = False
                Exit Function
        End Select
        Select Case columntag
            Case "percentcomplete"
                ShouldIexportthiscolumn = False
                Exit Function
            Case "outlinelevel"
                ShouldIexportthiscolumn = False
                Exit Function
            Case "duration"
                ShouldIexportthiscolumn = False
                Exit Function
        End Select
        ShouldIexportthiscolumn = True

    End Function
    ''' <summary>
    ''' Reads the text of columns 1 to 20 for one chart row into textcolumns, cleaned for use as
    ''' Project text; each column is read in its own Try.
    ''' </summary>
    Public Sub LoadTextfields(ByVal Milestonestask As Integer)

        '    this routine just loads the array that holds text information for one task
        '    the array actually holds a text value for each column
        '    textcolumns, milestonestask
        Dim colcount As Integer

        colcount = 1
        Do
            Try
                ' When a cell read fails, that slot keeps the text from the previous row it was
                ' filled for, and only a log line is written.
                textcolumns(colcount) = CStr(Objmilestones1.getcelltext(Milestonestask, colcount))
                textcolumns(colcount) = Cleanupstring(textcolumns(colcount))
            Catch Exception_ As Exception
                Logthis("CreateProjectSchedulefromMilestones: skipping columns", "CreateProjectSchedulefromMilestones")
            End Try
            colcount = colcount + 1
        Loop Until colcount > 20

    End Sub

    ''' <summary>
    ''' Copies the row's cached column texts into the task's Text1 to Text20 fields, column n into
    ''' TextN, matching the "textN" fields added to the table in
    ''' CreateProjectScheduleFrommilestones.
    ''' </summary>
    Public Sub PutOutTextColumns(ByVal CurrentTask As Microsoft.Office.Interop.MSProject.Task, ByVal MilestonesTask As Integer)

        ' Estimated is set before the text fields, so it is written even if a text write later
        ' fails.
        CurrentTask.Estimated = "No"
        Dim uid As String
        uid = CurrentTask.UniqueID
        Dim logline As String
        logline = ""

        ' Empty slots are skipped, so they leave the task field as it was; the first failed write
        ' ends the whole block, and logline then names the column that failed.
        Try

            If Len(textcolumns(1)) > 0 Then
                logline = "text column1: " & textcolumns(1) & "length: " & CStr(Len(textcolumns(1)))
                CurrentTask.Text1 = textcolumns(1)
            End If

            If Len(textcolumns(2)) > 0 Then
                logline = "text column2: " & textcolumns(2) & "length: " & CStr(Len(textcolumns(2)))
                CurrentTask.Text2 = textcolumns(2)
            End If

            If Len(textcolumns(3)) > 0 Then
                logline = "text column3: " & textcolumns(3) & "length: " & CStr(Len(textcolumns(3)))
                CurrentTask.Text3 = textcolumns(3)
            End If

            If Len(textcolumns(4)) > 0 Then
                logline = "text column4: " & textcolumns(4) & "length: " & CStr(Len(textcolumns(4)))
                CurrentTask.Text4 = textcolumns(4)
            End If

            If Len(textcolumns(5)) > 0 Then
                logline = "text column5: " & textcolumns(5) & "length: " & CStr(Len(textcolumns(5)))
                CurrentTask.Text5 = textcolumns(5)
            End If

            If Len(textcolumns(6)) > 0 Then
                logline = "text column6: " & textcolumns(6) & "length: " & CStr(Len(textcolumns(6)))
                CurrentTask.Text6 = textcolumns(6)
            End If

            If Len(textcolumns(7)) > 0 Then
                logline = "text column7: " & textcolumns(7) & "length: " & CStr(Len(textcolumns(7)))
                CurrentTask.Text7 = textcolumns(7)
            End If

            If Len(textcolumns(8)) > 0 Then
                logline = "text column8: " & textcolumns(8) & "length: " & CStr(Len(textcolumns(8)))
                CurrentTask.Text8 = textcolumns(8)
            End If

            If Len(textcolumns(9)) > 0 Then
                logline = "text column9: " & textcolumns(9) & "length: " & CStr(Len(textcolumns(9)))
                CurrentTask.Text9 = textcolumns(9)
            End If

            If Len(textcolumns(10)) > 0 Then
                logline = "text column10: " & textcolumns(10) & "length: " & CStr(Len(textcolumns(10)))
                CurrentTask.Text10 = textcolumns(10)
            End If

            If Len(textcolumns(11)) > 0 Then
                logline = "text column11: " & textcolumns(11) & "length: " & CStr(Len(textcolumns(11)))
                CurrentTask.Text11 = textcolumns(11)
            End If

            If Len(textcolumns(12)) > 0 Then
                logline = "text column12: " & textcolumns(12) & "length: " & CStr(Len(textcolumns(12)))
                CurrentTask.Text12 = textcolumns(12)
            End If

            If Len(textcolumns(13)) > 0 Then
                logline = "text column13: " & textcolumns(13) & "length: " & CStr(Len(textcolumns(13)))
                CurrentTask.Text13 = textcolumns(13)
            End If

            If Len(textcolumns(14)) > 0 Then
                logline = "text column14: " & textcolumns(14) & "length: " & CStr(Len(textcolumns(14)))
                CurrentTask.Text14 = textcolumns(14)
            End If

            If Len(textcolumns(15)) > 0 Then
                logline = "text column15: " & textcolumns(15) & "length: " & CStr(Len(textcolumns(15)))
                CurrentTask.Text15 = textcolumns(15)
            End If

            If Len(textcolumns(16)) > 0 Then
                logline = "text column16: " & textcolumns(16) & "length: " & CStr(Len(textcolumns(16)))
                CurrentTask.Text16 = textcolumns(16)
            End If

            If Len(textcolumns(17)) > 0 Then
                logline = "text column17: " & textcolumns(17) & "length: " & CStr(Len(textcolumns(17)))
                CurrentTask.Text17 = textcolumns(17)
            End If

            If Len(textcolumns(18)) > 0 Then
                logline = "text column18: " & textcolumns(18) & "length: " & CStr(Len(textcolumns(18)))
                CurrentTask.Text18 = textcolumns(18)
            End If

            If Len(textcolumns(19)) > 0 Then
                logline = "text column19: " & textcolumns(19) & "length: " & CStr(Len(textcolumns(19)))
                CurrentTask.Text19 = textcolumns(19)
            End If


            If Len(textcolumns(20)) > 0 Then
                logline = "text column20: " & textcolumns(20) & "length: " & CStr(Len(textcolumns(20)))
                CurrentTask.Text20 = textcolumns(20)
            End If

        Catch Exception_ As Exception
            Dodebugmessage(logline, "CreateProjectScheduleFrommilestones")
        End Try
    End Sub
    ''' <summary>
    ''' Builds one schedule into the given project: it sets up the custom table from chart columns,
    ''' applies the Gantt view, calendar and project dates, adds tasks, then formats bars and
    ''' recalculates.
    ''' </summary>
    Public Sub CreateProjectScheduleFrommilestones(ByRef Objproject2 As Microsoft.Office.Interop.MSProject.Project, ByRef objmilestones1 As Object)
        FNname = "CreateProjectScheduleFrommilestones"

        Dim columnnumber As Integer
        Dim objtask As Microsoft.Office.Interop.MSProject.Task

        Objproject2.Application.SelectAll()
        ' Automatic calculation lets Project reschedule as dates and outline levels are written.
        Objproject2.Application.Calculation = Microsoft.Office.Interop.MSProject.PjCalculation.pjAutomatic
        ' Puts the chart object in 20-column mode; every column loop in this module runs 1 to 20.
        objmilestones1.use20columns()
        ' Copies the standard Entry table to a new table named GARTEDORMilestonesEntry1, which
        ' Setuptable then extends and TableApply shows.
        Objproject2.Application.TableEdit("Entry", True, True, False, "GARTEDORMilestonesEntry1")
        namecolumn = 1
        totalcolumns = 0
        namecolumn = 0

        numberofprojecttasks = 0

        Objproject2.Application.AppMaximize()

        ' objmilestones must point at this chart before GetOutLineOffset and GetIndexOfSymbol run,
        ' because both read the chart through it.
        objmilestones = objmilestones1
        objmilestonestemp = objmilestones1
        ' The offset is stored in outlineoffset, and GetOutLineOffset also sets the shared
        ' LowestOutlineLevel.
        outlineoffset = GetOutLineOffset() 'this is whether milestones or project has the lowest outline level

        Try
            columnnumber = 1

            Do

                ' Heading lines are joined with one space, so a column with both lines blank has a
                ' heading of length 1.
                datayesno = CStr(objmilestones1.getcolumnproperty(columnnumber, "doescolumnhavedata"))
                columnheading1 = CStr(objmilestones1.getcolumnproperty(columnnumber, "HeadingLine1"))
                columnheading2 = CStr(objmilestones1.getcolumnproperty(columnnumber, "HeadingLine2"))
                ColumnHeading = Trim(columnheading1) & " " & Trim(columnheading2)
                colheadlen = Len(ColumnHeading)

                ' Read on every pass; the final namecolumn value is what the task builders use for
                ' names.
                namecolumn = Milestonesnamefield

                If namecolumn = columnnumber Then
                    GoTo skipcolumn
                End If
                ' A column is skipped only when it has no data and its heading is at most one
                ' character; for example blank heading lines give " ", length 1, so an empty
                ' column with no heading is dropped.
                If LCase(datayesno) <> "yes" And colheadlen <= 1 Then
                    GoTo skipcolumn
                End If
                'If the user has decided to hide a column (in Milestones), then
                '    don't export it
                Dim hiddenvalue As Integer
                ' Any nonzero hidden value drops the column; a non-numeric value makes CInt raise
                ' and ends the column pass through the Catch.
                hiddenvalue = CInt(objmilestones1.getcolumnproperty(columnnumber, "hidden"))
                If hiddenvalue <> 0 Then GoTo skipcolumn

                If ShouldIexportthiscolumn(namecolumn, columnnumber) = False Then GoTo skipcolumn

                ' totalcolumns is increased before the store, so Collist is filled from slot 1.
                totalcolumns = totalcolumns + 1

                Collist(totalcolumns) = columnnumber

                columnheading1 = CStr(objmilestones1.getcolumnproperty(columnnumber, "HeadingLine1"))
                columnheading2 = CStr(objmilestones1.getcolumnproperty(columnnumber, "HeadingLine2"))
                ColumnHeading = Trim(columnheading1) & " " & Trim(columnheading2)

                ' Str puts a leading space before positive numbers, and Trim removes it; column 7
                ' gives "text7", the field PutOutTextColumns writes for slot 7.
                columnname = "text" & Trim(Str(columnnumber))

                Setuptable(Objproject2, columnname, ColumnHeading, 10)
skipcolumn:
                columnnumber = columnnumber + 1
            Loop Until columnnumber > 20
        Catch Exception_ As Exception
            Dodebugmessage("0.1", "CreateProjectScheduleFrommilestones")
        End Try

        Try
            Logthis("CreateProjectSchedulefromMilestones: Apply a gantt view", "CreateProjectSchedulefromMilestones")

            ' Runs before the table is applied, so the custom table is shown in a Gantt view.
            ApplyAGanttView2(Objproject2)

            Objproject2.DefaultDurationUnits = Microsoft.Office.Interop.MSProject.PjUnit.pjDay

            Objproject2.Title = objmilestones1.gettitle1
            Objproject2.Subject = objmilestones1.gettitle2
            ' Chart values of 1 turn on weekend work; any other value leaves the calendar's
            ' default for that day.
            Worksaturday = objmilestones1.getmiscproperty("WorkSaturday")
            Objproject2.Application.TableApply("GARTEDORMilestonesEntry1")
            Worksunday = objmilestones1.getmiscproperty("WorkSunday")
            If Worksaturday = 1 Then
                ' In Project's weekday numbering 1 is Sunday and 7 is Saturday, so this marks
                ' Saturday working.
                Objproject2.Calendar.WeekDays(7).Working = True
            End If
            If Worksunday = 1 Then
                Objproject2.Calendar.WeekDays(1).Working = True
            End If

            ' Applied again after the calendar changes so the view shows the custom table.
            Objproject2.Application.TableApply("GARTEDORMilestonesEntry1")

            'Add date field just above Name field
            Setuptable(Objproject2, "text25", "date", 10)

            ' With fewer than one line, the jump to notasks skips project dates and task creation,
            ' but timescale, bar formatting and recalculation still run.
            numtasks = objmilestones1.getlastusedline()

            If numtasks < 1 Then GoTo notasks

            Objproject2.Application.AppMaximize()

            startdate = CStr(objmilestones1.getstartdate())
            enddate = CStr(objmilestones1.getenddate())
            ' The chart dates arrive as strings; Project parses them when they are assigned.
            Objproject2.ProjectFinish = enddate
            Objproject2.ProjectStart = startdate

            Logthis("CreateProjectSchedulefromMilestones: set project start date to : " & CStr(Objproject2.ProjectStart), "CreateProjectSchedulefromMilestones")
            Logthis("CreateProjectSchedulefromMilestones: set project finish date to : " & CStr(Objproject2.ProjectFinish), "CreateProjectSchedulefromMilestones")

            objmilestones1.RemoveSymbolCommands("On")
        Catch Exception_ As Exception
            Dodebugmessage("1", "CreateProjectScheduleFrommilestones")
        End Try



        ' Any value other than 1 gives one task per row; 1 gives child tasks per symbol.
        If IBreakupindmilestones <> 1 Then
            CreateTasksNotInd()
        Else
            CreateTasksInd()

        End If
notasks:
        Logthis("CreateProjectScheduleFrommilestones TimescaleEdit", "CreateProjectSchedulefromMilestones")

        ' Both TimescaleEdit calls use fixed settings for the timescale, so every built schedule
        ' shows the same tiers.
        Objproject2.Application.TimescaleEdit(, , , , , , , , , , , , , , , , , , , , 2)
        Objproject2.Application.TimescaleEdit(0, 1, 0, 4, 1, 1, 1, 1, True, True, , True, False, False)
        projtasks = Objproject2.Tasks
        Try
            ' Custom bar formatting is applied only to ordinary tasks; summary tasks and
            ' milestones keep Project's default bars. A failure stops formatting the remaining
            ' tasks.
            For Each objtask In projtasks
                If objtask.Summary = True Then GoTo SkipTask
                If objtask.Milestone = True Then GoTo SkipTask
                Objproject2.Application.GanttBarFormat(objtask.ID, 6, 4, 1, 11, 4, 7, 11, 5, 1, 11, "name", "name")
SkipTask:
            Next
        Catch Exception_ As Exception
            Dodebugmessage("error caught 2.1", "CreateProjectScheduleFromMilestones")
        End Try
        Logthis2("Added " & CStr(numberofprojecttasks) & " tasks to Project file.")
        Logthis("CreateProjectScheduleFrommilestones done", "CreateProjectSchedulefromMilestones")
        ' AutoSplitTasks is turned off after all tasks exist, then the project is recalculated
        ' once.
        Objproject2.AutoSplitTasks = False

        Objproject2.Application.CalculateProject()

        ' Leaves the chart object open after the build.
        objmilestones1.KeepScheduleOpen()
        Objproject2.Application.ZoomTimescale(, True)
        Objproject2.Application.AppMaximize()
    End Sub

    ''' <summary>
    ''' Builds one task per chart row under a summary task named from the chart titles, copying text
    ''' columns, outline level, start, finish, baseline dates and percent complete, and writes
    ''' refresh tags back into the chart when ITagforrefresh is 1.
    ''' </summary>
    Public Sub CreateTasksNotInd()
        ' create tasks that are not in a spreadsheet format
        Dim taskname As String
        Dim reading As Integer
        Dim numofsymbols As Integer  'number of symbols in a cell
        Dim finishrow, startrow, finishcol, startcol As Integer

        Dim osymboltype As Integer
        Dim rownum, colnum As Integer
        Dim objtask As Microsoft.Office.Interop.MSProject.Task

        Dim milestonesprojectname As String
        Dim lastbaselineflag As Boolean
        Dim creatingtasknumber As Integer
        Dim symboltext2 As String
        Dim normalsymbols As Integer
        Dim rowstatus As String

        Dim finishtag, starttag, baselinestarttag, baselinefinishtag As String
        Dim taskstartdate As String
        Dim taskfinishdate As String
        Dim taskbaselinestartdate As String
        Dim taskbaselinefinishdate As String
        Dim PercentComplete As Double 'this declaration confused me for a long time

        Dim Y1 As Integer

        'add summary task
        creatingtasknumber = 0
        ' The three chart titles are joined with spaces and cut to 254 characters; if the result
        ' is blank the summary task is named "Project".
        milestonesprojectname = CStr(objmilestones.gettitle1 + " " + objmilestones.gettitle2 + " " + objmilestones.gettitle3)
        If Len(milestonesprojectname) > 254 Then milestonesprojectname = Left(milestonesprojectname, 254)

        If IsBlank(milestonesprojectname) = True Then milestonesprojectname = "Project"

        ' The summary task is task 1, so creatingtasknumber counts tasks added, and chart row n
        ' becomes task n+1 because every row adds exactly one task.
        objproject2.Tasks.Add(milestonesprojectname)
        creatingtasknumber = creatingtasknumber + 1

        For rownum = 1 To numtasks

            rowstatus = "Scanning Row: " & CStr(rownum)
            Logthis(" CreateProjectSchedulefromMilestones: " & rowstatus, "CreateProjectSchedulefromMilestones")
            Refreshstatusform(rowstatus)

            ' Checked once per row, so the user can interrupt between rows.
            Checkforescapekey()


            Y1 = CInt(objmilestones1.getoutlinelevel(rownum))
            numofsymbols = CInt(objmilestones1.getnumberofsymbolsinline(rownum))
            Logthis("CreateProjectSchedulefromMilestones: " & "number of symbols on this row: " & CStr(numofsymbols), "CreateProjectSchedulefromMilestones")

            ' Fills textcolumns for this row before the name is chosen and before
            ' PutOutTextColumns copies them.
            LoadTextfields(rownum)
            If namecolumn > 0 Then
                taskname = textcolumns(namecolumn)
            Else    'they don't have a name column
                taskname = textcolumns(10) 'used because the name column isn't exported
            End If
            ' Rows without name text get a generated name; for example row 4 becomes "Task 4".
            If taskname Is Nothing Or taskname = "" Then
                taskname = "Task " & CStr(rownum)
            End If
            taskname = Cleanupstring(taskname)

            objproject2.Tasks.Add(taskname)

            Logthis("CreateProjectSchedulefromMilestones: " & "add task B: " & taskname, "CreateProjectSchedulefromMilestones")
            creatingtasknumber = creatingtasknumber + 1

            ' The task is fetched by index right after it is added, relying on creatingtasknumber
            ' matching the project's task count.
            objtask = objproject2.Tasks(creatingtasknumber)

            ''''''''''''''''''''''''''''''''''''''''''''''''''''
            '''' Put out the Upto 20 text boxes on the left
            ''''''''''''''''''''''''''''''''''''''''''''''''''''

            PutOutTextColumns(objtask, rownum)

            ' Tags have the form "uniqueid,kind,name"; for UniqueID 12 the finish tag is
            ' "12,finish,name", and UpdateProjectfromMilestones later splits it at the commas to
            ' find task 12 and the date to write.
            finishtag = Trim(Str(objtask.UniqueID)) & ",finish,name"
            starttag = Trim(Str(objtask.UniqueID)) & ",start,name"
            baselinestarttag = Trim(Str(objtask.UniqueID)) & ",baselinestart,name"
            baselinefinishtag = Trim(Str(objtask.UniqueID)) & ",baselinefinish,name"

            objtask.Estimated = "No"
            Logthis("9 CreateProjectScheduleFrommilestones", "CreateProjectSchedulefromMilestones")
            Try

                ' Row 1 always gets outline level 1, whatever the chart says.
                If rownum = 1 Then
                    Y1 = 1
                End If

                ' Only levels 1 to 19 are applied; other values leave the level Project assigned
                ' when the task was added.
                If Y1 < 20 And Y1 > 0 Then
                    objtask.OutlineLevel = Y1

                End If

                If Iresizerows = 1 Then
                    Logthis("Create Project Schedule: setting row height ", "CreateProjectSchedulefromMilestones")
                    If reading > 1 Then
                        objproject2.Application.SetRowHeight(reading, objtask.UniqueID, True)
                    End If
                End If
            Catch Exception_ As Exception
                Dodebugmessage("9", "CreateProjectScheduleFrommilestones")
            End Try
            'boolean variable for baseline task
            lastbaselineflag = False
            normalsymbols = 0
            Baselinesymbols = 0
            Logthis("CreateProjectScheduleFrommilestones:  scanning symbols", "CreateProjectSchedulefromMilestones")

            ' Counts the row's symbols whose toolbox usage is "normal" into normalsymbols; a
            ' failed read skips only that symbol.
            If numofsymbols > 0 Then
                For colnum = 1 To numofsymbols
                    ' this code identifies the baseline and non baseline symbols on this row
                    Try
                        osymboltype = CInt(objmilestones1.getsymbolproperty(rownum, colnum, "SymbolType"))
                        symboltext2 = CStr(objmilestones1.gettoolboxsymbolproperty(osymboltype, "usage"))
                        lastbaselineflag = False

                        If LCase(symboltext2) = "normal" Then
                            normalsymbols = normalsymbols + 1
                        End If

                    Catch Exception_ As Exception
                        Dodebugmessage("9.1", "CreateProjectScheduleFrommilestones")
                    End Try

                Next

            End If

            'This code is for just one symbol on each line

            Logthis("CreateProjectScheduleFrommilestones:  creating tasks", "CreateProjectSchedulefromMilestones")

            Try
                Y1 = CInt(objmilestones1.getoutlinelevel(rownum))
                objtask.Notes = TaskNotes
                ' Dates are read as strings and converted with CDate; if any conversion fails, the
                ' remaining assignments in this block are skipped for the row.
                taskstartdate = CStr(objmilestones1.gettaskstartdate(rownum))
                taskfinishdate = CStr(objmilestones1.gettaskenddate(rownum))
                taskbaselinestartdate = CStr(objmilestones1.gettaskbaselinestartdate(rownum))
                taskbaselinefinishdate = CStr(objmilestones1.gettaskbaselineenddate(rownum))
                ' Start is written before Finish.
                objtask.Start = CDate(taskstartdate)
                objtask.Finish = CDate(taskfinishdate)
                ' Baseline dates are copied only when the row's baseline start reads as a date.
                If IsDate(taskbaselinestartdate) Then
                    objtask.BaselineStart = CDate(taskbaselinestartdate)
                    objtask.BaselineFinish = CDate(taskbaselinefinishdate)
                End If

            Catch Exception_ As Exception
            End Try


            ' The text fields are written a second time, after the dates have been set.
            PutOutTextColumns(objtask, rownum)

            ' Despite their names, these hold symbol positions in the row: first and last baseline
            ' symbol, first and last normal symbol, each 0 when none exists.
            startrow = GetIndexOfSymbol("baselinestart", rownum)
            startcol = GetIndexOfSymbol("start", rownum)
            finishrow = GetIndexOfSymbol("baselinefinish", rownum)
            finishcol = GetIndexOfSymbol("finish", rownum)

            ' Tags are written only for positions found; a row with one normal symbol gets both
            ' its start and finish tags on that same symbol, the finish tag written first and then
            ' replaced by the start tag.
            If ITagforrefresh = 1 Then
                If startrow > 0 Then
                    Objmilestones1.setsymbolproperty(rownum, startrow, "SymbolTag", baselinestarttag)
                End If
                If finishrow > 0 Then
                    Objmilestones1.setsymbolproperty(rownum, finishrow, "SymbolTag", baselinefinishtag)
                End If
                If finishcol > 0 Then
                    Objmilestones1.setsymbolproperty(rownum, finishcol, "SymbolTag", finishtag)
                End If
                If startcol > 0 Then
                    Objmilestones1.setsymbolproperty(rownum, startcol, "SymbolTag", starttag)
                End If
            End If

            Logthis("CreateProjectScheduleFrommilestones before set % complete", "CreateProjectSchedulefromMilestones")

            ' Negative percentages become 0; the value is written to the task only when
            ' ISetExportPercentComplete is 1.
            PercentComplete = CDbl(objmilestones1.getpercentcomplete(rownum))
            If PercentComplete < 0 Then PercentComplete = 0
            Logthis("CreateProjectScheduleFrommilestones set % complete: " & CStr(PercentComplete), "CreateProjectSchedulefromMilestones")

            If ISetExportPercentComplete = 1 Then
                objtask.PercentComplete = PercentComplete
            End If

        Next

    End Sub

    ''' <summary>
    ''' Builds a task per chart row and, under it, child tasks from the row's symbols: one spanning
    ''' child when the row is a single connected pair of normal symbols, otherwise one task per
    ''' symbol, spanning to a connected symbol's date or set as a milestone; status and comment
    ''' symbols are skipped.
    ''' </summary>
    Public Sub CreateTasksInd()

        ' create tasks that are in a spreadsheet format
        Dim taskname As String
        Dim symboldate As String

        Dim osymboltype As Integer
        Dim numsymbolsinline As Integer

        Dim rownum, colnum As Integer

        Dim linetypetemp As String
        Dim objtask As Microsoft.Office.Interop.MSProject.Task

        Dim milestonesprojectname As String
        Dim lastbaselineflag As Boolean
        Dim creatingtasknumber As Integer
        Dim symboltext2, symbolmilestone2 As String
        Dim symbolnotes2 As String
        Dim numberofsymbolsthatareNormal, numberofsymbolsthatarebaselines As Integer

        Dim Y1 As Integer
        Dim finishrownotused As Integer

        'add summary task
        creatingtasknumber = 0
        ' Same summary-task naming as CreateTasksNotInd: titles joined, cut to 254 characters,
        ' "Project" when blank.
        milestonesprojectname = CStr(objmilestones.gettitle1 + " " + objmilestones.gettitle2 + " " + objmilestones.gettitle3)

        If Len(milestonesprojectname) > 254 Then milestonesprojectname = Left(milestonesprojectname, 254)

        If IsBlank(milestonesprojectname) = True Then milestonesprojectname = "Project"

        objproject2.Tasks.Add(milestonesprojectname)
        creatingtasknumber = creatingtasknumber + 1

        For rownum = 1 To numtasks


            LoadTextfields(rownum)
            If namecolumn > 0 Then
                taskname = textcolumns(namecolumn)
            Else    'they don't have a name column
                taskname = textcolumns(10) 'used because the name column isn't exported
            End If
            numsymbolsinline = CInt(objmilestones1.getnumberofsymbolsinline(rownum))

            'avoid milestones with no symbols and no text
            If taskname Is Nothing And numsymbolsinline < 1 Then
                GoTo skiptask
            End If
            If taskname Is Nothing Or taskname = "" Then
                taskname = "Task " & CStr(rownum)
            End If
            taskname = Cleanupstring(taskname)

            objproject2.Tasks.Add(taskname)
            creatingtasknumber = creatingtasknumber + 1

            ' The row task takes the chart's outline level directly; its symbol children go one
            ' level lower.
            Y1 = CInt(objmilestones1.getoutlinelevel(rownum))
            objtask = objproject2.Tasks(creatingtasknumber)
            objtask.OutlineLevel = Y1

            ''''''''''''''''''''''''''''''''''''''''''''''''''''
            '''' Write the symbol data to the project file'
            ''''''''''''''''''''''''''''''''''''''''''''''''''''
            numberofsymbolsthatareNormal = 0
            numberofsymbolsthatarebaselines = 0

            numsymbolsinline = CInt(objmilestones1.getnumberofsymbolsinline(rownum))

            ' Clears the consumed flags for this row's symbol positions before they are used
            ' below, and counts baseline and normal symbols.
            For colnum = 1 To numsymbolsinline
                Try
                    SymbolIsAlreadyOnRow(colnum) = False
                    osymboltype = CInt(objmilestones1.getsymbolproperty(rownum, colnum, "SymbolType"))
                    linetypetemp = CStr(objmilestones1.gettoolboxsymbolproperty(osymboltype, "usage"))

                    If LCase(linetypetemp) = "baseline" Then
                        lastbaselineflag = True
                        numberofsymbolsthatarebaselines = numberofsymbolsthatarebaselines + 1
                    End If
                    lastbaselineflag = False
                    If LCase(linetypetemp) = "normal" Then
                        numberofsymbolsthatareNormal = numberofsymbolsthatareNormal + 1
                    End If

                Catch Exception_ As Exception
                    Dodebugmessage("9.1", "CreateProjectScheduleFrommilestones")
                End Try
            Next


            objtask = objproject2.Tasks(creatingtasknumber)

            Try
                ' Reads where symbol 1 connects; if the read fails, Horizontalconnection keeps the
                ' value it held before.
                Horizontalconnection = CInt(objmilestones1.getsymbolproperty(rownum, 1, "HorizontalConnection", 1))
            Catch Exception_ As Exception
            End Try

            Y1 = CInt(objmilestones1.getoutlinelevel(rownum) + 1)

            ' Exactly two normal symbols with symbol 1 connected to position 2 or later give one
            ' child task from the row's start to end date; for example normal symbols at 1 and 3
            ' with symbol 1 connected to 3 give one child, not two.
            If numberofsymbolsthatareNormal = 2 And Horizontalconnection >= 2 Then

                Try
                    ' The child reuses the row's task name and is placed one level below the row
                    ' task.
                    creatingtasknumber = creatingtasknumber + 1
                    objproject2.Tasks.Add(taskname)
                    objtask = objproject2.Tasks(creatingtasknumber)
                    taskstartdate = CStr(objmilestones1.gettaskstartdate(rownum))
                    taskfinishdate = CStr(objmilestones1.gettaskenddate(rownum))
                    taskbaselinestartdate = CStr(objmilestones1.gettaskbaselinestartdate(rownum))
                    taskbaselinefinishdate = CStr(objmilestones1.gettaskbaselineenddate(rownum))

                    objtask.Start = CDate(taskstartdate)
                    objtask.Finish = CDate(taskfinishdate)
                    If IsDate(objtask.BaselineStart) Then
                        objtask.BaselineStart = CDate(taskbaselinestartdate)
                        objtask.BaselineFinish = CDate(taskbaselinefinishdate)

                    End If

                    objtask.OutlineLevel = Y1
                    If ISetExportPercentComplete = 1 Then
                        PercentComplete = CDbl(objmilestones1.GetPercentComplete(rownum))
                        If PercentComplete >= 0 And PercentComplete <= 100 Then objtask.PercentComplete = PercentComplete
                    End If
                    ' Last: on a row without baseline symbols these raise, which must not skip the outline level.
                    objtask.BaselineStart = CDate(taskbaselinestartdate)
                    objtask.BaselineFinish = CDate(taskbaselinefinishdate)
                Catch Exception_ As Exception
                End Try


            Else


                ' Per-symbol path; the outline level is recomputed for every symbol.
                For colnum = 1 To numsymbolsinline
                    Y1 = CInt(objmilestones1.getoutlinelevel(rownum) + 1)


                    ' Positions already used as the finish end of a connected pair are passed
                    ' over.
                    If SymbolIsAlreadyOnRow(colnum) = False Then

                        osymboltype = CInt(objmilestones1.getsymbolproperty(rownum, colnum, "SymbolType"))

                        symboltext2 = LCase(objmilestones1.gettoolboxsymbolproperty(osymboltype, "usage"))
                        If LCase(symboltext2) = "status" Then GoTo skip_L1            'skip status symbol
                        If LCase(symboltext2) = "comment" Then GoTo skip_L1          'skip comment symbol

                        'take in text for names of tasks
                        TaskNotes = CStr(objmilestones1.getsymbolproperty(rownum, colnum, "symbolnotes"))
                        ' The task name joins the symbol's three text values with spaces; when all
                        ' are empty it is generated, for example row 5, symbol 2 gives "Task 5 -
                        ' 2".
                        symboltext2 = CStr(objmilestones1.GetSymbolPropertyStringWithValues(rownum, colnum, "SymbolText", 1))

                        symbolnotes2 = CStr(objmilestones1.GetSymbolPropertyStringWithValues(rownum, colnum, "SymbolText", 2))
                        symbolmilestone2 = CStr(objmilestones1.GetSymbolPropertyStringWithValues(rownum, colnum, "SymbolText", 3))

                        If Len(symboltext2) + Len(symbolnotes2) + Len(symbolmilestone2) = 0 Then
                            symboltext2 = "Task " & CStr(rownum) & " - " & CStr(colnum)
                        Else
                            symboltext2 = symboltext2 & " " & symbolnotes2 & " " & symbolmilestone2

                        End If
                        Logthis("CreateProjectSchedulefromMilestones: text: " & symboltext2, "CreateProjectSchedulefromMilestones")

                        If Len(symboltext2) > 254 Then symboltext2 = Left(symboltext2, 254)
                        ' The connection target position of this symbol; 0 means it connects to
                        ' nothing.
                        Horizontalconnection = CInt(objmilestones1.getsymbolproperty(rownum, colnum, "HorizontalConnection", 1))

                        creatingtasknumber = creatingtasknumber + 1
                        objproject2.Tasks.Add(symboltext2)

                        objtask = objproject2.tasks(creatingtasknumber)
                        ' The symbol date goes both to Text25, shown in the "date" column, and to
                        ' Start.
                        symboldate = CStr(objmilestones1.getsymbolproperty(rownum, colnum, "date"))
                        objtask.Text25 = symboldate
                        objtask.Start = symboldate
                        'this is the default project outline level
                        objtask.OutlineLevel = Y1
                        'end of default project outline level
                        SymbolIsAlreadyOnRow(colnum) = True ' must ** be at end of loop

                        ' A connected symbol gives a task ending at its target's date; the target
                        ' is marked consumed only if it connects nowhere itself. For example with
                        ' 1 connected to 3 and 3 to nothing, one task spans dates 1 to 3 and
                        ' symbol 3 adds no task; with 1 to 3 and 3 to 5, symbol 3 also becomes its
                        ' own task from 3 to 5.
                        If Horizontalconnection > 0 Then
                            symboldate = CStr(objmilestones1.getsymbolproperty(rownum, Horizontalconnection, "date"))
                            objtask.Finish = symboldate
                            finishrownotused = CInt(objmilestones1.getsymbolproperty(rownum, Horizontalconnection, "HorizontalConnection", 1))

                            If finishrownotused = 0 Then

                                SymbolIsAlreadyOnRow(Horizontalconnection) = True
                            End If
                        Else

                            ' An unconnected symbol becomes a milestone at its own date.
                            objtask.Start = symboldate
                            objtask.Milestone = True


                        End If


                        Try
                            If ISetExportPercentComplete = 1 Then
                                ' The symbol's override percentage is used only when it lies
                                ' between 0 and 100; a failed read skips it quietly.
                                PercentComplete = CDbl(objmilestones1.getsymbolproperty(rownum, colnum, "Percent1Override"))
                                If PercentComplete >= 0 And PercentComplete <= 100 Then objtask.PercentComplete = PercentComplete

                            End If


                        Catch Exception_ As Exception
                        End Try


                    End If

skip_L1:

                Next
            End If

            'End of symbol loop
skiptask:
        Next rownum
    End Sub

    ''' <summary>
    ''' Returns the position of a symbol in a row by toolbox usage: start and baselinestart search
    ''' from the left for the first normal or baseline symbol, finish and baselinefinish search from
    ''' the right for the last. For example, usages normal, baseline, normal, baseline give start 1,
    ''' baselinestart 2, finish 3, baselinefinish 4.
    ''' </summary>
    Public Function GetIndexOfSymbol(ByVal [type] As String, ByVal taskno As Integer) As Integer
        '   If the SymbolType argument specifies a symbol that has been defined
        'with the SetSymbolProperty method, GetSymbolProperty will return the
        'index to the symbol for which the property has been set.
        Dim numberofsymbolsinline As Integer
        Dim k As Integer
        Dim holdtype As Integer
        Dim linetypetemp As String
        Dim milestonesobject As Object
        ' 0 is returned when no symbol matches or the type is not one of the four handled names.
        GetIndexOfSymbol = 0
        milestonesobject = objmilestones
        numberofsymbolsinline = milestonesobject.getnumberofsymbolsinline(taskno)

        Select Case [type]
            Case "baselinestart"
                For k = 1 To numberofsymbolsinline
                    ' Symbols are read through objmilestones but usages through Objmilestones1, so
                    ' both must refer to the same chart, as the build routines arrange.
                    holdtype = milestonesobject.getsymbolproperty(taskno, k, "SymbolType")
                    linetypetemp = LCase(Objmilestones1.gettoolboxsymbolproperty(holdtype, "usage"))
                    If linetypetemp = "baseline" Then
                        GetIndexOfSymbol = k
                        Exit Function
                    End If
                Next

            Case "baselinefinish"
                For k = numberofsymbolsinline To 1 Step -1
                    holdtype = milestonesobject.getsymbolproperty(taskno, k, "SymbolType")
                    linetypetemp = LCase(Objmilestones1.gettoolboxsymbolproperty(holdtype, "usage"))
                    If linetypetemp = "baseline" Then
                        GetIndexOfSymbol = k
                        Exit Function
                    End If
                Next
            Case "start"
                For k = 1 To numberofsymbolsinline
                    holdtype = milestonesobject.getsymbolproperty(taskno, k, "SymbolType")
                    linetypetemp = LCase(Objmilestones1.gettoolboxsymbolproperty(holdtype, "usage"))
                    If linetypetemp = "normal" Then
                        GetIndexOfSymbol = k
                        Exit Function
                    End If
                Next
            Case "finish"
                For k = numberofsymbolsinline To 1 Step -1
                    holdtype = milestonesobject.getsymbolproperty(taskno, k, "SymbolType")
                    linetypetemp = LCase(Objmilestones1.gettoolboxsymbolproperty(holdtype, "usage"))
                    If linetypetemp = "normal" Then
                        GetIndexOfSymbol = k
                        Exit Function
                    End If
                Next
        End Select
        milestonesobject = Nothing
    End Function
    ''' <summary>
    ''' Finds the lowest outline level among chart lines and turns it into an offset: 1 minus that
    ''' level when it is above 1, 1 when it is 0, otherwise 0. For example a lowest level of 3 gives
    ''' -2.
    ''' </summary>
    Public Function GetOutLineOffset() As Integer
        'use this to see which file has the highest outline level, milestones or project
        FNname = "GetOutLineOffset"
        Dim numofrowsinmilestones, numberofsymbolsinline As Integer
        Dim outlinelevelProject, outlinelevelMilestones As Integer
        Dim i As Integer
        Dim milestonesobject As Object

        milestonesobject = objmilestones
        ' The line count comes back as text and is converted with SmartStringToInt.
        numofrowsinmilestones = SmartStringToInt(CStr(milestonesobject.getnumberoflines()), 6)
        ' LowestOutlineLevel is shared with other code and starts at 20, so if no line is scanned
        ' it stays 20 and the offset is -19.
        LowestOutlineLevel = 20

        outlinelevelProject = 0

        For i = 1 To numofrowsinmilestones - 1
            outlinelevelMilestones = SmartStringToInt(CStr(milestonesobject.getoutlinelevel(i)), 1)
            numberofsymbolsinline = SmartStringToInt(CStr(milestonesobject.getnumberofsymbolsinline(i)), 0)

            If outlinelevelMilestones < LowestOutlineLevel Then
                LowestOutlineLevel = outlinelevelMilestones
            End If
        Next

        If LowestOutlineLevel > 1 Then
            outlinelevelProject = 1 - LowestOutlineLevel
        End If
        If LowestOutlineLevel = 0 Then
            outlinelevelProject = 1
        End If

        milestonesobject = Nothing
        GetOutLineOffset = outlinelevelProject
    End Function

    ''' <summary>
    ''' Loads the chart named in the registry and fills the project-name field list with every
    ''' column heading longer than one character, then shows the export form.
    ''' </summary>
    Public Sub Showtheform()
        FNname = "showtheform"
        Dim numbercolumns As Integer
        Dim textvalue1, textvalue2, textvalue As String

        Try
            Dim tempstring1, defaultstring1 As String
            tempstring1 = "ExportmilestonesFileName"
            defaultstring1 = ""
            MilestonesFileName = Getregistrysetting(tempstring1, defaultstring1)
            Objmilestones1 = Getmilestonesobjectfile(MilestonesFileName)

            Objmilestones1.use20columns()
            numbercolumns = 1

            Do
                textvalue1 = CStr(Objmilestones1.getcolumnproperty(numbercolumns, "HeadingLine1"))
                textvalue2 = CStr(Objmilestones1.getcolumnproperty(numbercolumns, "HeadingLine2"))
                textvalue = Trim(textvalue1) & " " & Trim(textvalue2)

                ' realnames maps the list position, counted from 1, to the chart column number;
                ' numberofrealentries is a module field that this routine does not reset, so a
                ' second call appends after the first.
                If Len(textvalue) > 1 Then
                    numberofrealentries = numberofrealentries + 1
                    realnames(numberofrealentries) = numbercolumns
                    FormExportToProject.CBProjectNameField.Items.Add(textvalue)
                End If

                numbercolumns = numbercolumns + 1

            Loop Until numbercolumns > 20
            'end of object dimension columns
            FormExportToProject.Show()
        Catch Exception_ As Exception
            Dodebugmessage("1", "showtheform")
            ' Without the form the program would wait for nothing: say so and end, as UpdateProjectfromMilestones does.
            DoStandardMessageBox("Trouble getting Milestones object")
            CleanupAndEnd()
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes an existing Project file from the chart: every symbol tag of the form
    ''' "id,kind,..." locates a task through the refresh field and hands it to Updateprojecttask,
    ''' and the accumulated lines are then shown in a report.
    ''' </summary>
    Public Sub UpdateProjectfromMilestones()

        FNname = "UpdateProjectfromMilestones"

        Dim tempstring1, tempstring2 As String
        Dim numregs As Integer
        Dim numsymbolsinline As Integer
        Dim numtasksinmilestones As Integer
        Dim symbolvalue As String
        Dim colnum, row As Integer
        Dim symboldatetype As String
        Dim projecttaskuniqueid As String
        Dim arrayofreturnvalues() As String
        Dim reading2 As Boolean
        Dim milestonesobject As Object

        tempstring1 = "exportmilestonesFileName"
        tempstring2 = ""

        MilestonesFileName = Getregistrysetting(tempstring1, tempstring2)
        tempstring2 = "ExportUpdateProjectFileName"
        tempstring1 = ""
        ' The Project file name read from ExportUpdateProjectFileName is also saved under
        ' msprojectfilename.
        MSProjectFileName = Getregistrysetting(tempstring2, tempstring1)

        tempstring1 = "msprojectfilename"

        Saveregistrysetting(tempstring1, MSProjectFileName)

        ' objmilestones is the chart object that Updateprojecttask reads through, so it must be
        ' set before the loop.
        objmilestones = Getmilestonesobjectfile(MilestonesFileName)
        objmilestones = objmilestones
        milestonesobject = objmilestones
        If objmilestones Is Nothing Then
            DoStandardMessageBox("Trouble getting Milestones object")
            CleanupAndEnd()
        End If
        Try
            ' GetObject opens the named Project file as a project object; CleanupAndEnd runs when
            ' that fails.
            objproject = GetObject(MSProjectFileName, Nothing)
        Catch ex As Exception ' a missing or unreadable file: the user is told below
        End Try
        If objproject Is Nothing Then
            DoStandardMessageBox("Trouble getting Project object")
            CleanupAndEnd()
        End If
        tempstring2 = "projectrefreshvariable"
        tempstring1 = "uniqueid"
        ' The field used to match tags defaults to "uniqueid" and is passed through FixedUpText
        ' and Setcommonuniqueid before searching.
        projectrefreshvariable = Getregistrysetting(tempstring2, tempstring1)
        projectrefreshvariable = FixedUpText(projectrefreshvariable)
        Setcommonuniqueid(projectrefreshvariable)

        numtasksinmilestones = SmartStringToInt(CStr(milestonesobject.getnumberoflines()), 6)
        ' With no lines the message and earlier report are shown, and the row loop below runs zero
        ' times.
        If numtasksinmilestones < 1 Then
            DoStandardMessageBox("No tasks in Milestones file")
            Displayrefreshresultsx()
        End If

        objproject.Application.SelectAll()


        For row = 1 To numtasksinmilestones
            numsymbolsinline = SmartStringToInt(CStr(milestonesobject.getnumberofsymbolsinline(row)), 0)

            For colnum = 1 To numsymbolsinline

                symbolvalue = CStr(milestonesobject.getsymbolproperty(row, colnum, "SymbolTag"))
                ' A tag needs at least two comma parts; an empty or comma-free tag gives UBound 0
                ' and the symbol is skipped. Part 0 is the task id and part 1 the date kind,
                ' lowercased.
                arrayofreturnvalues = Split(symbolvalue, ",")
                numregs = UBound(arrayofreturnvalues, 1)
                If numregs < 1 Then GoTo cont_for
                projecttaskuniqueid = arrayofreturnvalues(0)
                symboldatetype = LCase(arrayofreturnvalues(1))

                Try

                    Try
                        ' Three Find forms are tried in turn, each failure falling to the next; a
                        ' symbol is skipped only when all three fail.
                        reading2 = objproject.Application.Find(projectrefreshvariable, "", projecttaskuniqueid, True, False, , 5)
                    Catch Exception_ As Exception
                        reading2 = False
                    End Try
                    If reading2 = False Then

                        Try
                            reading2 = objproject.Application.Find(projectrefreshvariable, "equals", projecttaskuniqueid)
                        Catch Exception_ As Exception
                            reading2 = False
                        End Try
                        If reading2 = False Then

                            Try

                                reading2 = objproject.Application.Find(projectrefreshvariable, "=", projecttaskuniqueid)
                                If reading2 = False Then GoTo cont_for
                            Catch Exception_ As Exception
                                Dodebugmessage("1", "UpdateProjectfromMilestones")
                                GoTo cont_for
                            End Try
                        End If
                    End If

                    ' Find selects the matching task, so the first task of the active selection is
                    ' the one updated.
                    Updateprojecttask(objproject.Application.ActiveSelection.Tasks.Item(1), row, colnum, symboldatetype)

                Catch Exception_ As Exception
                    Dodebugmessage("1", "UpdateProjectfromMilestones")
                End Try
cont_for:
            Next
        Next
        ' The report text is built up by Updateprojecttask across all symbols.
        Displayrefreshresults2()
        milestonesobject = Nothing
    End Sub
    ''' <summary>
    ''' Shows the accumulated refresh text; the text is not cleared here, so it keeps all lines
    ''' added before.
    ''' </summary>
    Public Sub Displayrefreshresults2()

        FormRefreshReport.RefreshReportRTB.Text = refreshstringxxx
        FormRefreshReport.Show()

    End Sub
    ''' <summary>
    ''' Writes one chart symbol's date into the found task: "start" sets Start, "finish" sets
    ''' Finish, and the symbol's first text goes to a chosen task field through UpdateText when
    ''' whichMilestonesFieldtoUseforUpdate names the same kind. Other kinds change no date and add
    ''' no report line, but symbol notes can still be copied.
    ''' </summary>
    Public Sub Updateprojecttask(ByVal tasktoupdate As Microsoft.Office.Interop.MSProject.Task, ByVal MilesRow As Integer, ByVal MilesSymbol As Integer, ByVal symboldatetype As String)
        '     requires the   projecttaskuniqueid variable, projecttaskdate, symboldatetype
        '    for name, updates both date and name fields in project
        '    this is a quick and dirty subroutine
        FNname = "updateprojecttask"

        Dim MilestoneDatestring As String
        Dim outtext As String
        Dim projecttaskdate As String
        Dim projecttaskname As String
        Dim tempdataStruct As Object
        Dim datedata As String

        Try

            tempdataStruct = objmilestones
            ' The task's current refresh-field value and name are read first so the report line
            ' identifies the task.
            projecttaskdate = GetTaskValue(tasktoupdate, projectrefreshvariable)
            projecttaskname = GetTaskValue(tasktoupdate, "name")

            outtext = "Updating task " & CStr(MilesRow) & " " & CStr(MilesSymbol)
            Refreshstatusform(outtext)

            datedata = CStr(tempdataStruct.GetSymbolPropertyStringWithValues(MilesRow, MilesSymbol, "SymbolText", 1))
            MilestoneDatestring = CStr(tempdataStruct.getsymbolproperty(MilesRow, MilesSymbol, "Date"))
            FinishSymbolNoteString = CStr(tempdataStruct.getsymbolproperty(MilesRow, MilesSymbol, "symbolnotes"))

            Select Case symboldatetype
                Case "start"

                    ' For start, the text is written before the date; for finish, after it.
                    If whichMilestonesFieldtoUseforUpdate = "start" Then UpdateText(tasktoupdate, datedata)
                    tasktoupdate.Start = CDate(MilestoneDatestring)

                Case "finish"

                    tasktoupdate.Finish = CDate(MilestoneDatestring)
                    If whichMilestonesFieldtoUseforUpdate = "finish" Then UpdateText(tasktoupdate, datedata)

            End Select
            ' One line of the report (Displayrefreshresults2) per date written.
            If symboldatetype = "start" Or symboldatetype = "finish" Then refreshstringxxx = refreshstringxxx & projecttaskdate & " " & projecttaskname & ": " & symboldatetype & " " & MilestoneDatestring & vbCrLf

            'Update symbol notes in project
            If iUpdateSymbolNotes = 1 Then

                ' Notes are replaced only when the option is 1 and the symbol has non-empty notes,
                ' so empty notes never clear a task's existing Notes.
                If Len(FinishSymbolNoteString) > 0 Then
                    tasktoupdate.Notes = FinishSymbolNoteString
                End If
            End If
            tempdataStruct = Nothing
        Catch Exception_ As Exception
            Dodebugmessage("9", "updateprojecttask")
        End Try

    End Sub
    ''' <summary>
    ''' Writes text into the task field named by whichProjectFieldtoUpdate; the match is exact and
    ''' case-sensitive, so a value not listed, including one in mixed case, writes nothing.
    ''' </summary>
    Public Sub UpdateText(ByVal tasktoupdate As Microsoft.Office.Interop.MSProject.Task, ByVal texttouseforupdate As String)
        FNname = "UpdateText"
        Select Case whichProjectFieldtoUpdate
            'update the field name here
            Case "name"
                tasktoupdate.Name = texttouseforupdate
            Case "notes", "note" ' the form lists "Note"
                tasktoupdate.Notes = texttouseforupdate
            Case "text1"
                tasktoupdate.Text1 = texttouseforupdate
            Case "text2"
                tasktoupdate.Text2 = texttouseforupdate
            Case "text3"
                tasktoupdate.Text3 = texttouseforupdate
            Case "text4"
                tasktoupdate.Text4 = texttouseforupdate
            Case "text5"
                tasktoupdate.Text5 = texttouseforupdate
            Case "text6"
                tasktoupdate.Text6 = texttouseforupdate
            Case "text7"
                tasktoupdate.Text7 = texttouseforupdate
            Case "text8"
                tasktoupdate.Text8 = texttouseforupdate
            Case "text9"
                tasktoupdate.Text9 = texttouseforupdate
            Case "text10"
                tasktoupdate.Text10 = texttouseforupdate
            Case "text11"
                tasktoupdate.Text11 = texttouseforupdate
            Case "text12"
                tasktoupdate.Text12 = texttouseforupdate
            Case "text13"
                tasktoupdate.Text13 = texttouseforupdate
            Case "text14"
                tasktoupdate.Text14 = texttouseforupdate
            Case "text15"
                tasktoupdate.Text15 = texttouseforupdate
            Case "text16"
                tasktoupdate.Text16 = texttouseforupdate
            Case "text17"
                tasktoupdate.Text17 = texttouseforupdate
            Case "text18"
                tasktoupdate.Text18 = texttouseforupdate
            Case "text19"
                tasktoupdate.Text19 = texttouseforupdate
            Case "text20"
                tasktoupdate.Text20 = texttouseforupdate
            Case "text21"
                tasktoupdate.Text21 = texttouseforupdate
            Case "text22"
                tasktoupdate.Text22 = texttouseforupdate
            Case "text23"
                tasktoupdate.Text23 = texttouseforupdate
            Case "text24"
                tasktoupdate.Text24 = texttouseforupdate
            Case "text25"
                tasktoupdate.Text25 = texttouseforupdate
            Case "text26"
                tasktoupdate.Text26 = texttouseforupdate
            Case "text27"
                tasktoupdate.Text27 = texttouseforupdate
            Case "text28"
                tasktoupdate.Text28 = texttouseforupdate
            Case "text29"
                tasktoupdate.Text29 = texttouseforupdate
            Case "text30"
                tasktoupdate.Text30 = texttouseforupdate

        End Select
    End Sub
    ''' <summary>
    ''' Replaces carriage returns, line feeds and tabs with spaces, as well as the literal
    ''' two-character sequences backslash-n, backslash-r and backslash-t, which are plain text in
    ''' Visual Basic strings.
    ''' </summary>
    Function Cleanupstring(ByVal instring1 As String) As String

        '    remove linefeeds from make names
        instring1 = Replace(instring1, "\n", " ")
        instring1 = Replace(instring1, "\r", " ")
        instring1 = Replace(instring1, "\t", " ")
        instring1 = Replace(instring1, Chr(13), " ")
        instring1 = Replace(instring1, Chr(9), " ")
        instring1 = Replace(instring1, Chr(10), " ")

        Dim instring As String
        instring = instring1
        ' Strings longer than 255 characters are cut to 254; for example 256 characters become
        ' 254, while exactly 255 are kept.
        If Len(instring) > 255 Then
            instring = Left(instring, 254)
        End If
        Return instring
    End Function
    ''' <summary>
    ''' Ensures a Gantt view is showing: nothing is done when the current view name already contains
    ''' "gantt"; otherwise "Gantt Chart" is applied, and if that fails the first task view whose
    ''' name contains "gantt" is applied instead.
    ''' </summary>
    Public Sub ApplyAGanttView2(ByVal objproject2 As Microsoft.Office.Interop.MSProject.Project)

        FNname = "ApplyAGanttView2"
        currentprojectview = LCase(objproject2.CurrentView)

        If InStr(currentprojectview, "gantt") > 0 Then
            Exit Sub
        End If

        Dim i As Integer
        Dim selectedviewname As String
        Dim Numberofviews As Integer
        Dim thisviewname As String

        Try
            ' The view is applied through the module field objproject's application, not through
            ' the parameter.
            objproject.Application.ViewApply("Gantt Chart")

        Catch Exception_ As Exception

            GoTo areweworking

        End Try

        Exit Sub


areweworking:
        If InStr(currentprojectview, "gantt") > 0 Then
            Exit Sub
        End If

        ' get current view name
        '     check it for a gantt view

        Try

            FNname = "ApplyAGanttView2"

            Numberofviews = SmarterC1INT(objproject2.TaskViewList.Count)
            ' The first task view is the fallback when no view name contains "gantt"; a found name
            ' is applied in lowercase.
            selectedviewname = objproject2.TaskViewList(1)

            For i = 1 To Numberofviews

                thisviewname = LCase(objproject2.TaskViewList(i))
                If InStr(thisviewname, "gantt") > 0 Then
                    selectedviewname = thisviewname
                    Exit For
                End If

            Next
            objproject.Application.ViewApply(selectedviewname)


        Catch Exception_ As Exception
            Dodebugmessage("1", "ApplyAGanttView")
        End Try
    End Sub
End Module
