' Discovers enterprise custom task fields on a connected project server, saves them in registry
' settings, reloads them later, and prepares fixed date and value-set field lists.
' GetServerCustomEnterpriseTaskFields probes a range of field constants through the Project
' application. It classifies each field it finds by words in its name and fills the shared
' enterprisefields, enterprisecontants and enterprisefieldtype arrays, indexed 0 to
' enterprisefieldcount, before writing them to the registry. GetCustomEnterpriseFieldsFromRegistry
' reads those settings back into the same arrays and then calls buildenterprisefieldtypelists,
' which splits the arrays into per-type name and constant lists. setupdatefields and
' setupvaluesetfields only fill datefieldlist and ValueSetFieldList through addtofieldlist with a
' running counter.
Option Strict Off
Option Explicit On

Partial Module pcwizmain
	
	' All user defined fields
	' custom fields in the Enterprise
	' cust field list is added to the All fields list
	' lists of UDFs by type
	' (array is filled in format needed for Project 98 and 4.1)
	
	Sub GetServerCustomEnterpriseTaskFields()
		'UPGRADE_WARNING: Couldn't resolve default property of object objproject.type. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If objproject.type = 1 Then Exit Sub
		
		' fnname is shared module state set on entry, as in the other procedures here.
		fnname = "GetServerCustomEnterpriseTaskFields"
		
		logthis("1", "GetServerCustomEnterpriseTaskFields")
		Dim n As Integer
		Dim i As Integer
		Dim fieldname As String
		Dim eptr As Long
		Dim tempfields As String
		Dim tempfieldconstants As String
		Dim temptypes As String
		
		tempfields = ""
		tempfieldconstants = ""
		temptypes = ""
		' -1 means no field has been found yet; each accepted field increments the count first, so
		' the first one lands at index 0.
		enterprisefieldcount = -1
		fieldname = ""
		'UPGRADE_WARNING: Couldn't resolve default property of object objproject.type. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If objproject.type < 2 Then
		Else
			' Scans 65536 consecutive constants. When objproject.type is below 2 the scan is
			' skipped, but an empty list with count -1 is still saved below.
			For eptr = 188776448 To 188841983
				Try
					' n counts names containing "unavailable" since the last accepted field, and
					' the scan stops once more than 10000 come in a row.
					frmGetEnterpriseFieldsStatus.tbserverid.Text = CStr(eptr) 'show the field being searched in project server itself
					' if there are no fields in Project Server for this number,
					' the "FieldConstantToFieldName" property causes an automation error instead of a text string response
					If n > 10000 Then Exit For
					' The name is reset before the call so that a failed lookup leaves it empty,
					' and the length test below then ignores it without changing n.
					fieldname = ""
					fieldname = objproject.Application.FieldConstantToFieldName(eptr)
				Catch ex As System.Exception
					' For an unused constant the lookup raises an error as its normal result, so
					' the error is only logged and the loop goes on.
					logerrormessage("1", "GetServerCustomEnterpriseTaskFields")
					logerrormessage("unusedfieldcount: " & CStr(n), " n: " & CStr(eptr))
				End Try
				Try
					' Names of one character or less, including the empty name after a failure,
					' are skipped entirely; names containing "unavailable" add to n; any other
					' name is accepted.
					If Len(fieldname) > 1 Then
						If InStr(LCase(fieldname), "unavailable") = 0 Then
							enterprisefieldcount = enterprisefieldcount + 1
							' Caps the arrays at 1000 entries (indexes 0 to 999); the scan stops
							' when a 1001st name turns up.
							If enterprisefieldcount > 999 Then Exit For
							frmGetEnterpriseFieldsStatus.tbNumberOfDefinedFields.Text = CStr(enterprisefieldcount)
							frmGetEnterpriseFieldsStatus.cbFieldName.Items.Add(fieldname)
							' The type comes from the first matching word in the order cost, flag,
							' duration, date, and is Text otherwise; for example "Cost Date1"
							' becomes Cost. This scan has no Number check, unlike the registry
							' reload.
							enterprisefieldtype(enterprisefieldcount) = "Text"
							If InStr(LCase(fieldname), "cost") <> 0 Then		'cost field types
								enterprisefieldtype(enterprisefieldcount) = "Cost"
							Else
								If InStr(LCase(fieldname), "flag") <> 0 Then		'flag field types
									enterprisefieldtype(enterprisefieldcount) = "Flag"
								Else
									If InStr(LCase(fieldname), "duration") <> 0 Then		'duration field types
										enterprisefieldtype(enterprisefieldcount) = "Duration"
									Else
										If InStr(LCase(fieldname), "date") <> 0 Then		'date field types
											enterprisefieldtype(enterprisefieldcount) = "Date"
										End If
									End If
								End If
							End If
							' Name and constant go in at the same index as the type just set,
							' which keeps the three arrays parallel.
							enterprisefields(enterprisefieldcount) = fieldname
							enterprisecontants(enterprisefieldcount) = eptr
							' A hit resets the run of unavailable names.
							n = 0
						Else
							n = n + 1
						End If
					End If
				Catch ex As System.Exception
					logerrormessage("2", "GetServerCustomEnterpriseTaskFields field count: " & CStr(enterprisefieldcount))
				End Try
			Next
		End If
		
		' Names and constants are joined as comma-separated strings, while the types are joined
		' with no separator.
		Try
			frmGetEnterpriseFieldsStatus.tbNumberOfDefinedFields.Text = "Done"
			' When no fields were found the count stays -1 and all three strings are saved empty.
			If enterprisefieldcount >= 0 Then
				For i = 0 To enterprisefieldcount
					tempfields = tempfields & enterprisefields(i) & ","
					tempfieldconstants = tempfieldconstants & CStr(enterprisecontants(i)) & ","
					temptypes = temptypes & enterprisefieldtype(i)
				Next
				tempfields = tempfields & enterprisefields(enterprisefieldcount)
				tempfieldconstants = tempfieldconstants & CStr(enterprisecontants(enterprisefieldcount))
				temptypes = temptypes & enterprisefieldtype(enterprisefieldcount)
			Else
				If enterprisefieldcount = 0 Then tempfields = enterprisefields(0)
			End If
			' GetCustomEnterpriseFieldsFromRegistry reads these keys back; EnterpriseFieldsCount
			' stores the last index, or -1 when nothing was found.
			saveregistrysetting("EnterpriseFieldList", tempfields)
			saveregistrysetting("enterprisefieldtypes", temptypes)
			saveregistrysetting("EnterpriseFieldConstants", tempfieldconstants)
			saveregistrysetting("EnterpriseFieldsCount", CStr(enterprisefieldcount))
			saveregistrysetting("iEnterprisefieldsloaded", "1")
			AddFieldNamesToAllFields()
		Catch ex As System.Exception
			logerrormessage("3", "GetServerCustomEnterpriseTaskFields field count: " & CStr(enterprisefieldcount))
		End Try
		
	End Sub
	
	
	''' <summary>
	''' Splits the shared enterprise arrays into six per-type lists of constants and names, so the
	''' arrays and enterprisefieldcount must already be loaded. Each list is 1-based: its counter
	''' goes up before storing and ends equal to the number of entries. For example, types Text,
	''' Cost, Text give text entries at 1 and 2 and one cost entry at 1. A type string that matches
	''' none of the six cases is left out of every list.
	''' </summary>
	Public Sub buildenterprisefieldtypelists()
		Dim i As Integer
		Dim tempft As String
		
		fnname = "buildenterprisefieldtypelists"
		logthis("1", "buildenterprisefieldtypelists")
		
		' initial each field type list
		nEnterpriseCostFields = 0
		nEnterpriseTextFields = 0
		nEnterpriseDateFields = 0
		nEnterpriseFlagFields = 0
		nEnterpriseNumberFields = 0
		nEnterpriseDurationFields = 0
		' iterate through enterprise defined fields list
		' and tally entries in each field type list
		If enterprisefieldcount >= 0 Then
			For i = 0 To enterprisefieldcount
				tempft = LCase(enterprisefieldtype(i))
				' add entries to field type constant lists
				Select Case tempft
					Case "cost"
						nEnterpriseCostFields = nEnterpriseCostFields + 1
						EnterpriseCostFieldConstants(nEnterpriseCostFields) = enterprisecontants(i)
						EnterpriseCostFieldNames(nEnterpriseCostFields) = enterprisefields(i)
					Case "text"
						nEnterpriseTextFields = nEnterpriseTextFields + 1
						EnterpriseTextFieldConstants(nEnterpriseTextFields) = enterprisecontants(i)
						EnterpriseTextFieldNames(nEnterpriseTextFields) = enterprisefields(i)
					Case "date"
						nEnterpriseDateFields = nEnterpriseDateFields + 1
						EnterpriseDateFieldConstants(nEnterpriseDateFields) = enterprisecontants(i)
						EnterpriseDateFieldNames(nEnterpriseDateFields) = enterprisefields(i)
					Case "flag"
						nEnterpriseFlagFields = nEnterpriseFlagFields + 1
						EnterpriseFlagFieldConstants(nEnterpriseFlagFields) = enterprisecontants(i)
						EnterpriseFlagFieldNames(nEnterpriseFlagFields) = enterprisefields(i)
					Case "number"
						nEnterpriseNumberFields = nEnterpriseNumberFields + 1
						EnterpriseNumberFieldConstants(nEnterpriseNumberFields) = enterprisecontants(i)
						EnterpriseNumberFieldNames(nEnterpriseNumberFields) = enterprisefields(i)
					Case "duration"
						nEnterpriseDurationFields = nEnterpriseDurationFields + 1
						EnterpriseDurationFieldConstants(nEnterpriseDurationFields) = enterprisecontants(i)
						EnterpriseDurationFieldNames(nEnterpriseDurationFields) = enterprisefields(i)
				End Select
			Next 
		End If
	End Sub
	
	''' <summary>
	''' Rebuilds the shared arrays from the registry settings written by the server scan, then
	''' rebuilds the per-type lists. It does nothing for XML files or when iUseKeyedUniqueID is 1,
	''' so the earlier array contents stay in place.
	''' </summary>
	Public Sub GetCustomEnterpriseFieldsFromRegistry()
		Dim fieldlist, cfl As String
		Dim splitlist() As String
		Dim splitlist2() As String
		Dim i As Integer
		Dim nn As Integer
		Dim tempstring As String
		Dim stemp As String
		
		fnname = "GetCustomEnterpriseFieldsFromRegistry"
		logthis("1", "GetCustomEnterpriseFieldsFromRegistry")
		If bIsFileXML = True Then Exit Sub ' no enterprise fields for file format
		If iUseKeyedUniqueID = 1 Then Exit Sub
		Try
			stemp = "EnterpriseFieldList"
			fieldlist = getregistrysetting((stemp), "")
			stemp = "EnterpriseFieldConstants"
			cfl = getregistrysetting((stemp), "")
			' Split on an empty setting returns one empty element, so UBound is 0 and no entries
			' are parsed.
			splitlist = Split(fieldlist, ",")
			splitlist2 = Split(cfl, ",")
			' enterprisefieldcount becomes the last index of the split, but the loop parses only
			' indexes 0 to nn-1; for example "A,B,C" gives nn 2 and count 2, and loads A and B.
			nn = UBound(splitlist)
			enterprisefieldcount = nn
			If nn > 0 Then
				For i = 0 To nn - 1
					' CLng throws on a non-numeric constant or when the constants list is shorter
					' than the names list; the catch then logs E1 and the type lists are not
					' rebuilt.
					enterprisecontants(i) = CLng(splitlist2(i))
					enterprisefields(i) = splitlist(i)
					tempstring = splitlist(i)
					' Uses the same name-based classification as the server scan, with a Number
					' check added last; for example "Number Cost" becomes Cost.
					enterprisefieldtype(i) = "Text"
					If InStr(LCase(tempstring), "cost") <> 0 Then		'cost field types
						enterprisefieldtype(i) = "Cost"
					Else
						If InStr(LCase(tempstring), "flag") <> 0 Then		'flag field types
							enterprisefieldtype(i) = "Flag"
						Else
							If InStr(LCase(tempstring), "duration") <> 0 Then		'duration field types
								enterprisefieldtype(i) = "Duration"
							Else
								If InStr(LCase(tempstring), "date") <> 0 Then		'date field types
									enterprisefieldtype(i) = "Date"
								Else
									If InStr(LCase(tempstring), "number") <> 0 Then		'number field types
										enterprisefieldtype(i) = "Number"
									End If
								End If
							End If
						End If
					End If
				Next
			End If
			' build the lists of enterprise fields definitions
			buildenterprisefieldtypelists()
		Catch ex As System.Exception
			stemp = "E1"
			logerrormessage((stemp), "GetCustomEnterpriseFieldsFromRegistry")
		End Try
	End Sub
	
	
	''' <summary>
	''' Fills datefieldlist with date field names through addtofieldlist, passing nf along as the
	''' running position. An error from addtofieldlist is logged as E1 and stops the filling partway
	''' through.
	''' </summary>
	Public Sub setupdatefields()
		Dim i As Integer
		Dim nf As Integer
		Dim tempstring As String
		Dim tempstring1 As String
		
		fnname = "setupdatefields"
		logthis("1", "setupdatefields")
		Try
			nf = 0
			' initialize with all the fields in field name order
			If bIsFileXML = False Then
				' The non-XML list starts with a "none" choice, followed by built-in and numbered
				' date fields; the XML branch below gives only ten fixed fields and no "none".
				addtofieldlist(datefieldlist, "none", nf)
				addtofieldlist(datefieldlist, "Actual Finish", nf)
				addtofieldlist(datefieldlist, "Actual Start", nf)
				addtofieldlist(datefieldlist, "Baseline Start", nf)
				For i = 1 To 10
					' Str puts a leading space before a positive number, so this gives "Baseline
					' 1" with two spaces.
					tempstring1 = "Baseline " & Str(i)
					addtofieldlist(datefieldlist, tempstring1 & " Start", nf)
				Next 
				addtofieldlist(datefieldlist, "Baseline Finish", nf)
				For i = 1 To 10
					tempstring1 = "Baseline " & Str(i)
					addtofieldlist(datefieldlist, tempstring1 & " Finish", nf)
				Next 
				addtofieldlist(datefieldlist, "Baseline Deliverable Finish", nf)
				addtofieldlist(datefieldlist, "Baseline Deliverable Start", nf)
				For i = 1 To 10
					tempstring1 = "Baseline " & Str(i)
					addtofieldlist(datefieldlist, tempstring1 & " Deliverable Finish", nf)
				Next 
				For i = 1 To 10
					tempstring1 = "Baseline " & Str(i)
					addtofieldlist(datefieldlist, tempstring1 & " Deliverable Start", nf)
				Next 
				addtofieldlist(datefieldlist, "Constraint Date", nf)
				addtofieldlist(datefieldlist, "Created", nf)
				For i = 1 To 10
					tempstring1 = "Date " & Str(i)
					addtofieldlist(datefieldlist, tempstring1, nf)
				Next 
				addtofieldlist(datefieldlist, "Deadline", nf)
				addtofieldlist(datefieldlist, "Deliverable Finish", nf)
				addtofieldlist(datefieldlist, "Deliverable Start", nf)
				addtofieldlist(datefieldlist, "Early Finish", nf)
				addtofieldlist(datefieldlist, "Early Start", nf)
				addtofieldlist(datefieldlist, "Finish", nf)
				For i = 1 To 10
					tempstring1 = "Finish " & Str(i)
					addtofieldlist(datefieldlist, tempstring1, nf)
				Next 
				addtofieldlist(datefieldlist, "Late Finish", nf)
				addtofieldlist(datefieldlist, "Late Start", nf)
				addtofieldlist(datefieldlist, "Preleveled Finish", nf)
				addtofieldlist(datefieldlist, "Preleveled Start", nf)
				addtofieldlist(datefieldlist, "Resume", nf)
				addtofieldlist(datefieldlist, "Start", nf)
				For i = 1 To 10
					tempstring1 = "Start " & Str(i)
					addtofieldlist(datefieldlist, tempstring1, nf)
				Next 
				addtofieldlist(datefieldlist, "Stop", nf)
			Else
				' XML fields
				addtofieldlist(datefieldlist, "Actual Start", nf)
				addtofieldlist(datefieldlist, "Actual Finish", nf)
				addtofieldlist(datefieldlist, "Baseline Finish", nf)
				addtofieldlist(datefieldlist, "Baseline Start", nf)
				addtofieldlist(datefieldlist, "Early Finish", nf)
				addtofieldlist(datefieldlist, "Early Start", nf)
				addtofieldlist(datefieldlist, "Finish", nf)
				addtofieldlist(datefieldlist, "Late Finish", nf)
				addtofieldlist(datefieldlist, "Late Start", nf)
				addtofieldlist(datefieldlist, "Start", nf)
			End If
		Catch ex As System.Exception
			tempstring = "E1"
			logerrormessage((tempstring), "setupdatefields")
		End Try
	End Sub
	
	''' <summary>
	''' Passes 45 cost, work and earned-value field names to ValueSetFieldList in a fixed order,
	''' with no XML branch and no error handling.
	''' </summary>
	Public Sub setupvaluesetfields()
		Dim nf As Integer
		
		nf = 0
		addtofieldlist(ValueSetFieldList, "Actual Cost", nf)
		addtofieldlist(ValueSetFieldList, "Actual Fixed Cost", nf)
		addtofieldlist(ValueSetFieldList, "Actual Overtime Work", nf)
		addtofieldlist(ValueSetFieldList, "Actual Work", nf)
		addtofieldlist(ValueSetFieldList, "ACWP", nf)
		addtofieldlist(ValueSetFieldList, "Baseline Cost", nf)
		For x = 1 To 10
			' Here & converts x with no leading space, giving "Baseline1 Cost" rather than the
			' spaced form that Str gives in setupdatefields.
			addtofieldlist(ValueSetFieldList, ("Baseline" & x & " Cost"), nf)
		Next 
		addtofieldlist(ValueSetFieldList, "Baseline Work", nf)
		For x = 1 To 10
			addtofieldlist(ValueSetFieldList, ("Baseline" & x & " Work"), nf)
		Next 
		addtofieldlist(ValueSetFieldList, "BCWP", nf)
		addtofieldlist(ValueSetFieldList, "BCWS", nf)
		addtofieldlist(ValueSetFieldList, "Cost", nf)
		addtofieldlist(ValueSetFieldList, "CPI", nf)
		addtofieldlist(ValueSetFieldList, "Cumulative Cost", nf)
		addtofieldlist(ValueSetFieldList, "Cumulative Percent Complete", nf)
		addtofieldlist(ValueSetFieldList, "Cumulative Work", nf)
		addtofieldlist(ValueSetFieldList, "CV", nf)
		addtofieldlist(ValueSetFieldList, "CVP", nf)
		addtofieldlist(ValueSetFieldList, "Fixed Cost", nf)
		addtofieldlist(ValueSetFieldList, "Overallocation", nf)
		addtofieldlist(ValueSetFieldList, "Overtime Work", nf)
		addtofieldlist(ValueSetFieldList, "Percent Complete", nf)
		addtofieldlist(ValueSetFieldList, "Regular Work", nf)
		addtofieldlist(ValueSetFieldList, "SPI", nf)
		addtofieldlist(ValueSetFieldList, "SV", nf)
		addtofieldlist(ValueSetFieldList, "SVP", nf)
		addtofieldlist(ValueSetFieldList, "Work", nf)
		
		' The list's count is taken from nf as the addtofieldlist calls left it.
		ValueSetFieldCount = nf
		
	End Sub
End Module
