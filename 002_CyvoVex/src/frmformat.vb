' Runs a wizard page for choosing a milestone chart's color theme, shading type, toolbox colors
' and gridline option, and previews each choice. Load fills the theme list from the pipe-separated
' list supplied by objmilestonestemp and sets the defaults. Every option change goes through
' reapplycolortheme, which sends the current choices to objmilestonestemp and redraws Schedulepic.
' Back, Next and MAIN open other wizard forms; Finish stores a registry value, builds the chart
' and cleans up.
Option Strict Off
Option Explicit On
Public Class frmformat
    Inherits System.Windows.Forms.Form
    Private Sub Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Back.Click
        shownewform(frmChooseSymbology, Me, 1)
    End Sub

    Private Sub Next_Renamed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Next_Renamed.Click
        shownewform(frmDatagraphs, Me, 1)
    End Sub


    Private Sub frmformat_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim colorlist As String
        Dim numColors As Integer
        Dim arrno As Integer
        Dim colors() As String

        Me.SetBounds(VB6.TwipsToPixelsX(Milesxpos), VB6.TwipsToPixelsY(Milesypos), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)

        colorlist = objmilestonestemp.getcolorthemelist
        colors = Split(colorlist, "|")
        ' The loop below stops at UBound minus one, so the last split element is never added; for
        ' "Aqua|Blue|" UBound is 2 and only Aqua and Blue are listed.
        numColors = UBound(colors)

        ' The shared flags are set before the check boxes, so any CheckedChanged handler raised by
        ' those assignments sees matching values.
        pcwizmain.LeaveOutGridlines = "false"
        IncludeToolboxColors = "true"
        ToolBoxColors.Checked = True
        LeaveOutGridlines.Checked = False
        For arrno = 0 To numColors - 1
            colortheme.Items.Add(colors(arrno))
        Next arrno


    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        'cancel
        Cleanup()
    End Sub

    Private Sub Finish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Finish.Click
        Dim registryName As String
        Dim registryValue As String
        ' Writes "pass2" under the name "pspass" before the chart is built.
        registryName = "pspass"
        registryValue = "pass2"
        saveregistrysetting(registryName, registryValue)
        makemilestonechart()
        Cleanup()
    End Sub

    Private Sub colortheme_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colortheme.SelectedIndexChanged
        reapplycolortheme()
    End Sub


    ''' <summary>
    ''' The toolbox option is kept as the strings "true" and "false", not as a Boolean, and is
    ''' passed on in that form.
    ''' </summary>
    Private Sub ToolBoxColors_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBoxColors.CheckedChanged
        If ToolBoxColors.Checked Then
            IncludeToolboxColors = "true"
        Else
            IncludeToolboxColors = "false"
        End If
        reapplycolortheme()
    End Sub

    ''' <summary>
    ''' Gridline omission is stored on pcwizmain as text, and reapplycolortheme compares it
    ''' case-insensitively.
    ''' </summary>
    Private Sub LeaveOutGridlines_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeaveOutGridlines.CheckedChanged
        If LeaveOutGridlines.Checked Then
            pcwizmain.LeaveOutGridlines = "true"
        Else
            pcwizmain.LeaveOutGridlines = "false"
        End If
        reapplycolortheme()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' shadingtype is one-based, so the first list entry gives 1; the preview is redrawn only
        ' once the form is visible, not while it is loading.
        shadingtype = ComboBox1.SelectedIndex + 1
        If Me.Visible Then reapplycolortheme()
    End Sub


    Public Sub reapplycolortheme()
        Dim colortext As String
        Dim reappliedtheme As String
        Dim LeaveOutGridlinesval As Integer
        colortheme.Focus()
        colortext = colortheme.Text
        ' Theme text shorter than three characters, including an empty box when no theme is
        ' chosen, falls back to Aqua.
        If Len(colortext) < 3 Then
            colortext = "aqua"
            colortheme.Text = "Aqua"
        End If
        If ToolBoxColors.Checked Then
            IncludeToolboxColors = "true"
        Else
            IncludeToolboxColors = "false"
        End If
        If LCase(pcwizmain.LeaveOutGridlines) = "true" Then
            LeaveOutGridlinesval = 1
        Else
            LeaveOutGridlinesval = 0
        End If
        reappliedtheme = objmilestonestemp.applycolorthemeex(colortheme.Text, shadingtype, IncludeToolboxColors, pcwizmain.LeaveOutGridlines)
        ' These fills are set after applycolorthemeex, so they stay on connector 8 and symbols 15
        ' and 16 whatever the theme is: 255 (pure red) when bCritical is set, light gray
        ' otherwise.
        If bCritical Then
            objmilestonestemp.SetToolboxHorizontalConnectorProperty(8, "FillColor", 255)
            objmilestonestemp.SetToolboxSymbolProperty(15, "FillColor", 255)
            objmilestonestemp.SetToolboxSymbolProperty(16, "FillColor", 255)
        Else
            objmilestonestemp.SetToolboxHorizontalConnectorProperty(8, "FillColor", RGB(192, 192, 192))
            objmilestonestemp.SetToolboxSymbolProperty(15, "FillColor", RGB(192, 192, 192))
            objmilestonestemp.SetToolboxSymbolProperty(16, "FillColor", RGB(192, 192, 192))
        End If
        refreshpictures(Schedulepic)
    End Sub

    Private Sub MAIN_Renamed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MAIN_Renamed.Click
        shownewform(frmChartTypes, Me, 1)
    End Sub

End Class
