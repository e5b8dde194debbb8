''' <summary>
''' Dialog that opens a compiled help file from a fixed local path when Help is clicked and hides
''' itself when OK is clicked.
''' </summary>
Public Class FormAboutThisFormatdlg

    Private Sub Aboutbox_TextChanged(sender As Object, e As EventArgs) Handles Aboutbox.TextChanged

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles BTNHelp.Click
        Help.ShowHelp(Me, "c:\temp\miles.chm")

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BTNOK.Click
        ' Hide only makes the form invisible without disposing it, so the same instance can be
        ' shown again.
        Me.Hide()
    End Sub

    Private Sub FormAboutThisFormatdlg_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
