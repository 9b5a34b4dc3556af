<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormRefreshReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRefreshReport))
        Me.RefreshReportRTB = New System.Windows.Forms.RichTextBox()
        Me.BTNOK = New System.Windows.Forms.Button()
        Me.ReportLine1 = New System.Windows.Forms.Label()
        Me.ReportLine3 = New System.Windows.Forms.Label()
        Me.ReportLine2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'RefreshReportRTB
        '
        Me.RefreshReportRTB.BackColor = System.Drawing.Color.White
        Me.RefreshReportRTB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RefreshReportRTB.Cursor = System.Windows.Forms.Cursors.Default
        Me.RefreshReportRTB.DetectUrls = False
        Me.RefreshReportRTB.Location = New System.Drawing.Point(-3, -1)
        Me.RefreshReportRTB.Name = "RefreshReportRTB"
        Me.RefreshReportRTB.Size = New System.Drawing.Size(682, 507)
        Me.RefreshReportRTB.TabIndex = 6
        Me.RefreshReportRTB.Text = ""
        '
        'BTNOK
        '
        Me.BTNOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNOK.Location = New System.Drawing.Point(291, 606)
        Me.BTNOK.Name = "BTNOK"
        Me.BTNOK.Size = New System.Drawing.Size(64, 24)
        Me.BTNOK.TabIndex = 7
        Me.BTNOK.Text = "OK"
        Me.BTNOK.UseVisualStyleBackColor = True
        '
        'ReportLine1
        '
        Me.ReportLine1.AutoSize = True
        Me.ReportLine1.Location = New System.Drawing.Point(77, 521)
        Me.ReportLine1.Name = "ReportLine1"
        Me.ReportLine1.Size = New System.Drawing.Size(62, 13)
        Me.ReportLine1.TabIndex = 14
        Me.ReportLine1.Text = "report line 1"
        '
        'ReportLine3
        '
        Me.ReportLine3.AutoSize = True
        Me.ReportLine3.Location = New System.Drawing.Point(77, 567)
        Me.ReportLine3.Name = "ReportLine3"
        Me.ReportLine3.Size = New System.Drawing.Size(62, 13)
        Me.ReportLine3.TabIndex = 13
        Me.ReportLine3.Text = "report line 3"
        '
        'ReportLine2
        '
        Me.ReportLine2.AutoSize = True
        Me.ReportLine2.Location = New System.Drawing.Point(77, 543)
        Me.ReportLine2.Name = "ReportLine2"
        Me.ReportLine2.Size = New System.Drawing.Size(62, 13)
        Me.ReportLine2.TabIndex = 12
        Me.ReportLine2.Text = "report line 2"
        '
        'FormRefreshReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(682, 642)
        Me.ControlBox = False
        Me.Controls.Add(Me.ReportLine1)
        Me.Controls.Add(Me.ReportLine3)
        Me.Controls.Add(Me.ReportLine2)
        Me.Controls.Add(Me.BTNOK)
        Me.Controls.Add(Me.RefreshReportRTB)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormRefreshReport"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RefreshReportRTB As RichTextBox
    Friend WithEvents BTNOK As Button
    Friend WithEvents ReportLine1 As Label
    Friend WithEvents ReportLine3 As Label
    Friend WithEvents ReportLine2 As Label
End Class
