''' <summary>
''' A wizard step that lets the user pick a milestone level from "Number1" to "Number30" and type a
''' coded-symbols column heading. On load it fills the drop-down, reads saved settings from the
''' registry into shared variables (with defaults when a setting is absent), and copies two of them
''' into the controls. Each back, next or main handler first calls Getcodedsymbolswithslipsvals to
''' save the control values, then calls Shownewform to switch wizard forms. Cancel and closing the
''' form both go through CleanupAndEnd.
''' </summary>
Public Class FormCodedSymbolsWithSlips

    ''' <summary>
    ''' The ANSI entry point of the HTML Help control; with HH_HELP_CONTEXT it opens the help file
    ''' at the context id passed in dwData.
    ''' </summary>
    Private Declare Ansi Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
    Private Const HH_HELP_CONTEXT As Integer = 15




    ''' <summary>
    ''' Copies the two controls into shared variables and writes them to the registry.
    ''' StartSymbolTextLine1 is written back as Load read it, because no control on this form
    ''' changes it.
    ''' </summary>
    Private Sub Getcodedsymbolswithslipsvals()
        codedsymbolsDropDown2 = CBMilestoneLevel.Text
        codedsymbolscolumnheading = TBcodedsymbolscolumnheading.Text

        'Save information to the registry
        Saveregistrysetting("codedsymbolsDropDown2", codedsymbolsDropDown2)
        Saveregistrysetting("StartSymbolTextLine1", StartSymbolTextLine1)
        Saveregistrysetting("codedsymbolscolumnheading", codedsymbolscolumnheading)

    End Sub
    Private Sub Formcodedsymbolswithslips_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim counter As Integer

        CBMilestoneLevel.Items.Clear()
        ' Builds items Number1 through Number30 in order; Clear first keeps a reload from
        ' duplicating them.
        For counter = 1 To 30
            CBMilestoneLevel.Items.Add("Number" & counter)
        Next

        Call Setupallfields(14)

        ' Each read returns the stored value, or the given default when none is saved. Only the
        ' drop-down and heading values are shown in controls.
        codedsymbolsDropDown2 = Getregistrysetting("codedsymbolsDropDown2", "number1") 'Note: defaults to number1
        StartSymbolTextLine1 = Getregistrysetting("StartSymbolTextLine1", "name") 'Note: defaults to name
        StartSymbolTextLine2 = Getregistrysetting("StartSymbolTextLine2", "none") 'Note: defaults to none
        StartSymbolTextLine3 = Getregistrysetting("StartSymbolTextLine3", "none") 'Note: defaults to none
        codedsymbolscolumnheading = Getregistrysetting("codedsymbolscolumnheading", "text1") 'Note: defaults to text1

        CBMilestoneLevel.Text = codedsymbolsDropDown2
        TBcodedsymbolscolumnheading.Text = codedsymbolscolumnheading
    End Sub
    Private Sub Helpbutton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The form's window handle is the help window's owner, and 9 is the context id requested.
        HtmlHelp(Me.Handle.ToInt32, helpfilename, HH_HELP_CONTEXT, 9)
    End Sub
    Private Sub MAIN_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Getcodedsymbolswithslipsvals()
        ' Saving comes first, so the values are stored before this form is replaced.
        Shownewform(FormWizardChartTypes, Me)
    End Sub
    Private Sub ThisFormClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        CleanupAndEnd() 'clean up and end
    End Sub
    Private Sub TXTHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Sets the shared topic name, then calls Showthehelp with this form.
        HelpTopicName = "Microsoft_Project_Import_-_Code_a_Microsoft_Project_Schedule.htm"

        Call Showthehelp(Me)
    End Sub
    Private Sub TXTCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CleanupAndEnd()
    End Sub
    Private Sub TXTBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Getcodedsymbolswithslipsvals()
        Shownewform(FormWizardCodedMain, Me)
    End Sub
    Private Sub TXTNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Getcodedsymbolswithslipsvals()
        Shownewform(FormWizardScheduleLayoutOptions, Me)

    End Sub
    ''' <summary>
    ''' These WIZ buttons are wired by Handles clauses. They follow the same save-then-switch path
    ''' as the TXT handlers.
    ''' </summary>
    Private Sub WIZBACKBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZBACKBUTTON.Click
        Getcodedsymbolswithslipsvals()
        Shownewform(FormWizardCodedMain, Me)
    End Sub

    Private Sub WIZNEXTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZNEXTBUTTON.Click
        Getcodedsymbolswithslipsvals()
        Shownewform(FormWizardScheduleLayoutOptions, Me)
    End Sub

    Private Sub WIZHELPBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HelpTopicName = "Microsoft_Project_Import_-_Code_a_Microsoft_Project_Schedule.htm"
        Call Showthehelp(Me)
    End Sub
    Private Sub WIZCANCELBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        CleanupAndEnd()
    End Sub
End Class
