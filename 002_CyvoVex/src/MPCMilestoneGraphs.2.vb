Option Strict Off
Option Explicit On

Partial Module MPCMilestoneGraphs

    ''' <summary>
    ''' Zero duration tasks: one row per task whose duration is zero (Project or XML input),
    ''' with its columns and toolbox symbol 2 at its finish date, carrying the finish text and
    ''' note. A critical task's symbol becomes type 15 when icriticaltasksRed = 1, and a finished
    ''' task's symbol is filled.
    ''' </summary>
    Public Sub ZeroDurationTasks()
        MPCWizMain.FNname = "ZeroDurationTasks"
        MPCWizFns.Logthis("1", "ZeroDurationTasks")
        Dim row As Integer = 0
        Dim s As Integer
        Dim milestoneobject As Object = MPCMainA.objmilestones

        MPCMainA.errortext = "start"
        Try
            MPCWizMain.currentrow = 0
            MPCMainA.currentpage = 1
            milestoneobject.ResetEscapeKey()
            If MPCWizMain.LinesPerPage > 0 And MPCWizMain.LinesPerPage < 300 And MPCWizMain.WhichMain <> "customtemplate" Then
                milestoneobject.setlinesperpage(MPCWizMain.LinesPerPage)
            End If
            For Each bt As MPCcyvovexmain.BuilderTask In MPCcyvovexmain.ReadBuilderTasks(False, MPCWizMain.useroutlinelevel)
                If MPCMainA.bcanceltasks Then Exit For
                If bt.Summary Or Not bt.HasDates Or bt.Duration <> 0 Then Continue For
                row = row + 1
                MPCcyvovexmain.StartBuilderRow(bt, row)
                MPCcyvovexmain.CountBuilderTask(bt)
                s = MPCcyvovexmain.AddBuilderSymbol(row, bt, bt.FinishDate, 2, 0, 0, "finish")
                If bt.Critical And MPCWizMain.icriticaltasksRed = 1 Then
                    milestoneobject.setsymbolproperty(row, s, "Symboltype", 15)
                End If
                milestoneobject.setsymbolproperty(row, s, "100PercentNeededToFillMilestones", 1)
                If bt.Percent >= 0 And bt.Percent <= 100 Then
                    milestoneobject.setsymbolproperty(row, s, "Percent1Override", bt.Percent)
                End If
            Next
            If row = 0 Then
                milestoneobject.displaymessagebox("No zero duration tasks in this project!")
            End If
            Refreshmilestones()
            milestoneobject.sortsymbols(0)
            milestoneobject.setcurrentpage(1)
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "ZeroDurationTasks")
        End Try
        MPCMainA.errortext = "finish"
        milestoneobject = Nothing
    End Sub

End Module
