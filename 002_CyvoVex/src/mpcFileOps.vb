' Connects to Microsoft Project through COM, opens or binds to a schedule, and copies what the
' rest of the program needs into shared module fields: task count, resource names, title, dates
' and version. Several entry points open a project in different ways: binding to a named file with
' GetObject and falling back to FileOpenEx, taking Project's active project, or running an open
' step with no file name for the server workflow. Most of them leave the project in
' MPCWizMain.objproject or return it, then call GetProjectInformation and set
' MPCMainA.bProjectFileOpened. MPCWizMain.bUsingGetObject records which path was taken, and
' GetProjectTasks reads it later to choose how to count tasks. Failures are logged, reported in a
' message box and usually routed to MPCWizMain.cleanupandend, while registry settings carry file
' names and status flags between steps.
Imports MSProject = Microsoft.Office.Interop.MSProject
Module mpcFileOps

    ''' <summary>
    ''' Names of the open project's resources, filled by GetResources. ReDim sizes it to the
    ''' resource count plus one, and only the first numresources slots hold names.
    ''' </summary>
    Private reslist() As String
    ''' <summary>
    ''' Returns the project's task count after moving Project off views where the count is not
    ''' taken. A resource view, a network view, "Task Usage" or "Task Form" is replaced by a Gantt
    ''' view, and control jumps to rightview, which reads Tasks.Count again. When bUsingGetObject is
    ''' set, the count comes from GetProjectTasksForGetObject and the rest is skipped. A count of 0
    ''' shows "No tasks in this project." and calls cleanupandend. Each view check sits in its own
    ''' Try, so a failing check is logged and the next check still runs.
    ''' </summary>
    Public Function GetProjectTasks(ByVal objproject As MSProject.Project) As Integer
        MPCWizMain.FNname = "GetProjectTasks"
        MPCWizFns.Logthis("1", "GetProjectTasks")
        GetProjectTasks = 0
        Dim aview As String
        '--get the number of project tasks

        Try
            MPCWizFns.Logthis("2", "GetProjectTasks")
            ' After the Gantt view is applied, the wait lets Project finish switching before
            ' rightview reads the count.
            If MPCWizFns.IsCurrentViewAresourceView() = True Then
                MPCWizFns.ApplyAGanttView()
                MPCWizFns.Waitloop(MPCWizMain.waitlooplength)
                GoTo rightview
            End If
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "GetProjectTasks")
        End Try
        Try
            If MPCWizFns.IsCurrentViewANetworkView() = True Then
                MPCWizFns.Logthis("3", "GetProjectTasks")
                MPCWizFns.ApplyAGanttView()
                MPCWizFns.Waitloop(MPCWizMain.waitlooplength)
                GoTo rightview
            End If
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E2", "GetProjectTasks")
        End Try

        Try
            ' CurrentView gives the view's name, which is compared here with fixed names. Only an
            ' exact match sends control to rightview; any other name falls through to the later
            ' checks.
            aview = objproject.CurrentView
            If aview = "Task Usage" Then
                MPCWizFns.Logthis("4", "GetProjectTasks")
                MPCWizFns.ApplyAGanttView()
                MPCWizFns.Waitloop(MPCWizMain.waitlooplength)
                GoTo rightview
            End If
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E3", "GetProjectTasks")
        End Try
        Try
            aview = objproject.CurrentView
            If aview = "Task Form" Then
                MPCWizFns.Logthis("5", "GetProjectTasks")
                MPCWizFns.ApplyAGanttView()
                MPCWizFns.Waitloop(MPCWizMain.waitlooplength)
                GoTo rightview
            End If
            ' The project came from GetObject, as set by GetTheNamedProjectFileObject,
            ' GetObjectForNamedFile and FileOpenProjectObject. Counting is handed off and all view
            ' handling below is skipped.
            If MPCWizMain.bUsingGetObject = True Then
                MPCWizFns.Logthis("6", "GetProjectTasks")
                GetProjectTasks = GetProjectTasksForGetObject(objproject)
                MPCWizFns.Waitloop(MPCWizMain.waitlooplength)
                GoTo TASKFINISH
            End If
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E4", "GetProjectTasks")
        End Try
        GetProjectTasks = 0
        MPCWizMain.FNname = "GetProjectTasks"
        Try
            MPCWizFns.Logthis("7", "GetProjectTasks")
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E5", "GetProjectTasks")
            GoTo rightview
        End Try
        ' In resource mode the count is taken without expanding outlines or selecting all, and
        ' control leaves at TASKFINISH instead of passing through rightview.
        If MPCWizMain.majortypestring = "resource" Then
            MPCWizFns.Logthis("8", "GetProjectTasks")
            Try
                ' The selection is read late-bound through CObj because activeselection is reached
                ' on the Object, not on the typed Project interface.
                GetProjectTasks = MPCWizFns.SmartStringToInt(CObj(objproject).activeselection.tasks.count, 0)
                MPCWizFns.Waitloop(1)
            Catch ex As Exception
                MPCWizFns.Logerrormessage("11", "GetProjectTasks")
            Finally
                GetProjectTasks = MPCWizFns.SmartStringToInt(objproject.Tasks.Count, 0)
                MPCWizFns.Waitloop(1)
            End Try
            If GetProjectTasks = 0 Then
                MPCWizMain.DoStandardMessageBox("No tasks in this project.")
                MPCMainA.MicrosoftProjectObject = Nothing
                objproject = Nothing
                MPCWizMain.cleanupandend()
            End If
            GoTo TASKFINISH
        End If
        ' For task charts, a failed Tasks.Count tries a Gantt view and recounts at rightview. If
        ' applying the view also throws, the project is dropped with the no-tasks message.
        Try
            MPCWizFns.Logthis("9", "GetProjectTasks")
            GetProjectTasks = MPCWizFns.SmartStringToInt(objproject.Tasks.Count, 0)
            MPCWizFns.Waitloop(1)
        Catch ex As Exception
            Try
                MPCWizFns.Logthis("10", "GetProjectTasks")
                MPCWizFns.ApplyAGanttView()
                GoTo rightview
            Catch ex2 As Exception
                MPCWizMain.DoStandardMessageBox("No tasks in this project.")
                MPCMainA.MicrosoftProjectObject = Nothing
                objproject = Nothing
                MPCWizMain.cleanupandend()

            End Try
        End Try
        If GetProjectTasks = 0 Then
            MPCWizFns.Logthis("11", "GetProjectTasks")
            MPCWizMain.DoStandardMessageBox("No tasks in this project.")
            MPCMainA.MicrosoftProjectObject = Nothing
            objproject = Nothing
            MPCWizMain.cleanupandend()
        End If
        ' Subtasks are expanded and everything is selected so Project's selection covers all
        ' tasks. Failures here are logged or ignored and do not stop the count.
        Try
            objproject.Application.OutlineShowSubTasks()
            MPCWizFns.Waitloop(1)
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E7", "GetProjectTasks")
        End Try
        Try
            objproject.Application.SelectAll()
            MPCWizFns.Waitloop(1)
        Catch ex As Exception
        End Try
' Every view-switch path lands here and the task path falls into it, so the value returned is the
' count read after the view is settled. If the read throws, the Catch retries once; a second
' failure shows a message asking whether Project is waiting for input.
rightview:
        Try
            GetProjectTasks = MPCWizFns.SmartStringToInt(objproject.Tasks.Count, 0)
            MPCWizFns.Waitloop(1)
            If GetProjectTasks = 0 Then
                MPCWizFns.Logthis("12", "GetProjectTasks")
                MPCWizMain.DoStandardMessageBox("No tasks in this project.")
                MPCMainA.MicrosoftProjectObject = Nothing
                objproject = Nothing
                MPCWizMain.cleanupandend()
            End If
            ' The count is written to the error log only when debug messages are switched on.
            If MPCMainA.bDebugMessages = True Then
                MPCWizFns.Logerrormessage("E1 - number of Tasks: " & GetProjectTasks, "GetProjectTasks")
            End If
        Catch ex As Exception
            Try
                MPCWizFns.Logthis("12", "GetProjectTasks")
                GetProjectTasks = MPCWizFns.SmartStringToInt(objproject.Tasks.Count, 0)
                If GetProjectTasks = 0 Then
                    MPCWizFns.Logthis("12.1", "GetProjectTasks")
                    MPCWizMain.DoStandardMessageBox("No tasks in this project.")
                    MPCMainA.MicrosoftProjectObject = Nothing
                    objproject = Nothing
                    MPCWizMain.cleanupandend()
                End If
            Catch ex2 As Exception
                MPCWizFns.Logerrormessage("Trouble communicating with Microsoft Project.  Please check to see if Project is waiting for input.", "GetProjectTasks")
                MPCWizMain.DoStandardMessageBox("Trouble communicating with Microsoft Project.  Please check to see if Project is waiting for input.")
                MPCMainA.MicrosoftProjectObject = Nothing
                objproject = Nothing
                MPCWizMain.cleanupandend()
            End Try
        End Try
TASKFINISH:
    End Function
    ''' <summary>
    ''' Counts tasks directly, with no view changes, for a project bound with GetObject. If
    ''' Tasks.Count cannot be read, it shows errortext and calls cleanupandend, and the result stays
    ''' 0.
    ''' </summary>
    Public Function GetProjectTasksForGetObject(ByVal objproject As MSProject.Project) As Integer
        GetProjectTasksForGetObject = 0
        MPCWizMain.FNname = "GetProjectTasksForGetObject"
        MPCWizFns.Logthis("1", "GetProjectTasksForGetObject")

        Try
            GetProjectTasksForGetObject = MPCWizFns.SmartStringToInt(objproject.Tasks.Count, 0)
            MPCWizFns.Logthis("1 - number of Tasks: " & GetProjectTasksForGetObject & " getprojecttasksforgetobject", "GetProjectTasksForGetObject")
        Catch ex As Exception
            MPCMainA.errortext = "Can not get tasks from MS Project - Function GetProjectTasks"
            MPCWizMain.DoStandardMessageBox(MPCMainA.errortext)
            MPCWizMain.cleanupandend()
        End Try

    End Function

    ''' <summary>
    ''' Runs the project-server selection for the milestones object named in the
    ''' "currentmilestonesfilename" setting. It activates that object, lets
    ''' Getprojectserverselection open a file in Project, then writes the chosen name to
    ''' "projectserverfilename" with "projectserverfilenameselectok" set to "1". Finally it calls
    ''' masterschedulenameisready on the object. If the object cannot be obtained or that call
    ''' fails, fini stores an error text and the flag "2" instead. Both outcomes end in
    ''' cleanupandend.
    ''' </summary>
    Public Sub FileOpenProjectServerListItem()
        MPCWizMain.FNname = "FileOpenProjectServerListItem"
        Dim errorstep As String = ""
        Dim mobjectfile As String
        Dim retstring As String
        MPCWizFns.Logthis("1", "FileOpenProjectServerListItem")
        mobjectfile = MPCWizMain.Getregistrysetting("currentmilestonesfilename", "")
        Try
            MPCMainA.objmilestones = MPCWizMain.Getmilestonesobjectfile(mobjectfile)
            MPCMainA.objmilestones.activate()
        Catch ex As Exception
            MPCWizFns.Logerrormessage("Trouble getting milestones object: " & mobjectfile, "FileOpenProjectServerListItem")
            GoTo fini
        End Try
        MPCWizFns.Logthis("2", "FileOpenProjectServerListItem")
        ' errorstep still reads "5" when fini runs after this point, so the logged and saved error
        ' text says how far the method got.
        retstring = Getprojectserverselection()
        errorstep = "5"
        ' Getprojectserverselection already saves the name on success. This second save also
        ' stores "error" when that function never reached a name.
        MPCWizMain.Saveregistrysetting("projectserverfilename", retstring)
        MPCWizMain.Saveregistrysetting("projectserverfilenameselectok", "1")
        ' The pause comes before the milestones object is told that the name is ready.
        MPCWizFns.Waitloop(3)
        Try
            MPCWizFns.Logthis("3", "FileOpenProjectServerListItem")
            MPCMainA.objmilestones.masterschedulenameisready()
        Catch ex As Exception
            MPCWizFns.Logerrormessage("Trouble with masterschedulenameisready" & mobjectfile, "FileOpenProjectServerListItem")
            GoTo fini
        End Try
        GoTo finish
' fini is the failure path: the saved name becomes an error text that includes errorstep, the flag
' becomes "2", and the milestones reference is dropped.
fini:
        MPCWizFns.Logerrormessage("E1", "got an error " & errorstep & "fileopenprojectserverlistitem")
        MPCWizMain.Saveregistrysetting("projectserverfilename", "errorgetprojectserverselection" & errorstep & " " & Err.Description)
        MPCWizMain.Saveregistrysetting("projectserverfilenameselectok", "2")

        MPCMainA.objmilestones = 0
        MPCWizMain.cleanupandend()
        Exit Sub
finish:
        MPCWizMain.cleanupandend()
    End Sub
    ''' <summary>
    ''' Does nothing when the object is set. For Nothing it logs, shows the communication message
    ''' through objmilestones and calls cleanupandend. The Try only guards those calls.
    ''' </summary>
    Public Sub Checkprojectobject(ByVal projectobject As Object)
        MPCWizMain.FNname = "checkprojectobject"
        MPCWizFns.Logthis("1", "checkprojectobject")
        Try
            If projectobject Is Nothing Then
                MPCWizFns.Logerrormessage("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.", "Checkprojectobject")
                MPCMainA.objmilestones.displaymessagebox("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.")
                MPCWizMain.cleanupandend()
            End If
        Catch ex As Exception
            MPCMainA.objmilestones.displaymessagebox("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.")
            MPCWizMain.cleanupandend()
        End Try
    End Sub
    ''' <summary>
    ''' Makes the same Nothing check without a Try, so an error from the message box reaches the
    ''' caller. The text asks the user to open the schedule in Project first.
    ''' </summary>
    Public Sub Checkprojectobjectfinalwarning(ByVal projectobject As Object)
        MPCWizMain.FNname = "checkprojectobjectfinalwarning"
        MPCWizFns.Logthis("1", "checkprojectobjectfinalwarning")
        If projectobject Is Nothing Then
            MPCWizFns.Logerrormessage("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.", "Checkprojectobjectfinalwarning")
            MPCMainA.objmilestones.displaymessagebox("Having trouble communicating with Microsoft Project.  Try opening your Microsoft Project schedule prior to bringing into Milestones.")
            MPCWizMain.cleanupandend()
        End If
    End Sub
    ''' <summary>
    ''' Reopens MPCWizMain.MSProjectFileName through a Project application obtained from
    ''' CreateObject. It stores the application in objprojectx, opens the file late-bound and leaves
    ''' the active project in objproject and objprojectnew. Each step's failure shows the
    ''' communication message and calls cleanupandend.
    ''' </summary>
    Public Sub Fileopenprojectobjectrefresh()
        Dim mobjectfile, mfilename, retstring As String
        Dim oversion As Double
        With MPCMainA.objmilestones
            Try
                MPCWizFns.Logthis("1", "fileopenprojectobjectrefresh")
                MPCWizMain.FNname = "fileopenprojectobjectrefresh"
                ' The reserved file name selects the server path. FileOpenProjectServerObject does
                ' the whole open, and control skips to rightway so none of the steps below run.
                If MPCWizMain.MSProjectFileName = "Cyvovex Opens the File.mpp" Then
                    MPCWizFns.Logthis("1.1", "FileOpenProjectServerObject")
                    .minimizewindow()
                    Call FileOpenProjectServerObject()
                    GoTo rightway
                End If
            Catch ex As Exception
                .displaymessagebox("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.")
                MPCWizMain.cleanupandend()
            End Try
            Try
                MPCWizFns.Logthis("2", "fileopenprojectobjectrefresh")
                ' The modeless message stays up until destroymodelessmessage runs after the file
                ' is opened.
                .createmodelessmessage("opening Microsoft Project File")
            Catch ex As Exception
                .displaymessagebox("Having trouble communicating with Milestones object.")
                MPCWizMain.cleanupandend()
            End Try
            Try
                MPCWizFns.Logthis("3", "fileopenprojectobjectrefresh")
                ' An empty server name asks CreateObject for the object on the local machine.
                MPCMainA.MicrosoftProjectObject = CreateObject("MSProject.Application", "")
            Catch ex As Exception
                .displaymessagebox("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.")
                MPCWizFns.Logerrormessage("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.", "FileOpenProjectObjectRefresh")
                MPCWizMain.cleanupandend()
            End Try
            Try
                MPCWizFns.Logthis("4", "fileopenprojectobjectrefresh")
                Checkprojectobject(MPCMainA.MicrosoftProjectObject)
            Catch ex As Exception
            End Try
            Try
                MPCWizFns.Logthis("5", "fileopenprojectobjectrefresh")
                BringProjectInFront(MPCMainA.MicrosoftProjectObject)
            Catch ex As Exception
                MPCWizFns.Logerrormessage("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.", "FileOpenProjectObjectRefresh")
                .displaymessagebox("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.")
                MPCWizMain.cleanupandend()
            End Try
            Try
                MPCWizFns.Logthis("6", "fileopenprojectobjectrefresh")
                ' The final warning runs before the application is copied into objprojectx, which
                ' the late-bound fileopen below depends on.
                Checkprojectobjectfinalwarning(MPCMainA.MicrosoftProjectObject)
                MPCWizMain.objprojectx = MPCMainA.MicrosoftProjectObject
                MPCWizFns.Logthis("6.1 - get project object " & MPCWizMain.MSProjectFileName, "fileopenprojectobjectrefresh")
            Catch ex As Exception
                .displaymessagebox("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.")
                MPCWizFns.Logerrormessage("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.", "fileopenprojectobjectrefresh")
                MPCWizMain.cleanupandend()
            End Try
            ' Preset to "true" so only an explicit false from fileopen ends the run at the check
            ' below.
            retstring = "true"
            Try
                MPCWizFns.Logthis("7", "fileopenprojectobjectrefresh")
                ' fileopen is called late-bound through CObj. Its Boolean result becomes "True" or
                ' "False" as text, which is why the check below compares the lowercased value.
                retstring = CObj(MPCWizMain.objprojectx).fileopen(MPCWizMain.MSProjectFileName)
            Catch ex As Exception
                MPCWizFns.Logerrormessage("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.", "fileopenprojectobjectrefresh")
                .displaymessagebox("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.")
                MPCWizMain.cleanupandend()
            End Try
            Try
                MPCWizFns.Logthis("8", " fileopenprojectobjectrefresh")
                ' activeproject is read from the same application, so objproject and objprojectnew
                ' both refer to the project just opened.
                MPCWizMain.objproject = CObj(MPCWizMain.objprojectx).activeproject
                MPCWizMain.objprojectnew = MPCWizMain.objproject
                oversion = MPCWizMain.Smartstringtodouble(MPCWizMain.objprojectnew.Application.Version)
                ' The modeless message is removed before the cleanup check so it is not left on
                ' screen when the run ends.
                .destroymodelessmessage()
                If LCase(retstring) = "false" Then
                    MPCWizMain.cleanupandend()
                End If
                .maximizewindow()
            Catch ex As Exception
                MPCWizFns.Logerrormessage("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.", "fileopenprojectobjectrefresh")
                .displaymessagebox("Having trouble communicating with Microsoft Project.  Please check Project to make sure it is not waiting for a response from you.")
                MPCWizMain.cleanupandend()
            End Try
        End With
' Both the server path and the normal path end here, marking the file as opened.
rightway:
        MPCMainA.errortext = "finish"
        MPCMainA.errortext = "finish"
        MPCMainA.bProjectFileOpened = True
        MPCMainA.errortext = "finish"
    End Sub
    ''' <summary>
    ''' Starts Project, makes it visible, minimizes and restores it, then calls FileOpenEx with no
    ''' file name so the file is picked inside Project. Returns the active project's name, which is
    ''' also saved under "projectserverfilename". If no name could be read it returns "error"; for
    ''' example, when FileOpenEx returns False, control jumps to FIOOK and "error" comes back.
    ''' </summary>
    Public Function Getprojectserverselection() As String
        MPCWizMain.FNname = "getprojectserverselection"
        MPCWizFns.Logthis("1", "getprojectserverselection")
        Dim retstring As String = "error"
        Dim myint As Integer
        Try
            MPCMainA.MicrosoftProjectObject = CreateObject("MSProject.Application", "")
            MPCMainA.MicrosoftProjectObject.Visible = True

            MPCWizFns.Waitloop(30)
            MPCMainA.MicrosoftProjectObject.ActiveProject.Application.AppMinimize()
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "getprojectserverselection")
        End Try
        ' Checkprojectobject runs only when creation left the object Nothing. The final warning
        ' below runs either way and does nothing for a set object.
        If MPCMainA.MicrosoftProjectObject Is Nothing Then
            Try
                Checkprojectobject(MPCMainA.MicrosoftProjectObject)
            Catch ex As Exception
                MPCWizFns.Logerrormessage("E2", "getprojectserverselection")
            End Try
        End If
        Try
            Checkprojectobjectfinalwarning(MPCMainA.MicrosoftProjectObject)
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E3 ", "getprojectserverselection")
        End Try
        Try
            ' AppRestore brings Project's window back from the minimize above before the open
            ' call.
            myint = MPCMainA.MicrosoftProjectObject.AppRestore
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E5", "getprojectserverselection")
        End Try
        Try
            ' Every file argument is omitted and only the pool option is passed. pjPromptPool lets
            ' Project ask the user how to treat a resource pool.
            Dim openresult As String = CStr(MPCMainA.MicrosoftProjectObject.FileOpenEx(, , , , , , , , , , , MSProject.PjPoolOpen.pjPromptPool))
            MPCWizFns.Waitloop(30)
            ' A false result means no file was opened. The name lookup is skipped, so retstring
            ' stays "error".
            If LCase(openresult) = "false" Then GoTo FIOOK
        Catch
            MsgBox("Unable to access the selected Project File")
            MPCWizMain.cleanupandend()
        End Try

        Try
            MPCWizFns.Waitloop(30)
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E7", "getprojectserverselection")
        End Try
        Try
            retstring = MPCMainA.MicrosoftProjectObject.ActiveProject.Name
            MPCWizFns.Waitloop(30)

            MPCWizMain.Saveregistrysetting("projectserverfilename", retstring)
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E8", "getprojectserverselection")
        End Try
' FIOOK is reached after a successful name read and after a false open result. The opened flag is
' set on both paths before Project is minimized and the references are released.
FIOOK:
        MPCMainA.errortext = "finish"
        MPCMainA.errortext = "finish"
        MPCMainA.bProjectFileOpened = True
        Try
            CObj(MPCWizMain.objprojectx).activeproject.application.appminimize()

            MPCMainA.MicrosoftProjectObject = Nothing
            MPCWizMain.objprojectx = Nothing
        Catch ex As Exception

            MPCWizFns.Logerrormessage("E10", "getprojectserverselection")
        End Try
        MPCMainA.errortext = "finish"
        Return retstring
    End Function
    ''' <summary>
    ''' Replaces MPCMainA.MicrosoftProjectObject with a new object from CreateObject. There is no
    ''' error handling, so a failure reaches the caller.
    ''' </summary>
    Public Sub GetAProjectAppObject()
        MPCMainA.MicrosoftProjectObject = CreateObject("Msproject.application", "")
    End Sub

    ''' <summary>
    ''' Prepares the shared state and opens the project. It copies objmilestonestemp into
    ''' objmilestones, loads the registry settings, and stops early for XML input. Otherwise it
    ''' calls FileOpenProjectObject and, in resource mode, switches Project to a resource view and
    ''' captures its Resources collection.
    ''' </summary>
    Public Sub GetTheProjectObject()
        MPCWizMain.FNname = "GetTheProjectObject"
        MPCWizFns.Logthis("1", "GetTheProjectObject")
        Dim projectcounter As Integer
        MPCMainA.errortext = "start"
        ' objmilestones must be set before FileOpenProjectObject, because its server path calls
        ' methods on it.
        MPCMainA.objmilestones = MPCWizMain.objmilestonestemp
        MPCMainA.GetRegistrySettings()
        If MPCMainA.bIsFileXML = True Then
            GoTo FINISHETY
        End If

        Call FileOpenProjectObject()
        With MPCWizMain.objproject
            Try
                ' WhichMain is compared with Nothing because it may never have been assigned. An
                ' unset value defaults to "builtin", which LoadTemplate2 treats as a built-in
                ' template.
                If MPCWizMain.WhichMain Is Nothing Then MPCWizMain.WhichMain = "builtin"
            Catch ex2 As Exception
                MPCWizFns.Logerrormessage("0", "Gettheprojectobject")
            End Try
            ' The With block reads .Resources from objproject. If no project was set, that access
            ' throws and is logged as E1.
            If MPCMainA.bProjectFileOpened = True Then
                '-- try this here, in case the project is a resource project
                Try
                    '--get the resources object collection
                    MPCWizMain.resources = .Resources
                    '--if your type string is resource, then you need to make sure you are in resource view to get the right chart information
                    If MPCWizMain.majortypestring = "resource" Then
                        MPCWizFns.ApplyAResourceView()
                        MPCWizMain.resources = .Resources
                        projectcounter = MPCWizMain.resources.Count
                        ' An empty resource list only shows a message; the method carries on.
                        If projectcounter < 1 Then
                            MPCMainA.objmilestones.DisplayMessageBox("There are no resources in this MS Project file")
                        Else
                            MPCWizMain.majortypestring = "resource"
                        End If
                    End If

                Catch ex As Exception
                    MPCWizFns.Logerrormessage("E1", "Gettheprojectobject")
                End Try
                ' The view switch and the Resources fetch are repeated in their own Try, so
                ' resource view is still applied when the first block stopped partway.
                Try
                    If MPCWizMain.majortypestring = "resource" Then
                        MPCWizFns.ApplyAResourceView()
                        MPCWizMain.resources = .Resources
                    End If
                Catch ex As Exception
                    MPCWizFns.Logerrormessage("E2", "Gettheprojectobject")
                End Try

            End If
        End With
FINISHETY:
        MPCMainA.errortext = "finish"
    End Sub
    ''' <summary>
    ''' Binds objprojectx, with retries, then fills reslist and CBExtraList with resource names. It
    ''' also copies the task count, title, subject and dates into shared fields. objprojectx gets
    ''' MicrosoftProjectObject for "buildfromproject", otherwise the argument. The method does
    ''' nothing for XML input.
    ''' </summary>
    Sub GetResources(ByVal objproject As MSProject.Project)
        Dim numresources As Integer
        Dim resofound As Integer
        Dim objresource As Object
        Dim loopresources As String
        MPCWizMain.FNname = "getresources"
        ' This check can only turn bIsFileXML on; a flag that is already True stays True.
        If MPCXml.AreWeOpeninganXMLfile() = True Then
            MPCMainA.bIsFileXML = True
        End If
        If MPCMainA.bIsFileXML = True Then Exit Sub

        Dim itry, itry2, nprojTemp, newversion As Integer
        Dim i As Integer
        Dim v As String

        MPCWizMain.MSProjectFileName = MPCWizMain.Getregistrysetting("msprojectfilename", "")
        MPCWizFns.Logthis("1", "getresources")
        MPCMainA.objmilestones = MPCWizMain.objmilestonestemp
        ' itry counts retries. The first attempt runs with itry at 0 and each failure adds 1 while
        ' itry is below 20, so at most 21 attempts run before the failure is logged and End stops
        ' the program.
        itry = 0
tryagain:

        Try
            MPCWizFns.Waitloop(MPCWizMain.waitlooplength)
            nprojTemp = 0
            ' For "buildfromproject" the application object is stored rather than the project, so
            ' objprojectx holds a different kind of object depending on the interface type.
            If MPCMainA.ProjectInterfaceType = "buildfromproject" Then
                MPCWizMain.objprojectx = MPCMainA.MicrosoftProjectObject

            Else
                MPCWizMain.objprojectx = objproject
            End If
            MPCMainA.objmilestones.destroymodelessmessage()
            itry2 = MPCWizMain.Getregistrysettinginteger("fileopened", "0")

        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "getresources")
            GoTo try2
        End Try
        ' A successful attempt skips the retry block.
        GoTo FINISHETY
try2:
        If itry < 20 Then
            itry = itry + 1
            GoTo tryagain
        End If
        ' The VB End statement after this log line terminates the program at once, so the lines
        ' that follow the label run only on the success path.
        MPCWizFns.Logerrormessage("E1", "GetObject failing. Process ended.")
        End
        MPCMainA.objmilestones.destroymodelessmessage()
FINISHETY:
        MPCMainA.objmilestones.destroymodelessmessage()
        If MPCMainA.bIsFileXML = False Then
            MPCWizFns.Refreshstatusform("Opening MS Project Schedule: " & MPCWizMain.MSProjectFileName)
        End If
        Try
            If MPCMainA.bIsFileXML = True Then Exit Sub
            '--add the resources to the resources form
            numresources = 0

            ' With no resources, control jumps to namesdone and leaves reslist and CBExtraList as
            ' they were.
            If objproject.Resources.Count < 1 Then GoTo namesdone

            MPCWizFns.Refreshstatusform("Getting MS Project Resources")
            Dim numberofres As Integer
            numberofres = MPCWizFns.SmartStringToInt(objproject.Resources.Count, 0)
            ' Example: with 3 resources, ReDim reslist(3) gives slots 0 to 3. Names go into slots
            ' 0, 1 and 2 and numresources ends at 3, so the extra slot stays empty.
            ReDim reslist(numberofres)

            If objproject.Resources.Count < 1 Then GoTo namesdone
            For Each objresource In objproject.Resources
                ' Entries that are Nothing are skipped without advancing numresources, so the
                ' names stay packed at the front of reslist.
                If objresource Is Nothing Then GoTo NEXTRES
                reslist(numresources) = objresource.Name
                numresources = numresources + 1
NEXTRES:
            Next
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E2", "getresources")
        End Try
        ' The combo list is cleared and refilled from reslist only up to numresources. A failure
        ' partway through the loop still adds the names read so far.
        FormWizardChartTypes.CBExtraList.Items.Clear()
        If numresources > 0 Then
            For resofound = 0 To numresources - 1
                FormWizardChartTypes.CBExtraList.Items.Add(reslist(resofound))
            Next resofound
        End If
' namesdone is reached with or without resources. If one read fails, the remaining copies are
' skipped but the ones already made stay.
namesdone:
        Try

            MPCWizMain.nProjectTaskCount = MPCWizFns.SmartStringToInt(objproject.Tasks.Count, 0)
            MPCMainA.ProjectTitle = objproject.Title
            MPCMainA.ProjectSubject = objproject.Subject
            MPCMainA.ProjectStartDate = objproject.ProjectStart
            MPCWizFns.Refreshstatusform("Opening MS Project Schedule: " & MPCWizMain.MSProjectFileName)
            MPCMainA.ProjectFinishDate = objproject.ProjectFinish

        Catch ex As Exception
            MPCWizFns.Logerrormessage("E3", "getresources")
        End Try
    End Sub
    ''' <summary>
    ''' Opens the file named by MPCWizMain.MSProjectFileName into MPCWizMain.objproject; for
    ''' "updateprojectfrommilestones" it uses the "ExportUpdateProjectFileName" setting instead. It
    ''' first binds with GetObject on the path and shows and maximizes Project. If that throws, it
    ''' opens the file with FileOpenEx in an existing or new Project application. A missing file, or
    ''' a failure on both paths, ends through cleanupandend.
    ''' </summary>
    Public Sub GetTheNamedProjectFileObject()
        MPCWizMain.FNname = "GetTheNamedProjectFileObject"
        MPCWizFns.Logthis("1", "GetTheNamedProjectFileObject")
        Dim projectfilename, atext1, atext As String
        Dim successflag As Boolean
        Dim newversion As Double
        projectfilename = MPCWizMain.Getregistrysetting("MSProjectFileName", "")

        ' The modeless text is built as a heading line, a blank line and a hint line, each
        ' preceded by a line break.
        atext1 = ""
        '--open a modeless dialog that says what is going on
        atext1 = atext1 & vbCrLf & "Opening Microsoft Project File"
        atext = " "
        atext1 = atext1 & vbCrLf & atext
        atext = "If this message remains for more than a few seconds please check Microsoft Project to see if it needs help opening the file"
        atext1 = atext1 & vbCrLf & atext
        If MPCMainA.ProjectInterfaceType = "updateprojectfrommilestones" Then
            MPCWizMain.MSProjectFileName = MPCWizMain.Getregistrysetting("ExportUpdateProjectFileName", "")
        End If
        '--first it checks if the project file exists
        Try
            ' The End statement after cleanupandend makes sure nothing below runs for a missing
            ' file.
            If MPCcyvovexaux.FileExistsCheck(MPCWizMain.MSProjectFileName) = False Then
                MPCMainA.objmilestones.displaymessagebox("Trouble finding file: " & MPCWizMain.MSProjectFileName)
                MPCWizMain.cleanupandend()
                End
            End If
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1 - file: " & MPCWizMain.MSProjectFileName, "FileOpenProjectObject")
        End Try
        ' Set before either open path, so GetProjectTasks later counts through
        ' GetProjectTasksForGetObject even when the FileOpenEx fallback was used.
        MPCWizMain.bUsingGetObject = True

        MPCMainA.objmilestones.createmodelessmessage(atext1)

        Try
            ' GetObject with a file path returns the document object for that file, starting or
            ' reusing the registered application. Project is then made visible.
            MPCWizMain.objproject = GetObject(MPCWizMain.MSProjectFileName)
            MPCWizMain.objproject.Application.Visible = True

            ' The first window of the project's parent is reached late-bound and made visible.
            MPCWizMain.objproject.Parent.windows(1).visible = True
            MPCWizMain.objproject.Application.AppMaximize()
            MPCWizFns.Waitloop(MPCPowerPoint.waitloopfactor)
            MPCWizFns.Logthis("11", "GetTheNamedProjectFileObject")
            MPCWizFns.Logthis("12", "GetTheNamedProjectFileObject")
            MPCMainA.objmilestones.destroymodelessmessage()
            MPCWizFns.Logthis("12.1", "GetTheNamedProjectFileObject")
        Catch ex As Exception
            Try
                ' The reference is cleared first so that a project half set up by the GetObject
                ' attempt is not kept when the fallback runs.
                MPCWizMain.objproject = Nothing
                If MPCMainA.MicrosoftProjectObject Is Nothing Then
                    MPCWizFns.Logthis("13", "GetTheNamedProjectFileObject")
                    MPCMainA.MicrosoftProjectObject = CreateObject("Msproject.application", "")
                End If
                MPCWizFns.Logthis("14", "GetTheNamedProjectFileObject")
                ' Only the path and the pool option are passed; every other FileOpenEx argument
                ' keeps its default.
                successflag = MPCMainA.MicrosoftProjectObject.FileOpenEx(MPCWizMain.MSProjectFileName, , , , , , , , , , , MSProject.PjPoolOpen.pjPromptPool)
                MPCWizFns.Logthis("15", "GetTheNamedProjectFileObject")
                MPCWizMain.objproject = MPCMainA.MicrosoftProjectObject.ActiveProject
                MPCWizFns.Logthis("16", "GetTheNamedProjectFileObject")
                MPCMainA.objmilestones.destroymodelessmessage()
                MPCWizFns.Logthis("17", "GetTheNamedProjectFileObject")
            Catch ex2 As Exception
                MPCMainA.objmilestones.destroymodelessmessage()
                MPCWizMain.Dobadprojectobjectmsg(1)
                MPCWizMain.cleanupandend()
            End Try
        End Try
        MPCMainA.bProjectFileOpened = True

    End Sub
    ''' <summary>
    ''' Takes whatever project is active in Project and stores it in objproject and
    ''' objProjectLinking. It clears bUsingGetObject, so task counting goes through the
    ''' view-handling path. An existing MicrosoftProjectObject is reused. Any failure, or a Nothing
    ''' application or project, ends at URNOTOK with Dobadprojectobjectmsg(2) and leaves
    ''' objProjectLinking unchanged.
    ''' </summary>
    Public Sub GetActiveProjectobject()
        MPCWizMain.FNname = "FileOpenActiveProject"
        MPCWizFns.Logthis("1", "FileOpenActiveProject")
        Dim mobjectfile, mfilename, atext1, atext As String
        With MPCMainA.objmilestones
            MPCWizMain.bUsingGetObject = False
            atext1 = ""
            atext1 = atext1 & vbCrLf & "Opening Microsoft Project File"
            atext = " "
            atext1 = atext1 & vbCrLf & atext
            atext = "If this message remains for more than a few seconds please check Microsoft Project to see if it needs help opening the file"
            atext1 = atext1 & vbCrLf & atext
            .createmodelessmessage(atext1)
            Try
                If MPCMainA.MicrosoftProjectObject Is Nothing Then
                    ' An existing MicrosoftProjectObject is reused. Otherwise the class id is
                    ' tried first, and the ProgID only if that yields Nothing after the wait.
                    ' Mono has no class ids: creating from one aborts it, so there the ProgID below is used.
                    If Type.GetType("Mono.Runtime") Is Nothing Then MPCMainA.MicrosoftProjectObject = System.Activator.CreateInstance(System.Type.GetTypeFromCLSID(New System.Guid("36D27C48-A1E8-11D3-BA55-00C04F72F325")))
                    MPCWizFns.Waitloop(6)
                    If MPCMainA.MicrosoftProjectObject Is Nothing Then
                        Try
                            MPCMainA.MicrosoftProjectObject = CreateObject("Msproject.application", "")
                        Catch ex As Exception

                            GoTo URNOTOK
                        End Try
                    End If
                End If
                If MPCMainA.MicrosoftProjectObject Is Nothing Then
                    GoTo URNOTOK
                End If
            Catch ex As Exception
                GoTo URNOTOK
            End Try
            Try
                ' ActiveProject can be Nothing when Project has no project open, and that case is
                ' treated as a failure.
                MPCWizMain.objproject = MPCMainA.MicrosoftProjectObject.ActiveProject
                If MPCWizMain.objproject Is Nothing Then
                    GoTo URNOTOK
                End If
            Catch ex As Exception
                GoTo URNOTOK
            End Try
            ' The modeless message is removed before the success exit, and URNOTOK removes it as
            ' well, so both ways out take it down.
            .destroymodelessmessage()
            MPCMainA.objProjectLinking = MPCWizMain.objproject
            Exit Sub
URNOTOK:
            .destroymodelessmessage()
            MPCWizMain.Dobadprojectobjectmsg(2)
        End With
    End Sub
    ''' <summary>
    ''' Returns the project for MSProjectFileName and sets MicrosoftProjectObject to its
    ''' application. It tries GetObject first and falls back to FileOpenEx in an existing or new
    ''' Project application. It then reads the project's details through GetProjectInformation and
    ''' sets bProjectFileOpened.
    ''' </summary>
    Public Function GetObjectForNamedFile() As MSProject.Project
        GetObjectForNamedFile = Nothing
        MPCWizMain.FNname = "FileOpenProjectObject"
        MPCWizFns.Logthis("1", "FileOpenProjectObject")
        Dim mobjectfile, mfilename, mprojname, atext1, atext As String
        Dim retstring2 As Integer

        With MPCMainA.objmilestones
            ' The heading is appended to whatever refreshstringxxx already holds, so repeated
            ' calls add to the same text. refreshstring serves as scratch for each line.
            MPCmilesrefreshmain.refreshstringxxx = MPCmilesrefreshmain.refreshstringxxx & vbCrLf & "Opening Microsoft Project File"
            MPCMainA.refreshstring = " "
            MPCmilesrefreshmain.refreshstringxxx = MPCmilesrefreshmain.refreshstringxxx & vbCrLf & MPCMainA.refreshstring
            MPCMainA.refreshstring = "If this message remains for more than a few seconds please check Microsoft Project to see if it needs help opening the file"
            MPCmilesrefreshmain.refreshstringxxx = MPCmilesrefreshmain.refreshstringxxx & vbCrLf & MPCMainA.refreshstring
            MPCMainA.refreshstring = " "
            .createmodelessmessage(MPCmilesrefreshmain.refreshstringxxx)
            '--first check if the file exists
            Try

                If MPCcyvovexaux.FileExistsCheck(MPCWizMain.MSProjectFileName) = False Then
                    .destroymodelessmessage()
                    .displaymessagebox("Trouble finding file: " & MPCWizMain.MSProjectFileName)
                    MPCWizMain.cleanupandend()
                    End
                End If
            Catch ex As Exception
                MPCWizFns.Logerrormessage("E1 - file: " & MPCWizMain.MSProjectFileName, "FileOpenProjectObject")
            End Try

            ' Set before opening, as in GetTheNamedProjectFileObject, so later task counting skips
            ' the view handling.
            MPCWizMain.bUsingGetObject = True

            Try
                GetObjectForNamedFile = GetObject(MPCWizMain.MSProjectFileName)
                ' Storing the application lets later code that checks MicrosoftProjectObject for
                ' Nothing reuse this instance instead of creating another.
                MPCMainA.MicrosoftProjectObject = GetObjectForNamedFile.Application
                mprojname = GetObjectForNamedFile.Name
                GetObjectForNamedFile.Application.AppMaximize()
                ' DisplayAlerts is switched on so Project shows its own prompts while this project
                ' is in use.
                GetObjectForNamedFile.Application.DisplayAlerts = True
            Catch ex As Exception
                Try
                    If MPCMainA.MicrosoftProjectObject Is Nothing Then
                        MPCWizFns.Logthis("13", "GetTheNamedProjectFileObject")
                        MPCMainA.MicrosoftProjectObject = CreateObject("Msproject.application", "")
                    End If
                    MPCWizFns.Logthis("14", "GetTheNamedProjectFileObject")
                    retstring2 = MPCMainA.MicrosoftProjectObject.FileOpenEx(MPCWizMain.MSProjectFileName, , , , , , , , , , , MSProject.PjPoolOpen.pjPromptPool)
                    MPCWizFns.Logthis("15", "GetObjectForNamedFile")

                    GetObjectForNamedFile = MPCMainA.MicrosoftProjectObject.ActiveProject

                    MPCWizFns.Logthis("16", "GetObjectForNamedFile")
                    MPCMainA.objmilestones.destroymodelessmessage()
                    MPCWizFns.Logthis("17", "GetObjectForNamedFile")
                Catch ex2 As Exception
                    MPCMainA.objmilestones.destroymodelessmessage()
                    MPCWizMain.Dobadprojectobjectmsg(1)
                    MPCWizMain.cleanupandend()
                End Try
                MPCWizFns.Logthis("11", "GetObjectForNamedFile")
            End Try

            If GetObjectForNamedFile Is Nothing Then
                MPCWizMain.Dobadprojectobjectmsg(1)
            End If
            Try
                mprojname = GetObjectForNamedFile.Name
                ' When the project's Name differs from the stored file name, "ShowSelected" is set
                ' to "0". A match leaves the setting alone.
                If mprojname = MPCWizMain.MSProjectFileName Then

                Else
                    MPCWizMain.Saveregistrysetting("ShowSelected", "0")
                End If

            Catch ex As Exception

            End Try

            .destroymodelessmessage()

            Try

            Catch ex As Exception
            End Try

            MPCMainA.errortext = "Call GetProjectInformation"
            .DestroyModelessMessage()
            ' GetProjectInformation fills the shared title, date and version fields from the
            ' project just returned.
            GetProjectInformation(GetObjectForNamedFile)
            MPCMainA.bProjectFileOpened = True

        End With
        Return GetObjectForNamedFile
    End Function
    ''' <summary>
    ''' For the reserved file name, creates a Project application and hands off to
    ''' FileOpenProjectServerObject. For any other name, only the "build" interface type opens
    ''' anything, through GetObjectForNamedFile, and that branch sets bUsingGetObject. Other types
    ''' return without touching objproject.
    ''' </summary>
    Public Sub FileOpenProjectObject()
        MPCWizMain.FNname = "FileOpenProjectObject"
        MPCWizFns.Logthis("1", "FileOpenProjectObject")
        Dim mobjectfile, mfilename, mprojname, atext1, atext As String
        Dim successflag As Boolean
        Dim mobjectfileversion As String
        Dim newversion As Double
        If MPCWizMain.MSProjectFileName = "Cyvovex Opens the File.mpp" Then
            Try
                ' If creation fails, a message is shown, but FileOpenProjectServerObject still
                ' runs and creates the application itself when the reference is Nothing.
                MPCMainA.MicrosoftProjectObject = CreateObject("Msproject.application", "")
            Catch ex As Exception
                MPCWizMain.Dobadprojectobjectmsg(1)

            End Try

            With MPCMainA.objmilestones
                MPCWizFns.Logthis("2", "FileOpenProjectObject")
                If MPCWizMain.MSProjectFileName = "Cyvovex Opens the File.mpp" Then
                    FileOpenProjectServerObject()
                Else

                    MPCWizFns.Logthis("3", "FileOpenProjectObject")
                    If MPCMainA.ProjectInterfaceType = "build" Then
                        MPCWizMain.objproject = GetObjectForNamedFile()
                        Exit Sub
                    End If
                    MPCWizFns.Logthis("4", "FileOpenProjectObject")

                    Try

                        MPCWizMain.objprojectnew = GetObject(MPCWizMain.MSProjectFileName)
                    Catch ex As Exception
                        MPCWizMain.Dobadprojectobjectmsg(1)
                        GoTo STILLTRYIT
                    End Try
                    GoTo LETSGO
STILLTRYIT:
                    MPCWizFns.Logthis("5", "FileOpenProjectObject")
LETSGO:
                    MPCWizFns.Logthis("6", "FileOpenProjectObject")
                    Try
                        BringProjectInFront(MPCMainA.MicrosoftProjectObject)
                        MPCWizMain.objprojectnew.Application.DisplayAlerts = True
                    Catch ex As Exception
                        MPCWizFns.Logerrormessage("E4", "FileOpenProjectObject")
                        MPCWizMain.Dobadprojectobjectmsg(1)
                    End Try

                    MPCWizFns.Logthis("7", "FileOpenProjectObject")
                    MPCWizFns.Waitloop(11)
                    .destroymodelessmessage()
                    MPCWizFns.Logthis("8", "FileOpenProjectObject")
                    Try
                        newversion = MPCWizMain.Smartstringtodouble(MPCWizMain.objprojectnew.Application.Version)
                        MPCWizMain.objproject = MPCWizMain.objprojectnew
                    Catch ex As Exception

                    End Try

                    MPCWizFns.Logthis("9", "FileOpenProjectObject")
                    MPCMainA.errortext = "Call GetProjectInformation"
                    .DestroyModelessMessage()
                    GetProjectInformation(MPCWizMain.objproject)
                End If
                ' The opened flag is set once the server path below returns.
                MPCMainA.bProjectFileOpened = True
            End With
        Else
            If MPCMainA.ProjectInterfaceType = "build" Then
                MPCWizMain.objproject = GetObjectForNamedFile()
                MPCWizMain.bUsingGetObject = True
            Else
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Activates Project's window and maximizes Project through late binding on an application
    ''' object. Any error, including a Nothing argument, is swallowed, so callers carry on with
    ''' Project left as it was.
    ''' </summary>
    Public Sub BringProjectInFront(ByVal projectobject As Object)
        Try
            projectobject.ActiveWindow.Application.WindowActivate()

            projectobject.AppMaximize()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Opens a project through Project with no file name given, for the server workflow. It
    ''' minimizes the milestones window, makes sure a Project application exists, waits and brings
    ''' Project forward. It then runs FileOpen unless the "pspass" setting equals "pass2".
    ''' Afterwards the active project becomes objproject, its version and details are read, and
    ''' Project is minimized.
    ''' </summary>
    Public Sub FileOpenProjectServerObject()

        MPCWizMain.FNname = "FileOpenProjectServerObject"
        MPCWizFns.Logthis("1", "FileOpenProjectServerObject")
        Dim mobjectfile, mfilename, mprojname, retstring, atext1, password As String
        Dim atext As String
        With MPCMainA.objmilestones
            .minimizewindow()
            ' When the setting is absent, "pass1" is used, so the FileOpen step runs unless
            ' "pass2" was stored.
            password = MPCWizMain.Getregistrysetting("pspass", "pass1")
            MPCWizMain.bUsingGetObject = False
            MPCWizFns.Logthis("1", "fileopenprojectserverobject")

        End With
        '--if using Project Server, open up the project
        Try
            MPCWizFns.Logthis("2", "fileopenprojectserverobject")


            If MPCMainA.MicrosoftProjectObject Is Nothing Then
                MPCMainA.MicrosoftProjectObject = CreateObject("MSProject.Application", "")
            End If
            MPCWizFns.Logthis("2.1", "fileopenprojectserverobject")
            ' The clamp keeps the scaled waits from being zero. Example: a waitlooplength of 0
            ' becomes 1, so the waits below are 4 and 10 instead of 0.
            If MPCWizMain.waitlooplength < 1 Then MPCWizMain.waitlooplength = 1
            MPCWizFns.Waitloop(4 * MPCWizMain.waitlooplength)
            If MPCMainA.MicrosoftProjectObject Is Nothing Then
                MPCWizFns.Logthis("2.2", "fileopenprojectserverobject")

                MPCWizFns.Waitloop(1)
                MPCWizFns.Logthis("2.3", "fileopenprojectserverobject")

                If MPCMainA.MicrosoftProjectObject Is Nothing Then

                    MPCWizFns.Waitloop(MPCWizMain.waitlooplength * 10)
                    MPCWizFns.Logthis("2.4", "fileopenprojectserverobject")

                End If
            End If

        Catch ex As Exception
            MPCWizMain.DoStandardMessageBox("Milestones Professional is having trouble communicating with Project.  Please check to see if Project is waiting for input.  Then, try again.")
            MPCWizMain.cleanupandend()
        End Try

        MPCWizFns.Logthis("3", "fileopenprojectserverobject")

        Try
            MPCWizFns.Waitloop(4 * MPCWizMain.waitlooplength)
            BringProjectInFront(MPCMainA.MicrosoftProjectObject)
        Catch ex As Exception
            atext = "1.8"
            MPCWizFns.Logerrormessage(atext, "FileOpenProjectServerObject")

        End Try
        Try
            BringProjectInFront(MPCMainA.MicrosoftProjectObject)

        Catch ex As Exception
            atext = "2"
            MPCWizFns.Logerrormessage(atext, "FileOpenProjectServerObject")
        End Try

        Try

            If Not password = "pass2" Then
                ' FileOpen is called with every file argument omitted, and its result is read as
                ' text. "false" or "0" ends the run through cleanupandend.
                retstring = MPCMainA.MicrosoftProjectObject.FileOpen(, , , , , , , , , , , MSProject.PjPoolOpen.pjPromptPool)
                MPCWizFns.Logthis("7", "fileopenprojectserverobject")

                ' The message stays up during the wait of 10 times waitlooplength given to the
                ' server.
                MPCMainA.objmilestones.createmodelessmessage("Communicating with Project Server")
                MPCWizFns.Logthis("8", "fileopenprojectserverobject")
                MPCWizFns.Waitloop(MPCWizMain.waitlooplength * 10)
                MPCMainA.objmilestones.DestroyModelessMessage()

                MPCWizFns.Logthis("9", "fileopenprojectserverobject")
                MPCWizFns.Waitloop(MPCWizMain.waitlooplength)
                If LCase(retstring) = "false" Or retstring = "0" Then
                    MPCWizMain.cleanupandend()
                End If

            End If

        Catch ex As Exception
            atext = "3"
            MPCWizFns.Logerrormessage(atext, "FileOpenProjectServerObject")

        End Try

        Try
            MPCWizFns.Logthis("10", "fileopenprojectserverobject")
            MPCWizFns.Waitloop(MPCWizMain.waitlooplength * 10)
            ' After the wait, whichever project is active becomes objproject. When the FileOpen
            ' step was skipped, that is the project already open in Project.
            MPCWizMain.objproject = MPCMainA.MicrosoftProjectObject.ActiveProject
            MPCWizFns.Logthis("11", "fileopenprojectserverobject")

            MPCWizFns.Logthis("12", "fileopenprojectserverobject")
            GetMSProjectVersion(MPCWizMain.objproject)
            MPCWizFns.Logthis("13", "fileopenprojectserverobject")
        Catch ex As Exception
            With MPCMainA.objmilestones
                .CyvoVexErrorMessage("Problem opening file. Check to see that the file exists.")
                .DestroyModelessMessage()
            End With

            MPCWizMain.cleanupandend()
        End Try
        MPCWizFns.Logthis("14", "fileopenprojectserverobject")

        MPCMainA.errortext = "Call GetProjectInformation"

        MPCMainA.objmilestones.DestroyModelessMessage()
        GetProjectInformation(MPCWizMain.objproject)

        MPCWizFns.Logthis("15", "fileopenprojectserverobject")

        MPCMainA.errortext = "finish"
        MPCMainA.errortext = "finish"
        MPCMainA.bProjectFileOpened = True
        MPCWizFns.Logthis("16", "fileopenprojectserverobject")
        ' Project is minimized last, once the shared fields have been filled from it.
        MPCWizMain.objproject.Application.AppMinimize()
    End Sub
    ''' <summary>
    ''' For a Project file, copies the title, view, hours per day, units, subject, start, finish,
    ''' current date and status date into shared fields and refreshes the version. For XML input it
    ''' takes only the title, start and finish from the milestones object. A valid status date then
    ''' replaces the current date. Finally the version is saved to "msprojectversion", falling back
    ''' to 11 when saving fails.
    ''' </summary>
    Public Sub GetProjectInformation(ByVal objproject As MSProject.Project)
        Dim aname As String
        Dim afind As Integer
        Dim m, n As Integer
        Dim boffset As Double
        Dim mresname() As String
        Dim mvalue As String
        MPCWizMain.FNname = "GetProjectInformation"
        MPCWizFns.Logthis("1", "GetProjectInformation")
        Dim retstring As Object
        ' Here retstring holds the milestones object, used for the XML calls and released at the
        ' end.
        retstring = MPCMainA.objmilestones
        MPCWizMain.FNname = "GetProjectInformation"

        ' These unit codes are set on every call, whatever the source of the data.
        MPCMainA.pjWeek = 9
        MPCMainA.pjday = 7
        MPCMainA.pjhour = 5
        MPCMainA.pjminute = 3

        MPCMainA.errortext = "start"

        If MPCMainA.bIsFileXML = False Then
            Try
                MPCMainA.ProjectTitle = objproject.Title
                MPCMainA.Currentprojectview = objproject.CurrentView
                MPCMainA.HoursPerDay = MPCWizFns.SmartStringToInt(objproject.HoursPerDay, 8)
                MPCMainA.defaultworkunits = CStr(objproject.DefaultWorkUnits)
                MPCMainA.defaultdurationunits = MPCWizFns.SmartStringToInt(objproject.DefaultDurationUnits, 0)


                MPCMainA.ProjectSubject = objproject.Subject
                MPCMainA.ProjectStartDate = objproject.Start
                MPCMainA.ProjectFinishDate = objproject.Finish
                MPCMainA.ProjectCurrentDate = objproject.CurrentDate

                MPCWizMain.projectstatusdate = objproject.StatusDate
                GetMSProjectVersion(objproject)
            Catch ex As Exception
                MPCWizFns.Logerrormessage("E1", "GetProjectInformation")
            End Try
        Else
            Try
                MPCMainA.ProjectTitle = retstring.milesxmlgetprojectname
                MPCMainA.ProjectStartDate = retstring.milesxmlGetProjectStart
                MPCMainA.ProjectFinishDate = retstring.milesxmlGetProjectFinish

            Catch ex As Exception
                MPCWizFns.Logerrormessage("E2", "GetProjectInformation")
            End Try
        End If

        Try
            ' Example: if StatusDate holds a real date, ProjectCurrentDate becomes that date
            ' instead of CurrentDate. A non-date value leaves CurrentDate in place. For XML input,
            ' projectstatusdate is whatever an earlier call left there.
            If MPCWizFns.SmarterIsDate(MPCWizMain.projectstatusdate) = True Then
                MPCMainA.ProjectCurrentDate = CDate(MPCWizMain.projectstatusdate)
            End If
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E2.1", "GetProjectInformation")
        End Try

        Try
            MPCWizMain.Saveregistrysetting("msprojectversion", MPCMainA.msprojectversion)
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E3", "GetProjectInformation")
            GoTo alternative
        End Try
        GoTo finish
' The fallback forces version 11 and tries the save once more, without a Try.
alternative:
        MPCMainA.msprojectversion = 11
        MPCWizMain.Saveregistrysetting("msprojectversion", MPCMainA.msprojectversion)

finish:
        MPCMainA.errortext = "finish"

        retstring = Nothing
    End Sub
    ''' <summary>
    ''' Reads Application.Version into msprojectversionstring and its major number into
    ''' msprojectversion. If that fails, it tries a late-bound version on the project itself, and as
    ''' a last resort sets 10. A Nothing argument leaves both fields unchanged.
    ''' </summary>
    Public Sub GetMSProjectVersion(ByVal objproject As MSProject.Project)
        If objproject Is Nothing Then Exit Sub
        Dim tempstring As String
        MPCWizMain.FNname = "getmsprojectversion"
        MPCWizFns.Logthis("1", "getmsprojectversion")

        Try
            MPCMainA.msprojectversionstring = objproject.Application.Version
            tempstring = MPCMainA.msprojectversionstring
            MPCMainA.msprojectversion = Getintprojectversion(tempstring)
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "getmsprojectversion")
            GoTo next1
        End Try

        Exit Sub
next1:
        Try
            MPCMainA.msprojectversionstring = CObj(objproject).version
            tempstring = MPCMainA.msprojectversionstring
            MPCMainA.msprojectversion = Getintprojectversion(tempstring)
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E2", "getmsprojectversion")
            MPCMainA.msprojectversion = 10

        End Try
    End Sub
    ''' <summary>
    ''' Maps the leading digits of a version string to a number: "8" and "9" are matched on one
    ''' character, "10" to "14" on two, and anything else returns 14. Examples: "9.0" gives 9,
    ''' "12.0.4518" gives 12, and "16.0" starts with "1", matches no case and gives 14.
    ''' </summary>
    Public Function Getintprojectversion(ByRef instring As String) As Integer
        MPCWizMain.FNname = "getintprojectversion"
        MPCWizFns.Logthis("1", "getintprojectversion")
        Getintprojectversion = 14
        Try

            Select Case Left(instring, 1)
                Case "9"
                    Getintprojectversion = 9
                    Exit Function
                Case "8"
                    Getintprojectversion = 8
                    Exit Function
            End Select
            Select Case Left(instring, 2)
                Case "10"
                    Getintprojectversion = 10
                Case "11"
                    Getintprojectversion = 11
                Case "12"
                    Getintprojectversion = 12
                Case "13"
                    Getintprojectversion = 13
                Case "14"

                    Getintprojectversion = 14
                Case Else

            End Select
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "getintmsprojectversion")
        End Try
    End Function
    ''' <summary>
    ''' Normalizes the template name, writing it back through ByRef, and loads a .mlq template into
    ''' objmilestonestemp from sysfolder's msp folder. For "codedsymbolsandbars" it first tries the
    ''' custom template setting or that folder. After the general load, "customtemplate" and
    ''' "builtin" runs record the page size. Every path ends by recording the last-used project
    ''' file, resetting page date overrides and setting the "combo" toolbox property.
    ''' </summary>
    Public Sub LoadTemplate2(ByRef templatename As String)
        MPCWizMain.FNname = "LoadTemplate2"

        MPCWizFns.Logthis("1", "LoadTemplate2")
        Dim templatefile As String
        Dim xtemplateloaded As Integer
        Dim atext As String
        With MPCMainA.objmilestones
            templatename = MPCWizFns.FixedUpText(templatename)
            If templatename = "codedsymbolsandbars" Then
                If MPCMainA.IusingCustomCodedTemplate = 1 Then
                    templatefile = MPCWizMain.Getregistrysetting("codedsymbolsandbarstemplate", "")
                Else
                    templatefile = Trim(MPCWizMain.sysfolder + "msp\" & "codedsymbolsandbars.mlq")
                End If
                ' A path of 10 characters or fewer, such as an empty custom setting, skips this
                ' load and falls through to the general load of codedsymbolsandbars.mlq from
                ' sysfolder.
                If Len(templatefile) > 10 Then
                    Try
                        ' Any nonzero result counts as loaded, and the jump to TEMPLATELOADED
                        ' skips both the general load and the page-size recording.
                        xtemplateloaded = MPCWizFns.SmartStringToInt(MPCWizMain.objmilestonestemp.LoadFileAsTemplateRC(templatefile), 1)
                        If xtemplateloaded <> 0 Then GoTo TEMPLATELOADED
                    Catch
                        .displaymessagebox("Unable to load a needed template: " & templatefile)

                    End Try

                End If
            End If
            ' Example: a template name of gantt gives sysfolder followed by "msp\gantt.mlq".
            templatefile = Trim(MPCWizMain.sysfolder + "msp\" & templatename & ".mlq")
            Try

                xtemplateloaded = MPCWizFns.SmartStringToInt(MPCWizMain.objmilestonestemp.LoadFileAsTemplateRC(templatefile), 1)
                ' Comparing the integer with False compares it with 0, so only a result of 0 shows
                ' the message.
                If xtemplateloaded = False Then MPCWizMain.DoStandardMessageBox("Unable to load a needed template: " & templatefile)
            Catch ex As Exception
                MPCWizMain.DoStandardMessageBox("Unable to load a needed template: " & templatefile)
                atext = "Unable to load a needed template: " & templatefile
                MPCWizFns.Dodebugmessage(atext, "LoadTemplate2")

            End Try
            If MPCWizMain.WhichMain = "customtemplate" Or MPCWizMain.WhichMain = "builtin" Then

                atext = .getpageheight

                ' Height goes to pagesizey and width to pagesizex. Both are saved and combined
                ' into pagedimensions.
                MPCWizMain.pagesizey = MPCWizMain.Smartstringtodouble(.getpageheight)
                MPCWizMain.pagesizex = MPCWizMain.Smartstringtodouble(.getpagewidth)

                MPCWizMain.Saveregistrysetting("pagesizex", MPCWizMain.pagesizex)
                MPCWizMain.Saveregistrysetting("pagesizey", MPCWizMain.pagesizey)
                MPCWizMain.pagedimensions = MPCWizFns.Getpagedimensionsfromsize(MPCWizMain.pagesizex, MPCWizMain.pagesizey)
                MPCWizMain.Saveregistrysetting("pagedimensions", MPCWizMain.pagedimensions)

                ' SetUpACurrentDate runs only for "builtin", not for "customtemplate".
                If MPCWizMain.WhichMain <> "customtemplate" Then MPCcyvovexmain.SetUpACurrentDate()

            End If
' Reached after the coded-template load and after the general path, so these three calls run on
' every path through the method.
TEMPLATELOADED:
            MPCWizMain.objmilestonestemp.SetLastUsedMPPFile(MPCWizMain.MSProjectFileName)
            .ResetPageDateOverrides()
            .settoolboxproperty("combo", 32)
        End With

    End Sub
    ''' <summary>
    ''' Points objmilestones at the same object held in objmilestonestemp.
    ''' </summary>
    Sub Getthemilestonesobject()
        MPCWizMain.FNname = "getthemilestonesobject"
        MPCMainA.objmilestones = MPCWizMain.objmilestonestemp
    End Sub
    ''' <summary>
    ''' Drops only the module's objproject reference. Nothing is called on Project, so the file
    ''' stays open there.
    ''' </summary>
    Sub CloseProject()
        MPCWizMain.FNname = "CloseProject"
        MPCWizFns.Logthis("1", "CloseProject")
        Try
            MPCWizMain.FNname = "CloseProject"
            MPCMainA.errortext = "Start"
            MPCWizMain.objproject = Nothing
            MPCMainA.errortext = "Finish"
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "CloseProject")
        End Try

    End Sub


End Module
