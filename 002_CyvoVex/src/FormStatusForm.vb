''' <summary>
''' Hands itself to MoveTheForm when it loads, and calls CleanupwithCancelMessage when Escape is
''' pressed; its key handler ignores every other key.
''' </summary>
Public Class FormStatusForm

    Private Sub FormStatusForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MoveTheForm(Me)
    End Sub


    Private Sub FormStatusForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Windows.Forms.Keys.Escape Then
            CleanupwithCancelMessage()
        End If

    End Sub
End Class
