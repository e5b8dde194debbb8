' Holds the button and close logic for a wizard window with code boxes 1 to 15. OK, Cancel, Help
' and Clear each pass to a handler, and another button hands control to the default
' FormCodeDefinitions2More instance for codes 16 to 30. The clear path also writes to the default
' instances of FormCodeDefinitions2More and FormCodeDefinitions1More, so these windows share their
' box contents through Visual Basic default form instances. Closing this window raises FormClosed,
' which two handlers here both handle: one calls CleanupAndEnd and the other calls HandleCancel.
Partial Public Class FormCodeDefinitions2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This and ThisFormClosed both handle Me.FormClosed, so one close runs both CleanupAndEnd and
    ''' HandleCancel.
    ''' </summary>
    Private Sub FormCodedSelect2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CleanupAndEnd()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then blanks the code boxes here, the code boxes 16 to 30 on the
    ''' extra codes form and the code and title boxes 16 to 30 on the other form, and only then the
    ''' saved settings.
    ''' </summary>
    Private Sub HANDLECLEAR()
        Dim response As Integer
        response = MsgBox("Are you sure you want to clear all codes, colors and text?", MsgBoxStyle.YesNo, "Project to Milestones Wizard")
        ' With MsgBoxStyle.YesNo the result is 6 for Yes or 7 for No, so only No stops the clear.
        ' Nothing is blanked before this point.
        If response = 7 Then Exit Sub     'No selected
        ' Only the code boxes are blanked on this form; no title boxes are touched here.
        TBcodedcode1.Text = ""
        TBcodedcode2.Text = ""
        TBcodedcode3.Text = ""
        TBcodedcode4.Text = ""
        TBcodedcode5.Text = ""
        TBcodedcode6.Text = ""
        TBcodedcode7.Text = ""
        TBcodedcode8.Text = ""
        TBcodedcode9.Text = ""
        TBcodedcode10.Text = ""
        TBcodedcode11.Text = ""
        TBcodedcode12.Text = ""
        TBcodedcode13.Text = ""
        TBcodedcode14.Text = ""
        TBcodedcode15.Text = ""
        ' Codes 16 to 30 are held on the default instances of FormCodeDefinitions2More and
        ' FormCodeDefinitions1More, and titles 16 to 30 on FormCodeDefinitions1More, so those forms
        ' are changed even when not shown.
        FormCodeDefinitions2More.TBcodedcode16.Text = ""
        FormCodeDefinitions2More.TBcodedcode17.Text = ""
        FormCodeDefinitions2More.TBcodedcode18.Text = ""
        FormCodeDefinitions2More.TBcodedcode19.Text = ""
        FormCodeDefinitions2More.TBcodedcode20.Text = ""
        FormCodeDefinitions2More.TBcodedcode21.Text = ""
        FormCodeDefinitions2More.TBcodedcode22.Text = ""
        FormCodeDefinitions2More.TBcodedcode23.Text = ""
        FormCodeDefinitions2More.TBcodedcode24.Text = ""
        FormCodeDefinitions2More.TBcodedcode25.Text = ""
        FormCodeDefinitions2More.TBcodedcode26.Text = ""
        FormCodeDefinitions2More.TBcodedcode27.Text = ""
        FormCodeDefinitions2More.TBcodedcode28.Text = ""
        FormCodeDefinitions2More.TBcodedcode29.Text = ""
        FormCodeDefinitions2More.TBcodedcode30.Text = ""
        FormCodeDefinitions1More.TBcodedcode16.Text = ""
        FormCodeDefinitions1More.TBcodedcode17.Text = ""
        FormCodeDefinitions1More.TBcodedcode18.Text = ""
        FormCodeDefinitions1More.TBcodedcode19.Text = ""
        FormCodeDefinitions1More.TBcodedcode20.Text = ""
        FormCodeDefinitions1More.TBcodedcode21.Text = ""
        FormCodeDefinitions1More.TBcodedcode22.Text = ""
        FormCodeDefinitions1More.TBcodedcode23.Text = ""
        FormCodeDefinitions1More.TBcodedcode24.Text = ""
        FormCodeDefinitions1More.TBcodedcode25.Text = ""
        FormCodeDefinitions1More.TBcodedcode26.Text = ""
        FormCodeDefinitions1More.TBcodedcode27.Text = ""
        FormCodeDefinitions1More.TBcodedcode28.Text = ""
        FormCodeDefinitions1More.TBcodedcode29.Text = ""
        FormCodeDefinitions1More.TBcodedcode30.Text = ""
        FormCodeDefinitions1More.TBcodedtitle16.Text = ""
        FormCodeDefinitions1More.TBcodedtitle17.Text = ""
        FormCodeDefinitions1More.TBcodedtitle18.Text = ""
        FormCodeDefinitions1More.TBcodedtitle19.Text = ""
        FormCodeDefinitions1More.TBcodedtitle20.Text = ""
        FormCodeDefinitions1More.TBcodedtitle21.Text = ""
        FormCodeDefinitions1More.TBcodedtitle22.Text = ""
        FormCodeDefinitions1More.TBcodedtitle23.Text = ""
        FormCodeDefinitions1More.TBcodedtitle24.Text = ""
        FormCodeDefinitions1More.TBcodedtitle25.Text = ""
        FormCodeDefinitions1More.TBcodedtitle26.Text = ""
        FormCodeDefinitions1More.TBcodedtitle27.Text = ""
        FormCodeDefinitions1More.TBcodedtitle28.Text = ""
        FormCodeDefinitions1More.TBcodedtitle29.Text = ""
        FormCodeDefinitions1More.TBcodedtitle30.Text = ""
        ' One blank value is written to every saved code and title entry.
        Dim tempstring As String
        tempstring = ""

        'First, save in registry
        Dim for1counter As Integer
        ' Each pass writes two names, so 30 passes make 60 writes. For example, for1counter = 7
        ' writes "codedcode7" and then "codedtitle7". Titles 1 to 15 are blanked in the saved
        ' settings as well, even though only titles 16 to 30 are cleared on screen.
        For for1counter = 1 To 30
            Dim tempname As String
            tempname = "codedcode" & CStr(for1counter)
            Saveregistrysetting(tempname, tempstring)
            tempname = "codedtitle" & CStr(for1counter)
            Saveregistrysetting(tempname, tempstring)
        Next
    End Sub

    Private Sub ThisFormClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        HandleCancel()
    End Sub

    ''' <summary>
    ''' Goes through the same HandleCancel as the wizard Cancel button and the FormClosed handler.
    ''' </summary>
    Private Sub TXTCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        HandleCancel()
    End Sub

    ''' <summary>
    ''' Goes through the same HandleOK as WIZOKBUTTON_Click.
    ''' </summary>
    Private Sub TXTOK_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        HandleOK()
    End Sub

    ''' <summary>
    ''' Hide keeps this instance and its box values alive; Close would raise FormClosed and run both
    ''' close handlers.
    ''' </summary>
    Private Sub Addmorecodes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Addmorecodes.Click
        FormCodeDefinitions2More.Show()
        Me.Hide()
    End Sub

    Public Sub SetUpTemplateSymbols()
        Try
        Catch ex As Exception
        End Try
    End Sub

    Private Sub WIZHELPBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WIZHELPBUTTON.Click
        HandleHelp()
    End Sub

    ''' <summary>
    ''' Confirmation and all blanking happen inside HANDLECLEAR.
    ''' </summary>
    Private Sub WIZCLEARBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WIZCLEARBUTTON.Click
        HANDLECLEAR()
    End Sub

    ''' <summary>
    ''' Cancel from the button and from closing the window both end up in HandleCancel.
    ''' </summary>
    Private Sub WIZCANCELBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub

    ''' <summary>
    ''' OK from either the wizard button or TXTOK_Click reaches HandleOK.
    ''' </summary>
    Private Sub WIZOKBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WIZOKBUTTON.Click
        HandleOK()
    End Sub
End Class
