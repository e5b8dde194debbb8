' Clears schedule objects, fills style arrays with default settings and writes debug log entries
' through objmilestones. clearoutschedule works on a late-bound schedule object and deletes its
' pages or, when it has no pages, its task lines. settoolboxsettings fills 72 slots of style
' arrays with defaults and then sets up 84 numbered symbology sets. Errors in both routines go to
' logerrormessage, and each logging routine swallows its own failures.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Math

Partial Module pcwizfns

	Public Sub clearoutschedule(ByRef scheduleobject As Object)
		
		Dim numberoflines As Integer
		
		Dim x As Integer
        Dim numberofpages As Integer

        pcwizmain.fnname = "clearoutschedule"

		logthis("1", "clearoutschedule")
		
		Try
			
			With scheduleobject
				numberofpages = SmartStringToInt(.getnumberofpages, 1)
				If numberofpages > 0 Then
					' Counting down from the highest page means any renumbering caused by a delete
					' touches only pages already handled. With 3 pages, the loop deletes 3, 2 and
					' then 1.
					For x = numberofpages To 1 Step -1
						' The page must be made current first, because the delete acts on the
						' current page.
						.setcurrentpage(x)
						.deletecurrentpage()
					Next 
				Else
					numberoflines = SmartStringToInt(.getnumberoflines, 1)
					' A schedule with one line or none keeps that line.
					If numberoflines > 1 Then
						For x = 1 To numberoflines
							.deletetaskline(x)
						Next 
					End If
				End If
			End With
		Catch ex As Exception
            Dim errstring As String = "E1"
            logerrormessage(errstring, "clearoutschedule")
        End Try
		
	End Sub
	
	Public Sub settoolboxsettings()
		
		Dim sheet As Integer
		Dim transparentlayer As Integer
		
		pcwizmain.fnname = "settoolboxsettings"
		
		Try
			
			'first fill in with general defaults
            For x = 1 To 72

                ' Every slot gets the same values. Connector fills are dark blue RGB(0,0,128),
                ' summary symbol fills are white, the other colours are black, the patterns are 1
                ' and the levels are 0.
                SummaryStartShape(x) = 123
                SummarystartColor(x) = RGB(0, 0, 0)
                summaryLevel(x) = 0
                SummaryConnectorFillColor(x) = RGB(0, 0, 128)
                SummaryConnectorLinePattern(x) = 1
                SummaryConnectorFillPattern(x) = 1
                SummaryConnectorlinecolor(x) = RGB(0, 0, 0)
                SummarySymbolLineColor(x) = RGB(0, 0, 0)
                SummarySymbolFillColor(x) = RGB(255, 255, 255)
                baselinesummarysymbolfillcolor(x) = RGB(255, 255, 255)
                baselinesummarysymbollineColor(x) = RGB(0, 0, 0)
                baselinesummaryconnectorfillColor(x) = RGB(0, 0, 0)
                baselinesummaryconnectorlineColor(x) = RGB(0, 0, 0)
                BaselineConnectorFillColor(x) = RGB(0, 0, 0)
                NormalSymbolFillColor(x) = RGB(0, 0, 0)
                BaselineSymbolFillColor(x) = RGB(0, 0, 0)
                BaselineConnectorLineColor(x) = RGB(0, 0, 0)
                NormalSymbolLineColor(x) = RGB(0, 0, 0)
                BaselineSymbolLineColor(x) = RGB(0, 0, 0)
                NormalstartColor(x) = RGB(0, 0, 0)
                NormalLevel(x) = 0
                NormalConnectorFillColor(x) = RGB(0, 0, 128)
                NormalConnectorLinePattern(x) = 1
                NormalConnectorFillPattern(x) = 1
                NormalConnectorLineColor(x) = RGB(0, 0, 0)
                NormalFinishColor(x) = RGB(0, 0, 0)
                BaselinestartColor(x) = RGB(0, 0, 0)
                BaselineLevel(x) = 0
                BaselineConnectorLinePattern(x) = 1
                BaselineConnectorFillPattern(x) = 1
                BaselineFinishColor(x) = RGB(0, 0, 0)
                BaselinesummaryStartColor(x) = RGB(0, 0, 0)
                BaselinesummaryLevel(x) = 0
                BaselinesummaryConnectorLinePattern(x) = 1
                BaselinesummaryConnectorFillPattern(x) = 1
                BaselinesummaryfinishColor(x) = RGB(0, 0, 0)
                NormalmilestoneColor(x) = RGB(0, 0, 0)
                BaselinemilestoneColor(x) = RGB(0, 0, 0)
            Next

            ' The set number runs from 1 to 84 in order of layer, then sheet. Layer 1 covers sets
            ' 1 to 14 and layer 2 covers sets 15 to 28, so layer 2, sheet 3 gives set 17.
            Dim sets As Integer = 0

            For transparentlayer = 1 To 6
                For sheet = 1 To 14
                    sets = sets + 1
                    setsymbologycolors(sets, transparentlayer)
                    setupsymbologysets(sets, sheet)
                Next
            Next

        Catch ex As Exception
            Dim errstring As String = "E1"
            logerrormessage(errstring, "settoolboxsettings")
        End Try
		
	End Sub
	
	Public Sub logerrormessage(ByRef msgstring As String, ByVal fnname As String)
		
		Dim entrystr As String
        ' For example, msgstring "E1" and fnname "settoolboxsettings" give " in function:
        ' settoolboxsettings E1".
        entrystr = " in function: " & fnname & " " & msgstring


        Try
			
			objmilestones.AddDebugLogEntry("******")
			objmilestones.AddDebugLogEntry(entrystr)
			' The description from the Visual Basic Err object is added only when it is longer
			' than 10 characters.
			If Len(Err.Description) > 10 Then
				objmilestones.AddDebugLogEntry("error string: " & Err.Description)
			End If

		Catch
			
		End Try

    End Sub

    Public Sub logthis(ByVal whattolog As String, ByVal functionX As String)

        ' Entries are written only while bDebugging is True.
        If bDebugging = True Then
            Try
                objmilestones.AddDebugLogEntry("logging: " & whattolog & " | fn: " & functionX)
            Catch
            End Try
        End If

    End Sub


    Public Sub logthis2(ByVal whattolog As String)

        Try
            ' This writes whether or not debugging is on, unlike logthis.
            objmilestones.AddDebugLogEntry(whattolog)

        Catch
        End Try

    End Sub

    Public Sub logseparator()
        ' The blank entry that follows puts an empty line under the dashes.
        logthis2(" ---------------------------------------------")
        logthis2(" ")
    End Sub
End Module
