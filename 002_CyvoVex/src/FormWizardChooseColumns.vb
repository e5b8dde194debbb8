' Runs the wizard step where the user picks up to five left and five right table columns for a
' chart. On load, the comboboxes are filled from saved settings. After that, each combobox change
' is written back to the registry and, in XML or wizard mode, pushed into objmilestonestemp as
' column tags and formatting before the preview is redrawn. The columnleft and columnright arrays
' and the flags bIsFileXML, WhichMain and bChooseColumnsInitialized carry state between the
' methods. The initialized flag stays False during setup so that combobox events fired while
' loading do nothing. Back, Next and Finish read the comboboxes once more, reformat, and hand
' control to another wizard form or to chart creation.
Imports System.Math
Partial Public Class FormWizardChooseColumns
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the wizard form that Shownewform should display next; it is set by the Back, Next and
    ''' main-menu handlers.
    ''' </summary>
    Dim newwindowtoshow As System.Windows.Forms.Form
    ''' <summary>
    ''' Win32 HTML Help entry point (ANSI variant) from the standard help control. The two constants
    ''' below are its uCommand values for showing a topic and a context id.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer
    Const HH_DISPLAY_TOPIC As Integer = &H0
    Const HH_HELP_CONTEXT As Integer = &HF
    ''' <summary>
    ''' Ends the wizard the same way as the Cancel button and closing the form do.
    ''' </summary>
    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' Calls Setfields for slots 1 to 10. An exception is logged under "initcolumnfields" instead
    ''' of being rethrown.
    ''' </summary>
    Private Sub Initcolumnfields()
        Try
            FNname = "initcolumnfields"
            FNname = "frmchoosecolumns-initcolumnfields"

            'initialize all possible columns
            Dim counter As Integer
            For counter = 1 To 10
                Setfields(counter)
            Next counter

        Catch ex As Exception
            Logerrormessage("1", "initcolumnfields")
        End Try
    End Sub
    ''' <summary>
    ''' Closing the window by any route ends the wizard through the same cleanup as Cancel.
    ''' </summary>
    Private Sub Formchoosecolumns_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' The order matters: the flag is cleared first, comboboxes are populated, saved choices are
    ''' copied in, and only then is the flag set and a single update and refresh run.
    ''' </summary>
    Private Sub Formchoosecolumns_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FNname = "frmchoosecolumns_Load"
        Try
            Me.CBcolumnleft1.Enabled = True
            FNname = "frmchoosecolumns-choosecolumns_Load"
            MoveTheForm(Me)
            ' An XML schedule supplies its own column types; otherwise the choices come from the
            ' registry in the next step.
            If bIsFileXML = True Then
                Getcolumntypesfromschedule()
            End If
            ' While this is False, Fixfields, UpdatewizardcolumnsAndRefresh, Savecolumnstoregistry
            ' and GetColumnFields all return early, so the Text assignments below do not trigger
            ' saves or redraws.
            bChooseColumnsInitialized = False
            FNname = "load choosecolumns"
            If bIsFileXML = False Then Getcolumnsfromregistry()
            ' The spacesaver symbology pins the first left column to "name" and passes 0 to
            ' DisableOrEnableColumnFields.
            If LCase(WizardSymbologyType) = "ganttbars-spacesaver" Then
                Me.CBcolumnleft1.Text = "name"
                DisableOrEnableColumnFields(0)
            End If
            If bIsFileXML = False Then
                DisableOrEnableColumnFields(1)
            End If
            Dim counter As Integer
            For counter = 1 To 10
                Setupallfields(counter)
            Next counter

            ShowPreview3()
            Getsetregistrysettings(1) 'get and set the registry settings

            ' The spacesaver pinning is repeated after the registry settings are applied, so it
            ' holds whatever those calls have set.
            If LCase(WizardSymbologyType) = "ganttbars-spacesaver" Then
                Me.CBcolumnleft1.Text = "name"
                DisableOrEnableColumnFields(0)
            Else
                ' In VB string comparison Nothing equals "", so the two tests both skip unset
                ' entries. A blank entry leaves the combobox text as it was.
                If columnleft(1) <> Nothing And columnleft(1) <> "" Then Me.CBcolumnleft1.Text = GetFullUpperCaseText(columnleft(1), columnleft(1))
            End If

            If columnleft(2) <> Nothing And columnleft(2) <> "" Then Me.CBcolumnleft2.Text = GetFullUpperCaseText(columnleft(2), columnleft(2))
            If columnleft(3) <> Nothing And columnleft(3) <> "" Then Me.CBcolumnleft3.Text = GetFullUpperCaseText(columnleft(3), columnleft(3))
            If columnleft(4) <> Nothing And columnleft(4) <> "" Then Me.CBcolumnleft4.Text = GetFullUpperCaseText(columnleft(4), columnleft(4))
            If columnleft(5) <> Nothing And columnleft(5) <> "" Then Me.CBcolumnleft5.Text = GetFullUpperCaseText(columnleft(5), columnleft(5))

            ' The right-hand arrays are indexed 1 to 5 here, and UpdateWizardColumns maps them to
            ' chart columns 11 to 15.
            If columnright(1) <> Nothing And columnright(1) <> "" Then Me.CBcolumnright1.Text = GetFullUpperCaseText(columnright(1), columnright(1))
            If columnright(2) <> Nothing And columnright(2) <> "" Then Me.CBcolumnright2.Text = GetFullUpperCaseText(columnright(2), columnright(2))
            If columnright(3) <> Nothing And columnright(3) <> "" Then Me.CBcolumnright3.Text = GetFullUpperCaseText(columnright(3), columnright(3))
            If columnright(4) <> Nothing And columnright(4) <> "" Then Me.CBcolumnright4.Text = GetFullUpperCaseText(columnright(4), columnright(4))
            If columnright(5) <> Nothing And columnright(5) <> "" Then Me.CBcolumnright5.Text = GetFullUpperCaseText(columnright(5), columnright(5))

            ' From here on, combobox changes go through Fixfields into
            ' UpdatewizardcolumnsAndRefresh.
            bChooseColumnsInitialized = True
            UpdatewizardcolumnsAndRefresh()
        Catch ex As Exception
            Logerrormessage("E1", "frmchoossecolumnsLoad")
        End Try
    End Sub

    ''' <summary>
    ''' Entry point for every combobox change. It saves the choices, applies them to the chart
    ''' object and redraws, and does nothing before Load has finished.
    ''' </summary>
    Public Sub UpdatewizardcolumnsAndRefresh()
        If bChooseColumnsInitialized = False Then Exit Sub
        ' Saving must come before UpdateWizardColumns, because Formatcolumnswizard reloads the
        ' arrays from the registry when the file is not XML; otherwise unsaved choices would be
        ' overwritten with older values.
        Savecolumnstoregistry()
        UpdateWizardColumns()
        ' Keeps the next free right-hand column at its base of 11 if formatting never set it.
        If nextrightcolumn = 0 Then nextrightcolumn = 11
        If bChooseColumnsInitialized = True Then Refreshpictures()
    End Sub
    ''' <summary>
    ''' Tags columns 2–5 with left choices and columns 11–15 with right choices, then formats them
    ''' all. Left column 1 gets its tag later, inside Formatsinglecolumnwizard.
    ''' </summary>
    Public Sub UpdateWizardColumns()
        FNname = "UpdateWizardColumns"
        Dim i As Object
        Try
            ' Held as Object, so the setcolumnproperty calls are late-bound.
            i = objmilestonestemp
            If bIsFileXML = True Or WhichMain = "wizard" Then
                bNeedtoShowPreview = True
                ' GetColumnFields returns at once for XML files, so in XML mode the arrays keep
                ' the values set at load.
                If bChooseColumnsInitialized = True Then GetColumnFields()
                '"none" was coming out as column heading, so blank and "none" columns are skipped
                If Not columnleft(2) = Nothing And Not columnleft(2) = "" And Not columnleft(2) = "none" Then i.setcolumnproperty(2, "columntag", columnleft(2))
                If Not columnleft(3) = Nothing And Not columnleft(3) = "" And Not columnleft(3) = "none" Then i.setcolumnproperty(3, "columntag", columnleft(3))
                If Not columnleft(4) = Nothing And Not columnleft(4) = "" And Not columnleft(4) = "none" Then i.setcolumnproperty(4, "columntag", columnleft(4))
                If Not columnleft(5) = Nothing And Not columnleft(5) = "" And Not columnleft(5) = "none" Then i.setcolumnproperty(5, "columntag", columnleft(5))

                ' Right-hand choice n goes to chart column 10 + n; for example, columnright(3)
                ' tags column 13.
                If Not columnright(1) = Nothing And Not columnright(1) = "" And Not columnright(1) = "none" Then i.setcolumnproperty(11, "columntag", columnright(1))
                If Not columnright(2) = Nothing And Not columnright(2) = "" And Not columnright(2) = "none" Then i.setcolumnproperty(12, "columntag", columnright(2))
                If Not columnright(3) = Nothing And Not columnright(3) = "" And Not columnright(3) = "none" Then i.setcolumnproperty(13, "columntag", columnright(3))
                If Not columnright(4) = Nothing And Not columnright(4) = "" And Not columnright(4) = "none" Then i.setcolumnproperty(14, "columntag", columnright(4))
                If Not columnright(5) = Nothing And Not columnright(5) = "" And Not columnright(5) = "none" Then i.setcolumnproperty(15, "columntag", columnright(5))
                Formatcolumnswizard()
                bNeedtoShowPreview = True
            End If
            i = Nothing
        Catch ex As Exception
            Logerrormessage("E1", "updatewizardcolumns")
        End Try
    End Sub
    ''' <summary>
    ''' Copies all ten combobox texts through FixedUpText into the arrays and writes them under the
    ''' keys columnleft1–5 and columnright1–5. Unlike GetColumnFields, it saves in any mode once the
    ''' form is initialized.
    ''' </summary>
    Public Sub Savecolumnstoregistry()
        FNname = "savecolumnstoregistry"
        If bChooseColumnsInitialized = False Then Exit Sub
        columnleft(1) = FixedUpText(Me.CBcolumnleft1.Text)
        columnleft(2) = FixedUpText(Me.CBcolumnleft2.Text)
        columnleft(3) = FixedUpText(Me.CBcolumnleft3.Text)
        columnleft(4) = FixedUpText(Me.CBcolumnleft4.Text)
        columnleft(5) = FixedUpText(Me.CBcolumnleft5.Text)

        columnright(1) = FixedUpText(Me.CBcolumnright1.Text)
        columnright(2) = FixedUpText(Me.CBcolumnright2.Text)
        columnright(3) = FixedUpText(Me.CBcolumnright3.Text)
        columnright(4) = FixedUpText(Me.CBcolumnright4.Text)
        columnright(5) = FixedUpText(Me.CBcolumnright5.Text)

        Saveregistrysetting("columnleft1", columnleft(1))
        Saveregistrysetting("columnleft2", columnleft(2))
        Saveregistrysetting("columnleft3", columnleft(3))
        Saveregistrysetting("columnleft4", columnleft(4))
        Saveregistrysetting("columnleft5", columnleft(5))

        Saveregistrysetting("columnright1", columnright(1))
        Saveregistrysetting("columnright2", columnright(2))
        Saveregistrysetting("columnright3", columnright(3))
        Saveregistrysetting("columnright4", columnright(4))
        Saveregistrysetting("columnright5", columnright(5))

    End Sub
    ''' <summary>
    ''' Does nothing for XML files. Otherwise it loads the ten choices, with "name" as the default
    ''' for the first left column and "none" for every other column, then passes them to
    ''' Checkfororspecialblankcolumns.
    ''' </summary>
    Public Sub Getcolumnsfromregistry()
        Try
            If bIsFileXML = True Then Exit Sub
            FNname = "getcolumnsfromregistry"

            columnleft(1) = Getregistrysetting("columnleft1", "name")

            columnleft(2) = Getregistrysetting("columnleft2", "none")
            columnleft(3) = Getregistrysetting("columnleft3", "none")
            columnleft(4) = Getregistrysetting("columnleft4", "none")
            columnleft(5) = Getregistrysetting("columnleft5", "none")

            columnright(1) = Getregistrysetting("columnright1", "none")
            columnright(2) = Getregistrysetting("columnright2", "none")
            columnright(3) = Getregistrysetting("columnright3", "none")
            columnright(4) = Getregistrysetting("columnright4", "none")
            columnright(5) = Getregistrysetting("columnright5", "none")
            Checkfororspecialblankcolumns()
        Catch ex As Exception
            Logerrormessage("1", "getcolumnsfromregistry")
        End Try
    End Sub

    ''' <summary>
    ''' Applies formatting to all ten columns in XML or wizard mode, then recounts how many right
    ''' columns are in use.
    ''' </summary>
    Public Sub Formatcolumnswizard()
        FNname = "formatcolumnswizard"
        Try
            If bIsFileXML = True Or WhichMain = "wizard" Then
                ' Reloads the arrays from the registry; for non-XML files this replaces whatever
                ' the arrays held with the last saved values.
                Getcolumnsfromregistry()
                ' Column 1 is first formatted as a "name" column with heading "Name" and then
                ' overwritten by the user's choice below.
                Formatsinglecolumnwizard(1, "Name", "", 4, "name")
                ' A chosen column keeps format code 4 as a starting value. "none" or unset gets
                ' code 9, which Formatsinglecolumnwizard turns into SmartColumn "none" and width
                ' 0.
                If columnleft(1) <> "none" And columnleft(1) <> Nothing Then
                    Formatsinglecolumnwizard(1, "", "", 4, columnleft(1))
                Else
                    Formatsinglecolumnwizard(1, "", "", 9, "name")
                End If

                If columnleft(2) <> "none" And columnleft(2) <> Nothing Then
                    Formatsinglecolumnwizard(2, "", "", 4, columnleft(2))
                Else
                    Formatsinglecolumnwizard(2, "", "", 9, "none")
                End If

                If columnleft(3) <> "none" And columnleft(3) <> Nothing Then
                    Formatsinglecolumnwizard(3, "", "", 4, columnleft(3))
                Else
                    Formatsinglecolumnwizard(3, "", "", 9, "none")
                End If

                If columnleft(4) <> "none" And columnleft(4) <> Nothing Then
                    Formatsinglecolumnwizard(4, "", "", 4, columnleft(4))
                Else
                    Formatsinglecolumnwizard(4, "", "", 9, "none")
                End If

                If columnleft(5) <> "none" And columnleft(5) <> Nothing Then
                    Formatsinglecolumnwizard(5, "", "", 4, columnleft(5))
                Else
                    Formatsinglecolumnwizard(5, "", "", 9, "none")
                End If

                ' Right choices 1–5 format chart columns 11–15.
                If columnright(1) <> "none" And columnright(1) <> Nothing Then
                    Formatsinglecolumnwizard(11, "", "", 4, columnright(1))
                Else
                    Formatsinglecolumnwizard(11, "", "", 9, "none")
                End If

                If columnright(2) <> "none" And columnright(2) <> Nothing Then
                    Formatsinglecolumnwizard(12, "", "", 4, columnright(2))
                Else
                    Formatsinglecolumnwizard(12, "", "", 9, "none")
                End If

                If columnright(3) <> "none" And columnright(3) <> Nothing Then
                    Formatsinglecolumnwizard(13, "", "", 4, columnright(3))
                Else
                    Formatsinglecolumnwizard(13, "", "", 9, "none")
                End If

                If columnright(4) <> "none" And columnright(4) <> Nothing Then
                    Formatsinglecolumnwizard(14, "", "", 4, columnright(4))
                Else
                    Formatsinglecolumnwizard(14, "", "", 9, "none")
                End If

                If columnright(5) <> "none" And columnright(5) <> Nothing Then
                    Formatsinglecolumnwizard(15, "", "", 4, columnright(5))
                Else
                    Formatsinglecolumnwizard(15, "", "", 9, "none")
                End If
            End If

            'get next table column
            nextrightcolumn = 11
            ' Counts used right columns regardless of position; for example, with right choices 1
            ' and 3 set and the rest "none", nextrightcolumn becomes 11 + 2 = 13.
            Dim counter As Integer
            For counter = 1 To 5
                If columnright(counter) <> "none" And columnright(counter) <> Nothing Then nextrightcolumn = nextrightcolumn + 1
            Next counter

        Catch ex As Exception
            Logerrormessage("E1", "formatcolumnswizard")
        End Try
    End Sub
    ''' <summary>
    ''' Maps a column number to a setfontsize index, always with size 10: columns 1–5 use 12–16,
    ''' 6–10 use 24–28, 11–15 use 17–21, and 16–20 use 29–33. Any other column number changes
    ''' nothing.
    ''' </summary>
    Public Sub Setcolumnheadingfontsize(ByVal col As Integer)
        With objmilestonestemp
            Select Case col
                Case 1
                    .setfontsize(12, 10)
                Case 2
                    .setfontsize(13, 10)
                Case 3
                    .setfontsize(14, 10)
                Case 4
                    .setfontsize(15, 10)
                Case 5
                    .setfontsize(16, 10)
                Case 6
                    .setfontsize(24, 10)
                Case 7
                    .setfontsize(25, 10)
                Case 8
                    .setfontsize(26, 10)
                Case 9
                    .setfontsize(27, 10)
                Case 10
                    .setfontsize(28, 10)
                Case 11
                    .setfontsize(17, 10)
                Case 12
                    .setfontsize(18, 10)
                Case 13
                    .setfontsize(19, 10)
                Case 14
                    .setfontsize(20, 10)
                Case 15
                    .setfontsize(21, 10)
                Case 16
                    .setfontsize(29, 10)
                Case 17
                    .setfontsize(30, 10)
                Case 18
                    .setfontsize(31, 10)
                Case 19
                    .setfontsize(32, 10)
                Case 20
                    .setfontsize(33, 10)
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Turns a column type string into chart column settings. Callers in this file pass literals
    ''' for the ByRef arguments, so reassigning them here stays local to the call.
    ''' </summary>
    Public Sub Formatsinglecolumnwizard(ByRef col As Integer, ByRef colheadingline1 As String, ByRef colheadingline2 As String, ByRef colformat As Integer, ByRef columntypex As String)
        FNname = "formatsinglecolumnwizard"
        Try
            With objmilestonestemp
                'odd font sizes showed up after this, so apply them as column specific font sizes
                Setcolumnheadingfontsize(col)
                If BUsingCustomConstructTemplate = False Then .setfontstyle(col, 0) 'set column font style to normal
                .setcalculationcolumnproperties(col, "IndicatorType", 0)
                ' Any valid date field is forced to format 8, and that value survives the
                ' ColumnFormatting override below.
                If Isavaliddatefield(columntypex) = True Then colformat = 8
                ' Code 9 effectively hides the column: no headings or alignment are set, only
                ' SmartColumn "none" and width 0.
                If colformat = 9 Then
                    .setcolumnproperty(col, "SmartColumn", "none")
                    .setcolumnwidth(col, 0)
                Else
                    ' SetColumnProperties fills Heading1, Heading2 and ColumnFormatting for this
                    ' column type. Those are read straight after, so this call must come first.
                    Call SetColumnProperties(columntypex)
                    colheadingline1 = Heading1
                    colheadingline2 = Heading2
                    ' For a non-date type the caller's code is discarded; for example, a call with
                    ' 4 becomes whatever ColumnFormatting holds, say 6, and takes the percent
                    ' branch below.
                    If colformat = 8 Then
                        'do nothing - formatting already specified in problem report
                    Else
                        colformat = ColumnFormatting
                    End If
                    FNname = "formatsinglecolumnwizard"
                    .setcolumnproperty(col, "SmartColumn", "none")
                    .setcolumnproperty(col, "DisplayJulianAsDate", 0)
                    .setcolumnproperty(col, "textalign", 0)
                    FNname = "formatsinglecolumn"
                    errortext = "start"
                    .setcolumnproperty(col, "columntag", columntypex)
                    .setcolumnproperty(col, "Indent", 0.0)
                    ' The values "leave" and "special" still get the lowercase columntag above but
                    ' skip the ColumnTag and SmartColumn resets.
                    If columntypex <> "leave" And columntypex <> "special" Then
                        .setcolumnproperty(col, "ColumnTag", columntypex)
                    End If
                    If columntypex = "name" Then colformat = 2
                    If BUsingCustomConstructTemplate = False Then .setcolumnproperty(col, "Fontsize", -1)
                    .setcolumnproperty(col, "Hidden", "no")
                    If columntypex <> "leave" And columntypex <> "special" Then
                        .setcolumnproperty(col, "SmartColumn", "none")
                    End If
                    'makes the name columns closer
                    If columntypex = "name" Or columntypex = "name" Then colformat = 4
                    ' For "name", colformat ends at 4 whatever ColumnFormatting gave: left
                    ' aligned, indent 0.15, width 2.0. Normalizing comes after all tag writes, so
                    ' the tags keep the untouched string.
                    columntypex = FixedUpText(columntypex)

                    If colheadingline1 > " " Then
                        .setcolumnproperty(col, "ColumnHeadingLine1", colheadingline1)
                    End If
                    If colheadingline2 > " " Then
                        .setcolumnproperty(col, "ColumnHeadingLine2", colheadingline2)
                    Else
                        .setcolumnproperty(col, "ColumnHeadingLine2", "")
                    End If
                    .setcolumnproperty(col, "Hidden", "No")
                    ' Format 3 is right aligned with values, no decimals, currency display and
                    ' width 1.0.
                    If colformat = 3 Then
                        .setcolumnproperty(col, "TextAlign", 2)
                        .setcolumnproperty(col, "SmartColumn", "Values")
                        .setcolumnproperty(col, "numberDecimals", "0")
                        .setcolumnproperty(col, "DisplayColumnAsCurrency", 1)
                        .setcalculationcolumnproperties(col, "AddPercentSign", 0)
                        .setcalculationcolumnproperties(col, "IndicatorType", 0)
                        .setcolumnwidth(col, 1.0)
                    End If
                    ' Format 2 is left aligned with the last width call leaving 1.0.
                    If colformat = 2 Then
                        .setcolumnproperty(col, "TextAlign", 0)
                        .setcolumnwidth(col, 2)
                        .setcolumnwidth(col, 1.0)
                    End If
                    If colformat = 4 Then
                        .setcolumnproperty(col, "TextAlign", 0)
                        .setcolumnproperty(col, "Indent", 0.15)
                        .setcolumnwidth(col, 2)
                        .setcolumnwidth(col, 2.0)
                    End If

                    ' Each format code is tested separately, but colformat holds one value, so at
                    ' most one of these branches runs.
                    If colformat = 5 Then
                        'type money
                        .setcolumnproperty(col, "TextAlign", 2)
                        .setcolumnproperty(col, "SmartColumn", "Values")
                        .setcalculationcolumnproperties(col, "AddPercentSign", 1)
                        .setcalculationcolumnproperties(col, "JustShowKeyedValueInsummaryLines", 1)
                        .setcolumnproperty(col, "DisplayColumnAsCurrency", 0)
                        .setcalculationcolumnproperties(col, "PercentIs0to1", 0)
                        .setcolumnproperty(col, "numberDecimals", "1")
                        .setcolumnwidth(col, 0.8)
                    End If
                    .setcolumnproperty(col, "PercentIs0to1", "false")
                    ' Format 6 shows values to two decimals without a percent sign, right aligned,
                    ' width 1.0.
                    If colformat = 6 Then
                        'percent type
                        .setcolumnproperty(col, "SmartColumn", "Values")
                        .setcolumnproperty(col, "numberDecimals", "2")
                        .setcalculationcolumnproperties(col, "AddPercentSign", 0)
                        .setcolumnproperty(col, "DisplayColumnAsCurrency", 0)
                        .setcolumnproperty(col, "TextAlign", 2)
                        .setcolumnwidth(col, 1.0)
                    End If
                    ' Format 7 matches format 6 but also sets JustShowKeyedValueInsummaryLines.
                    If colformat = 7 Then
                        'times, days,estimated,actual,baseline
                        .setcolumnproperty(col, "SmartColumn", "Values")
                        .setcolumnproperty(col, "numberDecimals", "2")
                        .setcalculationcolumnproperties(col, "AddPercentSign", 0)
                        .setcolumnproperty(col, "DisplayColumnAsCurrency", 0)
                        .setcolumnproperty(col, "TextAlign", 2)
                        .setcalculationcolumnproperties(col, "JustShowKeyedValueInsummaryLines", 1)
                        .setcolumnwidth(col, 1.0)
                    End If
                    ' Format 8 always gets width 1. The Julian-as-date display and right alignment
                    ' are added only when Isavaliddatefield accepts the normalized type.
                    If colformat = 8 Then
                        'dates
                        .setcolumnwidth(col, 1)
                        If Isavaliddatefield(columntypex) = True Then
                            .setcolumnproperty(col, "TextAlign", 2)
                            .setcolumnproperty(col, "SmartColumn", "values")
                            .setcolumnproperty(col, "DisplayJulianAsDate", 1)
                            .setcolumnproperty(col, "JustShowKeyedValueInSummaryLines", 1)
                            .setcolumnwidth(col, 1.0)
                        End If
                    End If
                    ' Runs after every visible column is configured, so the page width reflects
                    ' the new column.
                    Setminpagewidth()
                End If
            End With 'end of objmilestonestemp macro context
        Catch ex As Exception
            Logerrormessage("E1", "formatsinglecolumnwizard")
        End Try
    End Sub


    ''' <summary>
    ''' Calls Setupallfields for slots 1 to 10, the same loop Load runs.
    ''' </summary>
    Private Sub Addallfields()
        Try
            FNname = "addallfields"
            FNname = "frmchoosecolumns-addallfields"
            'initialize all possible columns
            Dim counter As Integer
            For counter = 1 To 10
                Setupallfields(counter)
            Next counter

        Catch ex As Exception
            Logerrormessage("1", "addallfields")
        End Try
    End Sub

    ''' <summary>
    ''' Ignored until Load has finished; otherwise switches to the main window.
    ''' </summary>
    Private Sub BTNMainMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        FNname = "frmchoosecolumns_MAINMenuButton_Click"
        FNname = "frmchoosecolumns-MainMenuButton_Click"
        If bChooseColumnsInitialized = False Then Exit Sub
        newwindowtoshow = FormMainWindow
        Shownewform(newwindowtoshow, Me)
    End Sub
    ''' <summary>
    ''' Refreshes the arrays from the comboboxes and, only when WhichMain is "wizard", saves them to
    ''' the registry.
    ''' </summary>
    Public Sub GetColumnFields()
        'GET COLUMN FIELDS TEXT VALUES FROM COMBOBOXES, SETS COLUMN FIELDS IN "COLUMN" ARRAYS
        FNname = "GetColumnFields"
        Try
            FNname = "frmchoosecolumns-getcolumnfields"
            ' Before Load finishes, or for XML files, the arrays are left untouched.
            If bChooseColumnsInitialized = False Then Exit Sub
            If bIsFileXML = True Then Exit Sub
            'RETRIEVE COLUMNS FROM COMBOBOXES, SET ARRAYS
            columnleft(1) = FixedUpText(Me.CBcolumnleft1.Text)
            columnleft(2) = FixedUpText(Me.CBcolumnleft2.Text)
            columnleft(3) = FixedUpText(Me.CBcolumnleft3.Text)
            columnleft(4) = FixedUpText(Me.CBcolumnleft4.Text)
            columnleft(5) = FixedUpText(Me.CBcolumnleft5.Text)

            columnright(1) = FixedUpText(Me.CBcolumnright1.Text)
            columnright(2) = FixedUpText(Me.CBcolumnright2.Text)
            columnright(3) = FixedUpText(Me.CBcolumnright3.Text)
            columnright(4) = FixedUpText(Me.CBcolumnright4.Text)
            columnright(5) = FixedUpText(Me.CBcolumnright5.Text)

            'SAVE THE COLUMNS TO THE REGISTRY
            If WhichMain = "wizard" Then
                ' The keys are the ones Getcolumnsfromregistry reads back.
                Saveregistrysetting("columnleft1", columnleft(1))
                Saveregistrysetting("columnleft2", columnleft(2))
                Saveregistrysetting("columnleft3", columnleft(3))
                Saveregistrysetting("columnleft4", columnleft(4))
                Saveregistrysetting("columnleft5", columnleft(5))

                Saveregistrysetting("columnright1", columnright(1))
                Saveregistrysetting("columnright2", columnright(2))
                Saveregistrysetting("columnright3", columnright(3))
                Saveregistrysetting("columnright4", columnright(4))
                Saveregistrysetting("columnright5", columnright(5))
            End If

        Catch ex As Exception
            Logerrormessage("E1", "getcolumnfields")
        End Try
    End Sub
    ''' <summary>
    ''' Each combobox change goes through Fixfields, which triggers the save, update and refresh
    ''' cycle.
    ''' </summary>
    Private Sub CBcolumnleft2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcolumnleft2.SelectedIndexChanged
        Fixfields(Me.CBcolumnleft2)
    End Sub

    Private Sub CBcolumnleft3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcolumnleft3.SelectedIndexChanged
        Fixfields(Me.CBcolumnleft3)
    End Sub
    Private Sub CBcolumnleft4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcolumnleft4.SelectedIndexChanged
        Fixfields(Me.CBcolumnleft4)
    End Sub
    Private Sub CBcolumnleft5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcolumnleft5.SelectedIndexChanged
        Fixfields(Me.CBcolumnleft5)
    End Sub
    Private Sub CBcolumnright1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcolumnright1.SelectedIndexChanged
        Fixfields(Me.CBcolumnright1)
    End Sub
    Private Sub CBcolumnright2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcolumnright2.SelectedIndexChanged
        Fixfields(Me.CBcolumnright2)
    End Sub
    Private Sub CBcolumnright3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcolumnright3.SelectedIndexChanged
        Fixfields(Me.CBcolumnright3)
    End Sub

    Private Sub CBcolumnright4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcolumnright4.SelectedIndexChanged
        Fixfields(Me.CBcolumnright4)
    End Sub

    Private Sub CBcolumnright5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcolumnright5.SelectedIndexChanged
        Fixfields(Me.CBcolumnright5)
    End Sub

    ''' <summary>
    ''' Column left 1 is wired to TextChanged, so typing as well as picking runs Fixfields; it is
    ''' also handled by SelectedIndexChanged further down.
    ''' </summary>
    Private Sub CBcolumnleft1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcolumnleft1.TextChanged
        Fixfields(Me.CBcolumnleft1)
    End Sub

    ''' <summary>
    ''' Takes any control with a Text property (late-bound). List entries beginning with "---" are
    ''' turned into "none", and then the full update runs if Load is done.
    ''' </summary>
    Public Sub Fixfields(ByVal fieldin As Object)
        Dim tempfield As String
        tempfield = Microsoft.VisualBasic.Left(fieldin.Text, 3)
        If tempfield = "---" Then
            fieldin.Text = "none"
        End If
        If bChooseColumnsInitialized = True Then UpdatewizardcolumnsAndRefresh()
    End Sub
    ''' <summary>
    ''' Shows the help topic through Showthehelp rather than the HtmlHelp declaration above.
    ''' </summary>
    Private Sub HandleHelp()
        HelpTopicName = "Microsoft_Project_(or_XML)_import_-_Schedule_title_and_symbol_text.htm"
        Showthehelp(Me)
    End Sub
    ''' <summary>
    ''' Goes back to the symbology options form, or to the symbology chooser for the spacesaver
    ''' type. Then it reads this form's comboboxes so the choices are kept.
    ''' </summary>
    Private Sub HandleBack()
        FNname = "frmchoosecolumns_Back_Click"
        FNname = "frmchoosecolumns-Back_Click"
        newwindowtoshow = FormWizardSymbologyOptions
        If WizardSymbologyType = "ganttbars-spacesaver" Then newwindowtoshow = FormWizardChooseSymbology
        Shownewform(newwindowtoshow, Me)
        GetColumnFields()
    End Sub
    Private Sub HandleBackOLD()
        FNname = "frmchoosecolumns_Back_Click"
        FNname = "frmchoosecolumns-Back_Click"
        If bIsFileXML = True Then
            newwindowtoshow = FormWizardSymbologyOptions
            Shownewform(newwindowtoshow, Me)
        Else
            newwindowtoshow = FormWizardSymbologyOptions
            If WizardSymbologyType = "ganttbars-spacesaver" Then newwindowtoshow = FormWizardChooseSymbology
            Shownewform(newwindowtoshow, Me)
        End If
        GetColumnFields()
    End Sub
    ''' <summary>
    ''' Captures and formats the columns before leaving. XML files continue to the chart title form,
    ''' and other files to the data graphs form.
    ''' </summary>
    Private Sub HandleNext()
        FNname = "frmchoosecolumns_NextButton_Click"
        Try
            GetColumnFields()
            Formatcolumnswizard()
            If bIsFileXML = True Then
                newwindowtoshow = FormWizardChartTitle
                Shownewform(newwindowtoshow, Me)
            Else
                newwindowtoshow = FormWizardDatagraphs
                Shownewform(newwindowtoshow, Me)
            End If
        Catch ex As Exception
            Logerrormessage("1", "frmchoosecolumns_Nextbutton_Click")
        End Try
    End Sub
    Private Sub HandleNextOLD()
        FNname = "frmchoosecolumns_NextButton_Click"
        Try
            GetColumnFields()
            Formatcolumnswizard()
            If bIsFileXML = True Then
                newwindowtoshow = FormWizardAddText
                Shownewform(newwindowtoshow, Me)
            Else
                newwindowtoshow = FormWizardDatagraphs
                Shownewform(newwindowtoshow, Me)
            End If
        Catch ex As Exception
            Logerrormessage("1", "frmchoosecolumns_Nextbutton_Click")
        End Try
    End Sub
    ''' <summary>
    ''' The form is hidden before the initialized check, so an early exit leaves it hidden with no
    ''' chart built.
    ''' </summary>
    Private Sub HandleFinish()
        Me.Hide()
        FNname = "frmchoosecolumns_Finish_Click"
        FNname = "frmchoosecolumns-Finish_Click"
        If bChooseColumnsInitialized = False Then Exit Sub
        ' Columns must be read and formatted before MakeMPchart so the chart uses the final
        ' choices.
        GetColumnFields()
        Formatcolumnswizard()
        MakeMPchart()
    End Sub
    Private Sub HandleCancel()
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' Each text-label handler runs the same routine as its matching button.
    ''' </summary>
    Private Sub TXTBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleBack()
    End Sub

    Private Sub TXTNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleNext()
    End Sub

    Private Sub TXTFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleFinish()
    End Sub

    Private Sub TXTCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleCancel()
    End Sub

    Private Sub TXTHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleHelp()
    End Sub

    Private Sub BACKBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZBACKBUTTON.Click
        HandleBack()
    End Sub

    Private Sub NEXTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZNEXTBUTTON.Click
        HandleNext()
    End Sub
    ''' <summary>
    ''' Same sequence as HandleFinish, but finishes through common2.HandleFinishx with objproject
    ''' and objmilestonestemp instead of MakeMPchart.
    ''' </summary>
    Private Sub FINISHBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZFINISHBUTTON.Click
        Me.Hide()
        FNname = "frmchoosecolumns_Finish_Click"
        FNname = "frmchoosecolumns-Finish_Click"
        If bChooseColumnsInitialized = False Then Exit Sub
        GetColumnFields() 'get columns from comboboxes
        Formatcolumnswizard() 'format the columns according to selections
        common2.HandleFinishx(objproject, objmilestonestemp)
    End Sub
    Private Sub CANCELBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub
    Private Sub HELPBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleHelp()
    End Sub

    ''' <summary>
    ''' Second handler for column left 1, covering picks from the list in addition to the
    ''' TextChanged handler above.
    ''' </summary>
    Private Sub CBcolumnleft1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcolumnleft1.SelectedIndexChanged
        Fixfields(Me.CBcolumnleft1)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Fixfields(Me.CBcolumnleft1)
    End Sub
End Class
