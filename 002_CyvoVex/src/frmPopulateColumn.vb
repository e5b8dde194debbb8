Option Strict Off
Option Explicit On
Public Class frmPopulateColumn
    Private Sub refreshwith_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbrefreshwith.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Ends the program through Cleanup, which runs the closing steps first.
    ''' </summary>
    Private Sub CancelButton_Renamed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        pcwizmain.Cleanup()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim fixedupwith As String
        'Get the selected Unique ID field
        fixedupwith = pcwizfns.FixedUpText(cbrefreshwith.Text)
        MPCcyvovexmain.projectrefreshvariable = fixedupwith
        pcwizfns.setcommonuniqueid(MPCcyvovexmain.projectrefreshvariable)
        ' Hiding first keeps this dialog off screen for the whole population run.
        Me.Hide()
        pcwizfns.populatecolumn()
    End Sub

    Private Sub frmPopulateColumn_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Get saved setting for Unique ID field used in last population
        cbrefreshwith.Text = pcwizmain.getregistrysetting("projectrefreshvariable", "Unique ID")
        'PopulateField refers to the field that will be populated so it is set by friendlyname
        pcwizfns.PopulateField = pcwizmain.getregistrysetting("Populatecolumntype", "name")

        'Position near wizard (if wizard open)
        Me.SetBounds(pcwizmain.Milesxpos + 20, pcwizmain.Milesypos + 20, Me.Width, Me.Height)
        ' Must come after the PopulateField assignment above, whose value this label displays.
        FieldName2.Text = pcwizfns.PopulateField
    End Sub

End Class
