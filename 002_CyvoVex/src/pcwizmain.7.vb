' Builds the lists of field names used by the chart options and copies them into the combo boxes
' of several option forms. setupnumberfields fills the numberfields and textfields arrays and the
' numberfieldlist of cost and number fields. It picks a different set of names when bIsFileXML is
' True, then appends enterprise cost names and then enterprise number names. The combo fillers
' read the shared arrays fieldlist or fieldnamelist and pick the target controls by an integer
' whichcombobox code. They hand off to an XML version when bIsFileXML is set, so that flag and the
' arrays must be ready before they are called. Each routine stores its name in fnname, logs its
' entry, and on any exception logs an "E1" message naming itself and returns, keeping whatever
' items were already added.
Option Explicit On

Imports Microsoft.VisualBasic.FileIO

Partial Module pcwizmain

    ''' <summary>
    ''' setupvaluesetfields runs first and outside the Try, so this routine's handler does not catch
    ''' an exception thrown there. itm counts the list entries. It starts at 0 and is read afterward
    ''' as the list's length, so it relies on addtofieldlist advancing it once for each name.
    ''' </summary>
    Sub setupnumberfields()

        fnname = "setupnumberfields"
        logthis("1", "setupnumberfields")

        Call setupvaluesetfields()

        Try

            Dim itm As Integer
            Dim bn As String
            Dim m As Integer

            bMainFieldList = False

            itm = 0
            ' Index 0 holds "none" in numberfields and, for native files, in textfields, so real
            ' names start at 1. numberfields(0) is set in both branches, but numberfields(1..20)
            ' and textfields are filled only for native files.
            numberfields(0) = "none"
            If bIsFileXML = False Then
                For m = 1 To 20
                    ' Trim strips the leading space that Str puts before a positive number, so m =
                    ' 7 gives "number7", not "number 7".
                    bn = "number" & Trim(Str(m))
                    numberfields(m) = bn
                Next
                textfields(0) = "none"
                For m = 1 To 30
                    bn = "text" & Trim(Str(m))
                    textfields(m) = bn
                Next
                ' The native list is "none", then the actual-cost fields, Baseline 1 to 10 Cost,
                ' Cost 1 to 10, the earned-value fields, Number 1 to 20 and the remaining-cost
                ' fields. That is 57 names, so if each call adds one entry, itm reaches 57 before
                ' any enterprise fields.
                addtofieldlist(numberfieldlist, "none", itm)
                addtofieldlist(numberfieldlist, "Actual Cost", itm)
                addtofieldlist(numberfieldlist, "Actual Overtime Cost", itm)
                addtofieldlist(numberfieldlist, "Actual Overtime Work", itm)
                addtofieldlist(numberfieldlist, "ACWP", itm)
                addtofieldlist(numberfieldlist, "Baseline Cost", itm)
                For m = 1 To 10
                    ' Trim applies only to the number, so the label keeps its inner spaces: m = 3
                    ' gives "Baseline 3 Cost".
                    bn = "Baseline " & Trim(Str(m)) & " Cost"
                    addtofieldlist(numberfieldlist, bn, itm)
                Next
                addtofieldlist(numberfieldlist, "bcwp", itm)
                addtofieldlist(numberfieldlist, "bcws", itm)
                addtofieldlist(numberfieldlist, "Cost", itm)
                For m = 1 To 10
                    bn = "Cost " & Trim(Str(m))
                    addtofieldlist(numberfieldlist, bn, itm)
                Next
                addtofieldlist(numberfieldlist, "Cost Variance", itm)
                addtofieldlist(numberfieldlist, "CPI", itm)
                addtofieldlist(numberfieldlist, "CV", itm)
                addtofieldlist(numberfieldlist, "EAC", itm)
                addtofieldlist(numberfieldlist, "Fixed Cost", itm)
                For m = 1 To 20
                    ' These labels carry a space ("Number 5"), unlike the numberfields array names
                    ' above ("number5") and the XML labels below ("Number5").
                    bn = "Number " & Trim(Str(m))
                    addtofieldlist(numberfieldlist, bn, itm)
                Next
                addtofieldlist(numberfieldlist, "Remaining Cost", itm)
                addtofieldlist(numberfieldlist, "Remaining Overtime Cost", itm)
                addtofieldlist(numberfieldlist, "VAC", itm)

            Else

                ' The XML list is shorter: 8 fixed names, Number1 to Number20 with no space, then
                ' Work, for 29 names. If each call adds one entry, itm is 29 before the enterprise
                ' fields.
                addtofieldlist(numberfieldlist, "none", itm)
                addtofieldlist(numberfieldlist, "Actual Cost", itm)
                addtofieldlist(numberfieldlist, "ACWP", itm)
                addtofieldlist(numberfieldlist, "Baseline Cost", itm)
                addtofieldlist(numberfieldlist, "Baseline Work", itm)
                addtofieldlist(numberfieldlist, "BCWP", itm)
                addtofieldlist(numberfieldlist, "BCWS", itm)
                addtofieldlist(numberfieldlist, "Cost", itm)
                For m = 1 To 20
                    bn = "Number" & Trim(Str(m))
                    addtofieldlist(numberfieldlist, bn, itm)
                Next
                addtofieldlist(numberfieldlist, "Work", itm)

            End If

            ' Enterprise cost names are appended after the built-in list whichever branch ran.
            ' EnterpriseCostFieldNames is read from index 1 up to nEnterpriseCostFields, and a
            ' count of 0 or less skips it.
            If (nEnterpriseCostFields > 0) Then
                For m = 1 To nEnterpriseCostFields
                    bn = EnterpriseCostFieldNames(m)
                    addtofieldlist(numberfieldlist, bn, itm)
                Next
            End If
            ' This count is taken after the cost fields but before the enterprise number fields,
            ' so it marks where the enterprise number names begin. Example for a native file with
            ' 3 enterprise cost fields and 2 enterprise number fields, one entry per call: this is
            ' 60 and numberfieldlistcount is 62.
            numberfieldlistcountNoEnterprise = itm
            If (nEnterpriseNumberFields > 0) Then
                For m = 1 To nEnterpriseNumberFields
                    bn = EnterpriseNumberFieldNames(m)
                    addtofieldlist(numberfieldlist, bn, itm)
                Next
            End If

            ' This is the total number of entries in numberfieldlist, including both enterprise
            ' groups. An exception before this line leaves the value from any earlier run
            ' unchanged.
            numberfieldlistcount = itm

        Catch ex As Exception

            ' Every routine here handles failure the same way: the exception itself is dropped and
            ' only the code "E1" plus the routine name go to logerrormessage, so items added
            ' before the fault stay in place.
            Dim st As String = "E1"
            logerrormessage(st, "setupnumberfields")

        End Try

    End Sub

    Public Sub setupoptfieldlist()

        fnname = "setupoptfieldlist"
        logthis("1", "setupoptfieldlist")

        Try

            Dim itm As Integer

            For itm = 1 To 900
                If (fieldlist(itm) = "special") Then
                End If
            Next

        Catch ex As Exception

            Dim st As String = "E1"
            logerrormessage(st, "setupoptfieldlist")

        End Try

    End Sub

    ''' <summary>
    ''' Fills combo boxes from fieldnamelist for native files. Codes 1 to 10 each target one column
    ''' combo on frmchoosecolumns, 11 and 12 the start and finish text combos on frmChartText, and
    ''' 15 to 17 groups of combos on other forms. Codes not listed add nothing but still walk the
    ''' list.
    ''' </summary>
    Sub setupallfields(ByRef whichcombobox As Integer)

        fnname = "setupallfields"
        logthis("1", "setupallfields")

        ' The XML path skips the AddFieldNamesToAllFields step below and fills from fieldlist
        ' instead.
        If bIsFileXML Then
            Call setupallfieldsxml(whichcombobox)
            Exit Sub
        End If

        Try

            Dim itm As Integer

            fnname = "setupallfields"

            ' AddFieldNamesToAllFields is called only while bAllFieldsSet is False, and always
            ' before fieldnamelist is read below.
            If (bAllFieldsSet = False) Then
                Call AddFieldNamesToAllFields()
            End If

            ' fieldnamelist is treated as a packed list: the first entry shorter than two
            ' characters ends the whole routine, so names after a gap are never added. At most 901
            ' slots (0 to 900) are scanned. Nothing here checks bFieldsAlreadySet, so each call
            ' appends the full list to the chosen combos again.
            For itm = 0 To 900
                If (Len(fieldnamelist(itm)) < 2) Then
                    Exit Sub
                End If

                Select Case (whichcombobox)
                    Case 1
                        frmchoosecolumns.cbcolumnleft1.Items.Add(fieldnamelist(itm))
                    Case 2
                        frmchoosecolumns.cbcolumnleft2.Items.Add(fieldnamelist(itm))
                    Case 3
                        frmchoosecolumns.cbcolumnleft3.Items.Add(fieldnamelist(itm))
                    Case 4
                        frmchoosecolumns.cbcolumnleft4.Items.Add(fieldnamelist(itm))
                    Case 5
                        frmchoosecolumns.cbcolumnleft5.Items.Add(fieldnamelist(itm))
                    Case 6
                        frmchoosecolumns.cbcolumnright1.Items.Add(fieldnamelist(itm))
                    Case 7
                        frmchoosecolumns.cbcolumnright2.Items.Add(fieldnamelist(itm))
                    Case 8
                        frmchoosecolumns.cbcolumnright3.Items.Add(fieldnamelist(itm))
                    Case 9
                        frmchoosecolumns.cbcolumnright4.Items.Add(fieldnamelist(itm))
                    Case 10
                        frmchoosecolumns.columnright5.Items.Add(fieldnamelist(itm))
                    Case 11
                        frmChartText.cbStartText.Items.Add(fieldnamelist(itm))
                        frmChartText.cbStartText2.Items.Add(fieldlist(itm))
                        frmChartText.cbStartText3.Items.Add(fieldlist(itm))
                        frmChartText.cbStartSymbolNoteField.Items.Add(fieldnamelist(itm))
                    Case 12
                        frmChartText.cbFinishText.Items.Add(fieldnamelist(itm))
                        frmChartText.cbFinishText2.Items.Add(fieldlist(itm))
                        frmChartText.cbFinishText3.Items.Add(fieldlist(itm))
                        frmChartText.cbSymbolNoteFinishField.Items.Add(fieldnamelist(itm))
                    Case 14
                    Case 15
                        frmCoded.cbfinishsymboltext.Items.Add(fieldnamelist(itm))
                        frmCoded.cbSymbolNote.Items.Add(fieldnamelist(itm))
                    Case 16
                        frmRefreshscreen.cbstartsymboltext.Items.Add(fieldnamelist(itm))
                        frmRefreshscreen.cbstartsymboltext2.Items.Add(fieldnamelist(itm))
                        frmRefreshscreen.cbstartsymboltext3.Items.Add(fieldnamelist(itm))
                        frmRefreshscreen.cbfinishsymboltext.Items.Add(fieldnamelist(itm))
                        frmRefreshscreen.cbfinishsymboltext2.Items.Add(fieldnamelist(itm))
                        frmRefreshscreen.cbfinishsymboltext3.Items.Add(fieldnamelist(itm))
                        frmRefreshscreen.cbstartnotetext.Items.Add(fieldnamelist(itm))
                        frmRefreshscreen.cbfinishnotetext.Items.Add(fieldnamelist(itm))
                    Case 17
                        frmCustomConstructsChooseSymbol.cbcustomsymboltext1.Items.Add(fieldnamelist(itm))
                        frmCustomConstructsChooseSymbol.cbcustomsymboltext2.Items.Add(fieldnamelist(itm))
                        frmCustomConstructsChooseSymbol.cbcustomsymboltext3.Items.Add(fieldnamelist(itm))
                        frmCustomConstructsChooseSymbol.cbcustomsymbolnote.Items.Add(fieldnamelist(itm))
                End Select

            Next

        Catch ex As Exception

            Dim st As String = "E1"
            logerrormessage(st, "setupallfields")
        End Try

    End Sub

    ''' <summary>
    ''' Fills the combos for XML files, reading fieldlist rather than fieldnamelist and serving only
    ''' codes 1 to 12; other codes add nothing. It is reached from setupallfields when bIsFileXML is
    ''' True and, like that routine, has no guard against being called again.
    ''' </summary>
    Sub setupallfieldsxml(ByRef whichcombobox As Integer)

        Try

            Dim itm, nmax As Integer

            fnname = "setupallfieldsxml"
            logthis("1", "setupallfieldsxml")

            nmax = UBound(fieldnamelist)
            For itm = 0 To 900
                ' Unlike the native routines, this one skips short entries instead of stopping at
                ' them, so it always scans all 901 slots. fieldlist must have at least 901 elements.
                If (Len(fieldlist(itm)) > 1) Then
                    Select Case (whichcombobox)
                        Case 1

                            frmchoosecolumns.cbcolumnleft1.Items.Add(fieldlist(itm))

                        Case 2
                            frmchoosecolumns.cbcolumnleft2.Items.Add(fieldlist(itm))
                        Case 3
                            frmchoosecolumns.cbcolumnleft3.Items.Add(fieldlist(itm))
                        Case 4
                            frmchoosecolumns.cbcolumnleft4.Items.Add(fieldlist(itm))
                        Case 5
                            frmchoosecolumns.cbcolumnleft5.Items.Add(fieldlist(itm))
                        Case 6
                            frmchoosecolumns.cbcolumnright1.Items.Add(fieldlist(itm))
                        Case 7
                            frmchoosecolumns.cbcolumnright2.Items.Add(fieldlist(itm))
                        Case 8
                            frmchoosecolumns.cbcolumnright3.Items.Add(fieldlist(itm))
                        Case 9
                            frmchoosecolumns.cbcolumnright4.Items.Add(fieldlist(itm))
                        Case 10
                            frmchoosecolumns.columnright5.Items.Add(fieldlist(itm))
                        Case 11
                            ' For XML files, code 11 fills only the three start-text combos; the
                            ' symbol-note combos are not touched.
                            frmChartText.cbStartText.Items.Add(fieldlist(itm))
                            frmChartText.cbStartText2.Items.Add(fieldlist(itm))
                            frmChartText.cbStartText3.Items.Add(fieldlist(itm))
                        Case 12
                            frmChartText.cbFinishText.Items.Add(fieldlist(itm))
                            frmChartText.cbFinishText2.Items.Add(fieldlist(itm))
                            frmChartText.cbFinishText3.Items.Add(fieldlist(itm))
                    End Select
                End If
            Next

        Catch ex As Exception

            Dim st As String = "E1"
            logerrormessage(st, "setupallfieldsxml")

        End Try

    End Sub

    ''' <summary>
    ''' Fills two combos on frmChartTypes for native files only; XML files return at once. Both
    ''' combos are cleared first, so repeated calls replace the items rather than stacking
    ''' duplicates as the other fillers here do.
    ''' </summary>
    Public Sub setscatterchartfields()

        fnname = "setscatterchartfields"
        logthis("1", "setscatterchartfields")

        If bIsFileXML Then Exit Sub

        Try

            ' set up fields in Chart Types form. Can't assume we have them yet.
            frmChartTypes.cbExtraList.Items.Clear()
            frmChartTypes.cbExtraList.Items.Add("Name")
            ' Trim runs on the joined string, so it removes only outer spaces and the space from
            ' Str stays inside: x = 4 yields "Text 4". The list is "Name" followed by Text 1 to
            ' Text 30, 31 items in all, with "Name" shown.
            For x = 1 To 30
                frmChartTypes.cbExtraList.Items.Add(Trim("Text" & Str(x)))
            Next
            frmChartTypes.cbExtraList.Text = "Name"

            frmChartTypes.cbScatterChartNumSyms.Items.Clear()
            ' Offers 5 to 20 symbols, 16 items. Str is not trimmed here, so each item begins with
            ' the space Str adds for non-negative numbers: x = 8 gives " 8".
            For x = 5 To 20
                frmChartTypes.cbScatterChartNumSyms.Items.Add(Str(x))
            Next
            ' The default shown is 8, which is inside the 5 to 20 range.
            frmChartTypes.cbScatterChartNumSyms.Text = "8"

        Catch ex As Exception

            Dim st As String = "E1"
            logerrormessage(st, "setscatterchartfields")

        End Try

    End Sub

    ''' <summary>
    ''' Fills combos from fieldlist for native files and accepts more codes than setupallfields.
    ''' Codes 1 to 12 target the same combos as there, 15 the extra list and custom-symbol combos,
    ''' 16 to 21 and 24 to 25 one optional-symbol text combo each, and 22 and 23 the start and
    ''' finish groups on FrmCustom1.
    ''' </summary>
    Sub setfields(ByRef whichcombobox As Integer)

        ' The XML check comes before the bFieldsAlreadySet test, so for XML files the guard is
        ' applied inside setfieldsxml instead.
        If bIsFileXML Then
            Call setfieldsxml(whichcombobox)
            Exit Sub
        End If

        Try

            Dim itm As Integer
            fnname = "setfields"

            ' bFieldsAlreadySet is indexed by whichcombobox, so it needs an element for every code
            ' passed in, up to 25. The flag is set before any item is added, so a later call does
            ' not retry a fill that stopped early or threw. Each combo group is loaded at most
            ' once while its flag stays True.
            If (bFieldsAlreadySet(whichcombobox) = True) Then Exit Sub

            bFieldsAlreadySet(whichcombobox) = True

            ' Same stop rule as setupallfields: the first entry shorter than two characters ends
            ' the routine, so only the leading run of names is added.
            For itm = 0 To 900

                If (Len(fieldlist(itm)) < 2) Then
                    Exit Sub
                End If

                Select Case (whichcombobox)
                    Case 1
                        frmchoosecolumns.cbcolumnleft1.Items.Add(fieldlist(itm))
                    Case 2
                        frmchoosecolumns.cbcolumnleft2.Items.Add(fieldlist(itm))
                    Case 3
                        frmchoosecolumns.cbcolumnleft3.Items.Add(fieldlist(itm))
                    Case 4
                        frmchoosecolumns.cbcolumnleft4.Items.Add(fieldlist(itm))
                    Case 5
                        frmchoosecolumns.cbcolumnleft5.Items.Add(fieldlist(itm))
                    Case 6
                        frmchoosecolumns.cbcolumnright1.Items.Add(fieldlist(itm))
                    Case 7
                        frmchoosecolumns.cbcolumnright2.Items.Add(fieldlist(itm))
                    Case 8
                        frmchoosecolumns.cbcolumnright3.Items.Add(fieldlist(itm))
                    Case 9
                        frmchoosecolumns.cbcolumnright4.Items.Add(fieldlist(itm))
                    Case 10
                        frmchoosecolumns.columnright5.Items.Add(fieldlist(itm))
                    ' Code 11 also loads the finish-side symbol-note combo, so code 12 has only
                    ' the three finish-text combos to fill.
                    Case 11
                        frmChartText.cbStartText.Items.Add(fieldlist(itm))
                        frmChartText.cbStartText2.Items.Add(fieldlist(itm))
                        frmChartText.cbStartText3.Items.Add(fieldlist(itm))
                        frmChartText.cbStartSymbolNoteField.Items.Add(fieldlist(itm))
                        frmChartText.cbSymbolNoteFinishField.Items.Add(fieldlist(itm))
                    Case 12
                        frmChartText.cbFinishText.Items.Add(fieldlist(itm))
                        frmChartText.cbFinishText2.Items.Add(fieldlist(itm))
                        frmChartText.cbFinishText3.Items.Add(fieldlist(itm))
                    Case 14
                    Case 15
                        If bIsFileXML Then
                            frmcharttypesxml.cbExtraList.Items.Add(fieldlist(itm))
                        Else
                            frmChartTypes.cbExtraList.Items.Add(fieldlist(itm))
                        End If
                        frmCustomConstructsChooseSymbol.cbcustomsymboltext1.Items.Add(fieldlist(itm))
                        frmCustomConstructsChooseSymbol.cbcustomsymboltext2.Items.Add(fieldlist(itm))
                        frmCustomConstructsChooseSymbol.cbcustomsymboltext3.Items.Add(fieldlist(itm))
                        frmCustomConstructsChooseSymbol.cbcustomsymbolnote.Items.Add(fieldlist(itm))
                    Case 16
                        frmOptionalSymbology.cbganttoptionalsymbolText1.Items.Add(fieldlist(itm))
                    Case 17
                        frmOptionalSymbology.cbganttoptionalsymbolText2.Items.Add(fieldlist(itm))
                    Case 18
                        frmOptionalSymbology.cbganttoptionalsymbolText3.Items.Add(fieldlist(itm))
                    Case 19
                        frmOptionalSymbology.cbganttoptionalsymbolText4.Items.Add(fieldlist(itm))
                    Case 20
                        frmOptionalSymbology.cbganttoptionalsymbolText5.Items.Add(fieldlist(itm))
                    Case 21
                        frmOptionalSymbology.cbganttoptionalsymbolText6.Items.Add(fieldlist(itm))
                    Case 22
                        ' Code 22 likewise fills both the start and the finish symbol-note combos
                        ' on FrmCustom1, leaving code 23 with the three finish text lines.
                        FrmCustom1.cbStartSymbolTextLine1.Items.Add(fieldlist(itm))
                        FrmCustom1.cbStartSymbolTextLine2.Items.Add(fieldlist(itm))
                        FrmCustom1.cbStartSymbolTextLine3.Items.Add(fieldlist(itm))
                        FrmCustom1.cbStartSymbolNote.Items.Add(fieldlist(itm))
                        FrmCustom1.cbfinishsymbolnote.Items.Add(fieldlist(itm))
                    Case 23
                        FrmCustom1.cbFinishSymbolTextLine1.Items.Add(fieldlist(itm))
                        FrmCustom1.cbFinishSymbolTextLine2.Items.Add(fieldlist(itm))
                        FrmCustom1.cbFinishSymbolTextLine3.Items.Add(fieldlist(itm))
                    Case 24
                        frmOptionalSymbology.cbganttoptionalsymbolText7.Items.Add(fieldlist(itm))
                    Case 25
                        frmOptionalSymbology.cbganttoptionalsymbolText8.Items.Add(fieldlist(itm))
                End Select

            Next

        Catch ex As Exception

            Dim st As String = "E1"
            logerrormessage(st, "setfields")

        End Try

    End Sub

    ''' <summary>
    ''' Fills the combos for XML files with the same per-code guard as setfields, serving only codes
    ''' 1 to 12. Any other code still sets its flag and walks the list without adding anything.
    ''' Unlike setupallfieldsxml, which passes over short entries, this routine stops at the first
    ''' one.
    ''' </summary>
    Sub setfieldsxml(ByRef whichcombobox As Integer)

        Try

            Dim itm As Integer

            fnname = "setfieldsxml"
            logthis("1", "setfieldsxml")

            If (bFieldsAlreadySet(whichcombobox) = True) Then Exit Sub
            bFieldsAlreadySet(whichcombobox) = True

            For itm = 0 To 900
                If (Len(fieldlist(itm)) < 2) Then
                    Exit Sub
                End If
                Select Case (whichcombobox)
                    Case 1

                        frmchoosecolumns.cbcolumnleft1.Items.Add(fieldlist(itm))

                    Case 2
                        frmchoosecolumns.cbcolumnleft2.Items.Add(fieldlist(itm))
                    Case 3
                        frmchoosecolumns.cbcolumnleft3.Items.Add(fieldlist(itm))
                    Case 4
                        frmchoosecolumns.cbcolumnleft4.Items.Add(fieldlist(itm))
                    Case 5
                        frmchoosecolumns.cbcolumnleft5.Items.Add(fieldlist(itm))
                    Case 6
                        frmchoosecolumns.cbcolumnright1.Items.Add(fieldlist(itm))
                    Case 7
                        frmchoosecolumns.cbcolumnright2.Items.Add(fieldlist(itm))
                    Case 8
                        frmchoosecolumns.cbcolumnright3.Items.Add(fieldlist(itm))
                    Case 9
                        frmchoosecolumns.cbcolumnright4.Items.Add(fieldlist(itm))
                    Case 10
                        frmchoosecolumns.columnright5.Items.Add(fieldlist(itm))
                    Case 11
                        frmChartText.cbStartText.Items.Add(fieldlist(itm))
                        frmChartText.cbStartText2.Items.Add(fieldlist(itm))
                        frmChartText.cbStartText3.Items.Add(fieldlist(itm))
                        frmChartText.cbStartSymbolNoteField.Items.Add(fieldlist(itm))
                        frmChartText.cbSymbolNoteFinishField.Items.Add(fieldlist(itm))
                    Case 12
                        frmChartText.cbFinishText.Items.Add(fieldlist(itm))
                        frmChartText.cbFinishText2.Items.Add(fieldlist(itm))
                        frmChartText.cbFinishText3.Items.Add(fieldlist(itm))
                    Case 14
                End Select
            Next

        Catch ex As Exception

            Dim st As String = "E1"
            logerrormessage(st, "setfieldsxml")

        End Try

    End Sub

    ''' <summary>
    ''' Loads six combos on frmCodedSymbols, each with "Number 1" to "Number 20", matching the
    ''' spaced labels used by the native branch of setupnumberfields. Nothing is cleared and no flag
    ''' is checked, so a second call appends another 20 items to each combo.
    ''' </summary>
    Sub setnumberfields()

        Try

            Dim x As Integer

            fnname = "setnumberfields"
            logthis("1", "setnumberfields")

            For x = 1 To 20
                ' Trim wraps only Str(x), so x = 12 gives "Number 12" with exactly one space.
                frmCodedSymbols.cbMilestoneLevel.Items.Add("Number " & Trim(Str(x)))
                frmCodedSymbols.cbToolboxSymbolType.Items.Add("Number " & Trim(Str(x)))
                frmCodedSymbols.cbSymbolDatePlacement.Items.Add("Number " & Trim(Str(x)))
                frmCodedSymbols.cbSymbolTextPlacement.Items.Add("Number " & Trim(Str(x)))
                frmCodedSymbols.cbSymbolSize.Items.Add("Number " & Trim(Str(x)))
                frmCodedSymbols.cbSymbolColor.Items.Add("Number " & Trim(Str(x)))
            Next

        Catch ex As Exception

            Dim st As String = "E1"
            logerrormessage(st, "setnumberfields")

        End Try

    End Sub


End Module
