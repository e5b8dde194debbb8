''' <summary>
''' Wizard page for data graph 1, between FormWizardChooseColumns and FormWizardDataGraph2. Value
''' sets 1 to 3 (costtype(1) to costtype(3)) are drawn on graph 1, each optionally cumulative, as
''' lines or bars, with one time unit for the value sets. The choices are kept in the MPCWizMain
''' globals that SaveScheduleTags and the value set code read, and saved under "costtype1" to
''' "costtype3", "graphcum1" to "graphcum3", "graph1type", "GraphUnits" and "valuesetalignment".
''' </summary>
Public Class FormWizardDatagraphs

    ''' <summary>
    ''' Fills the number-field lists of both data graph pages. FormWizardChooseSymbology calls it
    ''' before this page is first shown. A list is refilled on every call, and the field each box
    ''' showed is selected again afterwards.
    ''' </summary>
    Public Sub Initnums()
        FNname = "FormWizardDatagraphs_Initnums"
        Logthis("1", "FormWizardDatagraphs_Initnums")
        Try
            If Len(numberfieldlist(0)) < 1 Then Setupnumberfields()
            Fillnumberfields(CBcosttype1)
            Fillnumberfields(CBcosttype2)
            Fillnumberfields(CBcosttype3)
            Fillnumberfields(FormWizardDataGraph2.CBcosttype4)
            Fillnumberfields(FormWizardDataGraph2.CBcosttype5)
            Fillnumberfields(FormWizardDataGraph2.CBcosttype6)
        Catch ex As Exception
            Logerrormessage("E1", "FormWizardDatagraphs_Initnums")
        End Try
    End Sub

    ''' <summary>
    ''' The list stops at the first empty entry of numberfieldlist, which starts with "none".
    ''' </summary>
    Public Sub Fillnumberfields(ByVal whichcombobox As ComboBox)
        Dim shown As String = whichcombobox.Text
        Dim n As Integer
        whichcombobox.Items.Clear()
        For n = 0 To UBound(numberfieldlist)
            If Len(numberfieldlist(n)) < 1 Then Exit For
            whichcombobox.Items.Add(numberfieldlist(n))
        Next n
        If Len(shown) > 0 Then Setcosttypetext(whichcombobox, shown)
    End Sub

    ''' <summary>
    ''' Selects the list entry matching fieldname, ignoring case and spaces; an unknown name or an
    ''' empty one shows "none".
    ''' </summary>
    Public Sub Setcosttypetext(ByVal whichcombobox As ComboBox, ByVal fieldname As String)
        Dim n As Integer
        For n = 0 To whichcombobox.Items.Count - 1
            If FixedUpText(CStr(whichcombobox.Items(n))) = FixedUpText(fieldname) Then
                whichcombobox.SelectedIndex = n
                Exit Sub
            End If
        Next n
        whichcombobox.Text = "none"
    End Sub

    Private Sub FormWizardDatagraphs_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FNname = "FormWizardDatagraphs_Load"
        Logthis("1", "FormWizardDatagraphs_Load")
        bDatagraphsInitialized = False
        Try
            MoveTheForm(Me)
        Catch ex As Exception
            Logerrormessage("E1", "FormWizardDatagraphs_Load")
        End Try
        If CBcosttype1.Items.Count = 0 Then Initnums()
        Try
            ' Names shorter than three characters count as "none", as in the older data graph page.
            Dim i As Integer
            For i = 1 To 3
                costtype(i) = Getregistrysetting("costtype" & i, "none")
                If Len(costtype(i)) < 3 Then costtype(i) = "none"
            Next i
            graphcum1 = Getregistrysettinginteger("graphcum1", "0")
            graphcum2 = Getregistrysettinginteger("graphcum2", "0")
            graphcum3 = Getregistrysettinginteger("graphcum3", "0")
            Graph1Type = LCase(Getregistrysetting("graph1type", "line"))
            GraphUnits = Getregistrysetting("GraphUnits", "Weekly")

            Setcosttypetext(CBcosttype1, costtype(1))
            Setcosttypetext(CBcosttype2, costtype(2))
            Setcosttypetext(CBcosttype3, costtype(3))
            CHKgraphcum1.Checked = (graphcum1 = 1)
            CHKgraphcum2.Checked = (graphcum2 = 1)
            CHKgraphcum3.Checked = (graphcum3 = 1)
            If Graph1Type = "bar" Then
                RBGraph1Bar.Checked = True
            Else
                RBGraph1Line.Checked = True
            End If
            CBGraphUnits.Text = GetGraphUnitsText(GraphUnits)

            Countgraph1valuesets()
            ' The graph is shown when it has at least one value set.
            CHKShowGraph1.Checked = (numberofvaluesetsonDataGraph1 > 0)
            Enablegraph1controls()
        Catch ex As Exception
            Logerrormessage("E2", "FormWizardDatagraphs_Load")
        End Try
        ' Set last, so the change handlers ignore what Load puts into the controls.
        bDatagraphsInitialized = True
        bDataGraphInitialized = True
        Updategraph1preview()
    End Sub

    ''' <summary>
    ''' Matches a stored unit with the list entry, e.g. "weekly" shows "Weekly"; anything else
    ''' shows "Weekly".
    ''' </summary>
    Private Function GetGraphUnitsText(ByVal units As String) As String
        Dim n As Integer
        GetGraphUnitsText = "Weekly"
        For n = 0 To CBGraphUnits.Items.Count - 1
            If LCase(CStr(CBGraphUnits.Items(n))) = LCase(Trim(units)) Then GetGraphUnitsText = CStr(CBGraphUnits.Items(n))
        Next n
    End Function

    Private Sub Countgraph1valuesets()
        numberofvaluesetsonDataGraph1 = 0
        If CHKShowGraph1.Checked = False And bDatagraphsInitialized Then Exit Sub
        If LCase(CBcosttype1.Text) <> "none" And Len(CBcosttype1.Text) > 2 Then numberofvaluesetsonDataGraph1 += 1
        If LCase(CBcosttype2.Text) <> "none" And Len(CBcosttype2.Text) > 2 Then numberofvaluesetsonDataGraph1 += 1
        If LCase(CBcosttype3.Text) <> "none" And Len(CBcosttype3.Text) > 2 Then numberofvaluesetsonDataGraph1 += 1
    End Sub

    Private Sub Enablegraph1controls()
        Dim bOn As Boolean = CHKShowGraph1.Checked
        CBcosttype1.Enabled = bOn
        CBcosttype2.Enabled = bOn
        CBcosttype3.Enabled = bOn
        CHKgraphcum1.Enabled = bOn
        CHKgraphcum2.Enabled = bOn
        CHKgraphcum3.Enabled = bOn
        RBGraph1Line.Enabled = bOn
        RBGraph1Bar.Enabled = bOn
    End Sub

    ''' <summary>
    ''' Reads the controls into the globals and saves them. With the graph turned off, value sets
    ''' 1 to 3 are stored as "none", so no value set is drawn on graph 1.
    ''' </summary>
    Public Sub Getdatagraph1info()
        FNname = "FormWizardDatagraphs_Getdatagraph1info"
        Try
            Dim i As Integer
            If CHKShowGraph1.Checked Then
                costtype(1) = Getcosttypefield(CBcosttype1)
                costtype(2) = Getcosttypefield(CBcosttype2)
                costtype(3) = Getcosttypefield(CBcosttype3)
            Else
                costtype(1) = "none"
                costtype(2) = "none"
                costtype(3) = "none"
            End If
            graphcum1 = IIf(CHKgraphcum1.Checked, 1, 0)
            graphcum2 = IIf(CHKgraphcum2.Checked, 1, 0)
            graphcum3 = IIf(CHKgraphcum3.Checked, 1, 0)
            If RBGraph1Bar.Checked Then
                Graph1Type = "bar"
            Else
                Graph1Type = "line"
            End If
            GraphUnits = CBGraphUnits.Text
            valuesetalignment = LCase(CBGraphUnits.Text)
            Countgraph1valuesets()

            For i = 1 To 3
                Saveregistrysetting("costtype" & i, costtype(i))
            Next i
            Saveregistrysetting("graphcum1", CStr(graphcum1))
            Saveregistrysetting("graphcum2", CStr(graphcum2))
            Saveregistrysetting("graphcum3", CStr(graphcum3))
            Saveregistrysetting("graph1type", Graph1Type)
            Saveregistrysetting("GraphUnits", GraphUnits)
            Saveregistrysetting("valuesetalignment", valuesetalignment)
        Catch ex As Exception
            Logerrormessage("E1", "FormWizardDatagraphs_Getdatagraph1info")
        End Try
    End Sub

    Private Function Getcosttypefield(ByVal whichcombobox As ComboBox) As String
        Getcosttypefield = Trim(whichcombobox.Text)
        If Len(Getcosttypefield) < 3 Then Getcosttypefield = "none"
    End Function

    ''' <summary>
    ''' Shows or hides graph 1 in the preview chart and sets its line or bar style, then redraws
    ''' the preview pictures.
    ''' </summary>
    Private Sub Updategraph1preview()
        FNname = "FormWizardDatagraphs_Updategraph1preview"
        Try
            Countgraph1valuesets()
            With objmilestonestemp
                If CHKShowGraph1.Checked And numberofvaluesetsonDataGraph1 > 0 Then
                    .setdatagraphproperty(1, "Showgraph", "on")
                    .setdatagraphproperty(1, "Height", 0.7)
                Else
                    .setdatagraphproperty(1, "Showgraph", "off")
                    .setdatagraphproperty(1, "Height", 0)
                End If
                If RBGraph1Bar.Checked Then
                    .setdatagraphproperty(1, "LineBar", "Bar")
                Else
                    .setdatagraphproperty(1, "LineBar", "Line")
                End If
                .setvaluesetdatealignment(LCase(CBGraphUnits.Text))
            End With
        Catch ex As Exception
            Logerrormessage("E1", "FormWizardDatagraphs_Updategraph1preview")
        End Try
        Refreshpictures()
    End Sub

    Private Sub Graph1setting_Changed(ByVal sender As Object, ByVal e As EventArgs) _
        Handles CBcosttype1.SelectedIndexChanged, CBcosttype2.SelectedIndexChanged, CBcosttype3.SelectedIndexChanged,
                CHKgraphcum1.CheckedChanged, CHKgraphcum2.CheckedChanged, CHKgraphcum3.CheckedChanged,
                RBGraph1Bar.CheckedChanged, CBGraphUnits.SelectedIndexChanged
        If Not bDatagraphsInitialized Then Exit Sub
        Updategraph1preview()
    End Sub

    Private Sub CHKShowGraph1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKShowGraph1.CheckedChanged
        Enablegraph1controls()
        If Not bDatagraphsInitialized Then Exit Sub
        Updategraph1preview()
    End Sub

    Private Sub HandleBack()
        If Not bDatagraphsInitialized Then Exit Sub
        Getdatagraph1info()
        Shownewform(FormWizardChooseColumns, Me)
    End Sub

    Private Sub HandleNext()
        Try
            Getdatagraph1info()
            Shownewform(FormWizardDataGraph2, Me)
        Catch ex As Exception
            Logerrormessage("E1", "FormWizardDatagraphs-Next")
        End Try
    End Sub

    Private Sub HandleCancel()
        If Not bDatagraphsInitialized Then Exit Sub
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
    ''' HandleFinishx once the settings are saved.
    ''' </summary>
    Private Sub WIZFINISHBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZFINISHBUTTON.Click
        Me.Hide()
        If Not bDatagraphsInitialized Then Exit Sub
        Getdatagraph1info()
        Saveregistrysetting("pspass", "pass2")
        common2.HandleFinishx(objproject, objmilestonestemp)
    End Sub

End Class
