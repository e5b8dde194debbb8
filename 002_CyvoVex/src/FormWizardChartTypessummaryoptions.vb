' Options dialog for scatter symbols in the chart-type wizard: Load fills the checkbox from
' iScatterSymbolsonPresentationTimeline, and Button2 stores it back there before returning to
' FormWizardChartTypes.
Imports System.Windows.Forms

Public Class FormWizardChartTypessummaryoptions
    Private Sub FormWizardChartTypessummaryoptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TopMost = True
        ' Places the dialog 500 right of and 200 below the stored wizard position; with
        ' BoundsSpecified.Location the zero width and height are ignored.
        Me.SetBounds(SmarterC1INT(MPCWizMain.Milesxpos + 500), SmarterC1INT(MPCWizMain.Milesypos + 200), 0, 0, BoundsSpecified.Location)
        iScatterSymbolsonPresentationTimeline = MPCWizFns.SetCheckBoxValue(CHKscattersymbolsvertically, "iScatterSymbolsonPresentationTimeline")

        ' With XML files both controls keep their current visibility.
        If Not bIsFileXML Then
            CBScatterChartNumSyms.Visible = False
            If ptemplatename = "presentationtimeline" Then
                CHKscattersymbolsvertically.Visible = True
            Else
                CHKscattersymbolsvertically.Visible = False
            End If

        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        iScatterSymbolsonPresentationTimeline = Getcheckboxvalue(CHKscattersymbolsvertically, "iScatterSymbolsonPresentationTimeline")
        iScatterSymbolsonPresentationTimeline = Getcheckboxvalue(CHKscattersymbolsvertically, "iScatterSymbolsonPresentationTimeline")
        Me.Hide()
        FormWizardChartTypes.Show()

    End Sub

End Class
