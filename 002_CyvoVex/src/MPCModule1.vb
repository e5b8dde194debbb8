Imports Microsoft.Office.Interop

Module MPCModule1
 
    Sub Mpcmain()
        Dim customProjectTemplate As String
        Dim thisSpecial As String
        Dim projectXML As String
        Dim bRunDefaultSetup As Boolean = False
        Dim bSkipClosingSteps As Boolean = False
        Dim bEndAfterClosingSteps As Boolean = False
        
        BUsingCustomConstructTemplate = False
        
        Dim objCurrentMilestones As Object
        
        ' Captured at entry, so when the linking branch later points objmilestones at another
        ' file, this reference still holds the first one.
        objCurrentMilestones = objmilestones
        
        FormStartupform.Hide()
        
        FNname = "MPCMain"
        
        ' Lowercased once here, so every invokedfrom comparison below uses lowercase literals.
        invokedfrom = LCase(Getregistrysetting("invokedfrom", ""))
        
        If bDebugging = True Then
            bDebugMessages = True
        End If
        
        bProjectToPowerPoint = False
        errortext = "start"
        
        'Check to see if we are using an MSProject file (intended to be used as a template)
        MSProjectFileName = Getregistrysetting("MSProjectFileName", " ")
        
        GetRegistrySettings()
        
        ' This test runs before ProjectInterfaceType is lowercased, so only the exact lowercase
        ' value is caught here. Any other casing reaches the matching Select Case branch, which
        ' also copies and then ends the process.
        If ProjectInterfaceType = "copytopowerpointfrommilestones" Then
            Copymilestopower()
        Else
            ProjectInterfaceType = LCase(ProjectInterfaceType)
        '---------Powerpoint-------------
        thisSpecial = Getregistrysetting("powerpoint", "no")
        ' With the powerpoint option set, a plain build becomes buildppt, and the closing steps
        ' then copy the chart to slides.
        If (LCase(thisSpecial) = "yes") And (ProjectInterfaceType = "build") Then
            ProjectInterfaceType = "buildppt"
        End If
        '--------------End powerpoint--------------------
           projectXML = Getregistrysetting("ProjectXML", "No")
            If (LCase(projectXML) = "yes") Then
                bIsFileXML = True
            Else
                bIsFileXML = False
            End If
''''''''''''''''main select statement to determine what needs to be done'''''''''
        Select Case ProjectInterfaceType
            'these get called from mpcfileops using iprocessrefreshtype
            Case "build", "buildppt", "buildfromproject"
                WhichMain = "build"
                Dim xxxx As String
            
                xxxx = Getregistrysetting("MSProjectFilename", "none")
                ' FormStartupform makes the chart object and opens the project only for build and
                ' buildfromproject: the program makes the chart object here.
                If objCurrentMilestones Is Nothing Then objmilestonestemp = Getmilestonesobject() : objmilestones = objmilestonestemp : objCurrentMilestones = objmilestonestemp
                ' The chart is copied to slides when it is built (MakeMPchart, or the closing steps).
                If ProjectInterfaceType = "buildppt" Then
                    bProjectToPowerPoint = True
                End If
                Select Case invokedfrom
                    Case "milestones", "project", "mpcwiz"
                        ' A screen opens below: the wizard's Finish builds from the project the
                        ' settings name, opened here, and ends the run.
                        If Not bIsFileXML Then MSProjectFileName = xxxx : objproject = GetObjectForNamedFile()
                        bSkipClosingSteps = True
                    Case Else
                        ' No screen opens: the run ends after the closing steps.
                        bEndAfterClosingSteps = True
                End Select
                ' Callers other than the wizard are sent back to it, with invokedfrom saved as
                ' mpcwiz for the next launch.
                Select Case invokedfrom
                    Case "milestones"
                        projectXML = Getregistrysetting("ProjectXML", "No")
                        If (LCase(projectXML) = "yes") Then
                            bIsFileXML = True
                        Else
                            bIsFileXML = False
                        End If
                       
                        Saveregistrysetting("invokedfrom", "mpcwiz")
                        Backtowizard()
                    Case "project"
                        Saveregistrysetting("invokedfrom", "mpcwiz")
                        Backtowizard()
                        
                    Case "mpcwiz"
                        FormMainWindow.Show()
                End Select
                ' Every build variant falls through to the default chart settings below.
                bRunDefaultSetup = True
            Case "getmsprojectserverfile"
                FileOpenProjectServerListItem()

                CleanupAndEnd()
                bRunDefaultSetup = True
            Case "updateprojectfrommilestones"
                FormUpdateProjectFromMilestones.Show()
                ' Skipping the closing steps leaves the schedule handling and the slide copy to
                ' the form that was opened.
                bSkipClosingSteps = True
            'when we rebuild the milestones idl the powerpoint copy has to be done first.
            Case "refresh", "psrefresh", "psrefreshmenu", "refreshmulti", "refreshmultipserver", _
            "refreshselrows", "refreshmultipserversellines", "psrefreshmenusellines"
                RefreshMain()
                bSkipClosingSteps = True
            Case "copytopowerpointfrommilestones"
                Copymilestopower()
                End
            Case "populatecolumn"
                    milestonesFileName = Getregistrysetting("refreshmilestonesfilename", "xxx")
                    
                    Dim abc As String
                    Dim mycurrentobject As Object
                    
                    mycurrentobject = Getmilestonesobjectfile(milestonesFileName)
                    mycurrentobject.Activate()
                    abc = mycurrentobject.GetProjectRefreshList
                     
                    Try
                        'create an instance of msproject
                        Logthis("1.3", "mpcmain")
                        ' A failure to start Project is logged, and CleanupAndEnd is called.
                        MicrosoftProjectObject = New MSProject.Application

                        Waitloop(2)

                    Catch ex As Exception
                        Logerrormessage("1", "mpcmain")
                        CleanupAndEnd()
                    End Try
'something bad should have happened if we cant load Ms Project????'
                    If MicrosoftProjectObject Is Nothing Then
                        Waitloop(2)
                        Logerrormessage("1.1", "mpcmain")
                        If MicrosoftProjectObject Is Nothing Then
                            Logthis("1.3", "mpcmain")
                            Waitloop(10)
                            'MICROSOFTPROJECT-----------------------------
                            If MicrosoftProjectObject Is Nothing Then
                                Logthis("1.4", "mpcmain")
                                mycurrentobject.keepscheduleopen
                            End If
                            'MICROSOFTPROJECT------------
                        End If
                        End
                    End If
                    Try
                        ' With no open project there is nothing to populate, so the user is told,
                        ' the schedule is kept open, Project is closed with a save prompt, and the
                        ' process ends.
                        If MicrosoftProjectObject.ActiveProject Is Nothing Then
                           Logerrormessage("1.5", "mpcmain")
                           DoStandardMessageBox("No active Microsoft Project schedule.  Unable to populate schedule.")
                           mycurrentobject.keepscheduleopen
                           MicrosoftProjectObject.Quit(MSProject.PjSaveType.pjPromptSave)
                           MicrosoftProjectObject = Nothing
                           End
                        End If
                        'minimize the ms project window
                        MicrosoftProjectObject.AppMinimize()

                        FormPopulateColumn.Show()

                    Catch ex As Exception
                        Logerrormessage("2", "mpcmain")
                        CleanupAndEnd()
                    End Try
                    bSkipClosingSteps = True
                
                Case "linktaskrow", "linktaskrowdialog"
                    'if this is true, then invokedfrom will be milestones
                    Logthis("getting milestones file", "mpcmain")

                    Dim refreshmilestonesfilename As String
                    refreshmilestonesfilename = Getregistrysetting("refreshmilestonesfilename", "xxx")

                    objMilestonesLinking = Getmilestonesobjectfile(refreshmilestonesfilename)

                    'bring up linktasks dialog
                    objmilestones = objMilestonesLinking

                    Logthis("calling linktaskrow", "mpcmain")
                    Linktaskrow()
                    bSkipClosingSteps = True
                Case "linksymbol", "linksymboldialog"
                    Linksymbol()
                    End
                    bSkipClosingSteps = True

                Case "export"
                    ShowTheForm()
                    bSkipClosingSteps = True
            
                Case "openpowerpoint"
                    StartPPT()
                    bSkipClosingSteps = True

                Case "generatetaskfile"
                    bSkipClosingSteps = True
                Case "msprojectcustom"
                    ' FormStartupform creates no chart object for this type: the program makes it here.
                    If objCurrentMilestones Is Nothing Then objmilestonestemp = Getmilestonesobject() : objCurrentMilestones = objmilestonestemp
                    objCurrentMilestones.Activate()
                    customProjectTemplate = Getregistrysetting("customprojecttemplate", "  ")
                    ' get the custom project template from registry---using the var currently but this should be
                    ' wrapper to read the registry into the member variable. If the registry value is not 
                    ' defined (or doesn't work) then the member variable should be left with the default "none"

                    MSProjectFileName = Getregistrysetting("MSProjectFileName2", " ")

                    ' GetObject is used only for non-XML files. For XML files objproject is left
                    ' as it was.
                    If bIsFileXML = False Then
                        objproject = GetObject(MSProjectFileName)
                        MicrosoftProjectObject = objproject.Application
                    End If

                    If invokedfrom = "msprojectcustom" Then
                        Getthemilestonesobject()
                        Dim thisloadresult As Integer
                        ' A result of 0 means the template did not load. The message is shown and
                        ' the process stops.
                        thisloadresult = SmartStringToInt(objCurrentMilestones.LoadFileAsTemplateRC(customProjectTemplate), 1)
                        If thisloadresult = 0 Then
                            DoStandardMessageBox("Unable to load a needed template: " + customProjectTemplate)
                            End
                        End If
                    End If

                    ' The extra parentheses pass objproject by value, so the callee cannot replace
                    ' the caller's variable.
                    GetProjectInformation((objproject))
                    MakeMPchart()

                    objCurrentMilestones.KeepScheduleOpen()

                Case Else
                    ' FormStartupform creates no chart object for this type: the program makes the one
                    ' kept open below, and the run ends after the closing steps.
                    If objCurrentMilestones Is Nothing Then objCurrentMilestones = Getmilestonesobject()
                    bEndAfterClosingSteps = True
                    bRunDefaultSetup = True
        End Select

        If bRunDefaultSetup Then
                ''Handle the flow through case based on previous code file inherited from 2007.
                If (invokedfrom = "msproject") Or (invokedfrom = "msprojectcustom") Then
                End If
                
                ' Fixed defaults for the flow-through case, set before the Project version is
                ' read.
                columnleft(1) = "name"
                
                iOverrideTitle = Getregistrysettinginteger("ioverridetitle", "0")
                useroutlinelevel = 1
                icriticaltasksRed = 0
                isDateSensitive = 1
                isBaselineOn = 0

                GetMSProjectVersion((objproject))
        End If

        ' Branches that set bSkipClosingSteps own their own ending. Only the default and custom
        ' paths reach this.
        If Not bSkipClosingSteps Then
        'This is handled as a special case that is currently not in the workflow.
        If ProjectInterfaceType <> "copytopowerpointfrommilestones" Then
            objCurrentMilestones.KeepScheduleOpen()
        End If

        If ProjectInterfaceType = "buildppt" Then
            bProjectToPowerPoint = True
            Copymilestopower()
        End If
        End If

        End If
        errortext = "finish"
        ' Releases the reference taken at entry.
        objCurrentMilestones = Nothing
        If bEndAfterClosingSteps Then CleanupAndEnd()
        
    End Sub
   
    
    'this routine depends on the fact that the values are always written out in pre-determined order(i.e. NNN, FFF(n))
    Function GetMasterRefreshListFromRegistry(instring As String) As Integer
        
        Dim revalue As Integer
        Try
        Dim referencearray() As String
        Dim totalitemsbyvar As Integer
        
        Dim tempstring As String
        
        Dim instringlen As Integer
        Dim delpos As Integer
        Dim namelen As Integer
        Dim currentitem As Integer
        
        ' Entries are expected to end with a trailing "||||", so the last piece is ignored.
        ' Example: "<A>c:\a.mpp||||<B>c:\b.mpp||||" gives three pieces, UBound 2, two entries
        ' parsed.
        referencearray = Split(instring, "||||")
        
        totalitemsbyvar = UBound(referencearray)
        ' The return value is the highest filled index (1 in the example), not the count. It is
        ' set before the loop, so it is still returned after a logged error.
        revalue = totalitemsbyvar - 1
        
        ' Fewer than two pieces means the string had no delimiter at all.
        If totalitemsbyvar < 1 Then
            DoStandardMessageBox("there is a problem with the file's refresh string")
            CleanupAndEnd()
        End If
        
        For currentitem = 0 To totalitemsbyvar - 1

            tempstring = referencearray(currentitem)
            instringlen = Len(tempstring)
            ' The first ">" splits nickname from file name. Example: "<Plan>C:\p.mpp" has length
            ' 14 and ">" at 6, so the file name is the last 8 characters, "C:\p.mpp". With no ">",
            ' the nickname is empty and the whole piece becomes the file name.
            delpos = InStr(tempstring, ">")
            namelen = instringlen - delpos
            refreshmultinicknames(currentitem) = Mid(tempstring, 1, delpos)
            refreshmultifilenames(currentitem) = Right(tempstring, namelen)
            ' Strips every bracket, so "<Plan>" becomes "Plan".
            refreshmultinicknames(currentitem) = Replace(refreshmultinicknames(currentitem), "<", "")
            refreshmultinicknames(currentitem) = Replace(refreshmultinicknames(currentitem), ">", "")
            
        Next currentitem
        
        Catch ex As Exception
        Logerrormessage("E1", "GetMasterRefreshListFromRegistry")
        End Try
        Return revalue
    End Function
    

End Module
