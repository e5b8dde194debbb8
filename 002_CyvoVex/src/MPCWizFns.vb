' Helpers for the wizard's symbology and notes handling: one routine greys out or re-enables the
' symbology option controls to suit the chosen symbology type, one fetches and formats a task's
' symbol or note text, one writes debug entries to a log, and one attaches a note to the last
' symbol on a schedule row. They share module-level globals such as WhichMain,
' bSymbologyOptionsInitialized, WizardSymbologyType, objmilestones and FNname. The symbology
' routine must run only after the options form has been set up, which bSymbologyOptionsInitialized
' signals.
Partial Module MPCWizFns

    ''' <summary>
    ''' Declared with upper bound 50, so the array holds 51 slots, indices 0 through 50.
    ''' </summary>
    Public ListOfCodedSets(50) As String
    Public PopulateField As String

    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As UInteger)

    Public Sub SetsymbologychoicesEnabledOrDisabled()

        'came from depressed questions screen: setvoidchoices in formwizard

        Dim tempstring As String

        FNname = "setsymbologychoicesEnabledOrDisabled"

        ' With the builtin main, the controls keep whatever state they already have.
        If WhichMain = "builtin" Then
            'cannot change symbols here
            Exit Sub
        End If

        ' This guard keeps the form's controls untouched until the options screen has been
        ' initialized.
        If Not bSymbologyOptionsInitialized Then
            Exit Sub
        End If

        ' Every control is first re-enabled so each case below only has to disable. For example,
        ' switching from compactsequential to ganttbars-current re-enables the five controls
        ' compactsequential greyed out, and then the routine exits.
        With FormWizardSymbologyOptions
            .CHKcriticaltasksRed.Enabled = True
            .CHKganttshowdependencies.Enabled = True
            .CHKShadeSymbolsAndBars.Enabled = True
            .CHKDateLine.Enabled = True
            .CHKStatusLine.Enabled = True
            .RBProjectSummaryDates.Enabled = True
            .RBMilestonesSummaryDates.Enabled = True
            tempstring = WizardSymbologyType
        End With

        ' Each type is matched with or without its "ganttbars-" or "milestones-" prefix. A type
        ' not listed here leaves all seven controls enabled.
        Select Case tempstring
            Case "ganttbars-current"
                Exit Sub

            Case "ganttbars-currentandbaseline", "currentandbaseline"
                Exit Sub

            ' Custom symbology types only lose the critical-tasks-red option.
            Case "ganttbars-customsymbology", "ganttbars-customsymbology2", "custom", "ganttbars-customsymbologywizard", "ganttbars-customsymbology2wizard"
                'no change except cpath

                With FormWizardSymbologyOptions
                    .CHKcriticaltasksRed.Enabled = False
                End With


            Case "ganttbars-compactsequential", "compactsequential"

                'if ganttbars-compactsequential then checks vanish. 
                ' so these should be gray.

                With FormWizardSymbologyOptions
                    .RBProjectSummaryDates.Enabled = False
                    .RBMilestonesSummaryDates.Enabled = False
                    .CHKganttshowdependencies.Enabled = False
                    .CHKcriticaltasksRed.Enabled = False
                    .CHKStatusLine.Enabled = False
                End With

                ' The global status-line flag is cleared before the form's Checkstatusline is
                ' called, so that call sees 0.
                ganttshowstatusline = 0 'DONOTCHANGEOFF              
                FormWizardSymbologyOptions.Checkstatusline()

            Case "ganttbars-spacesaver", "spacesaver"

                With FormWizardSymbologyOptions
                    .CHKganttshowdependencies.Enabled = False
                    .CHKShadeSymbolsAndBars.Enabled = False
                    .CHKDateLine.Enabled = True
                    .CHKStatusLine.Enabled = True
                    .RBProjectSummaryDates.Enabled = False
                    .RBMilestonesSummaryDates.Enabled = False
                    .CHKcriticaltasksRed.Enabled = False
                End With


            Case "milestones-condensedfinishdates", "condensedfinishdates"


                With FormWizardSymbologyOptions
                    .CHKganttshowdependencies.Enabled = False
                    .CHKShadeSymbolsAndBars.Enabled = False
                    .CHKDateLine.Enabled = True
                    .CHKStatusLine.Enabled = True
                    .RBProjectSummaryDates.Enabled = False
                    .RBMilestonesSummaryDates.Enabled = False
                End With

            Case "finishdates", "milestones-finishdates"


                With FormWizardSymbologyOptions
                    .CHKganttshowdependencies.Enabled = False
                    .CHKShadeSymbolsAndBars.Enabled = True
                    .CHKDateLine.Enabled = True
                    .CHKStatusLine.Enabled = True
                End With


            Case "finishandbaseline", "milestones-finishandbaseline"
                'no change?

                With FormWizardSymbologyOptions
                    .CHKganttshowdependencies.Enabled = False
                    .CHKDateLine.Enabled = True
                    .CHKStatusLine.Enabled = True
                End With

            Case "finishdatesrolleduptosummarylevel", "milestones-finishdatesrolleduptosummarylevel"
                'no change?

                With FormWizardSymbologyOptions
                    .CHKganttshowdependencies.Enabled = False
                    .CHKShadeSymbolsAndBars.Enabled = False
                    .CHKDateLine.Enabled = True
                    .CHKStatusLine.Enabled = True
                    ' The milestones summary-dates choice is checked before both radio buttons are
                    ' disabled, which fixes the choice for rolled-up finish dates.
                    .RBMilestonesSummaryDates.Checked = True
                    .RBProjectSummaryDates.Enabled = False
                    .RBMilestonesSummaryDates.Enabled = False
                End With

        End Select

    End Sub

    ''' <summary>
    ''' Reads the raw value named by whichvalue from the task and passes it through
    ''' FormatSymbolText. Any exception in either step returns an empty string and writes a debug
    ''' entry.
    ''' </summary>
    Public Function Getformattedsymbolornotetext(ByVal tsk As Microsoft.Office.Interop.MSProject.Task, ByRef whichvalue As String) As String

        '10/6/17: 
        'note that if whichvalue is SymbolHyperlink, then the caller must split this string into a 2-element vector 
        ' whereas for notes the dates are combined into unsorted.
        'whereas notes come back all together.
        Dim strSymbolNote As String = ""

        Try
            Dim symbolornotefromcyvovextask As String = GetTaskValue(tsk, whichvalue)
            strSymbolNote = FormatSymbolText(symbolornotefromcyvovextask, whichvalue)

        Catch ex As Exception
            Dodebugmessage("1", "getformattedsymbolornotetext")
        End Try
        Return strSymbolNote
    End Function

    ''' <summary>
    ''' Builds an entry such as " in function: x 1" from FNname "x" and msgstring "1".
    ''' </summary>
    Public Sub Dodebugmessage(ByRef msgstring As String, ByVal FNname As String)
        'called only when debugging is turned on
        Dim debugentry As String = " in function: " & FNname & " " & msgstring

        Try
            ' Without a milestones object, nothing is logged.
            If objmilestones Is Nothing Then
                Exit Sub
            Else
                objmilestones.AddDebugLogEntry(debugentry)
            End If

            ' Err.Description holds the text of the last error recorded by the VB runtime. It is
            ' logged only when it is longer than 10 characters.
            If Len(Err.Description) > 10 Then
                objmilestones.AddDebugLogEntry("error string: " & Err.Description)
            End If

        Catch ex As Exception
            'do nothing !
        End Try

    End Sub

    ''' <summary>
    ''' Calls the late-bound milestones object and uses the row's symbol count as the symbol index.
    ''' On a row with 3 symbols, the note and its display flag go to symbol 3.
    ''' </summary>
    Public Sub AddNoteToLastSymbolOnRow(ByVal MilestonesObject As Object, ByVal absoluterow As Integer, ByVal note As String)

        '10/13/17: what if the note is from a spacesaver symbol? which notice is in the middle of the row?
        ' need to use SymbolSequence property not null? 

        'May/Sept/Oct 2017: miss43.opn

        Try

            Dim numberofsymbolsinline As Integer
            With MilestonesObject
                numberofsymbolsinline = .getnumberofsymbolsinline(absoluterow)
                .setsymbolproperty(absoluterow, numberofsymbolsinline, "SymbolNotes", note)
                ' The display setting comes from the global iShowNotesOnSchedule.
                .setsymbolproperty(absoluterow, numberofsymbolsinline, "SymbolNoteDisplay", iShowNotesOnSchedule)   'make sure thereis a symbol on the row
            End With


        Catch ex As System.Exception
            ' Failures are logged under this method's name and not rethrown.
            Logerrormessage("1", "AddNoteToLastSymbolOnRow")

        End Try
    End Sub

End Module
