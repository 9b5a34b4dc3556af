<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOpenMilestonesSchedule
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOpenMilestonesSchedule))
        Me.WIZCREATESCHEDBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SetPercentComplete = New System.Windows.Forms.CheckBox()
        Me.CBBreakUpAllIndMilestones = New System.Windows.Forms.CheckBox()
        Me.CBProjectNameField = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Tagforrefresh = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'WIZCREATESCHEDBUTTON
        '
        Me.WIZCREATESCHEDBUTTON.BackColor = System.Drawing.Color.White
        Me.WIZCREATESCHEDBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCREATESCHEDBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCREATESCHEDBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCREATESCHEDBUTTON.ForeColor = System.Drawing.Color.Black
        Me.WIZCREATESCHEDBUTTON.Location = New System.Drawing.Point(189, 197)
        Me.WIZCREATESCHEDBUTTON.Name = "WIZCREATESCHEDBUTTON"
        Me.WIZCREATESCHEDBUTTON.Size = New System.Drawing.Size(168, 29)
        Me.WIZCREATESCHEDBUTTON.TabIndex = 293
        Me.WIZCREATESCHEDBUTTON.Text = "import schedule"
        Me.WIZCREATESCHEDBUTTON.UseVisualStyleBackColor = False
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.BackColor = System.Drawing.Color.White
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.ForeColor = System.Drawing.Color.Black
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(84, 197)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZCANCELBUTTON.TabIndex = 292
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.Location = New System.Drawing.Point(96, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(238, 23)
        Me.Label10.TabIndex = 290
        Me.Label10.Text = "Import a Milestones Schedule"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SetPercentComplete
        '
        Me.SetPercentComplete.BackColor = System.Drawing.Color.Transparent
        Me.SetPercentComplete.Cursor = System.Windows.Forms.Cursors.Default
        Me.SetPercentComplete.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SetPercentComplete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SetPercentComplete.Location = New System.Drawing.Point(74, 132)
        Me.SetPercentComplete.Name = "SetPercentComplete"
        Me.SetPercentComplete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SetPercentComplete.Size = New System.Drawing.Size(186, 26)
        Me.SetPercentComplete.TabIndex = 288
        Me.SetPercentComplete.Text = "Set % complete"
        Me.SetPercentComplete.UseVisualStyleBackColor = False
        '
        'CBBreakUpAllIndMilestones
        '
        Me.CBBreakUpAllIndMilestones.BackColor = System.Drawing.Color.Transparent
        Me.CBBreakUpAllIndMilestones.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBBreakUpAllIndMilestones.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBBreakUpAllIndMilestones.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CBBreakUpAllIndMilestones.Location = New System.Drawing.Point(74, 109)
        Me.CBBreakUpAllIndMilestones.Name = "CBBreakUpAllIndMilestones"
        Me.CBBreakUpAllIndMilestones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBBreakUpAllIndMilestones.Size = New System.Drawing.Size(283, 25)
        Me.CBBreakUpAllIndMilestones.TabIndex = 287
        Me.CBBreakUpAllIndMilestones.Text = "Put independent milestones on separate tasks"
        Me.CBBreakUpAllIndMilestones.UseVisualStyleBackColor = False
        '
        'CBProjectNameField
        '
        Me.CBProjectNameField.BackColor = System.Drawing.SystemColors.Window
        Me.CBProjectNameField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBProjectNameField.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBProjectNameField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBProjectNameField.Location = New System.Drawing.Point(237, 65)
        Me.CBProjectNameField.Name = "CBProjectNameField"
        Me.CBProjectNameField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBProjectNameField.Size = New System.Drawing.Size(169, 22)
        Me.CBProjectNameField.TabIndex = 283
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(231, 43)
        Me.Label1.TabIndex = 289
        Me.Label1.Text = "Map this Milestones column to the Microsoft Project Name field:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Tagforrefresh
        '
        Me.Tagforrefresh.BackColor = System.Drawing.Color.Transparent
        Me.Tagforrefresh.Cursor = System.Windows.Forms.Cursors.Default
        Me.Tagforrefresh.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Tagforrefresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Tagforrefresh.Location = New System.Drawing.Point(74, 156)
        Me.Tagforrefresh.Name = "Tagforrefresh"
        Me.Tagforrefresh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tagforrefresh.Size = New System.Drawing.Size(271, 26)
        Me.Tagforrefresh.TabIndex = 294
        Me.Tagforrefresh.Text = "Tag milestones schedule for future refresh"
        Me.Tagforrefresh.UseVisualStyleBackColor = False
        '
        'FormOpenMilestonesSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(439, 238)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tagforrefresh)
        Me.Controls.Add(Me.WIZCREATESCHEDBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.SetPercentComplete)
        Me.Controls.Add(Me.CBBreakUpAllIndMilestones)
        Me.Controls.Add(Me.CBProjectNameField)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormOpenMilestonesSchedule"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WIZCREATESCHEDBUTTON As Button
    Friend WithEvents WIZCANCELBUTTON As Button
    Public WithEvents Label10 As Label
    Public WithEvents SetPercentComplete As CheckBox
    Public WithEvents CBBreakUpAllIndMilestones As CheckBox
    Public WithEvents CBProjectNameField As ComboBox
    Public WithEvents Label1 As Label
    Public WithEvents Tagforrefresh As CheckBox
End Class
