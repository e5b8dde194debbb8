' Shows and edits a custom construct's seven symbol rows and six connector bars, keeping no state
' of its own: every value is read from or written to arrays on MPCWizMain.
' Getcustomsymbolandconnectorbitmapnames picks the milestones object through GetCCMilestonesObject
' and fills the level and bitmap name tables. UpdateSymbolsAndBarsCustomConstruct then indexes
' those tables by each row's shape and each bar's type to fill the row controls and button
' pictures. The code treats bar n as joining symbol rows n and n+1, so a date field of "none"
' clears the connectors on both sides of its symbol. Clicking a bar records its number and opens
' the choose-bar form, OK saves and opens the next form for the interface type, and Cancel or
' closing runs the cancel routine.
Partial Public Class FormCustomConstructs
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Refreshes the form in two passes. A loop over rows 1 to 7 fills the text controls. Then one
    ''' guarded block sets the pictures, clears unset connectors, and shows or hides rows by their
    ''' date field. The symbol arrays are read at indexes 1 to 7 and the bar arrays at 1 to 6, so
    ''' they must reach those bounds. CCMilestonesObject is used here without being selected, so it
    ''' relies on an earlier GetCCMilestonesObject call.
    ''' </summary>
    Public Sub UpdateSymbolsAndBarsCustomConstruct()
        Dim BTNSymbolHeight As Int32 = BTNSymbol1.Height
        Dim BTNSymbolWidth As Int32 = BTNSymbol1.Width
        Dim Lev As Int32
        Dim levstring As String = "Middle"
        Dim i As Int32
        Dim symboltype As String
        Dim sztempshape As Int32
        'Retrieve symbol shape
        For i = 1 To 7
            ' The usage property is looked up by the row's shape number and shown unchanged in the
            ' row's type box.
            symboltype = MPCWizMain.CCMilestonesObject.GetToolboxSymbolProperty(MPCWizMain.CCSymShape(i), "usage")
            Lev = MPCWizMain.CCLevel(i)
            ' If the VerticalLevel lookup or its conversion to Int32 throws, CCToolboxLevel(i)
            ' keeps whatever it held before. Only a lookup that succeeds copies the row's own
            ' level into it.
            Try
                sztempshape = MPCWizMain.CCMilestonesObject.GetToolboxSymbolProperty(MPCWizMain.CCLevel(i), "VerticalLevel")
                MPCWizMain.CCToolboxLevel(i) = Lev
            Catch ex As Exception
                'Use the custom construct symbol level
            End Try
            Try
                ' Levels -5 to 5 map to a label relative to the middle: 3 gives "Middle +3" and -2
                ' gives "Middle -2". Any other value, such as 9, shows as plain "Middle", while
                ' CCLevel still holds the real number.
                Select Case Lev
                    Case -5
                        levstring = "Middle -5"
                    Case -4
                        levstring = "Middle -4"
                    Case -3
                        levstring = "Middle -3"
                    Case -2
                        levstring = "Middle -2"
                    Case -1
                        levstring = "Middle -1"
                    Case 0
                        levstring = "Middle"
                    Case 1
                        levstring = "Middle +1"
                    Case 2
                        levstring = "Middle +2"
                    Case 3
                        levstring = "Middle +3"
                    Case 4
                        levstring = "Middle +4"
                    Case 5
                        levstring = "Middle +5"
                    Case Else
                        levstring = "Middle"
                End Select
            Catch ex As Exception

            End Try


            ' Each row has its own set of named controls, so the counter picks the row by case,
            ' and row i always reads index i of the text, note and level arrays.
            Select Case i
                Case 1
                    Symbol1Level.Text = levstring
                    ' Text is filled for all seven rows, including those whose date field is none.
                    ' The second pass only hides those rows, so hidden controls still hold these
                    ' values.
                    Symbol1Text1.Text = MPCWizMain.CCSymText1(i)
                    Symbol1Text2.Text = MPCWizMain.CCSymText2(i)
                    Symbol1Text3.Text = MPCWizMain.CCSymText3(i)
                    Symbol1Note.Text = MPCWizMain.CCSymbolNote(i)
                    Symbol1Type.Text = symboltype ' The type of symbol. Should be a milestone symbol
                Case 2
                    Symbol2Level.Text = levstring
                    Symbol2Text1.Text = MPCWizMain.CCSymText1(i)
                    Symbol2Text2.Text = MPCWizMain.CCSymText2(i)
                    Symbol2Text3.Text = MPCWizMain.CCSymText3(i)
                    Symbol2Note.Text = MPCWizMain.CCSymbolNote(i)
                    Symbol2Type.Text = symboltype
                Case 3
                    Symbol3Level.Text = levstring
                    Symbol3Text1.Text = MPCWizMain.CCSymText1(i)
                    Symbol3Text2.Text = MPCWizMain.CCSymText2(i)
                    Symbol3Text3.Text = MPCWizMain.CCSymText3(i)
                    Symbol3Note.Text = MPCWizMain.CCSymbolNote(i)
                    Symbol3Type.Text = symboltype
                Case 4
                    Symbol4Level.Text = levstring
                    Symbol4Text1.Text = MPCWizMain.CCSymText1(i)
                    Symbol4Text2.Text = MPCWizMain.CCSymText2(i)
                    Symbol4Text3.Text = MPCWizMain.CCSymText3(i)
                    Symbol4Note.Text = MPCWizMain.CCSymbolNote(i)
                    Symbol4Type.Text = symboltype
                Case 5
                    Symbol5Level.Text = levstring
                    Symbol5Text1.Text = MPCWizMain.CCSymText1(i)
                    Symbol5Text2.Text = MPCWizMain.CCSymText2(i)
                    Symbol5Text3.Text = MPCWizMain.CCSymText3(i)
                    Symbol5Note.Text = MPCWizMain.CCSymbolNote(i)
                    Symbol5Type.Text = symboltype
                Case 6
                    Symbol6Level.Text = levstring
                    Symbol6Text1.Text = MPCWizMain.CCSymText1(i)
                    Symbol6Text2.Text = MPCWizMain.CCSymText2(i)
                    Symbol6Text3.Text = MPCWizMain.CCSymText3(i)
                    Symbol6Note.Text = MPCWizMain.CCSymbolNote(i)
                    Symbol6Type.Text = symboltype
                Case 7
                    Symbol7Level.Text = levstring
                    Symbol7Text1.Text = MPCWizMain.CCSymText1(i)
                    Symbol7Text2.Text = MPCWizMain.CCSymText2(i)
                    Symbol7Text3.Text = MPCWizMain.CCSymText3(i)
                    Symbol7Note.Text = MPCWizMain.CCSymbolNote(i)
                    Symbol7Type.Text = symboltype
            End Select
        Next i
        ' Every image load and every date field step shares this one Try. A load whose file is
        ' missing or unreadable keeps the button's previous picture and the later steps still run.
        ' An index outside a name table silently skips everything after it, including the
        ' visibility changes and the DateField texts.
        Try
            ' Symbol 1 shows its shape as the button's BackgroundImage, while symbols 2 to 7 use
            ' Image, so code that clears or replaces symbol 1 must touch BackgroundImage. Each
            ' result is written back to the property it came from, because LoadImageUnlocked
            ' disposes the picture it replaces.
            BTNSymbol1.BackgroundImage = LoadImageUnlocked(MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(1)), BTNSymbol1.BackgroundImage)
            BTNSymbol2.Image = LoadImageUnlocked(MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(2)), BTNSymbol2.Image)
            BTNSymbol3.Image = LoadImageUnlocked(MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(3)), BTNSymbol3.Image)
            BTNSymbol4.Image = LoadImageUnlocked(MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(4)), BTNSymbol4.Image)
            BTNSymbol5.Image = LoadImageUnlocked(MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(5)), BTNSymbol5.Image)
            BTNSymbol6.Image = LoadImageUnlocked(MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(6)), BTNSymbol6.Image)
            BTNSymbol7.Image = LoadImageUnlocked(MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(7)), BTNSymbol7.Image)
            ' Now, update connectors if there are custom connectors defined from the toolbox. Otherwise, use default connectors
            If MPCWizMain.CCBarType(1) > 0 And MPCWizMain.CCBarType(1) < 32 Then
                BTNBar1.Image = LoadImageUnlocked(MPCWizMain.ConnectorBitmapNames(MPCWizMain.CCBarType(1)), BTNBar1.Image)
            End If
            If MPCWizMain.CCBarType(2) > 0 And MPCWizMain.CCBarType(2) < 32 Then
                BTNBar2.Image = LoadImageUnlocked(MPCWizMain.ConnectorBitmapNames(MPCWizMain.CCBarType(2)), BTNBar2.Image)
            End If
            If MPCWizMain.CCBarType(3) > 0 And MPCWizMain.CCBarType(3) < 32 Then
                BTNBar3.Image = LoadImageUnlocked(MPCWizMain.ConnectorBitmapNames(MPCWizMain.CCBarType(3)), BTNBar3.Image)
            End If
            If MPCWizMain.CCBarType(4) > 0 And MPCWizMain.CCBarType(4) < 32 Then
                BTNBar4.Image = LoadImageUnlocked(MPCWizMain.ConnectorBitmapNames(MPCWizMain.CCBarType(4)), BTNBar4.Image)
            End If
            If MPCWizMain.CCBarType(5) > 0 And MPCWizMain.CCBarType(5) < 32 Then
                BTNBar5.Image = LoadImageUnlocked(MPCWizMain.ConnectorBitmapNames(MPCWizMain.CCBarType(5)), BTNBar5.Image)
            End If
            If MPCWizMain.CCBarType(6) > 0 And MPCWizMain.CCBarType(6) < 32 Then
                BTNBar6.Image = LoadImageUnlocked(MPCWizMain.ConnectorBitmapNames(MPCWizMain.CCBarType(6)), BTNBar6.Image)
            End If
            'If this date field has not been set then clear the bar image, symbol image and the corresponding date field
            If MPCWizMain.CCBarType(1) = 0 Then
                BTNBar1.Image = Nothing
                BTNBar1.BackColor = SystemColors.Control
            End If
            If MPCWizMain.CCBarType(2) = 0 Then
                BTNBar2.Image = Nothing
                BTNBar2.BackColor = SystemColors.Control
            End If
            If MPCWizMain.CCBarType(3) = 0 Then
                BTNBar3.Image = Nothing
                BTNBar3.BackColor = SystemColors.Control
            End If
            If MPCWizMain.CCBarType(4) = 0 Then
                BTNBar4.Image = Nothing
                BTNBar4.BackColor = SystemColors.Control
            End If
            If MPCWizMain.CCBarType(5) = 0 Then
                BTNBar5.Image = Nothing
                BTNBar5.BackColor = SystemColors.Control
            End If
            If MPCWizMain.CCBarType(6) = 0 Then
                BTNBar6.Image = Nothing
                BTNBar6.BackColor = SystemColors.Control
            End If
            ' Date fields are compared case-insensitively but untrimmed, so "NONE" counts as unset
            ' while " none" does not. Row 1 only loses its pictures here. Its text controls are
            ' never hidden, and CCBarType(1) is not zeroed by this branch.
            If LCase(MPCWizMain.CCDateField(1)) = "none" Then
                BTNBar1.Image = Nothing
                BTNSymbol1.BackgroundImage = Nothing
                DateField1.Text = "none"
            Else
                DateField1.Text = MPCWizMain.GetFullUpperCaseText(Trim(MPCWizMain.CCDateField(1)), MPCWizMain.CCDateField(1))
            End If
            ' A date field of none for row k clears both bars touching symbol k, that is k-1 and
            ' k, and zeroes their types in MPCWizMain. The change therefore persists into later
            ' refreshes and into any code that reads CCBarType. For row 2 that means BTNBar1 and
            ' BTNBar2. The row's controls are hidden here and shown again by the else branch.
            If LCase(MPCWizMain.CCDateField(2)) = "none" Then
                BTNBar1.Image = Nothing
                BTNBar2.Image = Nothing
                BTNSymbol2.Image = Nothing
                MPCWizMain.CCBarType(1) = 0
                MPCWizMain.CCBarType(2) = 0
                Symbol2Level.Visible = False
                Symbol2VerticalLevelLabel.Visible = False
                Symbol2Note.Visible = False
                Symbol2TextLabel.Visible = False
                Symbol2NoteLabel.Visible = False
                Symbol2Text1.Visible = False
                Symbol2Text2.Visible = False
                Symbol2Text3.Visible = False
                Symbol2Type.Visible = False
                Symbol2TypeLabel.Visible = False
                DateField2.Text = "none"
            Else
                DateField2.Text = MPCWizMain.GetFullUpperCaseText(Trim(MPCWizMain.CCDateField(2)), MPCWizMain.CCDateField(2))
                Symbol2Level.Visible = True
                Symbol2VerticalLevelLabel.Visible = True
                Symbol2Note.Visible = True
                Symbol2TextLabel.Visible = True
                Symbol2NoteLabel.Visible = True
                Symbol2Text1.Visible = True
                Symbol2Text2.Visible = True
                Symbol2Text3.Visible = True
                Symbol2Type.Visible = True
                Symbol2TypeLabel.Visible = True
            End If
            ' Each row also clears the bar on its left, so a none here removes bar 2 even when row
            ' 2 has a date. A connector picture survives only when the rows at both of its ends
            ' have date fields.
            If LCase(MPCWizMain.CCDateField(3)) = "none" Then
                BTNBar2.Image = Nothing
                BTNBar3.Image = Nothing
                BTNSymbol3.Image = Nothing
                MPCWizMain.CCBarType(2) = 0
                MPCWizMain.CCBarType(3) = 0
                DateField3.Text = "none"
                Symbol3Level.Visible = False
                Symbol3VerticalLevelLabel.Visible = False
                Symbol3Note.Visible = False
                Symbol3TextLabel.Visible = False
                Symbol3NoteLabel.Visible = False
                Symbol3Text1.Visible = False
                Symbol3Text2.Visible = False
                Symbol3Text3.Visible = False
                Symbol3Type.Visible = False
                Symbol3TypeLabel.Visible = False
            Else
                DateField3.Text = MPCWizMain.GetFullUpperCaseText(Trim(MPCWizMain.CCDateField(3)), MPCWizMain.CCDateField(3))
                Symbol3Level.Visible = True
                Symbol3VerticalLevelLabel.Visible = True
                Symbol3Note.Visible = True
                Symbol3TextLabel.Visible = True
                Symbol3NoteLabel.Visible = True
                Symbol3Text1.Visible = True
                Symbol3Text2.Visible = True
                Symbol3Text3.Visible = True
                Symbol3Type.Visible = True
                Symbol3TypeLabel.Visible = True
            End If
            ' For example, field 4 set to none clears symbol 4, BTNBar3 and BTNBar4 and sets
            ' CCBarType(3) and CCBarType(4) to 0.
            If LCase(MPCWizMain.CCDateField(4)) = "none" Then
                BTNSymbol4.Image = Nothing
                BTNBar3.Image = Nothing
                BTNBar4.Image = Nothing
                MPCWizMain.CCBarType(3) = 0
                MPCWizMain.CCBarType(4) = 0
                DateField4.Text = "none"
                Symbol4Level.Visible = False
                Symbol4VerticalLevelLabel.Visible = False
                Symbol4Note.Visible = False
                Symbol4TextLabel.Visible = False
                Symbol4NoteLabel.Visible = False
                Symbol4Text1.Visible = False
                Symbol4Text2.Visible = False
                Symbol4Text3.Visible = False
                Symbol4Type.Visible = False
                Symbol4TypeLabel.Visible = False
            Else
                DateField4.Text = MPCWizMain.GetFullUpperCaseText(Trim(MPCWizMain.CCDateField(4)), MPCWizMain.CCDateField(4))
                Symbol4Level.Visible = True
                Symbol4VerticalLevelLabel.Visible = True
                Symbol4Note.Visible = True
                Symbol4TextLabel.Visible = True
                Symbol4NoteLabel.Visible = True
                Symbol4Text1.Visible = True
                Symbol4Text2.Visible = True
                Symbol4Text3.Visible = True
                Symbol4Type.Visible = True
                Symbol4TypeLabel.Visible = True
            End If
            If LCase(MPCWizMain.CCDateField(5)) = "none" Then
                BTNBar4.Image = Nothing
                BTNBar5.Image = Nothing
                BTNSymbol5.Image = Nothing
                MPCWizMain.CCBarType(4) = 0
                MPCWizMain.CCBarType(5) = 0
                DateField5.Text = "none"
                Symbol5Level.Visible = False
                Symbol5VerticalLevelLabel.Visible = False
                Symbol5Note.Visible = False
                Symbol5TextLabel.Visible = False
                Symbol5NoteLabel.Visible = False
                Symbol5Text1.Visible = False
                Symbol5Text2.Visible = False
                Symbol5Text3.Visible = False
                Symbol5Type.Visible = False
                Symbol5TypeLabel.Visible = False
            Else
                DateField5.Text = MPCWizMain.GetFullUpperCaseText(Trim(MPCWizMain.CCDateField(5)), MPCWizMain.CCDateField(5))
                Symbol5Level.Visible = True
                Symbol5VerticalLevelLabel.Visible = True
                Symbol5Note.Visible = True
                Symbol5TextLabel.Visible = True
                Symbol5NoteLabel.Visible = True
                Symbol5Text1.Visible = True
                Symbol5Text2.Visible = True
                Symbol5Text3.Visible = True
                Symbol5Type.Visible = True
                Symbol5TypeLabel.Visible = True
            End If
            If LCase(MPCWizMain.CCDateField(6)) = "none" Then
                BTNSymbol6.Image = Nothing
                BTNBar5.Image = Nothing
                BTNBar6.Image = Nothing
                MPCWizMain.CCBarType(5) = 0
                MPCWizMain.CCBarType(6) = 0
                DateField6.Text = "none"
                Symbol6Level.Visible = False
                Symbol6VerticalLevelLabel.Visible = False
                Symbol6Note.Visible = False
                Symbol6TextLabel.Visible = False
                Symbol6NoteLabel.Visible = False
                Symbol6Text1.Visible = False
                Symbol6Text2.Visible = False
                Symbol6Text3.Visible = False
                Symbol6Type.Visible = False
                Symbol6TypeLabel.Visible = False
            Else
                DateField6.Text = MPCWizMain.GetFullUpperCaseText(Trim(MPCWizMain.CCDateField(6)), MPCWizMain.CCDateField(6))
                Symbol6Level.Visible = True
                Symbol6VerticalLevelLabel.Visible = True
                Symbol6Note.Visible = True
                Symbol6TextLabel.Visible = True
                Symbol6NoteLabel.Visible = True
                Symbol6Text1.Visible = True
                Symbol6Text2.Visible = True
                Symbol6Text3.Visible = True
                Symbol6Type.Visible = True
                Symbol6TypeLabel.Visible = True
            End If
            ' Row 7 has no bar to its right, so a none here clears and zeroes bar 6 only.
            If LCase(MPCWizMain.CCDateField(7)) = "none" Then
                MPCWizMain.CCBarType(6) = 0
                BTNSymbol7.Image = Nothing
                BTNBar6.Image = Nothing
                DateField7.Text = "none"
                Symbol7Level.Visible = False
                Symbol7VerticalLevelLabel.Visible = False
                Symbol7Note.Visible = False
                Symbol7TextLabel.Visible = False
                Symbol7NoteLabel.Visible = False
                Symbol7Text1.Visible = False
                Symbol7Text2.Visible = False
                Symbol7Text3.Visible = False
                Symbol7Type.Visible = False
                Symbol7TypeLabel.Visible = False
            Else
                Symbol7Level.Visible = True
                Symbol7VerticalLevelLabel.Visible = True
                Symbol7Note.Visible = True
                Symbol7TextLabel.Visible = True
                Symbol7NoteLabel.Visible = True
                Symbol7Text1.Visible = True
                Symbol7Text2.Visible = True
                Symbol7Text3.Visible = True
                Symbol7Type.Visible = True
                Symbol7TypeLabel.Visible = True
                DateField7.Text = MPCWizMain.GetFullUpperCaseText(Trim(MPCWizMain.CCDateField(7)), MPCWizMain.CCDateField(7))
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads the file through a read-only stream and copies it into a new Bitmap. The file is
    ''' therefore released when the Using blocks end, instead of staying open for the life of the
    ''' picture, as an image from Image.FromStream needs. On success the replaced picture is
    ''' disposed and the copy is returned. On any failure, such as a missing path or an unreadable
    ''' file, previous is returned as it was and is not disposed.
    ''' </summary>
    Private Function LoadImageUnlocked(path As String, previous As Image) As Image
        Try
            Using fs As New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Using img As Image = Image.FromStream(fs)
                    ' Assigning to the function name sets the return value without leaving the
                    ' function, so the dispose step below still runs. The Return in the Catch
                    ' exits before reaching it.
                    LoadImageUnlocked = New Bitmap(img)
                End Using
            End Using
        Catch ex As Exception
            Return previous
        End Try
        ' previous is disposed only after the copy exists, so a failed load never leaves the
        ' control without its old picture. Callers must store the result where previous was, since
        ' a disposed image can't be drawn.
        If previous IsNot Nothing Then previous.Dispose()
    End Function

    ''' <summary>
    ''' Closing the window takes the same cancel path as the Cancel button.
    ''' </summary>
    Private Sub FRMCustomConstructs_FormClosed(sender As Object, e As FormClosedEventArgs)
        CancelCustomConstructsForm()
    End Sub

    ''' <summary>
    ''' Chooses which milestones object the construct lookups use, by the project interface type
    ''' compared in lower case. Either link type selects the linking object, and every other type,
    ''' refresh included, selects the temporary object.
    ''' </summary>
    Public Sub GetCCMilestonesObject()
        If LCase(MPCMainA.ProjectInterfaceType) = "linktaskrowdialog" Or LCase(MPCMainA.ProjectInterfaceType) = "linktaskrow" Then
            MPCWizMain.CCMilestonesObject = MPCMainA.objMilestonesLinking
        Else
            MPCWizMain.CCMilestonesObject = MPCWizMain.objmilestonestemp
        End If
        If LCase(MPCMainA.ProjectInterfaceType) = "refresh" Then
            MPCWizMain.CCMilestonesObject = MPCWizMain.objmilestonestemp
        End If

    End Sub

    ''' <summary>
    ''' Fills the shared tables that UpdateSymbolsAndBarsCustomConstruct indexes. Toolbox levels and
    ''' connector bitmap names are filled for entries 1 to 32, and symbol bitmap names for entries 1
    ''' to 64 at the given symbol height. The milestones object is selected first so every lookup
    ''' goes to the same object. bTempfilesloaded is set only when all three loops finish. An
    ''' exception leaves the flag unchanged and the tables partly filled, with only a debug message
    ''' as a trace.
    ''' </summary>
    Public Sub Getcustomsymbolandconnectorbitmapnames(symbolheight As Int32)
        GetCCMilestonesObject()
        Try
            Dim i As Int32
            For i = 1 To 32
                ' This writes CCToolboxLevel by toolbox entry number, the same array the refresh
                ' loop writes by row number, so running this after a refresh replaces entries 1 to
                ' 7.
                MPCWizMain.CCToolboxLevel(i) = MPCWizMain.CCMilestonesObject.GetToolboxSymbolProperty(i, "VerticalLevel")
            Next i
            For i = 1 To 32
                ' The refresh loads connector pictures only for bar types below 32, so entry 32 is
                ' filled here but never shown there.
                MPCWizMain.ConnectorBitmapNames(i) = MPCWizMain.CCMilestonesObject.Getconnectorbitmapex(i, 0, 1)
            Next i
            For i = 1 To 64
                MPCWizMain.SymbolBitmapNames(i) = MPCWizMain.CCMilestonesObject.Getsymbolbitmapex(i, symbolheight)
            Next i
            MPCWizMain.bTempfilesloaded = True
        Catch ex As Exception
            MPCWizFns.Dodebugmessage("1", "Getcustomsymbolandconnectorbitmapnames")
        End Try

    End Sub

    ''' <summary>
    ''' The bar number goes into MPCWizMain before SetConnectorProperties runs and before the
    ''' choose-bar form opens, and it is the only record this handler leaves of which connector was
    ''' clicked. This form is hidden rather than closed, so its controls keep their values until it
    ''' is shown again.
    ''' </summary>
    Private Sub BTNBar1_Click(sender As Object, e As EventArgs) Handles BTNBar1.Click
        ' Determine which bar is being selected for formatting. Now connectorbarnumber = 1
        MPCWizMain.WhichCustomConstructConnector = 1
        ' Set the properties in the controls so that the current connector properties are accessible.
        SetConnectorProperties()
        ' Now hide the FormCustomConstructs and open the Format Connectors - Choose bar form.
        Me.Hide()
        FormCustomConstructsChooseBar.Show()
        'Put the newly show form to the appropriate position.
        SetWindowPosbar()

    End Sub
    Private Sub BTNBar2_Click(sender As Object, e As EventArgs) Handles BTNBar2.Click
        ' Determine which bar is being selected for formatting. Now connectorbarnumber = 2
        MPCWizMain.WhichCustomConstructConnector = 2
        ' Set the properties in the controls so that the current connector properties are accessible.
        SetConnectorProperties()
        ' Now hide the FormCustomConstructs and open the Format Connectors - Choose bar form.
        Me.Hide()
        FormCustomConstructsChooseBar.Show()
        'Put the newly show form to the appropriate position.
        SetWindowPosbar()

    End Sub

    Private Sub BTNBar3_Click(sender As Object, e As EventArgs) Handles BTNBar3.Click
        ' Determine which bar is being selected for formatting. Now connectorbarnumber = 3
        MPCWizMain.WhichCustomConstructConnector = 3
        ' Set the properties in the controls so that the current connector properties are accessible.
        SetConnectorProperties()
        ' Now hide the FormCustomConstructs and open the Format Connectors - Choose bar form.
        Me.Hide()
        FormCustomConstructsChooseBar.Show()
        'Put the newly show form to the appropriate position.
        SetWindowPosbar()

    End Sub

    Private Sub BTNBar4_Click(sender As Object, e As EventArgs) Handles BTNBar4.Click
        ' Determine which bar is being selected for formatting. Now connectorbarnumber = 4
        MPCWizMain.WhichCustomConstructConnector = 4
        ' Set the properties in the controls so that the current connector properties are accessible.
        SetConnectorProperties()
        ' Now hide the FormCustomConstructs and open the Format Connectors - Choose bar form.
        Me.Hide()
        FormCustomConstructsChooseBar.Show()
        'Put the newly show form to the appropriate position.
        SetWindowPosbar()

    End Sub

    Private Sub BTNBar5_Click(sender As Object, e As EventArgs) Handles BTNBar5.Click
        ' Determine which bar is being selected for formatting. Now connectorbarnumber = 5
        MPCWizMain.WhichCustomConstructConnector = 5
        ' Set the properties in the controls so that the current connector properties are accessible.
        SetConnectorProperties()
        ' Now hide the FormCustomConstructs and open the Format Connectors - Choose bar form.
        Me.Hide()
        FormCustomConstructsChooseBar.Show()
        'Put the newly show form to the appropriate position.
        SetWindowPosbar()

    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to BTNBar6 and sets bar number 6.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles BTNBar6.Click
        ' Determine which bar is being selected for formatting. Now connectorbarnumber = 6
        MPCWizMain.WhichCustomConstructConnector = 6
        ' Set the properties in the controls so that the current connector properties are accessible.
        SetConnectorProperties()
        ' Now hide the FormCustomConstructs and open the Format Connectors - Choose bar form.
        Me.Hide()
        FormCustomConstructsChooseBar.Show()
        'Put the newly show form to the appropriate position.
        SetWindowPosbar()

    End Sub

    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        CancelCustomConstructsForm()
    End Sub

    ''' <summary>
    ''' Settings are saved before the form hides and the next step opens. The interface type is
    ''' matched exactly here, case included, unlike in GetCCMilestonesObject.
    ''' </summary>
    Private Sub WIZOKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZOKBUTTON.Click
        SaveCustomConstructSettings()
        Me.Hide()

        ' Both link types return to the task-linking form, and the three refresh types go to the
        ' append options form. Any other value, including a link type written in different case
        ' such as "LinkTaskRow", continues to FormWizardChooseSymbology.
        Select Case MPCMainA.ProjectInterfaceType
            Case "linktaskrow"
                FormLinkToProjectTasks.Show()
            Case "linktaskrowdialog"
                FormLinkToProjectTasks.Show()
            Case "refresh"
                FormAppendTaskOptions.Show()
            Case "psrefresh", "psrefreshmenu"
                FormAppendTaskOptions.Show()
            Case Else
                FormWizardChooseSymbology.Show()
        End Select
    End Sub


End Class
