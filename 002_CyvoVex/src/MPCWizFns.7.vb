' Switches Microsoft Project to a Gantt or resource view, stores the task-linking field name, and
' fills one column of a milestones schedule with values taken from tasks in the active project.
' Populatecolumn is the main path. It opens the milestones object named in the registry and takes
' the active project. It then finds the project's nickname on the refresh list through
' Whatistheactivenickname. For each tagged line it locates the matching task with Project's Find
' and writes that task's field value back into the cell. The procedures share module-level state
' such as FNname, objproject, objmilestones, MicrosoftProjectObject and the refreshmulti arrays.
Option Strict Off
Option Explicit On

Imports System.Reflection
Imports MSProject = Microsoft.Office.Interop.MSProject
Partial Module MPCWizFns
	
''' <summary>
''' Returns without changing anything when the current view is already a task view or the file is
''' XML. Otherwise it applies the first task view whose name contains "gantt", and falls back to the
''' first task view in the list.
''' </summary>
Sub ApplyAGanttView() 
	
    FNname = "ApplyAGanttView"
    Call Logthis("1", "ApplyAGanttView")
	
	Dim tviewname As String
	Dim tSelectedView As Integer
	Dim tviewcount As Integer
	Dim tviewstring As String
	
	
	' Currentprojectview is recorded before the early exits, so it is set even when no view is
	' applied.
	Currentprojectview = objproject.CurrentView
	
	
	If IsCurrentViewATaskView() Then
		Exit Sub
	End If
	
	
    Try
        If bIsFileXML Then
            Exit Sub
        End If


        FNname = "ApplyAGanttView"
	
	
        ' TaskViewList is 1-based, and item 1 is the fallback when no name contains "gantt".
        tviewcount = SmarterC1INT(objproject.TaskViewList.Count)
	
        tviewname = objproject.TaskViewList.Item(1)
        For tSelectedView = 1 To tviewcount
			
            ' The name is lowercased before the match, so the test ignores case, and the
            ' lowercased name is what ViewApply receives.
            tviewstring = LCase(objproject.TaskViewList.Item(tSelectedView))
            If InStr(tviewstring, "gantt") > 0 Then
                tviewname = tviewstring
                Exit For
            End If
			
			
        Next tSelectedView

        ' Missing.Value leaves ViewApply's optional arguments at their defaults.
        Call objproject.Application.ViewApply(tviewname, Missing.Value, Missing.Value)
	
    Catch ex As Exception
        Dim emsg As String
        emsg = "E1"
        Call Logerrormessage(emsg, "ApplyAGanttView")
    End Try
	
End Sub

''' <summary>
''' Acts only when WhichMain is "builtin" and the file is not XML. It applies the first resource
''' view without searching the list.
''' </summary>
Sub ApplyAResourceView()
    Call Logthis("1", "Applyaresourceview")


    Try
        If WhichMain <> "builtin" Then

            Exit Sub
        End If
        If bIsFileXML Then
            Exit Sub
        End If

        FNname = "ApplyAResourceView"
	
        Dim tviewname As String

        tviewname = objproject.ResourceViewList.Item(1)
	
        Call objproject.Application.ViewApply(tviewname, Missing.Value, Missing.Value)
	
    Catch ex As Exception
        Dim emsg As String
        emsg = "E1"
        Call Logerrormessage(emsg, "ApplyAResourceView")
    End Try
	
End Sub
''' <summary>
''' A blank value, or one shorter than three characters, falls back to "uniqueid", so "id" becomes
''' "uniqueid". The same value goes to all three registry keys, so refreshing and linking read the
''' same task field.
''' </summary>
Sub Setcommonuniqueid(ByVal refreshwith As String)
	
	If IsBlank(refreshwith) Or Len(refreshwith) < 3 Then
		refreshwith = "uniqueid"
	End If
	
	
	Call Saveregistrysetting("projectrefreshvariable", refreshwith)
	Call Saveregistrysetting("TaskIDField_Linking", refreshwith)
	Call Saveregistrysetting("linktasksidfield", refreshwith)
	
	
End Sub
Sub Populatecolumn()

    Dim tcolumnnumber As Integer
    Dim tnumberoflines As Integer

	
    Dim tcolumnID As String
    Dim tTimportant As String
	
	Dim tvalues() As String
	
    Dim tvalue, tvaluestring As String
    Dim tpagenumber As Integer
    Dim tdesiredpage As Integer
    Dim ttaskadded As Boolean
    Dim tcolumnid1 As String
    Dim runcounter As Integer
    Dim getmsg As String
	
    Dim mtProjectTask As MSProject.Task

    Dim tnickname As String
    Dim milestonesfilename As String
    Dim milestoneobject As Object
	
    tnickname = ""
    FNname = "populatecolumn"
    milestoneobject = Nothing
	
    Try
        ' "xxx" is the default when no milestones file name is stored.
        milestonesfilename = Getregistrysetting("refreshmilestonesfilename", "xxx")
        milestoneobject = Getmilestonesobjectfile(milestonesfilename)
        Call Logthis("milestonesfilename: " & milestonesfilename, "PopulateColumn")
        objmilestones = milestoneobject

        Call Logthis("Milestones Object activate", "PopulateColumn")
        milestoneobject.activate()
        Call Logthis("ok", "PopulateColumn")
    Catch ex As Exception
        Dim emsg As String
        emsg = "E1"
        Call Logerrormessage(emsg, "populatecolumn")
        getmsg = "Unable to open the milestones file.  Unable to populate schedule."
        Call DoStandardMessageBox(getmsg)
        Call CleanupAndEnd()
    End Try

    Call Logthis("1", "populatecolumn")
	
    ' End stops the process at once, so nothing after this runs when Project is not available.
    If MicrosoftProjectObject Is Nothing Then
        getmsg = "No active Microsoft Project schedule.  Unable to populate schedule."
        Call Logthis(getmsg, "populatecolumn")
        Call DoStandardMessageBox(getmsg)
        End
    End If
	
    If MicrosoftProjectObject.ActiveProject Is Nothing Then
        getmsg = "No active Microsoft Project schedule.  Unable to populate schedule."
        Call Logthis(getmsg, "populatecolumn")
        Call DoStandardMessageBox(getmsg)
        ' Project is closed with a save prompt before cleanup, because it has no active schedule
        ' to read.
        MicrosoftProjectObject.Quit(MSProject.PjSaveType.pjPromptSave)
        MicrosoftProjectObject = Nothing
        Call CleanupAndEnd()
    End If
	
	
	
    runcounter = 0

    Try
        objproject = MicrosoftProjectObject.ActiveProject
        tvaluestring = objproject.FullName
        Call milestoneobject.SetLastUsedMPPFile(tvaluestring)
        Dim mynicknamelist As String


        ' A list shorter than ten characters counts as no refresh list. nickn2 then stays 0,
        ' tnickname stays empty, and no line is filtered by nickname.
        mynicknamelist = objmilestones.GetProjectRefreshList

        Dim nickn2 As Integer
        If Len(mynicknamelist) >= 10 Then nickn2 = GetMasterRefreshListFromRegistry(mynicknamelist)

        If nickn2 > 0 Then
            tnickname = Whatistheactivenickname(tvaluestring, nickn2)
        Else
            tnickname = ""
        End If
    Catch ex As Exception
        Dim emsg As String
        emsg = "E2"
        Call Logerrormessage(emsg, "populatecolumn")
    End Try
	
	
    Try
        ' Failures here are ignored, so population goes ahead without the enterprise fields.
        Call GetServerCustomEnterpriseTaskFields()
    Catch ex As Exception
    End Try

    '' columnnumber of 21 and 22 are reserved for link.projectpath and link.taskuid
	
    Try
        tcolumnnumber = Getregistrysettinginteger("populatecolumnnumber", "0")
	
        ' Only columns 1 to 20 are filled. The default 0, or any value above 20, skips population,
        ' which leaves runcounter at 0 and shows the tagging message.
        If tcolumnnumber > 0 And tcolumnnumber <= 20 Then
			
            Call milestoneobject.use20columns()
			
            tTimportant = milestoneobject.getcolumnproperty(tcolumnnumber, "columntag")
			
            tnumberoflines = milestoneobject.getnumberoflines
			
			
            ' The refresh field read here goes through Setcommonuniqueid, so the linking keys
            ' match the field that Find searches.
            projectrefreshvariable = Getregistrysetting("projectrefreshvariable", "uniqueid")
			
			
			
            Call Setcommonuniqueid(projectrefreshvariable)
			
			
            Call Logthis2("Populating column from project file: " & objproject.Name & " field: " & tTimportant)
			
            If tnumberoflines > 0 Then
				
				
                ' A column showing task names gets indent "0.1".
                If LCase(tTimportant) = "name" Then
                    
                    Call milestoneobject.setcolumnproperty(tcolumnnumber, "indent", "0.1")
                    
                End If
			
			
                For tpagenumber = 1 To tnumberoflines
					
                    tcolumnID = milestoneobject.getcelltag(tpagenumber, tcolumnnumber)
                    ' When this column's cell tag is empty, the tag from column 10 of the same
                    ' line is used instead.
                    If tcolumnID Is Nothing Or Len(tcolumnID) < 1 Then
                        For tsel As Integer = 1 To 20
                            tcolumnID = milestoneobject.getcelltag(tpagenumber, 10)
                            If tcolumnID <> Nothing And Len(tcolumnID) > 0 Then
                                Exit For
                            End If
                        Next
                    End If
                        
                    ' The schedule switches page only when the line sits on a page other than the
                    ' current one.
                    tdesiredpage = milestoneobject.getpageoftaskline(tpagenumber)
                    currentpage = milestoneobject.getcurrentpage()
					
					
                    If tdesiredpage <> currentpage Then
                        Call milestoneobject.setcurrentpage(tdesiredpage)
                    End If
					
                    ' Tags take the form "id,nickname". For example, "42,Alpha" gives id "42" and
                    ' nickname "Alpha", while a tag without a comma gives an empty nickname.
                    tvalues = Split(tcolumnID, ",")
                    tcolumnid1 = tvalues(0)
                        
                        
                    Dim tmptasknick As String = ""
                    If UBound(tvalues) > 0 Then
                        tmptasknick = tvalues(1)
                    End If
                        
                        
                    ' When the project has a nickname longer than two characters, lines tagged for
                    ' another nickname are skipped, ignoring case. Lines with no nickname are
                    ' skipped as well, because "" never equals it.
                    If Len(tnickname) > 2 Then
                            
                        If LCase(tmptasknick) <> LCase(tnickname) Then
                                
                            Continue For
                        End If
                            
                    End If
					
                    If tcolumnid1 <> Nothing And Len(tcolumnid1) > 0 Then
                        runcounter = runcounter + 1
							
							
                        ttaskadded = False
                        ' Find is tried in three forms: test "" with extra arguments, then "=",
                        ' then "equals". Each exception is swallowed so the next form still runs.
                        ' A successful Find selects the task, which is why ActiveSelection is read
                        ' next.
                        Try
                            ttaskadded = objproject.Application.Find(projectrefreshvariable, "", tcolumnid1, True, False, Missing.Value, 5)
                        Catch ex As Exception
                        End Try
                        If Not ttaskadded Then
								
                            Try
                                ttaskadded = objproject.Application.Find(projectrefreshvariable, "=", tcolumnid1, Missing.Value, Missing.Value, Missing.Value, Missing.Value)
                                If Not ttaskadded Then
                                    ttaskadded = objproject.Application.Find(projectrefreshvariable, "equals", tcolumnid1, Missing.Value, Missing.Value, Missing.Value, Missing.Value)
                                End If
                            Catch ex As Exception
                            End Try
                        End If
						
                        If Not ttaskadded Then
                            Continue For
                        End If
						
                        ' The first task in the selection is taken as the match.
                        mtProjectTask = objproject.Application.ActiveSelection.Tasks.Item(1)
							
                        tvalue = GetTaskValue(mtProjectTask, tTimportant)
                        Call milestoneobject.putcell(tpagenumber, tcolumnnumber, tvalue)
							
                        ' The tag is rewritten with the id alone, which drops any nickname part.
                        Call milestoneobject.putcelltag(tpagenumber, tcolumnnumber, tcolumnid1)
							
							
                        Call milestoneobject.refreshtask(tpagenumber)
                    End If
                Next tpagenumber
            End If
        End If
	
    Catch ex As Exception
        Dim emsg As String
        emsg = "E3"
        Call Logerrormessage(emsg, "populatecolumn")
    End Try
	
    ' runcounter counts lines that had a non-empty id, even when Find failed, so 0 means no line
    ' carried an id.
    If runcounter = 0 Then

        Call milestoneobject.DisplayMessageBox("To populate a column, the rows must first be tagged with the Microsoft Project unique identifiers.")
		
    End If

    ' The schedule stays open, the Project references are released, and the process ends.
    Call milestoneobject.keepscheduleopen()
	
    MicrosoftProjectObject = Nothing
    objproject = Nothing
    Call CleanupAndEnd()
    End
	
End Sub
''' <summary>
''' Strips the name through its first "&gt;", then removes "&lt;", "&gt;" and "\". For example,
''' "&lt;Server&gt;\Plan" has 13 characters with "&gt;" at 8, so Right takes 5 to give "\Plan",
''' which becomes "Plan". With no "&gt;", the whole name is kept. Entries 1 to numberofrefreshfiles
''' are compared ignoring case, and the first match's nickname is returned, or "" when none matches.
''' </summary>
Function Whatistheactivenickname(ByVal projectname As String, ByVal numberofrefreshfiles As Integer) As String
	
	
    Dim tcurrentprojectfile As String = ""
	
    FNname = "whatistheactivenickname"
	
    Dim tSelectedView As Integer
    Dim teenickname, teefilename As String
	
    Dim tcurrentprojectfn As String
	
	
    Dim tv As String
    Dim tvl As Integer
    Dim tloc0 As Integer
    Dim tdiff As Integer
    tv = projectname
    tvl = Len(tv)
    tloc0 = InStr(tv, ">")
    tdiff = tvl - tloc0
    tcurrentprojectfn = Right(tv, tdiff)
    tcurrentprojectfn = Replace(tcurrentprojectfn, "<", "")
    tcurrentprojectfn = Replace(tcurrentprojectfn, ">", "")
    tcurrentprojectfn = Replace(tcurrentprojectfn, "\", "")
	


    If numberofrefreshfiles > 0 Then
        For tSelectedView = 1 To numberofrefreshfiles

            teefilename = refreshmultifilenames(tSelectedView)
            teenickname = refreshmultinicknames(tSelectedView)


            If LCase(teefilename) = LCase(tcurrentprojectfn) Then

                tcurrentprojectfile = teenickname
                Exit For
            End If

        Next tSelectedView
    End If
    Whatistheactivenickname = tcurrentprojectfile

End Function
''' <summary>
''' Returns True when the list is shorter than ten characters or its count is negative. Otherwise it
''' compares the active project's Name exactly, case included, with entries 0 through the count.
''' After an error it returns whatever was set before the error.
''' </summary>
Function Iscurrentprojectscheduleonrefreshlist(ByVal Milestonesobject As Object) As Boolean
    Dim tscheduleisrefreshed As Boolean = False
	
    Dim tSelectedView As Integer
    Dim teenickname, teefilename As String
    Dim pn As String
	
    FNname = "iscurrentprojectscheduleonrefreshlist"


    Try

        Dim masterrefreshlist As String

        masterrefreshlist = Milestonesobject.GetProjectRefreshList


        If Len(masterrefreshlist) < 10 Then
            tscheduleisrefreshed = True
            ' Exit Try jumps straight to the return with True.
            Exit Try

        End If

        Dim numberofrefreshschedulefiles As Integer = GetMasterRefreshList(masterrefreshlist)

        If numberofrefreshschedulefiles < 0 Then
            tscheduleisrefreshed = True

        Else

            For tSelectedView = 0 To numberofrefreshschedulefiles
                teefilename = refreshmultifilenames(tSelectedView)
                teenickname = refreshmultinicknames(tSelectedView)
                pn = MicrosoftProjectObject.ActiveProject.Name


                If pn = teefilename Then
                    tscheduleisrefreshed = True
                End If

            Next
        End If

    Catch ex As Exception
        Dim emsg As String
        emsg = "error 1"
        Call Logerrormessage(emsg, FNname)
    End Try

    Iscurrentprojectscheduleonrefreshlist = tscheduleisrefreshed

End Function
End Module
