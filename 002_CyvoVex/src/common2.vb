Imports MsProj = Microsoft.Office.Interop.MSProject

Module common2

    Public mpmain As New MilesProjD.MilesprojD.MiilesProjMain


    Public Sub HandlerefreshMain(ByVal xobjProjectapp As MsProj.Application,
    ByVal xobjproject As MsProj.Project, ByVal xobjmilestones As Object)

        Try

            ' this has the main refresh code
            mpmain.RefreshSingle(xobjprojectapp, xobjproject,
                        xobjmilestones) ' pass the milestones collection

            Getregistrysetting("refreshreportstring", "refresh complete")

            Displayrefreshresultsx()

            ' These are ByVal parameters, so this clears only the local references, not the
            ' caller's.
            xobjproject = Nothing
            xobjmilestones = Nothing
            FormRefreshReport.Show()

        Catch ex As Exception

            ' Any failure ends in cleanup, and no refresh report is shown.
            CleanupAndEnd()
            Return

        End Try

    End Sub
    Public Sub HandlerefreshMultiFromCyvoVex(ByVal xobjProjectapp As MsProj.Application,
        ByVal xobjmilestones As Object)
        'called from cyvovex

        Dim svalue As String

        Try
            Saveregistrysetting("caller", "milestones")
            ' this has the main refresh code multi
            mpmain.RefreshmultiFromCyvovex(xobjProjectapp, xobjmilestones)

            ' "refresh complete" is returned when no report string has been saved.
            svalue = Getregistrysetting("refreshreportstring", "refresh complete")

            Displayrefreshresultsx()

            Return
        Catch ex As Exception
            CleanupAndEnd()
            Return
        End Try


    End Sub
    Public Sub HandleFinishx(ByVal xobjproject As MsProj.Project, ByVal xobjmilestones As Object)

        ' called from cyvovex...     the schedule needs to be built already for this to work
        xobjmilestones.MaximizeWindow()

        ' XML files only get the chart and cleanup; Makeschedule2 runs only for other files.
        If (bIsFileXML) Then
            MakeMPchart()
            CleanupAndEnd()

        Else

            ' The caller is saved before the schedule code runs.
            Saveregistrysetting("caller", "milestones")
            ' this has the main schedule code
            mpmain.Makeschedule2(xobjproject, xobjmilestones)


            xobjproject = Nothing
            xobjmilestones = Nothing
            CleanupAndEnd()


        End If

        Return


    End Sub

End Module
