''' <summary>
''' This form is one wizard step that picks where the chart's three title lines come from: the
''' template, text typed into three boxes, or the project's title and subject. The choice is an
''' integer (0, 1 or 2) in pcwizmain.iCustomTitleOption, read from the registry on load and saved
''' back on change and on Finish. Load sets the radio buttons and boxes while
''' pcwizmain.bCustomOptionsInitialized is False, so the change handlers it triggers do nothing
''' until setup ends. After that, each radio or text change writes titles into the shared
''' pcwizmain.objmilestonestemp and calls refreshpictures.
''' </summary>
Friend Class frmCustomOptions
    Inherits System.Windows.Forms.Form
    Dim numitemstodisplay As Int32
    Dim xx As Integer
    Dim nLen As Integer
    Dim nPos As Integer
    Dim tempstring As String
    Dim lastcustomtemplate As String
    ''' <summary>
    ''' Holds the form that the navigation handlers pass to shownewform, along with this form.
    ''' </summary>
    Dim newformtoshow As Form

    Private Sub Back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' The five coded template types go back to frmCoded, and every other type goes back to
        ' FrmCustom1. The match is made on the text returned by FixedUpText, not on the raw type
        ' string.
        Select Case pcwizfns.FixedUpText(pcwizmain.CustomTemplateType)
            Case "codedpresentationtimeline", "birdsonthewire", "codedganttchart", "codedfinishdates", "dynamicrollup"
                newformtoshow = frmCoded
            Case Else
                newformtoshow = FrmCustom1
        End Select
        Call pcwizfns.shownewform(newformtoshow, Me)
    End Sub
    Private Sub frmCustomOptions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Closing the window by any route runs the same Cleanup as Cancel does.
        Call pcwizmain.Cleanup()
    End Sub

    Private Sub frmCustomOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objmilestonestemp As Object
        Dim key As String
        Dim keydefault As String

        pcwizmain.fnname = "frmcustomoptions_Load"
        Try
            objmilestonestemp = pcwizmain.objmilestonestemp

            ' While this flag is False, the three CheckedChanged handlers return at once and
            ' updatecustomtitle changes nothing. Setting Checked or Text below therefore cannot
            ' overwrite titles or registry values partway through setup.
            pcwizmain.bCustomOptionsInitialized = False

            ' Only the location is applied, so the zero width and height are ignored and the form
            ' keeps its designed size.
            Call SetBounds(pcwizmain.Milesxpos, pcwizmain.Milesypos, 0, 0, Windows.Forms.BoundsSpecified.Location)

            key = "iCustomTitleOption"
            keydefault = "0"
            ' When no value is stored, the default "0" selects titles from the template.
            pcwizmain.iCustomTitleOption = pcwizmain.getregistrysettinginteger(key, keydefault)

            '***** update the code and screen
            pcwizmain.customtemplatetitleline1 = objmilestonestemp.gettitle1()
            pcwizmain.customtemplatetitleline2 = objmilestonestemp.gettitle2()
            pcwizmain.customtemplatetitleline3 = objmilestonestemp.gettitle3()

            tbtitle1override.Text = pcwizmain.title1override
            tbtitle2override.Text = pcwizmain.title2override
            title3override.Text = pcwizmain.title3override

            'option that gets the title from Project
            'the code is down below in updatecustomtitle

            tbFromProject1.Text = MPCcyvovexmain.ProjectTitle
            tbFromProject2.Text = MPCcyvovexmain.ProjectSubject

            Select Case pcwizmain.iCustomTitleOption
                Case 0 'from template
                    rbFromTemplate.Checked = True
                    Call objmilestonestemp.settitle1(pcwizmain.customtemplatetitleline1)
                    If pcwizmain.customtemplatetitleline2 <> " " Then Call objmilestonestemp.settitle2(pcwizmain.customtemplatetitleline2)
                    If pcwizmain.customtemplatetitleline3 <> " " Then Call objmilestonestemp.settitle3(pcwizmain.customtemplatetitleline3)

                Case 1 'newly entered
                    rbEntered.Checked = True
                    Call objmilestonestemp.settitle1(tbtitle1override.Text)
                    Call objmilestonestemp.settitle2(tbtitle2override.Text)
                    Call objmilestonestemp.settitle3(title3override.Text)

                Case 2 'from project
                    rbfromproject.Checked = True
                    Call objmilestonestemp.settitle1(MPCcyvovexmain.ProjectTitle)
                    Call objmilestonestemp.settitle2(MPCcyvovexmain.ProjectSubject)
                    Call objmilestonestemp.settitle3("")

            End Select
            ' The flag is still False here, so this call returns without saving or setting
            ' anything. The titles set in the Select above are the ones that take effect.
            Call updatecustomtitle()
            Call refreshpictures()
            pcwizmain.bCustomOptionsInitialized = True

            ' refreshpictures runs a second time, now with the flag True.
            Call refreshpictures()
            objmilestonestemp = Nothing

        Catch ex As Exception
            Call logerrormessage("E1", "frmcustomoptions_Load")
        End Try


    End Sub
    ''' <summary>
    ''' The text-change handlers call this after they copy a box into pcwizmain. It acts only once
    ''' setup has finished and the form is visible. It saves the title option, reapplies the titles
    ''' for the checked source, sets bNeedtoShowPreview, and calls refreshpictures.
    ''' </summary>
    Sub updatecustomtitle()
        'sets and stores settings for custom title.

        Dim objmilestonestemp As Object
        Dim key As String

        pcwizmain.fnname = "updatecustomtitle"


        Try
            objmilestonestemp = pcwizmain.objmilestonestemp

            If pcwizmain.bCustomOptionsInitialized = True Then
                pcwizmain.fnname = "updatetitle"
                If Me.Visible = True Then

                    key = "icustomtitleoption"
                    Call pcwizmain.saveregistrysetting(key, CStr(pcwizmain.iCustomTitleOption))

                    If rbEntered.Checked Then

                        ' A typed title is pushed to the object and stored in the registry only
                        ' when its pcwizmain copy is non-empty. Clearing a box therefore leaves
                        ' the object's previous title and the stored value unchanged. For example,
                        ' emptying box 2 skips settitle2 entirely.
                        If pcwizmain.title1override <> Nothing And pcwizmain.title1override <> "" Then
                            Call objmilestonestemp.settitle1(tbtitle1override.Text)
                            key = "title1override"
                            Call pcwizmain.saveregistrysetting(key, pcwizmain.title1override)
                        End If
                        If pcwizmain.title2override <> Nothing And pcwizmain.title2override <> "" Then
                            Call objmilestonestemp.settitle2(tbtitle2override.Text)
                            key = "title2override"
                            Call pcwizmain.saveregistrysetting(key, pcwizmain.title2override)
                        End If
                        If pcwizmain.title3override <> Nothing And pcwizmain.title3override <> "" Then
                            Call objmilestonestemp.settitle3(title3override.Text)
                            key = "title3override"
                            Call pcwizmain.saveregistrysetting(key, pcwizmain.title3override)
                        End If
                    ElseIf rbfromproject.Checked Then
                        Call objmilestonestemp.settitle1(tbFromProject1.Text)
                        Call objmilestonestemp.settitle2(tbFromProject2.Text)
                        Call objmilestonestemp.settitle3("")
                    End If
                    pcwizmain.bNeedtoShowPreview = True
                    Call refreshpictures()
                End If
            End If
            objmilestonestemp = Nothing

        Catch ex As Exception
            Call logerrormessage("E1", "updatecustomtitle")
        End Try
    End Sub
    Private Sub Finish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnFinish.Click
        Dim key As String

        ' The form is hidden first, then the option is saved and MakeMPchart builds the chart. No
        ' other form is shown.
        Call Me.Hide()

        pcwizmain.fnname = "charttext_Finish_Click"

        key = "icustomtitleoption"
        Call pcwizmain.saveregistrysetting(key, CStr(pcwizmain.iCustomTitleOption))

        Call MPCcyvovexmain.MakeMPchart()
        Exit Sub

    End Sub
    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Call pcwizmain.Cleanup()
        Exit Sub
    End Sub
    Private Sub MainMenuButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMainMenu.Click
        newformtoshow = frmMainWindow
        Call shownewform(newformtoshow, Me)
    End Sub


    Private Sub title1override_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbtitle1override.TextChanged
        ' The box text is copied to pcwizmain before updatecustomtitle runs, because that method
        ' tests the pcwizmain copy, not the box.
        pcwizmain.title1override = tbtitle1override.Text
        Call updatecustomtitle()
    End Sub
    Private Sub title2override_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbtitle2override.TextChanged
        pcwizmain.title2override = tbtitle2override.Text
        Call updatecustomtitle()
    End Sub
    Private Sub title3override_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles title3override.TextChanged
        pcwizmain.title3override = title3override.Text
        Call updatecustomtitle()
    End Sub


    Private Sub fromproject_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbfromproject.CheckedChanged
        ' This returns during Load, where setting rbfromproject.Checked would otherwise raise this
        ' handler before setup is done.
        If pcwizmain.bCustomOptionsInitialized = False Then Exit Sub
        'Sets the title option 2
        If rbfromproject.Checked Then
            pcwizmain.iCustomTitleOption = 2
            Call pcwizmain.objmilestonestemp.settitle1(MPCcyvovexmain.ProjectTitle)
            Call pcwizmain.objmilestonestemp.settitle2(MPCcyvovexmain.ProjectSubject)
            Call pcwizmain.objmilestonestemp.settitle3("") 'clears line 3
        End If

        Call refreshpictures()
        Exit Sub
    End Sub


    Private Sub Entered_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbEntered.CheckedChanged
        Dim objmilestonestemp As Object
        objmilestonestemp = pcwizmain.objmilestonestemp
        ' The shared object is read before the flag check, but nothing uses it when the handler
        ' returns early during Load.
        If pcwizmain.bCustomOptionsInitialized = False Then Exit Sub

        'Sets the title option 1
        If rbEntered.Checked Then
            pcwizmain.iCustomTitleOption = 1
            ' The current box contents are applied as they are, empty or not. This differs from
            ' updatecustomtitle, which skips empty titles.
            Call objmilestonestemp.settitle1(tbtitle1override.Text)
            Call objmilestonestemp.settitle2(tbtitle2override.Text)
            Call objmilestonestemp.settitle3(title3override.Text)
        End If

        Call refreshpictures()
        objmilestonestemp = Nothing
        Exit Sub


    End Sub

    Private Sub FromTemplate_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbFromTemplate.CheckedChanged
        Dim objmilestonestemp As Object
        objmilestonestemp = pcwizmain.objmilestonestemp
        If pcwizmain.bCustomOptionsInitialized = False Then Exit Sub

        'Sets the title option 0
        If rbFromTemplate.Checked Then
            pcwizmain.iCustomTitleOption = 0
            Call objmilestonestemp.settitle1(pcwizmain.customtemplatetitleline1)
            ' A template line that is one space becomes an empty title. For example,
            ' customtemplatetitleline3 = " " leads to settitle3("").
            If pcwizmain.customtemplatetitleline2 <> " " Then
                Call objmilestonestemp.settitle2(pcwizmain.customtemplatetitleline2)
            Else
                Call objmilestonestemp.settitle2("")
            End If
            If pcwizmain.customtemplatetitleline3 <> " " Then
                Call objmilestonestemp.settitle3(pcwizmain.customtemplatetitleline3)
            Else
                Call objmilestonestemp.settitle3("")
            End If
        End If

        Call refreshpictures()
        objmilestonestemp = Nothing
        Exit Sub


    End Sub


    Private Sub NextButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNext.Click

        ' The test uses the first four characters of the raw type string. For example,
        ' "codedganttchart" gives "code" and moves on to FrmCustom1. Any other type leaves the
        ' Next button with no effect.
        If Microsoft.VisualBasic.Left(pcwizmain.CustomTemplateType, 4) = "code" Then
            newformtoshow = FrmCustom1
            Call shownewform(newformtoshow, Me)
        End If


    End Sub
End Class
