' Writes fifteen coded color entries to the registry, storing each entry's color, symbology, code
' and title under its own key.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Module pcwizmain


    'This module is a rewrite/reorganization of the Microsoft Project (MPP) to Milestones Professional (MPX) conversion code.

    Public Sub savecolorsettingstoregistry()
        fnname = "savecolorsettingstoregistry"
        Dim e As Integer
        Dim keytext As String
        Dim valuetext As String
        ' Only indexes 1 to 15 are saved, and each key joins a field prefix with the index, so
        ' entry 3 gives codedcolor3, codedsymbology3, codedcode3 and codedtitle3.
        For e = 1 To 15
            keytext = "codedcolor" & e
            ' The color value is turned into text with CStr before it is saved.
            valuetext = CStr(codedcolor(e))
            saveregistrysetting(keytext, valuetext)
            keytext = "codedsymbology" & e
            valuetext = codedsymbology(e)
            saveregistrysetting(keytext, valuetext)
            keytext = "codedcode" & e
            saveregistrysetting(keytext, codedcode(e))
            keytext = "codedtitle" & e
            saveregistrysetting(keytext, codedtitle(e))
        Next
    End Sub











End Module
