''' <summary>
''' No members are defined, so instances carry no data or behavior.
''' </summary>
Public Class XMLTaskClass
End Class
