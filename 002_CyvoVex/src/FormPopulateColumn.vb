''' <summary>
''' Loads stored settings into the form, then hands the chosen refresh field to the column fill. The
''' finish button normalizes the combo text with FixedUpText, stores it in the shared
''' projectrefreshvariable, passes it to Setcommonuniqueid, hides the form and calls Populatecolumn.
''' The cancel button calls Cleanupandend instead.
''' </summary>
Public Class FormPopulateColumn
    Private Sub BTNOK_Click(sender As System.Object, e As System.EventArgs)
        ' just copy the rest of this stuff into a new button
        projectrefreshvariable = FixedUpText(CBrefreshwith.Text)
        Call Setcommonuniqueid(projectrefreshvariable)
        Me.Hide()
        Call Populatecolumn()
    End Sub


    Private Sub FormPopulateColumn_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        CBrefreshwith.Text = Getregistrysetting("projectrefreshvariable", "Unique ID")
        ' Populatefield is shared state, so the column type read here stays set beyond this form.
        Populatefield = Getregistrysetting("Populatecolumntype", "name")

        Call Movetheform(Me)


        FieldName2.Text = Populatefield

    End Sub

    Private Sub BTNFinish_Click(sender As System.Object, e As System.EventArgs)
        projectrefreshvariable = FixedUpText(CBrefreshwith.Text)
        Call Setcommonuniqueid(projectrefreshvariable)
        Me.Hide()
        Call Populatecolumn()
    End Sub

    Private Sub HANDLEFINISH()
        projectrefreshvariable = FixedUpText(CBrefreshwith.Text)
        ' The identifier is set before Populatecolumn runs, so it is in place when population
        ' starts.
        Call Setcommonuniqueid(projectrefreshvariable)
        Me.Hide()
        Call Populatecolumn()
    End Sub

    Private Sub BTNCancel_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub HANDLECANCEL()
        ' Nothing from the form is stored on this path.
        Call Cleanupandend()
    End Sub

    Private Sub BTNHelp_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        Call HANDLECANCEL()
    End Sub

    Private Sub WIZFINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        Call HANDLEFINISH()
    End Sub
End Class
