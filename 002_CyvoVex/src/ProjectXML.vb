' Drives a late-bound automation object to load a project XML file and show its contents. The
' object is created and prepared first, then its XML loader is called, and only after that are the
' project-level and per-task getters queried. Each value read is shown in its own message box, so
' the routine stops at every dialog in turn. It ends by refreshing the object and keeping the
' schedule open.
Imports System.Xml

Module ProjectXML

    ''' <summary>
    ''' Importa file XML
    ''' </summary>
    Public Sub projectxmlimport()
        ' Declared As Object, so every member call below is resolved at run time: a misspelled
        ' member fails only when reached, and the module compiles only with Option Strict Off.
        Dim MilesProject As Object
        ' Reused for every value read, so each getter's result is converted to String when it is
        ' assigned.
        Dim KScheduleX As String

        ' The empty second argument to CreateObject gives no server name, so the object is created
        ' on the local machine.
        MilesProject = CreateObject("Milestones", "")
        With MilesProject
            .Activate
            .Use20Columns()

            ' Must run before any milesxml getter, because those getters read from the file loaded
            ' here.
            .milesxmlOpenFile()

            KScheduleX = .milesxmlGetProjectName
            MsgBox("ProjectName: " & KScheduleX)
            ' The project name just read is also set as the schedule's first title.
            .SetTitle1(KScheduleX)

            KScheduleX = .milesxmlGetNumberOfTasks
            MsgBox("Number of tasks: " & KScheduleX)

            ' The task numbers passed to the getters are fixed constants and are not derived from
            ' the task count read above.
            KScheduleX = .milesxmlGetUID(1)
            MsgBox("UID task 1: " & KScheduleX)
            KScheduleX = .milesxmlGetUID(2)
            MsgBox("UID task 2: " & KScheduleX)
            KScheduleX = .milesxmlGetUID(3)
            MsgBox("UID task 3: " & KScheduleX)

            KScheduleX = .milesxmlGetName(3)
            MsgBox("Name task 3: " & KScheduleX)
            KScheduleX = .milesxmlGetWBS(3)
            MsgBox("WBS task 3: " & KScheduleX)
            KScheduleX = .milesxmlGetDuration(3)
            MsgBox("Duration task 3: " & KScheduleX)
            KScheduleX = .milesxmlGetOutlineLevel(3)
            MsgBox("OutlineLevel task 3: " & KScheduleX)
            KScheduleX = .milesxmlGetStart(3)
            MsgBox("start date task 3: " & KScheduleX)
            KScheduleX = .milesxmlGetStartHour(3)
            MsgBox("start hour task 3: " & KScheduleX)
            KScheduleX = .milesxmlGetStartMinute(3)
            MsgBox("start minute task 3: " & KScheduleX)
            KScheduleX = .milesxmlGetFinish(3)
            MsgBox("Finish date task 3: " & KScheduleX)
            KScheduleX = .milesxmlGetFinishHour(3)
            MsgBox("Finish hour task 3: " & KScheduleX)
            KScheduleX = .milesxmlGetFinishMinute(3)
            MsgBox("Finish minute task 3: " & KScheduleX)
            KScheduleX = .milesxmlIsSummary(3)
            MsgBox("IsSummary task 3: " & KScheduleX)
            KScheduleX = .milesxmlIsMilestone(3)
            MsgBox("IsMilestone task 3: " & KScheduleX)

            KScheduleX = .milesxmlGetCost(3)
            MsgBox("Cost task 3: " & KScheduleX)
            KScheduleX = .milesxmlGetBCWS(3)
            MsgBox("BCWS task 3: " & KScheduleX)
            KScheduleX = .milesxmlGetBCWP(3)
            MsgBox("BCWP task 3: " & KScheduleX)
            KScheduleX = .milesxmlGetPercentComplete(3)
            MsgBox("PercentComplete task 3: " & KScheduleX)

            KScheduleX = .milesxmlGetProjectStart()
            MsgBox("ProjectStart: " & KScheduleX)
            KScheduleX = .milesxmlGetProjectFinish()
            MsgBox("ProjectFinish: " & KScheduleX)

            ' Baseline values are read for task 4, while the earlier per-task values come from
            ' task 3.
            KScheduleX = .milesxmlGetBaselineStart(4)
            MsgBox("Baseline start date task 4: " & KScheduleX)
            KScheduleX = .milesxmlGetBaselineStartHour(4)
            MsgBox("Baseline start hour task 4: " & KScheduleX)
            KScheduleX = .milesxmlGetBaselineStartMinute(4)
            MsgBox("Baseline start minute task 4: " & KScheduleX)
            KScheduleX = .milesxmlGetBaselineFinish(4)
            MsgBox("Baseline Finish date task 4: " & KScheduleX)
            KScheduleX = .milesxmlGetBaselineFinishHour(4)
            MsgBox("Baseline Finish hour task 4: " & KScheduleX)
            KScheduleX = .milesxmlGetBaselineFinishMinute(4)
            MsgBox("Baseline Finish minute task 4: " & KScheduleX)

            ' Runs only after every read has finished, and KeepScheduleOpen is the last call made
            ' on the object.
            .Refresh()
            .KeepScheduleOpen()
        End With

    End Sub
End Module
