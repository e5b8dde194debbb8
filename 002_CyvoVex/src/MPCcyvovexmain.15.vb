' Turns a task's schedule performance index into a percent complete on the grid object held in
' objmilestones, and sizes that grid for a task count. Both routines call that object late-bound,
' so it must be set first, and both log and swallow any exception. bIsFileXML decides where the
' status date comes from.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module MPCcyvovexmain
	Public objmilestones As Object
	Public bIsFileXML As Boolean
	
	Public Sub SetSpi(ByRef ntask As Integer, ByRef spi As Double)
		MPCWizMain.FNname = "SetSpi"
		MPCWizFns.Logthis("1", "SetSpi")
		
		Dim spcp, prevspcp, fudgefactor As Double
		Dim nsymbols As Integer
		Dim taskstartdate, taskenddate, todaydate As String
		Dim remdur, totdur As Integer
		Dim fndstartloc As Integer
		Dim oldfactor As Double
		
		Try
			With objmilestones
				nsymbols = SmartStringToInt(.getnumberofsymbolsinline(ntask), 0)
				If nsymbols < 2 Then Exit Sub
				taskstartdate = .gettaskstartdate(ntask)
				taskenddate = .gettaskenddate(ntask)
				If bIsFileXML Then
					todaydate = .MilesXMLGetProjectStatusDate()
				Else
					todaydate = CStr(MPCWizMain.objproject.statusdate)
				End If

				If Not SmarterIsDate(todaydate) Then todaydate = .getcurrentdate()
				prevspcp = Smartstringtodouble(.getpercentcomplete(ntask))
				If Len(taskstartdate) < 3 Then Exit Sub
				' A status date before the start gives negative elapsed days, which end up as 0 percent.
				totdur = SmarterC1INT(DateDiff("d", CDate(taskstartdate), CDate(todaydate)))
				' With totdur 10 and spi 0.8 this is 2.
				oldfactor = totdur - (spi * totdur)
				' Unlike totdur, this is the whole span from start to end, taken in either date
				' order.
				remdur = SmarterC1INT(Math.Abs(DateDiff("d", CDate(taskenddate), CDate(taskstartdate))))
				If remdur < 1 Then Exit Sub
				' Example: start to status date 10 days, start to end 20 days and spi 0.8 give a
				' factor of 0.5, a fraction of 0.4 and a stored value of 40.00.
				fudgefactor = totdur / remdur
				fndstartloc = InStr(1, CStr(spi), "&")
				If fndstartloc > 0 Then spi = Smartstringtodouble(Left(CStr(spi), fndstartloc - 1))
				spcp = fudgefactor * spi
				If spcp > 1 Then spcp = 1
				If spcp < 0 Then spcp = 0
				' The result is read as a fraction and scaled to a percent, so 0.5
				' becomes 50.
				spcp = CDbl(spcp) * 100
				' Rounds to two decimals by formatting and parsing back.
				spcp = Smartstringtodouble(Format(spcp, "0.00"))
				If spcp <= 100 Then
					.setpercentcomplete(ntask, spcp)
				End If
				' Columns 11 to 15 receive the intermediate figures alongside the percent.
				.putcell(ntask, 11, remdur)
				.putcell(ntask, 12, totdur)
				.putcell(ntask, 13, fudgefactor)
				.putcell(ntask, 14, spcp)
				.putcell(ntask, 15, oldfactor)
			End With
		Catch ex As Exception
			Logerrormessage("E1", "setspi")
		End Try
	End Sub
	
	Public Sub AllocTaskMemory(ByVal numberoftasks As Integer)
		MPCWizMain.FNname = "AllocTaskMemory"
		MPCWizFns.Logthis("1", "AllocTaskMemory")
		Try
			With objmilestones
				' A zero or negative count leaves the grid untouched.
				If numberoftasks <= 0 Then Exit Sub

				MPCWizMain.FNname = "AllocTaskMemory"
				Refreshstatusform("Allocating memory, ESC to cancel")

				.SetMaxAllocatedTask(numberoftasks)
				Waitloop(2)

				.PutCell(numberoftasks, 15, " . ")
				.setcurrentpage(1)
				.refresh()
			End With ' objmilestones
		Catch ex As Exception
			Logerrormessage("E1", "alloctaskmemory")
		End Try
	End Sub
End Module
