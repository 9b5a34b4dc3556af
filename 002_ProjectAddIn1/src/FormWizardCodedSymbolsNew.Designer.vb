<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardCodedSymbolsNew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardCodedSymbolsNew))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TBcodedsymbolscolumnheading = New System.Windows.Forms.TextBox()
        Me.CHKcodedsymbolsShowBar = New System.Windows.Forms.CheckBox()
        Me.CBMilestoneLevel = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CBSymbolSize = New System.Windows.Forms.ComboBox()
        Me.CBSymbolTextPlacement = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CBSymbolDatePlacement = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CBToolboxSymbolType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBSymbolColor = New System.Windows.Forms.ComboBox()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.picture1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.Button1.Location = New System.Drawing.Point(916, 1031)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(135, 45)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "finish"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TBcodedsymbolscolumnheading)
        Me.GroupBox1.Controls.Add(Me.CHKcodedsymbolsShowBar)
        Me.GroupBox1.Controls.Add(Me.CBMilestoneLevel)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.CBSymbolSize)
        Me.GroupBox1.Controls.Add(Me.CBSymbolTextPlacement)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.CBSymbolDatePlacement)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.CBToolboxSymbolType)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CBSymbolColor)
        Me.GroupBox1.Location = New System.Drawing.Point(27, 769)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(1044, 245)
        Me.GroupBox1.TabIndex = 264
        Me.GroupBox1.TabStop = False
        '
        'TBcodedsymbolscolumnheading
        '
        Me.TBcodedsymbolscolumnheading.AcceptsReturn = True
        Me.TBcodedsymbolscolumnheading.BackColor = System.Drawing.SystemColors.HighlightText
        Me.TBcodedsymbolscolumnheading.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBcodedsymbolscolumnheading.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedsymbolscolumnheading.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBcodedsymbolscolumnheading.Location = New System.Drawing.Point(310, 29)
        Me.TBcodedsymbolscolumnheading.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedsymbolscolumnheading.MaxLength = 0
        Me.TBcodedsymbolscolumnheading.Name = "TBcodedsymbolscolumnheading"
        Me.TBcodedsymbolscolumnheading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBcodedsymbolscolumnheading.Size = New System.Drawing.Size(442, 31)
        Me.TBcodedsymbolscolumnheading.TabIndex = 1
        Me.TBcodedsymbolscolumnheading.Text = " "
        '
        'CHKcodedsymbolsShowBar
        '
        Me.CHKcodedsymbolsShowBar.BackColor = System.Drawing.Color.Transparent
        Me.CHKcodedsymbolsShowBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKcodedsymbolsShowBar.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKcodedsymbolsShowBar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKcodedsymbolsShowBar.Location = New System.Drawing.Point(867, 29)
        Me.CHKcodedsymbolsShowBar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKcodedsymbolsShowBar.Name = "CHKcodedsymbolsShowBar"
        Me.CHKcodedsymbolsShowBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKcodedsymbolsShowBar.Size = New System.Drawing.Size(138, 37)
        Me.CHKcodedsymbolsShowBar.TabIndex = 5
        Me.CHKcodedsymbolsShowBar.Text = "Show bar"
        Me.CHKcodedsymbolsShowBar.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CHKcodedsymbolsShowBar.UseVisualStyleBackColor = False
        '
        'CBMilestoneLevel
        '
        Me.CBMilestoneLevel.BackColor = System.Drawing.SystemColors.HighlightText
        Me.CBMilestoneLevel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBMilestoneLevel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBMilestoneLevel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBMilestoneLevel.Location = New System.Drawing.Point(310, 91)
        Me.CBMilestoneLevel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBMilestoneLevel.Name = "CBMilestoneLevel"
        Me.CBMilestoneLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBMilestoneLevel.Size = New System.Drawing.Size(124, 33)
        Me.CBMilestoneLevel.TabIndex = 2
        Me.CBMilestoneLevel.Tag = "CodedSummaryDropDown2"
        Me.CBMilestoneLevel.Text = "Number 1"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(27, 94)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(266, 28)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Milestone level ( -5 to +5)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(114, 35)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(178, 29)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "Column heading"
        '
        'CBSymbolSize
        '
        Me.CBSymbolSize.BackColor = System.Drawing.SystemColors.HighlightText
        Me.CBSymbolSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBSymbolSize.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBSymbolSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBSymbolSize.Location = New System.Drawing.Point(861, 86)
        Me.CBSymbolSize.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBSymbolSize.Name = "CBSymbolSize"
        Me.CBSymbolSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSymbolSize.Size = New System.Drawing.Size(124, 33)
        Me.CBSymbolSize.TabIndex = 6
        Me.CBSymbolSize.Tag = "CodedSummaryDropDown5"
        Me.CBSymbolSize.Text = "Number 4"
        '
        'CBSymbolTextPlacement
        '
        Me.CBSymbolTextPlacement.BackColor = System.Drawing.SystemColors.HighlightText
        Me.CBSymbolTextPlacement.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBSymbolTextPlacement.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBSymbolTextPlacement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBSymbolTextPlacement.Location = New System.Drawing.Point(861, 175)
        Me.CBSymbolTextPlacement.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBSymbolTextPlacement.Name = "CBSymbolTextPlacement"
        Me.CBSymbolTextPlacement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSymbolTextPlacement.Size = New System.Drawing.Size(124, 33)
        Me.CBSymbolTextPlacement.TabIndex = 8
        Me.CBSymbolTextPlacement.Tag = "CodedSummaryDropDown7"
        Me.CBSymbolTextPlacement.Text = "Number 6"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(576, 178)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(276, 28)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Symbol text position (1 - 13)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBSymbolDatePlacement
        '
        Me.CBSymbolDatePlacement.BackColor = System.Drawing.SystemColors.HighlightText
        Me.CBSymbolDatePlacement.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBSymbolDatePlacement.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBSymbolDatePlacement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBSymbolDatePlacement.Location = New System.Drawing.Point(861, 131)
        Me.CBSymbolDatePlacement.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBSymbolDatePlacement.Name = "CBSymbolDatePlacement"
        Me.CBSymbolDatePlacement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSymbolDatePlacement.Size = New System.Drawing.Size(124, 33)
        Me.CBSymbolDatePlacement.TabIndex = 7
        Me.CBSymbolDatePlacement.Tag = "CodedSummaryDropDown6"
        Me.CBSymbolDatePlacement.Text = "Number 5"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(70, 138)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(222, 28)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Toolbox symbol type (1-64)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(555, 134)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(297, 28)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Symbol date position (1 - 13)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBToolboxSymbolType
        '
        Me.CBToolboxSymbolType.BackColor = System.Drawing.SystemColors.HighlightText
        Me.CBToolboxSymbolType.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBToolboxSymbolType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBToolboxSymbolType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBToolboxSymbolType.Location = New System.Drawing.Point(310, 135)
        Me.CBToolboxSymbolType.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBToolboxSymbolType.Name = "CBToolboxSymbolType"
        Me.CBToolboxSymbolType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBToolboxSymbolType.Size = New System.Drawing.Size(124, 33)
        Me.CBToolboxSymbolType.TabIndex = 3
        Me.CBToolboxSymbolType.Tag = "CodedSummaryDropDown3"
        Me.CBToolboxSymbolType.Text = "Number 2"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(84, 183)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(208, 28)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Symbol color (1-18)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(620, 89)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(232, 28)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Symbol size (0.25 - 5.0)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBSymbolColor
        '
        Me.CBSymbolColor.BackColor = System.Drawing.SystemColors.HighlightText
        Me.CBSymbolColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBSymbolColor.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBSymbolColor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBSymbolColor.Location = New System.Drawing.Point(310, 180)
        Me.CBSymbolColor.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBSymbolColor.Name = "CBSymbolColor"
        Me.CBSymbolColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSymbolColor.Size = New System.Drawing.Size(124, 33)
        Me.CBSymbolColor.TabIndex = 4
        Me.CBSymbolColor.Tag = "CodedSummaryDropDown4"
        Me.CBSymbolColor.Text = "Number 3"
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(470, 1031)
        Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZCANCELBUTTON.TabIndex = 10
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(21, 1031)
        Me.WIZBACKBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZBACKBUTTON.TabIndex = 9
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label9.Location = New System.Drawing.Point(144, 11)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(821, 36)
        Me.Label9.TabIndex = 261
        Me.Label9.Text = "Project to Milestones Wizard - Choose symbology for Coded Symbols"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picture1
        '
        Me.picture1.BackColor = System.Drawing.Color.White
        Me.picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picture1.ErrorImage = Nothing
        Me.picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picture1.Location = New System.Drawing.Point(27, 51)
        Me.picture1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.picture1.Name = "picture1"
        Me.picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picture1.Size = New System.Drawing.Size(1044, 709)
        Me.picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picture1.TabIndex = 260
        Me.picture1.TabStop = False
        '
        'FormWizardCodedSymbolsNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1092, 1086)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.picture1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormWizardCodedSymbolsNew"
        Me.Text = "  "
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Public WithEvents TBcodedsymbolscolumnheading As TextBox
    Public WithEvents CHKcodedsymbolsShowBar As CheckBox
    Public WithEvents CBMilestoneLevel As ComboBox
    Public WithEvents Label1 As Label
    Public WithEvents Label7 As Label
    Public WithEvents CBSymbolSize As ComboBox
    Public WithEvents CBSymbolTextPlacement As ComboBox
    Public WithEvents Label6 As Label
    Public WithEvents CBSymbolDatePlacement As ComboBox
    Public WithEvents Label2 As Label
    Public WithEvents Label5 As Label
    Public WithEvents CBToolboxSymbolType As ComboBox
    Public WithEvents Label3 As Label
    Public WithEvents Label4 As Label
    Public WithEvents CBSymbolColor As ComboBox
    Friend WithEvents WIZCANCELBUTTON As Button
    Friend WithEvents WIZBACKBUTTON As Button
    Public WithEvents Label9 As Label
    Public WithEvents picture1 As PictureBox
End Class
