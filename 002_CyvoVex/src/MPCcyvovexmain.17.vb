' Tracks the earliest and latest dates seen, both overall and for the current page, and widens
' each bound when a date falls outside it. It also checks after task selection whether any tasks
' were gathered. Both routines set FNname and log on entry, and send any exception to the error
' log.
Option Explicit On
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Module MPCcyvovexmain


    Public pageearliestday As Date
    Public pagelatestday As Date
    Public earliestday As Date
    Public latestday As Date

    Public Sub CheckEarlyLateDates(ByVal datein As Date)

        FNname = "CheckEarlyLateDates"
        Logthis("1", "CheckEarlyLateDates")
        Try
            Dim tempint As Integer
            ' DateDiff is positive when datein precedes the bound: datein 3 Jan against
            ' earliestday 5 Jan gives 2, so earliestday becomes 3 Jan.
            tempint = DateDiff("d", datein, earliestday)
            tempint = SmarterC1INT(tempint)
            If tempint > 0 Then earliestday = datein
            tempint = DateDiff("d", datein, pageearliestday)
            tempint = SmarterC1INT(tempint)
            If tempint > 0 Then pageearliestday = datein
            tempint = DateDiff("d", datein, pagelatestday)
            tempint = SmarterC1INT(tempint)
            ' A negative difference means datein falls after the bound, so the latest bounds move
            ' forward.
            If tempint < 0 Then pagelatestday = datein
            tempint = DateDiff("d", datein, latestday)
            tempint = SmarterC1INT(tempint)
            If tempint < 0 Then latestday = datein
        Catch Ex As Exception
            Logerrormessage("E1", "CheckEarlyLateDates")
        End Try

    End Sub

    Public Sub Checkfornotasks()


        FNname = "checkfornotasks"
        Logthis("1", "checkfornotasks")

        Try
            ' With currentrow below 1, the line count from objmilestones decides; zero lines shows
            ' a message and runs CleanupAndEnd.
            If currentrow < 1 Then
                Dim numoflines As Integer
                numoflines = MPCcyvovexmain.objmilestones.getnumberoflines

                If numoflines < 1 Then
                    MPCcyvovexmain.objmilestones.DisplayMessageBox("No tasks in current selection.  Current Flag: " & SelectionFlag)
                    CleanupAndEnd()
                End If
            Else

                ' A currentrow of exactly 1 still succeeds but shows a hint about the flag and
                ' outline levels.
                If currentrow < 2 Then
                    With objmilestones
                        .DisplayMessageBox("Check the Flag and Outline levels on the main Project to Milestones wizard window if you did not get the number of tasks expected.")
                    End With
                End If
            End If
        Catch Ex As Exception
            Logerrormessage("E1", "checkfornotasks")
        End Try

    End Sub
End Module
