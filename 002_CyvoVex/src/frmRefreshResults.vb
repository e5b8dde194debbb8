''' <summary>
''' Shows the refresh results text from refreshstringxxx. ViewPrintReport hides this form and passes
''' the same text to the report form.
''' </summary>
Public Class frmRefreshResults

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click

        Cleanup()
    End Sub

    Private Sub ViewPrintReport_Click(sender As Object, e As EventArgs) Handles ViewPrintReport.Click
        Me.Hide()
        ' This goes through the default FrmRefreshReport instance, so repeated clicks reuse one
        ' report window.
        FrmRefreshReport.RefreshReportRTB.Text = refreshstringxxx
        FrmRefreshReport.Show()
    End Sub

    Private Sub frmRefreshResults_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshResultsRTB.Text = refreshstringxxx
        Dim x As Integer = 1

    End Sub
End Class
