' Fills one column of the milestones object's grid with values read from the active Microsoft
' Project schedule. Each grid row is matched to a project task through the identifier stored in
' that row's cell tag. populatecolumn drives the whole run: it loads the milestones object, uses
' whatistheactivenickname to work out which refresh-list nickname applies to the open schedule,
' then finds each tagged task and writes its field value back into the grid. Both helper functions
' read the shared refreshmultifilenames and refreshmultinicknames arrays, and only after a master
' refresh-list call has returned a count.
Option Explicit On

Imports System.Threading
Imports Microsoft.Win32
Imports System.Security
Imports System.Runtime.InteropServices.Marshal


Partial Module pcwizfns

    Public Sub populatecolumn()
        Dim obj As Object
        Dim s As String
        Dim cols As Integer
        Dim mpxfieldname As String
        Dim checkfieldname As String
        Dim aa() As String
        Dim uniqueid As String
        Dim indirect As String
        Dim temp As String
        Dim onurl As String
        Dim numberoftimessetactive As Integer
        Dim refreshlistname As String
        Dim rows As Integer
        Dim row As Integer
        Dim assignmentnickname As String

        Dim doingrow As Boolean
        Dim objcell As Object
        Dim abc As Integer
        Dim lastabc As Integer

        Dim CurrentPage As Integer

        Dim currentnickname As String = ""
        fnname = "populatecolumn"

        obj = Nothing

        Try
            ' If loading the milestones object fails, the error is only logged and obj stays
            ' Nothing. Later obj calls then fail inside their own Try blocks, and the final
            ' message and keepscheduleopen are skipped by the Nothing checks.
            s = getregistrysetting("refreshmilestonesfilename", "xxx")
            obj = getmilestonesobjectfile(s)
            pcwizmain.objmilestones = obj
            obj.activate()
        Catch ex As Exception

            logerrormessage("E1", "populatecolumn")

        End Try

        logthis("1", "populatecolumn")

        ' Without a Project application there is nothing to read, so the run stops here. End
        ' terminates the whole program, not just this method.
        If pjApplication Is Nothing Then

            logthis("No active Microsoft Project schedule.  Unable to populate schedule.", "populatecolumn")
            DoStandardMessageBox("No active Microsoft Project schedule.  Unable to populate schedule.")
            End
        End If

        If pjApplication.activeproject Is Nothing Then

            logthis("No active Microsoft Project schedule.  Unable to populate schedule.", "populatecolumn")
            DoStandardMessageBox("No active Microsoft Project schedule.  Unable to populate schedule.")
            pjApplication.quit()
            pjApplication = Nothing
            Cleanup()
        End If
        indirect = ""
        lastabc = 0

        Try
            objproject = pjApplication.ActiveProject
            onurl = objproject.fullname()
            obj.SetLastUsedMPPFile(onurl)

            refreshlistname = MPCcyvovexmain.objmilestones.GetProjectRefreshList()
            numberoftimessetactive = GetMasterRefreshListFromRegistry(refreshlistname)
            ' A count of zero or less means no refresh files are registered. The nickname then
            ' stays empty, and every tagged row is processed whatever its nickname.
            If numberoftimessetactive > 0 Then
                currentnickname = whatistheactivenickname(onurl, obj, numberoftimessetactive)
            Else
                currentnickname = ""
            End If

        Catch ex As Exception

            logerrormessage("E2", "populatecolumn")

        End Try

        Try
            GetServerCustomEnterpriseTaskFields()
        Catch ex As Exception
        End Try

        Try


            ' Only column numbers 1 through 20 are accepted, matching the 20-column layout
            ' switched on below. The default of 0, or any number outside that range, jumps
            ' straight to the closing message and cleanup.
            cols = getregistrysettinginteger("populatecolumnnumber", "0")

            If cols > 0 And cols <= 20 Then
            Else
                GoTo skipall
            End If

            obj.use20columns()
            mpxfieldname = obj.getcolumnproperty(cols, "columntag")
            rows = obj.getnumberoflines()

            ' refreshwith names the project field searched for each row's identifier; it is the
            ' unique ID field unless the registry names another.
            refreshwith = getregistrysetting("projectrefreshvariable", "uniqueid")
            setcommonuniqueid(refreshwith)


            logthis2("Populating column from project file: " & objproject.name & " field: " & mpxfieldname)
            If rows > 0 Then
                If LCase(mpxfieldname) = "name" Then

                    obj.setcolumnproperty(cols, "indent", "0.1")
                End If
                For row = 1 To rows
                    checkfieldname = obj.getcelltag(row, cols)

                    ' When the target column has no tag, the identifier is taken from the tag in
                    ' column 10 instead.
                    If checkfieldname Is Nothing Or Len(checkfieldname) < 1 Then
                        For abc = 1 To 20
                            checkfieldname = obj.getcelltag(row, 10)
                            If checkfieldname <> Nothing And Len(checkfieldname) > 0 Then
                                Exit For
                            End If
                        Next
                    End If
                    ' The grid page holding the row is made current before the row is written, and
                    ' the page is changed only when it differs.
                    CurrentPage = obj.getpageoftaskline(row)
                    Dim cp As Integer = obj.getcurrentpage()

                    If CurrentPage <> cp Then
                        obj.setcurrentpage(CurrentPage)
                    End If

                    ' A tag has the form "id,nickname": "42,Alpha" gives uniqueid 42 and
                    ' assignmentnickname Alpha. A tag without a comma leaves the nickname empty.
                    aa = Split(checkfieldname, ",")
                    uniqueid = aa(0)
                    assignmentnickname = ""
                    If UBound(aa) > 0 Then assignmentnickname = aa(1)

                    ' Rows are filtered by nickname only when the active nickname is longer than
                    ' two characters. In that case, while "Alpha" is active, a row tagged
                    ' "42,Beta" is skipped; the comparison ignores case.
                    If Len(currentnickname) > 2 Then
                        If LCase(assignmentnickname) <> LCase(currentnickname) Then
                            GoTo nextfield
                        End If
                    End If


                    If uniqueid <> Nothing And Len(uniqueid) > 0 Then

                        ' lastabc counts rows that carried an identifier, whether or not the task
                        ' is found. The closing message therefore appears only when no processed
                        ' row had one.
                        lastabc = lastabc + 1
                        doingrow = False

                        ' Find is tried with three comparison forms: an empty test with extra
                        ' arguments, then "=", then "equals". Each failure is swallowed, and the
                        ' row is skipped if none of them selects a task.
                        Try
                            doingrow = objproject.Application.Find(refreshwith, "", uniqueid, True, False, , 5)
                        Catch
                        End Try

                        If doingrow = False Then
                            Try
                                doingrow = objproject.Application.Find(refreshwith, "=", uniqueid)
                                If doingrow = False Then
                                    doingrow = objproject.Application.Find(refreshwith, "equals", uniqueid)
                                End If
                            Catch
                            End Try
                        End If

                        If doingrow = False Then
                            GoTo nextfield
                        End If

                        ' A successful Find leaves the matching task selected, so the first task
                        ' of the active selection is the one whose field is read.
                        objcell = objproject.Application.ActiveSelection.Tasks.Item(1)

                        temp = ColumnValue(objcell, mpxfieldname)

                        logthis("Valueforcolumn: " + temp + " row: " + CStr(row) + " col: " + CStr(cols) + " uid: " + uniqueid, "populatecolumn")
                        ' The cell tag is rewritten with the bare identifier, dropping any
                        ' nickname part it held.
                        obj.putcell(row, cols, temp)
                        obj.putcelltag(row, cols, uniqueid)
                        obj.refreshtask(row)

                    End If
nextfield:
                Next

            End If
skipall:


        Catch ex As Exception

            logerrormessage("E3", "populatecolumn")

        End Try

        If lastabc = 0 And Not obj Is Nothing Then
            obj.DisplayMessageBox("To populate a column, the rows must first be tagged with the " + _
                                  "Microsoft Project unique identifiers.")
        End If
        ' Whatever the outcome, the schedule is kept open, the Project references are released and
        ' the program ends.
        If Not obj Is Nothing Then obj.keepscheduleopen()
        Cleanup()
        pjApplication = Nothing
        objproject = Nothing
        End
    End Sub

    Public Function whatistheactivenickname(ByVal projectname As String, ByVal milestonesobject As Object, ByVal numberofrefreshfiles As Integer) As String
        Dim nick As String
        Dim i As Integer
        Dim refreshfile As String
        Dim refreshnick As String
        Dim lenname, leftchars, useleftchars As Integer
        Dim pjref As String

        nick = ""
        fnname = "whatistheactivenickname"

        logthis("1", "whatistheactivenickname")

        ' Everything up to and including the first ">" is removed, then any remaining "<", ">" and
        ' "\" characters. For example, "<>\Plan" has length 7 with ">" at position 2, so Right
        ' keeps 5 characters, "\Plan", which becomes "Plan". With no ">", InStr gives 0, so the
        ' whole name is kept before those characters are stripped.
        pjref = projectname
        lenname = Len(pjref)
        leftchars = InStr(pjref, ">")
        useleftchars = lenname - leftchars

        pjref = Right(pjref, useleftchars)
        pjref = Replace(pjref, "<", "")
        pjref = Replace(pjref, ">", "")
        pjref = Replace(pjref, "\", "")


        If numberofrefreshfiles > 0 Then
            ' Entries are read from index 1 up to the count and compared without regard to case.
            ' The first match's nickname is returned; with no match the result is an empty string.
            For i = 1 To numberofrefreshfiles
                refreshfile = refreshmultifilenames(i)
                refreshnick = refreshmultinicknames(i)

                If LCase(refreshfile) = LCase(pjref) Then
                    nick = refreshnick
                    Exit For
                End If
            Next
        End If

        whatistheactivenickname = nick
    End Function

    Public Function iscurrentprojectscheduleonrefreshlist(ByVal Milestonesobject As Object) As Boolean
        Dim i As Boolean
        Dim refreshlistname As String
        Dim readinglists As Integer
        Dim filename As String
        Dim nickname As String
        Dim i2 As Integer
        Dim currentprojectname As String
        fnname = "iscurrentprojectscheduleonrefreshlist"
        i = False
        logthis("1", "iscurrentprojectscheduleonrefreshlist")

        refreshlistname = Milestonesobject.GetProjectRefreshList()
        ' A refresh-list name under 10 characters, or a negative count from GetMasterRefreshList,
        ' makes the function return True without checking any file names.
        If Len(refreshlistname) < 10 Then
            i = True
        Else

            readinglists = GetMasterRefreshList(refreshlistname)
            If readinglists < 0 Then
                i = True
            Else
                ' Indices run from 0 through readinglists inclusive, and each file name is
                ' compared case-sensitively with the project's name. The loop does not stop at a
                ' match, so popcurrentnickname ends up holding the last matching entry's nickname.
                For i2 = 0 To readinglists
                    filename = refreshmultifilenames(i2)
                    nickname = refreshmultinicknames(i2)

                    currentprojectname = pjApplication.ActiveProject.name

                    If currentprojectname = filename Then
                        popcurrentnickname = nickname
                        i = True
                    End If
                Next
            End If
        End If
        iscurrentprojectscheduleonrefreshlist = i
    End Function

End Module
