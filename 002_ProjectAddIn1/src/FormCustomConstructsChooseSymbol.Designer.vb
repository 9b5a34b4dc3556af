<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCustomConstructsChooseSymbol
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCustomConstructsChooseSymbol))
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CHKshowsymbolnote = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelLevel = New System.Windows.Forms.Label()
        Me.CBcustomsymbolnote = New System.Windows.Forms.ComboBox()
        Me.CHKSetPercentComplete = New System.Windows.Forms.CheckBox()
        Me.CBcustomSymbolText3 = New System.Windows.Forms.ComboBox()
        Me.CHKoverrideLevel = New System.Windows.Forms.CheckBox()
        Me.CBcustomSymbolText2 = New System.Windows.Forms.ComboBox()
        Me.LabelDateField = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UpDownOverrideLevel = New System.Windows.Forms.NumericUpDown()
        Me.CBcustomSymbolText1 = New System.Windows.Forms.ComboBox()
        Me.LabelOverride = New System.Windows.Forms.Label()
        Me.CBDateField = New System.Windows.Forms.ComboBox()
        Me.UpdownCustomSymbolShape = New System.Windows.Forms.NumericUpDown()
        Me.SymbolImage = New System.Windows.Forms.PictureBox()
        Me.LabelSymbolType = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        CType(Me.UpDownOverrideLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdownCustomSymbolShape, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SymbolImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(281, 401)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZFINISHBUTTON.TabIndex = 317
        Me.WIZFINISHBUTTON.Text = "OK"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(143, 401)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 316
        Me.WIZCANCELBUTTON.Text = "Cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label9.Location = New System.Drawing.Point(87, 329)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 15)
        Me.Label9.TabIndex = 315
        Me.Label9.Text = "Line 3:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label8.Location = New System.Drawing.Point(87, 295)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 15)
        Me.Label8.TabIndex = 314
        Me.Label8.Text = "Line 2:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Calibri", 15.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(150, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(172, 24)
        Me.Label6.TabIndex = 313
        Me.Label6.Text = "Customize a symbol"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(25, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(105, 18)
        Me.Label1.TabIndex = 312
        Me.Label1.Text = "Symbol settings"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label7.Location = New System.Drawing.Point(25, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(88, 18)
        Me.Label7.TabIndex = 311
        Me.Label7.Text = "Date settings"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Location = New System.Drawing.Point(25, 227)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(146, 18)
        Me.Label5.TabIndex = 310
        Me.Label5.Text = "Symbol text and notes"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(357, 379)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 309
        Me.Label2.Text = "on schedule"
        '
        'CHKshowsymbolnote
        '
        Me.CHKshowsymbolnote.AutoSize = True
        Me.CHKshowsymbolnote.BackColor = System.Drawing.Color.White
        Me.CHKshowsymbolnote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CHKshowsymbolnote.Location = New System.Drawing.Point(342, 364)
        Me.CHKshowsymbolnote.Name = "CHKshowsymbolnote"
        Me.CHKshowsymbolnote.Size = New System.Drawing.Size(74, 17)
        Me.CHKshowsymbolnote.TabIndex = 308
        Me.CHKshowsymbolnote.Text = "Show note"
        Me.CHKshowsymbolnote.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(49, 361)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 15)
        Me.Label3.TabIndex = 307
        Me.Label3.Text = "Symbol Note:"
        '
        'LabelLevel
        '
        Me.LabelLevel.AutoSize = True
        Me.LabelLevel.BackColor = System.Drawing.Color.White
        Me.LabelLevel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelLevel.Location = New System.Drawing.Point(364, 182)
        Me.LabelLevel.Name = "LabelLevel"
        Me.LabelLevel.Size = New System.Drawing.Size(75, 15)
        Me.LabelLevel.TabIndex = 305
        Me.LabelLevel.Text = "Level: Center"
        '
        'CBcustomsymbolnote
        '
        Me.CBcustomsymbolnote.BackColor = System.Drawing.SystemColors.Window
        Me.CBcustomsymbolnote.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcustomsymbolnote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBcustomsymbolnote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcustomsymbolnote.Location = New System.Drawing.Point(135, 358)
        Me.CBcustomsymbolnote.Name = "CBcustomsymbolnote"
        Me.CBcustomsymbolnote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcustomsymbolnote.Size = New System.Drawing.Size(198, 23)
        Me.CBcustomsymbolnote.TabIndex = 298
        Me.CBcustomsymbolnote.Tag = "GanttOptionalSymbols1"
        Me.CBcustomsymbolnote.Text = "none"
        '
        'CHKSetPercentComplete
        '
        Me.CHKSetPercentComplete.AutoSize = True
        Me.CHKSetPercentComplete.BackColor = System.Drawing.Color.White
        Me.CHKSetPercentComplete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CHKSetPercentComplete.Location = New System.Drawing.Point(361, 85)
        Me.CHKSetPercentComplete.Name = "CHKSetPercentComplete"
        Me.CHKSetPercentComplete.Size = New System.Drawing.Size(97, 17)
        Me.CHKSetPercentComplete.TabIndex = 292
        Me.CHKSetPercentComplete.Text = "Set % Complete"
        Me.CHKSetPercentComplete.UseVisualStyleBackColor = False
        '
        'CBcustomSymbolText3
        '
        Me.CBcustomSymbolText3.BackColor = System.Drawing.SystemColors.Window
        Me.CBcustomSymbolText3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcustomSymbolText3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBcustomSymbolText3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcustomSymbolText3.Location = New System.Drawing.Point(135, 326)
        Me.CBcustomSymbolText3.Name = "CBcustomSymbolText3"
        Me.CBcustomSymbolText3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcustomSymbolText3.Size = New System.Drawing.Size(198, 23)
        Me.CBcustomSymbolText3.TabIndex = 297
        Me.CBcustomSymbolText3.Tag = ""
        Me.CBcustomSymbolText3.Text = "none"
        '
        'CHKoverrideLevel
        '
        Me.CHKoverrideLevel.AutoSize = True
        Me.CHKoverrideLevel.BackColor = System.Drawing.Color.White
        Me.CHKoverrideLevel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CHKoverrideLevel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKoverrideLevel.Location = New System.Drawing.Point(222, 156)
        Me.CHKoverrideLevel.Name = "CHKoverrideLevel"
        Me.CHKoverrideLevel.Size = New System.Drawing.Size(136, 19)
        Me.CHKoverrideLevel.TabIndex = 303
        Me.CHKoverrideLevel.Text = "Override vertical level"
        Me.CHKoverrideLevel.UseVisualStyleBackColor = False
        '
        'CBcustomSymbolText2
        '
        Me.CBcustomSymbolText2.BackColor = System.Drawing.SystemColors.Window
        Me.CBcustomSymbolText2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcustomSymbolText2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBcustomSymbolText2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcustomSymbolText2.Location = New System.Drawing.Point(135, 292)
        Me.CBcustomSymbolText2.Name = "CBcustomSymbolText2"
        Me.CBcustomSymbolText2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcustomSymbolText2.Size = New System.Drawing.Size(198, 23)
        Me.CBcustomSymbolText2.TabIndex = 296
        Me.CBcustomSymbolText2.Tag = ""
        Me.CBcustomSymbolText2.Text = "none"
        '
        'LabelDateField
        '
        Me.LabelDateField.AutoSize = True
        Me.LabelDateField.BackColor = System.Drawing.Color.White
        Me.LabelDateField.Location = New System.Drawing.Point(87, 89)
        Me.LabelDateField.Name = "LabelDateField"
        Me.LabelDateField.Size = New System.Drawing.Size(58, 13)
        Me.LabelDateField.TabIndex = 304
        Me.LabelDateField.Text = "Date Field:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(87, 260)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 15)
        Me.Label4.TabIndex = 302
        Me.Label4.Text = "Line 1:"
        '
        'UpDownOverrideLevel
        '
        Me.UpDownOverrideLevel.Location = New System.Drawing.Point(367, 156)
        Me.UpDownOverrideLevel.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.UpDownOverrideLevel.Minimum = New Decimal(New Integer() {5, 0, 0, -2147483648})
        Me.UpDownOverrideLevel.Name = "UpDownOverrideLevel"
        Me.UpDownOverrideLevel.Size = New System.Drawing.Size(47, 20)
        Me.UpDownOverrideLevel.TabIndex = 294
        Me.UpDownOverrideLevel.TabStop = False
        Me.UpDownOverrideLevel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CBcustomSymbolText1
        '
        Me.CBcustomSymbolText1.BackColor = System.Drawing.SystemColors.Window
        Me.CBcustomSymbolText1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcustomSymbolText1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBcustomSymbolText1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcustomSymbolText1.Location = New System.Drawing.Point(135, 257)
        Me.CBcustomSymbolText1.Name = "CBcustomSymbolText1"
        Me.CBcustomSymbolText1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcustomSymbolText1.Size = New System.Drawing.Size(198, 23)
        Me.CBcustomSymbolText1.TabIndex = 295
        Me.CBcustomSymbolText1.Tag = "GanttOptionalSymbols1"
        Me.CBcustomSymbolText1.Text = "none"
        '
        'LabelOverride
        '
        Me.LabelOverride.AutoSize = True
        Me.LabelOverride.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelOverride.Location = New System.Drawing.Point(97, 201)
        Me.LabelOverride.Name = "LabelOverride"
        Me.LabelOverride.Size = New System.Drawing.Size(75, 15)
        Me.LabelOverride.TabIndex = 301
        Me.LabelOverride.Text = "Level: Center"
        Me.LabelOverride.Visible = False
        '
        'CBDateField
        '
        Me.CBDateField.BackColor = System.Drawing.SystemColors.Window
        Me.CBDateField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBDateField.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBDateField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBDateField.Location = New System.Drawing.Point(162, 84)
        Me.CBDateField.Name = "CBDateField"
        Me.CBDateField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBDateField.Size = New System.Drawing.Size(185, 22)
        Me.CBDateField.TabIndex = 291
        Me.CBDateField.Tag = "CBGanttOptionalSymbols1"
        '
        'UpdownCustomSymbolShape
        '
        Me.UpdownCustomSymbolShape.Location = New System.Drawing.Point(100, 152)
        Me.UpdownCustomSymbolShape.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.UpdownCustomSymbolShape.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpdownCustomSymbolShape.Name = "UpdownCustomSymbolShape"
        Me.UpdownCustomSymbolShape.Size = New System.Drawing.Size(47, 20)
        Me.UpdownCustomSymbolShape.TabIndex = 293
        Me.UpdownCustomSymbolShape.TabStop = False
        Me.UpdownCustomSymbolShape.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'SymbolImage
        '
        Me.SymbolImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SymbolImage.Location = New System.Drawing.Point(160, 153)
        Me.SymbolImage.Name = "SymbolImage"
        Me.SymbolImage.Size = New System.Drawing.Size(23, 23)
        Me.SymbolImage.TabIndex = 299
        Me.SymbolImage.TabStop = False
        '
        'LabelSymbolType
        '
        Me.LabelSymbolType.AutoSize = True
        Me.LabelSymbolType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelSymbolType.Location = New System.Drawing.Point(97, 182)
        Me.LabelSymbolType.Name = "LabelSymbolType"
        Me.LabelSymbolType.Size = New System.Drawing.Size(76, 15)
        Me.LabelSymbolType.TabIndex = 300
        Me.LabelSymbolType.Text = "Type: normal"
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox3.Location = New System.Drawing.Point(154, 148)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(34, 34)
        Me.PictureBox3.TabIndex = 306
        Me.PictureBox3.TabStop = False
        '
        'FormCustomConstructsChooseSymbol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(482, 449)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CHKshowsymbolnote)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabelLevel)
        Me.Controls.Add(Me.CBcustomsymbolnote)
        Me.Controls.Add(Me.CHKSetPercentComplete)
        Me.Controls.Add(Me.CBcustomSymbolText3)
        Me.Controls.Add(Me.CHKoverrideLevel)
        Me.Controls.Add(Me.CBcustomSymbolText2)
        Me.Controls.Add(Me.LabelDateField)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.UpDownOverrideLevel)
        Me.Controls.Add(Me.CBcustomSymbolText1)
        Me.Controls.Add(Me.LabelOverride)
        Me.Controls.Add(Me.CBDateField)
        Me.Controls.Add(Me.UpdownCustomSymbolShape)
        Me.Controls.Add(Me.SymbolImage)
        Me.Controls.Add(Me.LabelSymbolType)
        Me.Controls.Add(Me.PictureBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormCustomConstructsChooseSymbol"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.UpDownOverrideLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdownCustomSymbolShape, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SymbolImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WIZFINISHBUTTON As Button
    Friend WithEvents WIZCANCELBUTTON As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Public WithEvents Label6 As Label
    Public WithEvents Label1 As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label5 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents CHKshowsymbolnote As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents LabelLevel As Label
    Public WithEvents CBcustomsymbolnote As ComboBox
    Friend WithEvents CHKSetPercentComplete As CheckBox
    Public WithEvents CBcustomSymbolText3 As ComboBox
    Friend WithEvents CHKoverrideLevel As CheckBox
    Public WithEvents CBcustomSymbolText2 As ComboBox
    Friend WithEvents LabelDateField As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents UpDownOverrideLevel As NumericUpDown
    Public WithEvents CBcustomSymbolText1 As ComboBox
    Friend WithEvents LabelOverride As Label
    Public WithEvents CBDateField As ComboBox
    Friend WithEvents UpdownCustomSymbolShape As NumericUpDown
    Friend WithEvents SymbolImage As PictureBox
    Friend WithEvents LabelSymbolType As Label
    Friend WithEvents PictureBox3 As PictureBox
End Class
