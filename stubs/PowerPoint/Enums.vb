' Plain stand-in for PowerPoint (not on these machines): the enumerations the program names, with the
' values Microsoft documents for them. MsoTriState belongs to the Office core library.

Public Enum PpSlideLayout
    ppLayoutBlank = 12
End Enum

Public Enum PpWindowState
    ppWindowMaximized = 3
End Enum

Namespace Global.Microsoft.Office.Core
    Public Enum MsoTriState
        msoFalse = 0
        msoTrue = -1
    End Enum
End Namespace
