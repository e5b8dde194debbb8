' Shows a help topic and presents a form at a shared screen position; both routines set the shared
' fnname and log any exception with code E1 rather than throw it.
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
            HelpFileTopic = sysfolder & "miles.chm"
            ' The topic ID is the shared HelpTopicNumber as text, and the given form owns the help
            ' window.
            Help.ShowHelp(formname, HelpFileTopic, HelpNavigator.TopicId, CStr(HelpTopicNumber))
        Catch exp As Exception
            logerrormessage("E1", "ShowTheHelpbyTopicNumber")
        End Try
    End Sub



    Sub showoneform(ByVal newformname As System.Windows.Forms.Form)
        fnname = "showoneform"
        logthis("1", "showoneform")
        Try
            If newformname.Visible = False Then
                newformname.Visible = True
            End If

            ' Only X and Y are applied, so the zero width and height are ignored.
            newformname.SetBounds((SmarterC1INT(Milesxpos)), SmarterC1INT(Milesypos), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
            newformname.TopMost = True
            newformname.BringToFront()
            newformname.Enabled = True
        Catch exp As Exception
            logerrormessage("E1", "showoneform")
        End Try

    End Sub

End Module
