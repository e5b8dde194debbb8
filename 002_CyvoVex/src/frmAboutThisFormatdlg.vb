''' <summary>
''' Dialog whose OK button hides it instead of closing it, and whose Help button opens a compiled
''' HTML help file at a fixed path.
''' </summary>
Public Class frmAboutThisFormatdlg


    Private Sub Aboutbox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Aboutbox.TextChanged

    End Sub

    Private Sub InitializeHelpProvider()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Help.ShowHelp(Me, "c:\temp\miles.chm")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Hiding keeps this instance alive, so the same dialog object can be shown again later.
        Me.Hide()
    End Sub

    Private Sub frmAboutThisFormatdlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeHelpProvider()
    End Sub
End Class
