' Helpers shared across the wizard: reading and writing per-user settings, checking date-field
' names, attaching to Milestones through COM automation, showing error messages and converting
' text to numbers in a locale-aware way. The settings functions all use the same section of the VB
' settings store, with keys in lower case. The three object getters differ in what they keep:
' Getmilestonesobjectfile also sets MPCMainA.objmilestones, which other modules read, while the
' other two only return the object. The message subs, and Getmilestonesobject when it fails,
' finish by calling CleanupAndEnd.
Imports System.IO
Partial Module MPCWizMain

    ''' <summary>
    ''' Keys are kept in lower case: the code spells one key in several cases, which Windows' registry
    ''' ignores and Mono's does not.
    ''' Reads from the "milestones"/"cyvovex" section of the per-user VB settings store, falling
    ''' back to defaultvalue when the key is missing. Returns 0 if the stored text can't be
    ''' converted.
    ''' </summary>
    Public Function Getregistrysettinginteger(ByRef keyname As String, ByRef defaultvalue As String) As Integer
        Dim savevalue As String
        FNname = "getregistrysetting"
        Getregistrysettinginteger = 0
        savevalue = GetSetting("milestones", "cyvovex", LCase(keyname), defaultvalue)
        Try
            Getregistrysettinginteger = MPCWizFns.SmartStringToInt(savevalue, 1)
        Catch ex As System.Exception
            MPCWizFns.Logerrormessage("E1", "getregistrysetting")
        End Try
    End Function
    ''' <summary>
    ''' Same lookup as Getregistrysettinginteger, but it returns the stored text unconverted, or
    ''' defaultvalue when the key is missing.
    ''' </summary>
    Public Function Getregistrysetting(ByRef keyname As String, ByRef defaultvalue As String) As String
        Dim savevalue As String
        FNname = "getregistrysetting"

        savevalue = GetSetting("milestones", "cyvovex", LCase(keyname), defaultvalue)
        Getregistrysetting = savevalue
    End Function
    ''' <summary>
    ''' Nothing and empty text compare equal in VB, so either one is stored as an empty value;
    ''' anything else is stored as given. Errors are logged, not raised.
    ''' </summary>
    Public Sub Saveregistrysetting(ByRef keyname As String, ByRef valtosave As String)
        Try
            FNname = "saveregistrysetting"
            If valtosave <> vbNullString Then
                SaveSetting("milestones", "cyvovex", LCase(keyname), valtosave)
            Else
                SaveSetting("milestones", "cyvovex", LCase(keyname), "")
            End If
        Catch ex As System.Exception
            MPCWizFns.Logerrormessage("E1", "saveregistrysetting")
        End Try
    End Sub
    ''' <summary>
    ''' Compares fieldin with entries 1 to 88 of datefieldlist after FixedUpText has normalized both
    ''' sides. "none" and names under three characters are rejected without a lookup. An exception
    ''' during the scan is logged, and the result stays False.
    ''' </summary>
    Public Function Isavaliddatefield(ByRef fieldin As String) As Boolean
        Dim looper1 As Integer
        FNname = "isavaliddatefield"
        Isavaliddatefield = False
        Try
            FNname = "isavaliddatefield"
            If fieldin = "none" Then
                Exit Function
            End If
            If Len(fieldin) < 3 Then
                Exit Function
            End If
            For looper1 = 1 To 88
                If MPCWizFns.FixedUpText(fieldin) = MPCWizFns.FixedUpText(datefieldlist(looper1)) Then
                    Isavaliddatefield = True
                    Exit Function
                End If
            Next looper1

        Catch ex As System.Exception
            MPCWizFns.Logerrormessage("E1", "isavaliddatefield")
        End Try
    End Function
    Public Sub GetCustomTaskLinksShown()

        Dim objmilestones As Object
        objmilestones = MPCMainA.objmilestones
        Dim tempvar As String
        tempvar = objmilestones.getmiscproperty("TaskLinksVisible")
        ' The property comes back as text and is converted to an integer before it is stored in
        ' CustomTaskLinksShown.
        CustomTaskLinksShown = MPCWizFns.SmartStringToInt(tempvar, 1)
        objmilestones = Nothing
    End Sub

    ''' <summary>
    ''' Codes 1 and 3 show the same text, and any other code shows nothing, but CleanupAndEnd runs
    ''' in every case.
    ''' </summary>
    Public Sub DoHavingTroubleExporting(ByVal whichmessage As Integer)
        Select Case whichmessage
            Case 1
                DoStandardMessageBox("Having trouble exporting the schedule to project.")
            Case 2
                DoStandardMessageBox("Having trouble communicating with Microsoft Project.")
            Case 3
                DoStandardMessageBox("Having trouble exporting the schedule to project.")
        End Select
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' Code 1 gives the general message, and any other value gives the one about the active
    ''' schedule. Both end with CleanupAndEnd.
    ''' </summary>
    Public Sub Dobadprojectobjectmsg(ByVal whichmessage As Integer)
        If whichmessage = 1 Then
            DoStandardMessageBox("Project to Milestones Wizard is having trouble communicating with Microsoft Project via automation.  " & _
            "Check to make sure that any recent changes/edits to your Microsoft Project file have been saved.  If this error persists please contact support.")
        Else
            DoStandardMessageBox("Project to Milestones Wizard is having trouble communicating with the active Microsoft Project schedule via automation.  " & _
            "Check to make sure that the project is open and that any recent changes/edits to the Microsoft Project file have been saved.  " & _
            "If this error persists please contact support.")
        End If
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' Binds to a chart file through GetObject and sets it up like Getmilestonesobjectfile, but
    ''' does not set MPCMainA.objmilestones. It returns Nothing if binding fails; if binding works
    ''' but a setup call fails, the bound object is still returned.
    ''' </summary>
    Public Function Getmilestonesobjectfile2(ByVal filenamex As String) As Object
        Dim objmilestones2 As Object
        FNname = "getmilestonesobjectfile2"

        Logthis("1", "getmilestonesobjectfile2")
        objmilestones2 = Nothing
        Try

            Dim objmilestones As Object
            objmilestones = GetObject(filenamex)
            objmilestones2 = objmilestones
            With objmilestones2
                .Activate()
                .allcolorsarergb()
                .notooltips()

            End With
        Catch ex As System.Exception
            MPCWizFns.Dodebugmessage("1", "getmilestonesobjectfile2")
        End Try
        Getmilestonesobjectfile2 = objmilestones2
    End Function
    Public Function Getmilestonesobjectfile(ByVal filenamex As String) As Object
        FNname = "getmilestonesobjectfile"

        Logthis("1", "getmilestonesobjectfile")
        Getmilestonesobjectfile = Nothing
        Try

            Dim objmilestones As Object
            objmilestones = GetObject(filenamex)
            ' The result and the shared object are both set before the setup calls, so a failure
            ' there leaves both pointing at the bound object.
            Getmilestonesobjectfile = objmilestones
            MPCMainA.objmilestones = objmilestones
            With MPCMainA.objmilestones
                .Activate()
                .allcolorsarergb()
                .notooltips()
            End With
        Catch ex As System.Exception
            MPCWizFns.Dodebugmessage("1", "getmilestonesobjectfile")
        End Try
    End Function


    Public Sub DoStandardMessageBox(ByVal messagetodisplay As String)
        Dim messagestring As String
        messagestring = messagetodisplay
        ' Every message shown is also written to the log.
        MsgBox(messagestring, 0, "Message from Project to Milestones Wizard")
        Logthis(messagestring, "")
    End Sub
    ''' <summary>
    ''' Creates a new Milestones instance from automationname. Unlike the file getters, it also
    ''' calls Use20columns, and any failure shows a message and calls CleanupAndEnd.
    ''' </summary>
    Public Function Getmilestonesobject() As Object
        Getmilestonesobject = Nothing
        FNname = "getmilestonesobject"
        Logthis("1", "getmilestonesobject")

        Try
            Getmilestonesobject = CreateObject(automationname)
        Catch ex As System.Exception
            Logerrormessage("Project to Milestones Wizard had trouble communicating with Milestones Professional via automation.", "getmilestonesobject")
            DoStandardMessageBox("Project to Milestones Wizard is having trouble communicating with Milestones Professional via automation.  " & _
            "Please do the following: On the Tools tab in Milestones, choose Files and Automation.  In this dialog press the run rereg.exe button.")
            CleanupAndEnd()
        End Try
        Try
            With Getmilestonesobject
                .activate()
                .allcolorsarergb()
                .Use20columns()
                .notooltips()
            End With
        Catch ex As System.Exception
            Logerrormessage("Project to Milestones Wizard had trouble communicating with Milestones Professional via automation.", "getmilestonesobject")
            DoStandardMessageBox("Project to Milestones Wizard is having trouble communicating with Milestones Professional via automation.")
            CleanupAndEnd()
        End Try
    End Function

    ''' <summary>
    ''' Cuts the text to at most two digits after its first period, without rounding, drops a
    ''' trailing period, swaps the period for the system decimal separator and converts with CDbl.
    ''' Example with a comma separator: in "12.3456" the period is at 3 of 7, so it becomes "12.34",
    ''' then "12,34", then 12.34; "7." becomes 7. Text without a period converts as it is. Any
    ''' failure returns -1, the same value a real "-1" gives.
    ''' </summary>
    Public Function Smartstringtodouble(ByVal instringx As String) As Double
        Try
            Dim periodlocation As Integer
            Dim outstring As String
            Dim decsep As String
            decsep = Getnumberdecimalseparator()
            FNname = "smartstringtodouble"
            outstring = instringx
            periodlocation = InStr(instringx, ".")
            If periodlocation = 0 Then
            Else
                periodlocation = InStr(instringx, ".")
                If periodlocation = Len(instringx) Then
                    outstring = Left(outstring, periodlocation - 1)
                Else
                    If periodlocation + 2 < Len(instringx) Then
                        outstring = Left(outstring, periodlocation + 2)
                    End If
                End If
                outstring = Replace(outstring, ".", decsep)
            End If
            Smartstringtodouble = CDbl(outstring)
        Catch ex As System.Exception
            Logerrormessage("SmartStringtoDouble Function caught an error converting: " & instringx, "smartstringtodouble")
            Smartstringtodouble = -1
        End Try
    End Function
End Module
