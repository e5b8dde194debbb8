' Partial designer form that declares six combo boxes, fifteen text boxes, four buttons and two
' labels as event-bound fields, and creates them by having its constructor call
' InitializeComponent.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormCodedSelect2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents means any handler with a Handles clause on one of them is
    ''' attached again whenever a new instance is assigned to that field.
    ''' </summary>
    Friend WithEvents CBcodedsymbology6 As ComboBox
    Friend WithEvents CBcodedsymbology5 As ComboBox
    Friend WithEvents CBcodedsymbology4 As ComboBox
    Friend WithEvents CBcodedsymbology3 As ComboBox
    Friend WithEvents CBcodedsymbology2 As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CBcodedsymbology1 As ComboBox
    Friend WithEvents BTNClear As Button
    Friend WithEvents BTNHelp As Button
    Friend WithEvents BTNcancel As Button
    Friend WithEvents TBcodedcode15 As TextBox
    Friend WithEvents TBcodedcode14 As TextBox
    Friend WithEvents TBcodedcode13 As TextBox
    Friend WithEvents TBcodedcode12 As TextBox
    Friend WithEvents TBcodedcode11 As TextBox
    Friend WithEvents BTNOK As Button
    Friend WithEvents TBcodedcode10 As TextBox
    Friend WithEvents TBcodedcode9 As TextBox
    Friend WithEvents TBcodedcode8 As TextBox
    Friend WithEvents TBcodedcode7 As TextBox
    Friend WithEvents TBcodedcode6 As TextBox
    Friend WithEvents TBcodedcode5 As TextBox
    Friend WithEvents TBcodedcode4 As TextBox
    Friend WithEvents TBcodedcode3 As TextBox
    Friend WithEvents TBcodedcode2 As TextBox
    Friend WithEvents TBcodedcode1 As TextBox
    Friend WithEvents Label1 As Label

    Dim Toolbox_Row As Integer

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs, so no code should touch
    ''' them before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose, not from the finalizer,
            ' and only when the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes the base form dispose even if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
