<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardStoplights
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardStoplights))
		Me.Label1 = New System.Windows.Forms.Label()
		Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
		Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Picture6 = New System.Windows.Forms.PictureBox()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.Picture1 = New System.Windows.Forms.PictureBox()
		Me.Picture2 = New System.Windows.Forms.PictureBox()
		Me.PICStatusfield = New System.Windows.Forms.PictureBox()
		Me.RBBasedonstatus = New System.Windows.Forms.RadioButton()
		Me.RBCompareTwoNumberColumns = New System.Windows.Forms.RadioButton()
		Me.RBSingleNumber = New System.Windows.Forms.RadioButton()
		Me.CHKAddStoplightColumn = New System.Windows.Forms.CheckBox()
		Me.RBCompareTwoDateColumns = New System.Windows.Forms.RadioButton()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.CBstoplightB = New System.Windows.Forms.ComboBox()
		Me.CBstoplightA = New System.Windows.Forms.ComboBox()
		Me.TBColumnHeading = New System.Windows.Forms.TextBox()
		CType(Me.Picture6, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PICStatusfield, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox2.SuspendLayout()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!)
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(632, 874)
		Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(46, 35)
		Me.Label1.TabIndex = 265
		Me.Label1.Text = "B:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomRight
		'
		'WIZFINISHBUTTON
		'
		Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
		Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
		Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(630, 1031)
		Me.WIZFINISHBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
		Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(135, 45)
		Me.WIZFINISHBUTTON.TabIndex = 12
		Me.WIZFINISHBUTTON.Text = "finish"
		Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!)
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(639, 829)
		Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(39, 35)
		Me.Label6.TabIndex = 264
		Me.Label6.Text = "A:"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'WIZCANCELBUTTON
		'
		Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
		Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
		Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(327, 1031)
		Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
		Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(135, 45)
		Me.WIZCANCELBUTTON.TabIndex = 10
		Me.WIZCANCELBUTTON.Text = "cancel"
		Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!)
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(616, 923)
		Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(62, 35)
		Me.Label2.TabIndex = 263
		Me.Label2.Text = "Title:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomRight
		'
		'WIZBACKBUTTON
		'
		Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
		Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
		Me.WIZBACKBUTTON.Location = New System.Drawing.Point(24, 1031)
		Me.WIZBACKBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
		Me.WIZBACKBUTTON.Size = New System.Drawing.Size(135, 45)
		Me.WIZBACKBUTTON.TabIndex = 9
		Me.WIZBACKBUTTON.Text = "<< back"
		Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
		'
		'WIZNEXTBUTTON
		'
		Me.WIZNEXTBUTTON.FlatAppearance.BorderSize = 0
		Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
		Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(914, 1031)
		Me.WIZNEXTBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
		Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(135, 45)
		Me.WIZNEXTBUTTON.TabIndex = 13
		Me.WIZNEXTBUTTON.Text = "next >>"
		Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Calibri", 14.25!)
		Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.Label4.Location = New System.Drawing.Point(230, 11)
		Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(652, 36)
		Me.Label4.TabIndex = 267
		Me.Label4.Text = "Project to Milestones Wizard - Add a stoplight column"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Picture6
		'
		Me.Picture6.BackColor = System.Drawing.Color.White
		Me.Picture6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture6.Location = New System.Drawing.Point(24, 51)
		Me.Picture6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.Picture6.Name = "Picture6"
		Me.Picture6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture6.Size = New System.Drawing.Size(1044, 709)
		Me.Picture6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Picture6.TabIndex = 266
		Me.Picture6.TabStop = False
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.Picture1)
		Me.GroupBox1.Controls.Add(Me.Picture2)
		Me.GroupBox1.Controls.Add(Me.PICStatusfield)
		Me.GroupBox1.Controls.Add(Me.RBBasedonstatus)
		Me.GroupBox1.Controls.Add(Me.RBCompareTwoNumberColumns)
		Me.GroupBox1.Controls.Add(Me.RBSingleNumber)
		Me.GroupBox1.Controls.Add(Me.CHKAddStoplightColumn)
		Me.GroupBox1.Controls.Add(Me.RBCompareTwoDateColumns)
		Me.GroupBox1.Location = New System.Drawing.Point(24, 769)
		Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.GroupBox1.Size = New System.Drawing.Size(540, 229)
		Me.GroupBox1.TabIndex = 272
		Me.GroupBox1.TabStop = False
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
		Me.Picture1.Location = New System.Drawing.Point(321, 31)
		Me.Picture1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(121, 112)
		Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.Picture1.TabIndex = 19
		Me.Picture1.TabStop = False
		'
		'Picture2
		'
		Me.Picture2.BackColor = System.Drawing.Color.WhiteSmoke
		Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
		Me.Picture2.Location = New System.Drawing.Point(321, 31)
		Me.Picture2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.Picture2.Name = "Picture2"
		Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture2.Size = New System.Drawing.Size(121, 112)
		Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.Picture2.TabIndex = 20
		Me.Picture2.TabStop = False
		'
		'PICStatusfield
		'
		Me.PICStatusfield.BackColor = System.Drawing.Color.WhiteSmoke
		Me.PICStatusfield.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PICStatusfield.Cursor = System.Windows.Forms.Cursors.Default
		Me.PICStatusfield.ErrorImage = Nothing
		Me.PICStatusfield.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PICStatusfield.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PICStatusfield.Image = CType(resources.GetObject("PICStatusfield.Image"), System.Drawing.Image)
		Me.PICStatusfield.Location = New System.Drawing.Point(321, 31)
		Me.PICStatusfield.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.PICStatusfield.Name = "PICStatusfield"
		Me.PICStatusfield.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PICStatusfield.Size = New System.Drawing.Size(180, 171)
		Me.PICStatusfield.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PICStatusfield.TabIndex = 23
		Me.PICStatusfield.TabStop = False
		'
		'RBBasedonstatus
		'
		Me.RBBasedonstatus.BackColor = System.Drawing.Color.Transparent
		Me.RBBasedonstatus.Cursor = System.Windows.Forms.Cursors.Default
		Me.RBBasedonstatus.Font = New System.Drawing.Font("Calibri", 11.25!)
		Me.RBBasedonstatus.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RBBasedonstatus.Location = New System.Drawing.Point(66, 169)
		Me.RBBasedonstatus.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.RBBasedonstatus.Name = "RBBasedonstatus"
		Me.RBBasedonstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RBBasedonstatus.Size = New System.Drawing.Size(226, 34)
		Me.RBBasedonstatus.TabIndex = 5
		Me.RBBasedonstatus.TabStop = True
		Me.RBBasedonstatus.Tag = "stoplighttype"
		Me.RBBasedonstatus.Text = "Project status field"
		Me.RBBasedonstatus.UseVisualStyleBackColor = False
		'
		'RBCompareTwoNumberColumns
		'
		Me.RBCompareTwoNumberColumns.BackColor = System.Drawing.Color.Transparent
		Me.RBCompareTwoNumberColumns.Cursor = System.Windows.Forms.Cursors.Default
		Me.RBCompareTwoNumberColumns.Enabled = False
		Me.RBCompareTwoNumberColumns.Font = New System.Drawing.Font("Calibri", 11.25!)
		Me.RBCompareTwoNumberColumns.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RBCompareTwoNumberColumns.Location = New System.Drawing.Point(66, 102)
		Me.RBCompareTwoNumberColumns.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.RBCompareTwoNumberColumns.Name = "RBCompareTwoNumberColumns"
		Me.RBCompareTwoNumberColumns.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RBCompareTwoNumberColumns.Size = New System.Drawing.Size(246, 34)
		Me.RBCompareTwoNumberColumns.TabIndex = 3
		Me.RBCompareTwoNumberColumns.TabStop = True
		Me.RBCompareTwoNumberColumns.Tag = "stoplighttype"
		Me.RBCompareTwoNumberColumns.Text = "2 number columns"
		Me.RBCompareTwoNumberColumns.UseVisualStyleBackColor = False
		'
		'RBSingleNumber
		'
		Me.RBSingleNumber.BackColor = System.Drawing.Color.Transparent
		Me.RBSingleNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.RBSingleNumber.Enabled = False
		Me.RBSingleNumber.Font = New System.Drawing.Font("Calibri", 11.25!)
		Me.RBSingleNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RBSingleNumber.Location = New System.Drawing.Point(66, 68)
		Me.RBSingleNumber.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.RBSingleNumber.Name = "RBSingleNumber"
		Me.RBSingleNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RBSingleNumber.Size = New System.Drawing.Size(226, 34)
		Me.RBSingleNumber.TabIndex = 2
		Me.RBSingleNumber.TabStop = True
		Me.RBSingleNumber.Tag = "stoplighttype"
		Me.RBSingleNumber.Text = "1 number column"
		Me.RBSingleNumber.UseVisualStyleBackColor = False
		'
		'CHKAddStoplightColumn
		'
		Me.CHKAddStoplightColumn.BackColor = System.Drawing.Color.Transparent
		Me.CHKAddStoplightColumn.Cursor = System.Windows.Forms.Cursors.Default
		Me.CHKAddStoplightColumn.Font = New System.Drawing.Font("Calibri", 11.25!)
		Me.CHKAddStoplightColumn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CHKAddStoplightColumn.Location = New System.Drawing.Point(28, 29)
		Me.CHKAddStoplightColumn.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.CHKAddStoplightColumn.Name = "CHKAddStoplightColumn"
		Me.CHKAddStoplightColumn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CHKAddStoplightColumn.Size = New System.Drawing.Size(264, 42)
		Me.CHKAddStoplightColumn.TabIndex = 1
		Me.CHKAddStoplightColumn.Tag = "CHKAddStoplightColumn"
		Me.CHKAddStoplightColumn.Text = "Add Stoplight Column"
		Me.CHKAddStoplightColumn.UseVisualStyleBackColor = False
		'
		'RBCompareTwoDateColumns
		'
		Me.RBCompareTwoDateColumns.BackColor = System.Drawing.Color.Transparent
		Me.RBCompareTwoDateColumns.Cursor = System.Windows.Forms.Cursors.Default
		Me.RBCompareTwoDateColumns.Enabled = False
		Me.RBCompareTwoDateColumns.Font = New System.Drawing.Font("Calibri", 11.25!)
		Me.RBCompareTwoDateColumns.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RBCompareTwoDateColumns.Location = New System.Drawing.Point(66, 135)
		Me.RBCompareTwoDateColumns.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.RBCompareTwoDateColumns.Name = "RBCompareTwoDateColumns"
		Me.RBCompareTwoDateColumns.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RBCompareTwoDateColumns.Size = New System.Drawing.Size(246, 34)
		Me.RBCompareTwoDateColumns.TabIndex = 4
		Me.RBCompareTwoDateColumns.TabStop = True
		Me.RBCompareTwoDateColumns.Tag = "stoplighttype"
		Me.RBCompareTwoDateColumns.Text = "2 date columns"
		Me.RBCompareTwoDateColumns.UseVisualStyleBackColor = False
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.CBstoplightB)
		Me.GroupBox2.Controls.Add(Me.CBstoplightA)
		Me.GroupBox2.Controls.Add(Me.TBColumnHeading)
		Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 11.25!)
		Me.GroupBox2.Location = New System.Drawing.Point(606, 782)
		Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.GroupBox2.Size = New System.Drawing.Size(460, 215)
		Me.GroupBox2.TabIndex = 273
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Fields"
		'
		'CBstoplightB
		'
		Me.CBstoplightB.BackColor = System.Drawing.SystemColors.Window
		Me.CBstoplightB.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBstoplightB.Enabled = False
		Me.CBstoplightB.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.CBstoplightB.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CBstoplightB.Location = New System.Drawing.Point(82, 97)
		Me.CBstoplightB.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.CBstoplightB.Name = "CBstoplightB"
		Me.CBstoplightB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBstoplightB.Size = New System.Drawing.Size(358, 33)
		Me.CBstoplightB.TabIndex = 7
		Me.CBstoplightB.Tag = "stoplight3"
		'
		'CBstoplightA
		'
		Me.CBstoplightA.BackColor = System.Drawing.SystemColors.Window
		Me.CBstoplightA.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBstoplightA.Enabled = False
		Me.CBstoplightA.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.CBstoplightA.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CBstoplightA.Location = New System.Drawing.Point(82, 48)
		Me.CBstoplightA.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.CBstoplightA.Name = "CBstoplightA"
		Me.CBstoplightA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBstoplightA.Size = New System.Drawing.Size(358, 33)
		Me.CBstoplightA.TabIndex = 6
		Me.CBstoplightA.Tag = "stoplight2"
		'
		'TBColumnHeading
		'
		Me.TBColumnHeading.AcceptsReturn = True
		Me.TBColumnHeading.BackColor = System.Drawing.SystemColors.Window
		Me.TBColumnHeading.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TBColumnHeading.Enabled = False
		Me.TBColumnHeading.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.TBColumnHeading.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TBColumnHeading.Location = New System.Drawing.Point(82, 146)
		Me.TBColumnHeading.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.TBColumnHeading.MaxLength = 0
		Me.TBColumnHeading.Name = "TBColumnHeading"
		Me.TBColumnHeading.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TBColumnHeading.Size = New System.Drawing.Size(358, 31)
		Me.TBColumnHeading.TabIndex = 8
		Me.TBColumnHeading.Tag = "ganttstoplighttitle"
		'
		'FormWizardStoplights
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(1092, 1086)
		Me.ControlBox = False
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.WIZFINISHBUTTON)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.WIZCANCELBUTTON)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.WIZBACKBUTTON)
		Me.Controls.Add(Me.WIZNEXTBUTTON)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Picture6)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.GroupBox2)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.Name = "FormWizardStoplights"
		Me.Text = "  "
		Me.TopMost = True
		CType(Me.Picture6, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PICStatusfield, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
	Public WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
	Friend WithEvents WIZNEXTBUTTON As System.Windows.Forms.Button
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Picture6 As System.Windows.Forms.PictureBox
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents Picture2 As System.Windows.Forms.PictureBox
	Public WithEvents PICStatusfield As System.Windows.Forms.PictureBox
	Public WithEvents RBBasedonstatus As System.Windows.Forms.RadioButton
	Public WithEvents RBCompareTwoNumberColumns As System.Windows.Forms.RadioButton
	Public WithEvents RBSingleNumber As System.Windows.Forms.RadioButton
	Public WithEvents CHKAddStoplightColumn As System.Windows.Forms.CheckBox
	Public WithEvents RBCompareTwoDateColumns As System.Windows.Forms.RadioButton
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Public WithEvents CBstoplightB As System.Windows.Forms.ComboBox
	Public WithEvents CBstoplightA As System.Windows.Forms.ComboBox
	Public WithEvents TBColumnHeading As System.Windows.Forms.TextBox
#End Region
End Class
