' This code is one step of a wizard that decides whether a stoplight column is added and how its
' colour is worked out: from one number field, two number fields, two date fields, or status. Load
' reads the saved choices through MPCWizMain's registry helpers, sets the check box and option
' buttons, and fills the two field combo boxes from MPCWizMain's field lists. Load sets
' MPCWizMain.bStopsInitialized last, and most handlers return early until that flag is set. Back,
' Next, Finish and Main Menu all call Getstoplightinfo first, which copies the controls into
' MPCWizMain fields and saves them, and only then move on. Every setting is shared with other
' forms through MPCWizMain.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Partial Public Class FormWizardStoplights
    Inherits Form

    ''' <summary>
    ''' HTML Help command codes passed as uCommand; HH_HELP_CONTEXT asks the viewer to open the
    ''' topic mapped to the numeric id given in dwData.
    ''' </summary>
    Private Const HH_DISPLAY_TOPIC As Integer = &H0

    Private Const HH_HELP_CONTEXT As Integer = &HF

    Private ReadOnly bspecialdropdownset As Boolean

    ''' <summary>
    ''' Binds the ANSI entry point of the HTML Help control, so pszFile is marshalled as an ANSI
    ''' string.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (hWndCaller As Integer, ByVal pszFile As String, uCommand As Integer, ByVal dwData As Integer) As Integer

    Private Sub Back_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        ' Before Load finishes, Cancel does nothing, so the wizard cannot be torn down halfway
        ' through setup.
        If Not MPCWizMain.bStopsInitialized Then Return
        MPCWizMain.CleanupAndEnd()
    End Sub

    Private Sub ColumnHeading_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) _
        Handles TBColumnHeading.Leave
        If Not MPCWizMain.bStopsInitialized Then Return
        ' Only a heading longer than one character re-enables the three field-based options; for
        ' example "A" leaves them as they were and "Go" enables them. The status option is not
        ' touched.
        If Len(TBColumnHeading.Text) > 1 Then Showcontrols(True)
    End Sub

    Private Sub CompareTwoDateColumns_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) _
        Handles RBCompareTwoDateColumns.CheckedChanged
        If Not MPCWizMain.bStopsInitialized Then Return
        ' eventSender is read late-bound (Option Strict Off), and the body runs only for the
        ' button that became checked, not for the one being unchecked.
        If eventSender.Checked Then
            Picture1.Visible = True
            Picture2.Visible = False
            PICStatusfield.Visible = False

            ' The other two options are cleared by hand so that only one option and Stoplighttype
            ' stay in step.
            If RBCompareTwoDateColumns.Checked Then
                MPCWizMain.Stoplighttype = "CompareTwoDateColumns"
                RBSingleNumber.Checked = False
                RBCompareTwoNumberColumns.Checked = False
            End If

            ' The lists are refilled before the saved date fields are written back, so the
            ' remembered names show in the freshly filled boxes.
            Setstoplightdatefields()
            CBstoplightA.Enabled = True
            CBstoplightB.Enabled = True
            Showcontrols(True)
            CBstoplightA.Text = MPCWizMain.stoplightdatefieldA
            CBstoplightB.Text = MPCWizMain.stoplightdatefieldB
        End If
    End Sub

    Private Sub CompareTwoNumberColumns_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) _
        Handles RBCompareTwoNumberColumns.CheckedChanged
        If Not MPCWizMain.bStopsInitialized Then Return
        If eventSender.Checked Then
            Picture1.Visible = True
            Picture2.Visible = False
            PICStatusfield.Visible = False
            If RBCompareTwoNumberColumns.Checked Then
                MPCWizMain.Stoplighttype = "CompareTwoNumberColumns"
                RBSingleNumber.Checked = False
                RBCompareTwoDateColumns.Checked = False
            End If
            ' Number comparison uses the same two boxes as dates but fills them from the number
            ' field list.
            Setstoplightnumberfields()
            CBstoplightA.Enabled = True
            CBstoplightB.Enabled = True
            Showcontrols(True)
            CBstoplightA.Text = MPCWizMain.stoplightnumberfieldA
            CBstoplightB.Text = MPCWizMain.stoplightnumberfieldB
        End If
    End Sub

    Private Sub SingleNumber_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) _
        Handles RBSingleNumber.CheckedChanged
        If Not MPCWizMain.bStopsInitialized Then Return

        If eventSender.Checked Then
            Picture1.Visible = False
            Picture2.Visible = True
            PICStatusfield.Visible = False
            ' A single number needs only one field, so box B is disabled and only box A gets its
            ' saved value back.
            If RBSingleNumber.Checked Then
                MPCWizMain.Stoplighttype = "SingleNumber"
                RBCompareTwoDateColumns.Checked = False
                RBCompareTwoNumberColumns.Checked = False
                CBstoplightA.Enabled = True
                CBstoplightB.Enabled = False
            End If
            Setstoplightnumberfields()
            Showcontrols(True)
            CBstoplightA.Text = MPCWizMain.stoplightnumberfieldA
        End If
    End Sub

    Private Sub Image10_Click()
    End Sub

    Private Sub Formstops_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Closing the window always ends the wizard, whether or not Load finished.
        MPCWizMain.CleanupAndEnd()
    End Sub

    Private Sub FormStops_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        Dim sregkey As String
        ' Load runs in three guarded stages, each logged with its own stage number ("1", "2",
        ' "3"), so a failure in one stage still lets the later stages and the final setup run.
        Try
            MoveTheForm(Me)
            Picture2.Visible = False
            Picture1.Visible = True
            PICStatusfield.Visible = False

            sregkey = "stoplightdatefielda"
            ' A missing setting reads back as "none", and the title defaults to "Stoplight"; these
            ' defaults are what the later stages test for.
            MPCWizMain.stoplightdatefieldA = MPCWizMain.Getregistrysetting(sregkey, "none")

            MPCWizMain.stoplightdatefieldB = MPCWizMain.Getregistrysetting("stoplightdatefieldB", "none")
            sregkey = "stoplightnumberfieldA"
            MPCWizMain.stoplightnumberfieldA = MPCWizMain.Getregistrysetting(sregkey, "none")
            MPCWizMain.stoplightnumberfieldB = MPCWizMain.Getregistrysetting("stoplightnumberfieldB", "none")
            MPCWizMain.ganttstoplighttitle = MPCWizMain.Getregistrysetting("ganttstoplighttitle", "Stoplight")
            MPCWizMain.Stoplighttype = MPCWizMain.Getregistrysetting("Stoplighttype", "none")

        Catch ex As Exception
            Logerrormessage("stops load", "1")
        End Try
        Try
            ' A saved type of "none" means no stoplight column: the box is unchecked and every
            ' option is disabled. Any other saved type checks the box and enables all four
            ' options.
            If MPCWizMain.Stoplighttype = "none" Then
                Me.RBBasedonstatus.Enabled = False
                MPCWizMain.ganttaddstoplightcolumn = 0
                Me.RBSingleNumber.Enabled = False
                Me.RBCompareTwoDateColumns.Enabled = False
                Me.RBCompareTwoNumberColumns.Enabled = False
                CHKAddStoplightColumn.CheckState = CheckState.Unchecked
            Else
                MPCWizMain.ganttaddstoplightcolumn = 1
                Me.RBBasedonstatus.Enabled = True
                Me.RBSingleNumber.Enabled = True
                Me.RBCompareTwoDateColumns.Enabled = True
                Me.RBCompareTwoNumberColumns.Enabled = True
                CHKAddStoplightColumn.CheckState = CheckState.Checked
            End If
        Catch ex As Exception
            Logerrormessage("stops load", "2")
        End Try
        Try
            ' The type is compared in lower case, so "SingleNumber" as saved by the handlers
            ' matches "singlenumber". An unknown value selects no option.
            Select Case LCase(MPCWizMain.Stoplighttype)
                Case "singlenumber"
                    RBSingleNumber.Checked = True
                    Setstoplightnumberfields()
                    CBstoplightA.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.stoplightnumberfieldA, MPCWizMain.stoplightnumberfieldA)
                    CBstoplightB.Text = "none"
                    CBstoplightA.Enabled = True
                Case "comparetwonumbercolumns"
                    RBCompareTwoNumberColumns.Checked = True
                    Setstoplightnumberfields()
                    CBstoplightA.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.stoplightnumberfieldA, MPCWizMain.stoplightnumberfieldA)
                    CBstoplightB.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.stoplightnumberfieldB, MPCWizMain.stoplightnumberfieldB)
                    CBstoplightA.Enabled = True
                    CBstoplightB.Enabled = True
                Case "comparetwodatecolumns"
                    ' In the date case the lists are filled before the option is checked; if the
                    ' handlers are not yet armed they return at once, and Load sets the boxes
                    ' itself.
                    Setstoplightdatefields()
                    RBCompareTwoDateColumns.Checked = True
                    CBstoplightA.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.stoplightdatefieldA, MPCWizMain.stoplightdatefieldA)
                    CBstoplightB.Text = MPCWizMain.GetFullUpperCaseText(MPCWizMain.stoplightdatefieldB, MPCWizMain.stoplightdatefieldB)
                    CBstoplightA.Enabled = True
                    CBstoplightB.Enabled = True
                Case "basedonstatus"
                    RBBasedonstatus.Checked = True
                    Picture1.Visible = False
                    Picture2.Visible = False
                    PICStatusfield.Visible = True
            End Select
        Catch ex As Exception
            Logerrormessage("stops load", "3")
        End Try
        ' The heading is set after the option stages, so ColumnHeading_Leave is the only heading
        ' code that changes the options.
        Me.TBColumnHeading.Text = MPCWizMain.ganttstoplighttitle

        ' Setting this flag arms the guarded handlers, so from here on they react to user changes
        ' rather than to Load's own setup.
        MPCWizMain.bStopsInitialized = True
        Refreshpictures()
    End Sub

    Private Sub MainMenuButton_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        Try
            ' The controls are saved before the main window is shown, so the next form reads
            ' up-to-date MPCWizMain values.
            Getstoplightinfo()
            Shownewform(FormMainWindow, Me)
            Me.Hide()
        Catch ex As Exception
            Logerrormessage("E1", "frmStops-MainMenuButton_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Copies the form into MPCWizMain and then writes six settings to the registry. Every
    ''' navigation path calls it before leaving this form.
    ''' </summary>
    Private Sub Getstoplightinfo()
        MPCWizMain.ganttstoplighttitle = Me.TBColumnHeading.Text
        ' Slots 1, 3 and 5 take box A's text and slots 2 and 4 take box B's, whatever option is
        ' selected.
        MPCWizMain.ganttstoplight1 = Me.CBstoplightA.Text
        MPCWizMain.ganttstoplight2 = Me.CBstoplightB.Text
        MPCWizMain.ganttstoplight3 = Me.CBstoplightA.Text
        MPCWizMain.ganttstoplight4 = Me.CBstoplightB.Text
        MPCWizMain.ganttstoplight5 = Me.CBstoplightA.Text
        ' Only the field pair of the selected option is overwritten. The other pair keeps its
        ' loaded value, so switching from dates to numbers and back still shows the earlier date
        ' fields. With status selected neither pair changes.
        If RBSingleNumber.Checked Then MPCWizMain.stoplightnumberfieldA = CBstoplightA.Text : MPCWizMain.stoplightnumberfieldB = "none"
        If RBCompareTwoNumberColumns.Checked Then MPCWizMain.stoplightnumberfieldA = CBstoplightA.Text : MPCWizMain.stoplightnumberfieldB = CBstoplightB.Text
        If RBCompareTwoDateColumns.Checked Then MPCWizMain.stoplightdatefieldA = CBstoplightA.Text : MPCWizMain.stoplightdatefieldB = CBstoplightB.Text
        ' All six settings are saved on every call, including the pair that was not edited.
        MPCWizMain.Saveregistrysetting("stoplightdatefieldA", MPCWizMain.stoplightdatefieldA)
        MPCWizMain.Saveregistrysetting("stoplighttype", MPCWizMain.Stoplighttype)
        MPCWizMain.Saveregistrysetting("stoplightdatefieldB", MPCWizMain.stoplightdatefieldB)
        MPCWizMain.Saveregistrysetting("stoplightnumberfieldA", MPCWizMain.stoplightnumberfieldA)
        MPCWizMain.Saveregistrysetting("stoplightnumberfieldB", MPCWizMain.stoplightnumberfieldB)
        MPCWizMain.Saveregistrysetting("ganttstoplighttitle", MPCWizMain.ganttstoplighttitle)
    End Sub

    Sub Setstoplightdatefields()
        Dim ifieldcheck As Integer
        Dim iarraylast As Integer
        MPCWizMain.FNname = "setdatefields"
        ' Both boxes are cleared and refilled with the same entries, scanning datefieldlist from
        ' index 0 to its upper bound.
        iarraylast = UBound(MPCWizMain.datefieldlist)

        CBstoplightA.Items.Clear()

        CBstoplightB.Items.Clear()

        For ifieldcheck = 0 To iarraylast
            ' Entries equal to Nothing are skipped rather than ending the scan, so gaps in the
            ' list are passed over.
            If MPCWizMain.datefieldlist(ifieldcheck) <> Nothing Then CBstoplightA.Items.Add(MPCWizMain.datefieldlist(ifieldcheck))

            If MPCWizMain.datefieldlist(ifieldcheck) <> Nothing Then CBstoplightB.Items.Add(MPCWizMain.datefieldlist(ifieldcheck))
        Next ifieldcheck


    End Sub

    Sub Setstoplightnumberfields()
        Dim ifieldcheck As Integer
        Dim iarraylast As Integer
        iarraylast = UBound(MPCWizMain.datefieldlist)

        CBstoplightA.Items.Clear()

        CBstoplightB.Items.Clear()

        ' The scan starts at index 1, so element 0 of numberfieldlist is never offered.
        For ifieldcheck = 1 To iarraylast
            ' The first entry whose CStr is Nothing ends the whole method, so entries after a gap
            ' are never listed, and box B gets the same items as box A up to that point.
            If CStr(MPCWizMain.numberfieldlist(ifieldcheck)) Is Nothing Then Exit Sub Else CBstoplightA.Items.Add(MPCWizMain.numberfieldlist(ifieldcheck))
            CBstoplightB.Items.Add(MPCWizMain.numberfieldlist(ifieldcheck))
        Next ifieldcheck
    End Sub
    ''' <summary>
    ''' Switches the three field-based options together; the status option is left as it is.
    ''' </summary>
    Private Sub Showcontrols(ByRef conditionx As Boolean)
        If conditionx Then
            RBCompareTwoDateColumns.Enabled = True
            RBCompareTwoNumberColumns.Enabled = True
            RBSingleNumber.Enabled = True
        Else
            RBCompareTwoDateColumns.Enabled = False
            RBCompareTwoNumberColumns.Enabled = False
            RBSingleNumber.Enabled = False
        End If
    End Sub
    Private Sub Helpbutton_Renamed_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        ' Opens the help file at context id 18 through HtmlHelp, unlike HandleHelp, which opens a
        ' topic by name.
        HtmlHelp(Me.Handle.ToInt32, MPCWizMain.helpfilename, HH_HELP_CONTEXT, 18.0)
    End Sub
    Private Sub Stoplight_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) _
        Handles CHKAddStoplightColumn.CheckStateChanged
        ' Check box changed state
        Try
            ' Both this handler and Stoplight_CheckedChanged react to the same box. This one keeps
            ' ganttaddstoplightcolumn at 1 or 0 and shows or hides the next right column. Any
            ' exception is dropped silently.
            If CHKAddStoplightColumn.CheckState = CheckState.Checked Then
                MPCWizMain.ganttaddstoplightcolumn = 1

                ' The column index is MPCWizMain.nextrightcolumn, and its hidden property is set
                ' as the text "no" or "yes".
                MPCWizMain.objmilestonestemp.setcolumnproperty(MPCWizMain.nextrightcolumn, "hidden", "no")
                TBColumnHeading.Enabled = True
                Showcontrols(True)
            Else
                MPCWizMain.objmilestonestemp.setcolumnproperty(MPCWizMain.nextrightcolumn, "hidden", "yes")

                Showcontrols(False)
                MPCWizMain.ganttaddstoplightcolumn = 0
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Stoplight_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKAddStoplightColumn.CheckedChanged
        Dim errorstring As String
        Try
            ' Only columns 11 through 20 are accepted. For example, 10 logs "0" and leaves the
            ' type, the options and the pictures unchanged, while 15 goes on.
            If (MPCWizMain.nextrightcolumn < 11) Or (MPCWizMain.nextrightcolumn > 20) Then
                errorstring = "0"
                Logerrormessage(errorstring, "Stoplight_CheckedChanged")
                Exit Sub
            End If

            If CHKAddStoplightColumn.CheckState = CheckState.Checked Then
                ' A stored type is kept when the box is checked again; it is re-derived from the
                ' selected option only when it is "none". If no option is selected, it stays
                ' "none".
                If MPCWizMain.Stoplighttype = "none" Then
                    If RBSingleNumber.Checked Then
                        MPCWizMain.Stoplighttype = "SingleNumber"
                    ElseIf RBCompareTwoNumberColumns.Checked Then
                        MPCWizMain.Stoplighttype = "CompareTwoNumberColumns"
                    ElseIf RBCompareTwoDateColumns.Checked Then
                        MPCWizMain.Stoplighttype = "CompareTwoDateColumns"
                    ElseIf RBBasedonstatus.Checked Then
                        MPCWizMain.Stoplighttype = "basedonstatus"
                    End If
                End If
                ' All four options are enabled here, including status, which Showcontrols never
                ' touches.
                RBSingleNumber.Enabled = True
                RBCompareTwoDateColumns.Enabled = True
                RBCompareTwoNumberColumns.Enabled = True
                RBBasedonstatus.Enabled = True
                MPCWizMain.objmilestonestemp.setcolumnproperty(MPCWizMain.nextrightcolumn, "hidden", "no")

            Else
                ' Unchecking stores the type as "none", which is also how Load tells that no
                ' column was chosen: a saved "none" leaves the box unchecked and every option
                ' disabled. Checking it again takes the type from the option still selected.
                MPCWizMain.Stoplighttype = "none"

                RBSingleNumber.Enabled = False
                RBCompareTwoDateColumns.Enabled = False
                RBCompareTwoNumberColumns.Enabled = False
                RBBasedonstatus.Enabled = False
                MPCWizMain.objmilestonestemp.setcolumnproperty(MPCWizMain.nextrightcolumn, "hidden", "yes")
            End If
        Catch ex As Exception
            errorstring = "E3"
            Logerrormessage(errorstring, "Stoplight_CheckedChanged")
        End Try
        ' The pictures are refreshed after either branch and after a logged exception, but not
        ' after the column range check exits.
        Refreshpictures()
    End Sub

    Private Sub Basedonstatus_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RBBasedonstatus.CheckedChanged
        Try
            ' Status needs no field, so both boxes are disabled and only the status picture is
            ' shown. Unlike the other options, this handler has no initialization check.
            CBstoplightA.Enabled = False
            CBstoplightB.Enabled = False
            Picture1.Visible = False
            Picture2.Visible = False
            PICStatusfield.Visible = True
            MPCWizMain.Stoplighttype = "basedonstatus"
        Catch ex As Exception
            Dim errorstring As String = "E3"
            Logerrormessage(errorstring, "Stoplight_Basedonstatus_CheckedChanged")
        End Try
    End Sub


    Private Sub ColumnHeading_TextChanged(sender As Object, e As EventArgs) Handles TBColumnHeading.TextChanged
    End Sub
    Private Sub HandleNext()

        Try
            ' Next does not check the initialization flag, and it hides this form after showing
            ' the chart-title step.
            Getstoplightinfo()
            Shownewform(FormWizardChartTitle, Me)
            Me.Hide()
        Catch ex As Exception
            Logerrormessage("E1", "frmStops-Next")
        End Try
    End Sub

    Private Sub HandleHelp()
        ' Help here is chosen by topic file name through Showthehelp, not by a context id.
        MPCWizMain.HelpTopicName = "Microsoft_Project_Import_-_Stoplights.htm"
        Showthehelp(Me)
    End Sub

    Private Sub HandleCancel()
        If Not MPCWizMain.bStopsInitialized Then Return
        MPCWizMain.CleanupAndEnd()
    End Sub

    Private Sub HandleFinish()
        ' The form is hidden before the flag check, so Finish hides it even when Load never
        ' finished, but it saves and builds nothing in that case.
        Me.Hide()
        If Not MPCWizMain.bStopsInitialized Then Return
        Getstoplightinfo()
        ' "pspass" is set to "pass2" before the chart is built, in the same order as
        ' FINISHBUTTON_Click.
        MPCWizMain.Saveregistrysetting("pspass", "pass2")
        MPCMainA.MakeMPchart()

    End Sub


    Private Sub HandleBack()
        If Not MPCWizMain.bStopsInitialized Then Return
        Getstoplightinfo()
        ' Back saves the controls and shows the previous step but does not hide this form itself,
        ' unlike HandleNext.
        Shownewform(FormWizardDataGraph2, Me)
    End Sub

    Private Sub TXTFinish_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The TXT handlers only forward to the shared Handle methods, so their behaviour matches
        ' the matching buttons.
        HandleFinish()
    End Sub

    Private Sub TXTCancel_Click(ByVal sender As Object, ByVal e As EventArgs)
        HandleCancel()
    End Sub

    Private Sub TXTBACK_Click(ByVal sender As Object, ByVal e As EventArgs)
        HandleBack()
    End Sub

    Private Sub TXTHelp_Click(ByVal sender As Object, ByVal e As EventArgs)
        HandleHelp()
    End Sub

    Private Sub TXTNext_Click(ByVal sender As Object, ByVal e As EventArgs)
        HandleNext()
    End Sub


    Private Sub BACKBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZBACKBUTTON.Click
        HandleBack()
    End Sub

    Private Sub HELPBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs)
        HandleHelp()
    End Sub

    Private Sub CANCELBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub

    Private Sub FINISHBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZFINISHBUTTON.Click
        ' This button repeats HandleFinish's steps but ends with common2.HandleFinishx on the
        ' project and milestone objects instead of MPCMainA.MakeMPchart.
        Me.Hide()
        If Not MPCWizMain.bStopsInitialized Then Return
        Getstoplightinfo()
        MPCWizMain.Saveregistrysetting("pspass", "pass2")
        common2.HandleFinishx(MPCWizMain.objproject, MPCWizMain.objmilestonestemp)

    End Sub

    Private Sub NEXTBUTTON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WIZNEXTBUTTON.Click
        HandleNext()
    End Sub


End Class
