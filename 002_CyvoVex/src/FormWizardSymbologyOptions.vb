''' <summary>
''' Wizard step shown after the chart type (built-in path) or the symbology (wizard path) when
''' bShowSymbologyOptionsDialog is set. It holds the symbology options: critical tasks in red,
''' dependencies, shading to status, % complete per bar, current date and status date lines, and
''' whether summary bars take Project's summary dates. Each option is saved under the key
''' Getsetregistrysettings reads back; the visible ones are also applied to the preview schedule.
''' </summary>
Public Class FormWizardSymbologyOptions

    Private newformtoshow As Form
    ''' <summary>
    ''' Set while the controls are being set from the globals, so the change handlers do not save
    ''' the values back.
    ''' </summary>
    Private bSettingControls As Boolean

    Private Sub FormWizardSymbologyOptions_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FNname = "FormWizardSymbologyOptions_Load"
        Logthis("1", "FormWizardSymbologyOptions_Load")
        bSymbologyOptionsInitialized = False
        Try
            MoveTheForm(Me)
        Catch ex As Exception
            Logerrormessage("E1", "FormWizardSymbologyOptions_Load")
        End Try

        Try
            icriticaltasksRed = SetCheckBoxValue(CHKcriticaltasksRed, "icriticaltasksred")
            ganttshowdependencies = SetCheckBoxValue(CHKganttshowdependencies, "ganttshowdependencies")
            isDateSensitive = SetCheckBoxValue(CHKShadeSymbolsAndBars, "isDateSensitive")
            setpercentcompleteforindividualbars = SetCheckBoxValue(CHKsetpercentcompleteforindividualbars, "setpercentcompleteforindividualbars")
            ganttshowcurrentdateline = SetCheckBoxValue(CHKDateLine, "ganttshowcurrentdateline")
            ganttshowstatusline = SetCheckBoxValue(CHKStatusLine, "ganttshowstatusline")
            iAddProjectSummaryBars = Getregistrysettinginteger("iAddProjectSummaryBars", "1")
            If iAddProjectSummaryBars = 0 Then
                RBMilestonesSummaryDates.Checked = True
            Else
                RBProjectSummaryDates.Checked = True
            End If
        Catch ex As Exception
            Logerrormessage("E2", "FormWizardSymbologyOptions_Load")
        End Try

        bSymbologyOptionsInitialized = True
        SetControlsOnorOff()
        ' Wizard symbologies switch off the options they cannot show (nothing on the built-in path).
        SetsymbologychoicesEnabledOrDisabled()
        ApplyOptionsToPreview()
    End Sub

    ''' <summary>
    ''' Other pages change the critical-path and status-line settings while this page is hidden, so
    ''' the boxes follow them each time the page appears.
    ''' </summary>
    Private Sub FormWizardSymbologyOptions_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Or bSymbologyOptionsInitialized = False Then Exit Sub
        Setcriticalred()
        Checkstatusline()
        Refreshpictures()
    End Sub

    ''' <summary>
    ''' Enables the options the current template or symbology can show, from the flags that
    ''' SetControlsForBuiltInAndCoded or SetControlsForWizard set just before.
    ''' </summary>
    Public Sub SetControlsOnorOff()
        FNname = "SetControlsOnorOff"
        Try
            CHKcriticaltasksRed.Enabled = bShowColorCriticalRedControl
            CHKganttshowdependencies.Enabled = bShowDependenciesControl
            CHKShadeSymbolsAndBars.Enabled = bShowShadeSymbolsAndBarsControl
            CHKDateLine.Enabled = bShowDateLineControl
            CHKStatusLine.Enabled = bShowStatusLineControl
            RBProjectSummaryDates.Enabled = bShowSummaryBarControls
            RBMilestonesSummaryDates.Enabled = bShowSummaryBarControls
            ' Only SetControlsForWizard sets the percent flag; built-in templates always allow it.
            If WhichMain = "wizard" Then
                CHKsetpercentcompleteforindividualbars.Enabled = bShowPercentControls
            Else
                CHKsetpercentcompleteforindividualbars.Enabled = True
            End If
        Catch ex As Exception
            Logerrormessage("E1", "SetControlsOnorOff")
        End Try
    End Sub

    ''' <summary>
    ''' Shows icriticaltasksRed in its box, for callers that have just changed it.
    ''' </summary>
    Public Sub Setcriticalred()
        FNname = "Setcriticalred"
        bSettingControls = True
        Try
            CHKcriticaltasksRed.Checked = (icriticaltasksRed = 1)
        Catch ex As Exception
            Logerrormessage("E1", "Setcriticalred")
        End Try
        bSettingControls = False
    End Sub

    ''' <summary>
    ''' Shows ganttshowstatusline in its box, saves it and applies it to the preview, for callers
    ''' that have just changed it (compact sequential bars switch the line off).
    ''' </summary>
    Public Sub Checkstatusline()
        FNname = "Checkstatusline"
        bSettingControls = True
        Try
            CHKStatusLine.Checked = (ganttshowstatusline = 1)
            Saveregistrysetting("ganttshowstatusline", CStr(ganttshowstatusline))
            objmilestonestemp.setmiscproperty("ShowStatusDateLine", OnOff(ganttshowstatusline))
        Catch ex As Exception
            Logerrormessage("E1", "Checkstatusline")
        End Try
        bSettingControls = False
    End Sub

    Private Function OnOff(ByVal flag As Integer) As Integer
        If flag = 1 Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' Shows the options the preview schedule can draw: status date and current date lines,
    ''' dependency links and shading to status.
    ''' </summary>
    Private Sub ApplyOptionsToPreview()
        FNname = "SymbologyOptions_ApplyOptionsToPreview"
        Try
            With objmilestonestemp
                .setmiscproperty("ShowStatusDateLine", OnOff(ganttshowstatusline))
                .setmiscproperty("ShowCurrentDate", OnOff(ganttshowcurrentdateline))
                If ganttshowdependencies = 1 Then
                    .SetShowLinks("on")
                Else
                    .SetShowLinks("off")
                End If
                If isDateSensitive = 1 Then
                    .setsymbolfilltostatus("on")
                    .setconnectorfilltostatus("on")
                Else
                    .setsymbolfilltostatus("off")
                    .setconnectorfilltostatus("off")
                End If
                .refresh()
            End With
        Catch ex As Exception
            Logerrormessage("E1", "SymbologyOptions_ApplyOptionsToPreview")
        End Try
        Refreshpictures()
    End Sub

    Private Function OptionsLive() As Boolean
        Return bSymbologyOptionsInitialized And Not bSettingControls
    End Function

    Private Sub CHKcriticaltasksRed_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKcriticaltasksRed.CheckedChanged
        If Not OptionsLive() Then Exit Sub
        icriticaltasksRed = Getcheckboxvalue(CHKcriticaltasksRed, "icriticaltasksred")
    End Sub

    Private Sub CHKsetpercentcompleteforindividualbars_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKsetpercentcompleteforindividualbars.CheckedChanged
        If Not OptionsLive() Then Exit Sub
        setpercentcompleteforindividualbars = Getcheckboxvalue(CHKsetpercentcompleteforindividualbars, "setpercentcompleteforindividualbars")
    End Sub

    Private Sub CHKganttshowdependencies_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKganttshowdependencies.CheckedChanged
        If Not OptionsLive() Then Exit Sub
        ganttshowdependencies = Getcheckboxvalue(CHKganttshowdependencies, "ganttshowdependencies")
        ApplyOptionsToPreview()
    End Sub

    Private Sub CHKShadeSymbolsAndBars_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKShadeSymbolsAndBars.CheckedChanged
        If Not OptionsLive() Then Exit Sub
        isDateSensitive = Getcheckboxvalue(CHKShadeSymbolsAndBars, "isDateSensitive")
        ApplyOptionsToPreview()
    End Sub

    Private Sub CHKDateLine_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKDateLine.CheckedChanged
        If Not OptionsLive() Then Exit Sub
        ganttshowcurrentdateline = Getcheckboxvalue(CHKDateLine, "ganttshowcurrentdateline")
        ApplyOptionsToPreview()
    End Sub

    Private Sub CHKStatusLine_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKStatusLine.CheckedChanged
        If Not OptionsLive() Then Exit Sub
        ganttshowstatusline = Getcheckboxvalue(CHKStatusLine, "ganttshowstatusline")
        ApplyOptionsToPreview()
    End Sub

    ''' <summary>
    ''' Project's summary dates give iAddProjectSummaryBars 1; summarizing the tasks shown gives 0.
    ''' </summary>
    Private Sub SummaryDates_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RBProjectSummaryDates.CheckedChanged, RBMilestonesSummaryDates.CheckedChanged
        If Not OptionsLive() Then Exit Sub
        If RBProjectSummaryDates.Checked Then
            iAddProjectSummaryBars = 1
        Else
            iAddProjectSummaryBars = 0
        End If
        Saveregistrysetting("iAddProjectSummaryBars", CStr(iAddProjectSummaryBars))
    End Sub

    ''' <summary>
    ''' Saves every option from the boxes, as the other steps do before they move on.
    ''' </summary>
    Public Sub GetSymbologyOptions()
        FNname = "GetSymbologyOptions"
        Try
            icriticaltasksRed = Getcheckboxvalue(CHKcriticaltasksRed, "icriticaltasksred")
            ganttshowdependencies = Getcheckboxvalue(CHKganttshowdependencies, "ganttshowdependencies")
            isDateSensitive = Getcheckboxvalue(CHKShadeSymbolsAndBars, "isDateSensitive")
            setpercentcompleteforindividualbars = Getcheckboxvalue(CHKsetpercentcompleteforindividualbars, "setpercentcompleteforindividualbars")
            ganttshowcurrentdateline = Getcheckboxvalue(CHKDateLine, "ganttshowcurrentdateline")
            ganttshowstatusline = Getcheckboxvalue(CHKStatusLine, "ganttshowstatusline")
            If RBMilestonesSummaryDates.Checked Then
                iAddProjectSummaryBars = 0
            Else
                iAddProjectSummaryBars = 1
            End If
            Saveregistrysetting("iAddProjectSummaryBars", CStr(iAddProjectSummaryBars))
        Catch ex As Exception
            Logerrormessage("E1", "GetSymbologyOptions")
        End Try
    End Sub

    Private Sub HandleBack()
        FNname = "SymbologyOptions_HandleBack"
        GetSymbologyOptions()
        Select Case WhichMain
            Case "wizard"
                newformtoshow = FormWizardChooseSymbology
            Case "customtemplate"
                newformtoshow = FormWizardCustomTemplate
            Case Else
                newformtoshow = FormWizardChartTypes
        End Select
        Shownewform(newformtoshow, Me)
    End Sub

    ''' <summary>
    ''' The wizard path goes on to the columns, the others to the chart title; both of those pages
    ''' come back here with Back.
    ''' </summary>
    Private Sub HandleNext()
        FNname = "SymbologyOptions_HandleNext"
        GetSymbologyOptions()
        If WhichMain = "wizard" Then
            newformtoshow = FormWizardChooseColumns
        Else
            newformtoshow = FormWizardChartTitle
        End If
        Shownewform(newformtoshow, Me)
    End Sub

    Private Sub HandleFinish()
        FNname = "SymbologyOptions_HandleFinish"
        Me.Hide()
        GetSymbologyOptions()
        HandleFinishx(objproject, objmilestonestemp)
    End Sub

    Private Sub WIZBACKBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZBACKBUTTON.Click
        HandleBack()
    End Sub

    Private Sub WIZNEXTBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZNEXTBUTTON.Click
        HandleNext()
    End Sub

    Private Sub WIZFINISHBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZFINISHBUTTON.Click
        HandleFinish()
    End Sub

    Private Sub WIZCANCELBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZCANCELBUTTON.Click
        CleanupAndEnd()
    End Sub

    Private Sub WIZHELPBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZHELPBUTTON.Click
        HelpTopicName = "Microsoft_Project_Import_-_Choose_symbology.htm"
        Showthehelp(Me)
    End Sub

    Private Sub FormWizardSymbologyOptions_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        CleanupAndEnd()
    End Sub
End Class
