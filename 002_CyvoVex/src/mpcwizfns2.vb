Option Strict Off
Option Explicit On

Module MPCWizFns2
	
	
    Public Function DhFirstDayInMonth(ByVal dtmDate As Date) As Date
		Logthis("1", "dhfirstdayinmonth")
		
		Try
			DhFirstDayInMonth = DateSerial(Year(dtmDate), Month(dtmDate), 1)
		Catch ex As Exception
			' If the date cannot be built, the input date is returned unchanged.
			DhFirstDayInMonth = dtmDate
		End Try
		
	End Function
	
	Public Function DhLastDayInMonth(ByVal dtmDate As Date) As Date
		Logthis("1", "dhlastdayinmonth")
		
		Try
			' Day 0 of the next month rolls back to the last day of this month, so a February date
			' in a leap year gives the 29th. Month 13 rolls into January of the next year.
			DhLastDayInMonth = DateSerial(Year(dtmDate), Month(dtmDate) + 1, 0)
		Catch ex As Exception
			DhLastDayInMonth = dtmDate
		End Try
		
	End Function
	
	
	
	Public Sub Shownewform(ByVal newformname As System.Windows.Forms.Form, ByRef oldform As System.Windows.Forms.Form)
        FNname = "shownewform"

        Logthis("1", "shownewform")

        ' The final options are set up before that form is made visible.
        If newformname.Name = "frmFinalOptions" Then
            FormWizardScheduleLayoutOptions.Initfinaloptions()
        End If

        Try
            If Not newformname.Visible Then
                newformname.Visible = True
            End If

            oldform.Visible = False

            ' The old form's position is stored, so each wizard screen opens where the last one
            ' was.
            If oldform.Left <> Milesxpos Then
                Milesxpos = SmarterC1INT(oldform.Left)
            End If

            If oldform.Top <> Milesypos Then
                Milesypos = SmarterC1INT(oldform.Top)
            End If

            ' Only X and Y are applied, so the zero width and height are ignored and the form
            ' keeps its size.
            newformname.SetBounds(SmarterC1INT(Milesxpos), SmarterC1INT(Milesypos), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

            newformname.BringToFront()

            newformname.TopMost = True
            newformname.Enabled = True
        Catch ex As Exception
            Logerrormessage("E1", "shownewform")
        End Try
		
	End Sub
	
	Public Sub Resetcolumns()
		FNname = "resetcolumns"

        MPCMainA.errortext = "start"
		
		' The first left column is always the name; every other slot is cleared to "none".
		columnleft(1) = "name"
		columnleft(2) = "none"
		columnleft(3) = "none"
		columnleft(4) = "none"
		columnleft(5) = "none"
		columnleft(6) = "none"
		columnleft(7) = "none"
		columnleft(8) = "none"
		columnleft(9) = "none"
		columnleft(10) = "none"
		columnright(1) = "none"
		columnright(2) = "none"
		columnright(3) = "none"
		columnright(4) = "none"
		columnright(5) = "none"
		columnright(6) = "none"
		columnright(7) = "none"
		columnright(8) = "none"
		columnright(9) = "none"
		columnright(10) = "none"
		
		MPCMainA.errortext = "finish"
		
	End Sub
	
	
	
    Public Function GetWorkString(ByRef minutesin As Double, ByRef flagx As Integer) As String
		FNname = "getworkstring"

        ' If an exception occurs first, the caller gets this single space back.
        GetWorkString = " "
		
        Try
            Dim decimalseparator, decimalstring, workstring15 As String
            Dim foundit As Boolean
            Dim workstring2 As Double

            decimalseparator = objproject.Application.DecimalSeparator

            ' A zero or negative HoursPerDay would break the day divisions, so it falls back to 8.
            ' At 8 hours a day, 960 minutes gives "2 d".
            If HoursPerDay < 1 Then
                HoursPerDay = 8
            End If

            decimalstring = "##########" & decimalseparator & "##"
            foundit = False

            Select Case defaultworkunits
                '3- minutes
                '5- hours
                '7- days
                '9- weeks

                Case 3
                    GetWorkString = minutesin & " m"
                    foundit = True
                Case 5
                    ' A flagx of 2 returns the bare number without the unit suffix.
                    If flagx <> 2 Then
                        workstring2 = System.Math.Round(minutesin / 60, 2)
                        GetWorkString = CStr(workstring2) & " h"
                    Else
                        workstring2 = System.Math.Round(minutesin / 60, 2)
                        GetWorkString = CStr(workstring2)
                    End If
                    foundit = True
                Case 7
                    If flagx <> 2 Then
                        workstring2 = minutesin / 60 / HoursPerDay
                        workstring2 = System.Math.Round(workstring2, 2)
                        GetWorkString = CStr(workstring2) & " d"
                    Else
                        workstring2 = minutesin / 60 / HoursPerDay
                        workstring2 = System.Math.Round(workstring2, 2)
                        GetWorkString = CStr(workstring2)
                    End If
                    foundit = True
                Case 9
                    If flagx <> 2 Then
                        workstring2 = minutesin / 60 / HoursPerDay
                        workstring2 = System.Math.Round(workstring2, 2)
                        GetWorkString = CStr(workstring2) & " w"
                    Else
                        workstring2 = minutesin / 60 / HoursPerDay
                        workstring2 = System.Math.Round(workstring2, 2)
                        GetWorkString = CStr(workstring2)
                    End If
                    foundit = True
            End Select

            ' An unknown unit code is shown as days and is not rounded.
            If Not foundit Then
                If flagx <> 2 Then
                    workstring2 = minutesin / 60 / HoursPerDay
                    GetWorkString = CStr(workstring2) & " d"
                Else
                    workstring2 = minutesin / 60 / HoursPerDay
                    GetWorkString = CStr(workstring2)
                End If
            End If

            ' Remove leading and trailing spaces.
            GetWorkString = Trim(Replace(GetWorkString, ".", decimalseparator))

        Catch ex As Exception
            Logerrormessage("1", "GetWorkString")
        End Try
		
	End Function
	
    Public Function GetWBSString(ByRef taskuniqueid As Integer, ByRef taskid As Integer) As String
        '*********************************************
        FNname = "getwbsstring"
        '*********************************************

        Try
            ' Before version 10, or with a negative unique ID, the task is looked up by taskid. On
            ' any error the result is an empty string.
            If msprojectversion < 10 Or taskuniqueid < 0 Then
                GetWBSString = objproject.Tasks.Item(taskid).WBS
            Else
                GetWBSString = objproject.Tasks(taskuniqueid).WBS
            End If
        Catch ex As Exception
            GetWBSString = ""
            Logerrormessage("1", "GetWBSString")
        End Try

    End Function
	
End Module
