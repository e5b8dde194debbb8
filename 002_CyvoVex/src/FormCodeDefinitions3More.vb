''' <summary>
''' Lets the user pick a color for each of fifteen buttons, numbered 16 to 30, and sends the user
''' back to FormCodeDefinitions3 on leaving. Every color button opens the one shared ColorDialog1
''' and stores the choice as its own BackColor; a cancelled dialog leaves that button unchanged.
''' Closing the form and pressing WIZBACKBUTTON both hide this form and show FormCodeDefinitions3
''' again. On load, the form is first positioned through MoveTheForm.
''' </summary>
Public Class FormCodeDefinitions3More
    Private Sub FormCodeDefinitions3More_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Runs when the form first loads, handing this instance to MoveTheForm before the user
        ' sees it.
        Call MoveTheForm(Me)
    End Sub

    Private Sub ThisFormClosed(sender As Object, e As EventArgs) Handles Me.FormClosed
        ' Hiding this form and reshowing FormCodeDefinitions3 here returns the user to that form
        ' whichever way this window was closed.
        Me.Hide()
        FormCodeDefinitions3.Show()
    End Sub

    Private Sub BTNColor28_Click(sender As Object, e As EventArgs) Handles BTNColor28.Click
        ' ColorDialog1 is shared by every color button and keeps its Color between openings. So it
        ' opens preset to the last color picked on any button, not this button's current color.
        ' Only OK changes anything.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            ' The button's BackColor is the only place this form keeps the chosen color.
            BTNColor28.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor29_Click(sender As Object, e As EventArgs) Handles BTNColor29.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor29.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor30_Click(sender As Object, e As EventArgs) Handles BTNColor30.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor30.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor27_Click(sender As Object, e As EventArgs) Handles BTNColor27.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor27.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor26_Click(sender As Object, e As EventArgs) Handles BTNColor26.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor26.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor25_Click(sender As Object, e As EventArgs) Handles BTNColor25.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor25.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub BTNColor24_Click(sender As Object, e As EventArgs) Handles BTNColor24.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor24.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub BTNColor23_Click(sender As Object, e As EventArgs) Handles BTNColor23.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor23.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub BTNColor22_Click(sender As Object, e As EventArgs) Handles BTNColor22.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor22.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub BTNColor21_Click(sender As Object, e As EventArgs) Handles BTNColor21.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor21.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor20_Click(sender As Object, e As EventArgs) Handles BTNColor20.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor20.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor19_Click(sender As Object, e As EventArgs) Handles BTNColor19.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor19.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor18_Click(sender As Object, e As EventArgs) Handles BTNColor18.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor18.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor17_Click(sender As Object, e As EventArgs) Handles BTNColor17.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor17.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub BTNColor16_Click(sender As Object, e As EventArgs) Handles BTNColor16.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor16.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs)
        Me.Hide()
        FormCodeDefinitions3.Show()
    End Sub

    Private Sub WIZBACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        ' Takes the same route as closing the window. Because the form is only hidden, not
        ' disposed, colors already set on the buttons stay on this instance if it is shown again.
        Me.Hide()
        FormCodeDefinitions3.Show()
    End Sub
End Class
