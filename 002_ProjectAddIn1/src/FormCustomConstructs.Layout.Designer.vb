Partial Class FormCustomConstructs

    Inherits System.Windows.Forms.Form


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCustomConstructs))
        Me.WIZOKBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelGetTemplate = New System.Windows.Forms.Label()
        Me.CBPercentCompleteField = New System.Windows.Forms.ComboBox()
        Me.BTNLoadTemplate = New System.Windows.Forms.Button()
        Me.LabelPercentComplete = New System.Windows.Forms.Label()
        Me.BTNBar6 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BTNBar5 = New System.Windows.Forms.Button()
        Me.BTNBar4 = New System.Windows.Forms.Button()
        Me.BTNBar3 = New System.Windows.Forms.Button()
        Me.BTNBar2 = New System.Windows.Forms.Button()
        Me.BTNBar1 = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Symbol6Type = New System.Windows.Forms.Label()
        Me.Symbol6TypeLabel = New System.Windows.Forms.Label()
        Me.Symbol6Note = New System.Windows.Forms.Label()
        Me.Symbol6NoteLabel = New System.Windows.Forms.Label()
        Me.Symbol6Text2 = New System.Windows.Forms.Label()
        Me.Symbol6VerticalLevelLabel = New System.Windows.Forms.Label()
        Me.Symbol6Text3 = New System.Windows.Forms.Label()
        Me.Symbol6TextLabel = New System.Windows.Forms.Label()
        Me.Symbol6Text1 = New System.Windows.Forms.Label()
        Me.Symbol6DateLabel = New System.Windows.Forms.Label()
        Me.DateField6 = New System.Windows.Forms.Label()
        Me.Symbol6Level = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Symbol5Type = New System.Windows.Forms.Label()
        Me.Symbol5TypeLabel = New System.Windows.Forms.Label()
        Me.Symbol5Note = New System.Windows.Forms.Label()
        Me.Symbol5NoteLabel = New System.Windows.Forms.Label()
        Me.Symbol5Text2 = New System.Windows.Forms.Label()
        Me.Symbol5VerticalLevelLabel = New System.Windows.Forms.Label()
        Me.Symbol5Text3 = New System.Windows.Forms.Label()
        Me.Symbol5TextLabel = New System.Windows.Forms.Label()
        Me.Symbol5Text1 = New System.Windows.Forms.Label()
        Me.Symbol5DateLabel = New System.Windows.Forms.Label()
        Me.DateField5 = New System.Windows.Forms.Label()
        Me.Symbol5Level = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Symbol7Type = New System.Windows.Forms.Label()
        Me.Symbol7TypeLabel = New System.Windows.Forms.Label()
        Me.Symbol7Note = New System.Windows.Forms.Label()
        Me.Symbol7NoteLabel = New System.Windows.Forms.Label()
        Me.Symbol7Text2 = New System.Windows.Forms.Label()
        Me.Symbol7TextLabel = New System.Windows.Forms.Label()
        Me.Symbol7Text3 = New System.Windows.Forms.Label()
        Me.Symbol7VerticalLevelLabel = New System.Windows.Forms.Label()
        Me.Symbol7Text1 = New System.Windows.Forms.Label()
        Me.Symbol7DateLabel = New System.Windows.Forms.Label()
        Me.DateField7 = New System.Windows.Forms.Label()
        Me.Symbol7Level = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Symbol4Type = New System.Windows.Forms.Label()
        Me.Symbol4TypeLabel = New System.Windows.Forms.Label()
        Me.Symbol4Note = New System.Windows.Forms.Label()
        Me.Symbol4NoteLabel = New System.Windows.Forms.Label()
        Me.Symbol4Text2 = New System.Windows.Forms.Label()
        Me.Symbol4VerticalLevelLabel = New System.Windows.Forms.Label()
        Me.Symbol4Text3 = New System.Windows.Forms.Label()
        Me.Symbol4TextLabel = New System.Windows.Forms.Label()
        Me.Symbol4Text1 = New System.Windows.Forms.Label()
        Me.Symbol4DateLabel = New System.Windows.Forms.Label()
        Me.DateField4 = New System.Windows.Forms.Label()
        Me.Symbol4Level = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Symbol3Type = New System.Windows.Forms.Label()
        Me.Symbol3TypeLabel = New System.Windows.Forms.Label()
        Me.Symbol3Note = New System.Windows.Forms.Label()
        Me.Symbol3NoteLabel = New System.Windows.Forms.Label()
        Me.Symbol3Text2 = New System.Windows.Forms.Label()
        Me.Symbol3VerticalLevelLabel = New System.Windows.Forms.Label()
        Me.Symbol3Text3 = New System.Windows.Forms.Label()
        Me.Symbol3TextLabel = New System.Windows.Forms.Label()
        Me.Symbol3Text1 = New System.Windows.Forms.Label()
        Me.Symbol3DateLabel = New System.Windows.Forms.Label()
        Me.DateField3 = New System.Windows.Forms.Label()
        Me.Symbol3Level = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Symbol2Type = New System.Windows.Forms.Label()
        Me.Symbol2TypeLabel = New System.Windows.Forms.Label()
        Me.Symbol2Note = New System.Windows.Forms.Label()
        Me.Symbol2NoteLabel = New System.Windows.Forms.Label()
        Me.Symbol2Text2 = New System.Windows.Forms.Label()
        Me.Symbol2VerticalLevelLabel = New System.Windows.Forms.Label()
        Me.Symbol2Text3 = New System.Windows.Forms.Label()
        Me.Symbol2Text1 = New System.Windows.Forms.Label()
        Me.Symbol2TextLabel = New System.Windows.Forms.Label()
        Me.Symbol2DateLabel = New System.Windows.Forms.Label()
        Me.Symbol2Level = New System.Windows.Forms.Label()
        Me.DateField2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Symbol1Type = New System.Windows.Forms.Label()
        Me.Symbol1Note = New System.Windows.Forms.Label()
        Me.Symbol1TypeLabel = New System.Windows.Forms.Label()
        Me.Symbol1NoteLabel = New System.Windows.Forms.Label()
        Me.Symbol1Text2 = New System.Windows.Forms.Label()
        Me.Symbol1Text3 = New System.Windows.Forms.Label()
        Me.Symbol1Text1 = New System.Windows.Forms.Label()
        Me.Symbol1TextLabel = New System.Windows.Forms.Label()
        Me.Symbol1Level = New System.Windows.Forms.Label()
        Me.DateField1 = New System.Windows.Forms.Label()
        Me.Symbol1DateLabel = New System.Windows.Forms.Label()
        Me.Symbol1VerticalLevelLabel = New System.Windows.Forms.Label()
        Me.BTNSymbol7 = New System.Windows.Forms.Button()
        Me.BTNSymbol6 = New System.Windows.Forms.Button()
        Me.BTNSymbol5 = New System.Windows.Forms.Button()
        Me.BTNSymbol2 = New System.Windows.Forms.Button()
        Me.BTNSymbol4 = New System.Windows.Forms.Button()
        Me.BTNSymbol3 = New System.Windows.Forms.Button()
        Me.BTNSymbol1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WIZOKBUTTON
        '
        Me.WIZOKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZOKBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZOKBUTTON.Location = New System.Drawing.Point(846, 718)
        Me.WIZOKBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZOKBUTTON.Name = "WIZOKBUTTON"
        Me.WIZOKBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZOKBUTTON.TabIndex = 283
        Me.WIZOKBUTTON.Text = "OK"
        Me.WIZOKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(450, 718)
        Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZCANCELBUTTON.TabIndex = 282
        Me.WIZCANCELBUTTON.Text = "Cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.LabelGetTemplate)
        Me.GroupBox1.Controls.Add(Me.CBPercentCompleteField)
        Me.GroupBox1.Controls.Add(Me.BTNLoadTemplate)
        Me.GroupBox1.Controls.Add(Me.LabelPercentComplete)
        Me.GroupBox1.Controls.Add(Me.BTNBar6)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.BTNBar5)
        Me.GroupBox1.Controls.Add(Me.BTNBar4)
        Me.GroupBox1.Controls.Add(Me.BTNBar3)
        Me.GroupBox1.Controls.Add(Me.BTNBar2)
        Me.GroupBox1.Controls.Add(Me.BTNBar1)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Panel7)
        Me.GroupBox1.Controls.Add(Me.Panel6)
        Me.GroupBox1.Controls.Add(Me.Panel5)
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.BTNSymbol7)
        Me.GroupBox1.Controls.Add(Me.BTNSymbol6)
        Me.GroupBox1.Controls.Add(Me.BTNSymbol5)
        Me.GroupBox1.Controls.Add(Me.BTNSymbol2)
        Me.GroupBox1.Controls.Add(Me.BTNSymbol4)
        Me.GroupBox1.Controls.Add(Me.BTNSymbol3)
        Me.GroupBox1.Controls.Add(Me.BTNSymbol1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(2, 6)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(1434, 683)
        Me.GroupBox1.TabIndex = 280
        Me.GroupBox1.TabStop = False
        '
        'LabelGetTemplate
        '
        Me.LabelGetTemplate.AutoSize = True
        Me.LabelGetTemplate.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.LabelGetTemplate.Location = New System.Drawing.Point(62, 95)
        Me.LabelGetTemplate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelGetTemplate.Name = "LabelGetTemplate"
        Me.LabelGetTemplate.Size = New System.Drawing.Size(516, 27)
        Me.LabelGetTemplate.TabIndex = 157
        Me.LabelGetTemplate.Text = "Open a schedule with a needed toolbox and formatting"
        '
        'CBPercentCompleteField
        '
        Me.CBPercentCompleteField.FormattingEnabled = True
        Me.CBPercentCompleteField.Items.AddRange(New Object() {"% Complete", "% Work Complete", "Number 1", "Number 10", "Number 11", "Number 12", "Number 13", "Number 14", "Number 15", "Number 16", "Number 17", "Number 18", "Number 19", "Number 2", "Number 20", "Number 3", "Number 4", "Number 5", "Number 6", "Number 7", "Number 8", "Number 9", "Physical % Complete"})
        Me.CBPercentCompleteField.Location = New System.Drawing.Point(1134, 94)
        Me.CBPercentCompleteField.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBPercentCompleteField.Name = "CBPercentCompleteField"
        Me.CBPercentCompleteField.Size = New System.Drawing.Size(208, 28)
        Me.CBPercentCompleteField.TabIndex = 187
        '
        'BTNLoadTemplate
        '
        Me.BTNLoadTemplate.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BTNLoadTemplate.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.BTNLoadTemplate.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.BTNLoadTemplate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNLoadTemplate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNLoadTemplate.Location = New System.Drawing.Point(592, 88)
        Me.BTNLoadTemplate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNLoadTemplate.Name = "BTNLoadTemplate"
        Me.BTNLoadTemplate.Size = New System.Drawing.Size(192, 43)
        Me.BTNLoadTemplate.TabIndex = 13
        Me.BTNLoadTemplate.Text = "Get Template"
        Me.BTNLoadTemplate.UseVisualStyleBackColor = False
        '
        'LabelPercentComplete
        '
        Me.LabelPercentComplete.AutoSize = True
        Me.LabelPercentComplete.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.LabelPercentComplete.Location = New System.Drawing.Point(902, 95)
        Me.LabelPercentComplete.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelPercentComplete.Name = "LabelPercentComplete"
        Me.LabelPercentComplete.Size = New System.Drawing.Size(222, 27)
        Me.LabelPercentComplete.TabIndex = 158
        Me.LabelPercentComplete.Text = "Percent complete field:"
        '
        'BTNBar6
        '
        Me.BTNBar6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTNBar6.FlatAppearance.BorderSize = 0
        Me.BTNBar6.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDark
        Me.BTNBar6.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.BTNBar6.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNBar6.Location = New System.Drawing.Point(1158, 214)
        Me.BTNBar6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNBar6.Name = "BTNBar6"
        Me.BTNBar6.Size = New System.Drawing.Size(144, 26)
        Me.BTNBar6.TabIndex = 11
        Me.BTNBar6.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(1113, 182)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 20)
        Me.Label15.TabIndex = 171
        Me.Label15.Text = "6"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(303, 182)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 20)
        Me.Label11.TabIndex = 167
        Me.Label11.Text = "2"
        '
        'BTNBar5
        '
        Me.BTNBar5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTNBar5.FlatAppearance.BorderSize = 0
        Me.BTNBar5.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDark
        Me.BTNBar5.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.BTNBar5.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNBar5.Location = New System.Drawing.Point(952, 214)
        Me.BTNBar5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNBar5.Name = "BTNBar5"
        Me.BTNBar5.Size = New System.Drawing.Size(144, 26)
        Me.BTNBar5.TabIndex = 9
        Me.BTNBar5.UseVisualStyleBackColor = True
        '
        'BTNBar4
        '
        Me.BTNBar4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTNBar4.FlatAppearance.BorderSize = 0
        Me.BTNBar4.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDark
        Me.BTNBar4.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.BTNBar4.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNBar4.Location = New System.Drawing.Point(752, 214)
        Me.BTNBar4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNBar4.Name = "BTNBar4"
        Me.BTNBar4.Size = New System.Drawing.Size(144, 26)
        Me.BTNBar4.TabIndex = 7
        Me.BTNBar4.UseVisualStyleBackColor = True
        '
        'BTNBar3
        '
        Me.BTNBar3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTNBar3.FlatAppearance.BorderSize = 0
        Me.BTNBar3.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDark
        Me.BTNBar3.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.BTNBar3.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNBar3.Location = New System.Drawing.Point(549, 214)
        Me.BTNBar3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNBar3.Name = "BTNBar3"
        Me.BTNBar3.Size = New System.Drawing.Size(144, 26)
        Me.BTNBar3.TabIndex = 5
        Me.BTNBar3.UseVisualStyleBackColor = True
        '
        'BTNBar2
        '
        Me.BTNBar2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTNBar2.FlatAppearance.BorderSize = 0
        Me.BTNBar2.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDark
        Me.BTNBar2.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.BTNBar2.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNBar2.Location = New System.Drawing.Point(342, 214)
        Me.BTNBar2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNBar2.Name = "BTNBar2"
        Me.BTNBar2.Size = New System.Drawing.Size(144, 26)
        Me.BTNBar2.TabIndex = 3
        Me.BTNBar2.UseVisualStyleBackColor = True
        '
        'BTNBar1
        '
        Me.BTNBar1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTNBar1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTNBar1.FlatAppearance.BorderSize = 0
        Me.BTNBar1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDark
        Me.BTNBar1.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.BTNBar1.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.BTNBar1.Location = New System.Drawing.Point(135, 214)
        Me.BTNBar1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNBar1.Name = "BTNBar1"
        Me.BTNBar1.Size = New System.Drawing.Size(144, 26)
        Me.BTNBar1.TabIndex = 1
        Me.BTNBar1.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(184, 100)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 28)
        Me.Label19.TabIndex = 174
        Me.Label19.Text = " "
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Italic)
        Me.Label17.Location = New System.Drawing.Point(466, 25)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(392, 32)
        Me.Label17.TabIndex = 173
        Me.Label17.Text = "Click a symbol or bar to customize it"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.Location = New System.Drawing.Point(1318, 182)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(19, 20)
        Me.Label16.TabIndex = 172
        Me.Label16.Text = "7"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(910, 182)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(19, 20)
        Me.Label14.TabIndex = 170
        Me.Label14.Text = "5"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(710, 182)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 20)
        Me.Label13.TabIndex = 169
        Me.Label13.Text = "4"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(504, 182)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(19, 20)
        Me.Label12.TabIndex = 168
        Me.Label12.Text = "3"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.Location = New System.Drawing.Point(94, 182)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(19, 20)
        Me.Label18.TabIndex = 166
        Me.Label18.Text = "1"
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.Symbol6Type)
        Me.Panel7.Controls.Add(Me.Symbol6TypeLabel)
        Me.Panel7.Controls.Add(Me.Symbol6Note)
        Me.Panel7.Controls.Add(Me.Symbol6NoteLabel)
        Me.Panel7.Controls.Add(Me.Symbol6Text2)
        Me.Panel7.Controls.Add(Me.Symbol6VerticalLevelLabel)
        Me.Panel7.Controls.Add(Me.Symbol6Text3)
        Me.Panel7.Controls.Add(Me.Symbol6TextLabel)
        Me.Panel7.Controls.Add(Me.Symbol6Text1)
        Me.Panel7.Controls.Add(Me.Symbol6DateLabel)
        Me.Panel7.Controls.Add(Me.DateField6)
        Me.Panel7.Controls.Add(Me.Symbol6Level)
        Me.Panel7.Location = New System.Drawing.Point(1030, 254)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(188, 412)
        Me.Panel7.TabIndex = 156
        '
        'Symbol6Type
        '
        Me.Symbol6Type.AutoSize = True
        Me.Symbol6Type.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol6Type.Location = New System.Drawing.Point(6, 366)
        Me.Symbol6Type.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol6Type.Name = "Symbol6Type"
        Me.Symbol6Type.Size = New System.Drawing.Size(68, 25)
        Me.Symbol6Type.TabIndex = 169
        Me.Symbol6Type.Text = "normal"
        '
        'Symbol6TypeLabel
        '
        Me.Symbol6TypeLabel.AutoSize = True
        Me.Symbol6TypeLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol6TypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol6TypeLabel.Location = New System.Drawing.Point(6, 343)
        Me.Symbol6TypeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol6TypeLabel.Name = "Symbol6TypeLabel"
        Me.Symbol6TypeLabel.Size = New System.Drawing.Size(123, 25)
        Me.Symbol6TypeLabel.TabIndex = 169
        Me.Symbol6TypeLabel.Text = "Symbol type:"
        '
        'Symbol6Note
        '
        Me.Symbol6Note.AutoSize = True
        Me.Symbol6Note.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol6Note.Location = New System.Drawing.Point(9, 297)
        Me.Symbol6Note.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol6Note.Name = "Symbol6Note"
        Me.Symbol6Note.Size = New System.Drawing.Size(52, 25)
        Me.Symbol6Note.TabIndex = 169
        Me.Symbol6Note.Text = "none"
        '
        'Symbol6NoteLabel
        '
        Me.Symbol6NoteLabel.AutoSize = True
        Me.Symbol6NoteLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol6NoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol6NoteLabel.Location = New System.Drawing.Point(4, 271)
        Me.Symbol6NoteLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol6NoteLabel.Name = "Symbol6NoteLabel"
        Me.Symbol6NoteLabel.Size = New System.Drawing.Size(127, 25)
        Me.Symbol6NoteLabel.TabIndex = 169
        Me.Symbol6NoteLabel.Text = "Symbol Note:"
        '
        'Symbol6Text2
        '
        Me.Symbol6Text2.AutoSize = True
        Me.Symbol6Text2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol6Text2.Location = New System.Drawing.Point(9, 198)
        Me.Symbol6Text2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol6Text2.Name = "Symbol6Text2"
        Me.Symbol6Text2.Size = New System.Drawing.Size(52, 25)
        Me.Symbol6Text2.TabIndex = 171
        Me.Symbol6Text2.Text = "none"
        '
        'Symbol6VerticalLevelLabel
        '
        Me.Symbol6VerticalLevelLabel.AutoSize = True
        Me.Symbol6VerticalLevelLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol6VerticalLevelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol6VerticalLevelLabel.Location = New System.Drawing.Point(6, 85)
        Me.Symbol6VerticalLevelLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol6VerticalLevelLabel.Name = "Symbol6VerticalLevelLabel"
        Me.Symbol6VerticalLevelLabel.Size = New System.Drawing.Size(127, 25)
        Me.Symbol6VerticalLevelLabel.TabIndex = 151
        Me.Symbol6VerticalLevelLabel.Text = "Vertical level:"
        '
        'Symbol6Text3
        '
        Me.Symbol6Text3.AutoSize = True
        Me.Symbol6Text3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol6Text3.Location = New System.Drawing.Point(9, 222)
        Me.Symbol6Text3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol6Text3.Name = "Symbol6Text3"
        Me.Symbol6Text3.Size = New System.Drawing.Size(52, 25)
        Me.Symbol6Text3.TabIndex = 170
        Me.Symbol6Text3.Text = "none"
        '
        'Symbol6TextLabel
        '
        Me.Symbol6TextLabel.AutoSize = True
        Me.Symbol6TextLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol6TextLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol6TextLabel.Location = New System.Drawing.Point(6, 155)
        Me.Symbol6TextLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol6TextLabel.Name = "Symbol6TextLabel"
        Me.Symbol6TextLabel.Size = New System.Drawing.Size(121, 25)
        Me.Symbol6TextLabel.TabIndex = 159
        Me.Symbol6TextLabel.Text = "Symbol Text:"
        '
        'Symbol6Text1
        '
        Me.Symbol6Text1.AutoSize = True
        Me.Symbol6Text1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol6Text1.Location = New System.Drawing.Point(9, 175)
        Me.Symbol6Text1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol6Text1.Name = "Symbol6Text1"
        Me.Symbol6Text1.Size = New System.Drawing.Size(52, 25)
        Me.Symbol6Text1.TabIndex = 169
        Me.Symbol6Text1.Text = "none"
        '
        'Symbol6DateLabel
        '
        Me.Symbol6DateLabel.AutoSize = True
        Me.Symbol6DateLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol6DateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol6DateLabel.Location = New System.Drawing.Point(6, 9)
        Me.Symbol6DateLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol6DateLabel.Name = "Symbol6DateLabel"
        Me.Symbol6DateLabel.Size = New System.Drawing.Size(115, 25)
        Me.Symbol6DateLabel.TabIndex = 151
        Me.Symbol6DateLabel.Text = "Date field 6:"
        '
        'DateField6
        '
        Me.DateField6.AutoSize = True
        Me.DateField6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DateField6.Location = New System.Drawing.Point(6, 37)
        Me.DateField6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DateField6.Name = "DateField6"
        Me.DateField6.Size = New System.Drawing.Size(52, 25)
        Me.DateField6.TabIndex = 61
        Me.DateField6.Text = "none"
        Me.DateField6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Symbol6Level
        '
        Me.Symbol6Level.AutoSize = True
        Me.Symbol6Level.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol6Level.Location = New System.Drawing.Point(6, 114)
        Me.Symbol6Level.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol6Level.Name = "Symbol6Level"
        Me.Symbol6Level.Size = New System.Drawing.Size(109, 25)
        Me.Symbol6Level.TabIndex = 92
        Me.Symbol6Level.Text = "Default level"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.Symbol5Type)
        Me.Panel6.Controls.Add(Me.Symbol5TypeLabel)
        Me.Panel6.Controls.Add(Me.Symbol5Note)
        Me.Panel6.Controls.Add(Me.Symbol5NoteLabel)
        Me.Panel6.Controls.Add(Me.Symbol5Text2)
        Me.Panel6.Controls.Add(Me.Symbol5VerticalLevelLabel)
        Me.Panel6.Controls.Add(Me.Symbol5Text3)
        Me.Panel6.Controls.Add(Me.Symbol5TextLabel)
        Me.Panel6.Controls.Add(Me.Symbol5Text1)
        Me.Panel6.Controls.Add(Me.Symbol5DateLabel)
        Me.Panel6.Controls.Add(Me.DateField5)
        Me.Panel6.Controls.Add(Me.Symbol5Level)
        Me.Panel6.Location = New System.Drawing.Point(828, 254)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(188, 412)
        Me.Panel6.TabIndex = 156
        '
        'Symbol5Type
        '
        Me.Symbol5Type.AutoSize = True
        Me.Symbol5Type.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol5Type.Location = New System.Drawing.Point(9, 366)
        Me.Symbol5Type.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol5Type.Name = "Symbol5Type"
        Me.Symbol5Type.Size = New System.Drawing.Size(68, 25)
        Me.Symbol5Type.TabIndex = 166
        Me.Symbol5Type.Text = "normal"
        '
        'Symbol5TypeLabel
        '
        Me.Symbol5TypeLabel.AutoSize = True
        Me.Symbol5TypeLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol5TypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol5TypeLabel.Location = New System.Drawing.Point(8, 343)
        Me.Symbol5TypeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol5TypeLabel.Name = "Symbol5TypeLabel"
        Me.Symbol5TypeLabel.Size = New System.Drawing.Size(123, 25)
        Me.Symbol5TypeLabel.TabIndex = 166
        Me.Symbol5TypeLabel.Text = "Symbol type:"
        '
        'Symbol5Note
        '
        Me.Symbol5Note.AutoSize = True
        Me.Symbol5Note.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol5Note.Location = New System.Drawing.Point(8, 297)
        Me.Symbol5Note.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol5Note.Name = "Symbol5Note"
        Me.Symbol5Note.Size = New System.Drawing.Size(52, 25)
        Me.Symbol5Note.TabIndex = 166
        Me.Symbol5Note.Text = "none"
        '
        'Symbol5NoteLabel
        '
        Me.Symbol5NoteLabel.AutoSize = True
        Me.Symbol5NoteLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol5NoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol5NoteLabel.Location = New System.Drawing.Point(8, 271)
        Me.Symbol5NoteLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol5NoteLabel.Name = "Symbol5NoteLabel"
        Me.Symbol5NoteLabel.Size = New System.Drawing.Size(127, 25)
        Me.Symbol5NoteLabel.TabIndex = 166
        Me.Symbol5NoteLabel.Text = "Symbol Note:"
        '
        'Symbol5Text2
        '
        Me.Symbol5Text2.AutoSize = True
        Me.Symbol5Text2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol5Text2.Location = New System.Drawing.Point(8, 202)
        Me.Symbol5Text2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol5Text2.Name = "Symbol5Text2"
        Me.Symbol5Text2.Size = New System.Drawing.Size(52, 25)
        Me.Symbol5Text2.TabIndex = 168
        Me.Symbol5Text2.Text = "none"
        '
        'Symbol5VerticalLevelLabel
        '
        Me.Symbol5VerticalLevelLabel.AutoSize = True
        Me.Symbol5VerticalLevelLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol5VerticalLevelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol5VerticalLevelLabel.Location = New System.Drawing.Point(8, 85)
        Me.Symbol5VerticalLevelLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol5VerticalLevelLabel.Name = "Symbol5VerticalLevelLabel"
        Me.Symbol5VerticalLevelLabel.Size = New System.Drawing.Size(127, 25)
        Me.Symbol5VerticalLevelLabel.TabIndex = 150
        Me.Symbol5VerticalLevelLabel.Text = "Vertical level:"
        '
        'Symbol5Text3
        '
        Me.Symbol5Text3.AutoSize = True
        Me.Symbol5Text3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol5Text3.Location = New System.Drawing.Point(8, 225)
        Me.Symbol5Text3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol5Text3.Name = "Symbol5Text3"
        Me.Symbol5Text3.Size = New System.Drawing.Size(52, 25)
        Me.Symbol5Text3.TabIndex = 167
        Me.Symbol5Text3.Text = "none"
        '
        'Symbol5TextLabel
        '
        Me.Symbol5TextLabel.AutoSize = True
        Me.Symbol5TextLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol5TextLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol5TextLabel.Location = New System.Drawing.Point(8, 155)
        Me.Symbol5TextLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol5TextLabel.Name = "Symbol5TextLabel"
        Me.Symbol5TextLabel.Size = New System.Drawing.Size(121, 25)
        Me.Symbol5TextLabel.TabIndex = 158
        Me.Symbol5TextLabel.Text = "Symbol Text:"
        '
        'Symbol5Text1
        '
        Me.Symbol5Text1.AutoSize = True
        Me.Symbol5Text1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol5Text1.Location = New System.Drawing.Point(8, 178)
        Me.Symbol5Text1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol5Text1.Name = "Symbol5Text1"
        Me.Symbol5Text1.Size = New System.Drawing.Size(52, 25)
        Me.Symbol5Text1.TabIndex = 166
        Me.Symbol5Text1.Text = "none"
        '
        'Symbol5DateLabel
        '
        Me.Symbol5DateLabel.AutoSize = True
        Me.Symbol5DateLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol5DateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol5DateLabel.Location = New System.Drawing.Point(8, 9)
        Me.Symbol5DateLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol5DateLabel.Name = "Symbol5DateLabel"
        Me.Symbol5DateLabel.Size = New System.Drawing.Size(115, 25)
        Me.Symbol5DateLabel.TabIndex = 150
        Me.Symbol5DateLabel.Text = "Date field 5:"
        '
        'DateField5
        '
        Me.DateField5.AutoSize = True
        Me.DateField5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DateField5.Location = New System.Drawing.Point(8, 37)
        Me.DateField5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DateField5.Name = "DateField5"
        Me.DateField5.Size = New System.Drawing.Size(52, 25)
        Me.DateField5.TabIndex = 59
        Me.DateField5.Text = "none"
        '
        'Symbol5Level
        '
        Me.Symbol5Level.AutoSize = True
        Me.Symbol5Level.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol5Level.Location = New System.Drawing.Point(8, 114)
        Me.Symbol5Level.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol5Level.Name = "Symbol5Level"
        Me.Symbol5Level.Size = New System.Drawing.Size(109, 25)
        Me.Symbol5Level.TabIndex = 91
        Me.Symbol5Level.Text = "Default level"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Symbol7Type)
        Me.Panel5.Controls.Add(Me.Symbol7TypeLabel)
        Me.Panel5.Controls.Add(Me.Symbol7Note)
        Me.Panel5.Controls.Add(Me.Symbol7NoteLabel)
        Me.Panel5.Controls.Add(Me.Symbol7Text2)
        Me.Panel5.Controls.Add(Me.Symbol7TextLabel)
        Me.Panel5.Controls.Add(Me.Symbol7Text3)
        Me.Panel5.Controls.Add(Me.Symbol7VerticalLevelLabel)
        Me.Panel5.Controls.Add(Me.Symbol7Text1)
        Me.Panel5.Controls.Add(Me.Symbol7DateLabel)
        Me.Panel5.Controls.Add(Me.DateField7)
        Me.Panel5.Controls.Add(Me.Symbol7Level)
        Me.Panel5.Location = New System.Drawing.Point(1236, 251)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(188, 415)
        Me.Panel5.TabIndex = 155
        '
        'Symbol7Type
        '
        Me.Symbol7Type.AutoSize = True
        Me.Symbol7Type.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol7Type.Location = New System.Drawing.Point(4, 369)
        Me.Symbol7Type.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol7Type.Name = "Symbol7Type"
        Me.Symbol7Type.Size = New System.Drawing.Size(68, 25)
        Me.Symbol7Type.TabIndex = 172
        Me.Symbol7Type.Text = "normal"
        '
        'Symbol7TypeLabel
        '
        Me.Symbol7TypeLabel.AutoSize = True
        Me.Symbol7TypeLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol7TypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol7TypeLabel.Location = New System.Drawing.Point(4, 346)
        Me.Symbol7TypeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol7TypeLabel.Name = "Symbol7TypeLabel"
        Me.Symbol7TypeLabel.Size = New System.Drawing.Size(123, 25)
        Me.Symbol7TypeLabel.TabIndex = 172
        Me.Symbol7TypeLabel.Text = "Symbol type:"
        '
        'Symbol7Note
        '
        Me.Symbol7Note.AutoSize = True
        Me.Symbol7Note.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol7Note.Location = New System.Drawing.Point(8, 300)
        Me.Symbol7Note.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol7Note.Name = "Symbol7Note"
        Me.Symbol7Note.Size = New System.Drawing.Size(52, 25)
        Me.Symbol7Note.TabIndex = 172
        Me.Symbol7Note.Text = "none"
        '
        'Symbol7NoteLabel
        '
        Me.Symbol7NoteLabel.AutoSize = True
        Me.Symbol7NoteLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol7NoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol7NoteLabel.Location = New System.Drawing.Point(8, 274)
        Me.Symbol7NoteLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol7NoteLabel.Name = "Symbol7NoteLabel"
        Me.Symbol7NoteLabel.Size = New System.Drawing.Size(127, 25)
        Me.Symbol7NoteLabel.TabIndex = 172
        Me.Symbol7NoteLabel.Text = "Symbol Note:"
        '
        'Symbol7Text2
        '
        Me.Symbol7Text2.AutoSize = True
        Me.Symbol7Text2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol7Text2.Location = New System.Drawing.Point(8, 205)
        Me.Symbol7Text2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol7Text2.Name = "Symbol7Text2"
        Me.Symbol7Text2.Size = New System.Drawing.Size(52, 25)
        Me.Symbol7Text2.TabIndex = 174
        Me.Symbol7Text2.Text = "none"
        '
        'Symbol7TextLabel
        '
        Me.Symbol7TextLabel.AutoSize = True
        Me.Symbol7TextLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol7TextLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol7TextLabel.Location = New System.Drawing.Point(8, 158)
        Me.Symbol7TextLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol7TextLabel.Name = "Symbol7TextLabel"
        Me.Symbol7TextLabel.Size = New System.Drawing.Size(121, 25)
        Me.Symbol7TextLabel.TabIndex = 154
        Me.Symbol7TextLabel.Text = "Symbol Text:"
        '
        'Symbol7Text3
        '
        Me.Symbol7Text3.AutoSize = True
        Me.Symbol7Text3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol7Text3.Location = New System.Drawing.Point(8, 228)
        Me.Symbol7Text3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol7Text3.Name = "Symbol7Text3"
        Me.Symbol7Text3.Size = New System.Drawing.Size(52, 25)
        Me.Symbol7Text3.TabIndex = 173
        Me.Symbol7Text3.Text = "none"
        '
        'Symbol7VerticalLevelLabel
        '
        Me.Symbol7VerticalLevelLabel.AutoSize = True
        Me.Symbol7VerticalLevelLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol7VerticalLevelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol7VerticalLevelLabel.Location = New System.Drawing.Point(8, 85)
        Me.Symbol7VerticalLevelLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol7VerticalLevelLabel.Name = "Symbol7VerticalLevelLabel"
        Me.Symbol7VerticalLevelLabel.Size = New System.Drawing.Size(127, 25)
        Me.Symbol7VerticalLevelLabel.TabIndex = 152
        Me.Symbol7VerticalLevelLabel.Text = "Vertical level:"
        '
        'Symbol7Text1
        '
        Me.Symbol7Text1.AutoSize = True
        Me.Symbol7Text1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol7Text1.Location = New System.Drawing.Point(8, 182)
        Me.Symbol7Text1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol7Text1.Name = "Symbol7Text1"
        Me.Symbol7Text1.Size = New System.Drawing.Size(52, 25)
        Me.Symbol7Text1.TabIndex = 172
        Me.Symbol7Text1.Text = "none"
        '
        'Symbol7DateLabel
        '
        Me.Symbol7DateLabel.AutoSize = True
        Me.Symbol7DateLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol7DateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol7DateLabel.Location = New System.Drawing.Point(8, 9)
        Me.Symbol7DateLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol7DateLabel.Name = "Symbol7DateLabel"
        Me.Symbol7DateLabel.Size = New System.Drawing.Size(115, 25)
        Me.Symbol7DateLabel.TabIndex = 152
        Me.Symbol7DateLabel.Text = "Date field 7:"
        '
        'DateField7
        '
        Me.DateField7.AutoSize = True
        Me.DateField7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DateField7.Location = New System.Drawing.Point(8, 37)
        Me.DateField7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DateField7.Name = "DateField7"
        Me.DateField7.Size = New System.Drawing.Size(52, 25)
        Me.DateField7.TabIndex = 62
        Me.DateField7.Text = "none"
        Me.DateField7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Symbol7Level
        '
        Me.Symbol7Level.AutoSize = True
        Me.Symbol7Level.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol7Level.Location = New System.Drawing.Point(8, 114)
        Me.Symbol7Level.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol7Level.Name = "Symbol7Level"
        Me.Symbol7Level.Size = New System.Drawing.Size(109, 25)
        Me.Symbol7Level.TabIndex = 93
        Me.Symbol7Level.Text = "Default level"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.Symbol4Type)
        Me.Panel4.Controls.Add(Me.Symbol4TypeLabel)
        Me.Panel4.Controls.Add(Me.Symbol4Note)
        Me.Panel4.Controls.Add(Me.Symbol4NoteLabel)
        Me.Panel4.Controls.Add(Me.Symbol4Text2)
        Me.Panel4.Controls.Add(Me.Symbol4VerticalLevelLabel)
        Me.Panel4.Controls.Add(Me.Symbol4Text3)
        Me.Panel4.Controls.Add(Me.Symbol4TextLabel)
        Me.Panel4.Controls.Add(Me.Symbol4Text1)
        Me.Panel4.Controls.Add(Me.Symbol4DateLabel)
        Me.Panel4.Controls.Add(Me.DateField4)
        Me.Panel4.Controls.Add(Me.Symbol4Level)
        Me.Panel4.Location = New System.Drawing.Point(627, 254)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(188, 412)
        Me.Panel4.TabIndex = 155
        '
        'Symbol4Type
        '
        Me.Symbol4Type.AutoSize = True
        Me.Symbol4Type.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol4Type.Location = New System.Drawing.Point(12, 366)
        Me.Symbol4Type.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol4Type.Name = "Symbol4Type"
        Me.Symbol4Type.Size = New System.Drawing.Size(68, 25)
        Me.Symbol4Type.TabIndex = 165
        Me.Symbol4Type.Text = "normal"
        '
        'Symbol4TypeLabel
        '
        Me.Symbol4TypeLabel.AutoSize = True
        Me.Symbol4TypeLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol4TypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol4TypeLabel.Location = New System.Drawing.Point(8, 343)
        Me.Symbol4TypeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol4TypeLabel.Name = "Symbol4TypeLabel"
        Me.Symbol4TypeLabel.Size = New System.Drawing.Size(123, 25)
        Me.Symbol4TypeLabel.TabIndex = 165
        Me.Symbol4TypeLabel.Text = "Symbol type:"
        '
        'Symbol4Note
        '
        Me.Symbol4Note.AutoSize = True
        Me.Symbol4Note.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol4Note.Location = New System.Drawing.Point(12, 297)
        Me.Symbol4Note.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol4Note.Name = "Symbol4Note"
        Me.Symbol4Note.Size = New System.Drawing.Size(52, 25)
        Me.Symbol4Note.TabIndex = 164
        Me.Symbol4Note.Text = "none"
        '
        'Symbol4NoteLabel
        '
        Me.Symbol4NoteLabel.AutoSize = True
        Me.Symbol4NoteLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol4NoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol4NoteLabel.Location = New System.Drawing.Point(8, 271)
        Me.Symbol4NoteLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol4NoteLabel.Name = "Symbol4NoteLabel"
        Me.Symbol4NoteLabel.Size = New System.Drawing.Size(127, 25)
        Me.Symbol4NoteLabel.TabIndex = 164
        Me.Symbol4NoteLabel.Text = "Symbol Note:"
        '
        'Symbol4Text2
        '
        Me.Symbol4Text2.AutoSize = True
        Me.Symbol4Text2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol4Text2.Location = New System.Drawing.Point(12, 202)
        Me.Symbol4Text2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol4Text2.Name = "Symbol4Text2"
        Me.Symbol4Text2.Size = New System.Drawing.Size(52, 25)
        Me.Symbol4Text2.TabIndex = 165
        Me.Symbol4Text2.Text = "none"
        '
        'Symbol4VerticalLevelLabel
        '
        Me.Symbol4VerticalLevelLabel.AutoSize = True
        Me.Symbol4VerticalLevelLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol4VerticalLevelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol4VerticalLevelLabel.Location = New System.Drawing.Point(8, 85)
        Me.Symbol4VerticalLevelLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol4VerticalLevelLabel.Name = "Symbol4VerticalLevelLabel"
        Me.Symbol4VerticalLevelLabel.Size = New System.Drawing.Size(127, 25)
        Me.Symbol4VerticalLevelLabel.TabIndex = 149
        Me.Symbol4VerticalLevelLabel.Text = "Vertical level:"
        '
        'Symbol4Text3
        '
        Me.Symbol4Text3.AutoSize = True
        Me.Symbol4Text3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol4Text3.Location = New System.Drawing.Point(12, 225)
        Me.Symbol4Text3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol4Text3.Name = "Symbol4Text3"
        Me.Symbol4Text3.Size = New System.Drawing.Size(52, 25)
        Me.Symbol4Text3.TabIndex = 164
        Me.Symbol4Text3.Text = "none"
        '
        'Symbol4TextLabel
        '
        Me.Symbol4TextLabel.AutoSize = True
        Me.Symbol4TextLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol4TextLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol4TextLabel.Location = New System.Drawing.Point(8, 155)
        Me.Symbol4TextLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol4TextLabel.Name = "Symbol4TextLabel"
        Me.Symbol4TextLabel.Size = New System.Drawing.Size(121, 25)
        Me.Symbol4TextLabel.TabIndex = 157
        Me.Symbol4TextLabel.Text = "Symbol Text:"
        '
        'Symbol4Text1
        '
        Me.Symbol4Text1.AutoSize = True
        Me.Symbol4Text1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol4Text1.Location = New System.Drawing.Point(12, 178)
        Me.Symbol4Text1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol4Text1.Name = "Symbol4Text1"
        Me.Symbol4Text1.Size = New System.Drawing.Size(52, 25)
        Me.Symbol4Text1.TabIndex = 163
        Me.Symbol4Text1.Text = "none"
        '
        'Symbol4DateLabel
        '
        Me.Symbol4DateLabel.AutoSize = True
        Me.Symbol4DateLabel.BackColor = System.Drawing.Color.Transparent
        Me.Symbol4DateLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol4DateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol4DateLabel.Location = New System.Drawing.Point(8, 9)
        Me.Symbol4DateLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol4DateLabel.Name = "Symbol4DateLabel"
        Me.Symbol4DateLabel.Size = New System.Drawing.Size(115, 25)
        Me.Symbol4DateLabel.TabIndex = 149
        Me.Symbol4DateLabel.Text = "Date field 4:"
        '
        'DateField4
        '
        Me.DateField4.AutoSize = True
        Me.DateField4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DateField4.Location = New System.Drawing.Point(8, 37)
        Me.DateField4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DateField4.Name = "DateField4"
        Me.DateField4.Size = New System.Drawing.Size(52, 25)
        Me.DateField4.TabIndex = 53
        Me.DateField4.Text = "none"
        '
        'Symbol4Level
        '
        Me.Symbol4Level.AutoSize = True
        Me.Symbol4Level.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol4Level.Location = New System.Drawing.Point(8, 114)
        Me.Symbol4Level.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol4Level.Name = "Symbol4Level"
        Me.Symbol4Level.Size = New System.Drawing.Size(109, 25)
        Me.Symbol4Level.TabIndex = 90
        Me.Symbol4Level.Text = "Default level"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Symbol3Type)
        Me.Panel3.Controls.Add(Me.Symbol3TypeLabel)
        Me.Panel3.Controls.Add(Me.Symbol3Note)
        Me.Panel3.Controls.Add(Me.Symbol3NoteLabel)
        Me.Panel3.Controls.Add(Me.Symbol3Text2)
        Me.Panel3.Controls.Add(Me.Symbol3VerticalLevelLabel)
        Me.Panel3.Controls.Add(Me.Symbol3Text3)
        Me.Panel3.Controls.Add(Me.Symbol3TextLabel)
        Me.Panel3.Controls.Add(Me.Symbol3Text1)
        Me.Panel3.Controls.Add(Me.Symbol3DateLabel)
        Me.Panel3.Controls.Add(Me.DateField3)
        Me.Panel3.Controls.Add(Me.Symbol3Level)
        Me.Panel3.Location = New System.Drawing.Point(420, 254)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(188, 412)
        Me.Panel3.TabIndex = 154
        '
        'Symbol3Type
        '
        Me.Symbol3Type.AutoSize = True
        Me.Symbol3Type.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol3Type.Location = New System.Drawing.Point(12, 366)
        Me.Symbol3Type.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol3Type.Name = "Symbol3Type"
        Me.Symbol3Type.Size = New System.Drawing.Size(68, 25)
        Me.Symbol3Type.TabIndex = 162
        Me.Symbol3Type.Text = "normal"
        '
        'Symbol3TypeLabel
        '
        Me.Symbol3TypeLabel.AutoSize = True
        Me.Symbol3TypeLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol3TypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol3TypeLabel.Location = New System.Drawing.Point(12, 343)
        Me.Symbol3TypeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol3TypeLabel.Name = "Symbol3TypeLabel"
        Me.Symbol3TypeLabel.Size = New System.Drawing.Size(123, 25)
        Me.Symbol3TypeLabel.TabIndex = 164
        Me.Symbol3TypeLabel.Text = "Symbol type:"
        '
        'Symbol3Note
        '
        Me.Symbol3Note.AutoSize = True
        Me.Symbol3Note.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol3Note.Location = New System.Drawing.Point(12, 294)
        Me.Symbol3Note.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol3Note.Name = "Symbol3Note"
        Me.Symbol3Note.Size = New System.Drawing.Size(52, 25)
        Me.Symbol3Note.TabIndex = 161
        Me.Symbol3Note.Text = "none"
        '
        'Symbol3NoteLabel
        '
        Me.Symbol3NoteLabel.AutoSize = True
        Me.Symbol3NoteLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol3NoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol3NoteLabel.Location = New System.Drawing.Point(8, 271)
        Me.Symbol3NoteLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol3NoteLabel.Name = "Symbol3NoteLabel"
        Me.Symbol3NoteLabel.Size = New System.Drawing.Size(127, 25)
        Me.Symbol3NoteLabel.TabIndex = 163
        Me.Symbol3NoteLabel.Text = "Symbol Note:"
        '
        'Symbol3Text2
        '
        Me.Symbol3Text2.AutoSize = True
        Me.Symbol3Text2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol3Text2.Location = New System.Drawing.Point(12, 202)
        Me.Symbol3Text2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol3Text2.Name = "Symbol3Text2"
        Me.Symbol3Text2.Size = New System.Drawing.Size(52, 25)
        Me.Symbol3Text2.TabIndex = 162
        Me.Symbol3Text2.Text = "none"
        '
        'Symbol3VerticalLevelLabel
        '
        Me.Symbol3VerticalLevelLabel.AutoSize = True
        Me.Symbol3VerticalLevelLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol3VerticalLevelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol3VerticalLevelLabel.Location = New System.Drawing.Point(8, 85)
        Me.Symbol3VerticalLevelLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol3VerticalLevelLabel.Name = "Symbol3VerticalLevelLabel"
        Me.Symbol3VerticalLevelLabel.Size = New System.Drawing.Size(127, 25)
        Me.Symbol3VerticalLevelLabel.TabIndex = 148
        Me.Symbol3VerticalLevelLabel.Text = "Vertical level:"
        '
        'Symbol3Text3
        '
        Me.Symbol3Text3.AutoSize = True
        Me.Symbol3Text3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol3Text3.Location = New System.Drawing.Point(12, 225)
        Me.Symbol3Text3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol3Text3.Name = "Symbol3Text3"
        Me.Symbol3Text3.Size = New System.Drawing.Size(52, 25)
        Me.Symbol3Text3.TabIndex = 161
        Me.Symbol3Text3.Text = "none"
        '
        'Symbol3TextLabel
        '
        Me.Symbol3TextLabel.AutoSize = True
        Me.Symbol3TextLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol3TextLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol3TextLabel.Location = New System.Drawing.Point(8, 155)
        Me.Symbol3TextLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol3TextLabel.Name = "Symbol3TextLabel"
        Me.Symbol3TextLabel.Size = New System.Drawing.Size(121, 25)
        Me.Symbol3TextLabel.TabIndex = 156
        Me.Symbol3TextLabel.Text = "Symbol Text:"
        '
        'Symbol3Text1
        '
        Me.Symbol3Text1.AutoSize = True
        Me.Symbol3Text1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol3Text1.Location = New System.Drawing.Point(12, 178)
        Me.Symbol3Text1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol3Text1.Name = "Symbol3Text1"
        Me.Symbol3Text1.Size = New System.Drawing.Size(52, 25)
        Me.Symbol3Text1.TabIndex = 160
        Me.Symbol3Text1.Text = "none"
        '
        'Symbol3DateLabel
        '
        Me.Symbol3DateLabel.AutoSize = True
        Me.Symbol3DateLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol3DateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol3DateLabel.Location = New System.Drawing.Point(8, 9)
        Me.Symbol3DateLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol3DateLabel.Name = "Symbol3DateLabel"
        Me.Symbol3DateLabel.Size = New System.Drawing.Size(115, 25)
        Me.Symbol3DateLabel.TabIndex = 148
        Me.Symbol3DateLabel.Text = "Date field 3:"
        '
        'DateField3
        '
        Me.DateField3.AutoSize = True
        Me.DateField3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DateField3.Location = New System.Drawing.Point(8, 37)
        Me.DateField3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DateField3.Name = "DateField3"
        Me.DateField3.Size = New System.Drawing.Size(52, 25)
        Me.DateField3.TabIndex = 52
        Me.DateField3.Text = "none"
        '
        'Symbol3Level
        '
        Me.Symbol3Level.AccessibleDescription = ""
        Me.Symbol3Level.AutoSize = True
        Me.Symbol3Level.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol3Level.Location = New System.Drawing.Point(8, 114)
        Me.Symbol3Level.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol3Level.Name = "Symbol3Level"
        Me.Symbol3Level.Size = New System.Drawing.Size(109, 25)
        Me.Symbol3Level.TabIndex = 89
        Me.Symbol3Level.Text = "Default level"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Symbol2Type)
        Me.Panel2.Controls.Add(Me.Symbol2TypeLabel)
        Me.Panel2.Controls.Add(Me.Symbol2Note)
        Me.Panel2.Controls.Add(Me.Symbol2NoteLabel)
        Me.Panel2.Controls.Add(Me.Symbol2Text2)
        Me.Panel2.Controls.Add(Me.Symbol2VerticalLevelLabel)
        Me.Panel2.Controls.Add(Me.Symbol2Text3)
        Me.Panel2.Controls.Add(Me.Symbol2Text1)
        Me.Panel2.Controls.Add(Me.Symbol2TextLabel)
        Me.Panel2.Controls.Add(Me.Symbol2DateLabel)
        Me.Panel2.Controls.Add(Me.Symbol2Level)
        Me.Panel2.Controls.Add(Me.DateField2)
        Me.Panel2.Location = New System.Drawing.Point(219, 254)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(188, 412)
        Me.Panel2.TabIndex = 153
        '
        'Symbol2Type
        '
        Me.Symbol2Type.AutoSize = True
        Me.Symbol2Type.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol2Type.Location = New System.Drawing.Point(14, 366)
        Me.Symbol2Type.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol2Type.Name = "Symbol2Type"
        Me.Symbol2Type.Size = New System.Drawing.Size(68, 25)
        Me.Symbol2Type.TabIndex = 161
        Me.Symbol2Type.Text = "normal"
        '
        'Symbol2TypeLabel
        '
        Me.Symbol2TypeLabel.AutoSize = True
        Me.Symbol2TypeLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol2TypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol2TypeLabel.Location = New System.Drawing.Point(8, 343)
        Me.Symbol2TypeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol2TypeLabel.Name = "Symbol2TypeLabel"
        Me.Symbol2TypeLabel.Size = New System.Drawing.Size(123, 25)
        Me.Symbol2TypeLabel.TabIndex = 160
        Me.Symbol2TypeLabel.Text = "Symbol type:"
        '
        'Symbol2Note
        '
        Me.Symbol2Note.AutoSize = True
        Me.Symbol2Note.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol2Note.Location = New System.Drawing.Point(14, 297)
        Me.Symbol2Note.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol2Note.Name = "Symbol2Note"
        Me.Symbol2Note.Size = New System.Drawing.Size(52, 25)
        Me.Symbol2Note.TabIndex = 160
        Me.Symbol2Note.Text = "none"
        '
        'Symbol2NoteLabel
        '
        Me.Symbol2NoteLabel.AutoSize = True
        Me.Symbol2NoteLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol2NoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol2NoteLabel.Location = New System.Drawing.Point(8, 271)
        Me.Symbol2NoteLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol2NoteLabel.Name = "Symbol2NoteLabel"
        Me.Symbol2NoteLabel.Size = New System.Drawing.Size(127, 25)
        Me.Symbol2NoteLabel.TabIndex = 158
        Me.Symbol2NoteLabel.Text = "Symbol Note:"
        '
        'Symbol2Text2
        '
        Me.Symbol2Text2.AutoSize = True
        Me.Symbol2Text2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol2Text2.Location = New System.Drawing.Point(14, 202)
        Me.Symbol2Text2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol2Text2.Name = "Symbol2Text2"
        Me.Symbol2Text2.Size = New System.Drawing.Size(52, 25)
        Me.Symbol2Text2.TabIndex = 159
        Me.Symbol2Text2.Text = "none"
        '
        'Symbol2VerticalLevelLabel
        '
        Me.Symbol2VerticalLevelLabel.AutoSize = True
        Me.Symbol2VerticalLevelLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol2VerticalLevelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol2VerticalLevelLabel.Location = New System.Drawing.Point(8, 85)
        Me.Symbol2VerticalLevelLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol2VerticalLevelLabel.Name = "Symbol2VerticalLevelLabel"
        Me.Symbol2VerticalLevelLabel.Size = New System.Drawing.Size(127, 25)
        Me.Symbol2VerticalLevelLabel.TabIndex = 147
        Me.Symbol2VerticalLevelLabel.Text = "Vertical level:"
        '
        'Symbol2Text3
        '
        Me.Symbol2Text3.AutoSize = True
        Me.Symbol2Text3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol2Text3.Location = New System.Drawing.Point(14, 225)
        Me.Symbol2Text3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol2Text3.Name = "Symbol2Text3"
        Me.Symbol2Text3.Size = New System.Drawing.Size(52, 25)
        Me.Symbol2Text3.TabIndex = 158
        Me.Symbol2Text3.Text = "none"
        '
        'Symbol2Text1
        '
        Me.Symbol2Text1.AutoSize = True
        Me.Symbol2Text1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol2Text1.Location = New System.Drawing.Point(14, 178)
        Me.Symbol2Text1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol2Text1.Name = "Symbol2Text1"
        Me.Symbol2Text1.Size = New System.Drawing.Size(52, 25)
        Me.Symbol2Text1.TabIndex = 157
        Me.Symbol2Text1.Text = "none"
        '
        'Symbol2TextLabel
        '
        Me.Symbol2TextLabel.AutoSize = True
        Me.Symbol2TextLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol2TextLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol2TextLabel.Location = New System.Drawing.Point(8, 155)
        Me.Symbol2TextLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol2TextLabel.Name = "Symbol2TextLabel"
        Me.Symbol2TextLabel.Size = New System.Drawing.Size(121, 25)
        Me.Symbol2TextLabel.TabIndex = 155
        Me.Symbol2TextLabel.Text = "Symbol Text:"
        '
        'Symbol2DateLabel
        '
        Me.Symbol2DateLabel.AutoSize = True
        Me.Symbol2DateLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol2DateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol2DateLabel.Location = New System.Drawing.Point(8, 9)
        Me.Symbol2DateLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol2DateLabel.Name = "Symbol2DateLabel"
        Me.Symbol2DateLabel.Size = New System.Drawing.Size(115, 25)
        Me.Symbol2DateLabel.TabIndex = 147
        Me.Symbol2DateLabel.Text = "Date field 2:"
        '
        'Symbol2Level
        '
        Me.Symbol2Level.AutoSize = True
        Me.Symbol2Level.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol2Level.Location = New System.Drawing.Point(8, 114)
        Me.Symbol2Level.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol2Level.Name = "Symbol2Level"
        Me.Symbol2Level.Size = New System.Drawing.Size(109, 25)
        Me.Symbol2Level.TabIndex = 88
        Me.Symbol2Level.Text = "Default level"
        '
        'DateField2
        '
        Me.DateField2.AutoSize = True
        Me.DateField2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DateField2.Location = New System.Drawing.Point(8, 37)
        Me.DateField2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DateField2.Name = "DateField2"
        Me.DateField2.Size = New System.Drawing.Size(57, 25)
        Me.DateField2.TabIndex = 51
        Me.DateField2.Text = "Finish"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Symbol1Type)
        Me.Panel1.Controls.Add(Me.Symbol1Note)
        Me.Panel1.Controls.Add(Me.Symbol1TypeLabel)
        Me.Panel1.Controls.Add(Me.Symbol1NoteLabel)
        Me.Panel1.Controls.Add(Me.Symbol1Text2)
        Me.Panel1.Controls.Add(Me.Symbol1Text3)
        Me.Panel1.Controls.Add(Me.Symbol1Text1)
        Me.Panel1.Controls.Add(Me.Symbol1TextLabel)
        Me.Panel1.Controls.Add(Me.Symbol1Level)
        Me.Panel1.Controls.Add(Me.DateField1)
        Me.Panel1.Controls.Add(Me.Symbol1DateLabel)
        Me.Panel1.Controls.Add(Me.Symbol1VerticalLevelLabel)
        Me.Panel1.Location = New System.Drawing.Point(12, 251)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(188, 415)
        Me.Panel1.TabIndex = 152
        '
        'Symbol1Type
        '
        Me.Symbol1Type.AutoSize = True
        Me.Symbol1Type.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol1Type.Location = New System.Drawing.Point(8, 369)
        Me.Symbol1Type.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol1Type.Name = "Symbol1Type"
        Me.Symbol1Type.Size = New System.Drawing.Size(68, 25)
        Me.Symbol1Type.TabIndex = 160
        Me.Symbol1Type.Text = "normal"
        '
        'Symbol1Note
        '
        Me.Symbol1Note.AutoSize = True
        Me.Symbol1Note.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol1Note.Location = New System.Drawing.Point(8, 300)
        Me.Symbol1Note.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol1Note.Name = "Symbol1Note"
        Me.Symbol1Note.Size = New System.Drawing.Size(52, 25)
        Me.Symbol1Note.TabIndex = 159
        Me.Symbol1Note.Text = "none"
        '
        'Symbol1TypeLabel
        '
        Me.Symbol1TypeLabel.AutoSize = True
        Me.Symbol1TypeLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol1TypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol1TypeLabel.Location = New System.Drawing.Point(8, 346)
        Me.Symbol1TypeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol1TypeLabel.Name = "Symbol1TypeLabel"
        Me.Symbol1TypeLabel.Size = New System.Drawing.Size(123, 25)
        Me.Symbol1TypeLabel.TabIndex = 158
        Me.Symbol1TypeLabel.Text = "Symbol type:"
        '
        'Symbol1NoteLabel
        '
        Me.Symbol1NoteLabel.AutoSize = True
        Me.Symbol1NoteLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol1NoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol1NoteLabel.Location = New System.Drawing.Point(6, 277)
        Me.Symbol1NoteLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol1NoteLabel.Name = "Symbol1NoteLabel"
        Me.Symbol1NoteLabel.Size = New System.Drawing.Size(127, 25)
        Me.Symbol1NoteLabel.TabIndex = 157
        Me.Symbol1NoteLabel.Text = "Symbol Note:"
        '
        'Symbol1Text2
        '
        Me.Symbol1Text2.AutoSize = True
        Me.Symbol1Text2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol1Text2.Location = New System.Drawing.Point(8, 208)
        Me.Symbol1Text2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol1Text2.Name = "Symbol1Text2"
        Me.Symbol1Text2.Size = New System.Drawing.Size(52, 25)
        Me.Symbol1Text2.TabIndex = 156
        Me.Symbol1Text2.Text = "none"
        '
        'Symbol1Text3
        '
        Me.Symbol1Text3.AutoSize = True
        Me.Symbol1Text3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol1Text3.Location = New System.Drawing.Point(8, 231)
        Me.Symbol1Text3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol1Text3.Name = "Symbol1Text3"
        Me.Symbol1Text3.Size = New System.Drawing.Size(52, 25)
        Me.Symbol1Text3.TabIndex = 155
        Me.Symbol1Text3.Text = "none"
        '
        'Symbol1Text1
        '
        Me.Symbol1Text1.AutoSize = True
        Me.Symbol1Text1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol1Text1.Location = New System.Drawing.Point(8, 185)
        Me.Symbol1Text1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol1Text1.Name = "Symbol1Text1"
        Me.Symbol1Text1.Size = New System.Drawing.Size(52, 25)
        Me.Symbol1Text1.TabIndex = 154
        Me.Symbol1Text1.Text = "none"
        '
        'Symbol1TextLabel
        '
        Me.Symbol1TextLabel.AutoSize = True
        Me.Symbol1TextLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol1TextLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol1TextLabel.Location = New System.Drawing.Point(8, 162)
        Me.Symbol1TextLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol1TextLabel.Name = "Symbol1TextLabel"
        Me.Symbol1TextLabel.Size = New System.Drawing.Size(121, 25)
        Me.Symbol1TextLabel.TabIndex = 153
        Me.Symbol1TextLabel.Text = "Symbol Text:"
        '
        'Symbol1Level
        '
        Me.Symbol1Level.AutoSize = True
        Me.Symbol1Level.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbol1Level.Location = New System.Drawing.Point(8, 114)
        Me.Symbol1Level.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol1Level.Name = "Symbol1Level"
        Me.Symbol1Level.Size = New System.Drawing.Size(67, 25)
        Me.Symbol1Level.TabIndex = 102
        Me.Symbol1Level.Text = "Middle"
        '
        'DateField1
        '
        Me.DateField1.AutoSize = True
        Me.DateField1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DateField1.Location = New System.Drawing.Point(8, 37)
        Me.DateField1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DateField1.Name = "DateField1"
        Me.DateField1.Size = New System.Drawing.Size(48, 25)
        Me.DateField1.TabIndex = 101
        Me.DateField1.Text = "Start"
        '
        'Symbol1DateLabel
        '
        Me.Symbol1DateLabel.AutoSize = True
        Me.Symbol1DateLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol1DateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol1DateLabel.Location = New System.Drawing.Point(8, 9)
        Me.Symbol1DateLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol1DateLabel.Name = "Symbol1DateLabel"
        Me.Symbol1DateLabel.Size = New System.Drawing.Size(115, 25)
        Me.Symbol1DateLabel.TabIndex = 145
        Me.Symbol1DateLabel.Text = "Date field 1:"
        '
        'Symbol1VerticalLevelLabel
        '
        Me.Symbol1VerticalLevelLabel.AutoSize = True
        Me.Symbol1VerticalLevelLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Symbol1VerticalLevelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Symbol1VerticalLevelLabel.Location = New System.Drawing.Point(8, 85)
        Me.Symbol1VerticalLevelLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Symbol1VerticalLevelLabel.Name = "Symbol1VerticalLevelLabel"
        Me.Symbol1VerticalLevelLabel.Size = New System.Drawing.Size(127, 25)
        Me.Symbol1VerticalLevelLabel.TabIndex = 146
        Me.Symbol1VerticalLevelLabel.Text = "Vertical level:"
        '
        'BTNSymbol7
        '
        Me.BTNSymbol7.BackColor = System.Drawing.Color.Gainsboro
        Me.BTNSymbol7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTNSymbol7.FlatAppearance.BorderSize = 0
        Me.BTNSymbol7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNSymbol7.Location = New System.Drawing.Point(1314, 209)
        Me.BTNSymbol7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNSymbol7.Name = "BTNSymbol7"
        Me.BTNSymbol7.Size = New System.Drawing.Size(33, 34)
        Me.BTNSymbol7.TabIndex = 12
        Me.BTNSymbol7.UseVisualStyleBackColor = False
        '
        'BTNSymbol6
        '
        Me.BTNSymbol6.BackColor = System.Drawing.Color.Gainsboro
        Me.BTNSymbol6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTNSymbol6.FlatAppearance.BorderSize = 0
        Me.BTNSymbol6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNSymbol6.Location = New System.Drawing.Point(1108, 209)
        Me.BTNSymbol6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNSymbol6.Name = "BTNSymbol6"
        Me.BTNSymbol6.Size = New System.Drawing.Size(33, 34)
        Me.BTNSymbol6.TabIndex = 10
        Me.BTNSymbol6.UseVisualStyleBackColor = False
        '
        'BTNSymbol5
        '
        Me.BTNSymbol5.BackColor = System.Drawing.Color.Gainsboro
        Me.BTNSymbol5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTNSymbol5.FlatAppearance.BorderSize = 0
        Me.BTNSymbol5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNSymbol5.Location = New System.Drawing.Point(906, 209)
        Me.BTNSymbol5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNSymbol5.Name = "BTNSymbol5"
        Me.BTNSymbol5.Size = New System.Drawing.Size(33, 34)
        Me.BTNSymbol5.TabIndex = 8
        Me.BTNSymbol5.UseVisualStyleBackColor = False
        '
        'BTNSymbol2
        '
        Me.BTNSymbol2.BackColor = System.Drawing.Color.Gainsboro
        Me.BTNSymbol2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BTNSymbol2.FlatAppearance.BorderSize = 0
        Me.BTNSymbol2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNSymbol2.Location = New System.Drawing.Point(297, 209)
        Me.BTNSymbol2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNSymbol2.Name = "BTNSymbol2"
        Me.BTNSymbol2.Size = New System.Drawing.Size(33, 34)
        Me.BTNSymbol2.TabIndex = 2
        Me.BTNSymbol2.UseVisualStyleBackColor = False
        '
        'BTNSymbol4
        '
        Me.BTNSymbol4.BackColor = System.Drawing.Color.Gainsboro
        Me.BTNSymbol4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTNSymbol4.FlatAppearance.BorderSize = 0
        Me.BTNSymbol4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNSymbol4.Location = New System.Drawing.Point(705, 209)
        Me.BTNSymbol4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNSymbol4.Name = "BTNSymbol4"
        Me.BTNSymbol4.Size = New System.Drawing.Size(33, 34)
        Me.BTNSymbol4.TabIndex = 6
        Me.BTNSymbol4.UseVisualStyleBackColor = False
        '
        'BTNSymbol3
        '
        Me.BTNSymbol3.BackColor = System.Drawing.Color.Gainsboro
        Me.BTNSymbol3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BTNSymbol3.FlatAppearance.BorderSize = 0
        Me.BTNSymbol3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNSymbol3.Location = New System.Drawing.Point(498, 209)
        Me.BTNSymbol3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNSymbol3.Name = "BTNSymbol3"
        Me.BTNSymbol3.Size = New System.Drawing.Size(33, 34)
        Me.BTNSymbol3.TabIndex = 4
        Me.BTNSymbol3.UseVisualStyleBackColor = False
        '
        'BTNSymbol1
        '
        Me.BTNSymbol1.BackColor = System.Drawing.Color.LightGray
        Me.BTNSymbol1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BTNSymbol1.FlatAppearance.BorderSize = 0
        Me.BTNSymbol1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNSymbol1.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNSymbol1.Location = New System.Drawing.Point(90, 209)
        Me.BTNSymbol1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNSymbol1.Name = "BTNSymbol1"
        Me.BTNSymbol1.Size = New System.Drawing.Size(33, 34)
        Me.BTNSymbol1.TabIndex = 0
        Me.BTNSymbol1.UseVisualStyleBackColor = False
        '
        'FormCustomConstructs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1444, 785)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZOKBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormCustomConstructs"
        Me.Text = "  "
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
