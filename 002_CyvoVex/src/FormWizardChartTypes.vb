' Lets the user pick a chart category in CBMajorType and a template within it in CBMinorType,
' keeping the choice in the shared majortypestring and ptemplatename values and in saved settings.
' Load fills the category list, restores and checks the last template through
' FirstClicktoChartTypes, then shows the description and the preview. Both SelectedIndexChanged
' handlers do nothing until bChartTypesInitialized becomes True at the end of that sequence. A
' category change rebuilds the template list through AddStringsToSubTypesList. A template change
' loads the template and refreshes the caption, help text, page size and preview. Next, Back,
' Finish and Cancel save the choice and pass control to another wizard form or end the wizard.
Partial Public Class FormWizardChartTypes
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Target handed to Shownewform by the Back and Next handlers. It holds FormMainWindow,
    ''' FormWizardSymbologyOptions or FormWizardChartTitle, depending on which button ran and on
    ''' bShowSymbologyOptionsDialog.
    ''' </summary>
    Public newformtoshow As Form
    Public emffilename1 As String
    Public emffilename2 As String
    ''' <summary>
    ''' Load stores here the image Picture1 holds at that moment. The field is public and typed as
    ''' Object.
    ''' </summary>
    Public picturepub As Object
    Public lastcustomtemplate As String
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer
    Private Const HH_DISPLAY_TOPIC As Integer = &H0
    Private Const HH_HELP_CONTEXT As Integer = &HF
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As UInteger)
    ''' <summary>
    ''' Win32 SendMessage declared with an Integer window handle, so callers pass Handle.ToInt32.
    ''' ResizeCombobox uses it only with CB_GETITEMHEIGHT, whose result is the pixel height of one
    ''' list item.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Long) As Integer
    ''' <summary>
    ''' Moves and resizes a child window in its parent's client coordinates. ResizeCombobox passes
    ''' bRepaint 1 so the combo box is redrawn at once.
    ''' </summary>
    Private Declare Function MoveWindow Lib "user32" (ByVal hWnd As Integer, ByVal x As Integer, ByVal Y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Integer) As Integer
    Const CB_SHOWDROPDOWN As Integer = &H14F
    ''' <summary>
    ''' Fills lpRect with the control's bounds in screen coordinates. ScreenToClient then turns the
    ''' top-left corner into this form's client coordinates.
    ''' </summary>
    Private Declare Function GetWindowRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As RECT) As Boolean
    Private Declare Function ScreenToClient Lib "user32" (ByVal hWnd As Integer, ByRef lpPoint As POINTAPI) As Integer
    Const CB_GETITEMHEIGHT As Integer = &H154 '340
    ''' <summary>
    ''' AddStringsToSubTypesList sets this to a per-category value between 3 and 12. It is not the
    ''' number of entries added: the Gantt list gets 13 or 14 entries while this is set to 9.
    ''' </summary>
    Private numItemsToDisplay As Integer

    ''' <summary>
    ''' Mirrors the native POINT layout, two 32-bit integers with x first, so ScreenToClient can
    ''' fill it in place through ByRef.
    ''' </summary>
    Private Structure POINTAPI
        Public x As Integer
        Public Y As Integer
    End Structure

    ''' <summary>
    ''' Four 32-bit integers in the native RECT order left, top, right, bottom. GetWindowRect writes
    ''' them by position, so the field order must not change.
    ''' </summary>
    Private Structure RECT
        Public Left_Renamed As Integer
        Public Top_Renamed As Integer
        Public Right_Renamed As Integer
        Public Bottom_Renamed As Integer
    End Structure

    ''' <summary>
    ''' Resizes a combo box's window through Win32 calls while keeping its current horizontal
    ''' position. The height is the control's item height times numitems plus 2: with a 15-pixel
    ''' item height and numitems 9, that is 15 × 11 = 165 pixels. When whichcombo is 1, the vertical
    ''' position comes from the shared controlpos2 and the width is 136. Otherwise they are
    ''' controlpos1 and 254. An exception is logged as E1; if it comes before MoveWindow, the box
    ''' keeps its old size.
    ''' </summary>
    Public Sub ResizeCombobox(ByRef whichcombo As Integer, ByVal boxx As System.Windows.Forms.ComboBox, ByRef numitems As Integer)
        FNname = "ResizeCombobox"

        Try
            Dim udtRect As RECT, udtPoint As POINTAPI, lngReturnValue As Integer
            Dim combowidth, windowX, boxheight As Integer
            combowidth = boxx.Width
            ' The two extra item heights are always added, so even with numitems 0 the height is
            ' two items.
            boxheight = SendMessage(boxx.Handle.ToInt32, CB_GETITEMHEIGHT, 0, 0) * (numitems + 2)
            'Get the screen location of the ComboBox
            Call GetWindowRect(boxx.Handle.ToInt32, udtRect)
            ' Only the top-left corner is kept. The right and bottom edges are not needed because
            ' the width and height are set explicitly below.
            udtPoint.X = udtRect.Left_Renamed
            udtPoint.Y = udtRect.Top_Renamed
            ' Makes the corner relative to this form's client area. That matches MoveWindow's
            ' frame when the combo box sits directly on the form, so the box stays at its own left
            ' edge instead of shifting by the form's screen offset.
            Call ScreenToClient(Me.Handle.ToInt32, udtPoint)
            ' The box is identified by comparing window handles: CBMajorType gets 115 and any
            ' other box gets 190.
            If boxx.Handle.ToInt32 = CBMajorType.Handle.ToInt32 Then
                windowX = 115
            Else
                windowX = 190
            End If

            ' whichcombo 1 selects the narrow layout at controlpos2. Any other value, including 0,
            ' selects the wide layout at controlpos1.
            If whichcombo = 1 Then
                lngReturnValue = MoveWindow(boxx.Handle.ToInt32, udtPoint.X, controlpos2, 136, boxheight, 1)
            Else

                lngReturnValue = MoveWindow(boxx.Handle.ToInt32, udtPoint.X, controlpos1, 254, boxheight, 1)

            End If

        Catch ex As Exception
            Dim errornumber As String = "E1"

            Logerrormessage(errornumber, "ResizeCombobox")
        End Try
    End Sub
    ''' <summary>
    ''' Closing the window by any route ends the wizard the same way the Cancel buttons do.
    ''' </summary>
    Private Sub FormChartTypesNew_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CleanupAndEnd()
    End Sub
    ''' <summary>
    ''' Builds the form's initial state in a fixed order. It reads saved settings, repairs the
    ''' stored template name, fills the category list, restores and checks the last choice, then
    ''' shows the description and preview. bChartTypesInitialized stays False until
    ''' FirstClicktoChartTypes has returned, so the SelectedIndexChanged handlers ignore the Text
    ''' and list changes made before then. If any step throws, the rest is skipped and the error is
    ''' logged as E1. The flag can then stay False, which leaves both handlers inert.
    ''' </summary>
    Private Sub FormChartTypesNew_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        bChartTypesInitialized = False
        FNname = "frmChartTypesNew_Load"
        Try
            LabelText.Visible = False
            bShowPercentControls = True
            CBExtraList.Visible = False
            ' Declared without a type, so it is an Object and the later GetLinesPerPage call is
            ' late-bound. For the rest of this method it shadows any objmilestonestemp of wider
            ' scope.
            Dim objmilestonestemp
            objmilestonestemp = MPCWizMain.objmilestonestemp
            Dim justmilestone As Integer
            ' Both options are reset on each load, so earlier values do not carry into a new pass
            ' through the wizard.
            iLoadToolboxFromOriginalTemplate = 0
            iOptionalSymbology = 0
            MoveTheForm(Me)

            Dim section As String = "valuesetalignment"
            Dim defvalue As String = "weekly"
            ' The section and default variables are reused for every setting read or written
            ' below. Here weekly is passed as the default for valuesetalignment.
            valuesetalignment = Getregistrysetting(section, defvalue)

            bChartTypesInitialized = False

            picturepub = Me.Picture1.Image
            section = "iOverridetitle"
            defvalue = "0"

            ' The saved override flag reaches FormWizardChartTitle's radio button only if that
            ' form has already been set up. Otherwise it is kept only in iOverrideTitle.
            iOverrideTitle = Getregistrysettinginteger(section, defvalue)
            If bTitleInitialized = True Then
                If iOverrideTitle = 1 Then
                    FormWizardChartTitle.RBEntered.Checked = True
                Else
                    FormWizardChartTitle.RBEntered.Checked = False
                End If
            End If

            FormStartupform.Hide()
            justmilestone = 1
            ' justmilestone is 1 here. NEXTBUTTON_Click later calls Setfields with 12 and then 11.
            Setfields(justmilestone)


            MoveTheForm(Me)

            section = "majortypestring"
            defvalue = "gantt"
            ' Category and template are restored before any list is built, because
            ' AddStringsToSubTypesList picks the list from majortypestring and preselects
            ' ptemplatename.
            majortypestring = Getregistrysetting(section, defvalue)

            section = "ptemplatename"
            defvalue = "basicgantt"
            ptemplatename = Getregistrysetting(section, defvalue)

            ' Names shorter than five characters, such as an empty string or abcd, are replaced by
            ' basicgantt. The replacement is written back so the next load starts from a usable
            ' name.
            If Len(ptemplatename) < 5 Then
                ptemplatename = "basicgantt"
                section = "ptemplatename"
                Saveregistrysetting(section, ptemplatename)
            End If
            ' Any name containing multiplebase, whatever follows it, becomes multiplebaselines and
            ' is saved under both ptemplatename and lasttemplateused. origtemplatename is set as
            ' well, and that later makes AddStringsToSubTypesList copy majortypestring into
            ' CBMajorType.
            If InStr(ptemplatename, "multiplebase") > 0 Then
                ptemplatename = "multiplebaselines"
                origtemplatename = "multiplebaselines"
                section = "ptemplatename"
                Saveregistrysetting(section, ptemplatename)
                section = "lasttemplateused"
                Saveregistrysetting(section, ptemplatename)
                CBMinorType.Text = "Multiple Baselines"
            End If
            ' Builds the template list for the restored category. CBMajorType has no items yet at
            ' this point, but the method still sets its Text.
            AddStringsToSubTypesList()


            ' In XML mode the Resource and Special categories are left out, so the category list
            ' has 8 entries instead of 10.
            bIsFileXML = AreWeOpeninganXMLfile()
            section = "ProjectInterfaceType"
            defvalue = "build"
            ' The interface type is set to build on every load, whatever was saved before.
            Saveregistrysetting(section, defvalue)

            ' Items are only added here and no index is selected, so these calls raise no
            ' SelectedIndexChanged work while the flag is False.
            CBMajorType.Items.Add("Top Templates")
            CBMajorType.Items.Add("Gantt")
            CBMajorType.Items.Add("Stoplight")
            CBMajorType.Items.Add("Milestone")
            CBMajorType.Items.Add("Summary")
            CBMajorType.Items.Add("Earned Value")
            If bIsFileXML = False Then CBMajorType.Items.Add("Resource")
            CBMajorType.Items.Add("Status")
            CBMajorType.Items.Add("Dashboard")
            If bIsFileXML = False Then CBMajorType.Items.Add("Special")


            SetControlsForBuiltInAndCoded()
            Setcomboboxes()


            ' Both combo boxes are hidden and shown again right after Setcomboboxes has configured
            ' them.
            CBMajorType.Visible = False
            CBMinorType.Visible = False


            CBMajorType.Visible = True
            CBMinorType.Visible = True

            Setcolumnfields()

            Getsettemplatesettings()
            FormStartupform.Hide()


            ' Re-reads the saved template, checks it against the current list and loads it. The
            ' handlers are enabled only after this returns.
            FirstClicktoChartTypes()
            bChartTypesInitialized = True
            ' The resource picker and its label appear only for singleresource, and GetResources
            ' fills the picker from objproject.
            If ptemplatename = "singleresource" Then
                LabelText.Visible = True
                LabelText.Text = "Resource Name"
                CBExtraList.Visible = True

                GetResources(objproject)

            Else
                LabelText.Visible = False
                CBExtraList.Visible = False
            End If


            ' LinesPerPage is taken from the late-bound object rather than from settings, then
            ' saved, so the stored value follows the template just loaded.
            LinesPerPage = CStr(objmilestonestemp.GetLinesPerPage)
            section = "LinesPerPage"
            defvalue = LinesPerPage
            Saveregistrysetting(section, defvalue)
            bChartTypesInitialized = True
            Setcomboboxcaptiontextandhelptopics()


            ' CurrentHelpString was filled by Setcomboboxcaptiontextandhelptopics for the current
            ' key. A key it does not know leaves the text it held before.
            TXTChartDescription.Text = CurrentHelpString

            ShowPreview3()
            ' SetControlsForBuiltInAndCoded runs a second time, now with the final template loaded
            ' and the preview drawn.
            SetControlsForBuiltInAndCoded()

            ' Drops only the local late-bound reference; MPCWizMain.objmilestonestemp keeps its
            ' value.
            objmilestonestemp = Nothing
        Catch ex As Exception
            Dim errornumber As String = "E1"

            Logerrormessage(errornumber, "frmChartTypes_Load")
        End Try
    End Sub
    ''' <summary>
    ''' Restores the last template and category from settings. The pair is forced back to gantt /
    ''' basicgantt when the name is too short, is not in the template list CBMinorType currently
    ''' holds, or is a coded or custom template. Only a name that passes the list check is written
    ''' back. A name that fails it is replaced in memory, but the stored settings keep the old
    ''' value. The method ends by rebuilding the list and calling LoadTemplate2, so both combo boxes
    ''' must exist and the list must already have been built once.
    ''' </summary>
    Public Sub FirstClicktoChartTypes()
        FNname = "FirstClicktoChartTypes"
        Try
            majortypestring = "gantt"
            Dim section = "ptemplatename"
            Dim defvalue = "basicgantt"
            ptemplatename = Getregistrysetting(section, defvalue)

            ' The category comes from the lastmajortypestring setting, which is a different key
            ' from the majortypestring setting read by Load. It replaces the gantt assigned just
            ' above.
            section = "lastmajortypestring"
            defvalue = "gantt"
            majortypestring = Getregistrysetting(section, defvalue)

            ' Same five-character rule as in Load, but here only the variables change and nothing
            ' is saved.
            If Len(ptemplatename) < 5 Then
                majortypestring = "gantt"
                ptemplatename = "basicgantt"
            End If


            ' Called without extra parentheses, so the ByRef parameter lets
            ' Iscurrenttemplateinthiscategory replace ptemplatename with its FixedUpText form. The
            ' check runs against the items CBMinorType holds now, which were built for the
            ' category used by the previous list build, not necessarily the one just read.
            If Iscurrenttemplateinthiscategory(ptemplatename) = False Then
                majortypestring = "gantt"
                ptemplatename = "basicgantt"

            Else
                section = "ptemplatename"
                Saveregistrysetting(section, ptemplatename)
                section = "majortypestring"
                Saveregistrysetting(section, majortypestring)
                ' Display text comes from GetFullUpperCaseText, with Gantt and Basic Gantt passed
                ' as the second argument for the category and the template.
                CBMajorType.Text = GetFullUpperCaseText(majortypestring, "Gantt")
                ''set the combobox text for the minoritem
                CBMinorType.Text = GetFullUpperCaseText(ptemplatename, "Basic Gantt")

                ' A "custom" category is shown as Gantt / Basic Gantt, and ptemplatename is
                ' switched to "basicgantt". majortypestring is switched to "gantt".
                If majortypestring = "custom" Then
                    CBMajorType.Text = "Gantt"
                    CBMinorType.Text = "Basic Gantt"
                    majortypestring = "gantt"
                    ptemplatename = "basicgantt"
                End If
                ' InStr returns a position and any nonzero position counts as True, so a name with
                ' coded anywhere in it, even at position 1, takes this branch. Unlike the custom
                ' case above, this reset pair is also saved.
                If InStr(ptemplatename, "coded") Then
                    CBMajorType.Text = "Gantt"
                    CBMinorType.Text = "Basic Gantt"
                    majortypestring = "gantt"
                    ptemplatename = "basicgantt"
                    section = "ptemplatename"
                    Saveregistrysetting(section, ptemplatename)
                    section = "majortypestring"
                    Saveregistrysetting(section, majortypestring)

                End If
            End If


            ' Rebuilds the list for the final majortypestring, so any reset pair appears in its
            ' category before the template is loaded.
            AddStringsToSubTypesList()

            ' The doubled parentheses pass a copy, so LoadTemplate2 cannot change ptemplatename
            ' even if its parameter is ByRef.
            LoadTemplate2((ptemplatename))
        Catch ex As Exception
            Dim errornumber As String = "E1"

            Logerrormessage(errornumber, "FirstClicktoChartTypes")
        End Try
    End Sub
    ''' <summary>
    ''' Runs whenever the category selection changes. The color theme is reset to none and the
    ''' custom-construct flag is cleared before the initialization check, so both also happen during
    ''' Load. After that, the display text is stored as majortypestring and saved, and
    ''' AddStringsToSubTypesList rebuilds CBMinorType for the new category and preselects a
    ''' template.
    ''' </summary>
    Private Sub CBMajorType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBMajorType.SelectedIndexChanged
        If bFinalOptions2Initialized Then
            FormWizardColorTheme.CBcolortheme.Text = "none"
        End If


        FNname = "frmChartTypes_MajorType_SelectedIndexChanged"

        BUsingCustomConstructTemplate = False


        Try

            FNname = "frm_chartTypes_MajorType_SelectedIndexChanged"
            If bChartTypesInitialized = False Then
                Exit Sub

            End If
            ' Empties the template list before it is rebuilt for the new category.
            CBMinorType.Items.Clear()
            bNeedtoShowPreview = True
            ' The display text, for example Earned Value, is saved as it stands.
            ' AddStringsToSubTypesList applies FixedUpText before comparing it with lower-case
            ' keys such as earnedvalue.
            majortypestring = CBMajorType.Text
            Dim section As String = "majortypestring"
            Saveregistrysetting(section, majortypestring)
            AddStringsToSubTypesList()

            Dim tmptext = Trim(LCase(CBMajorType.Text))
            tmptext = FixedUpText(tmptext)
            Select Case tmptext

                Case "resource"
            End Select

            bNeedtoShowPreview = True
        Catch ex As Exception
            Dim errornumber As String = "E1"

            Logerrormessage(errornumber, "frmChartTypes_MajorType_SelectedIndexChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Fills CBMinorType with the templates of the category in majortypestring and sets
    ''' CBMajorType's label to match. Each branch sets numItemsToDisplay and preselects
    ''' ptemplatename when it is in the new list, or a fixed default when it is not. Most categories
    ''' also enable Next and call Setsubcolumnsettings; toptemplates and the fallback do neither.
    ''' XML mode drops some entries. The list is cleared outside the Try, so an exception part-way
    ''' leaves a partial list.
    ''' </summary>
    Public Sub AddStringsToSubTypesList()
        FNname = "AddStringsToSubTypesList"
        Dim tempmajortype As String
        ' The cases below test lower-case keys without spaces, such as toptemplates or
        ' earnedvalue, so majortypestring must reach the Select in that form after FixedUpText.
        tempmajortype = FixedUpText(majortypestring)
        CBMinorType.Items.Clear()
        Try

            Select Case tempmajortype
                ' Top Templates repeats entries that also belong to Milestone, Gantt and Summary,
                ' such as Finish Dates, Basic Gantt and Presentation Timeline. A template can
                ' therefore pass the membership check in more than one category.
                Case "toptemplates"
                    CBMajorType.Text = "Top Templates"
                    numItemsToDisplay = 5
                    CBMinorType.Items.Add("Finish Dates")
                    CBMinorType.Items.Add("Finish Dates Rolled Up")
                    CBMinorType.Items.Add("Basic Gantt")
                    CBMinorType.Items.Add("Basic Gantt2")
                    CBMinorType.Items.Add("Basic Gantt3")
                    CBMinorType.Items.Add("Basic Gantt4")
                    CBMinorType.Items.Add("Presentation Timeline")

                    ' The doubled parentheses pass a copy, so the check cannot rewrite
                    ' ptemplatename here. The status, dashboard, special and stoplight branches
                    ' call it without them, and there it can.
                    If Iscurrenttemplateinthiscategory((ptemplatename)) Then
                        CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                    Else
                        CBMinorType.Text = "Finish Dates"
                    End If

                Case "milestone"
                    CBMajorType.Text = "Milestone"
                    WIZNEXTBUTTON.Enabled = True
                    Setsubcolumnsettings()
                    numItemsToDisplay = 9
                    CBMinorType.Items.Add("Finish Dates")
                    CBMinorType.Items.Add("Date Comparison")
                    CBMinorType.Items.Add("Zero Duration Tasks")
                    CBMinorType.Items.Add("Project Report")
                    CBMinorType.Items.Add("Finish Dates Rolled Up")
                    CBMinorType.Items.Add("Finish Dates Plus Status")
                    CBMinorType.Items.Add("Finish Variance")
                    CBMinorType.Items.Add("Finish Variance 2")
                    ' Scatter Chart is offered only outside XML mode, which gives 9 milestone
                    ' entries instead of 8.
                    If bIsFileXML = False Then CBMinorType.Items.Add("Scatter Chart")


                    If Iscurrenttemplateinthiscategory((ptemplatename)) Then
                        CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                    Else
                        CBMinorType.Text = "Finish Dates"
                    End If

                Case "gantt"
                    CBMajorType.Text = "Gantt"
                    WIZNEXTBUTTON.Enabled = True
                    Setsubcolumnsettings()
                    ' The XML list has 13 entries and the other list 14; the only difference is
                    ' Multiple Baselines.
                    If bIsFileXML Then

                        numItemsToDisplay = 9
                        CBMinorType.Items.Add("Basic Gantt")
                        CBMinorType.Items.Add("Basic Gantt2")
                        CBMinorType.Items.Add("Basic Gantt3")
                        CBMinorType.Items.Add("Basic Gantt4")
                        CBMinorType.Items.Add("Basic Gantt5")
                        CBMinorType.Items.Add("Basic Gantt6")
                        CBMinorType.Items.Add("Basic Gantt7")
                        CBMinorType.Items.Add("Detailed Gantt")
                        CBMinorType.Items.Add("Critical Tasks")
                        CBMinorType.Items.Add("No Columns")
                        CBMinorType.Items.Add("Roadmap")
                        CBMinorType.Items.Add("Baseline Plus Actuals With Status")
                        CBMinorType.Items.Add("Wall Sized Gantt")
                    Else

                        numItemsToDisplay = 9
                        CBMinorType.Items.Add("Basic Gantt")
                        CBMinorType.Items.Add("Basic Gantt2")
                        CBMinorType.Items.Add("Basic Gantt3")
                        CBMinorType.Items.Add("Basic Gantt4")
                        CBMinorType.Items.Add("Basic Gantt5")
                        CBMinorType.Items.Add("Basic Gantt6")
                        CBMinorType.Items.Add("Basic Gantt7")
                        CBMinorType.Items.Add("Detailed Gantt")
                        CBMinorType.Items.Add("Critical Tasks")
                        CBMinorType.Items.Add("No Columns")
                        CBMinorType.Items.Add("Roadmap")
                        CBMinorType.Items.Add("Baseline Plus Actuals With Status")
                        CBMinorType.Items.Add("Wall Sized Gantt")
                        CBMinorType.Items.Add("Multiple Baselines")
                    End If
                    If Iscurrenttemplateinthiscategory((ptemplatename)) Then
                        CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                    Else
                        CBMinorType.Text = "Basic Gantt"
                    End If
                Case "summary"
                    CBMajorType.Text = "Summary"
                    WIZNEXTBUTTON.Enabled = True
                    Setsubcolumnsettings()
                    ' XML mode offers 3 summary templates and defaults to Top Level With Cost Plus
                    ' Work. Otherwise 9 are added, the last being Scatter Chart, and the default
                    ' is Presentation Timeline.
                    If bIsFileXML Then

                        numItemsToDisplay = 3
                        CBMinorType.Items.Add("Compact Gantt")
                        CBMinorType.Items.Add("Top Level With Cost Plus Work")
                        CBMinorType.Items.Add("Cost Summary With Graph")


                    Else

                        numItemsToDisplay = 8
                        CBMinorType.Items.Add("Presentation Timeline")
                        CBMinorType.Items.Add("Presentation Timeline-Angled Text")
                        CBMinorType.Items.Add("Compact Gantt")
                        CBMinorType.Items.Add("Top Level With Cost Plus Work")
                        CBMinorType.Items.Add("Cost Summary With Graph")
                        CBMinorType.Items.Add("Compact Sequential Tasks")
                        CBMinorType.Items.Add("Space Saver")
                        CBMinorType.Items.Add("Condensed Finish Dates")

                        If bIsFileXML = False Then CBMinorType.Items.Add("Scatter Chart")
                    End If

                    If Iscurrenttemplateinthiscategory((ptemplatename)) Then
                        CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                    Else
                        If bIsFileXML Then
                            CBMinorType.Text = "Top Level With Cost Plus Work"
                        Else
                            CBMinorType.Text = "Presentation Timeline"
                        End If
                    End If

                Case "earnedvalue"
                    CBMajorType.Text = "Earned Value"
                    WIZNEXTBUTTON.Enabled = True
                    Setsubcolumnsettings()
                    numItemsToDisplay = 12
                    ' XML mode keeps only the three non-timephased entries. The five timephased
                    ' ones are added only for other files, and the default changes with them.
                    If bIsFileXML Then
                        CBMinorType.Items.Add("Earned Value Dashboard")

                        CBMinorType.Items.Add("Condensed Earned Value")

                        CBMinorType.Items.Add("EV SPI Percentage Bar")

                        If Iscurrenttemplateinthiscategory((ptemplatename)) Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else

                            CBMinorType.Text = "Earned Value Dashboard"
                        End If


                    Else
                        CBMinorType.Items.Add("Graph On Schedule (timephased)")
                        CBMinorType.Items.Add("Graph Below Schedule (timephased)")

                        CBMinorType.Items.Add("Performance Indicators (timephased)")
                        CBMinorType.Items.Add("Current Vs Expected Costs (timephased)")
                        CBMinorType.Items.Add("EV Plus Remaining Funds (timephased)")
                        CBMinorType.Items.Add("Earned Value Dashboard")

                        CBMinorType.Items.Add("Condensed Earned Value")

                        CBMinorType.Items.Add("EV SPI Percentage Bar")

                        If Iscurrenttemplateinthiscategory((ptemplatename)) Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else

                            CBMinorType.Text = "Graph On Schedule (timephased)"
                        End If

                    End If
                ' CBMajorType offers Resource only outside XML mode, but a saved majortypestring
                ' of resource still reaches this branch in either mode.
                Case "resource"
                    CBMajorType.Text = "Resource"
                    WIZNEXTBUTTON.Enabled = True

                    numItemsToDisplay = 8
                    Setsubcolumnsettings()

                    CBMinorType.Items.Add("Resource Summary")
                    CBMinorType.Items.Add("Tasks By Resource")
                    CBMinorType.Items.Add("Unstarted Tasks By Resource")
                    CBMinorType.Items.Add("Tasks By Resource 2")
                    CBMinorType.Items.Add("Single Resource")
                    CBMinorType.Items.Add("Work Variance")
                    CBMinorType.Items.Add("Tasks By Resource Detailed")
                    CBMinorType.Items.Add("Overallocated")
                    If Iscurrenttemplateinthiscategory((ptemplatename)) Then
                        CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                    Else
                        CBMinorType.Text = "Resource Summary"
                    End If
                Case "status"
                    CBMajorType.Text = "Status"
                    WIZNEXTBUTTON.Enabled = True
                    Setsubcolumnsettings()
                    numItemsToDisplay = 6
                    ' XML mode leaves out Status Stoplight and Multiple Projects To Do List and
                    ' defaults to Project Status Report instead of Status Stoplight.
                    If bIsFileXML Then

                        CBMinorType.Items.Add("Status Line")

                        CBMinorType.Items.Add("Slipping Tasks")
                        CBMinorType.Items.Add("Top Level Tasks")
                        CBMinorType.Items.Add("Unstarted Tasks")
                        CBMinorType.Items.Add("Weekly Status Report")
                        CBMinorType.Items.Add("Cost Account Plan")
                        CBMinorType.Items.Add("Project Status Report")
                        ' Called without doubled parentheses, so the FixedUpText step inside the
                        ' check can rewrite ptemplatename itself.
                        If Iscurrenttemplateinthiscategory(ptemplatename) Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else
                            CBMinorType.Text = "Project Status Report"
                        End If
                    Else

                        CBMinorType.Items.Add("Status Stoplight")
                        CBMinorType.Items.Add("Status Line")

                        CBMinorType.Items.Add("Slipping Tasks")
                        CBMinorType.Items.Add("Top Level Tasks")
                        CBMinorType.Items.Add("Unstarted Tasks")
                        CBMinorType.Items.Add("Weekly Status Report")
                        CBMinorType.Items.Add("Multiple Projects To Do List")
                        CBMinorType.Items.Add("Cost Account Plan")
                        CBMinorType.Items.Add("Project Status Report")
                        If Iscurrenttemplateinthiscategory(ptemplatename) Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else

                            CBMinorType.Text = "Status Stoplight"
                        End If
                    End If
                Case "dashboard"
                    CBMajorType.Text = "Dashboard"
                    WIZNEXTBUTTON.Enabled = True
                    Setsubcolumnsettings()
                    ' numItemsToDisplay is 5, while six dashboard entries are added.
                    numItemsToDisplay = 5
                    CBMinorType.Items.Add("Project Dashboard")
                    CBMinorType.Items.Add("Earned Value Dashboard")
                    CBMinorType.Items.Add("Project Funding Dashboard")
                    CBMinorType.Items.Add("Dashboard Summary Chart")
                    CBMinorType.Items.Add("Dashboard Chart 4")
                    CBMinorType.Items.Add("Dashboard Chart 5")
                    If Iscurrenttemplateinthiscategory(ptemplatename) Then
                        CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                    Else
                        CBMinorType.Text = "Project Dashboard"
                    End If
                Case "special"
                    CBMajorType.Text = "Special"
                    WIZNEXTBUTTON.Enabled = True

                    numItemsToDisplay = 3
                    Setsubcolumnsettings()
                    CBMinorType.Items.Add("Work Remaining Vs Money Remaining")

                    CBMinorType.Items.Add("Percent Complete Bar Graph")
                    CBMinorType.Items.Add("Finish Variance")

                    If Iscurrenttemplateinthiscategory(ptemplatename) Then
                        CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                    Else
                        CBMinorType.Text = "Work Remaining Vs Money Remaining"
                    End If


                ' Two keys reach this branch, so a stored category of stoplightchart is shown as
                ' Stoplight.
                Case "stoplight", "stoplightchart"

                    CBMajorType.Text = "Stoplight"
                    WIZNEXTBUTTON.Enabled = True
                    Setsubcolumnsettings()

                    ' Outside XML mode 14 entries are added. XML mode keeps 9 and leaves out Cost
                    ' and Schedule Stoplight, Finish Dates Plus Status, Status Stoplight,
                    ' Stoplight Variety and Roadmap with Indicators.
                    If bIsFileXML = False Then
                        numItemsToDisplay = 12
                        CBMinorType.Items.Add("Stoplight Indicators")
                        CBMinorType.Items.Add("Cost and Schedule Stoplight")
                        CBMinorType.Items.Add("Finish Dates Plus Status")
                        CBMinorType.Items.Add("Status Stoplight")
                        CBMinorType.Items.Add("Stoplight Variety")
                        CBMinorType.Items.Add("Stoplight Using a Number Field")

                        CBMinorType.Items.Add("Roadmap with Indicators")
                        CBMinorType.Items.Add("Remaining Duration")
                        CBMinorType.Items.Add("Cost Variance 1")
                        CBMinorType.Items.Add("Cost Variance 2")
                        CBMinorType.Items.Add("Finish Variance")
                        CBMinorType.Items.Add("Finish Variance 2")

                        CBMinorType.Items.Add("Variance Stoplights")
                        CBMinorType.Items.Add("Variance Stoplights 2")

                        If Iscurrenttemplateinthiscategory(ptemplatename) Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else

                            CBMinorType.Text = "Stoplight Indicators"
                        End If
                    Else
                        numItemsToDisplay = 12
                        CBMinorType.Items.Add("Stoplight Indicators")
                        CBMinorType.Items.Add("Stoplight Using a Number Field")
                        CBMinorType.Items.Add("Remaining Duration")
                        CBMinorType.Items.Add("Cost Variance 1")
                        CBMinorType.Items.Add("Cost Variance 2")
                        CBMinorType.Items.Add("Finish Variance")
                        CBMinorType.Items.Add("Finish Variance 2")

                        CBMinorType.Items.Add("Variance Stoplights")
                        CBMinorType.Items.Add("Variance Stoplights 2")

                        If Iscurrenttemplateinthiscategory(ptemplatename) Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else

                            CBMinorType.Text = "Stoplight Indicators"
                        End If
                    End If

                ' A category matching none of the keys above gets the Milestone list without
                ' Finish Variance, and CBMinorType is set to Finish Dates without checking
                ' ptemplatename.
                Case Else
                    CBMajorType.Text = "Milestone"
                    numItemsToDisplay = 8
                    CBMinorType.Items.Add("Finish Dates")
                    CBMinorType.Items.Add("Date Comparison")
                    CBMinorType.Items.Add("Zero Duration Tasks")
                    CBMinorType.Items.Add("Project Report")
                    CBMinorType.Items.Add("Finish Dates Rolled Up")
                    CBMinorType.Items.Add("Finish Dates Plus Status")
                    CBMinorType.Items.Add("Finish Variance 2")

                    If bIsFileXML = False Then CBMinorType.Items.Add("Scatter Chart")

                    CBMinorType.Text = "Finish Dates"
            End Select

        Catch ex As Exception
            Dim errornumber As String = "E1"

            Logerrormessage(errornumber, "AddStringsToSubTypesList")

        End Try
        ' Runs after the Try, even when the list build failed. While the template is still the one
        ' recorded in origtemplatename, CBMajorType's text is replaced by majortypestring as it
        ' stands. That can be a lower-case key such as gantt instead of the label set above.
        If origtemplatename = ptemplatename Then
            CBMajorType.Text = majortypestring
        End If


    End Sub
    ''' <summary>
    ''' Reacts to a template change once the form is initialized. It hides the optional controls,
    ''' stores the normalized template name, and refreshes the columns, caption, help text and
    ''' built-in/coded controls, then shows only the controls this template needs. It then loads the
    ''' template. If that throws, a message naming customptemplatename appears and the method
    ''' returns before page size and preview are updated. Otherwise page width, height and lines per
    ''' page are read, saved, copied to the layout form if it exists, and the preview is redrawn.
    ''' </summary>
    Private Sub CBMinorType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBMinorType.SelectedIndexChanged

        ' The theme reset and the two flag changes below run even before initialization, so they
        ' also happen while Load fills the lists.
        If bFinalOptions2Initialized Then
            FormWizardColorTheme.CBcolortheme.Text = "none"
        End If


        FNname = "frm_chartTypes_MinorType_SelectedIndexChanged"
        bColumnFieldsSet = False
        BUsingCustomConstructTemplate = False
        FNname = "frmChartTypes_MinorType_SelectedIndexChanged"
        If bChartTypesInitialized = False Then
            Exit Sub

        End If

        Try

            ' Every optional control starts hidden, so only those chosen in the Select below
            ' reappear for the new template.
            BTNOptions.Visible = False
            LabelText.Visible = False
            CBExtraList.Visible = False
            CBEV.Visible = False
            LabelEVText.Visible = False
            bNeedtoShowPreview = True

            If bChartTypesInitialized = False Then
                Exit Sub

            End If


            majortypestring = CBMajorType.Text

            ' The Select below expects lower-case keys without spaces, such as multiplebaselines
            ' for the entry Multiple Baselines, so the text goes through FixedUpText first.
            ptemplatename = FixedUpText(CBMinorType.Text)
            Dim minorsection As String = "minortypestring"
            ' Saved under minortypestring. That is a different key from the ptemplatename setting
            ' read by Load and FirstClicktoChartTypes; Next and Finish write the ptemplatename
            ' one.
            Saveregistrysetting(minorsection, ptemplatename)

            Resetcolumns()

            ' Also rewrites CBMinorType.Text with the readable label for the key and sets
            ' CurrentHelpString and HelpTopicName.
            Setcomboboxcaptiontextandhelptopics()

            SetControlsForBuiltInAndCoded()
            Select Case ptemplatename
                Case "multiplebaselines"
                    BTNOptions.Visible = True
                Case "singleresource"


                    ' In XML mode Single Resource keeps the resource picker hidden.
                    If bIsFileXML = False Then
                        LabelText.Visible = True
                        LabelText.Text = "Resource Name"
                        CBExtraList.Visible = True


                        GetResources(objproject)

                    End If
                Case "evspipercentagebar", "evspipercentagebar(timescaled)"
                    BTNOptions.Visible = True

                ' The text choices reach FormWizardAddText only if that form has been set up. The
                ' shared StartSymbolTextLine1 and FinishSymbolTextLine1 values are set either way.
                Case "dashboardsummarychart"
                    If bChartTextInitialized = True Then
                        FormWizardAddText.CBStartSymbolTextLine1.Text = "Name"
                        FormWizardAddText.CBFinishSymbolTextLine1.Text = "none"
                    End If
                    StartSymbolTextLine1 = "name"
                    FinishSymbolTextLine1 = "none"
                ' These earned value templates show the CBEV picker and its label. EV SPI
                ' Percentage Bar uses the Options button instead.
                Case "graphonschedule(timephased)", "graphbelowschedule(timephased)", "performanceindicators(timephased)", "currentvsexpectedcosts(timephased)", "evplusremainingfunds(timephased)", "earnedvaluedashboard", "condensedearnedvalue"
                    CBEV.Visible = True
                    LabelEVText.Visible = True

            End Select


            If majortypestring = "earnedvalue" Then
            End If
        Catch ex As Exception
            Dim errornumber As String = "E1"

            Logerrormessage(errornumber, "frmChartTypes_MinorType_SelectedIndexChanged")
        End Try
        ' A separate Try, so that a failed template load shows a message and ends the handler
        ' instead of only being logged.
        Try
            LoadTemplate2((ptemplatename))
            Setcomboboxcaptiontextandhelptopics()
            TXTChartDescription.Text = "this will be the description for this chart type.  Blah Blah Blah and so on"

        Catch ex As Exception
            Dim sMessageString As String
            sMessageString = "File: " & customptemplatename & " does not exist."
            Call DoStandardMessageBox(sMessageString)
            Exit Sub
        End Try
        ' The help text set by the caption call replaces the description written inside the Try.
        TXTChartDescription.Text = CurrentHelpString

        ' The objmilestonestemp used here is not Load's local variable but one declared outside
        ' this method. Its page width and height strings go through Smartstringtodouble into the
        ' shared page size values.
        pagesizex = Smartstringtodouble(objmilestonestemp.getpagewidth)
        pagesizey = Smartstringtodouble(objmilestonestemp.getpageheight)
        LinesPerPage = CStr(objmilestonestemp.GetLinesPerPage)
        Dim section As String = "LinesPerPage"
        Dim defvalue As String = LinesPerPage
        ' The page sizes are saved through the String defvalue, so each number becomes text before
        ' Saveregistrysetting receives it.
        Saveregistrysetting(section, defvalue)
        section = "pagesizex"
        defvalue = pagesizex
        Saveregistrysetting(section, defvalue)
        section = "pagesizey"
        defvalue = pagesizey
        Saveregistrysetting(section, defvalue)
        Try
            ' The layout form's text boxes are updated only if that form has been initialized. A
            ' failure here is logged as E2 and the preview still runs.
            If bFinalOptionsInitialized = True Then
                FormWizardScheduleLayoutOptions.TBpagesizex.Text = pagesizex
                FormWizardScheduleLayoutOptions.TBpagesizey.Text = pagesizey
            End If

        Catch ex As Exception
            Dim errornumber As String = "E2"

            Logerrormessage(errornumber, "frmChartTypes_MinorType_SelectedIndexChanged")
        End Try


        bNeedtoShowPreview = True
        ShowPreview3()
    End Sub
    ''' <summary>
    ''' Once the form is initialized, any key pressed in the template box clears its text. Shift is
    ''' the modifier part of KeyData: dividing by &amp;H10000 gives 1 for Shift, 2 for Ctrl and 4
    ''' for Alt. For example, Ctrl+A has KeyData &amp;H20041, which gives 2.
    ''' </summary>
    Private Sub CBMinorType_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CBMinorType.KeyDown
        Dim KeyCode As Integer = eventArgs.KeyCode
        Dim Shift As Integer = eventArgs.KeyData \ &H10000
        FNname = "frm_chartTypes_MinorType_KeyDown"
        If bChartTypesInitialized = False Then
            Exit Sub

        End If
        CBMinorType.Text = ""


    End Sub
    ''' <summary>
    ''' Normalizes ptemplatename and derives three outputs from it: CBMinorType's display text,
    ''' CurrentHelpString and HelpTopicName. The shared ptemplatename itself is rewritten, and any
    ''' name containing multiplebase becomes multiplebaselines. A key with no case below leaves
    ''' CBMinorType showing the raw key and keeps the previous help string and topic. Errors are
    ''' logged with number 1.
    ''' </summary>
    Public Sub Setcomboboxcaptiontextandhelptopics()

        Try

            Dim str, strx, newstring As String

            strx = ptemplatename
            str = ","

            newstring = Replace(ptemplatename, str, "")
            ptemplatename = FixedUpText(ptemplatename)

            If InStr(ptemplatename, "multiplebase") > 0 Then
                ptemplatename = "multiplebaselines"
            End If
            ' The raw key is shown first. Each case below replaces it with a readable label, so
            ' only unmatched keys stay visible in key form.
            CBMinorType.Text = ptemplatename


            Select Case ptemplatename
                Case "baselineplusactualswithstatus"
                    CBMinorType.Text = "Baseline Plus Actuals With Status"
                    ' Several help strings contain or end in ChrW(160), a non-breaking space.
                    CurrentHelpString = "If you need to use a specific date for status, this format may work for you.  Instead of the % complete field, the Finish 5 date field is used." & ChrW(160)
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                Case "basicgantt"
                    CBMinorType.Text = "Basic Gantt"
                    CurrentHelpString = "Like it's name implies, this is a basic Gantt chart format. " & ChrW(160) & "Baseline and current dates are displayed.  Once imported, bars can be re-arranged.  When changes are made to the imported schedule, the Milestones schedule can be refreshed."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                Case "basicgantt2"
                    CBMinorType.Text = "Basic Gantt2"
                    CurrentHelpString = "This is a simple Gantt chart which shows baseline and actual schedule. Once imported, bars can be re-arranged.  When changes are made to the imported schedule, the Milestones schedule can be refreshed."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                Case "basicgantt3"
                    CBMinorType.Text = "Basic Gantt3"
                    CurrentHelpString = "This is a simple Gantt chart which shows only the current scheduled dates. The wizard will offer an opportunity to pick text.  Pick NAME for the start symbol text fields to make it look like the example.Once imported, bars can be re-arranged. When changes are made to the imported schedule, the Milestones schedule can be refreshed."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                Case "basicgantt4"
                    CBMinorType.Text = "Basic Gantt4"
                    CurrentHelpString = "This schedule shows the task name and timespan inside each bar. The wizard will offer an opportunity to pick text.  Pick NAME and FINISH for the start symbol text fields to make it look like the example. Once imported, bars can be re-arranged.   When changes are made to the imported schedule, the Milestones schedule can be refreshed."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                Case "basicgantt5"
                    CBMinorType.Text = "Basic Gantt5"
                    CurrentHelpString = "This is a simple Gantt chart which shows baseline and actual schedule. Once imported, bars can be re-arranged.  When changes are made to the imported schedule, the Milestones schedule can be refreshed."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                Case "basicgantt6"
                    CBMinorType.Text = "Basic Gantt6"
                    CurrentHelpString = "This is a simple Gantt chart which shows only the current scheduled dates. The wizard will offer an opportunity to pick text. This chart looks best when a single field is chosen for the start symbol text. Once imported, bars can be re-arranged. When changes are made to the imported schedule, the Milestones schedule can be refreshed."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                Case "basicgantt7"
                    CBMinorType.Text = "Basic Gantt7"
                    CurrentHelpString = "This is a simple Gantt chart which shows only the current scheduled dates. The wizard will offer an opportunity to pick text. This chart looks best when a single field is chosen for the start symbol text. Once imported, bars can be re-arranged. When changes are made to the imported schedule, the Milestones schedule can be refreshed."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                Case "compactgantt"
                    CBMinorType.Text = "Compact Gantt"
                    CurrentHelpString = "This format shows baseline and normal dates in a compact format.  "
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                Case "compactsequentialtasks"
                    CBMinorType.Text = "Compact Sequential Tasks"


                    CurrentHelpString = "If the imported schedule has tasks which are sequential (do not overlap), this format can be used to make a compact chart."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Summary_templates.htm"
                Case "condensedearnedvalue"
                    CBMinorType.Text = "Condensed Earned Value"
                    CurrentHelpString = "This is a good format for displaying earned value fields. Columns on the schedule: Name, Budget, Actual Cost, PV" & "  " & ", EV" & "  " & ", SV, Schedule Variance, CV, Cost Variance,SPI,  CPI.  Graph shows non-timescaled values"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                Case "condensedfinishdates"
                    CBMinorType.Text = "Condensed Finish Dates"
                    CurrentHelpString = "Start and Finish are displayed on the schedule using small symbols so that more information can be shown on a single page."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Summary_templates.htm"
                Case "costaccountplan"
                    CBMinorType.Text = "Cost Account Plan"
                    CurrentHelpString = "This is a common defense industry format which can be easily customized to meet reporting requirements."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Status_templates.htm"
                Case "costandschedulestoplight"
                    CBMinorType.Text = "Cost and Schedule Stoplight"
                    CurrentHelpString = "In addition to baseline vs current dates, you will see stoplight indicators for cost and schedule."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                Case "costsummarywithgraph"
                    CBMinorType.Text = "Cost Summary With Graph"
                    CurrentHelpString = "This chart shows baseline and normal dates, plus a graph at the bottom showing Cost and Baseline Cost."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Summary_templates.htm"
                Case "costvariance"
                    CBMinorType.Text = "Cost Variance"
                    CurrentHelpString = "Help for this format.  and so on and so on blah blah blah"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                Case "costvariance1"

                    CBMinorType.Text = "Cost Variance 1"
                    CurrentHelpString = "This is a simple Gantt chart which shows only the current scheduled dates. Stoplights are displayed based on whether the Actual Cost exceeds the Baseline Cost. Once imported, bars can be re-arranged. When changes are made to the imported schedule, the Milestones schedule can be refreshed.  "
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                Case "costvariance2"

                    CBMinorType.Text = "Cost Variance 2"
                    CurrentHelpString = "This is a simple Gantt chart which shows only the current scheduled dates. Earned Value fields (ACWP, BCWP and CV) are displayed in the columns.  Stoplights are shown for the CV field.  Once imported, bars can be re-arranged. When changes are made to the imported schedule, the Milestones schedule can be refreshed.  "
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                ' Some keys also accept a (timephased) suffix. Both forms map to the same label,
                ' and that label always carries the suffix.
                Case "cpispievfields", "cpispievfields(timephased)"
                    CBMinorType.Text = "CPI SPI EV Fields (timephased)"
                    CurrentHelpString = "This is a good format for displaying earned value fields. Columns on the schedule: EAC, Task Name, Finish, Baseline Finish, BCWS, BCWP, ACWP, Baseline Cost, Cost. Graph shows timescaled values from Microsoft Project. " & ChrW(160)
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                Case "criticaltasks"
                    CBMinorType.Text = "Critical Tasks"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                    CurrentHelpString = "On this schedule, only tasks marked critical are used.  Baseline and current dates are displayed."
                Case "currentvsexpectedcosts", "currentvsexpectedcosts(timephased)"

                    CBMinorType.Text = "Current Vs Expected Costs (timephased)"
                    CurrentHelpString = "The graph shows Baseline Cost and AC using timescaled values from Project."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                Case "dashboardchart4"
                    CBMinorType.Text = "Dashboard Chart 4"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Dashboard_templates.htm"
                    CurrentHelpString = "This dashboard chart shows baseline and normal dates.  A graph overlays the schedule with Budget, Actual Cost and Earned Value."
                Case "dashboardchart5"
                    CBMinorType.Text = "Dashboard Chart 5"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Dashboard_templates.htm"
                    CurrentHelpString = "This dashboard chart shows baseline and normal dates.  A graph overlays the schedule with  PV, EV, BAC and AC."
                Case "dashboardsummarychart"
                    CBMinorType.Text = "Dashboard Summary Chart"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Dashboard_templates.htm"
                    CurrentHelpString = "This dashboard chart shows baseline and normal dates.  A graph below the schedule represents Budget and Actual Cost"
                Case "datecomparison"
                    CBMinorType.Text = "Date Comparison"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                    CurrentHelpString = "This format will bring into the schedule area Microsoft Project fields Start, Finish, Baseline Start, Baseline Finish, Actual Start, Actual Finish, and Deadline along with Summary Tasks."
                Case "detailedgantt"
                    CBMinorType.Text = "Detailed Gantt"
                    CurrentHelpString = "This is a Gantt chart with the following columns: % Complete, WBS, Name, Duration, Cost, Remaining Cost, Actual Cost and Resource Initials.  It includes baseline dates. The wizard will offer an opportunity to pick text. This chart looks best when a single field is chosen for the start symbol text. "
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                Case "dynamicrollup"
                    CBMinorType.Text = "Dynamic Rollup"
                    HelpTopicName = "Microsoft_Project_Import_-_Coded_Summary_-_Dynamic_Rollup.htm"
                    CurrentHelpString = "Help for this format.  and so on and so on blah blah blah"
                Case "earnedvaluedashboard"
                    CBMinorType.Text = "Earned Value Dashboard"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Dashboard_templates.htm"
                    CurrentHelpString = "This dashboard shows a variety of earned value columns.  A graph overlaying the schedule shows Budget, AC, EV and PV."
                Case "evplusremainingfunds", "evplusremainingfunds(timephased)"
                    CBMinorType.Text = "EV Plus Remaining Funds (timephased)"

                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                    CurrentHelpString = "This chart shows both baseline and current dates.  It has a graph with PV, and EV.  Values are Timescaled from Project."
                Case "evspipercentagebar"
                    CBMinorType.Text = "EV SPI Percentage Bar"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                    CurrentHelpString = "Specify a number or date field on the last screen of the wizard. If a date field is specified, this field will be used to set the status for each task."
                Case "finishdates"
                    CBMinorType.Text = "Finish Dates"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                    CurrentHelpString = "This format will bring into the schedule area Microsoft Project fields Finish milestones at the lowest level and Summary tasks based on lower level tasks."
                Case "finishdatesplusstatus"
                    CBMinorType.Text = "Finish Dates Plus Status"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                    CurrentHelpString = "This format uses the Microsoft Project Name and Percent Complete and imports that information into separate columns on the left side of the Milestones schedule area. The status column shows indicators based on % complete of each task."
                Case "finishdatesrolledup"
                    CBMinorType.Text = "Finish Dates Rolled Up"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                    CurrentHelpString = "This format will bring into the schedule area Microsoft Project fields Finish milestones at the lowest level and Summary tasks based on lower level tasks. Finish date milestones roll up to the summary bars."
                Case "finishvariance"
                    CBMinorType.Text = "Finish Variance"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                    CurrentHelpString = "This is a simple Gantt template.  It uses the Microsoft Project Finish Variance field to display stoplights indicating task status."
                Case "finishvariance2"
                    CBMinorType.Text = "Finish Variance 2"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                    CurrentHelpString = "A simple milestone schedule with a finish variance stoplight column."
                Case "graphbelowschedule", "graphbelowschedule(timephased)"
                    CBMinorType.Text = "Graph Below Schedule (timephased)"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                    CurrentHelpString = "All columns and graphed values are from Microsoft Project.  Graphed are EV and PV. " & ChrW(160) & "Values are TimeScaled.  "
                Case "graphonschedule", "graphonschedule(timephased)"
                    CBMinorType.Text = "Graph On Schedule (timephased)"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                    CurrentHelpString = "All columns and graphed values are from Microsoft Project.  Graphed are Baseline Cost, EV, PV and AC. " & ChrW(160) & "EV is BCWP and PV is BCWS. " & ChrW(160) & "Values are TimeScaled. "
                Case "multipleprojectstodolist"
                    CBMinorType.Text = "Multiple Projects To Do List"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Status_templates.htm"
                    CurrentHelpString = "Help for this format.  and so on and so on blah blah blah"
                Case "multiplebaselines"
                    CBMinorType.Text = "Multiple Baselines"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                    CurrentHelpString = "Use this format to display multiple baselines.  Choose OPTIONS to select baselines to show."

                Case "nocolumns"
                    CBMinorType.Text = "No Columns"
                    CurrentHelpString = "Less detail is shown on this schedule.  Just the Baseline vs current dates."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                Case "overallocated"
                    CBMinorType.Text = "Overallocated"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                    CurrentHelpString = "The import will brings into the schedule area any resource that is over allocated."
                Case "percentcompletebargraph"
                    CBMinorType.Text = "Percent Complete Bar Graph"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Special_templates.htm"
                    CurrentHelpString = "Shows the percent complete for each task."
                Case "performanceindicators", "performanceindicators(timephased)"
                    CBMinorType.Text = "Performance Indicators (timephased)"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                    CurrentHelpString = "This chart has two graphs.  Graph 1 shows PV, EV and AC.  Graph 2 shows SPI and CPI.  All values are timescaled from Project."
                Case "performancereview", "performancereview(timephased)"
                    CBMinorType.Text = "Performance Review (timephased)"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                    CurrentHelpString = "This chart shows both baseline and current dates.  It has a graph with PV, EV, Baseline Cost and AC.  Values are Timescaled from Project."
                Case "performancereview2", "performancereview2(timephased)"
                    CBMinorType.Text = "Performance Review 2 (timephased)"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                    CurrentHelpString = "This chart shows both baseline and current dates.  It has a graph with PV, EV, Baseline Cost and AC.  Values are Timescaled from Project."
                Case "presentationtimeline"
                    CBMinorType.Text = "Presentation Timeline"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Summary_templates.htm"

                    CurrentHelpString = "The import will bring into the schedule area Summary tasks Start and Finish and rolled up finish dates of their respective sub-tasks. The name field is used for each symbol.  At the lowest sub-task level " & ChrW(160) & "Start, Finish and Milestones."

                Case "presentationtimeline-angledtext"
                    CBMinorType.Text = "Presentation Timeline-Angled Text"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Summary_templates.htm"

                    CurrentHelpString = "The import will bring into the schedule area Summary tasks Start and Finish and rolled up finish dates of their respective sub-tasks. The name field is used for each symbol.  At the lowest sub-task level " & ChrW(160) & "Start,Finish and Milestones."

                Case "projectdashboard"
                    CBMinorType.Text = "Project Dashboard"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Dashboard_templates.htm"
                    CurrentHelpString = "On the schedule: baseline and normal start/finish bars. " & ChrW(160) & "Also, on the schedule, a graph representing Budget, Actual Cost and Earned Value (BCWP)."
                Case "projectfundingdashboard"
                    CBMinorType.Text = "Project Funding Dashboard"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Dashboard_templates.htm"
                    CurrentHelpString = "This is a Gantt chart with a graph below showing budget vs. actual cost."
                Case "projectreport"
                    CBMinorType.Text = "Project Report"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                    CurrentHelpString = "This format uses the Microsoft Project Percent Complete, Name, Start, Finish and Cost fields and imports that information into a columns. Percent Complete and Name import into columns on the left side and Start, Finish and Cost import into columns on the right side of the Milestones schedule."
                Case "projectstatusreport"
                    CBMinorType.Text = "Project Status Report"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Status_templates.htm"
                    CurrentHelpString = "This template shows baseline and normal dates along with columns containing Duration, Remaining Duration and more."
                Case "remainingduration"
                    CBMinorType.Text = "Remaining Duration"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                    CurrentHelpString = "An indicator is shown for each task, based on how many days are remaining in the task."
                Case "resourcesummary"
                    CBMinorType.Text = "Resource Summary"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                    CurrentHelpString = "The import will brings into the schedule area a summary of the resources projects by showing a start symbol on the first day of the resources' projects, connecting with a horizontal bar to an end symbol depicting the last day of the resources' projects."
                Case "roadmap"
                    CBMinorType.Text = "Roadmap"
                    CurrentHelpString = "In a  roadmap  look, baseline vs actual dates are shown."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                Case "roadmapwithindicators"
                    CBMinorType.Text = "Roadmap With Indicators"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                    CurrentHelpString = "This is a roadmap look with indicators for each task.  Using the (hidden) Baseline Cost and Actual Cost columns, an indicator value is calculated for the Cost OK Column.  A similar calculation is done for the Schedule OK column."
                Case "scatterchart"
                    CBMinorType.Text = "Scatter Chart"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                    CurrentHelpString = "If the summary bars have lower level task, the task come in as finish milestones. During the import, pick the fields to show with each symbol."

                Case "singleresource"
                    CBMinorType.Text = "Single Resource"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                    CurrentHelpString = "This schedule shows a list Of tasks For a Single resource along With two graphs below the schedule showing cost And work."
                Case "slippingtasks"
                    CBMinorType.Text = "Slipping Tasks"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Status_templates.htm"
                    CurrentHelpString = "Just tasks which are behind schedule are shown."
                Case "spacesaver"
                    CBMinorType.Text = "Space Saver"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Summary_templates.htm"
                    CurrentHelpString = "The purpose Of this format Is To display As many tasks As possible On As few rows As possible without collision. Schedules With many dates very close together may collide, still.Increasing the width Of the schedule may help spread-out the symbols."
                Case "statusline"
                    CBMinorType.Text = "Status Line"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Status_templates.htm"
                    CurrentHelpString = "This Is a simple Gantt chart With a status line."
                Case "statusstoplight"
                    CBMinorType.Text = "Status Stoplight"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Status_templates.htm"
                    CurrentHelpString = "This format uses the Microsoft Project Status field And Imports that information into a column On the right side Of the Milestones schedule area. Milestones converts the Microsoft Project status field information into indicator symbols."
                Case "stoplightindicators"
                    CBMinorType.Text = "Stoplight Indicators"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                    CurrentHelpString = "This import format Is an excellent one For viewing at-a-glance the health Of a project. " & ChrW(160) & "Stoplights show at a glance cost And schedule status."
                Case "stoplightusinganumberfield"
                    CBMinorType.Text = "Stoplight Using a Number Field"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                    CurrentHelpString = "This template offers an ad-hoc way To generate indicators. Stoplights are based On numbers from a Microsoft Project number column.  (Or, after importing, just enter the numbers.)"
                Case "stoplightvariety"
                    CBMinorType.Text = "Stoplight Variety"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                    CurrentHelpString = "As its name implies, Stoplight Variety offers a variety of stoplights.  Schedule and cost stoplights are shown. (and more!)"
                Case "tasksbyresource"

                    CBMinorType.Text = "Tasks By Resource"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                    CurrentHelpString = "This format shows a list of tasks for each resource along with a graph showing cost and work"

                Case "tasksbyresource2"
                    CBMinorType.Text = "Tasks By Resource 2"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                    CurrentHelpString = "This format shows a list of tasks for each resource."

                Case "tasksbyresourcedetailed"
                    CBMinorType.Text = "Tasks By Resource Detailed"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"

                    CurrentHelpString = "This format shows a list of tasks for each resource along with two graphs showing cost and work"

                Case "topleveltasks"
                    CBMinorType.Text = "Top Level Tasks"
                    HelpTopicName = "Microsoft_Project_Import_-_Top_Level_Tasks.htm"
                    CurrentHelpString = "Only tasks which have outline levels of 1 or 2 (top level tasks) are shown.  Indicators for cost and schedule plus a percent complete indicator are shown."
                Case "toplevelwithcostpluswork"
                    CBMinorType.Text = "Top Level With Cost Plus Work"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Summary_templates.htm"
                    CurrentHelpString = "This import format is similar to Basic Gantt, with the addition of Cost and Work."
                Case "unstartedtasks"
                    CBMinorType.Text = "Unstarted Tasks"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Status_templates.htm"
                    CurrentHelpString = "Only tasks which do not have an Actual Start date are shown."
                Case "unstartedtasksbyresource"
                    CBMinorType.Text = "Unstarted Tasks By Resource"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                    CurrentHelpString = "This format shows a list of unstarted tasks for each resource."

                Case "variancestoplights"
                    CBMinorType.Text = "Variance Stoplights"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                    CurrentHelpString = "This is a Gantt chart which also shows stoplights for Schedule Variance and Cost Variance."

                Case "variancestoplights2"
                    CBMinorType.Text = "Variance Stoplights 2"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                    CurrentHelpString = "This is a Gantt chart which also shows a variety of stoplights ."

                Case "wallsizedgantt"
                    CBMinorType.Text = "Wall Sized Gantt"
                    CurrentHelpString = "Ever need to make a really huge gantt chart?  This format will help you get started.  It's all set up for a large format printer."
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                Case "weeklystatusreport"
                    CBMinorType.Text = "Weekly Status Report"
                    HelpTopicName = "Microsoft_Project_Import_-_Weekly_Status_Report.htm"
                    CurrentHelpString = "Weekly Status Report, provides a simple format with easy to read information for a quick status of multiple tasks. "
                Case "workremainingvsmoneyremaining"
                    CBMinorType.Text = "Work Remaining Vs Money Remaining"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Special_templates.htm"
                    CurrentHelpString = "In the columns: Name, Indicator (Milestones calculation column % Cost Remaining minus % Work Remaining), % Cost Remaining (Milestones calculation column Remaining Cost divided by Cost), % Work Remaining (Milestones calculation column Remaining Work divided by Work)"
                Case "workvariance"
                    CBMinorType.Text = "Work Variance"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                    CurrentHelpString = "Tasks by resource are shown along with a work variance column with indicator symbols."
                Case "zerodurationtasks"
                    CBMinorType.Text = "Zero Duration Tasks"
                    HelpTopicName = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                    CurrentHelpString = "Only tasks with a duration of zero are shown."

            End Select
        Catch ex As Exception
            Dim errornumber As String = "1"

            Logerrormessage(errornumber, "setcomboboxcaptiontextandhelptopics")

        End Try
    End Sub
    ''' <summary>
    ''' Reports whether CBMinorType's current list contains the template. Both sides go through
    ''' FixedUpText and LCase, so differences in letter case do not matter. With an empty list it
    ''' returns False and leaves template untouched. Otherwise template is replaced by its
    ''' FixedUpText form, and because the parameter is ByRef, the caller's variable changes unless
    ''' the call wraps it in extra parentheses. An exception is logged as 1 and the result stays
    ''' False.
    ''' </summary>
    Public Function Iscurrenttemplateinthiscategory(ByRef template As String) As Boolean

        Iscurrenttemplateinthiscategory = False
        Try
            FNname = "iscurrenttemplateinthiscategory"
            Dim currenttemplateincbox As String

            Dim LASTINDEX As Integer
            LASTINDEX = CBMinorType.Items.Count
            Dim i As Integer

            ' Items are read at zero-based index i - 1 while i runs from 1 to Count, so each item
            ' is checked once. With Count 0 the loop body never runs. The loop stops at the first
            ' match, for example at the second of Basic Gantt and Critical Tasks when both sides
            ' normalize to criticaltasks.
            For i = 1 To LASTINDEX
                currenttemplateincbox = CBMinorType.Items.Item(i - 1)
                currenttemplateincbox = FixedUpText(currenttemplateincbox)
                template = FixedUpText(template)
                If LCase(currenttemplateincbox) = LCase(template) Then
                    Iscurrenttemplateinthiscategory = True
                    Exit Function
                End If
            Next
        Catch ex As Exception
            Dim errornumber As String = "1"

            Logerrormessage(errornumber, "iscurrenttemplateinthiscategory")
        End Try

    End Function
    ''' <summary>
    ''' Ends the wizard through CleanupAndEnd, the same path as WIZCANCELBUTTON and closing the
    ''' form.
    ''' </summary>
    Private Sub BTNCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        CleanupAndEnd()
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    ''' <summary>
    ''' Shows help for this form through Showthehelp, the same call the help button makes.
    ''' </summary>
    Private Sub BTNAboutThisFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Showthehelp(Me)
    End Sub
    Private Sub CHKBaseline9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub BTNOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNOptions.Click
        Dim FixedTemplate As String
        FixedTemplate = FixedUpText(majortypestring)

        ' Only multiplebaselines and evspipercentagebar open a dialog; for any other template the
        ' button does nothing.
        Select Case ptemplatename
            Case "multiplebaselines"
                FormWizardChartTypesBaselineoptions.Show()

            Case "evspipercentagebar"
                FormWizardChartTypesoptions.Show()
        End Select
    End Sub
    Private Sub CHKBaseline6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub BACKBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZBACKBUTTON.Click

        ' Back always goes to FormMainWindow, and this form is passed to Shownewform as the one
        ' being left.
        newformtoshow = FormMainWindow
        Shownewform(newformtoshow, Me)
    End Sub
    ''' <summary>
    ''' Saves the chosen category and template, brings any later wizard forms that already exist up
    ''' to date, then opens either the symbology options or the chart title form. The symbology,
    ''' layout and Setfields(12)/Setfields(11) steps run twice, in the same order each time, before
    ''' the next form is chosen. For singleresource the chosen resource name is saved as well.
    ''' </summary>
    Private Sub NEXTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZNEXTBUTTON.Click

        Logthis("1", "frmChartTypes_MinorType_NextButton_Click")
        FNname = "frmChartTypes_NextButton_Click"

        Try

        Catch ex As Exception

        End Try

        SetsymbologychoicesEnabledOrDisabled()

        FNname = "frm_chartTypes_NextButton_Click"
        SetControlsForBuiltInAndCoded()

        ' Next saves the category in its FixedUpText form, while Finish saves CBMajorType's
        ' display text under the same key.
        majortypestring = FixedUpText(CBMajorType.Text)

        Dim section As String = "majortypestring"
        Saveregistrysetting(section, majortypestring)
        section = "ptemplatename"
        ' ptemplatename holds the key set by the template handler or by the checks run during
        ' Load.
        Saveregistrysetting(section, ptemplatename)
        If bFinalOptionsInitialized = True Then
            FormWizardChooseSymbology.WIZNEXTBUTTON.Enabled = True
        End If

        Getevspistuff()
        ' Only the single-resource template stores the picker's value. The name goes through
        ' FixedUpText and is saved under singleresource.
        If ptemplatename = "singleresource" Then
            section = "singleresource"
            Dim windowname = FixedUpText(CBExtraList.Text)
            Saveregistrysetting(section, windowname)
        End If

        ' Each press of Next shows the matching-colors box and hides the baseline box on the coded
        ' main form.
        FormWizardCodedMain.CHKMatchingColors.Visible = True
        FormWizardCodedMain.CHKbaseline.Visible = False
        ' Symbology option controls are refreshed only if that form has already been initialized.
        If bSymbologyOptionsInitialized = True Then
            FormWizardSymbologyOptions.SetControlsOnorOff()
        End If


        FNname = "frmChartTypes_NextButton_Click"
        SetsymbologychoicesEnabledOrDisabled()

        FNname = "frm_chartTypes_NextButton_Click"



        SetControlsForBuiltInAndCoded()

        If bFinalOptionsInitialized = True Then
            FormWizardChooseSymbology.WIZNEXTBUTTON.Enabled = True
        End If

        Getevspistuff()
        FormWizardCodedMain.CHKMatchingColors.Visible = True
        FormWizardCodedMain.CHKbaseline.Visible = False
        If bSymbologyOptionsInitialized = True Then
            FormWizardSymbologyOptions.SetControlsOnorOff()
        End If
        Try
            ' Copies the shared lines-per-page, paper-size and page-size values into the layout
            ' form only once it is initialized. CHKLegend's visibility and enabled state come from
            ' separate flags and also require bFinalOptions2Initialized.
            If bFinalOptionsInitialized = True Then
                FormWizardScheduleLayoutOptions.UpdownLinesPerPage.Text = LinesPerPage
                FormWizardScheduleLayoutOptions.CBPaperSizes.Text = papersizestring
                FormWizardScheduleLayoutOptions.TBpagesizex.Text = pagesizex
                FormWizardScheduleLayoutOptions.TBpagesizey.Text = pagesizey
            End If

            Checkcharttextfields()

            If bFinalOptions2Initialized Then

                FormWizardScheduleLayoutOptions.CHKLegend.Visible = bShowFinalOptionsOptionalControls
                FormWizardScheduleLayoutOptions.CHKLegend.Enabled = bformatshowlegend
            End If

        Catch ex As Exception

            Dim errornumber As String = "E1"
            Logerrormessage(errornumber, "frm_chartTypes_NextButton_Click")
        End Try
        Try


        Catch ex As Exception

            Dim errornumber As String = "E2"
            Logerrormessage(errornumber, "frm_chartTypes_NextButton_Click")
        End Try
        ' Setfields runs with 12 and then 11, after the layout values are copied.
        Setfields(12)
        Setfields(11)
        ' Multiple Baselines always skips the symbology options dialog and goes on to the title
        ' form.
        If ptemplatename = "multiplebaselines" Then
            bShowSymbologyOptionsDialog = False
        End If
        Try
            If bFinalOptionsInitialized = True Then
                FormWizardScheduleLayoutOptions.UpdownLinesPerPage.Text = LinesPerPage
                FormWizardScheduleLayoutOptions.CBPaperSizes.Text = papersizestring
                FormWizardScheduleLayoutOptions.TBpagesizex.Text = pagesizex
                FormWizardScheduleLayoutOptions.TBpagesizey.Text = pagesizey
            End If

            Checkcharttextfields()

            If bFinalOptions2Initialized Then

                FormWizardScheduleLayoutOptions.CHKLegend.Visible = bShowFinalOptionsOptionalControls
                FormWizardScheduleLayoutOptions.CHKLegend.Enabled = bformatshowlegend
            End If

        Catch ex As Exception

            Dim errornumber As String = "E1"
            Logerrormessage(errornumber, "frm_chartTypes_NextButton_Click")
        End Try
        Try


        Catch ex As Exception

            Dim errornumber As String = "E2"
            Logerrormessage(errornumber, "frm_chartTypes_NextButton_Click")
        End Try
        Setfields(12)
        Setfields(11)
        ' Picks the next wizard step; Shownewform receives this form as the one being left.
        If bShowSymbologyOptionsDialog Then
            newformtoshow = FormWizardSymbologyOptions
            Shownewform(newformtoshow, Me)
        Else
            newformtoshow = FormWizardChartTitle
            Shownewform(newformtoshow, Me)
        End If

    End Sub
    ''' <summary>
    ''' Ends the wizard from this step. The form hides first, then the choice is saved and
    ''' HandleFinishx runs with objproject and objmilestonestemp. The scatter chart template forces
    ''' start text name and finish text none and saves both. The majortypestring key is written
    ''' twice, and the last write stores CBMajorType's display text, such as Earned Value, instead
    ''' of the value held in majortypestring.
    ''' </summary>
    Private Sub FINISHBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZFINISHBUTTON.Click


        Me.Hide()

        If ptemplatename = "scatterchart" Then
            StartSymbolTextLine1 = "name"
            FinishSymbolTextLine1 = "none"
            Dim symbolsection = "StartSymbolTextLine1"
            Saveregistrysetting(symbolsection, StartSymbolTextLine1)
            symbolsection = "FinishSymbolTextLine1"
            Saveregistrysetting(symbolsection, FinishSymbolTextLine1)

        End If
        Getevspistuff()
        Dim section As String
        section = "majortypestring"
        Saveregistrysetting(section, majortypestring)

        section = "ptemplatename"

        Saveregistrysetting(section, ptemplatename)

        FNname = "frm_chartTypesNew_Finish_Click"

        If ptemplatename = "singleresource" Then
            section = "singleresource"
            Dim windowname = FixedUpText(CBExtraList.Text)
            Saveregistrysetting(section, windowname)
        End If

        ' Finish always turns the legend on, whatever was chosen earlier.
        iShowLegend = 1
        section = "majortypestring"
        Dim minortype = CBMajorType.Text
        Saveregistrysetting(section, minortype)
        CBMajorType.Text = minortype


        HandleFinishx(objproject, objmilestonestemp)
    End Sub

    ''' <summary>
    ''' Cancel, like closing the window, goes through CleanupAndEnd.
    ''' </summary>
    Private Sub CANCELBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' A failure inside Showthehelp is caught and logged as E1 instead of being raised.
    ''' </summary>
    Private Sub HELPBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FNname = "frmChartTypes_HelpButton"
        Try
            Showthehelp(Me)
        Catch ex As Exception
            Dim errornumber As String = "E1"

            Logerrormessage(errornumber, "frmChartTypes_HelpButton")
        End Try

    End Sub
    ''' <summary>
    ''' The three option dialogs are hidden whenever this form gains focus, so none stays open once
    ''' the user is back on the type choice.
    ''' </summary>
    Private Sub FormWizardChartTypes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        FormWizardChartTypesBaselineoptions.Hide()
        FormWizardChartTypesoptions.Hide()
        FormWizardChartTypessummaryoptions.Hide()
    End Sub

    ''' <summary>
    ''' The same three dialogs are hidden when the form's own surface is clicked.
    ''' </summary>
    Private Sub FormWizardChartTypes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        FormWizardChartTypesBaselineoptions.Hide()
        FormWizardChartTypesoptions.Hide()
        FormWizardChartTypessummaryoptions.Hide()
    End Sub
End Class
