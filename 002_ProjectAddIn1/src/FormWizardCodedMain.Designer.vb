<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardCodedMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardCodedMain))
        Me.LabelSymbolNote = New System.Windows.Forms.Label()
        Me.CodeFieldLabel = New System.Windows.Forms.Label()
        Me.Symbologylabel = New System.Windows.Forms.Label()
        Me.ToolboxRowLabel = New System.Windows.Forms.Label()
        Me.FinishTextLabel = New System.Windows.Forms.Label()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CHKShowNotesOnSchedule = New System.Windows.Forms.CheckBox()
        Me.CHKMatchingColors = New System.Windows.Forms.CheckBox()
        Me.CHKbaseline = New System.Windows.Forms.CheckBox()
        Me.CHKSetIndBar = New System.Windows.Forms.CheckBox()
        Me.CHKShowSummary = New System.Windows.Forms.CheckBox()
        Me.CBMilestonesRow = New System.Windows.Forms.ComboBox()
        Me.BTNGetTemplate = New System.Windows.Forms.Button()
        Me.CHKUseCustomTemplate = New System.Windows.Forms.CheckBox()
        Me.CBsymbologyfield = New System.Windows.Forms.ComboBox()
        Me.CBToolboxrow = New System.Windows.Forms.ComboBox()
        Me.MilestonesRowLabel = New System.Windows.Forms.Label()
        Me.StatusDateFieldLabel = New System.Windows.Forms.Label()
        Me.CBStatusDateField = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.CBSymbolNote = New System.Windows.Forms.ComboBox()
        Me.CBTitleField = New System.Windows.Forms.ComboBox()
        Me.TitleFieldLabel = New System.Windows.Forms.Label()
        Me.CBCodeField = New System.Windows.Forms.ComboBox()
        Me.Updownlength = New System.Windows.Forms.NumericUpDown()
        Me.BTNSetColors = New System.Windows.Forms.Button()
        Me.CustomTypeLabel = New System.Windows.Forms.Label()
        Me.CBfinishSymbolText = New System.Windows.Forms.ComboBox()
        Me.Lengthlabel = New System.Windows.Forms.Label()
        Me.CBcodedtype = New System.Windows.Forms.ComboBox()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2.SuspendLayout
        Me.GroupBox1.SuspendLayout
        CType(Me.Updownlength,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'LabelSymbolNote
        '
        Me.LabelSymbolNote.BackColor = System.Drawing.Color.Transparent
        Me.LabelSymbolNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSymbolNote.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.LabelSymbolNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSymbolNote.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelSymbolNote.Location = New System.Drawing.Point(28, 640)
        Me.LabelSymbolNote.Name = "LabelSymbolNote"
        Me.LabelSymbolNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSymbolNote.Size = New System.Drawing.Size(78, 18)
        Me.LabelSymbolNote.TabIndex = 279
        Me.LabelSymbolNote.Text = "Symbol Note"
        Me.LabelSymbolNote.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CodeFieldLabel
        '
        Me.CodeFieldLabel.BackColor = System.Drawing.Color.Transparent
        Me.CodeFieldLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CodeFieldLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CodeFieldLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CodeFieldLabel.Location = New System.Drawing.Point(25, 531)
        Me.CodeFieldLabel.Name = "CodeFieldLabel"
        Me.CodeFieldLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CodeFieldLabel.Size = New System.Drawing.Size(77, 18)
        Me.CodeFieldLabel.TabIndex = 278
        Me.CodeFieldLabel.Text = "Code Field"
        Me.CodeFieldLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Symbologylabel
        '
        Me.Symbologylabel.BackColor = System.Drawing.Color.Transparent
        Me.Symbologylabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Symbologylabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.Symbologylabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Symbologylabel.Location = New System.Drawing.Point(338, 552)
        Me.Symbologylabel.Name = "Symbologylabel"
        Me.Symbologylabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Symbologylabel.Size = New System.Drawing.Size(72, 18)
        Me.Symbologylabel.TabIndex = 276
        Me.Symbologylabel.Text = "Symbology"
        Me.Symbologylabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolboxRowLabel
        '
        Me.ToolboxRowLabel.BackColor = System.Drawing.Color.Transparent
        Me.ToolboxRowLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ToolboxRowLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ToolboxRowLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolboxRowLabel.Location = New System.Drawing.Point(338, 587)
        Me.ToolboxRowLabel.Name = "ToolboxRowLabel"
        Me.ToolboxRowLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolboxRowLabel.Size = New System.Drawing.Size(72, 18)
        Me.ToolboxRowLabel.TabIndex = 277
        Me.ToolboxRowLabel.Text = "Toolbox row"
        Me.ToolboxRowLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FinishTextLabel
        '
        Me.FinishTextLabel.BackColor = System.Drawing.Color.Transparent
        Me.FinishTextLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FinishTextLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.FinishTextLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FinishTextLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.FinishTextLabel.Location = New System.Drawing.Point(28, 614)
        Me.FinishTextLabel.Name = "FinishTextLabel"
        Me.FinishTextLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FinishTextLabel.Size = New System.Drawing.Size(78, 18)
        Me.FinishTextLabel.TabIndex = 275
        Me.FinishTextLabel.Text = "Symbol Text"
        Me.FinishTextLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.BackColor = System.Drawing.Color.Transparent
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(420, 670)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZFINISHBUTTON.TabIndex = 21
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = False
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13!)
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(16, 670)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZBACKBUTTON.TabIndex = 19
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZNEXTBUTTON
        '
        Me.WIZNEXTBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 13!)
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(593, 670)
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZNEXTBUTTON.TabIndex = 22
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
        Me.Label4.Location = New System.Drawing.Point(135, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(458, 23)
        Me.Label4.TabIndex = 281
        Me.Label4.Text = "Project to Milestones Wizard - Create a swimlane schedule"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CHKShowNotesOnSchedule)
        Me.GroupBox2.Controls.Add(Me.CHKMatchingColors)
        Me.GroupBox2.Controls.Add(Me.CHKbaseline)
        Me.GroupBox2.Controls.Add(Me.CHKSetIndBar)
        Me.GroupBox2.Controls.Add(Me.CHKShowSummary)
        Me.GroupBox2.Controls.Add(Me.CBMilestonesRow)
        Me.GroupBox2.Controls.Add(Me.BTNGetTemplate)
        Me.GroupBox2.Controls.Add(Me.CHKUseCustomTemplate)
        Me.GroupBox2.Controls.Add(Me.CBsymbologyfield)
        Me.GroupBox2.Controls.Add(Me.CBToolboxrow)
        Me.GroupBox2.Controls.Add(Me.MilestonesRowLabel)
        Me.GroupBox2.Controls.Add(Me.StatusDateFieldLabel)
        Me.GroupBox2.Controls.Add(Me.CBStatusDateField)
        Me.GroupBox2.Location = New System.Drawing.Point(332, 494)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(380, 173)
        Me.GroupBox2.TabIndex = 287
        Me.GroupBox2.TabStop = false
        '
        'CHKShowNotesOnSchedule
        '
        Me.CHKShowNotesOnSchedule.AutoSize = true
        Me.CHKShowNotesOnSchedule.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CHKShowNotesOnSchedule.Location = New System.Drawing.Point(216, 67)
        Me.CHKShowNotesOnSchedule.Name = "CHKShowNotesOnSchedule"
        Me.CHKShowNotesOnSchedule.Size = New System.Drawing.Size(149, 19)
        Me.CHKShowNotesOnSchedule.TabIndex = 92
        Me.CHKShowNotesOnSchedule.Text = "Show note on schedule"
        Me.CHKShowNotesOnSchedule.UseVisualStyleBackColor = true
        Me.CHKShowNotesOnSchedule.Visible = false
        '
        'CHKMatchingColors
        '
        Me.CHKMatchingColors.BackColor = System.Drawing.Color.Transparent
        Me.CHKMatchingColors.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKMatchingColors.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CHKMatchingColors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKMatchingColors.Location = New System.Drawing.Point(216, 47)
        Me.CHKMatchingColors.Name = "CHKMatchingColors"
        Me.CHKMatchingColors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKMatchingColors.Size = New System.Drawing.Size(150, 19)
        Me.CHKMatchingColors.TabIndex = 91
        Me.CHKMatchingColors.Text = "Use Matching Colors"
        Me.CHKMatchingColors.UseVisualStyleBackColor = false
        '
        'CHKbaseline
        '
        Me.CHKbaseline.BackColor = System.Drawing.Color.Transparent
        Me.CHKbaseline.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKbaseline.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CHKbaseline.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKbaseline.Location = New System.Drawing.Point(216, 27)
        Me.CHKbaseline.Name = "CHKbaseline"
        Me.CHKbaseline.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKbaseline.Size = New System.Drawing.Size(112, 19)
        Me.CHKbaseline.TabIndex = 90
        Me.CHKbaseline.Text = "Show Baseline"
        Me.CHKbaseline.UseVisualStyleBackColor = false
        '
        'CHKSetIndBar
        '
        Me.CHKSetIndBar.AutoSize = true
        Me.CHKSetIndBar.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CHKSetIndBar.Location = New System.Drawing.Point(216, 7)
        Me.CHKSetIndBar.Name = "CHKSetIndBar"
        Me.CHKSetIndBar.Size = New System.Drawing.Size(130, 19)
        Me.CHKSetIndBar.TabIndex = 89
        Me.CHKSetIndBar.Text = "Set % for indiv. bars"
        Me.CHKSetIndBar.UseVisualStyleBackColor = true
        '
        'CHKShowSummary
        '
        Me.CHKShowSummary.AutoSize = true
        Me.CHKShowSummary.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CHKShowSummary.Location = New System.Drawing.Point(216, 87)
        Me.CHKShowSummary.Name = "CHKShowSummary"
        Me.CHKShowSummary.Size = New System.Drawing.Size(109, 19)
        Me.CHKShowSummary.TabIndex = 88
        Me.CHKShowSummary.Text = "Show Summary"
        Me.CHKShowSummary.UseVisualStyleBackColor = true
        '
        'CBMilestonesRow
        '
        Me.CBMilestonesRow.BackColor = System.Drawing.SystemColors.Window
        Me.CBMilestonesRow.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBMilestonesRow.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CBMilestonesRow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBMilestonesRow.Items.AddRange(New Object() {"Number 1", "Number 2", "Number 3", "Number 4", "Number 5", "Number 6", "Number 7", "Number 8", "Number 9", "Number 10", "Number 11", "Number 12", "Number 13", "Number 14", "Number 15", "Number 16", "Number 17", "Number 18", "Number 19", "Number 20", "Outline Code 1", "Outline Code 2", "Outline Code 3", "Outline Code 4", "Outline Code 5", "Outline Code 6", "Outline Code 7", "Outline Code 8", "Outline Code 9", "Outline Code 10", "Text 1", "Text 2", "Text 3", "Text 4", "Text 5", "Text 6", "Text 7", "Text 8", "Text 9", "Text 10", "Text 11", "Text 12", "Text 13", "Text 14", "Text 15", "Text 16", "Text 17", "Text 18", "Text 19", "Text 20", "Text 21", "Text 22", "Text 23", "Text 24", "Text 25", "Text 26", "Text 27", "Text 28", "Text 29", "Text 30"})
        Me.CBMilestonesRow.Location = New System.Drawing.Point(88, 12)
        Me.CBMilestonesRow.Name = "CBMilestonesRow"
        Me.CBMilestonesRow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBMilestonesRow.Size = New System.Drawing.Size(108, 23)
        Me.CBMilestonesRow.TabIndex = 8
        Me.CBMilestonesRow.Text = "Number 1"
        '
        'BTNGetTemplate
        '
        Me.BTNGetTemplate.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BTNGetTemplate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNGetTemplate.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.BTNGetTemplate.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BTNGetTemplate.Location = New System.Drawing.Point(236, 132)
        Me.BTNGetTemplate.Name = "BTNGetTemplate"
        Me.BTNGetTemplate.Size = New System.Drawing.Size(105, 26)
        Me.BTNGetTemplate.TabIndex = 18
        Me.BTNGetTemplate.Text = "Get Template"
        Me.BTNGetTemplate.UseVisualStyleBackColor = false
        Me.BTNGetTemplate.Visible = false
        '
        'CHKUseCustomTemplate
        '
        Me.CHKUseCustomTemplate.AutoSize = true
        Me.CHKUseCustomTemplate.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CHKUseCustomTemplate.Location = New System.Drawing.Point(216, 107)
        Me.CHKUseCustomTemplate.Name = "CHKUseCustomTemplate"
        Me.CHKUseCustomTemplate.Size = New System.Drawing.Size(138, 19)
        Me.CHKUseCustomTemplate.TabIndex = 17
        Me.CHKUseCustomTemplate.Text = "Use custom template"
        Me.CHKUseCustomTemplate.UseVisualStyleBackColor = true
        Me.CHKUseCustomTemplate.Visible = false
        '
        'CBsymbologyfield
        '
        Me.CBsymbologyfield.BackColor = System.Drawing.SystemColors.Window
        Me.CBsymbologyfield.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBsymbologyfield.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CBsymbologyfield.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBsymbologyfield.Items.AddRange(New Object() {"Number 1", "Number 2", "Number 3", "Number 4", "Number 5", "Number 6", "Number 7", "Number 8", "Number 9", "Number 10", "Number 11", "Number 12", "Number 13", "Number 14", "Number 15", "Number 16", "Number 17", "Number 18", "Number 19", "Number 20", "Outline Code 1", "Outline Code 2", "Outline Code 3", "Outline Code 4", "Outline Code 5", "Outline Code 6", "Outline Code 7", "Outline Code 8", "Outline Code 9", "Outline Code 10", "Text 1", "Text 2", "Text 3", "Text 4", "Text 5", "Text 6", "Text 7", "Text 8", "Text 9", "Text 10", "Text 11", "Text 12", "Text 13", "Text 14", "Text 15", "Text 16", "Text 17", "Text 18", "Text 19", "Text 20", "Text 21", "Text 22", "Text 23", "Text 24", "Text 25", "Text 26", "Text 27", "Text 28", "Text 29", "Text 30"})
        Me.CBsymbologyfield.Location = New System.Drawing.Point(88, 50)
        Me.CBsymbologyfield.Name = "CBsymbologyfield"
        Me.CBsymbologyfield.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBsymbologyfield.Size = New System.Drawing.Size(108, 23)
        Me.CBsymbologyfield.TabIndex = 9
        Me.CBsymbologyfield.Text = "Number 2"
        '
        'CBToolboxrow
        '
        Me.CBToolboxrow.BackColor = System.Drawing.SystemColors.Window
        Me.CBToolboxrow.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBToolboxrow.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CBToolboxrow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBToolboxrow.Items.AddRange(New Object() {"Number 1", "Number 2", "Number 3", "Number 4", "Number 5", "Number 6", "Number 7", "Number 8", "Number 9", "Number 10", "Number 11", "Number 12", "Number 13", "Number 14", "Number 15", "Number 16", "Number 17", "Number 18", "Number 19", "Number 20", "Outline Code 1", "Outline Code 2", "Outline Code 3", "Outline Code 4", "Outline Code 5", "Outline Code 6", "Outline Code 7", "Outline Code 8", "Outline Code 9", "Outline Code 10", "Text 1", "Text 2", "Text 3", "Text 4", "Text 5", "Text 6", "Text 7", "Text 8", "Text 9", "Text 10", "Text 11", "Text 12", "Text 13", "Text 14", "Text 15", "Text 16", "Text 17", "Text 18", "Text 19", "Text 20", "Text 21", "Text 22", "Text 23", "Text 24", "Text 25", "Text 26", "Text 27", "Text 28", "Text 29", "Text 30"})
        Me.CBToolboxrow.Location = New System.Drawing.Point(88, 83)
        Me.CBToolboxrow.Name = "CBToolboxrow"
        Me.CBToolboxrow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBToolboxrow.Size = New System.Drawing.Size(108, 23)
        Me.CBToolboxrow.TabIndex = 10
        Me.CBToolboxrow.Text = "Number 3"
        '
        'MilestonesRowLabel
        '
        Me.MilestonesRowLabel.BackColor = System.Drawing.Color.Transparent
        Me.MilestonesRowLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.MilestonesRowLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.MilestonesRowLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MilestonesRowLabel.Location = New System.Drawing.Point(10, 12)
        Me.MilestonesRowLabel.Name = "MilestonesRowLabel"
        Me.MilestonesRowLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MilestonesRowLabel.Size = New System.Drawing.Size(72, 32)
        Me.MilestonesRowLabel.TabIndex = 84
        Me.MilestonesRowLabel.Text = "Milestones row"
        Me.MilestonesRowLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StatusDateFieldLabel
        '
        Me.StatusDateFieldLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusDateFieldLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusDateFieldLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.StatusDateFieldLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StatusDateFieldLabel.Location = New System.Drawing.Point(6, 119)
        Me.StatusDateFieldLabel.Name = "StatusDateFieldLabel"
        Me.StatusDateFieldLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusDateFieldLabel.Size = New System.Drawing.Size(72, 18)
        Me.StatusDateFieldLabel.TabIndex = 87
        Me.StatusDateFieldLabel.Text = "Status Field"
        Me.StatusDateFieldLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBStatusDateField
        '
        Me.CBStatusDateField.BackColor = System.Drawing.SystemColors.Window
        Me.CBStatusDateField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStatusDateField.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CBStatusDateField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStatusDateField.Items.AddRange(New Object() {"None", "% Complete", "% Work Complete", "Physical % Complete", "Number 1", "Number 2", "Number 3", "Number 4", "Number 5", "Number 6", "Number 7", "Number 8", "Number 9", "Number 10", "Number 11", "Number 12", "Number 13", "Number 14", "Number 15", "Number 16", "Number 17", "Number 18", "Number 19", "Number 20", "Date 1", "Date 2", "Date 3", "Date 4", "Date 5", "Date 6", "Date 7", "Date 8", "Date 9", "Date 10", "Finish 1", "Finish 2", "Finish 3", "Finish 4", "Finish 5", "Finish 6", "Finish 7", "Finish 8", "Finish 9", "Finish 10"})
        Me.CBStatusDateField.Location = New System.Drawing.Point(88, 118)
        Me.CBStatusDateField.Name = "CBStatusDateField"
        Me.CBStatusDateField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStatusDateField.Size = New System.Drawing.Size(109, 23)
        Me.CBStatusDateField.TabIndex = 11
        Me.CBStatusDateField.Text = "% Complete"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.HelpButton)
        Me.GroupBox1.Controls.Add(Me.CBSymbolNote)
        Me.GroupBox1.Controls.Add(Me.CBTitleField)
        Me.GroupBox1.Controls.Add(Me.TitleFieldLabel)
        Me.GroupBox1.Controls.Add(Me.CBCodeField)
        Me.GroupBox1.Controls.Add(Me.Updownlength)
        Me.GroupBox1.Controls.Add(Me.BTNSetColors)
        Me.GroupBox1.Controls.Add(Me.CustomTypeLabel)
        Me.GroupBox1.Controls.Add(Me.CBfinishSymbolText)
        Me.GroupBox1.Controls.Add(Me.Lengthlabel)
        Me.GroupBox1.Controls.Add(Me.CBcodedtype)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 494)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 173)
        Me.GroupBox1.TabIndex = 286
        Me.GroupBox1.TabStop = false
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HelpButton.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Location = New System.Drawing.Point(210, 120)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(75, 38)
        Me.HelpButton.TabIndex = 92
        Me.HelpButton.Text = "Help"
        Me.HelpButton.UseVisualStyleBackColor = false
        '
        'CBSymbolNote
        '
        Me.CBSymbolNote.BackColor = System.Drawing.SystemColors.Window
        Me.CBSymbolNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBSymbolNote.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CBSymbolNote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBSymbolNote.Location = New System.Drawing.Point(89, 135)
        Me.CBSymbolNote.Name = "CBSymbolNote"
        Me.CBSymbolNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSymbolNote.Size = New System.Drawing.Size(108, 23)
        Me.CBSymbolNote.TabIndex = 6
        Me.CBSymbolNote.Text = "none"
        '
        'CBTitleField
        '
        Me.CBTitleField.BackColor = System.Drawing.SystemColors.Window
        Me.CBTitleField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBTitleField.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CBTitleField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBTitleField.Location = New System.Drawing.Point(89, 84)
        Me.CBTitleField.Name = "CBTitleField"
        Me.CBTitleField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBTitleField.Size = New System.Drawing.Size(108, 23)
        Me.CBTitleField.TabIndex = 4
        Me.CBTitleField.Text = "none"
        '
        'TitleFieldLabel
        '
        Me.TitleFieldLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleFieldLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleFieldLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.TitleFieldLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitleFieldLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TitleFieldLabel.Location = New System.Drawing.Point(6, 86)
        Me.TitleFieldLabel.Name = "TitleFieldLabel"
        Me.TitleFieldLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleFieldLabel.Size = New System.Drawing.Size(77, 22)
        Me.TitleFieldLabel.TabIndex = 91
        Me.TitleFieldLabel.Text = "Title Field"
        Me.TitleFieldLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBCodeField
        '
        Me.CBCodeField.BackColor = System.Drawing.SystemColors.Window
        Me.CBCodeField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBCodeField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBCodeField.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CBCodeField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBCodeField.Location = New System.Drawing.Point(89, 36)
        Me.CBCodeField.Name = "CBCodeField"
        Me.CBCodeField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBCodeField.Size = New System.Drawing.Size(108, 23)
        Me.CBCodeField.TabIndex = 2
        '
        'Updownlength
        '
        Me.Updownlength.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.Updownlength.Location = New System.Drawing.Point(89, 59)
        Me.Updownlength.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.Updownlength.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.Updownlength.Name = "Updownlength"
        Me.Updownlength.Size = New System.Drawing.Size(65, 23)
        Me.Updownlength.TabIndex = 70
        Me.Updownlength.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'BTNSetColors
        '
        Me.BTNSetColors.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BTNSetColors.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTNSetColors.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNSetColors.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.BTNSetColors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTNSetColors.Location = New System.Drawing.Point(210, 38)
        Me.BTNSetColors.Name = "BTNSetColors"
        Me.BTNSetColors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTNSetColors.Size = New System.Drawing.Size(75, 73)
        Me.BTNSetColors.TabIndex = 7
        Me.BTNSetColors.Text = "Set Code Names and Colors"
        Me.BTNSetColors.UseVisualStyleBackColor = false
        '
        'CustomTypeLabel
        '
        Me.CustomTypeLabel.AutoSize = true
        Me.CustomTypeLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CustomTypeLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CustomTypeLabel.Location = New System.Drawing.Point(19, 15)
        Me.CustomTypeLabel.Name = "CustomTypeLabel"
        Me.CustomTypeLabel.Size = New System.Drawing.Size(64, 15)
        Me.CustomTypeLabel.TabIndex = 82
        Me.CustomTypeLabel.Text = "Pick a type"
        '
        'CBfinishSymbolText
        '
        Me.CBfinishSymbolText.BackColor = System.Drawing.SystemColors.Window
        Me.CBfinishSymbolText.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBfinishSymbolText.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CBfinishSymbolText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBfinishSymbolText.Location = New System.Drawing.Point(89, 109)
        Me.CBfinishSymbolText.Name = "CBfinishSymbolText"
        Me.CBfinishSymbolText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBfinishSymbolText.Size = New System.Drawing.Size(108, 23)
        Me.CBfinishSymbolText.TabIndex = 5
        Me.CBfinishSymbolText.Text = "none"
        '
        'Lengthlabel
        '
        Me.Lengthlabel.BackColor = System.Drawing.Color.Transparent
        Me.Lengthlabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lengthlabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.Lengthlabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lengthlabel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Lengthlabel.Location = New System.Drawing.Point(12, 61)
        Me.Lengthlabel.Name = "Lengthlabel"
        Me.Lengthlabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lengthlabel.Size = New System.Drawing.Size(71, 18)
        Me.Lengthlabel.TabIndex = 88
        Me.Lengthlabel.Text = "Length"
        Me.Lengthlabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBcodedtype
        '
        Me.CBcodedtype.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CBcodedtype.FormattingEnabled = true
        Me.CBcodedtype.Items.AddRange(New Object() {"Birds on the Wire", "Coded Finish Dates", "Coded Gantt Bars", "Coded Gantt Chart", "Dynamic Rollup", "Coded Presentation Timeline", "Coded Symbols", "Coded Symbols and Bars", "Coded Symbols With Slips", "Coded Symbols and Bars 2", "Coded Outlined"})
        Me.CBcodedtype.Location = New System.Drawing.Point(89, 11)
        Me.CBcodedtype.Name = "CBcodedtype"
        Me.CBcodedtype.Size = New System.Drawing.Size(196, 23)
        Me.CBcodedtype.TabIndex = 1
        Me.CBcodedtype.Text = "Birds on the Wire"
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(218, 670)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 20
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ErrorImage = Nothing
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(16, 34)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(696, 461)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1.TabIndex = 273
        Me.Picture1.TabStop = false
        '
        'FormWizardCodedMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = true
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(728, 706)
        Me.ControlBox = false
        Me.Controls.Add(Me.WIZNEXTBUTTON)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.LabelSymbolNote)
        Me.Controls.Add(Me.CodeFieldLabel)
        Me.Controls.Add(Me.Symbologylabel)
        Me.Controls.Add(Me.ToolboxRowLabel)
        Me.Controls.Add(Me.FinishTextLabel)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "FormWizardCodedMain"
        Me.Text = "  "
        Me.TopMost = true
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        CType(Me.Updownlength,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Public WithEvents LabelSymbolNote As System.Windows.Forms.Label
    Public WithEvents CodeFieldLabel As System.Windows.Forms.Label
    Public WithEvents Symbologylabel As System.Windows.Forms.Label
    Public WithEvents ToolboxRowLabel As System.Windows.Forms.Label
    Public WithEvents FinishTextLabel As System.Windows.Forms.Label
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZNEXTBUTTON As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents CBMilestonesRow As System.Windows.Forms.ComboBox
    Friend WithEvents BTNGetTemplate As System.Windows.Forms.Button
    Public WithEvents CBsymbologyfield As System.Windows.Forms.ComboBox
    Public WithEvents CBToolboxrow As System.Windows.Forms.ComboBox
    Public WithEvents MilestonesRowLabel As System.Windows.Forms.Label
    Public WithEvents StatusDateFieldLabel As System.Windows.Forms.Label
    Public WithEvents CBStatusDateField As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents CBSymbolNote As System.Windows.Forms.ComboBox
    Public WithEvents CBTitleField As System.Windows.Forms.ComboBox
    Public WithEvents TitleFieldLabel As System.Windows.Forms.Label
    Public WithEvents CBCodeField As System.Windows.Forms.ComboBox
    Friend WithEvents Updownlength As System.Windows.Forms.NumericUpDown
    Public WithEvents BTNSetColors As System.Windows.Forms.Button
    Friend WithEvents CustomTypeLabel As System.Windows.Forms.Label
    Public WithEvents CBfinishSymbolText As System.Windows.Forms.ComboBox
    Public WithEvents Lengthlabel As System.Windows.Forms.Label
    Friend WithEvents CBcodedtype As System.Windows.Forms.ComboBox
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Public WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents CHKShowSummary As System.Windows.Forms.CheckBox
    Friend WithEvents CHKUseCustomTemplate As System.Windows.Forms.CheckBox
    Friend WithEvents CHKShowNotesOnSchedule As System.Windows.Forms.CheckBox
    Public WithEvents CHKMatchingColors As System.Windows.Forms.CheckBox
    Public WithEvents CHKbaseline As System.Windows.Forms.CheckBox
    Friend WithEvents CHKSetIndBar As System.Windows.Forms.CheckBox
End Class
