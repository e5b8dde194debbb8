' Provides month-boundary date helpers and a routine that swaps one wizard form for another at the
' same screen spot. The old form's position is kept in the shared Milesxpos and Milesypos values,
' which the new form then takes.
Option Strict Off
Option Explicit On

Module MPCWizFns2
	
	
    Public Function DhFirstDayInMonth(ByVal dtmDate As Date) As Date
		Logthis("1", "dhfirstdayinmonth")
		
		Try
			DhFirstDayInMonth = DateSerial(Year(dtmDate), Month(dtmDate), 1)
		Catch ex As Exception
			' On any failure the input date is returned unchanged.
			DhFirstDayInMonth = dtmDate
		End Try
		
	End Function
	
	Public Function DhLastDayInMonth(ByVal dtmDate As Date) As Date
		Logthis("1", "dhlastdayinmonth")
		
		Try
			' Day 0 of the next month rolls back to this month's last day, so February in a leap
			' year gives the 29th, and December's month 13 rolls into the next year.
			DhLastDayInMonth = DateSerial(Year(dtmDate), Month(dtmDate) + 1, 0)
		Catch ex As Exception
			DhLastDayInMonth = dtmDate
		End Try
		
	End Function
	
	
	
	Public Sub Shownewform(ByVal newformname As System.Windows.Forms.Form, ByRef oldform As System.Windows.Forms.Form)
        FNname = "shownewform"

        Logthis("1", "shownewform")

        ' Matched by the form's Name, this form runs Initfinaloptions before it is shown.
        If newformname.Name = "FormWizardScheduleLayoutOptions" Then
            FormWizardScheduleLayoutOptions.Initfinaloptions()
        End If

        Try
            If Not newformname.Visible Then
                newformname.Visible = True
            End If

            oldform.Visible = False

            ' The old form's position is stored so the new form appears where the old one was.
            If oldform.Left <> Milesxpos Then
                Milesxpos = SmarterC1INT(oldform.Left)
            End If

            If oldform.Top <> Milesypos Then
                Milesypos = SmarterC1INT(oldform.Top)
            End If

            ' BoundsSpecified limits this to X and Y, so the zero width and height are ignored.
            newformname.SetBounds(SmarterC1INT(Milesxpos), SmarterC1INT(Milesypos), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

            newformname.BringToFront()

            newformname.TopMost = True
            newformname.Enabled = True
        Catch ex As Exception
            Logerrormessage("E1", "shownewform")
        End Try
		
	End Sub
	
	
	
	
	
	
End Module
