Partial Class FormCodeDefinitions2
    Inherits System.Windows.Forms.Form

    Friend WithEvents WIZOKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCLEARBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Addmorecodes As System.Windows.Forms.Button
    Friend WithEvents UPDOWNToolbox15 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNToolbox14 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNToolbox13 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNToolbox12 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNToolbox11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNToolbox10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNToolbox9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNToolbox8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNToolbox7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNToolbox6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNToolbox5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNToolbox4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNToolbox3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNToolbox2 As System.Windows.Forms.NumericUpDown
    Protected Friend WithEvents BTNDeleteSettings As System.Windows.Forms.Button
    Friend WithEvents PICComboRow15 As System.Windows.Forms.PictureBox
    Friend WithEvents PICComboRow14 As System.Windows.Forms.PictureBox
    Friend WithEvents PICComboRow13 As System.Windows.Forms.PictureBox
    Friend WithEvents PICComboRow12 As System.Windows.Forms.PictureBox
    Friend WithEvents PICComboRow11 As System.Windows.Forms.PictureBox
    Friend WithEvents PICComboRow10 As System.Windows.Forms.PictureBox
    Friend WithEvents PICComboRow9 As System.Windows.Forms.PictureBox
    Friend WithEvents PICComboRow8 As System.Windows.Forms.PictureBox
    Friend WithEvents PICComboRow7 As System.Windows.Forms.PictureBox
    Friend WithEvents PICComboRow6 As System.Windows.Forms.PictureBox
    Friend WithEvents PICComboRow5 As System.Windows.Forms.PictureBox
    Friend WithEvents PICComboRow4 As System.Windows.Forms.PictureBox
    Friend WithEvents PICComboRow3 As System.Windows.Forms.PictureBox
    Friend WithEvents PICComboRow2 As System.Windows.Forms.PictureBox
    Friend WithEvents PICComboRow1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents UPDOWNToolbox1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow15 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow14 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow13 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow12 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UPDOWNMilestonesRow1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBListOfSets As System.Windows.Forms.ComboBox
    Friend WithEvents BTNSavecolorSettings As System.Windows.Forms.Button
    Protected Friend WithEvents BTNRetrieveSettings As System.Windows.Forms.Button

End Class
