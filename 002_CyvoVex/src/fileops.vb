''' <summary>
''' Connects the program to Microsoft Project through late-bound COM automation. It starts or binds
''' to a Project application, opens a project file, sets the shared objproject, and then copies
''' project-level values and the task collection into shared variables. FileOpenProjectObject,
''' OpenProjectObject and FileOpenProjectServerObject each finish by calling GetProjectInformation,
''' which in turn calls GetProjectTasks; fileopenprojectobjectrefresh only reopens the file and sets
''' objproject and objprojectnew. Errors are routed with On Error GoTo labels, and On Error GoTo -1
''' clears the active error before the next handler is armed. The two server list routines save the
''' chosen project name and a status flag in the registry and then end the application.
''' </summary>
Module fileops
    Public bIsProjectFileOpen As Boolean
    ''' <summary>
    ''' Holds the task collection captured by GetProjectTasks; it is reset to Nothing at the start
    ''' of each call and stays Nothing if the Project calls fail before it is assigned.
    ''' </summary>
    Public projtasks As Object
    ''' <summary>
    ''' Returns the task count and fills projtasks. In a resource view it applies a Gantt view and
    ''' reads the current selection at selectdone without selecting first. Otherwise it selects all
    ''' rows. For the "resource" type it returns the project's whole task collection; for any other
    ''' type it expands subtasks, selects all again and recounts, so collapsed child tasks enter the
    ''' final count.
    ''' </summary>
    Function GetProjectTasks() As Integer
        GetProjectTasks = 0
        projtasks = Nothing
        If IsCurrentViewAresourceView() Then
            ApplyAGanttView()
        Else
            GetProjectTasks = 0
            setfunctionnamefordebug("GetProjectTasks")
            ' Until the handler changes, a failure goes to funerror. The function then returns
            ' whatever count was assigned before the failure, or 0 if none was.
            On Error GoTo funerror
            If bDebugMessages Then
                MsgBox("GetProjectTasks = MPCcyvovexmain.objproject.tasks.Count")
            End If

            ' The active selection must cover every row before its tasks are read below.
            objproject.application.selectall()
            If majortypestring = "resource" Then
                GetProjectTasks = objproject.tasks.count
                projtasks = objproject.tasks
                Exit Function
            End If
            ' This first count is provisional; the selectdone step recounts after subtasks are
            ' expanded.
            GetProjectTasks = objproject.application.activeselection.tasks.count
            projtasks = objproject.application.activeselection.tasks
            If bDebugMessages Then
                MsgBox("number of Tasks: " & Str(GetProjectTasks))
            End If

            ' A failure while expanding the outline is tolerated: control drops to enderror and
            ' the selection is simply redone.
            On Error GoTo enderror
            objproject.application.outlineshowsubtasks()
enderror:
            ' Clears the error raised by outlineshowsubtasks so the new handler can take effect;
            ' otherwise a second failure in selectall would not be caught.
            On Error GoTo -1
            ' If the second selectall fails, the count below is still read from whatever selection
            ' exists.
            On Error GoTo selectdone
            objproject.application.selectall()

        End If
selectdone:
        ' Both branches end here, so the returned count and projtasks always describe the active
        ' selection, except on the "resource" early exit.
        GetProjectTasks = objproject.application.activeselection.tasks.count
        projtasks = objproject.application.activeselection.tasks
        If bDebugMessages Then
            MsgBox("number of Tasks: " & Str(GetProjectTasks))
        End If
        Exit Function

funerror:
        errortext = "Can not get tasks from MS Project - Function GetProjectTasks"
        handleerrors()
        Exit Function
    End Function
    ''' <summary>
    ''' Reopens RefreshMSProjectFilename in a new Project instance and sets objproject and
    ''' objprojectnew to its active project. Unlike FileOpenProjectObject, it does not call
    ''' GetProjectInformation. On failure it shows the bad-object message once for each object found
    ''' Nothing, then exits.
    ''' </summary>
    Sub fileopenprojectobjectrefresh()

        Dim mspversion As String
        Dim mspvnumber As Double
        Dim objprojectapp As Object
        ' The branch is decided by MSProjectFileName, while the file opened below is
        ' RefreshMSProjectFilename.
        If MSProjectFileName = "Cyvovex Opens the File.mpp" Then
            putdebugmessage("FileOpenProjectServerObject")
            fileops.FileOpenProjectServerObject()
        Else
            On Error GoTo enderror
            objmilestones.createmodelessmessage("opening Microsoft Project File")
            objprojectapp = CreateObject("MSProject.Application")
            dodebugmessage("get project object " & MPCcyvovexmain.RefreshMSProjectFilename, "fileops")
            ' Per Project's FileOpen signature, the second argument True opens the file read-only.
            objprojectapp.fileopen(RefreshMSProjectFilename, True, False, , , , , , , , , 1, , True)
            objproject = objprojectapp.activeproject
            objprojectnew = objproject
            ' Catches the case where fileopen returned without raising an error but left no active
            ' project.
            If objprojectapp Is Nothing Or objproject Is Nothing Then
                GoTo enderror
            End If
            mspversion = objprojectnew.application.version
            mspvnumber = smartstringtodouble(mspversion)
            objmilestones.destroymodelessmessage()
            objmilestones.maximizewindow()
            GoTo startconnect
enderror:   'handle error
            If objprojectapp Is Nothing Then
                dobadprojectobjectmsg()
            End If
            If objproject Is Nothing Then
                dobadprojectobjectmsg()
            End If
            Exit Sub
        End If
' Only the success path reaches this point, so bProjectFileOpened is set only when the file
' opened.
startconnect:
        If pcwizmain.minimizeMicrosoftProject Then
            objproject.application.appminimize()
        End If
        errortext = "finish"
        If bDebugMessages Then
            MsgBox("16 normal Exit of FileOpenProjectObject")
        End If
        errortext = "finish"
        bProjectFileOpened = True

    End Sub
    ''' <summary>
    ''' Creates a Project application, opens MSProjectFileName, resolves objproject and then loads
    ''' project information. The Do loop repeats until an open succeeds, and each failure shows a
    ''' prompt asking the user to check Project, so retries continue as long as the user presses OK.
    ''' </summary>
    Sub FileOpenProjectObject()
        Dim mspvnumber As Double

        setfunctionnamefordebug("FileOpenProjectObject")
        putdebugmessage("FN:FileOpenProjectObject, filename: " & MSProjectFileName)
        If MSProjectFileName = "Cyvovex Opens the File.mpp" Then
            putdebugmessage("FileOpenProjectServerObject")
            fileops.FileOpenProjectServerObject()
        Else
            ' This handler covers only the setup before the loop; inside the loop each step arms
            ' its own handler.
            On Error GoTo enderror:
            busedgetobject = False
            MPCcyvovexmain.fnname = "FileOpenProjectObject"
            errortext = "startfilename: " & msprojectfilename
            If bDebugMessages Then
                MsgBox("Create the milestones object")
            End If
            objmilestones.Activate()
            putdebugmessage("activate milestones")

            Dim quotes As String
            quotes = Chr(13) & Chr(10) & Chr(13) & Chr(10)
next3:
            Do
                ' Each CreateObject attempt arms a handler that points to the next fallback: the
                ' unversioned ProgID, then .9, then .8. If .8 also fails, next3 restarts from the
                ' unversioned ProgID.
                On Error GoTo next1
                objprojectnew = CreateObject("MSProject.Application")
                putdebugmessage("CreateObject for MS Project")

                GoTo ignorecreateobject
' Clearing the current error is required before On Error GoTo next2 can catch the next
' CreateObject failure.
next1:          On Error GoTo -1
                On Error GoTo next2
                If bDebugMessages Then
                    MsgBox("CreateObject(MSProject.Application.9)")
                End If

                putdebugmessage("CreateObject for MS Project 9")
                objprojectnew = CreateObject("MSProject.Application.9")
                GoTo ignorecreateobject
next2:          On Error GoTo -1
                On Error GoTo next3
                If bDebugMessages Then
                    MsgBox("CreateObject(MSProject.Application.8)")
                End If

                putdebugmessage("CreateObject for MS Project 8")
                objprojectnew = CreateObject("MSProject.Application.8")
ignorecreateobject:
                putdebugmessage("success creating Project object")

                busedgetobject = False
                ' From here any failure while opening the file goes to errormsg, which prompts the
                ' user and lets Loop retry.
                Err.Clear()
                On Error GoTo errormsg
                If bDebugMessages Then
                    MsgBox("FileOpen " & MSProjectFileName)
                End If
                objmilestones.createmodelessmessage("opening Microsoft Project File")
                ' ReadOnly is False here, so unlike the refresh routine the file opens for
                ' editing.
                objprojectnew.fileopen(MSProjectFileName, False, False, , , , , , , , , 1)
                putdebugmessage("success opening Project file")

                objmilestones.Destroymodelessmessage()
checkproject:
                ' An instance can be Nothing without an error having been raised; the prompt then
                ' sends control back to the start of the loop.
                If objprojectnew Is Nothing Then
                    MsgBox("Check to see if MS Project is waiting for user input.  Press OK to try again")
                    Continue Do
                End If
                ' A failure while reading the version or the active project jumps back to
                ' checkproject, which tests objprojectnew again and repeats this block.
                On Error GoTo checkproject
                If busedgetobject Then
                    mspvnumber = smartstringtodouble(objprojectnew.application.version)
                    putdebugmessage("Microsoft Project Version: " & mspvnumber)
                    objproject = objprojectnew
                Else
                    Dim versionstring As String
                    versionstring = objprojectnew.version
                    mspvnumber = smartstringtodouble(versionstring)
                    putdebugmessage("Microsoft Project Version: " & mspvnumber)
                    dodebugmessage("set objproject=objprojectnew=activeproject", "fileopenprojectobject")
                    ' objproject is resolved through three fallbacks, each tried only when the one
                    ' before it raises: the instance's activeproject, then the instance itself,
                    ' then application.activeproject.
                    On Error GoTo objNotProject
                    objproject = objprojectnew.activeproject
                    GoTo objprojectfound
objNotProject:      On Error GoTo getvar
                    objproject = objprojectnew
                    GoTo objprojectfound
getvar:             objproject = objprojectnew.application.activeproject
objprojectfound:
                End If
                Exit Do
' Reached from any open failure. After the error is cleared, Loop returns control to Do so that
' Project is created and opened again.
errormsg:          'handle error
                objmilestones.CyvoVexErrorMessage("Check to see if MS Project is waiting for user input.  Press OK to try again")
                objmilestones.DestroyModelessMessage()
                On Error GoTo -1

            Loop
            errortext = "Call GetProjectInformation"
            If bDebugMessages Then
                MsgBox("15 Call GetProjectInformation")
            End If
            objmilestones.DestroyModelessMessage()
            fileops.GetProjectInformation()
            If bDebugMessages Then
                MsgBox("15A Return from GetProjectInformation")
            End If
            GoTo startconnect
enderror:   'handle error
            MPCcyvovexmain.fnname = "FileOpenProjectObject"
            endprogram()
        End If
' Both the server branch and the local branch arrive here. Project is minimized if pcwizmain asks
' for it, and bProjectFileOpened is set.
startconnect:
        If pcwizmain.minimizeMicrosoftProject Then
            objproject.application.appminimize()
        End If
        errortext = "finish"
        If bDebugMessages Then
            MsgBox("16 normal Exit of FileOpenProjectObject")
        End If
        errortext = "finish"
        bProjectFileOpened = True

    End Sub
    ''' <summary>
    ''' Binds to the file with GetObject under the Project .9 class, then under .8. If both fail, it
    ''' tells the user that Project is required and ends the program; on success it loads project
    ''' information.
    ''' </summary>
    Sub OpenProjectObject()
        setfunctionnamefordebug("openprojectobject")
        errortext = "start"


        On Error GoTo tryspecifiedversion  'use specified version on all others
        If bDebugMessages Then
            MsgBox("A1 Set objproject = GetObject(mpcmodule1.MSProjectFilename,  MSProject.Project.9 )")
        End If
        objproject = GetObject(MSProjectFilename, "MSProject.Project.9") : GoTo startconnect
tryspecifiedversion:

        errortext = "Problem opening file.  File may already be open."
        ' Resets the error from the first GetObject so the trywithno98 handler can catch a second
        ' failure.
        On Error GoTo -1
        On Error GoTo trywithno98
        If bDebugMessages Then
            MsgBox("A2objproject = GetObject(mpcmodule1.MSProjectFilename,  MSProject.Project.8 )")
        End If
        objproject = GetObject(MSProjectFilename, "MSProject.Project.8") : GoTo startconnect
trywithno98:

        errortext = "no proj 98"
        MsgBox("Microsoft Project must be installed to open MPP files.  Consider using the CSV format to transfer information.")
        endprogram()
startconnect:
        fileops.GetProjectInformation()

        errortext = "finish"

    End Sub
    ''' <summary>
    ''' Starts a new Project instance and, depending on the pspass registry value, calls fileopen.
    ''' It then pauses, takes the active project and reads its version before loading project
    ''' information.
    ''' </summary>
    Sub FileOpenProjectServerObject()
        Dim pspassword As String
        On Error GoTo enderror
        pspassword = getregistrysetting("pspass", "pass1")

        busedgetobject = False

        On Error GoTo errormsg
        objprojectnew = CreateObject("msproject.application")
        objprojectnew.application.appmaximize()

        If pspassword <> "pass2" Then objprojectnew.fileopen() 'servers opened from MSP Server or using openserver function do not need open at this level, and open twice causes an error 1/6/2012.
        objprojectnew.Application.WindowState = 2
        ' The pause comes before activeproject is read, so an open begun above has time to
        ' complete.
        Sleep(10000)

        objproject = objprojectnew.activeproject
        getmsprojectversion()
        ' After this point an error jumps to startconnect, so project information is still loaded.
        On Error GoTo startconnect
        isProjectFileOpened = True
        GoTo startconnect
errormsg:   'handle error
        objmilestones.CyvoVexErrorMessage("Problem opening file. Check to see that the file exists.")
        objmilestones.DestroyModelessMessage()
        MPCcyvovexmain.Endprogram()
startconnect:
        errortext = "Call GetProjectInformation"
        If bDebugMessages Then
            MsgBox("15 Call GetProjectInformation")
        End If
        objmilestones.DestroyModelessMessage()
        fileops.GetProjectInformation()
        If bDebugMessages Then
            MsgBox("15A Return from GetProjectInformation")
        End If
        GoTo normalcontinue
' Only a failure reading the registry reaches this handler; after handleerrors, control goes on to
' normalcontinue and sets the opened flag anyway.
enderror:   'handle error
        MPCcyvovexmain.fnname = "FileOpenProjectObject"
        handleerrors()
normalcontinue:
        errortext = "finish"
        If bDebugMessages Then
            MsgBox("16 normal Exit of FileOpenProjectObject")
        End If
        errortext = "finish"
        bProjectFileOpened = True
        ' This call minimizes unconditionally, whereas the other open routines check
        ' minimizeMicrosoftProject first.
        objproject.Application.AppMinimize()

    End Sub
    ''' <summary>
    ''' Lets the user pick a project through fileopenex in a new Project instance. It saves the
    ''' project's name and status "1" to the registry, closes the project and ends the application
    ''' with End. A failure before the close saves status "2" and calls Endprogram.
    ''' </summary>
    Public Sub FileOpenProjectServerListItem()
        Dim pjname As String
        Dim projectname As String
        On Error GoTo errormsg
        On Error GoTo errormsg
        Dim starttime As Long
        starttime = 0
        Dim objprjnew As Object
        objprjnew = CreateObject("msproject.application")
        objprjnew.application.appmaximize()
        pjname = "1"
        objprjnew.fileopenex()
        pjname = "2"
        Dim oproj As Object

        oproj = objprjnew.activeproject
        pjname = "3"
        ' An empty selection counts as a failure, so status "2" is recorded.
        If oproj Is Nothing Then
            GoTo errormsg
        Else
            pjname = "4"
            projectname = oproj.name
            pjname = "5"
            saveregistrysetting("projectserverfilename", projectname)
            pjname = "6"
            saveregistrysetting("projectserverfilenameselectok", "1")
            pjname = "7"
            ' Errors from closing are ignored; the name and status are already saved, so control
            ' goes straight on to ignoreerror.
            On Error GoTo ignoreerror
            objprjnew.filecloseex(0, False, True)

            pjname = "8"
        End If
ignoreerror:

        pjname = "9"
        oproj = 0

        pjname = "10"
        objprjnew = 0


        pjname = "11"
        End

        pjname = "12"

        GoTo normalcontinue
errormsg:  'handle errors
        saveregistrysetting("projectserverfilenameselectok", "2")
        MPCcyvovexmain.Endprogram()
normalcontinue:

    End Sub
    ''' <summary>
    ''' Works like FileOpenProjectServerListItem, but passes options to fileopenex, stores the
    ''' result in the shared objproject and minimizes Project before End terminates the application.
    ''' </summary>
    Public Sub FileOpenProjectServerListItem2()
        Dim pjname As String
        On Error GoTo errormsg
        On Error GoTo errormsg
        Dim starttime As Long
        starttime = 0
        Dim objprjnew As Object
        objprjnew = CreateObject("msproject.application")
        objprjnew.application.appmaximize()

        objprjnew.fileopenex(, True,,,,,,,,,, 4,,, True)

        objproject = objprjnew.activeproject


        If objproject Is Nothing Then
            GoTo errormsg

        Else
            pjname = objproject.name
            ' Registry status "1" means a name was saved; the errormsg path writes "2" instead.
            saveregistrysetting("projectserverfilename", pjname)
            saveregistrysetting("projectserverfilenameselectok", "1")
            objprjnew.filecloseex(0, False, True)
            objprjnew.application.appminimize()

            objproject = 0
            objprjnew = 0

            End
        End If
        GoTo normalcontinue
errormsg:  'handle errors
        saveregistrysetting("projectserverfilenameselectok", "2")
        MPCcyvovexmain.Endprogram()
normalcontinue:

    End Sub
    ''' <summary>
    ''' Copies project-level properties from objproject into shared variables, or takes the title
    ''' and dates from objmilestones for XML input. It then lets a status date override the current
    ''' date, saves msprojectversion to the registry and, for non-XML input, counts tasks through
    ''' GetProjectTasks, which also fills projtasks.
    ''' </summary>
    Public Sub GetProjectInformation()
        Dim ecerrorcode As Integer
        setfunctionnamefordebug("GetProjectInformation")

        pjWeek = 9 * 1
        pjday = 7 * 1
        pjhour = 5 * 1
        pjminute = 3 * 1

        On Error GoTo enderror:

        pcwizmain.fnname = "GetProjectInformation"


        errortext = "start"

        If bDebugMessages Then MsgBox("GetProjectInformation - Get Project Title")

        If Not bIsFileXML Then

            ProjectTitle = objproject.Title
            currentprojectview = objproject.currentview
            HoursPerDay = objproject.HoursPerDay
            defaultworkunits = objproject.defaultworkunits
            defaultdurationunits = objproject.defaultdurationunits
            ProjectAuthor = objproject.author
            ProjectSubject = objproject.subject
            ProjectStartDate = objproject.start
            projectfinishdate = objproject.finish
            projectcurrentdate = objproject.currentdate
            getmsprojectversion()
        Else
            ProjectTitle = objmilestones.milesxmlgetprojectname
            ProjectStartDate = objmilestones.milesxmlGetProjectStart
            projectfinishdate = objmilestones.milesxmlGetProjectFinish
        End If
        If bDebugMessages Then
            MsgBox(" Project Title: " & ProjectTitle)
        End If
        If bDebugMessages Then
            MsgBox("GetProjectInformation - Other info")
        End If

        ' A valid projectstatusdate overrides the value read from objproject; for XML input this
        ' is the only assignment of projectcurrentdate in this method.
        If IsDate(projectstatusdate) Then
            projectcurrentdate = projectstatusdate
        End If
        If bDebugMessages Then
            MsgBox("GetProjectInformation - Get Project Tasks")
        End If

        On Error GoTo droppedobject
        If bDebugMessages Then
            MsgBox("objproject.application.Version")
        End If
        If bDebugMessages Then
            MsgBox("SaveSetting, version: " & Str(msprojectversion))
        End If
        ' For non-XML input, msprojectversion comes from getmsprojectversion; for XML input it
        ' keeps its existing value. Str adds a leading space, so 11 is saved as " 11".
        saveregistrysetting("msprojectversion", Str(msprojectversion)) 'save version
        GoTo msprojectversionstuff
droppedobject:
        msprojectversion = 11 'dropped object = at least project 2000
        saveregistrysetting("msprojectversion", Str(msprojectversion)) 'save version
msprojectversionstuff:
        If Not bIsFileXML Then
            ' Task counting needs a live objproject, so XML input leaves nProjectTaskCount
            ' unchanged.
            nProjectTaskCount = GetProjectTasks
            ecerrorcode = nProjectTaskCount
        End If

        GoTo normalcontinue
enderror:  'handle errors
        pcwizmain.fnname = "GetProjectInformation"
        handleerrors()
normalcontinue:
        errortext = "finish"

    End Sub
    ''' <summary>
    ''' Reads the version string from Application.Version, or falls back to the project's own
    ''' version property, and converts it with getintprojectversion. If both reads fail, it reports
    ''' this and sets msprojectversion to 10.
    ''' </summary>
    Public Sub getmsprojectversion()
        On Error GoTo getvar
        msprojectversionstring = pcwizmain.objproject.Application.Version  'new property - is it backwards compatible to 97 and 2000?
        GoTo getnum
getvar:  'for project 98 and earlier
        ' Clears the first error so the requestversion handler is able to catch a second failure.
        On Error GoTo -1
        On Error GoTo requestversion
        msprojectversionstring = pcwizmain.objproject.version

' Both reads end here. On the first path getvar is still armed, so an error in
' getintprojectversion retries with objproject.version.
getnum: 'process project 97 or earlier
        msprojectversion = getintprojectversion(msprojectversionstring)
        Exit Sub
requestversion:
        MsgBox("Can't retrieve Microsoft Project Version.  Assuming Project 2002")
        msprojectversion = 10

    End Sub

End Module
