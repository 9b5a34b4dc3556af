<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardCustomTemplate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardCustomTemplate))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CBFinishSymbolTextLine3 = New System.Windows.Forms.ComboBox()
        Me.CBFinishSymbolTextLine2 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FinishSymbolNoteLabel = New System.Windows.Forms.Label()
        Me.CBFinishSymbolTextLine1 = New System.Windows.Forms.ComboBox()
        Me.CBfinishsymbolnote = New System.Windows.Forms.ComboBox()
        Me.CBStartSymbolTextLine3 = New System.Windows.Forms.ComboBox()
        Me.FinishSymbolTextLine3Label = New System.Windows.Forms.Label()
        Me.CBStartSymbolTextLine1 = New System.Windows.Forms.ComboBox()
        Me.StartSymbolNoteLabel = New System.Windows.Forms.Label()
        Me.FinishSymbolTextLine2Label = New System.Windows.Forms.Label()
        Me.StartSymbolTextLine2Label = New System.Windows.Forms.Label()
        Me.CBStartSymbolTextLine2 = New System.Windows.Forms.ComboBox()
        Me.FinishSymbolTextLine1Label = New System.Windows.Forms.Label()
        Me.CBStartSymbolNote = New System.Windows.Forms.ComboBox()
        Me.StartSymbolTextLine3Label = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.StartSymbolTextLine1Label = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CHKResetDateRange = New System.Windows.Forms.CheckBox()
        Me.CHKColorCriticalTasksRed = New System.Windows.Forms.CheckBox()
        Me.RBProjectSummaryBars = New System.Windows.Forms.RadioButton()
        Me.RBMilestonesSummaryBars = New System.Windows.Forms.RadioButton()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.Picture3 = New System.Windows.Forms.PictureBox()
        Me.CBCustomTemplate = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBFinishSymbolTextLine3)
        Me.GroupBox2.Controls.Add(Me.CBFinishSymbolTextLine2)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.FinishSymbolNoteLabel)
        Me.GroupBox2.Controls.Add(Me.CBFinishSymbolTextLine1)
        Me.GroupBox2.Controls.Add(Me.CBfinishsymbolnote)
        Me.GroupBox2.Controls.Add(Me.CBStartSymbolTextLine3)
        Me.GroupBox2.Controls.Add(Me.FinishSymbolTextLine3Label)
        Me.GroupBox2.Controls.Add(Me.CBStartSymbolTextLine1)
        Me.GroupBox2.Controls.Add(Me.StartSymbolNoteLabel)
        Me.GroupBox2.Controls.Add(Me.FinishSymbolTextLine2Label)
        Me.GroupBox2.Controls.Add(Me.StartSymbolTextLine2Label)
        Me.GroupBox2.Controls.Add(Me.CBStartSymbolTextLine2)
        Me.GroupBox2.Controls.Add(Me.FinishSymbolTextLine1Label)
        Me.GroupBox2.Controls.Add(Me.CBStartSymbolNote)
        Me.GroupBox2.Controls.Add(Me.StartSymbolTextLine3Label)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.StartSymbolTextLine1Label)
        Me.GroupBox2.Location = New System.Drawing.Point(422, 806)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(651, 211)
        Me.GroupBox2.TabIndex = 269
        Me.GroupBox2.TabStop = False
        '
        'CBFinishSymbolTextLine3
        '
        Me.CBFinishSymbolTextLine3.BackColor = System.Drawing.SystemColors.Window
        Me.CBFinishSymbolTextLine3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBFinishSymbolTextLine3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFinishSymbolTextLine3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBFinishSymbolTextLine3.Location = New System.Drawing.Point(394, 120)
        Me.CBFinishSymbolTextLine3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBFinishSymbolTextLine3.Name = "CBFinishSymbolTextLine3"
        Me.CBFinishSymbolTextLine3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFinishSymbolTextLine3.Size = New System.Drawing.Size(226, 33)
        Me.CBFinishSymbolTextLine3.TabIndex = 12
        Me.CBFinishSymbolTextLine3.Text = "none"
        '
        'CBFinishSymbolTextLine2
        '
        Me.CBFinishSymbolTextLine2.BackColor = System.Drawing.SystemColors.Window
        Me.CBFinishSymbolTextLine2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBFinishSymbolTextLine2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFinishSymbolTextLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBFinishSymbolTextLine2.Location = New System.Drawing.Point(394, 85)
        Me.CBFinishSymbolTextLine2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBFinishSymbolTextLine2.Name = "CBFinishSymbolTextLine2"
        Me.CBFinishSymbolTextLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFinishSymbolTextLine2.Size = New System.Drawing.Size(226, 33)
        Me.CBFinishSymbolTextLine2.TabIndex = 11
        Me.CBFinishSymbolTextLine2.Text = "none"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(370, 15)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(252, 28)
        Me.Label6.TabIndex = 127
        Me.Label6.Text = "Finish text"
        '
        'FinishSymbolNoteLabel
        '
        Me.FinishSymbolNoteLabel.BackColor = System.Drawing.Color.Transparent
        Me.FinishSymbolNoteLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FinishSymbolNoteLabel.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.FinishSymbolNoteLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FinishSymbolNoteLabel.Location = New System.Drawing.Point(321, 165)
        Me.FinishSymbolNoteLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FinishSymbolNoteLabel.Name = "FinishSymbolNoteLabel"
        Me.FinishSymbolNoteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FinishSymbolNoteLabel.Size = New System.Drawing.Size(64, 28)
        Me.FinishSymbolNoteLabel.TabIndex = 139
        Me.FinishSymbolNoteLabel.Text = "Note:"
        Me.FinishSymbolNoteLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBFinishSymbolTextLine1
        '
        Me.CBFinishSymbolTextLine1.BackColor = System.Drawing.SystemColors.Window
        Me.CBFinishSymbolTextLine1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBFinishSymbolTextLine1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFinishSymbolTextLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBFinishSymbolTextLine1.Location = New System.Drawing.Point(394, 49)
        Me.CBFinishSymbolTextLine1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBFinishSymbolTextLine1.Name = "CBFinishSymbolTextLine1"
        Me.CBFinishSymbolTextLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFinishSymbolTextLine1.Size = New System.Drawing.Size(226, 33)
        Me.CBFinishSymbolTextLine1.TabIndex = 10
        Me.CBFinishSymbolTextLine1.Text = "none"
        '
        'CBfinishsymbolnote
        '
        Me.CBfinishsymbolnote.BackColor = System.Drawing.SystemColors.Window
        Me.CBfinishsymbolnote.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBfinishsymbolnote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBfinishsymbolnote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBfinishsymbolnote.Location = New System.Drawing.Point(394, 160)
        Me.CBfinishsymbolnote.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBfinishsymbolnote.Name = "CBfinishsymbolnote"
        Me.CBfinishsymbolnote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBfinishsymbolnote.Size = New System.Drawing.Size(226, 33)
        Me.CBfinishsymbolnote.TabIndex = 13
        Me.CBfinishsymbolnote.Tag = "SymbolText2"
        Me.CBfinishsymbolnote.Text = "none"
        '
        'CBStartSymbolTextLine3
        '
        Me.CBStartSymbolTextLine3.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolTextLine3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolTextLine3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolTextLine3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolTextLine3.Location = New System.Drawing.Point(84, 120)
        Me.CBStartSymbolTextLine3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBStartSymbolTextLine3.Name = "CBStartSymbolTextLine3"
        Me.CBStartSymbolTextLine3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolTextLine3.Size = New System.Drawing.Size(226, 33)
        Me.CBStartSymbolTextLine3.TabIndex = 8
        Me.CBStartSymbolTextLine3.Text = "none"
        '
        'FinishSymbolTextLine3Label
        '
        Me.FinishSymbolTextLine3Label.BackColor = System.Drawing.Color.Transparent
        Me.FinishSymbolTextLine3Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.FinishSymbolTextLine3Label.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.FinishSymbolTextLine3Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FinishSymbolTextLine3Label.Location = New System.Drawing.Point(334, 132)
        Me.FinishSymbolTextLine3Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FinishSymbolTextLine3Label.Name = "FinishSymbolTextLine3Label"
        Me.FinishSymbolTextLine3Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FinishSymbolTextLine3Label.Size = New System.Drawing.Size(51, 28)
        Me.FinishSymbolTextLine3Label.TabIndex = 138
        Me.FinishSymbolTextLine3Label.Text = "3:"
        Me.FinishSymbolTextLine3Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBStartSymbolTextLine1
        '
        Me.CBStartSymbolTextLine1.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolTextLine1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolTextLine1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolTextLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolTextLine1.Location = New System.Drawing.Point(84, 49)
        Me.CBStartSymbolTextLine1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBStartSymbolTextLine1.Name = "CBStartSymbolTextLine1"
        Me.CBStartSymbolTextLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolTextLine1.Size = New System.Drawing.Size(226, 33)
        Me.CBStartSymbolTextLine1.TabIndex = 6
        Me.CBStartSymbolTextLine1.Text = "none"
        '
        'StartSymbolNoteLabel
        '
        Me.StartSymbolNoteLabel.BackColor = System.Drawing.Color.Transparent
        Me.StartSymbolNoteLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartSymbolNoteLabel.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.StartSymbolNoteLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StartSymbolNoteLabel.Location = New System.Drawing.Point(12, 165)
        Me.StartSymbolNoteLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StartSymbolNoteLabel.Name = "StartSymbolNoteLabel"
        Me.StartSymbolNoteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartSymbolNoteLabel.Size = New System.Drawing.Size(70, 28)
        Me.StartSymbolNoteLabel.TabIndex = 135
        Me.StartSymbolNoteLabel.Text = "Note:"
        Me.StartSymbolNoteLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FinishSymbolTextLine2Label
        '
        Me.FinishSymbolTextLine2Label.BackColor = System.Drawing.Color.Transparent
        Me.FinishSymbolTextLine2Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.FinishSymbolTextLine2Label.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.FinishSymbolTextLine2Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FinishSymbolTextLine2Label.Location = New System.Drawing.Point(334, 92)
        Me.FinishSymbolTextLine2Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FinishSymbolTextLine2Label.Name = "FinishSymbolTextLine2Label"
        Me.FinishSymbolTextLine2Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FinishSymbolTextLine2Label.Size = New System.Drawing.Size(51, 28)
        Me.FinishSymbolTextLine2Label.TabIndex = 137
        Me.FinishSymbolTextLine2Label.Text = "2:"
        Me.FinishSymbolTextLine2Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StartSymbolTextLine2Label
        '
        Me.StartSymbolTextLine2Label.BackColor = System.Drawing.Color.Transparent
        Me.StartSymbolTextLine2Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartSymbolTextLine2Label.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.StartSymbolTextLine2Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StartSymbolTextLine2Label.Location = New System.Drawing.Point(12, 92)
        Me.StartSymbolTextLine2Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StartSymbolTextLine2Label.Name = "StartSymbolTextLine2Label"
        Me.StartSymbolTextLine2Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartSymbolTextLine2Label.Size = New System.Drawing.Size(63, 28)
        Me.StartSymbolTextLine2Label.TabIndex = 133
        Me.StartSymbolTextLine2Label.Text = "2:"
        Me.StartSymbolTextLine2Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBStartSymbolTextLine2
        '
        Me.CBStartSymbolTextLine2.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolTextLine2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolTextLine2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolTextLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolTextLine2.Location = New System.Drawing.Point(84, 85)
        Me.CBStartSymbolTextLine2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBStartSymbolTextLine2.Name = "CBStartSymbolTextLine2"
        Me.CBStartSymbolTextLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolTextLine2.Size = New System.Drawing.Size(226, 33)
        Me.CBStartSymbolTextLine2.TabIndex = 7
        Me.CBStartSymbolTextLine2.Text = "none"
        '
        'FinishSymbolTextLine1Label
        '
        Me.FinishSymbolTextLine1Label.BackColor = System.Drawing.Color.Transparent
        Me.FinishSymbolTextLine1Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.FinishSymbolTextLine1Label.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.FinishSymbolTextLine1Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FinishSymbolTextLine1Label.Location = New System.Drawing.Point(321, 58)
        Me.FinishSymbolTextLine1Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FinishSymbolTextLine1Label.Name = "FinishSymbolTextLine1Label"
        Me.FinishSymbolTextLine1Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FinishSymbolTextLine1Label.Size = New System.Drawing.Size(64, 28)
        Me.FinishSymbolTextLine1Label.TabIndex = 136
        Me.FinishSymbolTextLine1Label.Text = "1:"
        Me.FinishSymbolTextLine1Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBStartSymbolNote
        '
        Me.CBStartSymbolNote.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolNote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolNote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolNote.Location = New System.Drawing.Point(84, 155)
        Me.CBStartSymbolNote.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBStartSymbolNote.Name = "CBStartSymbolNote"
        Me.CBStartSymbolNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolNote.Size = New System.Drawing.Size(226, 33)
        Me.CBStartSymbolNote.TabIndex = 9
        Me.CBStartSymbolNote.Tag = "SymbolText1"
        Me.CBStartSymbolNote.Text = "none"
        '
        'StartSymbolTextLine3Label
        '
        Me.StartSymbolTextLine3Label.BackColor = System.Drawing.Color.Transparent
        Me.StartSymbolTextLine3Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartSymbolTextLine3Label.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.StartSymbolTextLine3Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StartSymbolTextLine3Label.Location = New System.Drawing.Point(16, 128)
        Me.StartSymbolTextLine3Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StartSymbolTextLine3Label.Name = "StartSymbolTextLine3Label"
        Me.StartSymbolTextLine3Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartSymbolTextLine3Label.Size = New System.Drawing.Size(58, 28)
        Me.StartSymbolTextLine3Label.TabIndex = 134
        Me.StartSymbolTextLine3Label.Text = "3:"
        Me.StartSymbolTextLine3Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(46, 20)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(284, 28)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "Start text"
        '
        'StartSymbolTextLine1Label
        '
        Me.StartSymbolTextLine1Label.BackColor = System.Drawing.Color.Transparent
        Me.StartSymbolTextLine1Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartSymbolTextLine1Label.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.StartSymbolTextLine1Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StartSymbolTextLine1Label.Location = New System.Drawing.Point(21, 54)
        Me.StartSymbolTextLine1Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StartSymbolTextLine1Label.Name = "StartSymbolTextLine1Label"
        Me.StartSymbolTextLine1Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartSymbolTextLine1Label.Size = New System.Drawing.Size(54, 28)
        Me.StartSymbolTextLine1Label.TabIndex = 132
        Me.StartSymbolTextLine1Label.Text = "1:"
        Me.StartSymbolTextLine1Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CHKResetDateRange)
        Me.GroupBox1.Controls.Add(Me.CHKColorCriticalTasksRed)
        Me.GroupBox1.Controls.Add(Me.RBProjectSummaryBars)
        Me.GroupBox1.Controls.Add(Me.RBMilestonesSummaryBars)
        Me.GroupBox1.Location = New System.Drawing.Point(28, 806)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(336, 211)
        Me.GroupBox1.TabIndex = 268
        Me.GroupBox1.TabStop = False
        '
        'CHKResetDateRange
        '
        Me.CHKResetDateRange.AutoSize = True
        Me.CHKResetDateRange.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKResetDateRange.Location = New System.Drawing.Point(24, 109)
        Me.CHKResetDateRange.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKResetDateRange.Name = "CHKResetDateRange"
        Me.CHKResetDateRange.Size = New System.Drawing.Size(199, 32)
        Me.CHKResetDateRange.TabIndex = 4
        Me.CHKResetDateRange.Text = "Reset date range "
        Me.CHKResetDateRange.UseVisualStyleBackColor = True
        '
        'CHKColorCriticalTasksRed
        '
        Me.CHKColorCriticalTasksRed.AutoSize = True
        Me.CHKColorCriticalTasksRed.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKColorCriticalTasksRed.Location = New System.Drawing.Point(24, 149)
        Me.CHKColorCriticalTasksRed.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKColorCriticalTasksRed.Name = "CHKColorCriticalTasksRed"
        Me.CHKColorCriticalTasksRed.Size = New System.Drawing.Size(190, 32)
        Me.CHKColorCriticalTasksRed.TabIndex = 5
        Me.CHKColorCriticalTasksRed.Text = "Critical tasks red"
        Me.CHKColorCriticalTasksRed.UseVisualStyleBackColor = True
        '
        'RBProjectSummaryBars
        '
        Me.RBProjectSummaryBars.AutoSize = True
        Me.RBProjectSummaryBars.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBProjectSummaryBars.Location = New System.Drawing.Point(24, 66)
        Me.RBProjectSummaryBars.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBProjectSummaryBars.Name = "RBProjectSummaryBars"
        Me.RBProjectSummaryBars.Size = New System.Drawing.Size(240, 32)
        Me.RBProjectSummaryBars.TabIndex = 3
        Me.RBProjectSummaryBars.TabStop = True
        Me.RBProjectSummaryBars.Text = "Project summary bars"
        Me.RBProjectSummaryBars.UseVisualStyleBackColor = True
        '
        'RBMilestonesSummaryBars
        '
        Me.RBMilestonesSummaryBars.AutoSize = True
        Me.RBMilestonesSummaryBars.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBMilestonesSummaryBars.Location = New System.Drawing.Point(24, 28)
        Me.RBMilestonesSummaryBars.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBMilestonesSummaryBars.Name = "RBMilestonesSummaryBars"
        Me.RBMilestonesSummaryBars.Size = New System.Drawing.Size(275, 32)
        Me.RBMilestonesSummaryBars.TabIndex = 2
        Me.RBMilestonesSummaryBars.TabStop = True
        Me.RBMilestonesSummaryBars.Text = "Milestones summary bars"
        Me.RBMilestonesSummaryBars.UseVisualStyleBackColor = True
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(933, 1031)
        Me.WIZFINISHBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZFINISHBUTTON.TabIndex = 17
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(219, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(676, 36)
        Me.Label1.TabIndex = 264
        Me.Label1.Text = "Project to Milestones Wizard - Custom template options"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(478, 1031)
        Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZCANCELBUTTON.TabIndex = 16
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'Picture3
        '
        Me.Picture3.BackColor = System.Drawing.Color.White
        Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture3.ErrorImage = Nothing
        Me.Picture3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture3.InitialImage = Nothing
        Me.Picture3.Location = New System.Drawing.Point(24, 52)
        Me.Picture3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture3.Size = New System.Drawing.Size(1044, 709)
        Me.Picture3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture3.TabIndex = 270
        Me.Picture3.TabStop = False
        '
        'CBCustomTemplate
        '
        Me.CBCustomTemplate.FormattingEnabled = True
        Me.CBCustomTemplate.Location = New System.Drawing.Point(28, 771)
        Me.CBCustomTemplate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCustomTemplate.Name = "CBCustomTemplate"
        Me.CBCustomTemplate.Size = New System.Drawing.Size(482, 28)
        Me.CBCustomTemplate.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.Button1.Location = New System.Drawing.Point(18, 1032)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(135, 45)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "<<back"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FormWizardCustomTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1092, 1086)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CBCustomTemplate)
        Me.Controls.Add(Me.Picture3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormWizardCustomTemplate"
        Me.Text = "  "
        Me.TopMost = True
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents CBFinishSymbolTextLine3 As System.Windows.Forms.ComboBox
    Public WithEvents CBFinishSymbolTextLine2 As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents FinishSymbolNoteLabel As System.Windows.Forms.Label
    Public WithEvents CBFinishSymbolTextLine1 As System.Windows.Forms.ComboBox
    Public WithEvents CBfinishsymbolnote As System.Windows.Forms.ComboBox
    Public WithEvents CBStartSymbolTextLine3 As System.Windows.Forms.ComboBox
    Public WithEvents FinishSymbolTextLine3Label As System.Windows.Forms.Label
    Public WithEvents CBStartSymbolTextLine1 As System.Windows.Forms.ComboBox
    Public WithEvents StartSymbolNoteLabel As System.Windows.Forms.Label
    Public WithEvents FinishSymbolTextLine2Label As System.Windows.Forms.Label
    Public WithEvents StartSymbolTextLine2Label As System.Windows.Forms.Label
    Public WithEvents CBStartSymbolTextLine2 As System.Windows.Forms.ComboBox
    Public WithEvents FinishSymbolTextLine1Label As System.Windows.Forms.Label
    Public WithEvents CBStartSymbolNote As System.Windows.Forms.ComboBox
    Public WithEvents StartSymbolTextLine3Label As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents StartSymbolTextLine1Label As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CHKResetDateRange As System.Windows.Forms.CheckBox
    Friend WithEvents CHKColorCriticalTasksRed As System.Windows.Forms.CheckBox
    Friend WithEvents RBProjectSummaryBars As System.Windows.Forms.RadioButton
    Friend WithEvents RBMilestonesSummaryBars As System.Windows.Forms.RadioButton
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Public WithEvents Picture3 As System.Windows.Forms.PictureBox
    Friend WithEvents CBCustomTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
