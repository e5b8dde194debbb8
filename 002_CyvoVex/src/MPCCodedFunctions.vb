Option Strict Off
Option Explicit On

' The coded-chart functions: the current code definitions (codes, titles, symbology, colours,
' toolbox and milestones rows, the code field, held in pcwizmain) and the named saved code sets kept
' in the settings.
Module MPCCodedFunctions

    ''' <summary>
    ''' The code definition pages show 30 codes, so the shared arrays hold slots 1 to 30.
    ''' </summary>
    Private Const NumberOfCodeSlots As Integer = 30
    Private Const DefaultCodedSymbology As String = "Milestone: Finish"
    Private Const MaxSavedSets As Integer = 49

    ''' <summary>
    ''' getset 1 loads the current code definitions from the settings into the shared arrays
    ''' (codedcode, codedtitle, codedsymbology, codedcolor, codedtoolboxrow, codedmilestonesrow)
    ''' and fills the code field, compare length and symbols-and-bars fields that are still
    ''' unset. Any other value saves what the arrays and fields hold now as the current
    ''' definitions. Both modes recount the codes in use.
    ''' </summary>
    Public Sub CurrentCodesGetSet(ByVal getset As Integer)
        Dim i As Integer
        MPCWizMain.FNname = "CurrentCodesGetSet"
        Logthis("1 - mode " & CStr(getset), "CurrentCodesGetSet")
        Try
            If getset = 1 Then
                For i = 1 To NumberOfCodeSlots
                    pcwizmain.codedcode(i) = Trim(Getregistrysetting("codedcode" & CStr(i), ""))
                    pcwizmain.codedtitle(i) = Trim(Getregistrysetting("codedtitle" & CStr(i), ""))
                    pcwizmain.codedsymbology(i) = Getregistrysetting("codedsymbology" & CStr(i), DefaultCodedSymbology)
                    If IsBlank(pcwizmain.codedsymbology(i)) Then pcwizmain.codedsymbology(i) = DefaultCodedSymbology
                    ' Colours are ARGB integers; opaque colours are negative.
                    pcwizmain.codedcolor(i) = SmartStringToInt(Getregistrysetting("codedcolor" & CStr(i), "0"), 0)
                    pcwizmain.codedtoolboxrow(i) = SmartStringToInt(Getregistrysetting("codedtoolbox" & CStr(i), "1"), 1)
                    If pcwizmain.codedtoolboxrow(i) < 1 Or pcwizmain.codedtoolboxrow(i) > 32 Then pcwizmain.codedtoolboxrow(i) = 1
                    ' Without a saved row, code i goes on chart row i.
                    pcwizmain.codedmilestonesrow(i) = SmartStringToInt(Getregistrysetting("codedmilestonesrow" & CStr(i), CStr(i)), i)
                Next i
                ' The code field, compare length and symbols-and-bars fields may already have
                ' been set in this run (on the coded main page or from a template's schedule
                ' tags); saved values only fill the ones still unset.
                If IsBlank(CodeFieldforDynamicRollup) Then CodeFieldforDynamicRollup = Getregistrysetting("CodeFieldforDynamicRollup", "text1")
                If pcwizmain.CompareCodeLength < 3 Or pcwizmain.CompareCodeLength > 20 Then
                    pcwizmain.CompareCodeLength = Getregistrysettinginteger("comparecodelength", "4")
                End If
                If IsBlank(pcwizmain.codedsymbolsandbarsStatusField) Then pcwizmain.codedsymbolsandbarsStatusField = Getregistrysetting("codedsymbolsandbarsStatusField", "none")
                If IsBlank(pcwizmain.codedsymbolsandbarsRowNumber) Then pcwizmain.codedsymbolsandbarsRowNumber = Getregistrysetting("codedsymbolsandbarsRowNumber", "number1")
                If IsBlank(pcwizmain.codedsymbolsandbarsSymbology) Then pcwizmain.codedsymbolsandbarsSymbology = Getregistrysetting("codedsymbolsandbarsSymbology", "number2")
                If IsBlank(pcwizmain.codedsymbolsandbarsToolbox) Then pcwizmain.codedsymbolsandbarsToolbox = Getregistrysetting("codedsymbolsandbarsToolbox", "number3")
            Else
                SaveAllCodeSettingsToRegistry()
                If Not IsBlank(CodeFieldforDynamicRollup) Then Saveregistrysetting("CodeFieldforDynamicRollup", CodeFieldforDynamicRollup)
                If pcwizmain.CompareCodeLength >= 3 And pcwizmain.CompareCodeLength <= 20 Then
                    Saveregistrysetting("comparecodelength", CStr(pcwizmain.CompareCodeLength))
                End If
                If Not IsBlank(pcwizmain.codedsymbolsandbarsStatusField) Then Saveregistrysetting("codedsymbolsandbarsStatusField", pcwizmain.codedsymbolsandbarsStatusField)
                If Not IsBlank(pcwizmain.codedsymbolsandbarsRowNumber) Then Saveregistrysetting("codedsymbolsandbarsRowNumber", pcwizmain.codedsymbolsandbarsRowNumber)
                If Not IsBlank(pcwizmain.codedsymbolsandbarsSymbology) Then Saveregistrysetting("codedsymbolsandbarsSymbology", pcwizmain.codedsymbolsandbarsSymbology)
                If Not IsBlank(pcwizmain.codedsymbolsandbarsToolbox) Then Saveregistrysetting("codedsymbolsandbarsToolbox", pcwizmain.codedsymbolsandbarsToolbox)
            End If
            CountCodedCodes()
        Catch ex As Exception
            Logerrormessage("E1", "CurrentCodesGetSet")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the names of the saved code sets from the "codedsavedsets" setting into
    ''' MPCWizMain.codedsavedsets and MPCWizFns.ListOfCodedSets(1 to 49), clearing the slots
    ''' after the last name. With no saved list, the standard "Set 1" to "Set 10" are listed and
    ''' saved.
    ''' </summary>
    Public Sub GetListOfCodedSavedSets()
        Dim names() As String
        Dim oneName As String
        Dim count As Integer = 0
        Dim i, j As Integer
        Dim already As Boolean
        MPCWizMain.FNname = "GetListOfCodedSavedSets"
        Logthis("1", "GetListOfCodedSavedSets")
        Try
            For i = 1 To Math.Min(MaxSavedSets, UBound(MPCWizFns.ListOfCodedSets))
                MPCWizFns.ListOfCodedSets(i) = ""
            Next i
            MPCWizMain.codedsavedsets = Getregistrysetting("codedsavedsets", "")
            names = Split(MPCWizMain.codedsavedsets, ",")
            For i = 0 To UBound(names)
                oneName = Trim(names(i))
                ' deletefilter leaves a trailing comma, and a name under 2 characters marks an
                ' empty slot there, so both are skipped here.
                If Len(oneName) < 2 Then Continue For
                already = False
                For j = 1 To count
                    If MPCWizFns.ListOfCodedSets(j) = oneName Then already = True
                Next j
                If already Then Continue For
                If count >= MaxSavedSets Then Exit For
                count += 1
                MPCWizFns.ListOfCodedSets(count) = oneName
            Next i
            If count = 0 Then
                For i = 1 To 10
                    MPCWizFns.ListOfCodedSets(i) = "Set " & CStr(i)
                Next i
                count = 10
            End If
            MPCWizMain.codedsavedsets = MPCWizFns.ListOfCodedSets(1)
            For i = 2 To count
                MPCWizMain.codedsavedsets = MPCWizMain.codedsavedsets & "," & MPCWizFns.ListOfCodedSets(i)
            Next i
            Saveregistrysetting("codedsavedsets", MPCWizMain.codedsavedsets)
        Catch ex As Exception
            Logerrormessage("E1", "GetListOfCodedSavedSets")
        End Try
    End Sub

    ''' <summary>
    ''' Writes all 30 code definitions held in the shared arrays to the standard settings keys
    ''' (codedcodeN, codedtitleN, codedsymbologyN, codedcolorN, codedtoolboxN,
    ''' codedmilestonesrowN), the keys CurrentCodesGetSet(1) reads back.
    ''' </summary>
    Public Sub SaveAllCodeSettingsToRegistry()
        Dim i As Integer
        MPCWizMain.FNname = "SaveAllCodeSettingsToRegistry"
        Logthis("1", "SaveAllCodeSettingsToRegistry")
        Try
            For i = 1 To NumberOfCodeSlots
                Saveregistrysetting("codedcode" & CStr(i), Trim(pcwizmain.codedcode(i)))
                Saveregistrysetting("codedtitle" & CStr(i), Trim(pcwizmain.codedtitle(i)))
                If IsBlank(pcwizmain.codedsymbology(i)) Then
                    Saveregistrysetting("codedsymbology" & CStr(i), DefaultCodedSymbology)
                Else
                    Saveregistrysetting("codedsymbology" & CStr(i), pcwizmain.codedsymbology(i))
                End If
                Saveregistrysetting("codedcolor" & CStr(i), CStr(pcwizmain.codedcolor(i)))
                Saveregistrysetting("codedtoolbox" & CStr(i), CStr(pcwizmain.codedtoolboxrow(i)))
                Saveregistrysetting("codedmilestonesrow" & CStr(i), CStr(pcwizmain.codedmilestonesrow(i)))
            Next i
            CountCodedCodes()
        Catch ex As Exception
            Logerrormessage("E1", "SaveAllCodeSettingsToRegistry")
        End Try
    End Sub

    ''' <summary>
    ''' The number of codes in use is the highest slot holding a code; the coded builders'
    ''' GetTitles read that many.
    ''' </summary>
    Private Sub CountCodedCodes()
        Dim i As Integer
        Dim highest As Integer = 0
        For i = 1 To NumberOfCodeSlots
            If Not IsBlank(pcwizmain.codedcode(i)) Then highest = i
        Next i
        MPCCodedsummary.numberofcodedcodes = highest
        MPCCodedsummaryXML.numberofcodedcodes = highest
    End Sub

End Module
