Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Module pcwizmain

    Public automationname As String 'Milestones Assembly automation name
    Public CustomTaskLinksShown As Integer
    Public fnname As String
    Public objmilestones As Object
    Public codedcolor() As Integer
    Public codedtitle() As String
    Public codedcode() As String
    Public codedsymbology() As String
    Public datefieldlist() As String

    'This module is a rewrite/reorganization of the Microsoft Project (MPP) to Milestones Professional (MPX) conversion code.

    Public Sub savecolorsettingstoregistry()
        fnname = "savecolorsettingstoregistry"
        Dim e As Integer
        Dim keytext As String
        Dim valuetext As String
        ' Slot 0 is unused. All four coded arrays need an upper bound of at least 15, and an index
        ' error here is not caught.
        For e = 1 To 15
            keytext = "codedcolor" & e
            valuetext = CStr(codedcolor(e))
            saveregistrysetting(keytext, valuetext)
            keytext = "codedsymbology" & e
            valuetext = codedsymbology(e)
            saveregistrysetting(keytext, valuetext)
            keytext = "codedcode" & e
            saveregistrysetting(keytext, codedcode(e))
            keytext = "codedtitle" & e
            saveregistrysetting(keytext, codedtitle(e))
        Next
    End Sub

    ''' <summary>
    ''' A value that cannot be parsed, including a bad default, is logged and gives 0.
    ''' </summary>
    Public Function getregistrysettinginteger(ByRef keyname As String, ByRef defaultvalue As String) As Integer
        fnname = "getregistrysetting"
        Dim result As Integer = 0
        ' GetSetting and SaveSetting use the per-user Visual Basic program settings under
        ' milestones\cyvovex.
        Dim settingtext As String = GetSetting("milestones", "cyvovex", keyname, defaultvalue)
        Try
            result = pcwizfns.SmartStringToInt(settingtext, 1)
        Catch ex As Exception
            Dim errortext As String = "E1"
            pcwizfns.logerrormessage(errortext, "getregistrysetting")
        End Try
        Return result
    End Function

    Public Function getregistrysetting(ByRef keyname As String, ByRef defaultvalue As String) As String
        fnname = "getregistrysetting"
        Return GetSetting("milestones", "cyvovex", keyname, defaultvalue)
    End Function

    Public Sub saveregistrysetting(ByRef keyname As String, ByRef valtosave As String)
        Try
            fnname = "saveregistrysetting"
            ' Nothing and "" both compare equal here, so both are stored as an empty string.
            If valtosave <> Nothing Then
                SaveSetting("milestones", "cyvovex", keyname, valtosave)
            Else
                SaveSetting("milestones", "cyvovex", keyname, "")
            End If
        Catch ex As Exception
            Dim errortext As String = "E1"
            pcwizfns.logerrormessage(errortext, "saveregistrysetting")
        End Try
    End Sub

    ''' <summary>
    ''' Rejects "none" and names under 3 characters. Otherwise it matches on FixedUpText forms
    ''' against datefieldlist(1) to (88), which needs an upper bound of at least 88. Any exception
    ''' is logged and gives False.
    ''' </summary>
    Public Function isavaliddatefield(ByRef fieldin As String) As Boolean
        fnname = "isavaliddatefield"
        Dim result As Boolean = False
        Try
            fnname = "isavaliddatefield"
            If fieldin = "none" Then Exit Try
            If Len(fieldin) < 3 Then Exit Try
            Dim i As Integer
            For i = 1 To 88
                If pcwizfns.FixedUpText(fieldin) = pcwizfns.FixedUpText(datefieldlist(i)) Then
                    result = True
                    Exit Try
                End If
            Next
        Catch ex As Exception
            Dim errortext As String = "E1"
            pcwizfns.logerrormessage(errortext, "isavaliddatefield")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Reads through MPCcyvovexmain.objmilestones, which must already be set. Errors are not caught
    ''' here.
    ''' </summary>
    Public Sub GetCustomTaskLinksShown()
        With MPCcyvovexmain.objmilestones
            CustomTaskLinksShown = pcwizfns.SmartStringToInt(CStr(.getmiscproperty("TaskLinksVisible")), 1)
        End With
    End Sub

    ''' <summary>
    ''' A value of 1 gives the file message; any other value gives the active-schedule message. End
    ''' stops the process after Cleanup, so this never returns.
    ''' </summary>
    Public Sub dobadprojectobjectmsg(ByVal whichmessage As Integer)
        If whichmessage = 1 Then
            DoStandardMessageBox("Project to Milestones Wizard is having trouble communicating with Microsoft Project via automation.  Check to make sure that any recent changes/edits to your Microsoft Project file have been saved.  If this error persists please contact support.")
        Else
            DoStandardMessageBox("Project to Milestones Wizard is having trouble communicating with the active Microsoft Project schedule via automation.  Check to make sure that the project is open and that any recent changes/edits to the Microsoft Project file have been saved.  If this error persists please contact support.")
        End If
        Cleanup()
        End
    End Sub

    Public Function getmilestonesobjectfile2(ByVal filenamex As String) As Object
        fnname = "getmilestonesobjectfile2"
        pcwizfns.logthis("1", "getmilestonesobjectfile2")
        Dim milesobject As Object = Nothing
        Try
            Dim fileobject As Object = GetObject(filenamex)
            milesobject = fileobject
            With milesobject
                .Activate()
                .allcolorsarergb()
                .notooltips()
            End With
        Catch ex As Exception
            Dim debugtext As String = "1"
            pcwizfns.dodebugmessage(debugtext, "getmilestonesobjectfile2")
        End Try
        Return milesobject
    End Function

    ''' <summary>
    ''' Unlike getmilestonesobjectfile2, this also stores the object in
    ''' MPCcyvovexmain.objmilestones. If GetObject succeeds but a setup call fails, the object is
    ''' still returned.
    ''' </summary>
    Public Function getmilestonesobjectfile(ByVal filenamex As String) As Object
        fnname = "getmilestonesobjectfile"
        pcwizfns.logthis("1", "getmilestonesobjectfile")
        Dim milesobject As Object = Nothing
        Try
            milesobject = GetObject(filenamex)
            MPCcyvovexmain.objmilestones = milesobject
            With MPCcyvovexmain.objmilestones
                .Activate()
                .allcolorsarergb()
                .notooltips()
            End With
        Catch ex As Exception
            Dim debugtext As String = "1"
            pcwizfns.dodebugmessage(debugtext, "getmilestonesobjectfile")
        End Try
        Return milesobject
    End Function

    Public Sub DoStandardMessageBox(ByVal messagetodisplay As String)
        MsgBox(messagetodisplay, MsgBoxStyle.OkOnly, "Message from Project to Milestones Wizard")
    End Sub

    ''' <summary>
    ''' Returns Nothing if CreateObject fails. Cleanup does not end this function, so the setup
    ''' block below still runs on the result.
    ''' </summary>
    Public Function getmilestonesobject() As Object
        Dim milesobject As Object = Nothing
        fnname = "getmilestonesobject"
        pcwizfns.logthis("1", "getmilestonesobject")
        Dim errortext As String
        Try
            milesobject = CreateObject(automationname, "")
        Catch ex As Exception
            errortext = "Project to Milestones Wizard had trouble communicating with Milestones Professional via automation."
            pcwizfns.logerrormessage(errortext, "getmilestonesobject")
            DoStandardMessageBox("Project to Milestones Wizard is having trouble communicating with Milestones Professional via automation.  Please do the following: On the Tools tab in Milestones, choose Files and Automation.  In this dialog press the run rereg.exe button.")
            Cleanup()
        End Try
        Try
            With milesobject
                .activate()
                .allcolorsarergb()
                ' Only this path calls use20columns; the file-based getters skip it.
                .use20columns()
                .notooltips()
            End With
        Catch ex As Exception
            errortext = "Project to Milestones Wizard had trouble communicating with Milestones Professional via automation."
            pcwizfns.logerrormessage(errortext, "getmilestonesobject")
            DoStandardMessageBox("Project to Milestones Wizard is having trouble communicating with Milestones Professional via automation.")
            Cleanup()
        End Try
        Return milesobject
    End Function

    ''' <summary>
    ''' Keeps at most two digits after the first dot, drops a trailing dot, then swaps the dot for
    ''' the system decimal separator so CDbl reads it under any culture. For example, "12.3456"
    ''' becomes "12.34" and "5." becomes "5". Any conversion failure is logged and returns -1.
    ''' </summary>
    Public Function smartstringtodouble(ByVal instringx As String) As Double
        Dim result As Double = 0
        Try
            Dim dotposition As Integer
            Dim numbertext As String
            Dim decimalseparator As String = getnumberdecimalseparator()
            fnname = "smartstringtodouble"
            numbertext = instringx
            dotposition = InStr(instringx, ".")
            ' Text without a dot goes to CDbl unchanged, so it is parsed by the current culture's
            ' rules.
            If dotposition = 0 Then
            Else
                dotposition = InStr(instringx, ".")
                If dotposition = Len(instringx) Then
                    numbertext = Left(numbertext, dotposition - 1)
                ElseIf dotposition + 2 < Len(instringx) Then
                    numbertext = Left(numbertext, dotposition + 2)
                End If
                numbertext = Replace(numbertext, ".", decimalseparator)
            End If
            result = CDbl(numbertext)
        Catch ex As Exception
            Dim errortext As String = "SmartStringtoDouble Function caught an error converting: " & instringx
            pcwizfns.logerrormessage(errortext, "smartstringtodouble")
            result = -1
        End Try
        Return result
    End Function
End Module
