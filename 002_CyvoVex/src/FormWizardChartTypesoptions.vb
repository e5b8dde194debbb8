' Collects the value-set choice for the chart wizard through one combo box, CBEV, whose list two
' radio buttons switch between date entries and SPI/number entries. Each choice is written to
' shared module variables (spibartype, spibarstring, valuesetalignment, GraphUnits), and
' spibarstring is also saved through Saveregistrysetting. Several handlers do nothing until
' bChartTypesInitialized is set, so the owning code must set that flag before user edits take
' effect. Button1 hands control back to FormWizardChartTypes after copying the combo text into
' GraphUnits.
Option Strict Off
Option Explicit On

Public Class FormWizardChartTypesoptions

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' GraphUnits takes the raw combo text, neither trimmed nor normalized, unlike
        ' spibarstring.
        GraphUnits = CBEV.Text
        Me.Hide()
        FormWizardChartTypes.Show()
    End Sub

    Private Sub CBEV_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBEV.TextChanged
        FNname = "frm_chartTypesNew_ev_TextChanged"
        'This routine is where the user can specify which of
        'the data sets correspond to the BCWP, BCWS and ACWP.

        If Not bChartTypesInitialized Then Exit Sub

        ' Typing updates valuesetalignment only when the major type is earnedvalue, while
        ' CBEV_Leave updates it whatever the type.
        If majortypestring = "earnedvalue" Then
            valuesetalignment = Trim(CBEV.Text)
        End If
    End Sub

    Private Sub CBEV_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        FNname = "frm_chartTypesNew_ev_SelectedIndexChanged"

        If Not bChartTypesInitialized Then Exit Sub
        valuesetalignment = Trim(CBEV.Text)

    End Sub

    Private Sub CBEVPBOptionalField_SelectedIndexChanged(sender As Object, e As EventArgs)
        spibarstring = LCase(Replace(CBEV.Text, " ", ""))
        Saveregistrysetting("spibarstring", spibarstring)
    End Sub

    Private Sub CBEV_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBEV.Leave
        FNname = "frm_chartTypesNew_ev_Leave"
        valuesetalignment = Trim(CBEV.Text)
    End Sub

    Sub setevdboptions()

        ' The date and number controls are shown only for the evspipercentagebar template, and any
        ' other template hides both.
        If ptemplatename = "evspipercentagebar" Then
            RBEVPBdatefieldforstatus.Visible = True
            CBEV.Visible = True
        Else
            RBEVPBdatefieldforstatus.Visible = False
            CBEV.Visible = False
        End If

    End Sub

    Private Sub FormWizardChartTypesEVoptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim j As Integer
        'positions this form based on its parent's position
        Me.SetBounds(SmarterC1INT(Milesxpos + 500), SmarterC1INT(Milesypos + 200), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

        TopMost = True

        ' This method creates a list of items for you so you do not have to manually add them to the collection editor
        With CBEV
            For j = 1 To 20
                .Items.Add("Number " + Trim(Str(j)))
            Next

        End With


    End Sub

    Private Sub RBEVPBdatefieldforstatus_CheckedChanged(sender As Object, e As EventArgs) Handles RBEVPBdatefieldforstatus.CheckedChanged
        Dim i As Integer
        ' Only the checked transition acts, so the unchecked event from the other radio button
        ' falls through.
        If RBEVPBdatefieldforstatus.Checked Then
            spibartype = "date"
            With CBEV
                .Items.Clear()
                For i = 1 To 10
                    .Items.Add("date" & i)
                Next
                .Text = "date1"
            End With
            spibarstring = "date1"
            Saveregistrysetting("spibarstring", "date1")
        End If
    End Sub

    Private Sub rbnumber_CheckedChanged(sender As Object, e As EventArgs) Handles rbnumber.CheckedChanged
        Dim i As Integer

        If Not bChartTypesInitialized Then Exit Sub

        If rbnumber.Checked Then
            spibartype = "number"

            With CBEV
                .Items.Clear()
                .Items.Add("spi")
                For i = 1 To 20
                    .Items.Add("number" & i)
                Next


                spibarstring = "spi"
                .Text = "spi"
                Saveregistrysetting("spibarstring", "spi")
            End With


        End If
    End Sub

    Private Sub CBEV_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles CBEV.SelectedIndexChanged
        ' The text is lowercased with spaces removed, so the Load-time item "Number 3" is stored
        ' as "number3", matching the names that rbnumber adds.
        spibarstring = LCase(Replace(CBEV.Text, " ", ""))
        Saveregistrysetting("spibarstring", spibarstring)
    End Sub
End Class
