' Helpers for the milestone wizard. One writes a task's date value into type-32 symbols on a task
' line of MPCMainA.objmilestones. Others convert text to integers with fallback defaults, move a
' milestones object to a task's page, place a form relative to saved registry coordinates, and
' open help with browser fallbacks. Errors are logged rather than raised, so callers carry on
' after failures.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop

Partial Module MPCWizFns

#Region "   PBI"
	''' <summary>
	''' The date comes from the spibarstring field. The status read from projectrefreshvariable is
	''' used only to build override text for a newly added symbol. A date of "na", in any letter
	''' case, exits without writing anything.
	''' </summary>
	Public Sub PutOutSpiPercentageBarDate(ByRef tsk As MSProject.Task, ByRef taskno As Integer)

		'putoutspi percenatge bar date

		MPCWizMain.FNname = "PutOutSpiPercentageBarDate"


		Logthis("1", "PutOutSpiPercentageBarDate")
		Dim nnumberofsymbolsinline, nsymbolno As Integer
		Dim ndate, nstatus, noverrideprojecttext As String
		Dim projecttextupdated As Boolean
		Dim n As Integer
		With MPCMainA.objmilestones
			projecttextupdated = False
			MPCWizMain.FNname = "PutOutSpiPercentageBarDate"
			Try

				nnumberofsymbolsinline = SmartStringToInt(.getnumberofsymbolsinline(taskno))
				' A non-numeric count converts to 1, so the loop still runs once.
				If nnumberofsymbolsinline < 1 Then Exit Try

				nstatus = GetTaskValue(tsk, MPCMainA.projectrefreshvariable)


				noverrideprojecttext = Trim(nstatus & "," & MPCWizMain.spibarstring)
				noverrideprojecttext = FixedUpText(noverrideprojecttext)

				ndate = GetTaskValue(tsk, MPCWizMain.spibarstring)

				If LCase(ndate) = "na" Then Exit Try

				' Every existing type-32 symbol gets the date, not just the first. A new type-32
				' symbol is added only when none is found.
				For nsymbolno = 1 To nnumberofsymbolsinline
					' Reusing nstatus here is harmless because noverrideprojecttext was already
					' built from its earlier value.
					nstatus = .getsymbolproperty(taskno, nsymbolno, "symboltype")
					n = SmartStringToInt(nstatus)

					If n = 32 Then
						.setsymbolproperty(taskno, nsymbolno, "date", ndate)
						projecttextupdated = True
					End If
				Next nsymbolno

				If Not (projecttextupdated) Then
					.addsymbol(taskno, ndate, 32, 0, 0, 0, 0, 0, 12, 0, "", "", "", noverrideprojecttext)
				End If
			Catch ex As Exception
				Logerrormessage("E1", "PutOutSpiPercentageBarDate")
			End Try
		End With

	End Sub
#End Region

#Region "   docontent"

	''' <summary>
	''' Non-numeric input returns defaultreturn, e.g. "abc" gives 1 and "7" gives 7. A numeric
	''' string beyond Integer range makes CInt throw, which is caught and also yields the default.
	''' </summary>
	Public Function SmartStringToInt(ByVal stringin As String, Optional ByVal defaultreturn As Integer = 1) As Integer

		Dim nnumber As Integer

		nnumber = defaultreturn

		Try
			If IsNumeric(stringin) Then
				nnumber = CInt(stringin)
			End If

		Catch ex As Exception
			Dodebugmessage("1", "SmartStringToInt")
		End Try
		SmartStringToInt = nnumber

	End Function
	''' <summary>
	''' Unlike SmartStringToInt, the fallback here is 0 rather than 1.
	''' </summary>
	Public Function SmarterC1INT(ByVal stringin As VariantType) As Integer
		Dim nnumber As Integer
		nnumber = 0
		Try
			If IsNumeric(stringin) Then nnumber = stringin
		Catch ex As Exception
			Dodebugmessage("1", "SmarterC1INT")
		End Try
		SmarterC1INT = nnumber
	End Function
	''' <summary>
	''' Each step has its own Try, so a failed read logs a distinct code and leaves the page
	''' unchanged. The page is set only when it differs from the current one.
	''' </summary>
	Public Sub Setcorrectpagenumber(ByVal tasknumber As Integer, ByVal milestonesobject As Object)
		'milestones.currentpage
		MPCWizMain.FNname = "setcorrectpagenumber"


		Dim ncorrectpagenumber As Integer
		Dim npreviouspage As Integer
		Dim ntext As String
		Try
			npreviouspage = SmartStringToInt(milestonesobject.getcurrentpage)
		Catch ex As Exception
			Logerrormessage("E1", "setcorrectpagenumber")
			Exit Sub
		End Try
		Try
			ntext = milestonesobject.getpageoftaskline(tasknumber)
			ncorrectpagenumber = SmartStringToInt(ntext)
		Catch ex As Exception
			Logerrormessage("E2", "setcorrectpagenumber")
			Exit Sub
		End Try
		Try
			If npreviouspage <> ncorrectpagenumber Then milestonesobject.setcurrentpage(ncorrectpagenumber)
		Catch ex As Exception
			Logerrormessage("E3", "setcorrectpagenumber, nnewcurpage:" & ncorrectpagenumber)

		End Try

	End Sub

#End Region
#Region "   MoveTheForm"



	Public Sub MoveTheForm(ByVal formname As System.Windows.Forms.Form)

		' Both coordinates are re-read from the registry on every call, defaulting to "0".
		MPCWizMain.Milesxpos = MPCWizMain.Getregistrysettinginteger("Milesxpos", "0")
		MPCWizMain.Milesypos = MPCWizMain.Getregistrysettinginteger("Milesypos", "0")


		' The form keeps its size and is offset 200 pixels right and down from the saved position.
		formname.SetBounds(MPCWizMain.Milesxpos + 200, MPCWizMain.Milesypos + 200, formname.Width(), formname.Height())

	End Sub
#End Region
#Region "   ShowTheHelpbyTopicName"

	Public Sub Showthehelp(ByVal formname As System.Windows.Forms.Form)
		ShowTheHelpbyTopicName(formname)
	End Sub
	''' <summary>
	''' When WhichMain is "coded", the topic name is replaced before the path is built. If
	''' Help.ShowHelp throws, the quoted path is tried in edge, then iexplore, then firefox. Each
	''' failure is logged and the first success exits.
	''' </summary>
	Public Sub ShowTheHelpbyTopicName(ByVal formname As System.Windows.Forms.Form)

		MPCWizMain.FNname = "ShowTheHelpbyTopicName"

		Dim PathName As String
		Dim coordinates As Point
		Dim npathmane As String
		coordinates.X = 1
		coordinates.Y = 1
		npathmane = "index.htm#t=Microsoft_Project_Import_-_Basic_Gantt.htm"
		If MPCWizMain.WhichMain = "coded" Then
			MPCWizMain.HelpTopicName = "Microsoft_Project_Import_-_Make_a_swimlane_chart_with_codes.htm"

		End If

		PathName = MPCWizMain.sysfolder & "help\milestoneshelp\" & MPCWizMain.HelpTopicName
		' Quoting keeps a path containing spaces as one process argument. This overwrites the
		' earlier npathmane value, which is never used.
		npathmane = """" & PathName & """"
		Try
			Help.ShowHelp(formname, PathName, HelpNavigator.Topic)
		Catch ex As Exception
			Logerrormessage("E1", "ShowTheHelpbyTopicNumber")
			GoTo edge
		End Try
		Exit Sub
edge:
		Try
			Process.Start("edge.exe", npathmane)
		Catch ex As Exception
			Logerrormessage("E1", "ShowTheHelpbyTopicNumber-edge")
			GoTo iexplore
		End Try
		Exit Sub
iexplore:
		Try
			Process.Start("iexplore.exe", npathmane)
		Catch ex As Exception
			Logerrormessage("E1", "ShowTheHelpbyTopicNumber-ie")
			GoTo firefox
		End Try
		Exit Sub
firefox:
		Try
			Process.Start("firefox.exe", npathmane)

		Catch ex As Exception
			Logerrormessage("E1", "ShowTheHelpbyTopicNumber-firefox")
		End Try

	End Sub

#End Region

End Module
