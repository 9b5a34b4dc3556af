<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCodeDefinitions1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCodeDefinitions1))
        Me.WIZOKBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZCLEARBUTTON = New System.Windows.Forms.Button()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CBCodedSymbology15 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology14 = New System.Windows.Forms.ComboBox()
        Me.BTNColor15 = New System.Windows.Forms.Button()
        Me.TBcodedcode15 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle15 = New System.Windows.Forms.TextBox()
        Me.BTNColor14 = New System.Windows.Forms.Button()
        Me.TBcodedcode14 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle14 = New System.Windows.Forms.TextBox()
        Me.Addmorecodes = New System.Windows.Forms.Button()
        Me.BTNDeleteSettings = New System.Windows.Forms.Button()
        Me.BTNRetrieveSettings = New System.Windows.Forms.Button()
        Me.BTNSavecolorSettings = New System.Windows.Forms.Button()
        Me.CBListOfSets = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology13 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology12 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology11 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology10 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology9 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology8 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology7 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology6 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology5 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology4 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology3 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBCodedSymbology1 = New System.Windows.Forms.ComboBox()
        Me.BTNColor13 = New System.Windows.Forms.Button()
        Me.TBcodedcode13 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle13 = New System.Windows.Forms.TextBox()
        Me.BTNColor12 = New System.Windows.Forms.Button()
        Me.TBcodedcode12 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle12 = New System.Windows.Forms.TextBox()
        Me.BTNColor11 = New System.Windows.Forms.Button()
        Me.TBcodedcode11 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle11 = New System.Windows.Forms.TextBox()
        Me.BTNColor10 = New System.Windows.Forms.Button()
        Me.BTNColor9 = New System.Windows.Forms.Button()
        Me.BTNColor8 = New System.Windows.Forms.Button()
        Me.BTNColor7 = New System.Windows.Forms.Button()
        Me.BTNColor6 = New System.Windows.Forms.Button()
        Me.BTNColor5 = New System.Windows.Forms.Button()
        Me.BTNColor4 = New System.Windows.Forms.Button()
        Me.BTNColor3 = New System.Windows.Forms.Button()
        Me.BTNColor2 = New System.Windows.Forms.Button()
        Me.BTNColor1 = New System.Windows.Forms.Button()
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
        Me.WIZOKBUTTON.Font = New System.Drawing.Font("Calibri", 13.25!)
        Me.WIZOKBUTTON.Location = New System.Drawing.Point(822, 812)
        Me.WIZOKBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZOKBUTTON.Name = "WIZOKBUTTON"
        Me.WIZOKBUTTON.Size = New System.Drawing.Size(92, 45)
        Me.WIZOKBUTTON.TabIndex = 69
        Me.WIZOKBUTTON.Text = "ok"
        Me.WIZOKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.25!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(549, 812)
        Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(100, 45)
        Me.WIZCANCELBUTTON.TabIndex = 68
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCLEARBUTTON
        '
        Me.WIZCLEARBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCLEARBUTTON.Font = New System.Drawing.Font("Calibri", 13.25!)
        Me.WIZCLEARBUTTON.Location = New System.Drawing.Point(285, 812)
        Me.WIZCLEARBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCLEARBUTTON.Name = "WIZCLEARBUTTON"
        Me.WIZCLEARBUTTON.Size = New System.Drawing.Size(92, 45)
        Me.WIZCLEARBUTTON.TabIndex = 67
        Me.WIZCLEARBUTTON.Text = "clear"
        Me.WIZCLEARBUTTON.UseVisualStyleBackColor = True
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 13.25!)
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(21, 812)
        Me.WIZHELPBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(92, 45)
        Me.WIZHELPBUTTON.TabIndex = 66
        Me.WIZHELPBUTTON.Text = "help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.Location = New System.Drawing.Point(304, 25)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(315, 39)
        Me.Label12.TabIndex = 327
        Me.Label12.Text = "Set up swimlane codes"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CBCodedSymbology15
        '
        Me.CBCodedSymbology15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology15.FormattingEnabled = True
        Me.CBCodedSymbology15.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology15.Location = New System.Drawing.Point(732, 672)
        Me.CBCodedSymbology15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology15.Name = "CBCodedSymbology15"
        Me.CBCodedSymbology15.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology15.TabIndex = 60
        '
        'CBCodedSymbology14
        '
        Me.CBCodedSymbology14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology14.FormattingEnabled = True
        Me.CBCodedSymbology14.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology14.Location = New System.Drawing.Point(732, 632)
        Me.CBCodedSymbology14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology14.Name = "CBCodedSymbology14"
        Me.CBCodedSymbology14.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology14.TabIndex = 56
        '
        'BTNColor15
        '
        Me.BTNColor15.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor15.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor15.Location = New System.Drawing.Point(621, 671)
        Me.BTNColor15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor15.Name = "BTNColor15"
        Me.BTNColor15.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor15.TabIndex = 59
        Me.BTNColor15.Text = "Change"
        Me.BTNColor15.UseVisualStyleBackColor = False
        '
        'TBcodedcode15
        '
        Me.TBcodedcode15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode15.Location = New System.Drawing.Point(170, 671)
        Me.TBcodedcode15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode15.Name = "TBcodedcode15"
        Me.TBcodedcode15.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode15.TabIndex = 57
        '
        'TBcodedtitle15
        '
        Me.TBcodedtitle15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle15.Location = New System.Drawing.Point(296, 671)
        Me.TBcodedtitle15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle15.Name = "TBcodedtitle15"
        Me.TBcodedtitle15.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle15.TabIndex = 58
        '
        'BTNColor14
        '
        Me.BTNColor14.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor14.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor14.Location = New System.Drawing.Point(621, 631)
        Me.BTNColor14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor14.Name = "BTNColor14"
        Me.BTNColor14.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor14.TabIndex = 55
        Me.BTNColor14.Text = "Change"
        Me.BTNColor14.UseVisualStyleBackColor = False
        '
        'TBcodedcode14
        '
        Me.TBcodedcode14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode14.Location = New System.Drawing.Point(170, 631)
        Me.TBcodedcode14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode14.Name = "TBcodedcode14"
        Me.TBcodedcode14.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode14.TabIndex = 53
        '
        'TBcodedtitle14
        '
        Me.TBcodedtitle14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle14.Location = New System.Drawing.Point(296, 631)
        Me.TBcodedtitle14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle14.Name = "TBcodedtitle14"
        Me.TBcodedtitle14.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle14.TabIndex = 54
        '
        'Addmorecodes
        '
        Me.Addmorecodes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Addmorecodes.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Addmorecodes.Location = New System.Drawing.Point(267, 746)
        Me.Addmorecodes.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Addmorecodes.Name = "Addmorecodes"
        Me.Addmorecodes.Size = New System.Drawing.Size(396, 35)
        Me.Addmorecodes.TabIndex = 61
        Me.Addmorecodes.Text = "ADD MORE CODES"
        Me.Addmorecodes.UseVisualStyleBackColor = True
        '
        'BTNDeleteSettings
        '
        Me.BTNDeleteSettings.BackColor = System.Drawing.Color.White
        Me.BTNDeleteSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTNDeleteSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNDeleteSettings.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.BTNDeleteSettings.ForeColor = System.Drawing.Color.Black
        Me.BTNDeleteSettings.Location = New System.Drawing.Point(21, 263)
        Me.BTNDeleteSettings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNDeleteSettings.Name = "BTNDeleteSettings"
        Me.BTNDeleteSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTNDeleteSettings.Size = New System.Drawing.Size(120, 43)
        Me.BTNDeleteSettings.TabIndex = 65
        Me.BTNDeleteSettings.Text = "DELETE"
        Me.BTNDeleteSettings.UseVisualStyleBackColor = False
        '
        'BTNRetrieveSettings
        '
        Me.BTNRetrieveSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNRetrieveSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTNRetrieveSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNRetrieveSettings.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.BTNRetrieveSettings.ForeColor = System.Drawing.Color.Black
        Me.BTNRetrieveSettings.Location = New System.Drawing.Point(21, 168)
        Me.BTNRetrieveSettings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNRetrieveSettings.Name = "BTNRetrieveSettings"
        Me.BTNRetrieveSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTNRetrieveSettings.Size = New System.Drawing.Size(120, 43)
        Me.BTNRetrieveSettings.TabIndex = 63
        Me.BTNRetrieveSettings.Text = "RETRIEVE"
        Me.BTNRetrieveSettings.UseVisualStyleBackColor = False
        '
        'BTNSavecolorSettings
        '
        Me.BTNSavecolorSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNSavecolorSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTNSavecolorSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNSavecolorSettings.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.BTNSavecolorSettings.ForeColor = System.Drawing.Color.Black
        Me.BTNSavecolorSettings.Location = New System.Drawing.Point(21, 215)
        Me.BTNSavecolorSettings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNSavecolorSettings.Name = "BTNSavecolorSettings"
        Me.BTNSavecolorSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTNSavecolorSettings.Size = New System.Drawing.Size(120, 43)
        Me.BTNSavecolorSettings.TabIndex = 64
        Me.BTNSavecolorSettings.Text = "SAVE"
        Me.BTNSavecolorSettings.UseVisualStyleBackColor = False
        '
        'CBListOfSets
        '
        Me.CBListOfSets.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBListOfSets.FormattingEnabled = True
        Me.CBListOfSets.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5", "Set 6", "Set 7", "Set 8", "Set 9", "Set 10"})
        Me.CBListOfSets.Location = New System.Drawing.Point(21, 111)
        Me.CBListOfSets.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBListOfSets.Name = "CBListOfSets"
        Me.CBListOfSets.Size = New System.Drawing.Size(118, 33)
        Me.CBListOfSets.TabIndex = 62
        Me.CBListOfSets.Text = "Set 1"
        '
        'CBCodedSymbology13
        '
        Me.CBCodedSymbology13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology13.FormattingEnabled = True
        Me.CBCodedSymbology13.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology13.Location = New System.Drawing.Point(732, 592)
        Me.CBCodedSymbology13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology13.Name = "CBCodedSymbology13"
        Me.CBCodedSymbology13.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology13.TabIndex = 52
        '
        'CBCodedSymbology12
        '
        Me.CBCodedSymbology12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology12.FormattingEnabled = True
        Me.CBCodedSymbology12.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology12.Location = New System.Drawing.Point(732, 552)
        Me.CBCodedSymbology12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology12.Name = "CBCodedSymbology12"
        Me.CBCodedSymbology12.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology12.TabIndex = 48
        '
        'CBCodedSymbology11
        '
        Me.CBCodedSymbology11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology11.FormattingEnabled = True
        Me.CBCodedSymbology11.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology11.Location = New System.Drawing.Point(732, 512)
        Me.CBCodedSymbology11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology11.Name = "CBCodedSymbology11"
        Me.CBCodedSymbology11.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology11.TabIndex = 44
        '
        'CBCodedSymbology10
        '
        Me.CBCodedSymbology10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology10.FormattingEnabled = True
        Me.CBCodedSymbology10.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology10.Location = New System.Drawing.Point(732, 472)
        Me.CBCodedSymbology10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology10.Name = "CBCodedSymbology10"
        Me.CBCodedSymbology10.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology10.TabIndex = 40
        '
        'CBCodedSymbology9
        '
        Me.CBCodedSymbology9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology9.FormattingEnabled = True
        Me.CBCodedSymbology9.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology9.Location = New System.Drawing.Point(732, 432)
        Me.CBCodedSymbology9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology9.Name = "CBCodedSymbology9"
        Me.CBCodedSymbology9.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology9.TabIndex = 36
        '
        'CBCodedSymbology8
        '
        Me.CBCodedSymbology8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology8.FormattingEnabled = True
        Me.CBCodedSymbology8.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology8.Location = New System.Drawing.Point(732, 392)
        Me.CBCodedSymbology8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology8.Name = "CBCodedSymbology8"
        Me.CBCodedSymbology8.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology8.TabIndex = 32
        '
        'CBCodedSymbology7
        '
        Me.CBCodedSymbology7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology7.FormattingEnabled = True
        Me.CBCodedSymbology7.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology7.Location = New System.Drawing.Point(732, 352)
        Me.CBCodedSymbology7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology7.Name = "CBCodedSymbology7"
        Me.CBCodedSymbology7.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology7.TabIndex = 28
        '
        'CBCodedSymbology6
        '
        Me.CBCodedSymbology6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology6.FormattingEnabled = True
        Me.CBCodedSymbology6.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology6.Location = New System.Drawing.Point(732, 312)
        Me.CBCodedSymbology6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology6.Name = "CBCodedSymbology6"
        Me.CBCodedSymbology6.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology6.TabIndex = 24
        '
        'CBCodedSymbology5
        '
        Me.CBCodedSymbology5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology5.FormattingEnabled = True
        Me.CBCodedSymbology5.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology5.Location = New System.Drawing.Point(732, 272)
        Me.CBCodedSymbology5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology5.Name = "CBCodedSymbology5"
        Me.CBCodedSymbology5.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology5.TabIndex = 20
        '
        'CBCodedSymbology4
        '
        Me.CBCodedSymbology4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology4.FormattingEnabled = True
        Me.CBCodedSymbology4.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology4.Location = New System.Drawing.Point(732, 232)
        Me.CBCodedSymbology4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology4.Name = "CBCodedSymbology4"
        Me.CBCodedSymbology4.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology4.TabIndex = 16
        '
        'CBCodedSymbology3
        '
        Me.CBCodedSymbology3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology3.FormattingEnabled = True
        Me.CBCodedSymbology3.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology3.Location = New System.Drawing.Point(732, 192)
        Me.CBCodedSymbology3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology3.Name = "CBCodedSymbology3"
        Me.CBCodedSymbology3.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology3.TabIndex = 12
        '
        'CBCodedSymbology2
        '
        Me.CBCodedSymbology2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology2.FormattingEnabled = True
        Me.CBCodedSymbology2.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology2.Location = New System.Drawing.Point(732, 152)
        Me.CBCodedSymbology2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology2.Name = "CBCodedSymbology2"
        Me.CBCodedSymbology2.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology2.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label4.Location = New System.Drawing.Point(730, 80)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 24)
        Me.Label4.TabIndex = 314
        Me.Label4.Text = "Symbology:"
        '
        'CBCodedSymbology1
        '
        Me.CBCodedSymbology1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCodedSymbology1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology1.FormattingEnabled = True
        Me.CBCodedSymbology1.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology1.Location = New System.Drawing.Point(732, 112)
        Me.CBCodedSymbology1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBCodedSymbology1.Name = "CBCodedSymbology1"
        Me.CBCodedSymbology1.Size = New System.Drawing.Size(180, 33)
        Me.CBCodedSymbology1.TabIndex = 4
        '
        'BTNColor13
        '
        Me.BTNColor13.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor13.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor13.Location = New System.Drawing.Point(621, 591)
        Me.BTNColor13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor13.Name = "BTNColor13"
        Me.BTNColor13.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor13.TabIndex = 51
        Me.BTNColor13.Text = "Change"
        Me.BTNColor13.UseVisualStyleBackColor = False
        '
        'TBcodedcode13
        '
        Me.TBcodedcode13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode13.Location = New System.Drawing.Point(170, 591)
        Me.TBcodedcode13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode13.Name = "TBcodedcode13"
        Me.TBcodedcode13.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode13.TabIndex = 49
        '
        'TBcodedtitle13
        '
        Me.TBcodedtitle13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle13.Location = New System.Drawing.Point(296, 591)
        Me.TBcodedtitle13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle13.Name = "TBcodedtitle13"
        Me.TBcodedtitle13.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle13.TabIndex = 50
        '
        'BTNColor12
        '
        Me.BTNColor12.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor12.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor12.Location = New System.Drawing.Point(621, 551)
        Me.BTNColor12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor12.Name = "BTNColor12"
        Me.BTNColor12.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor12.TabIndex = 47
        Me.BTNColor12.Text = "Change"
        Me.BTNColor12.UseVisualStyleBackColor = False
        '
        'TBcodedcode12
        '
        Me.TBcodedcode12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode12.Location = New System.Drawing.Point(170, 551)
        Me.TBcodedcode12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode12.Name = "TBcodedcode12"
        Me.TBcodedcode12.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode12.TabIndex = 45
        '
        'TBcodedtitle12
        '
        Me.TBcodedtitle12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle12.Location = New System.Drawing.Point(296, 551)
        Me.TBcodedtitle12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle12.Name = "TBcodedtitle12"
        Me.TBcodedtitle12.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle12.TabIndex = 46
        '
        'BTNColor11
        '
        Me.BTNColor11.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor11.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor11.Location = New System.Drawing.Point(621, 511)
        Me.BTNColor11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor11.Name = "BTNColor11"
        Me.BTNColor11.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor11.TabIndex = 43
        Me.BTNColor11.Text = "Change"
        Me.BTNColor11.UseVisualStyleBackColor = False
        '
        'TBcodedcode11
        '
        Me.TBcodedcode11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode11.Location = New System.Drawing.Point(170, 511)
        Me.TBcodedcode11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode11.Name = "TBcodedcode11"
        Me.TBcodedcode11.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode11.TabIndex = 41
        '
        'TBcodedtitle11
        '
        Me.TBcodedtitle11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle11.Location = New System.Drawing.Point(296, 511)
        Me.TBcodedtitle11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle11.Name = "TBcodedtitle11"
        Me.TBcodedtitle11.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle11.TabIndex = 42
        '
        'BTNColor10
        '
        Me.BTNColor10.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor10.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor10.Location = New System.Drawing.Point(621, 471)
        Me.BTNColor10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor10.Name = "BTNColor10"
        Me.BTNColor10.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor10.TabIndex = 39
        Me.BTNColor10.Text = "Change"
        Me.BTNColor10.UseVisualStyleBackColor = False
        '
        'BTNColor9
        '
        Me.BTNColor9.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor9.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor9.Location = New System.Drawing.Point(621, 431)
        Me.BTNColor9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor9.Name = "BTNColor9"
        Me.BTNColor9.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor9.TabIndex = 35
        Me.BTNColor9.Text = "Change"
        Me.BTNColor9.UseVisualStyleBackColor = False
        '
        'BTNColor8
        '
        Me.BTNColor8.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor8.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor8.Location = New System.Drawing.Point(621, 391)
        Me.BTNColor8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor8.Name = "BTNColor8"
        Me.BTNColor8.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor8.TabIndex = 31
        Me.BTNColor8.Text = "Change"
        Me.BTNColor8.UseVisualStyleBackColor = False
        '
        'BTNColor7
        '
        Me.BTNColor7.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor7.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor7.Location = New System.Drawing.Point(621, 351)
        Me.BTNColor7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor7.Name = "BTNColor7"
        Me.BTNColor7.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor7.TabIndex = 27
        Me.BTNColor7.Text = "Change"
        Me.BTNColor7.UseVisualStyleBackColor = False
        '
        'BTNColor6
        '
        Me.BTNColor6.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor6.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor6.Location = New System.Drawing.Point(621, 311)
        Me.BTNColor6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor6.Name = "BTNColor6"
        Me.BTNColor6.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor6.TabIndex = 23
        Me.BTNColor6.Text = "Change"
        Me.BTNColor6.UseVisualStyleBackColor = False
        '
        'BTNColor5
        '
        Me.BTNColor5.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor5.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor5.Location = New System.Drawing.Point(621, 271)
        Me.BTNColor5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor5.Name = "BTNColor5"
        Me.BTNColor5.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor5.TabIndex = 19
        Me.BTNColor5.Text = "Change"
        Me.BTNColor5.UseVisualStyleBackColor = False
        '
        'BTNColor4
        '
        Me.BTNColor4.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor4.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor4.Location = New System.Drawing.Point(621, 231)
        Me.BTNColor4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor4.Name = "BTNColor4"
        Me.BTNColor4.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor4.TabIndex = 15
        Me.BTNColor4.Text = "Change"
        Me.BTNColor4.UseVisualStyleBackColor = False
        '
        'BTNColor3
        '
        Me.BTNColor3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor3.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor3.Location = New System.Drawing.Point(621, 191)
        Me.BTNColor3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor3.Name = "BTNColor3"
        Me.BTNColor3.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor3.TabIndex = 11
        Me.BTNColor3.Text = "Change"
        Me.BTNColor3.UseVisualStyleBackColor = False
        '
        'BTNColor2
        '
        Me.BTNColor2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor2.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor2.Location = New System.Drawing.Point(621, 151)
        Me.BTNColor2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor2.Name = "BTNColor2"
        Me.BTNColor2.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor2.TabIndex = 7
        Me.BTNColor2.Text = "Change"
        Me.BTNColor2.UseVisualStyleBackColor = False
        '
        'BTNColor1
        '
        Me.BTNColor1.BackColor = System.Drawing.Color.White
        Me.BTNColor1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNColor1.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor1.ForeColor = System.Drawing.Color.Black
        Me.BTNColor1.Location = New System.Drawing.Point(621, 111)
        Me.BTNColor1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColor1.Name = "BTNColor1"
        Me.BTNColor1.Size = New System.Drawing.Size(88, 35)
        Me.BTNColor1.TabIndex = 3
        Me.BTNColor1.Text = "Change"
        Me.BTNColor1.UseVisualStyleBackColor = False
        '
        'TBcodedcode10
        '
        Me.TBcodedcode10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode10.Location = New System.Drawing.Point(170, 471)
        Me.TBcodedcode10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode10.Name = "TBcodedcode10"
        Me.TBcodedcode10.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode10.TabIndex = 37
        '
        'TBcodedcode9
        '
        Me.TBcodedcode9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode9.Location = New System.Drawing.Point(170, 431)
        Me.TBcodedcode9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode9.Name = "TBcodedcode9"
        Me.TBcodedcode9.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode9.TabIndex = 33
        '
        'TBcodedcode8
        '
        Me.TBcodedcode8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode8.Location = New System.Drawing.Point(170, 391)
        Me.TBcodedcode8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode8.Name = "TBcodedcode8"
        Me.TBcodedcode8.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode8.TabIndex = 29
        '
        'TBcodedcode7
        '
        Me.TBcodedcode7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode7.Location = New System.Drawing.Point(170, 351)
        Me.TBcodedcode7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode7.Name = "TBcodedcode7"
        Me.TBcodedcode7.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode7.TabIndex = 25
        '
        'TBcodedcode6
        '
        Me.TBcodedcode6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode6.Location = New System.Drawing.Point(170, 311)
        Me.TBcodedcode6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode6.Name = "TBcodedcode6"
        Me.TBcodedcode6.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode6.TabIndex = 21
        '
        'TBcodedcode5
        '
        Me.TBcodedcode5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode5.Location = New System.Drawing.Point(170, 271)
        Me.TBcodedcode5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode5.Name = "TBcodedcode5"
        Me.TBcodedcode5.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode5.TabIndex = 17
        '
        'TBcodedtitle10
        '
        Me.TBcodedtitle10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle10.Location = New System.Drawing.Point(296, 471)
        Me.TBcodedtitle10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle10.Name = "TBcodedtitle10"
        Me.TBcodedtitle10.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle10.TabIndex = 38
        '
        'TBcodedtitle9
        '
        Me.TBcodedtitle9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle9.Location = New System.Drawing.Point(296, 431)
        Me.TBcodedtitle9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle9.Name = "TBcodedtitle9"
        Me.TBcodedtitle9.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle9.TabIndex = 34
        '
        'TBcodedtitle8
        '
        Me.TBcodedtitle8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle8.Location = New System.Drawing.Point(296, 391)
        Me.TBcodedtitle8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle8.Name = "TBcodedtitle8"
        Me.TBcodedtitle8.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle8.TabIndex = 30
        '
        'TBcodedtitle7
        '
        Me.TBcodedtitle7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle7.Location = New System.Drawing.Point(296, 351)
        Me.TBcodedtitle7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle7.Name = "TBcodedtitle7"
        Me.TBcodedtitle7.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle7.TabIndex = 26
        '
        'TBcodedtitle6
        '
        Me.TBcodedtitle6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle6.Location = New System.Drawing.Point(296, 311)
        Me.TBcodedtitle6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle6.Name = "TBcodedtitle6"
        Me.TBcodedtitle6.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle6.TabIndex = 22
        '
        'TBcodedtitle5
        '
        Me.TBcodedtitle5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle5.Location = New System.Drawing.Point(296, 271)
        Me.TBcodedtitle5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle5.Name = "TBcodedtitle5"
        Me.TBcodedtitle5.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle5.TabIndex = 18
        '
        'TBcodedtitle4
        '
        Me.TBcodedtitle4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle4.Location = New System.Drawing.Point(296, 231)
        Me.TBcodedtitle4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle4.Name = "TBcodedtitle4"
        Me.TBcodedtitle4.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle4.TabIndex = 14
        '
        'TBcodedtitle3
        '
        Me.TBcodedtitle3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle3.Location = New System.Drawing.Point(296, 191)
        Me.TBcodedtitle3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle3.Name = "TBcodedtitle3"
        Me.TBcodedtitle3.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle3.TabIndex = 10
        '
        'TBcodedtitle2
        '
        Me.TBcodedtitle2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle2.Location = New System.Drawing.Point(296, 151)
        Me.TBcodedtitle2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle2.Name = "TBcodedtitle2"
        Me.TBcodedtitle2.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle2.TabIndex = 6
        '
        'TBcodedcode4
        '
        Me.TBcodedcode4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode4.Location = New System.Drawing.Point(170, 231)
        Me.TBcodedcode4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode4.Name = "TBcodedcode4"
        Me.TBcodedcode4.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode4.TabIndex = 13
        '
        'TBcodedcode3
        '
        Me.TBcodedcode3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode3.Location = New System.Drawing.Point(170, 191)
        Me.TBcodedcode3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode3.Name = "TBcodedcode3"
        Me.TBcodedcode3.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode3.TabIndex = 9
        '
        'TBcodedcode2
        '
        Me.TBcodedcode2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode2.Location = New System.Drawing.Point(170, 151)
        Me.TBcodedcode2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode2.Name = "TBcodedcode2"
        Me.TBcodedcode2.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode2.TabIndex = 5
        '
        'TBcodedtitle1
        '
        Me.TBcodedtitle1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle1.Location = New System.Drawing.Point(296, 111)
        Me.TBcodedtitle1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle1.Name = "TBcodedtitle1"
        Me.TBcodedtitle1.Size = New System.Drawing.Size(302, 31)
        Me.TBcodedtitle1.TabIndex = 2
        '
        'TBcodedcode1
        '
        Me.TBcodedcode1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode1.Location = New System.Drawing.Point(170, 111)
        Me.TBcodedcode1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode1.Name = "TBcodedcode1"
        Me.TBcodedcode1.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(624, 80)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 24)
        Me.Label3.TabIndex = 311
        Me.Label3.Text = "Color:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(308, 80)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 24)
        Me.Label2.TabIndex = 312
        Me.Label2.Text = "Use this title:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(165, 80)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 24)
        Me.Label1.TabIndex = 313
        Me.Label1.Text = "For this code:"
        '
        'FormCodeDefinitions1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(932, 875)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZOKBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZCLEARBUTTON)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CBCodedSymbology15)
        Me.Controls.Add(Me.CBCodedSymbology14)
        Me.Controls.Add(Me.BTNColor15)
        Me.Controls.Add(Me.TBcodedcode15)
        Me.Controls.Add(Me.TBcodedtitle15)
        Me.Controls.Add(Me.BTNColor14)
        Me.Controls.Add(Me.TBcodedcode14)
        Me.Controls.Add(Me.TBcodedtitle14)
        Me.Controls.Add(Me.Addmorecodes)
        Me.Controls.Add(Me.BTNDeleteSettings)
        Me.Controls.Add(Me.BTNRetrieveSettings)
        Me.Controls.Add(Me.BTNSavecolorSettings)
        Me.Controls.Add(Me.CBListOfSets)
        Me.Controls.Add(Me.CBCodedSymbology13)
        Me.Controls.Add(Me.CBCodedSymbology12)
        Me.Controls.Add(Me.CBCodedSymbology11)
        Me.Controls.Add(Me.CBCodedSymbology10)
        Me.Controls.Add(Me.CBCodedSymbology9)
        Me.Controls.Add(Me.CBCodedSymbology8)
        Me.Controls.Add(Me.CBCodedSymbology7)
        Me.Controls.Add(Me.CBCodedSymbology6)
        Me.Controls.Add(Me.CBCodedSymbology5)
        Me.Controls.Add(Me.CBCodedSymbology4)
        Me.Controls.Add(Me.CBCodedSymbology3)
        Me.Controls.Add(Me.CBCodedSymbology2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CBCodedSymbology1)
        Me.Controls.Add(Me.BTNColor13)
        Me.Controls.Add(Me.TBcodedcode13)
        Me.Controls.Add(Me.TBcodedtitle13)
        Me.Controls.Add(Me.BTNColor12)
        Me.Controls.Add(Me.TBcodedcode12)
        Me.Controls.Add(Me.TBcodedtitle12)
        Me.Controls.Add(Me.BTNColor11)
        Me.Controls.Add(Me.TBcodedcode11)
        Me.Controls.Add(Me.TBcodedtitle11)
        Me.Controls.Add(Me.BTNColor10)
        Me.Controls.Add(Me.BTNColor9)
        Me.Controls.Add(Me.BTNColor8)
        Me.Controls.Add(Me.BTNColor7)
        Me.Controls.Add(Me.BTNColor6)
        Me.Controls.Add(Me.BTNColor5)
        Me.Controls.Add(Me.BTNColor4)
        Me.Controls.Add(Me.BTNColor3)
        Me.Controls.Add(Me.BTNColor2)
        Me.Controls.Add(Me.BTNColor1)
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
        Me.Name = "FormCodeDefinitions1"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WIZOKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCLEARBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CBCodedSymbology15 As ComboBox
    Friend WithEvents CBCodedSymbology14 As ComboBox
    Friend WithEvents BTNColor15 As Button
    Friend WithEvents TBcodedcode15 As TextBox
    Friend WithEvents TBcodedtitle15 As TextBox
    Friend WithEvents BTNColor14 As Button
    Friend WithEvents TBcodedcode14 As TextBox
    Friend WithEvents TBcodedtitle14 As TextBox
    Friend WithEvents Addmorecodes As Button
    Public WithEvents BTNDeleteSettings As Button
    Public WithEvents BTNRetrieveSettings As Button
    Public WithEvents BTNSavecolorSettings As Button
    Friend WithEvents CBListOfSets As ComboBox
    Friend WithEvents CBCodedSymbology13 As ComboBox
    Friend WithEvents CBCodedSymbology12 As ComboBox
    Friend WithEvents CBCodedSymbology11 As ComboBox
    Friend WithEvents CBCodedSymbology10 As ComboBox
    Friend WithEvents CBCodedSymbology9 As ComboBox
    Friend WithEvents CBCodedSymbology8 As ComboBox
    Friend WithEvents CBCodedSymbology7 As ComboBox
    Friend WithEvents CBCodedSymbology6 As ComboBox
    Friend WithEvents CBCodedSymbology5 As ComboBox
    Friend WithEvents CBCodedSymbology4 As ComboBox
    Friend WithEvents CBCodedSymbology3 As ComboBox
    Friend WithEvents CBCodedSymbology2 As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CBCodedSymbology1 As ComboBox
    Friend WithEvents BTNColor13 As Button
    Friend WithEvents TBcodedcode13 As TextBox
    Friend WithEvents TBcodedtitle13 As TextBox
    Friend WithEvents BTNColor12 As Button
    Friend WithEvents TBcodedcode12 As TextBox
    Friend WithEvents TBcodedtitle12 As TextBox
    Friend WithEvents BTNColor11 As Button
    Friend WithEvents TBcodedcode11 As TextBox
    Friend WithEvents TBcodedtitle11 As TextBox
    Friend WithEvents BTNColor10 As Button
    Friend WithEvents BTNColor9 As Button
    Friend WithEvents BTNColor8 As Button
    Friend WithEvents BTNColor7 As Button
    Friend WithEvents BTNColor6 As Button
    Friend WithEvents BTNColor5 As Button
    Friend WithEvents BTNColor4 As Button
    Friend WithEvents BTNColor3 As Button
    Friend WithEvents BTNColor2 As Button
    Friend WithEvents BTNColor1 As Button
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
