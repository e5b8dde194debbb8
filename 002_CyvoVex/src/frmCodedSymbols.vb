' A wizard page that loads coded-symbol chart options from stored settings into its combo boxes,
' text box and check box, then writes them back when the user leaves the page. On Load,
' setcodedsymbolsvars fills the shared variables before the controls are set from them, and
' bCodedSummaryInitialized is raised only once every control holds its value. Back, Main Menu,
' Next and Finish each call GetCodedSymbolsVals first, so the shared variables and the saved
' settings match the screen before another form opens or the chart is made.
Option Strict Off
Option Explicit On
Friend Class frmCodedSymbols
    Inherits System.Windows.Forms.Form
    Private Const HH_DISPLAY_TOPIC As Int32 = 0
    ''' <summary>
    ''' With HH_HELP_CONTEXT as uCommand, HtmlHelp takes dwData as a context number in the help file
    ''' instead of a topic path.
    ''' </summary>
    Private Const HH_HELP_CONTEXT As Int32 = 15

    ''' <summary>
    ''' Binds the ANSI HtmlHelpA entry point, so the window handle and data are passed as 32-bit
    ''' integers.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
    ''' <summary>
    ''' Back saves the current selections without checking bCodedSummaryInitialized, unlike Main
    ''' Menu and Next.
    ''' </summary>
    Public Sub Back_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBack.Click
        GetCodedSymbolsVals()
        shownewform(frmCoded, Me)
    End Sub
    Public Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Cleanup()
    End Sub
    ''' <summary>
    ''' Reads each option by its key, passing a second string per key, such as "number1" for
    ''' codedsymbolsDropDown2.
    ''' </summary>
    Sub setcodedsymbolsvars()
        fnname = "setcodedsymbolsvars"
        Try
            'OK 

            StartSymbolTextLine1Field = getregistrysetting("StartSymbolTextLine1", "name")
            'OK
            codedsymbolsDropDown2 = getregistrysetting("codedsymbolsDropDown2", "number1")


            'OK
            codedsymbolsDropDown3 = getregistrysetting("codedsymbolsDropDown3", "number2")


            'OK
            codedsymbolsDropDown4 = getregistrysetting("codedsymbolsDropDown4", "number3")

            'OK
            codedsymbolsDropDown5 = getregistrysetting("codedsymbolsDropDown5", "number4")

            'OK
            codedsymbolsDropDown6 = getregistrysetting("codedsymbolsDropDown6", "number5")


            'OK
            codedsymbolsDropDown7 = getregistrysetting("codedsymbolsDropDown7", "number6")


            'OK
            codedsymbolscolumnheading = getregistrysetting("codedsymbolscolumnheading", "Projects")


            'OK
            codedsymbolsShowBar = getregistrysettinginteger("codedsymbolsShowBar", "1")


        Catch ex As Exception
            ' A failure is logged under "E1", and every setting after the failing one keeps its
            ' earlier value.
            logerrormessage("E1", "setcodedsymbolsvars")

        End Try


    End Sub
    Private Sub frmCodedSymbols_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Cleanup()
    End Sub
    Public Sub CodedSymbols_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Cleared first so Main Menu and Next do nothing until every control below has been
        ' filled.
        bCodedSummaryInitialized = False
        ' Must run before the assignments below, which copy the shared variables into the
        ' controls.
        setcodedsymbolsvars()
        setnumberfields()
        cbMilestoneLevel.Text = codedsymbolsDropDown2
        cbToolboxSymbolType.Text = codedsymbolsDropDown3
        cbSymbolColor.Text = codedsymbolsDropDown4
        cbSymbolSize.Text = codedsymbolsDropDown5
        cbSymbolDatePlacement.Text = codedsymbolsDropDown6
        cbSymbolTextPlacement.Text = codedsymbolsDropDown7
        tbcodedsymbolscolumnheading.Text = codedsymbolscolumnheading
        ' The stored integer maps straight to CheckState: 0 unchecked, 1 checked, 2 indeterminate.
        chkcodedsymbolsShowBar.CheckState = CType(codedsymbolsShowBar, System.Windows.Forms.CheckState)
        bCodedSummaryInitialized = True
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if wired elsewhere; it opens help context 9 with this
    ''' form as owner.
    ''' </summary>
    Public Sub Helpbutton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        HtmlHelp(Me.Handle.ToInt32(), helpfilename, HH_HELP_CONTEXT, 9)

    End Sub
    Private Sub MainMenuButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMainMenu.Click
        If bCodedSummaryInitialized = False Then
            Exit Sub
        End If
        GetCodedSymbolsVals()
        shownewform(frmChartTypes, Me)
    End Sub
    Public Sub NextButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNext.Click

        If bCodedSummaryInitialized = False Then
            Exit Sub
        End If
        '4.45
        GetCodedSymbolsVals()
        ' Runs before the next form is shown, so it sees the values GetCodedSymbolsVals just
        ' saved.
        setupallfields(13)
        shownewform(frmFinalOptions, Me)
    End Sub

    Public Sub Finish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnFinish.Click
        'Change 4.40
        Me.Hide()
        GetCodedSymbolsVals()
        Me.Hide()
        ' The chart is built only after the form is hidden and its values are stored.
        MakeMPchart()
    End Sub
    Public Sub GetCodedSymbolsVals()
        fnname = "GetCodedSymbolsVals"


        Try

            ' Takes the rollup code field from the combo box on frmCoded, not from this form.
            CodeFieldforDynamicRollup = frmCoded.cbCodeField.Text

            codedsymbolsDropDown2 = cbMilestoneLevel.Text
            codedsymbolsDropDown3 = cbToolboxSymbolType.Text
            codedsymbolsDropDown4 = cbSymbolColor.Text
            codedsymbolsDropDown5 = cbSymbolSize.Text
            codedsymbolsDropDown6 = cbSymbolDatePlacement.Text
            codedsymbolsDropDown7 = cbSymbolTextPlacement.Text
            codedsymbolscolumnheading = tbcodedsymbolscolumnheading.Text
            ' Stores the CheckState as its integer value, so checked becomes 1.
            codedsymbolsShowBar = chkcodedsymbolsShowBar.CheckState
            'OK
            saveregistrysetting("codedsymbolsDropDown2", codedsymbolsDropDown2)
            'OK
            saveregistrysetting("codedsymbolsDropDown3", codedsymbolsDropDown3)
            'OK
            saveregistrysetting("codedsymbolsDropDown4", codedsymbolsDropDown4)
            'OK
            saveregistrysetting("codedsymbolsDropDown5", codedsymbolsDropDown5)
            'OK
            saveregistrysetting("codedsymbolsDropDown6", codedsymbolsDropDown6)
            'OK
            saveregistrysetting("codedsymbolsDropDown7", codedsymbolsDropDown7)
            'OK
            saveregistrysetting("codedsymbolscolumnheading", codedsymbolscolumnheading)
            'OK
            saveregistrysetting("codedsymbolsShowBar", Str(codedsymbolsShowBar))
            'OK
            saveregistrysetting("StartSymbolTextLine1", StartSymbolTextLine1Field)


        Catch ex As Exception
            logerrormessage("E1", "GetCodedSymbolsVals")

        End Try
    End Sub

    Private Sub HelpMePlease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The topic number is set in a shared variable, which showthehelp then uses for this form.
        HelpTopicNumber = 7
        showthehelp(Me)
    End Sub
End Class
