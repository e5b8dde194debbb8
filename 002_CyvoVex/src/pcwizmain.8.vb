' Shuts the program down in a fixed order: it reapplies the anti-aliasing setting to
' objmilestones, calls its message and schedule methods, releases the project and Project
' application references, calls KillTempFiles, then ends the process. Each step has its own Try,
' so a failure is logged under a short code and the later steps still run.
Imports myColectionClass
Imports System.Drawing.Bitmap
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports CyvoVex.FileSystem
Imports System.IO

Partial Module pcwizmain
    Sub Cleanup()
        fnname = "Cleanup"
        ''''this removes the extra windows and fixes the blue bar
        Dim temp1 As String
        Try


            iAntiAliasSetting = SmartStringToInt(getregistrysetting("iAntiAliasSetting", "0"))
            objmilestones.setmiscproperty("UseAntiAliasing", iAntiAliasSetting)
        Catch ex As Exception
            temp1 = "E1"
            logerrormessage(temp1, "Cleanup")
        End Try
        Try
            objmilestones.destroymodelessmessage()
        Catch ex As Exception
            temp1 = "E2"
            logerrormessage(temp1, "Cleanup")
        End Try
        Try
            objmilestones.keepscheduleopen()
        Catch ex As Exception
            temp1 = "E3"
            logerrormessage(temp1, "Cleanup")
        End Try
        Try
            objmilestones = Nothing
        Catch ex As Exception
            temp1 = "E4"
            logerrormessage(temp1, "Cleanup")
        End Try
        Try
            objproject = Nothing
            objprojectnew = Nothing
            objprojectx = Nothing
            projectserverobject = Nothing
        Catch ex As Exception
            temp1 = "E6"
            logerrormessage(temp1, "Cleanup")
        End Try
        Try
            If pjApplication Is Nothing Then
                pjApplication = Nothing
            Else
                ' Quit is called only when no project is active, so a Project instance with an
                ' open project is left running.
                If pjApplication.activeproject Is Nothing Then
                    pjApplication.quit()
                End If
            End If
        Catch ex As Exception
            temp1 = "E7"
            logerrormessage(temp1, "Cleanup")
        End Try
        ' Cleared outside the Try so the references drop even if quit threw.
        pjApplication = Nothing
        MicrosoftProjectObject = Nothing
        Try
            ' The End that follows terminates the process at once.
            KillTempFiles()
        Catch ex As Exception
            temp1 = "E8"
            logerrormessage(temp1, "Cleanup")
        End Try
        End


    End Sub
End Module
