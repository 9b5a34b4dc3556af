<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMainWindow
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMainWindow))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CBFlagged = New System.Windows.Forms.ComboBox()
        Me.BTNBuiltIn = New System.Windows.Forms.Button()
        Me.BTNWizard = New System.Windows.Forms.Button()
        Me.BTNCustomTemplate = New System.Windows.Forms.Button()
        Me.BTNCoded = New System.Windows.Forms.Button()
        Me.BTNEnterpriseFields = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 15.75!)
        Me.Label1.Location = New System.Drawing.Point(20, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(420, 26)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Project to Milestones Wizard - Make a Milestones chart"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label2.Location = New System.Drawing.Point(22, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 18)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Chart these tasks:"
        '
        'CBFlagged
        '
        Me.CBFlagged.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFlagged.FormattingEnabled = True
        Me.CBFlagged.Location = New System.Drawing.Point(160, 60)
        Me.CBFlagged.Name = "CBFlagged"
        Me.CBFlagged.Size = New System.Drawing.Size(240, 23)
        Me.CBFlagged.TabIndex = 0
        Me.CBFlagged.Text = "all tasks"
        '
        'BTNBuiltIn
        '
        Me.BTNBuiltIn.Font = New System.Drawing.Font("Calibri", 12.75!)
        Me.BTNBuiltIn.Location = New System.Drawing.Point(60, 105)
        Me.BTNBuiltIn.Name = "BTNBuiltIn"
        Me.BTNBuiltIn.Size = New System.Drawing.Size(340, 34)
        Me.BTNBuiltIn.TabIndex = 1
        Me.BTNBuiltIn.Text = "Built-in chart types"
        Me.BTNBuiltIn.UseVisualStyleBackColor = True
        '
        'BTNWizard
        '
        Me.BTNWizard.Font = New System.Drawing.Font("Calibri", 12.75!)
        Me.BTNWizard.Location = New System.Drawing.Point(60, 149)
        Me.BTNWizard.Name = "BTNWizard"
        Me.BTNWizard.Size = New System.Drawing.Size(340, 34)
        Me.BTNWizard.TabIndex = 2
        Me.BTNWizard.Text = "Build your own chart"
        Me.BTNWizard.UseVisualStyleBackColor = True
        '
        'BTNCustomTemplate
        '
        Me.BTNCustomTemplate.Font = New System.Drawing.Font("Calibri", 12.75!)
        Me.BTNCustomTemplate.Location = New System.Drawing.Point(60, 193)
        Me.BTNCustomTemplate.Name = "BTNCustomTemplate"
        Me.BTNCustomTemplate.Size = New System.Drawing.Size(340, 34)
        Me.BTNCustomTemplate.TabIndex = 3
        Me.BTNCustomTemplate.Text = "Use a custom template"
        Me.BTNCustomTemplate.UseVisualStyleBackColor = True
        '
        'BTNCoded
        '
        Me.BTNCoded.Font = New System.Drawing.Font("Calibri", 12.75!)
        Me.BTNCoded.Location = New System.Drawing.Point(60, 237)
        Me.BTNCoded.Name = "BTNCoded"
        Me.BTNCoded.Size = New System.Drawing.Size(340, 34)
        Me.BTNCoded.TabIndex = 4
        Me.BTNCoded.Text = "Swimlane chart with codes"
        Me.BTNCoded.UseVisualStyleBackColor = True
        '
        'BTNEnterpriseFields
        '
        Me.BTNEnterpriseFields.Font = New System.Drawing.Font("Calibri", 12.75!)
        Me.BTNEnterpriseFields.Location = New System.Drawing.Point(60, 281)
        Me.BTNEnterpriseFields.Name = "BTNEnterpriseFields"
        Me.BTNEnterpriseFields.Size = New System.Drawing.Size(340, 34)
        Me.BTNEnterpriseFields.TabIndex = 5
        Me.BTNEnterpriseFields.Text = "Get enterprise fields"
        Me.BTNEnterpriseFields.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(339, 331)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZCANCELBUTTON.TabIndex = 6
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'FormMainWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(560, 375)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CBFlagged)
        Me.Controls.Add(Me.BTNBuiltIn)
        Me.Controls.Add(Me.BTNWizard)
        Me.Controls.Add(Me.BTNCustomTemplate)
        Me.Controls.Add(Me.BTNCoded)
        Me.Controls.Add(Me.BTNEnterpriseFields)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMainWindow"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents CBFlagged As ComboBox
    Friend WithEvents BTNBuiltIn As Button
    Friend WithEvents BTNWizard As Button
    Friend WithEvents BTNCustomTemplate As Button
    Friend WithEvents BTNCoded As Button
    Friend WithEvents BTNEnterpriseFields As Button
    Friend WithEvents WIZCANCELBUTTON As Button
End Class
