' Collects the coded-symbol settings for one wizard page. On load it fills the level dropdown,
' reads saved values from the registry and shows them. Back, Next, Main Menu and Finish each write
' the current values back to the registry before moving on. Back, Next and Main Menu hand control
' to another wizard form through pcwizfns.shownewform, while Finish hides the page and calls
' MakeMPchart. Cancel and closing the form both end in Cleanup.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Friend Class frmcodedsymbolswithslips
	Inherits System.Windows.Forms.Form
	
	Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByRef pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer

    Private Const HH_DISPLAY_TOPIC As Integer = &H0
    Private Const HH_HELP_CONTEXT As Integer = &HF

    Private Sub Back_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBack.Click

        ' Save first so the entered values are stored before switching to frmCoded.
        getcodedsymbolswithslipsvals()

        Call pcwizfns.shownewform(frmCoded, Me)
    End Sub

    ''' <summary>
    ''' Copies the two editable controls into their shared variables and writes them, plus
    ''' StartSymbolTextLine1Field, under the same registry keys that the Load handler reads, so
    ''' reopening the page restores them.
    ''' </summary>
    Private Sub getcodedsymbolswithslipsvals()
        'get values
        codedsymbolsDropDown2 = cbMilestoneLevel.Text
        codedsymbolscolumnheading = tbcodedsymbolscolumnheading.Text

        'saving values in registry
        Call saveregistrysetting("codedsymbolsDropDown2", codedsymbolsDropDown2)
        ' This form has no control for this value; it writes back whatever was read into the field
        ' on load.
        Call saveregistrysetting("StartSymbolTextLine1", StartSymbolTextLine1Field)
        Call saveregistrysetting("codedsymbolscolumnheading", codedsymbolscolumnheading)

    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click

        ' Cancel and closing the window take the same Cleanup path, and neither stores the entered
        ' values.
        Call Cleanup()

    End Sub

    Private Sub Finish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnFinish.Click
        Me.Hide()

        getcodedsymbolswithslipsvals()


        Me.Hide()
        ' MakeMPchart runs only after the settings have been stored.
        Call MakeMPchart()

    End Sub

    Private Sub frmcodedsymbolswithslips_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call Cleanup()
    End Sub

    Private Sub codedsymbolswithslips_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'fill in dropdown options
        cbMilestoneLevel.Items.Clear()
        Dim k As Integer
        For k = 1 To 30 Step 1
            ' Str puts a leading space before a positive number, so the items read "Number 1"
            ' through "Number 30".
            cbMilestoneLevel.Items.Add(("Number" & Str(k)))
        Next k


        'recall last settings
        Call setupallfields(14)
        codedsymbolsDropDown2 = getregistrysetting("codedsymbolsDropDown2", "number1")
        StartSymbolTextLine1Field = getregistrysetting("StartSymbolTextLine1", "name")
        StartSymbolTextLine2Field = getregistrysetting("StartSymbolTextLine2", "none")
        StartSymbolTextLine3Field = getregistrysetting("StartSymbolTextLine3", "none")

        codedsymbolscolumnheading = getregistrysetting("codedsymbolscolumnheading", "text1")

        'fill in the form with the recalled values
        cbMilestoneLevel.Text = codedsymbolsDropDown2
        tbcodedsymbolscolumnheading.Text = codedsymbolscolumnheading

    End Sub
	
	Private Sub Helpbutton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Call HtmlHelp(Handle.ToInt32, helpfilename, HH_HELP_CONTEXT, 9)

	End Sub
	
    Private Sub MAIN_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMainMenu.Click
        getcodedsymbolswithslipsvals()
        Call pcwizfns.shownewform(frmChartTypes, Me)
	End Sub
	
    Private Sub Next_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNext.Click
        getcodedsymbolswithslipsvals()
        Call pcwizfns.shownewform(frmFinalOptions, Me)
	End Sub

    Private Sub HelpMePlease_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        'help button pressed
        HelpTopicNumber = 8
        Call showthehelp(Me)
    End Sub
End Class
