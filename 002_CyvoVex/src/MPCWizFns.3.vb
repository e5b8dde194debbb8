' Turns Microsoft Project values into text for symbol tags and labels, maps setting strings to
' index numbers, and formats durations, dates, currency and page sizes. It also emits the SPI bar
' for one task. Most functions set the shared FNname and errortext and catch their own exceptions
' through Logerrormessage. On an error they return whatever default they assigned before the
' failure. Several functions normalise their input with FixedUpText (lowercase, spaces removed)
' before matching, so callers may pass labels in any case or spacing. ComputeDays3 and
' PutOutSpiPercentageBar rely on the shared objProject and objmilestones being set up first.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop.MSProject

Partial Module MPCWizFns
	
	''' <summary>
	''' Spaces are removed and the text lowercased before matching, so "Bar: S+F" matches "bar:s+f"
	''' and gives 5. A string that matches no case keeps the default of 1, the same result as
	''' "milestone:finish".
	''' </summary>
	Public Function Symbologyindex(ByVal symbologystring As String) As Integer
		
		
		
		symbologystring = LCase(Replace(symbologystring, " ", ""))
		Symbologyindex = 1
		FNname = "symbologyindex"

		Select Case symbologystring
			Case "milestone:finish"
				Symbologyindex = 1
			Case "milestone:start"
				Symbologyindex = 2
			Case "milestone:startandfinish"
				Symbologyindex = 3
			Case "milestones:s+fandbs+bf"
				Symbologyindex = 4
			Case "bar:s+f"
				Symbologyindex = 5
			Case "bar:bs+bf"
				Symbologyindex = 6
			Case "bar:fwithslip"
				Symbologyindex = 7
			Case "bars:s+fandbs+bf"
				Symbologyindex = 8
			Case "bar:s+fwithstatus"
				Symbologyindex = 9
			Case "bar:s+fwithslips"
				Symbologyindex = 10
			Case "bar:bs+bfwithslips"
				Symbologyindex = 11

		End Select


	End Function
	''' <summary>
	''' Builds a comma-separated tag of unique id, date type, three text field names, note field and
	''' nickname, then passes it through FixedUpText. For example,
	''' ("12","Start","Text1","none","Text3","Notes") with nickname "ab" gives
	''' "12,start,text1,,text3,notes,ab". The " ," separators lose their spaces and a "none" field
	''' leaves an empty slot. If an exception occurs, the result is "".
	''' </summary>
	Public Function GetSymbolTagString(ByVal uniqueidstring As String, ByVal datetype As String, ByVal SymbolTextfield As String, ByVal SymbolTextfield2 As String, ByVal SymbolTextfield3 As String, ByVal symbolnotefield As String) As String
		
		
		
		GetSymbolTagString = ""
		Dim symtagstringx As String
		Try
			
			symtagstringx = Trim(uniqueidstring & "," & datetype & ",") & Gettagvalue(SymbolTextfield) & "," & Gettagvalue(SymbolTextfield2) & "," & Gettagvalue(SymbolTextfield3) & " ," & Gettagvalue(symbolnotefield) & " ," & nicknamestringfortag
			'add new tag items here
			GetSymbolTagString = FixedUpText(symtagstringx)
		Catch ex As System.Exception
			Logerrormessage("E1", "GetSymbolTagString")
			
		End Try
	End Function
	''' <summary>
	''' Formats a number as a Project duration, using the default duration units when whichtype is 1
	''' and the default work units otherwise. A returntype of 1 returns the formatted text. Any
	''' other returntype keeps only the leading number.
	''' </summary>
	Public Function ComputeDays3(ByRef valuein As Double, ByRef whichtype As Integer, ByRef returntype As Integer) As String
		FNname = "ComputeDays3"
		ComputeDays3 = CStr(valuein)

		Dim temppos As Integer
		Dim datearray() As String
		Dim worktype As Integer
		Dim resultstring As String
		Dim temprntstring As Double
		Try
			FNname = "ComputeDays3"
			ComputeDays3 = CStr(valuein)
			errortext = "Start"
			resultstring = " "
			temprntstring = System.Math.Abs(valuein)
			' Both default units are read fresh on every call, so a change to the project settings
			' takes effect at once. A value that cannot be converted becomes 0, and then
			' DurationFormat is skipped and resultstring stays " ".
			defaultdurationunits = SmartStringToInt(CStr(objProject.DefaultDurationUnits), 0)
			defaultworkunits = CStr(objProject.DefaultWorkUnits)
			If whichtype = 1 Then
				worktype = defaultdurationunits
			Else
				worktype = CShort(defaultworkunits)
			End If
			' The absolute value is rounded to whole units before formatting and the sign is added
			' back afterwards. Math.Round uses banker's rounding, so 2.5 becomes 2, while -2.6
			' becomes "-" followed by the formatted 3.
			temprntstring = System.Math.Round(temprntstring, 0)
			If worktype > 0 Then resultstring = objProject.Application.DurationFormat((temprntstring), worktype)
			If valuein < 0 Then
				ComputeDays3 = "-" & resultstring
			Else
				ComputeDays3 = resultstring
			End If
			If returntype = 1 Then
				Exit Try
			End If
			' The leading number is cut off at the first space, or at "d" when there is no space.
			' For example, "3 days" and "3d" both give "3". If worktype was 0, the text " " gives
			' "" and "- " gives "-".
			temppos = InStr(ComputeDays3, " d")
			If temppos > 0 Then
				datearray = Split(ComputeDays3, " ")
			Else
				temppos = InStr(ComputeDays3, " ")
				If temppos > 0 Then
					datearray = Split(ComputeDays3, " ")
				Else
					datearray = Split(ComputeDays3, "d")
				End If
			End If
			ComputeDays3 = datearray(0)
			
			
			
			
		Catch ex As System.Exception
			' On an error, the result is the last value assigned, which at the start is
			' CStr(valuein).
			Logerrormessage("1", "ComputeDays3")
			
		End Try
		
		errortext = "finish"
		FNname = "computedays3"
		errortext = "finish"
	End Function
	''' <summary>
	''' The check against "none" is exact and case-sensitive because it runs before normalisation.
	''' With "none", the trailing comma and the field are left out. Otherwise ("7","Finish","Text2")
	''' gives "7,finish,text2".
	''' </summary>
	Public Function Getoptionalsymboltagstring(ByVal uniqueidstring As String, ByVal datetype As String, ByVal SymbolTextfield As String) As String
		
		
		
		Getoptionalsymboltagstring = ""
		Try
			
			If SymbolTextfield = "none" Then
				Getoptionalsymboltagstring = FixedUpText(Trim(uniqueidstring & "," & datetype))
			Else
				Getoptionalsymboltagstring = FixedUpText(Trim(uniqueidstring & "," & datetype & ",") & Gettagvalue(SymbolTextfield))
			End If
		Catch ex As System.Exception
			Logerrormessage("E1", "getoptionalsymboltagstring")
			
		End Try
	End Function
	''' <summary>
	''' whichvalue is ByRef, so the caller's variable comes back lowercased with its spaces removed.
	''' Percent fields get a "%" appended, with doubled signs collapsed, so "45" and "45%" both give
	''' "45%". Cost fields go through FormatCurrencyxx, and field names not listed return SymbolText
	''' unchanged.
	''' </summary>
	Public Function FormatSymbolText(ByRef SymbolText As String, ByRef whichvalue As String) As String
		FNname = "FormatSymbolText"
		FormatSymbolText = SymbolText
		
		Dim tempstring As String
		Try
			
			whichvalue = FixedUpText(whichvalue)
			
			Select Case whichvalue
				Case "none"
					FormatSymbolText = ""
				Case "svpercent", "sv%", "%workcomplete", "%complete", "percentcomplete", "percentworkcomplete", "cv%", "cvpercent", "physical%complete", "physicalpercentcomplete"
					tempstring = FormatSymbolText & "%"
					FormatSymbolText = Replace(tempstring, "%%", "%")
				Case "baselinecost", "acwp", "actualovertimecost", "actualcost", "baseline1cost", "baseline2cost", "baseline3cost", "baseline4cost", "baseline5cost", "baseline6cost", "baseline7cost", "baseline8cost", "baseline9cost", "baseline10cost", "eac"
					FormatSymbolText = FormatCurrencyxx(SymbolText)
				Case "bcwp", "bcws", "cost", "cost2", "cost3", "cost4", "cost5", "cost6", "cost7", "cost8", "cost9", "cost10", "costvariance"
					FormatSymbolText = FormatCurrencyxx(SymbolText)
				Case "fixedcost", "fixed cost", "overtimecost", "remainingcost", "remainingovertimecost"
					FormatSymbolText = FormatCurrencyxx(SymbolText)
			End Select
		Catch ex As System.Exception
			Logerrormessage("E1", "FormatSymbolText")
			
		End Try
	End Function
	''' <summary>
	''' The Date is formatted directly as a short date. If SmarterIsDate rejects its text form, the
	''' plain CStr text is returned.
	''' </summary>
	Public Function FormatTheDateString(ByVal datein As Date) As String
		FormatTheDateString = CStr(datein)
		Try
			If SmarterIsDate(FormatTheDateString) Then FormatTheDateString = VB.Format(datein, "Short Date")
		Catch ex As System.Exception
			Logerrormessage("E1 - converting: " & CStr(datein) & "To date", "FormatTheDateString")
			
		End Try
	End Function
	''' <summary>
	''' Unlike FormatTheDateString, this formats the CStr text of the date rather than the Date
	''' value itself.
	''' </summary>
	Public Function FormatTheDateString2(ByVal datein As Date) As String
		FormatTheDateString2 = CStr(datein)
		Try
			If SmarterIsDate(FormatTheDateString2) Then FormatTheDateString2 = VB.Format(FormatTheDateString2, "Short Date")
		Catch ex As System.Exception
			Logerrormessage("E1 - converting: " & CStr(datein) & "To date", "FormatTheDateString2")
			
		End Try
	End Function
	Public Function FormatTheDateStringShort(ByVal datein As Date) As String
		FormatTheDateStringShort = CStr(datein)
		Try
			If SmarterIsDate(FormatTheDateStringShort) Then FormatTheDateStringShort = VB.Format(FormatTheDateStringShort, "Short Date")
		Catch ex As System.Exception
			Logerrormessage("E1 - converting: " & CStr(datein) & "To date", "FormatTheDateStringShort")
			
		End Try

	End Function
	
	''' <summary>
	''' The registry value is compared case-insensitively, so "TRUE" also turns debugging on. Only
	''' "true" sets bDebugMessages, and any other value leaves bDebugMessages as it was.
	''' </summary>
	Public Sub Getdebuggingflag()
		
		
		
		Dim debuggingstring As String
		bDebugging = False
		debuggingstring = Getregistrysetting("debugging", "false")
		If LCase(debuggingstring) = "true" Then
			Logthis("debugging", "getdebuggingflag")
			bDebugging = True
			bDebugMessages = True
		Else
			Logthis("not debugging", "getdebuggingflag")
			
		End If
	End Sub
	''' <summary>
	''' Only lowercases the text and removes ordinary spaces. Tabs and other whitespace stay, so
	''' such text will not match the keys compared elsewhere.
	''' </summary>
	Public Function FixedUpText(ByRef instring As String) As String
		FNname = "FixedUpText"
		FixedUpText = instring
		
		Try
			
			FixedUpText = LCase(instring)
			FixedUpText = Replace(FixedUpText, " ", "")
		Catch ex As System.Exception
			Logerrormessage("E1", "FixedUpText")
			
		End Try
	End Function

	''' <summary>
	''' FormatCurrency uses the regional currency settings. If it throws, the error is logged and
	''' the original text is returned.
	''' </summary>
	Public Function FormatCurrencyxx(ByRef SymbolText As String) As String
		FNname = "FormatCurrencyxx"
		FormatCurrencyxx = SymbolText
		
		Try
			' This is a string comparison. Text sorting below "0" is returned without currency
			' formatting, except a negative amount such as "-5".
			If SymbolText < "0" AndAlso Left(SymbolText, 1) <> "-" Then
				Exit Function
			End If
			FormatCurrencyxx = FormatCurrency(SymbolText)
		Catch ex As System.Exception
			Logerrormessage("E1", "FormatCurrencyxx")
			
		End Try

	End Function
	''' <summary>
	''' Text sorting below a single space, and the exact word "none", give an empty value, so that
	''' slot in a tag is left blank.
	''' </summary>
	Public Function Gettagvalue(ByRef whichtype As String) As String
		FNname = "gettagvalue"

		If whichtype < " " Or whichtype = "none" Then
			Gettagvalue = ""
		Else
			Gettagvalue = whichtype
		End If
	End Function
	''' <summary>
	''' Sizes are matched by exact Double equality with the larger dimension given first. Swapped
	''' values such as (8.5, 11) therefore give "Custom", while (11.69, 8.27) gives the A4 label.
	''' </summary>
	Public Function Getpagedimensionsfromsize(ByVal pagesizex As Double, ByVal pagesizey As Double) As String

		Getpagedimensionsfromsize = "Custom"
		FNname = "getpagedimensionsfromsize"

		Select Case pagesizex
			Case 11
				If pagesizey = 8.5 Then
					Getpagedimensionsfromsize = "Letter Size(11 by 8.5 in)"
				End If
			Case 14
				If pagesizey = 8.5 Then
					Getpagedimensionsfromsize = "Legal Size(14 by 8.5 in)"
				End If
			Case 17
				If pagesizey = 11 Then
					Getpagedimensionsfromsize = "Ansi B(17 by 11 in)"
				End If
			Case 22
				If pagesizey = 17 Then
					Getpagedimensionsfromsize = "Ansi C(22 by 17 in)"
				End If
			Case 34
				If pagesizey = 22 Then
					Getpagedimensionsfromsize = "Ansi D(34 by 22 in)"
				End If
			Case 44
				If pagesizey = 34 Then
					Getpagedimensionsfromsize = "Ansi E(44 by 34 in)"
				End If
			Case 11.69
				If pagesizey = 8.27 Then
					Getpagedimensionsfromsize = "A4(29.7 by 21 cm)"
				End If
			Case 16.53
				If pagesizey = 11.69 Then
					Getpagedimensionsfromsize = "A3(42 by 29.7 cm)"
				End If
			Case 23.38
				If pagesizey = 16.93 Then
					Getpagedimensionsfromsize = "A2(59.4 by 43 cm)"
				End If
			Case 33.11
				If pagesizey = 23.38 Then
					Getpagedimensionsfromsize = "A1(84.1 by 59.4 cm)"
				End If
			Case 46.46
				If pagesizey = 33.11 Then
					Getpagedimensionsfromsize = "A0(118 by 84.1 cm)"
				End If
			Case 10.75
				If pagesizey = 7.25 Then
					Getpagedimensionsfromsize = "Executive Size(10.75 by 7.25 in)"
				End If
		End Select
	End Function
	''' <summary>
	''' Each unit is 200 ms. Values outside 0 to 10 become 5, so 3 waits 600 ms, -1 waits 1000 ms
	''' and 0 does not wait.
	''' </summary>
	Public Sub Waitloop(ByVal howlong As Integer)
		FNname = "waitloop"
		
		If howlong < 0 Or howlong > 10 Then howlong = 5
		howlong = howlong * 200
		
		If howlong > 0 Then System.Threading.Thread.Sleep(howlong)
	End Sub
	Public Sub PutOutSpiPercentageBar(ByRef tsk As Microsoft.Office.Interop.MSProject.Task, ByRef taskno As Integer)

		'=================================================================
		'Code Module:   MSProject Wizard
		'Function:      PutOutSPIPercentageBar
		'Inputs:        Task object, task number
		'Outputs:       None
		'Return Vals:   None
		'Actions:       Put out the SPI% bar
		'=================================================================
		
		
		
		Dim tpval As Double
		Try
            ' Any failure to refresh the milestone data for this task is ignored, and the bar is
            ' still output.
            objmilestones.refreshtask(taskno)

        Catch ex As System.Exception

        End Try
		FNname = "PutOutSPIPercentageBar"
		Logthis("1", "PutOutSPIPercentageBar")
		
		errortext = "start, taskno: " & CStr(taskno)
		' In date mode, the work is handed to PutOutSpiPercentageBarDate. Otherwise the task field
		' named by spibarstring is read, converted to a number and passed to SetSpi. Errors from
		' these calls are not caught here.
		If spibartype = "date" Then
			
			PutOutSpiPercentageBarDate(tsk, taskno)
		Else
			tpval = Smartstringtodouble(GetTaskValue(tsk, spibarstring))
			
			SetSpi(taskno, tpval)
		End If
		' The import count is increased for both bar types.
		NTotalTasksImported = NTotalTasksImported + 1
		errortext = "finish"
	End Sub

End Module
