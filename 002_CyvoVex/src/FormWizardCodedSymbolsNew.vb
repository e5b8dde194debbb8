' Shows and stores the coded-symbol options of a wizard step: milestone level, symbol type, color,
' size, date and text placement, column heading and a show-bar flag. On load, saved values are
' read from the registry into shared fields, and the combo boxes, text box and check box are
' filled from them. Back, Finish and Button1 copy the controls back into those fields and save
' them to the registry. Back then returns to FormWizardCodedMain, while Finish and Button1 hand
' off to chart-building routines. State is shared through MPCWizMain, pcwizmain and the
' codedsymbolsDropDown fields, and control values must be saved before leaving this form.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Public Class FormWizardCodedSymbolsNew
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer
    Const HH_DISPLAY_TOPIC As Integer = &H0
    Const HH_HELP_CONTEXT As Integer = &HF
    ''' <summary>
    ''' Reads each setting with Getregistrysetting, passing the registry value name and a literal
    ''' second argument. All reads sit in one Try, so an exception logs "E1" with this routine's
    ''' name and leaves the later settings unread.
    ''' </summary>
    Public Sub Setcodedsymbolsvars()
        Dim retv As String
        Dim valuename As String
        ' Records the routine now running in MPCWizMain.FNname.
        MPCWizMain.FNname = "setcodedsymbolsvars"
        Try
            valuename = "StartSymbolTextLine1"
            retv = "name"
            MPCWizMain.StartSymbolTextLine1 = MPCWizMain.Getregistrysetting(valuename, retv)
            valuename = "codedsymbolsDropDown2"
            retv = "number1"
            codedsymbolsDropDown2 = MPCWizMain.Getregistrysetting(valuename, retv)

            valuename = "codedsymbolsDropDown3"
            retv = "number2"
            codedsymbolsDropDown3 = MPCWizMain.Getregistrysetting(valuename, retv)

            valuename = "codedsymbolsDropDown4"
            retv = "number3"
            codedsymbolsDropDown4 = MPCWizMain.Getregistrysetting(valuename, retv)

            valuename = "codedsymbolsDropDown5"
            retv = "number4"
            codedsymbolsDropDown5 = MPCWizMain.Getregistrysetting(valuename, retv)

            valuename = "codedsymbolsDropDown6"
            retv = "number5"
            codedsymbolsDropDown6 = MPCWizMain.Getregistrysetting(valuename, retv)

            valuename = "codedsymbolsDropDown7"
            retv = "number6"
            codedsymbolsDropDown7 = MPCWizMain.Getregistrysetting(valuename, retv)

            valuename = "codedsymbolscolumnheading"
            retv = "Projects"
            MPCWizMain.codedsymbolscolumnheading = MPCWizMain.Getregistrysetting(valuename, retv)


            valuename = "codedsymbolsShowBar"
            retv = "1"
            ' The show-bar flag is read as an integer, unlike the other settings, because the load
            ' step compares it with zero.
            MPCWizMain.codedsymbolsShowBar = MPCWizMain.Getregistrysettinginteger(valuename, retv)

        Catch ex As Exception
            retv = "E1"
            MPCWizFns.Logerrormessage(retv, "setcodedsymbolsvars")
        End Try

    End Sub

    ''' <summary>
    ''' Closing the window by any means ends the wizard through CleanupAndEnd.
    ''' </summary>
    Private Sub FormCodedSymbols_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MPCWizMain.CleanupAndEnd()
    End Sub

    Public Sub CodedSymbols_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        ' The flag stays False while the controls are filled and becomes True only after every
        ' control has been set.
        MPCWizMain.bCodedSummaryInitialized = False

        Setcodedsymbolsvars()

        ' Runs after the registry reads and before any control is filled from the shared fields.
        MPCWizMain.Setnumberfields()

        CBMilestoneLevel.Text = pcwizmain.codedsymbolsDropDown2
        CBToolboxSymbolType.Text = pcwizmain.codedsymbolsDropDown3
        CBSymbolColor.Text = pcwizmain.codedsymbolsDropDown4
        CBSymbolSize.Text = pcwizmain.codedsymbolsDropDown5
        CBSymbolDatePlacement.Text = pcwizmain.codedsymbolsDropDown6
        CBSymbolTextPlacement.Text = pcwizmain.codedsymbolsDropDown7
        TBcodedsymbolscolumnheading.Text = MPCWizMain.codedsymbolscolumnheading
        ' Any nonzero value checks the box. For example, a stored 1 or 2 shows as checked, and 0
        ' shows as unchecked.
        CHKcodedsymbolsShowBar.Checked = (MPCWizMain.codedsymbolsShowBar <> 0)

        MPCWizMain.bCodedSummaryInitialized = True
    End Sub
    ''' <summary>
    ''' Copies the control values into the shared fields, then writes each one back under the same
    ''' value names that Setcodedsymbolsvars reads, so the next load shows them.
    ''' CodeFieldforDynamicRollup is taken from the previous form's code field but is not saved
    ''' here.
    ''' </summary>
    Public Sub GetCodedSymbolsVals()
        Dim retv As String
        Dim valuename As String
        Dim Defaultvalue As String
        MPCWizMain.FNname = "GetCodedSymbolsVals"
        Try

            CodeFieldforDynamicRollup = FormWizardCodedMain.CBCodeField.Text
            codedsymbolsDropDown2 = CBMilestoneLevel.Text
            codedsymbolsDropDown3 = CBToolboxSymbolType.Text
            codedsymbolsDropDown4 = CBSymbolColor.Text
            codedsymbolsDropDown5 = CBSymbolSize.Text
            codedsymbolsDropDown6 = CBSymbolDatePlacement.Text
            codedsymbolsDropDown7 = CBSymbolTextPlacement.Text

            MPCWizMain.codedsymbolscolumnheading = TBcodedsymbolscolumnheading.Text

            ' CheckState is stored as its integer value: Unchecked 0, Checked 1, Indeterminate 2.
            MPCWizMain.codedsymbolsShowBar = CHKcodedsymbolsShowBar.CheckState
            valuename = "codedsymbolsDropDown2"
            Defaultvalue = codedsymbolsDropDown2
            MPCWizMain.Saveregistrysetting(valuename, Defaultvalue)

            valuename = "codedsymbolsDropDown3"
            Defaultvalue = codedsymbolsDropDown3
            MPCWizMain.Saveregistrysetting(valuename, Defaultvalue)

            valuename = "codedsymbolsDropDown4"
            Defaultvalue = codedsymbolsDropDown4
            MPCWizMain.Saveregistrysetting(valuename, Defaultvalue)

            valuename = "codedsymbolsDropDown5"
            Defaultvalue = codedsymbolsDropDown5
            MPCWizMain.Saveregistrysetting(valuename, Defaultvalue)


            valuename = "codedsymbolsDropDown6"
            Defaultvalue = codedsymbolsDropDown6
            MPCWizMain.Saveregistrysetting(valuename, Defaultvalue)

            valuename = "codedsymbolsDropDown7"
            Defaultvalue = codedsymbolsDropDown7
            MPCWizMain.Saveregistrysetting(valuename, Defaultvalue)

            valuename = "codedsymbolscolumnheading"
            Defaultvalue = MPCWizMain.codedsymbolscolumnheading
            MPCWizMain.Saveregistrysetting(valuename, Defaultvalue)

            valuename = "codedsymbolsShowBar"
            ' The integer is assigned to a String, so it is saved as text, for example "1".
            Defaultvalue = MPCWizMain.codedsymbolsShowBar
            MPCWizMain.Saveregistrysetting(valuename, Defaultvalue)

            valuename = "StartSymbolTextLine1"

            ' No control on this form edits this value, so the value read at load is written back
            ' unchanged.
            MPCWizMain.Saveregistrysetting(valuename, MPCWizMain.StartSymbolTextLine1)


        Catch ex As Exception
            retv = "E1"
            MPCWizFns.Logerrormessage(retv, "GetCodedSymbolsVals")
        End Try

    End Sub

    Private Sub CBMilestoneLevel_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CBMilestoneLevel.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Saving first keeps the choices, so they reappear when this step is shown again.
    ''' </summary>
    Private Sub HandleBack()

        GetCodedSymbolsVals()

        MPCWizFns2.Shownewform(FormWizardCodedMain, Me)


    End Sub
    Private Sub HandleCancel()
        MPCWizMain.CleanupAndEnd()
    End Sub
    ''' <summary>
    ''' The values are saved before MakeMPchart runs, so the chart is built from the current
    ''' selections.
    ''' </summary>
    Private Sub HandleFinish()
        Me.Hide()
        GetCodedSymbolsVals()
        Me.Hide()
        MPCMainA.MakeMPchart()
    End Sub
    Private Sub handlenext()


    End Sub
    Private Sub HandleHelp()
        ' The topic name must be set before Showthehelp is called.
        MPCWizMain.HelpTopicName = "Microsoft_Project_Import_-_Set_code_names_and_colors.htm"
        MPCWizFns.Showthehelp(Me)
    End Sub

    Private Sub HELPBUTTON_Click(sender As System.Object, e As System.EventArgs)
        HandleHelp()
    End Sub

    Private Sub CANCELBUTTON_Click(sender As System.Object, e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub

    Private Sub BACKBUTTON_Click(sender As System.Object, e As System.EventArgs) Handles WIZBACKBUTTON.Click
        HandleBack()

    End Sub


    Private Sub TXTNext_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Follows the same hide-and-save order as HandleFinish, but finishes through
    ''' common2.HandleFinishx with the project and temporary milestone objects.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Hide()
        GetCodedSymbolsVals()
        Me.Hide()
        common2.HandleFinishx(MPCWizMain.objproject, MPCWizMain.objmilestonestemp)
    End Sub
End Class
