' A wizard step that sets up a stoplight column: whether it is shown, its heading, and which rule
' drives it (one number field, two number fields, two date fields, or a status field). Load reads
' the saved choices through getregistrysetting into shared variables. It then sets the check box
' and type buttons to match and fills the two field boxes from datefieldlist or numberfieldlist.
' The type-button handlers ignore events until bStopsInitialized is set near the end of Load, so
' Load fills the boxes itself. Each navigation handler first calls getstoplightinfo, which copies
' the choices back to shared variables and saves them, before showing another form or building the
' chart.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices

Friend Class frmstops
	Inherits System.Windows.Forms.Form
	

    ''' <summary>
    ''' HTML Help command codes for the uCommand argument; only HH_HELP_CONTEXT is passed below,
    ''' where dwData carries the context number.
    ''' </summary>
    Const HH_DISPLAY_TOPIC As Integer = &H0
    Const HH_HELP_CONTEXT As Integer = &HF

    Private bspecialdropdownset As Boolean

    ''' <summary>
    ''' ANSI entry point of HHCtrl.ocx; the help file name is marshalled as a by-reference VB
    ''' string, and the caller narrows the window handle to a 32-bit integer.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
	
	Private Sub Back_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBack.Click
		
		' Does nothing until Load has completed; after that the current choices are saved before
		' FrmDataGraph2 is shown.
		If bStopsInitialized = False Then Exit Sub
		
		
		getstoplightinfo()
		pcwizfns.shownewform(FrmDataGraph2, Me)
		
	End Sub
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
		
		' Cleanup also runs from FormClosed, so cancelling and closing the window share the same
		' teardown.
		If bStopsInitialized = False Then Exit Sub
		
		Cleanup()
	End Sub
	
	Private Sub ColumnHeading_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbColumnHeading.Leave
		
		If bStopsInitialized = False Then Exit Sub
		
		
		' A heading needs at least two characters to re-enable the type buttons; for example "A"
		' leaves them as they are, while "AB" enables them.
		If Len(tbColumnHeading.Text) > 1 Then
			showcontrols((True))
		End If
		
	End Sub
	
	''' <summary>
	''' Selecting the two-date type shows Picture1, lists the date fields in both boxes and restores
	''' the saved date pair; unchecking also raises this event, but the Checked test skips it.
	''' </summary>
	Private Sub CompareTwoDateColumns_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbCompareTwoDateColumns.CheckedChanged
		
		If bStopsInitialized = False Then Exit Sub
		
		If eventSender.Checked Then
			Picture1.Visible = True
			Picture2.Visible = False
			Statusfieldpicture.Visible = False
			
			If rbCompareTwoDateColumns.Checked Then
				stoplighttype = "CompareTwoDateColumns"
				rbSingleNumber.Checked = False
				rbCompareTwoNumberColumns.Checked = False
			End If
			
			setstoplightdatefields()
			
			cbstoplightA.Enabled = True
			cbstoplightB.Enabled = True
			showcontrols((True))
			' Restores the date pair last kept by getstoplightinfo or Load, so switching to
			' another type and back keeps each type's own choice.
			cbstoplightA.Text = stoplightdatefieldA
			cbstoplightB.Text = stoplightdatefieldB
		End If
		
	End Sub
	
	''' <summary>
	''' Same pattern as the two-date handler, but both boxes are filled from numberfieldlist and the
	''' saved number pair is restored.
	''' </summary>
	Private Sub CompareTwoNumberColumns_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbCompareTwoNumberColumns.CheckedChanged
		
		If bStopsInitialized = False Then Exit Sub
		
		If eventSender.Checked Then
			
			Picture1.Visible = True
			Picture2.Visible = False
			Statusfieldpicture.Visible = False
			If rbCompareTwoNumberColumns.Checked Then
				stoplighttype = "CompareTwoNumberColumns"
				rbSingleNumber.Checked = False
				rbCompareTwoDateColumns.Checked = False
			End If
			
			setstoplightnumberfields()
			
			cbstoplightA.Enabled = True
			cbstoplightB.Enabled = True
			showcontrols((True))
			cbstoplightA.Text = stoplightnumberfieldA
			cbstoplightB.Text = stoplightnumberfieldB
		End If
		
		
	End Sub
	
	''' <summary>
	''' The single-number type uses only box A and shows Picture2 instead of Picture1; box B is
	''' disabled, and getstoplightinfo later stores "none" as the second number field.
	''' </summary>
	Private Sub SingleNumber_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbSingleNumber.CheckedChanged
		
		If bStopsInitialized = False Then Exit Sub
		
		If eventSender.Checked Then
			
			Picture1.Visible = False
			Picture2.Visible = True
			Statusfieldpicture.Visible = False
			
			If rbSingleNumber.Checked Then
                Stoplighttype = "SingleNumber"
				rbCompareTwoDateColumns.Checked = False
				rbCompareTwoNumberColumns.Checked = False
                cbstoplightA.Enabled = True
                cbstoplightB.Enabled = False
			End If
			
			setstoplightnumberfields()
			
			showcontrols((True))
			
			cbstoplightA.Text = stoplightnumberfieldA
			
		End If
		
	End Sub
	
	Private Sub Finish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnFinish.Click
		
		' The form is hidden before the initialization test, so even an early click hides it,
		' though nothing is then saved or built.
		Me.Hide()
		
		If bStopsInitialized = False Then Exit Sub
		
		getstoplightinfo()
		
		' Stores the "pspass" setting before MakeMPchart runs.
		saveregistrysetting("pspass", "pass2")
		
		MakeMPchart()
		
	End Sub
	
	Private Sub Image10_Click()
		
	End Sub
	
    Private Sub frmstops_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Cleanup()
    End Sub

    Private Sub stops_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim keyname As String
        Dim defaultvalue As String

        Try
            ' Only the location is applied (BoundsSpecified.Location), so the zero width and
            ' height are ignored.
            Me.SetBounds(Milesxpos, Milesypos, 0, 0, BoundsSpecified.Location)

            Picture2.Visible = False
            Picture1.Visible = True
            Statusfieldpicture.Visible = False

            ' Each saved choice falls back to "none", or "Stoplight" for the title, when no
            ' setting is stored; this stage has its own Try so a failure is logged as stage "1"
            ' and the later stages still run.
            keyname = "stoplightdatefielda"
            defaultvalue = "none"
            stoplightdatefieldA = getregistrysetting(keyname, defaultvalue)

            keyname = "stoplightdatefieldB"
            defaultvalue = "none"
            stoplightdatefieldB = getregistrysetting(keyname, defaultvalue)

            keyname = "stoplightnumberfieldA"
            defaultvalue = "none"
            stoplightnumberfieldA = getregistrysetting(keyname, defaultvalue)

            keyname = "stoplightnumberfieldB"
            defaultvalue = "none"
            stoplightnumberfieldB = getregistrysetting(keyname, defaultvalue)

            keyname = "ganttstoplighttitle"
            defaultvalue = "Stoplight"
            ganttstoplighttitle = getregistrysetting(keyname, defaultvalue)

            keyname = "Stoplighttype"
            defaultvalue = "none"
            Stoplighttype = getregistrysetting(keyname, defaultvalue)

        Catch ex As Exception
            logerrormessage("stops load", "1")
        End Try

        Try
            ' A type of "none" means the stoplight is off: the column flag is 0, the box unchecked
            ' and every type button disabled; any other value turns them all on.
            If Stoplighttype = "none" Then
                rbBasedonstatus.Enabled = False
                ganttaddstoplightcolumn = 0
                rbSingleNumber.Enabled = False
                rbCompareTwoDateColumns.Enabled = False
                rbCompareTwoNumberColumns.Enabled = False
                ' Where this changes the box, both check box handlers run at once, since neither
                ' waits for bStopsInitialized.
                Stoplight.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                ganttaddstoplightcolumn = 1
                rbBasedonstatus.Enabled = True
                rbSingleNumber.Enabled = True
                rbCompareTwoDateColumns.Enabled = True
                rbCompareTwoNumberColumns.Enabled = True
                Stoplight.CheckState = System.Windows.Forms.CheckState.Checked
            End If

        Catch ex As Exception
            logerrormessage("stops load", "2")
        End Try

        Try
            ' Matching is on the lower-cased type, so "SingleNumber" as saved by the buttons
            ' matches. Because bStopsInitialized is still False, setting a type button's Checked
            ' does not run its handler, so each case fills the boxes itself.
            Select Case (LCase(Stoplighttype))


                Case "singlenumber"

                    rbSingleNumber.Checked = True
                    setstoplightnumberfields()
                    cbstoplightA.Text = GetFullUpperCaseText(stoplightnumberfieldA, stoplightnumberfieldA)
                    ' Single-number mode shows "none" in box B, the same value getstoplightinfo
                    ' saves for it.
                    cbstoplightB.Text = "none"
                    cbstoplightA.Enabled = True

                Case "comparetwonumbercolumns"

                    rbCompareTwoNumberColumns.Checked = True
                    setstoplightnumberfields()
                    cbstoplightA.Text = GetFullUpperCaseText(stoplightnumberfieldA, stoplightnumberfieldA)
                    cbstoplightB.Text = GetFullUpperCaseText(stoplightnumberfieldB, stoplightnumberfieldB)
                    cbstoplightA.Enabled = True
                    cbstoplightB.Enabled = True

                Case "comparetwodatecolumns"

                    setstoplightdatefields()
                    rbCompareTwoDateColumns.Checked = True
                    cbstoplightA.Text = GetFullUpperCaseText(stoplightdatefieldA, stoplightdatefieldA)
                    cbstoplightB.Text = GetFullUpperCaseText(stoplightdatefieldB, stoplightdatefieldB)
                    cbstoplightA.Enabled = True
                    cbstoplightB.Enabled = True

                Case "basedonstatus"
                    ' Checking this button runs Basedonstatus_CheckedChanged even now, because
                    ' that handler has no initialization guard; it disables both field boxes and
                    ' sets Stoplighttype.
                    rbBasedonstatus.Checked = True
                    Picture1.Visible = False
                    Picture2.Visible = False
                    Statusfieldpicture.Visible = True


            End Select

        Catch ex As Exception
            logerrormessage("stops load", "3")
        End Try

        tbColumnHeading.Text = ganttstoplighttitle

        ' Set only after every control is filled, so the Checked changes made above did not reach
        ' the type-button handlers.
        bStopsInitialized = True

        refreshpictures()

    End Sub


    Private Sub MainMenuButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMainMenu.Click

        Try
            getstoplightinfo()
            ' Choices are saved before leaving; if anything throws, it is logged as E1 and the
            ' Hide call is skipped.
            pcwizfns.shownewform(frmMainWindow, Me)
            Me.Hide()

        Catch ex As Exception
            logerrormessage("E1", "frmStops-MainMenuButton_Click")

        End Try


    End Sub
	
	Private Sub NextButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNext.Click
        Try

            getstoplightinfo()


            pcwizfns.shownewform(frmTitle, Me)

            Me.Hide()

        Catch ex As Exception
            logerrormessage("E1", "frmStops-Next")

        End Try

    End Sub
	
	''' <summary>
	''' Copies the heading and both boxes into shared ganttstoplight variables and updates only the
	''' field pair for the checked type. It then saves all six settings so the next Load restores
	''' them. For example, in two-number mode with boxes "Cost" and "Budget", the number pair
	''' becomes those names while the date pair keeps its earlier values.
	''' </summary>
	Private Sub getstoplightinfo()
		
		'Save updated value:
		
		ganttstoplighttitle = tbColumnHeading.Text

        ' These five variables take box text whatever the type: 1, 3 and 5 get box A, while 2 and
        ' 4 get box B.
        ganttstoplight1 = cbstoplightA.Text
        ganttstoplight2 = cbstoplightB.Text

        ganttstoplight3 = cbstoplightA.Text
        ganttstoplight4 = cbstoplightB.Text

        ganttstoplight5 = cbstoplightA.Text


        If rbSingleNumber.Checked Then
            stoplightnumberfieldA = cbstoplightA.Text
            stoplightnumberfieldB = "none"
        End If

        If rbCompareTwoNumberColumns.Checked Then
            stoplightnumberfieldA = cbstoplightA.Text
            stoplightnumberfieldB = cbstoplightB.Text
        End If

        If rbCompareTwoDateColumns.Checked Then
            stoplightdatefieldA = cbstoplightA.Text
            stoplightdatefieldB = cbstoplightB.Text
        End If

        saveregistrysetting("stoplightdatefieldA", stoplightdatefieldA)
        ' Stoplighttype is saved as the handlers last set it; it is not read from the buttons
        ' here.
        saveregistrysetting("stoplighttype", Stoplighttype)
        saveregistrysetting("stoplightdatefieldB", stoplightdatefieldB)
        saveregistrysetting("stoplightnumberfieldA", stoplightnumberfieldA)
        saveregistrysetting("stoplightnumberfieldB", stoplightnumberfieldB)
        saveregistrysetting("ganttstoplighttitle", ganttstoplighttitle)

    End Sub
	
	''' <summary>
	''' Both boxes are cleared first so repeated calls do not duplicate items, then filled with
	''' every non-empty entry of datefieldlist from index 0 to its upper bound.
	''' </summary>
	Public Sub setstoplightdatefields()
		
		Dim lastcolumn As Integer
		
		fnname = "setdatefields"
		lastcolumn = UBound(datefieldlist)
		
		cbstoplightA.Items.Clear()
		cbstoplightB.Items.Clear()


        For J As Integer = 0 To lastcolumn
            If Not datefieldlist(J) = vbNullString Then cbstoplightA.Items.Add(datefieldlist(J))
            If Not datefieldlist(J) = vbNullString Then cbstoplightB.Items.Add(datefieldlist(J))

        Next
		
	End Sub
	
	''' <summary>
	''' Starts at index 1 and stops at the first Nothing entry in numberfieldlist, so entries after
	''' a gap are not listed; the upper limit is taken from datefieldlist.
	''' </summary>
	Public Sub setstoplightnumberfields()
		
		Dim lastcolumn As Integer
		
		lastcolumn = UBound(datefieldlist)
		
		cbstoplightA.Items.Clear()
        cbstoplightB.Items.Clear()


        For J As Integer = 1 To lastcolumn
            If numberfieldlist(J) Is Nothing Then Exit Sub
            cbstoplightA.Items.Add(numberfieldlist(J))
            cbstoplightB.Items.Add(numberfieldlist(J))

        Next
		
	End Sub
	
	''' <summary>
	''' Callers pass ((True)), which wraps the value in an expression, so the ByRef parameter
	''' receives a temporary copy. Only the three field-based type buttons change here;
	''' rbBasedonstatus is left as it is.
	''' </summary>
	Private Sub showcontrols(ByRef conditionx As Boolean)
		If conditionx = True Then
			rbCompareTwoDateColumns.Enabled = True
			rbCompareTwoNumberColumns.Enabled = True
			rbSingleNumber.Enabled = True
			Exit Sub
		End If
		
		rbCompareTwoDateColumns.Enabled = False
		rbCompareTwoNumberColumns.Enabled = False
		rbSingleNumber.Enabled = False
	End Sub
	
	Private Sub Helpbutton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		HtmlHelp(Me.Handle.ToInt32, helpfilename, HH_HELP_CONTEXT, 18)
		
	End Sub
	
	''' <summary>
	''' Runs alongside Stoplight_CheckedChanged for the same box. It sets ganttaddstoplightcolumn,
	''' shows or hides column nextrightcolumn of objmilestonestemp and toggles the type buttons;
	''' exceptions are dropped without logging. The heading box is enabled on check but left
	''' unchanged on uncheck.
	''' </summary>
	Private Sub Stoplight_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Stoplight.CheckStateChanged
		
		Try

            If Stoplight.CheckState = System.Windows.Forms.CheckState.Checked Then
                ganttaddstoplightcolumn = 1
                objmilestonestemp.setcolumnproperty(nextrightcolumn, "hidden", "no")
                tbColumnHeading.Enabled = True
                showcontrols((True))

            Else
                objmilestonestemp.setcolumnproperty(nextrightcolumn, "hidden", "yes")
                showcontrols((False))
                ganttaddstoplightcolumn = 0


            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clearing the box sets Stoplighttype to "none", so the next Load starts unchecked. Checking
    ''' it again takes the type from the type button that is still selected, if any.
    ''' </summary>
    Private Sub Stoplight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stoplight.CheckedChanged

        Try

            ' Only columns 11 through 20 are touched; for example, nextrightcolumn = 10 logs and
            ' returns before refreshpictures runs.
            If nextrightcolumn < 11 Or nextrightcolumn > 20 Then
                logerrormessage("0", "Stoplight_CheckedChanged")
                Exit Sub
            End If

            If Stoplight.CheckState = System.Windows.Forms.CheckState.Checked Then
                ' A saved type is kept; only "none" is replaced by the selected button, and if no
                ' button is selected it stays "none".
                If Stoplighttype = "none" Then
                    If rbSingleNumber.Checked Then
                        Stoplighttype = "SingleNumber"
                    ElseIf rbCompareTwoNumberColumns.Checked Then
                        Stoplighttype = "CompareTwoNumberColumns"
                    ElseIf rbCompareTwoDateColumns.Checked Then
                        Stoplighttype = "CompareTwoDateColumns"
                    ElseIf rbBasedonstatus.Checked Then
                        Stoplighttype = "basedonstatus"
                    End If
                End If
                rbSingleNumber.Enabled = True
                rbCompareTwoDateColumns.Enabled = True
                rbCompareTwoNumberColumns.Enabled = True
                rbBasedonstatus.Enabled = True
                objmilestonestemp.setcolumnproperty(nextrightcolumn, "hidden", "no")
            Else
                Stoplighttype = "none"
                rbSingleNumber.Enabled = False
                rbCompareTwoDateColumns.Enabled = False
                rbCompareTwoNumberColumns.Enabled = False
                rbBasedonstatus.Enabled = False
                objmilestonestemp.setcolumnproperty(nextrightcolumn, "hidden", "yes")
            End If

        Catch ex As Exception
            logerrormessage("E3", "Stoplight_CheckedChanged")
        End Try

        ' Runs after any toggle with the column in range, even when the Try above caught an error.
        refreshpictures()

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub HelpMePlease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The topic number is set on the shared HelpTopicNumber before showthehelp is called with
        ' this form.
        HelpTopicNumber = 72
        showthehelp(Me)
    End Sub

    ''' <summary>
    ''' Runs on any change of this button's checked state, without testing which way it went or
    ''' whether Load has finished; it disables both field boxes and shows only Statusfieldpicture.
    ''' </summary>
    Private Sub Basedonstatus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBasedonstatus.CheckedChanged

        Try

            cbstoplightA.Enabled = False
            cbstoplightB.Enabled = False
            Picture1.Visible = False
            Picture2.Visible = False
            Statusfieldpicture.Visible = True
            Stoplighttype = "basedonstatus"
        Catch ex As Exception
            logerrormessage("E3", "Stoplight_Basedonstatus_CheckedChanged")

        End Try

    End Sub

    Private Sub ColumnHeading_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbColumnHeading.TextChanged

    End Sub
End Class
