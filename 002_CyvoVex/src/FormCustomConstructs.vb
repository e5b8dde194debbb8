' Lets the user set up custom symbols and bars, optionally from a chosen template file, and
' returns to the screen that opened it. Load prepares the shared milestones object, places the
' form, requests bitmap names sized to the symbol buttons, reads stored settings and refreshes the
' previews, in that order. The template routine saves the chosen path as a setting, loads the file
' into that shared object, and refreshes the bitmaps and shared template flags. Choosing a symbol
' hides this form and opens a chooser offset from it. The cancel and OK routines both route back
' by ProjectInterfaceType; OK saves settings first.
Imports CyvoVex.MPCWizFns
Imports CyvoVex.MPCWizMain
Imports CyvoVex.MPCMainA

Partial Public Class FormCustomConstructs
    Inherits System.Windows.Forms.Form

    Private Sub FRMCustomConstructs_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        GetCCMilestonesObject()

        MPCWizFns.MoveTheForm(Me)

        Dim IBWidthS As Integer
        Dim IBHeightS As Integer

        IBHeightS = BTNSymbol1.Height
        IBWidthS = BTNSymbol1.Width

        Dim IBWidthBar As Integer
        Dim IBHeightBar As Integer

        IBHeightBar = BTNBar1.Height
        IBWidthBar = BTNBar1.Width

        ' Bitmap names are requested two pixels under the symbol button height (a 40-pixel button
        ' gives 38); the template path requests the same height.
        Getcustomsymbolandconnectorbitmapnames(IBHeightS - 2)

        Getcustomconstructsettings()

        UpdateSymbolsAndBarsCustomConstruct()

        CBPercentCompleteField.Text = GetFullUpperCaseText(PercentCompleteField, "Percent Complete")

        ' The template button and its label are hidden in both link-task modes and both refresh
        ' modes; in any other mode a template can be loaded.
        If ProjectInterfaceType = "linktaskrowdialog" Or ProjectInterfaceType = "linktaskrow" Then
            BTNLoadTemplate.Hide()
            LabelGetTemplate.Hide()
        End If

        If ProjectInterfaceType = "refresh" Or ProjectInterfaceType = "psrefresh" Then
            BTNLoadTemplate.Hide()
            LabelGetTemplate.Hide()
        End If

    End Sub

    Private Sub BTNLoadTemplate_Click(sender As Object, e As EventArgs) Handles BTNLoadTemplate.Click
        FNname = "frmCoded_Button1_Click"
        Dim CodedSymbolsAndBarsFile As String
        Dim CodedSymbolsAndBarsTemplateReturnCode As String
        Dim IBHeightS As Integer
        Dim IBWidthS As Integer
        Dim IBHeightBar As Integer
        Dim IBWidthBar As Integer
        Dim ofd As OpenFileDialog = New OpenFileDialog
        ofd.Filter = "Milestones Professional|*.mlq;*.mlp;*.mlj;*.mlh;*.mlg"
        ofd.Title = "Select a Milestones Professional File"
        Try
            If ofd.ShowDialog = DialogResult.OK Then
                CodedSymbolsAndBarsFile = ofd.FileName
                ' This variable first holds the setting key under which the chosen path is stored,
                ' and becomes "E1" if any step in the block throws.
                CodedSymbolsAndBarsTemplateReturnCode = "codedsymbolsandbarstemplate"
                Saveregistrysetting(CodedSymbolsAndBarsTemplateReturnCode, CodedSymbolsAndBarsFile)
                ' The path is saved before loading, so it stays stored even when loading fails and
                ' the catch runs.
                CCMilestonesObject.loadfile(CodedSymbolsAndBarsFile)

                ' Bitmap names are requested again at the same height as on load, then the
                ' pictures are refreshed.
                KillTempFiles()

                IBHeightS = BTNSymbol1.Height
                IBWidthS = BTNSymbol1.Width

                IBHeightBar = BTNBar1.Height
                IBWidthBar = BTNBar1.Width


                Getcustomsymbolandconnectorbitmapnames(IBHeightS - 2)


                Refreshpictures()


                ' Both template flags are set only after every step succeeds; the catch clears
                ' them, and a cancelled dialog leaves them as they were.
                IusingCustomCodedTemplate = 1
                BUsingCustomConstructTemplate = True

            End If
        Catch ex As Exception
            CodedSymbolsAndBarsTemplateReturnCode = "E1"
            Logerrormessage(CodedSymbolsAndBarsTemplateReturnCode, "finish - frmCoded")
            IusingCustomCodedTemplate = 0
            BUsingCustomConstructTemplate = False
        End Try

        ' Runs whether the dialog was accepted, cancelled or failed.
        UpdateSymbolsAndBarsCustomConstruct()

    End Sub


    Private Sub Symbol1_Click(sender As Object, e As EventArgs) Handles BTNSymbol1.Click
        ' Records slot 1 as the symbol being edited before its properties are set and the chooser
        ' opens.
        WhichCustomConstructSymbol = 1
        SetSymbolProperties()
        Hide()
        FormCustomConstructsChooseSymbol.Show()
        ' Positioning runs after Show, moving the chooser ten pixels right and down from this
        ' form; a form at (200, 150) puts it at (210, 160).
        SetWindowPosSymbol()
    End Sub

    Sub SetWindowPosSymbol()
        Dim TTop As Integer
        Dim TLeft As Integer
        ' Any exception while positioning is swallowed, leaving the chooser where it opened.
        Try
            TLeft = Left
            TTop = Top
            FormCustomConstructsChooseSymbol.Left = TLeft + 10
            FormCustomConstructsChooseSymbol.Top = TTop + 10
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Places the bar chooser with the same ten-pixel offset and the same swallowed exceptions.
    ''' </summary>
    Sub SetWindowPosbar()
        Dim TTop As Integer
        Dim TLeft As Integer
        Try
            TLeft = Left
            TTop = Top
            FormCustomConstructsChooseBar.Left = TLeft + 10
            FormCustomConstructsChooseBar.Top = TTop + 10
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Both link-task modes return to task linking, both refresh modes to the append options, and
    ''' every other mode to the symbology wizard step.
    ''' </summary>
    Sub CancelCustomConstructsForm()
        Hide()
        Select Case ProjectInterfaceType
            Case "linktaskrow"
                FormLinkToProjectTasks.Show()
            Case "linktaskrowdialog"
                FormLinkToProjectTasks.Show()
            Case "refresh"
                FormAppendTaskOptions.Show()
            Case "psrefresh"
                FormAppendTaskOptions.Show()
            Case Else
                FormWizardChooseSymbology.Show()
        End Select

    End Sub

    Private Sub BTNCancel_Click(sender As Object, e As EventArgs)
        CancelCustomConstructsForm()
    End Sub

    ''' <summary>
    ''' Follows the same routing as CancelCustomConstructsForm, but saves the custom construct
    ''' settings before hiding.
    ''' </summary>
    Private Sub BTNOK_Click(sender As Object, e As EventArgs)

        SaveCustomConstructSettings()

        Hide()
        Select Case ProjectInterfaceType
            Case "linktaskrow"
                FormLinkToProjectTasks.Show()
            Case "linktaskrowdialog"
                FormLinkToProjectTasks.Show()
            Case "refresh"
                FormAppendTaskOptions.Show()
            Case "psrefresh"
                FormAppendTaskOptions.Show()
            Case Else
                FormWizardChooseSymbology.Show()
        End Select

    End Sub

End Class
