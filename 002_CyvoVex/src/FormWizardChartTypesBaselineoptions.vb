''' <summary>
''' A wizard dialog offers ten baseline checkboxes, copies each tick into a shared MPCWizMain flag
''' and counts the ticked ones. On load, SetCheckBoxValue fills each box and its flag, and then
''' Getmultiplebaselinesettings runs at once so the count and template match what is shown. If at
''' least one box is ticked, the "multiplebaselines" template is loaded, saved as both the current
''' and last-used template, and the pictures are refreshed. The button reruns that routine before
''' returning to FormWizardChartTypes. When MPCMainA.bIsFileXML is true, the routine does nothing
''' and every box is hidden.
''' </summary>
Public Class FormWizardChartTypesBaselineoptions

    ''' <summary>
    ''' Reading the boxes again on close carries ticks changed while the dialog was open into the
    ''' shared flags and template before the chart-types form reappears.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Getmultiplebaselinesettings()
        Me.Hide()
        FormWizardChartTypes.Show()
    End Sub

    Private Sub FormChartTypesBaselineoptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TopMost = True
        ' BoundsSpecified.Location limits the call to the position, so the zero width and height
        ' are ignored and the designer size stays.
        SetBounds(MPCWizFns.SmarterC1INT(MPCWizMain.Milesxpos + 500), MPCWizFns.SmarterC1INT(MPCWizMain.Milesypos + 200), 0, 0, BoundsSpecified.Location)

        ' All boxes are shown first and are hidden again at the end only for XML files.
        CHKBaseline.Visible = True
        CHKBaseline1.Visible = True
        CHKBaseline2.Visible = True
        CHKBaseline3.Visible = True
        CHKBaseline4.Visible = True
        CHKBaseline5.Visible = True
        CHKBaseline6.Visible = True
        CHKBaseline7.Visible = True
        CHKBaseline8.Visible = True
        CHKBaseline9.Visible = True

        MPCWizMain.iMultipleBaseline = MPCWizFns.SetCheckBoxValue(CHKBaseline, "iMultbase")
        MPCWizMain.iMultipleBaseline1 = MPCWizFns.SetCheckBoxValue(CHKBaseline1, "iMultBase1")
        MPCWizMain.iMultipleBaseline2 = MPCWizFns.SetCheckBoxValue(CHKBaseline2, "iMultBase2")
        MPCWizMain.iMultipleBaseline3 = MPCWizFns.SetCheckBoxValue(CHKBaseline3, "iMultBase3")
        MPCWizMain.iMultipleBaseline4 = MPCWizFns.SetCheckBoxValue(CHKBaseline4, "iMultBase4")
        MPCWizMain.iMultipleBaseline5 = MPCWizFns.SetCheckBoxValue(CHKBaseline5, "iMultBase5")
        MPCWizMain.iMultipleBaseline6 = MPCWizFns.SetCheckBoxValue(CHKBaseline6, "iMultBase6")
        MPCWizMain.iMultipleBaseline7 = MPCWizFns.SetCheckBoxValue(CHKBaseline7, "iMultBase7")
        MPCWizMain.iMultipleBaseline8 = MPCWizFns.SetCheckBoxValue(CHKBaseline8, "iMultBase8")
        MPCWizMain.iMultipleBaseline9 = MPCWizFns.SetCheckBoxValue(CHKBaseline9, "iMultBase9")

        ' Running the settings routine here means a previously saved tick switches the template as
        ' soon as the dialog opens.
        Me.Getmultiplebaselinesettings()

        ' For XML files the settings routine has already returned, so the flags keep the values
        ' SetCheckBoxValue gave them even though the boxes are hidden.
        If MPCMainA.bIsFileXML = True Then
            CHKBaseline.Visible = False
            CHKBaseline1.Visible = False
            CHKBaseline2.Visible = False
            CHKBaseline3.Visible = False
            CHKBaseline4.Visible = False
            CHKBaseline5.Visible = False
            CHKBaseline6.Visible = False
            CHKBaseline7.Visible = False
            CHKBaseline8.Visible = False
            CHKBaseline9.Visible = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Each box gives a flag through Getcheckboxvalue. Only a value of 1 adds to
    ''' iNumberofMultBaselines.
    ''' </summary>
    Sub Getmultiplebaselinesettings()
        Dim strKey As String

        If MPCMainA.bIsFileXML = True Then
            Exit Sub
        End If

        ' The reset is needed because this routine runs on load and again on the button. Without
        ' it the count would build up. For example, ticks on boxes 0, 3 and 7 give 3 on every
        ' call.
        MPCWizMain.iNumberofMultBaselines = 0

        MPCWizMain.iMultipleBaseline = MPCWizFns.Getcheckboxvalue(CHKBaseline, "iMultBase")
        If MPCWizMain.iMultipleBaseline = 1 Then MPCWizMain.iNumberofMultBaselines = MPCWizMain.iNumberofMultBaselines + 1
        MPCWizMain.iMultipleBaseline1 = MPCWizFns.Getcheckboxvalue(CHKBaseline1, "iMultBase1")
        If MPCWizMain.iMultipleBaseline1 = 1 Then MPCWizMain.iNumberofMultBaselines = MPCWizMain.iNumberofMultBaselines + 1
        MPCWizMain.iMultipleBaseline2 = MPCWizFns.Getcheckboxvalue(CHKBaseline2, "iMultBase2")
        If MPCWizMain.iMultipleBaseline2 = 1 Then MPCWizMain.iNumberofMultBaselines = MPCWizMain.iNumberofMultBaselines + 1
        MPCWizMain.iMultipleBaseline3 = MPCWizFns.Getcheckboxvalue(CHKBaseline3, "iMultBase3")
        If MPCWizMain.iMultipleBaseline3 = 1 Then MPCWizMain.iNumberofMultBaselines = MPCWizMain.iNumberofMultBaselines + 1
        MPCWizMain.iMultipleBaseline4 = MPCWizFns.Getcheckboxvalue(CHKBaseline4, "iMultBase4")
        If MPCWizMain.iMultipleBaseline4 = 1 Then MPCWizMain.iNumberofMultBaselines = MPCWizMain.iNumberofMultBaselines + 1
        MPCWizMain.iMultipleBaseline5 = MPCWizFns.Getcheckboxvalue(CHKBaseline5, "iMultBase5")
        If MPCWizMain.iMultipleBaseline5 = 1 Then MPCWizMain.iNumberofMultBaselines = MPCWizMain.iNumberofMultBaselines + 1
        MPCWizMain.iMultipleBaseline6 = MPCWizFns.Getcheckboxvalue(CHKBaseline6, "iMultBase6")
        If MPCWizMain.iMultipleBaseline6 = 1 Then MPCWizMain.iNumberofMultBaselines = MPCWizMain.iNumberofMultBaselines + 1
        MPCWizMain.iMultipleBaseline7 = MPCWizFns.Getcheckboxvalue(CHKBaseline7, "iMultBase7")
        If MPCWizMain.iMultipleBaseline7 = 1 Then MPCWizMain.iNumberofMultBaselines = MPCWizMain.iNumberofMultBaselines + 1
        MPCWizMain.iMultipleBaseline8 = MPCWizFns.Getcheckboxvalue(CHKBaseline8, "iMultBase8")
        If MPCWizMain.iMultipleBaseline8 = 1 Then MPCWizMain.iNumberofMultBaselines = MPCWizMain.iNumberofMultBaselines + 1
        MPCWizMain.iMultipleBaseline9 = MPCWizFns.Getcheckboxvalue(CHKBaseline9, "iMultBase9")
        If MPCWizMain.iMultipleBaseline9 = 1 Then MPCWizMain.iNumberofMultBaselines = MPCWizMain.iNumberofMultBaselines + 1


        Try
            ' A count of zero leaves ptemplatename and the registry untouched. Unticking every box
            ' does not bring back any earlier template.
            If MPCWizMain.iNumberofMultBaselines > 0 Then
                MPCWizMain.ptemplatename = "multiplebaselines"
                mpcFileOps.LoadTemplate2(MPCWizMain.ptemplatename)
                MPCWizMain.origtemplatename = MPCWizMain.ptemplatename
                strKey = "ptemplatename" : MPCWizMain.Saveregistrysetting(strKey, MPCWizMain.ptemplatename)
                strKey = "lasttemplateused" : MPCWizMain.Saveregistrysetting(strKey, MPCWizMain.ptemplatename)
                MPCWizFns.Refreshpictures()
            End If
        Catch ex As Exception
            ' Any exception is logged under code "E1" and then dropped. Steps after the failing
            ' call are skipped. For example, a throw from LoadTemplate2 leaves ptemplatename
            ' changed but origtemplatename and the registry unchanged.
            Call MPCWizFns.Logerrormessage("E1", "getmultiplebaselinesettings")
        End Try
    End Sub

End Class
