' Resolves a match-type keyword, given as a full field name or a short code, to one date field on
' the module-level tsk object and returns it as a Date. The keyword is first checked against a
' fixed set of pairs such as "finish"/"fn" and "baseline3start"/"b3s". If nothing is found, the
' raw keyword is passed to ColumnValue. Any result whose text is "na" in any letter case comes
' back as the default Date, and every other result goes through CDate.
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports USVC = Microsoft.VisualBasic.CompilerServices

Partial Module MPCmilesrefreshmain

    ''' <summary>
    ''' The result depends on whatever tsk holds when this is called, so tsk must already point at
    ''' the wanted item. For example, "b2f" reads tsk.baseline2finish, while an unknown word such as
    ''' "myfield" is looked up through ColumnValue(tsk, "myfield").
    ''' </summary>
    Public Function Symboldatefield(matchtype As String) As Date
        ' This is held as Object rather than Date so that a property value that is Nothing, or the
        ' text "na", can be detected before any conversion.
        Dim Symbol As Object = Nothing
        Dim sMatchtype As String
        Dim msg As String
        Try
            sMatchtype = matchtype
            ' Matching is against the keyword exactly as passed, since no lowercasing is done
            ' here. A keyword in a different case may miss every Case and go to the ColumnValue
            ' fallback.
            Select Case sMatchtype
                ' Each Case takes the long name and its short code, so both spellings give the
                ' same field.
                Case "start", "st"
                    Symbol = tsk.start
                Case "finish", "fn"
                    Symbol = tsk.Finish
                Case "finish1", "fn1"
                    Symbol = tsk.Finish1
                Case "finish2", "fn2"
                    Symbol = tsk.Finish2
                Case "finish3", "fn3"
                    Symbol = tsk.Finish3
                Case "finish4", "fn4"
                    Symbol = tsk.Finish4
                Case "finish5", "fn5"
                    Symbol = tsk.Finish5
                Case "finish6", "fn6"
                    Symbol = tsk.Finish6
                Case "finish7", "fn7"
                    Symbol = tsk.Finish7
                Case "finish8", "fn8"
                    Symbol = tsk.Finish8
                Case "finish9", "fn9"
                    Symbol = tsk.Finish9
                Case "finish10", "fn10"
                    Symbol = tsk.Finish10

                Case "start1", "st1"
                    Symbol = tsk.Start1
                Case "start2", "st2"
                    Symbol = tsk.Start2
                Case "start3", "st3"
                    Symbol = tsk.Start3
                Case "start4", "st4"
                    Symbol = tsk.Start4
                Case "start5", "st5"
                    Symbol = tsk.Start5
                Case "start6", "st6"
                    Symbol = tsk.Start6
                Case "start7", "st7"
                    Symbol = tsk.Start7
                Case "start8", "st8"
                    Symbol = tsk.Start8
                Case "start9", "st9"
                    Symbol = tsk.Start9
                Case "start10", "st10"
                    Symbol = tsk.Start10

                Case "baseline1finish", "b1f"
                    Symbol = tsk.baseline1finish
                Case "baseline2finish", "b2f"
                    Symbol = tsk.baseline2finish
                Case "baseline3finish", "b3f"
                    Symbol = tsk.baseline3finish
                Case "baseline4finish", "b4f"
                    Symbol = tsk.baseline4finish
                Case "baseline5finish", "b5f"
                    Symbol = tsk.baseline5finish
                Case "baseline6finish", "b6f"
                    Symbol = tsk.baseline6finish
                Case "baseline7finish", "b7f"
                    Symbol = tsk.baseline7finish
                Case "baseline8finish", "b8f"
                    Symbol = tsk.baseline8finish
                Case "baseline9finish", "b9f"
                    Symbol = tsk.baseline9finish
                Case "baseline10finish", "b10f"
                    Symbol = tsk.baseline10finish

                Case "baseline1start", "b1s"
                    Symbol = tsk.baseline1start
                Case "baseline2start", "b2s"
                    Symbol = tsk.baseline2start
                Case "baseline3start", "b3s"
                    Symbol = tsk.baseline3start
                Case "baseline4start", "b4s"
                    Symbol = tsk.baseline4start
                Case "baseline5start", "b5s"
                    Symbol = tsk.baseline5start
                Case "baseline6start", "b6s"
                    Symbol = tsk.baseline6start
                Case "baseline7start", "b7s"
                    Symbol = tsk.baseline7start
                Case "baseline8start", "b8s"
                    Symbol = tsk.baseline8start
                Case "baseline9start", "b9s"
                    Symbol = tsk.baseline9start
                Case "baseline10start", "b10s"
                    Symbol = tsk.baseline10start

                Case "baselinefinish", "bf"
                    Symbol = tsk.baselinefinish
                Case "baselinestart", "bs"
                    Symbol = tsk.baselinestart
                Case "latefinish", "lf"
                    Symbol = tsk.lateFinish
                Case "actualstart", "as"
                    Symbol = tsk.actualstart
                Case "actualfinish", "af"
                    Symbol = tsk.Actualfinish
                Case "earlystart", "es"
                    Symbol = tsk.EarlyStart
                Case "earlyfinish", "ef"
                    Symbol = tsk.EarlyFinish
                Case "latestart", "ls"
                    Symbol = tsk.LateStart
                Case "deadline", "dl"
                    Symbol = tsk.deadline
                ' "stop" is the only keyword here without a short code.
                Case "stop"
                    Symbol = tsk.Stop
                Case "resume", "rs"
                    Symbol = tsk.Resume
                Case "created", "cr"
                    Symbol = tsk.Created
                Case "constraintdate", "csd"
                    Symbol = tsk.constraintdate

                Case "date1", "dt1"
                    Symbol = tsk.date1
                Case "date2", "dt2"
                    Symbol = tsk.date2
                Case "date3", "dt3"
                    Symbol = tsk.date3
                Case "date4", "dt4"
                    Symbol = tsk.date4
                Case "date5", "dt5"
                    Symbol = tsk.date5
                Case "date6", "dt6"
                    Symbol = tsk.date6
                Case "date7", "dt7"
                    Symbol = tsk.date7
                Case "date8", "dt8"
                    Symbol = tsk.date8
                Case "date9", "dt9"
                    Symbol = tsk.date9
                Case "date10", "dt10"
                    Symbol = tsk.date10
                ' This sets the return value, but Symbol stays Nothing, so the fallback below
                ' still runs and its result replaces this value.
                Case Else
                    Symboldatefield = Nothing
            End Select

        Catch ex As Exception
            ' A failure inside the Select is logged and not rethrown. If Symbol was never set, the
            ' ColumnValue fallback still runs.
            msg = "E1"
            Logerrormessage(msg, "Symboldatefield")
        End Try
        ' This covers both unknown keywords and known fields whose value is Nothing. It passes the
        ' original keyword, not a short code, to ColumnValue.
        If IsNothing(Symbol) Then
            msg = matchtype
            Symbol = ColumnValue(tsk, msg)
        End If
        ' "na", "NA" or "Na" all mean no date, and the Date Nothing value, 1 January 0001 00:00,
        ' is returned. A caller that compares against that value can tell "no date" apart from a
        ' real one.
        If LCase(CStr(Symbol)) = "na" Then
            Symboldatefield = Nothing
        Else
            ' A value that is already a Date passes through unchanged. A string is parsed by CDate
            ' using the current culture's date rules.
            Symboldatefield = CDate(Symbol)
        End If

    End Function

End Module
