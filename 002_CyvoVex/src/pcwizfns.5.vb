Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports System.Security.Principal

Partial Module pcwizfns


    Sub ShowTheHelpbyTopicNumber(ByVal formname As System.Windows.Forms.Form)
        fnname = "ShowTheHelpbyTopicNumber"

        Dim HelpFileTopic As String
        Dim HelpPosition As Point

        Try
            HelpPosition.x = 1
            HelpPosition.y = 1
            ' The folder path must end with a separator, since the file name is appended directly.
            HelpFileTopic = sysfolder & "miles.chm"
            ' The topic number is passed as text to open that topic ID.
            Help.ShowHelp(formname, HelpFileTopic, HelpNavigator.TopicId, CStr(HelpTopicNumber))
        Catch exp As Exception
            logerrormessage("E1", "ShowTheHelpbyTopicNumber")
        End Try
    End Sub
    Sub ShowTheHelpbytopicname(ByVal formname As System.Windows.Forms.Form)
        fnname = "ShowTheHelpbytopicname"

        Dim HelpFileTopic As String
        Dim HelpPosition As Point

        Try
            HelpPosition.x = 1
            HelpPosition.y = 1
            HelpFileTopic = sysfolder & "webhelp\miles.htm"
            Help.ShowHelp(formname, HelpFileTopic)
        Catch exp As Exception
            logerrormessage("E1", "ShowTheHelpbytopicname")
        End Try
    End Sub

    Sub shownewform(ByVal newformname As System.Windows.Forms.Form, ByRef oldform As System.Windows.Forms.Form)
        fnname = "shownewform"
        logthis("1", "shownewform")

        ' The final options screen is set up again each time it is shown, before it becomes
        ' visible.
        If newformname.Name = "frmFinalOptions" Then
            frmFinalOptions.initfinaloptions()
        End If

        Try
            If newformname.Visible = False Then
                newformname.Visible = True
            End If
            oldform.Visible = False
            ' Records where the old screen stood, so the next screen opens at the same spot even
            ' if the user moved it.
            If oldform.Left <> Milesxpos Then
                Milesxpos = SmarterC1INT(oldform.Left)
            End If
            If oldform.Top <> Milesypos Then
                Milesypos = SmarterC1INT(oldform.Top)
            End If
            ' Only X and Y are specified, so the zero width and height are ignored and the form
            ' keeps its size.
            newformname.SetBounds((SmarterC1INT(Milesxpos)), SmarterC1INT(Milesypos), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

            newformname.BringToFront()
            newformname.Enabled = True
        Catch exp As Exception
            logerrormessage("E1", "shownewform")
        End Try

    End Sub


    Sub showoneform(ByVal newformname As System.Windows.Forms.Form)
        fnname = "showoneform"
        logthis("1", "showoneform")
        Try
            If newformname.Visible = False Then
                newformname.Visible = True
            End If

            newformname.SetBounds((SmarterC1INT(Milesxpos)), SmarterC1INT(Milesypos), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
            ' TopMost keeps this lone screen above other windows.
            newformname.TopMost = True
            newformname.BringToFront()
            newformname.Enabled = True
        Catch exp As Exception
            logerrormessage("E1", "showoneform")
        End Try

    End Sub

End Module
