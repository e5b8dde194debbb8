' Prepares this code-definition form on load. It first sets bFormCodedSelect2Initialized to False,
' then calls GetListOfCodedSavedSets, then Getgraphicsandsetcontrols (CurrentCodesGetSet(1)
' followed by SetControlsForCodeDefinition2), then MoveTheForm. Last, it makes thirty symbology
' combo boxes list-only: fifteen here and fifteen on FormCodeDefinitions2More. The flag becomes
' True only after every one of these steps returns.
Partial Public Class FormCodeDefinitions2
    Inherits System.Windows.Forms.Form

    Public WithEvents Label12 As System.Windows.Forms.Label

    ''' <summary>
    ''' Handles this form's Load event, which is raised before the form is first displayed.
    ''' </summary>
    Private Sub CodedSelect2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The flag stays False for the whole load. If any later step throws, the method exits
        ' before the last line and the flag remains False.
        bFormCodedSelect2Initialized = False
        GetListOfCodedSavedSets()
        Getgraphicsandsetcontrols()
        MoveTheForm(Me)
        ' DropDownList lets the user pick only an existing item, with no typed text. The same
        ' style is applied to each box on both forms.
        CBcodedsymbology1.DropDownStyle = ComboBoxStyle.DropDownList
        CBcodedsymbology2.DropDownStyle = ComboBoxStyle.DropDownList
        CBcodedsymbology3.DropDownStyle = ComboBoxStyle.DropDownList
        CBcodedsymbology4.DropDownStyle = ComboBoxStyle.DropDownList
        CBcodedsymbology5.DropDownStyle = ComboBoxStyle.DropDownList
        CBcodedsymbology6.DropDownStyle = ComboBoxStyle.DropDownList
        CBcodedsymbology7.DropDownStyle = ComboBoxStyle.DropDownList
        CBcodedsymbology8.DropDownStyle = ComboBoxStyle.DropDownList
        CBcodedsymbology9.DropDownStyle = ComboBoxStyle.DropDownList
        CBcodedsymbology10.DropDownStyle = ComboBoxStyle.DropDownList
        CBcodedsymbology11.DropDownStyle = ComboBoxStyle.DropDownList
        CBcodedsymbology12.DropDownStyle = ComboBoxStyle.DropDownList
        CBcodedsymbology13.DropDownStyle = ComboBoxStyle.DropDownList
        CBcodedsymbology14.DropDownStyle = ComboBoxStyle.DropDownList
        CBcodedsymbology15.DropDownStyle = ComboBoxStyle.DropDownList

        ' My.Forms returns the companion form's default instance and creates it if none exists
        ' yet. Its boxes 16 to 30 get the same style as boxes 1 to 15 here.
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology16.DropDownStyle = ComboBoxStyle.DropDownList
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology17.DropDownStyle = ComboBoxStyle.DropDownList
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology18.DropDownStyle = ComboBoxStyle.DropDownList
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology19.DropDownStyle = ComboBoxStyle.DropDownList
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology20.DropDownStyle = ComboBoxStyle.DropDownList
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology21.DropDownStyle = ComboBoxStyle.DropDownList
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology22.DropDownStyle = ComboBoxStyle.DropDownList
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology23.DropDownStyle = ComboBoxStyle.DropDownList
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology24.DropDownStyle = ComboBoxStyle.DropDownList
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology25.DropDownStyle = ComboBoxStyle.DropDownList
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology26.DropDownStyle = ComboBoxStyle.DropDownList
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology27.DropDownStyle = ComboBoxStyle.DropDownList
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology28.DropDownStyle = ComboBoxStyle.DropDownList
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology29.DropDownStyle = ComboBoxStyle.DropDownList
        My.Forms.FormCodeDefinitions2More.CBcodedsymbology30.DropDownStyle = ComboBoxStyle.DropDownList

        bFormCodedSelect2Initialized = True
    End Sub

    ''' <summary>
    ''' Public, so code outside Load can call it too. It always runs CurrentCodesGetSet(1) before
    ''' SetControlsForCodeDefinition2.
    ''' </summary>
    Public Sub Getgraphicsandsetcontrols()
        CurrentCodesGetSet(1)
        SetControlsForCodeDefinition2()
    End Sub

End Class
