' Builds the final chart from the wizard's choices and hides the wizard forms once they are no
' longer needed. MakeWizardChart sets up options and columns, dispatches on the symbology type to
' one task-output routine, then post-processes the chart, saves tags, refreshes and closes the
' project. If the PowerPoint registry setting is "yes", it copies the result to PowerPoint instead
' of finishing normally. Each routine writes its own name to MPCWizMain.FNname on entry, and all
' of them act on the shared objmilestones object and MPCWizMain globals.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32


Partial Module MPCcyvovexmain

	'Milestones loaded from an XML
	Public bProjectToPowerPoint As Boolean
	''' <summary>
	''' Read from the name column's Indentamount during MakeWizardChart and kept at module level
	''' after the call returns.
	''' </summary>
	Public dblIndentAmount As Double

	''' <summary>
	''' Sets the usage of toolbox symbols 19 through 26. When iOptionalSymbology is 1, all eight
	''' become comment symbols; otherwise 19–20 are normal, 21–22 baseline and 23–26 comment.
	''' Failures are logged with code E1 and not rethrown.
	''' </summary>
	Public Sub FixUpOptionalSymbology()

		MPCWizMain.FNname = "FixUpOptionalSymbology"

		Try

			With objmilestones
				If iOptionalSymbology = 1 Then
					For k As Integer = 19 To 26
						.settoolboxsymbolproperty(k, "usage", "comment")
					Next
				Else
					.settoolboxsymbolproperty(19, "usage", "normal")
					.settoolboxsymbolproperty(20, "usage", "normal")
					.settoolboxsymbolproperty(21, "usage", "baseline")
					.settoolboxsymbolproperty(22, "usage", "baseline")
					.settoolboxsymbolproperty(23, "usage", "comment")
					.settoolboxsymbolproperty(24, "usage", "comment")
					.settoolboxsymbolproperty(25, "usage", "comment")
					.settoolboxsymbolproperty(26, "usage", "comment")
				End If
			End With

		Catch ex As Exception
			Dim message As String = "E1"
			MPCWizFns.Logerrormessage(message, "FixUpOptionalSymbology")
		End Try
	End Sub
	Public Sub MakeWizardChart()
		MPCWizMain.FNname = "MakeWizardChart"

		MPCWizFns.Logthis("1", "MakeWizardChart")


		With objmilestones

			' The symbology type is normalized first, so the Case labels below are matched against
			' the FixedUpText result, not the raw value.
			MPCWizMain.WizardSymbologyType = MPCWizFns.FixedUpText(MPCWizMain.WizardSymbologyType)
			' Options, columns and the optional stoplight column are set up before any tasks are
			' output.
			StandardOpts2()
			SetUpColumns()
			If MPCWizMain.ganttaddstoplightcolumn = 1 Then AddAStoplightColumn()


			' Each branch sets the baseline flag or symbol settings, then calls one task-output
			' routine. Custom symbology skips FixUpOptionalSymbology and builds its legend after
			' the tasks. There is no Case Else, so an unmatched type outputs no tasks here.
			Select Case MPCWizMain.WizardSymbologyType
				Case "ganttbars-current"
					MPCWizMain.iShowBaseline = 0
					FixUpOptionalSymbology()

					PutOutTasks()
				Case "ganttbars-currentandbaseline"
					MPCWizMain.iShowBaseline = 1
					FixUpOptionalSymbology()

					PutOutTasks()
				Case "ganttbars-customsymbology2"
					MPCWizMain.iShowBaseline = 1
					FixUpOptionalSymbology()
					PutOutTasks()

				Case "ganttbars-customsymbology"
					MPCWizMain.iShowBaseline = 1

					PutOutTasks()

					Buildlegendforcustomsymbology()


				Case "compactsequential", "ganttbars-compactsequential"
					.settoolboxHorizontalConnectorProperty(1, "fillcolor", RGB(255, 255, 213))
					PutOutTasksCompactSequential()

					.settoolboxHorizontalConnectorProperty(1, "fillcolor", RGB(255, 255, 213))

				Case "ganttbars-spacesaver", "spacesaver"

					PutOutTasksSpaceSaver()

					.setconnectorfilltostatus("off")
					.setsymbolfilltostatus("off")
				Case "milestones-scatterchart", "scatterchart"
					StandardOpts2()
					PutOutTasksScatter()
					.setconnectorfilltostatus("off")
					.setsymbolfilltostatus("off")
				Case "milestones-condensedfinishdates", "condensedfinishdates"

					' For a custom template, symbol 2 becomes type 41 with a blue fill, and the
					' global symbol size is set to 0.65 before the dates are output.
					If MPCWizMain.WhichMain = "customtemplate" Then
						.settoolboxsymbolproperty(2, "Type", 41)
						.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 0))
						.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
						.setglobalsymbolsize(0.65)
						.settoolboxsymbolproperty(2, "Type", 41)
						.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
						.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 255))
					End If

					CondensedFinishDates()

					If MPCWizMain.WhichMain = "customtemplate" Then .settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 255))

				Case "milestones-finishdates", "finishdates"
					.setconnectorfilltostatus("off")
					.setsymbolfilltostatus("off")
					Finishdates()
				' Setting iAddProjectSummaryBars to 1 here makes the custom-template block further
				' down choose summary bar display 0 instead of 2.
				Case "milestones-finishdatesrolleduptosummarylevel", "finishdatesrolleduptosummarylevel"
					If MPCWizMain.WhichMain <> "customtemplate" Then .setsymbolfilltostatus("off")
					If MPCWizMain.WhichMain <> "customtemplate" Then .setconnectorfilltostatus("off")
					MPCWizMain.iAddProjectSummaryBars = 1

					If MPCWizMain.WhichMain = "customtemplate" Then
						.settoolboxsymbolproperty(1, "DatePosition", 13)
						.settoolboxsymbolproperty(2, "DatePosition", 13)
						MPCWizMain.bSummary = True
						.settoolboxsymbolproperty(4, "Type", 48)
						.setautomationdependencymode("off")

					End If

					.setsummarybardisplay(2)
					Finishdates()

					.setsummarybardisplay(2)
					If MPCWizMain.WhichMain = "customtemplate" Then .setglobalsymbolsize(1.0#)
				Case "milestones-finishandbaseline", "finishandbaseline"
					.setconnectorfilltostatus("off")
					.setsymbolfilltostatus("off")
					If MPCWizMain.WhichMain = "customtemplate" Then Settbtrans()

					TasksBaselinemilestones()
				Case "summary-presentationtimeline"
					PutOutTasksPresentationTimeline()


			End Select


			' The checks and date range run only after the selected branch has output its tasks.
			Checkfornotasks()

			SetTheStartAndEndDatesAfterMakingSchedule()

			.setcurrentpage(1)

			' Scans columns 1–20 for the "name" tag. If that column's Indentamount parses to 0,
			' its indent is set to 0.15. Every column with this tag is handled, and the module
			' field keeps the last value read.
			For i As Integer = 1 To 20
				Dim columnTag As String
				columnTag = .getcolumnproperty(i, "columntag")
				If columnTag = "name" Then
					dblIndentAmount = MPCWizMain.Smartstringtodouble(.getcolumnproperty(i, "Indentamount"))
					If dblIndentAmount = 0 Then
						.setcolumnproperty(i, "Indent", 0.15)
					End If
				End If
			Next

			If MPCWizMain.BUsingCustomConstructTemplate = False Then
				If MPCWizMain.setdateheadings = 1 Then SetDateHeadingsNew()
			End If


			' For a custom template, summary bars show with mode 2 when none were added, otherwise
			' 0. Rollup applies only for outline levels 1 through 19.
			If MPCWizMain.WhichMain = "customtemplate" Then

				If MPCWizMain.iAddProjectSummaryBars = 0 Then
					.SetSummaryBarDisplay(2)
				Else
					.SetSummaryBarDisplay(0)
				End If

				If MPCWizMain.useroutlinelevel > 0 And MPCWizMain.useroutlinelevel < 20 Then
					.RollUpTaskLines(MPCWizMain.useroutlinelevel)

				End If
			End If

			PutOutValueSets()

			If MPCWizMain.WhichMain = "customtemplate" Then
				If MPCWizMain.CustomTaskLinksShown = 1 Then
					.SetShowLinks("on")
				Else
					.SetShowLinks("off")
				End If
			End If

			' Rows are autosized only when best fit is on. The argument is 1 when rows should be
			' reduced, otherwise 0.
			If MPCWizMain.iSetBestFit = 1 Then
				If MPCWizMain.iReduceRows = 1 Then
					.autosizerows(1)
				Else
					.autosizerows(0)
				End If
			End If

			' Tags are saved and the chart refreshed before the project is closed. The schedule is
			' then kept open for display.
			SaveScheduleTags()

			Refreshmilestones()


			CloseProject()

			Refreshstatusform("Import Complete")

			.KeepScheduleOpen()

			' Reads the "PowerPoint" setting with a default of "no". A case-insensitive "yes"
			' logs, copies to PowerPoint and ends through CleanupAndEnd, exiting before the window
			' is maximized, DependencyMode is set and Cleanupwithmessage runs.
			Dim a As String
			Dim a1 As String = "PowerPoint"
			Dim b As String = "no"

			a = MPCWizMain.Getregistrysetting(a1, b)
			If LCase(a) = "yes" Then

				If MPCWizMain.NTotalTasksImported > 0 Then
					MPCWizFns.Logthis2("Import Complete. " & MPCWizMain.NTotalTasksImported & " tasks imported.  Copying results to PowerPoint")
				Else
					MPCWizFns.Logthis2("Import Complete.  Copying results to PowerPoint")
				End If
				MPCWizFns.Logthis2(" -------------------------------------------")
				MPCWizFns.Logthis2(" ")
				bProjectToPowerPoint = True
				Copymilestopower()
				MPCWizMain.CleanupAndEnd()
				Exit Sub
			End If

			' Normal finish: the task count is logged only when it is above zero.
			If MPCWizMain.NTotalTasksImported > 0 Then
				MPCWizFns.Logthis2("Import Complete. " & MPCWizMain.NTotalTasksImported & " tasks imported.")
			Else
				MPCWizFns.Logthis2("Import Complete")
			End If
			MPCWizFns.Logthis2(" -------------------------------------------")
			MPCWizFns.Logthis2(" ")

			.maximizewindow()

			.setmiscproperty("DependencyMode", 0)


			Cleanupwithmessage()

		End With

	End Sub
	''' <summary>
	''' Hides the stoplight and chart-type forms unconditionally. Each other form is hidden only
	''' when its initialized flag is True, so uninitialized forms are not touched. The stoplight
	''' form is hidden before the Try, so an error there is not caught by the E1 logging.
	''' </summary>
	Public Sub HideAllForms()
		MPCWizMain.FNname = "HideAllForms"
		MPCWizFns.Logthis("1", "HideAllForms")
		FormWizardStoplights.Hide()
		Try
			If MPCWizMain.bFinalOptionsInitialized = True Then FormWizardScheduleLayoutOptions.Hide()

			If MPCWizMain.bDynamicRollupInitialized = True Then FormWizardCodedMain.Hide()

			If MPCWizMain.bChartTextInitialized = True Then FormWizardAddText.Hide()

			If bIsFileXML = True Then
				FormWizardChartTypes.Hide()
			Else
				FormWizardChartTypes.Hide()
			End If

			If MPCWizMain.bChooseColumnsInitialized = True Then FormWizardChooseColumns.Hide()

			If MPCWizMain.bChooseSymbologyInitialized = True Then FormWizardChooseSymbology.Hide()

			If MPCWizMain.bCodedSymbolsInitialized = True Then FormWizardCodedSymbolsNew.Hide()

			If MPCWizMain.bDatagraphsInitialized = True Then FormWizardDatagraphs.Hide()

		Catch ex As Exception
			Dim message As String = "E1"
			MPCWizFns.Logerrormessage(message, "HideAllForms")

		End Try

	End Sub


End Module
