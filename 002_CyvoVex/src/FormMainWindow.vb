''' <summary>
''' The wizard's main menu. It names the project being imported and offers the four ways to build
''' a chart: built-in templates (FormWizardChartTypes), a chart of one's own design
''' (FormWizardChooseSymbology), coded swimlane charts (FormWizardCodedMain) and custom templates
''' (FormWizardCustomTemplate). The choice is kept in whichmain, in MPCWizMain.WhichMain and in the
''' "whichmain" setting that MakeMPchart reads back. Every wizard page returns here with Back or
''' Main menu.
''' </summary>
Public Class FormMainWindow

    ''' <summary>
    ''' The path chosen on this page: builtin, wizard, coded or customtemplate. Inside this class the
    ''' name hides the module field, so the module field is always written as MPCWizMain.WhichMain.
    ''' </summary>
    Public whichmain As String

    Private Sub FormMainWindow_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim level As Integer
        Dim savedlevel As Integer

        FNname = "FormMainWindow_Load"
        Logthis("1", "FormMainWindow_Load")
        ' The combo handlers save nothing until the saved values are in place.
        bMainWindowInitialized = False
        Try
            MoveTheForm(Me)
        Catch ex As Exception
            Logerrormessage("E1", "FormMainWindow_Load")
        End Try

        Try
            whichmain = LCase(Getregistrysetting("whichmain", "builtin"))
            ShowProjectName()

            ' Level 0 is the project summary task; SetFixOutlineLevel shifts every level down one
            ' when it is chosen.
            CBOutlineLevel.Items.Clear()
            For level = 0 To 20
                CBOutlineLevel.Items.Add(CStr(level))
            Next
            savedlevel = Getregistrysettinginteger("LowestOutlineLevel", "20")
            If savedlevel < 0 Or savedlevel > 20 Then savedlevel = 20
            CBOutlineLevel.SelectedIndex = savedlevel
            LowestOutlineLevel = savedlevel

            SelectionFlag = Getregistrysetting("SelectionFlag", "All tasks")
            Addenterprisefieldstoflaglist()
        Catch ex As Exception
            Logerrormessage("E2", "FormMainWindow_Load")
        End Try

        bMainWindowInitialized = True
    End Sub

    ''' <summary>
    ''' The project is opened before this page is first shown, and it can change when the wizard
    ''' comes back here, so the name is set again each time the page appears.
    ''' </summary>
    Private Sub FormMainWindow_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And bMainWindowInitialized Then ShowProjectName()
    End Sub

    ''' <summary>
    ''' Shows the project's title as GetProjectInformation read it, and the name of the file it came
    ''' from (the .mpp, or the XML file for an XML import). A project without a title is named by
    ''' its file.
    ''' </summary>
    Public Sub ShowProjectName()
        Dim projectname As String
        Dim filename As String

        FNname = "FormMainWindow_ShowProjectName"
        Try
            If bIsFileXML Then
                filename = Trim(XMLFileName & "")
            Else
                filename = Trim(MSProjectFileName & "")
            End If
            If LCase(filename) = "none" Then filename = ""
            ' A file picked through Project's own Open dialog is known by the project object only.
            If Len(filename) < 2 Or InStr(LCase(filename), "cyvovex opens the file") > 0 Then
                Try
                    If objproject IsNot Nothing Then filename = objproject.FullName
                Catch ex As Exception
                    Logerrormessage("E1", "FormMainWindow_ShowProjectName")
                End Try
            End If
            If Len(filename) > 0 Then filename = System.IO.Path.GetFileName(filename)

            projectname = Trim(MPCMainA.ProjectTitle & "")
            If Len(projectname) = 0 Then projectname = System.IO.Path.GetFileNameWithoutExtension(filename)

            If Len(projectname) = 0 Then
                LBLProjectName.Text = "Project: (no project open)"
            ElseIf Len(filename) = 0 Or projectname = filename Then
                LBLProjectName.Text = "Project: " & projectname
            Else
                LBLProjectName.Text = "Project: " & projectname & "   (" & filename & ")"
            End If
        Catch ex As Exception
            Logerrormessage("E2", "FormMainWindow_ShowProjectName")
        End Try
    End Sub

    ''' <summary>
    ''' Adds the enterprise (Project Server) custom fields to the wizard's field lists, once per
    ''' load of the fields. The main list is rebuilt with the enterprise names after the standard
    ''' ones (AddFieldNamesToAllFields), the number list takes the enterprise cost and number
    ''' fields, and the flag list on this page takes the enterprise flags. Field boxes on the pages
    ''' are filled from these lists when the pages load.
    ''' </summary>
    Public Sub Addenterprisefieldstolist()
        FNname = "Addenterprisefieldstolist"
        Logthis("1", "Addenterprisefieldstolist")
        Try
            If enterprisefieldsonlist = True Then Exit Sub
            AddFieldNamesToAllFields()
            Setupnumberfields()
            Addenterprisefieldstoflaglist()
            enterprisefieldsonlist = True
        Catch ex As Exception
            Logerrormessage("E1", "Addenterprisefieldstolist")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the task-selection list: all tasks, Flag1 to Flag20, then the enterprise flag fields.
    ''' The current SelectionFlag stays selected when it is still listed; otherwise all tasks are
    ''' taken.
    ''' </summary>
    Public Sub Addenterprisefieldstoflaglist()
        Dim n As Integer
        Dim wanted As String

        FNname = "Addenterprisefieldstoflaglist"
        Try
            wanted = SelectionFlag & ""
            CBFlagged.Items.Clear()
            CBFlagged.Items.Add("All tasks")
            For n = 1 To 20
                CBFlagged.Items.Add("Flag" & CStr(n))
            Next
            For n = 1 To nEnterpriseFlagFields
                If Len(EnterpriseFlagFieldNames(n)) > 0 Then CBFlagged.Items.Add(EnterpriseFlagFieldNames(n))
            Next
            CBFlagged.SelectedIndex = 0
            For n = 0 To CBFlagged.Items.Count - 1
                If FixedUpText(CStr(CBFlagged.Items(n))) = FixedUpText(wanted) Then
                    CBFlagged.SelectedIndex = n
                    Exit For
                End If
            Next
            SelectionFlag = CBFlagged.Text
        Catch ex As Exception
            Logerrormessage("E1", "Addenterprisefieldstoflaglist")
        End Try
    End Sub

    ''' <summary>
    ''' Records the chosen path and the task options before a path's first page is shown.
    ''' </summary>
    Private Sub SaveMainChoices(ByVal choice As String)
        FNname = "FormMainWindow_SaveMainChoices"
        whichmain = choice
        MPCWizMain.WhichMain = choice
        wizardpath = choice
        Saveregistrysetting("whichmain", choice)
        LowestOutlineLevel = SmartStringToInt(CBOutlineLevel.Text, 20)
        Saveregistrysetting("LowestOutlineLevel", CStr(LowestOutlineLevel))
        SelectionFlag = CBFlagged.Text
        Saveregistrysetting("SelectionFlag", SelectionFlag)
        bNeedtoShowPreview = True
    End Sub

    Private Sub BTNBuiltin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTNBuiltin.Click
        SaveMainChoices("builtin")
        ' A page already loaded keeps its controls; the preview is set back to its template.
        If bChartTypesInitialized Then
            FormWizardChartTypes.FirstClicktoChartTypes()
            ShowPreview3()
        End If
        Shownewform(FormWizardChartTypes, Me)
    End Sub

    Private Sub BTNWizard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTNWizard.Click
        SaveMainChoices("wizard")
        If bChooseSymbologyInitialized Then
            FormWizardChooseSymbology.LoadTemplateForWizardAndApplySettings()
            Refreshpictures()
        End If
        Shownewform(FormWizardChooseSymbology, Me)
    End Sub

    Private Sub BTNCoded_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTNCoded.Click
        SaveMainChoices("coded")
        ' The coded type is locked only when a custom template leads to the coded page.
        FormWizardCodedMain.CBcodedtype.Enabled = True
        If bCodedInitialized Then FormWizardCodedMain.LoadCodedTemplateAndPreview()
        Shownewform(FormWizardCodedMain, Me)
    End Sub

    Private Sub BTNCustomTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTNCustomTemplate.Click
        SaveMainChoices("customtemplate")
        Shownewform(FormWizardCustomTemplate, Me)
    End Sub

    Private Sub CBOutlineLevel_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CBOutlineLevel.SelectedIndexChanged
        If bMainWindowInitialized = False Then Exit Sub
        LowestOutlineLevel = SmartStringToInt(CBOutlineLevel.Text, 20)
        Saveregistrysetting("LowestOutlineLevel", CStr(LowestOutlineLevel))
    End Sub

    Private Sub CBFlagged_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CBFlagged.SelectedIndexChanged
        If bMainWindowInitialized = False Then Exit Sub
        SelectionFlag = CBFlagged.Text
        Saveregistrysetting("SelectionFlag", SelectionFlag)
    End Sub

    ''' <summary>
    ''' Loads the enterprise fields from Project Server again. The status form shows the scan; its
    ''' OK saves the field types and brings this page back (FormGetEnterpriseFieldsStatus).
    ''' </summary>
    Private Sub WIZBUTTONRELOAD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZBUTTONRELOAD.Click
        FNname = "FormMainWindow_Reload"
        If objproject Is Nothing Then
            DoStandardMessageBox("No Microsoft Project schedule is open.")
            Exit Sub
        End If
        Try
            Saveregistrysetting("iEnterprisefieldsloaded", "0")
            enterprisefieldsonlist = False
            bAllFieldsSet = False
            FormGetEnterpriseFieldsStatus.cbFieldName.Items.Clear()
            FormGetEnterpriseFieldsStatus.Show()
            FormGetEnterpriseFieldsStatus.TopMost = True
            Me.Hide()
            GetServerCustomEnterpriseTaskFields()
            If enterprisefieldcount <= 0 Then DoStandardMessageBox("No enterprise fields available.  Be sure you are logged on to Project Server.")
            Buildenterprisefieldtypelists()
            Addenterprisefieldstolist()
        Catch ex As Exception
            Logerrormessage("E1", "FormMainWindow_Reload")
            Me.Show()
        End Try
    End Sub

    Private Sub WIZHELPBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZHELPBUTTON.Click
        HelpTopicName = "Microsoft_Project_Import.htm"
        Showthehelp(Me)
    End Sub

    ''' <summary>
    ''' Cancel ends the wizard with the "Process Cancelled." message and the usual cleanup.
    ''' </summary>
    Private Sub WIZCANCELBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZCANCELBUTTON.Click
        CleanupwithCancelMessage()
    End Sub

    Private Sub FormMainWindow_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        CleanupAndEnd()
    End Sub
End Class
