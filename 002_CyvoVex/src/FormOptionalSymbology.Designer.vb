<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOptionalSymbology
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelDateHeading = New System.Windows.Forms.Label()
        Me.LabelTextHeading = New System.Windows.Forms.Label()
        Me.LabelSymbol1 = New System.Windows.Forms.Label()
        Me.CBGanttOptionalSymbolsField1 = New System.Windows.Forms.ComboBox()
        Me.CBganttoptionalSymbolText1 = New System.Windows.Forms.ComboBox()
        Me.LabelSymbol2 = New System.Windows.Forms.Label()
        Me.CBGanttOptionalSymbolsField2 = New System.Windows.Forms.ComboBox()
        Me.CBganttoptionalSymbolText2 = New System.Windows.Forms.ComboBox()
        Me.LabelSymbol3 = New System.Windows.Forms.Label()
        Me.CBGanttOptionalSymbolsField3 = New System.Windows.Forms.ComboBox()
        Me.CBganttoptionalSymbolText3 = New System.Windows.Forms.ComboBox()
        Me.LabelSymbol4 = New System.Windows.Forms.Label()
        Me.CBGanttOptionalSymbolsField4 = New System.Windows.Forms.ComboBox()
        Me.CBganttoptionalSymbolText4 = New System.Windows.Forms.ComboBox()
        Me.LabelSymbol5 = New System.Windows.Forms.Label()
        Me.CBGanttOptionalSymbolsField5 = New System.Windows.Forms.ComboBox()
        Me.CBganttoptionalSymbolText5 = New System.Windows.Forms.ComboBox()
        Me.LabelSymbol6 = New System.Windows.Forms.Label()
        Me.CBGanttOptionalSymbolsField6 = New System.Windows.Forms.ComboBox()
        Me.CBganttoptionalSymbolText6 = New System.Windows.Forms.ComboBox()
        Me.LabelSymbol7 = New System.Windows.Forms.Label()
        Me.CBGanttOptionalSymbolsField7 = New System.Windows.Forms.ComboBox()
        Me.CBganttoptionalSymbolText7 = New System.Windows.Forms.ComboBox()
        Me.LabelSymbol8 = New System.Windows.Forms.Label()
        Me.CBGanttOptionalSymbolsField8 = New System.Windows.Forms.ComboBox()
        Me.CBganttoptionalSymbolText8 = New System.Windows.Forms.ComboBox()
        Me.LabelStatusField = New System.Windows.Forms.Label()
        Me.CBGanttDateStatusField = New System.Windows.Forms.ComboBox()
        Me.RBShowOptionAndNormal = New System.Windows.Forms.RadioButton()
        Me.RBShowThisSymbologyOnly = New System.Windows.Forms.RadioButton()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZOKBUTTON = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Size = New System.Drawing.Size(556, 26)
        Me.Label4.Text = "Optional symbols"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 0
        '
        'LabelDateHeading
        '
        Me.LabelDateHeading.Location = New System.Drawing.Point(90, 44)
        Me.LabelDateHeading.Size = New System.Drawing.Size(200, 18)
        Me.LabelDateHeading.Text = "Date field"
        Me.LabelDateHeading.Name = "LabelDateHeading"
        Me.LabelDateHeading.TabIndex = 1
        '
        'LabelTextHeading
        '
        Me.LabelTextHeading.Location = New System.Drawing.Point(320, 44)
        Me.LabelTextHeading.Size = New System.Drawing.Size(200, 18)
        Me.LabelTextHeading.Text = "Symbol text"
        Me.LabelTextHeading.Name = "LabelTextHeading"
        Me.LabelTextHeading.TabIndex = 2
        '
        'LabelSymbol1
        '
        Me.LabelSymbol1.Location = New System.Drawing.Point(12, 69)
        Me.LabelSymbol1.Size = New System.Drawing.Size(75, 18)
        Me.LabelSymbol1.Text = "Symbol 1"
        Me.LabelSymbol1.Name = "LabelSymbol1"
        Me.LabelSymbol1.TabIndex = 3
        '
        'CBGanttOptionalSymbolsField1
        '
        Me.CBGanttOptionalSymbolsField1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBGanttOptionalSymbolsField1.Location = New System.Drawing.Point(90, 66)
        Me.CBGanttOptionalSymbolsField1.Size = New System.Drawing.Size(210, 23)
        Me.CBGanttOptionalSymbolsField1.Name = "CBGanttOptionalSymbolsField1"
        Me.CBGanttOptionalSymbolsField1.TabIndex = 4
        '
        'CBganttoptionalSymbolText1
        '
        Me.CBganttoptionalSymbolText1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBganttoptionalSymbolText1.Location = New System.Drawing.Point(320, 66)
        Me.CBganttoptionalSymbolText1.Size = New System.Drawing.Size(210, 23)
        Me.CBganttoptionalSymbolText1.Name = "CBganttoptionalSymbolText1"
        Me.CBganttoptionalSymbolText1.TabIndex = 5
        '
        'LabelSymbol2
        '
        Me.LabelSymbol2.Location = New System.Drawing.Point(12, 95)
        Me.LabelSymbol2.Size = New System.Drawing.Size(75, 18)
        Me.LabelSymbol2.Text = "Symbol 2"
        Me.LabelSymbol2.Name = "LabelSymbol2"
        Me.LabelSymbol2.TabIndex = 6
        '
        'CBGanttOptionalSymbolsField2
        '
        Me.CBGanttOptionalSymbolsField2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBGanttOptionalSymbolsField2.Location = New System.Drawing.Point(90, 92)
        Me.CBGanttOptionalSymbolsField2.Size = New System.Drawing.Size(210, 23)
        Me.CBGanttOptionalSymbolsField2.Name = "CBGanttOptionalSymbolsField2"
        Me.CBGanttOptionalSymbolsField2.TabIndex = 7
        '
        'CBganttoptionalSymbolText2
        '
        Me.CBganttoptionalSymbolText2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBganttoptionalSymbolText2.Location = New System.Drawing.Point(320, 92)
        Me.CBganttoptionalSymbolText2.Size = New System.Drawing.Size(210, 23)
        Me.CBganttoptionalSymbolText2.Name = "CBganttoptionalSymbolText2"
        Me.CBganttoptionalSymbolText2.TabIndex = 8
        '
        'LabelSymbol3
        '
        Me.LabelSymbol3.Location = New System.Drawing.Point(12, 121)
        Me.LabelSymbol3.Size = New System.Drawing.Size(75, 18)
        Me.LabelSymbol3.Text = "Symbol 3"
        Me.LabelSymbol3.Name = "LabelSymbol3"
        Me.LabelSymbol3.TabIndex = 9
        '
        'CBGanttOptionalSymbolsField3
        '
        Me.CBGanttOptionalSymbolsField3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBGanttOptionalSymbolsField3.Location = New System.Drawing.Point(90, 118)
        Me.CBGanttOptionalSymbolsField3.Size = New System.Drawing.Size(210, 23)
        Me.CBGanttOptionalSymbolsField3.Name = "CBGanttOptionalSymbolsField3"
        Me.CBGanttOptionalSymbolsField3.TabIndex = 10
        '
        'CBganttoptionalSymbolText3
        '
        Me.CBganttoptionalSymbolText3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBganttoptionalSymbolText3.Location = New System.Drawing.Point(320, 118)
        Me.CBganttoptionalSymbolText3.Size = New System.Drawing.Size(210, 23)
        Me.CBganttoptionalSymbolText3.Name = "CBganttoptionalSymbolText3"
        Me.CBganttoptionalSymbolText3.TabIndex = 11
        '
        'LabelSymbol4
        '
        Me.LabelSymbol4.Location = New System.Drawing.Point(12, 147)
        Me.LabelSymbol4.Size = New System.Drawing.Size(75, 18)
        Me.LabelSymbol4.Text = "Symbol 4"
        Me.LabelSymbol4.Name = "LabelSymbol4"
        Me.LabelSymbol4.TabIndex = 12
        '
        'CBGanttOptionalSymbolsField4
        '
        Me.CBGanttOptionalSymbolsField4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBGanttOptionalSymbolsField4.Location = New System.Drawing.Point(90, 144)
        Me.CBGanttOptionalSymbolsField4.Size = New System.Drawing.Size(210, 23)
        Me.CBGanttOptionalSymbolsField4.Name = "CBGanttOptionalSymbolsField4"
        Me.CBGanttOptionalSymbolsField4.TabIndex = 13
        '
        'CBganttoptionalSymbolText4
        '
        Me.CBganttoptionalSymbolText4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBganttoptionalSymbolText4.Location = New System.Drawing.Point(320, 144)
        Me.CBganttoptionalSymbolText4.Size = New System.Drawing.Size(210, 23)
        Me.CBganttoptionalSymbolText4.Name = "CBganttoptionalSymbolText4"
        Me.CBganttoptionalSymbolText4.TabIndex = 14
        '
        'LabelSymbol5
        '
        Me.LabelSymbol5.Location = New System.Drawing.Point(12, 173)
        Me.LabelSymbol5.Size = New System.Drawing.Size(75, 18)
        Me.LabelSymbol5.Text = "Symbol 5"
        Me.LabelSymbol5.Name = "LabelSymbol5"
        Me.LabelSymbol5.TabIndex = 15
        '
        'CBGanttOptionalSymbolsField5
        '
        Me.CBGanttOptionalSymbolsField5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBGanttOptionalSymbolsField5.Location = New System.Drawing.Point(90, 170)
        Me.CBGanttOptionalSymbolsField5.Size = New System.Drawing.Size(210, 23)
        Me.CBGanttOptionalSymbolsField5.Name = "CBGanttOptionalSymbolsField5"
        Me.CBGanttOptionalSymbolsField5.TabIndex = 16
        '
        'CBganttoptionalSymbolText5
        '
        Me.CBganttoptionalSymbolText5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBganttoptionalSymbolText5.Location = New System.Drawing.Point(320, 170)
        Me.CBganttoptionalSymbolText5.Size = New System.Drawing.Size(210, 23)
        Me.CBganttoptionalSymbolText5.Name = "CBganttoptionalSymbolText5"
        Me.CBganttoptionalSymbolText5.TabIndex = 17
        '
        'LabelSymbol6
        '
        Me.LabelSymbol6.Location = New System.Drawing.Point(12, 199)
        Me.LabelSymbol6.Size = New System.Drawing.Size(75, 18)
        Me.LabelSymbol6.Text = "Symbol 6"
        Me.LabelSymbol6.Name = "LabelSymbol6"
        Me.LabelSymbol6.TabIndex = 18
        '
        'CBGanttOptionalSymbolsField6
        '
        Me.CBGanttOptionalSymbolsField6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBGanttOptionalSymbolsField6.Location = New System.Drawing.Point(90, 196)
        Me.CBGanttOptionalSymbolsField6.Size = New System.Drawing.Size(210, 23)
        Me.CBGanttOptionalSymbolsField6.Name = "CBGanttOptionalSymbolsField6"
        Me.CBGanttOptionalSymbolsField6.TabIndex = 19
        '
        'CBganttoptionalSymbolText6
        '
        Me.CBganttoptionalSymbolText6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBganttoptionalSymbolText6.Location = New System.Drawing.Point(320, 196)
        Me.CBganttoptionalSymbolText6.Size = New System.Drawing.Size(210, 23)
        Me.CBganttoptionalSymbolText6.Name = "CBganttoptionalSymbolText6"
        Me.CBganttoptionalSymbolText6.TabIndex = 20
        '
        'LabelSymbol7
        '
        Me.LabelSymbol7.Location = New System.Drawing.Point(12, 225)
        Me.LabelSymbol7.Size = New System.Drawing.Size(75, 18)
        Me.LabelSymbol7.Text = "Symbol 7"
        Me.LabelSymbol7.Name = "LabelSymbol7"
        Me.LabelSymbol7.TabIndex = 21
        '
        'CBGanttOptionalSymbolsField7
        '
        Me.CBGanttOptionalSymbolsField7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBGanttOptionalSymbolsField7.Location = New System.Drawing.Point(90, 222)
        Me.CBGanttOptionalSymbolsField7.Size = New System.Drawing.Size(210, 23)
        Me.CBGanttOptionalSymbolsField7.Name = "CBGanttOptionalSymbolsField7"
        Me.CBGanttOptionalSymbolsField7.TabIndex = 22
        '
        'CBganttoptionalSymbolText7
        '
        Me.CBganttoptionalSymbolText7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBganttoptionalSymbolText7.Location = New System.Drawing.Point(320, 222)
        Me.CBganttoptionalSymbolText7.Size = New System.Drawing.Size(210, 23)
        Me.CBganttoptionalSymbolText7.Name = "CBganttoptionalSymbolText7"
        Me.CBganttoptionalSymbolText7.TabIndex = 23
        '
        'LabelSymbol8
        '
        Me.LabelSymbol8.Location = New System.Drawing.Point(12, 251)
        Me.LabelSymbol8.Size = New System.Drawing.Size(75, 18)
        Me.LabelSymbol8.Text = "Symbol 8"
        Me.LabelSymbol8.Name = "LabelSymbol8"
        Me.LabelSymbol8.TabIndex = 24
        '
        'CBGanttOptionalSymbolsField8
        '
        Me.CBGanttOptionalSymbolsField8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBGanttOptionalSymbolsField8.Location = New System.Drawing.Point(90, 248)
        Me.CBGanttOptionalSymbolsField8.Size = New System.Drawing.Size(210, 23)
        Me.CBGanttOptionalSymbolsField8.Name = "CBGanttOptionalSymbolsField8"
        Me.CBGanttOptionalSymbolsField8.TabIndex = 25
        '
        'CBganttoptionalSymbolText8
        '
        Me.CBganttoptionalSymbolText8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBganttoptionalSymbolText8.Location = New System.Drawing.Point(320, 248)
        Me.CBganttoptionalSymbolText8.Size = New System.Drawing.Size(210, 23)
        Me.CBganttoptionalSymbolText8.Name = "CBganttoptionalSymbolText8"
        Me.CBganttoptionalSymbolText8.TabIndex = 26
        '
        'LabelStatusField
        '
        Me.LabelStatusField.Location = New System.Drawing.Point(12, 287)
        Me.LabelStatusField.Size = New System.Drawing.Size(180, 18)
        Me.LabelStatusField.Text = "Status date field"
        Me.LabelStatusField.Name = "LabelStatusField"
        Me.LabelStatusField.TabIndex = 27
        '
        'CBGanttDateStatusField
        '
        Me.CBGanttDateStatusField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBGanttDateStatusField.Location = New System.Drawing.Point(200, 284)
        Me.CBGanttDateStatusField.Size = New System.Drawing.Size(210, 23)
        Me.CBGanttDateStatusField.Name = "CBGanttDateStatusField"
        Me.CBGanttDateStatusField.TabIndex = 28
        '
        'RBShowOptionAndNormal
        '
        Me.RBShowOptionAndNormal.Location = New System.Drawing.Point(12, 320)
        Me.RBShowOptionAndNormal.Size = New System.Drawing.Size(520, 22)
        Me.RBShowOptionAndNormal.Text = "Show these symbols with the normal symbology"
        Me.RBShowOptionAndNormal.UseVisualStyleBackColor = True
        Me.RBShowOptionAndNormal.Name = "RBShowOptionAndNormal"
        Me.RBShowOptionAndNormal.TabIndex = 29
        '
        'RBShowThisSymbologyOnly
        '
        Me.RBShowThisSymbologyOnly.Location = New System.Drawing.Point(12, 346)
        Me.RBShowThisSymbologyOnly.Size = New System.Drawing.Size(520, 22)
        Me.RBShowThisSymbologyOnly.Text = "Show these symbols only"
        Me.RBShowThisSymbologyOnly.UseVisualStyleBackColor = True
        Me.RBShowThisSymbologyOnly.Name = "RBShowThisSymbologyOnly"
        Me.RBShowThisSymbologyOnly.TabIndex = 30
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(16, 384)
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZHELPBUTTON.Text = "help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        Me.WIZHELPBUTTON.TabIndex = 31
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(340, 384)
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.TabIndex = 32
        '
        'WIZOKBUTTON
        '
        Me.WIZOKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZOKBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZOKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZOKBUTTON.Location = New System.Drawing.Point(460, 384)
        Me.WIZOKBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZOKBUTTON.Text = "ok"
        Me.WIZOKBUTTON.UseVisualStyleBackColor = True
        Me.WIZOKBUTTON.Name = "WIZOKBUTTON"
        Me.WIZOKBUTTON.TabIndex = 33
        '
        'FormOptionalSymbology
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(580, 426)
        Me.ControlBox = False
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LabelDateHeading)
        Me.Controls.Add(Me.LabelTextHeading)
        Me.Controls.Add(Me.LabelSymbol1)
        Me.Controls.Add(Me.CBGanttOptionalSymbolsField1)
        Me.Controls.Add(Me.CBganttoptionalSymbolText1)
        Me.Controls.Add(Me.LabelSymbol2)
        Me.Controls.Add(Me.CBGanttOptionalSymbolsField2)
        Me.Controls.Add(Me.CBganttoptionalSymbolText2)
        Me.Controls.Add(Me.LabelSymbol3)
        Me.Controls.Add(Me.CBGanttOptionalSymbolsField3)
        Me.Controls.Add(Me.CBganttoptionalSymbolText3)
        Me.Controls.Add(Me.LabelSymbol4)
        Me.Controls.Add(Me.CBGanttOptionalSymbolsField4)
        Me.Controls.Add(Me.CBganttoptionalSymbolText4)
        Me.Controls.Add(Me.LabelSymbol5)
        Me.Controls.Add(Me.CBGanttOptionalSymbolsField5)
        Me.Controls.Add(Me.CBganttoptionalSymbolText5)
        Me.Controls.Add(Me.LabelSymbol6)
        Me.Controls.Add(Me.CBGanttOptionalSymbolsField6)
        Me.Controls.Add(Me.CBganttoptionalSymbolText6)
        Me.Controls.Add(Me.LabelSymbol7)
        Me.Controls.Add(Me.CBGanttOptionalSymbolsField7)
        Me.Controls.Add(Me.CBganttoptionalSymbolText7)
        Me.Controls.Add(Me.LabelSymbol8)
        Me.Controls.Add(Me.CBGanttOptionalSymbolsField8)
        Me.Controls.Add(Me.CBganttoptionalSymbolText8)
        Me.Controls.Add(Me.LabelStatusField)
        Me.Controls.Add(Me.CBGanttDateStatusField)
        Me.Controls.Add(Me.RBShowOptionAndNormal)
        Me.Controls.Add(Me.RBShowThisSymbologyOnly)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZOKBUTTON)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormOptionalSymbology"
        Me.Text = "Customize symbology"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents LabelDateHeading As System.Windows.Forms.Label
    Public WithEvents LabelTextHeading As System.Windows.Forms.Label
    Public WithEvents LabelSymbol1 As System.Windows.Forms.Label
    Public WithEvents CBGanttOptionalSymbolsField1 As System.Windows.Forms.ComboBox
    Public WithEvents CBganttoptionalSymbolText1 As System.Windows.Forms.ComboBox
    Public WithEvents LabelSymbol2 As System.Windows.Forms.Label
    Public WithEvents CBGanttOptionalSymbolsField2 As System.Windows.Forms.ComboBox
    Public WithEvents CBganttoptionalSymbolText2 As System.Windows.Forms.ComboBox
    Public WithEvents LabelSymbol3 As System.Windows.Forms.Label
    Public WithEvents CBGanttOptionalSymbolsField3 As System.Windows.Forms.ComboBox
    Public WithEvents CBganttoptionalSymbolText3 As System.Windows.Forms.ComboBox
    Public WithEvents LabelSymbol4 As System.Windows.Forms.Label
    Public WithEvents CBGanttOptionalSymbolsField4 As System.Windows.Forms.ComboBox
    Public WithEvents CBganttoptionalSymbolText4 As System.Windows.Forms.ComboBox
    Public WithEvents LabelSymbol5 As System.Windows.Forms.Label
    Public WithEvents CBGanttOptionalSymbolsField5 As System.Windows.Forms.ComboBox
    Public WithEvents CBganttoptionalSymbolText5 As System.Windows.Forms.ComboBox
    Public WithEvents LabelSymbol6 As System.Windows.Forms.Label
    Public WithEvents CBGanttOptionalSymbolsField6 As System.Windows.Forms.ComboBox
    Public WithEvents CBganttoptionalSymbolText6 As System.Windows.Forms.ComboBox
    Public WithEvents LabelSymbol7 As System.Windows.Forms.Label
    Public WithEvents CBGanttOptionalSymbolsField7 As System.Windows.Forms.ComboBox
    Public WithEvents CBganttoptionalSymbolText7 As System.Windows.Forms.ComboBox
    Public WithEvents LabelSymbol8 As System.Windows.Forms.Label
    Public WithEvents CBGanttOptionalSymbolsField8 As System.Windows.Forms.ComboBox
    Public WithEvents CBganttoptionalSymbolText8 As System.Windows.Forms.ComboBox
    Public WithEvents LabelStatusField As System.Windows.Forms.Label
    Public WithEvents CBGanttDateStatusField As System.Windows.Forms.ComboBox
    Public WithEvents RBShowOptionAndNormal As System.Windows.Forms.RadioButton
    Public WithEvents RBShowThisSymbologyOnly As System.Windows.Forms.RadioButton
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZOKBUTTON As System.Windows.Forms.Button
End Class
