''' <summary>
''' Lets the user set up a chain of seven symbols and six connectors, each slot stored in shared
''' arrays indexed 1 to 7 (CCSymShape, CCDateField, CCLevel, CCBarType, CCPercentComplete and the
''' text and note arrays). Each slot button stores its index in whichCustomConstructSymbol or
''' whichCustomConstructConnector, copies that slot's values into the matching chooser form, then
''' hides this form and shows the chooser. On load the form selects which shared object
''' CCMilestonesObject refers to, fills the bitmap path tables from it, and redraws buttons and
''' labels through UpdateSymbolsAndBarsCustomConstruct. OK writes the arrays out as comma-joined
''' settings. OK, Cancel and closing the window all hide this form and return to a caller chosen by
''' ProjectInterfaceType.
''' </summary>
Public Class frmCustomConstructs
    ''' <summary>
    ''' The slot index must be set before SetSymbolProperties runs, because that method reads
    ''' whichCustomConstructSymbol to decide which slot's values to copy into the chooser.
    ''' </summary>
    Private Sub Symbol1_Click(sender As Object, e As EventArgs) Handles btnSymbol1.Click
        whichCustomConstructSymbol = 1
        SetSymbolProperties()
        Me.Hide()
        frmCustomConstructsChooseSymbol.Show()
    End Sub
    ''' <summary>
    ''' Routes back by ProjectInterfaceType. "linktaskrow" and "linktaskrowdialog" go to frmTagTask,
    ''' "refresh" and "psrefresh" go to frmAppendOptions, and any other value, including an empty
    ''' string, goes to frmChooseSymbology. Nothing is saved on this path.
    ''' </summary>
    Sub CancelCustomConstructsForm()
        Me.Hide()
        Select Case ProjectInterfaceType
            Case "linktaskrow"
                frmTagTask.Show()
                Exit Sub
            Case "linktaskrowdialog"
                frmTagTask.Show()
                Exit Sub
            Case "refresh"
                frmAppendOptions.Show()
                Exit Sub
            Case "psrefresh"
                frmAppendOptions.Show()
                Exit Sub
            Case Else
                frmChooseSymbology.Show()
        End Select
    End Sub
    Private Sub MyCancelButton_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        CancelCustomConstructsForm()
    End Sub

    ''' <summary>
    ''' Saves first and then follows the same routing as CancelCustomConstructsForm, so the settings
    ''' are already stored by the time the caller form reappears.
    ''' </summary>
    Private Sub MyOKButton_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        SaveCustomConstructSettings()
        Me.Hide()
        Select Case ProjectInterfaceType
            Case "linktaskrow"
                frmTagTask.Show()
                Exit Sub
            Case "linktaskrowdialog"
                frmTagTask.Show()
                Exit Sub
            Case "refresh"
                frmAppendOptions.Show()
                Exit Sub
            Case "psrefresh"
                frmAppendOptions.Show()
                Exit Sub
            Case Else
                frmChooseSymbology.Show()
        End Select
    End Sub
    ''' <summary>
    ''' Turns each per-slot array into one string of seven comma-separated values, slot 1 first. For
    ''' example, CCBarType 0,2,0,0,0,0,0 becomes "0,2,0,0,0,0,0".
    ''' </summary>
    Public Sub SaveCustomConstructSettings()
        Dim CCSymShapeString As String = CCSymShape(1)
        Dim CCDateFieldString As String = CCDateField(1)
        Dim CCSymText1String As String = CCSymText1(1)
        Dim CCSymText2String As String = CCSymText2(1)
        Dim CCSymText3String As String = CCSymText3(1)
        Dim CCBarTypeString As String
        Dim x As Integer
        Dim CCSymNoteSTring As String = CCSymbolNote(1)
        CCBarTypeString = CCBarType(1)
        Dim CCPercentCompleteString As String
        Dim CCLevelString As String = CCLevel(1)
        Dim CCSymShowNoteString As String = CCSymShowNote(1)
        CCPercentCompleteString = CCPercentComplete(1)
        ' The combo text goes through FixedUpText. Any result shorter than three characters falls
        ' back to "percentcomplete", so an empty box or "PC" both store "percentcomplete".
        percentcompletefield = FixedUpText(cbPercentCompleteField.Text)
        If Len(percentcompletefield) < 3 Then percentcompletefield = "percentcomplete"
        ' These substitutions run before the loop, so they affect only the slot 1 value. Empty
        ' values in slots 2 to 7 are appended unchanged, which gives adjacent commas: an empty
        ' slot 5 produces "a,b,c,d,,f,g".
        If CCDateFieldString = "" Then CCDateFieldString = "none"
        If CCSymText1String = "" Then CCSymText1String = "none"
        If CCSymText2String = "" Then CCSymText2String = "none"
        If CCSymText3String = "" Then CCSymText3String = "none"
        If CCSymNoteSTring = "" Then CCSymNoteSTring = "none"
        CCBarTypeString = CCBarType(1)
        ' Starts at 2 because slot 1 already seeded every string. Each string therefore ends up
        ' with seven values and six commas. The bar-type string also covers slot 7, although the
        ' form has only six connector buttons.
        For x = 2 To 7
            CCSymShowNoteString = CCSymShowNoteString & "," & CCSymShowNote(x)
            CCBarTypeString = CCBarTypeString & "," & CCBarType(x)
            CCPercentCompleteString = CCPercentCompleteString & "," & CCPercentComplete(x)
            CCLevelString = CCLevelString & "," & CCLevel(x)
            CCSymShapeString = CCSymShapeString & "," & CCSymShape(x)
            CCDateFieldString = CCDateFieldString & "," & CCDateField(x)
            CCSymText1String = CCSymText1String & "," & CCSymText1(x)
            CCSymText2String = CCSymText2String & "," & CCSymText2(x)
            CCSymText3String = CCSymText3String & "," & CCSymText3(x)
            CCSymNoteSTring = CCSymNoteSTring & "," & CCSymbolNote(x)
        Next
        ' Each value is saved under the key name given here. Whatever reads these settings back
        ' has to use the same names, including the exact spelling of "CCSymNoteSTring".
        saveregistrysetting("percentcompletefield", percentcompletefield)
        saveregistrysetting("CCSymShowNoteString", CCSymShowNoteString)
        saveregistrysetting("CCPercentCompleteString", CCPercentCompleteString)
        saveregistrysetting("CCSymShapeString", CCSymShapeString)
        saveregistrysetting("CCDateFieldString", CCDateFieldString)
        saveregistrysetting("CCSymText1String", CCSymText1String)
        saveregistrysetting("CCSymText2String", CCSymText2String)
        saveregistrysetting("CCSymText3String", CCSymText3String)
        saveregistrysetting("CCBarTypeString", CCBarTypeString)
        saveregistrysetting("CCSymNoteSTring", CCSymNoteSTring)
        saveregistrysetting("CCLevelString", CCLevelString)
    End Sub
    ''' <summary>
    ''' Copies the slot chosen by whichCustomConstructSymbol into the controls of
    ''' frmCustomConstructsChooseSymbol. The symbol click handlers call it just before showing that
    ''' form.
    ''' </summary>
    Public Sub SetSymbolProperties()
        Try
            ' The box is checked only for an exact value of 1. Zero and every other value leave it
            ' unchecked.
            If CCPercentComplete(whichCustomConstructSymbol) = 1 Then
                frmCustomConstructsChooseSymbol.ckSetPercentComplete.Checked = True
            Else
                frmCustomConstructsChooseSymbol.ckSetPercentComplete.Checked = False
            End If
            ' Assigning an up-down Value outside its Minimum to Maximum range throws. The Catch
            ' then skips all later assignments, so the chooser's remaining controls keep whatever
            ' the previously edited slot put there.
            frmCustomConstructsChooseSymbol.UpdownCustomSymbolShape.Value = CCSymShape(whichCustomConstructSymbol)
            frmCustomConstructsChooseSymbol.cbDateField.Text = CCDateField(whichCustomConstructSymbol)
            frmCustomConstructsChooseSymbol.cbcustomsymboltext1.Text = CCSymText1(whichCustomConstructSymbol)
            frmCustomConstructsChooseSymbol.cbcustomsymboltext2.Text = CCSymText2(whichCustomConstructSymbol)
            frmCustomConstructsChooseSymbol.cbcustomsymboltext3.Text = CCSymText3(whichCustomConstructSymbol)
            frmCustomConstructsChooseSymbol.cbcustomsymbolnote.Text = CCSymbolNote(whichCustomConstructSymbol)
            ' A stored level of 6 leaves the override box unchecked and leaves UpDownOverrideLevel
            ' and its label as they were. Any other level checks the box and pushes the value into
            ' both.
            If CCLevel(whichCustomConstructSymbol) = 6 Then
                frmCustomConstructsChooseSymbol.ckoverrideLevel.Checked = False
            Else
                frmCustomConstructsChooseSymbol.ckoverrideLevel.Checked = True
                frmCustomConstructsChooseSymbol.UpDownOverrideLevel.Value = CCLevel(whichCustomConstructSymbol)
                frmCustomConstructsChooseSymbol.setlevellabel(CCLevel(whichCustomConstructSymbol))
            End If
            ' The bitmap loads after the other fields. If the file is missing, the empty Catch
            ' swallows the error and only the image keeps its previous value.
            frmCustomConstructsChooseSymbol.SymbolImage.Image = LoadImageCopy(SymbolBitmapNames(CCSymShape(whichCustomConstructSymbol)), Nothing)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Counterpart of SetSymbolProperties for the connector chooser. It reads
    ''' whichCustomConstructConnector, so the caller must set that index first.
    ''' </summary>
    Public Sub SetConnectorProperties()
        Try
            frmCustomConstructsChooseBar.updownToolbox1.Value = CCBarType(whichCustomConstructConnector)
            Dim x As Integer = CCBarType(whichCustomConstructConnector)
            ' Zero and negative values are both treated as "no connector". A negative value that
            ' reaches the Else branch is written back to CCBarType as 0, so a stored -1 becomes 0.
            If x > 0 Then
                ' Loads the image straight from the ConnectorBitmapNames path. If the file is
                ' missing, the throw skips the radio-button updates that follow, and the Catch
                ' leaves them in their earlier state.
                frmCustomConstructsChooseBar.picBarImage.Image = Image.FromFile(ConnectorBitmapNames(x))
                frmCustomConstructsChooseBar.rbNoConnector.Checked = False
                frmCustomConstructsChooseBar.rbChooseConnector.Checked = True
                frmCustomConstructsChooseBar.updownToolbox1.Value = x
            Else
                frmCustomConstructsChooseBar.picBarImage.Image = frmCustomConstructsChooseBar.noconnector.Image
                frmCustomConstructsChooseBar.rbNoConnector.Checked = True
                frmCustomConstructsChooseBar.rbChooseConnector.Checked = False
                CCBarType(whichCustomConstructConnector) = 0
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same order as the symbol handlers: set the connector index, copy that slot into
    ''' frmCustomConstructsChooseBar, then swap forms.
    ''' </summary>
    Private Sub Connector1_Click(sender As Object, e As EventArgs) Handles btnConnector1.Click
        whichCustomConstructConnector = 1
        SetConnectorProperties()

        Me.Hide()
        frmCustomConstructsChooseBar.Show()
    End Sub

    ''' <summary>
    ''' This handler and the ones below hide the form before setting the index. Only the index
    ''' assignment before SetConnectorProperties and Show affects the result.
    ''' </summary>
    Private Sub Connector2_Click(sender As Object, e As EventArgs) Handles btnConnector2.Click
        Me.Hide()
        whichCustomConstructConnector = 2
        SetConnectorProperties()
        frmCustomConstructsChooseBar.Show()
    End Sub

    Private Sub Connector3_Click(sender As Object, e As EventArgs) Handles btnConnector3.Click
        Me.Hide()
        whichCustomConstructConnector = 3
        SetConnectorProperties()
        frmCustomConstructsChooseBar.Show()
    End Sub

    Private Sub Symbol2_Click(sender As Object, e As EventArgs) Handles btnSymbol2.Click
        Me.Hide()
        whichCustomConstructSymbol = 2
        SetSymbolProperties()
        frmCustomConstructsChooseSymbol.Show()
    End Sub

    Private Sub Symbol3_Click(sender As Object, e As EventArgs) Handles btnSymbol3.Click
        Me.Hide()
        whichCustomConstructSymbol = 3
        SetSymbolProperties()
        frmCustomConstructsChooseSymbol.Show()
    End Sub

    Private Sub Symbol4_Click(sender As Object, e As EventArgs) Handles btnSymbol4.Click
        Me.Hide()
        whichCustomConstructSymbol = 4
        SetSymbolProperties()
        frmCustomConstructsChooseSymbol.Show()
    End Sub

    Private Sub Symbol5_Click(sender As Object, e As EventArgs) Handles btnSymbol5.Click
        Me.Hide()
        whichCustomConstructSymbol = 5
        SetSymbolProperties()
        frmCustomConstructsChooseSymbol.Show()
    End Sub

    Private Sub Symbol6_Click(sender As Object, e As EventArgs) Handles btnSymbol6.Click
        Me.Hide()
        whichCustomConstructSymbol = 6
        SetSymbolProperties()
        frmCustomConstructsChooseSymbol.Show()

    End Sub

    Private Sub Symbol7_Click(sender As Object, e As EventArgs) Handles btnSymbol7.Click
        Me.Hide()
        whichCustomConstructSymbol = 7
        SetSymbolProperties()
        frmCustomConstructsChooseSymbol.Show()
    End Sub

    Private Sub Connector4_Click(sender As Object, e As EventArgs) Handles btnConnector4.Click
        Me.Hide()
        whichCustomConstructConnector = 4
        SetConnectorProperties()
        frmCustomConstructsChooseBar.Show()
    End Sub

    Private Sub Connector5_Click(sender As Object, e As EventArgs) Handles btnConnector5.Click
        Me.Hide()
        whichCustomConstructConnector = 5
        SetConnectorProperties()
        frmCustomConstructsChooseBar.Show()
    End Sub

    Private Sub Connector6_Click(sender As Object, e As EventArgs) Handles btnConnector6.Click
        Me.Hide()
        whichCustomConstructConnector = 6
        SetConnectorProperties()
        frmCustomConstructsChooseBar.Show()
    End Sub

    ''' <summary>
    ''' Lets the user choose a template file (.mlg or .mlf), loads it into CCMilestonesObject, and
    ''' rebuilds the bitmap path tables from it.
    ''' </summary>
    Private Sub LoadTemplate_Click(sender As Object, e As EventArgs) Handles btnLoadTemplate.Click
        fnname = "frmCoded_Button1_Click"
        Dim filename As String
        Dim openfiledlg As New OpenFileDialog()
        openfiledlg.Filter = "Milestones Professional|*.mlg;*.mlf"
        openfiledlg.Title = "Select a Milestones Professional File"
        Try
            If openfiledlg.ShowDialog() = DialogResult.OK Then
                filename = openfiledlg.FileName
                ' The chosen path is stored before loadfile runs, so it stays saved even if
                ' loading the file then throws.
                saveregistrysetting("codedsymbolsandbarstemplate", filename)
                CCMilestonesObject.loadfile(filename)
                KillTempFiles()
                ' The bitmap names are rebuilt at the current button sizes, so the redraw below
                ' picks up images from the newly loaded template.
                Dim symbolheight As Integer = btnSymbol1.Height
                Dim symbolwidth As Integer = btnSymbol1.Width
                Dim connectorheight As Integer = btnConnector1.Height
                Dim connectorwidth As Integer = btnConnector1.Width
                getcustomsymbolandconnectorbitmapnames(symbolheight, symbolwidth, connectorheight, connectorwidth)
                refreshpictures()
                ' Both flags are set only after every step above succeeds. The Catch clears them,
                ' and cancelling the dialog leaves them unchanged.
                iUsingCustomCodedTemplate = 1
                bUsingCustomConstructTemplate = True
            End If
        Catch ex As Exception
            logerrormessage("E1", "finish - frmCoded")
            iUsingCustomCodedTemplate = 0
            bUsingCustomConstructTemplate = False
        End Try

        ' Runs in every case (success, failure or cancelled dialog), so the buttons always reflect
        ' the current arrays afterwards.
        UpdateSymbolsAndBarsCustomConstruct()
    End Sub
    ''' <summary>
    ''' Redraws the seven level labels, the symbol and connector button images, and the date-field
    ''' labels from the shared arrays. Slots whose date field is "none" are blanked. For those slots
    ''' the method also sets neighbouring CCBarType entries to 0, so the redraw changes data that OK
    ''' will later save.
    ''' </summary>
    Public Sub UpdateSymbolsAndBarsCustomConstruct()
        Dim x As Integer
        Dim symbolheight As Integer = btnSymbol1.Height
        Dim symbolwidth As Integer = btnSymbol1.Width
        Dim verticallevel As Integer
        Dim VLevel As String = "Middle"
        Dim Usage As String
        Dim SymbolType As String = "Symbol type: normal"
        For x = 1 To 7
            Usage = CCMilestonesObject.gettoolboxsymbolproperty(CCSymShape(x), "usage")
            SymbolType = Usage
            Dim vertical As Integer = CCLevel(x)
            Try
                ' CCToolboxLevel(x) is replaced with the slot's own CCLevel only when this lookup
                ' does not throw. Otherwise it keeps the value filled by
                ' getcustomsymbolandconnectorbitmapnames.
                Dim vl As Integer = CCMilestonesObject.gettoolboxsymbolproperty(CCLevel(x), "VerticalLevel")
                verticallevel = vl
                CCToolboxLevel(x) = vertical
            Catch ex As Exception
            End Try
            Try
                ' Levels -5 to 5 map to a signed offset from "Middle", and anything outside that
                ' range shows plain "Middle". For example, CCLevel(3) = 2 gives "Middle +2", and
                ' CCLevel(3) = 6 gives "Middle".
                Select Case vertical
                    Case -5
                        VLevel = "Middle -5"
                    Case -4
                        VLevel = "Middle -4"
                    Case -3
                        VLevel = "Middle -3"
                    Case -2
                        VLevel = "Middle -2"
                    Case -1
                        VLevel = "Middle -1"
                    Case 0
                        VLevel = "Middle"
                    Case 1
                        VLevel = "Middle +1"
                    Case 2
                        VLevel = "Middle +2"
                    Case 3
                        VLevel = "Middle +3"
                    Case 4
                        VLevel = "Middle +4"
                    Case 5
                        VLevel = "Middle +5"
                    Case Else
                        VLevel = "Middle"
                End Select
            Catch ex As Exception
            End Try
            Select Case x
                Case 1
                    LabelLevel1.Text = VLevel
                Case 2
                    LabelLevel2.Text = VLevel
                Case 3
                    LabelLevel3.Text = VLevel
                Case 4
                    LabelLevel4.Text = VLevel
                Case 5
                    LabelLevel5.Text = VLevel
                Case 6
                    LabelLevel6.Text = VLevel
                Case 7
                    LabelLevel7.Text = VLevel
            End Select
        Next
        Try

            ' All image and "none" handling below sits in a single Try. Any throw here, such as a
            ' missing bitmap file or an out-of-range index, skips every later step, including the
            ' clearing of slots marked "none".
            btnSymbol1.Image = LoadImageCopy(SymbolBitmapNames(CCSymShape(1)), btnSymbol1.Image)
            btnSymbol2.Image = LoadImageCopy(SymbolBitmapNames(CCSymShape(2)), btnSymbol2.Image)
            btnSymbol3.Image = LoadImageCopy(SymbolBitmapNames(CCSymShape(3)), btnSymbol3.Image)
            btnSymbol4.Image = LoadImageCopy(SymbolBitmapNames(CCSymShape(4)), btnSymbol4.Image)
            btnSymbol5.Image = LoadImageCopy(SymbolBitmapNames(CCSymShape(5)), btnSymbol5.Image)
            btnSymbol6.Image = LoadImageCopy(SymbolBitmapNames(CCSymShape(6)), btnSymbol6.Image)
            btnSymbol7.Image = LoadImageCopy(SymbolBitmapNames(CCSymShape(7)), btnSymbol7.Image)
            ' Only bar types 1 to 31 load an image, even though ConnectorBitmapNames is filled up
            ' to 32. A value of 0 is cleared further down, while 32 or more leaves the button's
            ' existing image in place.
            Dim bCCsymShapeGreaterThanZero1 As Boolean = CCBarType(1) > 0 And CCBarType(1) < 32
            If bCCsymShapeGreaterThanZero1 Then btnConnector1.Image = LoadImageCopy(ConnectorBitmapNames(CCBarType(1)), btnConnector1.Image)
            Dim bCCsymShapeGreaterThanZero2 As Boolean = CCBarType(2) > 0 And CCBarType(2) < 32
            If bCCsymShapeGreaterThanZero2 Then btnConnector2.Image = LoadImageCopy(ConnectorBitmapNames(CCBarType(2)), btnConnector2.Image)
            Dim bCCsymShapeGreaterThanZero3 As Boolean = CCBarType(3) > 0 And CCBarType(3) < 32
            If bCCsymShapeGreaterThanZero3 Then btnConnector3.Image = LoadImageCopy(ConnectorBitmapNames(CCBarType(3)), btnConnector3.Image)
            Dim bCCsymShapeGreaterThanZero4 As Boolean = CCBarType(4) > 0 And CCBarType(4) < 32
            If bCCsymShapeGreaterThanZero4 Then btnConnector4.Image = LoadImageCopy(ConnectorBitmapNames(CCBarType(4)), btnConnector4.Image)
            Dim bCCsymShapeGreaterThanZero5 As Boolean = CCBarType(5) > 0 And CCBarType(5) < 32
            If bCCsymShapeGreaterThanZero5 Then btnConnector5.Image = LoadImageCopy(ConnectorBitmapNames(CCBarType(5)), btnConnector5.Image)
            Dim bCCsymShapeGreaterThanZero6 As Boolean = CCBarType(6) > 0 And CCBarType(6) < 32
            If bCCsymShapeGreaterThanZero6 Then btnConnector6.Image = LoadImageCopy(ConnectorBitmapNames(CCBarType(6)), btnConnector6.Image)
            ' A bar type of 0 removes the connector image and resets the button to the default
            ' background color.
            Dim bTask1BarNone As Boolean = CCBarType(1) = 0
            If bTask1BarNone Then
                btnConnector1.Image = Nothing
                btnConnector1.BackColor = DefaultBackColor
            End If
            Dim bTask2BarNone As Boolean = CCBarType(2) = 0
            If bTask2BarNone Then
                btnConnector2.Image = Nothing
                btnConnector2.BackColor = DefaultBackColor
            End If
            Dim bTask3BarNone As Boolean = CCBarType(3) = 0
            If bTask3BarNone Then
                btnConnector3.Image = Nothing
                btnConnector3.BackColor = DefaultBackColor
            End If
            Dim bTask4BarNone As Boolean = CCBarType(4) = 0
            If bTask4BarNone Then
                btnConnector4.Image = Nothing
                btnConnector4.BackColor = DefaultBackColor
            End If
            Dim bTask5BarNone As Boolean = CCBarType(5) = 0
            If bTask5BarNone Then
                btnConnector5.Image = Nothing
                btnConnector5.BackColor = DefaultBackColor
            End If
            Dim bTask6BarNone As Boolean = CCBarType(6) = 0
            If bTask6BarNone Then
                btnConnector6.Image = Nothing
                btnConnector6.BackColor = DefaultBackColor
            End If

            ' The test is case-insensitive, so "None" also disables the slot, but an empty date
            ' field does not. Disabling slot n for n from 2 to 6 sets CCBarType(n-1) and
            ' CCBarType(n) to 0. For example, "none" in slot 4 zeroes bar types 3 and 4, while
            ' slot 7 zeroes only bar type 6.
            Dim bTaskOneIsNone As Boolean = LCase(CCDateField(1)) = "none"
            If bTaskOneIsNone Then
                btnConnector1.Image = Nothing
                btnSymbol1.Image = Nothing
                LabelLevel1.Text = ""
                VerticalLevelTop1.Text = ""
                LabelDateField1.Text = "none"
            Else
                LabelDateField1.Text = GetFullUpperCaseText(Trim(CCDateField(1)), CCDateField(1))
            End If
            ' Slot 1 changes no bar types, but slot 2 zeroes the bar types on both of its sides. A
            ' "none" in slot 2 therefore clears connector 1 even when slot 1 is in use.
            Dim bTaskTwoIsNone As Boolean = LCase(CCDateField(2)) = "none"
            If bTaskTwoIsNone Then
                btnSymbol2.Image = Nothing
                CCBarType(1) = 0
                CCBarType(2) = 0
                LabelLevel2.Text = ""
                VerticalLevelTop2.Text = ""
                btnConnector1.Image = Nothing
                btnConnector2.Image = Nothing
                LabelDateField2.Text = "none"
            Else
                LabelDateField2.Text = GetFullUpperCaseText(Trim(CCDateField(2)), CCDateField(2))
            End If
            Dim bTaskThreeIsNone As Boolean = LCase(CCDateField(3)) = "none"
            If bTaskThreeIsNone Then
                btnSymbol3.Image = Nothing
                CCBarType(2) = 0
                CCBarType(3) = 0
                btnConnector2.Image = Nothing
                btnConnector3.Image = Nothing
                LabelLevel3.Text = ""
                VerticalLevelTop3.Text = ""
                LabelDateField3.Text = "none"
            Else
                LabelDateField3.Text = GetFullUpperCaseText(Trim(CCDateField(3)), CCDateField(3))
            End If
            Dim bTaskFourIsNone As Boolean = LCase(CCDateField(4)) = "none"
            If bTaskFourIsNone Then
                btnSymbol4.Image = Nothing
                CCBarType(3) = 0
                CCBarType(4) = 0
                btnConnector3.Image = Nothing
                btnConnector4.Image = Nothing
                LabelLevel4.Text = ""
                VerticalLevelTop4.Text = ""
                LabelDateField4.Text = "none"
            Else
                LabelDateField4.Text = GetFullUpperCaseText(Trim(CCDateField(4)), CCDateField(4))
            End If
            Dim bTaskFiveIsNone As Boolean = LCase(CCDateField(5)) = "none"
            If bTaskFiveIsNone Then
                btnSymbol5.Image = Nothing
                CCBarType(4) = 0
                CCBarType(5) = 0
                LabelLevel5.Text = ""
                VerticalLevelTop5.Text = ""
                btnConnector4.Image = Nothing
                btnConnector5.Image = Nothing
                LabelDateField5.Text = "none"
            Else
                LabelDateField5.Text = GetFullUpperCaseText(Trim(CCDateField(5)), CCDateField(5))
            End If
            Dim bTaskSixIsNone As Boolean = LCase(CCDateField(6)) = "none"
            If bTaskSixIsNone Then
                btnSymbol6.Image = Nothing
                CCBarType(5) = 0
                CCBarType(6) = 0
                LabelLevel6.Text = ""
                VerticalLevelTop6.Text = ""
                btnConnector5.Image = Nothing
                btnConnector6.Image = Nothing
                LabelDateField6.Text = "none"
            Else
                LabelDateField6.Text = GetFullUpperCaseText(Trim(CCDateField(6)), CCDateField(6))
            End If
            Dim bTaskSevenIsNone As Boolean = LCase(CCDateField(7)) = "none"
            If bTaskSevenIsNone Then
                CCBarType(6) = 0
                LabelLevel7.Text = ""
                VerticalLevelTop7.Text = ""
                btnSymbol7.Image = Nothing
                btnConnector6.Image = Nothing
                LabelDateField7.Text = "none"
            Else
                LabelDateField7.Text = GetFullUpperCaseText(Trim(CCDateField(7)), CCDateField(7))
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Closing the window takes the same route as Cancel, so the caller form reappears and nothing
    ''' is saved.
    ''' </summary>
    Private Sub frmCustomConstructs_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        CancelCustomConstructsForm()
    End Sub
    ''' <summary>
    ''' The link-task modes use objmilestonesL and every other mode uses objmilestonestemp. Unlike
    ''' the routing Select Case blocks, this comparison goes through LCase and so ignores case.
    ''' </summary>
    Public Sub GetCCMilestonesObject()
        If LCase(ProjectInterfaceType) = "linktaskrowdialog" Or LCase(ProjectInterfaceType) = "linktaskrow" Then
            CCMilestonesObject = objmilestonesL
        Else
            CCMilestonesObject = objmilestonestemp
        End If
        If LCase(ProjectInterfaceType) = "refresh" Then CCMilestonesObject = objmilestonestemp

    End Sub
    ''' <summary>
    ''' The order matters. The object must be selected before the bitmap tables are filled from it,
    ''' and both the tables and the settings must be ready before
    ''' UpdateSymbolsAndBarsCustomConstruct reads them.
    ''' </summary>
    Private Sub frmCustomConstructs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetCCMilestonesObject()
        getsymbolandconnectorbitmapnames()
        ' The first call moves only the location. The second call applies a 20-pixel offset with
        ' the current size, so the net result is, for example, Milesxpos 100 and Milesypos 200
        ' placing the form at 120, 220.
        Me.SetBounds(Milesxpos, Milesypos, 0, 0, BoundsSpecified.Location)
        Me.SetBounds(Milesxpos + 20, Milesypos + 20, Me.Width, Me.Height)
        Dim symbolheight As Integer = btnSymbol1.Height
        Dim symbolwidth As Integer = btnSymbol1.Width
        Dim connectorheight As Integer = btnConnector1.Height
        Dim connectorwidth As Integer = btnConnector1.Width
        getcustomsymbolandconnectorbitmapnames(symbolheight, symbolwidth, connectorheight, connectorwidth)
        getcustomconstructsettings()
        UpdateSymbolsAndBarsCustomConstruct()
        cbPercentCompleteField.Text = GetFullUpperCaseText(percentcompletefield, "Percent Complete")
        ' The template picker stays visible only in modes other than the two link-task modes and
        ' the two refresh modes. These comparisons are case-sensitive.
        If ProjectInterfaceType = "linktaskrowdialog" Or ProjectInterfaceType = "linktaskrow" Then
            btnLoadTemplate.Hide()
            LabelGetTemplate.Hide()
        End If
        If ProjectInterfaceType = "refresh" Or ProjectInterfaceType = "psrefresh" Then
            btnLoadTemplate.Hide()
            LabelGetTemplate.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Fills CCToolboxLevel and ConnectorBitmapNames for indexes 1 to 32, using the connector
    ''' width, and SymbolBitmapNames for indexes 1 to 64, using the symbol height. Index 0 is never
    ''' written. It reselects CCMilestonesObject first, so it always reads from the object that
    ''' matches the current mode.
    ''' </summary>
    Public Sub getcustomsymbolandconnectorbitmapnames(symbolheight As Integer, symbolwidth As Integer, connectorheight As Integer, connectorwidth As Integer)
        GetCCMilestonesObject()
        Dim x As Integer
        For x = 1 To 32
            CCToolboxLevel(x) = CCMilestonesObject.gettoolboxsymbolproperty(x, "VerticalLevel")
        Next
        For x = 1 To 32
            ConnectorBitmapNames(x) = CCMilestonesObject.Getconnectorbitmapex(x, connectorwidth)
        Next
        For x = 1 To 64
            SymbolBitmapNames(x) = CCMilestonesObject.getsymbolbitmapex(x, symbolheight)
        Next
        bTempfilesloaded = True
    End Sub
    ''' <summary>
    ''' Loads a bitmap as an in-memory copy so the file is not held open, and disposes the old
    ''' image when one is given.
    ''' </summary>
    Private Function LoadImageCopy(path As String, old As Image) As Image
        ' The Using block disposes the image loaded from the file once the copy has been made, so
        ' the returned Bitmap does not depend on that file.
        Using img As Image = Image.FromFile(path)
            Dim copy As New Bitmap(img)
            ' The old image is disposed only after the new copy exists. If FromFile throws,
            ' nothing is returned, the caller's assignment does not happen, and the control keeps
            ' its old, undisposed image.
            If old IsNot Nothing Then old.Dispose()
            Return copy
        End Using
    End Function
End Class
