' Lets the user choose which connector bitmap, if any, goes on one of six bar buttons of
' FormCustomConstructs. WhichCustomConstructConnector picks the slot, and CCBarType stores the
' chosen index for each slot. On load the stored index sets the radio buttons and the up-down
' control, and their change handlers load the matching file from ConnectorBitmapNames as a preview
' in BTNBar1. Finishing writes the index back to CCBarType and either gives the parent's matching
' button the same preview Image object or clears that button. Cancelling, finishing or closing
' hides this form and shows FormCustomConstructs again rather than disposing it, so barnumber
' keeps its value between showings.
Option Explicit On


Public Class FormCustomConstructsChooseBar
    ''' <summary>
    ''' Last connector index chosen here, with 0 meaning none; the radio handler uses it to restore
    ''' the up-down value when switching back to a connector.
    ''' </summary>
    Private barnumber As Integer
    Private Sub BTNCancel_Click(sender As Object, e As EventArgs)
        Me.Hide()
        FormCustomConstructs.Show()
    End Sub

    ''' <summary>
    ''' Previews the up-down's index in BTNBar1. A value of 0 uses the shared image of the
    ''' noconnector control, and any other value loads a new Image from that index's file. The old
    ''' preview is captured first and released only after the new one is in place. If the file is
    ''' missing or the index is out of range, the error is logged and the preview stays as it was.
    ''' </summary>
    Private Sub UPDOWNToolbox1_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox1.ValueChanged
        Try
            Dim whichbar As Integer = Convert.ToInt32(Me.UPDOWNToolbox1.Value)
            Dim previous As Image = Me.BTNBar1.Image
            If whichbar = 0 Then
                Me.BTNBar1.Image = Me.noconnector.Image
            Else
                Me.BTNBar1.Image = Image.FromFile(ConnectorBitmapNames(whichbar))
            End If
            ReleasePreview(previous)
        Catch ex As System.Exception
            logerrormessage("E1", "codedselect2Toolbox1_ValueChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Disposes a replaced preview only when nothing still paints it. The image is kept if it is
    ''' empty, is still the current preview, is the shared no-connector image, or is the very object
    ''' a parent bar button received on finishing. Disposing any of those would leave a control
    ''' drawing a disposed image.
    ''' </summary>
    Private Sub ReleasePreview(ByVal previous As Image)
        If previous Is Nothing OrElse previous Is Me.BTNBar1.Image OrElse previous Is Me.noconnector.Image Then Return
        For Each shown As Image In New Image() {FormCustomConstructs.BTNBar1.Image, FormCustomConstructs.BTNBar2.Image,
                                                 FormCustomConstructs.BTNBar3.Image, FormCustomConstructs.BTNBar4.Image,
                                                 FormCustomConstructs.BTNBar5.Image, FormCustomConstructs.BTNBar6.Image}
            If shown Is previous Then Return
        Next
        previous.Dispose()
    End Sub
    ''' <summary>
    ''' Closing the window from its frame also returns to the parent form.
    ''' </summary>
    Private Sub FormCustomConstructsChooseBar_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Hide()
        FormCustomConstructs.Show()
    End Sub

    Private Sub FormCustomConstructsChooseBar_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try

            ' Reads the stored index for the slot being edited. A positive value is shown as
            ' BTNBar1's background and selected in the controls, and anything else counts as no
            ' connector.
            Dim thischoice As Integer = CCBarType(WhichCustomConstructConnector)
            If thischoice > 0 Then
                Me.BTNBar1.BackgroundImage = Image.FromFile(ConnectorBitmapNames(thischoice))
                ' If RBNoConnector was checked, clearing it runs its handler: that enables the
                ' up-down, sets it to barnumber (1 when still 0) and loads the preview. Setting
                ' the value to thischoice afterwards fires ValueChanged when the two differ. For
                ' example, with thischoice 3 and barnumber 0, the preview goes to connector 1 and
                ' then to connector 3, releasing connector 1's image.
                Me.RBNoConnector.Checked = False
                Me.RBChooseConnector.Checked = True
                Me.UPDOWNToolbox1.Value = thischoice
            Else
                Me.BTNBar1.BackgroundImage = Me.noconnector.Image
                Me.RBChooseConnector.Checked = False
                ' Checking RBNoConnector runs its handler, which empties the preview and disables
                ' the up-down.
                Me.RBNoConnector.Checked = True
                ' Turns a negative stored index into 0, so later reads see the usual no-connector
                ' value.
                CCBarType(WhichCustomConstructConnector) = 0
            End If

        Catch ex As System.Exception
            logerrormessage("E1", "frmCustomConstructsChooseBar_Load")
        End Try

    End Sub

    Private Sub RBNoConnector_CheckedChanged(sender As Object, e As EventArgs) Handles RBNoConnector.CheckedChanged
        Try

            If Me.RBNoConnector.Checked Then
                BTNBar1.Image = Nothing
                Me.UPDOWNToolbox1.Enabled = False
            Else
                Me.UPDOWNToolbox1.Enabled = True
                ' Switching to a connector with no earlier choice starts at connector 1. Otherwise
                ' the last index is restored and its file is loaded directly into the preview.
                If barnumber = 0 Then
                    barnumber = 1
                    Me.UPDOWNToolbox1.Value = 1
                End If
                Me.UPDOWNToolbox1.Value = barnumber
                BTNBar1.Image = Image.FromFile(ConnectorBitmapNames(barnumber))
            End If

        Catch ex As System.Exception
            logerrormessage("E1", "rbNoConnector_CheckedChanged")
        End Try
    End Sub

    Private Sub FormCustomConstructsChooseBar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        '       position the form slightly offset from the custom constructs form

        Dim parentLeft, parentTop As Integer
        ' Any failure while positioning is ignored, and the form stays where it was.
        Try

            parentLeft = FormCustomConstructs.Left
            parentTop = FormCustomConstructs.Top
            Me.Left = parentLeft + 10
            Me.Top = parentTop + 10

        Catch ex As Exception
        End Try
    End Sub

    Private Sub BTNCancel_Click_1(sender As Object, e As EventArgs)
        Me.Hide()
        FormCustomConstructs.Show()
    End Sub

    ''' <summary>
    ''' Does the same steps as HANDLEOK: it stores the choice for the current slot, updates the
    ''' matching parent button and returns to the parent form.
    ''' </summary>
    Private Sub BTNOK_Click_1(sender As Object, e As EventArgs)
        Try
            If Me.RBNoConnector.Checked Then
                barnumber = 0
            Else
                barnumber = Convert.ToInt32(Me.UPDOWNToolbox1.Value)
            End If
            CCBarType(WhichCustomConstructConnector) = (barnumber)
            Select Case WhichCustomConstructConnector
                Case 1
                    If barnumber = 0 Then
                        FormCustomConstructs.BTNBar1.Image = Nothing
                        FormCustomConstructs.BTNBar1.BackColor = Control.DefaultBackColor
                    Else
                        FormCustomConstructs.BTNBar1.Image = Me.BTNBar1.Image
                    End If
                Case 2
                    If barnumber = 0 Then
                        FormCustomConstructs.BTNBar2.Image = Nothing
                        FormCustomConstructs.BTNBar2.BackColor = Control.DefaultBackColor
                    Else
                        FormCustomConstructs.BTNBar2.Image = Me.BTNBar1.Image
                    End If
                Case 3
                    If barnumber = 0 Then
                        FormCustomConstructs.BTNBar3.Image = Nothing
                        FormCustomConstructs.BTNBar3.BackColor = Control.DefaultBackColor
                    Else
                        FormCustomConstructs.BTNBar3.Image = Me.BTNBar1.Image
                    End If
                Case 4
                    If barnumber = 0 Then
                        FormCustomConstructs.BTNBar4.Image = Nothing
                        FormCustomConstructs.BTNBar4.BackColor = Control.DefaultBackColor
                    Else
                        FormCustomConstructs.BTNBar4.Image = Me.BTNBar1.Image
                    End If
                Case 5
                    If barnumber = 0 Then
                        FormCustomConstructs.BTNBar5.Image = Nothing
                        FormCustomConstructs.BTNBar5.BackColor = Control.DefaultBackColor
                    Else
                        FormCustomConstructs.BTNBar5.Image = Me.BTNBar1.Image
                    End If
                Case 6
                    If barnumber = 0 Then
                        FormCustomConstructs.BTNBar6.Image = Nothing
                        FormCustomConstructs.BTNBar6.BackColor = Control.DefaultBackColor
                    Else
                        FormCustomConstructs.BTNBar6.Image = Me.BTNBar1.Image
                    End If
            End Select

            Me.Hide()
            FormCustomConstructs.Show()


        Catch ex As System.Exception
            logerrormessage("E1", "frmCustomConstructsChooseBar_OK")
        End Try
    End Sub

    Private Sub TXTCancel_Click(sender As Object, e As EventArgs)
        Me.Hide()
        FormCustomConstructs.Show()
    End Sub

    ''' <summary>
    ''' Commits the dialog's choice for the slot in WhichCustomConstructConnector.
    ''' </summary>
    Private Sub HANDLEOK()
        Try
            ' The radio button decides between none and a connector, so a leftover value in the
            ' disabled up-down is ignored.
            If Me.RBNoConnector.Checked Then
                barnumber = 0
            Else
                barnumber = Convert.ToInt32(Me.UPDOWNToolbox1.Value)
            End If
            ' CCBarType is updated for any slot value, but only slots 1 to 6 have a parent button
            ' to update.
            CCBarType(WhichCustomConstructConnector) = (barnumber)
            Select Case WhichCustomConstructConnector
                Case 1
                    ' Index 0 clears the parent button's image and restores the default back
                    ' colour. Otherwise the button gets the same Image object as the preview, not
                    ' a copy, which is why ReleasePreview will not dispose an image a parent
                    ' button shows. For example, slot 4 with connector 7 stores CCBarType(4) = 7
                    ' and puts the preview on FormCustomConstructs.BTNBar4.
                    If barnumber = 0 Then
                        FormCustomConstructs.BTNBar1.Image = Nothing
                        FormCustomConstructs.BTNBar1.BackColor = Control.DefaultBackColor
                    Else
                        FormCustomConstructs.BTNBar1.Image = BTNBar1.Image
                    End If
                Case 2
                    If barnumber = 0 Then
                        FormCustomConstructs.BTNBar2.Image = Nothing
                        FormCustomConstructs.BTNBar2.BackColor = Control.DefaultBackColor
                    Else
                        FormCustomConstructs.BTNBar2.Image = BTNBar1.Image
                    End If

                Case 3
                    If barnumber = 0 Then
                        FormCustomConstructs.BTNBar3.Image = Nothing
                        FormCustomConstructs.BTNBar3.BackColor = Control.DefaultBackColor
                    Else
                        FormCustomConstructs.BTNBar3.Image = BTNBar1.Image
                    End If
                Case 4
                    If barnumber = 0 Then
                        FormCustomConstructs.BTNBar4.Image = Nothing
                        FormCustomConstructs.BTNBar4.BackColor = Control.DefaultBackColor
                    Else
                        FormCustomConstructs.BTNBar4.Image = BTNBar1.Image
                    End If
                Case 5
                    If barnumber = 0 Then
                        FormCustomConstructs.BTNBar5.Image = Nothing
                        FormCustomConstructs.BTNBar5.BackColor = Control.DefaultBackColor
                    Else
                        FormCustomConstructs.BTNBar5.Image = BTNBar1.Image
                    End If

                Case 6
                    If barnumber = 0 Then
                        FormCustomConstructs.BTNBar6.Image = Nothing
                        FormCustomConstructs.BTNBar6.BackColor = Control.DefaultBackColor
                    Else
                        FormCustomConstructs.BTNBar6.Image = BTNBar1.Image
                    End If
            End Select

            ' Hiding rather than closing keeps this form and its preview alive for the next edit.
            ' If an earlier step throws, the error is logged and the form stays open.
            Me.Hide()
            FormCustomConstructs.Show()


        Catch ex As System.Exception
            logerrormessage("E1", "frmCustomConstructsChooseBar_OK")
        End Try
    End Sub

    Private Sub TXTHelp_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Cancelling leaves CCBarType and the parent buttons unchanged.
    ''' </summary>
    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        Me.Hide()
        FormCustomConstructs.Show()
    End Sub

    ''' <summary>
    ''' Finishing commits the choice through HANDLEOK.
    ''' </summary>
    Private Sub WIZFINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        HANDLEOK()
    End Sub
End Class
