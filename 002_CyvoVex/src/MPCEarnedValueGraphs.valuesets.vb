Option Strict Off
Option Explicit On

' Value sets (the time-phased series drawn in the data graphs): their date alignment, the sets a
' template shows, the sets of the wizard's data graph pages and their refresh.
Partial Module MPCEarnedValueGraphs

    ' Value sets SetupTHEevvaluesets names, by slot.
    Private ReadOnly Standardvaluesets() As String = {"", "PV", "EV", "Baseline Cost", "AC", "Cost", "CV", "SV", "SPI", "CPI"}
    ' Further sets AddValueSet named this run (slot 10 onwards).
    Private ReadOnly Extravaluesets As New List(Of String)

    ''' <summary>
    ''' Aligns the value sets to the chosen period (valuesetalignment, else GraphUnits): daily,
    ''' weekly, monthly or quarterly, weekly when none is chosen. Sets GraphUnits and the Project
    ''' timescale unit used to read time-phased data (valuesetalignmentconstant: 4 days, 3 weeks,
    ''' 2 months, 1 quarters).
    ''' </summary>
    Public Sub SetValueSetAlignments()
        Dim unitname As String
        FNname = "SetValueSetAlignments"
        unitname = LCase(Trim(valuesetalignment & ""))
        If unitname = "" Then unitname = LCase(Trim(GraphUnits & ""))
        Select Case unitname
            Case "daily", "day", "days"
                unitname = "daily" : GraphUnits = "Daily" : valuesetalignmentconstant = 4
            Case "monthly", "month", "months"
                unitname = "monthly" : GraphUnits = "Monthly" : valuesetalignmentconstant = 2
            Case "quarterly", "quarter", "quarters"
                unitname = "quarterly" : GraphUnits = "Quarterly" : valuesetalignmentconstant = 1
            Case Else
                unitname = "weekly" : GraphUnits = "Weekly" : valuesetalignmentconstant = 3
        End Select
        Try
            objmilestones.setvaluesetdatealignment(unitname)
        Catch ex As Exception
            Logerrormessage("E1 - " & unitname, "SetValueSetAlignments")
        End Try
    End Sub

    Private Function IsMoneyField(ByVal fieldname As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(LCase(fieldname), "cost|^bcw[ps]$|^acwp$|^ac$|^pv$|^ev$|^cv$|^sv$|^eac$|^vac$|funds")
    End Function

    ''' <summary>
    ''' Shows the value set valuesetname in data graph 1 and as numbers, with the given decimals.
    ''' The earned value sets keep the slot SetupTHEevvaluesets gave them; any other name is given
    ''' its own slot from 10 on, tagged with its name.
    ''' </summary>
    Public Sub AddValueSet(ByVal valuesetname As String, Optional ByVal decimals As Integer = 0)
        Dim slot As Integer
        FNname = "AddValueSet"
        Logthis("1", "AddValueSet " & valuesetname)
        Try
            With objmilestones
                slot = Array.IndexOf(Standardvaluesets, valuesetname)
                If slot < 1 Then
                    slot = Extravaluesets.IndexOf(valuesetname)
                    If slot < 0 Then
                        Extravaluesets.Add(valuesetname)
                        slot = Extravaluesets.Count - 1
                        .Setvaluesetname(10 + slot, valuesetname)
                        .setvaluesetproperty(valuesetname, "tag", FixedUpText(valuesetname))
                        .setvaluesetproperty(valuesetname, "Type", 1)
                        If IsMoneyField(valuesetname) Then .setvaluesetproperty(valuesetname, "Show", "CurrencyOn")
                    End If
                End If
                .setvaluesetproperty(valuesetname, "Show", "NumericOn")
                .setvaluesetproperty(valuesetname, "NumberDecimals", decimals)
                .setdatagraphproperty(1, "AddValueSet", valuesetname)
                .setdatagraphproperty(1, "Showgraph", 1)
            End With
            numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
        Catch ex As Exception
            Logerrormessage("E1 - " & valuesetname, "AddValueSet")
        End Try
    End Sub

    ' Totals of one field per finish date over the tasks of the build (summary tasks, tasks the
    ' selection flag leaves out and tasks without a finish date are not counted).
    Private Function Fieldtotalsbydate(ByVal fieldname As String) As SortedDictionary(Of Date, Double)
        Dim totals As New SortedDictionary(Of Date, Double)
        Dim i As Integer
        Dim value As Double
        Dim finishdate As Date
        Dim ok As Boolean
        Dim valuetext As String
        If bIsFileXML Then
            For i = 1 To XMLnumberoftasks
                If Len(xmlTaskName(i)) < 2 OrElse xmlISsummary(i) Then Continue For
                If Len(SelectionFlag) > 3 AndAlso TaskSelectFlagXML(i) = "0" Then Continue For
                If Not MDateChkxml(xmlFinishDate(i)) Then Continue For
                valuetext = Replace(Replace(GetTaskValuexml(i, fieldname), " d", ""), " h", "")
                value = Smartobjecttostringtodouble2(valuetext)
                finishdate = xmlFinishDate(i).Date
                If totals.ContainsKey(finishdate) Then totals(finishdate) += value Else totals.Add(finishdate, value)
            Next
        Else
            For Each tsk As Object In CObj(objproject).Tasks
                If tsk Is Nothing Then Continue For
                If CBool(tsk.Summary) Then Continue For
                If Not TaskSelectFlag(tsk) Then Continue For
                finishdate = TaskFieldDate(tsk, "finish", ok)
                If Not ok Then Continue For
                valuetext = Replace(Replace(GetTaskValue(tsk, fieldname), " d", ""), " h", "")
                value = Smartobjecttostringtodouble2(valuetext)
                finishdate = finishdate.Date
                If totals.ContainsKey(finishdate) Then totals(finishdate) += value Else totals.Add(finishdate, value)
            Next
        End If
        Return totals
    End Function

    ''' <summary>
    ''' The value sets of the wizard's data graph pages: cost types 1-3 go to data graph 1, 4-6 to
    ''' data graph 2 (slots 1-6). Each set is named after its field, drawn as line or bar and
    ''' cumulative or not as chosen for its graph, and filled with the field's totals per task
    ''' finish date.
    ''' </summary>
    Public Sub PutOutValueSets()
        Dim k, graphno As Integer
        Dim fieldname, lookupname, setname, graphtype As String
        Dim totals As SortedDictionary(Of Date, Double)
        FNname = "PutOutValueSets"
        Logthis("1", "PutOutValueSets")
        numberofvaluesetsonDataGraph1 = 0
        numberofvaluesetsonDataGraph2 = 0
        SetValueSetAlignments()
        For k = 1 To 6
            fieldname = FixedUpText(costtype(k) & "")
            If Len(fieldname) < 2 OrElse fieldname = "none" Then Continue For
            graphno = If(k <= 3, 1, 2)
            Try
                lookupname = fieldname
                setname = GetFullUpperCaseText(lookupname, fieldname)
                graphtype = LCase(If(graphno = 1, Graph1Type, Graph2Type) & "")
                If graphtype <> "bar" Then graphtype = "line"
                With objmilestones
                    .clearvalueset(k)
                    .Setvaluesetname(k, setname)
                    .setvaluesetproperty(setname, "tag", fieldname)
                    .setvaluesetproperty(setname, "Type", 1)
                    If Choose(k, graphcum1, graphcum2, graphcum3, graphcum4, graphcum5, graphcum6) = 1 Then
                        .setvaluesetproperty(setname, "Show", "GraphCumulativeOn")
                    Else
                        .setvaluesetproperty(setname, "Show", "GraphCumulativeOff")
                    End If
                    If IsMoneyField(fieldname) Then .setvaluesetproperty(setname, "Show", "CurrencyOn")
                    .resetvaluesetdatesandvalues(setname)
                    totals = Fieldtotalsbydate(fieldname)
                    For Each entry As KeyValuePair(Of Date, Double) In totals
                        If entry.Value <> 0 Then .SetglobalValueSetValue(setname, FormatTheDateStringShort(entry.Key), entry.Value)
                    Next
                    .setdatagraphproperty(graphno, "AddValueSet", setname)
                    .setdatagraphproperty(graphno, "LineBar", graphtype)
                    .setdatagraphproperty(graphno, "Showgraph", 1)
                End With
                If graphno = 1 Then
                    numberofvaluesetsonDataGraph1 += 1
                Else
                    numberofvaluesetsonDataGraph2 += 1
                End If
            Catch ex As Exception
                Logerrormessage("E1 - " & fieldname, "PutOutValueSets")
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Value sets of a custom template: aligned to the period stored in the template, and the data
    ''' graph sets chosen for it (from its schedule tags) filled from the project.
    ''' </summary>
    Public Sub PutOutValueSetsCustom()
        FNname = "PutOutValueSetsCustom"
        Logthis("1", "PutOutValueSetsCustom")
        Try
            valuesetalignment = CStr(objmilestones.getvaluesetdatealignment)
        Catch ex As Exception
            Logerrormessage("E1", "PutOutValueSetsCustom")
        End Try
        SetValueSetAlignments()
        If Hasgraphvaluesets() Then PutOutValueSets()
    End Sub

    Private Function Hasgraphvaluesets() As Boolean
        For k As Integer = 1 To 6
            If Len(costtype(k) & "") > 1 AndAlso LCase(costtype(k)) <> "none" Then Return True
        Next
        Return False
    End Function

    ' Templates whose earned value sets are read from Project's time-phased data.
    Private Function Isearnedvaluetemplate(ByVal templatename As String) As Boolean
        Select Case Replace(LCase(templatename & ""), "(timephased)", "")
            Case "costaccountplan", "costvariance1", "cpispievfields", "evcpispievfields", "currentvsexpectedcosts",
                 "dashboardchart6", "dashboardchart7", "dashboardchart8", "dashboardchart9", "projectdashboard0",
                 "evplusremainingfunds", "ev+remainingfunds", "graphbelowschedule", "graphonschedule",
                 "performanceindicators", "performancereview", "performancereview2"
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Refresh of the value sets of a schedule built from a Project file: realigned to the period
    ''' the schedule uses, the earned value sets of earned value templates read again, and the data
    ''' graph sets filled again.
    ''' </summary>
    Public Sub Refreshvaluesets()
        FNname = "Refreshvaluesets"
        Logthis("1", "Refreshvaluesets")
        If bIsFileXML Or objproject Is Nothing Then Exit Sub
        Try
            valuesetalignment = CStr(objmilestones.getvaluesetdatealignment)
        Catch ex As Exception
            Logerrormessage("E1", "Refreshvaluesets")
        End Try
        SetValueSetAlignments()
        Try
            If Isearnedvaluetemplate(ptemplatename) Then Setglobalvaluesets()
        Catch ex As Exception
            Logerrormessage("E2", "Refreshvaluesets")
        End Try
        If Hasgraphvaluesets() Then PutOutValueSets()
    End Sub

End Module
