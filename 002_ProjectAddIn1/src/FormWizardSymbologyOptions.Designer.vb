<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardSymbologyOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardSymbologyOptions))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CHKsetpercentcompleteforindividualbars = New System.Windows.Forms.CheckBox()
        Me.CHKShadeSymbolsAndBars = New System.Windows.Forms.CheckBox()
        Me.CHKcriticaltasksRed = New System.Windows.Forms.CheckBox()
        Me.CHKStatusLine = New System.Windows.Forms.CheckBox()
        Me.CHKganttshowdependencies = New System.Windows.Forms.CheckBox()
        Me.CHKDateLine = New System.Windows.Forms.CheckBox()
        Me.CHKscattersymbolsvertically = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RBMilestonesSummaryDates = New System.Windows.Forms.RadioButton()
        Me.RBProjectSummaryDates = New System.Windows.Forms.RadioButton()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Schedulepic = New System.Windows.Forms.PictureBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Schedulepic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CHKsetpercentcompleteforindividualbars)
        Me.GroupBox2.Controls.Add(Me.CHKShadeSymbolsAndBars)
        Me.GroupBox2.Controls.Add(Me.CHKcriticaltasksRed)
        Me.GroupBox2.Controls.Add(Me.CHKStatusLine)
        Me.GroupBox2.Controls.Add(Me.CHKganttshowdependencies)
        Me.GroupBox2.Controls.Add(Me.CHKDateLine)
        Me.GroupBox2.Controls.Add(Me.CHKscattersymbolsvertically)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox2.Location = New System.Drawing.Point(390, 778)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(675, 203)
        Me.GroupBox2.TabIndex = 285
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Options"
        '
        'CHKsetpercentcompleteforindividualbars
        '
        Me.CHKsetpercentcompleteforindividualbars.AutoSize = True
        Me.CHKsetpercentcompleteforindividualbars.BackColor = System.Drawing.Color.Transparent
        Me.CHKsetpercentcompleteforindividualbars.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKsetpercentcompleteforindividualbars.Location = New System.Drawing.Point(40, 63)
        Me.CHKsetpercentcompleteforindividualbars.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.CHKsetpercentcompleteforindividualbars.Name = "CHKsetpercentcompleteforindividualbars"
        Me.CHKsetpercentcompleteforindividualbars.Size = New System.Drawing.Size(225, 32)
        Me.CHKsetpercentcompleteforindividualbars.TabIndex = 4
        Me.CHKsetpercentcompleteforindividualbars.Text = "% for individual bars"
        Me.CHKsetpercentcompleteforindividualbars.UseVisualStyleBackColor = False
        '
        'CHKShadeSymbolsAndBars
        '
        Me.CHKShadeSymbolsAndBars.BackColor = System.Drawing.Color.Transparent
        Me.CHKShadeSymbolsAndBars.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKShadeSymbolsAndBars.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKShadeSymbolsAndBars.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKShadeSymbolsAndBars.Location = New System.Drawing.Point(40, 22)
        Me.CHKShadeSymbolsAndBars.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.CHKShadeSymbolsAndBars.Name = "CHKShadeSymbolsAndBars"
        Me.CHKShadeSymbolsAndBars.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKShadeSymbolsAndBars.Size = New System.Drawing.Size(220, 37)
        Me.CHKShadeSymbolsAndBars.TabIndex = 3
        Me.CHKShadeSymbolsAndBars.Tag = "bDateSensitive"
        Me.CHKShadeSymbolsAndBars.Text = "Shade %"
        Me.CHKShadeSymbolsAndBars.UseVisualStyleBackColor = False
        '
        'CHKcriticaltasksRed
        '
        Me.CHKcriticaltasksRed.BackColor = System.Drawing.Color.Transparent
        Me.CHKcriticaltasksRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKcriticaltasksRed.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKcriticaltasksRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKcriticaltasksRed.Location = New System.Drawing.Point(326, 22)
        Me.CHKcriticaltasksRed.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.CHKcriticaltasksRed.Name = "CHKcriticaltasksRed"
        Me.CHKcriticaltasksRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKcriticaltasksRed.Size = New System.Drawing.Size(208, 37)
        Me.CHKcriticaltasksRed.TabIndex = 6
        Me.CHKcriticaltasksRed.Text = "Critical tasks red"
        Me.CHKcriticaltasksRed.UseVisualStyleBackColor = False
        '
        'CHKStatusLine
        '
        Me.CHKStatusLine.AutoSize = True
        Me.CHKStatusLine.BackColor = System.Drawing.Color.Transparent
        Me.CHKStatusLine.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKStatusLine.Location = New System.Drawing.Point(326, 111)
        Me.CHKStatusLine.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.CHKStatusLine.Name = "CHKStatusLine"
        Me.CHKStatusLine.Size = New System.Drawing.Size(135, 32)
        Me.CHKStatusLine.TabIndex = 8
        Me.CHKStatusLine.Text = "Status line"
        Me.CHKStatusLine.UseVisualStyleBackColor = False
        '
        'CHKganttshowdependencies
        '
        Me.CHKganttshowdependencies.BackColor = System.Drawing.Color.Transparent
        Me.CHKganttshowdependencies.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKganttshowdependencies.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKganttshowdependencies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKganttshowdependencies.Location = New System.Drawing.Point(40, 100)
        Me.CHKganttshowdependencies.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.CHKganttshowdependencies.Name = "CHKganttshowdependencies"
        Me.CHKganttshowdependencies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKganttshowdependencies.Size = New System.Drawing.Size(220, 37)
        Me.CHKganttshowdependencies.TabIndex = 5
        Me.CHKganttshowdependencies.Tag = "showdependencies"
        Me.CHKganttshowdependencies.Text = "Dependencies"
        Me.CHKganttshowdependencies.UseVisualStyleBackColor = False
        '
        'CHKDateLine
        '
        Me.CHKDateLine.BackColor = System.Drawing.Color.Transparent
        Me.CHKDateLine.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKDateLine.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKDateLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKDateLine.Location = New System.Drawing.Point(326, 65)
        Me.CHKDateLine.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.CHKDateLine.Name = "CHKDateLine"
        Me.CHKDateLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKDateLine.Size = New System.Drawing.Size(174, 37)
        Me.CHKDateLine.TabIndex = 7
        Me.CHKDateLine.Tag = "currentdateshowdateline"
        Me.CHKDateLine.Text = "Date Line"
        Me.CHKDateLine.UseVisualStyleBackColor = False
        '
        'CHKscattersymbolsvertically
        '
        Me.CHKscattersymbolsvertically.AutoSize = True
        Me.CHKscattersymbolsvertically.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKscattersymbolsvertically.Location = New System.Drawing.Point(326, 152)
        Me.CHKscattersymbolsvertically.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKscattersymbolsvertically.Name = "CHKscattersymbolsvertically"
        Me.CHKscattersymbolsvertically.Size = New System.Drawing.Size(192, 32)
        Me.CHKscattersymbolsvertically.TabIndex = 9
        Me.CHKscattersymbolsvertically.Text = "Scatter vertically"
        Me.CHKscattersymbolsvertically.UseVisualStyleBackColor = True
        Me.CHKscattersymbolsvertically.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBMilestonesSummaryDates)
        Me.GroupBox1.Controls.Add(Me.RBProjectSummaryDates)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 778)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(300, 152)
        Me.GroupBox1.TabIndex = 284
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Summary bars"
        '
        'RBMilestonesSummaryDates
        '
        Me.RBMilestonesSummaryDates.AutoSize = True
        Me.RBMilestonesSummaryDates.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBMilestonesSummaryDates.Location = New System.Drawing.Point(80, 72)
        Me.RBMilestonesSummaryDates.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.RBMilestonesSummaryDates.Name = "RBMilestonesSummaryDates"
        Me.RBMilestonesSummaryDates.Size = New System.Drawing.Size(139, 32)
        Me.RBMilestonesSummaryDates.TabIndex = 2
        Me.RBMilestonesSummaryDates.TabStop = True
        Me.RBMilestonesSummaryDates.Text = "Milestones"
        Me.RBMilestonesSummaryDates.UseVisualStyleBackColor = True
        '
        'RBProjectSummaryDates
        '
        Me.RBProjectSummaryDates.AutoSize = True
        Me.RBProjectSummaryDates.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBProjectSummaryDates.Location = New System.Drawing.Point(80, 34)
        Me.RBProjectSummaryDates.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.RBProjectSummaryDates.Name = "RBProjectSummaryDates"
        Me.RBProjectSummaryDates.Size = New System.Drawing.Size(104, 32)
        Me.RBProjectSummaryDates.TabIndex = 1
        Me.RBProjectSummaryDates.TabStop = True
        Me.RBProjectSummaryDates.Text = "Project"
        Me.RBProjectSummaryDates.UseVisualStyleBackColor = True
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(628, 1031)
        Me.WIZFINISHBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZFINISHBUTTON.TabIndex = 12
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(326, 1031)
        Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZCANCELBUTTON.TabIndex = 11
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(22, 1031)
        Me.WIZBACKBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZBACKBUTTON.TabIndex = 10
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZNEXTBUTTON
        '
        Me.WIZNEXTBUTTON.BackColor = System.Drawing.Color.Transparent
        Me.WIZNEXTBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZNEXTBUTTON.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(912, 1031)
        Me.WIZNEXTBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZNEXTBUTTON.TabIndex = 13
        Me.WIZNEXTBUTTON.Text = "next >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(225, 2)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(652, 36)
        Me.Label2.TabIndex = 279
        Me.Label2.Text = "Project to Milestones Wizard - Pick symbology options"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Schedulepic
        '
        Me.Schedulepic.BackColor = System.Drawing.Color.White
        Me.Schedulepic.Cursor = System.Windows.Forms.Cursors.Default
        Me.Schedulepic.ErrorImage = Nothing
        Me.Schedulepic.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Schedulepic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Schedulepic.Location = New System.Drawing.Point(24, 49)
        Me.Schedulepic.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.Schedulepic.Name = "Schedulepic"
        Me.Schedulepic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Schedulepic.Size = New System.Drawing.Size(1044, 709)
        Me.Schedulepic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Schedulepic.TabIndex = 278
        Me.Schedulepic.TabStop = False
        '
        'FormWizardSymbologyOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1092, 1086)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.WIZNEXTBUTTON)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Schedulepic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormWizardSymbologyOptions"
        Me.Text = "  "
        Me.TopMost = True
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Schedulepic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As Windows.Forms.GroupBox
    Friend WithEvents CHKsetpercentcompleteforindividualbars As Windows.Forms.CheckBox
    Public WithEvents CHKShadeSymbolsAndBars As Windows.Forms.CheckBox
    Public WithEvents CHKcriticaltasksRed As Windows.Forms.CheckBox
    Friend WithEvents CHKStatusLine As Windows.Forms.CheckBox
    Public WithEvents CHKganttshowdependencies As Windows.Forms.CheckBox
    Public WithEvents CHKDateLine As Windows.Forms.CheckBox
    Friend WithEvents CHKscattersymbolsvertically As Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents RBMilestonesSummaryDates As Windows.Forms.RadioButton
    Friend WithEvents RBProjectSummaryDates As Windows.Forms.RadioButton
    Friend WithEvents WIZFINISHBUTTON As Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As Windows.Forms.Button
    Friend WithEvents WIZBACKBUTTON As Windows.Forms.Button
    Friend WithEvents WIZNEXTBUTTON As Windows.Forms.Button
    Public WithEvents Label2 As Windows.Forms.Label
    Public WithEvents Schedulepic As Windows.Forms.PictureBox
End Class
