' Builds the Microsoft Project field-name lists used elsewhere in the module. On a server
' (enterprise) project, GetServerCustomEnterpriseTaskFields finds enterprise custom fields by
' asking Project for the name of each constant in a fixed range. It stores each field's name,
' constant and guessed type in the shared arrays enterprisefields, enterprisecontants and
' enterprisefieldtype, indexed 0 to enterprisefieldcount, and saves them as registry settings.
' GetCustomEnterpriseFieldsFromRegistry reloads those arrays, and Buildenterprisefieldtypelists
' then splits them into 1-based per-type arrays. Setupnumberfields appends the enterprise cost and
' number names from those arrays, so it must run after that split for them to appear.
Imports MSProject = Microsoft.Office.Interop.MSProject

Partial Module MPCWizMain


    Sub GetServerCustomEnterpriseTaskFields()

        ' Non-enterprise projects leave at once, before the status form, the count or any registry
        ' setting is touched.
        If objproject.Type <> MSProject.PjProjectType.pjProjectTypeNonEnterprise Then
            ' server
        Else
            Exit Sub
        End If
        FNname = "GetServerCustomEnterpriseTaskFields"
        Logthis("1", "GetServerCustomEnterpriseTaskFields")
        Dim fcnt As Long
        Dim cnt As Integer
        Dim unusedfieldcount As Integer
        Dim exceptionmessage As String
        Dim fieldname As String = ""
        Dim card As String = ""
        Dim fieldtype As String = ""

        ' -1 means no field found; otherwise the count holds the index of the last stored field,
        ' so the number of fields is count + 1.
        enterprisefieldcount = -1
        Dim Tvalue As String = ""
        ' Project types whose numeric value is below 2 skip the scan and go straight to saving, so
        ' the settings are written with a count of -1.
        If CInt(objproject.Type) < 2 Then
            GoTo ExitRoutine
        End If

        ' Probes a contiguous block of 65536 field constants in order; the loop can end early on
        ' either of the two limits below.
        For fcnt = 188776448 To 188841983

            Try
                ' Shows each probed constant on the status form as the scan advances.
                FormGetEnterpriseFieldsStatus.tbserverid.Text = fcnt
                ' unusedfieldcount is reset whenever a named field is found, so this ends the scan
                ' after more than 10000 consecutive "unavailable" names.
                If unusedfieldcount > 10000 Then
                    Exit For
                End If
                ' Cleared before the call so that, if FieldConstantToFieldName throws, the name
                ' from the previous constant is not counted again for this one.
                Tvalue = ""
                Tvalue = objproject.Application.FieldConstantToFieldName(fcnt)

            Catch ex As Exception
                ' The failing constant and the current run of unusable names are logged; Tvalue
                ' stays empty, so the second Try skips this constant.
                exceptionmessage = "1"
                Logerrormessage(exceptionmessage, "GetServerCustomEnterpriseTaskFields")
                exceptionmessage = "unusedfieldcount: " & unusedfieldcount
                Logerrormessage(exceptionmessage, " n: " & fcnt)

            End Try
            Try
                ' Names of zero or one character are ignored and do not add to the run of unusable
                ' names.
                If Len(Tvalue) > 1 Then
                    ' A name containing "unavailable" in any letter case counts as unused; any
                    ' other name is taken as a defined field.
                    If InStr(LCase(Tvalue), "unavailable") = 0 Then
                        ' field has a name assigned to it
                        enterprisefieldcount = enterprisefieldcount + 1
                        ' Caps how many fields the scan collects, so storing goes no higher than
                        ' index 999 of the shared arrays.
                        If enterprisefieldcount > 999 Then
                            Exit For
                        End If
                        FormGetEnterpriseFieldsStatus.tbNumberOfDefinedFields.Text = enterprisefieldcount
                        FormGetEnterpriseFieldsStatus.cbFieldName.Items.Add(Tvalue)
                        ' The type is guessed from the name: "Text" by default, else the first
                        ' match in the order cost, flag, duration, date. For example, "Date Cost"
                        ' becomes Cost. This path never assigns "Number", unlike the registry
                        ' reload.
                        enterprisefieldtype(enterprisefieldcount) = "Text"
                        If InStr(LCase(Tvalue), "cost") Then
                            enterprisefieldtype(enterprisefieldcount) = "Cost"
                        ElseIf InStr(LCase(Tvalue), "flag") Then
                            enterprisefieldtype(enterprisefieldcount) = "Flag"
                        ElseIf InStr(LCase(Tvalue), "duration") Then
                            enterprisefieldtype(enterprisefieldcount) = "Duration"
                        ElseIf InStr(LCase(Tvalue), "date") Then
                            enterprisefieldtype(enterprisefieldcount) = "Date"
                        End If
                        enterprisefields(enterprisefieldcount) = Tvalue
                        ' The constant is kept next to the name at the same index, so a name can
                        ' later be turned back into its field constant.
                        enterprisecontants(enterprisefieldcount) = fcnt
                        ' Resetting the run here makes the 10000 limit count only consecutive
                        ' unusable names.
                        unusedfieldcount = 0
                    Else
                        unusedfieldcount = unusedfieldcount + 1
                    End If
                End If
            Catch ex As Exception
                exceptionmessage = "2"
                Logerrormessage(exceptionmessage, "GetServerCustomEnterpriseTaskFields" & " field count: " & enterprisefieldcount)
            End Try
        Next

ExitRoutine:
        Try
            ' "Done" overwrites the last count shown, telling the user the scan has finished.
            FormGetEnterpriseFieldsStatus.tbNumberOfDefinedFields.Text = "Done"
            If enterprisefieldcount >= 0 Then
                ' Builds comma-joined strings of the names and constants. The registry reload
                ' splits them on commas, so a comma inside a field name would shift every later
                ' entry.
                For cnt = 0 To enterprisefieldcount
                    fieldname = fieldname & enterprisefields(cnt) & ","
                    card = card & enterprisecontants(cnt) & ","
                    fieldtype = fieldtype & enterprisefieldtype(cnt)
                Next
                fieldname = fieldname & enterprisefields(enterprisefieldcount)
                card = card & enterprisecontants(enterprisefieldcount)
                fieldtype = fieldtype & enterprisefieldtype(enterprisefieldcount)
            Else
                ' Reached only when no field was found, so the saved lists stay empty.
                If enterprisefieldcount = 0 Then
                    fieldname = enterprisefields(0)
                End If
            End If

            exceptionmessage = "EnterpriseFieldList"
            ' exceptionmessage is reused here as the setting key; each key is passed to
            ' Saveregistrysetting together with its value.
            Saveregistrysetting(exceptionmessage, fieldname)
            exceptionmessage = "enterprisefieldtypes"
            Saveregistrysetting(exceptionmessage, fieldtype)

            exceptionmessage = "EnterpriseFieldConstants"
            Saveregistrysetting(exceptionmessage, card)

            exceptionmessage = "EnterpriseFieldsCount"
            ' Saved as text, so a scan that found nothing stores "-1".
            Saveregistrysetting(exceptionmessage, CStr(enterprisefieldcount))
            exceptionmessage = "iEnterprisefieldsloaded"
            ' Marks the enterprise fields as loaded. This happens even when the count is -1.
            Saveregistrysetting(exceptionmessage, "1")
            ' NOW GO THROUGH AND ADD THE ENTERPRISE FIELD NAMES TO THE FIELDLIST  ####
            AddFieldNamesToAllFields()

        Catch ex As Exception
            exceptionmessage = "3"
            Logerrormessage(exceptionmessage, "GetServerCustomEnterpriseTaskFields" & " field count: " & enterprisefieldcount)
        End Try
    End Sub

    Sub Buildenterprisefieldtypelists()
        FNname = "buildenterprisefieldtypelists"
        Logthis("1", "buildenterprisefieldtypelists")

        Dim cnt As Integer
        Dim ftt As String
        ' All six counters are zeroed first, so fields from an earlier call are not counted again.
        nEnterpriseCostFields = 0
        nEnterpriseTextFields = 0
        nEnterpriseDateFields = 0
        nEnterpriseFlagFields = 0
        nEnterpriseNumberFields = 0
        nEnterpriseDurationFields = 0
        ' A count of -1 (no field) exits here, so every per-type list stays empty in that
        ' case.
        If enterprisefieldcount < 0 Then
            Exit Sub
        End If

        ' Each type has its own 1-based arrays because the counter is raised before the store. For
        ' types Text, Cost, Text, the names go to Text slots 1 and 2 and to Cost slot 1.
        For cnt = 0 To enterprisefieldcount
            ' Lower-cased so that the stored "Cost", "Text" and so on match these cases. A type
            ' string matching none of them is not added to any list.
            ftt = LCase(enterprisefieldtype(cnt))
            Select Case ftt
                Case "cost"
                    nEnterpriseCostFields = nEnterpriseCostFields + 1
                    EnterpriseCostFieldConstants(nEnterpriseCostFields) = enterprisecontants(cnt)
                    EnterpriseCostFieldNames(nEnterpriseCostFields) = enterprisefields(cnt)
                Case "text"
                    nEnterpriseTextFields = nEnterpriseTextFields + 1
                    EnterpriseTextFieldConstants(nEnterpriseTextFields) = enterprisecontants(cnt)
                    EnterpriseTextFieldNames(nEnterpriseTextFields) = enterprisefields(cnt)
                Case "date"
                    nEnterpriseDateFields = nEnterpriseDateFields + 1
                    EnterpriseDateFieldConstants(nEnterpriseDateFields) = enterprisecontants(cnt)
                    EnterpriseDateFieldNames(nEnterpriseDateFields) = enterprisefields(cnt)
                Case "flag"
                    nEnterpriseFlagFields = nEnterpriseFlagFields + 1
                    EnterpriseFlagFieldConstants(nEnterpriseFlagFields) = enterprisecontants(cnt)
                    EnterpriseFlagFieldNames(nEnterpriseFlagFields) = enterprisefields(cnt)
                Case "number"
                    nEnterpriseNumberFields = nEnterpriseNumberFields + 1
                    EnterpriseNumberFieldConstants(nEnterpriseNumberFields) = enterprisecontants(cnt)
                    EnterpriseNumberFieldNames(nEnterpriseNumberFields) = enterprisefields(cnt)
                Case "duration"
                    nEnterpriseDurationFields = nEnterpriseDurationFields + 1
                    EnterpriseDurationFieldConstants(nEnterpriseDurationFields) = enterprisecontants(cnt)
                    EnterpriseDurationFieldNames(nEnterpriseDurationFields) = enterprisefields(cnt)
            End Select
        Next

    End Sub
    Sub GetCustomEnterpriseFieldsFromRegistry()

        FNname = "GetCustomEnterpriseFieldsFromRegistry"
        Logthis("1", "GetCustomEnterpriseFieldsFromRegistry")

        Dim x As Integer
        ' XML files and keyed-unique-ID mode return without reading the registry, so the shared
        ' arrays and per-type lists keep whatever they already held.
        If bIsFileXML = True Then
            Exit Sub
        End If

        If iUseKeyedUniqueID = 1 Then
            Exit Sub
        End If

        Dim fieldname As String
        Dim value As String

        Dim fsparray() As String
        Dim csparray() As String
        Dim efieldcount As Integer
        Dim exceptionmessage As String
        Dim tval As String

        Try

            exceptionmessage = "EnterpriseFieldList"
            ' Both settings default to an empty string when missing, so a machine that never ran
            ' the server scan loads no fields.
            fieldname = Getregistrysetting(exceptionmessage, "")
            exceptionmessage = "EnterpriseFieldConstants"
            value = Getregistrysetting(exceptionmessage, "")
            fsparray = Split(fieldname, ",")
            csparray = Split(value, ",")
            ' The count is set from the name list only. The constants list must have at least as
            ' many entries, or the index error goes to the catch and the per-type lists are not
            ' rebuilt.
            efieldcount = UBound(fsparray)
            enterprisefieldcount = efieldcount
            If efieldcount > 0 Then
                ' The element after the last comma is not loaded. The server scan writes the last
                ' name again after the final comma, so for found names A and B the saved "A,B,B"
                ' has UBound 2 and loads A and B. An empty or comma-free setting gives UBound 0
                ' and loads nothing.
                For x = 0 To efieldcount - 1
                    ' The constant arrives as text from the split and is converted on assignment
                    ' into the constants array.
                    enterprisecontants(x) = csparray(x)
                    enterprisefields(x) = fsparray(x)

                    tval = fsparray(x)
                    ' Same name-based guess as the server scan, with one extra check: names
                    ' containing "number" become Number, but only if cost, flag, duration and date
                    ' do not match first.
                    enterprisefieldtype(x) = "Text"
                    If InStr(LCase(tval), "cost") Then
                        enterprisefieldtype(x) = "Cost"
                    ElseIf InStr(LCase(tval), "flag") Then
                        enterprisefieldtype(x) = "Flag"
                    ElseIf InStr(LCase(tval), "duration") Then
                        enterprisefieldtype(x) = "Duration"
                    ElseIf InStr(LCase(tval), "date") Then
                        enterprisefieldtype(x) = "Date"
                    ElseIf InStr(LCase(tval), "number") Then
                        enterprisefieldtype(x) = "Number"
                    End If
                Next
            End If
            ' Rebuilt on every successful load so that the per-type arrays match the reloaded
            ' shared arrays.
            Buildenterprisefieldtypelists()

        Catch ex As Exception
            exceptionmessage = "E1"
            Logerrormessage(exceptionmessage, "GetCustomEnterpriseFieldsFromRegistry")
        End Try

    End Sub
    Sub Setupdatefields()


        FNname = "setupdatefields"
        Logthis("1", "setupdatefields")

        Dim cnst As String
        Dim cntr As Integer
        Dim datefieldcount As Integer
        Dim exceptionmessage As String
        Try
            ' The counter starts at 0 and is passed to every Addtofieldlist call. Entries are
            ' added in call order, so the list order below is the order users see.
            datefieldcount = 0
            If bIsFileXML = False Then

                ' "none" comes first in the non-XML list, giving an entry for "no field"; the XML
                ' list below has no such entry.
                Addtofieldlist(datefieldlist, "none", datefieldcount)
                Addtofieldlist(datefieldlist, "Actual Finish", datefieldcount)
                Addtofieldlist(datefieldlist, "Actual Start", datefieldcount)
                Addtofieldlist(datefieldlist, "Baseline Start", datefieldcount)
                For cntr = 1 To 10
                    ' Produces "Baseline 1 Start" through "Baseline 10 Start"; the loops below use
                    ' the same number-in-the-middle pattern.
                    cnst = "Baseline " & cntr & " Start"
                    Addtofieldlist(datefieldlist, cnst, datefieldcount)
                Next
                Addtofieldlist(datefieldlist, "Baseline Finish", datefieldcount)
                For cntr = 1 To 10
                    cnst = "Baseline " & cntr & " Finish"
                    Addtofieldlist(datefieldlist, cnst, datefieldcount)
                Next
                Addtofieldlist(datefieldlist, "Baseline Deliverable Finish", datefieldcount)
                Addtofieldlist(datefieldlist, "Baseline Deliverable Start", datefieldcount)
                For cntr = 1 To 10
                    cnst = "Baseline " & cntr & " Deliverable Finish"
                    Addtofieldlist(datefieldlist, cnst, datefieldcount)
                Next
                For cntr = 1 To 10
                    cnst = "Baseline " & cntr & " Deliverable Start"
                    Addtofieldlist(datefieldlist, cnst, datefieldcount)
                Next

                Addtofieldlist(datefieldlist, "Constraint Date", datefieldcount)
                Addtofieldlist(datefieldlist, "Created", datefieldcount)
                For cntr = 1 To 10
                    cnst = "Date " & cntr
                    Addtofieldlist(datefieldlist, cnst, datefieldcount)
                Next
                Addtofieldlist(datefieldlist, "Deadline", datefieldcount)
                Addtofieldlist(datefieldlist, "Deliverable Finish", datefieldcount)
                Addtofieldlist(datefieldlist, "Deliverable Start", datefieldcount)
                Addtofieldlist(datefieldlist, "Early Finish", datefieldcount)
                Addtofieldlist(datefieldlist, "Early Start", datefieldcount)
                Addtofieldlist(datefieldlist, "Finish", datefieldcount)
                For cntr = 1 To 10
                    cnst = "Finish " & cntr
                    Addtofieldlist(datefieldlist, cnst, datefieldcount)
                Next
                Addtofieldlist(datefieldlist, "Late Finish", datefieldcount)
                Addtofieldlist(datefieldlist, "Late Start", datefieldcount)
                Addtofieldlist(datefieldlist, "Preleveled Finish", datefieldcount)
                Addtofieldlist(datefieldlist, "Preleveled Start", datefieldcount)
                Addtofieldlist(datefieldlist, "Resume", datefieldcount)
                Addtofieldlist(datefieldlist, "Start", datefieldcount)
                For cntr = 1 To 10
                    cnst = "Start " & cntr
                    Addtofieldlist(datefieldlist, cnst, datefieldcount)
                Next
                Addtofieldlist(datefieldlist, "Stop", datefieldcount)

            Else
                ' XML files get only ten standard date fields and no numbered custom or baseline
                ' dates.
                Addtofieldlist(datefieldlist, "Actual Start", datefieldcount)
                Addtofieldlist(datefieldlist, "Actual Finish", datefieldcount)
                Addtofieldlist(datefieldlist, "Baseline Finish", datefieldcount)
                Addtofieldlist(datefieldlist, "Baseline Start", datefieldcount)
                Addtofieldlist(datefieldlist, "Early Finish", datefieldcount)
                Addtofieldlist(datefieldlist, "Early Start", datefieldcount)
                Addtofieldlist(datefieldlist, "Finish", datefieldcount)
                Addtofieldlist(datefieldlist, "Late Finish", datefieldcount)
                Addtofieldlist(datefieldlist, "Late Start", datefieldcount)
                Addtofieldlist(datefieldlist, "Start", datefieldcount)

            End If

        Catch ex As Exception

            ' Any exception stops the list part-way; what was already added stays, and the error
            ' is logged as E1.
            exceptionmessage = "E1"
            Logerrormessage(exceptionmessage, "setupdatefields")
        End Try
    End Sub

    Sub Setupvaluesetfields()
        Dim fieldcount As Integer
        Dim value As String
        Dim cnt As Integer

        ' Same counter pattern as the date list, but with no "none" entry and no XML/non-XML
        ' split.
        fieldcount = 0
        Addtofieldlist(ValueSetFieldList, "Actual Cost", fieldcount)
        Addtofieldlist(ValueSetFieldList, "Actual Fixed Cost", fieldcount)
        Addtofieldlist(ValueSetFieldList, "Actual Overtime Work", fieldcount)
        Addtofieldlist(ValueSetFieldList, "Actual Work", fieldcount)
        Addtofieldlist(ValueSetFieldList, "ACWP", fieldcount)
        Addtofieldlist(ValueSetFieldList, "Baseline Cost", fieldcount)
        For cnt = 1 To 10
            ' No space after "Baseline" here, so names come out as "Baseline1 Cost" through
            ' "Baseline10 Cost", unlike the spaced form in the date and number lists.
            value = "Baseline" & cnt & " Cost"
            Addtofieldlist(ValueSetFieldList, value, fieldcount)
        Next
        Addtofieldlist(ValueSetFieldList, "Baseline Work", fieldcount)
        For cnt = 1 To 10
            value = "Baseline" & cnt & " Work"
            Addtofieldlist(ValueSetFieldList, value, fieldcount)
        Next
        Addtofieldlist(ValueSetFieldList, "BCWP", fieldcount)
        Addtofieldlist(ValueSetFieldList, "BCWS", fieldcount)
        Addtofieldlist(ValueSetFieldList, "Cost", fieldcount)
        Addtofieldlist(ValueSetFieldList, "CPI", fieldcount)
        Addtofieldlist(ValueSetFieldList, "Cumulative Cost", fieldcount)
        Addtofieldlist(ValueSetFieldList, "Cumulative Percent Complete", fieldcount)
        Addtofieldlist(ValueSetFieldList, "Cumulative Work", fieldcount)
        Addtofieldlist(ValueSetFieldList, "CV", fieldcount)
        Addtofieldlist(ValueSetFieldList, "CVP", fieldcount)
        Addtofieldlist(ValueSetFieldList, "Fixed Cost", fieldcount)
        Addtofieldlist(ValueSetFieldList, "Overallocation", fieldcount)
        Addtofieldlist(ValueSetFieldList, "Overtime Work", fieldcount)
        Addtofieldlist(ValueSetFieldList, "Percent Complete", fieldcount)
        Addtofieldlist(ValueSetFieldList, "Regular Work", fieldcount)

        Addtofieldlist(ValueSetFieldList, "SPI", fieldcount)
        Addtofieldlist(ValueSetFieldList, "SV", fieldcount)
        Addtofieldlist(ValueSetFieldList, "SVP", fieldcount)
        Addtofieldlist(ValueSetFieldList, "Work", fieldcount)

        ' Takes whatever value the counter holds after the last call.
        ValueSetFieldCount = fieldcount

    End Sub
    Sub Setupnumberfields()
        FNname = "setupnumberfields"
        Logthis("1", "setupnumberfields")

        Dim value As String
        Dim cntr As Integer
        Dim numberfieldcount As Integer
        Dim exceptionmessage As String
        Dim cnt As Integer


        ' setup valueset fields first
        Setupvaluesetfields()
        Try
            ' The flag is cleared before any entry is added to the number list.
            bMainFieldList = False
            numberfieldcount = 0
            If bIsFileXML = False Then

                Addtofieldlist(numberfieldlist, "none", numberfieldcount)
                Addtofieldlist(numberfieldlist, "Actual Cost", numberfieldcount)
                Addtofieldlist(numberfieldlist, "Actual Overtime Cost", numberfieldcount)
                Addtofieldlist(numberfieldlist, "Actual Overtime Work", numberfieldcount)
                Addtofieldlist(numberfieldlist, "ACWP", numberfieldcount)

                Addtofieldlist(numberfieldlist, "Baseline Cost", numberfieldcount)
                For cntr = 1 To 10
                    ' Str puts a leading space before a positive number, and Trim removes it, so
                    ' the name is "Baseline 1 Cost" rather than "Baseline  1 Cost".
                    value = "Baseline " & Trim(Str(cntr)) & " Cost"
                    Addtofieldlist(numberfieldlist, value, numberfieldcount)
                Next
                Addtofieldlist(numberfieldlist, "bcwp", numberfieldcount)
                Addtofieldlist(numberfieldlist, "bcws", numberfieldcount)
                Addtofieldlist(numberfieldlist, "Cost", numberfieldcount)
                For cntr = 1 To 10
                    value = "Cost " & Trim(Str(cntr))
                    Addtofieldlist(numberfieldlist, value, numberfieldcount)
                Next
                Addtofieldlist(numberfieldlist, "Cost Variance", numberfieldcount)
                Addtofieldlist(numberfieldlist, "CPI", numberfieldcount)
                Addtofieldlist(numberfieldlist, "CV", numberfieldcount)
                Addtofieldlist(numberfieldlist, "EAC", numberfieldcount)
                Addtofieldlist(numberfieldlist, "Fixed Cost", numberfieldcount)


                For cntr = 1 To 20
                    value = "Number " & Trim(Str(cntr))
                    Addtofieldlist(numberfieldlist, value, numberfieldcount)
                Next
                Addtofieldlist(numberfieldlist, "Remaining Cost", numberfieldcount)
                Addtofieldlist(numberfieldlist, "Remaining Overtime Cost", numberfieldcount)
                Addtofieldlist(numberfieldlist, "VAC", numberfieldcount)
            Else
                Addtofieldlist(numberfieldlist, "none", numberfieldcount)
                Addtofieldlist(numberfieldlist, "Actual Cost", numberfieldcount)
                Addtofieldlist(numberfieldlist, "ACWP", numberfieldcount)
                Addtofieldlist(numberfieldlist, "Baseline Cost", numberfieldcount)
                Addtofieldlist(numberfieldlist, "Baseline Work", numberfieldcount)
                Addtofieldlist(numberfieldlist, "BCWP", numberfieldcount)
                Addtofieldlist(numberfieldlist, "BCWS", numberfieldcount)
                Addtofieldlist(numberfieldlist, "Cost", numberfieldcount)
                For cntr = 1 To 20
                    ' The XML branch has no space before the number, giving "Number1" through
                    ' "Number20".
                    value = "Number" & Trim(Str(cntr))
                    Addtofieldlist(numberfieldlist, value, numberfieldcount)
                Next
                Addtofieldlist(numberfieldlist, "Work", numberfieldcount)

            End If
            ' Enterprise cost names come from Buildenterprisefieldtypelists. If that has not run
            ' since the counters were set, nothing is added here.
            If nEnterpriseCostFields > 0 Then
                For cnt = 1 To nEnterpriseCostFields
                    value = EnterpriseCostFieldNames(cnt)
                    Addtofieldlist(numberfieldlist, value, numberfieldcount)
                Next
            End If
            ' Recorded after the enterprise cost names but before the enterprise number names, so
            ' this count includes the enterprise cost fields.
            numberfieldlistcountNoEnterprise = numberfieldcount
            If nEnterpriseNumberFields > 0 Then
                For cnt = 1 To nEnterpriseNumberFields
                    value = EnterpriseNumberFieldNames(cnt)
                    Addtofieldlist(numberfieldlist, value, numberfieldcount)
                Next
            End If
            ' The final count covers the standard entries plus both enterprise groups. For
            ' example, 3 cost and 2 number fields add 5 to the standard total.
            numberfieldlistcount = numberfieldcount

        Catch ex As Exception

            exceptionmessage = "E1"
            Logerrormessage(exceptionmessage, "setupnumberfields")
        End Try
    End Sub
    Sub Setupoptfieldlist()


        FNname = "setupoptfieldlist"
        Logthis("1", "setupoptfieldlist")

        Dim cntr As Integer
        Dim Tvalue As String

        Try
            ' Reads entries 1 through 900 of fieldlist. If the array is shorter, the exception
            ' ends the loop and is logged as E1.
            For cntr = 1 To 900
                Tvalue = fieldlist(cntr)
                If Tvalue = "special" Then
                End If
            Next

        Catch ex As Exception

            Dim exceptionmessage As String
            exceptionmessage = "E1"
            Logerrormessage(exceptionmessage, "setupoptfieldlist")
        End Try
    End Sub

End Module
