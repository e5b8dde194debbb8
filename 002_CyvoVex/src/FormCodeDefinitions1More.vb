''' <summary>
''' Second page of FormCodeDefinitions1: swimlane codes 16 to 30, each with a code box, a title
''' box, a colour button and a symbology list. FormCodeDefinitions1 fills these controls from the
''' shared 30-slot arrays and reads them back on OK and Save, so this page only edits them and
''' returns to the first page.
''' </summary>
Public Class FormCodeDefinitions1More
    Private Sub FormCodeDefinitions1More_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call MoveTheForm(Me)
    End Sub

    ''' <summary>
    ''' Closing this page returns to FormCodeDefinitions1 rather than ending the wizard.
    ''' </summary>
    Private Sub ThisFormClosed(sender As Object, e As EventArgs) Handles Me.FormClosed
        Me.Hide()
        FormCodeDefinitions1.Show()
    End Sub

    Private Sub BTNColor16_Click(sender As Object, e As EventArgs) Handles BTNColor16.Click
        ' Cancel leaves the button colour unchanged. The colour is held only as the button's
        ' BackColor until FormCodeDefinitions1 reads it into codedcolor.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor16.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor17_Click(sender As Object, e As EventArgs) Handles BTNColor17.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor17.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor18_Click(sender As Object, e As EventArgs) Handles BTNColor18.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor18.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor19_Click(sender As Object, e As EventArgs) Handles BTNColor19.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor19.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor20_Click(sender As Object, e As EventArgs) Handles BTNColor20.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor20.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor21_Click(sender As Object, e As EventArgs) Handles BTNColor21.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor21.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor22_Click(sender As Object, e As EventArgs) Handles BTNColor22.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor22.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor23_Click(sender As Object, e As EventArgs) Handles BTNColor23.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor23.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor24_Click(sender As Object, e As EventArgs) Handles BTNColor24.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor24.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor25_Click(sender As Object, e As EventArgs) Handles BTNColor25.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor25.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor26_Click(sender As Object, e As EventArgs) Handles BTNColor26.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor26.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor27_Click(sender As Object, e As EventArgs) Handles BTNColor27.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor27.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor28_Click(sender As Object, e As EventArgs) Handles BTNColor28.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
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

    ''' <summary>
    ''' Hides rather than closes, so the codes, titles, colours and symbologies stay on this form
    ''' instance for FormCodeDefinitions1 to read.
    ''' </summary>
    Private Sub WIZBACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        Me.Hide()
        FormCodeDefinitions1.Show()
    End Sub
End Class
