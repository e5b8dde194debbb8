''' <summary>
''' Lets the user choose where the chart's three title lines come from: the template (option 0),
''' text typed into the override boxes (option 1), or the project title and subject (option 2). The
''' choice is kept in iCustomTitleOption and saved to the registry, and the title lines are pushed
''' into objmilestonestemp through settitle1 to settitle3, after which Refreshpictures redraws the
''' preview. The shared flag bCustomOptionsInitialized is false while Load fills the controls, so
''' the change handlers that fire then do nothing. The Back, Next, Finish and Cancel buttons move to
''' other wizard forms, build the chart, or end the program.
''' </summary>
Public Class FormWizardCustomOptions 
   Private ReadOnly numitemstodisplay As Integer
   Private ReadOnly xx As Integer
   Private ReadOnly nLen As Integer
   Private ReadOnly nPos As Integer
   Private ReadOnly tempstring As String
   Private ReadOnly lastcustomtemplate As String
   ''' <summary>
   ''' Holds the form that Shownewform will show next.
   ''' </summary>
   Dim newformtoshow As Form
   Private Sub FormCustomOptions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
      CleanupAndEnd()
   End Sub

   ''' <summary>
   ''' Setting the radio buttons and text boxes below raises their change events, but those handlers
   ''' exit early because the flag stays false until the end of this method.
   ''' </summary>
   Private Sub FormCustomOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      FNname = "frmcustomoptions_Load"
      Dim objtemp As Object
      Dim sargument, sValue As String
      Dim nRetVal As Integer

      Try
         objtemp = objmilestonestemp    'to reduce the odds of late binding problems
         bCustomOptionsInitialized = False

         MoveTheForm(Me)

         sargument = "iCustomTitleOption"
         sValue = "0"
         ' The option is read from the registry with a default of 0 (from template). A stored
         ' value outside 0 to 2 matches no case, so no radio button is checked and no title line
         ' is pushed.
         iCustomTitleOption = Getregistrysettinginteger(sargument, sValue)

         ' The template's own title lines are cached so the From Template button can restore them
         ' later.
         customtemplatetitleline1 = objtemp.gettitle1
         customtemplatetitleline2 = objtemp.gettitle2
         customtemplatetitleline3 = objtemp.gettitle3

         TBtitle1override.Text = title1override
         TBtitle2override.Text = title2override
         TBtitle3override.Text = title3override

         TBFromProject1.Text = ProjectTitle
         TBFromProject2.Text = ProjectSubject

         Select Case iCustomTitleOption
            Case 0
               RBFromTemplate.Checked = True
               objtemp.settitle1(customtemplatetitleline1)
               ' A template line of a single space is not pushed here, so the object keeps
               ' whatever second or third title it already holds.
               If Not customtemplatetitleline2 = " " Then
                  objtemp.settitle2(customtemplatetitleline2)
               End If
               If Not customtemplatetitleline3 = " " Then
                  objtemp.settitle3(customtemplatetitleline3)
               End If
            Case 1
               RBEntered.Checked = True
               objtemp.settitle1(TBtitle1override.Text)
               objtemp.settitle2(TBtitle2override.Text)
               objtemp.settitle3(TBtitle3override.Text)
            Case 2
               RBfromproject.Checked = True
               objtemp.settitle1(ProjectTitle)
               objtemp.settitle2(ProjectSubject)
               objtemp.settitle3("")
         End Select

         ' This call returns at once because the flag is still false.
         Updatecustomtitle()

         Refreshpictures()
         ' Refreshpictures runs once before and once after the flag is set to true.
         bCustomOptionsInitialized = True

         Refreshpictures()

         objtemp = Nothing
      Catch ex As Exception
         sValue = "E1"
         Logerrormessage(sValue, "frmcustomoptions_Load")
      End Try

   End Sub
   ''' <summary>
   ''' Called from each override text box's TextChanged handler. It does nothing before Load
   ''' finishes, and it skips the saves while the form is hidden.
   ''' </summary>
   Sub Updatecustomtitle()
      FNname = "updatecustomtitle"
      Dim objtemp As Object
      Dim sargument, sValue As String
      Dim nRetVal As Integer

      Try
         objtemp = objmilestonestemp    'to reduce the odds of late binding problems
         If bCustomOptionsInitialized = False Then
            'first time through, do not update
            Exit Sub
         End If
         FNname = "updatetitle"
         If Not Me.Visible Then GoTo skip
         sargument = "icustomtitleoption"
         sValue = iCustomTitleOption
         ' The current option is written to the registry on every edit, whichever button is
         ' checked.
         Saveregistrysetting(sargument, sValue)
         ' Only a non-empty override is pushed and saved, and in VB a string compared with Nothing
         ' is compared with "". For example, clearing box 2 leaves the earlier second title line
         ' and its saved registry value in place.
         If RBEntered.Checked = True Then
            If title1override <> Nothing And title1override <> "" Then
               objtemp.settitle1(TBtitle1override.Text)
               sargument = "title1override"
               Saveregistrysetting(sargument, title1override)
            End If
            If title2override <> Nothing And title2override <> "" Then
               objtemp.settitle2(TBtitle2override.Text)
               sargument = "title2override"
               Saveregistrysetting(sargument, title2override)
            End If
            If title3override <> Nothing And title3override <> "" Then
               objtemp.settitle3(TBtitle3override.Text)
               sargument = "title3override"
               Saveregistrysetting(sargument, title3override)
            End If
         ElseIf RBfromproject.Checked = True Then
            objtemp.settitle1(TBFromProject1.Text)
            objtemp.settitle2(TBFromProject2.Text)
            objtemp.settitle3("")
         End If

         ' The preview flag is raised before the redraw.
         bNeedtoShowPreview = True
         Refreshpictures()
skip:
         objtemp = Nothing
      Catch ex As Exception
         sValue = "E1"
         Logerrormessage(sValue, "updatecustomtitle")
      End Try

   End Sub
   Private Sub MainMenuButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      newformtoshow = FormMainWindow        'load the new form
      Shownewform(newformtoshow, Me)
   End Sub
   Private Sub TBtitle1override_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtitle1override.TextChanged
      title1override = TBtitle1override.Text
      Updatecustomtitle()
   End Sub

      Private Sub TBtitle2override_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBtitle2override.TextChanged
      title2override = TBtitle2override.Text
      Updatecustomtitle()
   End Sub
   Private Sub HandleNext()
      ' Next only does something for template types starting with "code". For any other type, the
      ' click leaves the form as it is.
      If Strings.Left(CustomTemplateType, 4) = "code" Then      'we are using one of the coded templates
         newformtoshow = FormWizardCustomTemplate
         Shownewform(newformtoshow, Me)        'go directly to the custom template wizard form
      End If
   End Sub


   ''' <summary>
   ''' Hides the form first, saves the option, then builds the chart with MakeMPchart.
   ''' </summary>
   Private Sub HandleFinish()
      Hide()
      FNname = "charttext_Finish_Click"
      Dim sargument As String = "icustomtitleoption"
      Dim sValue As String = iCustomTitleOption
      Saveregistrysetting(sargument, sValue)
      MakeMPchart()
   End Sub


   Private Sub HandleCancel()
      CleanupAndEnd()
   End Sub
   Private Sub HandleBack()
      Dim sTempString As String = FixedUpText(CustomTemplateType)
      ' The listed coded template types go back to the coded main wizard, and every other type
      ' goes back to the custom template form.
      Select Case sTempString
         Case "codedpresentationtimeline", "birdsonthewire", "codedganttchart", "codedfinishdates", "dynamicrollup"
            newformtoshow = FormWizardCodedMain       'reload the project to milestones or project to task wizard form
         Case Else
            newformtoshow = FormWizardCustomTemplate     'reload the template form
      End Select
      Shownewform(newformtoshow, Me)
      Exit Sub
   End Sub
   Private Sub BACKBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZBACKBUTTON.Click
      HandleBack()
   End Sub

   Private Sub NEXTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZNEXTBUTTON.Click
      HandleNext()
   End Sub
   Private Sub FINISHBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZFINISHBUTTON.Click
      ' Saves the option before passing the project and milestone objects to HandleFinishx.
      FNname = "charttext_Finish_Click"
      Dim sargument As String = "icustomtitleoption"
      Dim sValue As String = iCustomTitleOption
      Saveregistrysetting(sargument, sValue)
      HandleFinishx(objproject, objmilestonestemp)
   End Sub
   Private Sub CANCELBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
      HandleCancel()
   End Sub

   Private Sub HELPBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs)
   End Sub
   Private Sub TBtitle3override_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBtitle3override.TextChanged
      title3override = TBtitle3override.Text
      Updatecustomtitle()
   End Sub

   ''' <summary>
   ''' CheckedChanged fires on both the button being cleared and the button being set. Only the set
   ''' one changes the option, but both call Refreshpictures.
   ''' </summary>
   Private Sub RBfromproject_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBfromproject.CheckedChanged
      ' The flag check makes the Load-time Checked assignments skip the title updates.
      If bCustomOptionsInitialized = False Then Exit Sub
      If RBfromproject.Checked = True Then
         iCustomTitleOption = 2
         objmilestonestemp.settitle1(ProjectTitle)
         objmilestonestemp.settitle2(ProjectSubject)
         objmilestonestemp.settitle3("")
      End If
      Refreshpictures()

   End Sub
   Private Sub RBEntered_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBEntered.CheckedChanged
      Dim objtemp As Object
      objtemp = objmilestonestemp
      If bCustomOptionsInitialized = False Then Exit Sub
      If RBEntered.Checked = True Then
         ' The override box texts are pushed as they are, including empty ones, unlike in
         ' Updatecustomtitle.
         iCustomTitleOption = 1
         objtemp.settitle1(TBtitle1override.Text)
         objtemp.settitle2(TBtitle2override.Text)
         objtemp.settitle3(TBtitle3override.Text)
      End If
      Refreshpictures()
      objtemp = Nothing

   End Sub


   Private Sub RBFromTemplate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBFromTemplate.CheckedChanged
      Dim objtemp As Object
      objtemp = objmilestonestemp
      If bCustomOptionsInitialized = False Then Exit Sub
      If RBFromTemplate.Checked = True Then
         iCustomTitleOption = 0
         objtemp.settitle1(customtemplatetitleline1)
         If Not customtemplatetitleline2 = " " Then
            objtemp.settitle2(customtemplatetitleline2)
         Else
            objtemp.settitle2("")
         End If
         If Not customtemplatetitleline3 = " " Then
            objtemp.settitle3(customtemplatetitleline3)
         Else
            objtemp.settitle3("")
         End If
      End If
      Refreshpictures()
      objtemp = Nothing
   End Sub

End Class
