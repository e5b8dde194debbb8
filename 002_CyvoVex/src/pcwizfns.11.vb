' Checks toolbox connector and symbol settings against fixed ranges before passing them to
' objmilestonestemp, and passes color settings on unchecked. It also loads a bitmap that
' objmilestonestemp copies to the clipboard into the symbology wizard's picture, and clears the
' legend on the main objmilestones. Each routine except ClearLegend first sets fnname and logs its
' own name. On any exception, each routine logs "E1" with its name and carries on.
Option Explicit On
Partial Module pcwizfns
    ''' <summary>
    ''' whichchoice is ByRef, so a reset value goes back to the caller as well as on to
    ''' objmilestonestemp; a type of 70 becomes 1.
    ''' </summary>
    Private Sub settoolboxHorizontalConnectorProperty(ByRef whichconn As Integer, ByRef whichtype As String, ByRef whichchoice As Integer)
        fnname = "settoolboxHorizontalConnectorProperty"
        logthis("1", "settoolboxHorizontalConnectorProperty")

        Try

            Select Case whichtype
                Case "type"
                    If whichchoice < 1 Or whichchoice > 64 Then
                        whichchoice = 1
                    End If
                Case "FillPattern"
                    If whichchoice < 1 Or whichchoice > 57 Then
                        whichchoice = 1
                    End If
                ' VB Select Case has no fall-through, so outlinecolor, like fillcolor below,
                ' passes through unchanged.
                Case "outlinecolor"
                Case "linePattern"
                    ' An out-of-range line pattern resets to 26, not 1; a value of 0 becomes 26.
                    If whichchoice < 1 Or whichchoice > 26 Then
                        whichchoice = 26
                    End If
                Case "fillcolor"
                    
            End Select
            objmilestonestemp.settoolboxHorizontalConnectorProperty(whichconn, whichtype, whichchoice)


        Catch ex As Exception
            logerrormessage("E1", "settoolboxHorizontalConnectorProperty")
        End Try
    End Sub
    ''' <summary>
    ''' Nothing is range-checked here; the value goes to the same connector property routine, with
    ''' whichtype naming the property.
    ''' </summary>
    Private Sub settoolboxHorizontalConnectorColor(ByRef whichconn As Integer, ByRef whichtype As String, ByRef whichchoice As Integer)

        fnname = "settoolboxHorizontalConnectorColor"
        logthis("1", "settoolboxHorizontalConnectorColor")

        Try

            objmilestonestemp.settoolboxHorizontalConnectorProperty( _
                                            whichconn, whichtype, whichchoice)

        Catch ex As Exception
            logerrormessage("E1", "settoolboxHorizontalConnectorColor")
        End Try
    End Sub
    Private Sub settoolboxsymbolproperty(ByRef whichsymbol As Integer, ByRef whichtype As String, ByRef whichchoice As Integer)
        fnname = "settoolboxsymbolproperty"
        logthis("1", "settoolboxsymbolproperty")
        Try
            Select Case whichtype
                Case "type"
                    If whichchoice < 1 Or whichchoice > 128 Then
                        whichchoice = 1
                    End If
                Case "verticallevel"
                    ' Vertical level allows only 0 to 2; a value of 3 becomes 0.
                    If whichchoice < 0 Or whichchoice > 2 Then
                        whichchoice = 0
                    End If
            End Select
            objmilestonestemp.settoolboxsymbolproperty(whichsymbol, whichtype, whichchoice)
        Catch ex As Exception
            logerrormessage("E1", "settoolboxsymbolproperty")
        End Try
    End Sub
    Private Sub settoolboxsymbolcolor(ByRef whichsymbol As Integer, ByRef whichtype As String, ByRef whichchoice As Integer)

        fnname = "settoolboxsymbolcolor"
        logthis("1", "settoolboxsymbolcolor")

        Try

            ' Colors reach objmilestonestemp through the symbol property routine, without the
            ' checks above.
            objmilestonestemp.settoolboxsymbolproperty( _
                                            whichsymbol, whichtype, whichchoice)

        Catch ex As Exception
            logerrormessage("E1", "settoolboxsymbolcolor")
        End Try
    End Sub

  


    ''' <summary>
    ''' The image comes back through the system clipboard, so anything the clipboard held before is
    ''' overwritten.
    ''' </summary>
    Public Sub refreshsymbology(ByRef firstpicture As PictureBox)
        fnname = "refreshsymbology"
        logthis("1", "refreshsymbology")
        Try
            objmilestonestemp.copybitmaptoclipboard(1)
            Dim dat As System.Windows.Forms.IDataObject = My.Computer.Clipboard.GetDataObject
            ' If no bitmap is on the clipboard, Schedulepic keeps its earlier image.
            If dat.GetDataPresent(System.Windows.Forms.DataFormats.Bitmap) Then
                FormWizardChooseSymbology.Schedulepic.Image = CType(My.Computer.Clipboard.GetData(System.Windows.Forms.DataFormats.Bitmap), Image)
                ' Hiding and then showing the control makes it repaint with the new image.
                FormWizardChooseSymbology.Schedulepic.Hide()
                FormWizardChooseSymbology.Schedulepic.Show()
            End If


        Catch ex As Exception
            Dim whatwhere As String = "E1"
            logerrormessage(whatwhere, "refreshsymbology")
        End Try
    End Sub


    Public Sub ClearLegend()
        With MPCcyvovexmain.objmilestones
            'clear any legend- from this module, it is called
            'with future versions of legend stuff- don't know how yet
            Try
                ' This acts on the main objmilestones, not the objmilestonestemp copy the toolbox
                ' routines change.
                .setlegendproperty("ClearLegend", 0, 0)
            Catch ex As Exception
                Dim whatwhere As String = "E1"
                logerrormessage(whatwhere, "ClearLegend")
            End Try
        End With
    End Sub



End Module
