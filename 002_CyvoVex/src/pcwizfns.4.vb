' Persists the coded-selection settings (15 slots each of code, title, symbology, colour and
' toolbox row) and manages the list of named filter sets stored under the "codedsavedsets"
' registry value. FilterGetSetGet moves all 75 slot values between the pcwizmain arrays and one
' comma-joined registry value named after the filter. updatefilterlist and deletefilter both edit
' the shared ListOfCodedSets array, slots 1 to 49. That array is filled by GetCodedSavedSets and
' written back as a comma-joined string. "Set 1" to "Set 10" are the standard sets that
' GetCodedSavedSets seeds when nothing usable is stored.
Option Strict Off
Option Explicit On
Partial Module pcwizfns
    Public Sub savecodedsettingstoregistry()
        'used to save codedselect criteria
        Dim temp As String
        MPCWizMain.fnname = "savecodedselect2codesettings"
        Try
            ' Each slot goes to its own key, the prefix plus the index, so title 7 is saved as
            ' "codedtitle7". An exception stops the remaining writes and is logged as "E1".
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
                ' The key prefix here is "codedtoolbox", while the array is codedtoolboxrow.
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
        ' The stored value is laid out in blocks of 15: codes at 0-14, titles at 15-29, symbology
        ' at 30-44, colours at 45-59 and toolbox rows at 60-74. For example, codedtitle(3) sits at
        ' index 17.
        ReDim savedcode(91)
        MPCWizMain.fnname = "Filtergetsetget"
        logthis("1", "FilterGetSetGet")
        Try
            Select Case getset
                Case 1  'get
                    temp = getregistrysetting(currentfilter, " ") 'get current filter settings from registry
                    myarray = Split(temp, ",")
                    ' A stored value with fewer than 11 fields is ignored, and the arrays are left
                    ' as they were. Any read past the end of a longer but incomplete list raises
                    ' an exception that the Catch logs as "E1".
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
                        pcwizmain.codedcolor(i + 1) = SmartStringToInt(myarray(45 + i), 0)   'default color black (font color on screen)
                    Next i
                    For i = 0 To 14
                        pcwizmain.codedtoolboxrow(i + 1) = SmartStringToInt(myarray(60 + i), 1)
                    Next i
                    ' This edits only the split copy, after its values have already been copied
                    ' into the arrays.
                    For j = 30 To 44
                        If IsBlank(myarray(j)) Then myarray(j) = "Milestone: Finish"
                    Next j
                    'update list
                Case 2   'set
                    ' Registers the filter name before its values are written. The call at myexit
                    ' then finds the name already listed and returns early.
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
                    ' Joins fields 0 to 74, each followed by a comma, then appends element 90.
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
        ' Reached after a get, a set, a too-short stored value or a caught error, so the filter
        ' name is always added to the saved list.
        updatefilterlist(currentfilter)
    End Sub
    Public Function isstandardset(ByVal currentfilter As String) As Boolean
        Dim x As Boolean
        x = False
        ' Trim(i) turns the number into text, so only exact matches for "Set 1" to "Set 10" return
        ' True.
        For i = 1 To 10
            If currentfilter = "Set " & Trim(i) Then x = True
        Next i
        isstandardset = x
    End Function
    Public Sub deletefilter(ByVal currentfilter As String)
        'delete a filter (not 1-10) from the list; will adjust pcwizmain.listofcodedsets and MPCWizMain.codedsavedsets
        Dim hit As Integer
        Dim hit2 As Integer
        Dim firstempty As Integer
        Dim temp As String
        For i = 1 To 49
            If MPCWizFns.ListOfCodedSets(i) = currentfilter Then
                hit = i
                Exit For
            End If
        Next i
        ' Only the first matching slot is removed. Later slots shift down by one, and slot 49
        ' keeps its previous value.
        If hit = 0 Then Exit Sub 'not found in list
        If hit < 49 Then
            hit2 = hit
            For i = hit2 To 48
                MPCWizFns.ListOfCodedSets(i) = MPCWizFns.ListOfCodedSets(i + 1)
            Next i
        Else
            MPCWizFns.ListOfCodedSets(hit) = ""
        End If
        ' The first slot shorter than 2 characters marks the end of the list. That slot is
        ' included in the join, so deleting "Mine" from "Set 1,…,Set 10,Mine" saves "Set 1,…,Set
        ' 10," with a trailing comma.
        For i = 1 To 49
            If Len(MPCWizFns.ListOfCodedSets(i)) < 2 Then
                firstempty = i
                Exit For
            End If
        Next i
        If firstempty = 0 Then Exit Sub 'something is wrong 
        temp = MPCWizFns.ListOfCodedSets(1)
        ' If the list is empty after the deletion, nothing is saved.
        If firstempty < 2 Then Exit Sub
        For i = 2 To firstempty
            temp = temp & "," & MPCWizFns.ListOfCodedSets(i)
        Next i
        saveregistrysetting("codedsavedsets", temp)
    End Sub
    Public Sub updatefilterlist(ByVal currentfilter As String)
        Dim lastone As Integer
        Dim temp As String
        ' Reloads the list from the registry first, so it works on the stored state rather than on
        ' earlier in-memory edits.
        GetCodedSavedSets()
        'see if we have the current filter entry in the list
        For i = 1 To 49
            If MPCWizFns.ListOfCodedSets(i) = currentfilter Then
                Exit Sub
            End If
            If Len(MPCWizFns.ListOfCodedSets(i)) < 2 Then
                lastone = i
                Exit For
            End If
        Next i
        'update and resave
        MPCWizFns.ListOfCodedSets(lastone) = currentfilter
        temp = MPCWizFns.ListOfCodedSets(1)
        If lastone < 2 Then Exit Sub
        For i = 2 To lastone
            temp = temp & "," & MPCWizFns.ListOfCodedSets(i)
        Next i
        saveregistrysetting("codedsavedsets", temp)
    End Sub
    Public Sub GetCodedSavedSets()
        'first try and retrieve the list of sets
        Dim parts() As String
        Dim count As Integer
        MPCWizMain.codedsavedsets = getregistrysetting("codedsavedsets", "")
        'if there aren't any we'll use default set list and add our standard sets 
        If Len(MPCWizMain.codedsavedsets) < 10 Then
            'set it up
            MPCWizMain.codedsavedsets = "Set 1,Set 2,Set 3,Set 4,Set 5,Set 6,Set 7,Set 8,Set 9,Set 10"
            For i = 1 To 49
                MPCWizFns.ListOfCodedSets(i) = ""
            Next
            For i = 1 To 10
                MPCWizFns.ListOfCodedSets(i) = "Set " & Trim(i)
            Next
            saveregistrysetting("codedsavedsets", MPCWizMain.codedsavedsets)
        Else
            'array with them
            parts = Split(MPCWizMain.codedsavedsets, ",")
            count = UBound(parts)
            ' Parts are copied into slots 1 onward, and slots beyond them are not cleared. A value
            ' with no comma copies nothing.
            If count > 0 Then
                For i = 0 To count
                    MPCWizFns.ListOfCodedSets(i + 1) = parts(i)
                Next i
            End If
        End If
    End Sub
End Module
