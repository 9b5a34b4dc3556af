Partial Class FormCodeDefinitions2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCodeDefinitions2))
        Me.WIZOKBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZCLEARBUTTON = New System.Windows.Forms.Button()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Addmorecodes = New System.Windows.Forms.Button()
        Me.UPDOWNToolbox15 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox14 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox13 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox12 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox11 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox10 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox9 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox8 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox7 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox6 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox5 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox4 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox3 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox2 = New System.Windows.Forms.NumericUpDown()
        Me.BTNDeleteSettings = New System.Windows.Forms.Button()
        Me.PICComboRow15 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow14 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow13 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow12 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow11 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow10 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow9 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow8 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow7 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow6 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow5 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow4 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow3 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow2 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UPDOWNToolbox1 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow15 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow14 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow13 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow12 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow11 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow10 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow9 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow8 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow7 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow6 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow4 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow5 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow3 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow2 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow1 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBListOfSets = New System.Windows.Forms.ComboBox()
        Me.BTNSavecolorSettings = New System.Windows.Forms.Button()
        Me.BTNRetrieveSettings = New System.Windows.Forms.Button()
        Me.CBcodedsymbology15 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology14 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology13 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology12 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology11 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology10 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology9 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology8 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology7 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology6 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology5 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology4 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology3 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBcodedsymbology1 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode15 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode14 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode13 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode12 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode11 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode10 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode9 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode8 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode7 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode6 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode5 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode4 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode3 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode2 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.UPDOWNToolbox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WIZOKBUTTON
        '
        Me.WIZOKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZOKBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZOKBUTTON.Location = New System.Drawing.Point(824, 825)
        Me.WIZOKBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZOKBUTTON.Name = "WIZOKBUTTON"
        Me.WIZOKBUTTON.Size = New System.Drawing.Size(92, 45)
        Me.WIZOKBUTTON.TabIndex = 67
        Me.WIZOKBUTTON.Text = "ok"
        Me.WIZOKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(556, 825)
        Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(92, 45)
        Me.WIZCANCELBUTTON.TabIndex = 66
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCLEARBUTTON
        '
        Me.WIZCLEARBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCLEARBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCLEARBUTTON.Location = New System.Drawing.Point(290, 825)
        Me.WIZCLEARBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCLEARBUTTON.Name = "WIZCLEARBUTTON"
        Me.WIZCLEARBUTTON.Size = New System.Drawing.Size(92, 45)
        Me.WIZCLEARBUTTON.TabIndex = 65
        Me.WIZCLEARBUTTON.Text = "clear"
        Me.WIZCLEARBUTTON.UseVisualStyleBackColor = True
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(22, 825)
        Me.WIZHELPBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(92, 45)
        Me.WIZHELPBUTTON.TabIndex = 64
        Me.WIZHELPBUTTON.Text = "help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Calibri", 15.75!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.Location = New System.Drawing.Point(112, 11)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(715, 39)
        Me.Label12.TabIndex = 523
        Me.Label12.Text = "Project to Milestones Wizard - Set up swimlane codes"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Addmorecodes
        '
        Me.Addmorecodes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Addmorecodes.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Addmorecodes.Location = New System.Drawing.Point(294, 765)
        Me.Addmorecodes.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Addmorecodes.Name = "Addmorecodes"
        Me.Addmorecodes.Size = New System.Drawing.Size(396, 35)
        Me.Addmorecodes.TabIndex = 68
        Me.Addmorecodes.Text = "ADD MORE CODES"
        Me.Addmorecodes.UseVisualStyleBackColor = True
        '
        'UPDOWNToolbox15
        '
        Me.UPDOWNToolbox15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox15.Location = New System.Drawing.Point(652, 700)
        Me.UPDOWNToolbox15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox15.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox15.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox15.Name = "UPDOWNToolbox15"
        Me.UPDOWNToolbox15.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox15.TabIndex = 59
        Me.UPDOWNToolbox15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox15.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox14
        '
        Me.UPDOWNToolbox14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox14.Location = New System.Drawing.Point(652, 658)
        Me.UPDOWNToolbox14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox14.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox14.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox14.Name = "UPDOWNToolbox14"
        Me.UPDOWNToolbox14.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox14.TabIndex = 55
        Me.UPDOWNToolbox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox14.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox13
        '
        Me.UPDOWNToolbox13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox13.Location = New System.Drawing.Point(652, 617)
        Me.UPDOWNToolbox13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox13.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox13.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox13.Name = "UPDOWNToolbox13"
        Me.UPDOWNToolbox13.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox13.TabIndex = 51
        Me.UPDOWNToolbox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox13.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox12
        '
        Me.UPDOWNToolbox12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox12.Location = New System.Drawing.Point(652, 575)
        Me.UPDOWNToolbox12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox12.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox12.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox12.Name = "UPDOWNToolbox12"
        Me.UPDOWNToolbox12.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox12.TabIndex = 47
        Me.UPDOWNToolbox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox12.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox11
        '
        Me.UPDOWNToolbox11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox11.Location = New System.Drawing.Point(652, 534)
        Me.UPDOWNToolbox11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox11.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox11.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox11.Name = "UPDOWNToolbox11"
        Me.UPDOWNToolbox11.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox11.TabIndex = 43
        Me.UPDOWNToolbox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox11.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox10
        '
        Me.UPDOWNToolbox10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox10.Location = New System.Drawing.Point(652, 492)
        Me.UPDOWNToolbox10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox10.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox10.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox10.Name = "UPDOWNToolbox10"
        Me.UPDOWNToolbox10.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox10.TabIndex = 39
        Me.UPDOWNToolbox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox10.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox9
        '
        Me.UPDOWNToolbox9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox9.Location = New System.Drawing.Point(652, 451)
        Me.UPDOWNToolbox9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox9.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox9.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox9.Name = "UPDOWNToolbox9"
        Me.UPDOWNToolbox9.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox9.TabIndex = 35
        Me.UPDOWNToolbox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox9.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox8
        '
        Me.UPDOWNToolbox8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox8.Location = New System.Drawing.Point(652, 409)
        Me.UPDOWNToolbox8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox8.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox8.Name = "UPDOWNToolbox8"
        Me.UPDOWNToolbox8.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox8.TabIndex = 31
        Me.UPDOWNToolbox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox7
        '
        Me.UPDOWNToolbox7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox7.Location = New System.Drawing.Point(652, 368)
        Me.UPDOWNToolbox7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox7.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox7.Name = "UPDOWNToolbox7"
        Me.UPDOWNToolbox7.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox7.TabIndex = 27
        Me.UPDOWNToolbox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox6
        '
        Me.UPDOWNToolbox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox6.Location = New System.Drawing.Point(652, 326)
        Me.UPDOWNToolbox6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox6.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox6.Name = "UPDOWNToolbox6"
        Me.UPDOWNToolbox6.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox6.TabIndex = 23
        Me.UPDOWNToolbox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox5
        '
        Me.UPDOWNToolbox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox5.Location = New System.Drawing.Point(652, 285)
        Me.UPDOWNToolbox5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox5.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox5.Name = "UPDOWNToolbox5"
        Me.UPDOWNToolbox5.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox5.TabIndex = 19
        Me.UPDOWNToolbox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox4
        '
        Me.UPDOWNToolbox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox4.Location = New System.Drawing.Point(652, 243)
        Me.UPDOWNToolbox4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox4.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox4.Name = "UPDOWNToolbox4"
        Me.UPDOWNToolbox4.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox4.TabIndex = 15
        Me.UPDOWNToolbox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox3
        '
        Me.UPDOWNToolbox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox3.Location = New System.Drawing.Point(652, 202)
        Me.UPDOWNToolbox3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox3.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox3.Name = "UPDOWNToolbox3"
        Me.UPDOWNToolbox3.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox3.TabIndex = 11
        Me.UPDOWNToolbox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox2
        '
        Me.UPDOWNToolbox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox2.Location = New System.Drawing.Point(652, 160)
        Me.UPDOWNToolbox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox2.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox2.Name = "UPDOWNToolbox2"
        Me.UPDOWNToolbox2.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox2.TabIndex = 7
        Me.UPDOWNToolbox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'BTNDeleteSettings
        '
        Me.BTNDeleteSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNDeleteSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNDeleteSettings.Location = New System.Drawing.Point(34, 320)
        Me.BTNDeleteSettings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNDeleteSettings.Name = "BTNDeleteSettings"
        Me.BTNDeleteSettings.Size = New System.Drawing.Size(120, 43)
        Me.BTNDeleteSettings.TabIndex = 63
        Me.BTNDeleteSettings.Text = "Delete"
        Me.BTNDeleteSettings.UseVisualStyleBackColor = False
        '
        'PICComboRow15
        '
        Me.PICComboRow15.Location = New System.Drawing.Point(746, 702)
        Me.PICComboRow15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow15.Name = "PICComboRow15"
        Me.PICComboRow15.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow15.TabIndex = 521
        Me.PICComboRow15.TabStop = False
        '
        'PICComboRow14
        '
        Me.PICComboRow14.Location = New System.Drawing.Point(746, 660)
        Me.PICComboRow14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow14.Name = "PICComboRow14"
        Me.PICComboRow14.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow14.TabIndex = 520
        Me.PICComboRow14.TabStop = False
        '
        'PICComboRow13
        '
        Me.PICComboRow13.Location = New System.Drawing.Point(746, 618)
        Me.PICComboRow13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow13.Name = "PICComboRow13"
        Me.PICComboRow13.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow13.TabIndex = 519
        Me.PICComboRow13.TabStop = False
        '
        'PICComboRow12
        '
        Me.PICComboRow12.Location = New System.Drawing.Point(746, 577)
        Me.PICComboRow12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow12.Name = "PICComboRow12"
        Me.PICComboRow12.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow12.TabIndex = 518
        Me.PICComboRow12.TabStop = False
        '
        'PICComboRow11
        '
        Me.PICComboRow11.Location = New System.Drawing.Point(746, 535)
        Me.PICComboRow11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow11.Name = "PICComboRow11"
        Me.PICComboRow11.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow11.TabIndex = 517
        Me.PICComboRow11.TabStop = False
        '
        'PICComboRow10
        '
        Me.PICComboRow10.Location = New System.Drawing.Point(746, 494)
        Me.PICComboRow10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow10.Name = "PICComboRow10"
        Me.PICComboRow10.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow10.TabIndex = 516
        Me.PICComboRow10.TabStop = False
        '
        'PICComboRow9
        '
        Me.PICComboRow9.Location = New System.Drawing.Point(746, 452)
        Me.PICComboRow9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow9.Name = "PICComboRow9"
        Me.PICComboRow9.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow9.TabIndex = 515
        Me.PICComboRow9.TabStop = False
        '
        'PICComboRow8
        '
        Me.PICComboRow8.Location = New System.Drawing.Point(746, 411)
        Me.PICComboRow8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow8.Name = "PICComboRow8"
        Me.PICComboRow8.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow8.TabIndex = 514
        Me.PICComboRow8.TabStop = False
        '
        'PICComboRow7
        '
        Me.PICComboRow7.Location = New System.Drawing.Point(746, 369)
        Me.PICComboRow7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow7.Name = "PICComboRow7"
        Me.PICComboRow7.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow7.TabIndex = 513
        Me.PICComboRow7.TabStop = False
        '
        'PICComboRow6
        '
        Me.PICComboRow6.Location = New System.Drawing.Point(746, 328)
        Me.PICComboRow6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow6.Name = "PICComboRow6"
        Me.PICComboRow6.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow6.TabIndex = 512
        Me.PICComboRow6.TabStop = False
        '
        'PICComboRow5
        '
        Me.PICComboRow5.Location = New System.Drawing.Point(746, 286)
        Me.PICComboRow5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow5.Name = "PICComboRow5"
        Me.PICComboRow5.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow5.TabIndex = 511
        Me.PICComboRow5.TabStop = False
        '
        'PICComboRow4
        '
        Me.PICComboRow4.Location = New System.Drawing.Point(746, 245)
        Me.PICComboRow4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow4.Name = "PICComboRow4"
        Me.PICComboRow4.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow4.TabIndex = 510
        Me.PICComboRow4.TabStop = False
        '
        'PICComboRow3
        '
        Me.PICComboRow3.Location = New System.Drawing.Point(746, 203)
        Me.PICComboRow3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow3.Name = "PICComboRow3"
        Me.PICComboRow3.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow3.TabIndex = 509
        Me.PICComboRow3.TabStop = False
        '
        'PICComboRow2
        '
        Me.PICComboRow2.Location = New System.Drawing.Point(746, 162)
        Me.PICComboRow2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow2.Name = "PICComboRow2"
        Me.PICComboRow2.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow2.TabIndex = 508
        Me.PICComboRow2.TabStop = False
        '
        'PICComboRow1
        '
        Me.PICComboRow1.Location = New System.Drawing.Point(746, 120)
        Me.PICComboRow1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow1.Name = "PICComboRow1"
        Me.PICComboRow1.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow1.TabIndex = 507
        Me.PICComboRow1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(648, 85)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 22)
        Me.Label2.TabIndex = 506
        Me.Label2.Text = "Toolbox Row:"
        '
        'UPDOWNToolbox1
        '
        Me.UPDOWNToolbox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNToolbox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox1.Location = New System.Drawing.Point(652, 118)
        Me.UPDOWNToolbox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox1.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox1.Name = "UPDOWNToolbox1"
        Me.UPDOWNToolbox1.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNToolbox1.TabIndex = 3
        Me.UPDOWNToolbox1.TabStop = False
        Me.UPDOWNToolbox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDOWNToolbox1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNMilestonesRow15
        '
        Me.UPDOWNMilestonesRow15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow15.Location = New System.Drawing.Point(334, 700)
        Me.UPDOWNMilestonesRow15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow15.Name = "UPDOWNMilestonesRow15"
        Me.UPDOWNMilestonesRow15.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow15.TabIndex = 57
        Me.UPDOWNMilestonesRow15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDOWNMilestonesRow14
        '
        Me.UPDOWNMilestonesRow14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow14.Location = New System.Drawing.Point(334, 658)
        Me.UPDOWNMilestonesRow14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow14.Name = "UPDOWNMilestonesRow14"
        Me.UPDOWNMilestonesRow14.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow14.TabIndex = 53
        Me.UPDOWNMilestonesRow14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDOWNMilestonesRow13
        '
        Me.UPDOWNMilestonesRow13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow13.Location = New System.Drawing.Point(334, 617)
        Me.UPDOWNMilestonesRow13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow13.Name = "UPDOWNMilestonesRow13"
        Me.UPDOWNMilestonesRow13.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow13.TabIndex = 49
        Me.UPDOWNMilestonesRow13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDOWNMilestonesRow12
        '
        Me.UPDOWNMilestonesRow12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow12.Location = New System.Drawing.Point(334, 575)
        Me.UPDOWNMilestonesRow12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow12.Name = "UPDOWNMilestonesRow12"
        Me.UPDOWNMilestonesRow12.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow12.TabIndex = 45
        Me.UPDOWNMilestonesRow12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDOWNMilestonesRow11
        '
        Me.UPDOWNMilestonesRow11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow11.Location = New System.Drawing.Point(334, 534)
        Me.UPDOWNMilestonesRow11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow11.Name = "UPDOWNMilestonesRow11"
        Me.UPDOWNMilestonesRow11.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow11.TabIndex = 41
        Me.UPDOWNMilestonesRow11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDOWNMilestonesRow10
        '
        Me.UPDOWNMilestonesRow10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow10.Location = New System.Drawing.Point(334, 492)
        Me.UPDOWNMilestonesRow10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow10.Name = "UPDOWNMilestonesRow10"
        Me.UPDOWNMilestonesRow10.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow10.TabIndex = 37
        Me.UPDOWNMilestonesRow10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDOWNMilestonesRow9
        '
        Me.UPDOWNMilestonesRow9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow9.Location = New System.Drawing.Point(334, 451)
        Me.UPDOWNMilestonesRow9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow9.Name = "UPDOWNMilestonesRow9"
        Me.UPDOWNMilestonesRow9.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow9.TabIndex = 33
        Me.UPDOWNMilestonesRow9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDOWNMilestonesRow8
        '
        Me.UPDOWNMilestonesRow8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow8.Location = New System.Drawing.Point(334, 409)
        Me.UPDOWNMilestonesRow8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow8.Name = "UPDOWNMilestonesRow8"
        Me.UPDOWNMilestonesRow8.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow8.TabIndex = 29
        Me.UPDOWNMilestonesRow8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDOWNMilestonesRow7
        '
        Me.UPDOWNMilestonesRow7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow7.Location = New System.Drawing.Point(334, 368)
        Me.UPDOWNMilestonesRow7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow7.Name = "UPDOWNMilestonesRow7"
        Me.UPDOWNMilestonesRow7.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow7.TabIndex = 25
        Me.UPDOWNMilestonesRow7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDOWNMilestonesRow6
        '
        Me.UPDOWNMilestonesRow6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow6.Location = New System.Drawing.Point(334, 326)
        Me.UPDOWNMilestonesRow6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow6.Name = "UPDOWNMilestonesRow6"
        Me.UPDOWNMilestonesRow6.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow6.TabIndex = 21
        Me.UPDOWNMilestonesRow6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDOWNMilestonesRow4
        '
        Me.UPDOWNMilestonesRow4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow4.Location = New System.Drawing.Point(334, 243)
        Me.UPDOWNMilestonesRow4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow4.Name = "UPDOWNMilestonesRow4"
        Me.UPDOWNMilestonesRow4.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow4.TabIndex = 13
        Me.UPDOWNMilestonesRow4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDOWNMilestonesRow5
        '
        Me.UPDOWNMilestonesRow5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow5.Location = New System.Drawing.Point(334, 285)
        Me.UPDOWNMilestonesRow5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow5.Name = "UPDOWNMilestonesRow5"
        Me.UPDOWNMilestonesRow5.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow5.TabIndex = 17
        Me.UPDOWNMilestonesRow5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDOWNMilestonesRow3
        '
        Me.UPDOWNMilestonesRow3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow3.Location = New System.Drawing.Point(334, 202)
        Me.UPDOWNMilestonesRow3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow3.Name = "UPDOWNMilestonesRow3"
        Me.UPDOWNMilestonesRow3.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow3.TabIndex = 9
        Me.UPDOWNMilestonesRow3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDOWNMilestonesRow2
        '
        Me.UPDOWNMilestonesRow2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow2.Location = New System.Drawing.Point(334, 160)
        Me.UPDOWNMilestonesRow2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow2.Name = "UPDOWNMilestonesRow2"
        Me.UPDOWNMilestonesRow2.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow2.TabIndex = 5
        Me.UPDOWNMilestonesRow2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDOWNMilestonesRow1
        '
        Me.UPDOWNMilestonesRow1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UPDOWNMilestonesRow1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow1.Location = New System.Drawing.Point(334, 118)
        Me.UPDOWNMilestonesRow1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow1.Name = "UPDOWNMilestonesRow1"
        Me.UPDOWNMilestonesRow1.Size = New System.Drawing.Size(60, 27)
        Me.UPDOWNMilestonesRow1.TabIndex = 1
        Me.UPDOWNMilestonesRow1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(330, 85)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 22)
        Me.Label3.TabIndex = 505
        Me.Label3.Text = "Row:"
        '
        'CBListOfSets
        '
        Me.CBListOfSets.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CBListOfSets.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBListOfSets.FormattingEnabled = True
        Me.CBListOfSets.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5", "Set 6", "Set 7", "Set 8", "Set 9", "Set 10"})
        Me.CBListOfSets.Location = New System.Drawing.Point(34, 120)
        Me.CBListOfSets.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBListOfSets.Name = "CBListOfSets"
        Me.CBListOfSets.Size = New System.Drawing.Size(118, 33)
        Me.CBListOfSets.TabIndex = 60
        Me.CBListOfSets.Text = "Set 1"
        '
        'BTNSavecolorSettings
        '
        Me.BTNSavecolorSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNSavecolorSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNSavecolorSettings.Location = New System.Drawing.Point(34, 255)
        Me.BTNSavecolorSettings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNSavecolorSettings.Name = "BTNSavecolorSettings"
        Me.BTNSavecolorSettings.Size = New System.Drawing.Size(120, 43)
        Me.BTNSavecolorSettings.TabIndex = 62
        Me.BTNSavecolorSettings.Text = "Save "
        Me.BTNSavecolorSettings.UseVisualStyleBackColor = False
        '
        'BTNRetrieveSettings
        '
        Me.BTNRetrieveSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNRetrieveSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNRetrieveSettings.Location = New System.Drawing.Point(34, 185)
        Me.BTNRetrieveSettings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNRetrieveSettings.Name = "BTNRetrieveSettings"
        Me.BTNRetrieveSettings.Size = New System.Drawing.Size(120, 43)
        Me.BTNRetrieveSettings.TabIndex = 61
        Me.BTNRetrieveSettings.Text = "Retrieve"
        Me.BTNRetrieveSettings.UseVisualStyleBackColor = False
        '
        'CBcodedsymbology15
        '
        Me.CBcodedsymbology15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology15.FormattingEnabled = True
        Me.CBcodedsymbology15.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology15.Location = New System.Drawing.Point(429, 702)
        Me.CBcodedsymbology15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology15.Name = "CBcodedsymbology15"
        Me.CBcodedsymbology15.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology15.TabIndex = 58
        Me.CBcodedsymbology15.Text = "Milestone: Finish"
        Me.CBcodedsymbology15.UseWaitCursor = True
        '
        'CBcodedsymbology14
        '
        Me.CBcodedsymbology14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology14.FormattingEnabled = True
        Me.CBcodedsymbology14.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology14.Location = New System.Drawing.Point(429, 660)
        Me.CBcodedsymbology14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology14.Name = "CBcodedsymbology14"
        Me.CBcodedsymbology14.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology14.TabIndex = 54
        Me.CBcodedsymbology14.Text = "Milestone: Finish"
        Me.CBcodedsymbology14.UseWaitCursor = True
        '
        'CBcodedsymbology13
        '
        Me.CBcodedsymbology13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology13.FormattingEnabled = True
        Me.CBcodedsymbology13.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology13.Location = New System.Drawing.Point(429, 618)
        Me.CBcodedsymbology13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology13.Name = "CBcodedsymbology13"
        Me.CBcodedsymbology13.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology13.TabIndex = 50
        Me.CBcodedsymbology13.Text = "Milestone: Finish"
        Me.CBcodedsymbology13.UseWaitCursor = True
        '
        'CBcodedsymbology12
        '
        Me.CBcodedsymbology12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology12.FormattingEnabled = True
        Me.CBcodedsymbology12.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology12.Location = New System.Drawing.Point(429, 577)
        Me.CBcodedsymbology12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology12.Name = "CBcodedsymbology12"
        Me.CBcodedsymbology12.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology12.TabIndex = 46
        Me.CBcodedsymbology12.Text = "Milestone: Finish"
        Me.CBcodedsymbology12.UseWaitCursor = True
        '
        'CBcodedsymbology11
        '
        Me.CBcodedsymbology11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology11.FormattingEnabled = True
        Me.CBcodedsymbology11.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology11.Location = New System.Drawing.Point(429, 535)
        Me.CBcodedsymbology11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology11.Name = "CBcodedsymbology11"
        Me.CBcodedsymbology11.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology11.TabIndex = 42
        Me.CBcodedsymbology11.Text = "Milestone: Finish"
        Me.CBcodedsymbology11.UseWaitCursor = True
        '
        'CBcodedsymbology10
        '
        Me.CBcodedsymbology10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology10.FormattingEnabled = True
        Me.CBcodedsymbology10.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology10.Location = New System.Drawing.Point(429, 494)
        Me.CBcodedsymbology10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology10.Name = "CBcodedsymbology10"
        Me.CBcodedsymbology10.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology10.TabIndex = 38
        Me.CBcodedsymbology10.Text = "Milestone: Finish"
        Me.CBcodedsymbology10.UseWaitCursor = True
        '
        'CBcodedsymbology9
        '
        Me.CBcodedsymbology9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology9.FormattingEnabled = True
        Me.CBcodedsymbology9.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology9.Location = New System.Drawing.Point(429, 452)
        Me.CBcodedsymbology9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology9.Name = "CBcodedsymbology9"
        Me.CBcodedsymbology9.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology9.TabIndex = 34
        Me.CBcodedsymbology9.Text = "Milestone: Finish"
        Me.CBcodedsymbology9.UseWaitCursor = True
        '
        'CBcodedsymbology8
        '
        Me.CBcodedsymbology8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology8.FormattingEnabled = True
        Me.CBcodedsymbology8.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology8.Location = New System.Drawing.Point(429, 411)
        Me.CBcodedsymbology8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology8.Name = "CBcodedsymbology8"
        Me.CBcodedsymbology8.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology8.TabIndex = 30
        Me.CBcodedsymbology8.Text = "Milestone: Finish"
        Me.CBcodedsymbology8.UseWaitCursor = True
        '
        'CBcodedsymbology7
        '
        Me.CBcodedsymbology7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology7.FormattingEnabled = True
        Me.CBcodedsymbology7.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology7.Location = New System.Drawing.Point(429, 369)
        Me.CBcodedsymbology7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology7.Name = "CBcodedsymbology7"
        Me.CBcodedsymbology7.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology7.TabIndex = 26
        Me.CBcodedsymbology7.Text = "Milestone: Finish"
        Me.CBcodedsymbology7.UseWaitCursor = True
        '
        'CBcodedsymbology6
        '
        Me.CBcodedsymbology6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology6.FormattingEnabled = True
        Me.CBcodedsymbology6.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology6.Location = New System.Drawing.Point(429, 328)
        Me.CBcodedsymbology6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology6.Name = "CBcodedsymbology6"
        Me.CBcodedsymbology6.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology6.TabIndex = 22
        Me.CBcodedsymbology6.Text = "Milestone: Finish"
        Me.CBcodedsymbology6.UseWaitCursor = True
        '
        'CBcodedsymbology5
        '
        Me.CBcodedsymbology5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology5.FormattingEnabled = True
        Me.CBcodedsymbology5.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology5.Location = New System.Drawing.Point(429, 286)
        Me.CBcodedsymbology5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology5.Name = "CBcodedsymbology5"
        Me.CBcodedsymbology5.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology5.TabIndex = 18
        Me.CBcodedsymbology5.Text = "Milestone: Finish"
        Me.CBcodedsymbology5.UseWaitCursor = True
        '
        'CBcodedsymbology4
        '
        Me.CBcodedsymbology4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology4.FormattingEnabled = True
        Me.CBcodedsymbology4.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology4.Location = New System.Drawing.Point(429, 245)
        Me.CBcodedsymbology4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology4.Name = "CBcodedsymbology4"
        Me.CBcodedsymbology4.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology4.TabIndex = 14
        Me.CBcodedsymbology4.Text = "Milestone: Finish"
        Me.CBcodedsymbology4.UseWaitCursor = True
        '
        'CBcodedsymbology3
        '
        Me.CBcodedsymbology3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology3.FormattingEnabled = True
        Me.CBcodedsymbology3.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology3.Location = New System.Drawing.Point(429, 203)
        Me.CBcodedsymbology3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology3.Name = "CBcodedsymbology3"
        Me.CBcodedsymbology3.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology3.TabIndex = 10
        Me.CBcodedsymbology3.Text = "Milestone: Finish"
        Me.CBcodedsymbology3.UseWaitCursor = True
        '
        'CBcodedsymbology2
        '
        Me.CBcodedsymbology2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology2.FormattingEnabled = True
        Me.CBcodedsymbology2.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology2.Location = New System.Drawing.Point(429, 162)
        Me.CBcodedsymbology2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology2.Name = "CBcodedsymbology2"
        Me.CBcodedsymbology2.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology2.TabIndex = 6
        Me.CBcodedsymbology2.Text = "Milestone: Finish"
        Me.CBcodedsymbology2.UseWaitCursor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(424, 85)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 22)
        Me.Label4.TabIndex = 504
        Me.Label4.Text = "Symbology:"
        '
        'CBcodedsymbology1
        '
        Me.CBcodedsymbology1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBcodedsymbology1.FormattingEnabled = True
        Me.CBcodedsymbology1.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology1.Location = New System.Drawing.Point(429, 120)
        Me.CBcodedsymbology1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology1.MaxDropDownItems = 11
        Me.CBcodedsymbology1.Name = "CBcodedsymbology1"
        Me.CBcodedsymbology1.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology1.TabIndex = 2
        Me.CBcodedsymbology1.Text = "Milestone: Finish"
        Me.CBcodedsymbology1.UseWaitCursor = True
        '
        'TBcodedcode15
        '
        Me.TBcodedcode15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode15.Location = New System.Drawing.Point(201, 702)
        Me.TBcodedcode15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode15.Name = "TBcodedcode15"
        Me.TBcodedcode15.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode15.TabIndex = 56
        '
        'TBcodedcode14
        '
        Me.TBcodedcode14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode14.Location = New System.Drawing.Point(201, 660)
        Me.TBcodedcode14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode14.Name = "TBcodedcode14"
        Me.TBcodedcode14.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode14.TabIndex = 52
        '
        'TBcodedcode13
        '
        Me.TBcodedcode13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode13.Location = New System.Drawing.Point(201, 618)
        Me.TBcodedcode13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode13.Name = "TBcodedcode13"
        Me.TBcodedcode13.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode13.TabIndex = 48
        '
        'TBcodedcode12
        '
        Me.TBcodedcode12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode12.Location = New System.Drawing.Point(201, 577)
        Me.TBcodedcode12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode12.Name = "TBcodedcode12"
        Me.TBcodedcode12.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode12.TabIndex = 44
        '
        'TBcodedcode11
        '
        Me.TBcodedcode11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode11.Location = New System.Drawing.Point(201, 535)
        Me.TBcodedcode11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode11.Name = "TBcodedcode11"
        Me.TBcodedcode11.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode11.TabIndex = 40
        '
        'TBcodedcode10
        '
        Me.TBcodedcode10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode10.Location = New System.Drawing.Point(201, 494)
        Me.TBcodedcode10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode10.Name = "TBcodedcode10"
        Me.TBcodedcode10.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode10.TabIndex = 36
        '
        'TBcodedcode9
        '
        Me.TBcodedcode9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode9.Location = New System.Drawing.Point(201, 452)
        Me.TBcodedcode9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode9.Name = "TBcodedcode9"
        Me.TBcodedcode9.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode9.TabIndex = 32
        '
        'TBcodedcode8
        '
        Me.TBcodedcode8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode8.Location = New System.Drawing.Point(201, 411)
        Me.TBcodedcode8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode8.Name = "TBcodedcode8"
        Me.TBcodedcode8.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode8.TabIndex = 28
        '
        'TBcodedcode7
        '
        Me.TBcodedcode7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode7.Location = New System.Drawing.Point(201, 369)
        Me.TBcodedcode7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode7.Name = "TBcodedcode7"
        Me.TBcodedcode7.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode7.TabIndex = 24
        '
        'TBcodedcode6
        '
        Me.TBcodedcode6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode6.Location = New System.Drawing.Point(201, 328)
        Me.TBcodedcode6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode6.Name = "TBcodedcode6"
        Me.TBcodedcode6.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode6.TabIndex = 20
        '
        'TBcodedcode5
        '
        Me.TBcodedcode5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode5.Location = New System.Drawing.Point(201, 286)
        Me.TBcodedcode5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode5.Name = "TBcodedcode5"
        Me.TBcodedcode5.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode5.TabIndex = 16
        '
        'TBcodedcode4
        '
        Me.TBcodedcode4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode4.Location = New System.Drawing.Point(201, 245)
        Me.TBcodedcode4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode4.Name = "TBcodedcode4"
        Me.TBcodedcode4.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode4.TabIndex = 12
        '
        'TBcodedcode3
        '
        Me.TBcodedcode3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode3.Location = New System.Drawing.Point(201, 203)
        Me.TBcodedcode3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode3.Name = "TBcodedcode3"
        Me.TBcodedcode3.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode3.TabIndex = 8
        '
        'TBcodedcode2
        '
        Me.TBcodedcode2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode2.Location = New System.Drawing.Point(201, 162)
        Me.TBcodedcode2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode2.Name = "TBcodedcode2"
        Me.TBcodedcode2.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode2.TabIndex = 4
        '
        'TBcodedcode1
        '
        Me.TBcodedcode1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode1.Location = New System.Drawing.Point(201, 120)
        Me.TBcodedcode1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode1.Name = "TBcodedcode1"
        Me.TBcodedcode1.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(196, 85)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 22)
        Me.Label1.TabIndex = 503
        Me.Label1.Text = "For this code:"
        '
        'FormCodeDefinitions2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(938, 882)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZOKBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZCLEARBUTTON)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Addmorecodes)
        Me.Controls.Add(Me.UPDOWNToolbox15)
        Me.Controls.Add(Me.UPDOWNToolbox14)
        Me.Controls.Add(Me.UPDOWNToolbox13)
        Me.Controls.Add(Me.UPDOWNToolbox12)
        Me.Controls.Add(Me.UPDOWNToolbox11)
        Me.Controls.Add(Me.UPDOWNToolbox10)
        Me.Controls.Add(Me.UPDOWNToolbox9)
        Me.Controls.Add(Me.UPDOWNToolbox8)
        Me.Controls.Add(Me.UPDOWNToolbox7)
        Me.Controls.Add(Me.UPDOWNToolbox6)
        Me.Controls.Add(Me.UPDOWNToolbox5)
        Me.Controls.Add(Me.UPDOWNToolbox4)
        Me.Controls.Add(Me.UPDOWNToolbox3)
        Me.Controls.Add(Me.UPDOWNToolbox2)
        Me.Controls.Add(Me.BTNDeleteSettings)
        Me.Controls.Add(Me.PICComboRow15)
        Me.Controls.Add(Me.PICComboRow14)
        Me.Controls.Add(Me.PICComboRow13)
        Me.Controls.Add(Me.PICComboRow12)
        Me.Controls.Add(Me.PICComboRow11)
        Me.Controls.Add(Me.PICComboRow10)
        Me.Controls.Add(Me.PICComboRow9)
        Me.Controls.Add(Me.PICComboRow8)
        Me.Controls.Add(Me.PICComboRow7)
        Me.Controls.Add(Me.PICComboRow6)
        Me.Controls.Add(Me.PICComboRow5)
        Me.Controls.Add(Me.PICComboRow4)
        Me.Controls.Add(Me.PICComboRow3)
        Me.Controls.Add(Me.PICComboRow2)
        Me.Controls.Add(Me.PICComboRow1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.UPDOWNToolbox1)
        Me.Controls.Add(Me.UPDOWNMilestonesRow15)
        Me.Controls.Add(Me.UPDOWNMilestonesRow14)
        Me.Controls.Add(Me.UPDOWNMilestonesRow13)
        Me.Controls.Add(Me.UPDOWNMilestonesRow12)
        Me.Controls.Add(Me.UPDOWNMilestonesRow11)
        Me.Controls.Add(Me.UPDOWNMilestonesRow10)
        Me.Controls.Add(Me.UPDOWNMilestonesRow9)
        Me.Controls.Add(Me.UPDOWNMilestonesRow8)
        Me.Controls.Add(Me.UPDOWNMilestonesRow7)
        Me.Controls.Add(Me.UPDOWNMilestonesRow6)
        Me.Controls.Add(Me.UPDOWNMilestonesRow4)
        Me.Controls.Add(Me.UPDOWNMilestonesRow5)
        Me.Controls.Add(Me.UPDOWNMilestonesRow3)
        Me.Controls.Add(Me.UPDOWNMilestonesRow2)
        Me.Controls.Add(Me.UPDOWNMilestonesRow1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CBListOfSets)
        Me.Controls.Add(Me.BTNSavecolorSettings)
        Me.Controls.Add(Me.BTNRetrieveSettings)
        Me.Controls.Add(Me.CBcodedsymbology15)
        Me.Controls.Add(Me.CBcodedsymbology14)
        Me.Controls.Add(Me.CBcodedsymbology13)
        Me.Controls.Add(Me.CBcodedsymbology12)
        Me.Controls.Add(Me.CBcodedsymbology11)
        Me.Controls.Add(Me.CBcodedsymbology10)
        Me.Controls.Add(Me.CBcodedsymbology9)
        Me.Controls.Add(Me.CBcodedsymbology8)
        Me.Controls.Add(Me.CBcodedsymbology7)
        Me.Controls.Add(Me.CBcodedsymbology6)
        Me.Controls.Add(Me.CBcodedsymbology5)
        Me.Controls.Add(Me.CBcodedsymbology4)
        Me.Controls.Add(Me.CBcodedsymbology3)
        Me.Controls.Add(Me.CBcodedsymbology2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CBcodedsymbology1)
        Me.Controls.Add(Me.TBcodedcode15)
        Me.Controls.Add(Me.TBcodedcode14)
        Me.Controls.Add(Me.TBcodedcode13)
        Me.Controls.Add(Me.TBcodedcode12)
        Me.Controls.Add(Me.TBcodedcode11)
        Me.Controls.Add(Me.TBcodedcode10)
        Me.Controls.Add(Me.TBcodedcode9)
        Me.Controls.Add(Me.TBcodedcode8)
        Me.Controls.Add(Me.TBcodedcode7)
        Me.Controls.Add(Me.TBcodedcode6)
        Me.Controls.Add(Me.TBcodedcode5)
        Me.Controls.Add(Me.TBcodedcode4)
        Me.Controls.Add(Me.TBcodedcode3)
        Me.Controls.Add(Me.TBcodedcode2)
        Me.Controls.Add(Me.TBcodedcode1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormCodeDefinitions2"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.UPDOWNToolbox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
