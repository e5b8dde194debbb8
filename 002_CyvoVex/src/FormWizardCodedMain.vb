''' <summary>
''' Controls, layout and Dispose come from the designer partial of this class.
''' </summary>
Public Class FormWizardCodedMain

End Class
