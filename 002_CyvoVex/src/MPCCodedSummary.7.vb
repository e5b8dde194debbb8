' Splits lines of "code title" text into the shared tasknamecodelist and tasknamelist arrays and
' looks titles up by code. Each parser sets numberoftasknames, which bounds the lookup loop, so a
' parse must run before gettasktitle.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module MPCCodedSummary
	
	''' <summary>
	''' Highest index filled by the last parse.
	''' </summary>
	Private numberoftasknames As Integer
	
	Public Sub getDynamicRolluptitles()
		Dim rollupnames() As String
		Dim names1() As String
		Dim rollupnames1() As String
		Dim jan As Integer
		pcwizmain.setfunctionnamefordebug("getDynamicRolluptitles")

		rollupnames1 = Split(Codenamesx, vbCr, 2)
		If UBound(rollupnames1) < 0 Then
			Exit Sub
		End If
		names1 = Split(Codenamesx, vbCr)
		numberoftasknames = UBound(names1)

		For jan = 0 To numberoftasknames
			' A limit of 2 keeps spaces inside the title, so "A1 Site work" gives code "A1" and
			' title "Site work".
			rollupnames = Split(names1(jan), " ", 2)
			' A line with no space, such as "A1", stores an empty code and title.
			If UBound(rollupnames) < 1 Then
				tasknamecodelist(jan) = ""
				tasknamelist(jan) = ""
			Else
				tasknamecodelist(jan) = rollupnames(0)
				tasknamelist(jan) = rollupnames(1)
			End If
		Next jan

	End Sub
	Public Sub gettitles(ByRef svalue As String)
		Dim rollupnames() As String
		Dim namelist() As String
		Dim newline As String
		Dim j As Integer
		pcwizmain.setfunctionnamefordebug("gettitles")

		newline = vbCrLf
		' Splits on CR+LF, whereas getDynamicRolluptitles splits on CR alone.
		namelist = Split(svalue, newline)
		numberoftasknames = UBound(namelist)
		For j = 0 To numberoftasknames
			rollupnames = Split(namelist(j), " ", 2)
			If UBound(rollupnames) < 1 Then
				tasknamecodelist(j) = ""
				tasknamelist(j) = ""
			Else
				tasknamecodelist(j) = rollupnames(0)
				tasknamelist(j) = rollupnames(1)
			End If
		Next 
	End Sub

	Public Function gettasktitle(ByRef types As String) As String
		Dim L As Integer

		gettasktitle = ""
		For L = 0 To numberoftasknames
			' Comparison ignores case and stops at the first match; no match returns "".
			If LCase(types) = LCase(tasknamecodelist(L)) Then
				gettasktitle = tasknamelist(L)
				Exit For
			End If
		Next L

	End Function

End Module
