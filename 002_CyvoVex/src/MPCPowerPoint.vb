''' <summary>
''' Copies every page of the open Milestones schedule into PowerPoint, one picture slide per page.
''' Copymilestopower gets the Milestones automation object and asks whether to start a new
''' presentation. If bProjectToPowerPoint is set it reuses an existing object; otherwise it opens
''' the file named in the registry. It then hands control to Formatslides, which gets a PowerPoint
''' application, picks or creates the target presentation, and for each page saves an EMF to a temp
''' file, adds a blank slide, inserts the picture and calls Resize_Oversized_Image to shrink and
''' center it. StartPPT separately finds or opens the registry-named presentation and selects a
''' slide. Several paths end in CleanupAndEnd or an End statement, which stops the program rather
''' than returning.
''' </summary>
Module MPCPowerPoint
    '**************************************************************************************************************************************
    '*   Milestones Project Management software
    '*   File: MPCPowerPoint
    '*   Code to handle copy to Microsoft PowerPoint
    '**************************************************************************************************************************************
    '*   This file contains code to cause Milestones to copy what is in the Milestones displayed window to PowerPoint as metafiles
    '**************************************************************************************************************************************
    Dim tempfilename(1000) As String ' I assume 1000 is maximum number of pages in a schedle for PowerPoint
    ''' <summary>
    ''' Shared PowerPoint application set by Formatslides; RescalePictures reads it, so Formatslides
    ''' must have run first or that call fails.
    ''' </summary>
    Public objPowerPointApplication As Microsoft.Office.Interop.PowerPoint.Application = Nothing
    ''' <summary>
    ''' Late-bound Milestones automation object, so each member call is resolved at run time and a
    ''' wrong member name shows up only as an exception. Copymilestopower sets it and Formatslides
    ''' uses it.
    ''' </summary>
    Public objMilestonesP As Object
    ''' <summary>
    ''' This multiplies every Waitloop length. It is set in StartPPT and Formatslides from the "waitlooplength"
    ''' registry value. Until then it is 0, and all waits are zero length.
    ''' </summary>
    Public waitloopfactor As Integer

    Public Sub Copymilestopower()
        '**************************************************************************************************************************************
        '*   Sub Copymilestopower
        '*   This is the main program to handle copy to Microsoft PowerPoint
        '*   this is main trigger from Milestones macro logic.
        '**************************************************************************************************************************************
        Dim askmeq As String
        Dim SendToinsert As Boolean
        Dim askmeq2 As String = "Create a new PowerPoint Presentation?" & vbCrLf &
                    "Choose YES if you would like a new presentation. Press NO to paste after the selected slide in the active presentation.  " & vbCrLf
        '**************************************************************************************************************************************
        '       Connect to Milestones Object
        '**************************************************************************************************************************************
        If bcanceltasks = True Then Exit Sub
        MPCWizMain.FNname = "copymilestopower"
        ' Here the Milestones object already exists in MPCWizMain.objmilestonestemp, so no
        ' registry read or file open is needed.
        If bProjectToPowerPoint = True Then
            objMilestonesP = MPCWizMain.objmilestonestemp
            MPCMainA.objmilestones = objMilestonesP


        Else
            Try
                MPCMainA.MilestonesFileName = MPCWizMain.Getregistrysetting("milestonesfilename", "xxx")
                ' "xxx" is the default returned when the registry value is missing, used as a
                ' not-found marker.
                If MPCMainA.MilestonesFileName = "xxx" Then
                    MPCWizMain.DoStandardMessageBox("Problem reading Milestones Filename from Registry for PowerPoint copy")
                    Exit Sub
                End If
                If MPCWizMain.bDebugging = True Then MsgBox("Starting PowerPoint interface.  Creating connection to Milestones", , "Message from Milestones")
                objMilestonesP = MPCWizMain.Getmilestonesobjectfile(MPCMainA.MilestonesFileName)
                MPCMainA.objmilestones = objMilestonesP ' Save in my file just in case old code is reading this.  Soon can be removed.
                MPCRefreshmain.MilesSetStatusMessage("Creating PowerPoint from: ", "", MilestonesFileName)
            Catch ex As Exception
                Call Logerrormessage("Trouble creating connection to Milestones Object", FNname)
                MsgBox("Trouble creating connection to Milestones Object " & Err.Description, , "Message from Milestones")
                Call CleanupAndEnd()
            End Try
        End If

        ' If the dialog call throws, SendToinsert keeps its default False, so a new presentation
        ' is made.
        Try
            Call Logthis("Beginning copy to PowerPoint from Milestones file: " & MilestonesFileName, "copymilestopower")
            'ask if new PowerPoint presentation or use existing one
            askmeq = objMilestonesP.DisplayMessageBoxYesNo(askmeq2, "Milestones Professional")
            ' LCase makes the check case-insensitive; only "yes" gives a new presentation, and any
            ' other reply inserts into the active presentation.
            If LCase(askmeq) = "yes" Then
                SendToinsert = False
            Else
                SendToinsert = True
            End If
        Catch ex As Exception
            Call Logerrormessage("2", FNname)
        End Try


        '**************************************************************************************************************************************
        '       Set variables here for future initialization
        '**************************************************************************************************************************************
        Try
            ' Shading is switched on before Formatslides exports pages with saveemf, so the
            ' metafiles include it.
            objMilestonesP.setmiscproperty("IncludeShadingOnPrintsMetafiles", 1)
            ' Formatslides finishes with an End statement, which terminates the program, so the
            ' steps below run only when it returns before reaching that End, as when bcanceltasks
            ' is set.
            Call Formatslides(SendToinsert)
        Catch ex As Exception
            Call Logerrormessage("3", FNname)
        End Try
        '**************************************************************************************************************************************
        '       Calls to various routines to copy objects in Milestones to PowerPoint are here (or called from here)
        '**************************************************************************************************************************************

        objMilestonesP.displaymessagebox("Copy to PowerPoint Complete")

        Call CleanupAndEnd()

        ' When the copy was started from PowerPoint, Milestones is closed without saving.
        If invokedfrom = "powerpoint" Then
            objMilestonesP.Close("nosaveexit")
        End If
        ' Clears the "PowerPoint" registry flag so the next run does not see it as set.
        MPCWizMain.Saveregistrysetting("PowerPoint", "no")

    End Sub
    '========================================================================================
    Public Sub StartPPT()
        Dim appPPT As Microsoft.Office.Interop.PowerPoint.Application
        Dim oPres As Object
        Dim strFile As String
        Dim I As Integer

        ' Every exit from this routine reaches an End statement, so a cancelled task terminates
        ' the program here too.
        If bcanceltasks = True Then GoTo donnothing
        MPCWizMain.FNname = "startPPT"


        strFile = Getregistrysetting("pptfile", "xxx")
        ' StartPPT loads the wait multiplier here too, defaulting to 1.
        waitloopfactor = Getregistrysettinginteger("waitlooplength", "1")
        Logthis("ppt file name " & strFile, FNname)
        Try
            I = Getregistrysettinginteger("pptpage", "1")
            If strFile = "xxx" Then GoTo donnothing
            Try
                Logthis("creating PowerPoint object", "startppt")
                appPPT = CreateObject("powerpoint.application")

                appPPT.Activate()
                ' PowerPoint is made visible so the selected slide is shown to the user.
                appPPT.Visible = Microsoft.Office.Core.MsoTriState.msoTrue
            Catch ex As Exception
                Call Logerrormessage("E1", "startPPT")
                GoTo problem
            End Try

        Catch ex As Exception
            Call Logerrormessage("E1", "startPPT")
            GoTo problem
        End Try
        '===========================================================================
        Try
            Logthis("cycling through presentations", "startppt")

            For Each oPres In appPPT.Presentations
                Logthis(oPres.fullname, "startppt")
                If LCase(oPres.fullname) = LCase(strFile) Then
                    oPres.Slides(I).Select()
                    Logthis(oPres.fullname & " " & strFile & " " & "match", "startppt")
                    GoTo FoundIt
                End If
            Next

            '  If not open, open it and select a slide.
            Logthis("Opening file " & strFile, "startppt")
            ' The fourth argument is WithWindow, so the opened presentation gets a window and
            ' becomes ActivePresentation for the next lines.
            appPPT.Presentations.Open(strFile, , , True)
            appPPT.ActivePresentation.Slides(1).Select()
            appPPT.ActivePresentation.Slides(I).Select()

        Catch ex As Exception
            Call Logerrormessage("E2", "startPPT")
            GoTo problem
        End Try

        ' The successful path falls through both labels to the End below.
        GoTo donnothing

' Shows the error details and then a generic message before End terminates the program.
problem:
        MPCWizMain.DoStandardMessageBox("error" & Err.Description & Err.HelpContext)
        MPCWizMain.DoStandardMessageBox("Problem creating PowerPoint object.  Be sure PowerPoint is correctly installed.")

        End


donnothing:

FoundIt:


        End
    End Sub

    '========================================================================================
    Public Sub Formatslides(binsertincurrentpresentation As Boolean)
        ' Indexed by page number from 1; the page count is capped at 700 below, so it stays within
        ' this array's bound of 800.
        Dim myslideobject(800) As Microsoft.Office.Interop.PowerPoint.Slide
        Dim shcycle As Microsoft.Office.Interop.PowerPoint.Shape
        Dim px, numberofpages As Integer
        Dim casefound, pp As Integer
        Dim oPres As Microsoft.Office.Interop.PowerPoint.Presentation
        Dim maxslidenumber As Long

        ' px records the last step reached and is written to the error log; CInt rounds fractional
        ' strings, so "6.4" is stored as 6 and "7.2" as 7.
        px = CInt("1")
        FormStatusForm.Show()


        If bcanceltasks = True Then Exit Sub
        MPCWizMain.FNname = "formatslides"
        waitloopfactor = Getregistrysettinginteger("waitlooplength", "1")
        Call Logthis("0.1", "formatslidescurrentpresentation")

        Try

            ' A failure here is swallowed and leaves the object Nothing; the checks below wait and
            ' retry the creation once before giving up.
            objPowerPointApplication = CreateObject("PowerPoint.application")
        Catch

        End Try
        If objPowerPointApplication Is Nothing Then
            Call Logthis("0.3", "formatslidescurrentpresentation")
            Waitloop(400 * waitloopfactor)
        End If
        If objPowerPointApplication Is Nothing Then
            Call Logthis("0.35", "formatslidescurrentpresentation")
            objPowerPointApplication = CreateObject("PowerPoint.application")
            Waitloop(400 * waitloopfactor)
        End If
        ' After two failed attempts, the user is told to repair PowerPoint and cleanup runs.
        If objPowerPointApplication Is Nothing Then
            Call Logthis("0.36", "trouble creating PowerPoint Object")
            objMilestonesP.displaymessagebox("Trouble communicating with PowerPoint. Recommend repairing PowerPoint.")
            Call CleanupAndEnd()
        End If

        Try
            Call Logthis("0.4", "formatslidescurrentpresentation")
            objPowerPointApplication.Activate()
            Call Logthis("0.5", "formatslidescurrentpresentation")

        Catch ex As Exception
            objMilestonesP.displaymessagebox("Trouble communicating with PowerPoint. Recommend repairing PowerPoint.")
            Call CleanupAndEnd()
        End Try


        Try
        Catch ex As Exception
            Call Logthis("error minimizing window", "formatslidescurrentpresentation")
        End Try
        numberofpages = 1
        Try

            px = CInt("1.1")
            ' False means a new presentation; otherwise the active one is used, and a new one is
            ' added only if reading ActivePresentation throws.
            If binsertincurrentpresentation = False Then
                Call Logthis("0.6", "formatslidescurrentpresentation")
                oPres = objPowerPointApplication.Windows.Application.Presentations.Add(Microsoft.Office.Core.MsoTriState.msoTrue)
                Call Logthis("0.7", "formatslidescurrentpresentation")
            Else
                Try
                    Call Logthis("0.65", "formatslidescurrentpresentation")
                    oPres = objPowerPointApplication.ActivePresentation
                Catch ex As Exception
                    Call Logthis("0.66", "formatslidescurrentpresentation")
                    oPres = objPowerPointApplication.Windows.Application.Presentations.Add(Microsoft.Office.Core.MsoTriState.msoTrue)
                End Try

                Try
                    ' New slides go after the slide shown in the active window; if none can be
                    ' read, 0 makes the slides start at position 1.
                    maxslidenumber = objPowerPointApplication.ActiveWindow.View.Slide.SlideIndex
                Catch
                    maxslidenumber = 0
                End Try


            End If


            Call Logthis("2", "formatslidescurrentpresentation")
            Call Logthis("0.7", "formatslidescurrentpresentation")
            Waitloop(333 * waitloopfactor)

            px = CInt("1.2")

            ' A page count that cannot be read as a number becomes 1.
            numberofpages = SmartStringToInt(objMilestonesP.getnumberofpages, 1)
            Call Logthis("0.8", "formatslidescurrentpresentation")

            px = CInt("1.3")
            If numberofpages < 1 Then
                objMilestonesP.DisplayMessageBox("no pages in schedule")
                GoTo endofpowerpointformatslide
            End If
            px = CInt("2")
            If numberofpages > 700 Then
                ' Limit for slides in PowerPoint
                numberofpages = 700
            End If
            'it is possible to overflow pp slide limit suddenly.
            px = CInt("4")
            pp = 0

            px = CInt("4")
            Try
            Catch ex As Exception
                Call Logthis("error 0.1", "formatslidescurrentpresentation")
            End Try
            ' Each page's slide is added at position casefound + pp; for example, with slide 3
            ' showing and 2 pages, slides go in at positions 4 and 5.
            If binsertincurrentpresentation = True Then
                casefound = maxslidenumber
            Else
                casefound = 0
            End If
            For pp = 1 To numberofpages
                Call Logthis("4.1", "formatslidescurrentpresentation")
                ' Lets the user abort between pages.
                Call Checkforescapekey()
                ' Each page is written to its own EMF temp file, which is kept in tempfilename by
                ' page number.
                tempfilename(pp) = MakeTempFileName("emf")
                Call Logthis("4.2", "formatslidescurrentpresentation")
                ' The page must be made current before saveemf, or the file would hold whichever
                ' page was current before.
                objMilestonesP.setcurrentpage(pp)
                objMilestonesP.saveemf(tempfilename(pp))
                px = CInt("5")
                Call Logthis("setcurrentpage in Milestones", "formatslides")

                Call Logthis("4.3", "formatslidescurrentpresentation")
                MPCmilesrefreshmain.MilesSetStatusMessage("Copying page: " & Str(pp) & " Of " & Str(numberofpages))
                Call Logthis("4.4", "formatslidescurrentpresentation")
                'When pasting at end sometimes PowerPoint or Milestones gets busy and waiting loop lengths are needed.

                px = CInt("6")
                Call Logthis("add slide", "formatslides")
                Try
                    px = CInt("6.1")

                Catch ex As Exception
                    Waitloop(200 * waitloopfactor)
                    px = CInt("6.2")
                    casefound = oPres.Slides.Count + 1

                End Try
                px = CInt("6.3")
                Try
                    Call Logthis("6.3", "formatslidescurrentpresentation")
                    ' One retry after a wait; a second failure goes to the outer Catch and stops
                    ' the whole copy.
                    myslideobject(pp) = (oPres.Slides.Add(casefound + pp, Microsoft.Office.Interop.PowerPoint.PpSlideLayout.ppLayoutBlank))
                Catch ex As Exception
                    Waitloop(300 * waitloopfactor)
                    px = CInt("6.4")
                    myslideobject(pp) = (oPres.Slides.Add(casefound + pp, Microsoft.Office.Interop.PowerPoint.PpSlideLayout.ppLayoutBlank))
                End Try
                Waitloop(1000 * waitloopfactor)
                px = CInt("6.5")
                Call Logthis("paste metafile", "formatslides")
                px = CInt("7")
                Try
                    px = CInt("7.2")
                    Call Logthis("6.5", "formatslidescurrentpresentation")
                    ' Width and Height of -1 keep the picture's own size; the 10,10 position is
                    ' temporary, because the resize step re-centers the picture.
                    myslideobject(pp).Shapes.AddPicture(FileName:=tempfilename(pp), LinkToFile:=Microsoft.Office.Core.MsoTriState.msoFalse, SaveWithDocument:=Microsoft.Office.Core.MsoTriState.msoTrue, Left:=10, Top:=10, Width:=-1, Height:=-1)
                Catch ex As Exception
                    px = CInt("7.3")
                    Waitloop(500 * waitloopfactor)
                    Call Logthis("6.6", "formatslidescurrentpresentation")
                    myslideobject(pp).Shapes.AddPicture(FileName:=tempfilename(pp), LinkToFile:=Microsoft.Office.Core.MsoTriState.msoFalse, SaveWithDocument:=Microsoft.Office.Core.MsoTriState.msoTrue, Left:=10, Top:=10, Width:=-1, Height:=-1)
                    Call Logthis("6.7", "formatslidescurrentpresentation")
                End Try


                Waitloop(333 * waitloopfactor)

                ' A blank layout has no placeholders, so the picture just added is the first shape
                ' on the slide.
                shcycle = myslideobject(pp).Shapes.Item(1)

                Call Logthis("6.8", "formatslidescurrentpresentation")

                Waitloop(333 * waitloopfactor)
                px = CInt("8")

                'Above code places a page on the slide.  The following code resizes the picture as necessary to fit the slide
                Call Logthis("rescale", "formatslides")
                ' Slide size is taken from PowerPoint's active presentation, which is the target
                ' presentation while it stays active.
                Resize_Oversized_Image(objPowerPointApplication.Windows.Application.ActivePresentation, shcycle)
                Call Logthis("6.9", "formatslidescurrentpresentation")
                Call Logthis("next page", "formatslides")

            Next
            FormStatusForm.Hide()
        Catch ex As Exception
            ' The logged px value tells which step of the current page failed.
            Call Logerrormessage("E1 " & px, "formatslides")
            objMilestonesP.displaymessagebox("Trouble pasting into PowerPoint. Schedule may be too complex.")
            CleanupAndEnd()
        End Try
' Reached after the page loop, after an error, or at once when the schedule has no pages.
endofpowerpointformatslide:
        FormStatusForm.Hide()
        ' Maximizes PowerPoint's window so the finished slides are in view.
        objPowerPointApplication.ActiveWindow.WindowState = Microsoft.Office.Interop.PowerPoint.PpWindowState.ppWindowMaximized
        Call Logthis("6.11.1", "formatslidescurrentpresentation")

        objMilestonesP.maximizewindow()
        objMilestonesP.displaymessagebox("Copy to PowerPoint complete.")

        ' The copy ends here, and the End statement that follows terminates the program.
        Call CleanupAndEnd()
        End
    End Sub

    '========================================================================================
    Public Sub Resize_Oversized_Image(ByVal activepresentation As Object, ByVal mypic As Object)
        ' see if PI is too wide
        Dim slidewidth As Long, sldheight As Long, bresized As Boolean
        ' Records whether either limit was applied, so the log reports the final size or says
        ' nothing changed.
        bresized = False
        Try
            slidewidth = activepresentation.PageSetup.SlideWidth
            Logthis2("active presentation width: " & slidewidth & " picture width: " & mypic.width)
            ' With the aspect ratio locked, setting the width also scales the height. For example,
            ' a 1200x600 picture on a 960-wide slide becomes 860x430, and the height check then
            ' uses the new height.
            If mypic.Width > slidewidth Then
                Logthis2("Scaling width:  slide width: " & slidewidth & " picture width: " & mypic.width)
                mypic.LockAspectRatio = True
                mypic.Width = slidewidth - 100
                bresized = True
            End If
            sldheight = activepresentation.PageSetup.SlideHeight
            ' For example, a picture 700 high on a 540-high slide is set to 440, and its width
            ' shrinks in proportion.
            If mypic.Height > sldheight Then
                Logthis2("Scaling height:  slide height: " & sldheight & " picture height: " & mypic.Height)
                mypic.LockAspectRatio = True
                mypic.Height = sldheight - 100
                bresized = True
            End If
            If bresized = False Then
                Logthis2("No scaling performed.")
            Else
                Logthis2("Scaled to fit.  Resulting dimensions are Width: " & mypic.width & " Height: " & mypic.height)
                Logthis2("Slide dimensions are Width: " & slidewidth & " Height: " & sldheight)
            End If


        Catch ex As Exception
            ' On failure, any slide size not yet read stays 0, and the centering step below still
            ' runs.
            Logerrormessage("Copy to powerpoint scaling error " & Err.Description, " Resize ")
        End Try

        Try
            ' Integer division centers the picture; for example, slide width 960 and picture width
            ' 860 give Left = 480 - 430 = 50.
            mypic.Left = (slidewidth \ 2) - (mypic.Width \ 2)
            mypic.Top = (sldheight \ 2) - (mypic.Height \ 2)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Uses the shared PowerPoint application's active presentation for the slide size, so
    ''' objPowerPointApplication must already be set.
    ''' </summary>
    Public Sub RescalePictures(ByRef oshape As Object)
        Resize_Oversized_Image(objPowerPointApplication.Windows.Application.ActivePresentation, oshape)
    End Sub
End Module
