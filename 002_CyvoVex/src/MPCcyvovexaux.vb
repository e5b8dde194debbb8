Option Strict Off
Option Explicit On

' Reading one field of a Microsoft Project task by the name the wizard settings store ("text5",
' "start", "%complete", "baseline1finish" ...), and the small run helpers the chart builders share:
' the task filter, notes on symbols, the final refresh of the chart and the file check.
Module MPCcyvovexaux

    ' Settings names (FixedUpText form: lower case, no spaces) whose Task member is spelt otherwise.
    ' Every other name is the member itself (late-bound names match in any letter case).
    Private Function TaskMemberName(ByVal fieldname As String) As String
        Select Case fieldname
            Case "%complete" : Return "PercentComplete"
            Case "%workcomplete" : Return "PercentWorkComplete"
            Case "physical%complete" : Return "PhysicalPercentComplete"
            Case "id", "taskid" : Return "ID"
            Case "uid" : Return "UniqueID"
            Case "cv%", "cvpercent" : Return "CVPercent"
            Case "sv%", "svpercent" : Return "SVPercent"
            Case "outlinenumber", "taskoutlinenumber", "outlineposition" : Return "OutlineNumber"
            Case "prelevelingstart", "preleveledstart" : Return "PreleveledStart"
            Case "prelevelingfinish", "preleveledfinish" : Return "PreleveledFinish"
            Case "taskcalendar" : Return "Calendar"
            Case Else : Return fieldname
        End Select
    End Function

    ' Duration-type members hold minutes of working time; they are shown in days like the XML twin
    ' ("5 d"). Work-type members hold minutes of work; they are shown in hours ("40 h").
    Private Function IsDurationField(ByVal fieldname As String) As Boolean
        If System.Text.RegularExpressions.Regex.IsMatch(fieldname, "^(baseline\d*|actual|remaining)?duration\d*$") Then Return True
        Select Case fieldname
            Case "durationvariance", "totalslack", "freeslack", "startslack", "finishslack",
                 "startvariance", "finishvariance", "levelingdelay"
                Return True
        End Select
        Return False
    End Function

    Private Function IsWorkField(ByVal fieldname As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(fieldname, "^(baseline\d*|actual|remaining|regular|overtime|actualovertime|remainingovertime)?work(variance)?$")
    End Function

    ' The raw member value: first the Task property of that name, then (custom and enterprise
    ' fields the object has no property for) Project's own GetField through the field constant.
    Private Function ReadTaskMember(ByVal tsk As Object, ByVal fieldname As String, ByRef found As Boolean) As Object
        found = False
        Try
            ReadTaskMember = CallByName(tsk, TaskMemberName(fieldname), CallType.Get)
            found = True
            Exit Function
        Catch ex As Exception
        End Try
        Try
            Dim app As Object = CObj(MPCWizMain.objproject).Application
            Dim fieldid As Object = app.FieldNameToFieldConstant(fieldname, 0)
            ReadTaskMember = tsk.GetField(fieldid)
            found = True
            Exit Function
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    Private Function TaskFieldNumber(ByVal tsk As Object, ByVal fieldname As String) As Double
        Dim found As Boolean
        Dim v As Object = ReadTaskMember(tsk, fieldname, found)
        If Not found Then Return 0
        Return MPCWizMain.Smartobjecttostringtodouble2(v)
    End Function

    ' Values the task object may not carry as a member, worked out from the members it does carry
    ' (earned value ratios and variances, remaining duration, status).
    Private Function ComputedTaskValue(ByVal tsk As Object, ByVal fieldname As String, ByRef found As Boolean) As Object
        Dim a, b As Double
        found = True
        Select Case fieldname
            Case "spi", "cpi"
                a = TaskFieldNumber(tsk, "bcwp")
                b = TaskFieldNumber(tsk, If(fieldname = "spi", "bcws", "acwp"))
                If b = 0 Then Return 0
                Return Math.Round(a / b, 2)
            Case "sv"
                Return TaskFieldNumber(tsk, "bcwp") - TaskFieldNumber(tsk, "bcws")
            Case "cv"
                Return TaskFieldNumber(tsk, "bcwp") - TaskFieldNumber(tsk, "acwp")
            Case "sv%", "svpercent"
                b = TaskFieldNumber(tsk, "bcws")
                If b = 0 Then Return 0
                Return Math.Round((TaskFieldNumber(tsk, "bcwp") - b) / b * 100, 1)
            Case "cv%", "cvpercent"
                a = TaskFieldNumber(tsk, "bcwp")
                If a = 0 Then Return 0
                Return Math.Round((a - TaskFieldNumber(tsk, "acwp")) / a * 100, 1)
            Case "costvariance"
                Return TaskFieldNumber(tsk, "cost") - TaskFieldNumber(tsk, "baselinecost")
            Case "remainingduration"
                Return TaskFieldNumber(tsk, "duration") * (100 - TaskFieldNumber(tsk, "percentcomplete")) / 100
            Case "status"
                Return ComputedStatus(tsk)
        End Select
        found = False
        Return Nothing
    End Function

    ' Same rule as the XML twin (Getstatusvaluexml): complete at 100%, future before its start,
    ' late past its finish, otherwise on schedule. Given as Project's status number 0..3.
    Private Function ComputedStatus(ByVal tsk As Object) As Integer
        Dim ok1, ok2 As Boolean
        Dim startdate As Date = TaskFieldDate(tsk, "start", ok1)
        Dim finishdate As Date = TaskFieldDate(tsk, "finish", ok2)
        Dim statusdate As Date = Today
        If SmarterIsDate(MPCWizMain.projectstatusdate) Then statusdate = CDate(MPCWizMain.projectstatusdate)
        If TaskFieldNumber(tsk, "percentcomplete") >= 100 Then Return 0
        If ok1 AndAlso startdate > statusdate Then Return 3
        If ok2 AndAlso finishdate < statusdate Then Return 2
        Return 1
    End Function

    Private Function TaskValueText(ByVal fieldname As String, ByVal v As Object) As String
        Dim minutesperday As Double
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        If TypeOf v Is Date Then
            If MDateChk(v) Then Return FormatTheDateStringShort(CDate(v))
            Return "NA"
        End If
        If TypeOf v Is Boolean Then Return If(CBool(v), "Yes", "No")
        If TypeOf v Is String Then Return CStr(v)
        If Not IsNumeric(v) Then Return CStr(v)
        If fieldname = "status" Then
            Select Case CInt(v)
                Case 0 : Return "complete"
                Case 1 : Return "on schedule"
                Case 2 : Return "late"
                Case 3 : Return "future"
            End Select
        End If
        If IsDurationField(fieldname) Then
            minutesperday = If(MPCcyvovexmain.HoursPerDay > 0, MPCcyvovexmain.HoursPerDay, 8) * 60
            Return Format(CDbl(v) / minutesperday, "0.##") & " d"
        End If
        If IsWorkField(fieldname) Then Return Format(CDbl(v) / 60, "0.##") & " h"
        Return CStr(v)
    End Function

    ''' <summary>
    ''' One field of a Project task as text, by the field name the settings store ("Text5", "start",
    ''' "%complete", "uniqueid" ...): dates as short dates ("NA" when unset), flags as Yes/No,
    ''' durations in days ("5 d"), work in hours. "none", an empty name or an unreadable field give "".
    ''' </summary>
    Public Function GetTaskValue(ByVal tsk As Object, ByVal whichvalue As String) As String
        Dim fieldname As String = FixedUpText(whichvalue & "")
        Dim found As Boolean
        Dim v As Object
        GetTaskValue = ""
        If tsk Is Nothing OrElse Len(fieldname) < 1 OrElse fieldname = "none" Then Exit Function
        Try
            v = ReadTaskMember(tsk, fieldname, found)
            If Not found Then v = ComputedTaskValue(tsk, fieldname, found)
            If found Then GetTaskValue = TaskValueText(fieldname, v)
        Catch ex As Exception
            Logerrormessage("E1 - field: " & fieldname, "GetTaskValue")
        End Try
    End Function

    ' A date field of a task; ok tells whether it holds a real date (not "NA", not empty).
    Friend Function TaskFieldDate(ByVal tsk As Object, ByVal whichfield As String, ByRef ok As Boolean) As Date
        Dim fieldname As String = FixedUpText(whichfield & "")
        Dim found As Boolean
        Dim v As Object
        Dim s As String
        ok = False
        If tsk Is Nothing OrElse Len(fieldname) < 1 OrElse fieldname = "none" Then Return Nothing
        Try
            v = ReadTaskMember(tsk, fieldname, found)
            If Not found OrElse v Is Nothing Then Return Nothing
            If TypeOf v Is Date Then
                ok = MDateChk(v)
                If ok Then Return CDate(v)
                Return Nothing
            End If
            s = Trim(CStr(v))
            If SmarterIsDate(s) AndAlso IsDate(s) Then
                ok = MDateChk(CDate(s))
                If ok Then Return CDate(s)
            End If
        Catch ex As Exception
            Logerrormessage("E1 - field: " & fieldname, "TaskFieldDate")
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' The date (with its time) held in a date field of a task. BGetTaskValueDateValid tells the
    ''' caller whether the field held a date at all.
    ''' </summary>
    Public Function GetTaskValueDate(ByVal tsk As Object, ByVal whichfield As String) As Date
        MPCWizMain.FNname = "GetTaskValueDate"
        GetTaskValueDate = TaskFieldDate(tsk, whichfield, MPCWizMain.BGetTaskValueDateValid)
    End Function

    ''' <summary>
    ''' The text a chart column (or a symbol tag) tagged coltype shows for a task: the task field,
    ''' kept on one line. "leave", "special" and "values" columns are filled by the chart itself and
    ''' get ""; the wizard's "stoplight" column gets the stoplight code of the task.
    ''' </summary>
    Public Function ColumnValue(ByVal taskin As Object, ByVal coltype As String) As String
        Dim tagname As String = FixedUpText(coltype & "")
        Dim s As String
        ColumnValue = ""
        Select Case tagname
            Case "", "none", "leave", "special", "values"
                Exit Function
            Case "stoplight"
                ColumnValue = StoplightValue(taskin)
                Exit Function
        End Select
        s = GetTaskValue(taskin, tagname)
        s = Replace(Replace(Replace(s, vbCrLf, " "), vbCr, " "), vbLf, " ")
        ColumnValue = Replace(s, vbTab, " ")
    End Function

    ''' <summary>
    ''' The date in a date field of a task, for custom symbology; bColumnValueDateValid tells the
    ''' caller whether the field held a date.
    ''' </summary>
    Public Function ColumnValueDate(ByVal taskin As Object, ByVal datafield As String) As Date
        MPCWizMain.FNname = "ColumnValueDate"
        ColumnValueDate = TaskFieldDate(taskin, datafield, pcwizmain.bColumnValueDateValid)
    End Function

    ''' <summary>
    ''' Stoplight code of a task for the wizard's stoplight column (1 green, 2 yellow, 3 red,
    ''' 4 complete), by the chosen Stoplighttype: the task status; a number field holding the code;
    ''' field A against field B (up to B green, up to 10% over yellow, more red); or date A against
    ''' date B (on or before green, up to 5 days later yellow, more red). "" when it cannot be told.
    ''' </summary>
    Private Function StoplightValue(ByVal taskin As Object) As String
        Dim a, b As Double
        Dim da, db As Date
        Dim oka, okb As Boolean
        Dim slip As Long
        StoplightValue = ""
        If taskin Is Nothing Then Exit Function
        Try
            Select Case LCase(MPCWizMain.Stoplighttype & "")
                Case "basedonstatus"
                    Select Case LCase(GetTaskValue(taskin, "status"))
                        Case "complete" : StoplightValue = "4"
                        Case "late" : StoplightValue = "3"
                        Case "on schedule", "future" : StoplightValue = "1"
                    End Select
                Case "singlenumber"
                    StoplightValue = CStr(CInt(TaskFieldNumber(taskin, FixedUpText(MPCWizMain.stoplightnumberfieldA & ""))))
                Case "comparetwonumbercolumns"
                    a = TaskFieldNumber(taskin, FixedUpText(MPCWizMain.stoplightnumberfieldA & ""))
                    b = TaskFieldNumber(taskin, FixedUpText(MPCWizMain.stoplightnumberfieldB & ""))
                    If a <= b Then
                        StoplightValue = "1"
                    ElseIf a <= b + Math.Abs(b) * 0.1 Then
                        StoplightValue = "2"
                    Else
                        StoplightValue = "3"
                    End If
                Case "comparetwodatecolumns"
                    da = TaskFieldDate(taskin, MPCWizMain.stoplightdatefieldA, oka)
                    db = TaskFieldDate(taskin, MPCWizMain.stoplightdatefieldB, okb)
                    If oka And okb Then
                        slip = DateDiff(DateInterval.Day, db, da)
                        If slip <= 0 Then
                            StoplightValue = "1"
                        ElseIf slip <= 5 Then
                            StoplightValue = "2"
                        Else
                            StoplightValue = "3"
                        End If
                    End If
            End Select
        Catch ex As Exception
            Logerrormessage("E1 - type: " & MPCWizMain.Stoplighttype, "StoplightValue")
        End Try
    End Function

    ''' <summary>
    ''' Whether a task passes the selection flag chosen in the wizard (SelectionFlag, e.g. "Flag3"):
    ''' always when no flag (or "alltasks") is chosen, else when that field of the task is set. Like
    ''' the XML twin, a field that cannot be read lets the task through.
    ''' </summary>
    Public Function TaskSelectFlag(ByVal tsk As Object) As Boolean
        Dim flagname As String = FixedUpText(MPCWizMain.SelectionFlag & "")
        Dim flagvalue As String
        MPCWizMain.FNname = "TaskSelectFlag"
        TaskSelectFlag = True
        If Len(flagname) < 4 OrElse flagname = "alltasks" OrElse tsk Is Nothing Then Exit Function
        flagvalue = LCase(Trim(GetTaskValue(tsk, flagname)))
        Select Case flagvalue
            Case "", "yes", "true", "1", "-1", "on"
                TaskSelectFlag = True
            Case Else
                TaskSelectFlag = False
        End Select
    End Function

    ''' <summary>
    ''' True when the file is there. An empty name is never there.
    ''' </summary>
    Public Function FileExistsCheck(ByVal filename As String) As Boolean
        MPCWizMain.FNname = "FileExistsCheck"
        FileExistsCheck = False
        If Len(Trim(filename & "")) < 1 Then Exit Function
        Try
            FileExistsCheck = System.IO.File.Exists(Trim(filename))
        Catch ex As Exception
            Logerrormessage("E1 - file: " & filename, "FileExistsCheck")
        End Try
    End Function

    ''' <summary>
    ''' Puts a note behind the start or finish symbol of a chart row: the symbol whose tag names that
    ''' date ("uid,start,...", "uid,finish,..."), else the first (start) or last (finish) symbol of
    ''' the row. The note is shown on the schedule when iShowNotesOnSchedule is 1, offset from the
    ''' symbol by xoffset/yoffset (start notes to the left, finish notes to the right). An empty
    ''' note changes nothing.
    ''' </summary>
    Public Sub PutOutNotesOnSchedule(ByVal row As Integer, ByVal datetype As String, ByVal notetext As String,
                                     ByVal xoffset As Integer, ByVal yoffset As Integer)
        Dim o As Object = MPCcyvovexmain.objmilestones
        Dim nsymbols, i, target As Integer
        Dim tagparts() As String
        MPCWizMain.FNname = "PutOutNotesOnSchedule"
        If o Is Nothing OrElse Len(Trim(notetext & "")) < 1 OrElse row < 1 Then Exit Sub
        Try
            nsymbols = SmartStringToInt(CStr(o.getnumberofsymbolsinline(row)), 0)
            If nsymbols < 1 Then Exit Sub
            target = 0
            For i = nsymbols To 1 Step -1
                tagparts = Split(LCase(CStr(o.getsymbolproperty(row, i, "SymbolTag"))), ",")
                If UBound(tagparts) >= 1 AndAlso Trim(tagparts(1)) = LCase(Trim(datetype)) Then
                    target = i
                    Exit For
                End If
            Next
            If target = 0 Then target = If(LCase(Trim(datetype)) = "start", 1, nsymbols)
            o.setsymbolproperty(row, target, "SymbolNotes", Fixupsymbolnote(notetext))
            o.setsymbolproperty(row, target, "SymbolNoteDisplay", MPCWizMain.iShowNotesOnSchedule)
            If MPCWizMain.iShowNotesOnSchedule = 1 Then
                o.setsymbolproperty(row, target, "SymbolNoteOffsetX", xoffset)
                o.setsymbolproperty(row, target, "SymbolNoteOffsetY", yoffset)
            End If
        Catch ex As Exception
            Logerrormessage("E1 - row: " & row & " " & datetype, "PutOutNotesOnSchedule")
        End Try
    End Sub

    ''' <summary>
    ''' Brings the chart up to date after rows were written: puts the symbols of every row in date
    ''' order when a build left them unsorted, then redraws.
    ''' </summary>
    Public Sub Refreshmilestones()
        Dim o As Object = MPCcyvovexmain.objmilestones
        MPCWizMain.FNname = "Refreshmilestones"
        Logthis("1", "Refreshmilestones")
        If o Is Nothing Then Exit Sub
        Try
            If MPCWizMain.bNeedToSortSymbols Then o.sortsymbols(0)
            o.refresh()
        Catch ex As Exception
            Logerrormessage("E1", "Refreshmilestones")
        End Try
    End Sub

End Module
