' Keeps the wizard's preview pictures, logging and a few chart and project-view helpers in one
' place, working through the shared chart objects objmilestones and objmilestonestemp and
' module-wide flags. Refreshpictures asks the temporary chart to copy its page to the clipboard,
' retries until Clipboardpagepicture returns an image, then hands that one image to whichever
' wizard forms WhichMain and the initialized flags select. Every helper sets FNname and, on an
' exception, calls Logerrormessage with a short tag, which writes to the chart's debug log and
' swallows its own failures. The checkbox and radio helpers move a control's state to or from a
' stored setting as 0 or 1.
Partial Module MPCWizFns
    Sub Clearoutschedule(ByRef scheduleobject As Object)
        FNname = "clearoutschedule"
        Try
            Dim x As Object
            Dim pagenum%
            Dim numberlines%
            Dim i%
            x = scheduleobject
            ' Pages are deleted from the highest number down to 1, so the page numbers still to be
            ' visited stay valid as later pages go.
            pagenum = SmartStringToInt(x.getnumberofpages, 1)
            If pagenum > 0 Then
                For i = pagenum To 1 Step -1
                    x.setcurrentpage(i)
                    x.deletecurrentpage()
                Next i
            Else
                numberlines = SmartStringToInt(x.getnumberoflines, 1)
                ' With no pages, task lines are removed only when there is more than one. They go
                ' from the last one down, as the pages do.
                If numberlines > 1 Then
                    For i = numberlines To 1 Step -1
                        x.deletetaskline(i)
                    Next i
                End If
            End If
            ' Any failure in the page or line deletions leaves the rest undone and is only logged
            ' as E1.
            x = Nothing
        Catch ex As Exception
            Dim msgstring As String
            msgstring = "E1"
            Logerrormessage(msgstring, "clearoutschedule")
        End Try
    End Sub ' clearoutschedule


    ''' <summary>
    ''' Called from inside a Catch block, so Err still describes the exception being handled when
    ''' the details are written.
    ''' </summary>
    Sub Logerrormessage(ByRef msgstring As String, FNname As String)
        Dim errorstring As String
        ' For example, FNname "getrgbcolor" with tag "E1" logs " in function: getrgbcolor E1"
        ' under a "******" marker line.
        errorstring = " in function: " & FNname & " " & msgstring
        Try
            If objmilestones IsNot Nothing Then
                Try
                    objmilestones.AddDebugLogEntry("******")
                    objmilestones.AddDebugLogEntry(errorstring)
                    ' The description is added only when it is longer than 10 characters.
                    If Len(Err.Description) > 10 Then
                        objmilestones.AddDebugLogEntry("error string: " & Err.Description)
                    End If
                    ' For this one Err.Number the lost-connection message is logged and shown, and
                    ' CleanupAndEnd is called.
                    If Err.Number = -2147467259 Then
                        objmilestones.AddDebugLogEntry("Connection to Microsoft Project file has been lost.  ")
                        DoStandardMessageBox("Connection to the Microsoft Project file has been lost. ")
                        CleanupAndEnd()
                    End If
                Catch ex As Exception


                End Try ' external adddebuglogentry error catch
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes only while bDebugging is True, tagging the entry with the calling function's name;
    ''' Logthis2 below writes unconditionally.
    ''' </summary>
    Sub Logthis(whattolog As String, functionX As String)
        If bDebugging = True Then
            Try
                If objmilestones Is Nothing Then
                    Exit Sub
                End If
                objmilestones.AddDebugLogEntry(" loggingM: " & whattolog & " | fn: " & functionX)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Sub Logthis2(whattolog As String)
        Try
            If objmilestones Is Nothing Then
                Exit Sub
            End If
            objmilestones.AddDebugLogEntry(whattolog)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes a dashed line and then a blank line, to split sections of the debug log.
    ''' </summary>
    Sub Logseparator()
        Logthis2(" ---------------------------------------------")
        Logthis2(" ")
    End Sub

    ' The page picture that copybitmaptoclipboard put on the clipboard. Mono's clipboard gives no image
    ' back to the program that put it there: the page is then read from the picture the chart object saves.
    Function Clipboardpagepicture() As Image
        ' Returns Nothing when neither the clipboard nor the saved file gives a picture, which
        ' makes Refreshpictures try again.
        Dim imp As Image = My.Computer.Clipboard.GetImage()
        Dim picturefile As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "cyvovexpreview.png")
        If imp Is Nothing Then
            objmilestonestemp.saveemf(picturefile)
            ' The bytes are read into memory first, so the returned Image does not keep the
            ' temporary file open and the next save can overwrite it.
            If System.IO.File.Exists(picturefile) Then imp = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(picturefile)))
        End If
        Return imp
    End Function
    Sub Refreshpictures()
        FNname = "refreshpictures"
        Dim i As Integer
        Dim imp As Image
        Dim [ctype] As String
        Dim msgstring As String
        'Note:  following must be kept up updated with each new wizard form with a preview window
        imp = Nothing
        ' In builtin mode nothing is drawn until the chart-types form is initialized.
        If WhichMain = "builtin" And bChartTypesInitialized = False Then
            Exit Sub ' don't refresh yet
        End If
        bNeedtoShowPreview = True
        Try
            If bNeedtoShowPreview = False Then
                Exit Sub
            End If
            ' Page size is restored for every mode except customtemplate, and not for the three
            ' coded template names.
            If WhichMain <> "customtemplate" Then
                If ptemplatename <> "codedsymbolsandbars" And ptemplatename <> "codedoutlined" _
             And ptemplatename <> "codedsymbolsandbars2" Then
                    objmilestonestemp.setpagesize(pagesizex, pagesizey) 'restore this
                End If
            End If
            [ctype] = "copybitmaptoclipboard"
            ' The clipboard is cleared first, so an image left there earlier can't be mistaken for
            ' the new page.
            My.Computer.Clipboard.Clear()
            objmilestonestemp.SetInternetPublishingOptions(2, "0", 1, 1, 1, 1, "DDTest", 70, 2, 1, 1, 1, 1, 1, 1, 1)
            objmilestonestemp.copybitmaptoclipboard(1)
            [ctype] = "ctype"
        Catch ex As Exception
            msgstring = "E1"
            Logerrormessage(msgstring, "refreshpictures")
            ' If the copy itself fails, no form is touched and the previous pictures stay.
            Exit Sub
        End Try
        ' The outer loop repeats until an image is obtained, so the code after it always has a
        ' non-Nothing imp.
        Do
            Try
                imp = Clipboardpagepicture()

                ' If the clipboard does not contain an image object, imp will be
                ' set to nothing.

                For i = 1 To 10
                    If Not (imp Is Nothing) Then
                        Exit For
                    End If
                    objmilestonestemp.copybitmaptoclipboard(1)
                    If waitlooplength < 1 Then
                        Waitloop(1)
                    Else
                        Waitloop(2)
                    End If
                    imp = Clipboardpagepicture()
                    If waitlooplength < 1 Then
                        Waitloop(1)
                    Else
                        Waitloop(2)
                    End If
                Next
            Catch ex As Exception
                msgstring = "E2"
                Logerrormessage(msgstring, "refreshpictures")
            End Try
        Loop Until Not (imp Is Nothing)

        ' Only forms whose initialized flag is True get the picture, except in coded mode, where
        ' the two coded forms are always set; a new preview form must be added to the matching
        ' case.
        Try
            ' Any WhichMain value not listed here updates none of these forms.
            Select Case WhichMain
                Case Is = "wizard"
                    If bTitleInitialized = True Then
                        FormWizardChartTitle.Picture3.Image = imp
                    End If
                    If bChooseSymbologyInitialized = True Then
                        FormWizardChooseSymbology.Schedulepic.Image = imp
                    End If
                    If bSymbologyOptionsInitialized = True Then
                        FormWizardSymbologyOptions.Schedulepic.Image = imp
                    End If
                    If bChooseColumnsInitialized = True Then
                        FormWizardChooseColumns.Picture1.Image = imp
                    End If
                    If bDataGraphInitialized = True Then
                        FormWizardDatagraphs.Picture3.Image = imp
                    End If
                    If bDataGraphInitialized = True Then
                        FormWizardDataGraph2.Picture3.Image = imp
                    End If
                    If bStopsInitialized = True Then
                        FormWizardStoplights.Picture6.Image = imp
                    End If
                    If bFinalOptionsInitialized = True Then
                        FormWizardScheduleLayoutOptions.Picture2.Image = imp
                    End If
                    If bFinalOptions2Initialized = True Then
                        FormWizardColorTheme.picture2.Image = imp
                    End If
                    If bChartTextInitialized = True Then
                        FormWizardAddText.PictureBox1.Image = imp
                    End If
                Case Is = "customtemplate"
                    If bCustom1Initialized = True Then
                        FormWizardCustomTemplate.Picture2.Image = imp
                    End If
                    If bCustomOptionsInitialized = True Then
                        FormWizardCustomOptions.Picture2.Image = imp
                    End If
                    If bChartTextInitialized = True Then
                        FormWizardAddText.PictureBox1.Image = imp
                    End If
                    If bCodedInitialized = True Then
                        FormWizardCodedMain.Picture1.Image = imp
                        FormWizardCodedSymbolsNew.picture1.Image = imp
                    End If
                Case Is = "coded"
                    [ctype] = "6"
                    FormWizardCodedMain.Picture1.Image = imp
                    FormWizardCodedSymbolsNew.picture1.Image = imp
                    [ctype] = "7"
                    If bFinalOptionsInitialized = True Then
                        FormWizardScheduleLayoutOptions.Picture2.Image = imp
                    End If
                    If bChartTextInitialized = True Then
                        FormWizardAddText.PictureBox1.Image = imp
                    End If
                    [ctype] = "8"
                    If bCodedInitialized = True Then
                        FormCodedSymbolsWithSlips.picture2.Image = imp
                    End If
                Case Is = "builtin"
                    If bTitleInitialized = True Then
                        FormWizardChartTitle.Picture3.Image = imp
                    End If
                    If bFinalOptionsInitialized = True Then
                        FormWizardScheduleLayoutOptions.Picture2.Image = imp
                    End If
                    If bChartTypesInitialized = True Then
                        FormWizardChartTypes.Picture1.Image = imp
                    End If
                    If bChartTextInitialized = True Then
                        FormWizardAddText.PictureBox1.Image = imp
                    End If
                    If bSymbologyOptionsInitialized = True Then
                        FormWizardSymbologyOptions.Schedulepic.Image = imp
                    End If
            End Select
        Catch ex As Exception
            msgstring = "E4"
            Logerrormessage(msgstring, "refreshpictures")

        End Try
        ' This block runs for every mode and sets the slips form and the layout form without
        ' checking their flags; an exception here skips the assignments after it and is logged as
        ' E5.
        Try
            [ctype] = "9"
            If bFinalOptions2Initialized = True Then
                FormWizardColorTheme.picture2.Image = imp
            End If
            [ctype] = "10"
            FormCodedSymbolsWithSlips.picture2.Image = imp
            [ctype] = "11"

            [ctype] = "12"
            FormWizardScheduleLayoutOptions.Picture2.Image = imp
        Catch ex As Exception
            msgstring = "E5"
            Logerrormessage(msgstring, "refreshpictures")

        End Try
    End Sub 'refreshpictures

    ''' <summary>
    ''' Moves a stored setting into a checkbox: the control is checked only when the stored integer
    ''' is 1, and every other value leaves it unchecked.
    ''' </summary>
    Function SetCheckBoxValue(whichcontrol As CheckBox, registrystring As String) As Integer
        Dim cvalue As Integer
        Dim dvalue As String
        cvalue = 0
        FNname = "SetCheckBoxValue"
        Try
            dvalue = "0"
            ' Default "0" is passed, so a missing setting reads as unchecked.
            cvalue = Getregistrysettinginteger(registrystring, dvalue)
            whichcontrol.CheckState = CheckState.Unchecked
            If cvalue = 1 Then
                whichcontrol.CheckState = CheckState.Checked
            End If
        Catch ex As Exception
            dvalue = "E1"
            Logerrormessage(dvalue, "SetCheckBoxValue")
        End Try
        ' Returns the integer read, not the check state; a stored 2 leaves the box unchecked but
        ' returns 2.
        SetCheckBoxValue = cvalue
    End Function
    ''' <summary>
    ''' The reverse of SetCheckBoxValue, for a radio button: it writes "1" or "0" to the setting and
    ''' returns the same number.
    ''' </summary>
    Function Getradiobuttonvalue(whichcontrol As RadioButton, registrystring As String) As Integer
        Dim cvalue As Integer
        Dim dvalue As String
        cvalue = 0
        FNname = "getradiobuttonvalue"
        Try
            If whichcontrol.Checked = True Then
                cvalue = 1
            End If
            dvalue = CStr(cvalue)
            Saveregistrysetting(registrystring, dvalue)
        Catch ex As Exception
            dvalue = "E1"
            Logerrormessage(dvalue, "getradiobuttonvalue")
        End Try
        Getradiobuttonvalue = cvalue
    End Function
    ''' <summary>
    ''' An indeterminate checkbox counts as unchecked here, so it is saved as "0".
    ''' </summary>
    Function Getcheckboxvalue(whichcontrol As CheckBox, registrystring As String) As Integer
        FNname = "getcheckboxvalue"
        Dim cvalue As Integer
        Dim dvalue As String
        cvalue = 0
        Try
            If whichcontrol.CheckState = CheckState.Checked Then
                cvalue = 1
            End If
            dvalue = CStr(cvalue)
            Saveregistrysetting(registrystring, dvalue)
        Catch ex As Exception
            dvalue = "E1"
            Logerrormessage(dvalue, "getcheckboxvalue")
        End Try
        Getcheckboxvalue = cvalue
    End Function

    Sub Refreshstatusform(ByRef instring As String)
        FNname = "refreshstatusform"
        Dim msgstring As String
        Try
            ' Falls back to the main chart object when no temporary one exists yet, so later calls
            ' on objmilestonestemp have an object.
            If objmilestonestemp Is Nothing Then
                objmilestonestemp = objmilestones
            End If
            ' Every status text is prefixed with "ESC to Cancel - ".
            MPCRefreshmain.MilesSetStatusMessage("ESC to Cancel - " & instring, "", "")
        Catch ex As Exception
            msgstring = "E1"
            Logerrormessage(msgstring, "refreshstatusform")
        End Try
    End Sub

    ''' <summary>
    ''' True only for a DateTime whose year is strictly between 1900 and 2900; e.g. 1 Jan 1900 gives
    ''' False and 1 Jan 1901 gives True.
    ''' </summary>
    Function MDateChk(objectin As Object) As Boolean
        FNname = "MDateChk"
        Dim resultx As Boolean
        Dim whattype As String
        Dim syear As Integer
        Dim smonth As Integer
        Dim msgstring As String
        resultx = False
        Try
            ' Nothing as input makes GetType throw, which is caught, logged as E1, and gives
            ' False.
            whattype = LCase(objectin.GetType.Name)
            If LCase(objectin.GetType().Name) = "datetime" Then
                resultx = True
            Else
                resultx = False
                ' Leaving here returns False for any value that is not a DateTime, such as a date
                ' held as a string.
                Exit Function
            End If
            syear = CDate(objectin).Year
            smonth = CDate(objectin).Month
            If syear > 1900 And syear < 2900 Then
                If smonth > 0 And smonth < 13 Then
                    resultx = True
                Else
                    resultx = False
                End If
            Else
                resultx = False
            End If
        Catch ex As Exception
            msgstring = "E1"
            Logerrormessage(msgstring, "MDateChk")
            resultx = False
        End Try
        MDateChk = resultx
    End Function 'mdatechk

    Sub Checkfornewpage()
        Dim tlpage As Integer
        Dim cursheet As Object
        Dim msgstring As String
        FNname = "checkfornewpage"
        Try
            ' A LinesPerPage below 2 is replaced with 12 in the shared variable, which also keeps
            ' the division below from dividing by zero.
            If LinesPerPage < 2 Then
                LinesPerPage = 12
            End If
            ' Row-to-page mapping, e.g. with 12 lines per page row 12 gives Fix(11/12)+1 = 1 and
            ' row 13 gives Fix(12/12)+1 = 2.
            tlpage = SmarterC1INT(Fix((currentrow - 1) / LinesPerPage) + 1)
            ' The current page only moves forward; a row on an earlier page leaves currentpage
            ' unchanged.
            If tlpage > currentpage Then
                cursheet = objmilestones
                cursheet.setcurrentpage(tlpage)
                cursheet = Nothing
                currentpage = tlpage
            End If
        Catch ex As Exception
            msgstring = "E1"
            Logerrormessage(msgstring, "checkfornewpage")
        End Try
    End Sub
    Sub Putschedulebackaftersymbology()
        FNname = "putschedulebackaftersymbology"
        Dim msgstring As String
        Try
            ' The page number and current date are turned back on before the preview is rebuilt,
            ' so the new picture shows them.
            objmilestonestemp.setmiscproperty("ShowPageNumber", 1) ' restore this, bad bug
            objmilestonestemp.setmiscproperty("ShowCurrentDate", 1)
            Refreshpictures()
        Catch ex As Exception
            msgstring = "E1"
            Logerrormessage(msgstring, "putschedulebackaftersymbology")
        End Try
    End Sub
    Sub Getschedreadyforsymbology()
        ' The symbology picture is shown on its form first, then all previews are refreshed.
        FormWizardChooseSymbology.Showsymbologypic()
        Refreshpictures()
    End Sub
    ''' <summary>
    ''' indexcolor is ByRef, so the clamping below also changes the caller's variable: 25 becomes 18
    ''' (black) and -3 becomes 0 (white).
    ''' </summary>
    Function Getrgbcolor(ByRef indexcolor As Integer) As Long
        FNname = "getrgbcolor"
        Dim lngColor As Long
        Dim msgstring As String
        ' RGB packs the channels as red + green*256 + blue*65536, e.g. index 3 gives RGB(0,0,255)
        ' = 16711680.
        lngColor = RGB(0, 0, 0)
        Try
            If indexcolor < 0 Then
                indexcolor = 0
            End If
            If indexcolor > 18 Then
                indexcolor = 18
            End If
            Select Case indexcolor
                Case = 0
                    lngColor = RGB(255, 255, 255)
                Case = 1
                    lngColor = RGB(0, 255, 255)
                Case = 2
                    lngColor = RGB(255, 0, 255)
                Case = 3
                    lngColor = RGB(0, 0, 255)
                Case = 4
                    lngColor = RGB(255, 255, 0)
                Case = 5
                    lngColor = RGB(0, 255, 0)
                Case = 6
                    lngColor = RGB(255, 0, 0)
                Case = 7
                    lngColor = RGB(192, 192, 192)
                Case = 8
                    lngColor = RGB(128, 128, 128)
                Case = 9
                    lngColor = RGB(0, 128, 128)
                Case = 10
                    lngColor = RGB(128, 0, 128)
                Case = 11
                    lngColor = RGB(0, 0, 128)
                Case = 12
                    lngColor = RGB(128, 128, 0)
                Case = 13
                    lngColor = RGB(0, 128, 0)
                Case = 14
                    lngColor = RGB(128, 0, 0)
                Case = 15
                    lngColor = RGB(255, 255, 128)
                Case = 16
                    lngColor = RGB(0, 255, 128)
                Case = 17
                    lngColor = RGB(128, 255, 255)
                Case = 18
                    lngColor = RGB(0, 0, 0)
            End Select
        Catch ex As Exception
            msgstring = "E1"
            Logerrormessage(msgstring, "getrgbcolor")
        End Try
        Getrgbcolor = lngColor
    End Function

    ''' <summary>
    ''' Compares Currentprojectview as already stored against each resource view name; it does not
    ''' read the current view itself, so IsCurrentViewATaskView (which stores it) should run first.
    ''' </summary>
    Function IsCurrentViewAresourceView() As Boolean

        Dim numviews As Integer
        Dim i As Integer
        Dim tempviewname As String
        Dim msgstring As String
        FNname = "IsCurrentViewAresourceView"
        IsCurrentViewAresourceView = False
        Try
            ' The count is read before the XML check, but an XML file always returns False.
            numviews = SmarterC1INT(objproject.ResourceViewList.Count)
            If bIsFileXML = True Then
                Exit Function
            End If
            FNname = "IsCurrentViewAresourceView"
            ' The list is indexed from 1 to its count; the first exact name match returns True.
            For i = 1 To numviews
                tempviewname = objproject.ResourceViewList.Item(i)
                If tempviewname = Currentprojectview Then
                    IsCurrentViewAresourceView = True
                    Exit Function
                End If
            Next i
        Catch ex As Exception
            msgstring = "E1"
            Logerrormessage(msgstring, "IsCurrentViewAresourceView")
        End Try
    End Function

    Function IsCurrentViewANetworkView() As Boolean

        Dim eachitem As String
        Dim msgstring As String
        FNname = "IsCurrentViewANetworkView"
        IsCurrentViewANetworkView = False
        Try
            eachitem = Currentprojectview
            ' Matches by substring, so a view named "Network Diagram" counts as a network view.
            If InStr(eachitem, "Network") > 0 Or InStr(eachitem, "network") > 0 Then
                IsCurrentViewANetworkView = True
            End If
        Catch ex As Exception
            msgstring = "E1"
            Logerrormessage(msgstring, "IsCurrentViewANetworkView")
        End Try
    End Function
    Function IsCurrentViewATaskView() As Boolean

        FNname = "IsCurrentViewATaskView"
        IsCurrentViewATaskView = False
        ' The current view name is stored for the other view checks, and it sits outside the Try,
        ' so a failure here reaches the caller.
        Currentprojectview = objproject.CurrentView
        ' For an XML file the view name is still stored, but the result is False.
        If bIsFileXML = True Then
            Exit Function
        End If
        Try
            Dim currview As String
            For Each currview In objproject.TaskViewList
                If currview = Currentprojectview Then
                    IsCurrentViewATaskView = True
                    Exit Function
                End If
            Next
        Catch ex As Exception
            Dim msgstring As String
            msgstring = "E1"
            Logerrormessage(msgstring, "IsCurrentViewATaskView")
        End Try
    End Function

End Module
