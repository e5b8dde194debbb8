Option Strict Off
Option Explicit On
Partial Module pcwizfns
    Public Sub savecodedsettingstoregistry()
        'used to save codedselect criteria
        Dim temp As String
        pcwizmain.fnname = "savecodedselect2codesettings"
        Try
            ' Keys are numbered 1-15, matching array slots 1-15. An exception stops the loop, and
            ' keys already written stay saved.
            For i = 1 To 15
                temp = "codedcode" & i
                saveregistrysetting(temp, codedcode(i))
            Next i
            For i = 1 To 15
                temp = "codedtitle" & i
                saveregistrysetting(temp, codedtitle(i))
            Next i
            For i = 1 To 15
                temp = "codedsymbology" & i
                saveregistrysetting(temp, codedsymbology(i))
            Next i
            For i = 1 To 15
                temp = "codedtoolbox" & i
                saveregistrysetting(temp, codedtoolboxrow(i))
            Next i
            For i = 1 To 15
                temp = "codedcolor" & i
                saveregistrysetting(temp, CStr(codedcolor(i)))
            Next i
        Catch ex As Exception
            temp = "E1"
            logerrormessage(temp, "savecodedselect2codesettings")
        End Try
    End Sub
    Public Sub FilterGetSetGet(ByVal getset As Integer, ByVal currentfilter As String)
        'get (1) or set (2) filter options in the registry for codedform
        Dim myarray() As String
        Dim savedcode() As String
        Dim temp As String
        ReDim savedcode(91)
        pcwizmain.fnname = "Filtergetsetget"
        logthis("1", "FilterGetSetGet")
        Dim codedformobj As Form
        Select Case pcwizmain.codedformname
            Case "frmcodedoptions"
                codedformobj = frmCodedOptions
            Case "frmcodedoptionsselect"
                codedformobj = frmCodedOptionsSelect
            Case "frmCodedSelect2"
                codedformobj = frmCodedSelect2
        End Select
        Try
            Select Case getset
                Case 1  'get
                    temp = getregistrysetting(currentfilter, " ") 'get current filter settings from registry
                    myarray = Split(temp, ",")
                    ' Fewer than 11 fields leaves the current settings untouched. A value with 11
                    ' to 74 fields raises an index error partway through, which the Catch logs as
                    ' E1. The blocks already read stay loaded.
                    If UBound(myarray) < 10 Then GoTo myexit
                    'set it up
                    For i = 0 To 14
                        pcwizmain.codedcode(i + 1) = LTrim(myarray(i))
                    Next i
                    For i = 0 To 14
                        pcwizmain.codedtitle(i + 1) = LTrim(myarray(15 + i))
                    Next i
                    For i = 0 To 14
                        pcwizmain.codedsymbology(i + 1) = LTrim(myarray(30 + i))
                    Next i
                    For i = 0 To 14
                        ' A missing or unparsable color becomes 0, and a missing toolbox row
                        ' becomes 1.
                        pcwizmain.codedcolor(i + 1) = SmartStringToInt(myarray(45 + i), 0)   'default color black (font color on screen)
                    Next i
                    For i = 0 To 14
                        pcwizmain.codedtoolboxrow(i + 1) = SmartStringToInt(myarray(60 + i), 1)
                    Next i
                    For j = 30 To 44
                        If IsBlank(myarray(j)) Then myarray(j) = "Milestone: Finish"
                    Next j
                    'update list
                Case 2   'set
                    ' The set name is added to the saved list before its values are written.
                    Call updatefilterlist(currentfilter)
                    For i = 0 To 14
                        savedcode(i) = pcwizmain.codedcode(i + 1)
                    Next i
                    For i = 0 To 14
                        savedcode(i + 15) = pcwizmain.codedtitle(i + 1)
                    Next i
                    For i = 0 To 14
                        savedcode(i + 30) = pcwizmain.codedsymbology(i + 1)
                    Next i
                    For i = 0 To 14
                        savedcode(i + 45) = CStr(pcwizmain.codedcolor(i + 1))
                    Next i
                    For i = 0 To 14
                        savedcode(i + 60) = pcwizmain.codedtoolboxrow(i + 1)
                    Next i
                    temp = ""
                    ' The saved value is the five blocks of 15 in order (codes 0-14, titles 15-29,
                    ' symbologies 30-44, colors 45-59, toolbox rows 60-74), each followed by a
                    ' comma, with element 90 appended last.
                    For x = 0 To 74
                        temp = temp & savedcode(x) & ","
                    Next
                    temp = temp & savedcode(90)
                    saveregistrysetting(currentfilter, temp)
            End Select
        Catch ex As Exception
            temp = "E1"
            logerrormessage(temp, "FilterGetSet")

        End Try
        'get the list of saved filters
myexit:
        updatefilterlist(currentfilter)
    End Sub
    Public Function isstandardset(ByVal currentfilter As String) As Boolean
        Dim x As Boolean
        x = False
        For i = 1 To 10
            ' Only the exact names "Set 1" through "Set 10" count as standard. The comparison is
            ' case sensitive.
            If currentfilter = "Set " & Trim(i) Then x = True
        Next i
        isstandardset = x
    End Function
    Public Sub deletefilter(ByVal currentfilter As String)
        'delete a filter (not 1-10) from the list; will adjust pcwizmain.listofcodedsets and pcwizmain.codedsavedsets
        Dim hit As Integer
        Dim hit2 As Integer
        Dim firstempty As Integer
        Dim temp As String
        For i = 1 To 49
            If pcwizfns.ListOfCodedSets(i) = currentfilter Then
                hit = i
                Exit For
            End If
        Next i
        If hit = 0 Then Exit Sub 'not found in list
        If hit < 49 Then
            hit2 = hit
            For i = hit2 To 48
                pcwizfns.ListOfCodedSets(i) = pcwizfns.ListOfCodedSets(i + 1)
            Next i
        Else
            pcwizfns.ListOfCodedSets(hit) = ""
        End If
        For i = 1 To 49
            ' A name shorter than 2 characters is treated as an empty slot and marks the end of
            ' the list.
            If Len(pcwizfns.ListOfCodedSets(i)) < 2 Then
                firstempty = i
                Exit For
            End If
        Next i
        If firstempty = 0 Then Exit Sub 'something is wrong 
        temp = pcwizfns.ListOfCodedSets(1)
        ' When no names remain, the registry list is left as it was.
        If firstempty < 2 Then Exit Sub
        ' The join runs through the first empty slot, so the saved list ends with a comma. Loading
        ' turns that into an empty slot.
        For i = 2 To firstempty
            temp = temp & "," & pcwizfns.ListOfCodedSets(i)
        Next i
        saveregistrysetting("codedsavedsets", temp)
    End Sub
    Public Sub updatefilterlist(ByVal currentfilter As String)
        Dim lastone As Integer
        Dim temp As String
        ' The list is reloaded from the registry first, so a name saved elsewhere is found here.
        GetCodedSavedSets()
        'see if we have the current filter entry in the list
        For i = 1 To 49
            If pcwizfns.ListOfCodedSets(i) = currentfilter Then
                Exit Sub
            End If
            If Len(pcwizfns.ListOfCodedSets(i)) < 2 Then
                lastone = i
                Exit For
            End If
        Next i
        'update and resave
        pcwizfns.ListOfCodedSets(lastone) = currentfilter
        temp = pcwizfns.ListOfCodedSets(1)
        ' If all 49 slots are filled, lastone stays 0, so the name goes into slot 0, which is
        ' never saved or read back, and nothing is written.
        If lastone < 2 Then Exit Sub
        For i = 2 To lastone
            temp = temp & "," & pcwizfns.ListOfCodedSets(i)
        Next i
        saveregistrysetting("codedsavedsets", temp)
    End Sub
    Public Sub GetCodedSavedSets()
        'first try and retrieve the list of sets
        Dim parts() As String
        Dim count As Integer
        pcwizmain.codedsavedsets = getregistrysetting("codedsavedsets", "")
        'if there aren't any we'll use default set list and add our standard sets 
        If Len(pcwizmain.codedsavedsets) < 10 Then
            'set it up
            pcwizmain.codedsavedsets = "Set 1,Set 2,Set 3,Set 4,Set 5,Set 6,Set 7,Set 8,Set 9,Set 10"
            For i = 1 To 49
                pcwizfns.ListOfCodedSets(i) = ""
            Next
            For i = 1 To 10
                pcwizfns.ListOfCodedSets(i) = "Set " & Trim(i)
            Next
            saveregistrysetting("codedsavedsets", pcwizmain.codedsavedsets)
        Else
            'array with them
            parts = Split(pcwizmain.codedsavedsets, ",")
            count = UBound(parts)
            ' A value without a comma gives count 0 and loads nothing. Slots past the parsed names
            ' are not cleared, so entries from an earlier load stay in place.
            If count > 0 Then
                For i = 0 To count
                    pcwizfns.ListOfCodedSets(i + 1) = parts(i)
                Next i
            End If
        End If
    End Sub
    Public Function symbologystring(ByVal symbologyindex As Integer) As String
        Dim codedsymbology(15) As String
        pcwizmain.fnname = "symbologystring"
        codedsymbology(1) = "Milestone: Finish"
        codedsymbology(2) = "Milestone: Start"
        codedsymbology(3) = "Milestone: Start and Finish"
        codedsymbology(4) = "Milestones: S+F and BS+BF"
        codedsymbology(5) = "Bar: S+F"
        codedsymbology(6) = "Bar: BS+BF"
        codedsymbology(7) = "Bar: F with Slip"
        codedsymbology(8) = "Bars: S+F and BS+BF"
        codedsymbology(9) = "Bar: S+F with Status"
        codedsymbology(10) = "Bar: S+F with Slips"
        codedsymbology(11) = "Bar: BS+BF with Slips"
        ' Any index outside 1-11 falls back to "Milestone: Finish", the same text as index 1.
        If symbologyindex > 0 And symbologyindex < 12 Then
            symbologystring = codedsymbology(symbologyindex)
        Else
            symbologystring = "Milestone: Finish"
        End If
    End Function
    Public Function Getcountoftasks(ByVal tasks As Object) As Integer
        Dim task As Object
        Dim temp As String
        Dim t As Integer
        pcwizmain.currenttask = 0
        logthis("1", "Getcountoftasks")
        'just counts the tasks
        pcwizmain.fnname = "Getcountoftasks"
        For Each task In tasks
            If IsNothing(task) Then GoTo mynext
            checkforescapekey()
            ' The selection filter applies only when SelectionFlag is longer than 3 characters.
            If Len(pcwizmain.SelectionFlag) > 3 And Not TaskSelectFlag(task) Then GoTo mynext
            If task.OutlineLevel > useroutlinelevel Then GoTo mynext
            pcwizmain.currenttask = pcwizmain.currenttask + 1
            'put in test to wait or refresh to keep things from getting hung
            temp = "Scanning Tasks" & Str(pcwizmain.currenttask)
            refreshstatusform(temp)
            ' End stops the whole application, not just this count.
            If (pcwizmain.currenttask > 20000) Then
                pcwizmain.objmilestones.DisplayMessageBox("Microsoft Project File Exceeds 20000 Tasks")
                End
            End If
mynext:
        Next

        t = pcwizmain.currenttask
        ' Task storage is sized from the count, so the same skips must be applied when the tasks
        ' are read later.
        AllocTaskMemory(pcwizmain.currenttask)
        pcwizmain.objmilestones.putcell(pcwizmain.currenttask, 15, "..")
        pcwizmain.objmilestones.refresh()
        Getcountoftasks = t
    End Function
    Public Function symbologyindex(ByVal symbologystring As String) As Integer
        Dim x As Integer
        'case insensitive and spaces insensitive versions of symbologies
        symbologystring = LCase(Replace(symbologystring, " ", ""))
        x = 1
        pcwizmain.fnname = "symbologyindex"
        Select Case symbologystring
            Case "milestone:finish(f)"
                x = 1
            Case "milestone:start(s)"
                x = 2
            Case "milestone:start(s)andfinish(f)"
                x = 3
            Case "milestones:s+fandbs+bf"
                x = 4
            Case "bar:s+f"
                x = 5
            Case "bar:bs+bf"
                x = 6
            Case "bar:fwithslip"
                x = 7
            Case "bars:s+fandbs+bf"
                x = 8
            Case "bar:s+fwithstatus"
                x = 9
            Case "bar:s+fwithslips"
                x = 10
            Case "bar:bs+bfwithslips"
                x = 11
        End Select
        ' Text that matches no case returns 1.
        symbologyindex = x
    End Function
    Public Function GetSymbolTagString(ByVal uniqueidstring As String, ByVal datetype As String, ByVal symboltextfield As String, ByVal symboltextfield2 As String, ByVal symboltextfield3 As String, ByVal symbolnotefield As String) As String
        Dim temp As String
        Dim tagtext As String
        temp = ""
        Try
            ' Fields are id, date type, three text fields, note and nickname, always in that
            ' order. Trim touches only the first two.
            tagtext = Trim(uniqueidstring & "," & datetype & ",") & gettagvalue(symboltextfield) & "," & gettagvalue(symboltextfield2) & "," & gettagvalue(symboltextfield3) & " ," & gettagvalue(symbolnotefield) & " ," & pcwizmain.nicknamestringfortag
            temp = FixedUpText(tagtext)
        Catch ex As Exception
            tagtext = "E1"
            logerrormessage(tagtext, "GetSymbolTagString")
        End Try
        ' An exception returns an empty string.
        GetSymbolTagString = temp
    End Function
    Public Function ComputeDays3(ByRef valuein As Double, ByRef whichtype As Integer, ByRef returntype As Integer) As String
        Dim temp As String
        'whichtype is 1 for duration, 2 for workunits
        pcwizmain.fnname = "ComputeDays3"
        ' If an error occurs before the text is built, the raw number is returned as text.
        temp = valuein
        Try
            pcwizmain.fnname = "ComputeDays3"
            temp = valuein
            errortext = "Start"
            Dim units As Integer
            Dim i As Integer
            Dim myarray() As String
            Dim hours As Double
            Dim durstring As String
            durstring = " "
            hours = Math.Abs(valuein)
            'next line gets the units type par value
            MPCcyvovexmain.defaultdurationunits = SmartStringToInt(pcwizmain.objproject.DefaultDurationUnits, 0)
            MPCcyvovexmain.defaultworkunits = pcwizmain.objproject.DefaultWorkUnits
            If whichtype = 1 Then
                units = defaultdurationunits
            Else
                units = CShort(defaultworkunits)
            End If
            ' The magnitude is rounded to a whole number before formatting. The sign is added back
            ' afterward, so -2.6 formats as "-" plus the text for 3.
            hours = System.Math.Round(hours, 0)
            ' With no positive unit setting, the result is " " (or "- " for a negative value).
            If units > 0 Then
                durstring = pcwizmain.objproject.Application.DurationFormat(hours, units)
            End If
            If valuein < 0 Then
                temp = "-" & durstring
            Else
                temp = durstring
            End If
            If returntype = 1 Then GoTo myexit
            'returns end value stripped
            i = InStr(temp, " d")
            If i > 0 Then
                myarray = Split(temp, " ")
            Else
                i = InStr(temp, " ")
                If i > 0 Then
                    myarray = Split(temp, " ")
                Else
                    myarray = Split(temp, "d")
                End If
            End If
            temp = myarray(0)
        Catch ex As Exception
            Dim err As String
            err = 1
            logerrormessage(err, "ComputeDays3")
        End Try
myexit:
        errortext = "finish"
        pcwizmain.fnname = "computedays3"
        errortext = "finish"
        ComputeDays3 = temp
    End Function
    Public Function getoptionalsymboltagstring(ByVal uniqueidstring As String, ByVal datetype As String, ByVal symboltextfield As String) As String
        Dim temp As String
        Dim tagtext As String
        temp = ""
        Try
            ' The exact lowercase "none" leaves the tag with only the id and date type.
            If symboltextfield = "none" Then
                tagtext = Trim(uniqueidstring & "," & datetype)
                temp = FixedUpText(tagtext)
            Else
                tagtext = Trim(uniqueidstring & "," & datetype & ",") & gettagvalue(symboltextfield)
                temp = FixedUpText(tagtext)
            End If
        Catch ex As Exception
            tagtext = "E1"
            logerrormessage(tagtext, "getoptionalsymboltagstring")
        End Try
        getoptionalsymboltagstring = temp
    End Function
End Module
