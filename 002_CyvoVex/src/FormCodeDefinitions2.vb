' Designer-generated Windows Forms dialog that declares its combo boxes, text boxes, labels and
' buttons as WithEvents fields. The constructor builds the controls, and Dispose releases the
' form's component container before handing off to the base form.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormCodeDefinitions2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field is Nothing until
    ''' it is assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if releasing the container throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), not
            ' during finalization. The Nothing check covers a form that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' This container is owned by the form and is released in Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new control to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents CBcodedsymbology6 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology5 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology4 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology3 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBcodedsymbology1 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode15 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode14 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode13 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode12 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode11 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode10 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode9 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode8 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode7 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode6 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode5 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode4 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode3 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode2 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Addmorecodes As System.Windows.Forms.Button
    Friend WithEvents WIZOKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCLEARBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button

    ''' <summary>
    ''' This private row counter starts at 0, and neither the constructor nor Dispose changes it.
    ''' </summary>
    Dim Toolbox_Row As Integer

End Class
