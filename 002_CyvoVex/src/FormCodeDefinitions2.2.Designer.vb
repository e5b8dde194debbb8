Partial Class FormCodeDefinitions2
    Inherits System.Windows.Forms.Form

    Protected Friend WithEvents BTNDeleteSettings As Button
    Friend WithEvents PICComboRow15 As PictureBox
    Friend WithEvents PICComboRow14 As PictureBox
    Friend WithEvents PICComboRow13 As PictureBox
    Friend WithEvents PICComboRow12 As PictureBox
    Friend WithEvents PICComboRow11 As PictureBox
    Friend WithEvents PICComboRow10 As PictureBox
    Friend WithEvents PICComboRow9 As PictureBox
    Friend WithEvents PICComboRow8 As PictureBox
    Friend WithEvents PICComboRow7 As PictureBox
    Friend WithEvents PICComboRow6 As PictureBox
    Friend WithEvents PICComboRow5 As PictureBox
    Friend WithEvents PICComboRow4 As PictureBox
    Friend WithEvents PICComboRow3 As PictureBox
    Friend WithEvents PICComboRow2 As PictureBox
    Friend WithEvents PICComboRow1 As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents UPDOWNToolbox15 As NumericUpDown
    Friend WithEvents UPDOWNToolbox14 As NumericUpDown
    Friend WithEvents UPDOWNToolbox13 As NumericUpDown
    Friend WithEvents UPDOWNToolbox12 As NumericUpDown
    Friend WithEvents UPDOWNToolbox11 As NumericUpDown
    Friend WithEvents UPDOWNToolbox10 As NumericUpDown
    Friend WithEvents UPDOWNToolbox9 As NumericUpDown
    Friend WithEvents UPDOWNToolbox8 As NumericUpDown
    Friend WithEvents UPDOWNToolbox7 As NumericUpDown
    Friend WithEvents UPDOWNToolbox6 As NumericUpDown
    Friend WithEvents UPDOWNToolbox4 As NumericUpDown
    Friend WithEvents UPDOWNToolbox5 As NumericUpDown
    Friend WithEvents UPDOWNToolbox3 As NumericUpDown
    Friend WithEvents UPDOWNToolbox2 As NumericUpDown
    Friend WithEvents UPDOWNToolbox1 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow15 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow14 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow13 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow12 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow11 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow10 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow9 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow8 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow7 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow6 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow4 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow5 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow3 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow2 As NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow1 As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents CBListOfSets As ComboBox
    Friend WithEvents BTNSavecolorSettings As Button
    Protected Friend WithEvents BTNRetrieveSettings As Button
    Friend WithEvents CBcodedsymbology15 As ComboBox
    Friend WithEvents CBcodedsymbology14 As ComboBox
    Friend WithEvents CBcodedsymbology13 As ComboBox
    Friend WithEvents CBcodedsymbology12 As ComboBox
    Friend WithEvents CBcodedsymbology11 As ComboBox
    Friend WithEvents CBcodedsymbology10 As ComboBox
    Friend WithEvents CBcodedsymbology9 As ComboBox
    Friend WithEvents CBcodedsymbology8 As ComboBox
    Friend WithEvents CBcodedsymbology7 As ComboBox
End Class
