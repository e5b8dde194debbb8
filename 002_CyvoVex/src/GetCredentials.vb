''' <summary>
''' No code here. USERNAME and PASSWORD are Friend, so same-assembly code can read them.
''' </summary>
Public Class GetCredentials

End Class
