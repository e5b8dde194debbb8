''' <summary>
''' Wizard page for data graph 2, between FormWizardDatagraphs and FormWizardStoplights. Value
''' sets 4 to 6 (costtype(4) to costtype(6)) are drawn on graph 2, each optionally cumulative, as
''' lines or bars. The choices are kept in the MPCWizMain globals and saved under "costtype4" to
''' "costtype6", "graphcum4" to "graphcum6" and "graph2type". The number-field lists are filled
''' by FormWizardDatagraphs.Initnums.
''' </summary>
Public Class FormWizardDataGraph2

    Private Sub FormWizardDataGraph2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FNname = "FormWizardDataGraph2_Load"
        Logthis("1", "FormWizardDataGraph2_Load")
        bDataGraph2Initialized = False
        Try
            MoveTheForm(Me)
        Catch ex As Exception
            Logerrormessage("E1", "FormWizardDataGraph2_Load")
        End Try
        If CBcosttype4.Items.Count = 0 Then FormWizardDatagraphs.Initnums()
        Try
            ' Names shorter than three characters count as "none", as on the first graph page.
            Dim i As Integer
            For i = 4 To 6
                costtype(i) = Getregistrysetting("costtype" & i, "none")
                If Len(costtype(i)) < 3 Then costtype(i) = "none"
            Next i
            graphcum4 = Getregistrysettinginteger("graphcum4", "0")
            graphcum5 = Getregistrysettinginteger("graphcum5", "0")
            graphcum6 = Getregistrysettinginteger("graphcum6", "0")
            Graph2Type = LCase(Getregistrysetting("graph2type", "line"))

            FormWizardDatagraphs.Setcosttypetext(CBcosttype4, costtype(4))
            FormWizardDatagraphs.Setcosttypetext(CBcosttype5, costtype(5))
            FormWizardDatagraphs.Setcosttypetext(CBcosttype6, costtype(6))
            CHKgraphcum4.Checked = (graphcum4 = 1)
            CHKgraphcum5.Checked = (graphcum5 = 1)
            CHKgraphcum6.Checked = (graphcum6 = 1)
            If Graph2Type = "bar" Then
                RBGraph2Bar.Checked = True
            Else
                RBGraph2Line.Checked = True
            End If

            Countgraph2valuesets()
            ' The graph is shown when it has at least one value set.
            CHKShowGraph2.Checked = (numberofvaluesetsonDataGraph2 > 0)
            Enablegraph2controls()
        Catch ex As Exception
            Logerrormessage("E2", "FormWizardDataGraph2_Load")
        End Try
        ' Set last, so the change handlers ignore what Load puts into the controls.
        bDataGraph2Initialized = True
        bDataGraphInitialized = True
        Updategraph2preview()
    End Sub

    Private Sub Countgraph2valuesets()
        numberofvaluesetsonDataGraph2 = 0
        If CHKShowGraph2.Checked = False And bDataGraph2Initialized Then Exit Sub
        If LCase(CBcosttype4.Text) <> "none" And Len(CBcosttype4.Text) > 2 Then numberofvaluesetsonDataGraph2 += 1
        If LCase(CBcosttype5.Text) <> "none" And Len(CBcosttype5.Text) > 2 Then numberofvaluesetsonDataGraph2 += 1
        If LCase(CBcosttype6.Text) <> "none" And Len(CBcosttype6.Text) > 2 Then numberofvaluesetsonDataGraph2 += 1
    End Sub

    Private Sub Enablegraph2controls()
        Dim bOn As Boolean = CHKShowGraph2.Checked
        CBcosttype4.Enabled = bOn
        CBcosttype5.Enabled = bOn
        CBcosttype6.Enabled = bOn
        CHKgraphcum4.Enabled = bOn
        CHKgraphcum5.Enabled = bOn
        CHKgraphcum6.Enabled = bOn
        RBGraph2Line.Enabled = bOn
        RBGraph2Bar.Enabled = bOn
    End Sub

    ''' <summary>
    ''' Reads the controls into the globals and saves them. With the graph turned off, value sets
    ''' 4 to 6 are stored as "none", so no value set is drawn on graph 2.
    ''' </summary>
    Public Sub Getdatagraph2info()
        FNname = "FormWizardDataGraph2_Getdatagraph2info"
        Try
            Dim i As Integer
            If CHKShowGraph2.Checked Then
                costtype(4) = Getcosttypefield(CBcosttype4)
                costtype(5) = Getcosttypefield(CBcosttype5)
                costtype(6) = Getcosttypefield(CBcosttype6)
            Else
                costtype(4) = "none"
                costtype(5) = "none"
                costtype(6) = "none"
            End If
            graphcum4 = IIf(CHKgraphcum4.Checked, 1, 0)
            graphcum5 = IIf(CHKgraphcum5.Checked, 1, 0)
            graphcum6 = IIf(CHKgraphcum6.Checked, 1, 0)
            If RBGraph2Bar.Checked Then
                Graph2Type = "bar"
            Else
                Graph2Type = "line"
            End If
            Countgraph2valuesets()

            For i = 4 To 6
                Saveregistrysetting("costtype" & i, costtype(i))
            Next i
            Saveregistrysetting("graphcum4", CStr(graphcum4))
            Saveregistrysetting("graphcum5", CStr(graphcum5))
            Saveregistrysetting("graphcum6", CStr(graphcum6))
            Saveregistrysetting("graph2type", Graph2Type)
        Catch ex As Exception
            Logerrormessage("E1", "FormWizardDataGraph2_Getdatagraph2info")
        End Try
    End Sub

    Private Function Getcosttypefield(ByVal whichcombobox As ComboBox) As String
        Getcosttypefield = Trim(whichcombobox.Text)
        If Len(Getcosttypefield) < 3 Then Getcosttypefield = "none"
    End Function

    ''' <summary>
    ''' Shows or hides graph 2 in the preview chart and sets its line or bar style, then redraws
    ''' the preview pictures.
    ''' </summary>
    Private Sub Updategraph2preview()
        FNname = "FormWizardDataGraph2_Updategraph2preview"
        Try
            Countgraph2valuesets()
            With objmilestonestemp
                If CHKShowGraph2.Checked And numberofvaluesetsonDataGraph2 > 0 Then
                    .setdatagraphproperty(2, "Showgraph", "on")
                    .setdatagraphproperty(2, "Height", 0.7)
                Else
                    .setdatagraphproperty(2, "Showgraph", "off")
                    .setdatagraphproperty(2, "Height", 0)
                End If
                If RBGraph2Bar.Checked Then
                    .setdatagraphproperty(2, "LineBar", "Bar")
                Else
                    .setdatagraphproperty(2, "LineBar", "Line")
                End If
            End With
        Catch ex As Exception
            Logerrormessage("E1", "FormWizardDataGraph2_Updategraph2preview")
        End Try
        Refreshpictures()
    End Sub

    Private Sub Graph2setting_Changed(ByVal sender As Object, ByVal e As EventArgs) _
        Handles CBcosttype4.SelectedIndexChanged, CBcosttype5.SelectedIndexChanged, CBcosttype6.SelectedIndexChanged,
                CHKgraphcum4.CheckedChanged, CHKgraphcum5.CheckedChanged, CHKgraphcum6.CheckedChanged,
                RBGraph2Bar.CheckedChanged
        If Not bDataGraph2Initialized Then Exit Sub
        Updategraph2preview()
    End Sub

    Private Sub CHKShowGraph2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKShowGraph2.CheckedChanged
        Enablegraph2controls()
        If Not bDataGraph2Initialized Then Exit Sub
        Updategraph2preview()
    End Sub

    Private Sub HandleBack()
        If Not bDataGraph2Initialized Then Exit Sub
        Getdatagraph2info()
        Shownewform(FormWizardDatagraphs, Me)
    End Sub

    Private Sub HandleNext()
        Try
            Getdatagraph2info()
            Shownewform(FormWizardStoplights, Me)
        Catch ex As Exception
            Logerrormessage("E1", "FormWizardDataGraph2-Next")
        End Try
    End Sub

    Private Sub HandleCancel()
        If Not bDataGraph2Initialized Then Exit Sub
        CleanupAndEnd()
    End Sub

    Private Sub HandleHelp()
        HelpTopicName = "Microsoft_Project_Import_-_Data_graphs.htm"
        Showthehelp(Me)
    End Sub

    Private Sub WIZBACKBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZBACKBUTTON.Click
        HandleBack()
    End Sub

    Private Sub WIZNEXTBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZNEXTBUTTON.Click
        HandleNext()
    End Sub

    Private Sub WIZCANCELBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub

    Private Sub WIZHELPBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZHELPBUTTON.Click
        HandleHelp()
    End Sub

    ''' <summary>
    ''' As on the other wizard pages, the page is hidden first and the chart is built through
    ''' HandleFinishx once the settings are saved; graph 1 was saved by the first page's Next.
    ''' </summary>
    Private Sub WIZFINISHBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZFINISHBUTTON.Click
        Me.Hide()
        If Not bDataGraph2Initialized Then Exit Sub
        Getdatagraph2info()
        Saveregistrysetting("pspass", "pass2")
        common2.HandleFinishx(objproject, objmilestonestemp)
    End Sub

End Class
