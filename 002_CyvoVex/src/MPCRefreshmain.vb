' Supports schedule refreshes through a late-bound milestones object: it works out a symbol's
' usage from its toolbox type, checks every line's symbols for status symbols with long tags,
' sends progress text to both a status form and the milestones object, and shows the saved refresh
' report in a topmost window. The public integer and boolean fields hold option flags and per-task
' change marks for use outside these routines.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.FileIO
Module MPCRefreshmain
    Public iHighlightInactiveTasks As Integer
    Public iReportInactiveTasks As Integer
    Dim refreshreportProjectID, thissymbolnickname, refreshreportlastUniqueID As String


    Dim bdynamicrollup As Boolean
    Dim tsk As Microsoft.Office.Interop.MSProject.Task
    Private numberofrefreshfiles As Integer

    Dim obsoletesymbolindex, multiNsymbolsChanged As Integer
    Private ReadOnly symboltypes(0 To 65) As Boolean
    Public bThisTaskChanged(0 To 10000) As Boolean
    Public iAppendSummary As Integer

    Public iColorCriticalTasksRed As Integer
    Public iReportTasksNotTagged As Integer
    Public iUpdateSymbolTags As Integer
    Public iLeaveSchedulesOpen As Integer
    Public bSomesymbolswrongtype As Boolean




    ''' <summary>
    ''' Starts from "normal" and replaces it only with the lowercased toolbox usage of the symbol's
    ''' type. Any exception from the late-bound calls leaves "normal", so callers never see an error
    ''' from here.
    ''' </summary>
    Function getusagetypeofsymbol(ByRef mlstask As Integer, ByRef nsym As Integer, ByVal ObjMilestones As Object) As String
        getusagetypeofsymbol = "normal"
        Try
            Dim recvalue As Integer
            recvalue = ObjMilestones.getsymbolproperty(mlstask, nsym, "symboltype")
            ' Only types 1 to 64 are looked up; 0 or 65 and above keep "normal".
            If recvalue > 0 And recvalue < 65 Then
                getusagetypeofsymbol = LCase(ObjMilestones.GetToolboxSymbolProperty(recvalue, "usage"))
            End If
        Catch ex As Exception

        End Try

        Return getusagetypeofsymbol
    End Function

    Function ScanScheduleForIssues(ByVal objmilestones As Object) As Integer

        Dim ssym, ntype, nfields, numbersymbols, status As Integer
        Dim symboltype, newsymsym As String

        Dim numberoflines, i As Integer
        Dim splitarray() As String
        ScanScheduleForIssues = 0
        With objmilestones
            Try
                ' The line count is read once, so lines added during the scan are not visited.
                numberoflines = SmartStringToInt(.getnumberoflines(), 1)

                For i = 1 To numberoflines

                    numbersymbols = .GetNumberOfSymbolsInLine(i)

                    If numbersymbols > 0 Then
                        For ssym = 1 To numbersymbols
                            ntype = .getsymbolproperty(i, ssym, "symboltype")
                            ' Usage comes back in its stored case; the LCase test below makes
                            ' "Status" and "STATUS" match too.
                            symboltype = .gettoolboxsymbolproperty(ntype, "usage")

                            If LCase(symboltype) = "status" Then

                                newsymsym = .getsymbolproperty(i, ssym, "SymbolTag")
                                status = Len(newsymsym)

                                ' A tag longer than five characters flags the schedule, e.g. a
                                ' six-character tag sets the result to 1, while a five-character
                                ' one is skipped. Scanning goes on after a hit so every such
                                ' symbol is logged.
                                If status > 5 Then
                                    Logthis2("symbol " & ssym & " on task: " & i & " is a status symbol")
                                    ScanScheduleForIssues = 1

                                End If

                            End If
                        Next
                    End If
                Next
            Catch ex As Exception

            End Try
        End With
        ScanScheduleForIssues = ScanScheduleForIssues

    End Function

    Sub MilesSetStatusMessage(ByVal statusfield1 As String, ByVal statusfield2 As String, ByVal filename As String)
        Try
            FormStatusForm.StatusField1.Text = statusfield1
            FormStatusForm.StatusField2.Text = statusfield2
            FormStatusForm.FileName.Text = filename

        Catch ex As Exception

        End Try

        ' Sits outside the Try, so unlike the form updates an error here reaches the caller.
        objmilestones.setstatusmessage(statusfield1)
    End Sub
    Sub Displayrefreshresultsx()

        Dim templen As Integer
        refreshstringxxx = Getregistrysetting("refreshreportstring", "Refresh Complete")

        templen = Len(refreshstringxxx)


        ' MaxLength equals the report length, so the whole text fits, but nothing longer can be
        ' typed into the box.
        FormRefreshReport.RefreshReportRTB.MaxLength = templen
        FormRefreshReport.RefreshReportRTB.Text = refreshstringxxx
        FormRefreshReport.Show()
        FormRefreshReport.TopMost = True


    End Sub

End Module
