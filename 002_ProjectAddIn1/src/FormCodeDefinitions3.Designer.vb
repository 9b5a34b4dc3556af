<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCodeDefinitions3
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCodeDefinitions3))
        Me.WIZOKBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZCLEARBUTTON = New System.Windows.Forms.Button()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Addmorecodes = New System.Windows.Forms.Button()
        Me.BTNColor1 = New System.Windows.Forms.Button()
        Me.BTNColor2 = New System.Windows.Forms.Button()
        Me.BTNColor3 = New System.Windows.Forms.Button()
        Me.BTNColor4 = New System.Windows.Forms.Button()
        Me.BTNColor5 = New System.Windows.Forms.Button()
        Me.BTNColor6 = New System.Windows.Forms.Button()
        Me.BTNColor7 = New System.Windows.Forms.Button()
        Me.BTNColor8 = New System.Windows.Forms.Button()
        Me.BTNColor9 = New System.Windows.Forms.Button()
        Me.BTNColor10 = New System.Windows.Forms.Button()
        Me.BTNColor11 = New System.Windows.Forms.Button()
        Me.BTNColor12 = New System.Windows.Forms.Button()
        Me.BTNColor13 = New System.Windows.Forms.Button()
        Me.BTNColor14 = New System.Windows.Forms.Button()
        Me.BTNColor15 = New System.Windows.Forms.Button()
        Me.BTNDeleteSettings = New System.Windows.Forms.Button()
        Me.CBListOfSets = New System.Windows.Forms.ComboBox()
        Me.BTNSavecolorSettings = New System.Windows.Forms.Button()
        Me.BTNRetrieveSettings = New System.Windows.Forms.Button()
        Me.TBcodedcode15 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle15 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode14 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle14 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode13 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle13 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode12 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle12 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode11 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle11 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode10 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode9 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode8 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode7 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode6 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode5 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle10 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle9 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle8 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle7 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle6 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle5 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle4 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle3 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle2 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode4 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode3 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode2 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle1 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.SuspendLayout()
        '
        'WIZOKBUTTON
        '
        Me.WIZOKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZOKBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZOKBUTTON.Location = New System.Drawing.Point(828, 822)
        Me.WIZOKBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZOKBUTTON.Name = "WIZOKBUTTON"
        Me.WIZOKBUTTON.Size = New System.Drawing.Size(92, 45)
        Me.WIZOKBUTTON.TabIndex = 53
        Me.WIZOKBUTTON.Text = "ok"
        Me.WIZOKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(561, 822)
        Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(92, 45)
        Me.WIZCANCELBUTTON.TabIndex = 52
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCLEARBUTTON
        '
        Me.WIZCLEARBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCLEARBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCLEARBUTTON.Location = New System.Drawing.Point(294, 822)
        Me.WIZCLEARBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCLEARBUTTON.Name = "WIZCLEARBUTTON"
        Me.WIZCLEARBUTTON.Size = New System.Drawing.Size(92, 45)
        Me.WIZCLEARBUTTON.TabIndex = 51
        Me.WIZCLEARBUTTON.Text = "clear"
        Me.WIZCLEARBUTTON.UseVisualStyleBackColor = True
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(27, 822)
        Me.WIZHELPBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(92, 45)
        Me.WIZHELPBUTTON.TabIndex = 50
        Me.WIZHELPBUTTON.Text = "help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Calibri", 15.75!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.Location = New System.Drawing.Point(117, 14)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(715, 39)
        Me.Label12.TabIndex = 496
        Me.Label12.Text = "Project to Milestones Wizard - Set up swimlane codes"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Addmorecodes
        '
        Me.Addmorecodes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Addmorecodes.Location = New System.Drawing.Point(298, 746)
        Me.Addmorecodes.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Addmorecodes.Name = "Addmorecodes"
        Me.Addmorecodes.Size = New System.Drawing.Size(396, 35)
        Me.Addmorecodes.TabIndex = 45
        Me.Addmorecodes.Text = "ADD MORE CODES"
        Me.Addmorecodes.UseVisualStyleBackColor = True
        '
        'BTNColor1
        '
        Me.BTNColor1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor1.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor1.Location = New System.Drawing.Point(716, 102)
        Me.BTNColor1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor1.Name = "BTNColor1"
        Me.BTNColor1.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor1.TabIndex = 2
        Me.BTNColor1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BTNColor1.UseVisualStyleBackColor = False
        '
        'BTNColor2
        '
        Me.BTNColor2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor2.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor2.Location = New System.Drawing.Point(716, 143)
        Me.BTNColor2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor2.Name = "BTNColor2"
        Me.BTNColor2.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor2.TabIndex = 5
        Me.BTNColor2.UseVisualStyleBackColor = False
        '
        'BTNColor3
        '
        Me.BTNColor3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor3.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor3.Location = New System.Drawing.Point(716, 185)
        Me.BTNColor3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor3.Name = "BTNColor3"
        Me.BTNColor3.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor3.TabIndex = 8
        Me.BTNColor3.UseVisualStyleBackColor = False
        '
        'BTNColor4
        '
        Me.BTNColor4.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor4.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor4.Location = New System.Drawing.Point(716, 226)
        Me.BTNColor4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor4.Name = "BTNColor4"
        Me.BTNColor4.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor4.TabIndex = 11
        Me.BTNColor4.UseVisualStyleBackColor = False
        '
        'BTNColor5
        '
        Me.BTNColor5.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor5.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor5.Location = New System.Drawing.Point(716, 268)
        Me.BTNColor5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor5.Name = "BTNColor5"
        Me.BTNColor5.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor5.TabIndex = 14
        Me.BTNColor5.UseVisualStyleBackColor = False
        '
        'BTNColor6
        '
        Me.BTNColor6.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor6.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor6.Location = New System.Drawing.Point(716, 309)
        Me.BTNColor6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor6.Name = "BTNColor6"
        Me.BTNColor6.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor6.TabIndex = 17
        Me.BTNColor6.UseVisualStyleBackColor = False
        '
        'BTNColor7
        '
        Me.BTNColor7.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor7.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor7.Location = New System.Drawing.Point(716, 351)
        Me.BTNColor7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor7.Name = "BTNColor7"
        Me.BTNColor7.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor7.TabIndex = 20
        Me.BTNColor7.UseVisualStyleBackColor = False
        '
        'BTNColor8
        '
        Me.BTNColor8.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor8.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor8.Location = New System.Drawing.Point(716, 392)
        Me.BTNColor8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor8.Name = "BTNColor8"
        Me.BTNColor8.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor8.TabIndex = 23
        Me.BTNColor8.UseVisualStyleBackColor = False
        '
        'BTNColor9
        '
        Me.BTNColor9.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor9.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor9.Location = New System.Drawing.Point(716, 434)
        Me.BTNColor9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor9.Name = "BTNColor9"
        Me.BTNColor9.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor9.TabIndex = 26
        Me.BTNColor9.UseVisualStyleBackColor = False
        '
        'BTNColor10
        '
        Me.BTNColor10.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor10.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor10.Location = New System.Drawing.Point(716, 475)
        Me.BTNColor10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor10.Name = "BTNColor10"
        Me.BTNColor10.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor10.TabIndex = 29
        Me.BTNColor10.UseVisualStyleBackColor = False
        '
        'BTNColor11
        '
        Me.BTNColor11.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor11.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor11.Location = New System.Drawing.Point(716, 517)
        Me.BTNColor11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor11.Name = "BTNColor11"
        Me.BTNColor11.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor11.TabIndex = 32
        Me.BTNColor11.UseVisualStyleBackColor = False
        '
        'BTNColor12
        '
        Me.BTNColor12.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor12.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor12.Location = New System.Drawing.Point(716, 558)
        Me.BTNColor12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor12.Name = "BTNColor12"
        Me.BTNColor12.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor12.TabIndex = 35
        Me.BTNColor12.UseVisualStyleBackColor = False
        '
        'BTNColor13
        '
        Me.BTNColor13.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor13.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor13.Location = New System.Drawing.Point(716, 600)
        Me.BTNColor13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor13.Name = "BTNColor13"
        Me.BTNColor13.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor13.TabIndex = 38
        Me.BTNColor13.UseVisualStyleBackColor = False
        '
        'BTNColor14
        '
        Me.BTNColor14.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor14.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor14.Location = New System.Drawing.Point(716, 642)
        Me.BTNColor14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor14.Name = "BTNColor14"
        Me.BTNColor14.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor14.TabIndex = 41
        Me.BTNColor14.UseVisualStyleBackColor = False
        '
        'BTNColor15
        '
        Me.BTNColor15.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor15.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor15.Location = New System.Drawing.Point(716, 683)
        Me.BTNColor15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor15.Name = "BTNColor15"
        Me.BTNColor15.Size = New System.Drawing.Size(96, 35)
        Me.BTNColor15.TabIndex = 44
        Me.BTNColor15.UseVisualStyleBackColor = False
        '
        'BTNDeleteSettings
        '
        Me.BTNDeleteSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNDeleteSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNDeleteSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNDeleteSettings.Location = New System.Drawing.Point(18, 234)
        Me.BTNDeleteSettings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNDeleteSettings.Name = "BTNDeleteSettings"
        Me.BTNDeleteSettings.Size = New System.Drawing.Size(120, 35)
        Me.BTNDeleteSettings.TabIndex = 49
        Me.BTNDeleteSettings.Text = "Delete"
        Me.BTNDeleteSettings.UseVisualStyleBackColor = False
        '
        'CBListOfSets
        '
        Me.CBListOfSets.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBListOfSets.FormattingEnabled = True
        Me.CBListOfSets.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5", "Set 6", "Set 7", "Set 8", "Set 9", "Set 10"})
        Me.CBListOfSets.Location = New System.Drawing.Point(18, 95)
        Me.CBListOfSets.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBListOfSets.Name = "CBListOfSets"
        Me.CBListOfSets.Size = New System.Drawing.Size(118, 33)
        Me.CBListOfSets.TabIndex = 46
        Me.CBListOfSets.Text = "Set 1"
        '
        'BTNSavecolorSettings
        '
        Me.BTNSavecolorSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNSavecolorSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNSavecolorSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNSavecolorSettings.Location = New System.Drawing.Point(18, 140)
        Me.BTNSavecolorSettings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNSavecolorSettings.Name = "BTNSavecolorSettings"
        Me.BTNSavecolorSettings.Size = New System.Drawing.Size(120, 35)
        Me.BTNSavecolorSettings.TabIndex = 47
        Me.BTNSavecolorSettings.Text = "Save "
        Me.BTNSavecolorSettings.UseVisualStyleBackColor = False
        '
        'BTNRetrieveSettings
        '
        Me.BTNRetrieveSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNRetrieveSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNRetrieveSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNRetrieveSettings.Location = New System.Drawing.Point(18, 186)
        Me.BTNRetrieveSettings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNRetrieveSettings.Name = "BTNRetrieveSettings"
        Me.BTNRetrieveSettings.Size = New System.Drawing.Size(120, 35)
        Me.BTNRetrieveSettings.TabIndex = 48
        Me.BTNRetrieveSettings.Text = "Retrieve"
        Me.BTNRetrieveSettings.UseVisualStyleBackColor = False
        '
        'TBcodedcode15
        '
        Me.TBcodedcode15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode15.Location = New System.Drawing.Point(170, 683)
        Me.TBcodedcode15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode15.Name = "TBcodedcode15"
        Me.TBcodedcode15.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode15.TabIndex = 42
        '
        'TBcodedtitle15
        '
        Me.TBcodedtitle15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle15.Location = New System.Drawing.Point(298, 683)
        Me.TBcodedtitle15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle15.Name = "TBcodedtitle15"
        Me.TBcodedtitle15.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle15.TabIndex = 43
        '
        'TBcodedcode14
        '
        Me.TBcodedcode14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode14.Location = New System.Drawing.Point(170, 642)
        Me.TBcodedcode14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode14.Name = "TBcodedcode14"
        Me.TBcodedcode14.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode14.TabIndex = 39
        '
        'TBcodedtitle14
        '
        Me.TBcodedtitle14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle14.Location = New System.Drawing.Point(298, 642)
        Me.TBcodedtitle14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle14.Name = "TBcodedtitle14"
        Me.TBcodedtitle14.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle14.TabIndex = 40
        '
        'TBcodedcode13
        '
        Me.TBcodedcode13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode13.Location = New System.Drawing.Point(170, 600)
        Me.TBcodedcode13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode13.Name = "TBcodedcode13"
        Me.TBcodedcode13.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode13.TabIndex = 36
        '
        'TBcodedtitle13
        '
        Me.TBcodedtitle13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle13.Location = New System.Drawing.Point(298, 600)
        Me.TBcodedtitle13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle13.Name = "TBcodedtitle13"
        Me.TBcodedtitle13.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle13.TabIndex = 37
        '
        'TBcodedcode12
        '
        Me.TBcodedcode12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode12.Location = New System.Drawing.Point(170, 558)
        Me.TBcodedcode12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode12.Name = "TBcodedcode12"
        Me.TBcodedcode12.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode12.TabIndex = 33
        '
        'TBcodedtitle12
        '
        Me.TBcodedtitle12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle12.Location = New System.Drawing.Point(298, 558)
        Me.TBcodedtitle12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle12.Name = "TBcodedtitle12"
        Me.TBcodedtitle12.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle12.TabIndex = 34
        '
        'TBcodedcode11
        '
        Me.TBcodedcode11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode11.Location = New System.Drawing.Point(170, 517)
        Me.TBcodedcode11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode11.Name = "TBcodedcode11"
        Me.TBcodedcode11.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode11.TabIndex = 30
        '
        'TBcodedtitle11
        '
        Me.TBcodedtitle11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle11.Location = New System.Drawing.Point(298, 517)
        Me.TBcodedtitle11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle11.Name = "TBcodedtitle11"
        Me.TBcodedtitle11.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle11.TabIndex = 31
        '
        'TBcodedcode10
        '
        Me.TBcodedcode10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode10.Location = New System.Drawing.Point(170, 475)
        Me.TBcodedcode10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode10.Name = "TBcodedcode10"
        Me.TBcodedcode10.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode10.TabIndex = 27
        '
        'TBcodedcode9
        '
        Me.TBcodedcode9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode9.Location = New System.Drawing.Point(170, 434)
        Me.TBcodedcode9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode9.Name = "TBcodedcode9"
        Me.TBcodedcode9.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode9.TabIndex = 24
        '
        'TBcodedcode8
        '
        Me.TBcodedcode8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode8.Location = New System.Drawing.Point(170, 392)
        Me.TBcodedcode8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode8.Name = "TBcodedcode8"
        Me.TBcodedcode8.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode8.TabIndex = 21
        '
        'TBcodedcode7
        '
        Me.TBcodedcode7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode7.Location = New System.Drawing.Point(170, 351)
        Me.TBcodedcode7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode7.Name = "TBcodedcode7"
        Me.TBcodedcode7.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode7.TabIndex = 18
        '
        'TBcodedcode6
        '
        Me.TBcodedcode6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode6.Location = New System.Drawing.Point(170, 309)
        Me.TBcodedcode6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode6.Name = "TBcodedcode6"
        Me.TBcodedcode6.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode6.TabIndex = 15
        '
        'TBcodedcode5
        '
        Me.TBcodedcode5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode5.Location = New System.Drawing.Point(170, 268)
        Me.TBcodedcode5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode5.Name = "TBcodedcode5"
        Me.TBcodedcode5.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode5.TabIndex = 12
        '
        'TBcodedtitle10
        '
        Me.TBcodedtitle10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle10.Location = New System.Drawing.Point(298, 475)
        Me.TBcodedtitle10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle10.Name = "TBcodedtitle10"
        Me.TBcodedtitle10.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle10.TabIndex = 28
        '
        'TBcodedtitle9
        '
        Me.TBcodedtitle9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle9.Location = New System.Drawing.Point(298, 434)
        Me.TBcodedtitle9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle9.Name = "TBcodedtitle9"
        Me.TBcodedtitle9.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle9.TabIndex = 25
        '
        'TBcodedtitle8
        '
        Me.TBcodedtitle8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle8.Location = New System.Drawing.Point(298, 392)
        Me.TBcodedtitle8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle8.Name = "TBcodedtitle8"
        Me.TBcodedtitle8.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle8.TabIndex = 22
        '
        'TBcodedtitle7
        '
        Me.TBcodedtitle7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle7.Location = New System.Drawing.Point(298, 351)
        Me.TBcodedtitle7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle7.Name = "TBcodedtitle7"
        Me.TBcodedtitle7.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle7.TabIndex = 19
        '
        'TBcodedtitle6
        '
        Me.TBcodedtitle6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle6.Location = New System.Drawing.Point(298, 309)
        Me.TBcodedtitle6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle6.Name = "TBcodedtitle6"
        Me.TBcodedtitle6.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle6.TabIndex = 16
        '
        'TBcodedtitle5
        '
        Me.TBcodedtitle5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle5.Location = New System.Drawing.Point(298, 268)
        Me.TBcodedtitle5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle5.Name = "TBcodedtitle5"
        Me.TBcodedtitle5.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle5.TabIndex = 13
        '
        'TBcodedtitle4
        '
        Me.TBcodedtitle4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle4.Location = New System.Drawing.Point(298, 226)
        Me.TBcodedtitle4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle4.Name = "TBcodedtitle4"
        Me.TBcodedtitle4.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle4.TabIndex = 10
        '
        'TBcodedtitle3
        '
        Me.TBcodedtitle3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle3.Location = New System.Drawing.Point(298, 185)
        Me.TBcodedtitle3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle3.Name = "TBcodedtitle3"
        Me.TBcodedtitle3.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle3.TabIndex = 7
        '
        'TBcodedtitle2
        '
        Me.TBcodedtitle2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle2.Location = New System.Drawing.Point(298, 143)
        Me.TBcodedtitle2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle2.Name = "TBcodedtitle2"
        Me.TBcodedtitle2.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle2.TabIndex = 4
        '
        'TBcodedcode4
        '
        Me.TBcodedcode4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode4.Location = New System.Drawing.Point(170, 226)
        Me.TBcodedcode4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode4.Name = "TBcodedcode4"
        Me.TBcodedcode4.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode4.TabIndex = 9
        '
        'TBcodedcode3
        '
        Me.TBcodedcode3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode3.Location = New System.Drawing.Point(170, 185)
        Me.TBcodedcode3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode3.Name = "TBcodedcode3"
        Me.TBcodedcode3.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode3.TabIndex = 6
        '
        'TBcodedcode2
        '
        Me.TBcodedcode2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode2.Location = New System.Drawing.Point(170, 143)
        Me.TBcodedcode2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode2.Name = "TBcodedcode2"
        Me.TBcodedcode2.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode2.TabIndex = 3
        '
        'TBcodedtitle1
        '
        Me.TBcodedtitle1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle1.Location = New System.Drawing.Point(298, 102)
        Me.TBcodedtitle1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle1.Name = "TBcodedtitle1"
        Me.TBcodedtitle1.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle1.TabIndex = 1
        '
        'TBcodedcode1
        '
        Me.TBcodedcode1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode1.Location = New System.Drawing.Point(170, 102)
        Me.TBcodedcode1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode1.Name = "TBcodedcode1"
        Me.TBcodedcode1.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(711, 74)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 25)
        Me.Label3.TabIndex = 444
        Me.Label3.Text = "Use this color:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(294, 71)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 25)
        Me.Label2.TabIndex = 445
        Me.Label2.Text = "Use this title:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(165, 71)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 25)
        Me.Label1.TabIndex = 443
        Me.Label1.Text = "For this code:"
        '
        'FormCodeDefinitions3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(938, 882)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZOKBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZCLEARBUTTON)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Addmorecodes)
        Me.Controls.Add(Me.BTNColor1)
        Me.Controls.Add(Me.BTNColor2)
        Me.Controls.Add(Me.BTNColor3)
        Me.Controls.Add(Me.BTNColor4)
        Me.Controls.Add(Me.BTNColor5)
        Me.Controls.Add(Me.BTNColor6)
        Me.Controls.Add(Me.BTNColor7)
        Me.Controls.Add(Me.BTNColor8)
        Me.Controls.Add(Me.BTNColor9)
        Me.Controls.Add(Me.BTNColor10)
        Me.Controls.Add(Me.BTNColor11)
        Me.Controls.Add(Me.BTNColor12)
        Me.Controls.Add(Me.BTNColor13)
        Me.Controls.Add(Me.BTNColor14)
        Me.Controls.Add(Me.BTNColor15)
        Me.Controls.Add(Me.BTNDeleteSettings)
        Me.Controls.Add(Me.CBListOfSets)
        Me.Controls.Add(Me.BTNSavecolorSettings)
        Me.Controls.Add(Me.BTNRetrieveSettings)
        Me.Controls.Add(Me.TBcodedcode15)
        Me.Controls.Add(Me.TBcodedtitle15)
        Me.Controls.Add(Me.TBcodedcode14)
        Me.Controls.Add(Me.TBcodedtitle14)
        Me.Controls.Add(Me.TBcodedcode13)
        Me.Controls.Add(Me.TBcodedtitle13)
        Me.Controls.Add(Me.TBcodedcode12)
        Me.Controls.Add(Me.TBcodedtitle12)
        Me.Controls.Add(Me.TBcodedcode11)
        Me.Controls.Add(Me.TBcodedtitle11)
        Me.Controls.Add(Me.TBcodedcode10)
        Me.Controls.Add(Me.TBcodedcode9)
        Me.Controls.Add(Me.TBcodedcode8)
        Me.Controls.Add(Me.TBcodedcode7)
        Me.Controls.Add(Me.TBcodedcode6)
        Me.Controls.Add(Me.TBcodedcode5)
        Me.Controls.Add(Me.TBcodedtitle10)
        Me.Controls.Add(Me.TBcodedtitle9)
        Me.Controls.Add(Me.TBcodedtitle8)
        Me.Controls.Add(Me.TBcodedtitle7)
        Me.Controls.Add(Me.TBcodedtitle6)
        Me.Controls.Add(Me.TBcodedtitle5)
        Me.Controls.Add(Me.TBcodedtitle4)
        Me.Controls.Add(Me.TBcodedtitle3)
        Me.Controls.Add(Me.TBcodedtitle2)
        Me.Controls.Add(Me.TBcodedcode4)
        Me.Controls.Add(Me.TBcodedcode3)
        Me.Controls.Add(Me.TBcodedcode2)
        Me.Controls.Add(Me.TBcodedtitle1)
        Me.Controls.Add(Me.TBcodedcode1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormCodeDefinitions3"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WIZOKBUTTON As Button
    Friend WithEvents WIZCANCELBUTTON As Button
    Friend WithEvents WIZCLEARBUTTON As Button
    Friend WithEvents WIZHELPBUTTON As Button
    Public WithEvents Label12 As Label
    Friend WithEvents Addmorecodes As Button
    Friend WithEvents BTNColor1 As Button
    Friend WithEvents BTNColor2 As Button
    Friend WithEvents BTNColor3 As Button
    Friend WithEvents BTNColor4 As Button
    Friend WithEvents BTNColor5 As Button
    Friend WithEvents BTNColor6 As Button
    Friend WithEvents BTNColor7 As Button
    Friend WithEvents BTNColor8 As Button
    Friend WithEvents BTNColor9 As Button
    Friend WithEvents BTNColor10 As Button
    Friend WithEvents BTNColor11 As Button
    Friend WithEvents BTNColor12 As Button
    Friend WithEvents BTNColor13 As Button
    Friend WithEvents BTNColor14 As Button
    Friend WithEvents BTNColor15 As Button
    Friend WithEvents BTNDeleteSettings As Button
    Friend WithEvents CBListOfSets As ComboBox
    Friend WithEvents BTNSavecolorSettings As Button
    Friend WithEvents BTNRetrieveSettings As Button
    Friend WithEvents TBcodedcode15 As TextBox
    Friend WithEvents TBcodedtitle15 As TextBox
    Friend WithEvents TBcodedcode14 As TextBox
    Friend WithEvents TBcodedtitle14 As TextBox
    Friend WithEvents TBcodedcode13 As TextBox
    Friend WithEvents TBcodedtitle13 As TextBox
    Friend WithEvents TBcodedcode12 As TextBox
    Friend WithEvents TBcodedtitle12 As TextBox
    Friend WithEvents TBcodedcode11 As TextBox
    Friend WithEvents TBcodedtitle11 As TextBox
    Friend WithEvents TBcodedcode10 As TextBox
    Friend WithEvents TBcodedcode9 As TextBox
    Friend WithEvents TBcodedcode8 As TextBox
    Friend WithEvents TBcodedcode7 As TextBox
    Friend WithEvents TBcodedcode6 As TextBox
    Friend WithEvents TBcodedcode5 As TextBox
    Friend WithEvents TBcodedtitle10 As TextBox
    Friend WithEvents TBcodedtitle9 As TextBox
    Friend WithEvents TBcodedtitle8 As TextBox
    Friend WithEvents TBcodedtitle7 As TextBox
    Friend WithEvents TBcodedtitle6 As TextBox
    Friend WithEvents TBcodedtitle5 As TextBox
    Friend WithEvents TBcodedtitle4 As TextBox
    Friend WithEvents TBcodedtitle3 As TextBox
    Friend WithEvents TBcodedtitle2 As TextBox
    Friend WithEvents TBcodedcode4 As TextBox
    Friend WithEvents TBcodedcode3 As TextBox
    Friend WithEvents TBcodedcode2 As TextBox
    Friend WithEvents TBcodedtitle1 As TextBox
    Friend WithEvents TBcodedcode1 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ColorDialog1 As ColorDialog
End Class
