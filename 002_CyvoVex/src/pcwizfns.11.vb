Option Explicit On
Partial Module pcwizfns
    Private Sub settoolboxHorizontalConnectorProperty(ByRef whichconn As Integer, ByRef whichtype As String, ByRef whichchoice As Integer)
        fnname = "settoolboxHorizontalConnectorProperty"
        logthis("1", "settoolboxHorizontalConnectorProperty")

        Try

            ' whichchoice is ByRef, so a clamped value is also written back to the caller's
            ' variable.
            Select Case whichtype
                Case "type"
                    ' A connector type outside 1 to 64 becomes 1.
                    If whichchoice < 1 Or whichchoice > 64 Then
                        whichchoice = 1
                    End If
                Case "FillPattern"
                    If whichchoice < 1 Or whichchoice > 57 Then
                        whichchoice = 1
                    End If
                ' VB Case does not fall through, so outlinecolor, like fillcolor, is passed on
                ' without a range check.
                Case "outlinecolor"
                Case "linePattern"
                    ' A line pattern outside 1 to 26 becomes 26, not 1.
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
    ''' Colors go through the same engine property call with no range check.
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
                    ' A symbol type outside 1 to 128 becomes 1.
                    If whichchoice < 1 Or whichchoice > 128 Then
                        whichchoice = 1
                    End If
                Case "verticallevel"
                    ' A vertical level outside 0 to 2 becomes 0.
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

            objmilestonestemp.settoolboxsymbolproperty( _
                                            whichsymbol, whichtype, whichchoice)

        Catch ex As Exception
            logerrormessage("E1", "settoolboxsymbolcolor")
        End Try
    End Sub
    ''' <summary>
    ''' Copies the chart to the clipboard as a bitmap and puts that one Image object on every wizard
    ''' screen already opened for the current mode.
    ''' </summary>
    Public Sub refreshpictures()
        fnname = "refreshpictures"
        logthis("1", "refreshpictures")

        Dim mi As Image = Nothing
        ' In builtin mode no preview is made until the chart types screen has been initialized.
        If frmMainWindow.whichmain = "builtin" And bChartTypesInitialized = False Then
            Exit Sub
        End If

        bNeedtoShowPreview = True
        Dim currentop As String

        Try
            If bNeedtoShowPreview = False Then
                Exit Sub
            End If
            ' Custom templates and the three coded templates keep their page size, and every other
            ' case has pagesizex and pagesizey forced first.
            If frmMainWindow.whichmain <> "customtemplate" Then
                If ptemplatename <> "codedsymbolsandbars" And ptemplatename <> "codedoutlined" And ptemplatename <> "codedsymbolsandbars2" Then
                    objmilestonestemp.setpagesize(pagesizex, pagesizey)
                End If
            End If
            currentop = "copybitmaptoclipboard"
            ' The clipboard is cleared first so that an image left there earlier cannot be read
            ' back below as the new preview.
            My.Computer.Clipboard.Clear()
            ' The publishing options are set right before the copy so the bitmap is made with
            ' them.
            objmilestonestemp.SetInternetPublishingOptions(2, "0", 1, 1, 1, 1, "DDTest", 70, 2, 1, 1, 1, 1, 1, 1, 1)
            objmilestonestemp.copybitmaptoclipboard(1)
            currentop = "ctype"
        Catch ex As Exception
            logerrormessage("E1", "refreshpictures")
            Exit Sub
        End Try

        ' Repeats until the clipboard yields an image. Each pass makes up to 10 tries that copy
        ' the chart again, pause with waitloop, read the clipboard and pause again. A read that
        ' throws is logged and the loop carries on.
        While mi Is Nothing
            Try
                mi = My.Computer.Clipboard.GetImage()
                For x = 1 To 10
                    If mi IsNot Nothing Then
                        Exit While
                    End If
                    objmilestonestemp.copybitmaptoclipboard(1)
                    ' The pause argument is 1 when waitlooplength is below 1 and 2 otherwise.
                    If waitlooplength < 1 Then
                        waitloop(1)
                    Else
                        waitloop(2)
                    End If
                    mi = My.Computer.Clipboard.GetImage()
                    If waitlooplength < 1 Then
                        waitloop(1)
                    Else
                        waitloop(2)
                    End If
                Next
            Catch ex As Exception
                logerrormessage("E2", "refreshpictures")
            End Try
        End While

        currentop = "select case"
        ' XML files update every initialized screen in one list. Other files choose the screens by
        ' WhichMain.
        If bIsFileXML = True Then
            Try
                If bTitleInitialized = True Then
                    frmTitle.picture3.Image = mi
                End If
                If bChooseSymbologyInitialized = True Then
                    frmChooseSymbology.Schedulepic.Image = mi
                End If
                If bChartTypesInitialized = True Then
                    If bIsFileXML = True Then
                        frmcharttypesxml.picture1.Image = mi
                    Else
                        frmChartTypes.picture1.Image = mi
                    End If
                End If
                If bSymbologyOptionsInitialized = True Then
                    frmSymbologyOptions.Schedulepic.Image = mi
                End If
                If bChooseColumnsInitialized = True Then
                    frmchoosecolumns.picture1.Image = mi
                End If
                If bDataGraphInitialized = True Then
                    ' Both data graph screens share one initialized flag.
                    frmDatagraphs.Picture3.Image = mi
                    FrmDataGraph2.Picture3.Image = mi
                End If
                If bStopsInitialized = True Then
                    frmstops.picture6.Image = mi
                End If
                If bChartTextInitialized = True Then
                    frmChartText.picture3.Image = mi
                End If
                If bFinalOptionsInitialized = True Then
                    frmFinalOptions.picture2.Image = mi
                End If
                If bFinalOptions2Initialized = True Then
                    frmFinalOptions2.picture2.Image = mi
                End If
            Catch ex As Exception
                logerrormessage("E3", "refreshpictures")
            End Try
        Else
            Try
                Select Case WhichMain
                    Case "wizard"
                        If bTitleInitialized = True Then
                            frmTitle.picture3.Image = mi
                        End If
                        If bChooseSymbologyInitialized = True Then
                            frmChooseSymbology.Schedulepic.Image = mi
                        End If

                        If bSymbologyOptionsInitialized = True Then
                            frmSymbologyOptions.Schedulepic.Image = mi
                        End If
                        If bChooseColumnsInitialized = True Then
                            frmchoosecolumns.picture1.Image = mi
                        End If
                        If bDataGraphInitialized = True Then
                            frmDatagraphs.Picture3.Image = mi
                            FrmDataGraph2.Picture3.Image = mi
                        End If
                        If bStopsInitialized = True Then
                            frmstops.picture6.Image = mi
                        End If
                        If bChartTextInitialized = True Then
                            frmChartText.picture3.Image = mi
                        End If
                        If bFinalOptionsInitialized = True Then
                            frmFinalOptions.picture2.Image = mi
                        End If
                        If bFinalOptions2Initialized = True Then
                            frmFinalOptions2.picture2.Image = mi
                        End If
                    Case "customtemplate"
                        If bCustom1Initialized = True Then
                            FrmCustom1.picture2.Image = mi
                        End If
                        If bCustomOptionsInitialized = True Then
                            frmCustomOptions.picture2.Image = mi
                        End If
                        If bCodedInitialized = True Then
                            frmCoded.picture1.Image = mi
                            frmCodedSymbols.picture1.Image = mi
                        End If
                    Case "coded"
                        currentop = "6"
                        frmCoded.picture1.Image = mi
                        frmCodedSymbols.picture1.Image = mi
                        currentop = "7"
                        If bFinalOptionsInitialized = True Then
                            frmFinalOptions.picture2.Image = mi
                        End If
                        If bChartTextInitialized = True Then
                            frmChartText.picture3.Image = mi
                        End If
                        currentop = "8"

                        If bCodedInitialized = True Then
                            frmcodedsymbolswithslips.picture2.Image = mi
                        End If
                    Case "builtin"
                        If bTitleInitialized = True Then
                            frmTitle.picture3.Image = mi
                        End If
                        If bChartTextInitialized = True Then
                            frmChartText.picture3.Image = mi
                        End If
                        If bFinalOptionsInitialized = True Then
                            frmFinalOptions.picture2.Image = mi
                        End If
                        If bIsFileXML = True Then
                            If bChartTypesInitialized = True Then
                                frmcharttypesxml.picture1.Image = mi
                            End If
                        Else
                            If bChartTypesInitialized = True Then
                                frmChartTypes.picture1.Image = mi
                            End If
                        End If
                        If bSymbologyOptionsInitialized = True Then
                            frmSymbologyOptions.Schedulepic.Image = mi
                        End If
                End Select
            Catch ex As Exception
                logerrormessage("E4", "refreshpictures")
            End Try
        End If

        ' This block runs for every file type and mode, after the mode-specific assignments above.
        Try
            currentop = "9"
            If bFinalOptions2Initialized = True Then
                frmFinalOptions2.picture2.Image = mi
            End If
            currentop = "10"
            frmcodedsymbolswithslips.picture2.Image = mi
            currentop = "11"

            currentop = "12"

            frmFinalOptions.picture2.Image = mi
        Catch ex As Exception
            logerrormessage("E5", "refreshpictures")
        End Try
    End Sub

  
    ''' <summary>
    ''' Reads the stored value with a default of "0". Only 1 checks the box, so a stored 2 leaves it
    ''' unchecked but is still returned. If the read throws, 0 is returned.
    ''' </summary>
    Public Function SetCheckBoxValue(ByVal whichcontrol As CheckBox, ByVal registrystring As String) As Integer
        Dim returnvalue As Integer = 0
        fnname = "SetCheckBoxValue"
        logthis("1", "SetCheckBoxValue")

        Dim defaultvalue As String
        Try

            defaultvalue = "0"
            returnvalue = getregistrysettinginteger(registrystring,
                                                defaultvalue)

            whichcontrol.CheckState =
                                                CheckState.Unchecked
            If returnvalue = 1 Then
                whichcontrol.CheckState =
                                                    CheckState.Checked
            End If

        Catch ex As Exception
            defaultvalue = "E1"
            logerrormessage(defaultvalue, "SetCheckBoxValue")
        End Try
        Return returnvalue
    End Function
    ''' <summary>
    ''' Saves 1 for checked and 0 otherwise. Str puts a leading space before non-negative numbers,
    ''' so the registry gets " 1" or " 0".
    ''' </summary>
    Public Function getradiobuttonvalue(ByVal whichcontrol As RadioButton, ByVal registrystring As String) As Integer
        Dim returnvalue As Integer = 0
        fnname = "getradiobuttonvalue"
        logthis("1", "getradiobuttonvalue")

        'get current value for a given radio button

        Dim newval As String
        Try
            If whichcontrol.Checked Then
                returnvalue = 1
            End If
            newval = Str(returnvalue)
            saveregistrysetting(registrystring, newval)

        Catch ex As Exception
            newval = "E1"
            logerrormessage(newval, "getradiobuttonvalue")
        End Try
        Return returnvalue
    End Function

    ''' <summary>
    ''' Only CheckState.Checked counts, so an indeterminate box is saved as 0.
    ''' </summary>
    Public Function getcheckboxvalue(ByVal whichcontrol As CheckBox, ByVal registrystring As String) As Integer

        fnname = "getcheckboxvalue"
        logthis("1", "getcheckboxvalue")
        Dim returnvalue As Integer = 0

        Dim newval As String
        Try
            If whichcontrol.CheckState = CheckState.Checked Then
                returnvalue = 1
            End If
            newval = Str(returnvalue)
            saveregistrysetting(registrystring, newval)

        Catch ex As Exception
            newval = "E1"
            logerrormessage(newval, "getcheckboxvalue")
        End Try
        Return returnvalue
    End Function

    Public Sub refreshsymbology(ByRef firstpicture As PictureBox)
        fnname = "refreshsymbology"
        logthis("1", "refreshsymbology")
        Try
            objmilestonestemp.copybitmaptoclipboard(1)
            Dim dat As System.Windows.Forms.IDataObject = My.Computer.Clipboard.GetDataObject
            ' If the clipboard holds no bitmap, the symbology picture keeps its old image.
            If dat.GetDataPresent(System.Windows.Forms.DataFormats.Bitmap) Then
                frmChooseSymbology.Schedulepic.Image = CType(My.Computer.Clipboard.GetData(System.Windows.Forms.DataFormats.Bitmap), Image)
                frmChooseSymbology.Schedulepic.Hide()
                frmChooseSymbology.Schedulepic.Show()
            End If


        Catch ex As Exception
            Dim whatwhere As String = "E1"
            logerrormessage(whatwhere, "refreshsymbology")
        End Try
    End Sub
    Public Sub refreshstatusform(ByRef instring As String)
        fnname = "refreshstatusform"
        logthis("1", "refreshstatusform")
        Try
            ' Falls back to the main milestones object when no temporary one has been set yet.
            If objmilestonestemp Is Nothing Then
                objmilestonestemp = pcwizmain.objmilestones
            End If
            ' Every status message is prefixed with "ESC to Cancel-".
            objmilestonestemp.setstatusmessage("ESC to Cancel-" & instring)

        Catch ex As Exception
            Dim whatwhere As String
            whatwhere = "E1"
            logerrormessage(whatwhere, "refreshstatusform")
        End Try
    End Sub
    ''' <summary>
    ''' Compares only the short runtime type name, so a boxed Date returns True. Nothing throws
    ''' inside GetType, which is logged, and False is returned.
    ''' </summary>
    Public Function MDateChk(ByVal objectin As Object) As Boolean
        fnname = "MDateChk"
        logthis("1", "MDateChk")
        Dim returnvalue As Boolean = False
        Try

            Dim tstring As String
            tstring = LCase(objectin.GetType().Name)
            If LCase(objectin.GetType().Name) = "datetime" Then
                returnvalue = True
            End If
        Catch ex As Exception
            Dim whatwhere As String = "E1"
            logerrormessage(whatwhere, "MDateChk")
        End Try
        Return returnvalue
    End Function


    Public Sub checkfornewpage()
        'makes sure that if going to a new row, will take place on a new page if necessary
        fnname = "checkfornewpage"
        logthis("1", "checkfornewpage")
        Dim newpage As Integer
        Try
            If LinesPerPage < 2 Then
                'if nothing specified in registry, put in a default
                LinesPerPage = 12
            End If
            ' The page is Fix((row - 1) / LinesPerPage) + 1. With 12 lines per page, rows 1 to 12
            ' give page 1 and row 13 gives page 2. Row 0 gives Fix(-1/12) = 0, so page 1.
            newpage = SmarterC1INT(Fix((currentrow - 1) / LinesPerPage) + 1)
            ' The page only moves forward, so a lower row never returns to an earlier page.
            If newpage > MPCcyvovexmain.currentpage Then
                With MPCcyvovexmain.objmilestones
                    .setcurrentpage(newpage)
                End With
                MPCcyvovexmain.currentpage = newpage
            End If
        Catch ex As Exception
            Dim whatwhere As String = "E1"
            logerrormessage(whatwhere, "checkfornewpage")
        End Try
    End Sub
    Public Sub ClearLegend()
        With MPCcyvovexmain.objmilestones
            'clear any legend- from this module, it is called
            'with future versions of legend stuff- don't know how yet
            Try
                .setlegendproperty("ClearLegend", 0, 0)
            Catch ex As Exception
                Dim whatwhere As String = "E1"
                logerrormessage(whatwhere, "ClearLegend")
            End Try
        End With
    End Sub

    Public Sub putschedulebackaftersymbology()
        fnname = "putschedulebackaftersymbology"
        logthis("1", "putschedulebackaftersymbology")
        '  marked symbol size does a symbol, if say they change symbol size of one
        'puts global options back after symbol size change

        Try
            ' Only plausible saved values are restored: more than 5 lines per page, and a symbol
            ' size strictly between 0.2 and 5. Otherwise the current setting stays.
            If savelinesperpage > 5 Then
                objmilestonestemp.setlinesperpage(savelinesperpage)
            End If
            If SaveSymbolSize > 0.2 And SaveSymbolSize < 5 Then
                objmilestonestemp.setglobalsymbolsize(SaveSymbolSize)
            End If
            objmilestonestemp.setmiscproperty("ShowPageNumber", 1)
            objmilestonestemp.setmiscproperty("ShowCurrentDate", 1)
            ' The legend height is restored with no check, so it is 0 if Savelegendheight was
            ' never set.
            objmilestonestemp.SetLegendHeight(Savelegendheight)

            ' Redraws the previews so they show the restored settings.
            refreshpictures()
        Catch ex As Exception
            Dim whatwhere As String
            whatwhere = "E1"
            logerrormessage(whatwhere, "putschedulebackaftersymbology")
        End Try
    End Sub
    Public Sub getschedreadyforsymbology()
        ' Shows the symbology picture first, then refreshes every open preview from the chart.
        frmChooseSymbology.showsymbologypic()
        refreshpictures()
    End Sub


End Module
